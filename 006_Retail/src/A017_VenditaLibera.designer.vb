Partial Class A017_VenditaLibera
    Inherits System.Windows.Forms.UserControl

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A017_VenditaLibera))
        Me._panTastierino = New System.Windows.Forms.Panel()
        Me._bnCentesimi = New System.Windows.Forms.Button()
        Me._pan28 = New System.Windows.Forms.Panel()
        Me._lblIva28 = New System.Windows.Forms.Label()
        Me._lblArt28 = New System.Windows.Forms.Label()
        Me._pan27 = New System.Windows.Forms.Panel()
        Me._lblIva27 = New System.Windows.Forms.Label()
        Me._lblArt27 = New System.Windows.Forms.Label()
        Me._pan26 = New System.Windows.Forms.Panel()
        Me._lblIva26 = New System.Windows.Forms.Label()
        Me._lblArt26 = New System.Windows.Forms.Label()
        Me._pan25 = New System.Windows.Forms.Panel()
        Me._lblIva25 = New System.Windows.Forms.Label()
        Me._lblArt25 = New System.Windows.Forms.Label()
        Me._lblDisplay2 = New System.Windows.Forms.Label()
        Me._bnEuro = New System.Windows.Forms.Button()
        Me._bnX = New System.Windows.Forms.Button()
        Me._bnC = New System.Windows.Forms.Button()
        Me._bnVirgola = New System.Windows.Forms.Button()
        Me._bn00 = New System.Windows.Forms.Button()
        Me._bn0 = New System.Windows.Forms.Button()
        Me._bn9 = New System.Windows.Forms.Button()
        Me._bn8 = New System.Windows.Forms.Button()
        Me._bn7 = New System.Windows.Forms.Button()
        Me._bn6 = New System.Windows.Forms.Button()
        Me._bn5 = New System.Windows.Forms.Button()
        Me._bn4 = New System.Windows.Forms.Button()
        Me._bn3 = New System.Windows.Forms.Button()
        Me._bn2 = New System.Windows.Forms.Button()
        Me._bn1 = New System.Windows.Forms.Button()
        Me._lblDisplay = New System.Windows.Forms.Label()
        Me._bnBlocca = New System.Windows.Forms.Button()
        Me._bnSblocca = New System.Windows.Forms.Button()
        Me._pan04 = New System.Windows.Forms.Panel()
        Me._lblIva04 = New System.Windows.Forms.Label()
        Me._lblArt04 = New System.Windows.Forms.Label()
        Me._pan03 = New System.Windows.Forms.Panel()
        Me._lblIva03 = New System.Windows.Forms.Label()
        Me._lblArt03 = New System.Windows.Forms.Label()
        Me._pan02 = New System.Windows.Forms.Panel()
        Me._lblIva02 = New System.Windows.Forms.Label()
        Me._lblArt02 = New System.Windows.Forms.Label()
        Me._pan01 = New System.Windows.Forms.Panel()
        Me._lblIva01 = New System.Windows.Forms.Label()
        Me._lblArt01 = New System.Windows.Forms.Label()
        Me._pan06 = New System.Windows.Forms.Panel()
        Me._lblIva06 = New System.Windows.Forms.Label()
        Me._lblArt06 = New System.Windows.Forms.Label()
        Me._pan05 = New System.Windows.Forms.Panel()
        Me._lblIva05 = New System.Windows.Forms.Label()
        Me._lblArt05 = New System.Windows.Forms.Label()
        Me._pan10 = New System.Windows.Forms.Panel()
        Me._lblIva10 = New System.Windows.Forms.Label()
        Me._lblArt10 = New System.Windows.Forms.Label()
        Me._pan07 = New System.Windows.Forms.Panel()
        Me._lblIva07 = New System.Windows.Forms.Label()
        Me._lblArt07 = New System.Windows.Forms.Label()
        Me._pan11 = New System.Windows.Forms.Panel()
        Me._lblIva11 = New System.Windows.Forms.Label()
        Me._lblArt11 = New System.Windows.Forms.Label()
        Me._pan08 = New System.Windows.Forms.Panel()
        Me._lblIva08 = New System.Windows.Forms.Label()
        Me._lblArt08 = New System.Windows.Forms.Label()
        Me._pan14 = New System.Windows.Forms.Panel()
        Me._lblIva14 = New System.Windows.Forms.Label()
        Me._lblArt14 = New System.Windows.Forms.Label()
        Me._pan16 = New System.Windows.Forms.Panel()
        Me._lblIva16 = New System.Windows.Forms.Label()
        Me._lblArt16 = New System.Windows.Forms.Label()
        Me._pan19 = New System.Windows.Forms.Panel()
        Me._lblIva19 = New System.Windows.Forms.Label()
        Me._lblArt19 = New System.Windows.Forms.Label()
        Me._pan13 = New System.Windows.Forms.Panel()
        Me._lblIva13 = New System.Windows.Forms.Label()
        Me._lblArt13 = New System.Windows.Forms.Label()
        Me._pan17 = New System.Windows.Forms.Panel()
        Me._lblIva17 = New System.Windows.Forms.Label()
        Me._lblArt17 = New System.Windows.Forms.Label()
        Me._pan09 = New System.Windows.Forms.Panel()
        Me._lblIva09 = New System.Windows.Forms.Label()
        Me._lblArt09 = New System.Windows.Forms.Label()
        Me._pan21 = New System.Windows.Forms.Panel()
        Me._lblIva21 = New System.Windows.Forms.Label()
        Me._lblArt21 = New System.Windows.Forms.Label()
        Me._pan24 = New System.Windows.Forms.Panel()
        Me._lblIva24 = New System.Windows.Forms.Label()
        Me._lblArt24 = New System.Windows.Forms.Label()
        Me._pan22 = New System.Windows.Forms.Panel()
        Me._lblIva22 = New System.Windows.Forms.Label()
        Me._lblArt22 = New System.Windows.Forms.Label()
        Me._pan23 = New System.Windows.Forms.Panel()
        Me._lblIva23 = New System.Windows.Forms.Label()
        Me._lblArt23 = New System.Windows.Forms.Label()
        Me._pan20 = New System.Windows.Forms.Panel()
        Me._lblIva20 = New System.Windows.Forms.Label()
        Me._lblArt20 = New System.Windows.Forms.Label()
        Me._pan18 = New System.Windows.Forms.Panel()
        Me._lblIva18 = New System.Windows.Forms.Label()
        Me._lblArt18 = New System.Windows.Forms.Label()
        Me._pan15 = New System.Windows.Forms.Panel()
        Me._lblIva15 = New System.Windows.Forms.Label()
        Me._lblArt15 = New System.Windows.Forms.Label()
        Me._pan12 = New System.Windows.Forms.Panel()
        Me._lblIva12 = New System.Windows.Forms.Label()
        Me._lblArt12 = New System.Windows.Forms.Label()
        Me._temporizzatoreCancella = New System.Windows.Forms.Timer(Me.components)
        Me._panTastierino.SuspendLayout()
        Me._pan28.SuspendLayout()
        Me._pan27.SuspendLayout()
        Me._pan26.SuspendLayout()
        Me._pan25.SuspendLayout()
        Me._pan04.SuspendLayout()
        Me._pan03.SuspendLayout()
        Me._pan02.SuspendLayout()
        Me._pan01.SuspendLayout()
        Me._pan06.SuspendLayout()
        Me._pan05.SuspendLayout()
        Me._pan10.SuspendLayout()
        Me._pan07.SuspendLayout()
        Me._pan11.SuspendLayout()
        Me._pan08.SuspendLayout()
        Me._pan14.SuspendLayout()
        Me._pan16.SuspendLayout()
        Me._pan19.SuspendLayout()
        Me._pan13.SuspendLayout()
        Me._pan17.SuspendLayout()
        Me._pan09.SuspendLayout()
        Me._pan21.SuspendLayout()
        Me._pan24.SuspendLayout()
        Me._pan22.SuspendLayout()
        Me._pan23.SuspendLayout()
        Me._pan20.SuspendLayout()
        Me._pan18.SuspendLayout()
        Me._pan15.SuspendLayout()
        Me._pan12.SuspendLayout()
        Me.SuspendLayout()
        '
        '_panTastierino
        '
        Me._panTastierino.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._panTastierino.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._panTastierino.Controls.Add(Me._bnCentesimi)
        Me._panTastierino.Controls.Add(Me._pan28)
        Me._panTastierino.Controls.Add(Me._pan27)
        Me._panTastierino.Controls.Add(Me._pan26)
        Me._panTastierino.Controls.Add(Me._pan25)
        Me._panTastierino.Controls.Add(Me._lblDisplay2)
        Me._panTastierino.Controls.Add(Me._bnEuro)
        Me._panTastierino.Controls.Add(Me._bnX)
        Me._panTastierino.Controls.Add(Me._bnC)
        Me._panTastierino.Controls.Add(Me._bnVirgola)
        Me._panTastierino.Controls.Add(Me._bn00)
        Me._panTastierino.Controls.Add(Me._bn0)
        Me._panTastierino.Controls.Add(Me._bn9)
        Me._panTastierino.Controls.Add(Me._bn8)
        Me._panTastierino.Controls.Add(Me._bn7)
        Me._panTastierino.Controls.Add(Me._bn6)
        Me._panTastierino.Controls.Add(Me._bn5)
        Me._panTastierino.Controls.Add(Me._bn4)
        Me._panTastierino.Controls.Add(Me._bn3)
        Me._panTastierino.Controls.Add(Me._bn2)
        Me._panTastierino.Controls.Add(Me._bn1)
        Me._panTastierino.Controls.Add(Me._lblDisplay)
        Me._panTastierino.Controls.Add(Me._bnBlocca)
        Me._panTastierino.Controls.Add(Me._bnSblocca)
        Me._panTastierino.ForeColor = System.Drawing.Color.White
        Me._panTastierino.Location = New System.Drawing.Point(1, 2)
        Me._panTastierino.Name = "_panTastierino"
        Me._panTastierino.Size = New System.Drawing.Size(346, 335)
        Me._panTastierino.TabIndex = 1199
        '
        '_bnCentesimi
        '
        Me._bnCentesimi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnCentesimi.BackgroundImage = CType(resources.GetObject("_bnCentesimi.BackgroundImage"), System.Drawing.Image)
        Me._bnCentesimi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bnCentesimi.Location = New System.Drawing.Point(60, 281)
        Me._bnCentesimi.Name = "_bnCentesimi"
        Me._bnCentesimi.Size = New System.Drawing.Size(106, 50)
        Me._bnCentesimi.TabIndex = 1188
        Me._bnCentesimi.UseVisualStyleBackColor = False
        '
        '_pan28
        '
        Me._pan28.BackgroundImage = CType(resources.GetObject("_pan28.BackgroundImage"), System.Drawing.Image)
        Me._pan28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pan28.Controls.Add(Me._lblIva28)
        Me._pan28.Controls.Add(Me._lblArt28)
        Me._pan28.Location = New System.Drawing.Point(228, 281)
        Me._pan28.Name = "_pan28"
        Me._pan28.Size = New System.Drawing.Size(112, 50)
        Me._pan28.TabIndex = 1193
        '
        '_lblIva28
        '
        Me._lblIva28.BackColor = System.Drawing.Color.Transparent
        Me._lblIva28.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva28.ForeColor = System.Drawing.Color.Black
        Me._lblIva28.Location = New System.Drawing.Point(27, 32)
        Me._lblIva28.Name = "_lblIva28"
        Me._lblIva28.Size = New System.Drawing.Size(81, 15)
        Me._lblIva28.TabIndex = 1100
        Me._lblIva28.Text = "IVA ESENTE"
        Me._lblIva28.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt28
        '
        Me._lblArt28.BackColor = System.Drawing.Color.Transparent
        Me._lblArt28.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt28.ForeColor = System.Drawing.Color.Black
        Me._lblArt28.Location = New System.Drawing.Point(2, 2)
        Me._lblArt28.Name = "_lblArt28"
        Me._lblArt28.Size = New System.Drawing.Size(106, 30)
        Me._lblArt28.TabIndex = 1053
        Me._lblArt28.Text = "REPARTO 4"
        Me._lblArt28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan27
        '
        Me._pan27.BackgroundImage = CType(resources.GetObject("_pan27.BackgroundImage"), System.Drawing.Image)
        Me._pan27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pan27.Controls.Add(Me._lblIva27)
        Me._pan27.Controls.Add(Me._lblArt27)
        Me._pan27.Location = New System.Drawing.Point(228, 225)
        Me._pan27.Name = "_pan27"
        Me._pan27.Size = New System.Drawing.Size(112, 50)
        Me._pan27.TabIndex = 1192
        '
        '_lblIva27
        '
        Me._lblIva27.BackColor = System.Drawing.Color.Transparent
        Me._lblIva27.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva27.ForeColor = System.Drawing.Color.Black
        Me._lblIva27.Location = New System.Drawing.Point(28, 33)
        Me._lblIva27.Name = "_lblIva27"
        Me._lblIva27.Size = New System.Drawing.Size(81, 15)
        Me._lblIva27.TabIndex = 1100
        Me._lblIva27.Text = "IVA ESENTE"
        Me._lblIva27.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt27
        '
        Me._lblArt27.BackColor = System.Drawing.Color.Transparent
        Me._lblArt27.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt27.ForeColor = System.Drawing.Color.Black
        Me._lblArt27.Location = New System.Drawing.Point(3, 3)
        Me._lblArt27.Name = "_lblArt27"
        Me._lblArt27.Size = New System.Drawing.Size(106, 30)
        Me._lblArt27.TabIndex = 1053
        Me._lblArt27.Text = "REPARTO 3"
        Me._lblArt27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan26
        '
        Me._pan26.BackgroundImage = CType(resources.GetObject("_pan26.BackgroundImage"), System.Drawing.Image)
        Me._pan26.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pan26.Controls.Add(Me._lblIva26)
        Me._pan26.Controls.Add(Me._lblArt26)
        Me._pan26.Location = New System.Drawing.Point(228, 169)
        Me._pan26.Name = "_pan26"
        Me._pan26.Size = New System.Drawing.Size(112, 50)
        Me._pan26.TabIndex = 1191
        '
        '_lblIva26
        '
        Me._lblIva26.BackColor = System.Drawing.Color.Transparent
        Me._lblIva26.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva26.ForeColor = System.Drawing.Color.Black
        Me._lblIva26.Location = New System.Drawing.Point(28, 33)
        Me._lblIva26.Name = "_lblIva26"
        Me._lblIva26.Size = New System.Drawing.Size(81, 15)
        Me._lblIva26.TabIndex = 1100
        Me._lblIva26.Text = "IVA ESENTE"
        Me._lblIva26.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt26
        '
        Me._lblArt26.BackColor = System.Drawing.Color.Transparent
        Me._lblArt26.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt26.ForeColor = System.Drawing.Color.Black
        Me._lblArt26.Location = New System.Drawing.Point(3, 3)
        Me._lblArt26.Name = "_lblArt26"
        Me._lblArt26.Size = New System.Drawing.Size(106, 30)
        Me._lblArt26.TabIndex = 1053
        Me._lblArt26.Text = "REPARTO 2"
        Me._lblArt26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan25
        '
        Me._pan25.BackgroundImage = CType(resources.GetObject("_pan25.BackgroundImage"), System.Drawing.Image)
        Me._pan25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pan25.Controls.Add(Me._lblIva25)
        Me._pan25.Controls.Add(Me._lblArt25)
        Me._pan25.Location = New System.Drawing.Point(228, 113)
        Me._pan25.Name = "_pan25"
        Me._pan25.Size = New System.Drawing.Size(112, 50)
        Me._pan25.TabIndex = 1190
        '
        '_lblIva25
        '
        Me._lblIva25.BackColor = System.Drawing.Color.Transparent
        Me._lblIva25.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva25.ForeColor = System.Drawing.Color.Black
        Me._lblIva25.Location = New System.Drawing.Point(28, 33)
        Me._lblIva25.Name = "_lblIva25"
        Me._lblIva25.Size = New System.Drawing.Size(81, 15)
        Me._lblIva25.TabIndex = 1100
        Me._lblIva25.Text = "IVA ESENTE"
        Me._lblIva25.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt25
        '
        Me._lblArt25.BackColor = System.Drawing.Color.Transparent
        Me._lblArt25.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt25.ForeColor = System.Drawing.Color.Black
        Me._lblArt25.Location = New System.Drawing.Point(3, 3)
        Me._lblArt25.Name = "_lblArt25"
        Me._lblArt25.Size = New System.Drawing.Size(106, 30)
        Me._lblArt25.TabIndex = 1053
        Me._lblArt25.Text = "REPARTO 1"
        Me._lblArt25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDisplay2
        '
        Me._lblDisplay2.BackColor = System.Drawing.Color.Blue
        Me._lblDisplay2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDisplay2.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDisplay2.ForeColor = System.Drawing.Color.White
        Me._lblDisplay2.Location = New System.Drawing.Point(60, 67)
        Me._lblDisplay2.Name = "_lblDisplay2"
        Me._lblDisplay2.Size = New System.Drawing.Size(280, 43)
        Me._lblDisplay2.TabIndex = 1189
        Me._lblDisplay2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_bnEuro
        '
        Me._bnEuro.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEuro.BackgroundImage = CType(resources.GetObject("_bnEuro.BackgroundImage"), System.Drawing.Image)
        Me._bnEuro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bnEuro.Location = New System.Drawing.Point(60, 281)
        Me._bnEuro.Name = "_bnEuro"
        Me._bnEuro.Size = New System.Drawing.Size(106, 50)
        Me._bnEuro.TabIndex = 1187
        Me._bnEuro.UseVisualStyleBackColor = False
        Me._bnEuro.Visible = False
        '
        '_bnX
        '
        Me._bnX.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnX.BackgroundImage = CType(resources.GetObject("_bnX.BackgroundImage"), System.Drawing.Image)
        Me._bnX.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bnX.Location = New System.Drawing.Point(4, 281)
        Me._bnX.Name = "_bnX"
        Me._bnX.Size = New System.Drawing.Size(50, 50)
        Me._bnX.TabIndex = 1186
        Me._bnX.UseVisualStyleBackColor = False
        '
        '_bnC
        '
        Me._bnC.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnC.BackgroundImage = CType(resources.GetObject("_bnC.BackgroundImage"), System.Drawing.Image)
        Me._bnC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bnC.Location = New System.Drawing.Point(172, 281)
        Me._bnC.Name = "_bnC"
        Me._bnC.Size = New System.Drawing.Size(50, 50)
        Me._bnC.TabIndex = 1189
        Me._bnC.UseVisualStyleBackColor = False
        '
        '_bnVirgola
        '
        Me._bnVirgola.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnVirgola.BackgroundImage = CType(resources.GetObject("_bnVirgola.BackgroundImage"), System.Drawing.Image)
        Me._bnVirgola.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bnVirgola.Location = New System.Drawing.Point(172, 225)
        Me._bnVirgola.Name = "_bnVirgola"
        Me._bnVirgola.Size = New System.Drawing.Size(50, 50)
        Me._bnVirgola.TabIndex = 1185
        Me._bnVirgola.UseVisualStyleBackColor = False
        '
        '_bn00
        '
        Me._bn00.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn00.BackgroundImage = CType(resources.GetObject("_bn00.BackgroundImage"), System.Drawing.Image)
        Me._bn00.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bn00.Location = New System.Drawing.Point(116, 225)
        Me._bn00.Name = "_bn00"
        Me._bn00.Size = New System.Drawing.Size(50, 50)
        Me._bn00.TabIndex = 1184
        Me._bn00.UseVisualStyleBackColor = False
        '
        '_bn0
        '
        Me._bn0.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn0.BackgroundImage = CType(resources.GetObject("_bn0.BackgroundImage"), System.Drawing.Image)
        Me._bn0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bn0.Location = New System.Drawing.Point(60, 225)
        Me._bn0.Name = "_bn0"
        Me._bn0.Size = New System.Drawing.Size(50, 50)
        Me._bn0.TabIndex = 1183
        Me._bn0.UseVisualStyleBackColor = False
        '
        '_bn9
        '
        Me._bn9.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn9.BackgroundImage = CType(resources.GetObject("_bn9.BackgroundImage"), System.Drawing.Image)
        Me._bn9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bn9.Location = New System.Drawing.Point(4, 225)
        Me._bn9.Name = "_bn9"
        Me._bn9.Size = New System.Drawing.Size(50, 50)
        Me._bn9.TabIndex = 1182
        Me._bn9.UseVisualStyleBackColor = False
        '
        '_bn8
        '
        Me._bn8.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn8.BackgroundImage = CType(resources.GetObject("_bn8.BackgroundImage"), System.Drawing.Image)
        Me._bn8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bn8.Location = New System.Drawing.Point(172, 169)
        Me._bn8.Name = "_bn8"
        Me._bn8.Size = New System.Drawing.Size(50, 50)
        Me._bn8.TabIndex = 1181
        Me._bn8.UseVisualStyleBackColor = False
        '
        '_bn7
        '
        Me._bn7.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn7.BackgroundImage = CType(resources.GetObject("_bn7.BackgroundImage"), System.Drawing.Image)
        Me._bn7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bn7.Location = New System.Drawing.Point(116, 169)
        Me._bn7.Name = "_bn7"
        Me._bn7.Size = New System.Drawing.Size(50, 50)
        Me._bn7.TabIndex = 1180
        Me._bn7.UseVisualStyleBackColor = False
        '
        '_bn6
        '
        Me._bn6.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn6.BackgroundImage = CType(resources.GetObject("_bn6.BackgroundImage"), System.Drawing.Image)
        Me._bn6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bn6.Location = New System.Drawing.Point(60, 169)
        Me._bn6.Name = "_bn6"
        Me._bn6.Size = New System.Drawing.Size(50, 50)
        Me._bn6.TabIndex = 1179
        Me._bn6.UseVisualStyleBackColor = False
        '
        '_bn5
        '
        Me._bn5.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn5.BackgroundImage = CType(resources.GetObject("_bn5.BackgroundImage"), System.Drawing.Image)
        Me._bn5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bn5.Location = New System.Drawing.Point(4, 169)
        Me._bn5.Name = "_bn5"
        Me._bn5.Size = New System.Drawing.Size(50, 50)
        Me._bn5.TabIndex = 1178
        Me._bn5.UseVisualStyleBackColor = False
        '
        '_bn4
        '
        Me._bn4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn4.BackgroundImage = CType(resources.GetObject("_bn4.BackgroundImage"), System.Drawing.Image)
        Me._bn4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bn4.Location = New System.Drawing.Point(172, 113)
        Me._bn4.Name = "_bn4"
        Me._bn4.Size = New System.Drawing.Size(50, 50)
        Me._bn4.TabIndex = 1177
        Me._bn4.UseVisualStyleBackColor = False
        '
        '_bn3
        '
        Me._bn3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn3.BackgroundImage = CType(resources.GetObject("_bn3.BackgroundImage"), System.Drawing.Image)
        Me._bn3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bn3.Location = New System.Drawing.Point(116, 113)
        Me._bn3.Name = "_bn3"
        Me._bn3.Size = New System.Drawing.Size(50, 50)
        Me._bn3.TabIndex = 1176
        Me._bn3.UseVisualStyleBackColor = False
        '
        '_bn2
        '
        Me._bn2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn2.BackgroundImage = CType(resources.GetObject("_bn2.BackgroundImage"), System.Drawing.Image)
        Me._bn2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bn2.Location = New System.Drawing.Point(60, 113)
        Me._bn2.Name = "_bn2"
        Me._bn2.Size = New System.Drawing.Size(50, 50)
        Me._bn2.TabIndex = 1175
        Me._bn2.UseVisualStyleBackColor = False

        '
        '_bn1
        '
        Me._bn1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn1.BackgroundImage = CType(resources.GetObject("_bn1.BackgroundImage"), System.Drawing.Image)
        Me._bn1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bn1.Location = New System.Drawing.Point(4, 113)
        Me._bn1.Name = "_bn1"
        Me._bn1.Size = New System.Drawing.Size(50, 50)
        Me._bn1.TabIndex = 1174
        Me._bn1.UseVisualStyleBackColor = False
        '
        '_lblDisplay
        '
        Me._lblDisplay.BackColor = System.Drawing.Color.Blue
        Me._lblDisplay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDisplay.Font = New System.Drawing.Font("Courier New", 42.0!, System.Drawing.FontStyle.Bold)
        Me._lblDisplay.ForeColor = System.Drawing.Color.White
        Me._lblDisplay.Location = New System.Drawing.Point(60, 3)
        Me._lblDisplay.Name = "_lblDisplay"
        Me._lblDisplay.Size = New System.Drawing.Size(280, 64)
        Me._lblDisplay.TabIndex = 1173
        Me._lblDisplay.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_bnBlocca
        '
        Me._bnBlocca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnBlocca.BackgroundImage = CType(resources.GetObject("_bnBlocca.BackgroundImage"), System.Drawing.Image)
        Me._bnBlocca.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._bnBlocca.Location = New System.Drawing.Point(5, 3)
        Me._bnBlocca.Name = "_bnBlocca"
        Me._bnBlocca.Size = New System.Drawing.Size(50, 106)
        Me._bnBlocca.TabIndex = 1194
        Me._bnBlocca.UseVisualStyleBackColor = False
        '
        '_bnSblocca
        '
        Me._bnSblocca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnSblocca.BackgroundImage = CType(resources.GetObject("_bnSblocca.BackgroundImage"), System.Drawing.Image)
        Me._bnSblocca.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._bnSblocca.Location = New System.Drawing.Point(5, 3)
        Me._bnSblocca.Name = "_bnSblocca"
        Me._bnSblocca.Size = New System.Drawing.Size(50, 106)
        Me._bnSblocca.TabIndex = 1195
        Me._bnSblocca.UseVisualStyleBackColor = False
        Me._bnSblocca.Visible = False
        '
        '_pan04
        '
        Me._pan04.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan04.BackgroundImage = CType(resources.GetObject("_pan04.BackgroundImage"), System.Drawing.Image)
        Me._pan04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan04.Controls.Add(Me._lblIva04)
        Me._pan04.Controls.Add(Me._lblArt04)
        Me._pan04.ForeColor = System.Drawing.Color.White
        Me._pan04.Location = New System.Drawing.Point(351, 202)
        Me._pan04.Name = "_pan04"
        Me._pan04.Size = New System.Drawing.Size(155, 40)
        Me._pan04.TabIndex = 1203
        '
        '_lblIva04
        '
        Me._lblIva04.BackColor = System.Drawing.Color.Transparent
        Me._lblIva04.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva04.ForeColor = System.Drawing.Color.Black
        Me._lblIva04.Location = New System.Drawing.Point(70, 25)
        Me._lblIva04.Name = "_lblIva04"
        Me._lblIva04.Size = New System.Drawing.Size(80, 10)
        Me._lblIva04.TabIndex = 1100
        Me._lblIva04.Text = "IVA ESENTE"
        Me._lblIva04.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt04
        '
        Me._lblArt04.BackColor = System.Drawing.Color.Transparent
        Me._lblArt04.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt04.ForeColor = System.Drawing.Color.Black
        Me._lblArt04.Location = New System.Drawing.Point(0, 0)
        Me._lblArt04.Name = "_lblArt04"
        Me._lblArt04.Size = New System.Drawing.Size(155, 20)
        Me._lblArt04.TabIndex = 1053
        Me._lblArt04.Text = "DESCRIZIONE"
        Me._lblArt04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan03
        '
        Me._pan03.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan03.BackgroundImage = CType(resources.GetObject("_pan03.BackgroundImage"), System.Drawing.Image)
        Me._pan03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan03.Controls.Add(Me._lblIva03)
        Me._pan03.Controls.Add(Me._lblArt03)
        Me._pan03.ForeColor = System.Drawing.Color.White
        Me._pan03.Location = New System.Drawing.Point(351, 156)
        Me._pan03.Name = "_pan03"
        Me._pan03.Size = New System.Drawing.Size(155, 40)
        Me._pan03.TabIndex = 1202
        '
        '_lblIva03
        '
        Me._lblIva03.BackColor = System.Drawing.Color.Transparent
        Me._lblIva03.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva03.ForeColor = System.Drawing.Color.Black
        Me._lblIva03.Location = New System.Drawing.Point(70, 25)
        Me._lblIva03.Name = "_lblIva03"
        Me._lblIva03.Size = New System.Drawing.Size(80, 10)
        Me._lblIva03.TabIndex = 1100
        Me._lblIva03.Text = "IVA ESENTE"
        Me._lblIva03.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt03
        '
        Me._lblArt03.BackColor = System.Drawing.Color.Transparent
        Me._lblArt03.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt03.ForeColor = System.Drawing.Color.Black
        Me._lblArt03.Location = New System.Drawing.Point(0, 0)
        Me._lblArt03.Name = "_lblArt03"
        Me._lblArt03.Size = New System.Drawing.Size(155, 20)
        Me._lblArt03.TabIndex = 1053
        Me._lblArt03.Text = "DESCRIZIONE"
        Me._lblArt03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan02
        '
        Me._pan02.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan02.BackgroundImage = CType(resources.GetObject("_pan02.BackgroundImage"), System.Drawing.Image)
        Me._pan02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan02.Controls.Add(Me._lblIva02)
        Me._pan02.Controls.Add(Me._lblArt02)
        Me._pan02.ForeColor = System.Drawing.Color.White
        Me._pan02.Location = New System.Drawing.Point(351, 110)
        Me._pan02.Name = "_pan02"
        Me._pan02.Size = New System.Drawing.Size(155, 40)
        Me._pan02.TabIndex = 1201
        '
        '_lblIva02
        '
        Me._lblIva02.BackColor = System.Drawing.Color.Transparent
        Me._lblIva02.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva02.ForeColor = System.Drawing.Color.Black
        Me._lblIva02.Location = New System.Drawing.Point(70, 25)
        Me._lblIva02.Name = "_lblIva02"
        Me._lblIva02.Size = New System.Drawing.Size(80, 10)
        Me._lblIva02.TabIndex = 1100
        Me._lblIva02.Text = "IVA ESENTE"
        Me._lblIva02.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt02
        '
        Me._lblArt02.BackColor = System.Drawing.Color.Transparent
        Me._lblArt02.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt02.ForeColor = System.Drawing.Color.Black
        Me._lblArt02.Location = New System.Drawing.Point(0, 0)
        Me._lblArt02.Name = "_lblArt02"
        Me._lblArt02.Size = New System.Drawing.Size(155, 20)
        Me._lblArt02.TabIndex = 1053
        Me._lblArt02.Text = "DESCRIZIONE"
        Me._lblArt02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan01
        '
        Me._pan01.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan01.BackgroundImage = CType(resources.GetObject("_pan01.BackgroundImage"), System.Drawing.Image)
        Me._pan01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan01.Controls.Add(Me._lblIva01)
        Me._pan01.Controls.Add(Me._lblArt01)
        Me._pan01.ForeColor = System.Drawing.Color.White
        Me._pan01.Location = New System.Drawing.Point(351, 64)
        Me._pan01.Name = "_pan01"
        Me._pan01.Size = New System.Drawing.Size(155, 40)
        Me._pan01.TabIndex = 1200
        '
        '_lblIva01
        '
        Me._lblIva01.BackColor = System.Drawing.Color.Transparent
        Me._lblIva01.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva01.ForeColor = System.Drawing.Color.Black
        Me._lblIva01.Location = New System.Drawing.Point(70, 25)
        Me._lblIva01.Name = "_lblIva01"
        Me._lblIva01.Size = New System.Drawing.Size(80, 10)
        Me._lblIva01.TabIndex = 1100
        Me._lblIva01.Text = "IVA ESENTE"
        Me._lblIva01.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt01
        '
        Me._lblArt01.BackColor = System.Drawing.Color.Transparent
        Me._lblArt01.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt01.ForeColor = System.Drawing.Color.Black
        Me._lblArt01.Location = New System.Drawing.Point(0, 0)
        Me._lblArt01.Name = "_lblArt01"
        Me._lblArt01.Size = New System.Drawing.Size(155, 20)
        Me._lblArt01.TabIndex = 1053
        Me._lblArt01.Text = "DESCRIZIONE"
        Me._lblArt01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan06
        '
        Me._pan06.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan06.BackgroundImage = CType(resources.GetObject("_pan06.BackgroundImage"), System.Drawing.Image)
        Me._pan06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan06.Controls.Add(Me._lblIva06)
        Me._pan06.Controls.Add(Me._lblArt06)
        Me._pan06.ForeColor = System.Drawing.Color.White
        Me._pan06.Location = New System.Drawing.Point(351, 294)
        Me._pan06.Name = "_pan06"
        Me._pan06.Size = New System.Drawing.Size(155, 40)
        Me._pan06.TabIndex = 1205
        '
        '_lblIva06
        '
        Me._lblIva06.BackColor = System.Drawing.Color.Transparent
        Me._lblIva06.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva06.ForeColor = System.Drawing.Color.Black
        Me._lblIva06.Location = New System.Drawing.Point(70, 25)
        Me._lblIva06.Name = "_lblIva06"
        Me._lblIva06.Size = New System.Drawing.Size(80, 10)
        Me._lblIva06.TabIndex = 1100
        Me._lblIva06.Text = "IVA ESENTE"
        Me._lblIva06.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt06
        '
        Me._lblArt06.BackColor = System.Drawing.Color.Transparent
        Me._lblArt06.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt06.ForeColor = System.Drawing.Color.Black
        Me._lblArt06.Location = New System.Drawing.Point(0, 0)
        Me._lblArt06.Name = "_lblArt06"
        Me._lblArt06.Size = New System.Drawing.Size(155, 20)
        Me._lblArt06.TabIndex = 1053
        Me._lblArt06.Text = "DESCRIZIONE"
        Me._lblArt06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan05
        '
        Me._pan05.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan05.BackgroundImage = CType(resources.GetObject("_pan05.BackgroundImage"), System.Drawing.Image)
        Me._pan05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan05.Controls.Add(Me._lblIva05)
        Me._pan05.Controls.Add(Me._lblArt05)
        Me._pan05.ForeColor = System.Drawing.Color.White
        Me._pan05.Location = New System.Drawing.Point(351, 248)
        Me._pan05.Name = "_pan05"
        Me._pan05.Size = New System.Drawing.Size(155, 40)
        Me._pan05.TabIndex = 1204
        '
        '_lblIva05
        '
        Me._lblIva05.BackColor = System.Drawing.Color.Transparent
        Me._lblIva05.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva05.ForeColor = System.Drawing.Color.Black
        Me._lblIva05.Location = New System.Drawing.Point(70, 25)
        Me._lblIva05.Name = "_lblIva05"
        Me._lblIva05.Size = New System.Drawing.Size(80, 10)
        Me._lblIva05.TabIndex = 1100
        Me._lblIva05.Text = "IVA ESENTE"
        Me._lblIva05.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt05
        '
        Me._lblArt05.BackColor = System.Drawing.Color.Transparent
        Me._lblArt05.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt05.ForeColor = System.Drawing.Color.Black
        Me._lblArt05.Location = New System.Drawing.Point(0, 0)
        Me._lblArt05.Name = "_lblArt05"
        Me._lblArt05.Size = New System.Drawing.Size(155, 20)
        Me._lblArt05.TabIndex = 1053
        Me._lblArt05.Text = "DESCRIZIONE"
        Me._lblArt05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan10
        '
        Me._pan10.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan10.BackgroundImage = CType(resources.GetObject("_pan10.BackgroundImage"), System.Drawing.Image)
        Me._pan10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan10.Controls.Add(Me._lblIva10)
        Me._pan10.Controls.Add(Me._lblArt10)
        Me._pan10.ForeColor = System.Drawing.Color.White
        Me._pan10.Location = New System.Drawing.Point(29, 386)
        Me._pan10.Name = "_pan10"
        Me._pan10.Size = New System.Drawing.Size(155, 40)
        Me._pan10.TabIndex = 1223
        '
        '_lblIva10
        '
        Me._lblIva10.BackColor = System.Drawing.Color.Transparent
        Me._lblIva10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva10.ForeColor = System.Drawing.Color.Black
        Me._lblIva10.Location = New System.Drawing.Point(70, 25)
        Me._lblIva10.Name = "_lblIva10"
        Me._lblIva10.Size = New System.Drawing.Size(80, 10)
        Me._lblIva10.TabIndex = 1100
        Me._lblIva10.Text = "IVA ESENTE"
        Me._lblIva10.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt10
        '
        Me._lblArt10.BackColor = System.Drawing.Color.Transparent
        Me._lblArt10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt10.ForeColor = System.Drawing.Color.Black
        Me._lblArt10.Location = New System.Drawing.Point(0, 0)
        Me._lblArt10.Name = "_lblArt10"
        Me._lblArt10.Size = New System.Drawing.Size(155, 20)
        Me._lblArt10.TabIndex = 1053
        Me._lblArt10.Text = "DESCRIZIONE"
        Me._lblArt10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan07
        '
        Me._pan07.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan07.BackgroundImage = CType(resources.GetObject("_pan07.BackgroundImage"), System.Drawing.Image)
        Me._pan07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan07.Controls.Add(Me._lblIva07)
        Me._pan07.Controls.Add(Me._lblArt07)
        Me._pan07.ForeColor = System.Drawing.Color.White
        Me._pan07.Location = New System.Drawing.Point(29, 340)
        Me._pan07.Name = "_pan07"
        Me._pan07.Size = New System.Drawing.Size(155, 40)
        Me._pan07.TabIndex = 1222
        '
        '_lblIva07
        '
        Me._lblIva07.BackColor = System.Drawing.Color.Transparent
        Me._lblIva07.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva07.ForeColor = System.Drawing.Color.Black
        Me._lblIva07.Location = New System.Drawing.Point(70, 25)
        Me._lblIva07.Name = "_lblIva07"
        Me._lblIva07.Size = New System.Drawing.Size(80, 10)
        Me._lblIva07.TabIndex = 1100
        Me._lblIva07.Text = "IVA ESENTE"
        Me._lblIva07.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt07
        '
        Me._lblArt07.BackColor = System.Drawing.Color.Transparent
        Me._lblArt07.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt07.ForeColor = System.Drawing.Color.Black
        Me._lblArt07.Location = New System.Drawing.Point(0, 0)
        Me._lblArt07.Name = "_lblArt07"
        Me._lblArt07.Size = New System.Drawing.Size(155, 20)
        Me._lblArt07.TabIndex = 1053
        Me._lblArt07.Text = "DESCRIZIONE"
        Me._lblArt07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan11
        '
        Me._pan11.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan11.BackgroundImage = CType(resources.GetObject("_pan11.BackgroundImage"), System.Drawing.Image)
        Me._pan11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan11.Controls.Add(Me._lblIva11)
        Me._pan11.Controls.Add(Me._lblArt11)
        Me._pan11.ForeColor = System.Drawing.Color.White
        Me._pan11.Location = New System.Drawing.Point(190, 386)
        Me._pan11.Name = "_pan11"
        Me._pan11.Size = New System.Drawing.Size(155, 40)
        Me._pan11.TabIndex = 1221
        '
        '_lblIva11
        '
        Me._lblIva11.BackColor = System.Drawing.Color.Transparent
        Me._lblIva11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva11.ForeColor = System.Drawing.Color.Black
        Me._lblIva11.Location = New System.Drawing.Point(70, 25)
        Me._lblIva11.Name = "_lblIva11"
        Me._lblIva11.Size = New System.Drawing.Size(80, 10)
        Me._lblIva11.TabIndex = 1100
        Me._lblIva11.Text = "IVA ESENTE"
        Me._lblIva11.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt11
        '
        Me._lblArt11.BackColor = System.Drawing.Color.Transparent
        Me._lblArt11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt11.ForeColor = System.Drawing.Color.Black
        Me._lblArt11.Location = New System.Drawing.Point(0, 0)
        Me._lblArt11.Name = "_lblArt11"
        Me._lblArt11.Size = New System.Drawing.Size(155, 20)
        Me._lblArt11.TabIndex = 1053
        Me._lblArt11.Text = "DESCRIZIONE"
        Me._lblArt11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan08
        '
        Me._pan08.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan08.BackgroundImage = CType(resources.GetObject("_pan08.BackgroundImage"), System.Drawing.Image)
        Me._pan08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan08.Controls.Add(Me._lblIva08)
        Me._pan08.Controls.Add(Me._lblArt08)
        Me._pan08.ForeColor = System.Drawing.Color.White
        Me._pan08.Location = New System.Drawing.Point(190, 340)
        Me._pan08.Name = "_pan08"
        Me._pan08.Size = New System.Drawing.Size(155, 40)
        Me._pan08.TabIndex = 1220
        '
        '_lblIva08
        '
        Me._lblIva08.BackColor = System.Drawing.Color.Transparent
        Me._lblIva08.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva08.ForeColor = System.Drawing.Color.Black
        Me._lblIva08.Location = New System.Drawing.Point(70, 25)
        Me._lblIva08.Name = "_lblIva08"
        Me._lblIva08.Size = New System.Drawing.Size(80, 10)
        Me._lblIva08.TabIndex = 1100
        Me._lblIva08.Text = "IVA ESENTE"
        Me._lblIva08.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt08
        '
        Me._lblArt08.BackColor = System.Drawing.Color.Transparent
        Me._lblArt08.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt08.ForeColor = System.Drawing.Color.Black
        Me._lblArt08.Location = New System.Drawing.Point(0, 0)
        Me._lblArt08.Name = "_lblArt08"
        Me._lblArt08.Size = New System.Drawing.Size(155, 20)
        Me._lblArt08.TabIndex = 1053
        Me._lblArt08.Text = "DESCRIZIONE"
        Me._lblArt08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan14
        '
        Me._pan14.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan14.BackgroundImage = CType(resources.GetObject("_pan14.BackgroundImage"), System.Drawing.Image)
        Me._pan14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan14.Controls.Add(Me._lblIva14)
        Me._pan14.Controls.Add(Me._lblArt14)
        Me._pan14.ForeColor = System.Drawing.Color.White
        Me._pan14.Location = New System.Drawing.Point(190, 432)
        Me._pan14.Name = "_pan14"
        Me._pan14.Size = New System.Drawing.Size(155, 40)
        Me._pan14.TabIndex = 1216
        '
        '_lblIva14
        '
        Me._lblIva14.BackColor = System.Drawing.Color.Transparent
        Me._lblIva14.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva14.ForeColor = System.Drawing.Color.Black
        Me._lblIva14.Location = New System.Drawing.Point(70, 25)
        Me._lblIva14.Name = "_lblIva14"
        Me._lblIva14.Size = New System.Drawing.Size(80, 10)
        Me._lblIva14.TabIndex = 1100
        Me._lblIva14.Text = "IVA ESENTE"
        Me._lblIva14.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt14
        '
        Me._lblArt14.BackColor = System.Drawing.Color.Transparent
        Me._lblArt14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt14.ForeColor = System.Drawing.Color.Black
        Me._lblArt14.Location = New System.Drawing.Point(0, 0)
        Me._lblArt14.Name = "_lblArt14"
        Me._lblArt14.Size = New System.Drawing.Size(155, 20)
        Me._lblArt14.TabIndex = 1053
        Me._lblArt14.Text = "DESCRIZIONE"
        Me._lblArt14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan16
        '
        Me._pan16.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan16.BackgroundImage = CType(resources.GetObject("_pan16.BackgroundImage"), System.Drawing.Image)
        Me._pan16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan16.Controls.Add(Me._lblIva16)
        Me._pan16.Controls.Add(Me._lblArt16)
        Me._pan16.ForeColor = System.Drawing.Color.White
        Me._pan16.Location = New System.Drawing.Point(29, 478)
        Me._pan16.Name = "_pan16"
        Me._pan16.Size = New System.Drawing.Size(155, 40)
        Me._pan16.TabIndex = 1219
        '
        '_lblIva16
        '
        Me._lblIva16.BackColor = System.Drawing.Color.Transparent
        Me._lblIva16.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva16.ForeColor = System.Drawing.Color.Black
        Me._lblIva16.Location = New System.Drawing.Point(70, 25)
        Me._lblIva16.Name = "_lblIva16"
        Me._lblIva16.Size = New System.Drawing.Size(80, 10)
        Me._lblIva16.TabIndex = 1100
        Me._lblIva16.Text = "IVA ESENTE"
        Me._lblIva16.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt16
        '
        Me._lblArt16.BackColor = System.Drawing.Color.Transparent
        Me._lblArt16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt16.ForeColor = System.Drawing.Color.Black
        Me._lblArt16.Location = New System.Drawing.Point(0, 0)
        Me._lblArt16.Name = "_lblArt16"
        Me._lblArt16.Size = New System.Drawing.Size(155, 20)
        Me._lblArt16.TabIndex = 1053
        Me._lblArt16.Text = "DESCRIZIONE"
        Me._lblArt16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan19
        '
        Me._pan19.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan19.BackgroundImage = CType(resources.GetObject("_pan19.BackgroundImage"), System.Drawing.Image)
        Me._pan19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan19.Controls.Add(Me._lblIva19)
        Me._pan19.Controls.Add(Me._lblArt19)
        Me._pan19.ForeColor = System.Drawing.Color.White
        Me._pan19.Location = New System.Drawing.Point(29, 524)
        Me._pan19.Name = "_pan19"
        Me._pan19.Size = New System.Drawing.Size(155, 40)
        Me._pan19.TabIndex = 1214
        '
        '_lblIva19
        '
        Me._lblIva19.BackColor = System.Drawing.Color.Transparent
        Me._lblIva19.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva19.ForeColor = System.Drawing.Color.Black
        Me._lblIva19.Location = New System.Drawing.Point(70, 25)
        Me._lblIva19.Name = "_lblIva19"
        Me._lblIva19.Size = New System.Drawing.Size(80, 10)
        Me._lblIva19.TabIndex = 1100
        Me._lblIva19.Text = "IVA ESENTE"
        Me._lblIva19.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt19
        '
        Me._lblArt19.BackColor = System.Drawing.Color.Transparent
        Me._lblArt19.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt19.ForeColor = System.Drawing.Color.Black
        Me._lblArt19.Location = New System.Drawing.Point(0, 0)
        Me._lblArt19.Name = "_lblArt19"
        Me._lblArt19.Size = New System.Drawing.Size(155, 20)
        Me._lblArt19.TabIndex = 1053
        Me._lblArt19.Text = "DESCRIZIONE"
        Me._lblArt19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan13
        '
        Me._pan13.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan13.BackgroundImage = CType(resources.GetObject("_pan13.BackgroundImage"), System.Drawing.Image)
        Me._pan13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan13.Controls.Add(Me._lblIva13)
        Me._pan13.Controls.Add(Me._lblArt13)
        Me._pan13.ForeColor = System.Drawing.Color.White
        Me._pan13.Location = New System.Drawing.Point(29, 432)
        Me._pan13.Name = "_pan13"
        Me._pan13.Size = New System.Drawing.Size(155, 40)
        Me._pan13.TabIndex = 1218
        '
        '_lblIva13
        '
        Me._lblIva13.BackColor = System.Drawing.Color.Transparent
        Me._lblIva13.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva13.ForeColor = System.Drawing.Color.Black
        Me._lblIva13.Location = New System.Drawing.Point(70, 25)
        Me._lblIva13.Name = "_lblIva13"
        Me._lblIva13.Size = New System.Drawing.Size(80, 10)
        Me._lblIva13.TabIndex = 1100
        Me._lblIva13.Text = "IVA ESENTE"
        Me._lblIva13.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt13
        '
        Me._lblArt13.BackColor = System.Drawing.Color.Transparent
        Me._lblArt13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt13.ForeColor = System.Drawing.Color.Black
        Me._lblArt13.Location = New System.Drawing.Point(0, 0)
        Me._lblArt13.Name = "_lblArt13"
        Me._lblArt13.Size = New System.Drawing.Size(155, 20)
        Me._lblArt13.TabIndex = 1053
        Me._lblArt13.Text = "DESCRIZIONE"
        Me._lblArt13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan17
        '
        Me._pan17.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan17.BackgroundImage = CType(resources.GetObject("_pan17.BackgroundImage"), System.Drawing.Image)
        Me._pan17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan17.Controls.Add(Me._lblIva17)
        Me._pan17.Controls.Add(Me._lblArt17)
        Me._pan17.ForeColor = System.Drawing.Color.White
        Me._pan17.Location = New System.Drawing.Point(190, 478)
        Me._pan17.Name = "_pan17"
        Me._pan17.Size = New System.Drawing.Size(155, 40)
        Me._pan17.TabIndex = 1217
        '
        '_lblIva17
        '
        Me._lblIva17.BackColor = System.Drawing.Color.Transparent
        Me._lblIva17.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva17.ForeColor = System.Drawing.Color.Black
        Me._lblIva17.Location = New System.Drawing.Point(70, 25)
        Me._lblIva17.Name = "_lblIva17"
        Me._lblIva17.Size = New System.Drawing.Size(80, 10)
        Me._lblIva17.TabIndex = 1100
        Me._lblIva17.Text = "IVA ESENTE"
        Me._lblIva17.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt17
        '
        Me._lblArt17.BackColor = System.Drawing.Color.Transparent
        Me._lblArt17.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt17.ForeColor = System.Drawing.Color.Black
        Me._lblArt17.Location = New System.Drawing.Point(0, 0)
        Me._lblArt17.Name = "_lblArt17"
        Me._lblArt17.Size = New System.Drawing.Size(155, 20)
        Me._lblArt17.TabIndex = 1053
        Me._lblArt17.Text = "DESCRIZIONE"
        Me._lblArt17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan09
        '
        Me._pan09.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan09.BackgroundImage = CType(resources.GetObject("_pan09.BackgroundImage"), System.Drawing.Image)
        Me._pan09.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan09.Controls.Add(Me._lblIva09)
        Me._pan09.Controls.Add(Me._lblArt09)
        Me._pan09.ForeColor = System.Drawing.Color.White
        Me._pan09.Location = New System.Drawing.Point(351, 340)
        Me._pan09.Name = "_pan09"
        Me._pan09.Size = New System.Drawing.Size(155, 40)
        Me._pan09.TabIndex = 1206
        '
        '_lblIva09
        '
        Me._lblIva09.BackColor = System.Drawing.Color.Transparent
        Me._lblIva09.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva09.ForeColor = System.Drawing.Color.Black
        Me._lblIva09.Location = New System.Drawing.Point(70, 25)
        Me._lblIva09.Name = "_lblIva09"
        Me._lblIva09.Size = New System.Drawing.Size(80, 10)
        Me._lblIva09.TabIndex = 1100
        Me._lblIva09.Text = "IVA ESENTE"
        Me._lblIva09.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt09
        '
        Me._lblArt09.BackColor = System.Drawing.Color.Transparent
        Me._lblArt09.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt09.ForeColor = System.Drawing.Color.Black
        Me._lblArt09.Location = New System.Drawing.Point(0, 0)
        Me._lblArt09.Name = "_lblArt09"
        Me._lblArt09.Size = New System.Drawing.Size(155, 20)
        Me._lblArt09.TabIndex = 1053
        Me._lblArt09.Text = "DESCRIZIONE"
        Me._lblArt09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan21
        '
        Me._pan21.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan21.BackgroundImage = CType(resources.GetObject("_pan21.BackgroundImage"), System.Drawing.Image)
        Me._pan21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan21.Controls.Add(Me._lblIva21)
        Me._pan21.Controls.Add(Me._lblArt21)
        Me._pan21.ForeColor = System.Drawing.Color.White
        Me._pan21.Location = New System.Drawing.Point(351, 524)
        Me._pan21.Name = "_pan21"
        Me._pan21.Size = New System.Drawing.Size(155, 40)
        Me._pan21.TabIndex = 1210
        '
        '_lblIva21
        '
        Me._lblIva21.BackColor = System.Drawing.Color.Transparent
        Me._lblIva21.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva21.ForeColor = System.Drawing.Color.Black
        Me._lblIva21.Location = New System.Drawing.Point(70, 25)
        Me._lblIva21.Name = "_lblIva21"
        Me._lblIva21.Size = New System.Drawing.Size(80, 10)
        Me._lblIva21.TabIndex = 1100
        Me._lblIva21.Text = "IVA ESENTE"
        Me._lblIva21.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt21
        '
        Me._lblArt21.BackColor = System.Drawing.Color.Transparent
        Me._lblArt21.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt21.ForeColor = System.Drawing.Color.Black
        Me._lblArt21.Location = New System.Drawing.Point(0, 0)
        Me._lblArt21.Name = "_lblArt21"
        Me._lblArt21.Size = New System.Drawing.Size(155, 20)
        Me._lblArt21.TabIndex = 1053
        Me._lblArt21.Text = "DESCRIZIONE"
        Me._lblArt21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan24
        '
        Me._pan24.BackColor = System.Drawing.SystemColors.Control
        Me._pan24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pan24.Controls.Add(Me._lblIva24)
        Me._pan24.Controls.Add(Me._lblArt24)
        Me._pan24.Location = New System.Drawing.Point(352, 620)
        Me._pan24.Name = "_pan24"
        Me._pan24.Size = New System.Drawing.Size(170, 50)
        Me._pan24.TabIndex = 1211
        '
        '_lblIva24
        '
        Me._lblIva24.BackColor = System.Drawing.Color.Transparent
        Me._lblIva24.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva24.Location = New System.Drawing.Point(86, 33)
        Me._lblIva24.Name = "_lblIva24"
        Me._lblIva24.Size = New System.Drawing.Size(81, 15)
        Me._lblIva24.TabIndex = 1100
        Me._lblIva24.Text = "IVA ESENTE"
        Me._lblIva24.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt24
        '
        Me._lblArt24.BackColor = System.Drawing.Color.Transparent
        Me._lblArt24.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt24.Location = New System.Drawing.Point(3, 3)
        Me._lblArt24.Name = "_lblArt24"
        Me._lblArt24.Size = New System.Drawing.Size(164, 30)
        Me._lblArt24.TabIndex = 1053
        Me._lblArt24.Text = "DESCRIZIONE"
        Me._lblArt24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan22
        '
        Me._pan22.BackColor = System.Drawing.SystemColors.Control
        Me._pan22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pan22.Controls.Add(Me._lblIva22)
        Me._pan22.Controls.Add(Me._lblArt22)
        Me._pan22.Location = New System.Drawing.Point(0, 620)
        Me._pan22.Name = "_pan22"
        Me._pan22.Size = New System.Drawing.Size(170, 50)
        Me._pan22.TabIndex = 1215
        '
        '_lblIva22
        '
        Me._lblIva22.BackColor = System.Drawing.Color.Transparent
        Me._lblIva22.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva22.Location = New System.Drawing.Point(86, 33)
        Me._lblIva22.Name = "_lblIva22"
        Me._lblIva22.Size = New System.Drawing.Size(81, 15)
        Me._lblIva22.TabIndex = 1100
        Me._lblIva22.Text = "IVA ESENTE"
        Me._lblIva22.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt22
        '
        Me._lblArt22.BackColor = System.Drawing.Color.Transparent
        Me._lblArt22.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt22.Location = New System.Drawing.Point(3, 3)
        Me._lblArt22.Name = "_lblArt22"
        Me._lblArt22.Size = New System.Drawing.Size(164, 30)
        Me._lblArt22.TabIndex = 1053
        Me._lblArt22.Text = "DESCRIZIONE"
        Me._lblArt22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan23
        '
        Me._pan23.BackColor = System.Drawing.SystemColors.Control
        Me._pan23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._pan23.Controls.Add(Me._lblIva23)
        Me._pan23.Controls.Add(Me._lblArt23)
        Me._pan23.Location = New System.Drawing.Point(176, 620)
        Me._pan23.Name = "_pan23"
        Me._pan23.Size = New System.Drawing.Size(170, 50)
        Me._pan23.TabIndex = 1213
        '
        '_lblIva23
        '
        Me._lblIva23.BackColor = System.Drawing.Color.Transparent
        Me._lblIva23.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva23.Location = New System.Drawing.Point(86, 33)
        Me._lblIva23.Name = "_lblIva23"
        Me._lblIva23.Size = New System.Drawing.Size(81, 15)
        Me._lblIva23.TabIndex = 1100
        Me._lblIva23.Text = "IVA ESENTE"
        Me._lblIva23.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt23
        '
        Me._lblArt23.BackColor = System.Drawing.Color.Transparent
        Me._lblArt23.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt23.Location = New System.Drawing.Point(3, 3)
        Me._lblArt23.Name = "_lblArt23"
        Me._lblArt23.Size = New System.Drawing.Size(164, 30)
        Me._lblArt23.TabIndex = 1053
        Me._lblArt23.Text = "DESCRIZIONE"
        Me._lblArt23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan20
        '
        Me._pan20.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan20.BackgroundImage = CType(resources.GetObject("_pan20.BackgroundImage"), System.Drawing.Image)
        Me._pan20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan20.Controls.Add(Me._lblIva20)
        Me._pan20.Controls.Add(Me._lblArt20)
        Me._pan20.ForeColor = System.Drawing.Color.White
        Me._pan20.Location = New System.Drawing.Point(190, 524)
        Me._pan20.Name = "_pan20"
        Me._pan20.Size = New System.Drawing.Size(155, 40)
        Me._pan20.TabIndex = 1212
        '
        '_lblIva20
        '
        Me._lblIva20.BackColor = System.Drawing.Color.Transparent
        Me._lblIva20.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva20.ForeColor = System.Drawing.Color.Black
        Me._lblIva20.Location = New System.Drawing.Point(70, 25)
        Me._lblIva20.Name = "_lblIva20"
        Me._lblIva20.Size = New System.Drawing.Size(80, 10)
        Me._lblIva20.TabIndex = 1100
        Me._lblIva20.Text = "IVA ESENTE"
        Me._lblIva20.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt20
        '
        Me._lblArt20.BackColor = System.Drawing.Color.Transparent
        Me._lblArt20.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt20.ForeColor = System.Drawing.Color.Black
        Me._lblArt20.Location = New System.Drawing.Point(0, 0)
        Me._lblArt20.Name = "_lblArt20"
        Me._lblArt20.Size = New System.Drawing.Size(155, 20)
        Me._lblArt20.TabIndex = 1053
        Me._lblArt20.Text = "DESCRIZIONE"
        Me._lblArt20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan18
        '
        Me._pan18.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan18.BackgroundImage = CType(resources.GetObject("_pan18.BackgroundImage"), System.Drawing.Image)
        Me._pan18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan18.Controls.Add(Me._lblIva18)
        Me._pan18.Controls.Add(Me._lblArt18)
        Me._pan18.ForeColor = System.Drawing.Color.White
        Me._pan18.Location = New System.Drawing.Point(351, 478)
        Me._pan18.Name = "_pan18"
        Me._pan18.Size = New System.Drawing.Size(155, 40)
        Me._pan18.TabIndex = 1209
        '
        '_lblIva18
        '
        Me._lblIva18.BackColor = System.Drawing.Color.Transparent
        Me._lblIva18.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva18.ForeColor = System.Drawing.Color.Black
        Me._lblIva18.Location = New System.Drawing.Point(70, 25)
        Me._lblIva18.Name = "_lblIva18"
        Me._lblIva18.Size = New System.Drawing.Size(80, 10)
        Me._lblIva18.TabIndex = 1100
        Me._lblIva18.Text = "IVA ESENTE"
        Me._lblIva18.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt18
        '
        Me._lblArt18.BackColor = System.Drawing.Color.Transparent
        Me._lblArt18.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt18.ForeColor = System.Drawing.Color.Black
        Me._lblArt18.Location = New System.Drawing.Point(0, 0)
        Me._lblArt18.Name = "_lblArt18"
        Me._lblArt18.Size = New System.Drawing.Size(155, 20)
        Me._lblArt18.TabIndex = 1053
        Me._lblArt18.Text = "DESCRIZIONE"
        Me._lblArt18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan15
        '
        Me._pan15.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan15.BackgroundImage = CType(resources.GetObject("_pan15.BackgroundImage"), System.Drawing.Image)
        Me._pan15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan15.Controls.Add(Me._lblIva15)
        Me._pan15.Controls.Add(Me._lblArt15)
        Me._pan15.ForeColor = System.Drawing.Color.White
        Me._pan15.Location = New System.Drawing.Point(351, 432)
        Me._pan15.Name = "_pan15"
        Me._pan15.Size = New System.Drawing.Size(155, 40)
        Me._pan15.TabIndex = 1208
        '
        '_lblIva15
        '
        Me._lblIva15.BackColor = System.Drawing.Color.Transparent
        Me._lblIva15.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva15.ForeColor = System.Drawing.Color.Black
        Me._lblIva15.Location = New System.Drawing.Point(70, 25)
        Me._lblIva15.Name = "_lblIva15"
        Me._lblIva15.Size = New System.Drawing.Size(80, 10)
        Me._lblIva15.TabIndex = 1100
        Me._lblIva15.Text = "IVA ESENTE"
        Me._lblIva15.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt15
        '
        Me._lblArt15.BackColor = System.Drawing.Color.Transparent
        Me._lblArt15.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt15.ForeColor = System.Drawing.Color.Black
        Me._lblArt15.Location = New System.Drawing.Point(0, 0)
        Me._lblArt15.Name = "_lblArt15"
        Me._lblArt15.Size = New System.Drawing.Size(155, 20)
        Me._lblArt15.TabIndex = 1053
        Me._lblArt15.Text = "DESCRIZIONE"
        Me._lblArt15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pan12
        '
        Me._pan12.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pan12.BackgroundImage = CType(resources.GetObject("_pan12.BackgroundImage"), System.Drawing.Image)
        Me._pan12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pan12.Controls.Add(Me._lblIva12)
        Me._pan12.Controls.Add(Me._lblArt12)
        Me._pan12.ForeColor = System.Drawing.Color.White
        Me._pan12.Location = New System.Drawing.Point(351, 386)
        Me._pan12.Name = "_pan12"
        Me._pan12.Size = New System.Drawing.Size(155, 40)
        Me._pan12.TabIndex = 1207
        '
        '_lblIva12
        '
        Me._lblIva12.BackColor = System.Drawing.Color.Transparent
        Me._lblIva12.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva12.ForeColor = System.Drawing.Color.Black
        Me._lblIva12.Location = New System.Drawing.Point(70, 25)
        Me._lblIva12.Name = "_lblIva12"
        Me._lblIva12.Size = New System.Drawing.Size(80, 10)
        Me._lblIva12.TabIndex = 1100
        Me._lblIva12.Text = "IVA ESENTE"
        Me._lblIva12.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '_lblArt12
        '
        Me._lblArt12.BackColor = System.Drawing.Color.Transparent
        Me._lblArt12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArt12.ForeColor = System.Drawing.Color.Black
        Me._lblArt12.Location = New System.Drawing.Point(0, 0)
        Me._lblArt12.Name = "_lblArt12"
        Me._lblArt12.Size = New System.Drawing.Size(155, 20)
        Me._lblArt12.TabIndex = 1053
        Me._lblArt12.Text = "DESCRIZIONE"
        Me._lblArt12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_temporizzatoreCancella
        '
        Me._temporizzatoreCancella.Interval = 1000
        '
        'A017_VenditaLibera
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Controls.Add(Me._pan10)
        Me.Controls.Add(Me._pan07)
        Me.Controls.Add(Me._pan11)
        Me.Controls.Add(Me._pan08)
        Me.Controls.Add(Me._pan14)
        Me.Controls.Add(Me._pan16)
        Me.Controls.Add(Me._pan19)
        Me.Controls.Add(Me._pan13)
        Me.Controls.Add(Me._pan17)
        Me.Controls.Add(Me._pan09)
        Me.Controls.Add(Me._pan21)
        Me.Controls.Add(Me._pan24)
        Me.Controls.Add(Me._pan22)
        Me.Controls.Add(Me._pan23)
        Me.Controls.Add(Me._pan20)
        Me.Controls.Add(Me._pan18)
        Me.Controls.Add(Me._pan15)
        Me.Controls.Add(Me._pan12)
        Me.Controls.Add(Me._pan04)
        Me.Controls.Add(Me._pan03)
        Me.Controls.Add(Me._pan02)
        Me.Controls.Add(Me._pan01)
        Me.Controls.Add(Me._pan06)
        Me.Controls.Add(Me._pan05)
        Me.Controls.Add(Me._panTastierino)
        Me.Name = NOMEFORM
        Me.Size = New System.Drawing.Size(512, 580)
        Me._panTastierino.ResumeLayout(False)
        Me._pan28.ResumeLayout(False)
        Me._pan27.ResumeLayout(False)
        Me._pan26.ResumeLayout(False)
        Me._pan25.ResumeLayout(False)
        Me._pan04.ResumeLayout(False)
        Me._pan03.ResumeLayout(False)
        Me._pan02.ResumeLayout(False)
        Me._pan01.ResumeLayout(False)
        Me._pan06.ResumeLayout(False)
        Me._pan05.ResumeLayout(False)
        Me._pan10.ResumeLayout(False)
        Me._pan07.ResumeLayout(False)
        Me._pan11.ResumeLayout(False)
        Me._pan08.ResumeLayout(False)
        Me._pan14.ResumeLayout(False)
        Me._pan16.ResumeLayout(False)
        Me._pan19.ResumeLayout(False)
        Me._pan13.ResumeLayout(False)
        Me._pan17.ResumeLayout(False)
        Me._pan09.ResumeLayout(False)
        Me._pan21.ResumeLayout(False)
        Me._pan24.ResumeLayout(False)
        Me._pan22.ResumeLayout(False)
        Me._pan23.ResumeLayout(False)
        Me._pan20.ResumeLayout(False)
        Me._pan18.ResumeLayout(False)
        Me._pan15.ResumeLayout(False)
        Me._pan12.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
