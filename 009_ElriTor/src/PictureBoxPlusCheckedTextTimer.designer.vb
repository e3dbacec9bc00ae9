Partial Class PictureBoxPlusCheckedTextTimer
    Inherits PictureBoxPlusChecked

    Friend WithEvents _temporizzatore As New System.Windows.Forms.Timer

End Class
