' Draws a rounded, owner-painted button-like control whose fill, border and text colours depend on
' a selected flag (BSIsJiaoDian) and on a mouse/keyboard state, and which acts as one member of a
' single-selection group among its siblings. Mouse and key overrides update _ControlState and
' invalidate. OnPaint then calls ResetRegion, DrawBackGround and DrawContent, and DrawContent uses
' CalculateRect to place the image and text. Setting BSIsJiaoDian to True clears the flag on each
' other BSLabels in the same parent and raises BSLableFousChanged. BSColorMode copies one of two
' fixed colour sets into the public colour properties, and a built-in context menu forwards its
' three items as events.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Namespace BS.CG.WindowUI

''' <summary>
''' BSID, BSPaiXu, BSLeiXing and BSJiBie are only stored and returned. No code in this class reads
''' them for drawing or behaviour, so callers can use them freely as tags.
''' </summary>
<DefaultEvent("Click")> _
<ToolboxBitmap(GetType(Button))> _
<Description("Fabrikam按钮控件")> _
Public Class BSLabels 'Inherit from the Button class

    ''' <summary>
    ''' The setter leaves colours unchanged for None, so the field initialisers below define the
    ''' starting look until BSColorMode is set to another value.
    ''' </summary>
    Private _BSColorMode As BSCOLORTYPR = BSCOLORTYPR.None
    ''' <summary>
    ''' Only QUEREN and QUXIAO match a Case in the BSColorMode setter; None matches none and changes
    ''' no colour.
    ''' </summary>
    Enum BSCOLORTYPR

        None
        QUEREN
        QUXIAO
    End Enum
    ''' <summary>
    ''' Each GradientColor here is given two equal colours, and every colour property setter writes
    ''' one value to both First and Second, so the fill is a single colour. The getters report
    ''' Second. The two Single arrays are passed to GradientColor as they stand.
    ''' </summary>
    Private DefaultControlColor As GradientColor = New GradientColor(Color.FromArgb(24, 144, 255), Color.FromArgb(24, 144, 255), New Single() {0.0F, 0.15F, 0.05F, 0.2F, 0.6F, 0.8F, 0.85F}, New Single() {0.0F, 0.2F, 0.4F, 0.6F, 0.8F, 0.9F, 1.0F})
    Private HeightLightControlColor As GradientColor = New GradientColor(Color.FromArgb(64, 169, 255), Color.FromArgb(64, 169, 255), New Single() {0.0F, 0.7F, 1.5F}, New Single() {0.0F, 0.6F, 1.0F})
    Private FocusedControlColor As GradientColor = New GradientColor(Color.FromArgb(9, 109, 207), Color.FromArgb(9, 109, 207), New Single() {0.2F, 0.6F, 0.8F, 0.4F, 0.2F}, New Single() {0.0F, 0.3F, 0.6F, 0.8F, 1.0F})

    ''' <summary>
    ''' For the Line_ fields only Second is read. DrawBackGround passes it to DrawPathInnerBorder as
    ''' the border colour for the matching state.
    ''' </summary>
    Private Line_DefaultControlColor As GradientColor = New GradientColor(Color.FromArgb(24, 144, 255), Color.FromArgb(24, 144, 255), New Single() {0.0F, 0.15F, 0.05F, 0.2F, 0.6F, 0.8F, 0.85F}, New Single() {0.0F, 0.2F, 0.4F, 0.6F, 0.8F, 0.9F, 1.0F})
    Private Line_HeightLightControlColor As GradientColor = New GradientColor(Color.FromArgb(64, 169, 255), Color.FromArgb(64, 169, 255), New Single() {0.0F, 0.7F, 1.5F}, New Single() {0.0F, 0.6F, 1.0F})
    Private Line_FocusedControlColor As GradientColor = New GradientColor(Color.FromArgb(9, 109, 207), Color.FromArgb(9, 109, 207), New Single() {0.2F, 0.6F, 0.8F, 0.4F, 0.2F}, New Single() {0.0F, 0.3F, 0.6F, 0.8F, 1.0F})

    ''' <summary>
    ''' DisabledColor replaces every text colour whenever Enabled is False; see DrawContent.
    ''' </summary>
    Private DisabledColor As Color = Color.FromArgb(159, 159, 159)

    ''' <summary>
    ''' All three text colours start white. QUXIAO in BSColorMode replaces them with a grey for rest
    ''' and the two blues for hover and press.
    ''' </summary>
    Private DefaultTxtColor As Color = Color.FromArgb(255, 255, 255)
    Private HeightLightTxtColor As Color = Color.FromArgb(255, 255, 255)
    Private FocusedTxtColor As Color = Color.FromArgb(255, 255, 255)

    Private _BSID As Long = 0
    ''' <summary>
    ''' 序号
    ''' </summary>
    ''' <remarks></remarks>
    <Category("BS")>
    <Description("序号")>
    Public Property BSID() As Long
        Get
            Return _BSID
        End Get
        Set(ByVal value As Long)
            _BSID = value
        End Set
    End Property


    Private _BSPaiXu As Long = 0
    <Category("BS")>
    <Description("排序")>
    Public Property BSPaiXu() As Long
        Get
            Return _BSPaiXu
        End Get
        Set(ByVal value As Long)
            _BSPaiXu = value
        End Set
    End Property

    Private _BSLeiXing As String = ""
    <Category("BS")>
    <Description("类型")>
    Public Property BSLeiXing() As String
        Get
            Return _BSLeiXing
        End Get
        Set(ByVal value As String)
            _BSLeiXing = value
        End Set
    End Property

    Private _BSJiBie As String = ""
    <Category("BS")>
    <Description("级别")>
    Public Property BSJiBie() As String
        Get
            Return _BSJiBie
        End Get
        Set(ByVal value As String)
            _BSJiBie = value
        End Set
    End Property

    Private _BSIsJiaoDian As Boolean = False
    ''' <summary>
    ''' Raised only when BSIsJiaoDian changes from False to True, after the siblings have been
    ''' cleared. Clearing the flag never raises it.
    ''' </summary>
    Public Event BSLableFousChanged(ByVal mBSLabels As BSLabels)
    <Category("BS")>
    <Description("是否是焦点")>
    Public Property BSIsJiaoDian() As Boolean
        Get
            Return _BSIsJiaoDian
        End Get
        Set(ByVal value As Boolean)
            ' Assigning the current value does nothing. As a result, a sibling that is already
            ' False is not repainted, and the event fires only on a real change.
            If _BSIsJiaoDian <> value Then
                _BSIsJiaoDian = value
                If _BSIsJiaoDian = True Then
                    Try
                        ' Walks every control in the same parent and sets BSIsJiaoDian to False on
                        ' each other BSLabels, so at most one sibling holds the selected look at a
                        ' time. Controls of other types are skipped. With no parent the outer
                        ' Catch skips the loop and the event is still raised.
                        For Each ctl As Control In Me.Parent.Controls
                            Try
                                If TypeOf ctl Is BSLabels Then
                                    If ctl.Equals(Me) Then
                                    Else
                                        Dim bsapp As BSLabels = ctl
                                        bsapp.BSIsJiaoDian = False
                                    End If

                                End If
                            Catch
                            End Try
                        Next
                    Catch ex As Exception

                    End Try
                    RaiseEvent BSLableFousChanged(Me)
                End If
                ' Repaints for both True and False, because DrawBackGround and DrawContent test
                ' _BSIsJiaoDian before they look at _ControlState.
                Invalidate()
            End If
        End Set
    End Property


    Private bsmenu As New ContextMenuStrip
    ''' <summary>
    ''' Runs once from the constructor. The three items only raise BSClickEditMenu,
    ''' BSClickDelectMenu and BSClickCancelMenu with this control as the argument, and the handlers
    ''' decide the action.
    ''' </summary>
    Private Sub loadmenu()
        Dim item0 As New ToolStripMenuItem
        Dim item1 As New ToolStripMenuItem
        Dim item2 As New ToolStripMenuItem

        item0.Name = "编辑"
        item0.Text = "编辑"
        item1.Name = "删除"
        item1.Text = "删除"
        item2.Name = "取消"
        item2.Text = "取消"

        AddHandler item0.Click, AddressOf bseditmenu
        AddHandler item1.Click, AddressOf bsdeletemenu
        AddHandler item2.Click, AddressOf bscancelmenu

        bsmenu.Items.Add(item0)
        bsmenu.Items.Add(item1)
        bsmenu.Items.Add(item2)
        Me.ContextMenuStrip = bsmenu
    End Sub
    ''' <summary>
    ''' Passing False detaches the context menu. Passing True leaves the current ContextMenuStrip
    ''' setting as it is.
    ''' </summary>
    Public Sub BSShowMenu(ByVal onfoo As Boolean)
        If onfoo = False Then
            Me.ContextMenuStrip = Nothing
        End If
    End Sub
    Public Event BSClickEditMenu(ByRef bsme As BSLabels)
    Private Sub bseditmenu()

        RaiseEvent BSClickEditMenu(Me)
    End Sub

    Public Event BSClickDelectMenu(ByRef bsme As BSLabels)
    Private Sub bsdeletemenu()
        RaiseEvent BSClickDelectMenu(Me)
    End Sub
    Public Event BSClickCancelMenu(ByRef bsme As BSLabels)
    Private Sub bscancelmenu()
        RaiseEvent BSClickCancelMenu(Me)
    End Sub

    <Category("DALNONIX")>
    <Description("颜色显示的模板")>
    Public Property BSColorMode() As BSCOLORTYPR
        Get
            Return _BSColorMode
        End Get
        Set(ByVal value As BSCOLORTYPR)
            _BSColorMode = value
            ' Writes through the public colour properties rather than the fields, so each
            ' assignment also sets both gradient ends and invalidates. For example, QUXIAO gives a
            ' white fill and a (217,217,217) border at rest, and blue border and text on hover and
            ' press. QUEREN restores the initial blue set.
            Select Case _BSColorMode
                Case BSCOLORTYPR.QUEREN
                    BSDefaultControlColor = Color.FromArgb(24, 144, 255)
                    BSHeightLightControlColor = Color.FromArgb(64, 169, 255)
                    BSFocusedControlColor = Color.FromArgb(9, 109, 207)

                    BSLine_FocusedControlColor = Color.FromArgb(9, 109, 207)
                    BSLine_HeightLightControlColor = Color.FromArgb(64, 169, 255)
                    BSLine_DefaultControlColor = Color.FromArgb(24, 144, 255)

                    BSDefaultTxtColor = Color.FromArgb(255, 255, 255)
                    BSHeightLightTxtColor = Color.FromArgb(255, 255, 255)
                    BSFocusedTxtColor = Color.FromArgb(255, 255, 255)

                Case BSCOLORTYPR.QUXIAO
                    BSDefaultControlColor = Color.FromArgb(255, 255, 255)
                    BSHeightLightControlColor = Color.FromArgb(255, 255, 255)
                    BSFocusedControlColor = Color.FromArgb(255, 255, 255)

                    BSLine_FocusedControlColor = Color.FromArgb(9, 109, 207)
                    BSLine_HeightLightControlColor = Color.FromArgb(64, 169, 255)
                    BSLine_DefaultControlColor = Color.FromArgb(217, 217, 217)

                    BSDefaultTxtColor = Color.FromArgb(95, 95, 95)
                    BSHeightLightTxtColor = Color.FromArgb(64, 169, 255)
                    BSFocusedTxtColor = Color.FromArgb(9, 109, 207)
            End Select
            Me.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Text colours are read by DrawContent on the next paint, so these setters only store the
    ''' value and invalidate.
    ''' </summary>
    <Category("DALNONIX")>
    <Description("按下按钮文字颜色")>
    Public Property BSFocusedTxtColor() As Color
        Get
            Return FocusedTxtColor
        End Get

        Set(ByVal value As Color)

            FocusedTxtColor = value

            Me.Invalidate()
        End Set
    End Property
    <Category("DALNONIX")>
    <Description("进入按钮文字颜色")>
    Public Property BSHeightLightTxtColor() As Color
        Get
            Return HeightLightTxtColor
        End Get

        Set(ByVal value As Color)

            HeightLightTxtColor = value

            Me.Invalidate()
        End Set
    End Property
    <Category("DALNONIX")>
    <Description("默认按钮文字颜色")>
    Public Property BSDefaultTxtColor() As Color
        Get
            Return DefaultTxtColor
        End Get

        Set(ByVal value As Color)

            DefaultTxtColor = value

            Me.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' A border colour setter writes the value to both First and Second of its GradientColor,
    ''' although only Second is used when the border is drawn.
    ''' </summary>
    <Category("DALNONIX")>
    <Description("默认按钮外边框颜色")>
    Public Property BSLine_DefaultControlColor() As Color
        Get
            Return Line_DefaultControlColor.Second
        End Get

        Set(ByVal value As Color)
            Line_DefaultControlColor.First = value
            Line_DefaultControlColor.Second = value
            Me.Invalidate()
        End Set
    End Property
    <Category("DALNONIX")>
    <Description("进入高亮按钮外边框颜色")>
    Public Property BSLine_HeightLightControlColor() As Color
        Get
            Return Me.Line_HeightLightControlColor.Second
        End Get

        Set(ByVal value As Color)
            Me.Line_HeightLightControlColor.First = value
            Me.Line_HeightLightControlColor.Second = value
            Me.Invalidate()
        End Set
    End Property
    <Category("DALNONIX")>
    <Description("按下按钮外边框颜色")>
    Public Property BSLine_FocusedControlColor() As Color
        Get
            Return Me.Line_FocusedControlColor.Second
        End Get

        Set(ByVal value As Color)
            Me.Line_FocusedControlColor.First = value
            Me.Line_FocusedControlColor.Second = value
            Me.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Fill colour setters overwrite both gradient ends, so after any set the state's fill is a
    ''' single solid colour.
    ''' </summary>
    <Category("DALNONIX")>
    <Description("按下按钮颜色")>
    Public Property BSFocusedControlColor() As Color
        Get
            Return Me.FocusedControlColor.Second
        End Get

        Set(ByVal value As Color)
            Me.FocusedControlColor.First = value
            Me.FocusedControlColor.Second = value
            Me.Invalidate()
        End Set
    End Property
    <Category("DALNONIX")>
    <Description("进入高亮按钮颜色")>
    Public Property BSHeightLightControlColor() As Color
        Get
            Return Me.HeightLightControlColor.Second
        End Get

        Set(ByVal value As Color)
            Me.HeightLightControlColor.First = value
            Me.HeightLightControlColor.Second = value
            Me.Invalidate()
        End Set
    End Property
    <Category("DALNONIX")>
    <Description("默认按钮颜色")>
    Public Property BSDefaultControlColor() As Color
        Get
            Return Me.DefaultControlColor.Second
        End Get

        Set(ByVal value As Color)
            Me.DefaultControlColor.First = value
            Me.DefaultControlColor.Second = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' UserPaint together with the double-buffer styles lets OnPaint draw the whole look.
    ''' ResizeRedraw is needed because the rounded shape and the centred layout both depend on Width
    ''' and Height.
    ''' </summary>
    Public Sub New()
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)

        _ControlState = EnumControlState.Default
        MyBase.TextImageRelation = TextImageRelation.ImageBeforeText
        Me.Size = New Size(100, 28)

        ResetRegion()

        Me.Cursor = Cursors.Hand

        Call loadmenu()

    End Sub
    ''' <summary>
    ''' With a value of 0 or less, ResetRegion leaves Region as it was, while DrawBackGround still
    ''' passes the value to CornerRadius.
    ''' </summary>
    Private _CornerRadius As Integer = 2

    ''' <summary>
    ''' 圆角的半径值
    ''' </summary>
    ''' <value>The corner radius.</value>
    <Category("DALNONIX")>
    <Description("圆角的半径值")> _
    <DefaultValue(2)> _
    Public Property CornerRadius() As Integer
        Get
            Return _CornerRadius
        End Get

        Set(ByVal value As Integer)
            ' The Region is rebuilt by ResetRegion inside OnPaint, so invalidating is enough to
            ' apply a new radius to both the clip and the drawn shape.
            _CornerRadius = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Fixed inner padding in pixels, used by CalculateRect on every side and between the image and
    ''' the text.
    ''' </summary>
    Private _Margin As Integer = 4
    ''' <summary>
    ''' Sets both the destination rectangle size and the source area. DrawContent draws the top-left
    ''' _ImageSize pixels of Image into imageRect.
    ''' </summary>
    Private _ImageSize As New Size(16, 16)

    ''' <summary>
    ''' 图标大小
    ''' </summary>
    ''' <value>The size of the image.</value>
    <Browsable(True)> _
    <Category("DALNONIX")>
    <Description("图标大小")> _
    <DefaultValue(GetType(Size), "16,16")> _
    Public Property ImageSize() As Size
        Get
            Return _ImageSize
        End Get

        Set(ByVal value As Size)
            _ImageSize = value
            Me.Invalidate()
        End Set
    End Property


    ''' <summary>
    ''' 图标
    ''' </summary>
    ''' <value>The image.</value>
    <Browsable(True)> _
    <Category("DALNONIX")> _
    <Description("图标")> _
    Public Shadows Property Image() As Image
        Get
            Return MyBase.Image
        End Get

        Set(ByVal value As Image)
            ' Invalidates so that the new image is laid out by CalculateRect and drawn on the next
            ' paint.
            MyBase.Image = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' 图片和文字的相对位置
    ''' </summary>
    <Browsable(True)> _
    <Category("DALNONIX")> _
    <DefaultValue(GetType(TextImageRelation), "ImageBeforeText")> _
    Public Shadows Property TextImageRelation() As TextImageRelation
        Get
            Return MyBase.TextImageRelation
        End Get
        Set(ByVal value As TextImageRelation)
            MyBase.TextImageRelation = value
        End Set
    End Property

    ''' <summary>
    ''' 背景颜色
    ''' </summary>
    <Browsable(False)> _
    Public Shadows ReadOnly Property BackColor() As Color
        Get
            Return MyBase.BackColor
        End Get
    End Property

    ''' <summary>
    ''' TextAlign and ImageAlign are hidden because CalculateRect and DrawContent do not use them:
    ''' text is always centred inside textRect.
    ''' </summary>
    <Browsable(False)> _
    Public Shadows ReadOnly Property TextAlign() As ContentAlignment
        Get
            Return MyBase.TextAlign
        End Get
    End Property

    <Browsable(False)> _
    Public Shadows ReadOnly Property ImageAlign() As ContentAlignment
        Get
            Return MyBase.ImageAlign
        End Get
    End Property

    ''' <summary>
    ''' Default at rest, HeightLight while hovered or after a left release, Focused while the left
    ''' button or Space is down. The state chooses colours only when BSIsJiaoDian is False.
    ''' </summary>
    Private _ControlState As EnumControlState

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        MyBase.OnMouseEnter(e)
        _ControlState = EnumControlState.HeightLight
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' A left press both selects this control among its siblings and shows the pressed state. The
    ''' selection stays after release until another sibling is pressed or the flag is cleared in
    ''' code.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If e.Button = MouseButtons.Left Then
            BSIsJiaoDian = True
            _ControlState = EnumControlState.Focused
            Me.Invalidate()
        End If
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        _ControlState = EnumControlState.Default
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' After a left release the pointer is taken to still be over the control, so the hover look
    ''' returns. OnMouseLeave later resets the state to Default.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)

        If e.Button = MouseButtons.Left Then
            _ControlState = EnumControlState.HeightLight
            Me.Invalidate()
        End If


    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        MyBase.OnKeyDown(e)

        If e.KeyCode = Keys.Space Then
            _ControlState = EnumControlState.Focused
            Me.Invalidate()
        End If


    End Sub
    ''' <summary>
    ''' Resizes the width to fit the text: the measured width plus 30 pixels, overwriting any width
    ''' set before. For example, text measuring 70.4 pixels gives 100.4, which converts to Width
    ''' 100. The width change then triggers OnResize, which rebuilds the Region.
    ''' </summary>
    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)

        MyBase.OnTextChanged(e)

        Dim ts As SizeF = GetTXTSize(Me.Text, Me.Font)
        Me.Width = ts.Width + 30
        Me.Invalidate()
    End Sub


    ''' <summary>
    ''' Measures with a temporary Graphics from CreateGraphics and disposes it before returning.
    ''' This uses GDI+ MeasureString, while CalculateRect uses TextRenderer.MeasureText, so the two
    ''' widths can differ slightly.
    ''' </summary>
    Private Function GetTXTSize(ByVal str As String, ByVal myfont As Font) As SizeF
        Dim g As Graphics = Me.CreateGraphics()
        Dim size As SizeF = g.MeasureString(str, myfont)
        g.Dispose()
        Return size
    End Function
    Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs)
        MyBase.OnKeyUp(e)

        ' Releasing Space returns the button to the resting look; the base button raises Click.
        If e.KeyCode = Keys.Space Then
            _ControlState = EnumControlState.Default
            Me.Invalidate()
        End If
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Losing focus resets the state to Default, so a Space press interrupted by a focus change
    ''' does not leave the pressed look. Gaining focus only repaints.
    ''' </summary>
    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        MyBase.OnLostFocus(e)
        _ControlState = EnumControlState.Default
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' The Region has to follow the size, so it is rebuilt on every resize and again when the
    ''' handle is created.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        ResetRegion()
    End Sub

    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        ResetRegion()
    End Sub

    ''' <summary>
    ''' The base control paints first, and then the custom background and content are drawn over it.
    ''' ResetRegion runs on every paint, so a changed CornerRadius takes effect without a resize.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        MyBase.OnPaintBackground(e)
        ResetRegion()

        Dim g As Graphics = e.Graphics
        DrawBackGround(g)
        DrawContent(g)
    End Sub

    Private Sub DrawBackGround(ByVal g As Graphics)
        GDIHelper.InitializeGraphics(g)
        ' Inset by 1 pixel and shrunk by 3, so the drawn border sits inside the Region built from
        ' the full size. For a 100x28 control this gives (1,1,97,25).
        Dim rect As New Rectangle(1, 1, Me.Width - 3, Me.Height - 3)
        Dim roundRectangle As New RoundRectangle(rect, New CornerRadius(_CornerRadius))


        ' The selected flag takes priority over hover and press, so a selected control always
        ' shows the pressed fill and border.
        If _BSIsJiaoDian = True Then
            GDIHelper.FillRectangle(g, roundRectangle, FocusedControlColor)
            GDIHelper.DrawPathBorder(g, roundRectangle)
            GDIHelper.DrawPathInnerBorder(g, roundRectangle, Me.Line_FocusedControlColor.Second)
        Else

            Select Case _ControlState
                Case EnumControlState.Default
                    ' With FlatStyle.Flat the resting state draws no fill or border, leaving only
                    ' what the base painted. Hover and press still draw their colours.
                    If Me.FlatStyle <> FlatStyle.Flat Then
                        GDIHelper.FillRectangle(g, roundRectangle, DefaultControlColor)
                        GDIHelper.DrawPathBorder(g, roundRectangle)
                        GDIHelper.DrawPathInnerBorder(g, roundRectangle, Me.Line_DefaultControlColor.Second)
                    End If
                Case EnumControlState.HeightLight
                    GDIHelper.FillRectangle(g, roundRectangle, HeightLightControlColor)
                    GDIHelper.DrawPathBorder(g, roundRectangle)
                    GDIHelper.DrawPathInnerBorder(g, roundRectangle, Me.Line_HeightLightControlColor.Second)
                Case EnumControlState.Focused
                    GDIHelper.FillRectangle(g, roundRectangle, FocusedControlColor)
                    GDIHelper.DrawPathBorder(g, roundRectangle)
                    GDIHelper.DrawPathInnerBorder(g, roundRectangle, Me.Line_FocusedControlColor.Second)
            End Select

        End If


    End Sub

    Private Sub DrawContent(ByVal g As Graphics)
        Dim imageRect As Rectangle, textRect As Rectangle
        ' CalculateRect fills both rectangles through ByRef parameters. imageRect stays Empty when
        ' there is no image.
        CalculateRect(imageRect, textRect)

        ' Image
        If Me.Image IsNot Nothing Then
            g.DrawImage(Me.Image, imageRect, 0, 0, _ImageSize.Width, _ImageSize.Height, GraphicsUnit.Pixel)
        End If


        ' Text
        Dim foreColor As Color = If(Me.Enabled, Me.ForeColor, DisabledColor)

        ' Text colour follows the same priority as the background: selected first, then the mouse
        ' state. A disabled button always uses the grey in DisabledColor.
        If _BSIsJiaoDian = True Then
            foreColor = If(Me.Enabled, FocusedTxtColor, DisabledColor)
        Else


            Select Case _ControlState
                Case EnumControlState.Default
                    foreColor = If(Me.Enabled, DefaultTxtColor, DisabledColor)
                Case EnumControlState.HeightLight
                    foreColor = If(Me.Enabled, HeightLightTxtColor, DisabledColor)
                Case EnumControlState.Focused
                    foreColor = If(Me.Enabled, FocusedTxtColor, DisabledColor)
            End Select

        End If
        ' Centred both ways within textRect. With no image, textRect is the client area less
        ' _Margin on each side.
        TextRenderer.DrawText(g, Me.Text, Me.Font, textRect, foreColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub

    Private Sub CalculateRect(<System.Runtime.InteropServices.Out()> ByRef imageRect As Rectangle, <System.Runtime.InteropServices.Out()> ByRef textRect As Rectangle)

        imageRect = Rectangle.Empty
        textRect = Rectangle.Empty

        If Me.Image Is Nothing Then
            textRect = New Rectangle(_Margin, _Margin, Me.Width - (_Margin * 2), Me.Height - _Margin * 2)
        Else
            Dim textSize As Size = TextRenderer.MeasureText(Me.Text, Me.Font)
            Dim wordWidth As Integer = Me.Width - _ImageSize.Width - (_Margin * 3)
            ' Text width is capped at wordWidth so that the image, the text and three margins fit
            ' within Width. Longer text is clipped by the rectangle.
            Dim textWidth As Integer = If(textSize.Width >= wordWidth, wordWidth, textSize.Width)
            Dim imageTextWidth As Integer = _Margin + _ImageSize.Width + textWidth

            Select Case Me.TextImageRelation
                Case TextImageRelation.Overlay
                    imageRect = New Rectangle(_Margin, CInt((Me.Height - _ImageSize.Height) / 2), _ImageSize.Width, _ImageSize.Height)
                    textRect = New Rectangle(_Margin, _Margin, Me.Width - (_Margin * 2), Me.Height)
                Case TextImageRelation.ImageAboveText
                    imageRect = New Rectangle(CInt((Me.Width - _ImageSize.Width) / 2), _Margin, _ImageSize.Width, _ImageSize.Height)
                    textRect = New Rectangle(_Margin, imageRect.Bottom, Me.Width - (_Margin * 2), Me.Height - imageRect.Bottom - _Margin)
                Case TextImageRelation.ImageBeforeText
                    ' Centres the image-plus-text block horizontally. Example: Width 100, Height
                    ' 28, 16x16 image, margin 4, text 40 wide gives wordWidth 72, textWidth 40 and
                    ' imageTextWidth 60. imageRect is then at (20,6) and textRect at X 40 with
                    ' width 40.
                    imageRect = New Rectangle(CInt((Me.Width - imageTextWidth) / 2), CInt((Me.Height - _ImageSize.Height) / 2), _ImageSize.Width, _ImageSize.Height)
                    textRect = New Rectangle(imageRect.Right + _Margin, _Margin, textWidth, Me.Height - (_Margin * 2))
                Case TextImageRelation.TextAboveImage
                    imageRect = New Rectangle(CInt((Me.Width - _ImageSize.Width) / 2), Me.Height - _ImageSize.Height - _Margin, _ImageSize.Width, _ImageSize.Height)
                    textRect = New Rectangle(_Margin, _Margin, Me.Width - (_Margin * 2), Me.Height - imageRect.Y - _Margin)
                Case TextImageRelation.TextBeforeImage
                    ' Mirror of ImageBeforeText: the block starts at the same left edge, and the
                    ' image ends at its right edge. With the numbers above, text X is 20 and image
                    ' X is 64.
                    imageRect = New Rectangle(CInt((Me.Width + imageTextWidth) / 2 - _ImageSize.Width), CInt((Me.Height - _ImageSize.Height) / 2), _ImageSize.Width, _ImageSize.Height)
                    textRect = New Rectangle(CInt((Me.Width - imageTextWidth) / 2), _Margin, textWidth, Me.Height - _Margin * 2)
            End Select

            ' Mirrors each rectangle horizontally with new X = Width minus old Right. For example,
            ' imageRect at X 20 with width 16 on a 100-wide control moves to X 64.
            If Me.RightToLeft = RightToLeft.Yes Then
                imageRect.X = Me.Width - imageRect.Right
                textRect.X = Me.Width - textRect.Right
            End If
        End If

    End Sub


    ''' <summary>
    ''' Builds the clip shape from the full client size, disposing the previous Region before
    ''' assigning the new one. The method is skipped when _CornerRadius is 0 or less, so the earlier
    ''' Region stays in place.
    ''' </summary>
    Private Sub ResetRegion()
        If _CornerRadius > 0 Then
            Dim rect As New Rectangle(Point.Empty, Me.Size)
            Dim roundRectangle As New RoundRectangle(rect, New CornerRadius(_CornerRadius))
            If Me.Region IsNot Nothing Then
                Me.Region.Dispose()
            End If
            Me.Region = New Region(roundRectangle.ToGraphicsBezierPath())
        End If
    End Sub

End Class


End Namespace
