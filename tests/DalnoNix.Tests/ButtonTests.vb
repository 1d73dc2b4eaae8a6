Imports DalnoNix.BS.CG.WindowUI

Public Class ButtonTests
    ''' <summary>The colour the control paints at (x, y).</summary>
    Friend Shared Function PixelAt(ctrl As Control, x As Integer, y As Integer) As Color
        Using bmp As New Bitmap(ctrl.Width, ctrl.Height)
            ctrl.DrawToBitmap(bmp, New Rectangle(0, 0, ctrl.Width, ctrl.Height))
            Return bmp.GetPixel(x, y)
        End Using
    End Function

    ''' <summary>Hovering darkens the pixel at (x, y); leaving brings it back.</summary>
    Friend Shared Sub HoverFades(ctrl As Control, x As Integer, y As Integer)
        Dim rest As Color = PixelAt(ctrl, x, y)
        Raise(ctrl, "OnMouseEnter", EventArgs.Empty)
        Pump(400)
        Assert.True(PixelAt(ctrl, x, y).B < rest.B, ctrl.GetType().Name & " does not darken")
        Raise(ctrl, "OnMouseLeave", EventArgs.Empty)
        Pump(400)
        Assert.Equal(rest, PixelAt(ctrl, x, y))
    End Sub

    <Fact>
    Public Sub ButtonClicksOnceAndLabelsSelectOneAtATimeWithTheirMenus()
        Dim button As New BSButton With {.Text = "OK"}
        Dim a As New BSLabels With {.Location = New Point(0, 40)}, b As New BSLabels With {.Location = New Point(0, 80)}
        OnForm(Sub(f)
                   Dim clicks As Integer
                   AddHandler button.Click, Sub() clicks += 1
                   button.PerformClick()
                   Raise(button, "OnKeyDown", New KeyEventArgs(Keys.Space))
                   Raise(button, "OnKeyUp", New KeyEventArgs(Keys.Space))
                   Assert.Equal(2, clicks)

                   Dim selected As New List(Of BSLabels)
                   AddHandler a.BSLableFousChanged, Sub(l) selected.Add(l)
                   AddHandler b.BSLableFousChanged, Sub(l) selected.Add(l)
                   ClickAt(a)
                   ClickAt(b)
                   Assert.Equal({a, b}, selected)
                   Assert.False(a.BSIsJiaoDian)
                   Assert.True(b.BSIsJiaoDian)

                   Dim menus As New List(Of String)
                   AddHandler b.BSClickEditMenu, Sub(ByRef l As BSLabels) menus.Add("edit")
                   AddHandler b.BSClickDelectMenu, Sub(ByRef l As BSLabels) menus.Add("delete")
                   AddHandler b.BSClickCancelMenu, Sub(ByRef l As BSLabels) menus.Add("cancel")
                   For Each item As ToolStripItem In b.ContextMenuStrip.Items
                       item.PerformClick()
                   Next
                   Assert.Equal({"edit", "delete", "cancel"}, menus)
               End Sub, button, a, b)
    End Sub

    <Fact>
    Public Sub SelectingAButtonClearsItsSiblingsOfTheSameType()
        Dim i1 As New BSButtonIcoAndTxt, i2 As New BSButtonIcoAndTxt
        Dim t1 As New BSButtonImgTopTxt, t2 As New BSButtonImgTopTxt
        Dim host As New Panel With {.Size = New Size(300, 300)}
        host.Controls.AddRange({i1, i2, t1, t2})
        OnForm(Sub(f)
                   i1.IsJiaoDian = True
                   t1.IsJiaoDian = True
                   i2.IsJiaoDian = True
                   t2.IsJiaoDian = True
                   Assert.Equal({False, True, False, True}, {i1.IsJiaoDian, i2.IsJiaoDian, t1.IsJiaoDian, t2.IsJiaoDian})
                   ' The active one keeps its highlight through a hover.
                   Pump(400)
                   For Each active As Control In {i2, t2}
                       Dim lit As Color = PixelAt(active, 2, 2)
                       Raise(active, "OnMouseEnter", EventArgs.Empty)
                       Pump(400)
                       Raise(active, "OnMouseLeave", EventArgs.Empty)
                       Pump(400)
                       Assert.Equal(lit, PixelAt(active, 2, 2))
                   Next
               End Sub, host)
    End Sub

    <Fact>
    Public Sub ButtonsFadeOnHoverAndBackFromABaseWithAZeroChannel()
        Dim blue As Color = Color.FromArgb(0, 120, 215)
        Dim explain As New BSButtonExplain With {.BSBackColor = blue}
        Dim icoAndTxt As New BSButtonIcoAndTxt With {.Location = New Point(0, 100), .BSBackColor = blue}
        Dim imgTopTxt As New BSButtonImgTopTxt With {.Location = New Point(0, 200), .BSBackColor = blue}
        Dim imgAuto As New BSButtonImgAuto With {.Location = New Point(300, 0)}
        OnForm(Sub(f)
                   HoverFades(explain, 2, 2)
                   HoverFades(icoAndTxt, 2, 2)
                   HoverFades(imgTopTxt, 2, 2)
                   Raise(imgAuto, "OnMouseEnter", EventArgs.Empty)
                   Pump(400)
                   Assert.Equal(1.0, imgAuto.BSpacity)
                   Raise(imgAuto, "OnMouseLeave", EventArgs.Empty)
                   Pump(400)
                   Assert.Equal(0.8, imgAuto.BSpacity, 3)
               End Sub, explain, icoAndTxt, imgTopTxt, imgAuto)
    End Sub

    <Fact>
    Public Sub CheckBoxTogglesAndCodeRenews()
        Dim check As New BSCheckBoxX
        Dim code As New BSCode With {.Location = New Point(0, 50), .CodeCount = 6}
        OnForm(Sub(f)
                   Dim changes As Integer
                   AddHandler check.BSCheckChange, Sub() changes += 1
                   ClickAt(check)
                   Assert.True(check.BSCheck)
                   ClickAt(check)
                   Assert.False(check.BSCheck)
                   Assert.Equal(2, changes)

                   Assert.Matches("^[a-z]{6}$", code.BS_RandomCode)
                   Dim codes As New HashSet(Of String)
                   For i = 1 To 5
                       ClickAt(code)
                       Assert.Matches("^[a-z]{6}$", code.BS_RandomCode)
                       codes.Add(code.BS_RandomCode)
                   Next
                   Assert.True(codes.Count > 1)
                   ' The border stays over the code's background; an empty code still paints.
                   Assert.NotEqual(PixelAt(code, 30, 2).ToArgb(), PixelAt(code, 0, 15).ToArgb())
                   code.CodeCount = 0
                   PixelAt(code, 0, 0)
               End Sub, check, code)
    End Sub
End Class
