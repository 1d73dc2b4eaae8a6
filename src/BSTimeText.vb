' Draws a rounded, bordered box that shows a start date and an end date in two child labels, and
' opens a date picker popup below itself when either label or either image button is clicked.
' Painting goes through Drawing from the Paint handler and reads the public appearance properties,
' whose setters call Invalidate so a change appears on the next paint. Two timers share state with
' the painting code: Timer1 polls the cursor into the highlight centre, and Timer2 steps a counter
' that darkens the background from a saved base colour for the hover and press effects. Focus is
' exclusive among sibling instances in one parent.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports DalnoNix.BS.CG.WindowUI

<ToolboxItem(True)> Public Class BSTimeText

    ''' <summary>
    ''' Each child control's MouseLeave is routed to SubControlLeave. Moving from a child straight
    ''' out of the box can then still raise this control's own leave event, which would otherwise be
    ''' lost.
    ''' </summary>
    Protected Overrides Sub OnControlAdded(ByVal e As System.Windows.Forms.ControlEventArgs)
        AddHandler e.Control.MouseLeave, AddressOf SubControlLeave
        MyBase.OnControlAdded(e)
    End Sub

    ''' <summary>
    ''' Moving from the box onto one of its children fires a leave even though the cursor is still
    ''' inside. The screen-space test passes the event on only when the cursor is truly outside, so
    ''' the exit effect does not restart on every child crossing.
    ''' </summary>
    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        If Not Me.RectangleToScreen(Me.ClientRectangle).Contains(Control.MousePosition) Then
            MyBase.OnMouseLeave(e)
        End If
    End Sub

    ''' <summary>
    ''' Gets the same screen-space test as OnMouseLeave, but is raised by a child. It calls the base
    ''' implementation directly, so the leave reaches the MouseLeave handler only once the cursor
    ''' has left the whole box.
    ''' </summary>
    Public Sub SubControlLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not Me.RectangleToScreen(Me.ClientRectangle).Contains(Control.MousePosition) Then
            MyBase.OnMouseLeave(e)
        End If
    End Sub

#Region "边角弧度"

    Dim _radian% = 0
    <Category("参数设置"),
     Browsable(True),
     DefaultValue(GetType(Int32), "0"),
     Description("边角弧度.")>
    Public Property Radian() As Integer
        Get
            Return _radian
        End Get
        Set(ByVal value As Integer)
            ' Invalidate only queues a repaint. Assigning the field just after it still lets the
            ' coming paint see the new radius.
            If _radian <> value Then
                Me.Invalidate()
            End If
            _radian = value
        End Set
    End Property
#End Region

    Dim _bsnumber% = 0

#Region "控件序号"

    <Category("参数设置"),
     DefaultValue(GetType(Int32), "0"),
     Browsable(True),
     Description("控件序号.")>
    Public Property BSNumber() As Integer
        Get
            Return _bsnumber
        End Get
        Set(ByVal value As Integer)
            _bsnumber = value
        End Set
    End Property

#End Region

#Region "外框颜色"

    Dim _linecolor As Color = Color.FromArgb(255, 255, 255, 255)
    <Category("参数设置"), Browsable(True), DefaultValue(GetType(Color), "255,255,255,255"), Description("外框颜色.")>
    Public Property LineColor() As Color
        Get
            Return _linecolor
        End Get
        Set(ByVal value As Color)
            If _linecolor <> value Then
                Me.Invalidate()
            End If
            _linecolor = value
        End Set
    End Property

#End Region

#Region "背景颜色"

    Dim _backcolor As Color = Color.FromArgb(255, 255, 255, 255)
    <Category("参数设置"), Browsable(True), DefaultValue(GetType(Color), "255,255,255,255"), Description("背景颜色.")>
    Public Property mBackColor() As Color
        Get
            Return _backcolor
        End Get
        Set(ByVal value As Color)
            ' When the colour changes, _tempColor is also set so the hover and press animation
            ' darkens from the new colour. Timer2 writes _backcolor directly and leaves this base
            ' untouched.
            If _backcolor <> value Then
                Me.Invalidate()
            End If
            _backcolor = value
            _tempColor = _backcolor
        End Set
    End Property

#End Region

#Region "边框厚度"

    Dim _lineland% = 1
    <Category("参数设置"), Browsable(True), DefaultValue(GetType(Int32), "1"), Description("边框厚度.")>
    Public Property LineLand() As Integer
        Get
            Return _lineland
        End Get
        Set(ByVal value As Integer)
            If _lineland <> value Then
                Me.Invalidate()
            End If
            _lineland = value
        End Set
    End Property

#End Region

#Region "是否显示高光外框"

    Dim _Highlightframe As Boolean = True
    <Category("参数设置"),
     Browsable(True),
     DefaultValue(GetType(Boolean), "True"), Description("是否显示高光外框.")>
    Public Property Highlightframe() As Boolean
        Get
            Return _Highlightframe
        End Get
        Set(ByVal value As Boolean)
            _Highlightframe = value
        End Set
    End Property

#End Region

#Region "背景高光渐变颜色"

    Dim _HighlightSmoothcolor As Color = Color.FromArgb(255, 255, 255, 255)
    <Category("参数设置"), Browsable(True), DefaultValue(GetType(Color), "255,255,255,255"), Description("背景渐变颜色.")>
    Public Property BSHighlightSmoothColor() As Color
        Get
            Return _HighlightSmoothcolor
        End Get
        Set(ByVal value As Color)
            If _HighlightSmoothcolor <> value Then
                Me.Invalidate()
            End If
            _HighlightSmoothcolor = value
        End Set
    End Property

#End Region

#Region "焦点颜色"

    Dim _LineFocuscolor As Color = Color.FromArgb(255, 255, 255, 255)
    <Category("参数设置"),
     Browsable(True),
     DefaultValue(GetType(Color), "255,255,255,255"),
     Description("当处于焦点是外框颜色.")>
    Public Property LineFocuscolor() As Color
        Get
            Return _LineFocuscolor
        End Get
        Set(ByVal value As Color)
            If _LineFocuscolor <> value Then
                Me.Invalidate()
            End If
            _LineFocuscolor = value
        End Set
    End Property

#End Region

#Region "是否开启焦点效果"

    Dim _TurnOnFocus As Boolean = False

    <Category("参数设置"), Browsable(True), DefaultValue(GetType(Boolean), "False"), Description("是否开启焦点效果.")>
    Public Property TurnOnFocus() As Boolean
        Get
            Return _TurnOnFocus
        End Get
        Set(ByVal value As Boolean)
            If _TurnOnFocus <> value Then
                _TurnOnFocus = value
                Me.Invalidate()
            End If
        End Set
    End Property

#End Region

#Region "是否是焦点"

    Dim _IsFocus As Boolean = False

    Public Property IsFocus() As Boolean
        Get
            Return _IsFocus
        End Get
        Set(ByVal value As Boolean)
            ' Setting the same value again does nothing, so no repaint and no sibling scan
            ' happens.
            If _IsFocus <> value Then
                _IsFocus = value
                If _IsFocus = True Then
                    ' Only a change to True clears the other instances. When a sibling is set
                    ' False it takes the other branch, so the scan never recurses. Parent is late
                    ' bound, and if it is missing or fails, the outer Catch swallows the error so
                    ' this control still becomes focused and repaints.
                    Try
                        '得到父控件遍历所有子控件
                        Dim uplevelBtn As Object = Parent
                        For Each controlItem As Control In uplevelBtn.Controls
                            Try
                                '查找所有同类型控件，除了当前控件外,全部变为非焦点状态
                                If TypeOf controlItem Is BSTimeText Then
                                    If Not controlItem.Equals(Me) Then
                                        Dim sibling As BSTimeText = controlItem
                                        sibling.IsFocus = False
                                    End If
                                End If
                            Catch
                            End Try
                        Next
                    Catch ex As Exception
                    End Try
                End If
                Me.Invalidate()
            End If
        End Set
    End Property

#End Region

#Region "是否开启鼠标按下的特效"

    Dim _Downeffect As Boolean = False
    <Category("参数设置"), Browsable(True), Description("是否开启鼠标按下的特效.")>
    Public Property Downeffect() As Boolean
        Get
            Return _Downeffect
        End Get
        Set(ByVal value As Boolean)
            _Downeffect = value
        End Set
    End Property

#End Region

#Region "画图"

    Sub Drawing(ByVal g As Graphics)
        ' Pen rectangle for the border. For LineLand 1 on the default 100x33 box: top-left
        ' (Ceiling(0.5)=1, 1), size (100-1-2=97, 33-1-2=30). For LineLand 3: top-left (2,2), size
        ' (95,28).
        Dim topLeftPoint_Line As New Point(Math.Ceiling(LineLand / 2), Math.Ceiling(LineLand / 2))
        Dim bomRightPoint_Line As New Size(Me.Size.Width - LineLand - 2, Me.Size.Height - LineLand - 2)
        GDIHelper.InitializeGraphics(g)

        Dim rect As New Rectangle(topLeftPoint_Line, bomRightPoint_Line)
        Dim roundRect As New RoundRectangle(rect, New CornerRadius(Radian))
        ' Draw the border
        GDIHelper.DrawPathOuterBorder(g, roundRect, LineColor, LineLand)

        ' The focus border is drawn over the normal border with the same geometry. It uses
        ' FocusFullColor when full-colour focus is on, otherwise LineFocuscolor, and only when
        ' both TurnOnFocus and IsFocus hold.
        If TurnOnFocus And IsFocus = True Then
            If FocusIsFullColor Then
                GDIHelper.DrawPathOuterBorder(g, roundRect, FocusFullColor, LineLand)
            Else
                GDIHelper.DrawPathOuterBorder(g, roundRect, LineFocuscolor, LineLand)
            End If
        End If

        '画高光效果
        If Highlightframe Then
            ' Highlight is an ellipse the size of the control, centred on the last polled cursor
            ' position. Its path gradient runs from the opaque highlight colour at the centre to
            ' the same RGB at alpha 0 at the edge, giving a soft glow that follows the mouse.
            Dim path As New Drawing2D.GraphicsPath
            path.AddEllipse(_mMousPosit.X - Me.Width \ 2, _mMousPosit.Y - Me.Height \ 2, Me.Width, Me.Height)

            Dim pthGrBrush As New PathGradientBrush(path)
            pthGrBrush.CenterColor = Color.FromArgb(255, BSHighlightSmoothColor.R, BSHighlightSmoothColor.G, BSHighlightSmoothColor.B)
            Dim colors As Color() = {Color.FromArgb(0, BSHighlightSmoothColor.R, BSHighlightSmoothColor.G, BSHighlightSmoothColor.B)}
            pthGrBrush.SurroundColors = colors
            g.FillEllipse(pthGrBrush, _mMousPosit.X - Me.Width \ 2, _mMousPosit.Y - Me.Height \ 2, Me.Width, Me.Height)
        End If

        ' Shrinks the pen rectangle into the body fill. For LineLand 3: top-left moves by 3\2=1 to
        ' (3,3), and size becomes (95-3+1=93, 28-3+1=26). For LineLand 1 the offset is 0 and the
        ' size stays 97x30. The corner radius is halved for the inner shape.
        topLeftPoint_Line.Offset(LineLand \ 2, LineLand \ 2)
        bomRightPoint_Line.Width = bomRightPoint_Line.Width - LineLand + 1
        bomRightPoint_Line.Height = bomRightPoint_Line.Height - LineLand + 1

        Dim rectBody As New Rectangle(topLeftPoint_Line, bomRightPoint_Line)
        Dim roundRectbody As New RoundRectangle(rectBody, New CornerRadius(Radian / 2))

        ' The fill uses the same condition as the focus border. Otherwise it uses mBackColor,
        ' which Timer2 may currently have darkened.
        If TurnOnFocus And IsFocus And FocusIsFullColor Then '当为焦点并开启全颜色填充 进行填充
            GDIHelper.FillRectangle(g, roundRectbody, FocusFullColor)
        Else
            GDIHelper.FillRectangle(g, roundRectbody, mBackColor)
        End If

        ' Text is laid out in a rectangle the size of the control, moved one pixel right and down,
        ' and aligned by the two alignment properties. Text made only of whitespace is not drawn.
        Dim mrectBody As New Rectangle(1, 1, Me.Width, Me.Height)

        Dim mstringformat As New StringFormat
        mstringformat.Alignment = BSStringFormatAlignment
        mstringformat.LineAlignment = BSStringFormatLineAlignment

        Dim soild As New SolidBrush(BSTextColor)
        If BSText.Trim <> "" Then
            g.DrawString(BSText, BSTextFont, soild, mrectBody, mstringformat)
        End If

        ' The icon is drawn last, on top of fill and text, at BSIcoPoint scaled to BSIcoSize, and
        ' only when an image is set.
        Dim sizerect As Size = BSIcoSize
        If Not _BSIcoImage Is Nothing Then
            g.DrawImage(_BSIcoImage, New Rectangle(BSIcoPoint.X, BSIcoPoint.Y, sizerect.Width, sizerect.Height))
        End If

    End Sub
    Private Sub BSTimeText_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Drawing(e.Graphics)
    End Sub
#End Region

    ''' <summary>
    ''' Repaints on every move so the highlight follows the cursor. Without this, only the Timer1
    ''' poll would refresh it.
    ''' </summary>
    Private Sub BSTimeText_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If Highlightframe Then
            Me.Invalidate()
        End If
    End Sub

#Region "鼠标坐标"

    Dim _mMousPosit As Point

    ''' <summary>
    ''' Written by Timer1 each tick. It repaints only when the position really changed, the
    ''' highlight is on and the cursor is over the box, so an idle or outside cursor causes no
    ''' repaints.
    ''' </summary>
    Private Property MousPosit() As Point
        Get
            Return _mMousPosit
        End Get
        Set(ByVal value As Point)
            If _mMousPosit <> value Then
                _mMousPosit = value
                If Highlightframe Then
                    If Me.RectangleToScreen(Me.ClientRectangle).Contains(Control.MousePosition) Then
                        Me.Invalidate()
                    End If
                End If
            End If
        End Set
    End Property
