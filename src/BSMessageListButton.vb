' Draws a clickable list row with an optional icon, a title line, a right-aligned date on the
' title line and a body line anchored to the bottom, all in the Paint handler from the properties
' below. Each property setter stores its value and, in most cases, calls Invalidate so the row
' repaints. Mouse enter and leave switch between the timers jinru and likai. Their Tick handlers
' step the working colour fields BSColorR/G/B down from, or back up to, BSBackColor, and Paint
' fills the background with that working colour to give a hover shade. MouseDown and MouseUp set a
' flag that Paint reads to nudge the content by one pixel.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
''' <summary>
''' 按钮
''' </summary>
Partial Public Class BSMessageListButton

#Region "属性设置"
    '改写属性，实现属性分类，及功能说明
    Public BSTextXiangXiNeiRong As String = ""


#Region "边距1"
    ''' <summary>
    ''' Vertical margin shared by the title and body lines. The title starts this many pixels below
    ''' the top, and the body ends this many pixels above the bottom.
    ''' </summary>
    Private _BSTextOffset As Integer = 10
    <Browsable(True)> _
    <Description("文字离上下的边距")> _
<Category("TXProperties"), DefaultValue(GetType(Integer), "10")> _
    Public Property BSTextOffset() As Integer
        Get
            Return Me._BSTextOffset
        End Get
        Set(ByVal value As Integer)
            Me._BSTextOffset = value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "控件文字的偏移量"
    ''' <summary>
    ''' Starts at (-20,0). X moves both the icon and the left edge of all left-aligned text. Y moves
    ''' only the icon.
    ''' </summary>
    Private _Offset As Point = New Size(-20, 0)
    <Browsable(True)> _
   <Category("TXProperties"), DefaultValue(GetType(Point), "-20,0")> _
    <Description("内部的偏移量")> _
    Public Property BSOffset() As Point
        Get
            Return Me._Offset
        End Get
        Set(ByVal value As Point)
            Me._Offset = value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "边框线右"
    ''' <summary>
    ''' The four frame flags each draw a 1-pixel edge line in BSSegmentingLineColor. With the
    ''' defaults, only the bottom edge is drawn, which separates stacked rows.
    ''' </summary>
    Private _BSFrameRight As Boolean = False
    Public Property BSFrameRight() As Boolean
        Get
            Return Me._BSFrameRight
        End Get
        Set(ByVal value As Boolean)
            Me._BSFrameRight = value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "边框线左"
    Private _BSFrameLeft As Boolean = False
    Public Property BSFrameLeft() As Boolean
        Get
            Return Me._BSFrameLeft
        End Get
        Set(ByVal value As Boolean)
            Me._BSFrameLeft = value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "边框线底"
    Private _BSFrameButton As Boolean = True
    Public Property BSFrameButton() As Boolean
        Get
            Return Me._BSFrameButton
        End Get
        Set(ByVal value As Boolean)
            Me._BSFrameButton = value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "边框线上"
    Private _BSFrameTop As Boolean = False
    Public Property BSFrameTop() As Boolean
        Get
            Return Me._BSFrameTop
        End Get
        Set(ByVal value As Boolean)
            Me._BSFrameTop = value
            Me.Invalidate()
        End Set
    End Property
#End Region


#Region "分割线的长度"
    ''' <summary>
    ''' Length of the optional vertical separators, as a percentage of the control height.
    ''' </summary>
    Private _BSShowSegmentingLineChang As Integer = 50
    Public Property BSShowSegmentingLineChang() As Integer
        Get
            Return _BSShowSegmentingLineChang
        End Get
        Set(ByVal value As Integer)
            ' The setter clamps the value to 0..100, so Paint never computes a separator longer
            ' than the control.
            If value > 100 Then
                value = 100
            End If
            If value < 0 Then
                value = 0
            End If
            _BSShowSegmentingLineChang = value
            Invalidate()
        End Set
    End Property
