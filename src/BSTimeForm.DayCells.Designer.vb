Partial Class BSTimeForm
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents BsmPanel22 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel45 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel44 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel43 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel42 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel41 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel40 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel39 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel38 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel37 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel36 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel35 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel34 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel33 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel32 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel31 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel30 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel29 As DalnoNix.BSMPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BsmPanel8 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel9 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel10 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel11 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel12 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel13 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel14 As DalnoNix.BSMPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents BsmPanel46 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel47 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel48 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel49 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel50 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel51 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel52 As DalnoNix.BSMPanel
End Class
