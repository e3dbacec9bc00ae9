Partial Class A017_VenditaLibera
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents _lblIva19 As System.Windows.Forms.Label
    Friend WithEvents _lblArt19 As System.Windows.Forms.Label
    Friend WithEvents _pan13 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva13 As System.Windows.Forms.Label
    Friend WithEvents _lblArt13 As System.Windows.Forms.Label
    Friend WithEvents _pan17 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva17 As System.Windows.Forms.Label
    Friend WithEvents _lblArt17 As System.Windows.Forms.Label
    Friend WithEvents _pan09 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva09 As System.Windows.Forms.Label
    Friend WithEvents _lblArt09 As System.Windows.Forms.Label
    Friend WithEvents _pan21 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva21 As System.Windows.Forms.Label
    Friend WithEvents _lblArt21 As System.Windows.Forms.Label
    Friend WithEvents _pan24 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva24 As System.Windows.Forms.Label
    Friend WithEvents _lblArt24 As System.Windows.Forms.Label
    Friend WithEvents _pan22 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva22 As System.Windows.Forms.Label
    Friend WithEvents _lblArt22 As System.Windows.Forms.Label
    Friend WithEvents _pan23 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva23 As System.Windows.Forms.Label
    Friend WithEvents _lblArt23 As System.Windows.Forms.Label
    Friend WithEvents _pan20 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva20 As System.Windows.Forms.Label
    Friend WithEvents _lblArt20 As System.Windows.Forms.Label
    Friend WithEvents _pan18 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva18 As System.Windows.Forms.Label
    Friend WithEvents _lblArt18 As System.Windows.Forms.Label
    Friend WithEvents _pan15 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva15 As System.Windows.Forms.Label

End Class
