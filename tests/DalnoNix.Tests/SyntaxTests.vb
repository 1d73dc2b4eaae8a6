Imports DalnoNix.BSCodeSyntax

Public Class SyntaxTests
    <Fact>
    Public Sub ColoursKeywordsStringsNumbersAndCommentsAndKeepsTheText()
        Dim code As String = "Dim s = ""a b""" & vbLf & "x = 42 ' note" & vbLf & "Return x"
        Dim box As New RichTextBox With {.Size = New Size(400, 200), .Text = code}
        ' Highlighting and the colour probes run while the box is on a shown form.
        OnForm(Sub(f)
                   Call New BSCSyntax().HighLightRichEdit(box)
                   Assert.Equal(code, box.Text)
                   ' Gives the colour of the first occurrence of word, so each probe is picked so
                   ' that its first occurrence is the token under test; for example, the first x
                   ' is the variable on the second line.
                   Dim colorOf = Function(word As String) As Color
                                     box.Select(box.Text.IndexOf(word), word.Length)
                                     Return box.SelectionColor
                                 End Function
                   Assert.Equal(Color.FromArgb(0, 0, 255).ToArgb(), colorOf("Dim").ToArgb())
                   Assert.Equal(Color.FromArgb(0, 0, 255).ToArgb(), colorOf("Return").ToArgb())
                   ' Only the text inside the quotes is probed.
                   Assert.Equal(Color.FromArgb(163, 21, 21).ToArgb(), colorOf("a b").ToArgb())
                   Assert.Equal(Color.FromArgb(9, 134, 88).ToArgb(), colorOf("42").ToArgb())
                   Assert.Equal(Color.FromArgb(0, 128, 0).ToArgb(), colorOf("note").ToArgb())
                   Assert.Equal(Color.Black.ToArgb(), colorOf("x").ToArgb())
               End Sub, box)
    End Sub

    <Fact>
    Public Sub SettingsMayHoldBlankLinesAndHtmlTagsCloseInReverse()
        Dim old As String = SysInfo.CommentDetail
        ' A trailing blank line in the shared comment setting must not break highlighting, and the
        ' old value is put back in Finally so that later tests see it unchanged.
        SysInfo.CommentDetail = old & vbCrLf
        Try
            Dim box As New RichTextBox With {.Text = "x ' note"}
            Call New BSCSyntax().HighLightRichEdit(box)
            Assert.Equal("x ' note", box.Text)
        Finally
            SysInfo.CommentDetail = old
        End Try

        Dim font As New BSCFont With {.bForecolor = True, .ForeColor = Color.Red, .bold = True, .italic = True}
        ' The tags open as i, b, span, and getHtmlTail closes them in reverse.
        Assert.Equal("<i><b><span style=""color:#FF0000"">x</span></b></i>", font.getHtmlHead(New BSCColor) & "x" & font.getHtmlTail())
    End Sub
End Class
