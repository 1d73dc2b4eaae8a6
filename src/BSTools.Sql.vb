' Strips a fixed series of substrings and case-insensitive regular-expression matches from a
' string, and computes the start and end of the current day. ReplaceSQLChar runs sixteen literal
' Replace calls, then a chain of Regex.Replace calls, each feeding the next, so list order decides
' the result. BSgetToDayTime builds two date strings from today's year, month and day plus
' BSObjectStr suffixes and returns them through ByRef parameters.
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlClient
Imports Microsoft.Win32
Partial Public Class BSTools

    ''' <summary>
    '''清除SQL特殊字符
    ''' </summary>
    ''' <param name="str">源字符串</param>
    ''' <returns>转换后的字符串。</returns>
    Public Shared Function ReplaceSQLChar(ByVal str As String) As String
        ' A Nothing string compares equal to String.Empty in Visual Basic, so null and empty input
        ' both return String.Empty instead of reaching Replace, which would throw on a null
        ' instance.
        If (str = String.Empty) Then
            Return String.Empty

        End If
        ' Literal passes remove every occurrence case-sensitively; each works on the previous
        ' result, so removing one token can join its neighbours into text a later pass removes.
        str = str.Replace(BSObjectStr.sSql0, "")
        str = str.Replace(BSObjectStr.sSql1, "")
        str = str.Replace(BSObjectStr.sSql2, "")
        str = str.Replace(BSObjectStr.sSql3, "")
        str = str.Replace(BSObjectStr.sSql4, "")
        str = str.Replace(BSObjectStr.sSql5, "")
        str = str.Replace(BSObjectStr.sSql6, "")
        str = str.Replace(BSObjectStr.sSql7, "")
        str = str.Replace(BSObjectStr.sSql8, "")
        str = str.Replace(BSObjectStr.sSql9, "")
        str = str.Replace(BSObjectStr.sSql10, "")
        str = str.Replace(BSObjectStr.sSql11, "")
        str = str.Replace(BSObjectStr.sSql12, "")
        str = str.Replace(BSObjectStr.sSql13, "")
        str = str.Replace(BSObjectStr.sSql14, "")
        str = str.Replace(BSObjectStr.sSql15, "")

        ' From here each constant is a regex pattern matched with IgnoreCase, so its
        ' metacharacters carry regex meaning and input letter case does not prevent a match.
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql16, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql17, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql18, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql19, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql20, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql21, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql22, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql23, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql24, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql25, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql26, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql27, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql28, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql29, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql30, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql31, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        ' sxh is also the separator BSgetToDayTime puts between year, month and day, so matches of
        ' it are stripped from the input too.
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sxh, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql32, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql33, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql34, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql35, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        ' sSql28 runs a second time here, as do sSql21 and sSql23 below; each repeat scans text
        ' changed by the passes in between.
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql28, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql36, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql37, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql21, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql38, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        str = System.Text.RegularExpressions.Regex.Replace(str, BSObjectStr.sSql23, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        ' Matched text is only removed, never escaped or substituted, so the result is never
        ' longer than the input.
        Return str

    End Function

    '获取今天的开始时间,结束时间
    Public Shared Sub BSgetToDayTime(ByRef qishiriqi As DateTime, ByRef jieshuriqi As DateTime)
        ' Now() is formatted with sd and implicitly converted back to Date, so sd must yield text
        ' the current culture can parse.
        Dim nowTime As Date = Format(Now(), BSObjectStr.sd)
        ' Parts are joined with sxh without zero padding (month 3 stays "3"), sbz is appended, the
        ' string is parsed with the current culture, formatted with sdd and converted back to
        ' DateTime on assignment.
        qishiriqi = Format(Convert.ToDateTime(nowTime.Year.ToString + BSObjectStr.sxh + nowTime.Month.ToString + BSObjectStr.sxh + nowTime.Day.ToString + BSObjectStr.sbz), BSObjectStr.sdd)
        ' Built like the start value but with suffix sbz1, so both outputs follow the same parse
        ' and format rules.
        jieshuriqi = Format(Convert.ToDateTime(nowTime.Year.ToString + BSObjectStr.sxh + nowTime.Month.ToString + BSObjectStr.sxh + nowTime.Day.ToString + BSObjectStr.sbz1), BSObjectStr.sdd)
    End Sub

End Class