#End Region

#Region "右边分割线"
    Private _BSShowSegmentingLineRight As Boolean = False
    Public Property BSShowSegmentingLineRight() As Boolean
        Get
            Return _BSShowSegmentingLineRight
        End Get
        Set(ByVal value As Boolean)
            _BSShowSegmentingLineRight = value
            Invalidate()
        End Set
    End Property
#End Region

#Region "左边分割线"
    Private _BSShowSegmentingLineLeft As Boolean = False
    Public Property BSShowSegmentingLineLeft() As Boolean
        Get
            Return _BSShowSegmentingLineLeft
        End Get
        Set(ByVal value As Boolean)
            _BSShowSegmentingLineLeft = value
            Invalidate()
        End Set
    End Property
#End Region


#Region "分隔线的颜色"
    ''' <summary>
    ''' The same colour is used for the separators and for every frame edge.
    ''' </summary>
    Private _BSSegmentingLineColor As Color = Color.FromArgb(240, 241, 245)
    Public Property BSSegmentingLineColor() As Color
        Get
            Return Me._BSSegmentingLineColor
        End Get
        Set(ByVal value As Color)
            Me._BSSegmentingLineColor = value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "访问图标"
    Private _BSIcoImage As Bitmap  '图标
    <Description("图标")> _
    <Category("BS")> _
    Public Property BSIcoImage() As Bitmap
        Get
            Return Me._BSIcoImage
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

#Region "访问图标大小"
    ''' <summary>
    ''' Sets both the drawn icon size and the text indent. Paint adds its width to the text x
    ''' position even when no image is set.
    ''' </summary>
    Private _BSIcoSize As Size = New Size(16, 16)   '图标大小
    <Description("图标大小")> _
    <Category("BS")> _
    Public Property BSIcoSize() As Size
        Get
            Return Me._BSIcoSize
        End Get
        Set(ByVal value As Size)
            Me._BSIcoSize = value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "设置渐变深度"
    ''' <summary>
    ''' Hover darkening stops once any channel has dropped this many units below BSBackColor. With
    ''' the default 5 and a step of 2, a white channel goes 253, 251, 249 and then stops, because
    ''' 255-249=6 is at least 5.
    ''' </summary>
    Private _BSColorDepth As Integer = 5
    Public Property BSColorDepth() As Integer
        Get
            Return Me._BSColorDepth
        End Get
        Set(ByVal value As Integer)
            _BSColorDepth = value
            Me.Invalidate()
        End Set
    End Property
#End Region

    ''' <summary>
    ''' True between MouseDown and MouseUp. Paint then offsets the icon and all three text
    ''' rectangles by (1,1) to give a pressed look.
    ''' </summary>
    Private MouseIsDown As Boolean = False

