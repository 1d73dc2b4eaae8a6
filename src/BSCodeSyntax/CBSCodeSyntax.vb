' Converts styled text into markup for RTF, HTML and bracket tags such as [b] and [color=...].
' BSCColor keeps a numbered color table. Fonts look up their foreground and background colors
' there, by position for RTF color references or as six-digit hex for HTML and bracket tags.
' ComStr writes the table out as RTF color definitions. BSCFont holds style flags and returns an
' opening string and a matching closing string for each format, so a run of text goes between the
' head and tail of the same font. BSCStringBuilder collects appended pieces and joins them when
' read.
Namespace BSCodeSyntax
Public Class BSCColor
    ''' <summary>
    ''' Entries are read only from index 1 up to m_iCount, and index 0 is never used.
    ''' </summary>
    Private m_color() As Color
    Private m_iCount As Integer


    ''' <summary>
    ''' Duplicates are not checked, so the new color's position is always the new count.
    ''' </summary>
    Sub AddColor(ByRef color As Color)
        m_iCount = m_iCount + 1
        ReDim Preserve m_color(0 To m_iCount)
        Me.m_color(m_iCount) = color
    End Sub

    ''' <summary>
    ''' This is a linear search from position 1 that returns the first match, or -1 when the color
    ''' is absent. The match uses Color equality, which also compares whether a color is named, so
    ''' Color.White differs from a white built with FromArgb.
    ''' </summary>
    Function getColorPos(ByRef color As Color) As Integer
        Dim i As Integer
        For i = 1 To Me.m_iCount
            If Me.m_color(i) = color Then
                Return i
            End If
        Next i

        Return -1
    End Function

    ''' <summary>
    ''' Builds RRGGBB with two uppercase hex digits per channel. For example, ARGB &amp;HFF336699
    ''' gives channels 51, 102 and 153, so the result is "336699". A channel of 10 gives "A", which
    ''' is padded to "0A".
    ''' </summary>
    Function getColorHex(ByRef color As Color) As String
        Dim str As String
        str = Hex(Me.RedColor(color))
        str = getmunberstr(2 - Len(str), "0") & str
        getColorHex = str

        str = Hex(Me.GreenColor(color))
        str = getmunberstr(2 - Len(str), "0") & str
        getColorHex = getColorHex + str

        str = Hex(Me.BlueColor(color))
        str = getmunberstr(2 - Len(str), "0") & str
        getColorHex = getColorHex + str
    End Function

    ''' <summary>
    ''' Repeats str mun times. A zero or negative count gives an empty string, so a hex value that
    ''' already has two digits gets no padding.
    ''' </summary>
    Function getmunberstr(ByVal mun As Long, ByVal str As String) As String
        Dim i As Long
        If mun > 0 Then
            For i = 1 To mun
                getmunberstr = getmunberstr + str
            Next i
        Else
            getmunberstr = ""
        End If
    End Function


    ''' <summary>
    ''' Writes one \redR\greenG\blueB; group per entry, in position order, so the list order matches
    ''' the numbers that getColorPos returns.
    ''' </summary>
    Function ComStr() As String
        Dim i As Integer
        For i = 1 To Me.m_iCount
            ComStr = ComStr & "\red" & Me.RedColor(m_color(i)) & "\green" & Me.GreenColor(m_color(i)) & "\blue" & Me.BlueColor(m_color(i)) & ";"
        Next i
    End Function
     
    ''' <summary>
    ''' The mask keeps only the red byte, which also drops the alpha bits and the sign of ToArgb.
    ''' Dividing shifts the byte down, so &amp;H330000 becomes 51.
    ''' </summary>
    Private Function RedColor(ByRef color As Color) As Long
        RedColor = CLng((color.ToArgb() And &HFF0000) / &H10000)
    End Function

    Private Function GreenColor(ByRef color As Color) As Long
        GreenColor = CLng((color.ToArgb() And &HFF00&) / &H100&)
    End Function

    Private Function BlueColor(ByRef color As Color) As Long
        BlueColor = color.ToArgb() And &HFF&
    End Function

    ''' <summary>
    ''' The count starts at 2, so White takes position 3 and Black position 4. Positions 1 and 2
    ''' hold default Color values, and ComStr writes them as zero components.
    ''' </summary>
    Sub New()
        m_iCount = 2
        AddColor(System.Drawing.Color.White)
        AddColor(System.Drawing.Color.Black)
    End Sub


End Class

