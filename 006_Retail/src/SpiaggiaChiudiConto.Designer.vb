<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpiaggiaChiudiConto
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SpiaggiaChiudiConto))
        Me.orologio = New System.Windows.Forms.Timer(Me.components)
        Me._gridRiepilogoSpiaggia = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.DataGridTextBoxColumn1 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn2 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn3 = New System.Windows.Forms.DataGridTextBoxColumn
        Me._gridRiepilogoBar = New System.Windows.Forms.DataGrid
        Me._bnResto = New System.Windows.Forms.Button
        Me._bnMaggiorazione = New System.Windows.Forms.Button
        Me._bnSconto = New System.Windows.Forms.Button
        Me._bnChiudiConto = New System.Windows.Forms.Button
        Me._txtAcconto = New System.Windows.Forms.TextBox
        Me._lblAcconto = New System.Windows.Forms.Label
        Me._txtScontoMaggiorazione = New System.Windows.Forms.TextBox
        Me._lblScontoMaggiorazione = New System.Windows.Forms.Label
        Me._txtSaldo = New System.Windows.Forms.TextBox
        Me._txtConvenzione = New System.Windows.Forms.TextBox
        Me._lblConvenzione = New System.Windows.Forms.Label
        Me._txtTotaleSpiaggia = New System.Windows.Forms.TextBox
        Me._bnAcconto = New System.Windows.Forms.Button
        Me._txtTotaleSpiaggiaBar = New System.Windows.Forms.TextBox
        Me._txtTotaleBar = New System.Windows.Forms.TextBox
        Me._pbTotaleSpiaggia = New System.Windows.Forms.PictureBox
        Me._pbTotaleBar = New System.Windows.Forms.PictureBox
        Me._pbTotale = New System.Windows.Forms.PictureBox
        Me._lblSpiaggia = New System.Windows.Forms.Label
        Me._lblBar = New System.Windows.Forms.Label
        Me._documentoDaStampare = New System.Drawing.Printing.PrintDocument
        Me._txtResto = New System.Windows.Forms.TextBox
        Me._pbResto = New System.Windows.Forms.PictureBox
        Me._pbSaldoSpiaggia = New System.Windows.Forms.PictureBox
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnDupliceCopia = New System.Windows.Forms.Button
        Me._accontoDaStampare = New System.Drawing.Printing.PrintDocument
        Me.Button1 = New System.Windows.Forms.Button
        CType(Me._gridRiepilogoSpiaggia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._gridRiepilogoBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbTotaleSpiaggia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbTotaleBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbTotale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbResto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbSaldoSpiaggia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'orologio
        '
        Me.orologio.Enabled = True
        Me.orologio.Interval = 90
        '
        '_gridRiepilogoSpiaggia
        '
        Me._gridRiepilogoSpiaggia.CaptionVisible = False
        Me._gridRiepilogoSpiaggia.DataMember = ""
        Me._gridRiepilogoSpiaggia.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridRiepilogoSpiaggia.Location = New System.Drawing.Point(6, 25)
        Me._gridRiepilogoSpiaggia.Name = "_gridRiepilogoSpiaggia"
        Me._gridRiepilogoSpiaggia.ReadOnly = True
        Me._gridRiepilogoSpiaggia.Size = New System.Drawing.Size(395, 202)
        Me._gridRiepilogoSpiaggia.TabIndex = 2
        Me._gridRiepilogoSpiaggia.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me._gridRiepilogoSpiaggia
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DataGridTextBoxColumn1, Me.DataGridTextBoxColumn2, Me.DataGridTextBoxColumn3})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.Format = ""
        Me.DataGridTextBoxColumn1.FormatInfo = Nothing
        Me.DataGridTextBoxColumn1.HeaderText = "DESCRIZIONE"
        Me.DataGridTextBoxColumn1.MappingName = "DESCRIZIONE"
        Me.DataGridTextBoxColumn1.Width = 75
        '
        'DataGridTextBoxColumn2
        '
        Me.DataGridTextBoxColumn2.Format = ""
        Me.DataGridTextBoxColumn2.FormatInfo = Nothing
        Me.DataGridTextBoxColumn2.Width = 75
        '
        'DataGridTextBoxColumn3
        '
        Me.DataGridTextBoxColumn3.Format = ""
        Me.DataGridTextBoxColumn3.FormatInfo = Nothing
        Me.DataGridTextBoxColumn3.Width = 75
        '
        '_gridRiepilogoBar
        '
        Me._gridRiepilogoBar.CaptionVisible = False
        Me._gridRiepilogoBar.DataMember = ""
        Me._gridRiepilogoBar.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridRiepilogoBar.Location = New System.Drawing.Point(407, 25)
        Me._gridRiepilogoBar.Name = "_gridRiepilogoBar"
        Me._gridRiepilogoBar.ReadOnly = True
        Me._gridRiepilogoBar.Size = New System.Drawing.Size(312, 420)
        Me._gridRiepilogoBar.TabIndex = 61
        '
        '_bnResto
        '
        Me._bnResto.BackColor = System.Drawing.SystemColors.Control
        Me._bnResto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnResto.Location = New System.Drawing.Point(228, 457)
        Me._bnResto.Name = "_bnResto"
        Me._bnResto.Size = New System.Drawing.Size(68, 50)
        Me._bnResto.TabIndex = 46
        Me._bnResto.UseVisualStyleBackColor = False
        '
        '_bnMaggiorazione
        '
        Me._bnMaggiorazione.BackColor = System.Drawing.SystemColors.Control
        Me._bnMaggiorazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnMaggiorazione.Location = New System.Drawing.Point(80, 457)
        Me._bnMaggiorazione.Name = "_bnMaggiorazione"
        Me._bnMaggiorazione.Size = New System.Drawing.Size(68, 50)
        Me._bnMaggiorazione.TabIndex = 44
        Me._bnMaggiorazione.UseVisualStyleBackColor = False
        '
        '_bnSconto
        '
        Me._bnSconto.BackColor = System.Drawing.SystemColors.Control
        Me._bnSconto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnSconto.Location = New System.Drawing.Point(154, 457)
        Me._bnSconto.Name = "_bnSconto"
        Me._bnSconto.Size = New System.Drawing.Size(68, 50)
        Me._bnSconto.TabIndex = 45
        Me._bnSconto.UseVisualStyleBackColor = False
        '
        '_bnChiudiConto
        '
        Me._bnChiudiConto.BackColor = System.Drawing.SystemColors.Control
        Me._bnChiudiConto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnChiudiConto.Location = New System.Drawing.Point(507, 457)
        Me._bnChiudiConto.Name = "_bnChiudiConto"
        Me._bnChiudiConto.Size = New System.Drawing.Size(92, 50)
        Me._bnChiudiConto.TabIndex = 47
        Me._bnChiudiConto.UseVisualStyleBackColor = False
        '
        '_txtAcconto
        '
        Me._txtAcconto.BackColor = System.Drawing.Color.White
        Me._txtAcconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAcconto.Location = New System.Drawing.Point(6, 248)
        Me._txtAcconto.MaxLength = 250
        Me._txtAcconto.Name = "_txtAcconto"
        Me._txtAcconto.ReadOnly = True
        Me._txtAcconto.Size = New System.Drawing.Size(108, 20)
        Me._txtAcconto.TabIndex = 49
        Me._txtAcconto.Text = "0"
        Me._txtAcconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblAcconto
        '
        Me._lblAcconto.Location = New System.Drawing.Point(6, 231)
        Me._lblAcconto.Name = "_lblAcconto"
        Me._lblAcconto.Size = New System.Drawing.Size(53, 13)
        Me._lblAcconto.TabIndex = 48
        Me._lblAcconto.Text = "Acconto"
        '
        '_txtScontoMaggiorazione
        '
        Me._txtScontoMaggiorazione.BackColor = System.Drawing.Color.White
        Me._txtScontoMaggiorazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtScontoMaggiorazione.Location = New System.Drawing.Point(120, 249)
        Me._txtScontoMaggiorazione.MaxLength = 250
        Me._txtScontoMaggiorazione.Name = "_txtScontoMaggiorazione"
        Me._txtScontoMaggiorazione.ReadOnly = True
        Me._txtScontoMaggiorazione.Size = New System.Drawing.Size(68, 20)
        Me._txtScontoMaggiorazione.TabIndex = 51
        Me._txtScontoMaggiorazione.Text = "0"
        Me._txtScontoMaggiorazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblScontoMaggiorazione
        '
        Me._lblScontoMaggiorazione.Location = New System.Drawing.Point(117, 231)
        Me._lblScontoMaggiorazione.Name = "_lblScontoMaggiorazione"
        Me._lblScontoMaggiorazione.Size = New System.Drawing.Size(56, 13)
        Me._lblScontoMaggiorazione.TabIndex = 50
        Me._lblScontoMaggiorazione.Text = "Sco/Mag"
        '
        '_txtSaldo
        '
        Me._txtSaldo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me._txtSaldo.Location = New System.Drawing.Point(137, 321)
        Me._txtSaldo.MaxLength = 250
        Me._txtSaldo.Name = "_txtSaldo"
        Me._txtSaldo.ReadOnly = True
        Me._txtSaldo.Size = New System.Drawing.Size(264, 35)
        Me._txtSaldo.TabIndex = 53
        Me._txtSaldo.Text = "0"
        Me._txtSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtConvenzione
        '
        Me._txtConvenzione.BackColor = System.Drawing.Color.White
        Me._txtConvenzione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtConvenzione.Location = New System.Drawing.Point(194, 249)
        Me._txtConvenzione.MaxLength = 250
        Me._txtConvenzione.Name = "_txtConvenzione"
        Me._txtConvenzione.ReadOnly = True
        Me._txtConvenzione.Size = New System.Drawing.Size(207, 20)
        Me._txtConvenzione.TabIndex = 55
        Me._txtConvenzione.Text = "0"
        Me._txtConvenzione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblConvenzione
        '
        Me._lblConvenzione.Location = New System.Drawing.Point(191, 231)
        Me._lblConvenzione.Name = "_lblConvenzione"
        Me._lblConvenzione.Size = New System.Drawing.Size(75, 13)
        Me._lblConvenzione.TabIndex = 54
        Me._lblConvenzione.Text = "Conv."
        '
        '_txtTotaleSpiaggia
        '
        Me._txtTotaleSpiaggia.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtTotaleSpiaggia.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotaleSpiaggia.Location = New System.Drawing.Point(137, 276)
        Me._txtTotaleSpiaggia.MaxLength = 250
        Me._txtTotaleSpiaggia.Multiline = True
        Me._txtTotaleSpiaggia.Name = "_txtTotaleSpiaggia"
        Me._txtTotaleSpiaggia.ReadOnly = True
        Me._txtTotaleSpiaggia.Size = New System.Drawing.Size(264, 38)
        Me._txtTotaleSpiaggia.TabIndex = 57
        Me._txtTotaleSpiaggia.Text = "0"
        Me._txtTotaleSpiaggia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_bnAcconto
        '
        Me._bnAcconto.BackColor = System.Drawing.SystemColors.Control
        Me._bnAcconto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnAcconto.Location = New System.Drawing.Point(6, 457)
        Me._bnAcconto.Name = "_bnAcconto"
        Me._bnAcconto.Size = New System.Drawing.Size(68, 50)
        Me._bnAcconto.TabIndex = 58
        Me._bnAcconto.UseVisualStyleBackColor = False
        '
        '_txtTotaleSpiaggiaBar
        '
        Me._txtTotaleSpiaggiaBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._txtTotaleSpiaggiaBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotaleSpiaggiaBar.Location = New System.Drawing.Point(137, 407)
        Me._txtTotaleSpiaggiaBar.MaxLength = 250
        Me._txtTotaleSpiaggiaBar.Multiline = True
        Me._txtTotaleSpiaggiaBar.Name = "_txtTotaleSpiaggiaBar"
        Me._txtTotaleSpiaggiaBar.Size = New System.Drawing.Size(264, 38)
        Me._txtTotaleSpiaggiaBar.TabIndex = 59
        Me._txtTotaleSpiaggiaBar.Text = "0"
        Me._txtTotaleSpiaggiaBar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtTotaleBar
        '
        Me._txtTotaleBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtTotaleBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotaleBar.Location = New System.Drawing.Point(137, 362)
        Me._txtTotaleBar.MaxLength = 250
        Me._txtTotaleBar.Multiline = True
        Me._txtTotaleBar.Name = "_txtTotaleBar"
        Me._txtTotaleBar.ReadOnly = True
        Me._txtTotaleBar.Size = New System.Drawing.Size(264, 38)
        Me._txtTotaleBar.TabIndex = 60
        Me._txtTotaleBar.Text = "0"
        Me._txtTotaleBar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_pbTotaleSpiaggia
        '
        Me._pbTotaleSpiaggia.Location = New System.Drawing.Point(6, 276)
        Me._pbTotaleSpiaggia.Name = "_pbTotaleSpiaggia"
        Me._pbTotaleSpiaggia.Size = New System.Drawing.Size(125, 38)
        Me._pbTotaleSpiaggia.TabIndex = 62
        Me._pbTotaleSpiaggia.TabStop = False
        '
        '_pbTotaleBar
        '
        Me._pbTotaleBar.Location = New System.Drawing.Point(6, 363)
        Me._pbTotaleBar.Name = "_pbTotaleBar"
        Me._pbTotaleBar.Size = New System.Drawing.Size(125, 38)
        Me._pbTotaleBar.TabIndex = 64
        Me._pbTotaleBar.TabStop = False
        '
        '_pbTotale
        '
        Me._pbTotale.Location = New System.Drawing.Point(6, 407)
        Me._pbTotale.Name = "_pbTotale"
        Me._pbTotale.Size = New System.Drawing.Size(125, 38)
        Me._pbTotale.TabIndex = 65
        Me._pbTotale.TabStop = False
        '
        '_lblSpiaggia
        '
        Me._lblSpiaggia.Location = New System.Drawing.Point(6, 9)
        Me._lblSpiaggia.Name = "_lblSpiaggia"
        Me._lblSpiaggia.Size = New System.Drawing.Size(94, 13)
        Me._lblSpiaggia.TabIndex = 67
        Me._lblSpiaggia.Text = "Spiaggia"
        '
        '_lblBar
        '
        Me._lblBar.Location = New System.Drawing.Point(404, 9)
        Me._lblBar.Name = "_lblBar"
        Me._lblBar.Size = New System.Drawing.Size(59, 13)
        Me._lblBar.TabIndex = 68
        Me._lblBar.Text = "Bar"
        '
        '_documentoDaStampare
        '
        '
        '_txtResto
        '
        Me._txtResto.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtResto.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtResto.Location = New System.Drawing.Point(137, 407)
        Me._txtResto.MaxLength = 250
        Me._txtResto.Multiline = True
        Me._txtResto.Name = "_txtResto"
        Me._txtResto.ReadOnly = True
        Me._txtResto.Size = New System.Drawing.Size(264, 38)
        Me._txtResto.TabIndex = 69
        Me._txtResto.Text = "0"
        Me._txtResto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtResto.Visible = False
        '
        '_pbResto
        '
        Me._pbResto.Location = New System.Drawing.Point(6, 407)
        Me._pbResto.Name = "_pbResto"
        Me._pbResto.Size = New System.Drawing.Size(125, 38)
        Me._pbResto.TabIndex = 70
        Me._pbResto.TabStop = False
        Me._pbResto.Visible = False
        '
        '_pbSaldoSpiaggia
        '
        Me._pbSaldoSpiaggia.Location = New System.Drawing.Point(6, 319)
        Me._pbSaldoSpiaggia.Name = "_pbSaldoSpiaggia"
        Me._pbSaldoSpiaggia.Size = New System.Drawing.Size(125, 38)
        Me._pbSaldoSpiaggia.TabIndex = 71
        Me._pbSaldoSpiaggia.TabStop = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.Control
        Me._bnAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnAnnulla.Location = New System.Drawing.Point(409, 457)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(92, 50)
        Me._bnAnnulla.TabIndex = 72
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnDupliceCopia
        '
        Me._bnDupliceCopia.BackColor = System.Drawing.SystemColors.Control
        Me._bnDupliceCopia.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnDupliceCopia.Location = New System.Drawing.Point(333, 457)
        Me._bnDupliceCopia.Name = "_bnDupliceCopia"
        Me._bnDupliceCopia.Size = New System.Drawing.Size(68, 50)
        Me._bnDupliceCopia.TabIndex = 73
        Me._bnDupliceCopia.UseVisualStyleBackColor = False
        '
        '_accontoDaStampare
        '
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(605, 457)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(114, 50)
        Me.Button1.TabIndex = 74
        Me.Button1.Text = "PASSA AL"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'SpiaggiaChiudiConto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(725, 517)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me._bnDupliceCopia)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._pbSaldoSpiaggia)
        Me.Controls.Add(Me._pbResto)
        Me.Controls.Add(Me._txtResto)
        Me.Controls.Add(Me._lblBar)
        Me.Controls.Add(Me._lblSpiaggia)
        Me.Controls.Add(Me._pbTotale)
        Me.Controls.Add(Me._pbTotaleBar)
        Me.Controls.Add(Me._pbTotaleSpiaggia)
        Me.Controls.Add(Me._gridRiepilogoBar)
        Me.Controls.Add(Me._txtTotaleBar)
        Me.Controls.Add(Me._txtTotaleSpiaggiaBar)
        Me.Controls.Add(Me._lblConvenzione)
        Me.Controls.Add(Me._bnAcconto)
        Me.Controls.Add(Me._txtTotaleSpiaggia)
        Me.Controls.Add(Me._txtConvenzione)
        Me.Controls.Add(Me._txtSaldo)
        Me.Controls.Add(Me._txtScontoMaggiorazione)
        Me.Controls.Add(Me._lblScontoMaggiorazione)
        Me.Controls.Add(Me._txtAcconto)
        Me.Controls.Add(Me._lblAcconto)
        Me.Controls.Add(Me._bnResto)
        Me.Controls.Add(Me._bnMaggiorazione)
        Me.Controls.Add(Me._bnSconto)
        Me.Controls.Add(Me._bnChiudiConto)
        Me.Controls.Add(Me._gridRiepilogoSpiaggia)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SpiaggiaChiudiConto"
        Me.Text = "SpiaggiaChiudiConto"
        CType(Me._gridRiepilogoSpiaggia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._gridRiepilogoBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbTotaleSpiaggia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbTotaleBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbTotale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbResto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbSaldoSpiaggia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents orologio As System.Windows.Forms.Timer
    Friend WithEvents _gridRiepilogoSpiaggia As System.Windows.Forms.DataGrid
    Friend WithEvents _bnResto As System.Windows.Forms.Button
    Friend WithEvents _bnMaggiorazione As System.Windows.Forms.Button
    Friend WithEvents _bnSconto As System.Windows.Forms.Button
    Friend WithEvents _bnChiudiConto As System.Windows.Forms.Button
    Friend WithEvents _txtAcconto As System.Windows.Forms.TextBox
    Friend WithEvents _lblAcconto As System.Windows.Forms.Label
    Friend WithEvents _txtScontoMaggiorazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblScontoMaggiorazione As System.Windows.Forms.Label
    Friend WithEvents _txtSaldo As System.Windows.Forms.TextBox
    Friend WithEvents _txtConvenzione As System.Windows.Forms.TextBox
    Friend WithEvents _lblConvenzione As System.Windows.Forms.Label
    Friend WithEvents _txtTotaleSpiaggia As System.Windows.Forms.TextBox
    Friend WithEvents _bnAcconto As System.Windows.Forms.Button
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents DataGridTextBoxColumn1 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn2 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn3 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents _gridRiepilogoBar As System.Windows.Forms.DataGrid
    Friend WithEvents _txtTotaleSpiaggiaBar As System.Windows.Forms.TextBox
    Friend WithEvents _txtTotaleBar As System.Windows.Forms.TextBox
    Friend WithEvents _pbTotaleSpiaggia As System.Windows.Forms.PictureBox
    Friend WithEvents _pbTotaleBar As System.Windows.Forms.PictureBox
    Friend WithEvents _pbTotale As System.Windows.Forms.PictureBox
    Friend WithEvents _lblSpiaggia As System.Windows.Forms.Label
    Friend WithEvents _lblBar As System.Windows.Forms.Label
    Friend WithEvents _documentoDaStampare As System.Drawing.Printing.PrintDocument
    Friend WithEvents _txtResto As System.Windows.Forms.TextBox
    Friend WithEvents _pbResto As System.Windows.Forms.PictureBox
    Friend WithEvents _pbSaldoSpiaggia As System.Windows.Forms.PictureBox
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnDupliceCopia As System.Windows.Forms.Button
    Friend WithEvents _accontoDaStampare As System.Drawing.Printing.PrintDocument
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
