' Shows a DataTable one page at a time in DataGridView1, with page buttons, an optional check-box
' column for select all, invert and delete, and optional drag reordering of rows. AddSetData
' stores the table in myDataTable, and ShowPageAndNumber derives the row and page totals from it.
' Every page change passes through the CurrentPage setter, which clamps the page and calls
' ShowDataGridView to bind that page's slice. The page size is read from and written to an INI
' entry keyed by the parent form's caption, so the control must sit on a form.
Imports System.ComponentModel
Imports DalnoNix.BS.CG.WindowUI
Imports DalnoNix.BSini

Public Class BS2020DataGridView

    '外观表格样式.
    Public Enum TableStyle
        ''' <summary>
        ''' Applies nothing, because SetTableStyle has no case for it, so the grid keeps whatever
        ''' look it already has.
        ''' </summary>
        None
        Ddefault
        WEB
    End Enum

    '属性,表格样式.
    <Category("BSProperty"), Description("表格外观类型."), DefaultValue(0)> Public Property BSTableStyle() As TableStyle
        Set(ByVal value As TableStyle)
            _BSTableStyle = value
            ' The style is applied on every set. Switching from WEB to Ddefault leaves the
            ' properties that only WEB sets, such as SelectionMode, CellBorderStyle and
            ' RowsDefaultCellStyle, as WEB left them.
            Call SetTableStyle()
        End Set
        Get
            Return _BSTableStyle
        End Get
    End Property
    Private _BSTableStyle As TableStyle

    '设置表格样式.
    Private Sub SetTableStyle()
        Select Case BSTableStyle
            Case TableStyle.Ddefault
                ' Gives a read-only grid with filling columns, light grey alternating rows and
                ' header, a 30-pixel header and 28-pixel rows, with user add and delete of rows
                ' turned off.
                Dim alternatingStyle As New DataGridViewCellStyle()
                Dim Headstyle As New DataGridViewCellStyle
                Dim celStyle As New DataGridViewCellStyle
                Dim celStyle2 As New DataGridViewCellStyle
                DataGridView1.AllowUserToAddRows = False
                DataGridView1.AllowUserToDeleteRows = False
                alternatingStyle.BackColor = Color.FromArgb(248, 248, 248)
                alternatingStyle.SelectionBackColor = Color.FromArgb(105, 210, 205)
                DataGridView1.AlternatingRowsDefaultCellStyle = alternatingStyle
                DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                DataGridView1.BackgroundColor = Color.White
                DataGridView1.BorderStyle = BorderStyle.None
                DataGridView1.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                Headstyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                Headstyle.BackColor = Color.FromArgb(248, 248, 248)
                Headstyle.Font = New Font("微软雅黑", 9, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte))
                Headstyle.ForeColor = SystemColors.WindowText
                Headstyle.SelectionBackColor = Color.FromArgb(105, 210, 205)
                Headstyle.SelectionForeColor = SystemColors.HighlightText
                Headstyle.WrapMode = DataGridViewTriState.True
                DataGridView1.ColumnHeadersDefaultCellStyle = Headstyle
                DataGridView1.ColumnHeadersHeight = 30
                DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                celStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                celStyle.BackColor = SystemColors.Window
                celStyle.Font = New Font("微软雅黑", 9, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
                celStyle.ForeColor = SystemColors.ControlText
                celStyle.SelectionBackColor = Color.FromArgb(105, 210, 205)
                celStyle.SelectionForeColor = SystemColors.HighlightText
                celStyle.WrapMode = DataGridViewTriState.False
                DataGridView1.DefaultCellStyle = celStyle
                DataGridView1.Dock = DockStyle.Fill
                ' With header visual styles on, the header cell colours set above would not show,
                ' so they are turned off.
                DataGridView1.EnableHeadersVisualStyles = False
                DataGridView1.GridColor = Color.FromArgb(223, 223, 223)
                DataGridView1.Location = New System.Drawing.Point(1, 0)
                DataGridView1.Name = "DataGridView1"
                DataGridView1.ReadOnly = True
                DataGridView1.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                celStyle2.Alignment = DataGridViewContentAlignment.MiddleLeft
                celStyle2.BackColor = Color.FromArgb(248, 248, 248)
                celStyle2.Font = New Font("微软雅黑", 9, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
                celStyle2.ForeColor = SystemColors.WindowText
                celStyle2.SelectionBackColor = Color.FromArgb(105, 210, 205)
                celStyle2.SelectionForeColor = SystemColors.HighlightText
                celStyle2.WrapMode = DataGridViewTriState.True
                DataGridView1.RowHeadersDefaultCellStyle = celStyle2
                DataGridView1.RowHeadersWidth = 60
                DataGridView1.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                ' The template height applies to rows created after this point, which includes
                ' every page that ShowDataGridView binds later.
                DataGridView1.RowTemplate.Height = 28
            ' Gives a flat list look: horizontal separators only, no column header border, a
            ' 50-pixel header, 45-pixel rows and full-row selection, and the user may reorder
            ' columns.
            Case TableStyle.WEB
                Dim celStyle0 As New DataGridViewCellStyle
                Dim Headstyle As New DataGridViewCellStyle
                Dim celStyle As New DataGridViewCellStyle
                Dim celStyle2 As New DataGridViewCellStyle
                Dim celStyle3 As New DataGridViewCellStyle
                DataGridView1.AllowUserToAddRows = False
                DataGridView1.AllowUserToDeleteRows = False
                DataGridView1.AllowUserToOrderColumns = True
                celStyle0.Alignment = DataGridViewContentAlignment.MiddleLeft
                celStyle0.BackColor = Color.White
                celStyle0.Font = New Font("微软雅黑", 9, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
                celStyle0.ForeColor = Color.FromArgb(45, 45, 45)
                celStyle0.SelectionBackColor = Color.FromArgb(230, 247, 255)
                celStyle0.SelectionForeColor = Color.FromArgb(45, 45, 45)
                DataGridView1.AlternatingRowsDefaultCellStyle = celStyle0
                DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                DataGridView1.BackgroundColor = Color.White
                DataGridView1.BorderStyle = BorderStyle.None
                DataGridView1.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
                DataGridView1.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
                Headstyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                Headstyle.BackColor = Color.FromArgb(250, 250, 250)
                Headstyle.Font = New Font("微软雅黑", 10)
                Headstyle.ForeColor = Color.Black
                Headstyle.SelectionBackColor = Color.FromArgb(230, 247, 255)
                Headstyle.SelectionForeColor = Color.Black
                Headstyle.WrapMode = DataGridViewTriState.True
                DataGridView1.ColumnHeadersDefaultCellStyle = Headstyle
                DataGridView1.ColumnHeadersHeight = 50
                DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                celStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                celStyle.BackColor = SystemColors.Window
                celStyle.Font = New Font("微软雅黑", 9, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
                celStyle.ForeColor = Color.FromArgb(45, 45, 45)
                celStyle.SelectionBackColor = Color.FromArgb(230, 247, 255)
                celStyle.SelectionForeColor = Color.FromArgb(45, 45, 45)
                celStyle.WrapMode = DataGridViewTriState.False
                DataGridView1.DefaultCellStyle = celStyle
                DataGridView1.Dock = DockStyle.Fill
                DataGridView1.EnableHeadersVisualStyles = False
                DataGridView1.GridColor = Color.FromArgb(232, 232, 232)
                DataGridView1.Location = New System.Drawing.Point(1, 0)
                DataGridView1.Name = "DataGridView1"
                DataGridView1.ReadOnly = True
                DataGridView1.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                celStyle2.Alignment = DataGridViewContentAlignment.MiddleLeft
                celStyle2.BackColor = Color.FromArgb(250, 250, 250)
                celStyle2.Font = New Font("微软雅黑", 9, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
                celStyle2.ForeColor = Color.FromArgb(45, 45, 45)
                celStyle2.SelectionBackColor = Color.FromArgb(230, 247, 255)
                celStyle2.SelectionForeColor = Color.FromArgb(45, 45, 45)
                celStyle2.WrapMode = DataGridViewTriState.True
                DataGridView1.RowHeadersDefaultCellStyle = celStyle2
                DataGridView1.RowHeadersWidth = 60
                DataGridView1.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                celStyle3.Alignment = DataGridViewContentAlignment.MiddleLeft
                celStyle3.BackColor = Color.White
                celStyle3.Font = New Font("微软雅黑", 9, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
                celStyle3.ForeColor = Color.FromArgb(45, 45, 45)
                celStyle3.SelectionBackColor = Color.FromArgb(230, 247, 255)
                celStyle3.SelectionForeColor = Color.FromArgb(45, 45, 45)
                DataGridView1.RowsDefaultCellStyle = celStyle3
                DataGridView1.RowTemplate.Height = 45
                DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        End Select
    End Sub

    '设置表格数据.
    Public Sub AddSetData(ByVal sender As DataTable)
        ' Columns and binding are cleared first so that columns generated for the previous table
        ' do not linger.
        Me.DataGridView1.Columns.Clear()
        Me.DataGridView1.DataSource = Nothing
        myDataTable = BSTools.GetTableToTable(sender)
        ' This goes through the PageNumber setter, which raises values under 10 to 10. When the
        ' size is unchanged the setter does nothing, so the ShowPageAndNumber call below is what
        ' refreshes the totals for the new table.
        Me.PageNumber = CLng(Val(GetINI("System", "Page" + Me.ParentForm.Text)).ToString())
        Call ShowPageAndNumber()
        ' Zeroing the field makes the next assignment differ from it, so page 1 is bound again
        ' even when it was already current. An empty table binds nothing and leaves the page label
        ' at 0.
        _CurrentPage = 0
        Me.CurrentPage = 1
    End Sub

    '列表数据.
    Private myDataTable As New DataTable

    '当前页数.
    Private _CurrentPage As Long = 1
    ''' <summary>
    ''' Equal values are ignored. Values from 1 to SumPage are shown as given, larger values are
    ''' clamped to the last page, and 0 or negative values are dropped. With 5 pages, asking for 9
    ''' shows page 5, and asking for 6 while on page 5 changes nothing. Nothing is shown while
    ''' SumPage is 0.
    ''' </summary>
    Public Property CurrentPage() As Long
        Get
            Return _CurrentPage
        End Get
        Set(ByVal value As Long)
            If Not _CurrentPage = value Then
                If SumPage > 0 Then
                    If value > 0 And value <= SumPage Then
                        _CurrentPage = value
                        Call ShowDataGridView(_CurrentPage)
                    ElseIf value > 0 And value > SumPage And Not _CurrentPage = SumPage Then
                        _CurrentPage = SumPage
                        Call ShowDataGridView(_CurrentPage)
                    End If
                End If
                BsButton3.Text = _CurrentPage.ToString
            End If
        End Set
    End Property

    '每页几条.
    Private _PageNumber As Long = 0
    ''' <summary>
    ''' Sizes under 10, including the 0 that Val gives for non-numeric text, become 10. A real
    ''' change recomputes the totals and rebinds the current page, clamped to the new last page. For
    ''' example, 95 rows on page 8 at 10 per page, switched to 20 per page, gives 5 pages and shows
    ''' page 5.
    ''' </summary>
    Public Property PageNumber() As Long
        Get
            Return _PageNumber
        End Get
        Set(ByVal value As Long)
            If value < 10 Then value = 10
            If Not _PageNumber = value Then
                _PageNumber = value
                Call ShowPageAndNumber()
                ' The old page is kept and the field zeroed so that the CurrentPage setter sees a
                ' change and rebinds with the new size.
                Dim IDtemp As Long = _CurrentPage
                _CurrentPage = 0
                Me.CurrentPage = IDtemp
            End If
        End Set
    End Property

    '共几页. 
    Private _SumPage As Long = 0
    ''' <summary>
    ''' Derived by ShowPageAndNumber. CurrentPage uses it as the upper bound, and 0 means there is
    ''' nothing to show.
    ''' </summary>
    Public Property SumPage() As Long
        Get
            Return _SumPage
        End Get
        Set(ByVal value As Long)
            _SumPage = value
        End Set
    End Property

    '共几条数据.
    Private _SumNumber As Long
    ''' <summary>
    ''' Row count of myDataTable, set by ShowPageAndNumber and passed to BSTools.GetTableToTable as
    ''' the total.
    ''' </summary>
    Public Property SumNumber() As Long
        Get
            Return _SumNumber
        End Get
        Set(ByVal value As Long)
            _SumNumber = value
        End Set
    End Property

    '每页条数修改事件.
    Private Sub BsTextBox2_DownEnter(ByVal sender As Object, ByVal e As EventArgs) Handles BsTextBox2.DownEnter
        ' The value saved is the clamped PageNumber, not the typed text, so entering 3 stores 10.
        Me.PageNumber = Val(BsTextBox2.Text)
        WriteINI("System", "Page" + Me.ParentForm.Text, PageNumber.ToString)
    End Sub

    '跳页.
    Private Sub BsButton5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BsButton5.Click
        ' Pages typed out of range are clamped or ignored by the CurrentPage setter.
        Me.CurrentPage = Val(BsTextBox1.Text)
    End Sub

    '共几页几条的显示设置.
    Private Sub ShowPageAndNumber()
        SumNumber = myDataTable.Rows.Count
        If SumNumber = 0 Then
            BsButton4.Text = "共0页0条"
            SumPage = 0
        Else
            ' Decimal division with Ceiling counts a partial last page, so 95 rows at 20 per page
            ' is 4.75, shown as 5 pages. The callers set PageNumber first, and the setter keeps it
            ' at 10 or more, which keeps the divisor above zero.
            SumPage = Convert.ToInt64(System.Math.Ceiling(Convert.ToDecimal(SumNumber) / Convert.ToDecimal(PageNumber)))
            BsButton4.Text = "共" + SumPage.ToString() + "页" + "," + "共" + SumNumber.ToString() + "条"
        End If
    End Sub

    '显示指定行.
    Private Sub ShowDataGridView(ByVal index As Long)
        ' Clearing the columns removes the check column and the generated columns so that they are
        ' not duplicated when added again.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        If BSShowCheck Then
            ' The check column is added before binding, so it sits at index 0 ahead of the
            ' generated data columns, which is why column 0 is widened below.
            Call fuxuankuan()
        End If
        ' The slice starts at (index - 1) * PageNumber, so page 2 at 25 per page starts at row 25
        ' and takes up to 25 rows.
        DataGridView1.DataSource = BSTools.GetTableToTable(myDataTable, (index - 1) * PageNumber, PageNumber, SumNumber)
        '选中复选框修改宽度.
        If BSShowCheck Then
            ' Errors while widening are swallowed, and the page still shows.
            Try
                DataGridView1.Columns.Item(0).Width = 38
            Catch ex As Exception
            End Try
        End If
    End Sub

    '是否显示复选框.
    <Category("BSProperty"), Description("是否显示复选框."), DefaultValue(0)>
    Public Property BSShowCheck() As Boolean
        Set(ByVal value As Boolean)
            ' Only the three buttons react at once. The check column itself appears or goes away
            ' the next time ShowDataGridView binds a page.
            _BSShowCheck = value
            BsButton7.Visible = _BSShowCheck
            BsButton8.Visible = _BSShowCheck
            BsButton9.Visible = _BSShowCheck
        End Set
        Get
            Return _BSShowCheck
        End Get
    End Property
    Private _BSShowCheck As Boolean = False

    '下页.
    Private Sub BsButton2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BsButton2.Click
        ' Past the last page, the setter leaves the page where it is.
        Me.CurrentPage = Me.CurrentPage + 1
    End Sub

    '上页.
    Private Sub BsButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BsButton1.Click
        ' On page 1 this asks for page 0, which the setter ignores.
        Me.CurrentPage = Me.CurrentPage - 1
    End Sub

    '加载.
    Private Sub BS2020DataGridView_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The text box shows the stored number as read, while PageNumber clamps it, so a stored 5
        ' shows 5 but pages hold 10 rows.
        Me.BsTextBox2.Text = Val(GetINI("System", "Page" + Me.ParentForm.Text)).ToString()
        Me.PageNumber = Val(GetINI("System", "Page" + Me.ParentForm.Text))
    End Sub

    '全选.
    Private Sub BsButton7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BsButton7.Click
        ' Works only on the rows of the current page and needs the CheckU column, which exists
        ' only after a page was bound with BSShowCheck on. A Nothing cell value reads as False.
        Dim rowcount As Integer = DataGridView1.Rows.Count '获取总行数
        For i As Integer = 0 To rowcount - 1 Step 1 '在总行数之间进行循环
            Dim chk As DataGridViewCheckBoxCell = DataGridView1.Rows(i).Cells("CheckU")   '取第i行第1列
            Dim tmp As Boolean = Convert.ToBoolean(chk.Value) '读取该行第1列的值
            If tmp = False Then
                chk.Value = True
            End If
        Next
    End Sub

    '反选.
    Private Sub BsButton8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BsButton8.Click
        Dim rowcount As Integer = DataGridView1.Rows.Count '获取总行数
        For i As Integer = 0 To rowcount - 1 Step 1 '在总行数之间进行循环
            Dim chk As DataGridViewCheckBoxCell = DataGridView1.Rows(i).Cells("CheckU")   '取第i行第1列
            Dim tmp As Boolean = Convert.ToBoolean(chk.Value) '读取该行第1列的值
            ' Flips every box on the current page, whatever its present state.
            chk.Value = Not chk.Value
        Next
    End Sub

    '增加复选框.
    Private Sub fuxuankuan()
        Dim chk As New DataGridViewCheckBoxColumn()
        chk.HeaderText = " "
        ' CheckU is the name that every check lookup in this control uses.
        chk.Name = "CheckU"
        chk.TrueValue = True
        chk.FalseValue = False
        ' This ties the column to a BsCheckBox field when the bound table has one.
        chk.DataPropertyName = "BsCheckBox"
        DataGridView1.Columns.Add(chk)
    End Sub

    '属性,拖动行交换.
    <Category("BSProperty"), Description("是否可以拖动行来交换数据.")> Public Property BSTuoDongRow() As Boolean
        Get
            Return _BSTuoDongRow
        End Get
        Set(ByVal value As Boolean)
            _BSTuoDongRow = value
            ' AllowDrop lets the grid receive the DragEnter and DragDrop events that the
            ' reordering code handles.
            DataGridView1.AllowDrop = _BSTuoDongRow
        End Set
    End Property
    Private _BSTuoDongRow As Boolean = False

    '拖动交换开始.
    Private Sub DataGridView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter
        If BSTuoDongRow Then
            ' Without Move, the drop effect stays None and the grid does not accept the drop.
            e.Effect = DragDropEffects.Move
        End If
    End Sub

    Dim selectionIdx As Integer = 0

    '拖动交换移动.
    Private Sub DataGridView1_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseMove
        If BSTuoDongRow Then
            If (e.Clicks < 2 AndAlso e.Button = MouseButtons.Left) Then
                ' Dragging starts only from the row header (column -1), so clicks in data cells
                ' keep their normal behaviour. The row object itself is the drag data.
                If (e.ColumnIndex = -1 AndAlso e.RowIndex > -1) Then
                    DataGridView1.DoDragDrop(DataGridView1.Rows(e.RowIndex), DragDropEffects.Move)
                End If
            End If
        Else
        End If
    End Sub

    '拖动交换结束.
    Private Sub DataGridView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop
        If BSTuoDongRow Then
            ' e.X and e.Y are screen coordinates, which GetRowFromPoint compares with on-screen
            ' row rectangles. A drop outside every visible row gives -1 and is ignored.
            Dim newIdx As Integer = GetRowFromPoint(e.X, e.Y)
            If (newIdx < 0) Then Exit Sub
            '应该先检查附加到Data的是否为一行数据.
            If (e.Data.GetDataPresent(GetType(DataGridViewRow))) Then
                Dim itemToMove As DataGridViewRow = CType(e.Data.GetData(GetType(DataGridViewRow)), DataGridViewRow)
                ' The row's data is taken out of the bound table first and then reinserted at the target index.
                Dim table As DataTable = DataGridView1.DataSource
                Dim moved As DataRow = table.NewRow()
                ' The values are copied into a new row before the old one is removed, and the copy
                ' is then inserted at the target. Moving row 1 onto row 4 removes it, shifts rows
                ' 2 to 4 up, and puts it at index 4. The grid row index is used as the table
                ' index, so this relies on the grid showing rows in table order.
                moved.ItemArray = table.Rows(itemToMove.Index).ItemArray
                table.Rows.RemoveAt(itemToMove.Index)
                selectionIdx = newIdx
                table.Rows.InsertAt(moved, newIdx)
                ' Clears the selection of the first cell, then selects the moved row at its new
                ' place.
                DataGridView1.Rows(0).Cells(0).Selected = False
                DataGridView1.Rows(newIdx).Selected = True
            End If
        Else
        End If
    End Sub

    '获取行.
    Private Function GetRowFromPoint(ByVal x As Integer, ByVal y As Integer) As Integer
        If BSTuoDongRow Then
            For i As Integer = 0 To DataGridView1.RowCount - 1
                ' GetRowDisplayRectangle gives an empty rectangle for rows that are not displayed,
                ' so only visible rows can match.
                Dim screenRect As Rectangle = DataGridView1.GetRowDisplayRectangle(i, False)
                If DataGridView1.RectangleToScreen(screenRect).Contains(x, y) Then
                    Return i
                End If
            Next
            Return -1
        Else
        End If
    End Function

    '单击选择按钮.
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try
            ' Any click in a row toggles that row's check box. Without the CheckU column the
            ' lookup throws and the click is ignored.
            ' A click on a column header (row -1) throws here and is ignored too.
            Dim k As Integer = e.RowIndex   ' 找到我点击了几行
            Dim chk As DataGridViewCheckBoxCell = DataGridView1.Rows(k).Cells("CheckU")   '取第i行第1列
            chk.Value = Not chk.Value
        Catch ex As Exception
        End Try
    End Sub

    '双击事件.
    Public Event BSDoubleClick(ByVal index As Integer)
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Try
            ' The index is the row's position on the current page; adding (CurrentPage - 1) *
            ' PageNumber gives its place in the full table. Errors, such as having no current
            ' cell, are swallowed and no event is raised.
            Dim k As Integer = DataGridView1.CurrentCell.RowIndex   ' 找到我点击了几行
            RaiseEvent BSDoubleClick(k)
        Catch ex As Exception
        End Try
    End Sub

    '删选.
    Private Sub BsButton9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BsButton9.Click
        Dim confirm As New DBoxGO("删除", "确定要删除吗?")
        ' Nothing is deleted unless the dialog returns OK.
        If confirm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The control is disabled while the handlers run, so the user cannot page or click
            ' during the loop.
            Me.Enabled = False
            ' The loop walks from the last row up, so a handler that calls BSDeleteIDOK and
            ' removes row i leaves the indices of the rows still to visit unchanged. With rows 2
            ' and 5 checked, row 5 goes first and row 2 is still row 2.
            Dim rowcount As Integer = DataGridView1.Rows.Count
            '获取总行数
            For i As Integer = rowcount - 1 To 0 Step -1
                '在总行数之间进行循环
                Dim chk As DataGridViewCheckBoxCell = DataGridView1.Rows(i).Cells("CheckU")
                '取第i行第1列
                Dim tmp As Boolean = Convert.ToBoolean(chk.Value)
                '读取该行第1列的值
                If tmp = True Then
                    ' Pending window messages are processed before each event is raised.
                    Application.DoEvents()
                    ' The grid must have an ID column. Val turns its value into a number, and
                    ' non-numeric text gives 0.
                    Dim uuid As Long = Val(DataGridView1.Rows(i).Cells("ID").Value)
                    ' The row is not removed here; it is removed from the grid and from
                    ' myDataTable only if the handler calls BSDeleteIDOK.
                    RaiseEvent BSDeleteID(uuid, i)
                Else
                End If
            Next
            ' Setting the saved size again rebinds the page only if it differs from the current
            ' size. ShowPageAndNumber then recounts the totals after the removals.
            Me.PageNumber = CLng(Val(GetINI("System", "Page" + Me.ParentForm.Text)).ToString())
            Call ShowPageAndNumber()
            Me.Enabled = True
            ' The success message is shown whatever the handlers did.
            Dim done As New DBoxOK("提示", "删除成功.")
            done.ShowDialog()
        End If
    End Sub

    '删除数据.含ID.
    Public Event BSDeleteID(ByVal id As Long, ByVal index As Integer)
    ''' <summary>
    ''' The page index must be read before the grid row is removed, because afterwards Rows(index)
    ''' refers to the following row.
    ''' </summary>
    Public Sub BSDeleteIDOK(ByVal id As Long, ByVal index As Integer)
        ' The grid row's place in the page's table, which a sort of the grid does not change.
        Dim pageIndex As Integer = CType(DataGridView1.DataSource, DataTable).Rows.IndexOf(CType(DataGridView1.Rows(index).DataBoundItem, DataRowView).Row)
        DataGridView1.Rows.RemoveAt(index)
        ' Maps the page row back to the full table by adding the rows of the earlier pages. For
        ' example, on page 3 with 20 per page, page row 5 is table row 45.
        myDataTable.Rows.RemoveAt(pageIndex + (CurrentPage - 1) * PageNumber)
    End Sub
End Class
