Namespace BS.Framework.WindowUI.Controls
    Partial Class BSComboBox
        Inherits UserControl

        'Required - designer support
        Private components As System.ComponentModel.IContainer

        Private Sub InitializeComponent()
            Me._pictureBox = New Windows.Forms.PictureBox()
            Me._TextBox = New Windows.Forms.Label()
            CType(Me._pictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            '_pictureBox
            '
            Me._pictureBox.Cursor = Windows.Forms.Cursors.Hand
            Me._pictureBox.Image = My.Resources.dalnonix_cb_botton
            Me._pictureBox.Location = New System.Drawing.Point(6, 0)
            Me._pictureBox.Name = "_DateTimeBox"
            Me._pictureBox.Size = New System.Drawing.Size(20, 20)
            Me._pictureBox.TabIndex = 1
            Me._pictureBox.TabStop = False
            '
            '_TextBox
            '
            Me._TextBox.AutoEllipsis = True
            Me._TextBox.Cursor = System.Windows.Forms.Cursors.Hand
            Me._TextBox.Location = New System.Drawing.Point(32, 2)
            Me._TextBox.Name = "_TextBox"
            Me._TextBox.Size = New System.Drawing.Size(205, 14)
            Me._TextBox.TabIndex = 2
            Me._TextBox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'BSComboBox
            '
            Me.BackColor = System.Drawing.Color.Transparent
            Me.Controls.Add(Me._TextBox)
            Me.Controls.Add(Me._pictureBox)
            Me.Cursor = Windows.Forms.Cursors.Hand
            Me.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.ForeColor = System.Drawing.SystemColors.WindowText
            Me.Name = "BSComboBox"
            Me.Padding = New Windows.Forms.Padding(2)
            Me.Size = New System.Drawing.Size(276, 21)
            CType(Me._pictureBox, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

        Friend WithEvents _TextBox As Label
        Private _pictureBox As PictureBox
    End Class
End Namespace
