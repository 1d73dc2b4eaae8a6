' Draws a navigation bar item as a panel: a solid background in the current animated color,
' optional one-pixel edges in a shared line color, and an optional icon centred in the control.
' Entering or leaving with the mouse starts one of two timers. Each tick moves the red, green and
' blue color fields one step darker, or back toward the base background color, and repaints. Apart
' from their initial values, only the BSBackColor setter loads those fields from a base color, so
' the painted color follows a new base only after that setter runs. Mouse down and up toggle a
' flag that shifts the icon by one pixel while the button is pressed.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.ComponentModel.Design
Public Class BSNavigationBarPanel
    Inherits BS.CG.WindowUI.BSPanel
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' Runs the parameterless constructor first, so InitializeComponent has already run before
        ' the control is added to the designer container, which then disposes it along with its
        ' other components.
        MyClass.New()
        If container IsNot Nothing Then
            container.Add(Me)
        End If
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "变量区域"
    Private _BSTextColor As Color = Color.FromArgb(102, 102, 102)
    Private _BSBackColor As Color = Color.FromArgb(255, 240, 241, 245)
    ''' <summary>
    ''' Largest amount the hover animation darkens each of the red, green and blue channels below
    ''' the base color; with the default 5, the default base 240,241,245 goes down to 235,236,240.
    ''' </summary>
    Private _BSColorDepth As Int32 = 5
    ''' <summary>
    ''' True between mouse down and mouse up; Paint shifts the icon by one pixel while it is set.
    ''' </summary>
    Private MouseIsDown As Boolean = False

    ''' <summary>
    ''' These four hold the color that is actually painted. They start equal to _BSBackColor, and
    ''' the timers move R, G and B while A stays fixed.
    ''' </summary>
    Private BSColorA As Integer = 255
    Private BSColorR As Integer = 240
    Private BSColorG As Integer = 241
    Private BSColorB As Integer = 245
    ''' <summary>
    ''' Step added or subtracted per channel on each timer tick, so darkening by the default depth
    ''' of 5 takes five ticks.
    ''' </summary>
    Private BSColorLong As Integer = 1
    Private _BSSegmentingLineColor As Color = Color.FromArgb(220, 220, 220)
    Private _BSFrameTop As Boolean = False
    Private _BSFrameButton As Boolean = False
    Private _BSFrameLeft As Boolean = False
    Private _BSFrameRight As Boolean = False
    Private _BSIcoImage As Bitmap
    Private _BSIcoImageShow As Boolean = False
    Private _BSIsJianBian As Boolean = True
    Private _BSPanelHight As Integer = 100
#End Region


    ''' <summary>
    ''' 内容的高度
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("BS"), Description("内容的高度")> _
    Public Property BSPanelHight() As Integer
        Get
            Return _BSPanelHight
        End Get
        Set(ByVal value As Integer)
            ' Setting the height here resizes the control, but the field is not updated when
            ' Height changes some other way, so the getter can then report a stale value.
            _BSPanelHight = value
            Me.Height = _BSPanelHight
            Me.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' 是否渐变显示
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("BS"), Description("是否渐变显示")> _
    Public Property BSIsJianBian() As Boolean
        Get
            Return _BSIsJianBian
        End Get
        Set(ByVal value As Boolean)
            ' Only the mouse enter and leave handlers read this. Turning it off stops new
            ' animations from starting but leaves an already running timer enabled until it stops
            ' itself.
            _BSIsJianBian = value
        End Set
    End Property

    ''' <summary>
    ''' 显示图标
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("BS"), Description("显示图标")> _
    Public Property BSIcoImageShow() As Boolean
        Get
            Return _BSIcoImageShow
        End Get
        Set(ByVal value As Boolean)
            _BSIcoImageShow = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' 图标
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("BS"), Description("图标")> _
    Public Property BSIcoImage() As Bitmap
        Get
            Return _BSIcoImage
        End Get
        Set(ByVal value As Bitmap)
            If value Is Nothing Then
                _BSIcoImage = Nothing
            Else
                _BSIcoImage = value
            End If
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' 右边框
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BSFrameRight() As Boolean
        Get
            Return _BSFrameRight
        End Get
        Set(ByVal value As Boolean)
            _BSFrameRight = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' 左边框
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BSFrameLeft() As Boolean
        Get
            Return _BSFrameLeft
        End Get
        Set(ByVal value As Boolean)
            _BSFrameLeft = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' 下边框
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BSFrameButton() As Boolean
        Get
            Return _BSFrameButton
        End Get
        Set(ByVal value As Boolean)
            _BSFrameButton = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' 上边框
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BSFrameTop() As Boolean
        Get
            Return _BSFrameTop
        End Get
        Set(ByVal value As Boolean)
            _BSFrameTop = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' 边框颜色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BSSegmentingLineColor() As Color
        Get
            Return _BSSegmentingLineColor
        End Get
        Set(ByVal value As Color)
            _BSSegmentingLineColor = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' 渐变级别
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BSColorDepth() As Int32
        Get
            Return _BSColorDepth
        End Get
        Set(ByVal value As Int32)
            _BSColorDepth = value
            Me.Refresh()
        End Set
    End Property
    ''' <summary>
    ''' 文本颜色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BSTextColor() As Color
        Get
            Return _BSTextColor
        End Get
        Set(ByVal value As Color)
            _BSTextColor = value
            Me.Refresh()
        End Set
    End Property
    ''' <summary>
    ''' 背景颜色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BSBackColor() As Color
        Get
            Return _BSBackColor
        End Get
        Set(ByVal value As Color)
            _BSBackColor = value
            ' Copies the channels into the animated color fields, so any darkening in progress is
            ' dropped and the next tick steps from the new base.
            BSColorA = _BSBackColor.A
            BSColorR = _BSBackColor.R
            BSColorG = _BSBackColor.G
            BSColorB = _BSBackColor.B
            ' Setting BackColor as well keeps the inherited background in step with what Paint
            ' fills.
            Me.BackColor = _BSBackColor
            Me.Refresh()
        End Set
    End Property
    ''' <summary>
    ''' 鼠标进入
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BSNavigationBarPanel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' Starts darkening and disables the leave timer, so the two timers do not pull the
        ' channels in opposite directions at once.
        If BSIsJianBian = True Then
            jinru.Enabled = True
            likai.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' 鼠标离开
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BSNavigationBarPanel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        ' The reverse of mouse enter: stops darkening and starts restoring from wherever the
        ' channels currently are.
        If BSIsJianBian = True Then
            jinru.Enabled = False
            likai.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' 鼠标按下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BSNavigationBarPanel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        MouseIsDown = True
        ' Refresh repaints immediately, so the icon's one-pixel press offset appears without
        ' waiting for another invalidation.
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' 鼠标按起
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BSNavigationBarPanel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        MouseIsDown = False
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' 绘制控件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BSNavigationBarPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Any exception thrown while painting is caught and ignored, so a failed pass leaves
        ' whatever was already drawn.
        Try
            Dim rc As New Rectangle(0, 0, Me.Width, Me.Height)
            ' Both gradient ends are the same color, so this fills the control solidly with the
            ' current animated color rather than producing a gradient.
            Dim lgb As New LinearGradientBrush(rc, Color.FromArgb(BSColorA, BSColorR, BSColorG, BSColorB), Color.FromArgb(BSColorA, BSColorR, BSColorG, BSColorB), LinearGradientMode.Horizontal)
            e.Graphics.FillRectangle(lgb, rc)
            lgb.Dispose()

            ' Each edge is drawn on the outermost pixel row or column, which is Width - 1 or
            ' Height - 1 because pixel coordinates start at 0.
            If BSFrameTop = True Then
                Dim ptStart As New Point(0, 0)
                Dim ptEnd As New Point(Me.Width - 1, 0)
                Dim pen As New Pen(BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(pen, ptStart, ptEnd)
            End If
            If BSFrameButton = True Then
                Dim ptStart As New Point(0, Me.Height - 1)
                Dim ptEnd As New Point(Me.Width - 1, Me.Height - 1)
                Dim pen As New Pen(BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(pen, ptStart, ptEnd)
            End If
            If BSFrameLeft = True Then
                Dim ptStart As New Point(0, 0)
                Dim ptEnd As New Point(0, Me.Height - 1)
                Dim pen As New Pen(BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(pen, ptStart, ptEnd)
            End If
            If BSFrameRight = True Then
                Dim ptStart As New Point(Me.Width - 1, 0)
                Dim ptEnd As New Point(Me.Width - 1, Me.Height - 1)
                Dim pen As New Pen(BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(pen, ptStart, ptEnd)
            End If

            Dim size As New Size(0, 0)
            If _BSIcoImage IsNot Nothing And BSIcoImageShow = True Then
                size = _BSIcoImage.Size
                ' The division yields a Double, which is converted to Integer with rounding to
                ' even. A 101-pixel-wide control with a 32-pixel icon gives 69 / 2 = 34.5, which
                ' becomes 34.
                Dim point As New Point((Me.Width - _BSIcoImage.Width) / 2, (Me.Height - size.Height) / 2)
                If MouseIsDown = True Then
                    point.Offset(1, 1)
                Else
                    point.Offset(0, 0)
                End If
                e.Graphics.DrawImage(_BSIcoImage, point)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' 渐变动画
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub jinru_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles jinru.Tick
        ' Worked case with base 240,241,245 and depth 5: each tick lowers every channel by one. On
        ' the fifth tick red reaches 235, so the check below stops the timer with the color at
        ' 235,236,240.
        BSColorR -= BSColorLong
        ' Caps the darkening at the depth below the base. With a depth of 0, the first tick sets
        ' the channel straight back to the base and the timer stops.
        If BSBackColor.R - BSColorR >= BSColorDepth Then
            BSColorR = BSBackColor.R - BSColorDepth
        End If
        ' A base channel smaller than the depth bottoms out at 0 here and stays there while the
        ' other channels keep darkening.
        If BSColorR < 0 Then
            BSColorR = 0
        End If

        BSColorG -= BSColorLong
        If BSBackColor.G - BSColorG >= BSColorDepth Then
            BSColorG = BSBackColor.G - BSColorDepth
        End If
        If BSColorG < 0 Then
            BSColorG = 0
        End If

        BSColorB -= BSColorLong
        If BSBackColor.B - BSColorB >= BSColorDepth Then
            BSColorB = BSBackColor.B - BSColorDepth
        End If
        If BSColorB < 0 Then
            BSColorB = 0
        End If

        ' Stops as soon as any one channel has reached the full depth. The second test covers a
        ' base such as black, where every channel hits 0 without any of them reaching the depth.
        If BSBackColor.R - BSColorR >= BSColorDepth Or _
            BSBackColor.G - BSColorG >= BSColorDepth Or _
            BSBackColor.B - BSColorB >= BSColorDepth Then
            jinru.Enabled = False
        ElseIf BSColorR = 0 And BSColorG = 0 And BSColorB = 0 Then
            jinru.Enabled = False
        End If
        ' Repainting on every tick is what makes the color change visible step by step.
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' 渐变动画
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub likai_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles likai.Tick
        ' Raises each channel back toward its base by the same step and never past it. Restoring
        ' therefore takes as many ticks as the largest gap between a channel and its base.
        BSColorR += BSColorLong
        If BSColorR > BSBackColor.R Then
            BSColorR = BSBackColor.R
        End If
        BSColorG += BSColorLong
        If BSColorG > BSBackColor.G Then
            BSColorG = BSBackColor.G
        End If
        BSColorB += BSColorLong
        If BSColorB > BSBackColor.B Then
            BSColorB = BSBackColor.B
        End If

        ' The timer stops once all three channels are back at their base values.
        If BSBackColor.R - BSColorR <= 0 And _
            BSBackColor.G - BSColorG <= 0 And _
            BSBackColor.B - BSColorB <= 0 Then
            likai.Enabled = False
        ElseIf BSColorR = BSBackColor.R And BSColorG = BSBackColor.G And BSColorB = BSBackColor.B Then
            likai.Enabled = False
        End If
        Me.Refresh()
    End Sub
    Private Sub BSNavigationBarPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The borders and the centred icon depend on the control's size, so the whole surface is
        ' repainted.
        Me.Refresh()
    End Sub
End Class
