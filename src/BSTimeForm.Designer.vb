Partial Class BSTimeForm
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.BsImgAutoButton1 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.BsImgAutoButton2 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.BsImgAutoButton3 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.BsImgAutoButton4 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.BsImgAutoButton5 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.BsImgAutoButton6 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.BsImgAutoButton7 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.BsImgAutoButton8 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.BsLabel1 = New DalnoNix.BSLabel(Me.components)
        Me.BsLabel2 = New DalnoNix.BSLabel(Me.components)
        Me.BsLabel3 = New DalnoNix.BSLabel(Me.components)
        Me.BsLabel4 = New DalnoNix.BSLabel(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.BsmPanel1 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel2 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel3 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel4 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel5 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel6 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel7 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel8 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel9 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel10 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel11 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel12 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel13 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel14 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel15 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel16 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel17 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel18 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel19 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel20 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel21 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel22 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel23 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel24 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel25 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel26 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel27 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel28 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel29 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel30 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel31 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel32 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel33 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel34 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel35 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel36 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel37 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel38 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel39 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel40 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel41 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel42 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel43 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel44 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel45 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel46 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel47 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel48 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel49 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel50 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel51 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel52 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel53 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel54 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel55 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel56 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel57 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel58 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel59 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel60 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel61 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel62 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel63 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel64 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel65 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel66 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel67 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel68 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel69 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel70 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel71 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel72 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel73 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel74 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel75 = New DalnoNix.BSMPanel(Me.components)
        Me.BsmPanel76 = New DalnoNix.BSMPanel(Me.components)
        Me.BsButton1 = New DalnoNix.BS.CG.WindowUI.BSButton()
        Me.BsButton2 = New DalnoNix.BS.CG.WindowUI.BSButton()
        Me.BsButton3 = New DalnoNix.BS.CG.WindowUI.BSButton()
        Me.BsButton4 = New DalnoNix.BS.CG.WindowUI.BSButton()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer2
        '
        Me.Timer2.Interval = 30
        '
        'BsImgAutoButton1
        '
        Me.BsImgAutoButton1.BorderWidth = 0
        Me.BsImgAutoButton1.BSIcoSize = New System.Drawing.Size(0, 0)
        Me.BsImgAutoButton1.BSText = "«"
        Me.BsImgAutoButton1.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.BsImgAutoButton1.BSTextFont = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.BsImgAutoButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton1.HeightLightBolorColor = System.Drawing.Color.White
        Me.BsImgAutoButton1.Location = New System.Drawing.Point(8, 7)
        Me.BsImgAutoButton1.Name = "BsImgAutoButton1"
        Me.BsImgAutoButton1.Offset = New System.Drawing.Point(-4, 13)
        Me.BsImgAutoButton1.Size = New System.Drawing.Size(24, 26)
        Me.BsImgAutoButton1.TabIndex = 0
        '
        'BsImgAutoButton2
        '
        Me.BsImgAutoButton2.BorderWidth = 0
        Me.BsImgAutoButton2.BSIcoSize = New System.Drawing.Size(0, 0)
        Me.BsImgAutoButton2.BSText = "‹"
        Me.BsImgAutoButton2.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.BsImgAutoButton2.BSTextFont = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.BsImgAutoButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton2.HeightLightBolorColor = System.Drawing.Color.White
        Me.BsImgAutoButton2.Location = New System.Drawing.Point(34, 7)
        Me.BsImgAutoButton2.Name = "BsImgAutoButton2"
        Me.BsImgAutoButton2.Offset = New System.Drawing.Point(-4, 13)
        Me.BsImgAutoButton2.Size = New System.Drawing.Size(24, 26)
        Me.BsImgAutoButton2.TabIndex = 1
        '
        'BsImgAutoButton3
        '
        Me.BsImgAutoButton3.BorderWidth = 0
        Me.BsImgAutoButton3.BSIcoSize = New System.Drawing.Size(0, 0)
        Me.BsImgAutoButton3.BSText = "›"
        Me.BsImgAutoButton3.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.BsImgAutoButton3.BSTextFont = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.BsImgAutoButton3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton3.HeightLightBolorColor = System.Drawing.Color.White
        Me.BsImgAutoButton3.Location = New System.Drawing.Point(194, 7)
        Me.BsImgAutoButton3.Name = "BsImgAutoButton3"
        Me.BsImgAutoButton3.Offset = New System.Drawing.Point(-4, 13)
        Me.BsImgAutoButton3.Size = New System.Drawing.Size(24, 26)
        Me.BsImgAutoButton3.TabIndex = 2
        '
        'BsImgAutoButton4
        '
        Me.BsImgAutoButton4.BorderWidth = 0
        Me.BsImgAutoButton4.BSIcoSize = New System.Drawing.Size(0, 0)
        Me.BsImgAutoButton4.BSText = "»"
        Me.BsImgAutoButton4.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.BsImgAutoButton4.BSTextFont = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.BsImgAutoButton4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton4.HeightLightBolorColor = System.Drawing.Color.White
        Me.BsImgAutoButton4.Location = New System.Drawing.Point(220, 7)
        Me.BsImgAutoButton4.Name = "BsImgAutoButton4"
        Me.BsImgAutoButton4.Offset = New System.Drawing.Point(-4, 13)
        Me.BsImgAutoButton4.Size = New System.Drawing.Size(24, 26)
        Me.BsImgAutoButton4.TabIndex = 3
        '
        'BsImgAutoButton5
        '
        Me.BsImgAutoButton5.BorderWidth = 0
        Me.BsImgAutoButton5.BSIcoSize = New System.Drawing.Size(0, 0)
        Me.BsImgAutoButton5.BSText = "«"
        Me.BsImgAutoButton5.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.BsImgAutoButton5.BSTextFont = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.BsImgAutoButton5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton5.HeightLightBolorColor = System.Drawing.Color.White
        Me.BsImgAutoButton5.Location = New System.Drawing.Point(262, 7)
        Me.BsImgAutoButton5.Name = "BsImgAutoButton5"
        Me.BsImgAutoButton5.Offset = New System.Drawing.Point(-4, 13)
        Me.BsImgAutoButton5.Size = New System.Drawing.Size(24, 26)
        Me.BsImgAutoButton5.TabIndex = 4
        '
        'BsImgAutoButton6
        '
        Me.BsImgAutoButton6.BorderWidth = 0
        Me.BsImgAutoButton6.BSIcoSize = New System.Drawing.Size(0, 0)
        Me.BsImgAutoButton6.BSText = "‹"
        Me.BsImgAutoButton6.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.BsImgAutoButton6.BSTextFont = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.BsImgAutoButton6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton6.HeightLightBolorColor = System.Drawing.Color.White
        Me.BsImgAutoButton6.Location = New System.Drawing.Point(288, 7)
        Me.BsImgAutoButton6.Name = "BsImgAutoButton6"
        Me.BsImgAutoButton6.Offset = New System.Drawing.Point(-4, 13)
        Me.BsImgAutoButton6.Size = New System.Drawing.Size(24, 26)
        Me.BsImgAutoButton6.TabIndex = 5
        '
        'BsImgAutoButton7
        '
        Me.BsImgAutoButton7.BorderWidth = 0
        Me.BsImgAutoButton7.BSIcoSize = New System.Drawing.Size(0, 0)
        Me.BsImgAutoButton7.BSText = "›"
        Me.BsImgAutoButton7.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.BsImgAutoButton7.BSTextFont = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.BsImgAutoButton7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton7.HeightLightBolorColor = System.Drawing.Color.White
        Me.BsImgAutoButton7.Location = New System.Drawing.Point(448, 7)
        Me.BsImgAutoButton7.Name = "BsImgAutoButton7"
        Me.BsImgAutoButton7.Offset = New System.Drawing.Point(-4, 13)
        Me.BsImgAutoButton7.Size = New System.Drawing.Size(24, 26)
        Me.BsImgAutoButton7.TabIndex = 6
        '
        'BsImgAutoButton8
        '
        Me.BsImgAutoButton8.BorderWidth = 0
        Me.BsImgAutoButton8.BSIcoSize = New System.Drawing.Size(0, 0)
        Me.BsImgAutoButton8.BSText = "»"
        Me.BsImgAutoButton8.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.BsImgAutoButton8.BSTextFont = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.BsImgAutoButton8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAutoButton8.HeightLightBolorColor = System.Drawing.Color.White
        Me.BsImgAutoButton8.Location = New System.Drawing.Point(474, 7)
        Me.BsImgAutoButton8.Name = "BsImgAutoButton8"
        Me.BsImgAutoButton8.Offset = New System.Drawing.Point(-4, 13)
        Me.BsImgAutoButton8.Size = New System.Drawing.Size(24, 26)
        Me.BsImgAutoButton8.TabIndex = 7
        '
        'BsLabel1
        '
        Me.BsLabel1.BorderWidth = 0
        Me.BsLabel1.BSText = ""
        Me.BsLabel1.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.BsLabel1.BSTextFont = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BsLabel1.BSTextRight = "年"
        Me.BsLabel1.Location = New System.Drawing.Point(60, 7)
        Me.BsLabel1.Name = "BsLabel1"
        Me.BsLabel1.Size = New System.Drawing.Size(64, 26)
        Me.BsLabel1.TabIndex = 8
        '
        'BsLabel2
        '
        Me.BsLabel2.BorderWidth = 0
        Me.BsLabel2.BSText = ""
        Me.BsLabel2.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.BsLabel2.BSTextFont = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BsLabel2.BSTextRight = "月"
        Me.BsLabel2.Location = New System.Drawing.Point(126, 7)
        Me.BsLabel2.Name = "BsLabel2"
        Me.BsLabel2.Size = New System.Drawing.Size(60, 26)
        Me.BsLabel2.TabIndex = 9
        '
        'BsLabel3
        '
        Me.BsLabel3.BorderWidth = 0
        Me.BsLabel3.BSText = ""
        Me.BsLabel3.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.BsLabel3.BSTextFont = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BsLabel3.BSTextRight = "年"
        Me.BsLabel3.Location = New System.Drawing.Point(314, 7)
        Me.BsLabel3.Name = "BsLabel3"
        Me.BsLabel3.Size = New System.Drawing.Size(64, 26)
        Me.BsLabel3.TabIndex = 10
        '
        'BsLabel4
        '
        Me.BsLabel4.BorderWidth = 0
        Me.BsLabel4.BSText = ""
        Me.BsLabel4.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.BsLabel4.BSTextFont = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BsLabel4.BSTextRight = "月"
        Me.BsLabel4.Location = New System.Drawing.Point(380, 7)
        Me.BsLabel4.Name = "BsLabel4"
        Me.BsLabel4.Size = New System.Drawing.Size(60, 26)
        Me.BsLabel4.TabIndex = 11
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BsmPanel7)
        Me.Panel1.Controls.Add(Me.BsmPanel6)
        Me.Panel1.Controls.Add(Me.BsmPanel5)
        Me.Panel1.Controls.Add(Me.BsmPanel4)
        Me.Panel1.Controls.Add(Me.BsmPanel3)
        Me.Panel1.Controls.Add(Me.BsmPanel2)
        Me.Panel1.Controls.Add(Me.BsmPanel1)
        Me.Panel1.Location = New System.Drawing.Point(8, 44)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(238, 30)
        Me.Panel1.TabIndex = 13
        '
        'BsmPanel1
        '
        Me.BsmPanel1.BSNumber = 1
        Me.BsmPanel1.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel1.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel1.BSText = ""
        Me.BsmPanel1.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.BsmPanel1.BSTextFont = New System.Drawing.Font("微软雅黑", 8.0!)
        Me.BsmPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BsmPanel1.Name = "BsmPanel1"
        Me.BsmPanel1.Size = New System.Drawing.Size(32, 30)
        Me.BsmPanel1.TabIndex = 0
        '
        'BsmPanel2
        '
        Me.BsmPanel2.BSNumber = 2
        Me.BsmPanel2.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel2.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel2.BSText = ""
        Me.BsmPanel2.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.BsmPanel2.BSTextFont = New System.Drawing.Font("微软雅黑", 8.0!)
        Me.BsmPanel2.Location = New System.Drawing.Point(34, 0)
        Me.BsmPanel2.Name = "BsmPanel2"
        Me.BsmPanel2.Size = New System.Drawing.Size(32, 30)
        Me.BsmPanel2.TabIndex = 1
        '
        'BsmPanel3
        '
        Me.BsmPanel3.BSNumber = 3
        Me.BsmPanel3.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel3.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel3.BSText = ""
        Me.BsmPanel3.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.BsmPanel3.BSTextFont = New System.Drawing.Font("微软雅黑", 8.0!)
        Me.BsmPanel3.Location = New System.Drawing.Point(68, 0)
        Me.BsmPanel3.Name = "BsmPanel3"
        Me.BsmPanel3.Size = New System.Drawing.Size(32, 30)
        Me.BsmPanel3.TabIndex = 2
        '
        'BsmPanel4
        '
        Me.BsmPanel4.BSNumber = 4
        Me.BsmPanel4.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel4.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel4.BSText = ""
        Me.BsmPanel4.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.BsmPanel4.BSTextFont = New System.Drawing.Font("微软雅黑", 8.0!)
        Me.BsmPanel4.Location = New System.Drawing.Point(102, 0)
        Me.BsmPanel4.Name = "BsmPanel4"
        Me.BsmPanel4.Size = New System.Drawing.Size(32, 30)
        Me.BsmPanel4.TabIndex = 3
        '
        'BsmPanel5
        '
        Me.BsmPanel5.BSNumber = 5
        Me.BsmPanel5.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel5.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel5.BSText = ""
        Me.BsmPanel5.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.BsmPanel5.BSTextFont = New System.Drawing.Font("微软雅黑", 8.0!)
        Me.BsmPanel5.Location = New System.Drawing.Point(136, 0)
        Me.BsmPanel5.Name = "BsmPanel5"
        Me.BsmPanel5.Size = New System.Drawing.Size(32, 30)
        Me.BsmPanel5.TabIndex = 4
        '
        'BsmPanel6
        '
        Me.BsmPanel6.BSNumber = 6
        Me.BsmPanel6.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel6.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel6.BSText = ""
        Me.BsmPanel6.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.BsmPanel6.BSTextFont = New System.Drawing.Font("微软雅黑", 8.0!)
        Me.BsmPanel6.Location = New System.Drawing.Point(170, 0)
        Me.BsmPanel6.Name = "BsmPanel6"
        Me.BsmPanel6.Size = New System.Drawing.Size(32, 30)
        Me.BsmPanel6.TabIndex = 5
        '
        'BsmPanel7
        '
        Me.BsmPanel7.BSNumber = 7
        Me.BsmPanel7.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel7.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel7.BSText = ""
        Me.BsmPanel7.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.BsmPanel7.BSTextFont = New System.Drawing.Font("微软雅黑", 8.0!)
        Me.BsmPanel7.Location = New System.Drawing.Point(204, 0)
        Me.BsmPanel7.Name = "BsmPanel7"
        Me.BsmPanel7.Size = New System.Drawing.Size(32, 30)
        Me.BsmPanel7.TabIndex = 6
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BsmPanel14)
        Me.Panel2.Controls.Add(Me.BsmPanel13)
        Me.Panel2.Controls.Add(Me.BsmPanel12)
        Me.Panel2.Controls.Add(Me.BsmPanel11)
        Me.Panel2.Controls.Add(Me.BsmPanel10)
        Me.Panel2.Controls.Add(Me.BsmPanel9)
        Me.Panel2.Controls.Add(Me.BsmPanel8)
        Me.Panel2.Location = New System.Drawing.Point(262, 44)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(238, 30)
        Me.Panel2.TabIndex = 14
        '
        'BsmPanel8
        '
        Me.BsmPanel8.BSNumber = 1
        Me.BsmPanel8.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel8.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel8.BSText = ""
        Me.BsmPanel8.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.BsmPanel8.BSTextFont = New System.Drawing.Font("微软雅黑", 8.0!)
        Me.BsmPanel8.Location = New System.Drawing.Point(0, 0)
        Me.BsmPanel8.Name = "BsmPanel8"
        Me.BsmPanel8.Size = New System.Drawing.Size(32, 30)
        Me.BsmPanel8.TabIndex = 0
        '
        'BsmPanel9
        '
        Me.BsmPanel9.BSNumber = 2
        Me.BsmPanel9.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel9.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel9.BSText = ""
        Me.BsmPanel9.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.BsmPanel9.BSTextFont = New System.Drawing.Font("微软雅黑", 8.0!)
        Me.BsmPanel9.Location = New System.Drawing.Point(34, 0)
        Me.BsmPanel9.Name = "BsmPanel9"
        Me.BsmPanel9.Size = New System.Drawing.Size(32, 30)
        Me.BsmPanel9.TabIndex = 1
        '
        'BsmPanel10
        '
        Me.BsmPanel10.BSNumber = 3
        Me.BsmPanel10.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel10.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel10.BSText = ""
        Me.BsmPanel10.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.BsmPanel10.BSTextFont = New System.Drawing.Font("微软雅黑", 8.0!)
        Me.BsmPanel10.Location = New System.Drawing.Point(68, 0)
        Me.BsmPanel10.Name = "BsmPanel10"
        Me.BsmPanel10.Size = New System.Drawing.Size(32, 30)
        Me.BsmPanel10.TabIndex = 2
        '
        'BsmPanel11
        '
        Me.BsmPanel11.BSNumber = 4
        Me.BsmPanel11.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel11.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel11.BSText = ""
        Me.BsmPanel11.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.BsmPanel11.BSTextFont = New System.Drawing.Font("微软雅黑", 8.0!)
        Me.BsmPanel11.Location = New System.Drawing.Point(102, 0)
        Me.BsmPanel11.Name = "BsmPanel11"
        Me.BsmPanel11.Size = New System.Drawing.Size(32, 30)
        Me.BsmPanel11.TabIndex = 3
        '
        'BsmPanel12
        '
        Me.BsmPanel12.BSNumber = 5
        Me.BsmPanel12.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel12.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel12.BSText = ""
        Me.BsmPanel12.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.BsmPanel12.BSTextFont = New System.Drawing.Font("微软雅黑", 8.0!)
        Me.BsmPanel12.Location = New System.Drawing.Point(136, 0)
        Me.BsmPanel12.Name = "BsmPanel12"
        Me.BsmPanel12.Size = New System.Drawing.Size(32, 30)
        Me.BsmPanel12.TabIndex = 4
        '
        'BsmPanel13
        '
        Me.BsmPanel13.BSNumber = 6
        Me.BsmPanel13.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel13.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel13.BSText = ""
        Me.BsmPanel13.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.BsmPanel13.BSTextFont = New System.Drawing.Font("微软雅黑", 8.0!)
        Me.BsmPanel13.Location = New System.Drawing.Point(170, 0)
        Me.BsmPanel13.Name = "BsmPanel13"
        Me.BsmPanel13.Size = New System.Drawing.Size(32, 30)
        Me.BsmPanel13.TabIndex = 5
        '
        'BsmPanel14
        '
        Me.BsmPanel14.BSNumber = 7
        Me.BsmPanel14.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel14.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel14.BSText = ""
        Me.BsmPanel14.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.BsmPanel14.BSTextFont = New System.Drawing.Font("微软雅黑", 8.0!)
        Me.BsmPanel14.Location = New System.Drawing.Point(204, 0)
        Me.BsmPanel14.Name = "BsmPanel14"
        Me.BsmPanel14.Size = New System.Drawing.Size(32, 30)
        Me.BsmPanel14.TabIndex = 6
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.BsmPanel45)
        Me.Panel3.Controls.Add(Me.BsmPanel44)
        Me.Panel3.Controls.Add(Me.BsmPanel43)
        Me.Panel3.Controls.Add(Me.BsmPanel42)
        Me.Panel3.Controls.Add(Me.BsmPanel41)
        Me.Panel3.Controls.Add(Me.BsmPanel40)
        Me.Panel3.Controls.Add(Me.BsmPanel39)
        Me.Panel3.Controls.Add(Me.BsmPanel38)
        Me.Panel3.Controls.Add(Me.BsmPanel37)
        Me.Panel3.Controls.Add(Me.BsmPanel36)
        Me.Panel3.Controls.Add(Me.BsmPanel35)
        Me.Panel3.Controls.Add(Me.BsmPanel34)
        Me.Panel3.Controls.Add(Me.BsmPanel33)
        Me.Panel3.Controls.Add(Me.BsmPanel32)
        Me.Panel3.Controls.Add(Me.BsmPanel31)
        Me.Panel3.Controls.Add(Me.BsmPanel30)
        Me.Panel3.Controls.Add(Me.BsmPanel29)
        Me.Panel3.Controls.Add(Me.BsmPanel28)
        Me.Panel3.Controls.Add(Me.BsmPanel27)
        Me.Panel3.Controls.Add(Me.BsmPanel26)
        Me.Panel3.Controls.Add(Me.BsmPanel25)
        Me.Panel3.Controls.Add(Me.BsmPanel24)
        Me.Panel3.Controls.Add(Me.BsmPanel23)
        Me.Panel3.Controls.Add(Me.BsmPanel22)
        Me.Panel3.Controls.Add(Me.BsmPanel21)
        Me.Panel3.Controls.Add(Me.BsmPanel20)
        Me.Panel3.Controls.Add(Me.BsmPanel19)
        Me.Panel3.Controls.Add(Me.BsmPanel18)
        Me.Panel3.Controls.Add(Me.BsmPanel17)
        Me.Panel3.Controls.Add(Me.BsmPanel16)
        Me.Panel3.Controls.Add(Me.BsmPanel15)
        Me.Panel3.Location = New System.Drawing.Point(8, 76)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(238, 192)
        Me.Panel3.TabIndex = 15
        '
        'BsmPanel15
        '
        Me.BsmPanel15.BSNumber = 1
        Me.BsmPanel15.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel15.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel15.BSText = "1"
        Me.BsmPanel15.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel15.FocusIsFullColor = True
        Me.BsmPanel15.Location = New System.Drawing.Point(0, 2)
        Me.BsmPanel15.Name = "BsmPanel15"
        Me.BsmPanel15.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel15.TabIndex = 0
        Me.BsmPanel15.TurnOnFocus = True
        '
        'BsmPanel16
        '
        Me.BsmPanel16.BSNumber = 2
        Me.BsmPanel16.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel16.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel16.BSText = "2"
        Me.BsmPanel16.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel16.FocusIsFullColor = True
        Me.BsmPanel16.Location = New System.Drawing.Point(34, 2)
        Me.BsmPanel16.Name = "BsmPanel16"
        Me.BsmPanel16.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel16.TabIndex = 1
        Me.BsmPanel16.TurnOnFocus = True
        '
        'BsmPanel17
        '
        Me.BsmPanel17.BSNumber = 3
        Me.BsmPanel17.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel17.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel17.BSText = "3"
        Me.BsmPanel17.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel17.FocusIsFullColor = True
        Me.BsmPanel17.Location = New System.Drawing.Point(68, 2)
        Me.BsmPanel17.Name = "BsmPanel17"
        Me.BsmPanel17.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel17.TabIndex = 2
        Me.BsmPanel17.TurnOnFocus = True
        '
        'BsmPanel18
        '
        Me.BsmPanel18.BSNumber = 4
        Me.BsmPanel18.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel18.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel18.BSText = "4"
        Me.BsmPanel18.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel18.FocusIsFullColor = True
        Me.BsmPanel18.Location = New System.Drawing.Point(102, 2)
        Me.BsmPanel18.Name = "BsmPanel18"
        Me.BsmPanel18.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel18.TabIndex = 3
        Me.BsmPanel18.TurnOnFocus = True
        '
        'BsmPanel19
        '
        Me.BsmPanel19.BSNumber = 5
        Me.BsmPanel19.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel19.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel19.BSText = "5"
        Me.BsmPanel19.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel19.FocusIsFullColor = True
        Me.BsmPanel19.Location = New System.Drawing.Point(136, 2)
        Me.BsmPanel19.Name = "BsmPanel19"
        Me.BsmPanel19.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel19.TabIndex = 4
        Me.BsmPanel19.TurnOnFocus = True
        '
        'BsmPanel20
        '
        Me.BsmPanel20.BSNumber = 6
        Me.BsmPanel20.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel20.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel20.BSText = "6"
        Me.BsmPanel20.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel20.FocusIsFullColor = True
        Me.BsmPanel20.Location = New System.Drawing.Point(170, 2)
        Me.BsmPanel20.Name = "BsmPanel20"
        Me.BsmPanel20.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel20.TabIndex = 5
        Me.BsmPanel20.TurnOnFocus = True
        '
        'BsmPanel21
        '
        Me.BsmPanel21.BSNumber = 7
        Me.BsmPanel21.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel21.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel21.BSText = "7"
        Me.BsmPanel21.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel21.FocusIsFullColor = True
        Me.BsmPanel21.Location = New System.Drawing.Point(204, 2)
        Me.BsmPanel21.Name = "BsmPanel21"
        Me.BsmPanel21.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel21.TabIndex = 6
        Me.BsmPanel21.TurnOnFocus = True
        '
        'BsmPanel22
        '
        Me.BsmPanel22.BSNumber = 8
        Me.BsmPanel22.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel22.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel22.BSText = "8"
        Me.BsmPanel22.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel22.FocusIsFullColor = True
        Me.BsmPanel22.Location = New System.Drawing.Point(0, 40)
        Me.BsmPanel22.Name = "BsmPanel22"
        Me.BsmPanel22.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel22.TabIndex = 7
        Me.BsmPanel22.TurnOnFocus = True
        '
        'BsmPanel23
        '
        Me.BsmPanel23.BSNumber = 9
        Me.BsmPanel23.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel23.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel23.BSText = "9"
        Me.BsmPanel23.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel23.FocusIsFullColor = True
        Me.BsmPanel23.Location = New System.Drawing.Point(34, 40)
        Me.BsmPanel23.Name = "BsmPanel23"
        Me.BsmPanel23.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel23.TabIndex = 8
        Me.BsmPanel23.TurnOnFocus = True
        '
        'BsmPanel24
        '
        Me.BsmPanel24.BSNumber = 10
        Me.BsmPanel24.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel24.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel24.BSText = "10"
        Me.BsmPanel24.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel24.FocusIsFullColor = True
        Me.BsmPanel24.Location = New System.Drawing.Point(68, 40)
        Me.BsmPanel24.Name = "BsmPanel24"
        Me.BsmPanel24.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel24.TabIndex = 9
        Me.BsmPanel24.TurnOnFocus = True
        '
        'BsmPanel25
        '
        Me.BsmPanel25.BSNumber = 11
        Me.BsmPanel25.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel25.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel25.BSText = "11"
        Me.BsmPanel25.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel25.FocusIsFullColor = True
        Me.BsmPanel25.Location = New System.Drawing.Point(102, 40)
        Me.BsmPanel25.Name = "BsmPanel25"
        Me.BsmPanel25.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel25.TabIndex = 10
        Me.BsmPanel25.TurnOnFocus = True
        '
        'BsmPanel26
        '
        Me.BsmPanel26.BSNumber = 12
        Me.BsmPanel26.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel26.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel26.BSText = "12"
        Me.BsmPanel26.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel26.FocusIsFullColor = True
        Me.BsmPanel26.Location = New System.Drawing.Point(136, 40)
        Me.BsmPanel26.Name = "BsmPanel26"
        Me.BsmPanel26.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel26.TabIndex = 11
        Me.BsmPanel26.TurnOnFocus = True
        '
        'BsmPanel27
        '
        Me.BsmPanel27.BSNumber = 13
        Me.BsmPanel27.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel27.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel27.BSText = "13"
        Me.BsmPanel27.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel27.FocusIsFullColor = True
        Me.BsmPanel27.Location = New System.Drawing.Point(170, 40)
        Me.BsmPanel27.Name = "BsmPanel27"
        Me.BsmPanel27.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel27.TabIndex = 12
        Me.BsmPanel27.TurnOnFocus = True
        '
        'BsmPanel28
        '
        Me.BsmPanel28.BSNumber = 14
        Me.BsmPanel28.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel28.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel28.BSText = "14"
        Me.BsmPanel28.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel28.FocusIsFullColor = True
        Me.BsmPanel28.Location = New System.Drawing.Point(204, 40)
        Me.BsmPanel28.Name = "BsmPanel28"
        Me.BsmPanel28.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel28.TabIndex = 13
        Me.BsmPanel28.TurnOnFocus = True
        '
        'BsmPanel29
        '
        Me.BsmPanel29.BSNumber = 15
        Me.BsmPanel29.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel29.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel29.BSText = "15"
        Me.BsmPanel29.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel29.FocusIsFullColor = True
        Me.BsmPanel29.Location = New System.Drawing.Point(0, 78)
        Me.BsmPanel29.Name = "BsmPanel29"
        Me.BsmPanel29.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel29.TabIndex = 14
        Me.BsmPanel29.TurnOnFocus = True
        '
        'BsmPanel30
        '
        Me.BsmPanel30.BSNumber = 16
        Me.BsmPanel30.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel30.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel30.BSText = "16"
        Me.BsmPanel30.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel30.FocusIsFullColor = True
        Me.BsmPanel30.Location = New System.Drawing.Point(34, 78)
        Me.BsmPanel30.Name = "BsmPanel30"
        Me.BsmPanel30.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel30.TabIndex = 15
        Me.BsmPanel30.TurnOnFocus = True
        '
        'BsmPanel31
        '
        Me.BsmPanel31.BSNumber = 17
        Me.BsmPanel31.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel31.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel31.BSText = "17"
        Me.BsmPanel31.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel31.FocusIsFullColor = True
        Me.BsmPanel31.Location = New System.Drawing.Point(68, 78)
        Me.BsmPanel31.Name = "BsmPanel31"
        Me.BsmPanel31.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel31.TabIndex = 16
        Me.BsmPanel31.TurnOnFocus = True
        '
        'BsmPanel32
        '
        Me.BsmPanel32.BSNumber = 18
        Me.BsmPanel32.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel32.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel32.BSText = "18"
        Me.BsmPanel32.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel32.FocusIsFullColor = True
        Me.BsmPanel32.Location = New System.Drawing.Point(102, 78)
        Me.BsmPanel32.Name = "BsmPanel32"
        Me.BsmPanel32.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel32.TabIndex = 17
        Me.BsmPanel32.TurnOnFocus = True
        '
        'BsmPanel33
        '
        Me.BsmPanel33.BSNumber = 19
        Me.BsmPanel33.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel33.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel33.BSText = "19"
        Me.BsmPanel33.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel33.FocusIsFullColor = True
        Me.BsmPanel33.Location = New System.Drawing.Point(136, 78)
        Me.BsmPanel33.Name = "BsmPanel33"
        Me.BsmPanel33.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel33.TabIndex = 18
        Me.BsmPanel33.TurnOnFocus = True
        '
        'BsmPanel34
        '
        Me.BsmPanel34.BSNumber = 20
        Me.BsmPanel34.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel34.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel34.BSText = "20"
        Me.BsmPanel34.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel34.FocusIsFullColor = True
        Me.BsmPanel34.Location = New System.Drawing.Point(170, 78)
        Me.BsmPanel34.Name = "BsmPanel34"
        Me.BsmPanel34.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel34.TabIndex = 19
        Me.BsmPanel34.TurnOnFocus = True
        '
        'BsmPanel35
        '
        Me.BsmPanel35.BSNumber = 21
        Me.BsmPanel35.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel35.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel35.BSText = "21"
        Me.BsmPanel35.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel35.FocusIsFullColor = True
        Me.BsmPanel35.Location = New System.Drawing.Point(204, 78)
        Me.BsmPanel35.Name = "BsmPanel35"
        Me.BsmPanel35.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel35.TabIndex = 20
        Me.BsmPanel35.TurnOnFocus = True
        '
        'BsmPanel36
        '
        Me.BsmPanel36.BSNumber = 22
        Me.BsmPanel36.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel36.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel36.BSText = "22"
        Me.BsmPanel36.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel36.FocusIsFullColor = True
        Me.BsmPanel36.Location = New System.Drawing.Point(0, 116)
        Me.BsmPanel36.Name = "BsmPanel36"
        Me.BsmPanel36.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel36.TabIndex = 21
        Me.BsmPanel36.TurnOnFocus = True
        '
        'BsmPanel37
        '
        Me.BsmPanel37.BSNumber = 23
        Me.BsmPanel37.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel37.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel37.BSText = "23"
        Me.BsmPanel37.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel37.FocusIsFullColor = True
        Me.BsmPanel37.Location = New System.Drawing.Point(34, 116)
        Me.BsmPanel37.Name = "BsmPanel37"
        Me.BsmPanel37.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel37.TabIndex = 22
        Me.BsmPanel37.TurnOnFocus = True
        '
        'BsmPanel38
        '
        Me.BsmPanel38.BSNumber = 24
        Me.BsmPanel38.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel38.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel38.BSText = "24"
        Me.BsmPanel38.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel38.FocusIsFullColor = True
        Me.BsmPanel38.Location = New System.Drawing.Point(68, 116)
        Me.BsmPanel38.Name = "BsmPanel38"
        Me.BsmPanel38.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel38.TabIndex = 23
        Me.BsmPanel38.TurnOnFocus = True
        '
        'BsmPanel39
        '
        Me.BsmPanel39.BSNumber = 25
        Me.BsmPanel39.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel39.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel39.BSText = "25"
        Me.BsmPanel39.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel39.FocusIsFullColor = True
        Me.BsmPanel39.Location = New System.Drawing.Point(102, 116)
        Me.BsmPanel39.Name = "BsmPanel39"
        Me.BsmPanel39.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel39.TabIndex = 24
        Me.BsmPanel39.TurnOnFocus = True
        '
        'BsmPanel40
        '
        Me.BsmPanel40.BSNumber = 26
        Me.BsmPanel40.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel40.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel40.BSText = "26"
        Me.BsmPanel40.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel40.FocusIsFullColor = True
        Me.BsmPanel40.Location = New System.Drawing.Point(136, 116)
        Me.BsmPanel40.Name = "BsmPanel40"
        Me.BsmPanel40.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel40.TabIndex = 25
        Me.BsmPanel40.TurnOnFocus = True
        '
        'BsmPanel41
        '
        Me.BsmPanel41.BSNumber = 27
        Me.BsmPanel41.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel41.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel41.BSText = "27"
        Me.BsmPanel41.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel41.FocusIsFullColor = True
        Me.BsmPanel41.Location = New System.Drawing.Point(170, 116)
        Me.BsmPanel41.Name = "BsmPanel41"
        Me.BsmPanel41.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel41.TabIndex = 26
        Me.BsmPanel41.TurnOnFocus = True
        '
        'BsmPanel42
        '
        Me.BsmPanel42.BSNumber = 28
        Me.BsmPanel42.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel42.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel42.BSText = "28"
        Me.BsmPanel42.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel42.FocusIsFullColor = True
        Me.BsmPanel42.Location = New System.Drawing.Point(204, 116)
        Me.BsmPanel42.Name = "BsmPanel42"
        Me.BsmPanel42.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel42.TabIndex = 27
        Me.BsmPanel42.TurnOnFocus = True
        '
        'BsmPanel43
        '
        Me.BsmPanel43.BSNumber = 29
        Me.BsmPanel43.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel43.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel43.BSText = "29"
        Me.BsmPanel43.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel43.FocusIsFullColor = True
        Me.BsmPanel43.Location = New System.Drawing.Point(0, 154)
        Me.BsmPanel43.Name = "BsmPanel43"
        Me.BsmPanel43.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel43.TabIndex = 28
        Me.BsmPanel43.TurnOnFocus = True
        '
        'BsmPanel44
        '
        Me.BsmPanel44.BSNumber = 30
        Me.BsmPanel44.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel44.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel44.BSText = "30"
        Me.BsmPanel44.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel44.FocusIsFullColor = True
        Me.BsmPanel44.Location = New System.Drawing.Point(34, 154)
        Me.BsmPanel44.Name = "BsmPanel44"
        Me.BsmPanel44.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel44.TabIndex = 29
        Me.BsmPanel44.TurnOnFocus = True
        '
        'BsmPanel45
        '
        Me.BsmPanel45.BSNumber = 31
        Me.BsmPanel45.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel45.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel45.BSText = "31"
        Me.BsmPanel45.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel45.FocusIsFullColor = True
        Me.BsmPanel45.Location = New System.Drawing.Point(68, 154)
        Me.BsmPanel45.Name = "BsmPanel45"
        Me.BsmPanel45.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel45.TabIndex = 30
        Me.BsmPanel45.TurnOnFocus = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.BsmPanel76)
        Me.Panel4.Controls.Add(Me.BsmPanel75)
        Me.Panel4.Controls.Add(Me.BsmPanel74)
        Me.Panel4.Controls.Add(Me.BsmPanel73)
        Me.Panel4.Controls.Add(Me.BsmPanel72)
        Me.Panel4.Controls.Add(Me.BsmPanel71)
        Me.Panel4.Controls.Add(Me.BsmPanel70)
        Me.Panel4.Controls.Add(Me.BsmPanel69)
        Me.Panel4.Controls.Add(Me.BsmPanel68)
        Me.Panel4.Controls.Add(Me.BsmPanel67)
        Me.Panel4.Controls.Add(Me.BsmPanel66)
        Me.Panel4.Controls.Add(Me.BsmPanel65)
        Me.Panel4.Controls.Add(Me.BsmPanel64)
        Me.Panel4.Controls.Add(Me.BsmPanel63)
        Me.Panel4.Controls.Add(Me.BsmPanel62)
        Me.Panel4.Controls.Add(Me.BsmPanel61)
        Me.Panel4.Controls.Add(Me.BsmPanel60)
        Me.Panel4.Controls.Add(Me.BsmPanel59)
        Me.Panel4.Controls.Add(Me.BsmPanel58)
        Me.Panel4.Controls.Add(Me.BsmPanel57)
        Me.Panel4.Controls.Add(Me.BsmPanel56)
        Me.Panel4.Controls.Add(Me.BsmPanel55)
        Me.Panel4.Controls.Add(Me.BsmPanel54)
        Me.Panel4.Controls.Add(Me.BsmPanel53)
        Me.Panel4.Controls.Add(Me.BsmPanel52)
        Me.Panel4.Controls.Add(Me.BsmPanel51)
        Me.Panel4.Controls.Add(Me.BsmPanel50)
        Me.Panel4.Controls.Add(Me.BsmPanel49)
        Me.Panel4.Controls.Add(Me.BsmPanel48)
        Me.Panel4.Controls.Add(Me.BsmPanel47)
        Me.Panel4.Controls.Add(Me.BsmPanel46)
        Me.Panel4.Location = New System.Drawing.Point(262, 76)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(238, 192)
        Me.Panel4.TabIndex = 16
        '
        'BsmPanel46
        '
        Me.BsmPanel46.BSNumber = 1
        Me.BsmPanel46.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel46.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel46.BSText = "1"
        Me.BsmPanel46.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel46.FocusIsFullColor = True
        Me.BsmPanel46.Location = New System.Drawing.Point(0, 2)
        Me.BsmPanel46.Name = "BsmPanel46"
        Me.BsmPanel46.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel46.TabIndex = 0
        Me.BsmPanel46.TurnOnFocus = True
        '
        'BsmPanel47
        '
        Me.BsmPanel47.BSNumber = 2
        Me.BsmPanel47.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel47.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel47.BSText = "2"
        Me.BsmPanel47.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel47.FocusIsFullColor = True
        Me.BsmPanel47.Location = New System.Drawing.Point(34, 2)
        Me.BsmPanel47.Name = "BsmPanel47"
        Me.BsmPanel47.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel47.TabIndex = 1
        Me.BsmPanel47.TurnOnFocus = True
        '
        'BsmPanel48
        '
        Me.BsmPanel48.BSNumber = 3
        Me.BsmPanel48.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel48.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel48.BSText = "3"
        Me.BsmPanel48.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel48.FocusIsFullColor = True
        Me.BsmPanel48.Location = New System.Drawing.Point(68, 2)
        Me.BsmPanel48.Name = "BsmPanel48"
        Me.BsmPanel48.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel48.TabIndex = 2
        Me.BsmPanel48.TurnOnFocus = True
        '
        'BsmPanel49
        '
        Me.BsmPanel49.BSNumber = 4
        Me.BsmPanel49.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel49.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel49.BSText = "4"
        Me.BsmPanel49.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel49.FocusIsFullColor = True
        Me.BsmPanel49.Location = New System.Drawing.Point(102, 2)
        Me.BsmPanel49.Name = "BsmPanel49"
        Me.BsmPanel49.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel49.TabIndex = 3
        Me.BsmPanel49.TurnOnFocus = True
        '
        'BsmPanel50
        '
        Me.BsmPanel50.BSNumber = 5
        Me.BsmPanel50.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel50.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel50.BSText = "5"
        Me.BsmPanel50.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel50.FocusIsFullColor = True
        Me.BsmPanel50.Location = New System.Drawing.Point(136, 2)
        Me.BsmPanel50.Name = "BsmPanel50"
        Me.BsmPanel50.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel50.TabIndex = 4
        Me.BsmPanel50.TurnOnFocus = True
        '
        'BsmPanel51
        '
        Me.BsmPanel51.BSNumber = 6
        Me.BsmPanel51.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel51.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel51.BSText = "6"
        Me.BsmPanel51.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel51.FocusIsFullColor = True
        Me.BsmPanel51.Location = New System.Drawing.Point(170, 2)
        Me.BsmPanel51.Name = "BsmPanel51"
        Me.BsmPanel51.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel51.TabIndex = 5
        Me.BsmPanel51.TurnOnFocus = True
        '
        'BsmPanel52
        '
        Me.BsmPanel52.BSNumber = 7
        Me.BsmPanel52.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel52.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel52.BSText = "7"
        Me.BsmPanel52.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel52.FocusIsFullColor = True
        Me.BsmPanel52.Location = New System.Drawing.Point(204, 2)
        Me.BsmPanel52.Name = "BsmPanel52"
        Me.BsmPanel52.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel52.TabIndex = 6
        Me.BsmPanel52.TurnOnFocus = True
        '
        'BsmPanel53
        '
        Me.BsmPanel53.BSNumber = 8
        Me.BsmPanel53.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel53.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel53.BSText = "8"
        Me.BsmPanel53.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel53.FocusIsFullColor = True
        Me.BsmPanel53.Location = New System.Drawing.Point(0, 40)
        Me.BsmPanel53.Name = "BsmPanel53"
        Me.BsmPanel53.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel53.TabIndex = 7
        Me.BsmPanel53.TurnOnFocus = True
        '
        'BsmPanel54
        '
        Me.BsmPanel54.BSNumber = 9
        Me.BsmPanel54.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel54.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel54.BSText = "9"
        Me.BsmPanel54.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel54.FocusIsFullColor = True
        Me.BsmPanel54.Location = New System.Drawing.Point(34, 40)
        Me.BsmPanel54.Name = "BsmPanel54"
        Me.BsmPanel54.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel54.TabIndex = 8
        Me.BsmPanel54.TurnOnFocus = True
        '
        'BsmPanel55
        '
        Me.BsmPanel55.BSNumber = 10
        Me.BsmPanel55.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel55.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel55.BSText = "10"
        Me.BsmPanel55.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel55.FocusIsFullColor = True
        Me.BsmPanel55.Location = New System.Drawing.Point(68, 40)
        Me.BsmPanel55.Name = "BsmPanel55"
        Me.BsmPanel55.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel55.TabIndex = 9
        Me.BsmPanel55.TurnOnFocus = True
        '
        'BsmPanel56
        '
        Me.BsmPanel56.BSNumber = 11
        Me.BsmPanel56.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel56.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel56.BSText = "11"
        Me.BsmPanel56.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel56.FocusIsFullColor = True
        Me.BsmPanel56.Location = New System.Drawing.Point(102, 40)
        Me.BsmPanel56.Name = "BsmPanel56"
        Me.BsmPanel56.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel56.TabIndex = 10
        Me.BsmPanel56.TurnOnFocus = True
        '
        'BsmPanel57
        '
        Me.BsmPanel57.BSNumber = 12
        Me.BsmPanel57.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel57.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel57.BSText = "12"
        Me.BsmPanel57.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel57.FocusIsFullColor = True
        Me.BsmPanel57.Location = New System.Drawing.Point(136, 40)
        Me.BsmPanel57.Name = "BsmPanel57"
        Me.BsmPanel57.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel57.TabIndex = 11
        Me.BsmPanel57.TurnOnFocus = True
        '
        'BsmPanel58
        '
        Me.BsmPanel58.BSNumber = 13
        Me.BsmPanel58.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel58.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel58.BSText = "13"
        Me.BsmPanel58.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel58.FocusIsFullColor = True
        Me.BsmPanel58.Location = New System.Drawing.Point(170, 40)
        Me.BsmPanel58.Name = "BsmPanel58"
        Me.BsmPanel58.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel58.TabIndex = 12
        Me.BsmPanel58.TurnOnFocus = True
        '
        'BsmPanel59
        '
        Me.BsmPanel59.BSNumber = 14
        Me.BsmPanel59.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel59.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel59.BSText = "14"
        Me.BsmPanel59.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel59.FocusIsFullColor = True
        Me.BsmPanel59.Location = New System.Drawing.Point(204, 40)
        Me.BsmPanel59.Name = "BsmPanel59"
        Me.BsmPanel59.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel59.TabIndex = 13
        Me.BsmPanel59.TurnOnFocus = True
        '
        'BsmPanel60
        '
        Me.BsmPanel60.BSNumber = 15
        Me.BsmPanel60.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel60.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel60.BSText = "15"
        Me.BsmPanel60.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel60.FocusIsFullColor = True
        Me.BsmPanel60.Location = New System.Drawing.Point(0, 78)
        Me.BsmPanel60.Name = "BsmPanel60"
        Me.BsmPanel60.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel60.TabIndex = 14
        Me.BsmPanel60.TurnOnFocus = True
        '
        'BsmPanel61
        '
        Me.BsmPanel61.BSNumber = 16
        Me.BsmPanel61.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel61.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel61.BSText = "16"
        Me.BsmPanel61.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel61.FocusIsFullColor = True
        Me.BsmPanel61.Location = New System.Drawing.Point(34, 78)
        Me.BsmPanel61.Name = "BsmPanel61"
        Me.BsmPanel61.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel61.TabIndex = 15
        Me.BsmPanel61.TurnOnFocus = True
        '
        'BsmPanel62
        '
        Me.BsmPanel62.BSNumber = 17
        Me.BsmPanel62.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel62.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel62.BSText = "17"
        Me.BsmPanel62.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel62.FocusIsFullColor = True
        Me.BsmPanel62.Location = New System.Drawing.Point(68, 78)
        Me.BsmPanel62.Name = "BsmPanel62"
        Me.BsmPanel62.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel62.TabIndex = 16
        Me.BsmPanel62.TurnOnFocus = True
        '
        'BsmPanel63
        '
        Me.BsmPanel63.BSNumber = 18
        Me.BsmPanel63.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel63.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel63.BSText = "18"
        Me.BsmPanel63.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel63.FocusIsFullColor = True
        Me.BsmPanel63.Location = New System.Drawing.Point(102, 78)
        Me.BsmPanel63.Name = "BsmPanel63"
        Me.BsmPanel63.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel63.TabIndex = 17
        Me.BsmPanel63.TurnOnFocus = True
        '
        'BsmPanel64
        '
        Me.BsmPanel64.BSNumber = 19
        Me.BsmPanel64.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel64.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel64.BSText = "19"
        Me.BsmPanel64.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel64.FocusIsFullColor = True
        Me.BsmPanel64.Location = New System.Drawing.Point(136, 78)
        Me.BsmPanel64.Name = "BsmPanel64"
        Me.BsmPanel64.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel64.TabIndex = 18
        Me.BsmPanel64.TurnOnFocus = True
        '
        'BsmPanel65
        '
        Me.BsmPanel65.BSNumber = 20
        Me.BsmPanel65.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel65.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel65.BSText = "20"
        Me.BsmPanel65.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel65.FocusIsFullColor = True
        Me.BsmPanel65.Location = New System.Drawing.Point(170, 78)
        Me.BsmPanel65.Name = "BsmPanel65"
        Me.BsmPanel65.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel65.TabIndex = 19
        Me.BsmPanel65.TurnOnFocus = True
        '
        'BsmPanel66
        '
        Me.BsmPanel66.BSNumber = 21
        Me.BsmPanel66.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel66.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel66.BSText = "21"
        Me.BsmPanel66.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel66.FocusIsFullColor = True
        Me.BsmPanel66.Location = New System.Drawing.Point(204, 78)
        Me.BsmPanel66.Name = "BsmPanel66"
        Me.BsmPanel66.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel66.TabIndex = 20
        Me.BsmPanel66.TurnOnFocus = True
        '
        'BsmPanel67
        '
        Me.BsmPanel67.BSNumber = 22
        Me.BsmPanel67.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel67.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel67.BSText = "22"
        Me.BsmPanel67.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel67.FocusIsFullColor = True
        Me.BsmPanel67.Location = New System.Drawing.Point(0, 116)
        Me.BsmPanel67.Name = "BsmPanel67"
        Me.BsmPanel67.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel67.TabIndex = 21
        Me.BsmPanel67.TurnOnFocus = True
        '
        'BsmPanel68
        '
        Me.BsmPanel68.BSNumber = 23
        Me.BsmPanel68.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel68.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel68.BSText = "23"
        Me.BsmPanel68.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel68.FocusIsFullColor = True
        Me.BsmPanel68.Location = New System.Drawing.Point(34, 116)
        Me.BsmPanel68.Name = "BsmPanel68"
        Me.BsmPanel68.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel68.TabIndex = 22
        Me.BsmPanel68.TurnOnFocus = True
        '
        'BsmPanel69
        '
        Me.BsmPanel69.BSNumber = 24
        Me.BsmPanel69.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel69.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel69.BSText = "24"
        Me.BsmPanel69.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel69.FocusIsFullColor = True
        Me.BsmPanel69.Location = New System.Drawing.Point(68, 116)
        Me.BsmPanel69.Name = "BsmPanel69"
        Me.BsmPanel69.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel69.TabIndex = 23
        Me.BsmPanel69.TurnOnFocus = True
        '
        'BsmPanel70
        '
        Me.BsmPanel70.BSNumber = 25
        Me.BsmPanel70.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel70.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel70.BSText = "25"
        Me.BsmPanel70.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel70.FocusIsFullColor = True
        Me.BsmPanel70.Location = New System.Drawing.Point(102, 116)
        Me.BsmPanel70.Name = "BsmPanel70"
        Me.BsmPanel70.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel70.TabIndex = 24
        Me.BsmPanel70.TurnOnFocus = True
        '
        'BsmPanel71
        '
        Me.BsmPanel71.BSNumber = 26
        Me.BsmPanel71.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel71.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel71.BSText = "26"
        Me.BsmPanel71.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel71.FocusIsFullColor = True
        Me.BsmPanel71.Location = New System.Drawing.Point(136, 116)
        Me.BsmPanel71.Name = "BsmPanel71"
        Me.BsmPanel71.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel71.TabIndex = 25
        Me.BsmPanel71.TurnOnFocus = True
        '
        'BsmPanel72
        '
        Me.BsmPanel72.BSNumber = 27
        Me.BsmPanel72.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel72.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel72.BSText = "27"
        Me.BsmPanel72.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel72.FocusIsFullColor = True
        Me.BsmPanel72.Location = New System.Drawing.Point(170, 116)
        Me.BsmPanel72.Name = "BsmPanel72"
        Me.BsmPanel72.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel72.TabIndex = 26
        Me.BsmPanel72.TurnOnFocus = True
        '
        'BsmPanel73
        '
        Me.BsmPanel73.BSNumber = 28
        Me.BsmPanel73.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel73.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel73.BSText = "28"
        Me.BsmPanel73.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel73.FocusIsFullColor = True
        Me.BsmPanel73.Location = New System.Drawing.Point(204, 116)
        Me.BsmPanel73.Name = "BsmPanel73"
        Me.BsmPanel73.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel73.TabIndex = 27
        Me.BsmPanel73.TurnOnFocus = True
        '
        'BsmPanel74
        '
        Me.BsmPanel74.BSNumber = 29
        Me.BsmPanel74.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel74.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel74.BSText = "29"
        Me.BsmPanel74.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel74.FocusIsFullColor = True
        Me.BsmPanel74.Location = New System.Drawing.Point(0, 154)
        Me.BsmPanel74.Name = "BsmPanel74"
        Me.BsmPanel74.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel74.TabIndex = 28
        Me.BsmPanel74.TurnOnFocus = True
        '
        'BsmPanel75
        '
        Me.BsmPanel75.BSNumber = 30
        Me.BsmPanel75.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel75.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel75.BSText = "30"
        Me.BsmPanel75.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel75.FocusIsFullColor = True
        Me.BsmPanel75.Location = New System.Drawing.Point(34, 154)
        Me.BsmPanel75.Name = "BsmPanel75"
        Me.BsmPanel75.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel75.TabIndex = 29
        Me.BsmPanel75.TurnOnFocus = True
        '
        'BsmPanel76
        '
        Me.BsmPanel76.BSNumber = 31
        Me.BsmPanel76.BSStringFormatAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel76.BSStringFormatLineAlignment = System.Drawing.StringAlignment.Center
        Me.BsmPanel76.BSText = "31"
        Me.BsmPanel76.FocusFullColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsmPanel76.FocusIsFullColor = True
        Me.BsmPanel76.Location = New System.Drawing.Point(68, 154)
        Me.BsmPanel76.Name = "BsmPanel76"
        Me.BsmPanel76.Size = New System.Drawing.Size(32, 36)
        Me.BsmPanel76.TabIndex = 30
        Me.BsmPanel76.TurnOnFocus = True
        '
        'BsButton1
        '
        Me.BsButton1.BSColorMode = DalnoNix.BS.CG.WindowUI.BSButton.BSCOLORTYPR.QUXIAO
        Me.BsButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsButton1.Location = New System.Drawing.Point(8, 282)
        Me.BsButton1.Name = "BsButton1"
        Me.BsButton1.Size = New System.Drawing.Size(76, 28)
        Me.BsButton1.TabIndex = 17
        Me.BsButton1.Text = "今天"
        Me.BsButton1.UseVisualStyleBackColor = True
        '
        'BsButton2
        '
        Me.BsButton2.BSColorMode = DalnoNix.BS.CG.WindowUI.BSButton.BSCOLORTYPR.QUXIAO
        Me.BsButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsButton2.Location = New System.Drawing.Point(92, 282)
        Me.BsButton2.Name = "BsButton2"
        Me.BsButton2.Size = New System.Drawing.Size(76, 28)
        Me.BsButton2.TabIndex = 18
        Me.BsButton2.Text = "本月"
        Me.BsButton2.UseVisualStyleBackColor = True
        '
        'BsButton3
        '
        Me.BsButton3.BSColorMode = DalnoNix.BS.CG.WindowUI.BSButton.BSCOLORTYPR.QUXIAO
        Me.BsButton3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsButton3.Location = New System.Drawing.Point(176, 282)
        Me.BsButton3.Name = "BsButton3"
        Me.BsButton3.Size = New System.Drawing.Size(76, 28)
        Me.BsButton3.TabIndex = 19
        Me.BsButton3.Text = "本年"
        Me.BsButton3.UseVisualStyleBackColor = True
        '
        'BsButton4
        '
        Me.BsButton4.BSColorMode = DalnoNix.BS.CG.WindowUI.BSButton.BSCOLORTYPR.QUEREN
        Me.BsButton4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsButton4.Location = New System.Drawing.Point(424, 282)
        Me.BsButton4.Name = "BsButton4"
        Me.BsButton4.Size = New System.Drawing.Size(76, 28)
        Me.BsButton4.TabIndex = 20
        Me.BsButton4.Text = "确定"
        Me.BsButton4.UseVisualStyleBackColor = True
        '
        'BSTimeForm
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.BsButton4)
        Me.Controls.Add(Me.BsButton3)
        Me.Controls.Add(Me.BsButton2)
        Me.Controls.Add(Me.BsButton1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BsLabel4)
        Me.Controls.Add(Me.BsLabel3)
        Me.Controls.Add(Me.BsLabel2)
        Me.Controls.Add(Me.BsLabel1)
        Me.Controls.Add(Me.BsImgAutoButton8)
        Me.Controls.Add(Me.BsImgAutoButton7)
        Me.Controls.Add(Me.BsImgAutoButton6)
        Me.Controls.Add(Me.BsImgAutoButton5)
        Me.Controls.Add(Me.BsImgAutoButton4)
        Me.Controls.Add(Me.BsImgAutoButton3)
        Me.Controls.Add(Me.BsImgAutoButton2)
        Me.Controls.Add(Me.BsImgAutoButton1)
        Me.Name = "BSTimeForm"
        Me.Size = New System.Drawing.Size(508, 318)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents BsImgAutoButton1 As DalnoNix.BSButtonImgAuto
    Friend WithEvents BsImgAutoButton2 As DalnoNix.BSButtonImgAuto
    Friend WithEvents BsImgAutoButton3 As DalnoNix.BSButtonImgAuto
    Friend WithEvents BsImgAutoButton4 As DalnoNix.BSButtonImgAuto
    Friend WithEvents BsImgAutoButton5 As DalnoNix.BSButtonImgAuto
    Friend WithEvents BsImgAutoButton6 As DalnoNix.BSButtonImgAuto
    Friend WithEvents BsImgAutoButton7 As DalnoNix.BSButtonImgAuto
    Friend WithEvents BsImgAutoButton8 As DalnoNix.BSButtonImgAuto
    Friend WithEvents BsLabel1 As DalnoNix.BSLabel
    Friend WithEvents BsLabel2 As DalnoNix.BSLabel
    Friend WithEvents BsLabel3 As DalnoNix.BSLabel
    Friend WithEvents BsLabel4 As DalnoNix.BSLabel
    Friend WithEvents BsmPanel1 As BSMPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BsmPanel7 As BSMPanel
    Friend WithEvents BsmPanel6 As BSMPanel
    Friend WithEvents BsmPanel5 As BSMPanel
    Friend WithEvents BsmPanel4 As BSMPanel
    Friend WithEvents BsmPanel3 As BSMPanel
    Friend WithEvents BsmPanel2 As BSMPanel
    Friend WithEvents BsmPanel15 As BSMPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents BsmPanel21 As BSMPanel
    Friend WithEvents BsmPanel20 As BSMPanel
    Friend WithEvents BsmPanel19 As BSMPanel
    Friend WithEvents BsmPanel18 As BSMPanel
    Friend WithEvents BsmPanel17 As BSMPanel
    Friend WithEvents BsmPanel16 As BSMPanel
    Friend WithEvents BsmPanel28 As BSMPanel
    Friend WithEvents BsmPanel27 As BSMPanel
    Friend WithEvents BsmPanel26 As BSMPanel
    Friend WithEvents BsmPanel25 As BSMPanel
    Friend WithEvents BsmPanel24 As BSMPanel
    Friend WithEvents BsmPanel23 As BSMPanel

End Class
