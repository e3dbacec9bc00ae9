<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A020_SituazioneArticoli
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
        Me._lstCodArtFornitore = New System.Windows.Forms.ListBox
        Me._lstDenominazioneArticolo = New System.Windows.Forms.ListBox
        Me._gridSituazioneArticoli = New System.Windows.Forms.DataGrid
        Me._bnStampaInventario = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._gbRicerca = New System.Windows.Forms.GroupBox
        Me._txtCodiceABarre = New System.Windows.Forms.TextBox
        Me._txtCodArtFornitore = New System.Windows.Forms.TextBox
        Me._lblCodiceABarre = New System.Windows.Forms.Label
        Me._lblCodArtFornitore = New System.Windows.Forms.Label
        Me._txtDenominazioneArticolo = New System.Windows.Forms.TextBox
        Me._lblDenominazioneArticolo = New System.Windows.Forms.Label
        Me._gbDataModifica = New System.Windows.Forms.GroupBox
        Me._txtmin = New System.Windows.Forms.TextBox
        Me._txthh = New System.Windows.Forms.TextBox
        Me._txtaa = New System.Windows.Forms.TextBox
        Me._txtmm = New System.Windows.Forms.TextBox
        Me._txtgg = New System.Windows.Forms.TextBox
        Me._chkFromDate = New System.Windows.Forms.CheckBox
        Me._lblmm = New System.Windows.Forms.Label
        Me._lblaa = New System.Windows.Forms.Label
        Me._lblmin = New System.Windows.Forms.Label
        Me._lblgg = New System.Windows.Forms.Label
        Me._lblhh = New System.Windows.Forms.Label
        Me._gbFiltri = New System.Windows.Forms.GroupBox
        Me._bnAzzeraGiacenza = New System.Windows.Forms.Button
        Me._cmbCategorie = New System.Windows.Forms.ComboBox
        Me._lblCategoria = New System.Windows.Forms.Label
        CType(Me._gridSituazioneArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gbRicerca.SuspendLayout()
        Me._gbDataModifica.SuspendLayout()
        Me._gbFiltri.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstCodArtFornitore
        '
        Me._lstCodArtFornitore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lstCodArtFornitore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lstCodArtFornitore.FormattingEnabled = True
        Me._lstCodArtFornitore.Location = New System.Drawing.Point(626, 453)
        Me._lstCodArtFornitore.Name = "_lstCodArtFornitore"
        Me._lstCodArtFornitore.Size = New System.Drawing.Size(120, 54)
        Me._lstCodArtFornitore.TabIndex = 29
        '
        'lstDenominazioneArticolo
        '
        Me._lstDenominazioneArticolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lstDenominazioneArticolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lstDenominazioneArticolo.FormattingEnabled = True
        Me._lstDenominazioneArticolo.Location = New System.Drawing.Point(227, 453)
        Me._lstDenominazioneArticolo.Name = "_lstDenominazioneArticolo"
        Me._lstDenominazioneArticolo.Size = New System.Drawing.Size(388, 54)
        Me._lstDenominazioneArticolo.TabIndex = 28
        '
        'gridSituazioneArticoli
        '
        Me._gridSituazioneArticoli.AlternatingBackColor = System.Drawing.Color.Lime
        Me._gridSituazioneArticoli.BackColor = System.Drawing.Color.Silver
        Me._gridSituazioneArticoli.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gridSituazioneArticoli.CaptionVisible = False
        Me._gridSituazioneArticoli.DataMember = ""
        Me._gridSituazioneArticoli.ForeColor = System.Drawing.SystemColors.ControlText
        Me._gridSituazioneArticoli.GridLineColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._gridSituazioneArticoli.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridSituazioneArticoli.LinkColor = System.Drawing.Color.Red
        Me._gridSituazioneArticoli.Location = New System.Drawing.Point(10, 10)
        Me._gridSituazioneArticoli.Name = "_gridSituazioneArticoli"
        Me._gridSituazioneArticoli.ParentRowsForeColor = System.Drawing.Color.Black
        Me._gridSituazioneArticoli.ReadOnly = True
        Me._gridSituazioneArticoli.SelectionBackColor = System.Drawing.Color.Red
        Me._gridSituazioneArticoli.Size = New System.Drawing.Size(750, 374)
        Me._gridSituazioneArticoli.TabIndex = 26
        '
        'bnStampaInventario
        '
        Me._bnStampaInventario.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnStampaInventario.ForeColor = System.Drawing.Color.White
        Me._bnStampaInventario.Location = New System.Drawing.Point(11, 564)
        Me._bnStampaInventario.Name = "_bnStampaInventario"
        Me._bnStampaInventario.Size = New System.Drawing.Size(110, 32)
        Me._bnStampaInventario.TabIndex = 31
        Me._bnStampaInventario.Text = "Stampa Inventario"
        Me._bnStampaInventario.UseVisualStyleBackColor = False
        Me._bnStampaInventario.Visible = False
        '
        'bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(687, 564)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 32
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        'gbRicerca
        '
        Me._gbRicerca.Controls.Add(Me._txtCodiceABarre)
        Me._gbRicerca.Controls.Add(Me._txtCodArtFornitore)
        Me._gbRicerca.Controls.Add(Me._lblCodiceABarre)
        Me._gbRicerca.Controls.Add(Me._lblCodArtFornitore)
        Me._gbRicerca.Controls.Add(Me._txtDenominazioneArticolo)
        Me._gbRicerca.Controls.Add(Me._lblDenominazioneArticolo)
        Me._gbRicerca.ForeColor = System.Drawing.Color.White
        Me._gbRicerca.Location = New System.Drawing.Point(9, 388)
        Me._gbRicerca.Name = "_gbRicerca"
        Me._gbRicerca.Size = New System.Drawing.Size(750, 80)
        Me._gbRicerca.TabIndex = 27
        Me._gbRicerca.TabStop = False
        Me._gbRicerca.Text = "Ricerca"
        '
        'txtCodiceABarre
        '
        Me._txtCodiceABarre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodiceABarre.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodiceABarre.Location = New System.Drawing.Point(12, 43)
        Me._txtCodiceABarre.Name = "_txtCodiceABarre"
        Me._txtCodiceABarre.Size = New System.Drawing.Size(200, 20)
        Me._txtCodiceABarre.TabIndex = 4
        '
        'txtCodArtFornitore
        '
        Me._txtCodArtFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodArtFornitore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodArtFornitore.Location = New System.Drawing.Point(616, 43)
        Me._txtCodArtFornitore.Name = "_txtCodArtFornitore"
        Me._txtCodArtFornitore.Size = New System.Drawing.Size(120, 20)
        Me._txtCodArtFornitore.TabIndex = 9
        '
        'lblCodiceABarre
        '
        Me._lblCodiceABarre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodiceABarre.ForeColor = System.Drawing.Color.White
        Me._lblCodiceABarre.Location = New System.Drawing.Point(10, 26)
        Me._lblCodiceABarre.Name = "_lblCodiceABarre"
        Me._lblCodiceABarre.Size = New System.Drawing.Size(100, 20)
        Me._lblCodiceABarre.TabIndex = 3
        Me._lblCodiceABarre.Text = "Codice A Barre"
        '
        'lblCodArtFornitore
        '
        Me._lblCodArtFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodArtFornitore.ForeColor = System.Drawing.Color.White
        Me._lblCodArtFornitore.Location = New System.Drawing.Point(614, 26)
        Me._lblCodArtFornitore.Name = "_lblCodArtFornitore"
        Me._lblCodArtFornitore.Size = New System.Drawing.Size(110, 20)
        Me._lblCodArtFornitore.TabIndex = 8
        Me._lblCodArtFornitore.Text = "Codice Art. Fornitore"
        '
        'txtDenominazioneArticolo
        '
        Me._txtDenominazioneArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDenominazioneArticolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDenominazioneArticolo.Location = New System.Drawing.Point(218, 43)
        Me._txtDenominazioneArticolo.Name = "_txtDenominazioneArticolo"
        Me._txtDenominazioneArticolo.Size = New System.Drawing.Size(388, 20)
        Me._txtDenominazioneArticolo.TabIndex = 6
        '
        'lblDenominazioneArticolo
        '
        Me._lblDenominazioneArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDenominazioneArticolo.ForeColor = System.Drawing.Color.White
        Me._lblDenominazioneArticolo.Location = New System.Drawing.Point(218, 26)
        Me._lblDenominazioneArticolo.Name = "_lblDenominazioneArticolo"
        Me._lblDenominazioneArticolo.Size = New System.Drawing.Size(100, 20)
        Me._lblDenominazioneArticolo.TabIndex = 5
        Me._lblDenominazioneArticolo.Text = "Denominazione"
        '
        'gbDataModifica
        '
        Me._gbDataModifica.Controls.Add(Me._txtmin)
        Me._gbDataModifica.Controls.Add(Me._txthh)
        Me._gbDataModifica.Controls.Add(Me._txtaa)
        Me._gbDataModifica.Controls.Add(Me._txtmm)
        Me._gbDataModifica.Controls.Add(Me._txtgg)
        Me._gbDataModifica.Controls.Add(Me._chkFromDate)
        Me._gbDataModifica.Controls.Add(Me._lblmm)
        Me._gbDataModifica.Controls.Add(Me._lblaa)
        Me._gbDataModifica.Controls.Add(Me._lblmin)
        Me._gbDataModifica.Controls.Add(Me._lblgg)
        Me._gbDataModifica.Controls.Add(Me._lblhh)
        Me._gbDataModifica.ForeColor = System.Drawing.Color.White
        Me._gbDataModifica.Location = New System.Drawing.Point(9, 474)
        Me._gbDataModifica.Name = "_gbDataModifica"
        Me._gbDataModifica.Size = New System.Drawing.Size(396, 80)
        Me._gbDataModifica.TabIndex = 30
        Me._gbDataModifica.TabStop = False
        Me._gbDataModifica.Text = "Data di decorrenza della modifica "
        '
        'txtmin
        '
        Me._txtmin.Location = New System.Drawing.Point(347, 42)
        Me._txtmin.Name = "_txtmin"
        Me._txtmin.Size = New System.Drawing.Size(33, 20)
        Me._txtmin.TabIndex = 22
        '
        'txthh
        '
        Me._txthh.Location = New System.Drawing.Point(308, 42)
        Me._txthh.Name = "_txthh"
        Me._txthh.Size = New System.Drawing.Size(33, 20)
        Me._txthh.TabIndex = 20
        '
        'txtaa
        '
        Me._txtaa.Location = New System.Drawing.Point(254, 42)
        Me._txtaa.Name = "_txtaa"
        Me._txtaa.Size = New System.Drawing.Size(48, 20)
        Me._txtaa.TabIndex = 18
        '
        'txtmm
        '
        Me._txtmm.Location = New System.Drawing.Point(215, 42)
        Me._txtmm.Name = "_txtmm"
        Me._txtmm.Size = New System.Drawing.Size(33, 20)
        Me._txtmm.TabIndex = 16
        '
        'txtgg
        '
        Me._txtgg.Location = New System.Drawing.Point(176, 42)
        Me._txtgg.Name = "_txtgg"
        Me._txtgg.Size = New System.Drawing.Size(33, 20)
        Me._txtgg.TabIndex = 14
        '
        'chkFromDate
        '
        Me._chkFromDate.Location = New System.Drawing.Point(13, 19)
        Me._chkFromDate.Name = "_chkFromDate"
        Me._chkFromDate.Size = New System.Drawing.Size(144, 46)
        Me._chkFromDate.TabIndex = 12
        Me._chkFromDate.Text = "Specifica la data da cui far decorrere la rettifica"
        Me._chkFromDate.UseVisualStyleBackColor = True
        '
        'lblmm
        '
        Me._lblmm.Location = New System.Drawing.Point(213, 25)
        Me._lblmm.Name = "_lblmm"
        Me._lblmm.Size = New System.Drawing.Size(35, 20)
        Me._lblmm.TabIndex = 15
        Me._lblmm.Text = "Mese"
        '
        'lblaa
        '
        Me._lblaa.Location = New System.Drawing.Point(251, 25)
        Me._lblaa.Name = "_lblaa"
        Me._lblaa.Size = New System.Drawing.Size(50, 20)
        Me._lblaa.TabIndex = 17
        Me._lblaa.Text = "Anno"
        '
        'lblmin
        '
        Me._lblmin.Location = New System.Drawing.Point(345, 25)
        Me._lblmin.Name = "_lblmin"
        Me._lblmin.Size = New System.Drawing.Size(46, 20)
        Me._lblmin.TabIndex = 21
        Me._lblmin.Text = "Minuti"
        '
        'lblgg
        '
        Me._lblgg.Location = New System.Drawing.Point(174, 25)
        Me._lblgg.Name = "_lblgg"
        Me._lblgg.Size = New System.Drawing.Size(44, 20)
        Me._lblgg.TabIndex = 13
        Me._lblgg.Text = "Giorno"
        '
        'lblhh
        '
        Me._lblhh.Location = New System.Drawing.Point(306, 25)
        Me._lblhh.Name = "_lblhh"
        Me._lblhh.Size = New System.Drawing.Size(50, 20)
        Me._lblhh.TabIndex = 19
        Me._lblhh.Text = "Ora"
        '
        'gbFiltri
        '
        Me._gbFiltri.Controls.Add(Me._bnAzzeraGiacenza)
        Me._gbFiltri.Controls.Add(Me._cmbCategorie)
        Me._gbFiltri.Controls.Add(Me._lblCategoria)
        Me._gbFiltri.ForeColor = System.Drawing.Color.White
        Me._gbFiltri.Location = New System.Drawing.Point(411, 473)
        Me._gbFiltri.Name = "_gbFiltri"
        Me._gbFiltri.Size = New System.Drawing.Size(348, 80)
        Me._gbFiltri.TabIndex = 33
        Me._gbFiltri.TabStop = False
        Me._gbFiltri.Text = "Filtri"
        '
        'bnAzzeraGiacenza
        '
        Me._bnAzzeraGiacenza.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAzzeraGiacenza.Location = New System.Drawing.Point(190, 30)
        Me._bnAzzeraGiacenza.Name = "_bnAzzeraGiacenza"
        Me._bnAzzeraGiacenza.Size = New System.Drawing.Size(132, 32)
        Me._bnAzzeraGiacenza.TabIndex = 23
        Me._bnAzzeraGiacenza.Text = "Azzera Giacenza"
        Me._bnAzzeraGiacenza.UseVisualStyleBackColor = False
        '
        'cmbCategorie
        '
        Me._cmbCategorie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbCategorie.FormattingEnabled = True
        Me._cmbCategorie.Location = New System.Drawing.Point(23, 41)
        Me._cmbCategorie.Name = "_cmbCategorie"
        Me._cmbCategorie.Size = New System.Drawing.Size(141, 21)
        Me._cmbCategorie.TabIndex = 0
        '
        'lblCategoria
        '
        Me._lblCategoria.Location = New System.Drawing.Point(21, 25)
        Me._lblCategoria.Name = "_lblCategoria"
        Me._lblCategoria.Size = New System.Drawing.Size(79, 20)
        Me._lblCategoria.TabIndex = 22
        Me._lblCategoria.Text = "Categoria"
        '
        'A020_SituazioneArticoli
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(772, 604)
        Me.Controls.Add(Me._lstCodArtFornitore)
        Me.Controls.Add(Me._lstDenominazioneArticolo)
        Me.Controls.Add(Me._gridSituazioneArticoli)
        Me.Controls.Add(Me._bnStampaInventario)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._gbRicerca)
        Me.Controls.Add(Me._gbDataModifica)
        Me.Controls.Add(Me._gbFiltri)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A020_SituazioneArticoli"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._gridSituazioneArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbRicerca.ResumeLayout(False)
        Me._gbRicerca.PerformLayout()
        Me._gbDataModifica.ResumeLayout(False)
        Me._gbDataModifica.PerformLayout()
        Me._gbFiltri.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _lstCodArtFornitore As System.Windows.Forms.ListBox
    Friend WithEvents _lstDenominazioneArticolo As System.Windows.Forms.ListBox
    Friend WithEvents _gridSituazioneArticoli As System.Windows.Forms.DataGrid
    Friend WithEvents _bnStampaInventario As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _gbRicerca As System.Windows.Forms.GroupBox
    Friend WithEvents _txtCodiceABarre As System.Windows.Forms.TextBox
    Friend WithEvents _txtCodArtFornitore As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodiceABarre As System.Windows.Forms.Label
    Friend WithEvents _lblCodArtFornitore As System.Windows.Forms.Label
    Friend WithEvents _txtDenominazioneArticolo As System.Windows.Forms.TextBox
    Friend WithEvents _lblDenominazioneArticolo As System.Windows.Forms.Label
    Friend WithEvents _gbDataModifica As System.Windows.Forms.GroupBox
    Friend WithEvents _txtmin As System.Windows.Forms.TextBox
    Friend WithEvents _txthh As System.Windows.Forms.TextBox
    Friend WithEvents _txtaa As System.Windows.Forms.TextBox
    Friend WithEvents _txtmm As System.Windows.Forms.TextBox
    Friend WithEvents _txtgg As System.Windows.Forms.TextBox
    Friend WithEvents _chkFromDate As System.Windows.Forms.CheckBox
    Friend WithEvents _lblmm As System.Windows.Forms.Label
    Friend WithEvents _lblaa As System.Windows.Forms.Label
    Friend WithEvents _lblmin As System.Windows.Forms.Label
    Friend WithEvents _lblgg As System.Windows.Forms.Label
    Friend WithEvents _lblhh As System.Windows.Forms.Label
    Friend WithEvents _gbFiltri As System.Windows.Forms.GroupBox
    Friend WithEvents _bnAzzeraGiacenza As System.Windows.Forms.Button
    Friend WithEvents _cmbCategorie As System.Windows.Forms.ComboBox
    Friend WithEvents _lblCategoria As System.Windows.Forms.Label
End Class
