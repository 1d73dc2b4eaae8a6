<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DBoxNEW
    Inherits DalnoNix.DALNONIXWin.SkinMain

    'Form 重写 Dispose，以清理组件列表。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DBoxNEW))
        Me.BsButton1 = New DalnoNix.BS.CG.WindowUI.BSButton()
        Me.BsButton2 = New DalnoNix.BS.CG.WindowUI.BSButton()
        Me.BsImgAButton1 = New DalnoNix.BSButtonImgAuto(Me.components)
        Me.SuspendLayout()
        '
        'BsButton1
        '
        Me.BsButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsButton1.BSColorMode = DalnoNix.BS.CG.WindowUI.BSButton.BSCOLORTYPR.None
        Me.BsButton1.BSDefaultControlColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton1.BSDefaultTxtColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton1.BSFocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton1.BSFocusedTxtColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton1.BSHeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton1.BSHeightLightTxtColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton1.BSLine_DefaultControlColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton1.BSLine_FocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton1.BSLine_HeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsButton1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BsButton1.Image = Nothing
        Me.BsButton1.Location = New System.Drawing.Point(539, 348)
        Me.BsButton1.Name = "BsButton1"
        Me.BsButton1.Size = New System.Drawing.Size(82, 31)
        Me.BsButton1.TabIndex = 0
        Me.BsButton1.Text = "确定"
        Me.BsButton1.UseVisualStyleBackColor = True
        '
        'BsButton2
        '
        Me.BsButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsButton2.BSColorMode = DalnoNix.BS.CG.WindowUI.BSButton.BSCOLORTYPR.QUXIAO
        Me.BsButton2.BSDefaultControlColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton2.BSDefaultTxtColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.BsButton2.BSFocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton2.BSFocusedTxtColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton2.BSHeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton2.BSHeightLightTxtColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton2.BSLine_DefaultControlColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.BsButton2.BSLine_FocusedControlColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.BsButton2.BSLine_HeightLightControlColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsButton2.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BsButton2.Image = Nothing
        Me.BsButton2.Location = New System.Drawing.Point(441, 348)
        Me.BsButton2.Name = "BsButton2"
        Me.BsButton2.Size = New System.Drawing.Size(82, 31)
        Me.BsButton2.TabIndex = 1
        Me.BsButton2.Text = "取消"
        Me.BsButton2.UseVisualStyleBackColor = True
        '
        'BsImgAButton1
        '
        Me.BsImgAButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BsImgAButton1.BackColor = System.Drawing.Color.Transparent
        Me.BsImgAButton1.BackgroundImage = CType(resources.GetObject("BsImgAButton1.BackgroundImage"), System.Drawing.Image)
        Me.BsImgAButton1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BsImgAButton1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BsImgAButton1.BorderWidth = 0
        Me.BsImgAButton1.BSFrameButton = False
        Me.BsImgAButton1.BSFrameLeft = False
        Me.BsImgAButton1.BSFrameRight = False
        Me.BsImgAButton1.BSFrameTop = False
        Me.BsImgAButton1.BSIcoImage = Nothing
        Me.BsImgAButton1.BSIcoImageLeft = Nothing
        Me.BsImgAButton1.BSIcoSize = New System.Drawing.Size(16, 16)
        Me.BsImgAButton1.BSIcoSizeLeft = New System.Drawing.Size(16, 16)
        Me.BsImgAButton1.BSIsJiaoDian = False
        Me.BsImgAButton1.BSOffset = New System.Drawing.Point(0, 0)
        Me.BsImgAButton1.BSpacity = 0.8R
        Me.BsImgAButton1.BSSegmentingLineColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.BsImgAButton1.BSText = ""
        Me.BsImgAButton1.BSTextColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.BsImgAButton1.BSTextFont = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BsImgAButton1.BSTopLineColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.BsImgAButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BsImgAButton1.HeightLightBolorColor = System.Drawing.Color.White
        Me.BsImgAButton1.Location = New System.Drawing.Point(587, 0)
        Me.BsImgAButton1.Name = "BsImgAButton1"
        Me.BsImgAButton1.Size = New System.Drawing.Size(50, 29)
        Me.BsImgAButton1.TabIndex = 2
        '
        '新建信息
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(637, 395)
        Me.Controls.Add(Me.BsImgAButton1)
        Me.Controls.Add(Me.BsButton2)
        Me.Controls.Add(Me.BsButton1)
        Me.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Name = "新建信息"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "新建信息"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents BsButton1 As DalnoNix.BS.CG.WindowUI.BSButton
    Public WithEvents BsButton2 As DalnoNix.BS.CG.WindowUI.BSButton
    Public WithEvents BsImgAButton1 As DalnoNix.BSButtonImgAuto
End Class
