Partial Class BSNavigationBarTop
    Inherits BS.CG.WindowUI.BSPanel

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.jinru = New System.Windows.Forms.Timer(Me.components)
        Me.likai = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'jinru
        '
        Me.jinru.Interval = 10
        '
        'likai
        '
        Me.likai.Interval = 10
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents jinru As System.Windows.Forms.Timer
    Friend WithEvents likai As System.Windows.Forms.Timer

End Class
