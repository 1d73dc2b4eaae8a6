Imports DalnoNix.BS.CG.WindowUI

Public Class GridTests
    Private Shared Function Table(n As Integer, ParamArray columns As String()) As DataTable
        Dim t As New DataTable
        For Each c In columns
            t.Columns.Add(c)
        Next
        For i = 1 To n
            t.Rows.Add(columns.Select(Function(c, j) If(j = 0, CObj(i), c & i)).ToArray())
        Next
        Return t
    End Function

    Private Shared Sub PressEnter(box As BSTextBox)
        Raise(box.Controls.OfType(Of TextEdit).First(), "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    <Fact>
    Public Sub PagesJumpsKeepsPageSizeDoubleClicksAndDeletes()
        BSini.WriteINI("System", "PageTest", "10")
        Dim grid As New BS2020DataGridView With {.Dock = DockStyle.Fill, .BSShowCheck = True, .BSTableStyle = BS2020DataGridView.TableStyle.Ddefault}
        OnForm(Sub(f)
                   grid.AddSetData(Table(50, "ID", "Name"))
                   Dim dgv = Find(Of DataGridView)(grid, "DataGridView1")
                   Dim firstId = Function() dgv.Rows(0).Cells("ID").Value.ToString()
                   Assert.Equal(10, dgv.Rows.Count)
                   Assert.Equal(5L, grid.SumPage)
                   Find(Of Button)(grid, "BsButton2").PerformClick()
                   Assert.Equal("11", firstId())
                   Find(Of Button)(grid, "BsButton1").PerformClick()
                   Assert.Equal("1", firstId())
                   Find(Of BSTextBox)(grid, "BsTextBox1").Text = "4"
                   Find(Of Button)(grid, "BsButton5").PerformClick()
                   Assert.Equal("31", firstId())

                   Dim size = Find(Of BSTextBox)(grid, "BsTextBox2")
                   size.Text = "25"
                   PressEnter(size)
                   Assert.Equal(2L, grid.SumPage)
                   Assert.Equal(2L, grid.CurrentPage)
                   Assert.Equal("26", firstId())
                   Assert.Equal("25", BSini.GetINI("System", "PageTest"))

                   Dim clicked As Integer = -1
                   AddHandler grid.BSDoubleClick, Sub(i) clicked = i
                   dgv.CurrentCell = dgv.Rows(3).Cells(1)
                   Raise(dgv, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, 3))
                   Assert.Equal(3, clicked)

                   Dim deleted As New List(Of Long)
                   AddHandler grid.BSDeleteID, Sub(id, i)
                                                   deleted.Add(id)
                                                   grid.BSDeleteIDOK(id, i)
                                               End Sub
                   dgv.Rows(0).Cells("CheckU").Value = True
                   dgv.Rows(2).Cells("CheckU").Value = True
                   AnsweringOK(Sub() Find(Of Button)(grid, "BsButton9").PerformClick())
                   Assert.Equal({28L, 26L}, deleted)
                   Assert.Equal(48L, grid.SumNumber)
                   Find(Of Button)(grid, "BsButton1").PerformClick()
                   Find(Of Button)(grid, "BsButton2").PerformClick()
                   Assert.Equal({"27", "29"}, {firstId(), dgv.Rows(1).Cells("ID").Value.ToString()})

                   ' A sorted page deletes the ticked row's own data.
                   dgv.Sort(dgv.Columns("Name"), ComponentModel.ListSortDirection.Descending)
                   dgv.Rows(0).Cells("CheckU").Value = True
                   AnsweringOK(Sub() Find(Of Button)(grid, "BsButton9").PerformClick())
                   Find(Of Button)(grid, "BsButton1").PerformClick()
                   Find(Of Button)(grid, "BsButton2").PerformClick()
                   Assert.Equal({28L, 26L, 50L}, deleted)
                   Assert.Equal({"27", "49"}, {firstId(), dgv.Rows(dgv.Rows.Count - 1).Cells("ID").Value.ToString()})
               End Sub, grid)
    End Sub

    <Fact>
    Public Sub GridBPagesUnderItsSectionAndHandsBackTickedRows()
        BSini.WriteINI("GridB", "PAGENUMBER", "20")
        Dim grid As New BS2020DataGridViewB With {.Dock = DockStyle.Fill, .BSTABLE = "GridB", .BSTableStyle = BS2020DataGridViewB.TableStyle.Ddefault}
        OnForm(Sub(f)
                   grid.AddSetData(Table(50, "数据ID", "数据题目", "数据答案", "数据题型", "数据难度", "数据章节"))
                   Dim dgv = Find(Of DataGridView)(grid, "DataGridView1")
                   Assert.Equal(20, dgv.Rows.Count)
                   Find(Of Button)(grid, "BsButton2").PerformClick()
                   Assert.Equal("21", dgv.Rows(0).Cells("数据ID").Value.ToString())
                   Assert.Equal(3L, grid.SumPage)
                   dgv.Rows(0).Cells("XUANZHOng").Value = True
                   dgv.Rows(2).Cells("XUANZHOng").Value = True
                   Dim ids() As Long = Nothing, timu() As String = Nothing, daan() As String = Nothing
                   Dim tixing() As String = Nothing, nandu() As String = Nothing, zhangjie() As String = Nothing
                   grid.BSGetData(ids, timu, daan, tixing, nandu, zhangjie)
                   Assert.Equal({21L, 23L}, ids)
                   Assert.Equal({"数据题目21", "数据题目23"}, timu)
                   Assert.Equal({"数据章节21", "数据章节23"}, zhangjie)
               End Sub, grid)
    End Sub

    <Fact>
    Public Sub GridAShowsTicksAndDeletesRows()
        Dim grid As New BS2020DataGridViewA With {.Dock = DockStyle.Fill, .BSTableStyle = BS2020DataGridViewA.TableStyle.Ddefault}
        OnForm(Sub(f)
                   grid.AddSetData(Table(5, "idDLb", "Name"))
                   Dim dgv = Find(Of DataGridView)(grid, "DataGridView1")
                   Dim rowCount = Find(Of Control)(grid, "BsButton4")
                   Dim ticks = Function() Enumerable.Range(0, dgv.Rows.Count).Select(Function(i) Convert.ToBoolean(dgv.Rows(i).Cells("CheckBoxField").Value)).ToArray()
                   Assert.Equal("5 Row", rowCount.Text)
                   Assert.Equal("3", dgv.Rows(2).Cells("idDLb").Value.ToString())
                   dgv.Rows(1).Cells("CheckBoxField").Value = True
                   Find(Of Button)(grid, "BsButton8").PerformClick()
                   Assert.Equal({True, False, True, True, True}, ticks())
                   Find(Of Button)(grid, "BsButton7").PerformClick()
                   Assert.Equal({True, True, True, True, True}, ticks())
                   ' A click on a column header (row -1, as Windows Forms hands it on) ticks no row.
                   dgv.CurrentCell = dgv.Rows(1).Cells(1)
                   GetType(BS2020DataGridViewA).GetMethod("DataGridView1_CellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, {dgv, New DataGridViewCellEventArgs(1, -1)})
                   Assert.Equal({True, True, True, True, True}, ticks())
                   Find(Of Button)(grid, "BsButton8").PerformClick()
                   dgv.Rows(1).Cells("CheckBoxField").Value = True
                   dgv.Rows(3).Cells("CheckBoxField").Value = True

                   Dim deleted As New List(Of Long)
                   AddHandler grid.BSDeleteID, Sub(id, i)
                                                   deleted.Add(id)
                                                   grid.BSDeleteIDOK(id, i)
                                               End Sub
                   AnsweringOK(Sub() Find(Of Button)(grid, "BsButton9").PerformClick())
                   Assert.Equal({4L, 2L}, deleted)
                   Assert.Equal("3 Row", rowCount.Text)
               End Sub, grid)
    End Sub

    <Fact>
    Public Sub DroppingARowOnAnotherMovesItsDataThere()
        BSini.WriteINI("System", "PageTest", "10")
        Dim a As New BS2020DataGridViewA With {.Size = New Size(600, 200), .BSTuoDongRow = True, .BSTableStyle = BS2020DataGridViewA.TableStyle.Ddefault}
        Dim paged As New BS2020DataGridView With {.Location = New Point(0, 220), .Size = New Size(600, 240), .BSTuoDongRow = True, .BSTableStyle = BS2020DataGridView.TableStyle.Ddefault}
        Dim b As New BS2020DataGridViewB With {.Location = New Point(620, 0), .Size = New Size(600, 240), .BSTuoDongRow = True, .BSTABLE = "GridB", .BSTableStyle = BS2020DataGridViewB.TableStyle.Ddefault}
        OnForm(Sub(f)
                   a.AddSetData(Table(5, "idDLb", "Name"))
                   paged.AddSetData(Table(5, "ID", "Name"))
                   b.AddSetData(Table(5, "数据ID", "数据题目"))
                   For Each g In {New With {.Grid = CType(a, Control), .Id = "idDLb"}, New With {.Grid = CType(paged, Control), .Id = "ID"}, New With {.Grid = CType(b, Control), .Id = "数据ID"}}
                       Dim dgv = Find(Of DataGridView)(g.Grid, "DataGridView1")
                       Dim r As Rectangle = dgv.RectangleToScreen(dgv.GetRowDisplayRectangle(3, False))
                       Raise(dgv, "OnDragDrop", New DragEventArgs(New DataObject(dgv.Rows(0)), 0, r.X + 5, r.Y + r.Height \ 2, DragDropEffects.All, DragDropEffects.Move))
                       Pump()
                       Assert.Equal({"2", "3", "4", "1", "5"}, Enumerable.Range(0, 5).Select(Function(i) dgv.Rows(i).Cells(g.Id).Value.ToString()))
                       Assert.True(dgv.Rows(3).Selected)
                   Next
               End Sub, a, paged, b)
    End Sub

    <Fact>
    Public Sub TextBoxRaisesDownEnterAndFiltersByInputType()
        Dim box As New BSTextBox With {.InputType = BSTextBox.EditType.BSCurrency}
        OnForm(Sub(f)
                   Dim entered As Boolean
                   AddHandler box.DownEnter, Sub() entered = True
                   PressEnter(box)
                   Assert.True(entered)
                   Dim inner = box.Controls.OfType(Of TextEdit).First()
                   Assert.True(Accepts(inner, "5"c))
                   Assert.False(Accepts(inner, "-"c))
                   Assert.False(Accepts(inner, "a"c))
               End Sub, box)
    End Sub
End Class