#Region "设置标题"
    Private _BSText As String
    Public Property BSText() As String
        Get
            Return Me._BSText
        End Get
        Set(ByVal value As String)
            Me._BSText = value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "设置标题字体"
    ''' <summary>
    ''' Font for the title line. Its measured height sets the height of the title rectangle and is
    ''' used to centre the date vertically.
    ''' </summary>
    Private _BSTextFont As System.Drawing.Font = New Font("微软雅黑", 10.5)
    Public Property BSTextFont() As Font
        Get
            Return Me._BSTextFont
        End Get
        Set(ByVal value As Font)
            Me._BSTextFont = value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "设置标题颜色"
    Private _BSTextColor As System.Drawing.Color = Color.FromArgb(120, 120, 120)
    Public Property BSTextColor() As Color
        Get
            Return Me._BSTextColor
        End Get
        Set(ByVal value As Color)
            Me._BSTextColor = value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "设置标题正文"
    ''' <summary>
    ''' Body text, drawn in a rectangle whose bottom sits BSTextOffset pixels above the control's
    ''' bottom edge.
    ''' </summary>
    Private _BSTextneirong As String
    Public Property BSTextneirong() As String
        Get
            Return Me._BSTextneirong
        End Get
        Set(ByVal value As String)
            Me._BSTextneirong = value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "设置标题字体正文"
    Private _BSTextneirongFont As System.Drawing.Font = New Font("微软雅黑", 9)
    Public Property BSTextneirongFont() As Font
        Get
            Return Me._BSTextneirongFont
        End Get
        Set(ByVal value As Font)
            Me._BSTextneirongFont = value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "设置标题颜色正文"
    Private _BSTextneirongColor As System.Drawing.Color = Color.FromArgb(32, 32, 32)
    Public Property BSTextneirongColor() As Color
        Get
            Return Me._BSTextneirongColor
        End Get
        Set(ByVal value As Color)
            Me._BSTextneirongColor = value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "设置标题日期"
    ''' <summary>
    ''' Date text. It is measured so it can be right-aligned 5 pixels from the right edge on the
    ''' title line.
    ''' </summary>
    Private _BSTextriqi As String
    Public Property BSTextriqi() As String
        Get
            Return Me._BSTextriqi
        End Get
        Set(ByVal value As String)
            Me._BSTextriqi = value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "设置标题字体日期"
    Private _BSTextriqiFont As System.Drawing.Font = New Font("微软雅黑", 9)
    Public Property BSTextriqiFont() As Font
        Get
            Return Me._BSTextriqiFont
        End Get
        Set(ByVal value As Font)
            Me._BSTextriqiFont = value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "设置标题颜色日期"
    Private _BSTextriqiColor As System.Drawing.Color = Color.FromArgb(120, 120, 120)
    Public Property BSTextriqiColor() As Color
        Get
            Return Me._BSTextriqiColor
        End Get
        Set(ByVal value As Color)
            Me._BSTextriqiColor = value
            Me.Invalidate()
        End Set
    End Property
#End Region


