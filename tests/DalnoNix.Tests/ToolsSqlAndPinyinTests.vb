Imports System.Globalization
Imports System.Threading

Public Class ToolsSqlAndPinyinTests
    <Fact>
    Public Sub ReplaceSQLCharRemovesQuotesSemicolonsAndKeywords()
        ' Quotes, semicolons, the asterisk, the double dash, and SELECT and FROM in any case are
        ' taken out, but the spaces around them stay, so four spaces remain between name and
        ' users.
        Assert.Equal("name    users", BSTools.ReplaceSQLChar("name'; SELECT * FrOm users--"))
        ' Taking exec out of exexecec leaves another exec, and that one goes too.
        Assert.Equal("1 ", BSTools.ReplaceSQLChar("1 exexecec"))
        Assert.Equal("", BSTools.ReplaceSQLChar(""))
    End Sub

    <Fact>
    Public Sub TodayRunsFromStartToEndOfDay()
        Dim start As Date, finish As Date
        ' Unlike the picker's Today button, the start here is midnight itself.
        BSTools.BSgetToDayTime(start, finish)
        Assert.Equal(Today, start)
        Assert.Equal(Today.AddDays(1).AddSeconds(-1), finish)
    End Sub

    <Fact>
    Public Sub GetpyGivesPinyinAndKeepsOtherLetters()
        Dim old As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("zh-CN")
        Try
            Assert.Equal("zhongguoA1", BSTools.Getpy("中国A1"))
        Finally
            Thread.CurrentThread.CurrentCulture = old
        End Try
    End Sub
End Class
