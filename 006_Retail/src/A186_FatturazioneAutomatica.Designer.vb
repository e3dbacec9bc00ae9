<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A186_FatturazioneAutomatica
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows forms.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._gbClienti = New System.Windows.Forms.GroupBox()
        Me._cmbDenominazioneCliente = New System.Windows.Forms.ComboBox()
        Me._lblDenominazione = New System.Windows.Forms.Label()
        Me._rb_Semplificata = New System.Windows.Forms.RadioButton()
        Me._rb_dettagliata = New System.Windows.Forms.RadioButton()
        Me._chkDayNGgCompreso = New System.Windows.Forms.CheckBox()
        Me._txtDayFatturazione = New System.Windows.Forms.TextBox()
        Me._txtNGiorniFatturazione = New System.Windows.Forms.TextBox()
        Me._lblNGfatturazione = New System.Windows.Forms.Label()
        Me._txtAl = New System.Windows.Forms.TextBox()
        Me._txtDal = New System.Windows.Forms.TextBox()
        Me._lbltesto = New System.Windows.Forms.Label()
        Me._lbl_al = New System.Windows.Forms.Label()
        Me._lbl_testo1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._txt_DayFatturazioneNGg = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._bn_inserisci = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me._txtDayFatturazioneDalAl = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._chkDayCompreso = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me._bn_elimina = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me._txt_PDF = New System.Windows.Forms.TextBox()
        Me._txt_mail = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me._dgv_riepilogo = New System.Windows.Forms.DataGridView()
        Me._gbClienti.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me._dgv_riepilogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(474, 473)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 35
        Me._bnAnnulla.Text = "ESCI"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_gbClienti
        '
        Me._gbClienti.Controls.Add(Me._cmbDenominazioneCliente)
        Me._gbClienti.Controls.Add(Me._lblDenominazione)
        Me._gbClienti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbClienti.ForeColor = System.Drawing.Color.White
        Me._gbClienti.Location = New System.Drawing.Point(5, 3)
        Me._gbClienti.Name = "_gbClienti"
        Me._gbClienti.Size = New System.Drawing.Size(426, 74)
        Me._gbClienti.TabIndex = 65
        Me._gbClienti.TabStop = False
        Me._gbClienti.Text = "Clienti"
        '
        '_cmbDenominazioneCliente
        '
        Me._cmbDenominazioneCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbDenominazioneCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbDenominazioneCliente.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbDenominazioneCliente.Location = New System.Drawing.Point(10, 38)
        Me._cmbDenominazioneCliente.Name = "_cmbDenominazioneCliente"
        Me._cmbDenominazioneCliente.Size = New System.Drawing.Size(398, 21)
        Me._cmbDenominazioneCliente.TabIndex = 41
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._lblDenominazione.Location = New System.Drawing.Point(7, 16)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(100, 20)
        Me._lblDenominazione.TabIndex = 2
        Me._lblDenominazione.Text = "Denominazione"
        '
        '_rb_Semplificata
        '
        Me._rb_Semplificata.AutoSize = True
        Me._rb_Semplificata.Checked = True
        Me._rb_Semplificata.ForeColor = System.Drawing.Color.White
        Me._rb_Semplificata.Location = New System.Drawing.Point(11, 19)
        Me._rb_Semplificata.Name = "_rb_Semplificata"
        Me._rb_Semplificata.Size = New System.Drawing.Size(82, 17)
        Me._rb_Semplificata.TabIndex = 44
        Me._rb_Semplificata.TabStop = True
        Me._rb_Semplificata.Text = "Semplificata"
        Me._rb_Semplificata.UseVisualStyleBackColor = True
        '
        '_rb_dettagliata
        '
        Me._rb_dettagliata.AutoSize = True
        Me._rb_dettagliata.ForeColor = System.Drawing.Color.White
        Me._rb_dettagliata.Location = New System.Drawing.Point(11, 42)
        Me._rb_dettagliata.Name = "_rb_dettagliata"
        Me._rb_dettagliata.Size = New System.Drawing.Size(76, 17)
        Me._rb_dettagliata.TabIndex = 43
        Me._rb_dettagliata.Text = "Dettagliata"
        Me._rb_dettagliata.UseVisualStyleBackColor = True
        '
        '_chkDayNGgCompreso
        '
        Me._chkDayNGgCompreso.AutoSize = True
        Me._chkDayNGgCompreso.ForeColor = System.Drawing.Color.White
        Me._chkDayNGgCompreso.Location = New System.Drawing.Point(428, 66)
        Me._chkDayNGgCompreso.Name = "_chkDayNGgCompreso"
        Me._chkDayNGgCompreso.Size = New System.Drawing.Size(73, 17)
        Me._chkDayNGgCompreso.TabIndex = 42
        Me._chkDayNGgCompreso.Text = "Compreso"
        Me._chkDayNGgCompreso.UseVisualStyleBackColor = True
        '
        '_txtDayFatturazione
        '
        Me._txtDayFatturazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDayFatturazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDayFatturazione.Location = New System.Drawing.Point(95, 28)
        Me._txtDayFatturazione.MaxLength = 100
        Me._txtDayFatturazione.Name = "_txtDayFatturazione"
        Me._txtDayFatturazione.Size = New System.Drawing.Size(55, 20)
        Me._txtDayFatturazione.TabIndex = 3
        '
        '_txtNGiorniFatturazione
        '
        Me._txtNGiorniFatturazione.BackColor = System.Drawing.Color.White
        Me._txtNGiorniFatturazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNGiorniFatturazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtNGiorniFatturazione.Location = New System.Drawing.Point(95, 64)
        Me._txtNGiorniFatturazione.MaxLength = 10
        Me._txtNGiorniFatturazione.Name = "_txtNGiorniFatturazione"
        Me._txtNGiorniFatturazione.Size = New System.Drawing.Size(55, 20)
        Me._txtNGiorniFatturazione.TabIndex = 8
        '
        '_lblNGfatturazione
        '
        Me._lblNGfatturazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNGfatturazione.ForeColor = System.Drawing.Color.White
        Me._lblNGfatturazione.Location = New System.Drawing.Point(10, 67)
        Me._lblNGfatturazione.Name = "_lblNGfatturazione"
        Me._lblNGfatturazione.Size = New System.Drawing.Size(78, 20)
        Me._lblNGfatturazione.TabIndex = 7
        Me._lblNGfatturazione.Text = "Fatturare N° "
        '
        '_txtAl
        '
        Me._txtAl.BackColor = System.Drawing.Color.White
        Me._txtAl.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtAl.Location = New System.Drawing.Point(188, 100)
        Me._txtAl.MaxLength = 100
        Me._txtAl.Name = "_txtAl"
        Me._txtAl.Size = New System.Drawing.Size(52, 20)
        Me._txtAl.TabIndex = 17
        '
        '_txtDal
        '
        Me._txtDal.BackColor = System.Drawing.Color.White
        Me._txtDal.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDal.Location = New System.Drawing.Point(94, 100)
        Me._txtDal.MaxLength = 50
        Me._txtDal.Name = "_txtDal"
        Me._txtDal.Size = New System.Drawing.Size(56, 20)
        Me._txtDal.TabIndex = 14
        '
        '_lbltesto
        '
        Me._lbltesto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbltesto.ForeColor = System.Drawing.Color.White
        Me._lbltesto.Location = New System.Drawing.Point(246, 103)
        Me._lbltesto.Name = "_lbltesto"
        Me._lbltesto.Size = New System.Drawing.Size(100, 20)
        Me._lbltesto.TabIndex = 16
        Me._lbltesto.Text = "di ogni Mese     Il"
        '
        '_lbl_al
        '
        Me._lbl_al.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_al.ForeColor = System.Drawing.Color.White
        Me._lbl_al.Location = New System.Drawing.Point(163, 103)
        Me._lbl_al.Name = "_lbl_al"
        Me._lbl_al.Size = New System.Drawing.Size(26, 20)
        Me._lbl_al.TabIndex = 66
        Me._lbl_al.Text = "al"
        '
        '_lbl_testo1
        '
        Me._lbl_testo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_testo1.ForeColor = System.Drawing.Color.White
        Me._lbl_testo1.Location = New System.Drawing.Point(10, 103)
        Me._lbl_testo1.Name = "_lbl_testo1"
        Me._lbl_testo1.Size = New System.Drawing.Size(81, 20)
        Me._lbl_testo1.TabIndex = 67
        Me._lbl_testo1.Text = "Fatturare dal"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(163, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 20)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "giorni   a partire dal "
        '
        '_txt_DayFatturazioneNGg
        '
        Me._txt_DayFatturazioneNGg.BackColor = System.Drawing.Color.White
        Me._txt_DayFatturazioneNGg.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txt_DayFatturazioneNGg.Location = New System.Drawing.Point(270, 64)
        Me._txt_DayFatturazioneNGg.MaxLength = 100
        Me._txt_DayFatturazioneNGg.Name = "_txt_DayFatturazioneNGg"
        Me._txt_DayFatturazioneNGg.Size = New System.Drawing.Size(52, 20)
        Me._txt_DayFatturazioneNGg.TabIndex = 70
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(328, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 20)
        Me.Label2.TabIndex = 69
        Me.Label2.Text = "di ogni Mese"
        '
        '_bn_inserisci
        '
        Me._bn_inserisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_inserisci.ForeColor = System.Drawing.Color.White
        Me._bn_inserisci.Location = New System.Drawing.Point(5, 474)
        Me._bn_inserisci.Name = "_bn_inserisci"
        Me._bn_inserisci.Size = New System.Drawing.Size(91, 32)
        Me._bn_inserisci.TabIndex = 66
        Me._bn_inserisci.Text = "INSERISCI"
        Me._bn_inserisci.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(163, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 20)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "di  ogni Mese"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._txtDayFatturazioneDalAl)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me._chkDayCompreso)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me._chkDayNGgCompreso)
        Me.GroupBox1.Controls.Add(Me._txtAl)
        Me.GroupBox1.Controls.Add(Me._txtDayFatturazione)
        Me.GroupBox1.Controls.Add(Me._lblNGfatturazione)
        Me.GroupBox1.Controls.Add(Me._txtDal)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me._lbltesto)
        Me.GroupBox1.Controls.Add(Me._txtNGiorniFatturazione)
        Me.GroupBox1.Controls.Add(Me._lbl_al)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me._lbl_testo1)
        Me.GroupBox1.Controls.Add(Me._txt_DayFatturazioneNGg)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(5, 82)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(541, 146)
        Me.GroupBox1.TabIndex = 66
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Impostazioni"
        '
        '_txtDayFatturazioneDalAl
        '
        Me._txtDayFatturazioneDalAl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDayFatturazioneDalAl.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDayFatturazioneDalAl.Location = New System.Drawing.Point(339, 100)
        Me._txtDayFatturazioneDalAl.MaxLength = 100
        Me._txtDayFatturazioneDalAl.Name = "_txtDayFatturazioneDalAl"
        Me._txtDayFatturazioneDalAl.Size = New System.Drawing.Size(55, 20)
        Me._txtDayFatturazioneDalAl.TabIndex = 74
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(400, 103)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 20)
        Me.Label8.TabIndex = 75
        Me.Label8.Text = "di  ogni Mese"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 13)
        Me.Label6.TabIndex = 73
        Me.Label6.Text = "Fatturare il"
        '
        '_chkDayCompreso
        '
        Me._chkDayCompreso.AutoSize = True
        Me._chkDayCompreso.ForeColor = System.Drawing.Color.White
        Me._chkDayCompreso.Location = New System.Drawing.Point(270, 31)
        Me._chkDayCompreso.Name = "_chkDayCompreso"
        Me._chkDayCompreso.Size = New System.Drawing.Size(73, 17)
        Me._chkDayCompreso.TabIndex = 72
        Me._chkDayCompreso.Text = "Compreso"
        Me._chkDayCompreso.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me._rb_dettagliata)
        Me.GroupBox2.Controls.Add(Me._rb_Semplificata)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(437, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(109, 74)
        Me.GroupBox2.TabIndex = 66
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tipo Fatturazione"
        '
        '_bn_elimina
        '
        Me._bn_elimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_elimina.ForeColor = System.Drawing.Color.White
        Me._bn_elimina.Location = New System.Drawing.Point(109, 474)
        Me._bn_elimina.Name = "_bn_elimina"
        Me._bn_elimina.Size = New System.Drawing.Size(85, 32)
        Me._bn_elimina.TabIndex = 67
        Me._bn_elimina.Text = "ELIMINA"
        Me._bn_elimina.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me._txt_PDF)
        Me.GroupBox3.Controls.Add(Me._txt_mail)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(5, 232)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(541, 60)
        Me.GroupBox3.TabIndex = 67
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Invio dati"
        '
        '_txt_PDF
        '
        Me._txt_PDF.BackColor = System.Drawing.Color.White
        Me._txt_PDF.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txt_PDF.Location = New System.Drawing.Point(363, 23)
        Me._txt_PDF.MaxLength = 50
        Me._txt_PDF.Name = "_txt_PDF"
        Me._txt_PDF.Size = New System.Drawing.Size(168, 20)
        Me._txt_PDF.TabIndex = 74
        '
        '_txt_mail
        '
        Me._txt_mail.BackColor = System.Drawing.Color.White
        Me._txt_mail.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txt_mail.Location = New System.Drawing.Point(55, 23)
        Me._txt_mail.MaxLength = 50
        Me._txt_mail.Name = "_txt_mail"
        Me._txt_mail.Size = New System.Drawing.Size(166, 20)
        Me._txt_mail.TabIndex = 15
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(233, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 20)
        Me.Label5.TabIndex = 75
        Me.Label5.Text = "Cartella creazione PDF"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(7, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 20)
        Me.Label4.TabIndex = 73
        Me.Label4.Text = "E_Mail"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me._dgv_riepilogo)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(5, 298)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(541, 169)
        Me.GroupBox4.TabIndex = 76
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Riepilogo Invii"
        '
        '_dgv_riepilogo
        '
        Me._dgv_riepilogo.AllowUserToAddRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_riepilogo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_riepilogo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_riepilogo.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_riepilogo.Location = New System.Drawing.Point(7, 17)
        Me._dgv_riepilogo.Name = "_dgv_riepilogo"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_riepilogo.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_riepilogo.Size = New System.Drawing.Size(524, 144)
        Me._dgv_riepilogo.TabIndex = 0
        '
        'A186_FatturazioneAutomatica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(553, 518)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me._bn_elimina)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me._bn_inserisci)
        Me.Controls.Add(Me._gbClienti)
        Me.Controls.Add(Me._bnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A186_FatturazioneAutomatica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "A186_FatturazioneAutomatica"
        Me._gbClienti.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me._dgv_riepilogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _gbClienti As System.Windows.Forms.GroupBox
    Friend WithEvents _txtAl As System.Windows.Forms.TextBox
    Friend WithEvents _txtDal As System.Windows.Forms.TextBox
    Friend WithEvents _txtNGiorniFatturazione As System.Windows.Forms.TextBox
    Friend WithEvents _txtDayFatturazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblNGfatturazione As System.Windows.Forms.Label
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label
    Friend WithEvents _lbltesto As System.Windows.Forms.Label
    Friend WithEvents _cmbDenominazioneCliente As System.Windows.Forms.ComboBox
    Friend WithEvents _chkDayNGgCompreso As System.Windows.Forms.CheckBox
    Friend WithEvents _rb_Semplificata As System.Windows.Forms.RadioButton
    Friend WithEvents _rb_dettagliata As System.Windows.Forms.RadioButton
    Friend WithEvents _lbl_al As System.Windows.Forms.Label
    Friend WithEvents _lbl_testo1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _txt_DayFatturazioneNGg As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _bn_inserisci As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _chkDayCompreso As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents _bn_elimina As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents _txt_mail As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _txt_PDF As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _txtDayFatturazioneDalAl As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents _dgv_riepilogo As System.Windows.Forms.DataGridView
End Class