#Region "控件背景色"
    ''' <summary>
    ''' Working ARGB channels that Paint uses for the background. The timers change R, G and B. A
    ''' changes only when BSBackColor is set. BSColorLong is the per-tick step for each channel.
    ''' </summary>
    Dim BSColorA As Integer = 255
    Dim BSColorR As Integer = 255
    Dim BSColorG As Integer = 255
    Dim BSColorB As Integer = 255
    Dim BSColorLong As Integer = 2

    ''' <summary>
    ''' The base (resting) background colour and the target likai returns to.
    ''' </summary>
    Dim _BSBackColor As Color = Color.FromArgb(255, 255, 255)
    Public Property BSBackColor() As Color
        Get
            Return Me._BSBackColor
        End Get
        Set(ByVal value As Color)
            Me._BSBackColor = value
            ' Setting the base colour also overwrites the working channels, so any hover shade in
            ' progress jumps straight to the new colour.
            BSColorA = _BSBackColor.A
            BSColorR = _BSBackColor.R
            BSColorG = _BSBackColor.G
            BSColorB = _BSBackColor.B
            Me.Invalidate()
        End Set
    End Property
#End Region


    ''' <summary>
    ''' Paint reads this flag, but both of its branches fill with a two-stop brush whose stops are
    ''' the same working colour, so the background is uniform either way.
    ''' </summary>
    Private _BSIsJianBianBK As Boolean = True
    <Description("是否渐变边框")> _
    <Category("BS")> _
    Public Property BSIsJianBianBK() As Boolean
        Get
            Return Me._BSIsJianBianBK
        End Get
        Set(ByVal value As Boolean)

            ' This setter does not call Invalidate, so a change shows only at the next repaint.
            Me._BSIsJianBianBK = value
        End Set
    End Property
#End Region

    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub
    Private Sub BSMessageListButton_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

    End Sub
#Region "事件"

#Region "进入事件"
    ''' <summary>
    ''' Starts the darkening timer and stops the restoring one, so only one of them changes the
    ''' working colour at a time.
    ''' </summary>
    Private Sub BSMessageListButton_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseEnter
        jinru.Enabled = True
        likai.Enabled = False
    End Sub
#End Region

#Region "离开事件"
    ''' <summary>
    ''' Reverses the timers. likai raises the working colour from wherever jinru left it back to
    ''' BSBackColor.
    ''' </summary>
    Private Sub BSMessageListButton_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseLeave
        jinru.Enabled = False
        likai.Enabled = True
    End Sub
#End Region

#Region "按下按钮事件"
    Private Sub BSMessageListButton_MouseDown(ByVal sender As Object, ByVal e As Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        MouseIsDown = True
        Me.Invalidate()
    End Sub
#End Region

#Region "按钮弹起事件"
    Private Sub BSMessageListButton_MouseUp(ByVal sender As Object, ByVal e As Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        MouseIsDown = False
        Me.Invalidate()
    End Sub
#End Region

#End Region

#Region "过程"

#Region "画控件"
    ''' <summary>
    ''' Draws in a fixed order: background, icon, title, body, date, separators, then frame edges.
    ''' Lines drawn later sit on top of earlier ones.
    ''' </summary>
    Private Sub BSMessageListButton_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
        e.Graphics.CompositingQuality = CompositingQuality.HighQuality

        ' The working colour comes from the BSColor fields, not from BSBackColor, so the hover
        ' shade set by the timers appears here.
        If BSIsJianBianBK Then
            Dim r As New Rectangle(0, 0, Width, Height)
            Dim LineBrush As New Drawing2D.LinearGradientBrush(r, Color.FromArgb(BSColorA, BSColorR, BSColorG, BSColorB), Color.FromArgb(BSColorA, BSColorR, BSColorG, BSColorB), LinearGradientMode.Horizontal)
            e.Graphics.FillRectangle(LineBrush, r)
        Else
            Dim r As New Rectangle(0, 0, Width, Height)
            Dim LineBrush As New Drawing2D.LinearGradientBrush(r, Color.FromArgb(BSColorA, BSColorR, BSColorG, BSColorB), Color.FromArgb(BSColorA, BSColorR, BSColorG, BSColorB), LinearGradientMode.Horizontal)
            e.Graphics.FillRectangle(LineBrush, r)
        End If


        Dim TP As Size = Me.BSIcoSize '图片大小


        If Not Me._BSIcoImage Is Nothing Then

            ' Centres the icon vertically 15 pixels from the left before BSOffset is applied. For
            ' example, a height of 60 and an icon height of 16 give y=22.
            Dim Point As Point = New Point(15, (Me.Height - TP.Height) / 2)

            If MouseIsDown Then
                Point.Offset(1, 1)
            Else
                Point.Offset(0, 0)
            End If
            e.Graphics.DrawImage(_BSIcoImage, New Rectangle(Point.X + BSOffset.X, Point.Y + BSOffset.Y, TP.Width, TP.Height))

        End If


        ' The title x position is 18 + icon width + BSOffset.X, which is 18+16-20=14 with the
        ' defaults. Its width is the full control width, so long text runs to the right edge and
        ' is clipped there.
        Dim Rectangle1 As Rectangle = New Rectangle(18 + TP.Width + BSOffset.X, BSTextOffset, Me.Width, GetTXTSize(BSText, BSTextFont).Height)
        If MouseIsDown Then
            Rectangle1.Offset(1, 1)
        Else
            Rectangle1.Offset(0, 0)
        End If
        Dim Stringformat1 As New StringFormat
        Stringformat1.Alignment = StringAlignment.Near
        Stringformat1.LineAlignment = StringAlignment.Center
        Dim brush1 As New SolidBrush(Me.BSTextColor)
        e.Graphics.DrawString(BSText, BSTextFont, brush1, Rectangle1, Stringformat1)


        ' The body rectangle's top is Height - BSTextOffset - bodyHeight. For example, a height of
        ' 60, an offset of 10 and a body height of 17 give y=33, so the body line grows upward
        ' from the bottom margin.
        Dim Rectangleneirong As Rectangle = New Rectangle(18 + TP.Width + BSOffset.X, Me.Height - BSTextOffset - GetTXTSize(BSTextneirong, BSTextneirongFont).Height, Me.Width, GetTXTSize(BSTextneirong, BSTextneirongFont).Height)
        If MouseIsDown Then
            Rectangleneirong.Offset(1, 1)
        Else
            Rectangleneirong.Offset(0, 0)
        End If
        Dim Stringformatneirong As New StringFormat
        Stringformatneirong.Alignment = StringAlignment.Near
        Stringformatneirong.LineAlignment = StringAlignment.Center
        Dim brushneirong As New SolidBrush(Me.BSTextneirongColor)
        e.Graphics.DrawString(BSTextneirong, BSTextneirongFont, brushneirong, Rectangleneirong, Stringformatneirong)



        ' The date x position is Width - 5 - dateWidth, which puts its right end 5 pixels from the
        ' edge. Its y position centres it on the title line. For example, an offset of 10, a title
        ' height of 24 and a date height of 17 give 10 + 7/2 = 13.5, which rounds to 14 as an
        ' Integer.
        Dim Rectangleriqi As Rectangle = New Rectangle(Me.Width - 5 - GetTXTSize(BSTextriqi, BSTextriqiFont).Width, BSTextOffset + (GetTXTSize(BSText, BSTextFont).Height - GetTXTSize(BSTextriqi, BSTextriqiFont).Height) / 2, Me.Width, GetTXTSize(BSTextriqi, BSTextriqiFont).Height)
        If MouseIsDown Then
            Rectangleriqi.Offset(1, 1)
        Else
            Rectangleriqi.Offset(0, 0)
        End If
        Dim Stringformatriqi As New StringFormat
        Stringformatriqi.Alignment = StringAlignment.Near
        Stringformatriqi.LineAlignment = StringAlignment.Center
        Dim brushriqi As New SolidBrush(Me.BSTextriqiColor)
        e.Graphics.DrawString(BSTextriqi, BSTextriqiFont, brushriqi, Rectangleriqi, Stringformatriqi)


        If BSShowSegmentingLineLeft Then
            ' Separator length in pixels. For example, a height of 60 at 50 percent gives 30,
            ' drawn from y=15 to y=45. A result of 0 skips the line.
            Dim size As Integer = Me.Height * (BSShowSegmentingLineChang / 100)
            If size > 0 And size <= Me.Height Then
                Dim p1 As New Point(0, (Me.Height - size) / 2)
                Dim p2 As New Point(0, ((Me.Height - size) / 2) + size)
                Dim pen As New Pen(BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(pen, p1, p2)
            End If
        End If
        If BSShowSegmentingLineRight Then
            Dim size As Integer = Me.Height * (BSShowSegmentingLineChang / 100)
            If size > 0 And size <= Me.Height Then
                ' Width - 1 is the last visible pixel column. Drawing at x=Width would fall
                ' outside the control.
                Dim p1 As New Point(Me.Width - 1, (Me.Height - size) / 2)
                Dim p2 As New Point(Me.Width - 1, ((Me.Height - size) / 2) + size)
                Dim pen As New Pen(BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(pen, p1, p2)
            End If
        End If

        ' The edge lines use Width-1 and Height-1 for the same reason, so each one stays inside
        ' the client area.
        If BSFrameTop Then
            Dim LineBlack1 As Point = New Point(0, 0)
            Dim LineBlack2 As Point = New Point(Me.Width - 1, 0)
            Dim LinePen As Pen = New Pen(BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(LinePen, LineBlack1, LineBlack2)
        End If
        If BSFrameButton Then
            Dim LineBlack1 As Point = New Point(0, Me.Height - 1)
            Dim LineBlack2 As Point = New Point(Me.Width - 1, Me.Height - 1)
            Dim LinePen As Pen = New Pen(BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(LinePen, LineBlack1, LineBlack2)
        End If
        If BSFrameLeft Then
            Dim LineBlack1 As Point = New Point(0, 0)
            Dim LineBlack2 As Point = New Point(0, Me.Height - 1)
            Dim LinePen As Pen = New Pen(BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(LinePen, LineBlack1, LineBlack2)
        End If
        If BSFrameRight Then
            Dim LineBlack1 As Point = New Point(Me.Width - 1, 0)
            Dim LineBlack2 As Point = New Point(Me.Width - 1, Me.Height - 1)
            Dim LinePen As Pen = New Pen(BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(LinePen, LineBlack1, LineBlack2)
        End If


    End Sub
#End Region

#Region "进入"
    ''' <summary>
    ''' Each tick lowers R, G and B by BSColorLong, with a floor at 0, and then repaints.
    ''' </summary>
    Private Sub jinru_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles jinru.Tick

        BSColorR = BSColorR - BSColorLong
        If BSColorR < 0 Then
            BSColorR = 0
        End If
        BSColorG = BSColorG - BSColorLong
        If BSColorG < 0 Then
            BSColorG = 0
        End If

        BSColorB = BSColorB - BSColorLong
        If BSColorB < 0 Then
            BSColorB = 0
        End If


        ' The darkening stops as soon as any one channel has moved BSColorDepth units from the
        ' base. The second condition stops it when the base colour is already black and nothing is
        ' left to darken.
        If BSBackColor.R - BSColorR >= BSColorDepth Or BSBackColor.G - BSColorG >= BSColorDepth Or BSBackColor.B - BSColorB >= BSColorDepth Then
            jinru.Enabled = False
        ElseIf BSColorR = 0 And BSColorG = 0 And BSColorB = 0 Then
            jinru.Enabled = False
        End If

        Me.Invalidate()
    End Sub