#End Region

#Region "实时定位鼠标"

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The cursor position is converted to client coordinates because Drawing centres the
        ' highlight ellipse in client space.
        MousPosit = Me.PointToClient(Cursor.Position)
        If Me.Text = "" Then
            Timer1.Stop()
            Timer2.Stop()
            MyBase.Dispose()
        End If
    End Sub

#End Region

#Region "鼠标滑入点击事件"
    Private Sub BSTimeText_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        IsFocus = True
    End Sub
#End Region

#Region "鼠标按下事件"
    ''' <summary>
    ''' A left press with Downeffect on sets the step to +2 and starts Timer2, which darkens the
    ''' background. The release below sets -2 to fade it back.
    ''' </summary>
    Private Sub BSTimeText_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If Downeffect Then
                _fangxiang = 2
                Timer2.Start()
            End If
        End If
    End Sub
#End Region

#Region "鼠标松开事件"
    Private Sub BSTimeText_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If Downeffect Then
                _fangxiang = -2
                Timer2.Start()
            End If
        End If
    End Sub
#End Region

#Region "计时器变化数字"
    Private _jishu As Integer = 0
    Private _fangxiang As Integer = 0
    ''' <summary>
    ''' _jishu moves by _fangxiang each tick within 0..20, and the base colour is darkened by that
    ''' amount. A press from 0 paints at 2, 4, … 20 over ten ticks; the next tick reaches 22, is
    ''' clamped to 20 and stops the timer. A release then runs 18 … 0, and -2 clamps to 0 and stops.
    ''' Reversing mid-way continues from the current count.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        _jishu += _fangxiang
        If _jishu >= 0 And _jishu <= 20 Then
            _backcolor = ChangeColor(_tempColor, _jishu)
            Me.Invalidate()
        Else
            If _jishu < 0 Then
                _jishu = 0
            End If
            If _jishu > 20 Then
                _jishu = 20
            End If
            Timer2.Stop()
        End If
    End Sub
#End Region

#Region "色值"
    Private _tempColor As Color = Color.FromArgb(255, 255, 255, 255)

    ''' <summary>
    ''' Subtracts the same amount from each RGB channel, clamps each to 0..255 and keeps alpha.
    ''' Example: (10, 100, 255) with factor 20 gives (0, 80, 235). A negative factor would lighten.
    ''' </summary>
    Shared Function ChangeColor(ByVal color As Color, ByVal correctionFactor As Single) As Color
        Dim red As Single = CSng(color.R)
        Dim green As Single = CSng(color.G)
        Dim blue As Single = CSng(color.B)

        red -= correctionFactor
        green -= correctionFactor
        blue -= correctionFactor

        If red < 0 Then red = 0
        If red > 255 Then red = 255
        If green < 0 Then green = 0
        If green > 255 Then green = 255
        If blue < 0 Then blue = 0
        If blue > 255 Then blue = 255

        Return Color.FromArgb(color.A, CInt(red), CInt(green), CInt(blue))
    End Function
#End Region

#Region "鼠标进入"
    ''' <summary>
    ''' Hover uses the same Timer2 counter as the press effect, so both effects add to the same
    ''' darkening, capped at 20.
    ''' </summary>
    Private Sub BSTimeText_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        If InAndOutEffect Then
            _fangxiang = 2
            Timer2.Start()
        End If
    End Sub
#End Region

#Region "鼠标离开"
    ''' <summary>
    ''' Runs only after the filtered OnMouseLeave or SubControlLeave decide the cursor is really
    ''' outside, so the fade-back does not trigger on child crossings.
    ''' </summary>
    Private Sub BSTimeText_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        If InAndOutEffect Then
            _fangxiang = -2
            Timer2.Start()
        End If
    End Sub
#End Region

#Region "是否开启鼠标进出效果"

    Dim _InAndOutEffect As Boolean = False
    <Category("参数设置"),
     Browsable(True),
     DefaultValue(GetType(Boolean), "False"),
     Description("鼠标进出效果.")>
    Public Property InAndOutEffect() As Boolean
        Get
            Return _InAndOutEffect
        End Get
        Set(ByVal value As Boolean)
            If _InAndOutEffect <> value Then
                _InAndOutEffect = value
                Me.Invalidate()
            End If
        End Set
    End Property
#End Region

#Region "是焦点时是否满颜色填充"

    Dim _FocusIsFullColor As Boolean = False
    <Category("参数设置"),
     Browsable(True),
     DefaultValue(GetType(Boolean), "False"),
     Description("是焦点时是否满颜色填充.")>
    Public Property FocusIsFullColor() As Boolean
        Get
            Return _FocusIsFullColor
        End Get
        Set(ByVal value As Boolean)
            If _FocusIsFullColor <> value Then
                _FocusIsFullColor = value
                Me.Invalidate()
            End If
        End Set
    End Property
#End Region

#Region "当处于焦点满颜色填充颜色"

    Dim _FocusFullColor As Color = Color.FromArgb(255, 255, 255, 255)
    <Category("参数设置"),
     Browsable(True),
     DefaultValue(GetType(Color), "255,255,255,255"),
     Description("当处于焦点满填充颜色.")>
    Public Property FocusFullColor() As Color
        Get
            Return _FocusFullColor
        End Get
        Set(ByVal value As Color)
            If _FocusFullColor <> value Then
                Me.Invalidate()
            End If
            _FocusFullColor = value
        End Set
    End Property

#End Region

#Region "文本水平对齐方式"

    ''' <summary>
    ''' A new StringAlignment is its zero value, so both axes start at the enum's first member until
    ''' set.
    ''' </summary>
    Dim _BSStringFormatAlignment As New StringAlignment
    <Browsable(True),
     Description("文本水平对齐方式."), Category("参数设置")> Public Property BSStringFormatAlignment() As StringAlignment
        Get
            Return _BSStringFormatAlignment
        End Get
        Set(ByVal value As StringAlignment)
            _BSStringFormatAlignment = value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "文本垂直对齐方式"

    Dim _BSStringFormatLineAlignment As New StringAlignment
    <Browsable(True), Description("文本垂直对齐方式."), Category("参数设置")> Public Property BSStringFormatLineAlignment() As StringAlignment
        Get
            Return _BSStringFormatLineAlignment
        End Get
        Set(ByVal value As StringAlignment)
            _BSStringFormatLineAlignment = value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "显示文本"

    Dim _BSText As String = ""
    <Description("显示文本."), Category("参数设置"), Browsable(True)> Public Property BSText() As String
        Get
            Return _BSText
        End Get
        Set(ByVal value As String)
            _BSText = value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "显示字体"

    Dim _BSTextFont As New Font("", 9)
    <Category("参数设置"), Browsable(True), Description("字体.")> Public Property BSTextFont() As Font
        Get
            Return _BSTextFont
        End Get
        Set(ByVal value As Font)
            ' The font is passed on to both date labels, so the caption and the dates stay in the
            ' same font.
            _BSTextFont = value
            Me.BsLabel1.BSTextFont = _BSTextFont
            Me.BsLabel2.BSTextFont = _BSTextFont
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "显示字体颜色"

    Dim _BSTextColor As Color = Color.FromArgb(70, 70, 70)
    <Category("参数设置"), Browsable(True), Description("字体颜色.")> Public Property BSTextColor() As Color
        Get
            Return _BSTextColor
        End Get
        Set(ByVal value As Color)
            ' The colour is passed on to both date labels as well as used for the caption brush.
            _BSTextColor = value
            Me.BsLabel1.BSTextColor = _BSTextColor
            Me.BsLabel2.BSTextColor = _BSTextColor
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "图标"

    Dim _BSIcoImage As Bitmap
    <Category("参数设置"), Browsable(True), Description("图标.")> Public Property BSIcoImage() As Bitmap
        Get
            Return _BSIcoImage
        End Get
        Set(ByVal value As Bitmap)
            If value Is Nothing Then
                _BSIcoImage = Nothing
            Else
                _BSIcoImage = value
            End If
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "图标大小"

    Dim _BSIcoSize As Size = New Size(16, 16)
    <Browsable(True), Description("图标大小."), Category("参数设置")> Public Property BSIcoSize() As Size
        Get
            Return _BSIcoSize
        End Get
        Set(ByVal value As Size)
            _BSIcoSize = value
            Me.Invalidate()
        End Set
    End Property

#End Region

    ''' <summary>
    ''' InitializeComponent runs first so the child labels and timers exist before any property
    ''' touches them. Double buffering with AllPaintingInWmPaint and UserPaint lets Drawing paint
    ''' the whole surface in one pass without flicker. UpdateStyles applies the style changes to the
    ''' window.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.Size = New Size(100, 33)
        Me.UpdateStyles()
    End Sub

