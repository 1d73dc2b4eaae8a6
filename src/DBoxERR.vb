' Draws a custom error notice on the SkinMain form base. The constructor stores a title and a
' message, and the Paint handler draws an icon with the bold title beside it and the message
' below. The single button closes the dialog with an OK result.
Imports DalnoNix.BS.CG

Public Class DBoxERR
    Inherits DALNONIXWin.SkinMain
    Private bsname As String = ""
    Private bstxt As String = ""
    Public Sub New(Optional ByVal name As String = "错误通知", Optional ByVal txt As String = "错误内容!")
        MyBase.New()
        InitializeComponent()
        bsname = name
        bstxt = txt
    End Sub
    Private Sub BsButton1_Click(sender As Object, e As EventArgs) Handles BsButton1.Click
        ' A caller using ShowDialog gets OK back from this result.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub 错误通知信息_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim sf As New SolidBrush(Color.FromArgb(100, 100, 100))
        Dim sftxt As New SolidBrush(Color.FromArgb(100, 100, 100))
        Dim point As New Point(20, 20)
        With e.Graphics
            .CompositingMode = Drawing2D.CompositingMode.SourceOver
            .CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            .InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            .PixelOffsetMode = Drawing2D.PixelOffsetMode.HighSpeed
            .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            .TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            .DrawImage(My.Resources.DialogBoxErr, New Rectangle(point.X, point.Y, 25, 25))
            ' Moves the text origin from the icon's corner at (20,20) to (50,27), beside the icon.
            ' The next offset puts the message at (50,77), 50 pixels below the title.
            point.Offset(30, 7)
            .DrawString(bsname, New Font(My.Resources.要使用的字体, 10, FontStyle.Bold), sf, point)
            point.Offset(0, 50)
            .DrawString(bstxt, New Font(My.Resources.要使用的字体, 10), sftxt, point)
        End With
    End Sub

    Private Sub 错误通知信息_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
