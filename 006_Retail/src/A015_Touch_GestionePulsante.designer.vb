<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A015_Touch_GestionePulsante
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A015_Touch_GestionePulsante))
        Me._txtTesto = New System.Windows.Forms.TextBox
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._lblTesto = New System.Windows.Forms.Label
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._lblCodiceAssociato = New System.Windows.Forms.Label
        Me._txtCodiceAssociato = New System.Windows.Forms.TextBox
        Me._lblImmagine = New System.Windows.Forms.Label
        Me._picImmagine = New System.Windows.Forms.PictureBox
        Me._lblForma = New System.Windows.Forms.Label
        Me._ckbF00 = New System.Windows.Forms.CheckBox
        Me._ckbF01 = New System.Windows.Forms.CheckBox
        Me._ckbF04 = New System.Windows.Forms.CheckBox
        Me._ckbF05 = New System.Windows.Forms.CheckBox
        Me._ckbF03 = New System.Windows.Forms.CheckBox
        Me._ckbF02 = New System.Windows.Forms.CheckBox
        Me._ckbF08 = New System.Windows.Forms.CheckBox
        Me._ckbF07 = New System.Windows.Forms.CheckBox
        Me._ckbF06 = New System.Windows.Forms.CheckBox
        Me._picE00 = New System.Windows.Forms.PictureBox
        Me._picE01 = New System.Windows.Forms.PictureBox
        Me._picE02 = New System.Windows.Forms.PictureBox
        Me._picE03 = New System.Windows.Forms.PictureBox
        Me._picE04 = New System.Windows.Forms.PictureBox
        Me._picE05 = New System.Windows.Forms.PictureBox
        Me._picE06 = New System.Windows.Forms.PictureBox
        Me._picE07 = New System.Windows.Forms.PictureBox
        Me._picE08 = New System.Windows.Forms.PictureBox
        Me._picD08 = New System.Windows.Forms.PictureBox
        Me._picD07 = New System.Windows.Forms.PictureBox
        Me._picD06 = New System.Windows.Forms.PictureBox
        Me._picD05 = New System.Windows.Forms.PictureBox
        Me._picD04 = New System.Windows.Forms.PictureBox
        Me._picD03 = New System.Windows.Forms.PictureBox
        Me._picD02 = New System.Windows.Forms.PictureBox
        Me._picD01 = New System.Windows.Forms.PictureBox
        Me._picD00 = New System.Windows.Forms.PictureBox
        Me._txtRicerca = New System.Windows.Forms.TextBox
        Me._lblRicerca = New System.Windows.Forms.Label
        Me._lblImagePath = New System.Windows.Forms.Label
        Me._OFD = New System.Windows.Forms.OpenFileDialog
        Me._btnCancImage = New System.Windows.Forms.Button
        Me._dgvRicerca = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me._btnAnagrafica = New System.Windows.Forms.Button
        CType(Me._picImmagine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picE00, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picE01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picE02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picE03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picE04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picE05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picE06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picE07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picE08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picD08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picD07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picD06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picD05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picD04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picD03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picD02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picD01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picD00, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgvRicerca, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_txtTesto
        '
        Me._txtTesto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtTesto.Location = New System.Drawing.Point(13, 104)
        Me._txtTesto.Name = "_txtTesto"
        Me._txtTesto.Size = New System.Drawing.Size(264, 20)
        Me._txtTesto.TabIndex = 3
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(505, 227)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 21
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_lblTesto
        '
        Me._lblTesto.ForeColor = System.Drawing.Color.White
        Me._lblTesto.Location = New System.Drawing.Point(13, 81)
        Me._lblTesto.Name = "_lblTesto"
        Me._lblTesto.Size = New System.Drawing.Size(264, 20)
        Me._lblTesto.TabIndex = 2
        Me._lblTesto.Text = "TESTO VISUALIZZATO"
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(91, 227)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 20
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(13, 227)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 19
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_lblCodiceAssociato
        '
        Me._lblCodiceAssociato.ForeColor = System.Drawing.Color.White
        Me._lblCodiceAssociato.Location = New System.Drawing.Point(10, 140)
        Me._lblCodiceAssociato.Name = "_lblCodiceAssociato"
        Me._lblCodiceAssociato.Size = New System.Drawing.Size(267, 20)
        Me._lblCodiceAssociato.TabIndex = 4
        Me._lblCodiceAssociato.Text = "PRODOTTO ASSOCIATO"
        '
        '_txtCodiceAssociato
        '
        Me._txtCodiceAssociato.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodiceAssociato.Location = New System.Drawing.Point(13, 163)
        Me._txtCodiceAssociato.Name = "_txtCodiceAssociato"
        Me._txtCodiceAssociato.Size = New System.Drawing.Size(264, 20)
        Me._txtCodiceAssociato.TabIndex = 5
        '
        '_lblImmagine
        '
        Me._lblImmagine.ForeColor = System.Drawing.Color.White
        Me._lblImmagine.Location = New System.Drawing.Point(321, 25)
        Me._lblImmagine.Name = "_lblImmagine"
        Me._lblImmagine.Size = New System.Drawing.Size(83, 20)
        Me._lblImmagine.TabIndex = 6
        Me._lblImmagine.Text = "IMMAGINE"
        Me._lblImmagine.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_picImmagine
        '
        Me._picImmagine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._picImmagine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picImmagine.Location = New System.Drawing.Point(297, 48)
        Me._picImmagine.Name = "_picImmagine"
        Me._picImmagine.Size = New System.Drawing.Size(129, 129)
        Me._picImmagine.TabIndex = 27
        Me._picImmagine.TabStop = False
        '
        '_lblForma
        '
        Me._lblForma.ForeColor = System.Drawing.Color.White
        Me._lblForma.Location = New System.Drawing.Point(442, 25)
        Me._lblForma.Name = "_lblForma"
        Me._lblForma.Size = New System.Drawing.Size(132, 20)
        Me._lblForma.TabIndex = 9
        Me._lblForma.Text = "FORMA"
        Me._lblForma.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ckbF00
        '
        Me._ckbF00.Appearance = System.Windows.Forms.Appearance.Button
        Me._ckbF00.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ckbF00.BackgroundImage = CType(resources.GetObject("_ckbF00.BackgroundImage"), System.Drawing.Image)
        Me._ckbF00.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._ckbF00.Location = New System.Drawing.Point(445, 48)
        Me._ckbF00.Name = "_ckbF00"
        Me._ckbF00.Size = New System.Drawing.Size(44, 44)
        Me._ckbF00.TabIndex = 10
        Me._ckbF00.UseVisualStyleBackColor = False
        Me._ckbF00.Visible = False
        '
        '_ckbF01
        '
        Me._ckbF01.Appearance = System.Windows.Forms.Appearance.Button
        Me._ckbF01.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ckbF01.BackgroundImage = CType(resources.GetObject("_ckbF01.BackgroundImage"), System.Drawing.Image)
        Me._ckbF01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._ckbF01.Location = New System.Drawing.Point(489, 48)
        Me._ckbF01.Name = "_ckbF01"
        Me._ckbF01.Size = New System.Drawing.Size(44, 44)
        Me._ckbF01.TabIndex = 11
        Me._ckbF01.UseVisualStyleBackColor = False
        Me._ckbF01.Visible = False
        '
        '_ckbF04
        '
        Me._ckbF04.Appearance = System.Windows.Forms.Appearance.Button
        Me._ckbF04.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ckbF04.BackgroundImage = CType(resources.GetObject("_ckbF04.BackgroundImage"), System.Drawing.Image)
        Me._ckbF04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._ckbF04.Location = New System.Drawing.Point(533, 48)
        Me._ckbF04.Name = "_ckbF04"
        Me._ckbF04.Size = New System.Drawing.Size(44, 44)
        Me._ckbF04.TabIndex = 12
        Me._ckbF04.UseVisualStyleBackColor = False
        Me._ckbF04.Visible = False
        '
        '_ckbF05
        '
        Me._ckbF05.Appearance = System.Windows.Forms.Appearance.Button
        Me._ckbF05.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ckbF05.BackgroundImage = CType(resources.GetObject("_ckbF05.BackgroundImage"), System.Drawing.Image)
        Me._ckbF05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._ckbF05.Location = New System.Drawing.Point(533, 92)
        Me._ckbF05.Name = "_ckbF05"
        Me._ckbF05.Size = New System.Drawing.Size(44, 44)
        Me._ckbF05.TabIndex = 15
        Me._ckbF05.UseVisualStyleBackColor = False
        Me._ckbF05.Visible = False
        '
        '_ckbF03
        '
        Me._ckbF03.Appearance = System.Windows.Forms.Appearance.Button
        Me._ckbF03.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ckbF03.BackgroundImage = CType(resources.GetObject("_ckbF03.BackgroundImage"), System.Drawing.Image)
        Me._ckbF03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._ckbF03.Location = New System.Drawing.Point(489, 92)
        Me._ckbF03.Name = "_ckbF03"
        Me._ckbF03.Size = New System.Drawing.Size(44, 44)
        Me._ckbF03.TabIndex = 14
        Me._ckbF03.UseVisualStyleBackColor = False
        Me._ckbF03.Visible = False
        '
        '_ckbF02
        '
        Me._ckbF02.Appearance = System.Windows.Forms.Appearance.Button
        Me._ckbF02.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ckbF02.BackgroundImage = CType(resources.GetObject("_ckbF02.BackgroundImage"), System.Drawing.Image)
        Me._ckbF02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._ckbF02.Location = New System.Drawing.Point(445, 92)
        Me._ckbF02.Name = "_ckbF02"
        Me._ckbF02.Size = New System.Drawing.Size(44, 44)
        Me._ckbF02.TabIndex = 13
        Me._ckbF02.UseVisualStyleBackColor = False
        Me._ckbF02.Visible = False
        '
        '_ckbF08
        '
        Me._ckbF08.Appearance = System.Windows.Forms.Appearance.Button
        Me._ckbF08.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ckbF08.BackgroundImage = CType(resources.GetObject("_ckbF08.BackgroundImage"), System.Drawing.Image)
        Me._ckbF08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._ckbF08.Location = New System.Drawing.Point(533, 136)
        Me._ckbF08.Name = "_ckbF08"
        Me._ckbF08.Size = New System.Drawing.Size(44, 44)
        Me._ckbF08.TabIndex = 18
        Me._ckbF08.UseVisualStyleBackColor = False
        Me._ckbF08.Visible = False
        '
        '_ckbF07
        '
        Me._ckbF07.Appearance = System.Windows.Forms.Appearance.Button
        Me._ckbF07.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ckbF07.BackgroundImage = CType(resources.GetObject("_ckbF07.BackgroundImage"), System.Drawing.Image)
        Me._ckbF07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._ckbF07.Location = New System.Drawing.Point(489, 136)
        Me._ckbF07.Name = "_ckbF07"
        Me._ckbF07.Size = New System.Drawing.Size(44, 44)
        Me._ckbF07.TabIndex = 17
        Me._ckbF07.UseVisualStyleBackColor = False
        Me._ckbF07.Visible = False
        '
        '_ckbF06
        '
        Me._ckbF06.Appearance = System.Windows.Forms.Appearance.Button
        Me._ckbF06.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ckbF06.BackgroundImage = CType(resources.GetObject("_ckbF06.BackgroundImage"), System.Drawing.Image)
        Me._ckbF06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._ckbF06.Location = New System.Drawing.Point(445, 136)
        Me._ckbF06.Name = "_ckbF06"
        Me._ckbF06.Size = New System.Drawing.Size(44, 44)
        Me._ckbF06.TabIndex = 16
        Me._ckbF06.UseVisualStyleBackColor = False
        Me._ckbF06.Visible = False
        '
        '_picE00
        '
        Me._picE00.BackgroundImage = CType(resources.GetObject("_picE00.BackgroundImage"), System.Drawing.Image)
        Me._picE00.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picE00.Location = New System.Drawing.Point(13, 272)
        Me._picE00.Name = "_picE00"
        Me._picE00.Size = New System.Drawing.Size(30, 30)
        Me._picE00.TabIndex = 65
        Me._picE00.TabStop = False
        Me._picE00.Visible = False
        '
        '_picE01
        '
        Me._picE01.BackgroundImage = CType(resources.GetObject("_picE01.BackgroundImage"), System.Drawing.Image)
        Me._picE01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picE01.Location = New System.Drawing.Point(49, 272)
        Me._picE01.Name = "_picE01"
        Me._picE01.Size = New System.Drawing.Size(30, 30)
        Me._picE01.TabIndex = 66
        Me._picE01.TabStop = False
        Me._picE01.Visible = False
        '
        '_picE02
        '
        Me._picE02.BackgroundImage = CType(resources.GetObject("_picE02.BackgroundImage"), System.Drawing.Image)
        Me._picE02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picE02.Location = New System.Drawing.Point(85, 272)
        Me._picE02.Name = "_picE02"
        Me._picE02.Size = New System.Drawing.Size(30, 30)
        Me._picE02.TabIndex = 67
        Me._picE02.TabStop = False
        Me._picE02.Visible = False
        '
        '_picE03
        '
        Me._picE03.BackgroundImage = CType(resources.GetObject("_picE03.BackgroundImage"), System.Drawing.Image)
        Me._picE03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picE03.Location = New System.Drawing.Point(121, 272)
        Me._picE03.Name = "_picE03"
        Me._picE03.Size = New System.Drawing.Size(30, 30)
        Me._picE03.TabIndex = 68
        Me._picE03.TabStop = False
        Me._picE03.Visible = False
        '
        '_picE04
        '
        Me._picE04.BackgroundImage = CType(resources.GetObject("_picE04.BackgroundImage"), System.Drawing.Image)
        Me._picE04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picE04.Location = New System.Drawing.Point(157, 272)
        Me._picE04.Name = "_picE04"
        Me._picE04.Size = New System.Drawing.Size(30, 30)
        Me._picE04.TabIndex = 69
        Me._picE04.TabStop = False
        Me._picE04.Visible = False
        '
        '_picE05
        '
        Me._picE05.BackgroundImage = CType(resources.GetObject("_picE05.BackgroundImage"), System.Drawing.Image)
        Me._picE05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picE05.Location = New System.Drawing.Point(193, 272)
        Me._picE05.Name = "_picE05"
        Me._picE05.Size = New System.Drawing.Size(30, 30)
        Me._picE05.TabIndex = 70
        Me._picE05.TabStop = False
        Me._picE05.Visible = False
        '
        '_picE06
        '
        Me._picE06.BackgroundImage = CType(resources.GetObject("_picE06.BackgroundImage"), System.Drawing.Image)
        Me._picE06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picE06.Location = New System.Drawing.Point(229, 272)
        Me._picE06.Name = "_picE06"
        Me._picE06.Size = New System.Drawing.Size(30, 30)
        Me._picE06.TabIndex = 71
        Me._picE06.TabStop = False
        Me._picE06.Visible = False
        '
        '_picE07
        '
        Me._picE07.BackgroundImage = CType(resources.GetObject("_picE07.BackgroundImage"), System.Drawing.Image)
        Me._picE07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picE07.Location = New System.Drawing.Point(265, 272)
        Me._picE07.Name = "_picE07"
        Me._picE07.Size = New System.Drawing.Size(30, 30)
        Me._picE07.TabIndex = 72
        Me._picE07.TabStop = False
        Me._picE07.Visible = False
        '
        '_picE08
        '
        Me._picE08.BackgroundImage = CType(resources.GetObject("_picE08.BackgroundImage"), System.Drawing.Image)
        Me._picE08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picE08.Location = New System.Drawing.Point(301, 272)
        Me._picE08.Name = "_picE08"
        Me._picE08.Size = New System.Drawing.Size(30, 30)
        Me._picE08.TabIndex = 73
        Me._picE08.TabStop = False
        Me._picE08.Visible = False
        '
        '_picD08
        '
        Me._picD08.BackgroundImage = CType(resources.GetObject("_picD08.BackgroundImage"), System.Drawing.Image)
        Me._picD08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picD08.Location = New System.Drawing.Point(301, 308)
        Me._picD08.Name = "_picD08"
        Me._picD08.Size = New System.Drawing.Size(30, 30)
        Me._picD08.TabIndex = 82
        Me._picD08.TabStop = False
        Me._picD08.Visible = False
        '
        '_picD07
        '
        Me._picD07.BackgroundImage = CType(resources.GetObject("_picD07.BackgroundImage"), System.Drawing.Image)
        Me._picD07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picD07.Location = New System.Drawing.Point(265, 308)
        Me._picD07.Name = "_picD07"
        Me._picD07.Size = New System.Drawing.Size(30, 30)
        Me._picD07.TabIndex = 81
        Me._picD07.TabStop = False
        Me._picD07.Visible = False
        '
        '_picD06
        '
        Me._picD06.BackgroundImage = CType(resources.GetObject("_picD06.BackgroundImage"), System.Drawing.Image)
        Me._picD06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picD06.Location = New System.Drawing.Point(229, 308)
        Me._picD06.Name = "_picD06"
        Me._picD06.Size = New System.Drawing.Size(30, 30)
        Me._picD06.TabIndex = 80
        Me._picD06.TabStop = False
        Me._picD06.Visible = False
        '
        '_picD05
        '
        Me._picD05.BackgroundImage = CType(resources.GetObject("_picD05.BackgroundImage"), System.Drawing.Image)
        Me._picD05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picD05.Location = New System.Drawing.Point(193, 308)
        Me._picD05.Name = "_picD05"
        Me._picD05.Size = New System.Drawing.Size(30, 30)
        Me._picD05.TabIndex = 79
        Me._picD05.TabStop = False
        Me._picD05.Visible = False
        '
        '_picD04
        '
        Me._picD04.BackgroundImage = CType(resources.GetObject("_picD04.BackgroundImage"), System.Drawing.Image)
        Me._picD04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picD04.Location = New System.Drawing.Point(157, 308)
        Me._picD04.Name = "_picD04"
        Me._picD04.Size = New System.Drawing.Size(30, 30)
        Me._picD04.TabIndex = 78
        Me._picD04.TabStop = False
        Me._picD04.Visible = False
        '
        '_picD03
        '
        Me._picD03.BackgroundImage = CType(resources.GetObject("_picD03.BackgroundImage"), System.Drawing.Image)
        Me._picD03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picD03.Location = New System.Drawing.Point(121, 308)
        Me._picD03.Name = "_picD03"
        Me._picD03.Size = New System.Drawing.Size(30, 30)
        Me._picD03.TabIndex = 77
        Me._picD03.TabStop = False
        Me._picD03.Visible = False
        '
        '_picD02
        '
        Me._picD02.BackgroundImage = CType(resources.GetObject("_picD02.BackgroundImage"), System.Drawing.Image)
        Me._picD02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picD02.Location = New System.Drawing.Point(85, 308)
        Me._picD02.Name = "_picD02"
        Me._picD02.Size = New System.Drawing.Size(30, 30)
        Me._picD02.TabIndex = 76
        Me._picD02.TabStop = False
        Me._picD02.Visible = False
        '
        '_picD01
        '
        Me._picD01.BackgroundImage = CType(resources.GetObject("_picD01.BackgroundImage"), System.Drawing.Image)
        Me._picD01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picD01.Location = New System.Drawing.Point(49, 308)
        Me._picD01.Name = "_picD01"
        Me._picD01.Size = New System.Drawing.Size(30, 30)
        Me._picD01.TabIndex = 75
        Me._picD01.TabStop = False
        Me._picD01.Visible = False
        '
        '_picD00
        '
        Me._picD00.BackgroundImage = CType(resources.GetObject("_picD00.BackgroundImage"), System.Drawing.Image)
        Me._picD00.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picD00.Location = New System.Drawing.Point(13, 308)
        Me._picD00.Name = "_picD00"
        Me._picD00.Size = New System.Drawing.Size(30, 30)
        Me._picD00.TabIndex = 74
        Me._picD00.TabStop = False
        Me._picD00.Visible = False
        '
        '_txtRicerca
        '
        Me._txtRicerca.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtRicerca.Location = New System.Drawing.Point(13, 48)
        Me._txtRicerca.Name = "_txtRicerca"
        Me._txtRicerca.Size = New System.Drawing.Size(264, 20)
        Me._txtRicerca.TabIndex = 1
        '
        '_lblRicerca
        '
        Me._lblRicerca.ForeColor = System.Drawing.Color.White
        Me._lblRicerca.Location = New System.Drawing.Point(10, 25)
        Me._lblRicerca.Name = "_lblRicerca"
        Me._lblRicerca.Size = New System.Drawing.Size(267, 20)
        Me._lblRicerca.TabIndex = 0
        Me._lblRicerca.Text = "RICERCA..."
        '
        '_lblImagePath
        '
        Me._lblImagePath.Location = New System.Drawing.Point(13, 197)
        Me._lblImagePath.Name = "_lblImagePath"
        Me._lblImagePath.Size = New System.Drawing.Size(564, 27)
        Me._lblImagePath.TabIndex = 8
        Me._lblImagePath.Text = "Percorso Immagine  C:\"
        '
        '_btnCancImage
        '
        Me._btnCancImage.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnCancImage.ForeColor = System.Drawing.Color.White
        Me._btnCancImage.Location = New System.Drawing.Point(394, 50)
        Me._btnCancImage.Name = "_btnCancImage"
        Me._btnCancImage.Size = New System.Drawing.Size(30, 30)
        Me._btnCancImage.TabIndex = 7
        Me._btnCancImage.Text = "X"
        Me._btnCancImage.UseVisualStyleBackColor = False
        '
        '_dgvRicerca
        '
        Me._dgvRicerca.AllowUserToAddRows = False
        Me._dgvRicerca.AllowUserToDeleteRows = False
        Me._dgvRicerca.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Red
        Me._dgvRicerca.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me._dgvRicerca.BackgroundColor = System.Drawing.Color.White
        Me._dgvRicerca.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._dgvRicerca.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvRicerca.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me._dgvRicerca.ColumnHeadersHeight = 26
        Me._dgvRicerca.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me._dgvRicerca.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvRicerca.DefaultCellStyle = DataGridViewCellStyle3
        Me._dgvRicerca.Location = New System.Drawing.Point(12, 74)
        Me._dgvRicerca.MultiSelect = False
        Me._dgvRicerca.Name = "_dgvRicerca"
        Me._dgvRicerca.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvRicerca.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._dgvRicerca.RowHeadersVisible = False
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Red
        Me._dgvRicerca.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me._dgvRicerca.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvRicerca.Size = New System.Drawing.Size(283, 146)
        Me._dgvRicerca.TabIndex = 147
        Me._dgvRicerca.Visible = False
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "CODICE"
        Me.Column1.HeaderText = "Codice"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "DESCRIZIONE"
        Me.Column2.HeaderText = "Descrizione"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 150
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "IMMAGINE"
        Me.Column3.HeaderText = "Immagine"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Visible = False
        Me.Column3.Width = 300
        '
        '_btnAnagrafica
        '
        Me._btnAnagrafica.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAnagrafica.ForeColor = System.Drawing.Color.White
        Me._btnAnagrafica.Location = New System.Drawing.Point(357, 227)
        Me._btnAnagrafica.Name = "_btnAnagrafica"
        Me._btnAnagrafica.Size = New System.Drawing.Size(142, 32)
        Me._btnAnagrafica.TabIndex = 148
        Me._btnAnagrafica.Text = "Anagrafica"
        Me._btnAnagrafica.UseVisualStyleBackColor = False
        '
        'A015_Touch_GestionePulsante
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(590, 352)
        Me.Controls.Add(Me._btnAnagrafica)
        Me.Controls.Add(Me._dgvRicerca)
        Me.Controls.Add(Me._btnCancImage)
        Me.Controls.Add(Me._lblImagePath)
        Me.Controls.Add(Me._txtRicerca)
        Me.Controls.Add(Me._lblRicerca)
        Me.Controls.Add(Me._picD08)
        Me.Controls.Add(Me._picD07)
        Me.Controls.Add(Me._picD06)
        Me.Controls.Add(Me._picD05)
        Me.Controls.Add(Me._picD04)
        Me.Controls.Add(Me._picD03)
        Me.Controls.Add(Me._picD02)
        Me.Controls.Add(Me._picD01)
        Me.Controls.Add(Me._picD00)
        Me.Controls.Add(Me._picE08)
        Me.Controls.Add(Me._picE07)
        Me.Controls.Add(Me._picE06)
        Me.Controls.Add(Me._picE05)
        Me.Controls.Add(Me._picE04)
        Me.Controls.Add(Me._picE03)
        Me.Controls.Add(Me._picE02)
        Me.Controls.Add(Me._picE01)
        Me.Controls.Add(Me._picE00)
        Me.Controls.Add(Me._ckbF08)
        Me.Controls.Add(Me._ckbF07)
        Me.Controls.Add(Me._ckbF06)
        Me.Controls.Add(Me._ckbF05)
        Me.Controls.Add(Me._ckbF03)
        Me.Controls.Add(Me._ckbF02)
        Me.Controls.Add(Me._ckbF04)
        Me.Controls.Add(Me._ckbF01)
        Me.Controls.Add(Me._ckbF00)
        Me.Controls.Add(Me._lblForma)
        Me.Controls.Add(Me._picImmagine)
        Me.Controls.Add(Me._lblImmagine)
        Me.Controls.Add(Me._txtCodiceAssociato)
        Me.Controls.Add(Me._txtTesto)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._lblTesto)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._lblCodiceAssociato)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A015_Touch_GestionePulsante"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._picImmagine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picE00, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picE01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picE02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picE03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picE04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picE05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picE06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picE07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picE08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picD08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picD07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picD06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picD05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picD04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picD03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picD02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picD01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picD00, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgvRicerca, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _txtTesto As System.Windows.Forms.TextBox
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _lblTesto As System.Windows.Forms.Label
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _lblCodiceAssociato As System.Windows.Forms.Label
    Friend WithEvents _txtCodiceAssociato As System.Windows.Forms.TextBox
    Friend WithEvents _lblImmagine As System.Windows.Forms.Label
    Friend WithEvents _picImmagine As System.Windows.Forms.PictureBox
    Friend WithEvents _lblForma As System.Windows.Forms.Label
    Friend WithEvents _ckbF00 As System.Windows.Forms.CheckBox
    Friend WithEvents _ckbF01 As System.Windows.Forms.CheckBox
    Friend WithEvents _ckbF04 As System.Windows.Forms.CheckBox
    Friend WithEvents _ckbF05 As System.Windows.Forms.CheckBox
    Friend WithEvents _ckbF03 As System.Windows.Forms.CheckBox
    Friend WithEvents _ckbF02 As System.Windows.Forms.CheckBox
    Friend WithEvents _ckbF08 As System.Windows.Forms.CheckBox
    Friend WithEvents _ckbF07 As System.Windows.Forms.CheckBox
    Friend WithEvents _ckbF06 As System.Windows.Forms.CheckBox
    Friend WithEvents _picE00 As System.Windows.Forms.PictureBox
    Friend WithEvents _picE01 As System.Windows.Forms.PictureBox
    Friend WithEvents _picE02 As System.Windows.Forms.PictureBox
    Friend WithEvents _picE03 As System.Windows.Forms.PictureBox
    Friend WithEvents _picE04 As System.Windows.Forms.PictureBox
    Friend WithEvents _picE05 As System.Windows.Forms.PictureBox
    Friend WithEvents _picE06 As System.Windows.Forms.PictureBox
    Friend WithEvents _picE07 As System.Windows.Forms.PictureBox
    Friend WithEvents _picE08 As System.Windows.Forms.PictureBox
    Friend WithEvents _picD08 As System.Windows.Forms.PictureBox
    Friend WithEvents _picD07 As System.Windows.Forms.PictureBox
    Friend WithEvents _picD06 As System.Windows.Forms.PictureBox
    Friend WithEvents _picD05 As System.Windows.Forms.PictureBox
    Friend WithEvents _picD04 As System.Windows.Forms.PictureBox
    Friend WithEvents _picD03 As System.Windows.Forms.PictureBox
    Friend WithEvents _picD02 As System.Windows.Forms.PictureBox
    Friend WithEvents _picD01 As System.Windows.Forms.PictureBox
    Friend WithEvents _picD00 As System.Windows.Forms.PictureBox
    Friend WithEvents _txtRicerca As System.Windows.Forms.TextBox
    Friend WithEvents _lblRicerca As System.Windows.Forms.Label
    Friend WithEvents _lblImagePath As System.Windows.Forms.Label
    Friend WithEvents _OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents _btnCancImage As System.Windows.Forms.Button
    Friend WithEvents _dgvRicerca As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _btnAnagrafica As System.Windows.Forms.Button
End Class
