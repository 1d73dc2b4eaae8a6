Partial Class BSTimeForm
    Inherits System.Windows.Forms.UserControl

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
