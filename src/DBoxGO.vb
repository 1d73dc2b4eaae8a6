' Shows a custom confirmation dialog on the SkinMain form base that asks the user whether to
' continue. The constructor stores a title and a message for the Paint handler, which draws an
' icon, the grey bold title and the message in red beneath it. One button closes with OK and the
' other with No, so the caller tells the answers apart through DialogResult.
Imports DalnoNix.BS.CG

Public Class DBoxGO
    Inherits DALNONIXWin.SkinMain
    Private bsname As String = ""
    Private bstxt As String = ""
    Public Sub New(Optional ByVal name As String = "确认提示", Optional ByVal txt As String = "用户须知的信息!")
        MyBase.New()
        InitializeComponent()
        bsname = name
        bstxt = txt
    End Sub
    Private Sub BsButton1_Click(sender As Object, e As EventArgs) Handles BsButton1.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub 确认继续通知_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim sf As New SolidBrush(Color.FromArgb(100, 100, 100))
        Dim sftxt As New SolidBrush(Color.FromArgb(240, 65, 52))
        Dim point As New Point(20, 20)
        ' Fonts and brushes are created on every paint and disposed at the end of the handler,
        ' because Paint runs each time the form is redrawn.
        Dim titleFont As New Font(My.Resources.要使用的字体, 10, FontStyle.Bold), textFont As New Font(My.Resources.要使用的字体, 10)
        With e.Graphics
            .CompositingMode = Drawing2D.CompositingMode.SourceOver
            .CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            .InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            .PixelOffsetMode = Drawing2D.PixelOffsetMode.HighSpeed
            .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            .TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            .DrawImage(My.Resources.DialogBoxJiXu, New Rectangle(point.X, point.Y, 25, 25))
            point.Offset(30, 7)
            .DrawString(bsname, titleFont, sf, point)
            point.Offset(0, 50)
            .DrawString(bstxt, textFont, sftxt, point)
        End With
        sf.Dispose() : sftxt.Dispose() : titleFont.Dispose() : textFont.Dispose()
    End Sub
    Private Sub BsButton2_Click(sender As Object, e As EventArgs) Handles BsButton2.Click
        ' No, rather than Cancel, marks the user's refusal, as distinct from the OK result set by
        ' BsButton1.
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub 确认继续通知_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
