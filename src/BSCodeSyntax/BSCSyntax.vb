' Converts the plain text of a RichTextBox into RTF that colors comments, quoted strings, numbers
' and keyword sets, then writes that RTF back into the control. On the first call,
' HighLightRichEdit runs ReadSTX. ReadSTX reads "name=value" settings from SysInfo text blocks
' into BSCFont objects and delimiter fields, registers their colors with BSCColor, and caches each
' style's RTF head and tail. HighLightCtrl escapes the text and cuts it into lines. HighLightLine
' then splits each line on spaces and passes every word through TreatComment, TreatQuot and
' TreatKeyWord, which wrap words in the cached heads and tails. m_iCommState and m_iQuotState
' carry open comments and quotes from word to word and from line to line, and m_oString collects
' the finished document.
Option Explicit On

Imports System.Windows.Forms

Namespace BSCodeSyntax

''' <summary>
''' Settings are parsed once per instance: m_initSTX is only ever set to True, so later changes to
''' SysInfo are not read again by the same object.
''' </summary>
Public Class BSCSyntax

    '*************Lecture des paramètres **************'

    Private m_initSTX As Boolean
    ''' <summary>
    ''' Holds the RTF of one highlight pass; HighLightCtrl resets it after handing the result to the
    ''' control.
    ''' </summary>
    Private m_oString As BSCStringBuilder

    Private m_sTitle As String

    ''' <summary>
    ''' Line-comment markers: a word starting with either one opens a comment that lasts to the end
    ''' of the line (states 1 and 2 in TreatComment). An empty marker is skipped.
    ''' </summary>
    Private m_sLnCommFlag1 As String
    Private m_sLnCommFlag2 As String

    ''' <summary>
    ''' Block-comment head and foot pairs (states 3 and 4); a pair is checked only when both its
    ''' head and its foot are non-empty.
    ''' </summary>
    Private m_sBlkCommHead1 As String
    Private m_sBlkCommFoot1 As String
    Private m_sBlkCommHead2 As String
    Private m_sBlkCommFoot2 As String

    ''' <summary>
    ''' One style serves all four comment kinds; ReadSTX caches its head and tail.
    ''' </summary>
    Private m_objCommFont As BSCFont
    Private m_sCommRtfHead As String
    Private m_sCommRtfFoot As String

    ''' <summary>
    ''' Style that TreatKeyWord applies to words IsNumeric accepts.
    ''' </summary>
    Private m_objNumFont As BSCFont
    Private m_sNumRtfHead As String
    Private m_sNumRtfFoot As String

    ''' <summary>
    ''' Number of keyword sets. The arrays below are indexed from 1 to this count and slot 0 stays
    ''' unused; ReadKeys grows them one slot at a time.
    ''' </summary>
    Private m_iKwdCount As Integer
    ''' <summary>
    ''' Each set is "#" followed by its words, each ending with "#".
    ''' </summary>
    Private m_sKwdSet() As String
    Private m_sKwdTitle() As String
    ''' <summary>
    ''' Per-set style; ReadSTX stores its RTF head and tail at the same index in m_sKwdRtfHead and
    ''' m_sKwdRtfFoot.
    ''' </summary>
    Private m_objKwdFont() As BSCFont
    Private m_sKwdRtfHead() As String
    Private m_sKwdRtfFoot() As String

    ''' <summary>
    ''' When False, ReadKeys stores keywords upper-cased and TreatKeyWord upper-cases the word
    ''' before searching, so matching ignores case.
    ''' </summary>
    Private m_bCase As Boolean

    ''' <summary>
    ''' Either marker can open a quote, and only the marker that opened it closes it (state 1 or 2
    ''' in TreatQuot).
    ''' </summary>
    Private m_sQuotFlag1 As String
    Private m_sQuotFlag2 As String
    ''' <summary>
    ''' When False, a quote still open at the last word of a line is closed on that word.
    ''' </summary>
    Private m_bMultiLine As Boolean
    Private m_objQuotFont As BSCFont
    Private m_sQuotRtfHead As String
    Private m_sQuotRtfFoot As String

    ''' <summary>
    ''' A quote marker directly preceded by this string does not count as a delimiter.
    ''' </summary>
    Private m_sEscape As String

    ''' <summary>
    ''' Collects every style color; m_sColorRtf takes its color-table text for the \colortbl group.
    ''' </summary>
    Private m_objColorManager As BSCColor
    Private m_sColorRtf As String

    '*************Mise en forme*********************'
    Private m_sWord() As String

    ''' <summary>
    ''' 0 means outside a quote; 1 or 2 means inside a quote opened by m_sQuotFlag1 or m_sQuotFlag2.
    ''' It is reset per pass and carried across lines.
    ''' </summary>
    Private m_iQuotState As Integer
    ''' <summary>
    ''' 0 means no comment; 1 or 2 means a line comment; 3 or 4 means a block comment. It is carried
    ''' across words and lines.
    ''' </summary>
    Private m_iCommState As Integer

    '**************Recupération de la syntaxe ****************'

    Private Sub ReadSTX()
        Dim i As Integer

        ' Must run first: it fills the fonts and registers their colors with m_objColorManager,
        ' which every getRtfHead call below receives.
        ReadDetail()

        m_sQuotRtfHead = m_objQuotFont.getRtfHead(m_objColorManager)
        m_sQuotRtfFoot = m_objQuotFont.getRtfTail()

        m_sCommRtfHead = m_objCommFont.getRtfHead(m_objColorManager)
        m_sCommRtfFoot = m_objCommFont.getRtfTail()

        m_sNumRtfHead = m_objNumFont.getRtfHead(m_objColorManager)
        m_sNumRtfFoot = m_objNumFont.getRtfTail()

        ' Read only after ReadDetail has added the colors of every style.
        m_sColorRtf = m_objColorManager.ComStr

        ' Runs from 1 because ReadKeys fills the keyword arrays from index 1.
        For i = 1 To m_iKwdCount
            m_sKwdRtfHead(i) = m_objKwdFont(i).getRtfHead(m_objColorManager)
            m_sKwdRtfFoot(i) = m_objKwdFont(i).getRtfTail()
        Next

        m_initSTX = True

    End Sub

    Private Sub ReadDetail()
        Dim s As String
        Dim ss() As String
        Dim i As Integer
        Dim ipos As Integer

        ' Each block is CRLF-separated "name=value" lines. Each line is escaped by PreFormat and
        ' handed to ReadFont, which ignores names it does not know.
        ss = Split(SysInfo.SyntaxDetail, vbCrLf)
        For i = 0 To UBound(ss)
            s = ss(i)
            PreFormat(s)
            ipos = InStr(s, "=")
            ReadFont(s, ipos, m_objQuotFont)
        Next

        ss = Split(SysInfo.CommentDetail, vbCrLf)
        For i = 0 To UBound(ss)
            s = ss(i)
            PreFormat(s)
            ipos = InStr(s, "=")
            ReadFont(s, ipos, m_objCommFont)
        Next

        ss = Split(SysInfo.NumberDetail, vbCrLf)
        For i = 0 To UBound(ss)
            s = ss(i)
            PreFormat(s)
            ipos = InStr(s, "=")
            ReadFont(s, ipos, m_objNumFont)
        Next

        ' Each call appends one keyword set. TreatKeyWord tries the sets in this order, so a word
        ' found in two sets takes the style of the first one.
        ReadKeys("关键字0", SysInfo.KeyWord0, SysInfo.KeyWords0)
        ReadKeys("空代码段0", SysInfo.NumberDetail, SysInfo.CodeBlock1)
        ReadKeys("空代码段1", SysInfo.KeyWord0, SysInfo.CodeBlock0)

        ss = Split(SysInfo.OtherDetail, vbCrLf)
        For i = 0 To UBound(ss)
            s = ss(i)
            ipos = InStr(s, "=")
            Dim sname As String
            Dim sval As String
            ' For "a=b", ipos is 2, giving name "a" and value "b". With no "=", ipos is 0, the
            ' name is empty and the whole line becomes the value, so no Case matches.
            sname = Trim(Left(s, Math.Max(ipos - 1, 0)))
            sval = Trim(Right(s, Len(s) - ipos))

            Select Case UCase(sname)
                Case "引用符"
                    sval = sval

                Case "引用符启始"
                    m_sQuotFlag1 = sval

                Case "引用符结束"
                    m_sQuotFlag2 = sval

                Case "多行引用"
                    ' True only when the value is exactly "是"; any other text gives False.
                    m_bMultiLine = IIf(LCase(sval) = "是", True, False)

                Case "行注释标记0"
                    m_sLnCommFlag1 = sval

                Case "行注释标记1"
                    m_sLnCommFlag2 = sval

                Case "块注释开始0"
                    m_sBlkCommHead1 = sval

                Case "块注释结束0"
                    m_sBlkCommFoot1 = sval

                Case "块注释开始1"
                    m_sBlkCommHead2 = sval

                Case "块注释结束1"
                    m_sBlkCommFoot2 = sval

                Case "大小写区分"
                    m_bCase = IIf(LCase(sval) = "是", True, False)

                Case "转义字符"
                    m_sEscape = sval


            End Select
        Next

    End Sub

    Private Sub PreFormat(ByRef s As String)
        ' Backslashes are doubled before braces are escaped, so the backslashes added for braces
        ' are not doubled again; "a\{" becomes "a\\\{".
        s = Replace(Replace(Replace(s, "\", "\\"), "{", "\{", 1, -1, vbBinaryCompare), "}", "\}", 1, -1, vbBinaryCompare)
    End Sub

    ''' <summary>
    ''' Appends a new keyword set: its style comes from the KeySTX lines and its words from the
    ''' Keywords lines, while KeyName is only stored as the set's title.
    ''' </summary>
    Private Sub ReadKeys(ByVal KeyName As String, ByVal KeySTX As String, ByVal Keywords As String)
        Dim w() As String
        Dim s As String
        Dim i As Integer
        Dim ipos As Integer

        s = KeyName
        m_iKwdCount = m_iKwdCount + 1
        ' Preserve keeps the sets read by earlier calls.
        ReDim Preserve m_sKwdSet(m_iKwdCount)
        ReDim Preserve m_sKwdTitle(m_iKwdCount)
        ReDim Preserve m_objKwdFont(m_iKwdCount)
        ReDim Preserve m_sKwdRtfHead(m_iKwdCount)
        ReDim Preserve m_sKwdRtfFoot(m_iKwdCount)
        m_objKwdFont(m_iKwdCount) = New BSCFont
        m_sKwdTitle(m_iKwdCount) = s
        ' The leading "#" plus the "#" after every word let TreatKeyWord search for "#word#", so
        ' only whole entries match: "#ELSEIF#" does not match a search for "#IF#".
        m_sKwdSet(m_iKwdCount) = "#"

        '**************************************'
        w = Split(KeySTX, vbCrLf) 'color
        For i = 0 To UBound(w)
            s = w(i)
            PreFormat(s)
            ipos = InStr(s, "=")
            ReadFont(s, ipos, m_objKwdFont(m_iKwdCount))
        Next

        '*******************************************
        w = Split(Keywords, vbCrLf) 'keywords

        For i = 0 To UBound(w)
            s = w(i)
            ' With m_bCase False, the lines "If" and "Then" produce "#IF#THEN#".
            m_sKwdSet(m_iKwdCount) = m_sKwdSet(m_iKwdCount) & IIf(m_bCase, Trim(s), UCase(Trim(s))) & "#"
        Next

    End Sub

    Private Sub ReadFont(ByVal sValue As String, ByVal i As Integer, ByRef Font As BSCFont)
        Dim sName As String
        Dim sVal As String

        ' The caller passes the position of "=". A line without one, such as a blank line, has an
        ' empty name.
        sName = Trim(Left(sValue, Math.Max(i - 1, 0)))
        ' The text after "="; without "=", i is 0 and this is the whole line.
        sVal = Trim(Right(sValue, Len(sValue) - i))

        ' Lines with an empty name or an empty value, such as blank lines, change nothing.
        If (sName <> "" And sVal <> "") Then

            Select Case LCase(sName)
                Case "前景"
                    Font.bForecolor = True
                    ' The value is parsed as a packed 32-bit ARGB number, as
                    ' Color.FromArgb(Integer) reads it, with alpha in the top byte; non-numeric
                    ' text makes CInt throw.
                    Font.ForeColor = Color.FromArgb(CInt(sVal))
                    ' Registering the color puts it in the RTF color table that the cached heads
                    ' are built against.
                    m_objColorManager.AddColor(Color.FromArgb(CLng(sVal)))

                Case "背景"
                    Font.bBackcolor = True
                    Font.BackColor = Color.FromArgb(CInt(sVal))
                    m_objColorManager.AddColor(Color.FromArgb(CLng(sVal)))

                Case "粗体字体样式"
                    ' Each style flag is set only by the exact text "是" and cleared by any other
                    ' value.
                    Font.bold = IIf(LCase(sVal) = "是", True, False)

                Case "斜体字体样式"
                    Font.italic = IIf(LCase(sVal) = "是", True, False)

                Case "带下划线的字体样式"
                    Font.underline = IIf(LCase(sVal) = "是", True, False)

                Case "带删除线的字体样式"
                    Font.strike = IIf(LCase(sVal) = "是", True, False)

                Case Else
                    'nothing to do
            End Select

        End If

    End Sub

    '*********************************************'
    Public Event Progress(ByVal Value As Integer)

    ''' <summary>
    ''' Rebuilds the whole control as one RTF document. The text is processed in chunks of at least
    ''' 4000 characters that end at a line break, and Progress is raised as chunks finish.
    ''' </summary>
    Private Sub HighLightCtrl(ByRef ctrl As System.Windows.Forms.RichTextBox)
        Dim Line() As String
        Dim i As Long
        Dim k As Long
        Dim s As String
        Dim len1 As Long
        Dim p1 As Integer
        Dim iPercent As Integer
        Dim p As Long
        Dim f_size As Integer
        Dim Lines() As String

        s = ctrl.Text
        len1 = Len(s)
        ' An empty control is left untouched and no RTF is built.
        If (len1 = 0) Then Return
        ' RTF \fs counts half-points, so the size is doubled; sizes with remainder 2 mod 3 gain
        ' one half-point, so 11 gives 23 and 12 gives 24.
        f_size = CInt(ctrl.Font.Size)
        If ((f_size Mod 3) = 2) Then
            f_size = f_size * 2 + 1
        Else
            f_size = f_size * 2
        End If

        ' The color table begins with an empty entry (";"), so entry 0 stays the default color and
        ' the registered colors follow it.
        m_oString.Append("{\rtf1\fbidis\ansi\ansicpg936\deff0\deflang2052{\fonttbl{\f1\fswiss\fcharset134 ;}}{\colortbl ;" & m_sColorRtf & "}" & vbCrLf & "\viewkind1\uc1\pard\f1\fs" & CStr(f_size) & " ")

        ' Reset so a comment or quote left open at the end of the previous pass does not carry
        ' into this one.
        m_iQuotState = 0
        m_iCommState = 0

        '*************************************'
        p1 = 0
        ' k is the 1-based start of the next chunk.
        k = 1

        ' Index 0 stays unused. For 10000 characters, 10000 / 4000 + 1 = 3.5 rounds to 4 slots,
        ' and the loop exits early once the text ends.
        ReDim Lines(len1 / 4000 + 1) 'pour éviter des réallocations successives
        For i = 1 To UBound(Lines)

            ' p lands on the CR of a CRLF, so the chunk ends with that CR and its LF starts the
            ' next chunk. There, the LF split yields an empty first line whose "\par " supplies
            ' the break the CR removal took away.
            p = InStr(k + 4000, s, vbCrLf, CompareMethod.Text)

            ' No later line break: the rest of the text forms the last chunk, and k = -1 ends the
            ' loop after it.
            If p = 0 Then
                p = len1
                Lines(i) = Mid(s, k, p - k + 1)
                k = -1
            Else
                Lines(i) = Mid(s, k, p - k + 1)
                k = p + 1
            End If


            ' The backslash must be escaped first. Otherwise the backslashes added for braces
            ' would be doubled again.
            Lines(i) = Replace(Lines(i), "\", "\\", 1, -1, CompareMethod.Binary)
            Lines(i) = Replace(Lines(i), "{", "\{", 1, -1, CompareMethod.Binary)
            Lines(i) = Replace(Lines(i), "}", "\}", 1, -1, CompareMethod.Binary)


            ' "\tab " ends in a space, so HighLightLine sees a tab as a word break; a line
            ' "<tab>If" yields the words "\tab" and "If", and "If" can still match a keyword.
            Lines(i) = Replace(Lines(i), vbTab, "\tab ", 1, -1, CompareMethod.Binary)
            ' A CRLF pair becomes LF, so the text splits into its lines on LF.
            Lines(i) = Replace(Lines(i), vbCr, "", 1, -1, CompareMethod.Binary)

            Line = Split(Lines(i), vbLf, -1, CompareMethod.Binary)

            For p = 0 To UBound(Line)
                ' HighLightLine rewrites Line(p) in place through its ByRef parameter.
                HighLightLine(Line(p))

                ' The escaped tabs go back to raw characters, and every line but the last ends
                ' with a paragraph mark (RTF ignores raw line ends).
                Lines(i) = Replace(Line(p), "\tab ", vbTab, 1, -1, CompareMethod.Binary)
                If p < UBound(Line) Then Lines(i) = Lines(i) & "\par "

                Lines(i) = Lines(i) & vbCrLf

                m_oString.Append(Lines(i))
            Next

            ' Progress is not raised for the last chunk.
            If (k = -1) Then Exit For

            ' With 4 slots, finishing chunk 1 gives 25; the event fires only when the rounded
            ' percentage changes.
            iPercent = CInt(i * 100 / UBound(Lines))
            If p1 <> iPercent Then
                p1 = iPercent
                RaiseEvent Progress(p1)
            End If
        Next
        Erase Line
        ' The closing brace ends the group the header opened; assigning Rtf replaces the control's
        ' whole content.
        ctrl.Rtf = m_oString.toString1 & "}"
        m_oString.Reset()

    End Sub

    ''' <summary>
    ''' Split on single spaces leaves empty words for runs of spaces; they pass through unchanged
    ''' and the rejoin restores every space.
    ''' </summary>
    Private Sub HighLightLine(ByRef sLine As String)

        Dim i As Long
        Dim lenw As Integer
        Dim bComm As Boolean

        m_sWord = Split(sLine, " ")
        lenw = UBound(m_sWord)

        For i = 0 To lenw

            ' Comment markers are looked for only outside a quote, so a marker inside a string
            ' does not start a comment.
            If m_iQuotState = 0 Then bComm = TreatComment(m_sWord(i), (i = lenw))

            If Not bComm Then

                ' TreatQuot hides each marker it handles behind a placeholder string so its own
                ' rescans do not find it again; here the placeholders go back to the configured
                ' markers.
                If TreatQuot(m_sWord(i), (i = lenw)) Then
                    If m_sQuotFlag1 <> "" Then m_sWord(i) = Replace(m_sWord(i), "‚Äú", m_sQuotFlag1)
                    If m_sQuotFlag2 <> "" Then m_sWord(i) = Replace(m_sWord(i), "‚Äù", m_sQuotFlag2)
                Else
                    ' Numbers and keywords are styled only for words with no quote marker that lie
                    ' outside any quote.
                    If m_iQuotState = 0 Then Call TreatKeyWord(m_sWord(i))
                End If

            End If

            ' Puts back the space Split removed, except after the last word.
            If (i <> lenw) Then m_sWord(i) = m_sWord(i) & " "

        Next

        sLine = Join(m_sWord, "")

    End Sub


    '***************************************'
    Private Function TreatComment(ByRef sWord As String, ByVal bLast As Boolean) As Boolean

        ' Returns True when the word belongs to a comment, and HighLightLine then skips quote and
        ' keyword handling. State 0 only checks for a marker at the very start of the word, in
        ' this order: line marker 1, line marker 2, block head 1, block head 2.
        Select Case m_iCommState

            Case 0
                If m_sLnCommFlag1 <> "" Then
                    If InStr(1, sWord, m_sLnCommFlag1, vbBinaryCompare) = 1 Then
                        m_iCommState = 1
                        sWord = m_sCommRtfHead & sWord
                        TreatComment = True
                        ' A line comment opened on the line's last word must also close there, so
                        ' the call repeats once in state 1 or 2 to add the tail.
                        If (bLast = True) Then TreatComment(sWord, True)
                        Exit Function
                    End If
                End If

                If m_sLnCommFlag2 <> "" Then
                    If InStr(1, sWord, m_sLnCommFlag2, vbBinaryCompare) = 1 Then
                        m_iCommState = 2
                        sWord = m_sCommRtfHead & sWord
                        TreatComment = True
                        If (bLast = True) Then TreatComment(sWord, True)
                        Exit Function
                    End If
                End If

                If m_sBlkCommHead1 <> "" And m_sBlkCommFoot1 <> "" Then

                    If InStr(1, sWord, m_sBlkCommHead1, vbBinaryCompare) = 1 Then
                        m_iCommState = 3
                        sWord = m_sCommRtfHead & sWord
                        TreatComment = True
                        ' Re-checking the same word in state 3 lets a word that holds both the
                        ' head and the foot open and close the comment at once.
                        TreatComment(sWord, bLast)
                        Exit Function
                    End If
                End If

                If m_sBlkCommHead2 <> "" And m_sBlkCommFoot2 <> "" Then
                    If InStr(1, sWord, m_sBlkCommHead2, vbBinaryCompare) = 1 Then
                        m_iCommState = 4
                        sWord = m_sCommRtfHead & sWord
                        TreatComment = True
                        TreatComment(sWord, bLast)
                    Else
                    End If
                Else
                End If

            ' Stays open until the last word of the line, where the tail is appended and the state
            ' returns to 0.
            Case 1, 2
                TreatComment = True
                If bLast Then
                    sWord = sWord & m_sCommRtfFoot
                    m_iCommState = 0
                End If

            ' Stays open across words and lines until a word contains the foot anywhere; the tail
            ' then follows the whole word.
            Case 3
                TreatComment = True
                If m_sBlkCommHead1 <> "" And m_sBlkCommFoot1 <> "" And Len(sWord) > 1 Then
                    If InStrRev(sWord, m_sBlkCommFoot1, -1, vbBinaryCompare) <> 0 Then
                        m_iCommState = 0
                        sWord = sWord & m_sCommRtfFoot
                    Else
                    End If
                Else
                End If

            Case 4
                TreatComment = True
                If m_sBlkCommHead2 <> "" And m_sBlkCommFoot2 <> "" And Len(sWord) > 1 Then
                    If InStrRev(sWord, m_sBlkCommFoot2, -1, vbBinaryCompare) <> 0 Then
                        m_iCommState = 0
                        sWord = sWord & m_sCommRtfFoot
                    Else
                    End If
                Else
                End If

        End Select

    End Function

    ''' <summary>
    ''' Returns True only for a keyword hit; numbers are wrapped but return False, and so does a
    ''' word with no match, which is left unchanged.
    ''' </summary>
    Private Function TreatKeyWord(ByRef sWord As String) As Boolean
        Dim i As Integer
        Dim IsKwd As Boolean

        If IsNumeric(sWord) Then
            sWord = m_sNumRtfHead & sWord & m_sNumRtfFoot
        Else
            ' Sets are tried from 1 upward, and the first set containing "#word#" styles the word.
            For i = 1 To m_iKwdCount
                If m_bCase Then
                    If (InStr(1, m_sKwdSet(i), "#" & sWord & "#", vbBinaryCompare) <> Nothing) Then IsKwd = True
                Else
                    If (InStr(1, m_sKwdSet(i), "#" & UCase(sWord) & "#", vbBinaryCompare) <> Nothing) Then IsKwd = True
                End If

                If IsKwd Then
                    sWord = m_sKwdRtfHead(i) & sWord & m_sKwdRtfFoot(i)
                    Return True
                End If
            Next
        End If

    End Function

    ''' <summary>
    ''' Scans sWord from iBegin for a quote marker, wraps quoted text in the quote style and updates
    ''' m_iQuotState, then calls itself again. Repeating in this way handles several quotes in one
    ''' word, and the result is True once any marker has been handled.
    ''' </summary>
    Private Function TreatQuot(ByRef sWord As String, ByVal bLast As Boolean, Optional ByVal iBegin As Integer = 1) As Boolean
        Dim ipos1 As Integer
        Dim ipos2 As Integer
        Dim sf As String

        Select Case m_iQuotState
            Case 0
                ipos1 = 0
                ipos2 = 0

                If m_sQuotFlag1 <> "" Then
                    ipos1 = InStr(iBegin, sWord, m_sQuotFlag1, vbBinaryCompare)
                End If

                If m_sQuotFlag2 <> "" Then
                    ipos2 = InStr(iBegin, sWord, m_sQuotFlag2, vbBinaryCompare)
                End If

                ' No marker remains from iBegin, so this call returns False.
                If (ipos1 = 0 And ipos2 = 0) Then
                    Exit Function
                End If

                ' Outside a quote the earlier marker wins; ipos1 = 3 and ipos2 = 7 select
                ' m_sQuotFlag1. If both markers are the same string, the positions tie and
                ' m_sQuotFlag1 is chosen.
                If (ipos2 = 0 Or (ipos1 <> 0 And ipos1 < ipos2)) Then
                    sf = m_sQuotFlag1
                End If

                If ((ipos2 <> 0 And ipos2 < ipos1) Or ipos1 = 0) Then
                    sf = m_sQuotFlag2
                End If

            Case 1 'quotflag1 pending
                sf = m_sQuotFlag1

            Case 2 'quotflag2 pending
                sf = m_sQuotFlag2
        End Select

        ' Finds the chosen marker from iBegin; while inside a quote, only the opening marker is
        ' searched.
        ipos1 = InStr(iBegin, sWord, sf, vbBinaryCompare)

        If m_sEscape <> "" Then
            If ipos1 > 1 Then
                ipos2 = InStr(iBegin, sWord, m_sEscape, vbBinaryCompare)
                ' The first escape string found from iBegin ends right before the marker, so the
                ' marker is hidden behind a placeholder without changing state, and scanning
                ' resumes after it.
                If ipos2 <> Nothing And ipos2 = (ipos1 - Len(m_sEscape)) Then
                    If sf = m_sQuotFlag1 Then
                        sWord = Replace(sWord, sf, "‚Äú", 1, 1, vbBinaryCompare)
                    Else
                        sWord = Replace(sWord, sf, "‚Äù", 1, 1, vbBinaryCompare)
                    End If

                    TreatQuot = True
                    TreatQuot(sWord, bLast, ipos1 + 1)
                    Exit Function
                End If
            End If
        End If

        ' An opening marker gets the quote head placed before it and a closing marker gets the
        ' tail placed after it; both are then hidden behind a placeholder.
        If ipos1 <> Nothing Then
            TreatQuot = True
            If sf = m_sQuotFlag1 Then

                If m_iQuotState = 0 Then
                    sWord = Replace(sWord, sf, m_sQuotRtfHead & "‚Äú", 1, 1, vbBinaryCompare)
                    m_iQuotState = 1
                Else
                    sWord = Replace(sWord, sf, "‚Äú" & m_sQuotRtfFoot, 1, 1, vbBinaryCompare)
                    m_iQuotState = 0
                End If

            Else

                If m_iQuotState = 0 Then
                    sWord = Replace(sWord, sf, m_sQuotRtfHead & "‚Äù", 1, 1, vbBinaryCompare)
                    m_iQuotState = 2
                Else
                    sWord = Replace(sWord, sf, "‚Äù" & m_sQuotRtfFoot, 1, 1, vbBinaryCompare)
                    m_iQuotState = 0
                End If

            End If

            ' Rescans from the same position; the marker there is now a placeholder, so the next
            ' real marker is found.
            Call TreatQuot(sWord, bLast, ipos1)
        Else
            ' On the line's last word with multi-line quotes off, an open quote is closed here;
            ' with m_bMultiLine True, it carries into the next line.
            If (bLast And Not m_bMultiLine And m_iQuotState <> 0) Then
                sWord = sWord & m_sQuotRtfFoot
                m_iQuotState = 0
            End If
        End If

    End Function

    ''' <summary>
    ''' Assigning Rtf replaces the content, so the selection is saved first and restored afterwards;
    ''' the plain text is unchanged, so the same offsets apply.
    ''' </summary>
    Public Sub HighLightRichEdit(ByRef ctrl As System.Windows.Forms.RichTextBox)
        Dim ss As Long
        Dim ls As Long

        If Not m_initSTX Then ReadSTX()

        ss = ctrl.SelectionStart
        ls = ctrl.SelectionLength
        Call HighLightCtrl(ctrl)
        ctrl.SelectionStart = ss
        ctrl.SelectionLength = ls
    End Sub

    ''' <summary>
    ''' Creates the color manager and the fonts that ReadDetail writes into; ReadKeys creates the
    ''' keyword fonts later.
    ''' </summary>
    Public Sub New()
        m_objColorManager = New BSCColor
        m_objCommFont = New BSCFont
        m_objQuotFont = New BSCFont
        m_objNumFont = New BSCFont
        m_oString = New BSCStringBuilder
    End Sub

End Class
End Namespace
