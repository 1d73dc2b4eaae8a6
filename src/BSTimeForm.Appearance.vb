' Draws and animates a time-panel user control: the Paint handler calls Drawing, which layers a
' rounded border, an optional focus border, a cursor-following glow, an inner rounded fill, text,
' an icon and two fixed separator lines. Timer1 samples the cursor into MousPosit so the glow can
' follow it, while Timer2 steps a counter between 0 and 20 to darken or restore the background on
' press, release, enter and leave. Clicking gives this instance focus and clears it on sibling
' instances under the same parent. Most properties repaint on change; the two date properties call
' UpTimePanel instead, which the constructor also calls once.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Partial Public Class BSTimeForm
    Inherits UserControl

#Region "圆角"
    Private _radian As Integer = 0

    Public Overloads Sub Drawing(ByVal g As Graphics)
        ' The outer rectangle is inset by half the border width, rounded up, so a pen of width
        ' LineLand stays inside the client area. With LineLand 1 and a 100x50 control, the point
        ' is (1,1) and the size is (97,47); with LineLand 3, the point is (2,2) and the size is
        ' (95,45).
        Dim myPoint As New Point(Math.Ceiling(Me.LineLand / 2), Math.Ceiling(Me.LineLand / 2))
        Dim mySize As Size = New Size(Me.Size.Width - 1 - Me.LineLand - 1, Me.Size.Height - 1 - Me.LineLand - 1)
        BS.CG.WindowUI.GDIHelper.InitializeGraphics(g)
        Dim myRect As Rectangle = New Rectangle(myPoint, mySize)
        Dim myRoundRectangle = New BS.CG.WindowUI.RoundRectangle(myRect, New BS.CG.WindowUI.CornerRadius(Me.Radian))
        BS.CG.WindowUI.GDIHelper.DrawPathOuterBorder(g, myRoundRectangle, Me.LineColor, Me.LineLand)
        ' The focus border is drawn over the normal border with the same path and width. It
        ' appears only when focus effects are on and this instance holds focus, and its colour
        ' depends on FocusIsFullColor.
        If Me.TurnOnFocus And Me.IsFocus Then
            If Me.FocusIsFullColor Then
                BS.CG.WindowUI.GDIHelper.DrawPathOuterBorder(g, myRoundRectangle, Me.FocusFullColor, Me.LineLand)
            Else
                BS.CG.WindowUI.GDIHelper.DrawPathOuterBorder(g, myRoundRectangle, Me.LineFocuscolor, Me.LineLand)
            End If
        End If
        If Highlightframe Then
            Dim myGraphicsPath1 As New GraphicsPath
            ' The glow is an ellipse the size of the whole control, centred on the last sampled
            ' cursor position, so it can extend past the edges. The gradient runs from the fully
            ' opaque highlight colour at the centre to the same colour at alpha 0 at the rim. The
            ' inner fill drawn next paints over whatever part of the glow it covers.
            myGraphicsPath1.AddEllipse(CSng(MousPosit.X - Width / 2), CSng(MousPosit.Y - Height / 2), Width, Height)
            Dim myPathGradientBrush1 As New PathGradientBrush(myGraphicsPath1) ' 设置高光颜色   
            myPathGradientBrush1.CenterColor = Color.FromArgb(255, BSHighlightSmoothColor.R, BSHighlightSmoothColor.G, BSHighlightSmoothColor.B) ' 设置边缘颜色    
            Dim colors1() As Color = {Color.FromArgb(0, BSHighlightSmoothColor.R, BSHighlightSmoothColor.G, BSHighlightSmoothColor.B)}
            myPathGradientBrush1.SurroundColors = colors1 '绘制高光    
            g.FillEllipse(myPathGradientBrush1, CSng(MousPosit.X - Width / 2), CSng(MousPosit.Y - Height / 2), Width, Height)
            myPathGradientBrush1.Dispose() : myGraphicsPath1.Dispose()
        End If
        ' The inner rectangle shrinks again by half the border width. With LineLand 3 it moves
        ' from (2,2) to (3,3) and shrinks from (95,45) to (93,43); with LineLand 1 the offset and
        ' shrink are both 0. Its corner radius is half the outer one, so it fits inside the outer
        ' curve.
        myPoint.Offset(LineLand \ 2, LineLand \ 2)
        mySize.Width -= LineLand - 1
        mySize.Height -= LineLand - 1
        Dim myRect2 As Rectangle = New Rectangle(myPoint, mySize)
        Dim myRoundRectangle2 As BS.CG.WindowUI.RoundRectangle = New BS.CG.WindowUI.RoundRectangle(myRect2, New BS.CG.WindowUI.CornerRadius(CInt(Radian / 2)))
        If (Me.TurnOnFocus And Me.IsFocus) And Me.FocusIsFullColor Then
            BS.CG.WindowUI.GDIHelper.FillRectangle(g, myRoundRectangle2, Me.FocusFullColor)
        Else
            BS.CG.WindowUI.GDIHelper.FillRectangle(g, myRoundRectangle2, Me.mBackColor)
        End If
        ' The text layout box starts at (1,1) and takes the full control size, so alignment is
        ' measured against the whole control rather than the inner fill.
        Dim rect As Rectangle = New System.Drawing.Rectangle(1, 1, Me.Width, Me.Height)
        Dim stringFormat As System.Drawing.StringFormat = New System.Drawing.StringFormat()
        stringFormat.Alignment = Me.BSStringFormatAlignment
        stringFormat.LineAlignment = Me.BSStringFormatLineAlignment
        ''绘制文字
        Dim brush As System.Drawing.SolidBrush = New System.Drawing.SolidBrush(BSTextColor)
        ' Text that is empty or only whitespace is skipped.
        If Me.BSText.Trim <> "" Then g.DrawString(BSText, BSTextFont, brush, CType(rect, RectangleF), stringFormat)
        '绘制图标
        Dim IcoSize = Me.BSIcoSize
        If _BSIcoImage IsNot Nothing Then
            g.DrawImage(_BSIcoImage, New Rectangle(Me.BSIcoPoint.X, Me.BSIcoPoint.Y, IcoSize.Width, IcoSize.Height))
        End If


        '绘制上分割线
        Dim f As Point = New Point(0, 40)
        Dim f2 As Point = New Point(Me.Width, 40)
        Dim p As Pen = New Pen(Color.FromArgb(255, 240, 240, 240), 1)
        g.DrawLine(p, f, f2)
        '绘制下分割线
        Dim f11 As Point = New Point(0, 275)
        Dim f22 As Point = New Point(Me.Width, 275)
        Dim p2 As Pen = New Pen(Color.FromArgb(255, 240, 240, 240), 1)
        g.DrawLine(p2, f11, f22)

    End Sub


    Private Overloads Sub BSTimeForm_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Drawing(e.Graphics)
    End Sub
