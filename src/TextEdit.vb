' A TextBox that limits its text to the number type or plain string chosen in InputType. Each
' typed character and each Ctrl+V or Shift+Insert paste builds the text that would result and
' converts full-width characters to half-width with ToDBC. That text is rejected if IsValid fails
' or its byte count in the system default encoding exceeds MaxLength. Assigning Text is filtered
' as well, and leaving the control clears text that does not fully parse.
Imports System.ComponentModel
<ToolboxItem(True)> Public Class TextEdit
    Inherits TextBox

    ''' <summary>
    ''' Read by IsValid and the Text setter. Both constructors start it at BSString.
    ''' </summary>
    Private m_inpType As EditType

    Public Sub New()
        MyBase.New()
        InputType = EditType.BSString
        Refresh()
    End Sub

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
        InputType = EditType.BSString
        Refresh()
    End Sub


#Region "属性"
    <Description("设置允许的数据类型"), Category("Behavior")> _
    Public Property InputType() As EditType
        Get
            Return m_inpType
        End Get
        Set(ByVal value As EditType)
            m_inpType = value
        End Set
    End Property

    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            ' Currency text skips IsValid and is only cut to two digits after the first dot:
            ' "12.345" has the dot at index 2, and 6 - 2 = 4 is not below 3, so it becomes
            ' "12.34".
            If m_inpType = EditType.BSCurrency Then
                Dim index As Integer = value.IndexOf(".")
                If index = -1 Then
                    If value = String.Empty Then
                        MyBase.Text = ""
                    Else
                        MyBase.Text = value
                    End If
                Else
                    If (value.Length - index) < 3 Then
                        MyBase.Text = value
                    Else
                        MyBase.Text = value.Substring(0, index + 3)
                    End If
                End If
            Else
                ' Invalid values are ignored, so the previous text stays in place.
                If IsValid(value, True) Then
                    MyBase.Text = value
                End If
            End If
        End Set
    End Property

#End Region

#Region "IsValid"
    ''' <summary>
    ''' An empty string is always valid. With user True, the check is for text still being typed:
    ''' currency text rejects any "-" or ",", while other types accept a lone "-" so a negative
    ''' number can be started.
    ''' </summary>
    Private Function IsValid(ByVal val As String, ByVal user As Boolean) As Boolean
        Dim bRet As Boolean = True

        If val.Equals(String.Empty) Then
            Return bRet
        End If

        If user Then
            If m_inpType = EditType.BSCurrency Then
                If val.Contains("-") OrElse val.Contains(",") Then
                    Return False
                End If
            Else
                If val.Equals("-") Then
                    Return bRet
                End If
            End If
        End If

        Try
            Select Case m_inpType
                Case EditType.BSCurrency
                    Decimal.Parse(val)
                    Dim index As Integer = val.IndexOf(".")
                    If index = -1 Then
                    Else
                        ' "1.234" gives ".234", which is 4 characters long and therefore invalid.
                        ' This allows at most two decimals.
                        bRet = val.Substring(index).Length <= 3
                    End If
                Case EditType.BSSingle
                    Single.Parse(val)
                Case EditType.BSDouble
                    Double.Parse(val)
                Case EditType.BSDecimal
                    Decimal.Parse(val)
                Case EditType.BSSmallInteger
                    Int16.Parse(val)
                Case EditType.BSInteger
                    Int32.Parse(val)
                Case EditType.BSLargeInteger
                    Int64.Parse(val)
                ' Any string passes, because ToDBC's result is discarded.
                Case EditType.BSString
                    ToDBC(val)   '全角数字替换
                Case Else
                    ' An unlisted type is caught below and reported as invalid.
                    Throw New ApplicationException()
            End Select
        Catch
            bRet = False
        End Try

        Return bRet
    End Function

    Protected Overloads Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Returning True consumes the key in both outcomes, so the base TextBox never pastes by
        ' itself.
        If keyData = (Keys.Control Or Keys.V) OrElse keyData = (Keys.Shift Or Keys.Insert) Then
            '剪切板里的数据
            Dim iData As IDataObject = Clipboard.GetDataObject()
            ' The clipboard text replaces the current selection, just as the paste would.
            Dim content As String = Me.Text.Substring(0, Me.SelectionStart) & _
                                    CType(iData.GetData(DataFormats.Text), String) & _
                                    Me.Text.Substring(Me.SelectionStart + Me.SelectionLength)
            '先将全角数字替换
            content = ToDBC(content)
            ' MaxLength is compared with bytes rather than characters, so a character that encodes
            ' to two bytes uses two of the limit.
            Dim byteLen As Integer = System.Text.Encoding.Default.GetByteCount(content)
            If Not IsValid(content, True) OrElse byteLen > Me.MaxLength Then
                Return True
            End If
            ' The half-width text that passed the check is pasted in place of the clipboard's own.
            Me.SelectedText = ToDBC(CType(iData.GetData(DataFormats.Text), String) & "")
            Return True
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
        ' Leaving uses user False, so partial input such as a lone "-" is parsed and then cleared
        ' through the Text setter.
        If Me.Text <> "" Then
            If Not IsValid(Me.Text, False) Then
                Me.Text = ""
            End If
        End If

        MyBase.OnLeave(e)
    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim character As Char = e.KeyChar

        ' Control characters such as Backspace skip the check.
        If Not Char.IsControl(character) Then


            Dim content As String = Me.Text.Substring(0, Me.SelectionStart) & _
                                    character.ToString() & _
                                    Me.Text.Substring(Me.SelectionStart + Me.SelectionLength)
            '先将全角数字替换
            content = ToDBC(content)
            Dim byteLen As Integer = System.Text.Encoding.Default.GetByteCount(content)

            If Not IsValid(content, True) OrElse byteLen > Me.MaxLength Then
                ' Marking the key as handled stops the character from being inserted.
                e.Handled = True
            End If
            ' The inserted character is made half-width so it matches the text that was checked.
            e.KeyChar = Char.Parse(ToDBC(character.ToString))
        End If

        MyBase.OnKeyPress(e)
    End Sub
#End Region

    ''' <summary>
    ''' IsValid maps each member to the parse it runs.
    ''' </summary>
    Public Enum EditType

#Region "数值"
        BSCurrency
        BSDecimal
        BSSingle
        BSDouble
#End Region

#Region "整数"
        BSSmallInteger
        BSInteger
        BSLargeInteger
#End Region

#Region "String"
        BSString
#End Region
    End Enum



#Region "全角数字替换"
    ''' <summary>
    ''' 全角转半角
    ''' </summary>
    ''' <param name="input">要转换的字符串</param>
    ''' <returns>返回半角字符串</returns>
    ''' <remarks>.</remarks>
    Public Shared Function ToDBC(ByVal input As String) As String

        Dim c As Char() = input.ToCharArray()
        For i As Integer = 0 To c.Length - 1

            ' The full-width space 12288 becomes the ordinary space 32.
            If c(i) = Convert.ToChar(12288) Then
                c(i) = Convert.ToChar(32)

                Continue For
            End If
            ' Characters 65281 to 65374 shift down by 65248 onto 33 to 126. For example,
            ' full-width "１" (65297) becomes 49, which is "1".
            If c(i) > Convert.ToChar(65280) AndAlso c(i) < Convert.ToChar(65375) Then
                c(i) = Convert.ToChar(AscW(c(i)) - 65248)
            End If
        Next
        Return New String(c)
    End Function
#End Region
End Class
