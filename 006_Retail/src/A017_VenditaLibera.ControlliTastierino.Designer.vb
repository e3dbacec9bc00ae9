Partial Class A017_VenditaLibera
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents _panTastierino As System.Windows.Forms.Panel
    Friend WithEvents _bnCentesimi As System.Windows.Forms.Button
    Friend WithEvents _pan28 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva28 As System.Windows.Forms.Label
    Friend WithEvents _lblArt28 As System.Windows.Forms.Label
    Friend WithEvents _pan27 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva27 As System.Windows.Forms.Label
    Friend WithEvents _lblArt27 As System.Windows.Forms.Label
    Friend WithEvents _pan26 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva26 As System.Windows.Forms.Label
    Friend WithEvents _lblArt26 As System.Windows.Forms.Label
    Friend WithEvents _pan25 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva25 As System.Windows.Forms.Label
    Friend WithEvents _lblArt25 As System.Windows.Forms.Label
    Friend WithEvents _lblDisplay2 As System.Windows.Forms.Label
    Friend WithEvents _bnEuro As System.Windows.Forms.Button
    Friend WithEvents _bnX As System.Windows.Forms.Button
    Friend WithEvents _bnC As System.Windows.Forms.Button
    Friend WithEvents _bnVirgola As System.Windows.Forms.Button
    Friend WithEvents _bn00 As System.Windows.Forms.Button
    Friend WithEvents _bn0 As System.Windows.Forms.Button
    Friend WithEvents _bn9 As System.Windows.Forms.Button
    Friend WithEvents _bn8 As System.Windows.Forms.Button
    Friend WithEvents _bn7 As System.Windows.Forms.Button
    Friend WithEvents _bn6 As System.Windows.Forms.Button
    Friend WithEvents _bn5 As System.Windows.Forms.Button
    Friend WithEvents _bn4 As System.Windows.Forms.Button
    Friend WithEvents _bn3 As System.Windows.Forms.Button
    Friend WithEvents _bn2 As System.Windows.Forms.Button
    Friend WithEvents _bn1 As System.Windows.Forms.Button
    Friend WithEvents _lblDisplay As System.Windows.Forms.Label
    Friend WithEvents _bnBlocca As System.Windows.Forms.Button
    Friend WithEvents _bnSblocca As System.Windows.Forms.Button
    Friend WithEvents _pan04 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva04 As System.Windows.Forms.Label
    Friend WithEvents _lblArt04 As System.Windows.Forms.Label
    Friend WithEvents _pan03 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva03 As System.Windows.Forms.Label
    Friend WithEvents _lblArt03 As System.Windows.Forms.Label
End Class
