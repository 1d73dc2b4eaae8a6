' A clickable panel that draws a rounded border and a centred icon. The icon fades toward full
' opacity when the pointer enters or a button is released, and back toward a dimmer resting value
' on leave or press. The mouse overrides set one of two direction flags and start Timer1. Each
' tick moves BSpacity one step, stops the timer at the limit and repaints. OnPaint hands all
' drawing to DrawBorder, which reads the current offset, icon size, radius and opacity properties.
Imports System.ComponentModel
<ToolboxBitmap(GetType(Button)), DefaultEvent("Click")> Public Class BSButtonImgAuto
    Inherits BS.CG.WindowUI.BSPanel

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' MyClass.New runs this class's own parameterless constructor, so InitializeComponent and
        ' the hand cursor are set before the control joins the container.
        MyClass.New()

        '必需，用于支持 Windows 窗体设计器
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Cursor = Cursors.Hand
    End Sub

    ''' <summary>
    ''' Added to the centred icon position in DrawBorder; (0,0) leaves the icon exactly centred.
    ''' </summary>
    Dim _Offset As New Point(0, 0)
    Dim _CornerRadius As Integer = 1, _HeightLightBolorColor As Color = System.Drawing.Color.FromArgb(0, 125, 255)
    Dim _BSIcoImageLeft As Bitmap, _BSIcoSizeLeft As New Size(16, 16)

    <Category("DALNONIX"), Description("是否是焦点"), Browsable(True)> Public Property BSIsJiaoDian() As Boolean
        Get
            Return _IsJiaoDian
        End Get
        Set(ByVal value As Boolean)
            _IsJiaoDian = value
        End Set
    End Property
    ''' <summary>
    ''' _jinru means fading up toward 1, _likai means fading down toward _pacity; every mouse
    ''' override sets one true and the other false.
    ''' </summary>
    Dim _jinru As Boolean = False
    Dim _likai As Boolean = False
    ''' <summary>
    ''' _pacity is the resting opacity and the lower fade limit; _pacityOffset is the step per tick,
    ''' so 0.8 reaches 1 in about four ticks.
    ''' </summary>
    Dim _pacity As Double = 0.8, _pacityOffset As Double = 0.05
    ''' <summary>
    ''' Starting at the resting value makes the icon draw dimmed before any mouse event.
    ''' </summary>
    Dim _BSpacity As Double = _pacity

    Dim _IsJiaoDian As Boolean = False
    <Category("DALNONIX"), Description("图片偏移"), Browsable(True)> Public Property BSOffset() As Point
        Get
            Return _Offset
        End Get
        Set(ByVal value As Point)
            _Offset = value
            Invalidate()
        End Set
    End Property


    ''' <summary>
    ''' Used as the alpha scale of the icon's colour matrix, so 1 draws the icon unchanged and 0.8
    ''' at 80% alpha; setting it by hand does not move the fade limits.
    ''' </summary>
    <Category("DALNONIX"), Description("图片透明度"), Browsable(True)> Public Property BSpacity() As Double
        Get
            Return _BSpacity
        End Get
        Set(ByVal value As Double)
            _BSpacity = value
            Invalidate()
        End Set
    End Property
    <Category("BS"), Description("图标")> Public Property BSIcoImageLeft() As Bitmap
        Get
            Return _BSIcoImageLeft
        End Get
        Set(ByVal value As Bitmap)
            If value Is Nothing Then
                _BSIcoImageLeft = Nothing
            Else : _BSIcoImageLeft = value
            End If
            Invalidate()
        End Set
    End Property
    <Category("BS"), Description("图标大小")> Public Property BSIcoSizeLeft() As Size
        Get
            Return _BSIcoSizeLeft
        End Get
        Set(ByVal value As Size)
            _BSIcoSizeLeft = value
            Invalidate()
        End Set
    End Property

    <Description("圆角的半径值"), DefaultValue(1), Browsable(True), Category("DALNONIX")> Public Property CornerRadius() As Integer
        Get
            Return _CornerRadius
        End Get
        Set(ByVal value As Integer)
            _CornerRadius = value
            Invalidate()
        End Set
    End Property
    <Category("DALNONIX"), Description("边框的高亮色"), Browsable(True)> Public Property HeightLightBolorColor() As Color
        Get
            Return _HeightLightBolorColor
        End Get
        Set(ByVal value As Color)
            _HeightLightBolorColor = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        DrawBorder(e.Graphics)
    End Sub
    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)

        _jinru = True
        _likai = False
        Timer1.Start()
        MyBase.OnMouseEnter(e)
    End Sub
    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        _likai = True
        _jinru = False
        Timer1.Start()
        MyBase.OnMouseLeave(e)
    End Sub
    ''' <summary>
    ''' Pressing fades back toward the resting opacity and OnMouseUp brightens again, which gives
    ''' visible press feedback.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        _likai = True
        _jinru = False
        Timer1.Start()
        MyBase.OnMouseDown(e)
    End Sub
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        _jinru = True
        _likai = False
        Timer1.Start()

        MyBase.OnMouseUp(e)
    End Sub
    Private Sub DrawBorder(ByVal g As Graphics)
        BS.CG.WindowUI.GDIHelper.InitializeGraphics(g)
        ' Subtracting one keeps the one-pixel border inside the client area.
        Dim b As New Rectangle(0, 0, (Width - 1), (Height - 1))
        Dim roundRect As New BS.CG.WindowUI.RoundRectangle(b, _CornerRadius)


        BS.CG.WindowUI.GDIHelper.DrawPathBorder(g, roundRect, Me.BackColor)
        ' Drawn after the BackColor pass, so the highlight colour is what shows on the same path.
        BS.CG.WindowUI.GDIHelper.DrawPathBorder(g, roundRect, _HeightLightBolorColor)
        BS.CG.WindowUI.GDIHelper.DrawPathOuterBorder(g, roundRect, _HeightLightBolorColor, 1)
        ' Example: Width 100, Height 40, icon 16x16, offset (0,0) gives X = 50 - 8 = 42 and Y = 20
        ' - 8 = 12; fractional halves are rounded when converted to Integer.
        Dim ST As New System.Drawing.Point(Me.Width / 2 - Me.BSIcoSizeLeft.Width / 2 + (BSOffset.X), (Me.Height / 2 - Me.BSIcoSizeLeft.Height / 2 + (Me.BSOffset.Y)))


        If Me.BSIcoImageLeft IsNot Nothing Then
            Dim ia As New Imaging.ImageAttributes

            ' Only Matrix33, the alpha factor, is set; the other diagonal entries stay 1, so the
            ' colours are not changed.
            ia.SetColorMatrix(New System.Drawing.Imaging.ColorMatrix With {.Matrix33 = BSpacity})
            g.DrawImage(BSIcoImageLeft, New Rectangle(ST.X, ST.Y, BSIcoSizeLeft.Width, BSIcoSizeLeft.Height), 0, 0, BSIcoImageLeft.Width, BSIcoImageLeft.Height, System.Drawing.GraphicsUnit.Pixel, ia)
            ia.Dispose()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick moves in at most one direction, since the flags are never both true after a
        ' mouse event.
        If _jinru Then

            BSpacity += _pacityOffset
            ' Clamping to 1 and stopping the timer ends the fade-in; later ticks would otherwise
            ' keep adding.
            If BSpacity >= 1 Then
                BSpacity = 1
                Timer1.Stop()
                _jinru = False
            End If
            Invalidate()
        End If
        If _likai Then

            BSpacity -= _pacityOffset
            ' Clamps to the resting value rather than zero, so the icon never fades out
            ' completely.
            If BSpacity <= _pacity Then
                BSpacity = _pacity
                Timer1.Stop()
                _likai = False
            End If
            Invalidate()
        End If
    End Sub
End Class
