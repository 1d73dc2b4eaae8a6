' Draws a rounded border and, inside it, one horizontal row of up to two icons and four text
' segments. Each property stores a text, font, colour, image or size, and most setters call
' Invalidate so the next paint shows the change. OnPaint lets the base class paint first and then
' calls DrawBorder. DrawBorder strokes the border and then places the items from the left or from
' the right edge, depending on TxtAlignment. A running offsetX grows by each drawn item's width
' plus _Offset, and GetTXTSize supplies the text widths that drive this layout.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports DalnoNix.BS.CG.WindowUI

''' <summary>
''' 带边框的标签
''' </summary>
''' <remarks></remarks>
<ToolboxItem(True)>
Partial Public Class BSLabel

#Region "ctor && dtor"

<DebuggerNonUserCode()>
Public Sub New(ByVal container As IContainer)
    ' MyClass.New runs this class's own parameterless constructor first, so the container form
    ' gets the same initialisation and default size before the control is added to the container.
    MyClass.New()
    If container IsNot Nothing Then
        container.Add(Me)
    End If
End Sub

<DebuggerNonUserCode()>
Public Sub New()
    MyBase.New()

    InitializeComponent()
    ' The size is assigned after InitializeComponent, so the 150 by 30 default replaces any size
    ' set during component initialisation.
    Me.Size = New Size(150, 30)

End Sub

#End Region

#Region "Properties"

#Region "Component-BSIcoImage&Size"

#Region "IcoTxt"

    ''' <summary>
    ''' With Left, items are placed from the left edge in the order left icon, BSTextLeft, BSText,
    ''' BSTextRight, right icon, BSTextRightRight. Any other value places the same items from the
    ''' right edge in reverse order, so the visual order stays the same but the row is
    ''' right-justified.
    ''' </summary>
    Private _TxtAlignment As ToolStripItemAlignment = ToolStripItemAlignment.Right
    ''' <summary>
    ''' This gap is added after every drawn item in DrawBorder; at 0, neighbouring items start right
    ''' where the previous one's measured width ends.
    ''' </summary>
    Private _Offset As Integer = 0
    ''' <summary>
    ''' The DefaultValue of Right matches the field initialiser, so the designer treats Right as the
    ''' unchanged value.
    ''' </summary>
    <ComponentModel.Browsable(True)> <Description("文字显示方向")> <DefaultValue(GetType(ToolStripItemAlignment), "Right")> Public Property TxtAlignment() As ToolStripItemAlignment
        Get
            Return _TxtAlignment
        End Get
        Set(ByVal value As ToolStripItemAlignment)
            _TxtAlignment = value
            Invalidate()
        End Set
    End Property

    Private _BSTextLeft As String = ""
    Public Property BSTextLeft() As String
        Get
            Return _BSTextLeft
        End Get
        Set(ByVal value As String)
            _BSTextLeft = value
            Invalidate()
        End Set
    End Property

    Private _BSTextFontLeft As Font = New Font("", 10, FontStyle.Bold)

    Public Property BSTextFontLeft() As Font
        Get
            Return _BSTextFontLeft
        End Get
        Set(ByVal value As Font)
            _BSTextFontLeft = value
            Invalidate()
        End Set
    End Property

    Private _BSTextColorLeft As Color = Color.FromArgb(102, 102, 102)
    Public Property BSTextColorLeft() As Color
        Get
            Return _BSTextColorLeft
        End Get
        Set(ByVal value As Color)
            _BSTextColorLeft = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Raised by the BSText setter with the new text, and only when the value actually differs from
    ''' the stored one.
    ''' </summary>
    Public Event BSTextChanged(ByVal txt As String)

    Private _BSText As String = ""

    Public Property BSText() As String
        Get
            Return _BSText
        End Get
        Set(ByVal value As String)
            ' Because the comparison guards only the assignment and the event, setting the same
            ' text raises no event but still triggers the Invalidate below.
            If _BSText <> value Then
                _BSText = value
                RaiseEvent BSTextChanged(_BSText)
            End If
            Invalidate()
        End Set
    End Property

    Private _BSTextFont As Font = New Font("", 10, FontStyle.Bold)

    Public Property BSTextFont() As Font
        Get
            Return _BSTextFont
        End Get
        Set(ByVal value As Font)
            _BSTextFont = value
            Invalidate()
        End Set
    End Property

    Private _BSTextColor As Color = Color.FromArgb(0, 0, 0)
    Public Property BSTextColor() As Color
        Get
            Return _BSTextColor
        End Get
        Set(ByVal value As Color)
            _BSTextColor = value
            Invalidate()
        End Set
    End Property

    Private _BSTextRight As String = ""
    Public Property BSTextRight() As String
        Get
            Return _BSTextRight
        End Get
        Set(ByVal value As String)
            _BSTextRight = value
            Invalidate()
        End Set
    End Property

    Private _BSTextFontRight As Font = New Font("", 10, FontStyle.Bold)

    Public Property BSTextFontRight() As Font
        Get
            Return _BSTextFontRight
        End Get
        Set(ByVal value As Font)
            _BSTextFontRight = value
            Invalidate()
        End Set
    End Property

    Private _BSTextColorRight As Color = Color.FromArgb(102, 102, 102)
    Public Property BSTextColorRight() As Color
        Get
            Return _BSTextColorRight
        End Get
        Set(ByVal value As Color)
            _BSTextColorRight = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' By default this symbol is the last item of the row in Left mode and the item nearest the
    ''' right edge otherwise.
    ''' </summary>
    Private _BSTextRightRight As String = "▲"
    Public Property BSTextRightRight() As String
        Get
            Return _BSTextRightRight
        End Get
        Set(ByVal value As String)
            _BSTextRightRight = value
            Invalidate()
        End Set
    End Property

    Private _BSTextFontRightRight As Font = New Font("", 10, FontStyle.Bold)

    Public Property BSTextFontRightRight() As Font
        Get
            Return _BSTextFontRightRight
        End Get
        Set(ByVal value As Font)
            _BSTextFontRightRight = value
            Invalidate()
        End Set
    End Property

    Private _BSTextColorRightRight As Color = Color.FromArgb(0, 0, 0)
    Public Property BSTextColorRightRight() As Color
        Get
            Return _BSTextColorRightRight
        End Get
        Set(ByVal value As Color)
            _BSTextColorRightRight = value
            Invalidate()
        End Set
    End Property