#End Region
#Region "透明控件 (鼠标移动事件)"

    Private Overloads Sub BSTimeForm_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove

        ' Repaints on every mouse move while the glow is on; Timer1 handles moves that raise no
        ' event.
        If Highlightframe Then Me.Invalidate()
    End Sub


    Private Property MousPosit As Point
        Get
            Return _mMousPosit
        End Get
        Set(value As Point)
            ' The repaint runs only when the point really changes, the glow is enabled and the
            ' cursor is inside the control's screen rectangle. This keeps Timer1's repeated
            ' samples from repainting an idle or unhovered control.
            If _mMousPosit <> value Then
                _mMousPosit = value
                '如果开启了，那么移动后让窗体刷新
                If Highlightframe Then
                    If Me.RectangleToScreen(ClientRectangle).Contains(MousePosition) Then
                        Me.Invalidate()
                    End If
                End If
            End If
        End Set
    End Property

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' The cursor's screen position is turned into client coordinates for the glow on each
        ' tick.
        MousPosit = Me.PointToClient(Cursor.Position)
        ' When the control's Text equals this fixed message, both timers stop and the control
        ' disposes itself.
        If Me.Text = "发生错误，测试时间已过，请联系开发者！或者设置系统时间即可重新使用！" Then
            Timer1.Stop()
            Timer2.Stop()
            Me.Dispose()
        End If
    End Sub

#End Region
#Region "点击将变态"

    Private Overloads Sub BSTimeForm_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        ' Gives focus to this instance, then clears IsFocus on every other BSTimeForm with the
        ' same parent, so at most one of those siblings shows focus after a click. Parent is
        ' late-bound as Object. If there is no parent, the failure is caught by the outer Try and
        ' only this instance's focus changes.
        Me.IsFocus = True
        Try
            Dim parent As Object = Me.Parent
            For Each tpCtr As Control In parent.Controls
                Try
                    If TypeOf tpCtr Is BSTimeForm Then
                        If tpCtr.Equals(Me) = False Then
                            Dim bsTimePane As BSTimeForm = tpCtr
                            bsTimePane.IsFocus = False
                        End If
                    End If
                Catch
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub
#Region "焦点效果"
    Private _TurnOnFocus As Boolean = False
    Private _IsFocus As Boolean = False

