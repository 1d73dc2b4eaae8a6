<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BS2020DataGridViewA
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.BsPanel1 = New DalnoNix.BS.CG.WindowUI.BSPanel()
        Me.BsButton4 = New DalnoNix.BS.CG.WindowUI.BSButton()
        Me.BsButton9 = New DalnoNix.BS.CG.WindowUI.BSButton()
        Me.BsButton8 = New DalnoNix.BS.CG.WindowUI.BSButton()
        Me.BsButton7 = New DalnoNix.BS.CG.WindowUI.BSButton()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BsPanel1.SuspendLayout()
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
        Me.DataGridView1.Size = New System.Drawing.Size(788, 323)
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
        Me.BsPanel1.Controls.Add(Me.BsButton4)
        Me.BsPanel1.Controls.Add(Me.BsButton9)
        Me.BsPanel1.Controls.Add(Me.BsButton8)
        Me.BsPanel1.Controls.Add(Me.BsButton7)
        Me.BsPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BsPanel1.Location = New System.Drawing.Point(1, 324)
        Me.BsPanel1.Name = "BsPanel1"
        Me.BsPanel1.Size = New System.Drawing.Size(788, 42)
        Me.BsPanel1.TabIndex = 15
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
        Me.BsButton4.Location = New System.Drawing.Point(642, 7)
        Me.BsButton4.Name = "BsButton4"
        Me.BsButton4.Size = New System.Drawing.Size(139, 28)
        Me.BsButton4.TabIndex = 11
        Me.BsButton4.Text = "total 0 row"
        Me.BsButton4.UseVisualStyleBackColor = True
        '
        'BsButton9
        '
        Me.BsButton9.BSColorMode = DalnoNix.BS.CG.WindowUI.BSButton.BSCOLORTYPR.QUXIAO
        Me.BsButton9.BSDefaultControlColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton9.BSDefaultTxtColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.BsButton9.BSFocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton9.BSFocusedTxtColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton9.BSHeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton9.BSHeightLightTxtColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton9.BSLine_DefaultControlColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BsButton9.BSLine_FocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton9.BSLine_HeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsButton9.Image = Nothing
        Me.BsButton9.Location = New System.Drawing.Point(92, 7)
        Me.BsButton9.Name = "BsButton9"
        Me.BsButton9.Size = New System.Drawing.Size(55, 28)
        Me.BsButton9.TabIndex = 10
        Me.BsButton9.Text = "Delete"
        Me.BsButton9.UseVisualStyleBackColor = True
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
        Me.BsButton8.Text = "None"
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
        Me.BsButton7.Text = "All"
        Me.BsButton7.UseVisualStyleBackColor = True
        '
        'BS2020DataGridViewA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.BsPanel1)
        Me.DoubleBuffered = True
        Me.Name = "BS2020DataGridViewA"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(790, 367)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BsPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents BsPanel1 As DalnoNix.BS.CG.WindowUI.BSPanel
    Friend WithEvents BsButton9 As DalnoNix.BS.CG.WindowUI.BSButton
    Friend WithEvents BsButton8 As DalnoNix.BS.CG.WindowUI.BSButton
    Friend WithEvents BsButton7 As DalnoNix.BS.CG.WindowUI.BSButton
    Friend WithEvents BsButton4 As DalnoNix.BS.CG.WindowUI.BSButton

End Class
