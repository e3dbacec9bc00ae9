Partial Class V025_CommonDataSelector
    Inherits System.Windows.Forms.Form

    Friend WithEvents _lblDisplay As System.Windows.Forms.Label
    Friend WithEvents _btn1 As System.Windows.Forms.Button
    Friend WithEvents _lblDisplayData As System.Windows.Forms.Label
    Friend WithEvents _btnMenoAnno As System.Windows.Forms.Button
    Friend WithEvents _btnPiuAnno As System.Windows.Forms.Button
    Friend WithEvents _btn42 As System.Windows.Forms.Button
    Friend WithEvents _btn41 As System.Windows.Forms.Button
    Friend WithEvents _btn40 As System.Windows.Forms.Button
    Friend WithEvents _btn39 As System.Windows.Forms.Button
    Friend WithEvents _btn38 As System.Windows.Forms.Button
    Friend WithEvents _btn37 As System.Windows.Forms.Button
    Friend WithEvents _btn36 As System.Windows.Forms.Button
    Friend WithEvents _btn35 As System.Windows.Forms.Button
    Friend WithEvents _btn34 As System.Windows.Forms.Button
    Friend WithEvents _btn33 As System.Windows.Forms.Button
    Friend WithEvents _btn32 As System.Windows.Forms.Button
    Friend WithEvents _btn31 As System.Windows.Forms.Button
    Friend WithEvents _btn30 As System.Windows.Forms.Button
    Friend WithEvents _btn29 As System.Windows.Forms.Button
    Friend WithEvents _btn28 As System.Windows.Forms.Button
    Friend WithEvents _btn27 As System.Windows.Forms.Button
    Friend WithEvents _btn26 As System.Windows.Forms.Button
    Friend WithEvents _btn25 As System.Windows.Forms.Button
    Friend WithEvents _btn24 As System.Windows.Forms.Button
    Friend WithEvents _btn23 As System.Windows.Forms.Button
    Friend WithEvents _btn22 As System.Windows.Forms.Button
    Friend WithEvents _btn21 As System.Windows.Forms.Button
    Friend WithEvents _btn20 As System.Windows.Forms.Button
    Friend WithEvents _btn19 As System.Windows.Forms.Button
    Friend WithEvents _btn18 As System.Windows.Forms.Button
    Friend WithEvents _btn17 As System.Windows.Forms.Button
    Friend WithEvents _btn16 As System.Windows.Forms.Button
    Friend WithEvents _btn15 As System.Windows.Forms.Button
    Friend WithEvents _btn14 As System.Windows.Forms.Button
    Friend WithEvents _btn13 As System.Windows.Forms.Button
    Friend WithEvents _btn12 As System.Windows.Forms.Button
    Friend WithEvents _btn11 As System.Windows.Forms.Button
    Friend WithEvents _btn10 As System.Windows.Forms.Button
    Friend WithEvents _btn9 As System.Windows.Forms.Button
    Friend WithEvents _btn2 As System.Windows.Forms.Button
End Class