#End Region

#Region "点击透明度变深"

    Private _Downeffect As Boolean = False

    Private Overloads Sub BSTimeForm_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Left press starts darkening: Timer2 adds 2 per tick. This happens only when
            ' Downeffect is on.
            If Downeffect Then
                _fangxiang = 2
                Me.Timer2.Start()
            End If
        End If

    End Sub

    Private Overloads Sub BSTimeForm_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If Downeffect Then
                ' Left release reverses the animation: Timer2 subtracts 2 per tick until the
                ' counter reaches 0.
                _fangxiang = -2
                Me.Timer2.Start()
            End If
        End If

    End Sub

    ''' <summary>
    ''' _tempColor is the base colour the animation darkens from. _jishu is the current darkening
    ''' amount, kept in 0 to 20. _fangxiang is the step per tick: +2, -2 or 0.
    ''' </summary>
    Private _tempColor As Color = Color.FromArgb(255, 255, 255, 255)
    Private _jishu As Integer = 0
    Private _fangxiang As Integer = 0
    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        _jishu = _jishu + _fangxiang
        ' Within range, the background is recomputed from the fixed base colour, not from the last
        ' frame. From 0, five +2 ticks reach 10, giving white (255,255,255) minus 10, which is
        ' (245,245,245). At 20 it is (235,235,235).
        If _jishu >= 0 And _jishu <= 20 Then
            _backcolor = ChangeColor(_tempColor, _jishu)
            Me.Invalidate()
        Else

            ' One step past either end, the counter is clamped back to 0 or 20 and the timer
            ' stops. A later press, release, enter or leave resumes from that end.
            If _jishu < 0 Then _jishu = 0
            If _jishu > 20 Then _jishu = 20
            Me.Timer2.Stop()

        End If
    End Sub

    Public Overloads Shared Function ChangeColor(ByVal color As Color, ByVal correctionFactor As Single) As Color
        Dim red As Single = CSng(color.R)
        Dim green As Single = CSng(color.G)
        Dim blue As Single = CSng(color.B)
        ' Subtracts the same amount from each channel and clamps to 0..255, keeping alpha. For
        ' example, (100,50,10) with factor 20 gives (80,30,0). A negative factor lightens instead.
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

    Private Overloads Sub BSTimeForm_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        ' Hover darkening needs both InAndOutEffect and Downeffect on. It shares Timer2 and the
        ' counter with the press effect, so enter and press can both push the same animation
        ' forward.
        If InAndOutEffect Then
            If Downeffect Then
                _fangxiang = 2
                Me.Timer2.Start()
            End If
        End If
    End Sub


    Private Overloads Sub BSTimeForm_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        If InAndOutEffect Then
            If Downeffect Then
                _fangxiang = -2
                Me.Timer2.Start()
            End If
        End If
    End Sub
#End Region
#Region "属性"

    Private _linecolor As Color = Color.FromArgb(255, 255, 255, 255)
    Private _backcolor As Color = Color.FromArgb(255, 255, 255, 255)
    Private _lineland As Integer = 1
    Private _Highlightframe As Boolean = True
    Private _HighlightSmoothcolor As Color = Color.FromArgb(255, 255, 255, 255)
    Private _LineFocuscolor As Color = Color.FromArgb(255, 255, 255, 255)

    Private _BSTextColor As System.Drawing.Color = Color.FromArgb(0, 0, 0)
    ''' <summary>
    ''' The font family name is looked up through StrName with a fixed key; the size is 9 points.
    ''' </summary>
    Private _BSTextFont As Font = New System.Drawing.Font(硬件信息透明文本框2.StrName(20506), 9.0!)

    '新的属性
    Private _BSText As String = ""

    Private _BSIcoSize As Size = New Size(16, 16)

    Private _InAndOutEffect As Boolean = False
    Private _FocusIsFullColor As Boolean = False
    Private _FocusFullColor As Color = Color.FromArgb(255, 255, 255, 255)

    ''' <summary>
    ''' Both dates start as the time the instance is created until the constructor sets them.
    ''' </summary>
    Private _QiShiTime As System.DateTime = Microsoft.VisualBasic.Now
    Private _JieShuTime As System.DateTime = Microsoft.VisualBasic.Now

