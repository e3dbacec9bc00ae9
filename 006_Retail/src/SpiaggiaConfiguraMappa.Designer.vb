<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpiaggiaConfiguraMappa
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me._rdbSettore1 = New System.Windows.Forms.RadioButton
        Me._rdbSettore2 = New System.Windows.Forms.RadioButton
        Me._rdbSettore3 = New System.Windows.Forms.RadioButton
        Me._rdbSettore4 = New System.Windows.Forms.RadioButton
        Me._rdbSettore5 = New System.Windows.Forms.RadioButton
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me.orologio = New System.Windows.Forms.Timer(Me.components)
        Me._bnSalva = New System.Windows.Forms.Button
        Me._rdbSito = New System.Windows.Forms.RadioButton
        Me._rdbCabina = New System.Windows.Forms.RadioButton
        Me._rdbOmbrellone = New System.Windows.Forms.RadioButton
        Me._rdbStrada = New System.Windows.Forms.RadioButton
        Me._rdbCancella = New System.Windows.Forms.RadioButton
        Me._ctrMappa = New ConsoleIxnedor.ControlloConfigurazioneMappa
        Me._grbFila = New System.Windows.Forms.GroupBox
        Me._rdbF1 = New System.Windows.Forms.RadioButton
        Me._rdbF2 = New System.Windows.Forms.RadioButton
        Me._rdbF3 = New System.Windows.Forms.RadioButton
        Me._rdbF4 = New System.Windows.Forms.RadioButton
        Me._rdbF5 = New System.Windows.Forms.RadioButton
        Me._rdbF6 = New System.Windows.Forms.RadioButton
        Me._rdbF7 = New System.Windows.Forms.RadioButton
        Me._rdbF8 = New System.Windows.Forms.RadioButton
        Me._rdbF9 = New System.Windows.Forms.RadioButton
        Me._grbFila.SuspendLayout()
        Me.SuspendLayout()
        '
        '_rdbSettore1
        '
        Me._rdbSettore1.BackColor = System.Drawing.Color.Red
        Me._rdbSettore1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._rdbSettore1.Location = New System.Drawing.Point(4, 39)
        Me._rdbSettore1.Name = "_rdbSettore1"
        Me._rdbSettore1.Size = New System.Drawing.Size(90, 24)
        Me._rdbSettore1.TabIndex = 20
        Me._rdbSettore1.Text = "1° Settore"
        Me._rdbSettore1.UseVisualStyleBackColor = False
        '
        '_rdbSettore2
        '
        Me._rdbSettore2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._rdbSettore2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._rdbSettore2.Location = New System.Drawing.Point(100, 39)
        Me._rdbSettore2.Name = "_rdbSettore2"
        Me._rdbSettore2.Size = New System.Drawing.Size(90, 24)
        Me._rdbSettore2.TabIndex = 21
        Me._rdbSettore2.Text = "2° Settore"
        Me._rdbSettore2.UseVisualStyleBackColor = False
        '
        '_rdbSettore3
        '
        Me._rdbSettore3.BackColor = System.Drawing.Color.Yellow
        Me._rdbSettore3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._rdbSettore3.Location = New System.Drawing.Point(196, 39)
        Me._rdbSettore3.Name = "_rdbSettore3"
        Me._rdbSettore3.Size = New System.Drawing.Size(90, 24)
        Me._rdbSettore3.TabIndex = 23
        Me._rdbSettore3.Text = "3° Settore"
        Me._rdbSettore3.UseVisualStyleBackColor = False
        '
        '_rdbSettore4
        '
        Me._rdbSettore4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._rdbSettore4.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._rdbSettore4.Location = New System.Drawing.Point(292, 39)
        Me._rdbSettore4.Name = "_rdbSettore4"
        Me._rdbSettore4.Size = New System.Drawing.Size(90, 24)
        Me._rdbSettore4.TabIndex = 24
        Me._rdbSettore4.Text = "4° Settore"
        Me._rdbSettore4.UseVisualStyleBackColor = False
        '
        '_rdbSettore5
        '
        Me._rdbSettore5.BackColor = System.Drawing.Color.Lime
        Me._rdbSettore5.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._rdbSettore5.Location = New System.Drawing.Point(388, 39)
        Me._rdbSettore5.Name = "_rdbSettore5"
        Me._rdbSettore5.Size = New System.Drawing.Size(90, 24)
        Me._rdbSettore5.TabIndex = 25
        Me._rdbSettore5.Text = "5° Settore"
        Me._rdbSettore5.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.Window
        Me._bnAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnAnnulla.Location = New System.Drawing.Point(857, 517)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 70
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        'orologio
        '
        Me.orologio.Enabled = True
        Me.orologio.Interval = 90
        '
        '_bnSalva
        '
        Me._bnSalva.BackColor = System.Drawing.SystemColors.Window
        Me._bnSalva.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnSalva.Location = New System.Drawing.Point(4, 517)
        Me._bnSalva.Name = "_bnSalva"
        Me._bnSalva.Size = New System.Drawing.Size(72, 32)
        Me._bnSalva.TabIndex = 60
        Me._bnSalva.Text = "Salva"
        Me._bnSalva.UseVisualStyleBackColor = False
        '
        '_rdbSito
        '
        Me._rdbSito.BackColor = System.Drawing.SystemColors.Control
        Me._rdbSito.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._rdbSito.Location = New System.Drawing.Point(388, 8)
        Me._rdbSito.Name = "_rdbSito"
        Me._rdbSito.Size = New System.Drawing.Size(90, 24)
        Me._rdbSito.TabIndex = 14
        Me._rdbSito.Text = "Sito"
        Me._rdbSito.UseVisualStyleBackColor = False
        '
        '_rdbCabina
        '
        Me._rdbCabina.BackColor = System.Drawing.SystemColors.Control
        Me._rdbCabina.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._rdbCabina.Location = New System.Drawing.Point(292, 8)
        Me._rdbCabina.Name = "_rdbCabina"
        Me._rdbCabina.Size = New System.Drawing.Size(90, 24)
        Me._rdbCabina.TabIndex = 13
        Me._rdbCabina.Text = "Cabina"
        Me._rdbCabina.UseVisualStyleBackColor = False
        '
        '_rdbOmbrellone
        '
        Me._rdbOmbrellone.BackColor = System.Drawing.SystemColors.Control
        Me._rdbOmbrellone.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._rdbOmbrellone.Location = New System.Drawing.Point(196, 8)
        Me._rdbOmbrellone.Name = "_rdbOmbrellone"
        Me._rdbOmbrellone.Size = New System.Drawing.Size(90, 24)
        Me._rdbOmbrellone.TabIndex = 12
        Me._rdbOmbrellone.Text = "Ombrellone"
        Me._rdbOmbrellone.UseVisualStyleBackColor = False
        '
        '_rdbStrada
        '
        Me._rdbStrada.BackColor = System.Drawing.SystemColors.Control
        Me._rdbStrada.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._rdbStrada.Location = New System.Drawing.Point(100, 8)
        Me._rdbStrada.Name = "_rdbStrada"
        Me._rdbStrada.Size = New System.Drawing.Size(90, 24)
        Me._rdbStrada.TabIndex = 11
        Me._rdbStrada.Text = "Strada"
        Me._rdbStrada.UseVisualStyleBackColor = False
        '
        '_rdbCancella
        '
        Me._rdbCancella.BackColor = System.Drawing.SystemColors.Control
        Me._rdbCancella.Checked = True
        Me._rdbCancella.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._rdbCancella.Location = New System.Drawing.Point(4, 8)
        Me._rdbCancella.Name = "_rdbCancella"
        Me._rdbCancella.Size = New System.Drawing.Size(90, 24)
        Me._rdbCancella.TabIndex = 10
        Me._rdbCancella.TabStop = True
        Me._rdbCancella.Text = "Cancella"
        Me._rdbCancella.UseVisualStyleBackColor = False
        '
        '_ctrMappa
        '
        Me._ctrMappa.codiceImpegno = ""
        Me._ctrMappa.dataVisualizzata = New Date(2012, 10, 17, 0, 0, 0, 0)
        Me._ctrMappa.FILA_INSERIMENTO_OGGETTO = CType(1, Byte)
        Me._ctrMappa.finePeriodo = New Date(2012, 10, 18, 0, 0, 0, 0)
        Me._ctrMappa.inizioPeriodo = New Date(2012, 10, 17, 0, 0, 0, 0)
        Me._ctrMappa.Location = New System.Drawing.Point(4, 71)
        Me._ctrMappa.matriceCabineSelezionati = Nothing
        Me._ctrMappa.matriceOmbrelloniSelezionati = Nothing
        Me._ctrMappa.matriceSitiSelezionati = Nothing
        Me._ctrMappa.modalitaInserimento = 0
        Me._ctrMappa.modalitaVisualizzazioneNumeri = False
        Me._ctrMappa.Name = "_ctrMappa"
        Me._ctrMappa.Size = New System.Drawing.Size(925, 440)
        Me._ctrMappa.TabIndex = 50
        '
        '_grbFila
        '
        Me._grbFila.Controls.Add(Me._rdbF9)
        Me._grbFila.Controls.Add(Me._rdbF8)
        Me._grbFila.Controls.Add(Me._rdbF7)
        Me._grbFila.Controls.Add(Me._rdbF6)
        Me._grbFila.Controls.Add(Me._rdbF5)
        Me._grbFila.Controls.Add(Me._rdbF4)
        Me._grbFila.Controls.Add(Me._rdbF3)
        Me._grbFila.Controls.Add(Me._rdbF2)
        Me._grbFila.Controls.Add(Me._rdbF1)
        Me._grbFila.Location = New System.Drawing.Point(550, 8)
        Me._grbFila.Name = "_grbFila"
        Me._grbFila.Size = New System.Drawing.Size(344, 57)
        Me._grbFila.TabIndex = 71
        Me._grbFila.TabStop = False
        Me._grbFila.Text = "FILA"
        '
        '_rdbF1
        '
        Me._rdbF1.AutoSize = True
        Me._rdbF1.Checked = True
        Me._rdbF1.Location = New System.Drawing.Point(6, 31)
        Me._rdbF1.Name = "_rdbF1"
        Me._rdbF1.Size = New System.Drawing.Size(31, 17)
        Me._rdbF1.TabIndex = 0
        Me._rdbF1.TabStop = True
        Me._rdbF1.Text = "1"
        Me._rdbF1.UseVisualStyleBackColor = True
        '
        '_rdbF2
        '
        Me._rdbF2.AutoSize = True
        Me._rdbF2.Location = New System.Drawing.Point(43, 31)
        Me._rdbF2.Name = "_rdbF2"
        Me._rdbF2.Size = New System.Drawing.Size(31, 17)
        Me._rdbF2.TabIndex = 1
        Me._rdbF2.Text = "2"
        Me._rdbF2.UseVisualStyleBackColor = True
        '
        '_rdbF3
        '
        Me._rdbF3.AutoSize = True
        Me._rdbF3.Location = New System.Drawing.Point(80, 31)
        Me._rdbF3.Name = "_rdbF3"
        Me._rdbF3.Size = New System.Drawing.Size(31, 17)
        Me._rdbF3.TabIndex = 2
        Me._rdbF3.Text = "3"
        Me._rdbF3.UseVisualStyleBackColor = True
        '
        '_rdbF4
        '
        Me._rdbF4.AutoSize = True
        Me._rdbF4.Location = New System.Drawing.Point(117, 31)
        Me._rdbF4.Name = "_rdbF4"
        Me._rdbF4.Size = New System.Drawing.Size(31, 17)
        Me._rdbF4.TabIndex = 3
        Me._rdbF4.Text = "4"
        Me._rdbF4.UseVisualStyleBackColor = True
        '
        '_rdbF5
        '
        Me._rdbF5.AutoSize = True
        Me._rdbF5.Location = New System.Drawing.Point(154, 31)
        Me._rdbF5.Name = "_rdbF5"
        Me._rdbF5.Size = New System.Drawing.Size(31, 17)
        Me._rdbF5.TabIndex = 4
        Me._rdbF5.Text = "5"
        Me._rdbF5.UseVisualStyleBackColor = True
        '
        '_rdbF6
        '
        Me._rdbF6.AutoSize = True
        Me._rdbF6.Location = New System.Drawing.Point(191, 31)
        Me._rdbF6.Name = "_rdbF6"
        Me._rdbF6.Size = New System.Drawing.Size(31, 17)
        Me._rdbF6.TabIndex = 5
        Me._rdbF6.Text = "6"
        Me._rdbF6.UseVisualStyleBackColor = True
        '
        '_rdbF7
        '
        Me._rdbF7.AutoSize = True
        Me._rdbF7.Location = New System.Drawing.Point(228, 31)
        Me._rdbF7.Name = "_rdbF7"
        Me._rdbF7.Size = New System.Drawing.Size(31, 17)
        Me._rdbF7.TabIndex = 6
        Me._rdbF7.Text = "7"
        Me._rdbF7.UseVisualStyleBackColor = True
        '
        '_rdbF8
        '
        Me._rdbF8.AutoSize = True
        Me._rdbF8.Location = New System.Drawing.Point(265, 31)
        Me._rdbF8.Name = "_rdbF8"
        Me._rdbF8.Size = New System.Drawing.Size(31, 17)
        Me._rdbF8.TabIndex = 7
        Me._rdbF8.Text = "8"
        Me._rdbF8.UseVisualStyleBackColor = True
        '
        '_rdbF9
        '
        Me._rdbF9.AutoSize = True
        Me._rdbF9.Location = New System.Drawing.Point(302, 31)
        Me._rdbF9.Name = "_rdbF9"
        Me._rdbF9.Size = New System.Drawing.Size(31, 17)
        Me._rdbF9.TabIndex = 8
        Me._rdbF9.Text = "9"
        Me._rdbF9.UseVisualStyleBackColor = True
        '
        'SpiaggiaConfiguraMappa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 556)
        Me.Controls.Add(Me._grbFila)
        Me.Controls.Add(Me._rdbSito)
        Me.Controls.Add(Me._rdbCabina)
        Me.Controls.Add(Me._rdbOmbrellone)
        Me.Controls.Add(Me._rdbStrada)
        Me.Controls.Add(Me._rdbCancella)
        Me.Controls.Add(Me._bnSalva)
        Me.Controls.Add(Me._ctrMappa)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._rdbSettore5)
        Me.Controls.Add(Me._rdbSettore4)
        Me.Controls.Add(Me._rdbSettore3)
        Me.Controls.Add(Me._rdbSettore2)
        Me.Controls.Add(Me._rdbSettore1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SpiaggiaConfiguraMappa"
        Me.Text = "SpiaggiaConfiguraMappa"
        Me._grbFila.ResumeLayout(False)
        Me._grbFila.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _rdbSettore1 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSettore2 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSettore3 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSettore4 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSettore5 As System.Windows.Forms.RadioButton
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents orologio As System.Windows.Forms.Timer
    Friend WithEvents _ctrMappa As ConsoleIxnedor.ControlloConfigurazioneMappa
    Friend WithEvents _bnSalva As System.Windows.Forms.Button
    Friend WithEvents _rdbSito As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbCabina As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbOmbrellone As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbStrada As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbCancella As System.Windows.Forms.RadioButton
    Friend WithEvents _grbFila As System.Windows.Forms.GroupBox
    Friend WithEvents _rdbF9 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbF8 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbF7 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbF6 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbF5 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbF4 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbF3 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbF2 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbF1 As System.Windows.Forms.RadioButton
End Class
