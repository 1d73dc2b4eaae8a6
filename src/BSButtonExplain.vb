' Draws a custom two-line button: a bold caption above a smaller explain line, an optional icon at
' the left, optional edge lines and short centered divider lines. Every appearance setter except
' BSIsJianBianBK stores its value and calls Refresh, so the Paint handler redraws from the fields
' at once. Hover is animated through the working channels BSColorA/R/G/B. MouseEnter enables
' jinru, whose ticks darken them step by step, and MouseLeave enables likai, whose ticks bring
' them back to BSBackColor. Paint fills the background with whatever those channels hold at that
' moment, and MouseIsDown shifts the icon and both text rows one pixel right and down while the
' button is pressed.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Public Class BSButtonExplain
    Dim _BSTextColor As Color = Color.FromArgb(102, 102, 102)
    Dim _BSTextFont As Font = New Font(FSA.Fh, 10, FontStyle.Bold)

    Dim _BSTextColorExplain As Color = Color.FromArgb(48, 137, 220)
    Dim _BSTextFontExplain As Font = New Font(FSA.Fh, 9)
    Dim _BSText As String = "BS组件"
    Dim _BSTextExplain As String = "1.0.0.0"
    Dim _BSBackColor As Color = Color.FromArgb(255, 255, 255)

    ''' <summary>
    ''' Largest drop in any one channel that the jinru ticks let the hover darkening reach before
    ''' they stop; with the default 5 and a white base, the color settles at (250, 250, 250).
    ''' </summary>
    Dim _BSColorDepth As Integer = 5

    ''' <summary>
    ''' True between MouseDown and MouseUp; Paint reads it to draw the pressed offset.
    ''' </summary>
    Dim MouseIsDown As Boolean = False
    ''' <summary>
    ''' Working color that Paint uses for the background. It starts at 255 in every channel to match
    ''' the default white _BSBackColor, is reset from BSBackColor by its setter, and is moved by the
    ''' jinru and likai ticks.
    ''' </summary>
    Dim BSColorA As Integer = 255
    Dim BSColorR As Integer = 255
    Dim BSColorG As Integer = 255
    Dim BSColorB As Integer = 255
    ''' <summary>
    ''' Amount each channel moves per tick, in either direction.
    ''' </summary>
    Dim BSColorLong As Integer = 1
    ''' <summary>
    ''' Height of the text block that Paint centers vertically; the caption row starts (Height - 50)
    ''' / 2 from the top and the explain row starts 25 pixels lower.
    ''' </summary>
    Dim BSShowHight As Integer = 50

    Dim _BSSegmentingLineColor As Color = Color.FromArgb(240, 241, 245)
    Dim _BSShowSegmentingLineLeft As Boolean = False
    Dim _BSShowSegmentingLineRight As Boolean = False
    ''' <summary>
    ''' Divider line length as a percentage of the control height, kept within 0 to 100 by its
    ''' setter.
    ''' </summary>
    Dim _BSShowSegmentingLineChang As Integer = 50
    
    Dim _BSIcoImage As Bitmap
    ''' <summary>
    ''' Size the icon is drawn at; DrawImage stretches the bitmap into this rectangle when the two
    ''' sizes differ.
    ''' </summary>
    Dim _BSIcoSize As Size = New Size(16, 16)

    Dim _BSFrameTop As Boolean = False
    Dim _BSFrameButton As Boolean = False
    Dim _BSFrameLeft As Boolean = False
    Dim _BSFrameRight As Boolean = False

    Dim _BSIsJianBianBK As Boolean = False
    ''' <summary>
    ''' Description and Category place this property in the designer's property grid under the "BS"
    ''' group.
    ''' </summary>
    <Description("图标"), Category("BS")> _
    Public Property BSIcoImage() As Bitmap
        Get
            Return _BSIcoImage
        End Get
        Set(ByVal value As Bitmap)
            ' Clearing the image keeps the last size, but Paint ignores the size while no image is
            ' set and leaves a 20-pixel text margin instead.
            If value Is Nothing Then
                _BSIcoImage = Nothing
            Else
                _BSIcoImage = value
                ' Assigning an image replaces any size set earlier with the bitmap's own size, so
                ' a custom BSIcoSize must be set after the image.
                _BSIcoSize = _BSIcoImage.Size
            End If

            Me.Refresh()
        End Set
    End Property

    <Description("图标大小"), Category("BS")> _
    Public Property BSIcoSize() As Size
        Get
            Return _BSIcoSize
        End Get
        Set(ByVal value As Size)
            _BSIcoSize = value
            Me.Refresh()
        End Set
    End Property

    Property BSFrameRight() As Boolean
        Get
            Return _BSFrameRight
        End Get
        Set(ByVal value As Boolean)
            _BSFrameRight = value
            Me.Refresh()
        End Set
    End Property
    Property BSFrameLeft() As Boolean
        Get
            Return _BSFrameLeft
        End Get
        Set(ByVal value As Boolean)
            _BSFrameLeft = value
            Me.Refresh()
        End Set
    End Property
    Property BSFrameButton() As Boolean
        Get
            Return _BSFrameButton
        End Get
        Set(ByVal value As Boolean)
            _BSFrameButton = value
            Me.Refresh()
        End Set
    End Property
    Property BSFrameTop() As Boolean
        Get
            Return _BSFrameTop
        End Get
        Set(ByVal value As Boolean)
            _BSFrameTop = value
            Me.Refresh()
        End Set
    End Property
    Property BSShowSegmentingLineChang() As Integer
        Get
            Return _BSShowSegmentingLineChang
        End Get
        Set(ByVal value As Integer)
            ' Clamps the value, so 150 becomes 100 and -5 becomes 0, and the divider line can
            ' never be longer than the control.
            If value > 100 Then value = 100
            If value < 0 Then value = 0
            _BSShowSegmentingLineChang = value
            Me.Refresh()
        End Set
    End Property
    Property BSShowSegmentingLineRight() As Boolean
        Get
            Return _BSShowSegmentingLineRight
        End Get
        Set(ByVal value As Boolean)
            _BSShowSegmentingLineRight = value
            Me.Refresh()
        End Set
    End Property
    Property BSShowSegmentingLineLeft() As Boolean
        Get
            Return _BSShowSegmentingLineLeft
        End Get
        Set(ByVal value As Boolean)
            _BSShowSegmentingLineLeft = value
            Me.Refresh()
        End Set
    End Property
    Property BSSegmentingLineColor() As Color
        Get
            Return _BSSegmentingLineColor
        End Get
        Set(ByVal value As Color)
            _BSSegmentingLineColor = value
            Me.Refresh()
        End Set
    End Property
    Property BSColorDepth() As Integer
        Get
            Return _BSColorDepth
        End Get
        Set(ByVal value As Integer)
            _BSColorDepth = value
            Me.Refresh()
        End Set
    End Property
    Property BSText() As String
        Get
            Return _BSText
        End Get
        Set(ByVal value As String)
            _BSText = value
            Me.Refresh()
        End Set
    End Property
    Property BSTextExplain() As String
        Get
            Return _BSTextExplain
        End Get
        Set(ByVal value As String)
            _BSTextExplain = value
            Me.Refresh()
        End Set
    End Property
    Property BSTextFont() As Font
        Get
            Return _BSTextFont
        End Get
        Set(ByVal value As Font)
            _BSTextFont = value
            Me.Refresh()
        End Set
    End Property
    Property BSTextFontExplain() As Font
        Get
            Return _BSTextFontExplain
        End Get
        Set(ByVal value As Font)
            _BSTextFontExplain = value
            Me.Refresh()
        End Set
    End Property
    Property BSTextColor() As Color
        Get
            Return _BSTextColor
        End Get
        Set(ByVal value As Color)
            _BSTextColor = value
            Me.Refresh()
        End Set
    End Property
    Property BSTextColorNumber() As Color
        Get
            Return _BSTextColorExplain
        End Get
        Set(ByVal value As Color)
            _BSTextColorExplain = value
            Me.Refresh()
        End Set
    End Property
    Property BSBackColor() As Color
        Get
            Return _BSBackColor
        End Get
        Set(ByVal value As Color)
            _BSBackColor = value
            ' Copies the new color into the working channels, so any hover darkening in progress
            ' restarts from the new base; the jinru and likai tick limits also compare against
            ' this property.
            Me.BSColorA = _BSBackColor.A
            Me.BSColorR = _BSBackColor.R
            Me.BSColorG = _BSBackColor.G
            Me.BSColorB = _BSBackColor.B
            Me.Refresh()
        End Set
    End Property
    <Category("BS"), Description("是否渐变边框")> _
    Public Property BSIsJianBianBK() As Boolean
        Get
            Return _BSIsJianBianBK
        End Get
        Set(ByVal value As Boolean)
            ' The new value shows on the next repaint, such as the next hover tick or mouse press.
            _BSIsJianBianBK = value
        End Set
    End Property
    Private Sub BSButtonExplain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Switches from lightening to darkening; the channels continue from wherever likai left them,
    ''' so a quick re-entry does not jump in color.
    ''' </summary>
    Private Sub BSButtonExplain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        jinru.Enabled = True
        likai.Enabled = False
    End Sub

    ''' <summary>
    ''' Switches from darkening to lightening, starting from the current working channels.
    ''' </summary>
    Private Sub BSButtonExplain_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        jinru.Enabled = False
        likai.Enabled = True
    End Sub

    ''' <summary>
    ''' Refresh repaints at once so the pressed offset shows while the button is held.
    ''' </summary>
    Private Sub BSButtonExplain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        MouseIsDown = True
        Me.Refresh()
    End Sub

    Private Sub BSButtonExplain_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        MouseIsDown = False
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Draws in a fixed order: background, icon, caption, explain line, divider lines, then edge
    ''' lines, so the lines sit on top of the text and background.
    ''' </summary>
    Private Sub BSButtonExplain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.CompositingQuality = CompositingQuality.HighQuality


        If Me.BSIsJianBianBK = True Then
            ' With this flag set, the fill covers only the area inset by 4 pixels on every side.
            Dim BackgroundColorFrom As System.Drawing.Rectangle = New System.Drawing.Rectangle(4, 4, Me.Width - 8, Me.Height - 8)

            ' Both gradient stops are the same working color, so the brush paints a solid fill;
            ' the hover effect comes from the changing channels, not from the gradient.
            Dim BackgroundColor As New Drawing2D.LinearGradientBrush( _
            BackgroundColorFrom, _
            Color.FromArgb(BSColorA, BSColorR, BSColorG, BSColorB), _
            Color.FromArgb(BSColorA, BSColorR, BSColorG, BSColorB), _
            Drawing2D.LinearGradientMode.Horizontal)  '线性渐变模式 

            e.Graphics.FillRectangle(BackgroundColor, BackgroundColorFrom) '填充渐变色 
            BackgroundColor.Dispose()

            Dim Rect As New Rectangle(20, 20, 20, 20)
            ' Hands the graphics, the dalnonix_skin resource and the client rectangle to
            ' DALNONIXWin.ImageDrawRect.DrawRect after the fill, so whatever it draws lands over
            ' the background.
            DALNONIXWin.ImageDrawRect.DrawRect(e.Graphics, My.Resources.dalnonix_skin, Me.ClientRectangle, Rectangle.FromLTRB(Rect.X, Rect.Y, Rect.Width, Rect.Height), 1, 1)




        Else
            ' Without the flag, the fill covers the whole control.
            Dim BackgroundColorFrom As System.Drawing.Rectangle = New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height)

            Dim BackgroundColor As New Drawing2D.LinearGradientBrush( _
            BackgroundColorFrom, _
            Color.FromArgb(BSColorA, BSColorR, BSColorG, BSColorB), _
            Color.FromArgb(BSColorA, BSColorR, BSColorG, BSColorB), _
            Drawing2D.LinearGradientMode.Horizontal)  '线性渐变模式 

            e.Graphics.FillRectangle(BackgroundColor, BackgroundColorFrom) '填充渐变色 
            BackgroundColor.Dispose()


        End If

        ' After this block, SizeIco.Width holds the left edge of both text rows, not the icon
        ' width.
        Dim SizeIco As New Size(0, 0)

        If _BSIcoImage IsNot Nothing Then
            SizeIco = _BSIcoSize
            ' The icon sits 15 pixels from the left and is centered vertically; for a 60-high
            ' control and a 16-high icon, y = (60 - 16) / 2 = 22.
            Dim IcoPoint As New Point(15, CInt((Me.Height - SizeIco.Height) / 2))

            If MouseIsDown Then
                IcoPoint.Offset(1, 1)
            Else
                IcoPoint.Offset(0, 0)
            End If

            e.Graphics.DrawImage(_BSIcoImage, New Rectangle(IcoPoint.X, IcoPoint.Y, SizeIco.Width, SizeIco.Height))

            ' Text starts 30 pixels past the icon width: 16 + 30 = 46, which leaves 15 pixels
            ' between the icon's right edge at x 31 and the text.
            SizeIco.Width = SizeIco.Width + 30

        Else
            ' Without an icon, the text starts 20 pixels from the left.
            SizeIco.Width = 20
        End If

        ' Each row is 30 high and as wide as the control, with its text centered vertically; for a
        ' 60-high control the caption row spans y 5 to 35, centered at y 20. CInt rounds halves to
        ' even, so a 61-high control gives (61 - 50) / 2 = 5.5, which becomes 6.
        Dim TextRect As New System.Drawing.Rectangle(SizeIco.Width, CInt((Me.Height - Me.BSShowHight) / 2), Me.Width, 30)

        If MouseIsDown Then
            TextRect.Offset(1, 1)
        Else
            TextRect.Offset(0, 0)
        End If

        Dim TextFormat As New System.Drawing.StringFormat
        TextFormat.Alignment = StringAlignment.Near
        TextFormat.LineAlignment = StringAlignment.Center
        Dim TextBrush1 As New SolidBrush(BSTextColor)
        e.Graphics.DrawString(Me.BSText, BSTextFont, TextBrush1, TextRect, TextFormat)

        ' The explain row starts 25 pixels below the caption row, so the two 30-high rows overlap
        ' by 5; for a 60-high control it spans y 30 to 60, centered at y 45.
        Dim TextRect2 As New System.Drawing.Rectangle(SizeIco.Width, CInt(((Me.Height - Me.BSShowHight) / 2) + 25), Me.Width, 30)

        If MouseIsDown Then
            TextRect2.Offset(1, 1)
        Else
            TextRect2.Offset(0, 0)
        End If

        Dim TextFormat2 As New System.Drawing.StringFormat
        TextFormat2.Alignment = StringAlignment.Near
        TextFormat2.LineAlignment = StringAlignment.Center

        Dim TextBrush2 As New SolidBrush(BSTextColorNumber)
        e.Graphics.DrawString(Me.BSTextExplain, BSTextFontExplain, TextBrush2, TextRect2, TextFormat2)


        If BSShowSegmentingLineLeft Then
            ' Length is height times percent; for a 60-high control at 50, 60 × 0.5 = 30.
            ' Assigning the Double to an Integer rounds halves to even, so 45 × 0.5 = 22.5 becomes
            ' 22.
            Dim lineLength As Integer = Me.Height * (_BSShowSegmentingLineChang / 100)
            ' A setting of 0 percent or a zero-height control gives length 0, and nothing is
            ' drawn.
            If lineLength > 0 And lineLength <= Me.Height Then
                ' The line is centered vertically: with length 30 in a 60-high control, it runs
                ' from y 15 to y 45 in column 0.
                Dim lineStart As New Point(0, CInt(((Me.Height - lineLength) / 2)))
                Dim lineEnd As New Point(0, CInt(((Me.Height - lineLength) / 2) + lineLength))
                Dim linePen As New Pen(_BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(linePen, lineStart, lineEnd)
            End If
        End If
        If BSShowSegmentingLineRight Then
            Dim lineLength As Integer = Me.Height * (_BSShowSegmentingLineChang / 100)
            If lineLength > 0 And lineLength <= Me.Height Then
                ' Right-hand lines use column Width - 1, the last visible pixel column; Width
                ' itself would fall outside the control.
                Dim lineStart As New Point(Me.Width - 1, CInt(((Me.Height - lineLength) / 2)))
                Dim lineEnd As New Point(Me.Width - 1, CInt(((Me.Height - lineLength) / 2) + lineLength))
                Dim linePen As New Pen(_BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(linePen, lineStart, lineEnd)
            End If
        End If
        ' Edge lines reuse the divider color and run the full width or height, ending at Width - 1
        ' or Height - 1.
        If BSFrameTop Then
            Dim lineStart As New Point(0, 0)
            Dim lineEnd As New Point(Me.Width - 1, 0)
            Dim linePen As New Pen(_BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(linePen, lineStart, lineEnd)
        End If
        If BSFrameButton Then
            Dim lineStart As New Point(0, Me.Height - 1)
            Dim lineEnd As New Point(Me.Width - 1, Me.Height - 1)
            Dim linePen As New Pen(_BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(linePen, lineStart, lineEnd)
        End If
        If BSFrameLeft Then
            Dim lineStart As New Point(0, 0)
            Dim lineEnd As New Point(0, Me.Height - 1)
            Dim linePen As New Pen(_BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(linePen, lineStart, lineEnd)
        End If
        If BSFrameRight Then
            Dim lineStart As New Point(Me.Width - 1, 0)
            Dim lineEnd As New Point(Me.Width - 1, Me.Height - 1)
            Dim linePen As New Pen(_BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(linePen, lineStart, lineEnd)
        End If

    End Sub

    ''' <summary>
    ''' Each tick darkens R, G and B by BSColorLong, never below 0; alpha is left unchanged.
    ''' </summary>
    Private Sub jinru_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles jinru.Tick
        Me.BSColorR = Me.BSColorR - BSColorLong
        If Me.BSColorR < 0 Then Me.BSColorR = 0
        Me.BSColorG = Me.BSColorG - BSColorLong
        If Me.BSColorG < 0 Then Me.BSColorG = 0
        Me.BSColorB = Me.BSColorB - BSColorLong
        If Me.BSColorB < 0 Then Me.BSColorB = 0
        ' Stops once any channel has dropped BSColorDepth below its base. With base (255, 255,
        ' 255) and depth 5, after five ticks each channel is 250 and 255 - 250 = 5, so it stops.
        ' With base (3, 200, 200), R reaches 0 after three ticks, but G and B are only 3 below
        ' their base, so it goes on to the fifth tick.
        If Me.BSBackColor.R - Me.BSColorR >= Me.BSColorDepth Or _
        Me.BSBackColor.G - Me.BSColorG >= Me.BSColorDepth Or _
        Me.BSBackColor.B - Me.BSColorB >= Me.BSColorDepth Then
            Me.jinru.Enabled = False
        ElseIf Me.BSColorR = 0 And Me.BSColorG = 0 And Me.BSColorB = 0 Then
            Me.jinru.Enabled = False
        End If
        ' Repaints on every tick so the darkening shows step by step.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Each tick lightens R, G and B by BSColorLong, clamped at the matching channel of
    ''' BSBackColor.
    ''' </summary>
    Private Sub likai_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles likai.Tick
        Me.BSColorR = Me.BSColorR + BSColorLong
        If Me.BSColorR > Me.BSBackColor.R Then Me.BSColorR = Me.BSBackColor.R
        Me.BSColorG = Me.BSColorG + BSColorLong
        If Me.BSColorG > Me.BSBackColor.G Then Me.BSColorG = Me.BSBackColor.G
        Me.BSColorB = Me.BSColorB + BSColorLong
        If Me.BSColorB > Me.BSBackColor.B Then Me.BSColorB = Me.BSBackColor.B
        ' Lightening ends once every channel is back at the base value. The clamps above keep
        ' every channel from passing the base.
        If Me.BSBackColor.R - Me.BSColorR <= 0 And _
        Me.BSBackColor.G - Me.BSColorG <= 0 And _
        Me.BSBackColor.B - Me.BSColorB <= 0 Then
            Me.likai.Enabled = False
        ElseIf Me.BSColorR = Me.BSBackColor.R And Me.BSColorG = Me.BSBackColor.G And Me.BSColorB = Me.BSBackColor.B Then
            Me.likai.Enabled = False
        End If
        ' Repaints on every tick so the lightening shows step by step.
        Me.Refresh()
    End Sub

End Class
