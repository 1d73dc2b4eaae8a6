''' <summary>
''' A hover-animated tile for a single statistic: it draws a caption, a main value, a second value
''' for comparison, and the percentage change with an up or down arrow icon. It can also draw side
''' divider lines and frame edges. Each property setter stores its value and calls Refresh, so the
''' Paint handler redraws everything from the fields. MouseEnter starts the jinru timer, which
''' darkens the working colour BSColorR/G/B one step per tick until it is BSColorDepth below
''' BSBackColor. MouseLeave starts the likai timer, which brightens it back. Paint fills the whole
''' control with that working colour, and a pressed mouse shifts all text and the icon by one pixel.
''' </summary>
Public Class BSStatistics
    Dim _BSTextColor As Color = Color.FromArgb(102, 102, 102)
    Dim _BSTextFont As Font = New Font("微软雅黑", 12, FontStyle.Bold)
    Dim _BSTextColorNumber As Color = Color.FromArgb(48, 137, 220)
    Dim _BSTextFontNumber As Font = New Font("微软雅黑", 10, FontStyle.Bold)
    Dim _BSText As String = "月累计访问量"
    ''' <summary>
    ''' _BSTextNumber1 is drawn large as the main value, and _BSTextNumber2 is the value it is
    ''' compared against; both default to 0.
    ''' </summary>
    Dim _BSTextNumber1 As Double
    Dim _BSTextNumber2 As Double
    Dim _BSBackColor As Color = Color.FromArgb(255, 255, 255)
    ''' <summary>
    ''' This is the largest drop, per colour channel, that hover darkening may reach before it
    ''' stops. For example, a base of 255 with depth 50 stops at 205.
    ''' </summary>
    Dim _BSColorDepth As Integer = 50

    Dim MouseIsDown As Boolean = False
    ''' <summary>
    ''' These hold the working background colour, shared by both timers and Paint. They start at
    ''' 255, matching the default _BSBackColor, and are reset whenever BSBackColor is set.
    ''' </summary>
    Dim BSColorR As Integer = 255
    Dim BSColorG As Integer = 255
    Dim BSColorB As Integer = 255
    ''' <summary>
    ''' Each timer tick moves every channel by this many units.
    ''' </summary>
    Dim BSColorLong As Integer = 1

    ''' <summary>
    ''' This is the height of the block of text rows, used to centre them vertically: the top row
    ''' starts at (Height - 100) / 2. For a 140-pixel control the rows start at y = 20, 50, 80 and
    ''' 105.
    ''' </summary>
    Dim BSShowHight As Integer = 100

    Dim _BSSegmentingLineColor As Color = Color.FromArgb(240, 241, 245)
    Dim _BSShowSegmentingLineLeft As Boolean = False
    Dim _BSShowSegmentingLineRight As Boolean = False
    ''' <summary>
    ''' The side divider lines are drawn at this percentage of the control height.
    ''' </summary>
    Dim _BSShowSegmentingLineChang As Integer = 50
    Dim _BSFrameTop As Boolean = False
    Dim _BSFrameButton As Boolean = False
    Dim _BSFrameLeft As Boolean = False
    Dim _BSFrameRight As Boolean = False


    Public Property BSFrameRight() As Boolean
        Get
            Return _BSFrameRight
        End Get
        Set(ByVal value As Boolean)
            _BSFrameRight = value
            Me.Refresh()
        End Set
    End Property
    Public Property BSFrameLeft() As Boolean
        Get
            Return _BSFrameLeft
        End Get
        Set(ByVal value As Boolean)
            _BSFrameLeft = value
            Me.Refresh()
        End Set
    End Property
    Public Property BSFrameButton() As Boolean
        Get
            Return _BSFrameButton
        End Get
        Set(ByVal value As Boolean)
            _BSFrameButton = value
            Me.Refresh()
        End Set
    End Property
    Public Property BSFrameTop() As Boolean
        Get
            Return _BSFrameTop
        End Get
        Set(ByVal value As Boolean)
            _BSFrameTop = value
            Me.Refresh()
        End Set
    End Property
    Public Property BSShowSegmentingLineChang() As Integer
        Get
            Return _BSShowSegmentingLineChang
        End Get
        Set(ByVal value As Integer)
            ' The value is clamped to 0..100 so the divider can never be longer than the control;
            ' 150 becomes 100 and -5 becomes 0.
            If value > 100 Then value = 100
            If value < 0 Then value = 0

            _BSShowSegmentingLineChang = value
            Me.Refresh()
        End Set
    End Property
    Public Property BSShowSegmentingLineRight() As Boolean
        Get
            Return _BSShowSegmentingLineRight
        End Get
        Set(ByVal value As Boolean)
            _BSShowSegmentingLineRight = value
            Me.Refresh()
        End Set
    End Property
    Public Property BSShowSegmentingLineLeft() As Boolean
        Get
            Return _BSShowSegmentingLineLeft
        End Get
        Set(ByVal value As Boolean)
            _BSShowSegmentingLineLeft = value
            Me.Refresh()
        End Set
    End Property
    Public Property BSSegmentingLineColor() As Color
        Get
            Return _BSSegmentingLineColor
        End Get
        Set(ByVal value As Color)
            _BSSegmentingLineColor = value
            Me.Refresh()
        End Set
    End Property
    Public Property BSColorDepth() As Integer
        Get
            Return _BSColorDepth
        End Get
        Set(ByVal value As Integer)
            _BSColorDepth = value
            Me.Refresh()
        End Set
    End Property
    Public Property BSText() As String
        Get
            Return _BSText
        End Get
        Set(ByVal value As String)
            _BSText = value
            Me.Refresh()
        End Set
    End Property
    Public Property BSTextNumber1() As Double
        Get
            Return _BSTextNumber1
        End Get
        Set(ByVal value As Double)
            _BSTextNumber1 = value
            Me.Refresh()
        End Set
    End Property
    Public Property BSTextNumber2() As Double
        Get
            Return _BSTextNumber2
        End Get
        Set(ByVal value As Double)
            _BSTextNumber2 = value
            Me.Refresh()
        End Set
    End Property
    Public Property BSTextFont() As Font
        Get
            Return _BSTextFont
        End Get
        Set(ByVal value As Font)
            _BSTextFont = value
            Me.Refresh()
        End Set
    End Property
    Public Property BSTextFontNumber() As Font
        Get
            Return _BSTextFontNumber
        End Get
        Set(ByVal value As Font)
            _BSTextFontNumber = value
            Me.Refresh()
        End Set
    End Property
    Public Property BSTextColor() As Color
        Get
            Return _BSTextColor
        End Get
        Set(ByVal value As Color)
            _BSTextColor = value
            Me.Refresh()
        End Set
    End Property
    Public Property BSTextColorNumber() As Color
        Get
            Return _BSTextColorNumber
        End Get
        Set(ByVal value As Color)
            _BSTextColorNumber = value
            Me.Refresh()
        End Set
    End Property
    Public Property BSBackColor() As Color

        Get
            Return _BSBackColor
        End Get
        Set(ByVal value As Color)
            _BSBackColor = value
            ' Copying the channels restarts the hover animation from the new base colour. Setting
            ' BackColor keeps the unpainted background consistent with it.
            BSColorR = _BSBackColor.R
            BSColorG = _BSBackColor.G
            BSColorB = _BSBackColor.B
            Me.BackColor = _BSBackColor
            Me.Refresh()
        End Set
    End Property

    Private Sub BSStatistics_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub BSStatistics_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' Only one timer runs at a time. Entering during a fade-out reverses it from whatever
        ' colour it has reached, so there is no jump.
        jinru.Enabled = True
        likai.Enabled = False
    End Sub

    Private Sub BSStatistics_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        jinru.Enabled = False
        likai.Enabled = True
    End Sub

    Private Sub BSStatistics_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' While the button is held, Paint offsets every text rectangle and the icon by (1, 1) to
        ' give a pressed look.
        MouseIsDown = True
        Me.Refresh()
    End Sub

    Private Sub BSStatistics_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        MouseIsDown = False
        Me.Refresh()
    End Sub

    Private Sub BSStatistics_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Dim rec1 As New Rectangle(0, 0, Me.Width, Me.Height)
        ' Identical start and end colours make this gradient brush a solid fill of the current
        ' animated colour.
        Dim linebrush As New System.Drawing.Drawing2D.LinearGradientBrush(rec1, Color.FromArgb(BSColorR, BSColorG, BSColorB), Color.FromArgb(BSColorR, BSColorG, BSColorB), System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        e.Graphics.FillRectangle(linebrush, rec1)

        '提示文字
        Dim rec11 As New Rectangle(0, (Me.Height - BSShowHight) / 2, Me.Width, 30)
        ' In VB, "/" yields a Double that is rounded to even when assigned to Integer. A height of
        ' 141 gives 20.5, which becomes 20 for the row top.
        If MouseIsDown Then
            rec11.Offset(1, 1)
        Else
            rec11.Offset(0, 0)
        End If
        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        Dim brush As New SolidBrush(BSTextColor)
        e.Graphics.DrawString(BSText, BSTextFont, brush, rec11, sf)

        '数值
        Dim rec12 As New Rectangle(0, (Me.Height - BSShowHight) / 2 + 30, Me.Width, 30)
        If MouseIsDown Then
            rec12.Offset(1, 1)
        Else
            rec12.Offset(0, 0)
        End If
        Dim sf2 As New StringFormat()
        sf2.Alignment = StringAlignment.Center
        sf2.LineAlignment = StringAlignment.Center
        Dim brush2 As New SolidBrush(BSTextColorNumber)
        ' The Double is turned into text by implicit conversion, so it uses the current culture's
        ' number format with no fixed number of decimals.
        e.Graphics.DrawString(BSTextNumber1, BSTextFontNumber, brush2, rec12, sf2)


        ' The left half ends 10 pixels before the centre and is right-aligned, while the right
        ' half below starts 10 pixels after it. This leaves a 20-pixel gap around the centre line.
        Dim rec13 As New Rectangle(0, (Me.Height - BSShowHight) / 2 + 60, Me.Width / 2 - 10, 20)
        If MouseIsDown Then
            rec13.Offset(1, 1)
        Else
            rec13.Offset(0, 0)
        End If
        Dim sf3 As New StringFormat()
        sf3.Alignment = StringAlignment.Far
        sf3.LineAlignment = StringAlignment.Center
        Dim brush3 As New SolidBrush(BSTextColor)
        e.Graphics.DrawString("前一个月  ", New Font("宋体", 9), brush3, rec13, sf3)

        rec13 = New Rectangle(Me.Width / 2 + 10, (Me.Height - BSShowHight) / 2 + 60, Me.Width / 2, 20)
        If MouseIsDown Then
            rec13.Offset(1, 1)
        Else
            rec13.Offset(0, 0)
        End If
        ' The same StringFormat is reused with near alignment, so the second value reads left to
        ' right from just after the gap.
        sf3.Alignment = StringAlignment.Near
        sf3.LineAlignment = StringAlignment.Center
        e.Graphics.DrawString(BSTextNumber2, New Font("宋体", 9), brush3, rec13, sf3)

        Dim rec14 As New Rectangle(0, (Me.Height - BSShowHight) / 2 + 85, Me.Width / 2 - 10, 20)
        If MouseIsDown Then
            rec14.Offset(1, 1)
        Else
            rec14.Offset(0, 0)
        End If

        Dim sf4 As New StringFormat()
        sf4.Alignment = StringAlignment.Far
        sf4.LineAlignment = StringAlignment.Center
        Dim brush5 As New SolidBrush(BSTextColor)
        e.Graphics.DrawString("比  ", New Font("宋体", 9), brush5, rec14, sf4)

        rec14 = New Rectangle(Me.Width / 2 + 30, (Me.Height - BSShowHight) / 2 + 85, Me.Width / 2, 20)
        ' The 16x16 arrow icon sits in the 20-pixel space between Width / 2 + 10 and the
        ' percentage text at Width / 2 + 30. It is raised 2 pixels to line up with the text.
        Dim mypoint As Point = New Point(Me.Width / 2 + 10, (Me.Height - BSShowHight) / 2 + 85 - 2)
        If MouseIsDown Then
            rec14.Offset(1, 1)
            mypoint.Offset(1, 1)
        Else
            rec14.Offset(0, 0)
            mypoint.Offset(0, 0)
        End If
        sf4.Alignment = StringAlignment.Near


        sf4.LineAlignment = StringAlignment.Center
        ' Equal values count as an increase, so an unchanged value shows the up arrow with 0
        ' change.
        If Val(BSTextNumber1) >= Val(BSTextNumber2) Then

            e.Graphics.DrawImage(My.Resources.dalnonix_ss_top, New Rectangle(mypoint.X, mypoint.Y, 16, 16))
            Dim num1 As Double = Val(BSTextNumber1)
            Dim num2 As Double = Val(BSTextNumber2)
            Dim numText = "[0]"
            ' A comparison value of zero or less would mean dividing by it or producing a
            ' misleading sign, so fixed text is shown instead.
            If num2 > 0 Then
                ' The change is taken relative to the comparison value. For 105.5 against 100 this
                ' gives 5.5, and the "00" placeholders pad it to "05.5%".
                numText = Format((num1 - num2) / num2 * 100, "00.##") & "%"
            Else
                numText = "[0]%"
            End If
            e.Graphics.DrawString(numText, New Font("宋体", 9), brush5, rec14, sf4)
        Else
            e.Graphics.DrawImage(My.Resources.dalnonix_ss_botton, New Rectangle(mypoint.X, mypoint.Y, 16, 16))

            Dim num1 As Double = Val(BSTextNumber1)
            Dim num2 As Double = Val(BSTextNumber2)
            Dim numText = "[0]"
            If num2 > 0 Then
                ' The operands are swapped so the magnitude is positive and the down arrow alone
                ' shows direction. For 80 against 100 this gives 20, shown as "20%".
                numText = Format((num2 - num1) / num2 * 100, "00.##") & "%"
            Else
                numText = "[0]%"
            End If
            e.Graphics.DrawString(numText, New Font("宋体", 9), brush5, rec14, sf4)
        End If


        '如果设置为显示线条 则按Chang的比例显示线条
        If BSShowSegmentingLineLeft Then
            ' For example, a height of 140 at 50 percent gives a 70-pixel line centred from y = 35
            ' to y = 105. At 0 percent the length is 0 and nothing is drawn.
            Dim lineLength As Integer = Me.Height * (BSShowSegmentingLineChang / 100)
            If (lineLength > 0 And lineLength <= Me.Height) Then
                Dim mypoint1 As Point = New Point(0, (Me.Height - lineLength) / 2)
                Dim mypoint2 As Point = New Point(0, (Me.Height - lineLength) / 2 + lineLength)
                Dim mypen As Pen = New Pen(BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(mypen, mypoint1, mypoint2)
            End If
        End If

        '如果设置为显示线条 则按Chang的比例显示线条
        If BSShowSegmentingLineRight Then
            Dim lineLength As Integer = Me.Height * (BSShowSegmentingLineChang / 100)
            If (lineLength > 0 And lineLength <= Me.Height) Then
                ' Width - 1 is the last visible pixel column; drawing at Width would fall outside
                ' the control.
                Dim mypoint1 As Point = New Point(Me.Width - 1, (Me.Height - lineLength) / 2)
                Dim mypoint2 As Point = New Point(Me.Width - 1, (Me.Height - lineLength) / 2 + lineLength)
                Dim mypen As Pen = New Pen(BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(mypen, mypoint1, mypoint2)
            End If
        End If

        ' The frame edges use the divider colour and run the full length of each side, unlike the
        ' shortened divider lines.
        If BSFrameTop Then
            Dim mypoint1 As Point = New Point(0, 0)
            Dim mypoint2 As Point = New Point(Me.Width - 1, 0)
            Dim mypens As Pen = New Pen(BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(mypens, mypoint1, mypoint2)
        End If

        If BSFrameButton Then
            Dim mypoint1 As Point = New Point(0, Me.Height - 1)
            Dim mypoint2 As Point = New Point(Me.Width - 1, Me.Height - 1)
            Dim mypens As Pen = New Pen(BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(mypens, mypoint1, mypoint2)
        End If

        If BSFrameLeft Then
            Dim mypoint1 As Point = New Point(0, 0)
            Dim mypoint2 As Point = New Point(0, Me.Height - 1)
            Dim mypens As Pen = New Pen(BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(mypens, mypoint1, mypoint2)
        End If

        If BSFrameRight Then
            Dim mypoint1 As Point = New Point(Me.Width - 1, 0)
            Dim mypoint2 As Point = New Point(Me.Width - 1, Me.Height - 1)
            Dim mypens As Pen = New Pen(BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(mypens, mypoint1, mypoint2)
        End If

    End Sub

    ''' <summary>
    ''' Each tick darkens all three channels by one step and clamps them at 0. With a white base,
    ''' step 1 and depth 50, it takes 50 ticks to reach (205, 205, 205).
    ''' </summary>
    Private Sub jinru_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles jinru.Tick
        BSColorR = BSColorR - BSColorLong
        If BSColorR < 0 Then BSColorR = 0
        BSColorG = BSColorG - BSColorLong
        If BSColorG < 0 Then BSColorG = 0
        BSColorB = BSColorB - BSColorLong
        If BSColorB < 0 Then BSColorB = 0

        ' The fade stops as soon as any single channel has dropped by the depth. A channel that
        ' started lower can reach 0 early while the others keep darkening.
        If BSBackColor.R - BSColorR >= BSColorDepth Or BSBackColor.G - BSColorG >= BSColorDepth Or BSBackColor.B - BSColorB >= BSColorDepth Then
            jinru.Enabled = False
        ElseIf BSColorR = 0 And BSColorG = 0 And BSColorB = 0 Then
            ' This second check stops the timer on a base colour too dark for any channel to ever
            ' fall by the full depth.
            jinru.Enabled = False
        End If

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' This mirrors jinru: each tick brightens every channel by one step, capped at that channel's
    ''' value in BSBackColor, so the tile returns exactly to its base colour.
    ''' </summary>
    Private Sub likai_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles likai.Tick
        BSColorR = BSColorR + BSColorLong
        If BSColorR > BSBackColor.R Then BSColorR = BSBackColor.R
        BSColorG = BSColorG + BSColorLong
        If BSColorG > BSBackColor.G Then BSColorG = BSBackColor.G
        BSColorB = BSColorB + BSColorLong
        If BSColorB > BSBackColor.B Then BSColorB = BSBackColor.B

        ' Brightening stops once all three channels are back at their base values, since each
        ' channel is clamped to BSBackColor just above.
        If BSBackColor.R - BSColorR <= 0 And BSBackColor.G - BSColorG <= 0 And BSBackColor.B - BSColorB <= 0 Then
            likai.Enabled = False
        ElseIf BSColorR = BSBackColor.R And BSColorG = BSBackColor.G And BSColorB = BSBackColor.B Then
            likai.Enabled = False
        End If

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Every rectangle, line and point in Paint is computed from Width and Height, so the control
    ''' must redraw whenever its size changes.
    ''' </summary>
    Private Sub BSStatistics_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Refresh()
    End Sub
End Class
