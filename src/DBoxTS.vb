''' <summary>
''' Shows a prompt notice that works like the success dialog but uses the DialogBoxTiShi icon and
''' prompt-style default strings. The constructor saves the title and message passed in after
''' InitializeComponent. The Paint handler lays out the icon, the bold title and the regular-weight
''' message in gray at fixed offsets. Pressing BsButton1 returns OK to a ShowDialog caller and
''' closes the form. Changing the text later only shows up after the form is repainted.
''' </summary>
Public Class DBoxTS
    Inherits DALNONIXWin.SkinMain
    ''' <summary>
    ''' These fields hold the title and body text that the Paint handler draws. They are empty until
    ''' construction finishes.
    ''' </summary>
    Dim bsname As String = ""
    Dim bstxt As String = ""
    Public Sub New(Optional name As String = "提示通知", Optional txt As String = "提示内容!")

        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        bsname = name
        bstxt = txt
    End Sub
    Private Sub BsButton1_Click(sender As Object, e As EventArgs) Handles BsButton1.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub 提示通知信息_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Dim fsbrush As Brush = New SolidBrush(Color.FromArgb(100, 100, 100))
        Dim scbrush As Brush = New SolidBrush(Color.FromArgb(100, 100, 100))
        Dim point As Point = New Point(20, 20)
        Dim titleFont As New Drawing.Font("微软雅黑", 10, FontStyle.Bold), textFont As New Drawing.Font("微软雅黑", 10)
        With e.Graphics
            .CompositingMode = Drawing2D.CompositingMode.SourceOver
            .CompositingQuality = Drawing2D.CompositingQuality.HighQuality '重采样品质为高
            .InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic '插补方法为高品质双三次插值
            .PixelOffsetMode = Drawing2D.PixelOffsetMode.HighSpeed
            .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            .TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            .DrawImage(My.Resources.DialogBoxTiShi, New Rectangle(point.X, point.Y, 25, 25))
            ' The icon occupies (20,20) to (45,45). Shifting by (30,7) places the title at
            ' (50,27). Shifting a further 50 down places the message at (50,77), so a long title
            ' can overlap the message.
            point.Offset(30, 7)
            .DrawString(bsname, titleFont, fsbrush, point)
            point.Offset(0, 50)
            .DrawString(bstxt, textFont, scbrush, point)

        End With
        ' Every GDI object made in this handler is released after drawing, because a fresh set is
        ' created on every repaint.
        fsbrush.Dispose() : scbrush.Dispose() : titleFont.Dispose() : textFont.Dispose()
    End Sub
    Private Sub 提示通知信息_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
