Namespace DALNONIXWin
    Public NotInheritable Class ImageDrawRect
        ''' <summary>
        ''' Nine-slice draw of frame index (1-based) of count frames laid side by side in image:
        ''' the corners keep their size, the edges and the centre stretch to fill dest. margins
        ''' gives the slice widths in Left, Top, Right and Bottom.
        ''' </summary>
        Public Shared Sub DrawRect(g As Graphics, image As Image, dest As Rectangle, margins As Rectangle, index As Integer, count As Integer)
            Dim w As Integer = image.Width \ count
            Dim src As New Rectangle((index - 1) * w, 0, w, image.Height)
            Dim l As Integer = margins.Left, t As Integer = margins.Top, r As Integer = margins.Right, b As Integer = margins.Bottom
            Dim xs() As Integer = {src.Left, src.Left + l, src.Right - r, src.Right}
            Dim ys() As Integer = {src.Top, src.Top + t, src.Bottom - b, src.Bottom}
            Dim xd() As Integer = {dest.Left, dest.Left + l, dest.Right - r, dest.Right}
            Dim yd() As Integer = {dest.Top, dest.Top + t, dest.Bottom - b, dest.Bottom}
            For i As Integer = 0 To 2
                For j As Integer = 0 To 2
                    Dim d As Rectangle = Rectangle.FromLTRB(xd(i), yd(j), xd(i + 1), yd(j + 1))
                    Dim s As Rectangle = Rectangle.FromLTRB(xs(i), ys(j), xs(i + 1), ys(j + 1))
                    If d.Width > 0 AndAlso d.Height > 0 AndAlso s.Width > 0 AndAlso s.Height > 0 Then
                        g.DrawImage(image, d, s, GraphicsUnit.Pixel)
                    End If
                Next
            Next
        End Sub
    End Class
End Namespace
