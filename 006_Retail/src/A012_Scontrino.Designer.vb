Partial Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents _gridArticoli As System.Windows.Forms.DataGrid
    Friend WithEvents _lblScartaConfezione As System.Windows.Forms.Label
    Friend WithEvents _txtCodFisc As System.Windows.Forms.TextBox
    Friend WithEvents _txtPiva As System.Windows.Forms.TextBox
    Friend WithEvents _txtTextPiva As System.Windows.Forms.TextBox
    Friend WithEvents _txtTextCodFisc As System.Windows.Forms.TextBox
    Friend WithEvents _txtCodTurno As System.Windows.Forms.TextBox
    Friend WithEvents _txtCodOperatore As System.Windows.Forms.TextBox
    Friend WithEvents _txtCodCliente As System.Windows.Forms.TextBox
    Friend WithEvents _txtCodArticolo As System.Windows.Forms.TextBox
    Friend WithEvents _pbRestoScontrino As System.Windows.Forms.PictureBox
    Friend WithEvents _pbTotaleScontrino As System.Windows.Forms.PictureBox
    Friend WithEvents _txtArticoliNumber As System.Windows.Forms.TextBox
    Friend WithEvents _txtTastierinoOutput As System.Windows.Forms.TextBox
    Friend WithEvents _txtRestoConto As System.Windows.Forms.TextBox
    Friend WithEvents _txtTotale As System.Windows.Forms.TextBox
    Friend WithEvents _picConto As System.Windows.Forms.PictureBox
    Friend WithEvents _txtConto As System.Windows.Forms.TextBox
    Friend WithEvents _picTurno As System.Windows.Forms.PictureBox
    Friend WithEvents _picOperatore As System.Windows.Forms.PictureBox
    Friend WithEvents _picArticolo_OFF As System.Windows.Forms.PictureBox
    Friend WithEvents _picCliente_OFF As System.Windows.Forms.PictureBox
    Friend WithEvents scartaConfezioni As System.Windows.Forms.Timer
    Friend WithEvents _timerDisplay As System.Windows.Forms.Timer
    Friend WithEvents _timerSubtotaleDisplay As System.Windows.Forms.Timer
    Friend WithEvents _rdbListino01 As ElriTor.PictureBoxPlusChecked
    Friend WithEvents _rdbListino02 As ElriTor.PictureBoxPlusChecked
    Friend WithEvents _rdbListino03 As ElriTor.PictureBoxPlusChecked
    Friend WithEvents _rdbListino04 As ElriTor.PictureBoxPlusChecked
    Friend WithEvents _rdbListino05 As ElriTor.PictureBoxPlusChecked
    Friend WithEvents _btnChiudiConto As ElriTor.PictureBoxPlus
    Friend WithEvents _rdbConto01 As ElriTor.PictureBoxPlusChecked
    Friend WithEvents _rdbConto02 As ElriTor.PictureBoxPlusChecked
    Friend WithEvents _rdbContoXX As ElriTor.PictureBoxPlusChecked
    Friend WithEvents _chkEmettiDocumento As ElriTor.PictureBoxPlusChecked
    Friend WithEvents _btnSconto As ElriTor.PictureBoxPlus
    Friend WithEvents _btnMaggiorazione As ElriTor.PictureBoxPlus
    Friend WithEvents _btnPULS_BuoniPasto As ElriTor.PictureBoxPlus
    Friend WithEvents _btnPULS_FN01 As ElriTor.PictureBoxPlus
    Friend WithEvents _btnPULS_FN02 As ElriTor.PictureBoxPlus
    Friend WithEvents _btnPULS_6 As ElriTor.PictureBoxPlus
    Friend WithEvents _btnPULS_1 As ElriTor.PictureBoxPlus
    Friend WithEvents _btnPULS_7 As ElriTor.PictureBoxPlus
    Friend WithEvents _btnPULS_2 As ElriTor.PictureBoxPlus
End Class
