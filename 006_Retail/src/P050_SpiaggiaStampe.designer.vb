<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class P050_SpiaggiaStampe
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(P050_SpiaggiaStampe))
        Me._btnChiudi = New System.Windows.Forms.Button
        Me._btnVenditeDettagliate = New System.Windows.Forms.Button
        Me._btnSituazioneMappa = New System.Windows.Forms.Button
        Me._panConfigurazioneStampa = New System.Windows.Forms.Panel
        Me._lblOraFine = New System.Windows.Forms.Label
        Me._lblOraInizio = New System.Windows.Forms.Label
        Me._lblDataFine = New System.Windows.Forms.Label
        Me._lblDescData2 = New System.Windows.Forms.Label
        Me._lblDescData1 = New System.Windows.Forms.Label
        Me._btnCancella = New System.Windows.Forms.Button
        Me._lblDescPannello = New System.Windows.Forms.Label
        Me._lblDataInizio = New System.Windows.Forms.Label
        Me._btnEsegui = New System.Windows.Forms.Button
        Me._btnVendite = New System.Windows.Forms.Button
        Me._btnCalendarioPrenotazioni = New System.Windows.Forms.Button
        Me._picWait = New System.Windows.Forms.PictureBox
        Me._tmrThread = New System.Windows.Forms.Timer(Me.components)
        Me._panConfigurazioneStampa.SuspendLayout()
        CType(Me._picWait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(707, 308)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me._btnChiudi.TabIndex = 6
        Me._btnChiudi.Text = "CHIUDI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_btnVenditeDettagliate
        '
        Me._btnVenditeDettagliate.BackColor = System.Drawing.Color.Silver
        Me._btnVenditeDettagliate.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnVenditeDettagliate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btnVenditeDettagliate.Location = New System.Drawing.Point(12, 58)
        Me._btnVenditeDettagliate.Name = "_btnVenditeDettagliate"
        Me._btnVenditeDettagliate.Size = New System.Drawing.Size(200, 40)
        Me._btnVenditeDettagliate.TabIndex = 1
        Me._btnVenditeDettagliate.Text = "VENDITE DETTAGLIATE"
        Me._btnVenditeDettagliate.UseVisualStyleBackColor = False
        '
        '_btnSituazioneMappa
        '
        Me._btnSituazioneMappa.BackColor = System.Drawing.Color.Silver
        Me._btnSituazioneMappa.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnSituazioneMappa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btnSituazioneMappa.Location = New System.Drawing.Point(12, 104)
        Me._btnSituazioneMappa.Name = "_btnSituazioneMappa"
        Me._btnSituazioneMappa.Size = New System.Drawing.Size(200, 40)
        Me._btnSituazioneMappa.TabIndex = 2
        Me._btnSituazioneMappa.Text = "SITUAZIONE MAPPA"
        Me._btnSituazioneMappa.UseVisualStyleBackColor = False
        '
        '_panConfigurazioneStampa
        '
        Me._panConfigurazioneStampa.BackColor = System.Drawing.Color.Silver
        Me._panConfigurazioneStampa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._panConfigurazioneStampa.Controls.Add(Me._lblOraFine)
        Me._panConfigurazioneStampa.Controls.Add(Me._lblOraInizio)
        Me._panConfigurazioneStampa.Controls.Add(Me._lblDataFine)
        Me._panConfigurazioneStampa.Controls.Add(Me._lblDescData2)
        Me._panConfigurazioneStampa.Controls.Add(Me._lblDescData1)
        Me._panConfigurazioneStampa.Controls.Add(Me._btnCancella)
        Me._panConfigurazioneStampa.Controls.Add(Me._lblDescPannello)
        Me._panConfigurazioneStampa.Controls.Add(Me._lblDataInizio)
        Me._panConfigurazioneStampa.Location = New System.Drawing.Point(221, 12)
        Me._panConfigurazioneStampa.Name = "_panConfigurazioneStampa"
        Me._panConfigurazioneStampa.Size = New System.Drawing.Size(566, 282)
        Me._panConfigurazioneStampa.TabIndex = 4
        '
        '_lblOraFine
        '
        Me._lblOraFine.BackColor = System.Drawing.SystemColors.Window
        Me._lblOraFine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblOraFine.ForeColor = System.Drawing.Color.Black
        Me._lblOraFine.Location = New System.Drawing.Point(348, 76)
        Me._lblOraFine.Name = "_lblOraFine"
        Me._lblOraFine.Size = New System.Drawing.Size(78, 20)
        Me._lblOraFine.TabIndex = 6
        Me._lblOraFine.Text = "23:59"
        Me._lblOraFine.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblOraInizio
        '
        Me._lblOraInizio.BackColor = System.Drawing.SystemColors.Window
        Me._lblOraInizio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblOraInizio.ForeColor = System.Drawing.Color.Black
        Me._lblOraInizio.Location = New System.Drawing.Point(348, 45)
        Me._lblOraInizio.Name = "_lblOraInizio"
        Me._lblOraInizio.Size = New System.Drawing.Size(78, 20)
        Me._lblOraInizio.TabIndex = 3
        Me._lblOraInizio.Text = "00:00"
        Me._lblOraInizio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDataFine
        '
        Me._lblDataFine.BackColor = System.Drawing.SystemColors.Window
        Me._lblDataFine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblDataFine.ForeColor = System.Drawing.Color.Black
        Me._lblDataFine.Location = New System.Drawing.Point(142, 76)
        Me._lblDataFine.Name = "_lblDataFine"
        Me._lblDataFine.Size = New System.Drawing.Size(200, 20)
        Me._lblDataFine.TabIndex = 5
        Me._lblDataFine.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescData2
        '
        Me._lblDescData2.BackColor = System.Drawing.Color.Silver
        Me._lblDescData2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescData2.ForeColor = System.Drawing.Color.Black
        Me._lblDescData2.Location = New System.Drawing.Point(26, 76)
        Me._lblDescData2.Name = "_lblDescData2"
        Me._lblDescData2.Size = New System.Drawing.Size(110, 20)
        Me._lblDescData2.TabIndex = 4
        Me._lblDescData2.Text = "AL"
        Me._lblDescData2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblDescData1
        '
        Me._lblDescData1.BackColor = System.Drawing.Color.Silver
        Me._lblDescData1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescData1.ForeColor = System.Drawing.Color.Black
        Me._lblDescData1.Location = New System.Drawing.Point(26, 45)
        Me._lblDescData1.Name = "_lblDescData1"
        Me._lblDescData1.Size = New System.Drawing.Size(110, 20)
        Me._lblDescData1.TabIndex = 1
        Me._lblDescData1.Text = "STAMPA DAL"
        Me._lblDescData1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_btnCancella
        '
        Me._btnCancella.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnCancella.BackgroundImage = CType(resources.GetObject("_btnCancella.BackgroundImage"), System.Drawing.Image)
        Me._btnCancella.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnCancella.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCancella.ForeColor = System.Drawing.Color.Blue
        Me._btnCancella.Location = New System.Drawing.Point(502, 227)
        Me._btnCancella.Name = "_btnCancella"
        Me._btnCancella.Size = New System.Drawing.Size(50, 40)
        Me._btnCancella.TabIndex = 7
        Me._btnCancella.UseVisualStyleBackColor = False
        '
        '_lblDescPannello
        '
        Me._lblDescPannello.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblDescPannello.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblDescPannello.ForeColor = System.Drawing.Color.Black
        Me._lblDescPannello.Location = New System.Drawing.Point(14, 9)
        Me._lblDescPannello.Name = "_lblDescPannello"
        Me._lblDescPannello.Size = New System.Drawing.Size(496, 20)
        Me._lblDescPannello.TabIndex = 0
        Me._lblDescPannello.Text = "DATI PER LA STAMPA"
        Me._lblDescPannello.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDataInizio
        '
        Me._lblDataInizio.BackColor = System.Drawing.SystemColors.Window
        Me._lblDataInizio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblDataInizio.ForeColor = System.Drawing.Color.Black
        Me._lblDataInizio.Location = New System.Drawing.Point(142, 45)
        Me._lblDataInizio.Name = "_lblDataInizio"
        Me._lblDataInizio.Size = New System.Drawing.Size(200, 20)
        Me._lblDataInizio.TabIndex = 2
        Me._lblDataInizio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnEsegui
        '
        Me._btnEsegui.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnEsegui.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnEsegui.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnEsegui.Location = New System.Drawing.Point(12, 308)
        Me._btnEsegui.Name = "_btnEsegui"
        Me._btnEsegui.Size = New System.Drawing.Size(80, 40)
        Me._btnEsegui.TabIndex = 5
        Me._btnEsegui.Text = "ESEGUI"
        Me._btnEsegui.UseVisualStyleBackColor = False
        '
        '_btnVendite
        '
        Me._btnVendite.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnVendite.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnVendite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnVendite.Location = New System.Drawing.Point(12, 12)
        Me._btnVendite.Name = "_btnVendite"
        Me._btnVendite.Size = New System.Drawing.Size(200, 40)
        Me._btnVendite.TabIndex = 0
        Me._btnVendite.Text = "VENDITE"
        Me._btnVendite.UseVisualStyleBackColor = False
        '
        '_btnCalendarioPrenotazioni
        '
        Me._btnCalendarioPrenotazioni.BackColor = System.Drawing.Color.Silver
        Me._btnCalendarioPrenotazioni.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCalendarioPrenotazioni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._btnCalendarioPrenotazioni.Location = New System.Drawing.Point(12, 150)
        Me._btnCalendarioPrenotazioni.Name = "_btnCalendarioPrenotazioni"
        Me._btnCalendarioPrenotazioni.Size = New System.Drawing.Size(200, 40)
        Me._btnCalendarioPrenotazioni.TabIndex = 3
        Me._btnCalendarioPrenotazioni.Text = "CALENDARIO PRENOTAZIONI"
        Me._btnCalendarioPrenotazioni.UseVisualStyleBackColor = False
        '
        '_picWait
        '
        Me._picWait.BackColor = System.Drawing.Color.Silver
        Me._picWait.Image = CType(resources.GetObject("_picWait.Image"), System.Drawing.Image)
        Me._picWait.Location = New System.Drawing.Point(63, 205)
        Me._picWait.Name = "_picWait"
        Me._picWait.Size = New System.Drawing.Size(91, 89)
        Me._picWait.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me._picWait.TabIndex = 7
        Me._picWait.TabStop = False
        Me._picWait.Visible = False
        '
        '_tmrThread
        '
        Me._tmrThread.Enabled = True
        '
        'P050_SpiaggiaStampe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(799, 358)
        Me.Controls.Add(Me._picWait)
        Me.Controls.Add(Me._btnCalendarioPrenotazioni)
        Me.Controls.Add(Me._btnEsegui)
        Me.Controls.Add(Me._panConfigurazioneStampa)
        Me.Controls.Add(Me._btnVendite)
        Me.Controls.Add(Me._btnSituazioneMappa)
        Me.Controls.Add(Me._btnVenditeDettagliate)
        Me.Controls.Add(Me._btnChiudi)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "P050_SpiaggiaStampe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._panConfigurazioneStampa.ResumeLayout(False)
        CType(Me._picWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _btnVenditeDettagliate As System.Windows.Forms.Button
    Friend WithEvents _btnSituazioneMappa As System.Windows.Forms.Button
    Friend WithEvents _panConfigurazioneStampa As System.Windows.Forms.Panel
    Friend WithEvents _lblDataInizio As System.Windows.Forms.Label
    Friend WithEvents _lblDescPannello As System.Windows.Forms.Label
    Friend WithEvents _lblDescData1 As System.Windows.Forms.Label
    Friend WithEvents _btnEsegui As System.Windows.Forms.Button
    Friend WithEvents _btnVendite As System.Windows.Forms.Button
    Friend WithEvents _btnCancella As System.Windows.Forms.Button
    Friend WithEvents _lblDescData2 As System.Windows.Forms.Label
    Friend WithEvents _lblOraFine As System.Windows.Forms.Label
    Friend WithEvents _lblOraInizio As System.Windows.Forms.Label
    Friend WithEvents _lblDataFine As System.Windows.Forms.Label
    Friend WithEvents _btnCalendarioPrenotazioni As System.Windows.Forms.Button
    Friend WithEvents _picWait As System.Windows.Forms.PictureBox
    Friend WithEvents _tmrThread As System.Windows.Forms.Timer
End Class
