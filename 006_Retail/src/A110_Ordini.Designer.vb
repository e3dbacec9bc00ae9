<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A110_Ordini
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
        Me._bnAnagraficaArticoli = New System.Windows.Forms.Button()
        Me._bnRivalorizzaPrezzi = New System.Windows.Forms.Button()
        Me._bnAddOrdInt = New System.Windows.Forms.Button()
        Me._bnLogista = New System.Windows.Forms.Button()
        Me._rbDaSaldare = New System.Windows.Forms.RadioButton()
        Me._rbEvasi = New System.Windows.Forms.RadioButton()
        Me._rbRicezione = New System.Windows.Forms.RadioButton()
        Me._rbCompilazione = New System.Windows.Forms.RadioButton()
        Me._bnGenera = New System.Windows.Forms.Button()
        Me._bnSpostaOrdine = New System.Windows.Forms.Button()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._bnRicerca = New System.Windows.Forms.Button()
        Me._bnInserisci = New System.Windows.Forms.Button()
        Me._bnCancella = New System.Windows.Forms.Button()
        Me._ordiniCompilazioneControl = New LIBOrdini.OrdiniCompilazione()
        Me._ordiniRicezioneControl = New LIBOrdini.OrdiniRicezione()
        Me._ordiniEvasiControl = New LIBOrdini.OrdiniEvasi()
        Me._ordiniDaSaldareControl = New LIBOrdini.OrdiniDaSaldare()
        Me.SuspendLayout()
        '
        '_bnAnagraficaArticoli
        '
        Me._bnAnagraficaArticoli.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnagraficaArticoli.ForeColor = System.Drawing.Color.White
        Me._bnAnagraficaArticoli.Location = New System.Drawing.Point(556, 593)
        Me._bnAnagraficaArticoli.Name = "_bnAnagraficaArticoli"
        Me._bnAnagraficaArticoli.Size = New System.Drawing.Size(114, 32)
        Me._bnAnagraficaArticoli.TabIndex = 37
        Me._bnAnagraficaArticoli.Text = "Anagrafica Articoli"
        Me._bnAnagraficaArticoli.UseVisualStyleBackColor = False
        '
        '_bnRivalorizzaPrezzi
        '
        Me._bnRivalorizzaPrezzi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRivalorizzaPrezzi.ForeColor = System.Drawing.Color.White
        Me._bnRivalorizzaPrezzi.Location = New System.Drawing.Point(436, 555)
        Me._bnRivalorizzaPrezzi.Name = "_bnRivalorizzaPrezzi"
        Me._bnRivalorizzaPrezzi.Size = New System.Drawing.Size(114, 32)
        Me._bnRivalorizzaPrezzi.TabIndex = 36
        Me._bnRivalorizzaPrezzi.Text = "Rivalorizza Prezzi"
        Me._bnRivalorizzaPrezzi.UseVisualStyleBackColor = False
        '
        '_bnAddOrdInt
        '
        Me._bnAddOrdInt.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAddOrdInt.ForeColor = System.Drawing.Color.White
        Me._bnAddOrdInt.Location = New System.Drawing.Point(478, 593)
        Me._bnAddOrdInt.Name = "_bnAddOrdInt"
        Me._bnAddOrdInt.Size = New System.Drawing.Size(72, 32)
        Me._bnAddOrdInt.TabIndex = 35
        Me._bnAddOrdInt.Text = "Add Ord Int"
        Me._bnAddOrdInt.UseVisualStyleBackColor = False
        '
        '_bnLogista
        '
        Me._bnLogista.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnLogista.ForeColor = System.Drawing.Color.White
        Me._bnLogista.Location = New System.Drawing.Point(322, 555)
        Me._bnLogista.Name = "_bnLogista"
        Me._bnLogista.Size = New System.Drawing.Size(108, 32)
        Me._bnLogista.TabIndex = 34
        Me._bnLogista.Text = "Crea ordine logista"
        Me._bnLogista.UseVisualStyleBackColor = False
        '
        '_rbDaSaldare
        '
        Me._rbDaSaldare.AutoSize = True
        Me._rbDaSaldare.ForeColor = System.Drawing.Color.White
        Me._rbDaSaldare.Location = New System.Drawing.Point(630, 8)
        Me._rbDaSaldare.Name = "_rbDaSaldare"
        Me._rbDaSaldare.Size = New System.Drawing.Size(93, 17)
        Me._rbDaSaldare.TabIndex = 23
        Me._rbDaSaldare.Text = "DA SALDARE"
        Me._rbDaSaldare.UseVisualStyleBackColor = True
        '
        '_rbEvasi
        '
        Me._rbEvasi.AutoSize = True
        Me._rbEvasi.ForeColor = System.Drawing.Color.White
        Me._rbEvasi.Location = New System.Drawing.Point(452, 8)
        Me._rbEvasi.Name = "_rbEvasi"
        Me._rbEvasi.Size = New System.Drawing.Size(56, 17)
        Me._rbEvasi.TabIndex = 22
        Me._rbEvasi.Text = "EVASI"
        Me._rbEvasi.UseVisualStyleBackColor = True
        '
        '_rbRicezione
        '
        Me._rbRicezione.AutoSize = True
        Me._rbRicezione.ForeColor = System.Drawing.Color.White
        Me._rbRicezione.Location = New System.Drawing.Point(249, 8)
        Me._rbRicezione.Name = "_rbRicezione"
        Me._rbRicezione.Size = New System.Drawing.Size(83, 17)
        Me._rbRicezione.TabIndex = 21
        Me._rbRicezione.Text = "RICEZIONE"
        Me._rbRicezione.UseVisualStyleBackColor = True
        '
        '_rbCompilazione
        '
        Me._rbCompilazione.AutoSize = True
        Me._rbCompilazione.Checked = True
        Me._rbCompilazione.ForeColor = System.Drawing.Color.White
        Me._rbCompilazione.Location = New System.Drawing.Point(63, 8)
        Me._rbCompilazione.Name = "_rbCompilazione"
        Me._rbCompilazione.Size = New System.Drawing.Size(105, 17)
        Me._rbCompilazione.TabIndex = 20
        Me._rbCompilazione.TabStop = True
        Me._rbCompilazione.Text = "COMPILAZIONE"
        Me._rbCompilazione.UseVisualStyleBackColor = True
        '
        '_bnGenera
        '
        Me._bnGenera.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnGenera.ForeColor = System.Drawing.Color.White
        Me._bnGenera.Location = New System.Drawing.Point(322, 593)
        Me._bnGenera.Name = "_bnGenera"
        Me._bnGenera.Size = New System.Drawing.Size(72, 32)
        Me._bnGenera.TabIndex = 31
        Me._bnGenera.Text = "Genera"
        Me._bnGenera.UseVisualStyleBackColor = False
        '
        '_bnSpostaOrdine
        '
        Me._bnSpostaOrdine.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnSpostaOrdine.Enabled = False
        Me._bnSpostaOrdine.ForeColor = System.Drawing.Color.White
        Me._bnSpostaOrdine.Location = New System.Drawing.Point(400, 593)
        Me._bnSpostaOrdine.Name = "_bnSpostaOrdine"
        Me._bnSpostaOrdine.Size = New System.Drawing.Size(72, 32)
        Me._bnSpostaOrdine.TabIndex = 32
        Me._bnSpostaOrdine.Text = "Spedisci"
        Me._bnSpostaOrdine.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(687, 593)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 33
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(180, 593)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 30
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnInserisci
        '
        Me._bnInserisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisci.ForeColor = System.Drawing.Color.White
        Me._bnInserisci.Location = New System.Drawing.Point(20, 593)
        Me._bnInserisci.Name = "_bnInserisci"
        Me._bnInserisci.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisci.TabIndex = 28
        Me._bnInserisci.Text = "Inserisci"
        Me._bnInserisci.UseVisualStyleBackColor = False
        '
        '_bnCancella
        '
        Me._bnCancella.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnCancella.ForeColor = System.Drawing.Color.White
        Me._bnCancella.Location = New System.Drawing.Point(100, 593)
        Me._bnCancella.Name = "_bnCancella"
        Me._bnCancella.Size = New System.Drawing.Size(72, 32)
        Me._bnCancella.TabIndex = 29
        Me._bnCancella.Text = "Elimina"
        Me._bnCancella.UseVisualStyleBackColor = False
        '
        '_ordiniCompilazioneControl
        '
        Me._ordiniCompilazioneControl.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ordiniCompilazioneControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ordiniCompilazioneControl.Location = New System.Drawing.Point(13, 27)
        Me._ordiniCompilazioneControl.Name = "_ordiniCompilazioneControl"
        Me._ordiniCompilazioneControl.ProvenienzaDaOrdAutomatico = False
        Me._ordiniCompilazioneControl.Size = New System.Drawing.Size(747, 521)
        Me._ordiniCompilazioneControl.TabIndex = 24
        '
        '_ordiniRicezioneControl
        '
        Me._ordiniRicezioneControl.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ordiniRicezioneControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ordiniRicezioneControl.Location = New System.Drawing.Point(13, 27)
        Me._ordiniRicezioneControl.Name = "_ordiniRicezioneControl"
        Me._ordiniRicezioneControl.Size = New System.Drawing.Size(747, 521)
        Me._ordiniRicezioneControl.TabIndex = 25
        '
        '_ordiniEvasiControl
        '
        Me._ordiniEvasiControl.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ordiniEvasiControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ordiniEvasiControl.Location = New System.Drawing.Point(13, 27)
        Me._ordiniEvasiControl.Name = "_ordiniEvasiControl"
        Me._ordiniEvasiControl.Size = New System.Drawing.Size(747, 521)
        Me._ordiniEvasiControl.TabIndex = 26
        '
        '_ordiniDaSaldareControl
        '
        Me._ordiniDaSaldareControl.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ordiniDaSaldareControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ordiniDaSaldareControl.Location = New System.Drawing.Point(13, 27)
        Me._ordiniDaSaldareControl.Name = "_ordiniDaSaldareControl"
        Me._ordiniDaSaldareControl.Size = New System.Drawing.Size(747, 521)
        Me._ordiniDaSaldareControl.TabIndex = 27
        '
        'A110_Ordini
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(774, 631)
        Me.Controls.Add(Me._bnAnagraficaArticoli)
        Me.Controls.Add(Me._bnRivalorizzaPrezzi)
        Me.Controls.Add(Me._bnAddOrdInt)
        Me.Controls.Add(Me._bnLogista)
        Me.Controls.Add(Me._ordiniCompilazioneControl)
        Me.Controls.Add(Me._ordiniRicezioneControl)
        Me.Controls.Add(Me._ordiniEvasiControl)
        Me.Controls.Add(Me._ordiniDaSaldareControl)
        Me.Controls.Add(Me._rbDaSaldare)
        Me.Controls.Add(Me._rbEvasi)
        Me.Controls.Add(Me._rbRicezione)
        Me.Controls.Add(Me._rbCompilazione)
        Me.Controls.Add(Me._bnGenera)
        Me.Controls.Add(Me._bnSpostaOrdine)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnInserisci)
        Me.Controls.Add(Me._bnCancella)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A110_Ordini"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _bnAnagraficaArticoli As System.Windows.Forms.Button
    Friend WithEvents _bnRivalorizzaPrezzi As System.Windows.Forms.Button
    Friend WithEvents _bnAddOrdInt As System.Windows.Forms.Button
    Friend WithEvents _bnLogista As System.Windows.Forms.Button
    Friend WithEvents _ordiniCompilazioneControl As LIBOrdini.OrdiniCompilazione
    Friend WithEvents _ordiniRicezioneControl As LIBOrdini.OrdiniRicezione
    Friend WithEvents _ordiniEvasiControl As LIBOrdini.OrdiniEvasi
    Friend WithEvents _ordiniDaSaldareControl As LIBOrdini.OrdiniDaSaldare
    Friend WithEvents _rbDaSaldare As System.Windows.Forms.RadioButton
    Friend WithEvents _rbEvasi As System.Windows.Forms.RadioButton
    Friend WithEvents _rbRicezione As System.Windows.Forms.RadioButton
    Friend WithEvents _rbCompilazione As System.Windows.Forms.RadioButton
    Friend WithEvents _bnGenera As System.Windows.Forms.Button
    Friend WithEvents _bnSpostaOrdine As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnInserisci As System.Windows.Forms.Button
    Friend WithEvents _bnCancella As System.Windows.Forms.Button
End Class