#Region "鼠标进入和离开"
    <System.ComponentModel.Category("参数设置"), System.ComponentModel.DefaultValue(GetType(Boolean), "False"),
     System.ComponentModel.Browsable(True), System.ComponentModel.Description("鼠标进出效果.")>
    Public Property InAndOutEffect() As Boolean
        Get
            Return _InAndOutEffect
        End Get
        Set(obj As Boolean)
            ' Setters of this pattern store the value and repaint only when it differs.
            If _InAndOutEffect <> obj Then
                _InAndOutEffect = obj
                Invalidate()
            End If
        End Set
    End Property
#End Region
#Region "焦点属性"
    <Category("参数设置"), Browsable(True), DefaultValue(GetType(Boolean), "False"),
    Description("是否开启焦点效果.")>
    Public Property TurnOnFocus As Boolean
        Get
            Return Me._TurnOnFocus
        End Get
        Set(value As Boolean)
            If Me._TurnOnFocus <> value Then
                Me._TurnOnFocus = value
                Invalidate()
            End If
        End Set
    End Property

    Public Property IsFocus As Boolean

        Get
            Return Me._IsFocus
        End Get
        Set(value As Boolean)
            If Me._IsFocus <> value Then
                Me._IsFocus = value
                Invalidate()
            End If
        End Set
    End Property
#End Region
#Region "点击透明度变深属性"

    <System.ComponentModel.Browsable(True),
   System.ComponentModel.Category("参数设置"),
   System.ComponentModel.Description("是否开启鼠标按下的特效.")>
    Public Property Downeffect() As Boolean
        Get
            Return _Downeffect
        End Get
        Set(ByVal value As Boolean)
            ' Downeffect does not repaint; it only decides whether later mouse events start
            ' Timer2.
            _Downeffect = value
        End Set
    End Property
#End Region

    <System.ComponentModel.Browsable(True),
   System.ComponentModel.Description("边框厚度."),
   System.ComponentModel.DefaultValue(GetType(Integer), "1"),
   System.ComponentModel.Category("参数设置")>
    Public Property LineLand() As Integer
        Get
            Return _lineland
        End Get
        Set(ByVal value As Integer)
            ' Invalidate only queues a repaint, so assigning after it still takes effect before
            ' the queued paint runs.
            If _lineland <> value Then
                Me.Invalidate()
            End If
            _lineland = value
        End Set
    End Property

    <System.ComponentModel.Description("是否显示高光外框."),
    System.ComponentModel.DefaultValue(GetType(Boolean), "True"),
    System.ComponentModel.Category("参数设置"), System.ComponentModel.Browsable(True)>
    Public Property Highlightframe() As Boolean
        Get
            Return _Highlightframe
        End Get
        Set(ByVal value As Boolean)
            ' No repaint here; the glow appears or disappears on the next mouse move, timer sample
            ' or other repaint.
            _Highlightframe = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True),
    System.ComponentModel.Category("参数设置"),
    System.ComponentModel.DefaultValue(GetType(Color), "255,255,255,255"),
    System.ComponentModel.Description("背景渐变颜色.")>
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

    <System.ComponentModel.Browsable(True),
  System.ComponentModel.DefaultValue(GetType(Color), "255,255,255,255"),
  System.ComponentModel.Category("参数设置"),
  System.ComponentModel.Description("当处于焦点是外框颜色.")>
    Public Property LineFocuscolor() As Color
        Get
            Return _LineFocuscolor
        End Get
        Set(ByVal value As Color)
            If Me._LineFocuscolor <> value Then
                Me.Invalidate()
            End If
            _LineFocuscolor = value
        End Set
    End Property