#End Region

    Private _BSIcoImageLeft As Bitmap
<Category("BS")>
<Description("图标")>
Public Property BSIcoImageLeft() As Bitmap
    Get
        Return _BSIcoImageLeft
    End Get
    Set(ByVal value As Bitmap)
        If value Is Nothing Then
            _BSIcoImageLeft = Nothing
        Else
            _BSIcoImageLeft = value
        End If
        Invalidate()
    End Set
End Property

''' <summary>
''' This size both scales the left image when it is drawn and determines its vertical centring and
''' the horizontal space it takes up.
''' </summary>
Private _BSIcoSizeLeft As New Size(16, 16)
<Description("图标大小")>
<Category("BS")>
Public Property BSIcoSizeLeft() As Size
    Get
        Return _BSIcoSizeLeft
    End Get
    Set(ByVal value As Size)
        _BSIcoSizeLeft = value
        Invalidate()
    End Set
End Property

Private _BSIcoImageRight As Bitmap
<Category("BS")>
<Description("图标")>
Public Property BSIcoImageRight() As Bitmap
    Get
        Return _BSIcoImageRight
    End Get
    Set(ByVal value As Bitmap)
        If value Is Nothing Then
            _BSIcoImageRight = Nothing
        Else
            _BSIcoImageRight = value
        End If
        Invalidate()
    End Set
End Property

''' <summary>
''' The right icon's size plays the same role for the right image: it sets the drawn size, the
''' vertical centring and the horizontal space it takes up.
''' </summary>
Private _BSIcoSizeRight As New Size(16, 16)
<Description("图标大小")>
<Category("BS")>
Public Property BSIcoSizeRight() As Size
    Get
        Return _BSIcoSizeRight
    End Get
    Set(ByVal value As Size)
        _BSIcoSizeRight = value
        Invalidate()
    End Set
End Property

#End Region

#End Region