#Region "图标位置"

    Dim _BSIcoPoint As Point
    <Category("参数设置"), Browsable(True), Description("图标位置.")> Public Property BSIcoPoint() As Point
        Get
            Return _BSIcoPoint
        End Get
        Set(ByVal value As Point)
            _BSIcoPoint = value
            Me.Invalidate()
        End Set
    End Property

#End Region

#Region "鼠标点击时获取时间"

    ''' <summary>
    ''' Shared by both labels and both image buttons. The picker is seeded with the current two
    ''' dates and shown in a popup container at the box's bottom-left corner plus one pixel. For a
    ''' box at screen (200,150) with height 33, the popup opens at (200,184). The picker's chosen
    ''' dates come back through GetDatetime.
    ''' </summary>
    Private Sub BsLabel1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BsLabel2.MouseClick, BsLabel1.MouseClick, BsImgAutoButton2.MouseClick, BsImgAutoButton1.MouseClick
        Dim picker As New BSTimeForm(QiShiTime, JieShuTime)
        Dim p As New SuperContextMenu.PoperContainer(picker)
        Dim pp As Point = PointToScreen(New Point(0, 0))
        p.Show(New Point(pp.X, pp.Y + Me.Height + 1))
        AddHandler picker.BSGetDatetime, AddressOf GetDatetime
    End Sub

