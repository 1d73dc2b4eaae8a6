' A WinForms panel that paints its own background, optional border, top separator line, icon with
' caption, and single-edge lines, in place of the standard panel look. Every appearance property
' stores its value and calls Invalidate, so each change repaints through OnPaint, which reads only
' these fields. Mouse-leave handling is split between OnMouseLeave and SubControlLeave: together
' they raise the panel's MouseLeave only when the pointer has left the panel's whole client area,
' not when it merely moves onto or off a child control.
Option Explicit On
Option Strict On
Imports System.ComponentModel

Namespace BS.CG.WindowUI
    <Description("容器控件"), ToolboxBitmap(GetType(BSPanel), "DalnoNix.BSPanel.bmp"), ToolboxItem(True)> _
    Public Class BSPanel
        Inherits Panel

        Public Sub New()
            ' UserPaint with AllPaintingInWmPaint hands all drawing to OnPaint, the double-buffer
            ' flags draw off-screen to avoid flicker, and ResizeRedraw repaints the whole surface
            ' on resize so the gradient and edge lines stay aligned to the new size.
            Me.SetStyle(ControlStyles.DoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
            ' Lets BackColor carry an alpha value, which the base Panel rejects unless this style
            ' is set.
            Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            ' Applies the styles set above to a control that may already have a window handle.
            Me.UpdateStyles()
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            Dim ctl = e.Control
            ' Each added child gets its MouseLeave hooked, so leaving a child directly to the
            ' outside of the panel still reaches SubControlLeave.
            AddHandler ctl.MouseLeave, AddressOf SubControlLeave
            MyBase.OnControlAdded(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            ' MousePosition is in screen coordinates, so the client rectangle is converted to
            ' screen space before testing. When the pointer moves from the panel onto a child, the
            ' base sends a leave while the pointer is still inside, and this test swallows it.
            If Me.RectangleToScreen(Me.ClientRectangle).Contains(MousePosition) = False Then
                MyBase.OnMouseLeave(e)
            End If
        End Sub

        Public Sub SubControlLeave(ByVal sender As Object, ByVal e As EventArgs)
            If Me.RectangleToScreen(Me.ClientRectangle).Contains(MousePosition) = False Then
                ' Raises the panel's own MouseLeave, not the child's, and only when the pointer
                ' ended up outside the panel as well.
                MyBase.OnMouseLeave(e)
            End If
        End Sub

#Region "Properties"
        Private _CornerRadius As Integer = 1
        <DefaultValue(1), Category("DALNONIX"), Description("圆角值")> _
        Public Property CornerRadius() As Integer
            Get
                Return _CornerRadius
            End Get
            Set(ByVal value As Integer)
                ' Negative radii are clamped to 0, e.g. -5 is stored as 0; positive values pass
                ' unchanged.
                _CornerRadius = If(value > 0, value, 0)
                Invalidate()
            End Set
        End Property
        Private _BorderWidth As Integer = 0
        Private _BorderColor As Color = Color.FromArgb(24, 144, 255)

        Private _BackBeginColor As Color = Color.White
        <Category("DALNONIX"), DefaultValue(GetType(Color), "White"), Description("背景色1")> _
        Public Property BackBeginColor() As Color
            Get
                Return _BackBeginColor
            End Get
            Set(ByVal value As Color)
                _BackBeginColor = value
                Invalidate()
            End Set
        End Property
        Private _BackEndColor As Color = Color.White
        <DefaultValue(GetType(Color), "White"), Description("背景色2"), Category("DALNONIX")> _
        Public Property BackEndColor() As Color
            Get
                Return _BackEndColor
            End Get
            Set(ByVal value As Color)
                _BackEndColor = value
                Invalidate()
            End Set
        End Property
        <DefaultValue(0), Category("DALNONIX"), Description("边框宽度，若为0则无边框")> _
        Public Property BorderWidth() As Integer
            Get
                Return _BorderWidth
            End Get
            Set(ByVal value As Integer)
                ' Clamped the same way as the corner radius; 0 skips the border step in OnPaint
                ' entirely.
                _BorderWidth = If(value > 0, value, 0)
                Invalidate()
            End Set
        End Property
        <Category("DALNONIX"), Description("边框颜色")> _
        Public Property BorderColor() As Color
            Get
                Return _BorderColor
            End Get
            Set(ByVal value As Color)
                _BorderColor = value
                Invalidate()
            End Set
        End Property
        <DefaultValue(35), Description("线条高度"), Category("DALNONIX"), Browsable(True)> _
        Public Property BSTopLineHeight() As Integer
            Get
                Return _TopLineHeight
            End Get
            Set(ByVal value As Integer)
                ' Not clamped; used directly as the y coordinate of the separator line, so it is
                ' only visible while it lies between 0 and the panel height.
                _TopLineHeight = value
                Invalidate()
            End Set
        End Property
        Private _TopLineHeight As Integer = 35
        Private _TopLinewidth As Integer = 0
        <DefaultValue(0), Category("DALNONIX"), Description("线条宽度"), Browsable(True)> _
        Public Property BSTopLinewidth() As Integer
            Get
                Return _TopLinewidth
            End Get
            Set(ByVal value As Integer)
                ' Pen width of the separator line; the default 0 means no line is drawn.
                _TopLinewidth = value
                Invalidate()
            End Set
        End Property
        Private _BSTopLineColor As Color = Color.FromArgb(232, 232, 232)
        <Browsable(True), Category("DALNONIX"), Description("顶部线条颜色")> _
        Public Property BSTopLineColor() As Color
            Get
                Return _BSTopLineColor
            End Get
            Set(ByVal value As Color)
                _BSTopLineColor = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Explicit Size-to-Point conversion gives (15,15), which OnPaint uses as the icon's
        ''' top-left corner and as the base for the caption position.
        ''' </summary>
        Private _Offset As Point = CType(New Size(15, 15), Point)
        <Description("控件内部的偏移量"), DefaultValue(GetType(Point), "15,15"), Category("DALNONIX"), Browsable(True)> _
        Public Property Offset() As Point
            Get
                Return _Offset
            End Get
            Set(ByVal value As Point)
                _Offset = value
                Invalidate()
            End Set
        End Property

        Private _BSIcoImage As Bitmap
        <Category("DALNONIX"), Description("图标")> _
        Public Property BSIcoImage() As Bitmap
            Get
                Return _BSIcoImage
            End Get
            Set(ByVal value As Bitmap)
                ' Storing Nothing makes OnPaint skip the icon; the caption keeps its position
                ' because it is placed from BSIcoSize, not from the image.
                If value Is Nothing Then
                    _BSIcoImage = Nothing
                Else
                    _BSIcoImage = value
                End If

                Invalidate()
            End Set
        End Property

        Private _BSText As String = ""
        <Description("显示文字"), Category("DALNONIX"), Browsable(True)> _
        Public Property BSText() As String
            Get
                Return _BSText
            End Get
            Set(ByVal value As String)
                _BSText = value
                Invalidate()
            End Set
        End Property

        Private _BSTextFont As Font = New Font("", 10, FontStyle.Bold)
        <Category("DALNONIX"), Browsable(True), Description("字体")> _
        Public Property BSTextFont() As Font
            Get
                Return _BSTextFont
            End Get
            Set(ByVal value As Font)
                _BSTextFont = value
                Invalidate()
            End Set
        End Property
        Private _BSTextColor As Color = Color.FromArgb(102, 102, 102)
        <Description("字体颜色"), Browsable(True), Category("DALNONIX")> _
        Public Property BSTextColor() As Color
            Get
                Return _BSTextColor
            End Get
            Set(ByVal value As Color)
                _BSTextColor = value
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' Sets the size the icon is scaled to and also shifts the caption, which starts 10 pixels
        ''' right of the icon.
        ''' </summary>
        Private _BSIcoSize As Size = New Size(16, 16)
        <Description("图标大小"), Category("DALNONIX")> _
        Public Property BSIcoSize() As Size
            Get
                Return _BSIcoSize
            End Get
            Set(ByVal value As Size)
                _BSIcoSize = value
                Invalidate()
            End Set
        End Property
        Private _BSFrameRight As Boolean = False
        <Browsable(True), Category("DALNONIX")> _
        Public Property BSFrameRight() As Boolean
            Get
                Return _BSFrameRight
            End Get
            Set(ByVal value As Boolean)
                _BSFrameRight = value
                Invalidate()
            End Set
        End Property
        Private _BSFrameLeft As Boolean = False
        <Browsable(True), Category("DALNONIX")> _
        Public Property BSFrameLeft() As Boolean
            Get
                Return _BSFrameLeft
            End Get
            Set(ByVal value As Boolean)
                _BSFrameLeft = value
                Invalidate()
            End Set
        End Property
        Private _BSFrameButton As Boolean = False
        <Category("DALNONIX"), Browsable(True)> _
        Public Property BSFrameButton() As Boolean
            Get
                Return _BSFrameButton
            End Get
            Set(ByVal value As Boolean)
                _BSFrameButton = value
                Invalidate()
            End Set
        End Property
        Private _BSFrameTop As Boolean = False
        <Category("DALNONIX"), Browsable(True)> _
        Public Property BSFrameTop() As Boolean
            Get
                Return _BSFrameTop
            End Get
            Set(ByVal value As Boolean)
                _BSFrameTop = value
                Invalidate()
            End Set
        End Property
        Private _BSSegmentingLineColor As Color = Color.FromArgb(220, 220, 220)
        <Category("DALNONIX"), Browsable(True), Description("单边边框颜色")> _
        Public Property BSSegmentingLineColor() As Color
            Get
                Return _BSSegmentingLineColor
            End Get
            Set(ByVal value As Color)
                _BSSegmentingLineColor = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Hidden from the designer; as a Shadows auto property it keeps its own value, so setting
        ''' it through this type leaves the base Panel's border style unchanged while painting
        ''' relies on the panel's own border properties.
        ''' </summary>
        <Browsable(False)> _
        Public Shadows Property BorderStyle As BorderStyle
#End Region

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim _Width As Integer = If(Me.BorderWidth > 0, Me.BorderWidth, 0)
            Dim g As Graphics = e.Graphics
            GDIHelper.InitializeGraphics(g)

            Dim gc As New GradientColor(_BackBeginColor, _BackEndColor, Nothing, Nothing)
            ' Width and height are reduced by 1 so the right and bottom edges fall on the last
            ' visible pixel; a 200x100 panel gives a rectangle of 0,0,199,99.
            Dim rect As New Rectangle(0, 0, Me.Size.Width - 1, Me.Size.Height - 1)
            Dim rr As New RoundRectangle(rect, New CornerRadius(Me._CornerRadius))
            GDIHelper.FillRectangle(g, rr, gc)
            If Me.BSTopLinewidth > 0 Then
                Dim p As New Pen(Me.BSTopLineColor, CSng(Me.BSTopLinewidth))
                ' Runs edge to edge across the panel at y = BSTopLineHeight, after the background
                ' fill so it is not covered by it.
                g.DrawLine(p, New Point(0, Me.BSTopLineHeight), New Point(Me.Width, Me.BSTopLineHeight))
                p.Dispose()
            End If
            ' Draw frame
            If Me._BorderWidth > 0 Then
                ' Insets left and top by BorderWidth-1 but shrinks width and height by the same
                ' amount, so the right and bottom edges stay put; with BorderWidth 3 on 0,0,199,99
                ' the rectangle becomes 2,2,197,97, still ending at 199,99.
                rect.X += (_BorderWidth - 1)
                rect.Y += (_BorderWidth - 1)
                rect.Width -= (_BorderWidth - 1)
                rect.Height -= (_BorderWidth - 1)
                Dim rr2 As New RoundRectangle(rect, New CornerRadius(_CornerRadius))
                GDIHelper.DrawPathBorder(g, rr2, _BorderColor, Me.BorderWidth)
            End If

            Dim icoSize As Size = Me.BSIcoSize
            If (Me._BSIcoImage IsNot Nothing) Then
                ' The image is scaled into BSIcoSize at Offset, whatever its own pixel size.
                g.DrawImage(Me._BSIcoImage, New Rectangle(Me.Offset.X, Me.Offset.Y, icoSize.Width, icoSize.Height))
            End If
            Dim hight As Integer = 60
            ' A 60-pixel-high band centred on the icon's vertical midpoint; with defaults X =
            ' 16+15+10 = 41 and Y = 15+8-30 = -7, so the band spans -7 to 53 around the icon
            ' centre at 23. The width is the full panel width, so long text is clipped at the
            ' right edge.
            Dim _rectTitle As New Rectangle((icoSize.Width + Me.Offset.X + 10), CInt(Me.Offset.Y + icoSize.Height / 2 - hight / 2), Me.Width, hight)
            '定义文本的显示格式  
            Dim format As New StringFormat()
            format.Alignment = StringAlignment.Near     'Horizontally
            ' Centre line alignment within the 60-pixel band keeps a single text line level with
            ' the middle of the icon.
            format.LineAlignment = StringAlignment.Center

            '定义字体和颜色
            Dim brush As New SolidBrush(Me.BSTextColor)

            g.DrawString(Me.BSText, Me.BSTextFont, brush, _rectTitle, format)
            brush.Dispose() : format.Dispose()
            ' The four edge flags draw 1-pixel lines independently of BorderWidth, so any
            ' combination of edges can be shown; the Width-1 and Height-1 coordinates put them on
            ' the last pixel column or row.
            If Me.BSFrameTop = True Then
                Dim p1 As New Point(0, 0)
                Dim p2 As New Point(Me.Width - 1, 0)
                Dim p As New Pen(Me.BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(p, p1, p2)
            End If

            If Me.BSFrameButton = True Then
                Dim p1 As New Point(0, Me.Height - 1)
                Dim p2 As New Point(Me.Width - 1, Me.Height - 1)
                Dim p As New Pen(Me.BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(p, p1, p2)
            End If

            If Me.BSFrameLeft = True Then
                Dim p1 As New Point(0, 0)
                Dim p2 As New Point(0, Me.Height - 1)
                Dim p As New Pen(Me.BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(p, p1, p2)
            End If

            ' The right edge is drawn last among the flagged edges, so where it meets the top or
            ' bottom line its colour is the same and the corner pixel looks continuous.
            If Me.BSFrameRight = True Then
                Dim p1 As New Point(Me.Width - 1, 0)
                Dim p2 As New Point(Me.Width - 1, Me.Height - 1)
                Dim p As New Pen(Me.BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(p, p1, p2)
            End If
            ' Paint handlers draw last, over the background.
            MyBase.OnPaint(e)
        End Sub
    End Class
End Namespace
