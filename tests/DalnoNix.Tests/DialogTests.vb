Public Class DialogTests
    Private Shared Function Answer(dialog As Form, button As String) As DialogResult
        Return ShowModal(dialog, Sub() Find(Of Button)(dialog, button).PerformClick())
    End Function

    <Fact>
    Public Sub OKClosesWithOK()
        Assert.Equal(DialogResult.OK, Answer(New DBoxOK(), "BsButton1"))
    End Sub

    <Fact>
    Public Sub NoticeClosesWithOK()
        Assert.Equal(DialogResult.OK, Answer(New DBoxTS("t", "x"), "BsButton1"))
    End Sub

    <Fact>
    Public Sub ErrorClosesWithOK()
        Assert.Equal(DialogResult.OK, Answer(New DBoxERR(), "BsButton1"))
    End Sub

    <Fact>
    Public Sub ConfirmGivesOKOrNo()
        Assert.Equal(DialogResult.OK, Answer(New DBoxGO(), "BsButton1"))
        Assert.Equal(DialogResult.No, Answer(New DBoxGO(), "BsButton2"))
    End Sub

    <Fact>
    Public Sub NewClosesWithNoFromItsImageButton()
        Dim dialog As New DBoxNEW()
        Assert.Equal(DialogResult.No, ShowModal(dialog, Sub() ClickAt(dialog.BsImgAButton1)))
    End Sub
End Class