#End Region

    ''' <summary>
    ''' Shows the placeholder in the label's left text while it has no value, and clears the
    ''' placeholder once a date is shown.
    ''' </summary>
    Private Sub BsLabel1_BSTextChanged(ByVal txt As String) Handles BsLabel1.BSTextChanged
        If txt = "" Then
            BsLabel1.BSTextLeft = "开始时间"
        Else
            BsLabel1.BSTextLeft = ""
        End If
    End Sub

    Private Sub BsLabel2_BSTextChanged(ByVal txt As String) Handles BsLabel2.BSTextChanged
        If txt = "" Then
            BsLabel2.BSTextLeft = "时间控件"
        Else
            BsLabel2.BSTextLeft = ""
        End If
    End Sub

#Region "获取时间"

    ''' <summary>
    ''' Writing through the properties refreshes the labels only for the dates that actually
    ''' changed.
    ''' </summary>
    Private Sub GetDatetime(ByVal qishi As Date, ByVal jieshu As Date)
        QiShiTime = qishi
        JieShuTime = jieshu
    End Sub

#End Region

#Region "时间"

    Dim _QiShiTime As Date = Now
    <Category("参数设置"), Browsable(True), Description("起始日期.")> Public Property QiShiTime() As Date
        Get
            Return _QiShiTime
        End Get
        Set(ByVal value As Date)
            ' Comparing first avoids rewriting both labels when the picker returns an unchanged
            ' start date.
            If _QiShiTime <> value Then
                _QiShiTime = value
                UpTimePanel()
            End If
        End Set
    End Property

    Dim _JieShuTime As Date = Now
    <Browsable(True), Category("参数设置"), Description("结束日期.")> Public Property JieShuTime() As Date
        Get
            Return _JieShuTime
        End Get
        Set(ByVal value As Date)
            If _JieShuTime <> value Then
                _JieShuTime = value
                UpTimePanel()
            End If
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Both labels are always rewritten together, whichever of the two dates changed.
    ''' </summary>
    Private Sub UpTimePanel()
        Me.BsLabel1.BSText = QiShiTime.ToString("")
        Me.BsLabel2.BSText = JieShuTime.ToString("")
    End Sub

    ''' <summary>
    ''' Both dates are rebuilt from today's year, month and day and assigned. UpTimePanel is then
    ''' called explicitly, because the setters skip the refresh when the value equals what
    ''' construction already stored. Timer1 starts last, which begins the cursor polling for the
    ''' highlight.
    ''' </summary>
    Private Sub BSTimeText_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DateNow As Date = Format(Now, "")
        QiShiTime = Format(Convert.ToDateTime(DateNow.Year.ToString() + "" + DateNow.Month.ToString() + "" + DateNow.Day.ToString() + ""), "")
        JieShuTime = Format(Convert.ToDateTime(DateNow.Year.ToString() + "" + DateNow.Month.ToString() + "" + DateNow.Day.ToString() + ""), "")
        Me.UpTimePanel()

        Me.Timer1.Start()
    End Sub

End Class
