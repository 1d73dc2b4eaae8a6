' A Windows Forms user control that paints a flat button with an optional icon on the left and
' text beside it. It can also draw partial-height divider lines at the left and right edges and
' one-pixel border edges. Hover and "active" highlighting share the working colour channels
' BSColorR/G/B between the jinru and likai timers: jinru darkens them step by step below
' BSBackColor, likai brings them back, and Paint fills the background from those working channels
' rather than from BSBackColor itself. Setting IsJiaoDian to True starts the darkening and sets
' IsJiaoDian to False on every other button of this type under the same parent. Most setters store
' the value and invalidate, so changes show on the next paint.
Imports System.ComponentModel
Imports System.ComponentModel.Design

<Description("示例按钮控件"), DefaultEvent("Click"), ToolboxBitmap(GetType(System.Windows.Forms.Button))> _
   Public Class BSButtonIcoAndTxt

#Region "变量"

    Private _BSTextColor As Color = Color.FromArgb(0, 0, 0)
    Private _BSTextFont As Font = New Font(AISettings.FontName, 9)
    Private _BSText As String
    Private _BSBackColor As Color = Color.FromArgb(255, 255, 255)
    ''' <summary>
    ''' How far any channel may fall below BSBackColor before the darkening stops. With the default
    ''' 5 and a step of 2, a 255 channel goes 253, 251, 249; the third tick gives a difference of 6
    ''' &gt;= 5, so jinru stops after three ticks.
    ''' </summary>
    Private _BSColorDepth As Integer = 5
    ''' <summary>
    ''' Set by MouseDown and cleared by MouseUp. Paint only reads it, to shift the icon and text by
    ''' one pixel right and down while the button is held.
    ''' </summary>
    Dim MouseIsDown As Boolean = False
    ''' <summary>
    ''' These are the channels Paint actually fills with. They start at white, matching the default
    ''' _BSBackColor, and the BSBackColor setter resets them to its channels. The timers move only
    ''' R, G and B, while A is only copied from BSBackColor.
    ''' </summary>
    Dim BSColorA As Integer = 255
    Dim BSColorR As Integer = 255
    Dim BSColorG As Integer = 255
    Dim BSColorB As Integer = 255
    ''' <summary>
    ''' Amount each timer tick subtracts from or adds to every working channel.
    ''' </summary>
    Dim BSColorLong As Integer = 2
    Private _BSIcoImage As System.Drawing.Bitmap
    Private _BSIcoSize As Size = New Size(16, 16)
    Private _BSSegmentingLineColor As Color = Color.FromArgb(240, 241, 245)
    Private _BSShowSegmentingLineLeft As Boolean = False
    Private _BSShowSegmentingLineRight As Boolean = False
    ''' <summary>
    ''' Divider length as a percentage of the control height. The setter clamps it to 0..100, and 0
    ''' means Paint draws no divider.
    ''' </summary>
    Private _BSShowSegmentingLineChang As Integer = 50
    Private _BSFrameTop As Boolean = False
    Private _BSFrameButton As Boolean = False
    Private _BSFrameLeft As Boolean = False
    Private _BSFrameRight As Boolean = False
    ''' <summary>
    ''' Added to the icon's X and Y, but only to the text's X, so text never moves vertically with
    ''' it.
    ''' </summary>
    Private _Offset As Point = New Size(0, 0)
    Private _IsJiaoDian As Boolean = False
    Private _BSIsJianBianBK As Boolean = False
#End Region

#Region "事件"

    <Description("控件是否处于焦点状态"), DefaultValue("False"), Category("DALNONIX"), Browsable(False)> _
    Public Property IsJiaoDian() As Boolean
        Get
            Return _IsJiaoDian
        End Get
        Set(ByVal value As Boolean)
            _IsJiaoDian = value
            ' Becoming active works like a permanent hover: start the darkening fade and stop any
            ' restoring fade.
            If _IsJiaoDian Then
                Me.jinru.Enabled = True
                Me.likai.Enabled = False
                Try
                    ' If Parent is Nothing, reading Controls throws, and the outer Try swallows
                    ' the exception. The flag is still set and the fade still runs, but no sibling
                    ' is cleared.
                    For Each rcc As Control In Me.Parent.Controls
                        Try
                            If TypeOf rcc Is BSButtonIcoAndTxt Then
                                If Not rcc.Equals(Me) Then
                                    Dim sibling As BSButtonIcoAndTxt = rcc
                                    ' Clearing a sibling runs that sibling's Else branch, which
                                    ' starts its restore fade. It does not walk the siblings
                                    ' again, because only the True branch loops, so the calls do
                                    ' not recurse back here.
                                    sibling.IsJiaoDian = False
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                Catch ex As Exception
                End Try
            Else
                ' Deactivation starts the restore fade. MouseEnter and MouseLeave take over again
                ' because _IsJiaoDian is now False.
                Me.jinru.Enabled = False
                Me.likai.Enabled = True
            End If
            Me.Invalidate()
        End Set
    End Property


    <Description("内部的偏移量"), Browsable(True), Category("DALNONIX"), DefaultValue(GetType(Point), "0,0")> _
    Public Property BSOffset() As Point
        Get
            Return _Offset
        End Get
        Set(ByVal value As Point)
            _Offset = value
            Me.Invalidate()
        End Set
    End Property
    Public Property BSFrameRight() As Boolean
        set(value As Boolean)
            _BSFrameRight = value
            Me.Invalidate()
        End Set
        Get
            Return _BSFrameRight
        End Get
    End Property
    Public Property BSFrameLeft() As Boolean
        set(value As Boolean)
            _BSFrameLeft = value
            Me.Invalidate()
        End Set
       Get
            Return _BSFrameLeft
        End Get
    End Property
    Public Property BSFrameButton() As Boolean
        set(value As Boolean)
            _BSFrameButton = value
            Me.Invalidate()
        End Set
        Get
            Return _BSFrameButton
        End Get
    End Property
    Public Property BSFrameTop() As Boolean
        get
            Return _BSFrameTop
        End Get
        set(value As Boolean)
            _BSFrameTop = value
            Me.Invalidate()
        End Set
    End Property
    Public Property BSShowSegmentingLineChang() As Integer
        get
            Return _BSShowSegmentingLineChang
        End Get
        set(value As Integer)
            ' Out-of-range values are clamped rather than rejected, for example 150 becomes 100
            ' and -5 becomes 0.
            If value > 100 Then
                value = 100
            End If
            If value < 0 Then
                value = 0
            End If
            _BSShowSegmentingLineChang = value
            Me.Invalidate()
        End Set
    End Property
    Public Property BSShowSegmentingLineRight() As Boolean
        get
            Return _BSShowSegmentingLineRight
        End Get
        set(value As Boolean)
            _BSShowSegmentingLineRight = value
            Me.Invalidate()
        End Set
    End Property
    Public Property BSShowSegmentingLineLeft() As Boolean
        get
            Return _BSShowSegmentingLineLeft
        End Get
        set(value As Boolean)
            _BSShowSegmentingLineLeft = value
            Me.Invalidate()
        End Set
    End Property
    Public Property BSSegmentingLineColor() As Color
        get
            Return _BSSegmentingLineColor
        End Get
        set(value As Color)
            _BSSegmentingLineColor = value
            Me.Invalidate()
        End Set
    End Property
    <Description("图标"), Category("BS")> _
    Public Property BSIcoImage() As System.Drawing.Bitmap
        Get
            Return Me._BSIcoImage
        End Get
        Set(ByVal value As System.Drawing.Bitmap)
            ' With Nothing stored, Paint skips the icon, but the text is still placed after a gap
            ' the width of BSIcoSize.
            If value Is Nothing Then
                Me._BSIcoImage = Nothing
            Else
                Me._BSIcoImage = value
            End If
            Me.Invalidate()
        End Set
    End Property
    <Description("图标大小"), Category("BS")> _
    Public Property BSIcoSize() As System.Drawing.Size
        Get
            Return Me._BSIcoSize
        End Get
        Set(ByVal value As System.Drawing.Size)
            Me._BSIcoSize = value
            Me.Invalidate()
        End Set
    End Property
    Public Property BSColorDepth() As Integer
        Get
            Return _BSColorDepth
        End Get
        Set(ByVal value As Integer)
            _BSColorDepth = value
            Me.Invalidate()
        End Set
    End Property
    Public Property BSText() As String
        Get
            Return _BSText
        End Get
        Set(ByVal value As String)
            _BSText = value
            Me.Invalidate()
        End Set
    End Property
    Public Property BSTextFont() As Font
        Get
            Return _BSTextFont
        End Get
        Set(ByVal value As Font)
            _BSTextFont = value
            Me.Invalidate()
        End Set
    End Property
    Public Property BSTextColor() As Color
        Get
            Return _BSTextColor
        End Get
        Set(ByVal value As Color)
            _BSTextColor = value
            Me.Invalidate()
        End Set
    End Property
    Public Property BSBackColor() As Color
        Get
            Return _BSBackColor
        End Get
        Set(ByVal value As Color)
            _BSBackColor = value
            ' Copying the channels here makes the background jump straight to the new colour. A
            ' timer that is already running keeps stepping from these new values.
            BSColorA = _BSBackColor.A
            BSColorR = _BSBackColor.R
            BSColorG = _BSBackColor.G
            BSColorB = _BSBackColor.B
            Me.Invalidate()
        End Set
    End Property

    <Category("BS"), Description("是否渐变边框")> _
    Public Property BSIsJianBianBK() As Boolean
        Get
            Return Me._BSIsJianBianBK
        End Get
        Set(ByVal value As Boolean)
            ' No Invalidate here, unlike the other setters, so the change shows only at the next
            ' repaint.
            Me._BSIsJianBianBK = value
        End Set
    End Property


#End Region

#Region "构造函数"
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()


    End Sub
#End Region

#Region "鼠标进入、离开、按下、放开 事件处理"


    Private Sub BSButtonIcoAndTxt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub BSButtonIcoAndTxt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter

        ' Only one timer runs at a time, so the enter and leave fades never fight over the
        ' channels. An active button is already highlighted.
        If _IsJiaoDian Then Return
        Me.jinru.Enabled = True
        Me.likai.Enabled = False

    End Sub

    Private Sub BSButtonIcoAndTxt_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        ' An active button (IsJiaoDian) keeps its highlight when the mouse leaves.
        If _IsJiaoDian Then Return
        Me.jinru.Enabled = False
        Me.likai.Enabled = True
    End Sub

    Private Sub BSButtonIcoAndTxt_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        ' The Invalidate that follows lets the one-pixel pressed shift appear immediately.
        MouseIsDown = True

        Me.Invalidate()

    End Sub

    Private Sub BSButtonIcoAndTxt_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

        MouseIsDown = False

        Me.Invalidate()

    End Sub

#End Region

#Region "重画事件"

    Private Sub BSButtonIcoAndTxt_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint


        '设置呈现图形的高品质
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality

        '画背景

        If Me.BSIsJianBianBK Then
            ' In this mode the flat fill is inset by 4 pixels on every side. Both gradient stops
            ' are the same working colour, so the brush paints a solid colour. A skin image from
            ' the resources is then drawn through DalnoNix.DALNONIXWin.ImageDrawRect.DrawRect over
            ' the whole client rectangle.
            Dim rect As New Rectangle(4, 4, Me.Width - 8, Me.Height - 8)
            Dim brush As New Drawing2D.LinearGradientBrush(rect, Color.FromArgb(Me.BSColorA, Me.BSColorR, Me.BSColorG, Me.BSColorB), Color.FromArgb(Me.BSColorA, Me.BSColorR, Me.BSColorG, Me.BSColorB), Drawing2D.LinearGradientMode.Horizontal)
            e.Graphics.FillRectangle(brush, rect)
            brush.Dispose()
            Dim MyRect As New Rectangle(20, 20, 20, 20)
            DalnoNix.DALNONIXWin.ImageDrawRect.DrawRect(e.Graphics, My.Resources.dalnonix_skin, Me.ClientRectangle, Rectangle.FromLTRB(MyRect.X, MyRect.Y, MyRect.Width, MyRect.Height), 1, 1)
        Else
            ' Without that mode, the working colour fills the whole control. The gradient again
            ' has identical stops, so the fill is flat.
            Dim rect2 As New Rectangle(0, 0, Me.Width, Me.Height)

            Dim brush2 As New Drawing2D.LinearGradientBrush(rect2, Color.FromArgb(Me.BSColorA, Me.BSColorR, Me.BSColorG, Me.BSColorB), Color.FromArgb(Me.BSColorA, Me.BSColorR, Me.BSColorG, Me.BSColorB), Drawing2D.LinearGradientMode.Horizontal)
            e.Graphics.FillRectangle(brush2, rect2)
            brush2.Dispose()
        End If

        '画图标
        Dim bImgSize As Size = BSIcoSize
        If Not (Me._BSIcoImage Is Nothing) Then
            ' The icon is centred vertically at x=15. For example, a height of 30 with a 16-pixel
            ' icon gives y=(30-16)/2=7.
            Dim pImg As New Point(15, (Me.Height - bImgSize.Height) / 2)
            If MouseIsDown Then
                pImg.Offset(1, 1)
            Else
                pImg.Offset(0, 0)
            End If
            e.Graphics.DrawImage(Me._BSIcoImage,
                            New Rectangle(pImg.X + Me.BSOffset.X, pImg.Y + Me.BSOffset.Y, bImgSize.Width, bImgSize.Height))

        End If

        '画文字
        Dim textRect As New Rectangle(18 + bImgSize.Width + Me.BSOffset.X, 1, Me.Width, Me.Height)
        ' The text box starts at 18 + icon width + BSOffset.X, so with a 16-pixel icon and no
        ' offset it starts at x=34. That leaves 3 pixels after an icon spanning x=15..31. The box
        ' still spans the full control width and starts at y=1.
        If MouseIsDown Then
            textRect.Offset(1, 1)
        Else
            textRect.Offset(0, 0)
        End If

        Dim StrFormat As New StringFormat
        StrFormat.Alignment = StringAlignment.Near
        ' Text sits left-aligned and vertically centred within the box, which starts one pixel
        ' down.
        StrFormat.LineAlignment = StringAlignment.Center

        Dim pBrush As New SolidBrush(Me.BSTextColor)
        e.Graphics.DrawString(Me.BSText, BSTextFont, pBrush, textRect, StrFormat)

        '画左侧分割线
        If BSShowSegmentingLineLeft Then
            ' Divider length example: a height of 40 at 50 percent gives lh=20, a line from y=10
            ' to y=30. The lh > 0 test skips drawing when the percentage is 0.
            Dim lh As Integer = Me.Height * (BSShowSegmentingLineChang / 100)
            If lh > 0 And lh <= Me.Height Then
                Dim p1l As New Point(0, (Me.Height - lh) / 2)
                Dim p2l As New Point(0, (Me.Height - lh) / 2 + lh)
                Dim l1p As New Pen(BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(l1p, p1l, p2l)
            End If
        End If
        '画右侧分割线
        If BSShowSegmentingLineRight Then
            Dim lh As Integer = Me.Height * (BSShowSegmentingLineChang / 100)
            If lh > 0 And lh <= Me.Height Then
                ' Width-1 is the last visible pixel column, so the right divider lies inside the
                ' control's edge.
                Dim p1 As New Point(Me.Width - 1, (Me.Height - lh) / 2)
                Dim p2 As New Point(Me.Width - 1, (Me.Height - lh) / 2 + lh)
                Dim l3p As New Pen(BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(l3p, p1, p2)
            End If
        End If

        '画顶边框
        If Me.BSFrameTop Then
            ' All four border edges reuse the divider colour; there is no separate border colour.
            Dim p4 As New Point(0, 0)
            Dim p5 As New Point(Me.Width - 1, 0)
            Dim l5p As New Pen(BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(l5p, p4, p5)
        End If

            '画底边框
            If Me.BSFrameButton Then
                Dim p7 As New Point(0, Me.Height - 1)
                Dim p8 As New Point(Me.Width - 1, Me.Height - 1)
                Dim l7p As New Pen(BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(l7p, p7, p8)
            End If

        '画左边框
        If Me.BSFrameLeft Then
            Dim p9 As New Point(0, 0)
            Dim p10 As New Point(0, Me.Height - 1)
            Dim l9p As New Pen(BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(l9p, p9, p10)
        End If
            '画右边框
            If Me.BSFrameRight Then
                Dim p11 As New Point(Me.Width - 1, 0)
                Dim p12 As New Point(Me.Width - 1, Me.Height - 1)
                Dim l11p As New Pen(BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(l11p, p11, p12)
            End If


    End Sub

#End Region

#Region "进入动画时钟"

    ''' <summary>
    ''' The darkening fade lowers each working channel by BSColorLong per tick, with a floor of 0.
    ''' </summary>
    Private Sub jinru_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles jinru.Tick

        BSColorR = BSColorR - BSColorLong
        If BSColorR < 0 Then BSColorR = 0
        BSColorG = BSColorG - BSColorLong
        If BSColorG < 0 Then BSColorG = 0
        BSColorB = BSColorB - BSColorLong
        If BSColorB < 0 Then BSColorB = 0

        ' Or stops the fade as soon as any single channel has moved BSColorDepth below the base.
        ' The second branch stops it when every channel has reached 0, as it would for a black
        ' base.
        If Me.BSBackColor.R - BSColorR >= Me.BSColorDepth Or Me.BSBackColor.G - BSColorG >= Me.BSColorDepth Or Me.BSBackColor.B - BSColorB >= Me.BSColorDepth Then
            Me.jinru.Enabled = False
        ElseIf BSColorR = 0 And BSColorG = 0 And BSColorB = 0 Then
            Me.jinru.Enabled = False
        End If
        ' Refresh repaints at once rather than queuing, so each fade step appears on its own tick.
        Me.Refresh()
    End Sub

