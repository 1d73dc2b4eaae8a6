<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BSTimeText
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
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.BSPanel3 = New DalnoNix.BS.CG.WindowUI.BSPanel()
        Me.BsLabel2 = New DalnoNix.BSLabel(Me.components)
        Me.BSPanel1 = New DalnoNix.BS.CG.WindowUI.BSPanel()
        Me.BsLabel1 = New DalnoNix.BSLabel(Me.components)
        Me.BsImgAutoButton1 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.BsImgAutoButton2 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.BSPanel3.SuspendLayout()
        Me.BSPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer2
        '
        Me.Timer2.Interval = 30
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.BSPanel3, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BSPanel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BsImgAutoButton1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BsImgAutoButton2, 3, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(1, 1)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(350, 40)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'BSPanel3
        '
        Me.BSPanel3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BSPanel3.BorderWidth = 0
        Me.BSPanel3.BSFrameButton = False
        Me.BSPanel3.BSFrameLeft = False
        Me.BSPanel3.BSFrameRight = False
        Me.BSPanel3.BSFrameTop = False
        Me.BSPanel3.BSIcoImage = Nothing
        Me.BSPanel3.BSIcoSize = New System.Drawing.Size(16, 16)
        Me.BSPanel3.BSSegmentingLineColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.BSPanel3.BSText = ""
        Me.BSPanel3.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.BSPanel3.BSTextFont = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BSPanel3.BSTopLineColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.BSPanel3.Controls.Add(Me.BsLabel2)
        Me.BSPanel3.CornerRadius = 1
        Me.BSPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BSPanel3.Location = New System.Drawing.Point(175, 0)
        Me.BSPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.BSPanel3.Name = "BSPanel3"
        Me.BSPanel3.Size = New System.Drawing.Size(145, 40)
        Me.BSPanel3.TabIndex = 2
        '
        'BsLabel2
        '
        Me.BsLabel2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsLabel2.BorderWidth = 0
        Me.BsLabel2.BSFrameButton = False
        Me.BsLabel2.BSFrameLeft = False
        Me.BsLabel2.BSFrameRight = False
        Me.BsLabel2.BSFrameTop = False
        Me.BsLabel2.BSIcoImage = Nothing
        Me.BsLabel2.BSIcoImageLeft = Nothing
        Me.BsLabel2.BSIcoImageRight = Nothing
        Me.BsLabel2.BSIcoSize = New System.Drawing.Size(16, 16)
        Me.BsLabel2.BSIcoSizeLeft = New System.Drawing.Size(16, 16)
        Me.BsLabel2.BSIcoSizeRight = New System.Drawing.Size(16, 16)
        Me.BsLabel2.BSSegmentingLineColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.BsLabel2.BSText = ""
        Me.BsLabel2.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.BsLabel2.BSTextColorLeft = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.BsLabel2.BSTextColorRight = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.BsLabel2.BSTextColorRightRight = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BsLabel2.BSTextFont = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BsLabel2.BSTextFontLeft = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BsLabel2.BSTextFontRight = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BsLabel2.BSTextFontRightRight = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BsLabel2.BSTextLeft = "时间控件"
        Me.BsLabel2.BSTextRight = ""
        Me.BsLabel2.BSTextRightRight = ""
        Me.BsLabel2.BSTopLineColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.BsLabel2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsLabel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BsLabel2.HeightLightBolorColor = System.Drawing.Color.Transparent
        Me.BsLabel2.Location = New System.Drawing.Point(0, 0)
        Me.BsLabel2.Name = "BsLabel2"
        Me.BsLabel2.Size = New System.Drawing.Size(145, 40)
        Me.BsLabel2.TabIndex = 1
        Me.BsLabel2.TxtAlignment = System.Windows.Forms.ToolStripItemAlignment.Left
        '
        'BSPanel1
        '
        Me.BSPanel1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BSPanel1.BorderWidth = 0
        Me.BSPanel1.BSFrameButton = False
        Me.BSPanel1.BSFrameLeft = False
        Me.BSPanel1.BSFrameRight = False
        Me.BSPanel1.BSFrameTop = False
        Me.BSPanel1.BSIcoImage = Nothing
        Me.BSPanel1.BSIcoSize = New System.Drawing.Size(16, 16)
        Me.BSPanel1.BSSegmentingLineColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.BSPanel1.BSText = ""
        Me.BSPanel1.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.BSPanel1.BSTextFont = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BSPanel1.BSTopLineColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.BSPanel1.Controls.Add(Me.BsLabel1)
        Me.BSPanel1.CornerRadius = 1
        Me.BSPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BSPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BSPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.BSPanel1.Name = "BSPanel1"
        Me.BSPanel1.Size = New System.Drawing.Size(145, 40)
        Me.BSPanel1.TabIndex = 0
        '
        'BsLabel1
        '
        Me.BsLabel1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsLabel1.BorderWidth = 0
        Me.BsLabel1.BSFrameButton = False
        Me.BsLabel1.BSFrameLeft = False
        Me.BsLabel1.BSFrameRight = False
        Me.BsLabel1.BSFrameTop = False
        Me.BsLabel1.BSIcoImage = Nothing
        Me.BsLabel1.BSIcoImageLeft = Nothing
        Me.BsLabel1.BSIcoImageRight = Nothing
        Me.BsLabel1.BSIcoSize = New System.Drawing.Size(16, 16)
        Me.BsLabel1.BSIcoSizeLeft = New System.Drawing.Size(16, 16)
        Me.BsLabel1.BSIcoSizeRight = New System.Drawing.Size(16, 16)
        Me.BsLabel1.BSSegmentingLineColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.BsLabel1.BSText = ""
        Me.BsLabel1.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.BsLabel1.BSTextColorLeft = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.BsLabel1.BSTextColorRight = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.BsLabel1.BSTextColorRightRight = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BsLabel1.BSTextFont = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BsLabel1.BSTextFontLeft = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BsLabel1.BSTextFontRight = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BsLabel1.BSTextFontRightRight = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BsLabel1.BSTextLeft = "开始时间"
        Me.BsLabel1.BSTextRight = ""
        Me.BsLabel1.BSTextRightRight = ""
        Me.BsLabel1.BSTopLineColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.BsLabel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BsLabel1.HeightLightBolorColor = System.Drawing.Color.Transparent
        Me.BsLabel1.Location = New System.Drawing.Point(0, 0)
        Me.BsLabel1.Name = "BsLabel1"
        Me.BsLabel1.Size = New System.Drawing.Size(145, 40)
        Me.BsLabel1.TabIndex = 0
        Me.BsLabel1.TxtAlignment = System.Windows.Forms.ToolStripItemAlignment.Left
        '
        'BsImgAutoButton1
        '
        Me.BsImgAutoButton1.BackColor = System.Drawing.Color.White
        Me.BsImgAutoButton1.BorderColor = System.Drawing.Color.White
        Me.BsImgAutoButton1.BorderWidth = 0
        Me.BsImgAutoButton1.BSFrameButton = False
        Me.BsImgAutoButton1.BSFrameLeft = False
        Me.BsImgAutoButton1.BSFrameRight = False
        Me.BsImgAutoButton1.BSFrameTop = False
        Me.BsImgAutoButton1.BSIcoImage = Nothing
        Me.BsImgAutoButton1.BSIcoImageLeft = Global.DalnoNix.My.Resources.Resources.cg_timer_right3
        Me.BsImgAutoButton1.BSIcoSize = New System.Drawing.Size(16, 16)
        Me.BsImgAutoButton1.BSIcoSizeLeft = New System.Drawing.Size(32, 32)
        Me.BsImgAutoButton1.BSIsJiaoDian = False
        Me.BsImgAutoButton1.BSOffset = New System.Drawing.Point(0, 0)
        Me.BsImgAutoButton1.BSpacity = 0.8R
        Me.BsImgAutoButton1.BSSegmentingLineColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.BsImgAutoButton1.BSText = ""
        Me.BsImgAutoButton1.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.BsImgAutoButton1.BSTextFont = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BsImgAutoButton1.BSTopLineColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.BsImgAutoButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton1.HeightLightBolorColor = System.Drawing.Color.White
        Me.BsImgAutoButton1.Location = New System.Drawing.Point(145, 0)
        Me.BsImgAutoButton1.Margin = New System.Windows.Forms.Padding(0)
        Me.BsImgAutoButton1.Name = "BsImgAutoButton1"
        Me.BsImgAutoButton1.Size = New System.Drawing.Size(30, 40)
        Me.BsImgAutoButton1.TabIndex = 4
        '
        'BsImgAutoButton2
        '
        Me.BsImgAutoButton2.BackColor = System.Drawing.Color.White
        Me.BsImgAutoButton2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsImgAutoButton2.BorderWidth = 0
        Me.BsImgAutoButton2.BSFrameButton = False
        Me.BsImgAutoButton2.BSFrameLeft = False
        Me.BsImgAutoButton2.BSFrameRight = False
        Me.BsImgAutoButton2.BSFrameTop = False
        Me.BsImgAutoButton2.BSIcoImage = Nothing
        Me.BsImgAutoButton2.BSIcoImageLeft = Global.DalnoNix.My.Resources.Resources.cg_timer_rili
        Me.BsImgAutoButton2.BSIcoSize = New System.Drawing.Size(16, 16)
        Me.BsImgAutoButton2.BSIcoSizeLeft = New System.Drawing.Size(25, 25)
        Me.BsImgAutoButton2.BSIsJiaoDian = False
        Me.BsImgAutoButton2.BSOffset = New System.Drawing.Point(0, 0)
        Me.BsImgAutoButton2.BSpacity = 0.8R
        Me.BsImgAutoButton2.BSSegmentingLineColor = System.Drawing.Color.White
        Me.BsImgAutoButton2.BSText = ""
        Me.BsImgAutoButton2.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.BsImgAutoButton2.BSTextFont = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BsImgAutoButton2.BSTopLineColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.BsImgAutoButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton2.HeightLightBolorColor = System.Drawing.Color.White
        Me.BsImgAutoButton2.Location = New System.Drawing.Point(320, 0)
        Me.BsImgAutoButton2.Margin = New System.Windows.Forms.Padding(0)
        Me.BsImgAutoButton2.Name = "BsImgAutoButton2"
        Me.BsImgAutoButton2.Size = New System.Drawing.Size(30, 40)
        Me.BsImgAutoButton2.TabIndex = 5
        '
        'BSTimeText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.Name = "桌面日历时钟"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(352, 42)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.BSPanel3.ResumeLayout(False)
        Me.BSPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BSPanel3 As DalnoNix.BS.CG.WindowUI.BSPanel
    Friend WithEvents BSPanel1 As DalnoNix.BS.CG.WindowUI.BSPanel
    Friend WithEvents BsLabel1 As DalnoNix.BSLabel
    Friend WithEvents BsLabel2 As DalnoNix.BSLabel
    Friend WithEvents BsImgAutoButton1 As DalnoNix.BSButtonImgAuto
    Friend WithEvents BsImgAutoButton2 As DalnoNix.BSButtonImgAuto
End Class
