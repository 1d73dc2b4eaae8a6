Imports System.Drawing.Drawing2D

Namespace BS.CG.WindowUI
    ''' <summary>
    ''' A rectangle with a radius for each corner; a radius of 0 gives a square corner.
    ''' </summary>
    Public Class RoundRectangle
        Public Rect As Rectangle
        Public CornerRadius As CornerRadius

        Public Sub New(rect As Rectangle, cornerRadius As CornerRadius)
            Me.Rect = rect
            Me.CornerRadius = cornerRadius
        End Sub

        Public Sub New(rect As Rectangle, radius As Integer)
            Me.New(rect, New CornerRadius(radius))
        End Sub

        ''' <summary>
        ''' The outline as a closed path of lines and corner arcs, clockwise from the top left.
        ''' </summary>
        Public Function ToGraphicsBezierPath() As GraphicsPath
            Dim path As New GraphicsPath()
            Dim r As Rectangle = Rect
            AddCorner(path, r.Left, r.Top, CornerRadius.TopLeft, 180)
            AddCorner(path, r.Right - CornerRadius.TopRight * 2, r.Top, CornerRadius.TopRight, 270)
            AddCorner(path, r.Right - CornerRadius.BottomRigth * 2, r.Bottom - CornerRadius.BottomRigth * 2, CornerRadius.BottomRigth, 0)
            AddCorner(path, r.Left, r.Bottom - CornerRadius.BottomLeft * 2, CornerRadius.BottomLeft, 90)
            path.CloseFigure()
            Return path
        End Function

        Private Shared Sub AddCorner(path As GraphicsPath, x As Integer, y As Integer, radius As Integer, startAngle As Single)
            If radius > 0 Then
                path.AddArc(x, y, radius * 2, radius * 2, startAngle, 90)
            Else
                ' A square corner: the single point where the two sides meet.
                path.AddLine(x, y, x, y)
            End If
        End Sub
    End Class
End Namespace
