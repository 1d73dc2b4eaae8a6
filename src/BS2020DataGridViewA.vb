' Wraps a DataGridView in a user control that binds a DataTable, adds a check-box column, and lets
' the user tick, invert and delete rows or drag rows to reorder them. AddSetData loads the data.
' The check column it adds, named "CheckBoxField", is what every bulk-action handler and the
' cell-click toggle read and write. Deletion is shared with the host: the delete button raises
' BSDeleteID for each ticked row, and BSDeleteIDOK is the public way to remove a grid row by index
' and refresh the count. BSTableStyle is best set before data is loaded, since row height comes
' from the template used for new rows. Optional border lines, chosen by the four BSFrame flags,
' are painted on the control itself.
Imports System.Drawing.Drawing2D
Public Class BS2020DataGridViewA
    ''' <summary>
    ''' Choices for BSTableStyle. None leaves the grid's own settings untouched.
    ''' </summary>
    Public Enum TableStyle
        None
        Ddefault
        WEB
    End Enum
    Private _BSTableStyle As TableStyle
    ''' <summary>
    ''' The table currently bound to the grid. AddSetData replaces it, and drag-and-drop edits it
    ''' through DataGridView1.DataSource.
    ''' </summary>
    Dim myDataTable As New DataTable
    ''' <summary>
    ''' Backs BSTuoDongRow. While it is false, every drag handler does nothing.
    ''' </summary>
    Private _BSTuoDongRow As Boolean = False
    ''' <summary>
    ''' Holds the row index of the latest drop in DataGridView1_DragDrop.
    ''' </summary>
    Private selectionIdx As Integer = 0

    <System.ComponentModel.Description("表格外观类型.")> _
    <System.ComponentModel.DefaultValue(TableStyle.None)> _
    <System.ComponentModel.Category("BSProperty")> _
    Public Property BSTableStyle() As TableStyle
        Get
            Return _BSTableStyle
        End Get
        Set(ByVal value As TableStyle)
            ' The style is applied on every set. Switching back to None does not undo what an
            ' earlier style wrote.
            _BSTableStyle = value
            SetTableStyle()
        End Set
    End Property
    
    ''' <summary>
    ''' Writes a full set of grid and cell-style properties for the chosen style. Each branch builds
    ''' fresh DataGridViewCellStyle objects rather than editing the grid's current ones, so nothing
    ''' from a previous style survives in the styles it replaces.
    ''' </summary>
    Private Sub SetTableStyle()
        Select Case BSTableStyle
            Case Is = TableStyle.None
                Exit Sub
            Case Is = TableStyle.Ddefault
                Dim alternatingCellStyle As New DataGridViewCellStyle()
                Dim columnHeaderStyle As New DataGridViewCellStyle()
                Dim defaultCellStyle As New DataGridViewCellStyle()
                Dim rowHeadersDefaultCellStyle As New DataGridViewCellStyle()

                ' Turning off the new-row placeholder makes Rows.Count equal the number of data
                ' rows. ShowPageAndNumber and the check-box loops rely on that; a None-style grid
                ' may still count the placeholder.
                Me.DataGridView1.AllowUserToAddRows = False
                Me.DataGridView1.AllowUserToDeleteRows = False

                alternatingCellStyle.BackColor = Color.FromArgb(248, 248, 248)
                alternatingCellStyle.SelectionBackColor = Color.FromArgb(105, 210, 205)
                Me.DataGridView1.AlternatingRowsDefaultCellStyle = alternatingCellStyle


                Me.DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
                Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
                Me.DataGridView1.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                columnHeaderStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
                columnHeaderStyle.BackColor = System.Drawing.Color.FromArgb(248, 248, 248)
                columnHeaderStyle.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                columnHeaderStyle.ForeColor = System.Drawing.SystemColors.WindowText
                columnHeaderStyle.SelectionBackColor = System.Drawing.Color.FromArgb(105, 210, 205)
                columnHeaderStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText
                columnHeaderStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
                Me.DataGridView1.ColumnHeadersDefaultCellStyle = columnHeaderStyle
                Me.DataGridView1.ColumnHeadersHeight = 30
                Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                defaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
                defaultCellStyle.BackColor = System.Drawing.SystemColors.Window
                defaultCellStyle.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                defaultCellStyle.ForeColor = System.Drawing.SystemColors.ControlText
                defaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(105, 210, 205)
                defaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText
                defaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
                Me.DataGridView1.DefaultCellStyle = defaultCellStyle
                Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
                Me.DataGridView1.EnableHeadersVisualStyles = False
                Me.DataGridView1.GridColor = Color.FromArgb(223, 223, 223)
                Me.DataGridView1.Location = New System.Drawing.Point(1, 0)
                Me.DataGridView1.Name = "DataGridView1"
                ' ReadOnly also blocks direct editing of the check boxes, so
                ' DataGridView1_CellClick is what changes them.
                Me.DataGridView1.ReadOnly = True
                Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
                rowHeadersDefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
                rowHeadersDefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(248, 248, 248)
                rowHeadersDefaultCellStyle.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                rowHeadersDefaultCellStyle.ForeColor = System.Drawing.SystemColors.WindowText
                rowHeadersDefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(105, 210, 205)
                rowHeadersDefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText
                rowHeadersDefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
                Me.DataGridView1.RowHeadersDefaultCellStyle = rowHeadersDefaultCellStyle
                Me.DataGridView1.RowHeadersWidth = 60
                Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
                ' RowTemplate only shapes rows created afterwards, so existing rows keep their
                ' height until AddSetData reloads the data.
                Me.DataGridView1.RowTemplate.Height = 28
            Case Is = TableStyle.WEB
                Dim alternatingCellStyle As New DataGridViewCellStyle()
                Dim columnHeaderStyle As New DataGridViewCellStyle()
                Dim defaultCellStyle As New DataGridViewCellStyle()
                Dim rowHeadersDefaultCellStyle As New DataGridViewCellStyle()
                Dim rowsStyle As New DataGridViewCellStyle()


                Me.DataGridView1.AllowUserToAddRows = False
                Me.DataGridView1.AllowUserToDeleteRows = False
                ' Unlike the default style, WEB lets the user drag column headers to reorder
                ' columns.
                Me.DataGridView1.AllowUserToOrderColumns = True

                '这里是隔行变色
                alternatingCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                ' White alternate rows match rowsStyle below, so WEB shows no striping and only
                ' the selection colour marks rows.
                alternatingCellStyle.BackColor = Color.White
                alternatingCellStyle.Font = New Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                alternatingCellStyle.ForeColor = Color.FromArgb(45, 45, 45)
                alternatingCellStyle.SelectionBackColor = Color.FromArgb(230, 247, 255)
                alternatingCellStyle.SelectionForeColor = Color.FromArgb(45, 45, 45)
                Me.DataGridView1.AlternatingRowsDefaultCellStyle = alternatingCellStyle


                Me.DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
                Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
                ' Only horizontal lines between rows are drawn, with no vertical separators.
                Me.DataGridView1.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
                Me.DataGridView1.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
                columnHeaderStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                columnHeaderStyle.BackColor = Color.FromArgb(250, 250, 250)
                columnHeaderStyle.Font = New Font("微软雅黑", 10)
                columnHeaderStyle.ForeColor = Color.Black
                columnHeaderStyle.SelectionBackColor = Color.FromArgb(230, 247, 255)
                columnHeaderStyle.SelectionForeColor = Color.Black
                columnHeaderStyle.WrapMode = DataGridViewTriState.True
                Me.DataGridView1.ColumnHeadersDefaultCellStyle = columnHeaderStyle
                ' 50-pixel headers and 45-pixel rows give a roomier layout than the 30 and 28 of
                ' the default style.
                Me.DataGridView1.ColumnHeadersHeight = 50
                Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                defaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                defaultCellStyle.BackColor = System.Drawing.SystemColors.Window
                defaultCellStyle.Font = New Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                defaultCellStyle.ForeColor = Color.FromArgb(45, 45, 45)
                defaultCellStyle.SelectionBackColor = Color.FromArgb(230, 247, 255)
                defaultCellStyle.SelectionForeColor = Color.FromArgb(45, 45, 45)
                defaultCellStyle.WrapMode = DataGridViewTriState.[False]
                Me.DataGridView1.DefaultCellStyle = defaultCellStyle
                Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
                Me.DataGridView1.EnableHeadersVisualStyles = False
                Me.DataGridView1.GridColor = Color.FromArgb(232, 232, 232)
                Me.DataGridView1.Location = New System.Drawing.Point(1, 0)
                Me.DataGridView1.Name = "DataGridView1"
                Me.DataGridView1.ReadOnly = True
                Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
                rowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                rowHeadersDefaultCellStyle.BackColor = Color.FromArgb(250, 250, 250)
                rowHeadersDefaultCellStyle.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                rowHeadersDefaultCellStyle.ForeColor = Color.FromArgb(45, 45, 45)
                rowHeadersDefaultCellStyle.SelectionBackColor = Color.FromArgb(230, 247, 255)
                rowHeadersDefaultCellStyle.SelectionForeColor = Color.FromArgb(45, 45, 45)
                rowHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.True
                Me.DataGridView1.RowHeadersDefaultCellStyle = rowHeadersDefaultCellStyle
                Me.DataGridView1.RowHeadersWidth = 60
                Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing


                rowsStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                rowsStyle.BackColor = Color.White
                rowsStyle.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                rowsStyle.ForeColor = Color.FromArgb(45, 45, 45)
                rowsStyle.SelectionBackColor = Color.FromArgb(230, 247, 255)
                rowsStyle.SelectionForeColor = Color.FromArgb(45, 45, 45)
                ' In style precedence AlternatingRowsDefaultCellStyle overrides
                ' RowsDefaultCellStyle, which overrides DefaultCellStyle. So odd-indexed rows take
                ' the alternating style and even-indexed rows take this one.
                Me.DataGridView1.RowsDefaultCellStyle = rowsStyle


                Me.DataGridView1.RowTemplate.Height = 45
                ' Whole-row selection matches row drag-and-drop, which moves one row at a time.
                Me.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Case Else
                Exit Sub
        End Select

    End Sub
    ''' <summary>
    ''' Replaces whatever the grid showed with the given table. Columns are cleared and the source
    ''' detached first, so a second call does not stack a second check column or keep old generated
    ''' columns. Drag-and-drop later edits whatever table BSTools.GetTableToTable returns here.
    ''' </summary>
    Public Sub AddSetData(ByVal sender As DataTable)
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        myDataTable = BSTools.GetTableToTable(sender)
        ' The check column goes in before binding, so it is column 0.
        fuxuankuan()
        DataGridView1.DataSource = myDataTable
        ShowPageAndNumber()
    End Sub

    Private Sub BS2020DataGridViewA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Shows the grid's row count on BsButton4; for example, 12 rows gives "12 Row". The round trip
    ''' through String and Int32 leaves the number unchanged.
    ''' </summary>
    Public Sub ShowPageAndNumber()
        BsButton4.Text = Convert.ToInt32(DataGridView1.Rows.Count.ToString).ToString + " Row"
    End Sub

    ''' <summary>
    ''' Ticks the box in every row. Convert.ToBoolean turns a Nothing cell value into False, so rows
    ''' never touched get ticked as well. AddSetData must have run first, since the column is looked
    ''' up by name.
    ''' </summary>
    Private Sub BsButton7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BsButton7.Click
        Dim rowNum As Integer = DataGridView1.Rows.Count
        For i As Integer = 0 To rowNum - 1
            Dim CheckBoxCell As DataGridViewCheckBoxCell = DirectCast(DataGridView1.Rows(i).Cells("CheckBoxField"), DataGridViewCheckBoxCell)
            Dim value As Boolean = Convert.ToBoolean(CheckBoxCell.Value)
            If value = False Then
                CheckBoxCell.Value = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Flips each row's box: ticked rows become unticked and the rest become ticked.
    ''' </summary>
    Private Sub BsButton8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BsButton8.Click
        Dim rowNum As Integer = DataGridView1.Rows.Count
        For i As Integer = 0 To rowNum - 1
            Dim CheckBoxCell As DataGridViewCheckBoxCell = DirectCast(DataGridView1.Rows(i).Cells("CheckBoxField"), DataGridViewCheckBoxCell)
            Dim value As Boolean = Convert.ToBoolean(CheckBoxCell.Value)
            CheckBoxCell.Value = Not CheckBoxCell.Value
        Next
    End Sub

    ''' <summary>
    ''' Builds the check-box column that the bulk actions find by the name "CheckBoxField".
    ''' TrueValue and FalseValue are Boolean, so a set cell holds True or False. DataPropertyName
    ''' ties the column to a "CheckField" table column when the table has one.
    ''' </summary>
    Private Sub fuxuankuan()
        Dim buttonColumn As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
        buttonColumn.HeaderText = ""
        buttonColumn.Name = "CheckBoxField"
        buttonColumn.TrueValue = True
        buttonColumn.FalseValue = False
        buttonColumn.DataPropertyName = "CheckField"
        DataGridView1.Columns.Add(buttonColumn)
    End Sub

    <System.ComponentModel.Category("BSProperty")> _
    <System.ComponentModel.Description("是否可以拖动行来交换数据.")> _
    Public Property BSTuoDongRow As Boolean
        Get
            Return _BSTuoDongRow
        End Get
        Set(ByVal value As Boolean)
            ' The flag is mirrored onto AllowDrop, so the grid accepts drops only while row
            ' reordering is on.
            _BSTuoDongRow = value
            Me.DataGridView1.AllowDrop = _BSTuoDongRow
        End Set
    End Property
    ''' <summary>
    ''' Setting Move here is what allows the drop; a drag whose effect stays None never reaches
    ''' DragDrop.
    ''' </summary>
    Private Sub DataGridView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter
        If (BSTuoDongRow) Then
            e.Effect = DragDropEffects.Move
        End If
    End Sub
    ''' <summary>
    ''' Starts a drag while the left button is held over a row header; e.Clicks &lt; 2 leaves
    ''' double-clicks out. ColumnIndex -1 is the row-header column, so moving over data cells starts
    ''' nothing and clicks there still toggle boxes. The DataGridViewRow itself is the payload, read
    ''' back in DataGridView1_DragDrop.
    ''' </summary>
    Private Sub DataGridView1_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseMove
        If (BSTuoDongRow) Then
            If e.Clicks < 2 AndAlso e.Button = Windows.Forms.MouseButtons.Left Then
                If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 Then
                    DataGridView1.DoDragDrop(DataGridView1.Rows(e.RowIndex), DragDropEffects.Move)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Moves the dragged row's data to the row under the drop point. e.X and e.Y are screen
    ''' coordinates, which is why GetRowFromPoint compares them with screen rectangles. A drop that
    ''' lands on no displayed row is ignored.
    ''' </summary>
    Private Sub DataGridView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop


        If (BSTuoDongRow) Then
            Dim index As Integer = Me.GetRowFromPoint(e.X, e.Y)
            If index < 0 Then
                Return
            End If

            If e.Data.GetDataPresent(GetType(DataGridViewRow)) Then
                Dim row As DataGridViewRow = DirectCast(e.Data.GetData(GetType(DataGridViewRow)), DataGridViewRow)
                ' The row's data moves within the bound table. index was measured before the removal,
                ' so a row dragged down lands after its target and one dragged up lands before it.
                ' For rows A B C D E, dropping B on D gives A C D B E, and dropping D on B gives A D B C E.
                Dim table As DataTable = Me.DataGridView1.DataSource
                Dim moved As DataRow = table.NewRow()
                ' The values are copied into a new row before the removal, so they survive
                ' RemoveAt.
                moved.ItemArray = table.Rows(row.Index).ItemArray
                table.Rows.RemoveAt(row.Index)
                Me.selectionIdx = index
                table.Rows.InsertAt(moved, index)
                ' Clears the selection on the first cell, then selects the row at index, where the
                ' moved data now sits.
                Me.DataGridView1.Rows(0).Cells(0).Selected = False
                Me.DataGridView1.Rows(index).Selected = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the index of the displayed row whose screen rectangle contains the point, or -1 when
    ''' none does. Rows scrolled out of view have an empty display rectangle and never match. Only
    ''' DataGridView1_DragDrop calls it, and only when the same flag is on.
    ''' </summary>
    Private Function GetRowFromPoint(ByVal x As Integer, ByVal y As Integer) As Integer
        If BSTuoDongRow Then
            For i As Integer = 0 To Me.DataGridView1.RowCount - 1
                Dim rec As Rectangle = Me.DataGridView1.GetRowDisplayRectangle(i, False)
                If Me.DataGridView1.RectangleToScreen(rec).Contains(x, y) Then
                    Return i
                End If
            Next
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Raised once per ticked row by the delete button. It carries the value of the row's "idDLb"
    ''' cell and the row's grid index.
    ''' </summary>
    Public Event BSDeleteID(ByVal id As Long, ByVal index As Integer)

    ''' <summary>
    ''' After the confirmation dialog returns OK, walks the rows from last to first and raises
    ''' BSDeleteID for each ticked one. Going backwards means that if a handler removes row i, for
    ''' example through BSDeleteIDOK, the rows still to visit, all above it, keep their indexes.
    ''' With rows 0 to 4 where 1 and 3 are ticked, removing 3 first leaves row 1 where it was.
    ''' </summary>
    Private Sub BsButton9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BsButton9.Click
        Dim confirm As New DBoxGO("Warming", "Would you like to delete this data?" + vbCr + "Be sure to make a backup in advance.")
        Dim dr As DialogResult = confirm.ShowDialog()
        If dr = Windows.Forms.DialogResult.OK Then


            ' Disabling the control blocks user input while DoEvents below processes messages, so
            ' the buttons cannot start this loop again midway.
            Me.Enabled = False
            Dim rowNum As Integer = DataGridView1.Rows.Count
            For i As Integer = rowNum - 1 To 0 Step -1
                Dim CheckBoxCell As DataGridViewCheckBoxCell = DirectCast(DataGridView1.Rows(i).Cells("CheckBoxField"), DataGridViewCheckBoxCell)
                Dim value As Boolean = Convert.ToBoolean(CheckBoxCell.Value)
                If value = True Then
                    Application.DoEvents()
                    ' Val reads the leading number of the cell text, so "42" gives 42, and text
                    ' with no leading number gives 0.
                    Dim id As Long = (Val(DataGridView1.Rows(i).Cells("idDLb").Value))
                    RaiseEvent BSDeleteID(id, i)
                End If
            Next
            ShowPageAndNumber()
            Me.Enabled = True
            Dim done As New DBoxOK("Success", "Operation completed.")
            done.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Removes the grid row at index and refreshes the count. index must be a current row index,
    ''' such as the one BSDeleteID supplied.
    ''' </summary>
    Public Sub BSDeleteIDOK(ByVal id As Long, ByVal index As Integer)
        DataGridView1.Rows.RemoveAt(index)
        ShowPageAndNumber()
    End Sub

    ''' <summary>
    ''' The colour shared by all four frame lines. This setter and each frame setter call
    ''' Invalidate, so a change shows at once.
    ''' </summary>
    Private _BSSegmentingLineColor As Color = Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
    Public Property BSSegmentingLineColor As Color
        Get
            Return _BSSegmentingLineColor
        End Get
        Set(ByVal value As Color)
            _BSSegmentingLineColor = value
            Invalidate()
        End Set
    End Property
    Public Property BSFrameRight As Boolean
        Get
            Return _BSFrameRight
        End Get
        Set(ByVal value As Boolean)
            _BSFrameRight = value
            Invalidate()
        End Set
    End Property
    Private _BSFrameRight As Boolean = False
    Public Property BSFrameLeft As Boolean
        Get
            Return _BSFrameLeft
        End Get
        Set(ByVal value As Boolean)
            _BSFrameLeft = value
            Invalidate()
        End Set
    End Property
    Private _BSFrameLeft As Boolean = False
    Public Property BSFrameButton As Boolean
        Get
            Return _BSFrameButton
        End Get
        Set(ByVal value As Boolean)
            _BSFrameButton = value
            Invalidate()
        End Set
    End Property
    Private _BSFrameButton As Boolean = False
    Public Property BSFrameTop As Boolean
        Get
            Return _BSFrameTop
        End Get
        Set(ByVal value As Boolean)
            _BSFrameTop = value
            Invalidate()
        End Set
    End Property
    Private _BSFrameTop As Boolean = False

    ''' <summary>
    ''' Draws a one-pixel line along each edge whose BSFrame flag is set. The far edges use Width -
    ''' 1 and Height - 1 because pixels count from 0, so on a 200-pixel-wide control the right line
    ''' sits at x = 199, the last visible column. Each pen is disposed after its line.
    ''' </summary>
    Private Sub BS2020DataGridViewA_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
        e.Graphics.CompositingQuality = CompositingQuality.HighQuality
        If (BSFrameTop) Then
            Dim p1 As New Point(0, 0)
            Dim p2 As New Point(Me.Width - 1, 0)
            Dim pen As New Pen(BSSegmentingLineColor, 1.0F)
            e.Graphics.DrawLine(pen, p1, p2)
            pen.Dispose()
        End If
        If (BSFrameButton) Then
            Dim p1 As New Point(0, Me.Height - 1)
            Dim p2 As New Point(Me.Width - 1, Me.Height - 1)
            Dim pen As New Pen(BSSegmentingLineColor, 1.0F)
            e.Graphics.DrawLine(pen, p1, p2)
            pen.Dispose()
        End If
        If (BSFrameLeft) Then
            Dim p1 As New Point(0, 0)
            Dim p2 As New Point(0, Me.Height - 1)
            Dim pen As New Pen(BSSegmentingLineColor, 1.0F)
            e.Graphics.DrawLine(pen, p1, p2)
            pen.Dispose()
        End If
        If (BSFrameRight) Then
            Dim p1 As New Point(Me.Width - 1, 0)
            Dim p2 As New Point(Me.Width - 1, Me.Height - 1)
            Dim pen As New Pen(BSSegmentingLineColor, 1.0F)
            e.Graphics.DrawLine(pen, p1, p2)
            pen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Toggles the row's box on a click in any cell of that row, not only in the check column.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try

            ' Any failure here is ignored, such as a click on a column header (row -1) or no
            ' "CheckBoxField" column.
            Dim index As Integer = e.RowIndex
            Dim cbox As DataGridViewCheckBoxCell = DirectCast(Me.DataGridView1.Rows(index).Cells("CheckBoxField"), DataGridViewCheckBoxCell)
            cbox.Value = Not cbox.Value
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Hides the three bulk-action buttons (tick all, invert, delete). The check column and click
    ''' toggling stay in place.
    ''' </summary>
    Public Sub BSHideButton()
        Me.BsButton7.Visible = False
        Me.BsButton8.Visible = False
        Me.BsButton9.Visible = False
    End Sub


End Class
