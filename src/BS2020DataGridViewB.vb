' Shows a DataTable one page at a time in DataGridView1. AddSetData keeps the whole table and
' ShowPageAndNumber works out the row and page totals. The CurrentPage setter then binds one page
' slice through ShowDataGridView, together with an unbound tick-box column. The page size is
' clamped to at least 10 and read from and written to the INI section named by BSTABLE; a change
' recomputes the totals and re-shows the current page, clamped to the new last page. The paging
' buttons and text boxes only assign CurrentPage or PageNumber, so all paging runs through those
' two setters. BSTableStyle applies one of two fixed presets, BSGetData reads back the ticked rows
' of the shown page, BSTuoDongRow enables reordering rows by dragging their headers, and the Paint
' handler draws optional border lines.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

' 自定义表格控件
Public Class BS2020DataGridViewB
    ''' <summary>
    ''' 设置
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum TableStyle
        ''' <summary>
        ''' None does nothing in SetTableStyle, so it neither styles the grid nor undoes a preset
        ''' applied earlier.
        ''' </summary>
        None
        ''' <summary>
        ''' 默认
        ''' </summary>
        ''' <remarks></remarks>
        Ddefault
        ''' <summary>
        ''' Web
        ''' </summary>
        ''' <remarks></remarks>
        WEB
    End Enum
    Private _BSTableStyle As TableStyle
    ''' <summary>
    ''' Holds every row from the last AddSetData. Each page is sliced from it, and its row count
    ''' drives SumNumber and SumPage.
    ''' </summary>
    Private myDataTable As New DataTable
    ''' <summary>
    ''' Starts at 1. Code sets it to 0 when the next CurrentPage assignment must count as a change,
    ''' because that setter does nothing when the value is unchanged.
    ''' </summary>
    Private _CurrentPage As Long = 1
    ''' <summary>
    ''' Page size. It is 0 until first assigned, and after that the PageNumber setter keeps it at 10
    ''' or more. ShowPageAndNumber divides by it, so it must be assigned before totals are computed
    ''' over a non-empty table, or the decimal division throws.
    ''' </summary>
    Private _PageNumber As Long = 0
    Private _SumPage As Long = 0
    Private _SumNumber As Long
    ''' <summary>
    ''' Backing value for BSTuoDongRow; every drag-and-drop handler below does nothing while it is
    ''' False.
    ''' </summary>
    Private _BSTuoDongRow As Boolean = False
    ''' <summary>
    ''' 设置
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("表格外观类型.")> <DefaultValue(TableStyle.None)> <Category("BSProperty")>
    Public Property BSTableStyle() As TableStyle
        Get
            Return _BSTableStyle
        End Get
        Set(ByVal value As TableStyle)
            _BSTableStyle = value
            ' The field is stored first because SetTableStyle reads the property, not the value
            ' argument.
            SetTableStyle()
        End Set
    End Property
    ''' <summary>
    ''' Applies a fixed set of grid properties for each style, without resetting anything first.
    ''' Settings that only the earlier preset touched stay in place: full-row selection and
    ''' horizontal-only borders from WEB remain after switching to Ddefault.
    ''' </summary>
    Private Sub SetTableStyle()
        Select Case BSTableStyle
            Case TableStyle.None

            Case TableStyle.Ddefault
                Dim dataGridViewCellStyle1 As New DataGridViewCellStyle
                Dim dataGridViewCellStyle2 As New DataGridViewCellStyle
                Dim dataGridViewCellStyle3 As New DataGridViewCellStyle
                Dim dataGridViewCellStyle4 As New DataGridViewCellStyle
                ' Both presets make the grid read-only and disallow adding or deleting rows. This
                ' is why ticks are flipped by the CellClick handler rather than by the grid
                ' itself.
                DataGridView1.AllowUserToAddRows = False
                DataGridView1.AllowUserToDeleteRows = False
                dataGridViewCellStyle1.BackColor = Color.FromArgb(248, 248, 248)
                dataGridViewCellStyle1.SelectionBackColor = Color.FromArgb(105, 210, 205)
                DataGridView1.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle1
                DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                DataGridView1.BackgroundColor = Color.White
                DataGridView1.BorderStyle = BorderStyle.None
                DataGridView1.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                dataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleLeft
                dataGridViewCellStyle2.BackColor = Color.FromArgb(248, 248, 248)
                dataGridViewCellStyle2.Font = New Font("微软雅黑", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte))
                dataGridViewCellStyle2.ForeColor = SystemColors.WindowText
                dataGridViewCellStyle2.SelectionBackColor = Color.FromArgb(105, 210, 205)
                dataGridViewCellStyle2.SelectionForeColor = SystemColors.HighlightText
                dataGridViewCellStyle2.WrapMode = DataGridViewTriState.[True]
                DataGridView1.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle2
                DataGridView1.ColumnHeadersHeight = 30
                DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                dataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleLeft
                dataGridViewCellStyle3.BackColor = SystemColors.Window
                dataGridViewCellStyle3.Font = New Font("微软雅黑", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
                dataGridViewCellStyle3.ForeColor = SystemColors.ControlText
                dataGridViewCellStyle3.SelectionBackColor = Color.FromArgb(105, 210, 205)
                dataGridViewCellStyle3.SelectionForeColor = SystemColors.HighlightText
                dataGridViewCellStyle3.WrapMode = DataGridViewTriState.[False]
                DataGridView1.DefaultCellStyle = dataGridViewCellStyle3
                DataGridView1.Dock = DockStyle.Fill
                DataGridView1.EnableHeadersVisualStyles = False
                DataGridView1.GridColor = Color.FromArgb(223, 223, 223)
                DataGridView1.Location = New Point(1, 0)
                DataGridView1.Name = "DataGridView1"
                DataGridView1.ReadOnly = True
                DataGridView1.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                dataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleLeft
                dataGridViewCellStyle4.BackColor = Color.FromArgb(248, 248, 248)
                dataGridViewCellStyle4.Font = New Font("微软雅黑", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
                dataGridViewCellStyle4.ForeColor = SystemColors.WindowText
                dataGridViewCellStyle4.SelectionBackColor = Color.FromArgb(105, 210, 205)
                dataGridViewCellStyle4.SelectionForeColor = SystemColors.HighlightText
                dataGridViewCellStyle4.WrapMode = DataGridViewTriState.[True]
                DataGridView1.RowHeadersDefaultCellStyle = dataGridViewCellStyle4
                DataGridView1.RowHeadersWidth = 60
                DataGridView1.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                ' RowTemplate affects rows created from now on, so the new height shows from the
                ' next binding in ShowDataGridView.
                DataGridView1.RowTemplate.Height = 28
            ' Compared with Ddefault, WEB uses taller headers (50) and rows (45), horizontal-only
            ' cell borders, user column reordering and full-row selection.
            Case TableStyle.WEB
                Dim DataGridViewCellStyle5 As New DataGridViewCellStyle
                Dim DataGridViewCellStyle6 As New DataGridViewCellStyle
                Dim DataGridViewCellStyle7 As New DataGridViewCellStyle
                Dim DataGridViewCellStyle8 As New DataGridViewCellStyle
                Dim DataGridViewCellStyle9 As New DataGridViewCellStyle
                DataGridView1.AllowUserToAddRows = False
                DataGridView1.AllowUserToDeleteRows = False
                DataGridView1.AllowUserToOrderColumns = True
                DataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridViewCellStyle5.BackColor = Color.White
                DataGridViewCellStyle5.Font = New Font("微软雅黑", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
                DataGridViewCellStyle5.ForeColor = Color.FromArgb(45, 45, 45)
                DataGridViewCellStyle5.SelectionBackColor = Color.FromArgb(230, 247, 255)
                DataGridViewCellStyle5.SelectionForeColor = Color.FromArgb(45, 45, 45)
                DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
                DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                DataGridView1.BackgroundColor = Color.White
                DataGridView1.BorderStyle = BorderStyle.None
                DataGridView1.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
                DataGridView1.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
                DataGridViewCellStyle6.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridViewCellStyle6.BackColor = Color.FromArgb(250, 250, 250)
                DataGridViewCellStyle6.Font = New Font("微软雅黑", 10.0!)
                DataGridViewCellStyle6.ForeColor = Color.Black
                DataGridViewCellStyle6.SelectionBackColor = Color.FromArgb(230, 247, 255)
                DataGridViewCellStyle6.SelectionForeColor = Color.Black
                DataGridViewCellStyle6.WrapMode = DataGridViewTriState.[True]
                DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
                DataGridView1.ColumnHeadersHeight = 50
                DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                DataGridViewCellStyle7.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridViewCellStyle7.BackColor = SystemColors.Window
                DataGridViewCellStyle7.Font = New Font("微软雅黑", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
                DataGridViewCellStyle7.ForeColor = Color.FromArgb(45, 45, 45)
                DataGridViewCellStyle7.SelectionBackColor = Color.FromArgb(230, 247, 255)
                DataGridViewCellStyle7.SelectionForeColor = Color.FromArgb(45, 45, 45)
                DataGridViewCellStyle7.WrapMode = DataGridViewTriState.[False]
                DataGridView1.DefaultCellStyle = DataGridViewCellStyle7
                DataGridView1.Dock = DockStyle.Fill
                DataGridView1.EnableHeadersVisualStyles = False
                DataGridView1.GridColor = Color.FromArgb(232, 232, 232)
                DataGridView1.Location = New Point(1, 0)
                DataGridView1.Name = "DataGridView1"
                DataGridView1.ReadOnly = True
                DataGridView1.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                DataGridViewCellStyle8.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridViewCellStyle8.BackColor = Color.FromArgb(250, 250, 250)
                DataGridViewCellStyle8.Font = New Font("微软雅黑", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
                DataGridViewCellStyle8.ForeColor = Color.FromArgb(45, 45, 45)
                DataGridViewCellStyle8.SelectionBackColor = Color.FromArgb(230, 247, 255)
                DataGridViewCellStyle8.SelectionForeColor = Color.FromArgb(45, 45, 45)
                DataGridViewCellStyle8.WrapMode = DataGridViewTriState.[True]
                DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
                DataGridView1.RowHeadersWidth = 60
                DataGridView1.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                DataGridViewCellStyle9.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridViewCellStyle9.BackColor = Color.White
                DataGridViewCellStyle9.Font = New Font("微软雅黑", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
                DataGridViewCellStyle9.ForeColor = Color.FromArgb(45, 45, 45)
                DataGridViewCellStyle9.SelectionBackColor = Color.FromArgb(230, 247, 255)
                DataGridViewCellStyle9.SelectionForeColor = Color.FromArgb(45, 45, 45)
                DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle9
                DataGridView1.RowTemplate.Height = 45
                DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        End Select

    End Sub
    ''' <summary>
    ''' INI section under which the page size is kept; the host sets it.
    ''' </summary>
    Public Property BSTABLE As String
    ''' <summary>
    ''' 将Datatable加入控件显示
    ''' </summary>
    Public Sub AddSetData(ByVal sender As DataTable)
        ' Unbinding and clearing columns first drops the previous tick-box column and bound
        ' columns before the new table arrives.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        ' myDataTable is replaced before any totals are computed, since ShowPageAndNumber counts
        ' its rows. The explicit ShowPageAndNumber call below is needed because assigning
        ' PageNumber only recomputes totals when the size actually changes.
        myDataTable = BSTools.GetTableToTable(sender)
        '换页
        PageNumber = Val(BSini.GetINI(BSTABLE, "PAGENUMBER")).ToString
        '总页数
        Call ShowPageAndNumber()
        ' Zeroing the field makes the CurrentPage setter treat 1 as a change, so page 1 is bound
        ' even if it was already shown. If the table is empty, SumPage is 0: nothing is bound and
        ' the page label shows 0.
        _CurrentPage = 0
        CurrentPage = 1
    End Sub
    ''' <summary>
    ''' 当前页码
    ''' </summary>
    Public Property CurrentPage As Long
        Set(ByVal value As Long)
            ' Equal values are ignored entirely, label included. Values from 1 to SumPage are
            ' shown, larger values clamp to the last page, and zero or negative values are
            ' ignored. For example, with SumPage 5 and page 5 shown, Next asks for 6, which clamps
            ' to 5 and rebinds nothing.
            If _CurrentPage <> value Then
                ' With no rows, SumPage is 0, so nothing is bound and _CurrentPage keeps its old
                ' value, which may be the 0 set by a caller.
                If SumPage > 0 Then
                    If value > 0 And value <= SumPage Then
                        _CurrentPage = value
                        ShowDataGridView(_CurrentPage)
                    ElseIf value > 0 And value > SumPage Then
                        If _CurrentPage <> SumPage Then
                            _CurrentPage = SumPage
                            ShowDataGridView(_CurrentPage)
                        End If
                    End If

                End If
                ' The label is rewritten whenever the requested value differed, even if the
                ' request was ignored or clamped, so it always shows the page actually kept.
                BsButton3.Text = _CurrentPage.ToString
            End If
        End Set
        Get
            Return _CurrentPage
        End Get
    End Property
    ''' <summary>
    ''' 每页个数
    ''' </summary>
    Public Property PageNumber As Long
        Set(ByVal value As Long)
            ' For example, 5 becomes 10 while 25 stays 25, so every later division in
            ' ShowPageAndNumber has a divisor of at least 10.
            If value < 10 Then value = 10
            If _PageNumber <> value Then
                _PageNumber = value
                ' Totals must be recomputed before re-showing, because the CurrentPage setter
                ' clamps against SumPage. Example: 95 rows shown on page 8 at 10 per page;
                ' switching to 20 gives ceiling(95 / 20) = 5 pages, so page 8 clamps to 5.
                ShowPageAndNumber()
                Dim page As Long = _CurrentPage
                ' Zeroing forces the setter to rebind the same page number with the new slice
                ' size.
                _CurrentPage = 0
                CurrentPage = page
            End If
        End Set
        Get
            Return _PageNumber
        End Get
    End Property
    ''' <summary>
    ''' 总页数
    ''' </summary>
    Public Property SumPage As Long
        Set(ByVal value As Long)
            _SumPage = value
        End Set
        Get
            Return _SumPage
        End Get
    End Property
    ''' <summary>
    ''' 总数
    ''' </summary>
    Public Property SumNumber As Long
        Set(ByVal value As Long)
            _SumNumber = value
        End Set
        Get
            Return _SumNumber
        End Get
    End Property
    ''' <summary>
    ''' 转到页数
    ''' </summary>
    Private Sub BsTextBox2_DownEnter(sender As Object, e As EventArgs) Handles BsTextBox2.DownEnter
        ' Val gives 0 for non-numeric text, which the setter raises to 10. The INI then receives
        ' the clamped value read back from PageNumber, so the stored size is never below 10.
        PageNumber = Val(BsTextBox2.Text)
        BSini.WriteINI(BSTABLE, "PAGENUMBER", PageNumber.ToString)
    End Sub
    ''' <summary>
    ''' 转到页数GO
    ''' </summary>
    Private Sub BsButton5_Click(sender As Object, e As EventArgs) Handles BsButton5.Click
        ' Val gives 0 for non-numeric text, which the CurrentPage setter ignores; a number past
        ' the last page goes to the last page.
        CurrentPage = Val(BsTextBox1.Text)
    End Sub
    ''' <summary>
    ''' 显示页数和总个数
    ''' </summary>
    Private Sub ShowPageAndNumber()
        ' The row count is taken from myDataTable each time, so callers only need to replace the
        ' table before calling.
        SumNumber = myDataTable.Rows.Count
        ' An empty table sets SumPage to 0, which makes the CurrentPage setter skip binding.
        ' Otherwise Ceiling of the decimal quotient rounds a partial page up: 95 rows at 20 per
        ' page give 4.75, so 5 pages and the label 共 5 页 | 共 95 条.
        If SumNumber = 0 Then
            BsButton4.Text = "共 0 页 | 共 0 条"
            SumPage = 0
        Else
            '总页数
            SumPage = Math.Ceiling(CDec(SumNumber) / CDec(PageNumber))
            BsButton4.Text = "共 " & (SumPage).ToString & " 页 | 共 " & (SumNumber).ToString & " 条"
        End If
    End Sub
    ''' <summary>
    ''' 显示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowDataGridView(ByVal index As Long)
        ' Columns are cleared on every call so the tick-box column is never added twice; as a
        ' result, ticks do not survive a page change.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        '调用自定义列
        '翻页
        Call fuxuankuan()
        ' The tick-box column is added before binding, so it sits at index 0 ahead of the
        ' generated columns. The slice starts at (index - 1) * PageNumber: page 3 at 20 per page
        ' starts at row 40 and asks for 20 rows, with SumNumber passed as the total.
        DataGridView1.DataSource = BSTools.GetTableToTable(myDataTable, CInt((index - 1) * PageNumber), CInt(PageNumber), CInt(SumNumber))
        ' Column 0 is the tick box, column 1 (the first bound column) is hidden and column 2 gets
        ' half the control width. The empty Catch skips these settings when the page has fewer
        ' columns.
        Try
            DataGridView1.Columns(0).Width = 38
            DataGridView1.Columns(1).Visible = False
            DataGridView1.Columns(2).Width = Me.Width / 2
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' 向下
    ''' </summary>
    Private Sub BsButton2_Click(sender As Object, e As EventArgs) Handles BsButton2.Click
        ' At the last page the setter clamps the larger value back, so no bounds check is needed
        ' here.
        CurrentPage = CurrentPage + 1
    End Sub
    ''' <summary>
    ''' 向上
    ''' </summary>
    Private Sub BsButton1_Click(sender As Object, e As EventArgs) Handles BsButton1.Click
        ' On page 1 this asks for 0, which the CurrentPage setter ignores.
        CurrentPage = CurrentPage - 1
    End Sub
    ''' <summary>
    ''' 读取上次停留页数
    ''' </summary>
    Private Sub BS2020DataGridViewB_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The text box and the page size both come from the same INI key in section BSTABLE, so
        ' BSTABLE must be set before the control loads. At this point myDataTable is still empty,
        ' so nothing is bound.
        BsTextBox2.Text = Val(BSini.GetINI(BSTABLE, "PAGENUMBER")).ToString
        PageNumber = Val(BSini.GetINI(BSTABLE, "PAGENUMBER"))
    End Sub
    ''' <summary>
    ''' 全选
    ''' </summary>
    Private Sub BsButton7_Click(sender As Object, e As EventArgs) Handles BsButton7.Click
        '总行数

        Dim num As Integer = DataGridView1.Rows.Count
        Dim i As Integer
        ' Only rows of the current page exist in the grid, so select-all covers that page only. An
        ' unset cell reads as False through Convert.ToBoolean and is ticked.
        For i = 0 To num - 1
            Dim checkCell As DataGridViewCheckBoxCell = DataGridView1.Rows(i).Cells("XUANZHOng")
            '获取单元格的值
            Dim value As Boolean = Convert.ToBoolean(checkCell.Value)
            If value = False Then
                checkCell.Value = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' 反选
    ''' </summary>
    Private Sub BsButton8_Click(sender As Object, e As EventArgs) Handles BsButton8.Click
        '总行数

        Dim num As Integer = DataGridView1.Rows.Count
        Dim i As Integer
        ' Flips the tick of each shown row; like select-all, it covers only the current page.
        For i = 0 To num - 1
            Dim checkCell As DataGridViewCheckBoxCell = DataGridView1.Rows(i).Cells("XUANZHOng")
            '获取单元格的值
            Dim value As Boolean = Convert.ToBoolean(checkCell.Value)
            checkCell.Value = Not checkCell.Value
        Next
    End Sub
    ''' <summary>
    ''' 添加复选列
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fuxuankuan()
        ' The column is unbound (empty DataPropertyName), so its values live only in the grid.
        ' Every other handler finds it by the name XUANZHOng.
        Dim colm As New DataGridViewCheckBoxColumn()
        colm.HeaderText = "√"
        colm.Name = "XUANZHOng"
        colm.TrueValue = True
        colm.FalseValue = False
        colm.DataPropertyName = ""
        DataGridView1.Columns.Add(colm)

    End Sub
    ''' <summary>
    ''' 是否可以拖动行来交换数据
    ''' </summary>
    <Description("是否可以拖动行来交换数据.")> <Category("BSProperty")>
    Public Property BSTuoDongRow As Boolean
        Get
            Return _BSTuoDongRow
        End Get
        Set(ByVal value As Boolean)
            _BSTuoDongRow = value
            ' AllowDrop follows the flag, so with the flag False the grid refuses drops even
            ' before the handlers check it.
            DataGridView1.AllowDrop = _BSTuoDongRow
        End Set
    End Property

    ''' <summary>
    ''' Target row index of the last drop.
    ''' </summary>
    Private selectionIdx As Integer = 0
    Private Sub DataGridView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter
        If BSTuoDongRow Then
            ' Without a Move effect the drop is refused and DragDrop never runs.
            e.Effect = DragDropEffects.Move
        End If
    End Sub
    Private Sub DataGridView1_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseMove
        If BSTuoDongRow Then
            ' Only a left-button move over a row header (column -1, row 0 or above) starts a drag.
            ' The DataGridViewRow itself is the drag data that DragDrop reads back.
            If e.Clicks < 2 AndAlso e.Button = MouseButtons.Left Then
                If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 Then
                    DataGridView1.DoDragDrop(DataGridView1.Rows(e.RowIndex), DragDropEffects.Move)
                End If
            End If
        End If
    End Sub

    Private Sub DataGridView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop
        If BSTuoDongRow Then
            ' e.X and e.Y are screen coordinates, which is why GetRowFromPoint compares against
            ' screen rectangles. A drop outside every displayed row gives -1 and is ignored.
            Dim idx As Integer = Me.GetRowFromPoint(e.X, e.Y)
            If idx < 0 Then Return
            If e.Data.GetDataPresent(GetType(DataGridViewRow)) Then
                Dim rowToMove As DataGridViewRow = CType(e.Data.GetData(GetType(DataGridViewRow)), DataGridViewRow)
                ' The row's data moves within the bound table. The target index is taken before the
                ' removal, so it refers to the list as it was before the row left.
                Dim table As DataTable = DataGridView1.DataSource
                Dim moved As DataRow = table.NewRow()
                moved.ItemArray = table.Rows(rowToMove.Index).ItemArray
                ' The grid row index is used as the table row index, so the two orders must match.
                ' With rows A to G, dragging C (2) onto F (5) removes C and inserts at 5, giving A
                ' B D E F C G; dragging F onto C gives A B F C D E G.
                table.Rows.RemoveAt(rowToMove.Index)
                selectionIdx = idx
                table.Rows.InsertAt(moved, idx)
                ' Clears the first cell's selection and selects the whole target row, so the moved
                ' row is highlighted.
                DataGridView1.Rows(0).Cells(0).Selected = False
                DataGridView1.Rows(idx).Selected = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Scans the rows in order and returns the first whose display rectangle, converted to screen
    ''' coordinates, contains the point. Rows not on screen have an empty rectangle and never match.
    ''' With dragging off, the function ends without a Return, so VB yields 0.
    ''' </summary>
    Private Function GetRowFromPoint(ByVal x As Integer, ByVal y As Integer) As Integer
        If BSTuoDongRow Then
            Dim iIdx As Integer
            For iIdx = 0 To DataGridView1.RowCount - 1
                Dim r As Rectangle = Me.DataGridView1.GetRowDisplayRectangle(iIdx, False)
                If DataGridView1.RectangleToScreen(r).Contains(x, y) Then
                    Return iIdx
                End If
            Next
            Return -1
        Else
        End If
    End Function
    ''' <summary>
    ''' 获取选择题目的相应信息
    ''' </summary>
    Public Sub BSGetData(ByRef mmid() As Long, ByRef mtimu() As String, ByRef mdaan() As String, ByRef mtixing() As String, ByRef mnandu() As String, ByRef mzhangjie() As String)
        ' For each ticked row, the six arrays grow by one with ReDim Preserve and are filled at
        ' the same index, so they stay aligned. With rows 0 and 3 ticked, each array ends with two
        ' items. With nothing ticked, the caller's arrays are left as they were. Only the current
        ' page is scanned, and the bound data must contain the six named columns read below, or
        ' the cell lookup fails.
        Dim count As Integer = 0
        Dim iIdx As Integer
        For iIdx = 0 To DataGridView1.RowCount - 1
            Dim checkCell As DataGridViewCheckBoxCell = DataGridView1.Rows(iIdx).Cells("XUANZHOng")
            '获取单元格的值
            Dim value As Boolean = Convert.ToBoolean(checkCell.Value)
            If value = True Then
                ReDim Preserve mmid(count)
                ReDim Preserve mtimu(count)
                ReDim Preserve mdaan(count)
                ReDim Preserve mtixing(count)
                ReDim Preserve mnandu(count)
                ReDim Preserve mzhangjie(count)
                ' Val parses the leading number of the ID text, and the result is stored as a
                ' Long.
                mmid(count) = Val(DataGridView1.Rows(iIdx).Cells("数据ID").Value.ToString)
                mtimu(count) = DataGridView1.Rows(iIdx).Cells("数据题目").Value.ToString
                mdaan(count) = DataGridView1.Rows(iIdx).Cells("数据答案").Value.ToString
                mtixing(count) = DataGridView1.Rows(iIdx).Cells("数据题型").Value.ToString
                mnandu(count) = DataGridView1.Rows(iIdx).Cells("数据难度").Value.ToString
                mzhangjie(count) = DataGridView1.Rows(iIdx).Cells("数据章节").Value.ToString
                count = count + 1
            End If


        Next
    End Sub
    ''' <summary>
    ''' 间隔线颜色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private _BSSegmentingLineColor As Color = Color.FromArgb(220, 220, 220)
    Public Property BSSegmentingLineColor() As Color
        Get
            Return _BSSegmentingLineColor
        End Get
        Set(ByVal value As Color)
            _BSSegmentingLineColor = value
            ' Invalidating makes the border lines repaint in the new colour.
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Flags for the four one-pixel border lines drawn in the Paint handler; each setter
    ''' invalidates so a change shows at once.
    ''' </summary>
    Private _BSFrameTop As Boolean = False
    Private _BSFrameButton As Boolean = False
    Private _BSFrameLeft As Boolean = False
    Private _BSFrameRight As Boolean = False

    Public Property BSFrameRight() As Boolean
        Get
            Return _BSFrameRight
        End Get
        Set(ByVal value As Boolean)
            _BSFrameRight = value
            Invalidate()
        End Set
    End Property

    Public Property BSFrameLeft() As Boolean
        Get
            Return _BSFrameLeft
        End Get
        Set(ByVal value As Boolean)
            _BSFrameLeft = value
            Invalidate()
        End Set
    End Property

    Public Property BSFrameButton() As Boolean
        Get
            Return _BSFrameButton
        End Get
        Set(ByVal value As Boolean)
            _BSFrameButton = value
            Invalidate()
        End Set
    End Property

    Public Property BSFrameTop() As Boolean
        Get
            Return _BSFrameTop
        End Get
        Set(ByVal value As Boolean)
            _BSFrameTop = value
            Invalidate()
        End Set
    End Property
    Private Sub BS2020DataGridViewB_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
        e.Graphics.CompositingQuality = CompositingQuality.HighQuality
        ' Lines end at Width - 1 and Height - 1 because those are the last pixel positions inside
        ' the control.
        If BSFrameTop Then
            Dim po1 As New Point(0, 0)
            Dim po2 As New Point(Me.Width - 1, 0)
            Dim p As New Pen(BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(p, po1, po2)
            ' Each pen is disposed right after its line is drawn, so no pen outlives the paint.
            p.Dispose()
        End If

        ' BSFrameButton controls the bottom edge.
        If BSFrameButton Then

            Dim po1 As New Point(0, Me.Height - 1)
            Dim po2 As New Point(Me.Width - 1, Me.Height - 1)
            Dim p As New Pen(BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(p, po1, po2)
            p.Dispose()
        End If

        If BSFrameLeft Then
            Dim po1 As New Point(0, 0)
            Dim po2 As New Point(0, Me.Height - 1)
            Dim p As New Pen(BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(p, po1, po2)
            p.Dispose()
        End If

        If BSFrameRight Then
            Dim po1 As New Point(Me.Width - 1, 0)
            Dim po2 As New Point(Me.Width - 1, Me.Height - 1)
            Dim p As New Pen(BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(p, po1, po2)
            p.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The grid is ReadOnly, so clicking a checkbox does not change it by itself; this handler
    ''' toggles the tick of the clicked row on a click in any cell. The Try absorbs a click on a
    ''' column header (row -1) and the case where there is no checkbox column.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try
            Dim i As Integer = e.RowIndex

            Dim checkCell As DataGridViewCheckBoxCell = DataGridView1.Rows(i).Cells("XUANZHOng")
            ' ShowDataGridView recreates the tick-box column on every rebind, so a tick set here
            ' lasts only until the page, the page size or the data changes.
            checkCell.Value = Not checkCell.Value
        Catch ex As Exception

        End Try

    End Sub
End Class
