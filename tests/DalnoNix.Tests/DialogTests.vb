Public Class DialogTests
    <Fact>
    Public Sub ClosingButtonsGiveTheirAnswers()
        Dim ok As New DBoxOK()
        Assert.Equal(DialogResult.OK, ShowModal(ok, Sub() Find(Of Button)(ok, "BsButton1").PerformClick()))
        Dim ts As New DBoxTS("t", "x")
        Assert.Equal(DialogResult.OK, ShowModal(ts, Sub() Find(Of Button)(ts, "BsButton1").PerformClick()))
        Dim err As New DBoxERR()
        Assert.Equal(DialogResult.OK, ShowModal(err, Sub() Find(Of Button)(err, "BsButton1").PerformClick()))
        Dim go As New DBoxGO()
        Assert.Equal(DialogResult.OK, ShowModal(go, Sub() Find(Of Button)(go, "BsButton1").PerformClick()))
        go = New DBoxGO()
        Assert.Equal(DialogResult.No, ShowModal(go, Sub() Find(Of Button)(go, "BsButton2").PerformClick()))
        Dim nw As New DBoxNEW()
        Assert.Equal(DialogResult.No, ShowModal(nw, Sub() ClickAt(nw.BsImgAButton1)))
    End Sub
End Class
