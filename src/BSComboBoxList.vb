Public Class BSComboBoxList
    ''' <summary>
    ''' Holds the same array passed to SetListStr, so the optional sort below reorders it too.
    ''' </summary>
    Private mylist() As String
    Public Event MouseClickList(ByVal name As String)
    Public Event MouseLostFocus()
    Private BSShowSearch As Boolean

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。


    End Sub
    Private Sub BSComboBoxList_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
#Region "公开方法"
    Public Sub SetListStr(ByVal mystr() As String, _BSShowSearch As Boolean, _BSPaiXu As Boolean)
        ' Old rows are disposed before the collection is cleared, because Clear only detaches
        ' them.
        For Each old As Control In Me.Controls.Cast(Of Control)().ToArray() : old.Dispose() : Next
        Me.Controls.Clear()
        Me.mylist = mystr
        ' Each row is 32 pixels, capped at 18 visible rows, plus 2: 5 items give 162, 30 items
        ' give 18*32+2 = 578.
        If mylist.Length <= 18 Then
            Me.Height = mylist.Length * 32 + 2
        Else
            Me.Height = 18 * 32 + 2
        End If
        If _BSPaiXu Then
            ' The sort runs before the buttons are built, so the rows show the sorted order.
            Array.Sort(mystr)
        End If
        If _BSShowSearch Then
            ' Adds room for the 21-pixel search box.
            Me.Height = Me.Height + 22
            Dim myBSText As New TextBox
            myBSText.Name = "BSTextBoxSearch"
            myBSText.Height = 21
            myBSText.Dock = DockStyle.Top
            Me.Controls.Add(myBSText)
            AddHandler myBSText.KeyPress, AddressOf TextBox_KeyPress
        End If
        ' Every row docks to the top, so the order of adding decides the stacking; rows go in from
        ' the last index to the first.
        For i = mylist.Length - 1 To 0 Step -1
            Dim myBtn As New BSButtonIcoAndTxt
            myBtn.Name = "BSButtonIcoAndTxt" & i.ToString
            myBtn.Height = 32
            myBtn.BSText = mylist(i)
            myBtn.BSTextFont = New Font("微软雅黑", 10)
            myBtn.Dock = DockStyle.Top
            myBtn.BSIcoSize = New Size(6, 6)
            myBtn.BSIsJianBianBK = False
            Me.Controls.Add(myBtn)
            AddHandler myBtn.MouseClick, AddressOf BSComboBoxList_MouseClick
        Next
    End Sub
#End Region

#Region "事件"
    ''' <summary>
    ''' Set by a click so the Disposed handler can tell a pick from a plain close.
    ''' </summary>
    Private picked As Boolean
    Private Sub BSComboBoxList_MouseClick(sender As BSButtonIcoAndTxt, e As MouseEventArgs)
        picked = True
        RaiseEvent MouseClickList(sender.BSText)
        ' This runs the Disposed handler, which sees picked set and raises nothing.
        MyBase.Dispose()
    End Sub

    Private Sub BSComboBoxList_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' The popup disposes the list when it closes; without a pick, the combo may open again.
        If Not picked Then
            RaiseEvent MouseLostFocus()
        End If
    End Sub

    Private Sub TextBox_KeyPress(sender As TextBox, e As KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            For Each cell In Controls
                Try
                    If TypeOf cell Is BSButtonIcoAndTxt Then
                        Dim myBSButtonIcoAndTxt As BSButtonIcoAndTxt = cell
                        ' Mid(text, 1, n) takes the first n characters, so this is a prefix match;
                        ' an empty search matches every row, and focus ends on the last match in
                        ' Controls order.
                        If sender.Text = Mid(myBSButtonIcoAndTxt.BSText, 1, sender.Text.Length) Then
                            myBSButtonIcoAndTxt.Focus()
                        End If
                    End If
                Catch

                End Try

            Next
        End If
    End Sub
#End Region

End Class
