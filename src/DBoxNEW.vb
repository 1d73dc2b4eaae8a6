' Draws a dialog frame on top of the base skin form. Each Paint renders the form's own Text as a
' gray title near the top-left, then two light full-width separator lines that mark off a header
' band and a footer band. Clicking BsImgAButton1 closes the dialog with a No result.
Imports System.Drawing.Drawing2D

Public Class DBoxNEW
    Inherits DALNONIXWin.SkinMain
    '信息_Load
    Private Sub 新建信息_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
    Private Sub 新建信息_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' The brush and pen are created anew on every Paint and released at the end of the
        ' handler, so nothing is held between repaints.
        Dim fsbrush As Brush = New SolidBrush(Color.FromArgb(120, 120, 120))
        Dim fspoint As PointF = New PointF(15.0F, 15.0F)
        Dim bsPen As New Pen(Color.FromArgb(232, 232, 232), 1.0F)
        With e.Graphics
            .CompositingMode = Drawing2D.CompositingMode.SourceOver
            .CompositingQuality = Drawing2D.CompositingQuality.HighQuality '重采样品质为高
            .InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic '插补方法为高品质双三次插值
            .PixelOffsetMode = Drawing2D.PixelOffsetMode.HighSpeed
            .SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
            .TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            .DrawString(Me.Text, Me.Font, fsbrush, fspoint) '标题
            ' The header separator sits at a fixed y of 56. The footer separator tracks the form
            ' height, so a 300-pixel-tall form puts it at y = 240.
            .DrawLine(bsPen, New Point(0, 56), New Point(Me.Width, 56))
            .DrawLine(bsPen, New Point(0, Me.Height - 60), New Point(Me.Width, Me.Height - 60))
        End With
        fsbrush.Dispose() : bsPen.Dispose()
    End Sub
    Private Sub BsImgAButton1_Click(sender As Object, e As EventArgs) Handles BsImgAButton1.Click
        ' A caller using ShowDialog receives No from this button.
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub
End Class