#Region "是焦点时是否满颜色填充属性"

    <Category("参数设置"), Browsable(True), DefaultValue(GetType(Boolean), "False"),
    Description("是焦点时是否满颜色填充.")>
    Public Property FocusIsFullColor As Boolean
        Get
            Return Me._FocusIsFullColor
        End Get
        Set(value As Boolean)
            If Me._FocusIsFullColor <> value Then
                Me._FocusIsFullColor = value
                Invalidate()
            End If
        End Set
    End Property


    <Category("参数设置"), Browsable(True),
    DefaultValue(GetType(Color), "255,255,255,255"),
   Description("当处于焦点满填充颜色.")>
    Public Property FocusFullColor As Color
        Get
            Return Me._FocusFullColor
        End Get
        Set(value As Color)
            If Me._FocusFullColor <> value Then
                Me.Invalidate()
            End If
            Me._FocusFullColor = value
        End Set
    End Property

    <System.ComponentModel.Description("文本水平对齐方式."),
    System.ComponentModel.Browsable(True),
    System.ComponentModel.Category("参数设置")>
    Property BSStringFormatAlignment() As System.Drawing.StringAlignment
        Get
            Return _BSStringFormatAlignment
        End Get
        Set(ByVal value As System.Drawing.StringAlignment)
            ' The alignment setters always repaint, even when the value is unchanged.
            _BSStringFormatAlignment = value
            Me.Invalidate()
        End Set
    End Property


    <System.ComponentModel.Description("文本垂直对齐方式."),
    System.ComponentModel.Browsable(True),
    System.ComponentModel.Category("参数设置")>
    Property BSStringFormatLineAlignment() As System.Drawing.StringAlignment
        Get
            Return _BSStringFormatLineAlignment
        End Get
        Set(ByVal value As System.Drawing.StringAlignment)
            _BSStringFormatLineAlignment = value
            Me.Invalidate()
        End Set
    End Property



    <System.ComponentModel.Browsable(True),
    System.ComponentModel.Category("参数设置"),
    System.ComponentModel.Description("显示文本.")>
    Public Property BSText() As String
        Get
            Return _BSText
        End Get
        Set(ByVal value As String)
            _BSText = value
            Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.Browsable(True),
    System.ComponentModel.Description("字体."),
    System.ComponentModel.Category("参数设置")>
    Public Property BSTextFont() As Font
        Get
            Return _BSTextFont
        End Get
        Set(ByVal value As Font)
            _BSTextFont = value
            Me.Invalidate()
        End Set
    End Property
    <System.ComponentModel.Browsable(True),
   System.ComponentModel.Category("参数设置"),
   System.ComponentModel.Description("字体颜色.")>
    Public Property BSTextColor() As Color
        Get
            Return _BSTextColor
        End Get
        Set(ByVal value As Color)
            _BSTextColor = value
            Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.Browsable(True),
   System.ComponentModel.Category("参数设置"),
   System.ComponentModel.Description("图标.")>
    Public Property BSIcoImage() As System.Drawing.Bitmap
        Get
            Return _BSIcoImage
        End Get
        Set(ByVal value As System.Drawing.Bitmap)
            ' Assigning Nothing clears the icon, and Drawing then skips it.
            If value Is Nothing Then
                _BSIcoImage = Nothing
            Else
                _BSIcoImage = value
            End If
            Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.Browsable(True),
      System.ComponentModel.Description("图标大小."),
      System.ComponentModel.Category("参数设置")>
    Public Property BSIcoSize() As Size
        Get
            Return _BSIcoSize

        End Get
        Set(ByVal value As Size)
            ' Size and position are used as given when the icon is drawn, so the bitmap is
            ' stretched to BSIcoSize.
            _BSIcoSize = value
            Me.Invalidate()
        End Set
    End Property
    <System.ComponentModel.Browsable(True),
     System.ComponentModel.Description("图标位置."),
     System.ComponentModel.Category("参数设置")>
    Public Property BSIcoPoint() As Point
        Get
            Return _BSIcoPoint

        End Get
        Set(ByVal value As Point)
            _BSIcoPoint = value
            Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.Category("参数设置"),
       System.ComponentModel.Browsable(True),
       System.ComponentModel.Description("起始日期.")>
    Public Property QiShiTime() As System.DateTime
        Get
            Return _QiShiTime
        End Get
        Set(ByVal value As System.DateTime)
            ' The date setters call UpTimePanel only on a real change and do not repaint directly.
            If _QiShiTime <> value Then
                Me._QiShiTime = value
                UpTimePanel()
            End If

        End Set
    End Property

    <System.ComponentModel.Category("参数设置"),
       System.ComponentModel.Browsable(True),
       System.ComponentModel.Description("结束日期.")>
    Public Property JieShuTime() As System.DateTime
        Get

            Return Me._JieShuTime
        End Get
        Set(ByVal value As System.DateTime)
            If _JieShuTime <> value Then
                Me._JieShuTime = value
                UpTimePanel()

            End If
        End Set
    End Property
#End Region
    Public Sub New(ByVal qishi As System.DateTime, ByVal jieshu As System.DateTime)

        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        QiShiTime = qishi
        ' Either setter may already have called UpTimePanel.
        JieShuTime = jieshu

        ' This explicit call makes UpTimePanel run at least once. The setters skip values equal to
        ' what the fields already hold, so they might not call it.
        UpTimePanel()
    End Sub

#End Region
End Class
