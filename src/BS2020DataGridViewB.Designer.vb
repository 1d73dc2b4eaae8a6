<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BS2020DataGridViewB
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.BsPanel1 = New DalnoNix.BS.CG.WindowUI.BSPanel()
        Me.BsTextBox2 = New DalnoNix.BS.CG.WindowUI.BSTextBox()
        Me._TextBox = New TextEdit(Me.components)
        Me.BsButton6 = New DalnoNix.BS.CG.WindowUI.BSButton()
        Me.BsButton5 = New DalnoNix.BS.CG.WindowUI.BSButton()
        Me.BsTextBox1 = New DalnoNix.BS.CG.WindowUI.BSTextBox()
        Me._TextBox1 = New TextEdit(Me.components)
        Me.BsButton4 = New DalnoNix.BS.CG.WindowUI.BSButton()
        Me.BsButton3 = New DalnoNix.BS.CG.WindowUI.BSButton()
        Me.BsButton2 = New DalnoNix.BS.CG.WindowUI.BSButton()
        Me.BsButton1 = New DalnoNix.BS.CG.WindowUI.BSButton()
        Me.BsButton8 = New DalnoNix.BS.CG.WindowUI.BSButton()
        Me.BsButton7 = New DalnoNix.BS.CG.WindowUI.BSButton()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BsPanel1.SuspendLayout()
        Me.BsTextBox2.SuspendLayout()
        Me.BsTextBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(1, 1)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(779, 315)
        Me.DataGridView1.TabIndex = 16
        '
        'BsPanel1
        '
        Me.BsPanel1.BackColor = System.Drawing.Color.White
        Me.BsPanel1.BSFrameButton = False
        Me.BsPanel1.BSFrameLeft = False
        Me.BsPanel1.BSFrameRight = False
        Me.BsPanel1.BSFrameTop = True
        Me.BsPanel1.BSIcoImage = Nothing
        Me.BsPanel1.BSSegmentingLineColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.BsPanel1.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.BsPanel1.Controls.Add(Me.BsTextBox2)
        Me.BsPanel1.Controls.Add(Me.BsButton6)
        Me.BsPanel1.Controls.Add(Me.BsButton5)
        Me.BsPanel1.Controls.Add(Me.BsTextBox1)
        Me.BsPanel1.Controls.Add(Me.BsButton4)
        Me.BsPanel1.Controls.Add(Me.BsButton3)
        Me.BsPanel1.Controls.Add(Me.BsButton2)
        Me.BsPanel1.Controls.Add(Me.BsButton1)
        Me.BsPanel1.Controls.Add(Me.BsButton8)
        Me.BsPanel1.Controls.Add(Me.BsButton7)
        Me.BsPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BsPanel1.Location = New System.Drawing.Point(1, 316)
        Me.BsPanel1.Name = "BsPanel1"
        Me.BsPanel1.Size = New System.Drawing.Size(779, 42)
        Me.BsPanel1.TabIndex = 15
        '
        'BsTextBox2
        '
        Me.BsTextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsTextBox2.BackColor = System.Drawing.Color.Transparent
        Me.BsTextBox2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.BsTextBox2.BSFouceColorOnfoo = True
        Me.BsTextBox2.BSRegexOnfoo = False
        Me.BsTextBox2.BSRegexTxt = Nothing
        Me.BsTextBox2.BSRegexTxtTooltip = Nothing
        Me.BsTextBox2.Controls.Add(Me._TextBox)
        Me.BsTextBox2.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BsTextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BsTextBox2.Image = Nothing
        Me.BsTextBox2.ImageSize = New System.Drawing.Size(0, 0)
        Me.BsTextBox2.InputType = DalnoNix.BS.CG.WindowUI.BSTextBox.EditType.BSSingle
        Me.BsTextBox2.Location = New System.Drawing.Point(474, 7)
        Me.BsTextBox2.MaxLength = 20
        Me.BsTextBox2.Name = "BsTextBox2"
        Me.BsTextBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.BsTextBox2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.BsTextBox2.SelectedText = ""
        Me.BsTextBox2.SelectionStart = 0
        Me.BsTextBox2.Size = New System.Drawing.Size(54, 28)
        Me.BsTextBox2.TabIndex = 7
        Me.BsTextBox2.Text = ""
        Me.BsTextBox2.Tooltip = ""
        '
        '_TextBox
        '
        Me._TextBox.BackColor = System.Drawing.Color.White
        Me._TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._TextBox.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me._TextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextBox.InputType = DalnoNix.TextEdit.EditType.BSSingle
        Me._TextBox.Location = New System.Drawing.Point(8, 6)
        Me._TextBox.Margin = New System.Windows.Forms.Padding(30, 3, 3, 3)
        Me._TextBox.MaxLength = 20
        Me._TextBox.Name = "_TextBox"
        Me._TextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextBox.Size = New System.Drawing.Size(41, 16)
        Me._TextBox.TabIndex = 0
        Me._TextBox.Text = ""
        '
        'BsButton6
        '
        Me.BsButton6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsButton6.BSColorMode = DalnoNix.BS.CG.WindowUI.BSButton.BSCOLORTYPR.None
        Me.BsButton6.BSDefaultControlColor = System.Drawing.Color.White
        Me.BsButton6.BSDefaultTxtColor = System.Drawing.Color.Black
        Me.BsButton6.BSFocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton6.BSFocusedTxtColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton6.BSHeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton6.BSHeightLightTxtColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton6.BSLine_DefaultControlColor = System.Drawing.Color.White
        Me.BsButton6.BSLine_FocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton6.BSLine_HeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsButton6.Enabled = False
        Me.BsButton6.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BsButton6.Image = Nothing
        Me.BsButton6.Location = New System.Drawing.Point(531, 7)
        Me.BsButton6.Name = "BsButton6"
        Me.BsButton6.Size = New System.Drawing.Size(54, 28)
        Me.BsButton6.TabIndex = 6
        Me.BsButton6.Text = "末页"
        Me.BsButton6.UseVisualStyleBackColor = True
        '
        'BsButton5
        '
        Me.BsButton5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsButton5.BSColorMode = DalnoNix.BS.CG.WindowUI.BSButton.BSCOLORTYPR.None
        Me.BsButton5.BSDefaultControlColor = System.Drawing.Color.White
        Me.BsButton5.BSDefaultTxtColor = System.Drawing.Color.Black
        Me.BsButton5.BSFocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton5.BSFocusedTxtColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton5.BSHeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton5.BSHeightLightTxtColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton5.BSLine_DefaultControlColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton5.BSLine_FocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton5.BSLine_HeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsButton5.Image = Nothing
        Me.BsButton5.Location = New System.Drawing.Point(636, 7)
        Me.BsButton5.Name = "BsButton5"
        Me.BsButton5.Size = New System.Drawing.Size(53, 28)
        Me.BsButton5.TabIndex = 5
        Me.BsButton5.Text = "GO"
        Me.BsButton5.UseVisualStyleBackColor = True
        '
        'BsTextBox1
        '
        Me.BsTextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsTextBox1.BackColor = System.Drawing.Color.Transparent
        Me.BsTextBox1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.BsTextBox1.BSFouceColorOnfoo = True
        Me.BsTextBox1.BSRegexOnfoo = False
        Me.BsTextBox1.BSRegexTxt = Nothing
        Me.BsTextBox1.BSRegexTxtTooltip = Nothing
        Me.BsTextBox1.Controls.Add(Me._TextBox1)
        Me.BsTextBox1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BsTextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BsTextBox1.Image = Nothing
        Me.BsTextBox1.ImageSize = New System.Drawing.Size(0, 0)
        Me.BsTextBox1.InputType = DalnoNix.BS.CG.WindowUI.BSTextBox.EditType.BSSingle
        Me.BsTextBox1.Location = New System.Drawing.Point(588, 7)
        Me.BsTextBox1.MaxLength = 20
        Me.BsTextBox1.Name = "BsTextBox1"
        Me.BsTextBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.BsTextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.BsTextBox1.SelectedText = ""
        Me.BsTextBox1.SelectionStart = 0
        Me.BsTextBox1.Size = New System.Drawing.Size(45, 28)
        Me.BsTextBox1.TabIndex = 4
        Me.BsTextBox1.Text = "0"
        Me.BsTextBox1.Tooltip = ""
        '
        '_TextBox1
        '
        Me._TextBox1.BackColor = System.Drawing.Color.White
        Me._TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._TextBox1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me._TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextBox1.InputType = DalnoNix.TextEdit.EditType.BSSingle
        Me._TextBox1.Location = New System.Drawing.Point(8, 6)
        Me._TextBox1.Margin = New System.Windows.Forms.Padding(30, 3, 3, 3)
        Me._TextBox1.MaxLength = 20
        Me._TextBox1.Name = "_TextBox"
        Me._TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextBox1.Size = New System.Drawing.Size(32, 16)
        Me._TextBox1.TabIndex = 0
        Me._TextBox1.Text = "0"
        '
        'BsButton4
        '
        Me.BsButton4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsButton4.BSColorMode = DalnoNix.BS.CG.WindowUI.BSButton.BSCOLORTYPR.None
        Me.BsButton4.BSDefaultControlColor = System.Drawing.Color.White
        Me.BsButton4.BSDefaultTxtColor = System.Drawing.Color.Black
        Me.BsButton4.BSFocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton4.BSFocusedTxtColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton4.BSHeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton4.BSHeightLightTxtColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton4.BSLine_DefaultControlColor = System.Drawing.Color.White
        Me.BsButton4.BSLine_FocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton4.BSLine_HeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsButton4.Enabled = False
        Me.BsButton4.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BsButton4.Image = Nothing
        Me.BsButton4.Location = New System.Drawing.Point(332, 7)
        Me.BsButton4.Name = "BsButton4"
        Me.BsButton4.Size = New System.Drawing.Size(139, 28)
        Me.BsButton4.TabIndex = 3
        Me.BsButton4.Text = "共 0 页 | 共 0 条"
        Me.BsButton4.UseVisualStyleBackColor = True
        '
        'BsButton3
        '
        Me.BsButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsButton3.BSColorMode = DalnoNix.BS.CG.WindowUI.BSButton.BSCOLORTYPR.None
        Me.BsButton3.BSDefaultControlColor = System.Drawing.Color.White
        Me.BsButton3.BSDefaultTxtColor = System.Drawing.Color.Black
        Me.BsButton3.BSFocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton3.BSFocusedTxtColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton3.BSHeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton3.BSHeightLightTxtColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton3.BSLine_DefaultControlColor = System.Drawing.Color.White
        Me.BsButton3.BSLine_FocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton3.BSLine_HeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsButton3.Enabled = False
        Me.BsButton3.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BsButton3.Image = Nothing
        Me.BsButton3.Location = New System.Drawing.Point(199, 7)
        Me.BsButton3.Name = "BsButton3"
        Me.BsButton3.Size = New System.Drawing.Size(55, 28)
        Me.BsButton3.TabIndex = 2
        Me.BsButton3.Text = "0"
        Me.BsButton3.UseVisualStyleBackColor = True
        '
        'BsButton2
        '
        Me.BsButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsButton2.BSColorMode = DalnoNix.BS.CG.WindowUI.BSButton.BSCOLORTYPR.None
        Me.BsButton2.BSDefaultControlColor = System.Drawing.Color.White
        Me.BsButton2.BSDefaultTxtColor = System.Drawing.Color.Black
        Me.BsButton2.BSFocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton2.BSFocusedTxtColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton2.BSHeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton2.BSHeightLightTxtColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton2.BSLine_DefaultControlColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton2.BSLine_FocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton2.BSLine_HeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsButton2.Image = Nothing
        Me.BsButton2.Location = New System.Drawing.Point(257, 7)
        Me.BsButton2.Name = "BsButton2"
        Me.BsButton2.Size = New System.Drawing.Size(72, 28)
        Me.BsButton2.TabIndex = 1
        Me.BsButton2.Text = "下一页"
        Me.BsButton2.UseVisualStyleBackColor = True
        '
        'BsButton1
        '
        Me.BsButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsButton1.BSColorMode = DalnoNix.BS.CG.WindowUI.BSButton.BSCOLORTYPR.None
        Me.BsButton1.BSDefaultControlColor = System.Drawing.Color.White
        Me.BsButton1.BSDefaultTxtColor = System.Drawing.Color.Black
        Me.BsButton1.BSFocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton1.BSFocusedTxtColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton1.BSHeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton1.BSHeightLightTxtColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton1.BSLine_DefaultControlColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton1.BSLine_FocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton1.BSLine_HeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsButton1.Image = Nothing
        Me.BsButton1.Location = New System.Drawing.Point(124, 7)
        Me.BsButton1.Name = "BsButton1"
        Me.BsButton1.Size = New System.Drawing.Size(72, 28)
        Me.BsButton1.TabIndex = 0
        Me.BsButton1.Text = "上一页"
        Me.BsButton1.UseVisualStyleBackColor = True
        '
        'BsButton8
        '
        Me.BsButton8.BSColorMode = DalnoNix.BS.CG.WindowUI.BSButton.BSCOLORTYPR.QUXIAO
        Me.BsButton8.BSDefaultControlColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton8.BSDefaultTxtColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.BsButton8.BSFocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton8.BSFocusedTxtColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton8.BSHeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton8.BSHeightLightTxtColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton8.BSLine_DefaultControlColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.BsButton8.BSLine_FocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton8.BSLine_HeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsButton8.Image = Nothing
        Me.BsButton8.Location = New System.Drawing.Point(48, 7)
        Me.BsButton8.Name = "BsButton8"
        Me.BsButton8.Size = New System.Drawing.Size(38, 28)
        Me.BsButton8.TabIndex = 9
        Me.BsButton8.Text = "反选"
        Me.BsButton8.UseVisualStyleBackColor = True
        '
        'BsButton7
        '
        Me.BsButton7.BSColorMode = DalnoNix.BS.CG.WindowUI.BSButton.BSCOLORTYPR.QUXIAO
        Me.BsButton7.BSDefaultControlColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton7.BSDefaultTxtColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.BsButton7.BSFocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton7.BSFocusedTxtColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton7.BSHeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton7.BSHeightLightTxtColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton7.BSLine_DefaultControlColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.BsButton7.BSLine_FocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton7.BSLine_HeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsButton7.Image = Nothing
        Me.BsButton7.Location = New System.Drawing.Point(4, 7)
        Me.BsButton7.Name = "BsButton7"
        Me.BsButton7.Size = New System.Drawing.Size(38, 28)
        Me.BsButton7.TabIndex = 8
        Me.BsButton7.Text = "全选"
        Me.BsButton7.UseVisualStyleBackColor = True
        '
        'BS2020DataGridViewB
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.BsPanel1)
        Me.DoubleBuffered = True
        Me.Name = "BS2020DataGridViewB"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(781, 359)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BsPanel1.ResumeLayout(False)
        Me.BsTextBox2.ResumeLayout(False)
        Me.BsTextBox2.PerformLayout()
        Me.BsTextBox1.ResumeLayout(False)
        Me.BsTextBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents BsPanel1 As DalnoNix.BS.CG.WindowUI.BSPanel
    Friend WithEvents BsTextBox2 As DalnoNix.BS.CG.WindowUI.BSTextBox
    Friend WithEvents _TextBox As DalnoNix.TextEdit
    Friend WithEvents BsButton6 As DalnoNix.BS.CG.WindowUI.BSButton
    Friend WithEvents BsButton5 As DalnoNix.BS.CG.WindowUI.BSButton
    Friend WithEvents BsTextBox1 As DalnoNix.BS.CG.WindowUI.BSTextBox
    Friend WithEvents _TextBox1 As TextEdit
    Friend WithEvents BsButton4 As DalnoNix.BS.CG.WindowUI.BSButton
    Friend WithEvents BsButton3 As DalnoNix.BS.CG.WindowUI.BSButton
    Friend WithEvents BsButton2 As DalnoNix.BS.CG.WindowUI.BSButton
    Friend WithEvents BsButton1 As DalnoNix.BS.CG.WindowUI.BSButton
    Friend WithEvents BsButton8 As DalnoNix.BS.CG.WindowUI.BSButton
    Friend WithEvents BsButton7 As DalnoNix.BS.CG.WindowUI.BSButton

End Class
