Imports System.IO

Public Class ToolsTests
    ''' <summary>
    ''' Builds a table of n rows whose N column holds 0 to n−1 and whose Name column holds r0, r1
    ''' and so on.
    ''' </summary>
    Private Shared Function Numbers(n As Integer) As DataTable
        Dim t As New DataTable
        t.Columns.Add("N", GetType(Integer))
        t.Columns.Add("Name")
        For i = 0 To n - 1
            t.Rows.Add(i, "r" & i)
        Next
        Return t
    End Function

    <Fact>
    Public Sub TableCopiesKeepColumnsAndCutPages()
        Dim copy = BSTools.GetTableToTable(Numbers(3))
        Assert.Equal({"N", "Name"}, copy.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        Assert.Equal("r2", copy.Rows(2)("Name"))
        ' With 10, 10, 25 the copy holds rows 10 to 19; starting at 20, only five of the 25 rows
        ' remain.
        Dim page = BSTools.GetTableToTable(Numbers(25), 10, 10, 25)
        Assert.Equal({"10", "19"}, {page.Rows(0)(0), page.Rows(9)(0)})
        Assert.Equal(5, BSTools.GetTableToTable(Numbers(25), 20, 10, 25).Rows.Count)

        ' With no new-row line, the grid holds only the two added rows.
        Dim dgv As New DataGridView With {.AllowUserToAddRows = False}
        dgv.Columns.Add("a", "Header A")
        dgv.Rows.Add("x")
        dgv.Rows.Add("y")
        Dim fromGrid = BSTools.GetDgvToTable(dgv)
        ' The column takes the header text, not the column name a.
        Assert.Equal("Header A", fromGrid.Columns(0).ColumnName)
        Assert.Equal({"x", "y"}, fromGrid.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
    End Sub

    <Fact>
    Public Sub DatesInChineseAndTheirErrors()
        ' Sunday is 星期天 here, while the picker's header shows 星期日.
        Assert.Equal("星期天", BSTools.ConvertDayOfWeekToZh(DayOfWeek.Sunday))
        Assert.Equal("星期三", BSTools.ConvertDayOfWeekToZh(DayOfWeek.Wednesday))
        Assert.Equal(29, BSTools.DaysOfMonth("202402"))
        ' MonthDiff counts months either way round, so going back a year from January 2024 gives
        ' 12, not −12.
        Assert.Equal({2D, 12D}, {BSTools.MonthDiff(#1/1/2024#, #3/1/2024#), BSTools.MonthDiff(#1/1/2024#, #1/1/2023#)})
        ' DaysOfMonth needs a yyyyMM string; four digits throw.
        Assert.Throws(Of FormatException)(Function() BSTools.DaysOfMonth("2024"))
        Assert.Equal("2024-03-15", BSTools.ConvertStringtoFormateDate("20240315", BSTools.DateSplitType.English))
        Assert.Equal("2024年03月15日", BSTools.ConvertStringtoFormateDate("20240315", BSTools.DateSplitType.Chinese))
        ' Six digits give the year and month only; four digits give an exception.
        Assert.Equal("2024年03月", BSTools.ConvertStringtoFormateDate("202403", BSTools.DateSplitType.Chinese))
        Assert.ThrowsAny(Of Exception)(Function() BSTools.ConvertStringtoFormateDate("2024", BSTools.DateSplitType.English))
    End Sub

    <Fact>
    Public Sub ValidatorsAcceptAndRefuse()
        ' A decimal value of zero such as 0.0 is refused, though 0.5 is accepted.
        Assert.Equal({True, True, True, True, True, False, False, False}, {"12.5", "-35", "5", "-7", "0.5", "0.0", "abc", "."}.Select(AddressOf BSTools.IsNumber))
        Assert.Equal({True, False}, {"-12", "1.2"}.Select(AddressOf BSTools.IsInteger))
        Assert.Equal({True, False}, {"012", "12"}.Select(AddressOf BSTools.IsZeroInteger))
        Assert.True(BSTools.IsMoney("12.34", False))
        ' At most two decimals pass; a minus sign needs the second argument True, and then even a
        ' 16-digit whole part passes.
        Assert.False(BSTools.IsMoney("12.345", False))
        Assert.False(BSTools.IsMoney("-1.5", False))
        Assert.True(BSTools.IsMoney("-1.5", True))
        Assert.True(BSTools.IsMoney("-1234567890123456.5", True))
        ' A full-width digit is refused here, unlike in the TextEdit key filter.
        Assert.False(BSTools.IsMoney("１2", False))
        ' Each validator takes the whole text, not a match somewhere inside it.
        Assert.Equal({True, False, False}, {"a@b.com", "ab", "a@b.com x"}.Select(AddressOf BSTools.IsValidEmail))
        ' Eleven digits pass and twelve don't.
        Assert.Equal({True, False}, {"13800138000", "138001380001"}.Select(AddressOf BSTools.IsValidMobileCode))
        Assert.Equal({True, False}, {"http://x.y", "see http://x.y"}.Select(AddressOf BSTools.IsValidURL))
        Assert.Equal({True, False, False}, {"100000", "1000", "1000000"}.Select(AddressOf BSTools.IsValidPostCode))
        Assert.Equal({True, False}, {"010-1234", "abc12345"}.Select(AddressOf BSTools.IsValidTel))
        Assert.False(BSTools.IsIntegerChar("12a"))
    End Sub

    <Fact>
    Public Sub AmountsInWordsAndGroups()
        Assert.Equal("壹仟贰佰叁拾肆圆伍角陆分", BSTools.NumToRMBStr(1234.56))
        ' The gap in 1005 reads as a single 零, and a whole amount ends with 整.
        Assert.Equal("壹仟零伍圆整", BSTools.NumToRMBStr(1005))
        Assert.Equal("负壹佰圆整", BSTools.NumToRMBStr(-100))
        ' 1.999 rounds to two yuan before any jiao or fen are spelled out.
        Assert.Equal("贰圆整", BSTools.NumToRMBStr(1.999))
        ' Past its range, the method returns this message instead of throwing.
        Assert.Equal("给的钱太多了！", BSTools.NumToRMBStr(200000000000.0))
        ' Thousands separators are added and two decimals are kept.
        Assert.Equal("1,234,567.89", BSTools.StrToQianFenWei(1234567.891D))
    End Sub

    <Fact>
    Public Sub HashesImagesAndBase64()
        Assert.Equal("?" & Chr(1) & "P?<?O????}(?" & Chr(127) & "r", BSTools.Encrypt("abc"))
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllText(file, "abc")
        ' The file holding abc and the string abc hash to the same standard MD5 hex digest.
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", BSMD5.Getmd5(file))
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", BSMD5.Getstrmd5("abc"))
        ' A missing file gives an empty string rather than an exception.
        Assert.Equal("", BSMD5.Getmd5(file & ".none"))

        Dim image As New Bitmap(3, 2)
        image.SetPixel(1, 1, Color.Red)
        ' The red pixel survives the byte round trip exactly.
        Dim back = CType(BSTools.ByteToImage(BSTools.ImageToByte(image)), Bitmap)
        Assert.Equal(New Size(3, 2), back.Size)
        Assert.Equal(Color.Red.ToArgb(), back.GetPixel(1, 1).ToArgb())
        ' This is plain Base64: bytes 1, 2 and 3 encode to AQID.
        Assert.Equal("AQID", BSTools.ConvertByteArrayToString({1, 2, 3}))
        Assert.Equal({1, 2, 3}, BSTools.ConvertStringToByteArray("AQID"))
    End Sub

    <Fact>
    Public Sub SoundsPlay()
        Assert.True(BSMusic.Trueduang())
        Assert.True(BSMusic.Errorduang())
    End Sub

    <Fact>
    Public Sub TextEditFiltersTypingAndPastingAndCutsCurrency()
        Dim box As New TextEdit With {.InputType = TextEdit.EditType.BSInteger, .MaxLength = 10}
        OnForm(Sub(f)
                   Assert.True(Accepts(box, "7"c))
                   Assert.False(Accepts(box, "x"c))
                   ' A full-width 5 is let through as a digit.
                   Assert.True(Accepts(box, "５"c))

                   box.Text = "12"
                   ' The text after pasting at its end.
                   Dim pasted = Function(text As String)
                                    Clipboard.SetText(text)
                                    box.SelectionStart = box.Text.Length
                                    Dim m As Reflection.MethodInfo = GetType(TextEdit).GetMethod("ProcessCmdKey", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                    ' Ctrl+V goes straight to ProcessCmdKey with the caret at the
                                    ' end, as the key would reach the box.
                                    m.Invoke(box, {New Message(), Keys.Control Or Keys.V})
                                    Return box.Text
                                End Function
                   ' The whole paste is refused when any character fails, which leaves 12.
                   Assert.Equal("12", pasted("3a"))
                   ' 12 plus nine digits would be 11 characters, over MaxLength 10, so nothing
                   ' goes in.
                   Assert.Equal("12", pasted("123456789"))
                   ' What passed the check is what goes in, so leaving the box keeps it. (Mono's clipboard
                   ' gives non-ASCII text back as "?", so full-width digits can't be pasted here.)
                   Assert.Equal("1234", pasted("34"))
                   Raise(box, "OnLeave", EventArgs.Empty)
                   Assert.Equal("1234", box.Text)

                   box.InputType = TextEdit.EditType.BSCurrency
                   box.Text = "3.14159"
                   ' Currency text is cut to two decimals as it is set, and shorter fractions stay
                   ' as they are.
                   Assert.Equal("3.14", box.Text)
                   box.Text = "3.1"
                   Assert.Equal("3.1", box.Text)
               End Sub, box)
    End Sub
End Class
