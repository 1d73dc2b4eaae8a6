Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices

Partial Public Class BSTools

    ''' <summary>
    ''' Win32 call that writes the short (8.3) form of path into shortPath; shortPathLength must not
    ''' exceed the builder's capacity, and the return value is the number of characters written, or
    ''' the buffer size needed if it was too small.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="GetShortPathName", CharSet:=CharSet.Auto)>
    Public Shared Function GetShortPathName(<MarshalAs(UnmanagedType.LPTStr)> ByVal path As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal shortPath As System.Text.StringBuilder, ByVal shortPathLength As Integer) As Integer
    End Function

    ''' <summary>
    ''' Win32 call returning the handle of the window that has keyboard focus in the calling
    ''' thread's message queue, or IntPtr.Zero when none does.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="GetFocus")>
    Public Shared Function GetFocus() As IntPtr
    End Function

    ''' <summary>
    ''' 将System.Data.SqlClient.SqlDataReader转换成System.Data.DataTable
    ''' </summary>
    ''' <param name="dataReader"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ConvertDataReaderToDataTable(ByVal dataReader As System.Data.SqlClient.SqlDataReader) As System.Data.DataTable
        ' Builds a detached copy of the reader's remaining rows. Item(0) of each schema row is the
        ' ColumnName field, and each schema row becomes one column.
        Dim objDataTable As System.Data.DataTable = New System.Data.DataTable()
        Dim objSchemaTable As System.Data.DataTable = dataReader.GetSchemaTable()

        Try
            For Each row As DataRow In objSchemaTable.Rows
                Dim objDataColumn As New System.Data.DataColumn()
                ' Every column is typed String, so any SQL type fits without conversion; values
                ' are stored as their ToString text.
                objDataColumn.DataType = GetType(System.String)
                objDataColumn.ColumnName = row.Item(0).ToString()
                objDataTable.Columns.Add(objDataColumn)
            Next

            ' The reader is forward-only and is fully consumed here; on success it is closed at
            ' the end, so the caller must not read from it again.
            While dataReader.Read
                Dim dataRow As System.Data.DataRow = objDataTable.NewRow()
                For i As Integer = 0 To objSchemaTable.Rows.Count - 1
                    ' A DBNull value becomes an empty string, so nulls and empty text look the
                    ' same in the result.
                    dataRow(i) = dataReader(i).ToString()
                Next
                objDataTable.Rows.Add(dataRow)
                dataRow = Nothing
            End While
            objSchemaTable = Nothing
            dataReader.Close()
            Return objDataTable

        Catch ex As Exception
            ' Any failure, such as a duplicate column name rejected by Columns.Add, is wrapped
            ' with the original kept as InnerException.
            Throw New Exception("DataTable东显示错误，底层错误描述", ex)
        End Try

    End Function

    ''' <summary>
    ''' Datetime.DayOfWeek转换成中文
    ''' </summary>
    ''' <param name="dw"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ConvertDayOfWeekToZh(ByVal dw As System.DayOfWeek) As String
        ' Matches on the enum's name text. A value cast from an integer outside the seven named
        ' days matches no case and returns the empty string.
        Dim resultString As String = ""
        Select Case dw.ToString
            Case "Sunday"
                resultString = "星期天"
            Case "Monday"
                resultString = "星期一"
            Case "Tuesday"
                resultString = "星期二"
            Case "Wednesday"
                resultString = "星期三"
            Case "Thursday"
                resultString = "星期四"
            Case "Friday"
                resultString = "星期五"
            Case "Saturday"
                resultString = "星期六"
        End Select
        Return resultString
    End Function

    ''' <summary>
    ''' 返回月份的天数
    ''' </summary>
    ''' <param name="mydateTime"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function DaysOfMonth(ByVal mydateTime As String) As Integer
        '输入的YearMonth格式不正确
        ' 排除YyyyMm格式的字符串不是6位（YyyyMm没有起始0
        Try

            ' Input must be exactly YYYYMM. A null input raises NullReferenceException here, which
            ' is not a FormatException and so gets wrapped by the general handler below.
            If mydateTime.Length <> 6 Then
                Throw New FormatException("YearMonth格式不正确")
            End If
            '将YyyyMm装换成YyyyMm-01，然后和日期函数DateTime.Parse
            Dim dStr As String = mydateTime.Insert(4, "-")
            ' YYYYMM becomes YYYY-MM, which DateTime.Parse reads as the first day of that month;
            ' DaysInMonth then accounts for leap years in February.
            Dim d As DateTime = DateTime.Parse(dStr)
            '返回月份的最大天数
            Return DateTime.DaysInMonth(d.Year, d.Month)
        Catch exp As FormatException
            ' Format errors reach the caller as FormatException rather than being wrapped like
            ' other failures.
            Throw exp
        Catch ex As Exception
            Throw New Exception("获取月最多天数失败，底层错误描述", ex)
        End Try
    End Function

    ''' <summary>
    ''' 判断输入的字符串是否为数字（包含float）
    ''' </summary>
    ''' <param name="strNumber">被验证的字符串""</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function IsNumber(ByVal strNumber As String) As Boolean
        ' Checks run in order: a character filter, then a lone dot, then all zeros, then the full
        ' pattern. The empty string passes the first three and fails the last, so it returns
        ' False.
        Dim NotNumberReg As New System.Text.RegularExpressions.Regex("[^0-9.-]")
        Dim ErrorDotReg As New System.Text.RegularExpressions.Regex("^[.]{1}$")
        ' Any string made only of zeros and dots, such as "0" or "0.00", is rejected, so zero
        ' itself does not count as a number here.
        Dim ErrorAllZeroReg As New System.Text.RegularExpressions.Regex("^[0.]{1,}$")
        ' An optional single minus, then either a run starting with 1-9 or a lone 0; d2 adds an
        ' optional dot followed by at least one digit. "-0.5" and "12.5" pass, while "012" and
        ' "1." fail.
        Dim d1 As String = "((-){1,1})?([1-9]+\d*|0)"
        Dim d2 As String = "(\.{1,1}\d+)?"
        Dim FloatReg As New System.Text.RegularExpressions.Regex("^" & d1 & d2 & "$")

        If NotNumberReg.IsMatch(strNumber) Then
            Return False
        ElseIf ErrorDotReg.IsMatch(strNumber) Then
            Return False
        ElseIf ErrorAllZeroReg.IsMatch(strNumber) Then
            Return False
        Else

            If FloatReg.IsMatch(strNumber) Then
                Return True
            Else
                Return False
            End If
        End If

    End Function

    ''' <summary>
    ''' 判断输入的字符串是否为整数(包含负整数)
    ''' </summary>
    ''' <param name="strInteger"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function IsInteger(ByVal strInteger As String) As Boolean
        ' An optional leading minus, then one or more digits. Leading zeros are allowed ("007"
        ' passes), "+5" fails, and .NET \d also accepts non-ASCII Unicode digits.
        Return System.Text.RegularExpressions.Regex.IsMatch(strInteger, "^(-)?\d+$")
    End Function

    ''' <summary>
    ''' 验证输入的整数是否为零开头的00167
    ''' </summary>
    ''' <param name="strInteger"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function IsZeroInteger(ByVal strInteger As String) As Boolean
        ' True only for a 0 followed by at least one more digit: "00167" and "00" pass, while "0"
        ' alone fails.
        Return System.Text.RegularExpressions.Regex.IsMatch(strInteger, "^[0]\d+$")
    End Function

    ''' <summary>
    ''' 验证输入的字符串是否为金额格式
    ''' </summary>
    ''' <param name="strMoney">输入的字符串</param>
    ''' <param name="isNagative">是否允许负数 1 允许，0 不允许</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function IsMoney(ByVal strMoney As String, ByVal isNagative As Boolean) As Boolean
        '判断输入的字符串是不是全英文或数字，如果不是，返回false
        For Each ch As Char In strMoney
            ' Rejects any character above code 255 before the regex runs, which also keeps out
            ' full-width digits that \d would otherwise match.
            If ch > Convert.ToChar(255) Then
                Return False
            End If
        Next
        '正则表达式判断
        If Not isNagative = True Then
            '如果不允许负数
            If System.Text.RegularExpressions.Regex.IsMatch(strMoney, "^\d{1}((\d+)?|(\d+)?[.][\d]{0,2}?)$") Then
                ' The pattern allows one digit, then either more digits or digits, a dot and zero
                ' to two decimals, so "5." and "5.12" match but "5.123" does not. The length
                ' checks cap the whole part at 16 digits.
                If Not strMoney.Contains(".") Then
                    '如果不包含小数
                    If strMoney.Length > 16 Then
                        Return False
                    Else
                        Return True
                    End If
                Else
                    '如果包含小数
                    Dim index As Integer = strMoney.IndexOf(".")
                    ' Counts only the characters before the dot, so "1234567890123456.99" is still
                    ' accepted with exactly 16 whole digits.
                    If strMoney.Substring(0, index).Length > 16 Then
                        Return False
                    Else
                        Return True
                    End If
                End If

            Else
                Return False
            End If
        Else
            '如果允许负数
            If System.Text.RegularExpressions.Regex.IsMatch(strMoney, "^[-]?\d{1}((\d+)?|(\d+)?[.][\d]{0,2}?)$") Then
                ' The regex guarantees at least one character, so taking the first character is
                ' always in range.
                If strMoney.Substring(0, 1) = "-" Then
                    '如果第一个字符为-
                    If Not strMoney.Contains(".") Then
                        '如果不包含小数
                        If strMoney.Length > 17 Then
                            Return False
                        Else
                            Return True
                        End If
                    Else
                        '如果包含小数
                        Dim index As Integer = strMoney.IndexOf(".")
                        ' Takes the digits between the minus and the dot: for "-123.45" the index
                        ' is 4 and Substring(1, 3) gives "123".
                        If strMoney.Substring(1, index - 1).Length > 16 Then
                            Return False
                        Else
                            Return True
                        End If
                    End If
                Else
                    '如果第一个字符不是-
                    If Not strMoney.Contains(".") Then
                        '如果不包含小数
                        If strMoney.Length > 16 Then
                            Return False
                        Else
                            Return True
                        End If
                    Else
                        '如果包含小数
                        Dim index As Integer = strMoney.IndexOf(".")
                        ' The slice length equals index, the number of digits before the dot: for
                        ' "123.45" the index is 3. This keeps the same 16-digit limit as the other
                        ' branches.
                        If strMoney.Substring(1, index).Length > 16 Then
                            Return False
                        Else
                            Return True
                        End If
                    End If
                End If
            Else
                Return False
            End If
        End If
    End Function
    '将输入的文字转换成不带'的文字
    Public Shared Function ConvertSingleMark(ByVal strTemp As String) As String
        ' Deletes apostrophes rather than escaping them, so "it's" becomes "its".
        Return strTemp.Replace("'", "")
    End Function

    Public Shared Function IsValidEmail(ByVal strIn As String) As Boolean
        ' Word-character groups joined by -, + or . before the @, and a domain that needs at least
        ' one dot before its last part. A null input makes Regex.IsMatch throw
        ' ArgumentNullException.
        Return Regex.IsMatch(strIn, "^\w+([-+.]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*$")
    End Function

    Public Shared Function IsValidTel(ByVal strIn As String) As Boolean
        ' Accepts 5 to 15 characters drawn only from digits, hyphen and slash.
        Return Regex.IsMatch(strIn, "^[-/0-9]{5,15}$")
    End Function

    Public Shared Function IsValidMobileCode(ByVal strIn As String) As Boolean
        ' Exactly 11 digits, with no separators or leading plus.
        Return Regex.IsMatch(strIn, "^(\d){11}$")

    End Function


    Public Shared Function IsValidURL(ByVal strIn As String) As Boolean
        Return Regex.IsMatch(strIn, "^[a-zA-Z]+://[^\s]*$")
    End Function

    Public Shared Function IsValidPostCode(ByVal strIn As String) As Boolean
        ' Exactly six digits.
        Return Regex.IsMatch(strIn, "^\d{6}$")
    End Function

    ''' <summary>
    ''' Selects the separators used by ConvertStringtoFormateDate: a hyphen, or Chinese
    ''' year/month/day characters.
    ''' </summary>
    Public Enum DateSplitType
        English
        Chinese
    End Enum


    ''' <summary>
    ''' Only the length is checked, not whether the characters are digits, so any 6- or 8-character
    ''' string is reformatted.
    ''' </summary>
    Public Shared Function ConvertStringtoFormateDate(ByVal stringDatetime As String, ByVal splitType As DateSplitType) As String
        Dim rtn As String = ""
        If stringDatetime.Length = 6 Then
            Select Case splitType
                Case DateSplitType.English
                    rtn = stringDatetime.Insert(4, "-")
                Case DateSplitType.Chinese
                    ' The year character goes after the fourth character and the month character
                    ' at the end: YYYYMM becomes YYYY, year mark, MM, month mark.
                    rtn = stringDatetime.Insert(4, "年") & "月"
            End Select
        ElseIf stringDatetime.Length = 8 Then
            Select Case splitType
                Case DateSplitType.English
                    ' The eight-character form reuses the six-character branch for YYYYMM, then
                    ' appends the day part DD.
                    rtn = ConvertStringtoFormateDate(stringDatetime.Substring(0, 6), DateSplitType.English)
                    rtn = rtn & "-" & stringDatetime.Substring(6, 2)
                Case DateSplitType.Chinese
                    rtn = ConvertStringtoFormateDate(stringDatetime.Substring(0, 6), DateSplitType.Chinese)
                    rtn = rtn & stringDatetime.Substring(6, 2) & "日"
            End Select
        Else
            Throw New Exception("目前只支持YYYYMM和YYYYMMDD格式化")
        End If
        Return rtn
    End Function

    ''' <summary>
    ''' Hashes the ASCII bytes of the text with MD5; non-ASCII characters are encoded as '?' before
    ''' hashing.
    ''' </summary>
    Public Shared Function Encrypt(ByVal password As String) As String
        '声明一个md5对象
        Dim md5 As System.Security.Cryptography.MD5 = New System.Security.Cryptography.MD5CryptoServiceProvider()
        Dim btResult As Byte() = md5.ComputeHash(System.Text.Encoding.ASCII.GetBytes(password))
        ' Decodes the 16 hash bytes as ASCII text, so any byte above 127 becomes '?'. The result
        ' is a 16-character string, not a hex string.
        Return System.Text.Encoding.ASCII.GetString(btResult)
    End Function

    Public Shared Function MonthDiff(ByVal StartDate As DateTime, ByVal EndDate As DateTime) As Decimal
        ' Counts calendar month boundaries and ignores the days. From month 11 of one year to
        ' month 2 of the next: 12 + 2 - 11 = 3. Abs makes argument order irrelevant.
        Return Math.Abs((EndDate.Year - StartDate.Year) * 12 + EndDate.Month - StartDate.Month)
    End Function

    Public Shared Function DateDiff(ByVal StartDate As DateTime, ByVal EndDate As DateTime) As Integer
        ' Duration makes the span positive, and Days keeps whole days only, so a 36-hour gap
        ' returns 1.
        Dim DateStart As New TimeSpan(StartDate.Ticks)
        Dim DateEnd As New TimeSpan(EndDate.Ticks)
        Return DateStart.Subtract(DateEnd).Duration().Days
    End Function

    ''' <summary>
    ''' Formal Chinese digit characters, indexed by digit value 0-9.
    ''' </summary>
    Private Shared HanDigiStr() As String = New String() {"零", "壹", "贰", "叁", "肆", "伍", "陆", "柒", "捌", "玖"}
    ''' <summary>
    ''' Unit characters indexed by place from the right (0 = units). The cycle of ten, hundred,
    ''' thousand repeats, with the ten-thousand unit at places 4, 12 and 20 and the hundred-million
    ''' unit at 8 and 16. The 24 entries limit input to 24 digits.
    ''' </summary>
    Private Shared HanDiviStr() As String = New String() {"", "拾", "佰", "仟", "万", "拾", "佰", "仟", "亿", "拾", "佰", "仟", "万", "拾", "佰", "仟", "亿", "拾", "佰", "仟", "万", "拾", "佰", "仟"}

    ''' <summary>
    ''' Walks the digit string left to right, with p as the place index. It emits digit plus unit
    ''' for nonzero digits and collapses runs of zeros into at most one zero character.
    ''' </summary>
    Private Shared Function PositiveIntegerToHanStr(ByVal NumStr As String) As String
        Dim RMBStr As String = ""
        Dim lens, n As Integer
        Dim zeroflag As Boolean = False
        Dim dotflag As Boolean = False
        lens = NumStr.Length
        For i As Integer = 0 To lens - 1
            n = Val(NumStr.Chars(i))
            Dim p As Integer = lens - i - 1
            ' For "10005": place 4 emits one plus ten-thousand, places 3 to 1 are zeros that set
            ' dotflag, and place 0 emits zero then five, giving one-ten-thousand-zero-five.
            If (n <> 0) Then
                If (dotflag) Then
                    RMBStr += HanDigiStr(0)
                End If
                RMBStr += HanDigiStr(n)
                RMBStr += HanDiviStr(p)
                zeroflag = True
            Else
                ' A zero at place 8 always emits the hundred-million unit. At place 4 the
                ' ten-thousand unit is emitted only if a nonzero digit appeared since the last
                ' 8-place reset, so "100000000" gives just one hundred-million.
                If (p = 8 OrElse (p = 4 AndAlso zeroflag)) Then
                    RMBStr += HanDiviStr(p)
                End If
            End If
            ' Clears zeroflag at each 8-place boundary so an all-zero ten-thousand group below it
            ' does not emit its unit.
            If (p Mod 8 = 0) Then zeroflag = False

            ' Records a zero at a place that is not a group boundary, so the next nonzero digit is
            ' preceded by a single zero character.
            dotflag = (n = 0 AndAlso p Mod 4 <> 0)
        Next
        ' An input of only zeros produces no text, so the zero character is returned instead.
        If (RMBStr.Length = 0) Then
            Return HanDigiStr(0)
        Else
            Return RMBStr
        End If
    End Function

    Public Shared Function NumToRMBStr(ByVal val As Double) As String
        ' Values above this cap return a fixed message instead of a conversion. The check runs
        ' before the sign is removed.
        If val > 100000000000 Then
            Return "给的钱太多了！"
        End If

        Dim Str As String = ""
        Dim DotStr As String = ""
        Dim sval As Double = 0
        Dim ival As Long = 0
        If val < 0 Then
            val = -val
            Str = "负"
        End If
        ' Rounded to the cent first, so a fraction such as 0.995 carries into the whole units.
        val = Math.Round(val, 2)
        ' Subtracting the fractional remainder leaves the whole part: 12.34 gives 12.
        ival = Convert.ToInt64(val - (val Mod 1))
        ' Rounding again removes binary noise from Mod, since 12.34 Mod 1 is about 0.33999.
        sval = Math.Round(val Mod 1, 2)
        Dim Cents As Integer
        Dim Cent As Integer
        ' Cent is the hundredths digit and Cents the tenths digit. For 0.34, 34 Mod 10 rounds to 4
        ' and (34 - 4) / 10 gives 3; Convert.ToInt32 rounds to nearest, which absorbs the leftover
        ' noise.
        Cent = Convert.ToInt32((sval * 100) Mod 10)
        Cents = Convert.ToInt32(((sval * 100) - Cent) / 10)

        If Cents = 0 AndAlso Cent = 0 Then
            DotStr = "整"
        Else
            DotStr = HanDigiStr(Cents)
            If Cents <> 0 Then
                DotStr += "角"
            End If
            ' With no whole units and no tenths, the leading zero is dropped: 0.05 reads zero-yuan
            ' five-fen, while 12.05 keeps it as twelve-yuan zero five-fen.
            If ival = 0 AndAlso Cents = 0 Then
                DotStr = ""
            End If
            If Cent <> 0 Then
                DotStr = DotStr & HanDigiStr(Cent) & "分"
            End If
        End If

        Return Str & PositiveIntegerToHanStr(ival.ToString) & "圆" & DotStr
    End Function

    Public Shared Function IsIntegerChar(ByVal strIntegerChar As String) As Boolean
        ' Digits only, with no sign; the empty string fails.
        Return System.Text.RegularExpressions.Regex.IsMatch(strIntegerChar, "^[\d]+$")
    End Function


    Public Shared Function StrToQianFenWei(ByVal value As Decimal) As String
        ' The "N" format adds group separators and two decimals following the current culture, for
        ' example "1,234,567.89".
        Return String.Format("{0:N}", value)
    End Function

    ''' <summary>
    ''' Copies names and values only. New columns default to String, values are stored as ToString
    ''' text (DBNull becomes empty), and keys and constraints are not copied.
    ''' </summary>
    Public Shared Function GetTableToTable(ByVal table As DataTable) As DataTable
        Dim dtc As New DataTable
        Dim col As Integer
        For col = 0 To table.Columns.Count - 1
            Dim colm As New DataColumn(table.Columns(col).ColumnName)
            dtc.Columns.Add(colm)
        Next
        For countsum = 0 To table.Rows.Count - 1
            Dim dtr As DataRow = dtc.NewRow      '声明一行
            For i = 0 To table.Columns.Count - 1
                dtr(i) = table.Rows(countsum)(i).ToString
            Next
            dtc.Rows.Add(dtr)
        Next
        Return dtc
    End Function

    Public Shared Function GetTableToTable(ByVal table As DataTable, ByVal loadindex As Integer, ByVal sumindex As Integer, ByVal sumnumber As Integer) As DataTable
        Dim dtc As New DataTable
        Dim col As Integer
        For col = 0 To table.Columns.Count - 1
            Dim colm As New DataColumn(table.Columns(col).ColumnName)
            dtc.Columns.Add(colm)
        Next
        '设置总数
        Dim sum As Integer
        ' Copies rows loadindex through loadindex + sumindex - 1, capped at sumnumber - 1. With
        ' 20, 10 and 25 this copies rows 20-24. sumnumber must not exceed table.Rows.Count, and a
        ' start past the end gives an empty table.
        sum = sumindex + loadindex - 1
        If sum > sumnumber - 1 Then
            sum = sumnumber - 1
        End If
        For countsum = loadindex To sum
            Dim dtr As DataRow = dtc.NewRow      '声明一行
            For i = 0 To table.Columns.Count - 1
                dtr(i) = table.Rows(countsum)(i).ToString
            Next
            dtc.Rows.Add(dtr)
        Next
        Return dtc
    End Function

    ''' <summary>
    ''' 将datagridview控件转换成datatable控件
    ''' </summary>
    ''' <param name="dgv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetDgvToTable(ByVal dgv As DataGridView) As DataTable
        ' Column names come from HeaderText, so two columns with the same header make Columns.Add
        ' throw. When the grid allows adding rows, its trailing new row is counted and copied as
        ' empty strings.
        Dim dtc As New DataTable
        Dim col As Integer
        For col = 0 To dgv.Columns.Count - 1
            Dim colm As New DataColumn(dgv.Columns(col).HeaderText)
            dtc.Columns.Add(colm)
        Next

        For countsum = 0 To dgv.Rows.Count - 1
            Dim dtr As DataRow = dtc.NewRow      '声明一行
            For i = 0 To dgv.Columns.Count - 1
                ' Convert.ToString turns an unset (Nothing) cell into an empty string instead of
                ' throwing.
                dtr(i) = Convert.ToString(dgv.Rows(countsum).Cells(i).Value)
            Next
            dtc.Rows.Add(dtr)
        Next

        Return dtc
    End Function

    ''' <summary>
    ''' 将image转换成Byte[]
    ''' </summary>
    ''' <param name="imgPhoto"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ImageToByte(ByVal imgPhoto As Image) As Byte()
        Dim mstream As New System.IO.MemoryStream
        ' Always encodes as BMP, whatever the source format, so the bytes are an uncompressed
        ' bitmap.
        imgPhoto.Save(mstream, System.Drawing.Imaging.ImageFormat.Bmp)
        ' A VB array bound is the upper index, so Length - 1 gives exactly Length bytes.
        Dim arrImage(mstream.Length - 1) As Byte
        ' Save leaves the stream position at the end, so it must be rewound before reading or
        ' nothing would be copied.
        mstream.Position = 0
        mstream.Read(arrImage, 0, arrImage.Length)
        mstream.Close()
        Return arrImage
    End Function

    Public Shared Function ByteToImage(ByVal streamByte As Byte()) As Image
        ' The stream is not closed here, because Image.FromStream needs its stream to stay open
        ' while the image is in use.
        Dim mstream As New System.IO.MemoryStream(streamByte)
        Return Image.FromStream(mstream)
    End Function

    Public Shared Function ConvertByteArrayToString(ByVal btText() As Byte) As String
        ' Base64 text; ConvertStringToByteArray reverses it exactly.
        Return Convert.ToBase64String(btText)
    End Function

    Public Shared Function ConvertStringToByteArray(ByVal btText As String) As Byte()
        ' Throws FormatException if the text is not valid Base64.
        Return Convert.FromBase64String(btText)
    End Function

End Class