#End Region

#Region "离开"
    Private Sub likai_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles likai.Tick


        ' Each tick raises the channels by BSColorLong, with a ceiling at the base colour's
        ' channels, so the final step lands exactly on BSBackColor.
        BSColorR = BSColorR + BSColorLong
        If BSColorR > BSBackColor.R Then
            BSColorR = BSBackColor.R
        End If
        BSColorG = BSColorG + BSColorLong
        If BSColorG > BSBackColor.G Then
            BSColorG = BSBackColor.G
        End If
        BSColorB = BSColorB + BSColorLong
        If BSColorB > BSBackColor.B Then
            BSColorB = BSBackColor.B
        End If


        ' Stops once all three channels are back at the base value. From 249 with step 2 it runs
        ' 251, 253, 255 and stops.
        If BSBackColor.R - BSColorR <= 0 And BSBackColor.G - BSColorG <= 0 And BSBackColor.B - BSColorB <= 0 Then
            likai.Enabled = False
        ElseIf BSColorR = BSBackColor.R And BSColorG = BSBackColor.G And BSColorB = BSBackColor.B Then
            likai.Enabled = False
        End If
        Me.Invalidate()
    End Sub
#End Region

#Region "获得文字大小"
    ''' <summary>
    ''' Returns the unclipped string size for the given font. Paint uses it for the title, body and
    ''' date rectangles.
    ''' </summary>
    Private Function GetTXTSize(ByVal str As String, ByVal myfont As Font) As SizeF

        ' A new Graphics is created, and released, for every measurement. Paint calls this several
        ' times per repaint, and the SizeF results are rounded to whole pixels where they build a
        ' Rectangle.
        Dim g As Graphics = Me.CreateGraphics()

        Dim sF As SizeF = g.MeasureString(str, myfont)
        g.Dispose()

        Return sF

    End Function
#End Region

#End Region

End Class
