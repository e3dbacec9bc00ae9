<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConsoleIxnedor
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me._orologio = New System.Windows.Forms.Timer(Me.components)
        Me._panConsole = New System.Windows.Forms.Panel()
        Me._lblVisoreIngressi = New System.Windows.Forms.Label()
        Me._bnLettinoInt = New System.Windows.Forms.Button()
        Me._bnLettinoMez = New System.Windows.Forms.Button()
        Me._bnRidotto = New System.Windows.Forms.Button()
        Me._bnChiudiVeloce = New System.Windows.Forms.Button()
        Me._bnChiudiConto = New System.Windows.Forms.Button()
        Me._bnAvanti = New System.Windows.Forms.Button()
        Me._bnIndietro = New System.Windows.Forms.Button()
        Me._lblData = New System.Windows.Forms.Label()
        Me._lblNr = New System.Windows.Forms.Label()
        Me._lstBoxOggetti = New System.Windows.Forms.ListBox()
        Me._lblCliente = New System.Windows.Forms.Label()
        Me._lblAl = New System.Windows.Forms.Label()
        Me._lblDataIniziale = New System.Windows.Forms.Label()
        Me._lblDataFinale = New System.Windows.Forms.Label()
        Me._lblStatoOggetto = New System.Windows.Forms.Label()
        Me._lblDal = New System.Windows.Forms.Label()
        Me._lblNumeroOggetto = New System.Windows.Forms.Label()
        Me._bnN = New System.Windows.Forms.Button()
        Me._bnPrenotazioni = New System.Windows.Forms.Button()
        Me._bnIngressi = New System.Windows.Forms.Button()
        Me._bnOggi = New System.Windows.Forms.Button()
        Me._bnAggiorna = New System.Windows.Forms.Button()
        Me._bnChiudi = New System.Windows.Forms.Button()
        Me._bnPiu = New System.Windows.Forms.Button()
        Me._planning = New Planning()
        Me._aggiornaOccupati = New System.Windows.Forms.Timer(Me.components)
        Me._documentoDaStampare = New System.Drawing.Printing.PrintDocument()
        Me._panConsole.SuspendLayout()
        Me.SuspendLayout()
        '
        '_orologio
        '
        Me._orologio.Enabled = True
        Me._orologio.Interval = 85
        '
        '_panConsole
        '
        Me._panConsole.Controls.Add(Me._lblVisoreIngressi)
        Me._panConsole.Controls.Add(Me._bnLettinoInt)
        Me._panConsole.Controls.Add(Me._bnLettinoMez)
        Me._panConsole.Controls.Add(Me._bnRidotto)
        Me._panConsole.Controls.Add(Me._bnChiudiVeloce)
        Me._panConsole.Controls.Add(Me._bnChiudiConto)
        Me._panConsole.Controls.Add(Me._bnAvanti)
        Me._panConsole.Controls.Add(Me._bnIndietro)
        Me._panConsole.Controls.Add(Me._lblData)
        Me._panConsole.Controls.Add(Me._lblNr)
        Me._panConsole.Controls.Add(Me._lstBoxOggetti)
        Me._panConsole.Controls.Add(Me._lblCliente)
        Me._panConsole.Controls.Add(Me._lblAl)
        Me._panConsole.Controls.Add(Me._lblDataIniziale)
        Me._panConsole.Controls.Add(Me._lblDataFinale)
        Me._panConsole.Controls.Add(Me._lblStatoOggetto)
        Me._panConsole.Controls.Add(Me._lblDal)
        Me._panConsole.Controls.Add(Me._lblNumeroOggetto)
        Me._panConsole.Controls.Add(Me._bnN)
        Me._panConsole.Controls.Add(Me._bnPrenotazioni)
        Me._panConsole.Controls.Add(Me._bnIngressi)
        Me._panConsole.Controls.Add(Me._bnOggi)
        Me._panConsole.Controls.Add(Me._bnAggiorna)
        Me._panConsole.Controls.Add(Me._bnChiudi)
        Me._panConsole.Controls.Add(Me._bnPiu)
        Me._panConsole.Location = New System.Drawing.Point(2, 0)
        Me._panConsole.Name = "_panConsole"
        Me._panConsole.Size = New System.Drawing.Size(804, 97)
        Me._panConsole.TabIndex = 4
        '
        '_lblVisoreIngressi
        '
        Me._lblVisoreIngressi.BackColor = System.Drawing.Color.Blue
        Me._lblVisoreIngressi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblVisoreIngressi.ForeColor = System.Drawing.Color.White
        Me._lblVisoreIngressi.Location = New System.Drawing.Point(447, 3)
        Me._lblVisoreIngressi.Name = "_lblVisoreIngressi"
        Me._lblVisoreIngressi.Size = New System.Drawing.Size(325, 65)
        Me._lblVisoreIngressi.TabIndex = 29
        Me._lblVisoreIngressi.Visible = False
        '
        '_bnLettinoInt
        '
        Me._bnLettinoInt.ForeColor = System.Drawing.Color.Black
        Me._bnLettinoInt.Location = New System.Drawing.Point(477, 71)
        Me._bnLettinoInt.Name = "_bnLettinoInt"
        Me._bnLettinoInt.Size = New System.Drawing.Size(98, 25)
        Me._bnLettinoInt.TabIndex = 28
        Me._bnLettinoInt.UseVisualStyleBackColor = True
        '
        '_bnLettinoMez
        '
        Me._bnLettinoMez.ForeColor = System.Drawing.Color.Black
        Me._bnLettinoMez.Location = New System.Drawing.Point(674, 71)
        Me._bnLettinoMez.Name = "_bnLettinoMez"
        Me._bnLettinoMez.Size = New System.Drawing.Size(98, 25)
        Me._bnLettinoMez.TabIndex = 27
        Me._bnLettinoMez.UseVisualStyleBackColor = True
        '
        '_bnRidotto
        '
        Me._bnRidotto.ForeColor = System.Drawing.Color.Black
        Me._bnRidotto.Location = New System.Drawing.Point(576, 71)
        Me._bnRidotto.Name = "_bnRidotto"
        Me._bnRidotto.Size = New System.Drawing.Size(98, 25)
        Me._bnRidotto.TabIndex = 26
        Me._bnRidotto.UseVisualStyleBackColor = True
        '
        '_bnChiudiVeloce
        '
        Me._bnChiudiVeloce.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnChiudiVeloce.ForeColor = System.Drawing.Color.Black
        Me._bnChiudiVeloce.Location = New System.Drawing.Point(351, 3)
        Me._bnChiudiVeloce.Name = "_bnChiudiVeloce"
        Me._bnChiudiVeloce.Size = New System.Drawing.Size(90, 65)
        Me._bnChiudiVeloce.TabIndex = 25
        Me._bnChiudiVeloce.UseVisualStyleBackColor = True
        '
        '_bnChiudiConto
        '
        Me._bnChiudiConto.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnChiudiConto.ForeColor = System.Drawing.Color.Black
        Me._bnChiudiConto.Location = New System.Drawing.Point(255, 3)
        Me._bnChiudiConto.Name = "_bnChiudiConto"
        Me._bnChiudiConto.Size = New System.Drawing.Size(90, 65)
        Me._bnChiudiConto.TabIndex = 24
        Me._bnChiudiConto.UseVisualStyleBackColor = True
        '
        '_bnAvanti
        '
        Me._bnAvanti.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnAvanti.ForeColor = System.Drawing.Color.Black
        Me._bnAvanti.Location = New System.Drawing.Point(195, 3)
        Me._bnAvanti.Name = "_bnAvanti"
        Me._bnAvanti.Size = New System.Drawing.Size(55, 65)
        Me._bnAvanti.TabIndex = 23
        Me._bnAvanti.UseVisualStyleBackColor = True
        '
        '_bnIndietro
        '
        Me._bnIndietro.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnIndietro.ForeColor = System.Drawing.Color.Black
        Me._bnIndietro.Location = New System.Drawing.Point(2, 3)
        Me._bnIndietro.Name = "_bnIndietro"
        Me._bnIndietro.Size = New System.Drawing.Size(55, 65)
        Me._bnIndietro.TabIndex = 22
        Me._bnIndietro.UseVisualStyleBackColor = True
        '
        '_lblData
        '
        Me._lblData.BackColor = System.Drawing.Color.Blue
        Me._lblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblData.ForeColor = System.Drawing.Color.White
        Me._lblData.Location = New System.Drawing.Point(58, 3)
        Me._lblData.Name = "_lblData"
        Me._lblData.Size = New System.Drawing.Size(135, 65)
        Me._lblData.TabIndex = 21
        Me._lblData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblNr
        '
        Me._lblNr.BackColor = System.Drawing.Color.Blue
        Me._lblNr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNr.ForeColor = System.Drawing.Color.White
        Me._lblNr.Location = New System.Drawing.Point(446, 21)
        Me._lblNr.Name = "_lblNr"
        Me._lblNr.Size = New System.Drawing.Size(33, 16)
        Me._lblNr.TabIndex = 20
        '
        '_lstBoxOggetti
        '
        Me._lstBoxOggetti.BackColor = System.Drawing.Color.Blue
        Me._lstBoxOggetti.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._lstBoxOggetti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lstBoxOggetti.ForeColor = System.Drawing.Color.White
        Me._lstBoxOggetti.FormattingEnabled = True
        Me._lstBoxOggetti.Location = New System.Drawing.Point(609, 3)
        Me._lstBoxOggetti.Name = "_lstBoxOggetti"
        Me._lstBoxOggetti.Size = New System.Drawing.Size(162, 65)
        Me._lstBoxOggetti.TabIndex = 19
        '
        '_lblCliente
        '
        Me._lblCliente.BackColor = System.Drawing.Color.Blue
        Me._lblCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCliente.ForeColor = System.Drawing.Color.White
        Me._lblCliente.Location = New System.Drawing.Point(446, 3)
        Me._lblCliente.Name = "_lblCliente"
        Me._lblCliente.Size = New System.Drawing.Size(160, 18)
        Me._lblCliente.TabIndex = 18
        '
        '_lblAl
        '
        Me._lblAl.BackColor = System.Drawing.Color.Blue
        Me._lblAl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAl.ForeColor = System.Drawing.Color.White
        Me._lblAl.Location = New System.Drawing.Point(446, 53)
        Me._lblAl.Name = "_lblAl"
        Me._lblAl.Size = New System.Drawing.Size(79, 15)
        Me._lblAl.TabIndex = 17
        '
        '_lblDataIniziale
        '
        Me._lblDataIniziale.BackColor = System.Drawing.Color.Blue
        Me._lblDataIniziale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDataIniziale.ForeColor = System.Drawing.Color.White
        Me._lblDataIniziale.Location = New System.Drawing.Point(525, 37)
        Me._lblDataIniziale.Name = "_lblDataIniziale"
        Me._lblDataIniziale.Size = New System.Drawing.Size(81, 16)
        Me._lblDataIniziale.TabIndex = 16
        '
        '_lblDataFinale
        '
        Me._lblDataFinale.BackColor = System.Drawing.Color.Blue
        Me._lblDataFinale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDataFinale.ForeColor = System.Drawing.Color.White
        Me._lblDataFinale.Location = New System.Drawing.Point(525, 53)
        Me._lblDataFinale.Name = "_lblDataFinale"
        Me._lblDataFinale.Size = New System.Drawing.Size(81, 15)
        Me._lblDataFinale.TabIndex = 15
        '
        '_lblStatoOggetto
        '
        Me._lblStatoOggetto.BackColor = System.Drawing.Color.Blue
        Me._lblStatoOggetto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblStatoOggetto.ForeColor = System.Drawing.Color.White
        Me._lblStatoOggetto.Location = New System.Drawing.Point(525, 21)
        Me._lblStatoOggetto.Name = "_lblStatoOggetto"
        Me._lblStatoOggetto.Size = New System.Drawing.Size(81, 16)
        Me._lblStatoOggetto.TabIndex = 14
        '
        '_lblDal
        '
        Me._lblDal.BackColor = System.Drawing.Color.Blue
        Me._lblDal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDal.ForeColor = System.Drawing.Color.White
        Me._lblDal.Location = New System.Drawing.Point(446, 37)
        Me._lblDal.Name = "_lblDal"
        Me._lblDal.Size = New System.Drawing.Size(82, 16)
        Me._lblDal.TabIndex = 13
        '
        '_lblNumeroOggetto
        '
        Me._lblNumeroOggetto.BackColor = System.Drawing.Color.Blue
        Me._lblNumeroOggetto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNumeroOggetto.ForeColor = System.Drawing.Color.White
        Me._lblNumeroOggetto.Location = New System.Drawing.Point(477, 21)
        Me._lblNumeroOggetto.Name = "_lblNumeroOggetto"
        Me._lblNumeroOggetto.Size = New System.Drawing.Size(51, 16)
        Me._lblNumeroOggetto.TabIndex = 11
        '
        '_bnN
        '
        Me._bnN.ForeColor = System.Drawing.Color.Black
        Me._bnN.Location = New System.Drawing.Point(354, 71)
        Me._bnN.Name = "_bnN"
        Me._bnN.Size = New System.Drawing.Size(24, 25)
        Me._bnN.TabIndex = 10
        Me._bnN.UseVisualStyleBackColor = True
        '
        '_bnPrenotazioni
        '
        Me._bnPrenotazioni.ForeColor = System.Drawing.Color.Black
        Me._bnPrenotazioni.Location = New System.Drawing.Point(255, 71)
        Me._bnPrenotazioni.Name = "_bnPrenotazioni"
        Me._bnPrenotazioni.Size = New System.Drawing.Size(98, 25)
        Me._bnPrenotazioni.TabIndex = 9
        Me._bnPrenotazioni.UseVisualStyleBackColor = True
        '
        '_bnIngressi
        '
        Me._bnIngressi.ForeColor = System.Drawing.Color.Black
        Me._bnIngressi.Location = New System.Drawing.Point(379, 71)
        Me._bnIngressi.Name = "_bnIngressi"
        Me._bnIngressi.Size = New System.Drawing.Size(98, 25)
        Me._bnIngressi.TabIndex = 8
        Me._bnIngressi.UseVisualStyleBackColor = True
        '
        '_bnOggi
        '
        Me._bnOggi.ForeColor = System.Drawing.Color.Black
        Me._bnOggi.Location = New System.Drawing.Point(156, 71)
        Me._bnOggi.Name = "_bnOggi"
        Me._bnOggi.Size = New System.Drawing.Size(98, 25)
        Me._bnOggi.TabIndex = 7
        Me._bnOggi.UseVisualStyleBackColor = True
        '
        '_bnAggiorna
        '
        Me._bnAggiorna.ForeColor = System.Drawing.Color.Black
        Me._bnAggiorna.Location = New System.Drawing.Point(57, 71)
        Me._bnAggiorna.Name = "_bnAggiorna"
        Me._bnAggiorna.Size = New System.Drawing.Size(98, 25)
        Me._bnAggiorna.TabIndex = 6
        Me._bnAggiorna.UseVisualStyleBackColor = True
        '
        '_bnChiudi
        '
        Me._bnChiudi.Location = New System.Drawing.Point(2, 71)
        Me._bnChiudi.Name = "_bnChiudi"
        Me._bnChiudi.Size = New System.Drawing.Size(55, 25)
        Me._bnChiudi.TabIndex = 4
        Me._bnChiudi.UseVisualStyleBackColor = True
        '
        '_bnPiu
        '
        Me._bnPiu.Location = New System.Drawing.Point(773, 3)
        Me._bnPiu.Name = "_bnPiu"
        Me._bnPiu.Size = New System.Drawing.Size(29, 93)
        Me._bnPiu.TabIndex = 3
        Me._bnPiu.UseVisualStyleBackColor = True
        '
        '_planning
        '
        Me._planning.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._planning.CodiceOggetto = 0
        Me._planning.Location = New System.Drawing.Point(2, 98)
        Me._planning.Name = "_planning"
        Me._planning.PrimoMese = 5
        Me._planning.Size = New System.Drawing.Size(801, 128)
        Me._planning.TabIndex = 3
        Me._planning.Visibile = True
        '
        '_aggiornaOccupati
        '
        Me._aggiornaOccupati.Interval = 1000
        '
        'ConsoleIxnedor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me._panConsole)
        Me.Controls.Add(Me._planning)
        Me.Name = "ConsoleIxnedor"
        Me.Size = New System.Drawing.Size(807, 227)
        Me._panConsole.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _orologio As System.Windows.Forms.Timer
    Friend WithEvents _planning As Planning
    Friend WithEvents _panConsole As System.Windows.Forms.Panel
    Friend WithEvents _bnPiu As System.Windows.Forms.Button
    Friend WithEvents _bnIngressi As System.Windows.Forms.Button
    Friend WithEvents _bnOggi As System.Windows.Forms.Button
    Friend WithEvents _bnAggiorna As System.Windows.Forms.Button
    Friend WithEvents _bnChiudi As System.Windows.Forms.Button
    Friend WithEvents _bnN As System.Windows.Forms.Button
    Friend WithEvents _bnPrenotazioni As System.Windows.Forms.Button
    Friend WithEvents _lblNumeroOggetto As System.Windows.Forms.Label
    Friend WithEvents _lblStatoOggetto As System.Windows.Forms.Label
    Friend WithEvents _lblDal As System.Windows.Forms.Label
    Friend WithEvents _lblCliente As System.Windows.Forms.Label
    Friend WithEvents _lblAl As System.Windows.Forms.Label
    Friend WithEvents _lblDataIniziale As System.Windows.Forms.Label
    Friend WithEvents _lblDataFinale As System.Windows.Forms.Label
    Friend WithEvents _lstBoxOggetti As System.Windows.Forms.ListBox
    Friend WithEvents _lblNr As System.Windows.Forms.Label
    Friend WithEvents _bnAvanti As System.Windows.Forms.Button
    Friend WithEvents _bnIndietro As System.Windows.Forms.Button
    Friend WithEvents _lblData As System.Windows.Forms.Label
    Friend WithEvents _aggiornaOccupati As System.Windows.Forms.Timer
    Friend WithEvents _bnChiudiConto As System.Windows.Forms.Button
    Friend WithEvents _bnChiudiVeloce As System.Windows.Forms.Button
    Friend WithEvents _documentoDaStampare As System.Drawing.Printing.PrintDocument
    Friend WithEvents _bnRidotto As System.Windows.Forms.Button
    Friend WithEvents _bnLettinoInt As System.Windows.Forms.Button
    Friend WithEvents _bnLettinoMez As System.Windows.Forms.Button
    Friend WithEvents _lblVisoreIngressi As System.Windows.Forms.Label

End Class
