' Draws a clickable button with an icon centred at the top and a line of text at the bottom, over
' a background that darkens while hovered or selected and fades back afterwards. Paint fills with
' the working channels BSColorR/G/B: jinru's Tick handler lowers them and likai's raises them
' back. Mouse enter/leave and the IsJiaoDian setter enable one of the two and disable the other,
' so at most one of them moves the color. Setting IsJiaoDian to True clears it on the other
' buttons of this type in the same parent, giving radio-style selection.
Imports System.ComponentModel

<System.ComponentModel.DefaultEvent("Click")> <System.Drawing.ToolboxBitmap(GetType(System.Windows.Forms.Button))> <DescriptionAttribute("示远按钮控件")> Public Class BSButtonImgTopTxt

    Private _BSTextColor As Color = Color.FromArgb(0, 0, 0)
    Private _BSTextFont As Font = New Font("宋体", 9)
    Private _BSText As String

    Private _BSBackColor As Color = Color.FromArgb(255, 255, 255)
    ''' <summary>
    ''' Sets how far below BSBackColor any channel may fall before darkening stops. With the default
    ''' 5, a step of 2 and a white background, the fade stops after three ticks at 249 (255, 253,
    ''' 251, 249).
    ''' </summary>
    Private _BSColorDepth As Integer = 5

    ''' <summary>
    ''' True between MouseDown and MouseUp. While it is set, Paint shifts the icon and text one
    ''' pixel right and down so the button looks pressed.
    ''' </summary>
    Private MouseIsDown As Boolean = False

    ''' <summary>
    ''' Working color channels that are painted and animated. They start at 255 to match the default
    ''' white BSBackColor. A is copied from BSBackColor but never animated.
    ''' </summary>
    Private BSColorA As Integer = 255
    Private BSColorR As Integer = 255
    Private BSColorG As Integer = 255
    Private BSColorB As Integer = 255
    ''' <summary>
    ''' Amount each jinru or likai tick moves every channel.
    ''' </summary>
    Private BSColorLong As Integer = 2

    Private _BSIcoImage As System.Drawing.Bitmap
    Private _BSIcoSize As Size = New Size(16, 16)

    Private _BSSegmentingLineColor As Color = Color.FromArgb(240, 241, 245)

    Private _BSShowSegmentingLineLeft As Boolean = False
    Private _BSShowSegmentingLineRight As Boolean = False
    ''' <summary>
    ''' Percentage of the control height used by the side segment lines. The setter clamps it to
    ''' 0..100.
    ''' </summary>
    Private _BSShowSegmentingLineChang As Integer = 50
    Private _BSFrameTop As Boolean = False
    Private _BSFrameButton As Boolean = False
    Private _BSFrameLeft As Boolean = False
    Private _BSFrameRight As Boolean = False

    '偏移
    Private _Offset As Point = New Size(0, 0)
    ''' <summary>
    ''' 是否处于焦点状态
    ''' </summary>
    Private _IsJiaoDian As Boolean = False
    ''' <summary>
    ''' 是否处于焦点状态
    ''' </summary>
    <DescriptionAttribute("控件是否处于焦点状态"), Category("DALNONIX"), Browsable(False), DefaultValue("False")> _
    Public Property IsJiaoDian() As Boolean
        Get
            Return _IsJiaoDian
        End Get
        Set(ByVal value As Boolean)
            _IsJiaoDian = value
            ' Selection starts darkening even when the mouse is not over the button.
            If _IsJiaoDian = True Then
                '说明被选中了
                jinru.Enabled = True
                likai.Enabled = False

                Try
                    ' With no parent, the outer Catch leaves this button selected and the others
                    ' unchanged.
                    For Each ctl As Control In Me.Parent.Controls
                        ' The inner Try lets a failure on one sibling leave the remaining siblings
                        ' still processed.
                        Try
                            If TypeOf ctl Is BSButtonImgTopTxt Then
                                If Not ctl.Equals(Me) Then
                                    Dim sibling As BSButtonImgTopTxt = ctl
                                    ' Setting False runs the sibling's Else branch, which starts
                                    ' its fade back. Only the True branch walks siblings, so this
                                    ' does not recurse further.
                                    sibling.IsJiaoDian = False
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                    Next
                Catch ex As Exception

                End Try
            Else
                jinru.Enabled = False
                likai.Enabled = True
            End If
            ' Redraws at once for the new selection state, before any tick arrives.
            Me.Invalidate()
        End Set
    End Property


    <Browsable(True)> <Category("DALNONIX")> <DescriptionAttribute("内部的偏移量")> <DefaultValue(GetType(Point), "0,0")> _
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
        Get
            Return _BSFrameRight
        End Get
        Set(ByVal value As Boolean)
            _BSFrameRight = value
            Me.Invalidate()
        End Set
    End Property

    Public Property BSFrameLeft() As Boolean
        Get
            Return _BSFrameLeft
        End Get
        Set(ByVal value As Boolean)
            _BSFrameLeft = value
            Me.Invalidate()
        End Set
    End Property

    Public Property BSFrameButton() As Boolean
        Get
            Return _BSFrameButton
        End Get
        Set(ByVal value As Boolean)
            _BSFrameButton = value
            Me.Invalidate()
        End Set
    End Property

    Public Property BSFrameTop() As Boolean
        Get
            Return _BSFrameTop
        End Get
        Set(ByVal value As Boolean)
            _BSFrameTop = value
            Me.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' 分段线所占的长度改变
    ''' </summary>
    Public Property BSShowSegmentingLineChang() As Integer
        Get
            Return _BSShowSegmentingLineChang
        End Get
        Set(ByVal value As Integer)
            ' Out-of-range values are clamped rather than rejected, so 150 is stored as 100 and -5
            ' as 0.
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
        Get
            Return _BSShowSegmentingLineRight
        End Get
        Set(ByVal value As Boolean)
            _BSShowSegmentingLineRight = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' 是否显示分段线
    ''' </summary>
    Public Property BSShowSegmentingLineLeft() As Boolean
        Get
            Return _BSShowSegmentingLineLeft
        End Get
        Set(ByVal value As Boolean)
            _BSShowSegmentingLineLeft = value
            Me.Invalidate()
        End Set
    End Property

    Public Property BSSegmentingLineColor() As Color
        Get
            Return _BSSegmentingLineColor
        End Get
        Set(ByVal value As Color)
            _BSSegmentingLineColor = value
            Me.Invalidate()
        End Set
    End Property

    <DescriptionAttribute("图标"), Category("BS")> _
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
            Me.Invalidate()
        End Set
    End Property

    <DescriptionAttribute("图标大小"), Category("BS")> _
