<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A091_StampeStatistiche
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._gbStatistiche = New System.Windows.Forms.GroupBox
        Me._gbFiltri = New System.Windows.Forms.GroupBox
        Me._lblDal = New System.Windows.Forms.Label
        Me._lblAl = New System.Windows.Forms.Label
        Me._dtpDal = New System.Windows.Forms.DateTimePicker
        Me._dtpAl = New System.Windows.Forms.DateTimePicker
        Me._bnEsegui = New System.Windows.Forms.Button
        Me._bnPulisci = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._rbVendite = New System.Windows.Forms.RadioButton
        Me._rbGiacenze = New System.Windows.Forms.RadioButton
        Me._txtSettore = New System.Windows.Forms.TextBox
        Me._bnSettore = New System.Windows.Forms.Button
        Me._txtGruppo = New System.Windows.Forms.TextBox
        Me._bnGruppo = New System.Windows.Forms.Button
        Me._txtCategoria = New System.Windows.Forms.TextBox
        Me._bnCategoria = New System.Windows.Forms.Button
        Me._txtProdotto = New System.Windows.Forms.TextBox
        Me._bnProdotto = New System.Windows.Forms.Button
        Me._txtFornitore = New System.Windows.Forms.TextBox
        Me._bnFornitore = New System.Windows.Forms.Button
        Me._txtMarca = New System.Windows.Forms.TextBox
        Me._bnMarca = New System.Windows.Forms.Button
        Me._gbStatistiche.SuspendLayout()
        Me._gbFiltri.SuspendLayout()
        Me.SuspendLayout()
        '
        '_rbVendite
        '
        Me._rbVendite.Location = New System.Drawing.Point(20, 25)
        Me._rbVendite.Name = "_rbVendite"
        Me._rbVendite.Size = New System.Drawing.Size(300, 24)
        Me._rbVendite.Text = "Vendite articoli e confezioni"
        Me._rbVendite.Checked = True
        Me._gbStatistiche.Controls.Add(Me._rbVendite)
        '
        '_rbGiacenze
        '
        Me._rbGiacenze.Location = New System.Drawing.Point(20, 57)
        Me._rbGiacenze.Name = "_rbGiacenze"
        Me._rbGiacenze.Size = New System.Drawing.Size(300, 24)
        Me._rbGiacenze.Text = "Giacenze"
        Me._gbStatistiche.Controls.Add(Me._rbGiacenze)
        '
        '_gbStatistiche
        '
        Me._gbStatistiche.Location = New System.Drawing.Point(12, 12)
        Me._gbStatistiche.Name = "_gbStatistiche"
        Me._gbStatistiche.Size = New System.Drawing.Size(380, 100)
        Me._gbStatistiche.Text = "Statistica"
        Me._lblDal.Location = New System.Drawing.Point(410, 30)
        Me._lblDal.Name = "_lblDal"
        Me._lblDal.Size = New System.Drawing.Size(40, 24)
        Me._lblDal.Text = "Dal"
        Me._lblAl.Location = New System.Drawing.Point(410, 70)
        Me._lblAl.Name = "_lblAl"
        Me._lblAl.Size = New System.Drawing.Size(40, 24)
        Me._lblAl.Text = "Al"
        Me._dtpDal.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me._dtpDal.Location = New System.Drawing.Point(460, 26)
        Me._dtpDal.Name = "_dtpDal"
        Me._dtpDal.Size = New System.Drawing.Size(150, 24)
        Me._dtpAl.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me._dtpAl.Location = New System.Drawing.Point(460, 66)
        Me._dtpAl.Name = "_dtpAl"
        Me._dtpAl.Size = New System.Drawing.Size(150, 24)
        '
        '_bnSettore / _txtSettore
        '
        Me._bnSettore.Location = New System.Drawing.Point(20, 25)
        Me._bnSettore.Name = "_bnSettore"
        Me._bnSettore.Size = New System.Drawing.Size(150, 30)
        Me._bnSettore.Tag = "SETTORI"
        Me._bnSettore.Text = "Settore"
        Me._txtSettore.Location = New System.Drawing.Point(180, 28)
        Me._txtSettore.Name = "_txtSettore"
        Me._txtSettore.ReadOnly = True
        Me._txtSettore.Size = New System.Drawing.Size(400, 24)
        Me._gbFiltri.Controls.Add(Me._bnSettore)
        Me._gbFiltri.Controls.Add(Me._txtSettore)
        '
        '_bnGruppo / _txtGruppo
        '
        Me._bnGruppo.Location = New System.Drawing.Point(20, 65)
        Me._bnGruppo.Name = "_bnGruppo"
        Me._bnGruppo.Size = New System.Drawing.Size(150, 30)
        Me._bnGruppo.Tag = "GRUPPI"
        Me._bnGruppo.Text = "Gruppo"
        Me._txtGruppo.Location = New System.Drawing.Point(180, 68)
        Me._txtGruppo.Name = "_txtGruppo"
        Me._txtGruppo.ReadOnly = True
        Me._txtGruppo.Size = New System.Drawing.Size(400, 24)
        Me._gbFiltri.Controls.Add(Me._bnGruppo)
        Me._gbFiltri.Controls.Add(Me._txtGruppo)
        '
        '_bnCategoria / _txtCategoria
        '
        Me._bnCategoria.Location = New System.Drawing.Point(20, 105)
        Me._bnCategoria.Name = "_bnCategoria"
        Me._bnCategoria.Size = New System.Drawing.Size(150, 30)
        Me._bnCategoria.Tag = "CATEGORIE"
        Me._bnCategoria.Text = "Categoria"
        Me._txtCategoria.Location = New System.Drawing.Point(180, 108)
        Me._txtCategoria.Name = "_txtCategoria"
        Me._txtCategoria.ReadOnly = True
        Me._txtCategoria.Size = New System.Drawing.Size(400, 24)
        Me._gbFiltri.Controls.Add(Me._bnCategoria)
        Me._gbFiltri.Controls.Add(Me._txtCategoria)
        '
        '_bnProdotto / _txtProdotto
        '
        Me._bnProdotto.Location = New System.Drawing.Point(20, 145)
        Me._bnProdotto.Name = "_bnProdotto"
        Me._bnProdotto.Size = New System.Drawing.Size(150, 30)
        Me._bnProdotto.Tag = "ARTICOLIFORNITORI"
        Me._bnProdotto.Text = "Prodotto"
        Me._txtProdotto.Location = New System.Drawing.Point(180, 148)
        Me._txtProdotto.Name = "_txtProdotto"
        Me._txtProdotto.ReadOnly = True
        Me._txtProdotto.Size = New System.Drawing.Size(400, 24)
        Me._gbFiltri.Controls.Add(Me._bnProdotto)
        Me._gbFiltri.Controls.Add(Me._txtProdotto)
        '
        '_bnFornitore / _txtFornitore
        '
        Me._bnFornitore.Location = New System.Drawing.Point(20, 185)
        Me._bnFornitore.Name = "_bnFornitore"
        Me._bnFornitore.Size = New System.Drawing.Size(150, 30)
        Me._bnFornitore.Tag = "FORNITORI"
        Me._bnFornitore.Text = "Fornitore"
        Me._txtFornitore.Location = New System.Drawing.Point(180, 188)
        Me._txtFornitore.Name = "_txtFornitore"
        Me._txtFornitore.ReadOnly = True
        Me._txtFornitore.Size = New System.Drawing.Size(400, 24)
        Me._gbFiltri.Controls.Add(Me._bnFornitore)
        Me._gbFiltri.Controls.Add(Me._txtFornitore)
        '
        '_bnMarca / _txtMarca
        '
        Me._bnMarca.Location = New System.Drawing.Point(20, 225)
        Me._bnMarca.Name = "_bnMarca"
        Me._bnMarca.Size = New System.Drawing.Size(150, 30)
        Me._bnMarca.Tag = "MARCHE"
        Me._bnMarca.Text = "Marca"
        Me._txtMarca.Location = New System.Drawing.Point(180, 228)
        Me._txtMarca.Name = "_txtMarca"
        Me._txtMarca.ReadOnly = True
        Me._txtMarca.Size = New System.Drawing.Size(400, 24)
        Me._gbFiltri.Controls.Add(Me._bnMarca)
        Me._gbFiltri.Controls.Add(Me._txtMarca)
        '
        '_gbFiltri
        '
        Me._gbFiltri.Location = New System.Drawing.Point(12, 150)
        Me._gbFiltri.Name = "_gbFiltri"
        Me._gbFiltri.Size = New System.Drawing.Size(600, 275)
        Me._gbFiltri.Text = "Filtri"
        Me._bnEsegui.Location = New System.Drawing.Point(640, 160)
        Me._bnEsegui.Name = "_bnEsegui"
        Me._bnEsegui.Size = New System.Drawing.Size(150, 40)
        Me._bnEsegui.Text = "Esegui"
        Me._bnPulisci.Location = New System.Drawing.Point(640, 210)
        Me._bnPulisci.Name = "_bnPulisci"
        Me._bnPulisci.Size = New System.Drawing.Size(150, 40)
        Me._bnPulisci.Text = "Pulisci filtri"
        Me._bnAnnulla.Location = New System.Drawing.Point(640, 260)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(150, 40)
        Me._bnAnnulla.Text = "Annulla"
        '
        'A091_StampeStatistiche
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(818, 543)
        Me.Controls.Add(Me._gbStatistiche)
        Me.Controls.Add(Me._gbFiltri)
        Me.Controls.Add(Me._lblDal)
        Me.Controls.Add(Me._lblAl)
        Me.Controls.Add(Me._dtpDal)
        Me.Controls.Add(Me._dtpAl)
        Me.Controls.Add(Me._bnEsegui)
        Me.Controls.Add(Me._bnPulisci)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Name = "A091_StampeStatistiche"
        Me.Text = "   Stampe statistiche"
        Me._gbStatistiche.ResumeLayout(False)
        Me._gbFiltri.ResumeLayout(False)
        Me._gbFiltri.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _gbStatistiche As System.Windows.Forms.GroupBox
    Friend WithEvents _gbFiltri As System.Windows.Forms.GroupBox
    Friend WithEvents _lblDal As System.Windows.Forms.Label
    Friend WithEvents _lblAl As System.Windows.Forms.Label
    Friend WithEvents _dtpDal As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtpAl As System.Windows.Forms.DateTimePicker
    Friend WithEvents _bnEsegui As System.Windows.Forms.Button
    Friend WithEvents _bnPulisci As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _rbVendite As System.Windows.Forms.RadioButton
    Friend WithEvents _rbGiacenze As System.Windows.Forms.RadioButton
    Friend WithEvents _txtSettore As System.Windows.Forms.TextBox
    Friend WithEvents _bnSettore As System.Windows.Forms.Button
    Friend WithEvents _txtGruppo As System.Windows.Forms.TextBox
    Friend WithEvents _bnGruppo As System.Windows.Forms.Button
    Friend WithEvents _txtCategoria As System.Windows.Forms.TextBox
    Friend WithEvents _bnCategoria As System.Windows.Forms.Button
    Friend WithEvents _txtProdotto As System.Windows.Forms.TextBox
    Friend WithEvents _bnProdotto As System.Windows.Forms.Button
    Friend WithEvents _txtFornitore As System.Windows.Forms.TextBox
    Friend WithEvents _bnFornitore As System.Windows.Forms.Button
    Friend WithEvents _txtMarca As System.Windows.Forms.TextBox
    Friend WithEvents _bnMarca As System.Windows.Forms.Button

End Class
