Partial Class A017_VenditaLibera
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents _pan02 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva02 As System.Windows.Forms.Label
    Friend WithEvents _lblArt02 As System.Windows.Forms.Label
    Friend WithEvents _pan01 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva01 As System.Windows.Forms.Label
    Friend WithEvents _lblArt01 As System.Windows.Forms.Label
    Friend WithEvents _pan06 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva06 As System.Windows.Forms.Label
    Friend WithEvents _lblArt06 As System.Windows.Forms.Label
    Friend WithEvents _pan05 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva05 As System.Windows.Forms.Label
    Friend WithEvents _lblArt05 As System.Windows.Forms.Label
    Friend WithEvents _pan10 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva10 As System.Windows.Forms.Label
    Friend WithEvents _lblArt10 As System.Windows.Forms.Label
    Friend WithEvents _pan07 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva07 As System.Windows.Forms.Label
    Friend WithEvents _lblArt07 As System.Windows.Forms.Label
    Friend WithEvents _pan11 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva11 As System.Windows.Forms.Label
    Friend WithEvents _lblArt11 As System.Windows.Forms.Label
    Friend WithEvents _pan08 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva08 As System.Windows.Forms.Label
    Friend WithEvents _lblArt08 As System.Windows.Forms.Label
    Friend WithEvents _pan14 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva14 As System.Windows.Forms.Label
    Friend WithEvents _lblArt14 As System.Windows.Forms.Label
    Friend WithEvents _pan16 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva16 As System.Windows.Forms.Label
    Friend WithEvents _lblArt16 As System.Windows.Forms.Label
    Friend WithEvents _pan19 As System.Windows.Forms.Panel
End Class