Public Property BSIcoSize() As Size
        Get
            Return _BSIcoSize
        End Get
        Set(ByVal value As Size)
            _BSIcoSize = value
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
            ' Copies the new color into the working channels. Any fade in progress restarts from
            ' it, and darkening is measured from it.
            BSColorA = _BSBackColor.A
            BSColorR = _BSBackColor.R
            BSColorG = _BSBackColor.G
            BSColorB = _BSBackColor.B
            Me.Invalidate()
        End Set
    End Property

    Private _BSIsJianBianBK As Boolean = False
    <DescriptionAttribute("是否渐变边框"), Category("BS")> _
    Public Property BSIsJianBianBK() As Boolean
        Get
            Return _BSIsJianBianBK
        End Get
        Set(ByVal value As Boolean)
            ' Does not invalidate, so the change appears on the next repaint.
            _BSIsJianBianBK = value
        End Set
    End Property


    Private Sub BSButtonImgTopTxt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    Private Sub BSButtonImgTopTxt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' A selected button is already darkened and stays so, so hovering changes nothing.
        If _IsJiaoDian Then Return
        jinru.Enabled = True
        likai.Enabled = False
    End Sub

    ''' <summary>
    ''' A selected button (IsJiaoDian) keeps its highlight when the mouse leaves.
    ''' </summary>
    Private Sub BSButtonImgTopTxt_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        If _IsJiaoDian Then Return
        jinru.Enabled = False
        likai.Enabled = True
    End Sub

    Private Sub BSButtonImgTopTxt_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        MouseIsDown = True
        Me.Invalidate()
    End Sub

    Private Sub BSButtonImgTopTxt_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        MouseIsDown = False
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Paint uses this size to place the text. A Graphics is created from the control and disposed
    ''' before returning.
    ''' </summary>
    Private Function GetTXTSize(ByVal str As String, ByVal myfont As Font) As SizeF
        Dim g As Graphics = Me.CreateGraphics()
        '使用Graphics的MeasureString方法，必须提供文字、字体信息。
        Dim size As SizeF = g.MeasureString(str, myfont)
        g.Dispose()
        Return size
    End Function

    Private Sub BSButtonImgTopTxt_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality

        ' Fills an area inset 4 pixels on every side, then ImageDrawRect.DrawRect draws the
        ' dalnonix_skin resource across the client rectangle.
        If Me.BSIsJianBianBK = True Then
            Dim txtRect As New Rectangle(4, 4, Me.Width - 8, Me.Height - 8)
            ' Start and end colors are identical, so the brush gives a solid fill in the current
            ' working color.
            Dim lineGrBrush As New Drawing2D.LinearGradientBrush(txtRect, Color.FromArgb(Me.BSColorA, Me.BSColorR, Me.BSColorG, Me.BSColorB), Color.FromArgb(Me.BSColorA, Me.BSColorR, Me.BSColorG, Me.BSColorB), Drawing2D.LinearGradientMode.Horizontal)
            e.Graphics.FillRectangle(lineGrBrush, txtRect)
            Dim destRect As New Rectangle(20, 20, 20, 20)
            DALNONIXWin.ImageDrawRect.DrawRect(e.Graphics, My.Resources.dalnonix_skin, Me.ClientRectangle, Rectangle.FromLTRB(destRect.X, destRect.Y, destRect.Width, destRect.Height), 1, 1)
        Else
            ' Fills the whole control with the current working color.
            Dim txtRect As New Rectangle(0, 0, Me.Width, Me.Height)
            Dim lineGrBrush As New Drawing2D.LinearGradientBrush(txtRect, Color.FromArgb(Me.BSColorA, Me.BSColorR, Me.BSColorG, Me.BSColorB), Color.FromArgb(Me.BSColorA, Me.BSColorR, Me.BSColorG, Me.BSColorB), Drawing2D.LinearGradientMode.Horizontal)
            e.Graphics.FillRectangle(lineGrBrush, txtRect)
        End If

        Dim mysize As Size = BSIcoSize

        If _BSIcoImage IsNot Nothing Then
            ' The icon is centred across the width at the top edge. For a width of 80 and a
            ' 16-pixel icon, x is (80-16)/2 = 32.
            Dim picp As New Point((Me.Width - mysize.Width) / 2, 0)
            If MouseIsDown = True Then
                picp.Offset(1, 1)
            Else
                picp.Offset(0, 0)
            End If
            e.Graphics.DrawImage(_BSIcoImage, New Rectangle(picp.X + Me.BSOffset.X, picp.Y + Me.BSOffset.Y, mysize.Width, mysize.Height))
        End If


        ' Measured on every paint so that text, font and size changes are picked up.
        Dim BSTEXTSize As SizeF = Me.GetTXTSize(Me.BSText, Me.BSTextFont)

        ' The text box is centred horizontally, with its bottom on the control's bottom edge, and
        ' grown by one pixel each way so the measured text is not clipped. For a width of 80, a
        ' height of 60, a 40x12 text and zero offset, it starts at (20, 48).
        Dim txtp As New Rectangle((Me.Width - BSTEXTSize.Width) / 2 + Me.BSOffset.X, Me.Height - BSTEXTSize.Height - Me.BSOffset.Y, BSTEXTSize.Width + 1, BSTEXTSize.Height + 1)
        If MouseIsDown = True Then
            txtp.Offset(1, 1)
        Else
            txtp.Offset(0, 0)
        End If

        Dim BSStringFormat As StringFormat = New StringFormat()
        ' StringFormat 文字排列方式
        BSStringFormat.Alignment = StringAlignment.Near
        ' Centre alignment only matters within the one-pixel slack, because the rectangle is
        ' already sized to the text.
        BSStringFormat.LineAlignment = StringAlignment.Center
        Dim mybsh As New SolidBrush(Me.BSTextColor)
        e.Graphics.DrawString(Me.BSText, Me.BSTextFont, mybsh, txtp, BSStringFormat)

        '左边
        If Me.BSShowSegmentingLineLeft = True Then
            ' The line is centred vertically. For a height of 60 at 50%, its length is 30 and it
            ' runs from y 15 to 45. At 0%, the length is 0 and nothing is drawn.
            Dim ChangHeigth As Integer = Me.Height * (Me.BSShowSegmentingLineChang / 100)
            If ChangHeigth > 0 And ChangHeigth <= Me.Height Then
                Dim po1 As Point = New Point(0, (Me.Height - ChangHeigth) / 2)
                Dim po2 As Point = New Point(0, (Me.Height - ChangHeigth) / 2 + ChangHeigth)
                Dim p As Pen = New Pen(Me.BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(p, po1, po2)
            End If
        End If

        If Me.BSShowSegmentingLineRight = True Then
            Dim ChangHeigth As Integer = Me.Height * (Me.BSShowSegmentingLineChang / 100)
            If ChangHeigth > 0 And ChangHeigth <= Me.Height Then
                ' Width-1 is the last visible pixel column.
                Dim po1 As Point = New Point(Me.Width - 1, (Me.Height - ChangHeigth) / 2)
                Dim po2 As Point = New Point(Me.Width - 1, (Me.Height - ChangHeigth) / 2 + ChangHeigth)
                Dim p As Pen = New Pen(Me.BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(p, po1, po2)
            End If
        End If
        ' Frame edges reuse the segment line color and always run the full width or height.
        If Me.BSFrameTop = True Then
            Dim po1 As Point = New Point(0, 0)
            Dim po2 As Point = New Point(Me.Width - 1, 0)
            Dim p As Pen = New Pen(Me.BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(p, po1, po2)
        End If
        If Me.BSFrameButton = True Then
            Dim po1 As Point = New Point(0, Me.Height - 1)
            Dim po2 As Point = New Point(Me.Width - 1, Me.Height - 1)
            Dim p As Pen = New Pen(Me.BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(p, po1, po2)
        End If
        If Me.BSFrameLeft = True Then
            Dim po1 As Point = New Point(0, 0)
            Dim po2 As Point = New Point(0, Me.Height - 1)
            Dim p As Pen = New Pen(Me.BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(p, po1, po2)
        End If
        If Me.BSFrameRight = True Then
            Dim po1 As Point = New Point(Me.Width - 1, 0)
            Dim po2 As Point = New Point(Me.Width - 1, Me.Height - 1)
            Dim p As Pen = New Pen(Me.BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(p, po1, po2)
        End If
    End Sub

    Private Sub jinru_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles jinru.Tick
        ' Each channel drops by BSColorLong and is floored at 0.
        Me.BSColorR = Me.BSColorR - Me.BSColorLong
        If Me.BSColorR < 0 Then Me.BSColorR = 0
        Me.BSColorG = Me.BSColorG - Me.BSColorLong
        If Me.BSColorG < 0 Then Me.BSColorG = 0
        Me.BSColorB = Me.BSColorB - Me.BSColorLong
        If Me.BSColorB < 0 Then Me.BSColorB = 0
        ' Darkening stops once any channel is at least BSColorDepth below BSBackColor. With a
        ' black background the channels stay at 0 and never reach that depth, so the second test
        ' stops it instead.
        If Me.BSBackColor.R - Me.BSColorR >= Me.BSColorDepth Or Me.BSBackColor.G - Me.BSColorG >= Me.BSColorDepth Or Me.BSBackColor.B - Me.BSColorB >= Me.BSColorDepth Then Me.jinru.Enabled = False Else If BSColorR = 0 And BSColorG = 0 And BSColorB = 0 Then Me.jinru.Enabled = False
        Me.Refresh()
    End Sub

    Private Sub likai_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles likai.Tick
        ' Each channel rises by BSColorLong but is capped at its BSBackColor value.
        Me.BSColorR = Me.BSColorR + Me.BSColorLong
        If Me.BSColorR > Me.BSBackColor.R Then Me.BSColorR = Me.BSBackColor.R
        Me.BSColorG = Me.BSColorG + Me.BSColorLong
        If Me.BSColorG > Me.BSBackColor.G Then Me.BSColorG = Me.BSBackColor.G
        Me.BSColorB = Me.BSColorB + Me.BSColorLong
        If Me.BSColorB > Me.BSBackColor.B Then Me.BSColorB = Me.BSBackColor.B
        ' Stops once all channels are back at their BSBackColor values. The clamps above keep a
        ' channel from passing it.
        If Me.BSBackColor.R - BSColorR <= 0 And Me.BSBackColor.G - BSColorG <= 0 And Me.BSBackColor.B - BSColorB <= 0 Then Me.likai.Enabled = False Else If BSColorR = Me.BSBackColor.R And BSColorG = Me.BSBackColor.G And BSColorB = Me.BSBackColor.B Then Me.likai.Enabled = False
        ' Refresh repaints synchronously, so each tick's color appears before the next tick.
        Me.Refresh()
    End Sub

End Class