Public Class BSCFont
    Public ForeColor As Color = System.Drawing.Color.Black
    Public BackColor As Color = System.Drawing.Color.White
    Public bForecolor As Boolean
    Public bBackcolor As Boolean
    Public bold As Boolean
    Public italic As Boolean
    Public underline As Boolean
    Public strike As Boolean

    ''' <summary>
    ''' The font's colors must already be in the table, because a missing color gives -1 and that
    ''' number is written as it is. The trailing space ends the last RTF control word so the
    ''' following text is not read into it.
    ''' </summary>
    Function getRtfHead(ByRef color As BSCColor) As String
        If Me.bBackcolor Then getRtfHead = getRtfHead & "\chshdng0\chcbpat" & color.getColorPos(Me.BackColor)
        If Me.bForecolor Then getRtfHead = getRtfHead & "\cf" & color.getColorPos(Me.ForeColor)
        If Me.bold Then getRtfHead = getRtfHead & "\b"
        If Me.italic Then getRtfHead = getRtfHead & "\i"
        If Me.underline Then getRtfHead = getRtfHead & "\ul"
        If Me.strike Then getRtfHead = getRtfHead & "\strike"

        If getRtfHead <> "" Then getRtfHead = getRtfHead & " "
    End Function

    ''' <summary>
    ''' Turns each active style off again, and \cf0 and \chcbpat0 fall back to color position 0.
    ''' With no flags set the result is Nothing, which &amp; treats as empty.
    ''' </summary>
    Function getRtfTail() As String
        If Me.strike Then getRtfTail = getRtfTail & "\strike0"
        If Me.underline Then getRtfTail = getRtfTail & "\ulnone"
        If Me.italic Then getRtfTail = getRtfTail & "\i0"
        If Me.bold Then getRtfTail = getRtfTail & "\b0"
        If Me.bForecolor Then getRtfTail = getRtfTail & "\cf0"
        If Me.bBackcolor Then getRtfTail = getRtfTail & "\chshdng0\chcbpat0"

        If getRtfTail <> "" Then getRtfTail = getRtfTail & " "
    End Function

    ''' <summary>
    ''' Each enabled color adds its own span, so a foreground span and a background span can nest.
    ''' Call getHtmlTail with the same flags to close them.
    ''' </summary>
    Function getHtmlHead(ByRef color As BSCColor) As String
        If Me.strike Then getHtmlHead = getHtmlHead & "<strike>"
        If Me.underline Then getHtmlHead = getHtmlHead & "<u>"
        If Me.italic Then getHtmlHead = getHtmlHead & "<i>"
        If Me.bold Then getHtmlHead = getHtmlHead & "<b>"

        If Me.bForecolor Then getHtmlHead = getHtmlHead & "<span style=""color:#" & color.getColorHex(ForeColor) & """>"
        If Me.bBackcolor Then getHtmlHead = getHtmlHead & "<span style=""background-color:#" & color.getColorHex(BackColor) & """>"


    End Function

    Function getHtmlTail() As String


        ' Tags close in the reverse order of getHtmlHead, so they stay nested.
        If Me.bBackcolor Then getHtmlTail = getHtmlTail & "</span>"
        If Me.bForecolor Then getHtmlTail = getHtmlTail & "</span>"
        If Me.bold Then getHtmlTail = getHtmlTail & "</b>"
        If Me.italic Then getHtmlTail = getHtmlTail & "</i>"
        If Me.underline Then getHtmlTail = getHtmlTail & "</u>"
        If Me.strike Then getHtmlTail = getHtmlTail & "</strike>"

    End Function

    ''' <summary>
    ''' This form writes only foreground color, underline, italic and bold, and it emits nothing for
    ''' strike or background color.
    ''' </summary>
    Function getUBBHead(ByRef color As BSCColor) As String
        If Me.bForecolor Then getUBBHead = getUBBHead & "[color=#" & color.getColorHex(Me.ForeColor) & "]"
        If Me.underline Then getUBBHead = getUBBHead & "[u]"
        If Me.italic Then getUBBHead = getUBBHead & "[i]"
        If Me.bold Then getUBBHead = getUBBHead & "[b]"
    End Function
    Function getUBBTail() As String
        If Me.bold Then getUBBTail = getUBBTail & "[/b]"
        If Me.italic Then getUBBTail = getUBBTail & "[/i]"
        If Me.underline Then getUBBTail = getUBBTail & "[/u]"
        If Me.bForecolor Then getUBBTail = getUBBTail & "[/color]"
    End Function

End Class

Public Class BSCStringBuilder

    Private mvarStringArray() As String
    Private mvarArrayItems As Long

    ''' <summary>
    ''' mvarArrayItems is both the count and the next free index.
    ''' </summary>
    Public Sub Append(ByVal newStr As String)
        ReDim Preserve mvarStringArray(0 To mvarArrayItems)
        mvarStringArray(mvarArrayItems) = newStr
        mvarArrayItems = mvarArrayItems + 1
    End Sub

    ''' <summary>
    ''' Joins the pieces with no separator. When nothing has been appended, the getter returns
    ''' Nothing.
    ''' </summary>
    Public Property toString1() As String
        Get
            If mvarArrayItems > 0 Then
                toString1 = Join(mvarStringArray, "")
            End If
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    ''' <summary>
    ''' Empties the array so the next Append starts again at index 0.
    ''' </summary>
    Public Sub Reset()
        mvarArrayItems = 0
        Erase mvarStringArray
    End Sub
  
    Public Sub New()
        If mvarArrayItems > 0 Then Reset()
    End Sub


End Class

End Namespace
