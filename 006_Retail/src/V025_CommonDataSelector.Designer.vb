#Region "form"
Partial Class V025_CommonDataSelector
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me._lblDisplay = New Label()
        Me._btn1 = New Button()
        Me._lblDisplayData = New Label()
        Me._btnMenoAnno = New Button()
        Me._btnPiuAnno = New Button()
        Me._lblDomenica = New Label()
        Me._lblSabato = New Label()
        Me._lblVenerdi = New Label()
        Me._lblGiovedi = New Label()
        Me._lblMercoledi = New Label()
        Me._lblMartedi = New Label()
        Me._btn42 = New Button()
        Me._btn41 = New Button()
        Me._btn40 = New Button()
        Me._btn39 = New Button()
        Me._btn38 = New Button()
        Me._btn37 = New Button()
        Me._btn36 = New Button()
        Me._btn35 = New Button()
        Me._btn34 = New Button()
        Me._btn33 = New Button()
        Me._btn32 = New Button()
        Me._btn31 = New Button()
        Me._btn30 = New Button()
        Me._btn29 = New Button()
        Me._btn28 = New Button()
        Me._btn27 = New Button()
        Me._btn26 = New Button()
        Me._btn25 = New Button()
        Me._btn24 = New Button()
        Me._btn23 = New Button()
        Me._btn22 = New Button()
        Me._btn21 = New Button()
        Me._btn20 = New Button()
        Me._btn19 = New Button()
        Me._btn18 = New Button()
        Me._btn17 = New Button()
        Me._btn16 = New Button()
        Me._btn15 = New Button()
        Me._btn14 = New Button()
        Me._btn13 = New Button()
        Me._btn12 = New Button()
        Me._btn11 = New Button()
        Me._btn10 = New Button()
        Me._btn9 = New Button()
        Me._btn2 = New Button()
        Me._btn3 = New Button()
        Me._btn4 = New Button()
        Me._btn5 = New Button()
        Me._btn6 = New Button()
        Me._btn7 = New Button()
        Me._btn8 = New Button()
        Me._lblLunedi = New Label()
        Me._btnMese6 = New Button()
        Me._btnMese5 = New Button()
        Me._btnMese3 = New Button()
        Me._btnMese4 = New Button()
        Me._btnMese12 = New Button()
        Me._btnMese7 = New Button()
        Me._btnMese8 = New Button()
        Me._btnMese11 = New Button()
        Me._btnMese9 = New Button()
        Me._btnMese10 = New Button()
        Me._btnMese2 = New Button()
        Me._btnMese1 = New Button()
        Me._btnAnno4 = New Button()
        Me._btnAnno2 = New Button()
        Me._btnAnno3 = New Button()
        Me._btnAnno1 = New Button()
        Me._btnNow = New Button()
        Me._btnSuccessivo = New Button()
        Me._btnPrecedente = New Button()
        Me._timAggiornaDataAttuale = New Timer(Me.components)
        Me._bnConferma = New Button()
        Me._bnAnnulla = New Button()
        Me._lblGiornoSettimana = New Label()
        Me.SuspendLayout()
        '
        '_lblDisplay
        '
        Me._lblDisplay.BackColor = Color.Blue
        Me._lblDisplay.BorderStyle = BorderStyle.Fixed3D
        Me._lblDisplay.Font = New Font("Microsoft Sans Serif", 24.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._lblDisplay.ForeColor = Color.White
        Me._lblDisplay.Location = New Point(5, 4)
        Me._lblDisplay.Name = "_lblDisplay"
        Me._lblDisplay.Size = New Size(495, 70)
        Me._lblDisplay.TabIndex = 0
        Me._lblDisplay.TextAlign = ContentAlignment.MiddleCenter
        '
        '_btn1
        '
        Me._btn1.BackColor = Color.LightSteelBlue
        Me._btn1.FlatAppearance.BorderSize = 0
        Me._btn1.FlatStyle = FlatStyle.Flat
        Me._btn1.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn1.ForeColor = Color.Blue
        Me._btn1.Location = New Point(5, 99)
        Me._btn1.Name = "_btn1"
        Me._btn1.Size = New Size(32, 32)
        Me._btn1.TabIndex = 9
        Me._btn1.TabStop = False
        Me._btn1.UseVisualStyleBackColor = False
        '
        '_lblDisplayData
        '
        Me._lblDisplayData.BackColor = Color.Blue
        Me._lblDisplayData.Font = New Font("Microsoft Sans Serif", 24.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._lblDisplayData.ForeColor = Color.White
        Me._lblDisplayData.Location = New Point(9, 13)
        Me._lblDisplayData.Name = "_lblDisplayData"
        Me._lblDisplayData.Size = New Size(485, 36)
        Me._lblDisplayData.TabIndex = 1
        Me._lblDisplayData.Text = "31 GENNAIO 2011"
        Me._lblDisplayData.TextAlign = ContentAlignment.MiddleCenter
        '
        '_btnMenoAnno
        '
        Me._btnMenoAnno.BackColor = Color.LightSteelBlue
        Me._btnMenoAnno.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnMenoAnno.ForeColor = Color.Blue
        Me._btnMenoAnno.Location = New Point(430, 93)
        Me._btnMenoAnno.Name = "_btnMenoAnno"
        Me._btnMenoAnno.Size = New Size(70, 32)
        Me._btnMenoAnno.TabIndex = 63
        Me._btnMenoAnno.TabStop = False
        Me._btnMenoAnno.Text = "▲"
        Me._btnMenoAnno.UseVisualStyleBackColor = False
        '
        '_btnPiuAnno
        '
        Me._btnPiuAnno.BackColor = Color.LightSteelBlue
        Me._btnPiuAnno.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnPiuAnno.ForeColor = Color.Blue
        Me._btnPiuAnno.Location = New Point(430, 265)
        Me._btnPiuAnno.Name = "_btnPiuAnno"
        Me._btnPiuAnno.Size = New Size(70, 32)
        Me._btnPiuAnno.TabIndex = 68
        Me._btnPiuAnno.TabStop = False
        Me._btnPiuAnno.Text = "▼"
        Me._btnPiuAnno.UseVisualStyleBackColor = False
        '
        '_lblDomenica
        '
        Me._lblDomenica.BackColor = Color.Silver
        Me._lblDomenica.Font = New Font("Microsoft Sans Serif", 11.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._lblDomenica.ForeColor = Color.Red
        Me._lblDomenica.Location = New Point(197, 76)
        Me._lblDomenica.Name = "_lblDomenica"
        Me._lblDomenica.Size = New Size(32, 20)
        Me._lblDomenica.TabIndex = 8
        Me._lblDomenica.Text = "Do"
        Me._lblDomenica.TextAlign = ContentAlignment.MiddleCenter
        '
        '_lblSabato
        '
        Me._lblSabato.BackColor = Color.Silver
        Me._lblSabato.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._lblSabato.ForeColor = Color.Black
        Me._lblSabato.Location = New Point(165, 76)
        Me._lblSabato.Name = "_lblSabato"
        Me._lblSabato.Size = New Size(32, 20)
        Me._lblSabato.TabIndex = 7
        Me._lblSabato.Text = "Sa"
        Me._lblSabato.TextAlign = ContentAlignment.MiddleCenter
        '
        '_lblVenerdi
        '
        Me._lblVenerdi.BackColor = Color.Silver
        Me._lblVenerdi.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._lblVenerdi.ForeColor = Color.Black
        Me._lblVenerdi.Location = New Point(133, 76)
        Me._lblVenerdi.Name = "_lblVenerdi"
        Me._lblVenerdi.Size = New Size(32, 20)
        Me._lblVenerdi.TabIndex = 6
        Me._lblVenerdi.Text = "Ve"
        Me._lblVenerdi.TextAlign = ContentAlignment.MiddleCenter
        '
        '_lblGiovedi
        '
        Me._lblGiovedi.BackColor = Color.Silver
        Me._lblGiovedi.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._lblGiovedi.ForeColor = Color.Black
        Me._lblGiovedi.Location = New Point(101, 76)
        Me._lblGiovedi.Name = "_lblGiovedi"
        Me._lblGiovedi.Size = New Size(32, 20)
        Me._lblGiovedi.TabIndex = 5
        Me._lblGiovedi.Text = "Gi"
        Me._lblGiovedi.TextAlign = ContentAlignment.MiddleCenter
        '
        '_lblMercoledi
        '
        Me._lblMercoledi.BackColor = Color.Silver
        Me._lblMercoledi.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._lblMercoledi.ForeColor = Color.Black
        Me._lblMercoledi.Location = New Point(69, 76)
        Me._lblMercoledi.Name = "_lblMercoledi"
        Me._lblMercoledi.Size = New Size(32, 20)
        Me._lblMercoledi.TabIndex = 4
        Me._lblMercoledi.Text = "Me"
        Me._lblMercoledi.TextAlign = ContentAlignment.MiddleCenter
        '
        '_lblMartedi
        '
        Me._lblMartedi.BackColor = Color.Silver
        Me._lblMartedi.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._lblMartedi.ForeColor = Color.Black
        Me._lblMartedi.Location = New Point(37, 76)
        Me._lblMartedi.Name = "_lblMartedi"
        Me._lblMartedi.Size = New Size(32, 20)
        Me._lblMartedi.TabIndex = 3
        Me._lblMartedi.Text = "Ma"
        Me._lblMartedi.TextAlign = ContentAlignment.MiddleCenter
        '
        '_btn42
        '
        Me._btn42.BackColor = Color.LightSteelBlue
        Me._btn42.FlatAppearance.BorderSize = 0
        Me._btn42.FlatStyle = FlatStyle.Flat
        Me._btn42.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn42.ForeColor = Color.Blue
        Me._btn42.Location = New Point(197, 259)
        Me._btn42.Name = "_btn42"
        Me._btn42.Size = New Size(32, 32)
        Me._btn42.TabIndex = 50
        Me._btn42.TabStop = False
        Me._btn42.UseVisualStyleBackColor = False
        '
        '_btn41
        '
        Me._btn41.BackColor = Color.LightSteelBlue
        Me._btn41.FlatAppearance.BorderSize = 0
        Me._btn41.FlatStyle = FlatStyle.Flat
        Me._btn41.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn41.ForeColor = Color.Blue
        Me._btn41.Location = New Point(165, 259)
        Me._btn41.Name = "_btn41"
        Me._btn41.Size = New Size(32, 32)
        Me._btn41.TabIndex = 49
        Me._btn41.TabStop = False
        Me._btn41.UseVisualStyleBackColor = False
        '
        '_btn40
        '
        Me._btn40.BackColor = Color.LightSteelBlue
        Me._btn40.FlatAppearance.BorderSize = 0
        Me._btn40.FlatStyle = FlatStyle.Flat
        Me._btn40.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn40.ForeColor = Color.Blue
        Me._btn40.Location = New Point(133, 259)
        Me._btn40.Name = "_btn40"
        Me._btn40.Size = New Size(32, 32)
        Me._btn40.TabIndex = 48
        Me._btn40.TabStop = False
        Me._btn40.UseVisualStyleBackColor = False
        '
        '_btn39
        '
        Me._btn39.BackColor = Color.LightSteelBlue
        Me._btn39.FlatAppearance.BorderSize = 0
        Me._btn39.FlatStyle = FlatStyle.Flat
        Me._btn39.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn39.ForeColor = Color.Blue
        Me._btn39.Location = New Point(101, 259)
        Me._btn39.Name = "_btn39"
        Me._btn39.Size = New Size(32, 32)
        Me._btn39.TabIndex = 47
        Me._btn39.TabStop = False
        Me._btn39.UseVisualStyleBackColor = False
        '
        '_btn38
        '
        Me._btn38.BackColor = Color.LightSteelBlue
        Me._btn38.FlatAppearance.BorderSize = 0
        Me._btn38.FlatStyle = FlatStyle.Flat
        Me._btn38.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn38.ForeColor = Color.Blue
        Me._btn38.Location = New Point(69, 259)
        Me._btn38.Name = "_btn38"
        Me._btn38.Size = New Size(32, 32)
        Me._btn38.TabIndex = 46
        Me._btn38.TabStop = False
        Me._btn38.UseVisualStyleBackColor = False
        '
        '_btn37
        '
        Me._btn37.BackColor = Color.LightSteelBlue
        Me._btn37.FlatAppearance.BorderSize = 0
        Me._btn37.FlatStyle = FlatStyle.Flat
        Me._btn37.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn37.ForeColor = Color.Blue
        Me._btn37.Location = New Point(37, 259)
        Me._btn37.Name = "_btn37"
        Me._btn37.Size = New Size(32, 32)
        Me._btn37.TabIndex = 45
        Me._btn37.TabStop = False
        Me._btn37.UseVisualStyleBackColor = False
        '
        '_btn36
        '
        Me._btn36.BackColor = Color.LightSteelBlue
        Me._btn36.FlatAppearance.BorderSize = 0
        Me._btn36.FlatStyle = FlatStyle.Flat
        Me._btn36.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn36.ForeColor = Color.Blue
        Me._btn36.Location = New Point(5, 259)
        Me._btn36.Name = "_btn36"
        Me._btn36.Size = New Size(32, 32)
        Me._btn36.TabIndex = 44
        Me._btn36.TabStop = False
        Me._btn36.UseVisualStyleBackColor = False
        '
        '_btn35
        '
        Me._btn35.BackColor = Color.LightSteelBlue
        Me._btn35.FlatAppearance.BorderSize = 0
        Me._btn35.FlatStyle = FlatStyle.Flat
        Me._btn35.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn35.ForeColor = Color.Blue
        Me._btn35.Location = New Point(197, 227)
        Me._btn35.Name = "_btn35"
        Me._btn35.Size = New Size(32, 32)
        Me._btn35.TabIndex = 43
        Me._btn35.TabStop = False
        Me._btn35.UseVisualStyleBackColor = False
        '
        '_btn34
        '
        Me._btn34.BackColor = Color.LightSteelBlue
        Me._btn34.FlatAppearance.BorderSize = 0
        Me._btn34.FlatStyle = FlatStyle.Flat
        Me._btn34.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn34.ForeColor = Color.Blue
        Me._btn34.Location = New Point(165, 227)
        Me._btn34.Name = "_btn34"
        Me._btn34.Size = New Size(32, 32)
        Me._btn34.TabIndex = 42
        Me._btn34.TabStop = False
        Me._btn34.UseVisualStyleBackColor = False
        '
        '_btn33
        '
        Me._btn33.BackColor = Color.LightSteelBlue
        Me._btn33.FlatAppearance.BorderSize = 0
        Me._btn33.FlatStyle = FlatStyle.Flat
        Me._btn33.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn33.ForeColor = Color.Blue
        Me._btn33.Location = New Point(133, 227)
        Me._btn33.Name = "_btn33"
        Me._btn33.Size = New Size(32, 32)
        Me._btn33.TabIndex = 41
        Me._btn33.TabStop = False
        Me._btn33.UseVisualStyleBackColor = False
        '
        '_btn32
        '
        Me._btn32.BackColor = Color.LightSteelBlue
        Me._btn32.FlatAppearance.BorderSize = 0
        Me._btn32.FlatStyle = FlatStyle.Flat
        Me._btn32.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn32.ForeColor = Color.Blue
        Me._btn32.Location = New Point(101, 227)
        Me._btn32.Name = "_btn32"
        Me._btn32.Size = New Size(32, 32)
        Me._btn32.TabIndex = 40
        Me._btn32.TabStop = False
        Me._btn32.UseVisualStyleBackColor = False
        '
        '_btn31
        '
        Me._btn31.BackColor = Color.LightSteelBlue
        Me._btn31.FlatAppearance.BorderSize = 0
        Me._btn31.FlatStyle = FlatStyle.Flat
        Me._btn31.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn31.ForeColor = Color.Blue
        Me._btn31.Location = New Point(69, 227)
        Me._btn31.Name = "_btn31"
        Me._btn31.Size = New Size(32, 32)
        Me._btn31.TabIndex = 39
        Me._btn31.TabStop = False
        Me._btn31.UseVisualStyleBackColor = False
        '
        '_btn30
        '
        Me._btn30.BackColor = Color.LightSteelBlue
        Me._btn30.FlatAppearance.BorderSize = 0
        Me._btn30.FlatStyle = FlatStyle.Flat
        Me._btn30.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn30.ForeColor = Color.Blue
        Me._btn30.Location = New Point(37, 227)
        Me._btn30.Name = "_btn30"
        Me._btn30.Size = New Size(32, 32)
        Me._btn30.TabIndex = 38
        Me._btn30.TabStop = False
        Me._btn30.UseVisualStyleBackColor = False
        '
        '_btn29
        '
        Me._btn29.BackColor = Color.LightSteelBlue
        Me._btn29.FlatAppearance.BorderSize = 0
        Me._btn29.FlatStyle = FlatStyle.Flat
        Me._btn29.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn29.ForeColor = Color.Blue
        Me._btn29.Location = New Point(5, 227)
        Me._btn29.Name = "_btn29"
        Me._btn29.Size = New Size(32, 32)
        Me._btn29.TabIndex = 37
        Me._btn29.TabStop = False
        Me._btn29.UseVisualStyleBackColor = False
        '
        '_btn28
        '
        Me._btn28.BackColor = Color.LightSteelBlue
        Me._btn28.FlatAppearance.BorderSize = 0
        Me._btn28.FlatStyle = FlatStyle.Flat
        Me._btn28.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn28.ForeColor = Color.Blue
        Me._btn28.Location = New Point(197, 195)
        Me._btn28.Name = "_btn28"
        Me._btn28.Size = New Size(32, 32)
        Me._btn28.TabIndex = 36
        Me._btn28.TabStop = False
        Me._btn28.UseVisualStyleBackColor = False
        '
        '_btn27
        '
        Me._btn27.BackColor = Color.LightSteelBlue
        Me._btn27.FlatAppearance.BorderSize = 0
        Me._btn27.FlatStyle = FlatStyle.Flat
        Me._btn27.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn27.ForeColor = Color.Blue
        Me._btn27.Location = New Point(165, 195)
        Me._btn27.Name = "_btn27"
        Me._btn27.Size = New Size(32, 32)
        Me._btn27.TabIndex = 35
        Me._btn27.TabStop = False
        Me._btn27.UseVisualStyleBackColor = False
        '
        '_btn26
        '
        Me._btn26.BackColor = Color.LightSteelBlue
        Me._btn26.FlatAppearance.BorderSize = 0
        Me._btn26.FlatStyle = FlatStyle.Flat
        Me._btn26.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn26.ForeColor = Color.Blue
        Me._btn26.Location = New Point(133, 195)
        Me._btn26.Name = "_btn26"
        Me._btn26.Size = New Size(32, 32)
        Me._btn26.TabIndex = 34
        Me._btn26.TabStop = False
        Me._btn26.UseVisualStyleBackColor = False
        '
        '_btn25
        '
        Me._btn25.BackColor = Color.LightSteelBlue
        Me._btn25.FlatAppearance.BorderSize = 0
        Me._btn25.FlatStyle = FlatStyle.Flat
        Me._btn25.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn25.ForeColor = Color.Blue
        Me._btn25.Location = New Point(101, 195)
        Me._btn25.Name = "_btn25"
        Me._btn25.Size = New Size(32, 32)
        Me._btn25.TabIndex = 33
        Me._btn25.TabStop = False
        Me._btn25.UseVisualStyleBackColor = False
        '
        '_btn24
        '
        Me._btn24.BackColor = Color.LightSteelBlue
        Me._btn24.FlatAppearance.BorderSize = 0
        Me._btn24.FlatStyle = FlatStyle.Flat
        Me._btn24.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn24.ForeColor = Color.Blue
        Me._btn24.Location = New Point(69, 195)
        Me._btn24.Name = "_btn24"
        Me._btn24.Size = New Size(32, 32)
        Me._btn24.TabIndex = 32
        Me._btn24.TabStop = False
        Me._btn24.UseVisualStyleBackColor = False
        '
        '_btn23
        '
        Me._btn23.BackColor = Color.LightSteelBlue
        Me._btn23.FlatAppearance.BorderSize = 0
        Me._btn23.FlatStyle = FlatStyle.Flat
        Me._btn23.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn23.ForeColor = Color.Blue
        Me._btn23.Location = New Point(37, 195)
        Me._btn23.Name = "_btn23"
        Me._btn23.Size = New Size(32, 32)
        Me._btn23.TabIndex = 31
        Me._btn23.TabStop = False
        Me._btn23.UseVisualStyleBackColor = False
        '
        '_btn22
        '
        Me._btn22.BackColor = Color.LightSteelBlue
        Me._btn22.FlatAppearance.BorderSize = 0
        Me._btn22.FlatStyle = FlatStyle.Flat
        Me._btn22.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn22.ForeColor = Color.Blue
        Me._btn22.Location = New Point(5, 195)
        Me._btn22.Name = "_btn22"
        Me._btn22.Size = New Size(32, 32)
        Me._btn22.TabIndex = 30
        Me._btn22.TabStop = False
        Me._btn22.UseVisualStyleBackColor = False
        '
        '_btn21
        '
        Me._btn21.BackColor = Color.LightSteelBlue
        Me._btn21.FlatAppearance.BorderSize = 0
        Me._btn21.FlatStyle = FlatStyle.Flat
        Me._btn21.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn21.ForeColor = Color.Blue
        Me._btn21.Location = New Point(197, 163)
        Me._btn21.Name = "_btn21"
        Me._btn21.Size = New Size(32, 32)
        Me._btn21.TabIndex = 29
        Me._btn21.TabStop = False
        Me._btn21.UseVisualStyleBackColor = False
        '
        '_btn20
        '
        Me._btn20.BackColor = Color.LightSteelBlue
        Me._btn20.FlatAppearance.BorderSize = 0
        Me._btn20.FlatStyle = FlatStyle.Flat
        Me._btn20.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn20.ForeColor = Color.Blue
        Me._btn20.Location = New Point(165, 163)
        Me._btn20.Name = "_btn20"
        Me._btn20.Size = New Size(32, 32)
        Me._btn20.TabIndex = 28
        Me._btn20.TabStop = False
        Me._btn20.UseVisualStyleBackColor = False
        '
        '_btn19
        '
        Me._btn19.BackColor = Color.LightSteelBlue
        Me._btn19.FlatAppearance.BorderSize = 0
        Me._btn19.FlatStyle = FlatStyle.Flat
        Me._btn19.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn19.ForeColor = Color.Blue
        Me._btn19.Location = New Point(133, 163)
        Me._btn19.Name = "_btn19"
        Me._btn19.Size = New Size(32, 32)
        Me._btn19.TabIndex = 27
        Me._btn19.TabStop = False
        Me._btn19.UseVisualStyleBackColor = False
        '
        '_btn18
        '
        Me._btn18.BackColor = Color.LightSteelBlue
        Me._btn18.FlatAppearance.BorderSize = 0
        Me._btn18.FlatStyle = FlatStyle.Flat
        Me._btn18.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn18.ForeColor = Color.Blue
        Me._btn18.Location = New Point(101, 163)
        Me._btn18.Name = "_btn18"
        Me._btn18.Size = New Size(32, 32)
        Me._btn18.TabIndex = 26
        Me._btn18.TabStop = False
        Me._btn18.UseVisualStyleBackColor = False
        '
        '_btn17
        '
        Me._btn17.BackColor = Color.LightSteelBlue
        Me._btn17.FlatAppearance.BorderSize = 0
        Me._btn17.FlatStyle = FlatStyle.Flat
        Me._btn17.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn17.ForeColor = Color.Blue
        Me._btn17.Location = New Point(69, 163)
        Me._btn17.Name = "_btn17"
        Me._btn17.Size = New Size(32, 32)
        Me._btn17.TabIndex = 25
        Me._btn17.TabStop = False
        Me._btn17.UseVisualStyleBackColor = False
        '
        '_btn16
        '
        Me._btn16.BackColor = Color.LightSteelBlue
        Me._btn16.FlatAppearance.BorderSize = 0
        Me._btn16.FlatStyle = FlatStyle.Flat
        Me._btn16.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn16.ForeColor = Color.Blue
        Me._btn16.Location = New Point(37, 163)
        Me._btn16.Name = "_btn16"
        Me._btn16.Size = New Size(32, 32)
        Me._btn16.TabIndex = 24
        Me._btn16.TabStop = False
        Me._btn16.UseVisualStyleBackColor = False
        '
        '_btn15
        '
        Me._btn15.BackColor = Color.LightSteelBlue
        Me._btn15.FlatAppearance.BorderSize = 0
        Me._btn15.FlatStyle = FlatStyle.Flat
        Me._btn15.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn15.ForeColor = Color.Blue
        Me._btn15.Location = New Point(5, 163)
        Me._btn15.Name = "_btn15"
        Me._btn15.Size = New Size(32, 32)
        Me._btn15.TabIndex = 23
        Me._btn15.TabStop = False
        Me._btn15.UseVisualStyleBackColor = False
        '
        '_btn14
        '
        Me._btn14.BackColor = Color.LightSteelBlue
        Me._btn14.FlatAppearance.BorderSize = 0
        Me._btn14.FlatStyle = FlatStyle.Flat
        Me._btn14.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn14.ForeColor = Color.Blue
        Me._btn14.Location = New Point(197, 131)
        Me._btn14.Name = "_btn14"
        Me._btn14.Size = New Size(32, 32)
        Me._btn14.TabIndex = 22
        Me._btn14.TabStop = False
        Me._btn14.UseVisualStyleBackColor = False
        '
        '_btn13
        '
        Me._btn13.BackColor = Color.LightSteelBlue
        Me._btn13.FlatAppearance.BorderSize = 0
        Me._btn13.FlatStyle = FlatStyle.Flat
        Me._btn13.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn13.ForeColor = Color.Blue
        Me._btn13.Location = New Point(165, 131)
        Me._btn13.Name = "_btn13"
        Me._btn13.Size = New Size(32, 32)
        Me._btn13.TabIndex = 21
        Me._btn13.TabStop = False
        Me._btn13.UseVisualStyleBackColor = False
        '
        '_btn12
        '
        Me._btn12.BackColor = Color.LightSteelBlue
        Me._btn12.FlatAppearance.BorderSize = 0
        Me._btn12.FlatStyle = FlatStyle.Flat
        Me._btn12.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn12.ForeColor = Color.Blue
        Me._btn12.Location = New Point(133, 131)
        Me._btn12.Name = "_btn12"
        Me._btn12.Size = New Size(32, 32)
        Me._btn12.TabIndex = 20
        Me._btn12.TabStop = False
        Me._btn12.UseVisualStyleBackColor = False
        '
        '_btn11
        '
        Me._btn11.BackColor = Color.LightSteelBlue
        Me._btn11.FlatAppearance.BorderSize = 0
        Me._btn11.FlatStyle = FlatStyle.Flat
        Me._btn11.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn11.ForeColor = Color.Blue
        Me._btn11.Location = New Point(101, 131)
        Me._btn11.Name = "_btn11"
        Me._btn11.Size = New Size(32, 32)
        Me._btn11.TabIndex = 19
        Me._btn11.TabStop = False
        Me._btn11.UseVisualStyleBackColor = False
        '
        '_btn10
        '
        Me._btn10.BackColor = Color.LightSteelBlue
        Me._btn10.FlatAppearance.BorderSize = 0
        Me._btn10.FlatStyle = FlatStyle.Flat
        Me._btn10.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn10.ForeColor = Color.Blue
        Me._btn10.Location = New Point(69, 131)
        Me._btn10.Name = "_btn10"
        Me._btn10.Size = New Size(32, 32)
        Me._btn10.TabIndex = 18
        Me._btn10.TabStop = False
        Me._btn10.UseVisualStyleBackColor = False
        '
        '_btn9
        '
        Me._btn9.BackColor = Color.LightSteelBlue
        Me._btn9.FlatAppearance.BorderSize = 0
        Me._btn9.FlatStyle = FlatStyle.Flat
        Me._btn9.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn9.ForeColor = Color.Blue
        Me._btn9.Location = New Point(37, 131)
        Me._btn9.Name = "_btn9"
        Me._btn9.Size = New Size(32, 32)
        Me._btn9.TabIndex = 17
        Me._btn9.TabStop = False
        Me._btn9.UseVisualStyleBackColor = False
        '
        '_btn2
        '
        Me._btn2.BackColor = Color.LightSteelBlue
        Me._btn2.FlatAppearance.BorderSize = 0
        Me._btn2.FlatStyle = FlatStyle.Flat
        Me._btn2.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn2.ForeColor = Color.Blue
        Me._btn2.Location = New Point(37, 99)
        Me._btn2.Name = "_btn2"
        Me._btn2.Size = New Size(32, 32)
        Me._btn2.TabIndex = 10
        Me._btn2.TabStop = False
        Me._btn2.UseVisualStyleBackColor = False
        '
        '_btn3
        '
        Me._btn3.BackColor = Color.LightSteelBlue
        Me._btn3.FlatAppearance.BorderSize = 0
        Me._btn3.FlatStyle = FlatStyle.Flat
        Me._btn3.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn3.ForeColor = Color.Blue
        Me._btn3.Location = New Point(69, 99)
        Me._btn3.Name = "_btn3"
        Me._btn3.Size = New Size(32, 32)
        Me._btn3.TabIndex = 11
        Me._btn3.TabStop = False
        Me._btn3.UseVisualStyleBackColor = False
        '
        '_btn4
        '
        Me._btn4.BackColor = Color.LightSteelBlue
        Me._btn4.FlatAppearance.BorderSize = 0
        Me._btn4.FlatStyle = FlatStyle.Flat
        Me._btn4.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn4.ForeColor = Color.Blue
        Me._btn4.Location = New Point(101, 99)
        Me._btn4.Name = "_btn4"
        Me._btn4.Size = New Size(32, 32)
        Me._btn4.TabIndex = 12
        Me._btn4.TabStop = False
        Me._btn4.UseVisualStyleBackColor = False
        '
        '_btn5
        '
        Me._btn5.BackColor = Color.LightSteelBlue
        Me._btn5.FlatAppearance.BorderSize = 0
        Me._btn5.FlatStyle = FlatStyle.Flat
        Me._btn5.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn5.ForeColor = Color.Blue
        Me._btn5.Location = New Point(133, 99)
        Me._btn5.Name = "_btn5"
        Me._btn5.Size = New Size(32, 32)
        Me._btn5.TabIndex = 13
        Me._btn5.TabStop = False
        Me._btn5.UseVisualStyleBackColor = False
        '
        '_btn6
        '
        Me._btn6.BackColor = Color.LightSteelBlue
        Me._btn6.FlatAppearance.BorderSize = 0
        Me._btn6.FlatStyle = FlatStyle.Flat
        Me._btn6.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn6.ForeColor = Color.Blue
        Me._btn6.Location = New Point(165, 99)
        Me._btn6.Name = "_btn6"
        Me._btn6.Size = New Size(32, 32)
        Me._btn6.TabIndex = 14
        Me._btn6.TabStop = False
        Me._btn6.UseVisualStyleBackColor = False
        '
        '_btn7
        '
        Me._btn7.BackColor = Color.LightSteelBlue
        Me._btn7.FlatAppearance.BorderSize = 0
        Me._btn7.FlatStyle = FlatStyle.Flat
        Me._btn7.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn7.ForeColor = Color.Blue
        Me._btn7.Location = New Point(197, 99)
        Me._btn7.Name = "_btn7"
        Me._btn7.Size = New Size(32, 32)
        Me._btn7.TabIndex = 15
        Me._btn7.TabStop = False
        Me._btn7.UseVisualStyleBackColor = False
        '
        '_btn8
        '
        Me._btn8.BackColor = Color.LightSteelBlue
        Me._btn8.FlatAppearance.BorderSize = 0
        Me._btn8.FlatStyle = FlatStyle.Flat
        Me._btn8.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._btn8.ForeColor = Color.Blue
        Me._btn8.Location = New Point(5, 131)
        Me._btn8.Name = "_btn8"
        Me._btn8.Size = New Size(32, 32)
        Me._btn8.TabIndex = 16
        Me._btn8.TabStop = False
        Me._btn8.UseVisualStyleBackColor = False
        '
        '_lblLunedi
        '
        Me._lblLunedi.BackColor = Color.Silver
        Me._lblLunedi.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._lblLunedi.ForeColor = Color.Black
        Me._lblLunedi.Location = New Point(5, 76)
        Me._lblLunedi.Name = "_lblLunedi"
        Me._lblLunedi.Size = New Size(32, 20)
        Me._lblLunedi.TabIndex = 2
        Me._lblLunedi.Text = "Lu"
        Me._lblLunedi.TextAlign = ContentAlignment.MiddleCenter
        '
        '_btnMese6
        '
        Me._btnMese6.BackColor = Color.LightSteelBlue
        Me._btnMese6.FlatAppearance.BorderSize = 0
        Me._btnMese6.FlatStyle = FlatStyle.Flat
        Me._btnMese6.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnMese6.ForeColor = Color.Blue
        Me._btnMese6.Location = New Point(245, 259)
        Me._btnMese6.Name = "_btnMese6"
        Me._btnMese6.Size = New Size(84, 32)
        Me._btnMese6.TabIndex = 56
        Me._btnMese6.TabStop = False
        Me._btnMese6.Text = "Giugno"
        Me._btnMese6.UseVisualStyleBackColor = False
        '
        '_btnMese5
        '
        Me._btnMese5.BackColor = Color.LightSteelBlue
        Me._btnMese5.FlatAppearance.BorderSize = 0
        Me._btnMese5.FlatStyle = FlatStyle.Flat
        Me._btnMese5.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnMese5.ForeColor = Color.Blue
        Me._btnMese5.Location = New Point(245, 227)
        Me._btnMese5.Name = "_btnMese5"
        Me._btnMese5.Size = New Size(84, 32)
        Me._btnMese5.TabIndex = 55
        Me._btnMese5.TabStop = False
        Me._btnMese5.Text = "Maggio"
        Me._btnMese5.UseVisualStyleBackColor = False
        '
        '_btnMese3
        '
        Me._btnMese3.BackColor = Color.LightSteelBlue
        Me._btnMese3.FlatAppearance.BorderSize = 0
        Me._btnMese3.FlatStyle = FlatStyle.Flat
        Me._btnMese3.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnMese3.ForeColor = Color.Blue
        Me._btnMese3.Location = New Point(245, 163)
        Me._btnMese3.Name = "_btnMese3"
        Me._btnMese3.Size = New Size(84, 32)
        Me._btnMese3.TabIndex = 53
        Me._btnMese3.TabStop = False
        Me._btnMese3.Text = "Marzo"
        Me._btnMese3.UseVisualStyleBackColor = False
        '
        '_btnMese4
        '
        Me._btnMese4.BackColor = Color.LightSteelBlue
        Me._btnMese4.FlatAppearance.BorderSize = 0
        Me._btnMese4.FlatStyle = FlatStyle.Flat
        Me._btnMese4.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnMese4.ForeColor = Color.Blue
        Me._btnMese4.Location = New Point(245, 195)
        Me._btnMese4.Name = "_btnMese4"
        Me._btnMese4.Size = New Size(84, 32)
        Me._btnMese4.TabIndex = 54
        Me._btnMese4.TabStop = False
        Me._btnMese4.Text = "Aprile"
        Me._btnMese4.UseVisualStyleBackColor = False
        '
        '_btnMese12
        '
        Me._btnMese12.BackColor = Color.LightSteelBlue
        Me._btnMese12.FlatAppearance.BorderSize = 0
        Me._btnMese12.FlatStyle = FlatStyle.Flat
        Me._btnMese12.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnMese12.ForeColor = Color.Blue
        Me._btnMese12.Location = New Point(329, 259)
        Me._btnMese12.Name = "_btnMese12"
        Me._btnMese12.Size = New Size(84, 32)
        Me._btnMese12.TabIndex = 62
        Me._btnMese12.TabStop = False
        Me._btnMese12.Text = "Dicembre"
        Me._btnMese12.UseVisualStyleBackColor = False
        '
        '_btnMese7
        '
        Me._btnMese7.BackColor = Color.LightSteelBlue
        Me._btnMese7.FlatAppearance.BorderSize = 0
        Me._btnMese7.FlatStyle = FlatStyle.Flat
        Me._btnMese7.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnMese7.ForeColor = Color.Blue
        Me._btnMese7.Location = New Point(329, 99)
        Me._btnMese7.Name = "_btnMese7"
        Me._btnMese7.Size = New Size(84, 32)
        Me._btnMese7.TabIndex = 57
        Me._btnMese7.TabStop = False
        Me._btnMese7.Text = "Luglio"
        Me._btnMese7.UseVisualStyleBackColor = False
        '
        '_btnMese8
        '
        Me._btnMese8.BackColor = Color.LightSteelBlue
        Me._btnMese8.FlatAppearance.BorderSize = 0
        Me._btnMese8.FlatStyle = FlatStyle.Flat
        Me._btnMese8.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnMese8.ForeColor = Color.Blue
        Me._btnMese8.Location = New Point(329, 131)
        Me._btnMese8.Name = "_btnMese8"
        Me._btnMese8.Size = New Size(84, 32)
        Me._btnMese8.TabIndex = 58
        Me._btnMese8.TabStop = False
        Me._btnMese8.Text = "Agosto"
        Me._btnMese8.UseVisualStyleBackColor = False
        '
        '_btnMese11
        '
        Me._btnMese11.BackColor = Color.LightSteelBlue
        Me._btnMese11.FlatAppearance.BorderSize = 0
        Me._btnMese11.FlatStyle = FlatStyle.Flat
        Me._btnMese11.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnMese11.ForeColor = Color.Blue
        Me._btnMese11.Location = New Point(329, 227)
        Me._btnMese11.Name = "_btnMese11"
        Me._btnMese11.Size = New Size(84, 32)
        Me._btnMese11.TabIndex = 61
        Me._btnMese11.TabStop = False
        Me._btnMese11.Text = "Novembre"
        Me._btnMese11.UseVisualStyleBackColor = False
        '
        '_btnMese9
        '
        Me._btnMese9.BackColor = Color.LightSteelBlue
        Me._btnMese9.FlatAppearance.BorderSize = 0
        Me._btnMese9.FlatStyle = FlatStyle.Flat
        Me._btnMese9.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnMese9.ForeColor = Color.Blue
        Me._btnMese9.Location = New Point(329, 163)
        Me._btnMese9.Name = "_btnMese9"
        Me._btnMese9.Size = New Size(84, 32)
        Me._btnMese9.TabIndex = 59
        Me._btnMese9.TabStop = False
        Me._btnMese9.Text = "Settembre"
        Me._btnMese9.UseVisualStyleBackColor = False
        '
        '_btnMese10
        '
        Me._btnMese10.BackColor = Color.LightSteelBlue
        Me._btnMese10.FlatAppearance.BorderSize = 0
        Me._btnMese10.FlatStyle = FlatStyle.Flat
        Me._btnMese10.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnMese10.ForeColor = Color.Blue
        Me._btnMese10.Location = New Point(329, 195)
        Me._btnMese10.Name = "_btnMese10"
        Me._btnMese10.Size = New Size(84, 32)
        Me._btnMese10.TabIndex = 60
        Me._btnMese10.TabStop = False
        Me._btnMese10.Text = "Ottobre"
        Me._btnMese10.UseVisualStyleBackColor = False
        '
        '_btnMese2
        '
        Me._btnMese2.BackColor = Color.LightSteelBlue
        Me._btnMese2.FlatAppearance.BorderSize = 0
        Me._btnMese2.FlatStyle = FlatStyle.Flat
        Me._btnMese2.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnMese2.ForeColor = Color.Blue
        Me._btnMese2.Location = New Point(245, 131)
        Me._btnMese2.Name = "_btnMese2"
        Me._btnMese2.Size = New Size(84, 32)
        Me._btnMese2.TabIndex = 52
        Me._btnMese2.TabStop = False
        Me._btnMese2.Text = "Febbraio"
        Me._btnMese2.UseVisualStyleBackColor = False
        '
        '_btnMese1
        '
        Me._btnMese1.BackColor = Color.LightSteelBlue
        Me._btnMese1.FlatAppearance.BorderSize = 0
        Me._btnMese1.FlatStyle = FlatStyle.Flat
        Me._btnMese1.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnMese1.ForeColor = Color.Blue
        Me._btnMese1.Location = New Point(245, 99)
        Me._btnMese1.Name = "_btnMese1"
        Me._btnMese1.Size = New Size(84, 32)
        Me._btnMese1.TabIndex = 51
        Me._btnMese1.TabStop = False
        Me._btnMese1.Text = "Gennaio"
        Me._btnMese1.UseVisualStyleBackColor = False
        '
        '_btnAnno4
        '
        Me._btnAnno4.BackColor = Color.LightSteelBlue
        Me._btnAnno4.FlatAppearance.BorderSize = 0
        Me._btnAnno4.FlatStyle = FlatStyle.Flat
        Me._btnAnno4.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnAnno4.ForeColor = Color.Blue
        Me._btnAnno4.Location = New Point(430, 227)
        Me._btnAnno4.Name = "_btnAnno4"
        Me._btnAnno4.Size = New Size(70, 32)
        Me._btnAnno4.TabIndex = 67
        Me._btnAnno4.TabStop = False
        Me._btnAnno4.UseVisualStyleBackColor = False
        '
        '_btnAnno2
        '
        Me._btnAnno2.BackColor = Color.LightSteelBlue
        Me._btnAnno2.FlatAppearance.BorderSize = 0
        Me._btnAnno2.FlatStyle = FlatStyle.Flat
        Me._btnAnno2.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnAnno2.ForeColor = Color.Blue
        Me._btnAnno2.Location = New Point(430, 163)
        Me._btnAnno2.Name = "_btnAnno2"
        Me._btnAnno2.Size = New Size(70, 32)
        Me._btnAnno2.TabIndex = 65
        Me._btnAnno2.TabStop = False
        Me._btnAnno2.UseVisualStyleBackColor = False
        '
        '_btnAnno3
        '
        Me._btnAnno3.BackColor = Color.LightSteelBlue
        Me._btnAnno3.FlatAppearance.BorderSize = 0
        Me._btnAnno3.FlatStyle = FlatStyle.Flat
        Me._btnAnno3.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnAnno3.ForeColor = Color.Blue
        Me._btnAnno3.Location = New Point(430, 195)
        Me._btnAnno3.Name = "_btnAnno3"
        Me._btnAnno3.Size = New Size(70, 32)
        Me._btnAnno3.TabIndex = 66
        Me._btnAnno3.TabStop = False
        Me._btnAnno3.UseVisualStyleBackColor = False
        '
        '_btnAnno1
        '
        Me._btnAnno1.BackColor = Color.LightSteelBlue
        Me._btnAnno1.FlatAppearance.BorderSize = 0
        Me._btnAnno1.FlatStyle = FlatStyle.Flat
        Me._btnAnno1.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnAnno1.ForeColor = Color.Blue
        Me._btnAnno1.Location = New Point(430, 131)
        Me._btnAnno1.Name = "_btnAnno1"
        Me._btnAnno1.Size = New Size(70, 32)
        Me._btnAnno1.TabIndex = 64
        Me._btnAnno1.TabStop = False
        Me._btnAnno1.UseVisualStyleBackColor = False
        '
        '_btnNow
        '
        Me._btnNow.BackColor = Color.LightSteelBlue
        Me._btnNow.BackgroundImageLayout = ImageLayout.Zoom
        Me._btnNow.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnNow.ForeColor = Color.Blue
        Me._btnNow.Location = New Point(157, 309)
        Me._btnNow.Name = "_btnNow"
        Me._btnNow.Size = New Size(193, 40)
        Me._btnNow.TabIndex = 72
        Me._btnNow.TabStop = False
        Me._btnNow.Text = "OGGI" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "MERCOLEDI' 31 SETTEMBRE 2033"
        Me._btnNow.UseVisualStyleBackColor = False
        '
        '_btnSuccessivo
        '
        Me._btnSuccessivo.BackColor = Color.Blue
        Me._btnSuccessivo.BackgroundImageLayout = ImageLayout.Zoom
        Me._btnSuccessivo.FlatAppearance.BorderSize = 0
        Me._btnSuccessivo.FlatStyle = FlatStyle.Flat
        Me._btnSuccessivo.Font = New Font("Microsoft Sans Serif", 36.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnSuccessivo.ForeColor = Color.White
        Me._btnSuccessivo.Location = New Point(444, 8)
        Me._btnSuccessivo.Name = "_btnSuccessivo"
        Me._btnSuccessivo.Size = New Size(52, 53)
        Me._btnSuccessivo.TabIndex = 110
        Me._btnSuccessivo.TabStop = False
        Me._btnSuccessivo.Text = "►"
        Me._btnSuccessivo.UseVisualStyleBackColor = False
        '
        '_btnPrecedente
        '
        Me._btnPrecedente.BackColor = Color.Blue
        Me._btnPrecedente.BackgroundImageLayout = ImageLayout.Zoom
        Me._btnPrecedente.FlatAppearance.BorderSize = 0
        Me._btnPrecedente.FlatStyle = FlatStyle.Flat
        Me._btnPrecedente.Font = New Font("Microsoft Sans Serif", 36.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me._btnPrecedente.ForeColor = Color.White
        Me._btnPrecedente.Location = New Point(8, 8)
        Me._btnPrecedente.Name = "_btnPrecedente"
        Me._btnPrecedente.Size = New Size(54, 53)
        Me._btnPrecedente.TabIndex = 100
        Me._btnPrecedente.TabStop = False
        Me._btnPrecedente.Text = "◄"
        Me._btnPrecedente.UseVisualStyleBackColor = False
        '
        '_timAggiornaDataAttuale
        '
        Me._timAggiornaDataAttuale.Enabled = True
        Me._timAggiornaDataAttuale.Interval = 1000
        '
        '_bnConferma
        '
        Me._bnConferma.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._bnConferma.ForeColor = Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._bnConferma.Location = New Point(420, 309)
        Me._bnConferma.Name = "_bnConferma"
        Me._bnConferma.Size = New Size(80, 40)
        Me._bnConferma.TabIndex = 74
        Me._bnConferma.Text = "CONFERMA"
        Me._bnConferma.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = Color.LightSteelBlue
        Me._bnAnnulla.ForeColor = Color.Blue
        Me._bnAnnulla.Location = New Point(5, 309)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New Size(80, 40)
        Me._bnAnnulla.TabIndex = 69
        Me._bnAnnulla.Text = "ANNULLA"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_lblGiornoSettimana
        '
        Me._lblGiornoSettimana.BackColor = Color.Blue
        Me._lblGiornoSettimana.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me._lblGiornoSettimana.ForeColor = Color.Red
        Me._lblGiornoSettimana.Location = New Point(289, 48)
        Me._lblGiornoSettimana.Name = "_lblGiornoSettimana"
        Me._lblGiornoSettimana.Size = New Size(207, 18)
        Me._lblGiornoSettimana.TabIndex = 75
        Me._lblGiornoSettimana.Text = "DOMENICA"
        Me._lblGiornoSettimana.TextAlign = ContentAlignment.MiddleCenter
        '
        'V025_CommonDataSelector
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.BackColor = Color.Silver
        Me.ClientSize = New Size(506, 354)
        Me.Controls.Add(Me._btnSuccessivo)
        Me.Controls.Add(Me._btnPrecedente)
        Me.Controls.Add(Me._lblGiornoSettimana)
        Me.Controls.Add(Me._lblDisplayData)
        Me.Controls.Add(Me._btnAnno4)
        Me.Controls.Add(Me._btnMese6)
        Me.Controls.Add(Me._btnAnno2)
        Me.Controls.Add(Me._lblDomenica)
        Me.Controls.Add(Me._btnAnno3)
        Me.Controls.Add(Me._btnMese5)
        Me.Controls.Add(Me._btnMenoAnno)
        Me.Controls.Add(Me._btnAnno1)
        Me.Controls.Add(Me._bnConferma)
        Me.Controls.Add(Me._btnPiuAnno)
        Me.Controls.Add(Me._btnMese3)
        Me.Controls.Add(Me._lblSabato)
        Me.Controls.Add(Me._btnMese4)
        Me.Controls.Add(Me._btnMese12)
        Me.Controls.Add(Me._lblVenerdi)
        Me.Controls.Add(Me._btnMese7)
        Me.Controls.Add(Me._btnMese8)
        Me.Controls.Add(Me._lblGiovedi)
        Me.Controls.Add(Me._btnMese11)
        Me.Controls.Add(Me._btnMese9)
        Me.Controls.Add(Me._lblMercoledi)
        Me.Controls.Add(Me._btnMese10)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._btnMese2)
        Me.Controls.Add(Me._lblMartedi)
        Me.Controls.Add(Me._btnMese1)
        Me.Controls.Add(Me._btnNow)
        Me.Controls.Add(Me._btn42)
        Me.Controls.Add(Me._btn41)
        Me.Controls.Add(Me._btn40)
        Me.Controls.Add(Me._btn39)
        Me.Controls.Add(Me._btn38)
        Me.Controls.Add(Me._btn37)
        Me.Controls.Add(Me._lblLunedi)
        Me.Controls.Add(Me._btn36)
        Me.Controls.Add(Me._btn1)
        Me.Controls.Add(Me._btn35)
        Me.Controls.Add(Me._btn8)
        Me.Controls.Add(Me._btn34)
        Me.Controls.Add(Me._btn7)
        Me.Controls.Add(Me._btn33)
        Me.Controls.Add(Me._btn6)
        Me.Controls.Add(Me._btn32)
        Me.Controls.Add(Me._btn5)
        Me.Controls.Add(Me._btn31)
        Me.Controls.Add(Me._btn4)
        Me.Controls.Add(Me._btn30)
        Me.Controls.Add(Me._btn3)
        Me.Controls.Add(Me._btn29)
        Me.Controls.Add(Me._btn2)
        Me.Controls.Add(Me._btn28)
        Me.Controls.Add(Me._btn9)
        Me.Controls.Add(Me._btn27)
        Me.Controls.Add(Me._btn10)
        Me.Controls.Add(Me._btn26)
        Me.Controls.Add(Me._btn11)
        Me.Controls.Add(Me._btn25)
        Me.Controls.Add(Me._btn12)
        Me.Controls.Add(Me._btn24)
        Me.Controls.Add(Me._btn13)
        Me.Controls.Add(Me._btn23)
        Me.Controls.Add(Me._btn14)
        Me.Controls.Add(Me._btn22)
        Me.Controls.Add(Me._btn15)
        Me.Controls.Add(Me._btn21)
        Me.Controls.Add(Me._btn16)
        Me.Controls.Add(Me._btn20)
        Me.Controls.Add(Me._btn17)
        Me.Controls.Add(Me._btn19)
        Me.Controls.Add(Me._btn18)
        Me.Controls.Add(Me._lblDisplay)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = Retail.V025_CommonDataSelector.NOMEFORM
        Me.StartPosition = FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub
End Class
#End Region