#Region "Methods"

    ''' <summary>
    ''' The corner radius is passed to RoundRectangle when DrawBorder builds the border path.
    ''' </summary>
    Dim _CornerRadius As Integer = 1
<Description("圆角的半径值")> <Category("DALNONIX")> <DefaultValue(1)> <Browsable(True)> Public Property CornerRadius() As Integer
    Get
        Return _CornerRadius
    End Get
    Set(ByVal value As Integer)
        _CornerRadius = value
        Invalidate()
    End Set
End Property

Dim _HeightLightBolorColor As Color = Color.FromArgb(0, 125, 255)
''' <summary>
''' The setter does not call Invalidate, so a new highlight colour appears only when the control is
''' next repainted for another reason.
''' </summary>
<Description("边框的高亮色")> <Category("DALNONIX")> <Browsable(True)> Public Property HeightLightBolorColor() As Color
    Get
        Return _HeightLightBolorColor
    End Get
    Set(ByVal value As Color)
        _HeightLightBolorColor = value
    End Set
End Property

Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
    ' The base paint runs first, so the border, icons and texts are drawn on top of whatever it
    ' produces.
    MyBase.OnPaint(e)
    DrawBorder(e.Graphics)
End Sub

Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
    MyBase.OnSizeChanged(e)
End Sub

Protected Overrides Sub OnCreateControl()
    MyBase.OnCreateControl()
    ' When Text equals the control's Name, it is cleared to an empty string; any other Text is
    ' kept.
    Text = If(Text = Name, String.Empty, Text)
End Sub

Private Sub DrawBorder(ByVal g As Graphics)
    BS.CG.WindowUI.GDIHelper.InitializeGraphics(g)
    ' The rectangle ends at Width - 1 and Height - 1, so the right and bottom edges fall on the
    ' last pixel inside the control.
    Dim borderRect As New Rectangle(0, 0, Width - 1, Height - 1)
    ' All three border strokes follow this one path. They are drawn in BackColor, then in the
    ' highlight colour, then as an outer border of width 1 in the highlight colour, and each later
    ' stroke is drawn over the earlier ones.
    Dim path As RoundRectangle = New RoundRectangle(borderRect, _CornerRadius)
    GDIHelper.DrawPathBorder(g, path, Me.BackColor)
    GDIHelper.DrawPathBorder(g, path, _HeightLightBolorColor)
    GDIHelper.DrawPathOuterBorder(g, path, _HeightLightBolorColor, 1)

    If TxtAlignment = ToolStripItemAlignment.Left Then
        '填充文字
        Dim offsetX As Integer = 3
        '填充图标
        If _BSIcoImageLeft IsNot Nothing Then
            ' VB's / yields a Double that is rounded to Integer on assignment. For example, height
            ' 30 with a 16-pixel icon gives 7, and height 31 gives 7.5, which banker's rounding
            ' turns into 8.
            Dim icoPoint As New Point(offsetX, ((Me.Height - Me.BSIcoSizeLeft.Height) / 2))
            g.DrawImage(_BSIcoImageLeft, New Rectangle(icoPoint.X, icoPoint.Y, BSIcoSizeLeft.Width, BSIcoSizeLeft.Height))
            offsetX += BSIcoSizeLeft.Width + _Offset
        End If

        ' If anything in a segment throws, the empty Catch skips that segment, including its
        ' offset advance, and painting continues with the next item.
        Try
            If (Me.BSTextLeft <> "") Then
                Dim txt As String = Me.BSTextLeft
                Dim txtSize As SizeF = GetTXTSize(txt, Me.BSTextFontLeft)
                ' The box is 2 pixels wider than the measured text to leave slack against
                ' clipping. Its Single width and height are rounded to Integer when the Rectangle
                ' is built.
                Dim Rect As New Rectangle(offsetX, (Me.Height - txtSize.Height) / 2, txtSize.Width + 2, txtSize.Height)
                Dim S As New StringFormat()
                S.Alignment = StringAlignment.Near
                S.LineAlignment = StringAlignment.Center
                Dim G2 As New SolidBrush(Me.BSTextColorLeft)
                g.DrawString(txt, Me.BSTextFontLeft, G2, Rect, S)
                ' offsetX is an Integer, so each advance is rounded. For example, offsetX 3 plus a
                ' width of 37.6 becomes 41.
                offsetX += txtSize.Width + _Offset
            End If
        Catch ex As Exception
        End Try

        Try
            ' Each text segment is drawn only when its string is non-empty, so empty segments take
            ' up no width.
            If (Me.BSText <> "") Then
                Dim txt As String = Me.BSText
                Dim txtSize As SizeF = GetTXTSize(txt, Me.BSTextFont)

                Dim Rect As New Rectangle(offsetX, (Me.Height - txtSize.Height) / 2, txtSize.Width + 2, txtSize.Height)
                Dim S As New StringFormat()
                S.Alignment = StringAlignment.Near
                S.LineAlignment = StringAlignment.Center
                Dim G2 As New SolidBrush(Me.BSTextColor)
                g.DrawString(txt, Me.BSTextFont, G2, Rect, S)
                offsetX += txtSize.Width + _Offset
            End If
        Catch ex As Exception
        End Try


        Try
            If (Me.BSTextRight <> "") Then
                Dim txt As String = Me.BSTextRight
                Dim txtSize As SizeF = GetTXTSize(txt, Me.BSTextFontRight)

                Dim Rect As New Rectangle(offsetX, (Me.Height - txtSize.Height) / 2, txtSize.Width + 2, txtSize.Height)
                Dim S As New StringFormat()
                S.Alignment = StringAlignment.Near
                S.LineAlignment = StringAlignment.Center
                Dim G2 As New SolidBrush(Me.BSTextColorRight)
                g.DrawString(txt, Me.BSTextFontRight, G2, Rect, S)
                offsetX += txtSize.Width + _Offset
            End If
        Catch ex As Exception
        End Try

        '右边图标
        If _BSIcoImageRight IsNot Nothing Then
            Dim icoPoint As New Point(offsetX, ((Me.Height - Me.BSIcoSizeRight.Height) / 2))
            g.DrawImage(_BSIcoImageRight, New Rectangle(icoPoint.X, icoPoint.Y, BSIcoSizeRight.Width, BSIcoSizeRight.Height))
            offsetX += BSIcoSizeRight.Width + _Offset
        End If
        Try
            If (Me.BSTextRightRight <> "") Then
                Dim txt As String = Me.BSTextRightRight
                Dim txtSize As SizeF = GetTXTSize(txt, Me.BSTextFontRightRight)

                Dim Rect As New Rectangle(offsetX, (Me.Height - txtSize.Height) / 2, txtSize.Width + 2, txtSize.Height)
                Dim S As New StringFormat()
                S.Alignment = StringAlignment.Near
                S.LineAlignment = StringAlignment.Center
                Dim G2 As New SolidBrush(Me.BSTextColorRightRight)
                g.DrawString(txt, Me.BSTextFontRightRight, G2, Rect, S)
                offsetX += txtSize.Width + _Offset
            End If
        Catch ex As Exception
        End Try

    Else

        ' In this branch offsetX counts the width already used up from the right edge, starting
        ' with a 3-pixel margin.
        Dim offsetX As Integer = 3

        Try
            If (Me.BSTextRightRight <> "") Then
                Dim txt As String = Me.BSTextRightRight
                Dim txtSize As SizeF = GetTXTSize(txt, Me.BSTextFontRightRight)

                ' The x position is measured back from the right edge. For example, with Width 150
                ' and a text width of 14, x = 150 - 3 - 14 = 133 and the box reaches 149; offsetX
                ' then becomes 17.
                Dim Rect As New Rectangle(Me.Width - offsetX - txtSize.Width, (Me.Height - txtSize.Height) / 2, txtSize.Width + 2, txtSize.Height)
                Dim S As New StringFormat()
                S.Alignment = StringAlignment.Near
                S.LineAlignment = StringAlignment.Center
                Dim G2 As New SolidBrush(Me.BSTextColorRightRight)
                g.DrawString(txt, Me.BSTextFontRightRight, G2, Rect, S)
                offsetX += txtSize.Width + _Offset
            End If
        Catch ex As Exception
        End Try

        If _BSIcoImageRight IsNot Nothing Then
            ' Continuing the example, a 16-pixel right icon goes at x = 150 - 17 - 16 = 117, just
            ' left of the previous item.
            Dim icoPoint As New Point(Me.Width - offsetX - BSIcoSizeRight.Width, ((Me.Height - Me.BSIcoSizeRight.Height) / 2))
            g.DrawImage(_BSIcoImageRight, New Rectangle(icoPoint.X, icoPoint.Y, BSIcoSizeRight.Width, BSIcoSizeRight.Height))
            offsetX += BSIcoSizeRight.Width + _Offset
        End If

        '右文字
        Try
            If (Me.BSTextRight <> "") Then
                Dim txt As String = Me.BSTextRight
                Dim txtSize As SizeF = GetTXTSize(txt, Me.BSTextFontRight)

                ' BSTextRight lands immediately left of the right icon, or of BSTextRightRight
                ' when there is no icon, because offsetX already includes everything placed to its
                ' right.
                Dim Rect As New Rectangle(Me.Width - offsetX - txtSize.Width, (Me.Height - txtSize.Height) / 2, txtSize.Width + 2, txtSize.Height)
                Dim S As New StringFormat()
                S.Alignment = StringAlignment.Near
                S.LineAlignment = StringAlignment.Center
                Dim G2 As New SolidBrush(Me.BSTextColorRight)
                g.DrawString(txt, Me.BSTextFontRight, G2, Rect, S)
                offsetX += txtSize.Width + _Offset
            End If
        Catch ex As Exception
        End Try

        Try
            If (Me.BSText <> "") Then
                Dim txt As String = Me.BSText
                Dim txtSize As SizeF = GetTXTSize(txt, Me.BSTextFont)

                ' BSText is placed left of BSTextRight, so the middle text keeps its visual
                ' position between the side texts in both alignments.
                Dim Rect As New Rectangle(Me.Width - offsetX - txtSize.Width, (Me.Height - txtSize.Height) / 2, txtSize.Width + 2, txtSize.Height)
                Dim S As New StringFormat()
                S.Alignment = StringAlignment.Near
                S.LineAlignment = StringAlignment.Center
                Dim G2 As New SolidBrush(Me.BSTextColor)
                g.DrawString(txt, Me.BSTextFont, G2, Rect, S)
                offsetX += txtSize.Width + _Offset
            End If
        Catch ex As Exception
        End Try


        Try
            If (Me.BSTextLeft <> "") Then
                Dim txt As String = Me.BSTextLeft
                Dim txtSize As SizeF = GetTXTSize(txt, Me.BSTextFontLeft)

                ' BSTextLeft is the last text placed, so it ends up leftmost of the texts and is
                ' the first to run past the left edge when the row is wider than the control.
                Dim Rect As New Rectangle(Me.Width - offsetX - txtSize.Width, (Me.Height - txtSize.Height) / 2, txtSize.Width + 2, txtSize.Height)
                Dim S As New StringFormat()
                S.Alignment = StringAlignment.Near
                S.LineAlignment = StringAlignment.Center
                Dim G2 As New SolidBrush(Me.BSTextColorLeft)
                g.DrawString(txt, Me.BSTextFontLeft, G2, Rect, S)
                offsetX += txtSize.Width + _Offset
            End If
        Catch ex As Exception
        End Try

        '左边图标
        If _BSIcoImageLeft IsNot Nothing Then
            ' The left icon is placed last and sits furthest from the right edge, mirroring its
            ' first position in Left mode.
            Dim icoPoint As New Point(Me.Width - offsetX - BSIcoSizeLeft.Width, ((Me.Height - Me.BSIcoSizeLeft.Height) / 2))
            g.DrawImage(_BSIcoImageLeft, New Rectangle(icoPoint.X, icoPoint.Y, BSIcoSizeLeft.Width, BSIcoSizeLeft.Height))
            offsetX += BSIcoSizeLeft.Width + _Offset
        End If

    End If

End Sub

''' <summary>
''' Measures a string with a temporary Graphics created from the control and disposes it before
''' returning. DrawBorder calls it once per non-empty segment on every paint, separately from the
''' Graphics being painted on, and the width it returns drives both the text box and the offset
''' advance.
''' </summary>
Private Function GetTXTSize(ByVal str As String, ByVal myfont As Font) As SizeF
    Dim g As Graphics = Me.CreateGraphics
    Dim AreaSize As SizeF = g.MeasureString(str, myfont)
    g.Dispose()
    Return AreaSize
End Function

#End Region

End Class
