' Sequential-layout mirrors of the Win32 RECT and POINT structures, with conversions from
' System.Drawing types. RECT stores edges, not size, so conversions compute right and bottom from
' width and height and back again.
Imports System.Runtime.InteropServices

Namespace BS.CG.WindowUI
    ''' <summary>
    ''' Represents the Win32 structure RECT
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Friend Structure RECT
        ''' <summary>
        ''' LayoutKind.Sequential lays fields out in declaration order, so left, top, right, bottom
        ''' must keep the native RECT order.
        ''' </summary>
        Public left As Integer
        Public top As Integer
        Public right As Integer
        Public bottom As Integer

        Public Sub New(left As Integer, top As Integer, right As Integer, bottom As Integer)
            Me.left = left
            Me.top = top
            Me.right = right
            Me.bottom = bottom
        End Sub

        Public Sub New(rect As Rectangle)
            Me.left = rect.Left
            Me.right = rect.Right
            Me.top = rect.Top
            Me.bottom = rect.Bottom
        End Sub

        Public ReadOnly Property Rect() As Rectangle
            Get
                ' RECT(10, 20, 110, 70) gives Rectangle(10, 20, 100, 50), since width is right
                ' minus left and height is bottom minus top.
                Return New Rectangle(Me.left, Me.top, Me.right - Me.left, Me.bottom - Me.top)
            End Get
        End Property

        Public Shared Function FromXYWH(x As Integer, y As Integer, width As Integer, height As Integer) As RECT
            ' FromXYWH(10, 20, 100, 50) yields right 110 and bottom 70.
            Return New RECT(x, y, x + width, y + height)
        End Function

        Public Shared Function FromRectangle(rect As Rectangle) As RECT
            Return New RECT(rect.Left, rect.Top, rect.Right, rect.Bottom)
        End Function
    End Structure

    ''' <summary>
    ''' Represents the Win32 structure POINT
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Friend Structure POINTAPI

        ''' <summary>
        ''' X then Y, matching the native POINT layout.
        ''' </summary>
        Public X As Integer
        Public Y As Integer

        Public Sub New(p As Point)
            Me.X = p.X
            Me.Y = p.Y
        End Sub

        Public Sub New(x As Integer, y As Integer)
            Me.X = x
            Me.Y = y
        End Sub
    End Structure
End Namespace