#End Region

#Region "离开动画时钟"

    ''' <summary>
    ''' Raises each channel by BSColorLong, clamped to BSBackColor. It stops once all three
    ''' channels are back at their base values.
    ''' </summary>
    Private Sub likai_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles likai.Tick

        BSColorR = BSColorR + BSColorLong
        ' Clamping to the base keeps the last step from overshooting; for example, 253 plus 2
        ' stops at 255 for a white base.
        If BSColorR > Me.BSBackColor.R Then BSColorR = Me.BSBackColor.R
        BSColorG = BSColorG + BSColorLong
        If BSColorG > Me.BSBackColor.G Then BSColorG = Me.BSBackColor.G
        BSColorB = BSColorB + BSColorLong
        If BSColorB > Me.BSBackColor.B Then BSColorB = Me.BSBackColor.B

        If Me.BSBackColor.R - BSColorR <= 0 And Me.BSBackColor.G - BSColorG <= 0 And Me.BSBackColor.B - BSColorB <= 0 Then
            Me.likai.Enabled = False
        ElseIf BSColorR = Me.BSBackColor.R And BSColorG = Me.BSBackColor.G And BSColorB = Me.BSBackColor.B Then
            Me.likai.Enabled = False
        End If

        ' This forces an immediate repaint, as in the darkening timer, so the restoring steps are
        ' visible one by one.
        Me.Refresh()

    End Sub

#End Region



End Class
