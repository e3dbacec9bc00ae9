<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpiaggiaListini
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
        Me.components = New System.ComponentModel.Container()
        Me._bnInserisce = New System.Windows.Forms.Button()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me.orologio = New System.Windows.Forms.Timer(Me.components)
        Me._tbcOggetti = New System.Windows.Forms.TabControl()
        Me._tbpOmbrellone = New System.Windows.Forms.TabPage()
        Me._txtPrezzoOMB = New System.Windows.Forms.TextBox()
        Me._lblPrezzoOMB = New System.Windows.Forms.Label()
        Me._cmbStagioneOMB = New System.Windows.Forms.ComboBox()
        Me._lblStagioneOMB = New System.Windows.Forms.Label()
        Me._rdbSettore5OMB = New System.Windows.Forms.RadioButton()
        Me._rdbSettore4OMB = New System.Windows.Forms.RadioButton()
        Me._rdbSettore3OMB = New System.Windows.Forms.RadioButton()
        Me._rdbSettore2OMB = New System.Windows.Forms.RadioButton()
        Me._rdbSettore1OMB = New System.Windows.Forms.RadioButton()
        Me._lblSettoreOMB = New System.Windows.Forms.Label()
        Me._tbpCabina = New System.Windows.Forms.TabPage()
        Me._txtPrezzoCAB = New System.Windows.Forms.TextBox()
        Me._lblPrezzoCAB = New System.Windows.Forms.Label()
        Me._cmbStagioneCAB = New System.Windows.Forms.ComboBox()
        Me._lblStagioneCAB = New System.Windows.Forms.Label()
        Me._rdbSettore5CAB = New System.Windows.Forms.RadioButton()
        Me._rdbSettore4CAB = New System.Windows.Forms.RadioButton()
        Me._rdbSettore3CAB = New System.Windows.Forms.RadioButton()
        Me._rdbSettore2CAB = New System.Windows.Forms.RadioButton()
        Me._rdbSettore1CAB = New System.Windows.Forms.RadioButton()
        Me._lblSettoreCAB = New System.Windows.Forms.Label()
        Me._tbpSiti = New System.Windows.Forms.TabPage()
        Me._txtPrezzoSIT = New System.Windows.Forms.TextBox()
        Me._lblPrezzoSIT = New System.Windows.Forms.Label()
        Me._cmbStagioneSIT = New System.Windows.Forms.ComboBox()
        Me._lblStagioneSIT = New System.Windows.Forms.Label()
        Me._rdbSettore5SIT = New System.Windows.Forms.RadioButton()
        Me._rdbSettore4SIT = New System.Windows.Forms.RadioButton()
        Me._rdbSettore3SIT = New System.Windows.Forms.RadioButton()
        Me._rdbSettore2SIT = New System.Windows.Forms.RadioButton()
        Me._rdbSettore1SIT = New System.Windows.Forms.RadioButton()
        Me._lblSettoreSIT = New System.Windows.Forms.Label()
        Me._tbpAccessori = New System.Windows.Forms.TabPage()
        Me._cmbAccessorioACC = New System.Windows.Forms.ComboBox()
        Me._txtPrezzoACC = New System.Windows.Forms.TextBox()
        Me._lblPrezzoACC = New System.Windows.Forms.Label()
        Me._cmbStagioneACC = New System.Windows.Forms.ComboBox()
        Me._lblStagioneACC = New System.Windows.Forms.Label()
        Me._lblAccessorioACC = New System.Windows.Forms.Label()
        Me._tbpIngressi = New System.Windows.Forms.TabPage()
        Me._txtPrezzoRidottoING = New System.Windows.Forms.TextBox()
        Me._lblPrezzoRidottoING = New System.Windows.Forms.Label()
        Me._txtPrezzoInteroING = New System.Windows.Forms.TextBox()
        Me._lblPrezzoInteroING = New System.Windows.Forms.Label()
        Me._cmbStagioneING = New System.Windows.Forms.ComboBox()
        Me._lblStagioneING = New System.Windows.Forms.Label()
        Me._tbpLettini = New System.Windows.Forms.TabPage()
        Me._txtPrezzoRidottoLET = New System.Windows.Forms.TextBox()
        Me._lblPrezzoRidottoLET = New System.Windows.Forms.Label()
        Me._txtPrezzoInteroLET = New System.Windows.Forms.TextBox()
        Me._lblPrezzoInteroLET = New System.Windows.Forms.Label()
        Me._cmbStagioneLET = New System.Windows.Forms.ComboBox()
        Me._lblStagioneLET = New System.Windows.Forms.Label()
        Me._tbcOggetti.SuspendLayout()
        Me._tbpOmbrellone.SuspendLayout()
        Me._tbpCabina.SuspendLayout()
        Me._tbpSiti.SuspendLayout()
        Me._tbpAccessori.SuspendLayout()
        Me._tbpIngressi.SuspendLayout()
        Me._tbpLettini.SuspendLayout()
        Me.SuspendLayout()
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.Window
        Me._bnInserisce.Enabled = False
        Me._bnInserisce.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnInserisce.Location = New System.Drawing.Point(2, 167)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 150
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.Window
        Me._bnAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me._bnAnnulla.Location = New System.Drawing.Point(230, 167)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 170
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        'orologio
        '
        Me.orologio.Enabled = True
        Me.orologio.Interval = 90
        '
        '_tbcOggetti
        '
        Me._tbcOggetti.Controls.Add(Me._tbpOmbrellone)
        Me._tbcOggetti.Controls.Add(Me._tbpCabina)
        Me._tbcOggetti.Controls.Add(Me._tbpSiti)
        Me._tbcOggetti.Controls.Add(Me._tbpAccessori)
        Me._tbcOggetti.Controls.Add(Me._tbpIngressi)
        Me._tbcOggetti.Controls.Add(Me._tbpLettini)
        Me._tbcOggetti.Location = New System.Drawing.Point(2, 3)
        Me._tbcOggetti.Name = "_tbcOggetti"
        Me._tbcOggetti.SelectedIndex = 0
        Me._tbcOggetti.Size = New System.Drawing.Size(300, 158)
        Me._tbcOggetti.TabIndex = 48
        '
        '_tbpOmbrellone
        '
        Me._tbpOmbrellone.Controls.Add(Me._txtPrezzoOMB)
        Me._tbpOmbrellone.Controls.Add(Me._lblPrezzoOMB)
        Me._tbpOmbrellone.Controls.Add(Me._cmbStagioneOMB)
        Me._tbpOmbrellone.Controls.Add(Me._lblStagioneOMB)
        Me._tbpOmbrellone.Controls.Add(Me._rdbSettore5OMB)
        Me._tbpOmbrellone.Controls.Add(Me._rdbSettore4OMB)
        Me._tbpOmbrellone.Controls.Add(Me._rdbSettore3OMB)
        Me._tbpOmbrellone.Controls.Add(Me._rdbSettore2OMB)
        Me._tbpOmbrellone.Controls.Add(Me._rdbSettore1OMB)
        Me._tbpOmbrellone.Controls.Add(Me._lblSettoreOMB)
        Me._tbpOmbrellone.Location = New System.Drawing.Point(4, 22)
        Me._tbpOmbrellone.Name = "_tbpOmbrellone"
        Me._tbpOmbrellone.Padding = New System.Windows.Forms.Padding(3)
        Me._tbpOmbrellone.Size = New System.Drawing.Size(292, 132)
        Me._tbpOmbrellone.TabIndex = 0
        Me._tbpOmbrellone.Text = "Ombrelloni"
        Me._tbpOmbrellone.UseVisualStyleBackColor = True
        '
        '_txtPrezzoOMB
        '
        Me._txtPrezzoOMB.Location = New System.Drawing.Point(6, 95)
        Me._txtPrezzoOMB.Name = "_txtPrezzoOMB"
        Me._txtPrezzoOMB.Size = New System.Drawing.Size(179, 20)
        Me._txtPrezzoOMB.TabIndex = 9
        Me._txtPrezzoOMB.Text = "0"
        '
        '_lblPrezzoOMB
        '
        Me._lblPrezzoOMB.AutoSize = True
        Me._lblPrezzoOMB.Location = New System.Drawing.Point(3, 79)
        Me._lblPrezzoOMB.Name = "_lblPrezzoOMB"
        Me._lblPrezzoOMB.Size = New System.Drawing.Size(39, 13)
        Me._lblPrezzoOMB.TabIndex = 8
        Me._lblPrezzoOMB.Text = "Prezzo"
        '
        '_cmbStagioneOMB
        '
        Me._cmbStagioneOMB.FormattingEnabled = True
        Me._cmbStagioneOMB.Location = New System.Drawing.Point(6, 55)
        Me._cmbStagioneOMB.Name = "_cmbStagioneOMB"
        Me._cmbStagioneOMB.Size = New System.Drawing.Size(179, 21)
        Me._cmbStagioneOMB.TabIndex = 7
        '
        '_lblStagioneOMB
        '
        Me._lblStagioneOMB.AutoSize = True
        Me._lblStagioneOMB.Location = New System.Drawing.Point(3, 39)
        Me._lblStagioneOMB.Name = "_lblStagioneOMB"
        Me._lblStagioneOMB.Size = New System.Drawing.Size(49, 13)
        Me._lblStagioneOMB.TabIndex = 6
        Me._lblStagioneOMB.Text = "Stagione"
        '
        '_rdbSettore5OMB
        '
        Me._rdbSettore5OMB.AutoSize = True
        Me._rdbSettore5OMB.BackColor = System.Drawing.Color.Lime
        Me._rdbSettore5OMB.Location = New System.Drawing.Point(154, 19)
        Me._rdbSettore5OMB.Name = "_rdbSettore5OMB"
        Me._rdbSettore5OMB.Size = New System.Drawing.Size(35, 17)
        Me._rdbSettore5OMB.TabIndex = 5
        Me._rdbSettore5OMB.Text = "5°"
        Me._rdbSettore5OMB.UseVisualStyleBackColor = False
        '
        '_rdbSettore4OMB
        '
        Me._rdbSettore4OMB.AutoSize = True
        Me._rdbSettore4OMB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._rdbSettore4OMB.Location = New System.Drawing.Point(117, 19)
        Me._rdbSettore4OMB.Name = "_rdbSettore4OMB"
        Me._rdbSettore4OMB.Size = New System.Drawing.Size(35, 17)
        Me._rdbSettore4OMB.TabIndex = 4
        Me._rdbSettore4OMB.Text = "4°"
        Me._rdbSettore4OMB.UseVisualStyleBackColor = False
        '
        '_rdbSettore3OMB
        '
        Me._rdbSettore3OMB.AutoSize = True
        Me._rdbSettore3OMB.BackColor = System.Drawing.Color.Yellow
        Me._rdbSettore3OMB.Location = New System.Drawing.Point(80, 19)
        Me._rdbSettore3OMB.Name = "_rdbSettore3OMB"
        Me._rdbSettore3OMB.Size = New System.Drawing.Size(35, 17)
        Me._rdbSettore3OMB.TabIndex = 3
        Me._rdbSettore3OMB.Text = "3°"
        Me._rdbSettore3OMB.UseVisualStyleBackColor = False
        '
        '_rdbSettore2OMB
        '
        Me._rdbSettore2OMB.AutoSize = True
        Me._rdbSettore2OMB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._rdbSettore2OMB.Location = New System.Drawing.Point(43, 19)
        Me._rdbSettore2OMB.Name = "_rdbSettore2OMB"
        Me._rdbSettore2OMB.Size = New System.Drawing.Size(35, 17)
        Me._rdbSettore2OMB.TabIndex = 2
        Me._rdbSettore2OMB.Text = "2°"
        Me._rdbSettore2OMB.UseVisualStyleBackColor = False
        '
        '_rdbSettore1OMB
        '
        Me._rdbSettore1OMB.AutoSize = True
        Me._rdbSettore1OMB.BackColor = System.Drawing.Color.Red
        Me._rdbSettore1OMB.Checked = True
        Me._rdbSettore1OMB.Location = New System.Drawing.Point(6, 19)
        Me._rdbSettore1OMB.Name = "_rdbSettore1OMB"
        Me._rdbSettore1OMB.Size = New System.Drawing.Size(35, 17)
        Me._rdbSettore1OMB.TabIndex = 1
        Me._rdbSettore1OMB.TabStop = True
        Me._rdbSettore1OMB.Text = "1°"
        Me._rdbSettore1OMB.UseVisualStyleBackColor = False
        '
        '_lblSettoreOMB
        '
        Me._lblSettoreOMB.AutoSize = True
        Me._lblSettoreOMB.Location = New System.Drawing.Point(3, 3)
        Me._lblSettoreOMB.Name = "_lblSettoreOMB"
        Me._lblSettoreOMB.Size = New System.Drawing.Size(41, 13)
        Me._lblSettoreOMB.TabIndex = 0
        Me._lblSettoreOMB.Text = "Settore"
        '
        '_tbpCabina
        '
        Me._tbpCabina.Controls.Add(Me._txtPrezzoCAB)
        Me._tbpCabina.Controls.Add(Me._lblPrezzoCAB)
        Me._tbpCabina.Controls.Add(Me._cmbStagioneCAB)
        Me._tbpCabina.Controls.Add(Me._lblStagioneCAB)
        Me._tbpCabina.Controls.Add(Me._rdbSettore5CAB)
        Me._tbpCabina.Controls.Add(Me._rdbSettore4CAB)
        Me._tbpCabina.Controls.Add(Me._rdbSettore3CAB)
        Me._tbpCabina.Controls.Add(Me._rdbSettore2CAB)
        Me._tbpCabina.Controls.Add(Me._rdbSettore1CAB)
        Me._tbpCabina.Controls.Add(Me._lblSettoreCAB)
        Me._tbpCabina.Location = New System.Drawing.Point(4, 22)
        Me._tbpCabina.Name = "_tbpCabina"
        Me._tbpCabina.Padding = New System.Windows.Forms.Padding(3)
        Me._tbpCabina.Size = New System.Drawing.Size(249, 132)
        Me._tbpCabina.TabIndex = 1
        Me._tbpCabina.Text = "Cabine"
        Me._tbpCabina.UseVisualStyleBackColor = True
        '
        '_txtPrezzoCAB
        '
        Me._txtPrezzoCAB.Location = New System.Drawing.Point(6, 95)
        Me._txtPrezzoCAB.Name = "_txtPrezzoCAB"
        Me._txtPrezzoCAB.Size = New System.Drawing.Size(179, 20)
        Me._txtPrezzoCAB.TabIndex = 19
        Me._txtPrezzoCAB.Text = "0"
        '
        '_lblPrezzoCAB
        '
        Me._lblPrezzoCAB.AutoSize = True
        Me._lblPrezzoCAB.Location = New System.Drawing.Point(3, 79)
        Me._lblPrezzoCAB.Name = "_lblPrezzoCAB"
        Me._lblPrezzoCAB.Size = New System.Drawing.Size(39, 13)
        Me._lblPrezzoCAB.TabIndex = 18
        Me._lblPrezzoCAB.Text = "Prezzo"
        '
        '_cmbStagioneCAB
        '
        Me._cmbStagioneCAB.FormattingEnabled = True
        Me._cmbStagioneCAB.Location = New System.Drawing.Point(6, 55)
        Me._cmbStagioneCAB.Name = "_cmbStagioneCAB"
        Me._cmbStagioneCAB.Size = New System.Drawing.Size(179, 21)
        Me._cmbStagioneCAB.TabIndex = 17
        '
        '_lblStagioneCAB
        '
        Me._lblStagioneCAB.AutoSize = True
        Me._lblStagioneCAB.Location = New System.Drawing.Point(3, 39)
        Me._lblStagioneCAB.Name = "_lblStagioneCAB"
        Me._lblStagioneCAB.Size = New System.Drawing.Size(49, 13)
        Me._lblStagioneCAB.TabIndex = 16
        Me._lblStagioneCAB.Text = "Stagione"
        '
        '_rdbSettore5CAB
        '
        Me._rdbSettore5CAB.AutoSize = True
        Me._rdbSettore5CAB.BackColor = System.Drawing.Color.Lime
        Me._rdbSettore5CAB.Location = New System.Drawing.Point(154, 19)
        Me._rdbSettore5CAB.Name = "_rdbSettore5CAB"
        Me._rdbSettore5CAB.Size = New System.Drawing.Size(35, 17)
        Me._rdbSettore5CAB.TabIndex = 15
        Me._rdbSettore5CAB.Text = "5°"
        Me._rdbSettore5CAB.UseVisualStyleBackColor = False
        '
        '_rdbSettore4CAB
        '
        Me._rdbSettore4CAB.AutoSize = True
        Me._rdbSettore4CAB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._rdbSettore4CAB.Location = New System.Drawing.Point(117, 19)
        Me._rdbSettore4CAB.Name = "_rdbSettore4CAB"
        Me._rdbSettore4CAB.Size = New System.Drawing.Size(35, 17)
        Me._rdbSettore4CAB.TabIndex = 14
        Me._rdbSettore4CAB.Text = "4°"
        Me._rdbSettore4CAB.UseVisualStyleBackColor = False
        '
        '_rdbSettore3CAB
        '
        Me._rdbSettore3CAB.AutoSize = True
        Me._rdbSettore3CAB.BackColor = System.Drawing.Color.Yellow
        Me._rdbSettore3CAB.Location = New System.Drawing.Point(80, 19)
        Me._rdbSettore3CAB.Name = "_rdbSettore3CAB"
        Me._rdbSettore3CAB.Size = New System.Drawing.Size(35, 17)
        Me._rdbSettore3CAB.TabIndex = 13
        Me._rdbSettore3CAB.Text = "3°"
        Me._rdbSettore3CAB.UseVisualStyleBackColor = False
        '
        '_rdbSettore2CAB
        '
        Me._rdbSettore2CAB.AutoSize = True
        Me._rdbSettore2CAB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._rdbSettore2CAB.Location = New System.Drawing.Point(43, 19)
        Me._rdbSettore2CAB.Name = "_rdbSettore2CAB"
        Me._rdbSettore2CAB.Size = New System.Drawing.Size(35, 17)
        Me._rdbSettore2CAB.TabIndex = 12
        Me._rdbSettore2CAB.Text = "2°"
        Me._rdbSettore2CAB.UseVisualStyleBackColor = False
        '
        '_rdbSettore1CAB
        '
        Me._rdbSettore1CAB.AutoSize = True
        Me._rdbSettore1CAB.BackColor = System.Drawing.Color.Red
        Me._rdbSettore1CAB.Checked = True
        Me._rdbSettore1CAB.Location = New System.Drawing.Point(6, 19)
        Me._rdbSettore1CAB.Name = "_rdbSettore1CAB"
        Me._rdbSettore1CAB.Size = New System.Drawing.Size(35, 17)
        Me._rdbSettore1CAB.TabIndex = 11
        Me._rdbSettore1CAB.TabStop = True
        Me._rdbSettore1CAB.Text = "1°"
        Me._rdbSettore1CAB.UseVisualStyleBackColor = False
        '
        '_lblSettoreCAB
        '
        Me._lblSettoreCAB.AutoSize = True
        Me._lblSettoreCAB.Location = New System.Drawing.Point(3, 3)
        Me._lblSettoreCAB.Name = "_lblSettoreCAB"
        Me._lblSettoreCAB.Size = New System.Drawing.Size(41, 13)
        Me._lblSettoreCAB.TabIndex = 10
        Me._lblSettoreCAB.Text = "Settore"
        '
        '_tbpSiti
        '
        Me._tbpSiti.Controls.Add(Me._txtPrezzoSIT)
        Me._tbpSiti.Controls.Add(Me._lblPrezzoSIT)
        Me._tbpSiti.Controls.Add(Me._cmbStagioneSIT)
        Me._tbpSiti.Controls.Add(Me._lblStagioneSIT)
        Me._tbpSiti.Controls.Add(Me._rdbSettore5SIT)
        Me._tbpSiti.Controls.Add(Me._rdbSettore4SIT)
        Me._tbpSiti.Controls.Add(Me._rdbSettore3SIT)
        Me._tbpSiti.Controls.Add(Me._rdbSettore2SIT)
        Me._tbpSiti.Controls.Add(Me._rdbSettore1SIT)
        Me._tbpSiti.Controls.Add(Me._lblSettoreSIT)
        Me._tbpSiti.Location = New System.Drawing.Point(4, 22)
        Me._tbpSiti.Name = "_tbpSiti"
        Me._tbpSiti.Size = New System.Drawing.Size(249, 132)
        Me._tbpSiti.TabIndex = 2
        Me._tbpSiti.Text = "Siti"
        Me._tbpSiti.UseVisualStyleBackColor = True
        '
        '_txtPrezzoSIT
        '
        Me._txtPrezzoSIT.Location = New System.Drawing.Point(6, 95)
        Me._txtPrezzoSIT.Name = "_txtPrezzoSIT"
        Me._txtPrezzoSIT.Size = New System.Drawing.Size(179, 20)
        Me._txtPrezzoSIT.TabIndex = 19
        Me._txtPrezzoSIT.Text = "0"
        '
        '_lblPrezzoSIT
        '
        Me._lblPrezzoSIT.AutoSize = True
        Me._lblPrezzoSIT.Location = New System.Drawing.Point(3, 79)
        Me._lblPrezzoSIT.Name = "_lblPrezzoSIT"
        Me._lblPrezzoSIT.Size = New System.Drawing.Size(39, 13)
        Me._lblPrezzoSIT.TabIndex = 18
        Me._lblPrezzoSIT.Text = "Prezzo"
        '
        '_cmbStagioneSIT
        '
        Me._cmbStagioneSIT.FormattingEnabled = True
        Me._cmbStagioneSIT.Location = New System.Drawing.Point(6, 55)
        Me._cmbStagioneSIT.Name = "_cmbStagioneSIT"
        Me._cmbStagioneSIT.Size = New System.Drawing.Size(179, 21)
        Me._cmbStagioneSIT.TabIndex = 17
        '
        '_lblStagioneSIT
        '
        Me._lblStagioneSIT.AutoSize = True
        Me._lblStagioneSIT.Location = New System.Drawing.Point(3, 39)
        Me._lblStagioneSIT.Name = "_lblStagioneSIT"
        Me._lblStagioneSIT.Size = New System.Drawing.Size(49, 13)
        Me._lblStagioneSIT.TabIndex = 16
        Me._lblStagioneSIT.Text = "Stagione"
        '
        '_rdbSettore5SIT
        '
        Me._rdbSettore5SIT.AutoSize = True
        Me._rdbSettore5SIT.BackColor = System.Drawing.Color.Lime
        Me._rdbSettore5SIT.Location = New System.Drawing.Point(154, 19)
        Me._rdbSettore5SIT.Name = "_rdbSettore5SIT"
        Me._rdbSettore5SIT.Size = New System.Drawing.Size(35, 17)
        Me._rdbSettore5SIT.TabIndex = 15
        Me._rdbSettore5SIT.Text = "5°"
        Me._rdbSettore5SIT.UseVisualStyleBackColor = False
        '
        '_rdbSettore4SIT
        '
        Me._rdbSettore4SIT.AutoSize = True
        Me._rdbSettore4SIT.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._rdbSettore4SIT.Location = New System.Drawing.Point(117, 19)
        Me._rdbSettore4SIT.Name = "_rdbSettore4SIT"
        Me._rdbSettore4SIT.Size = New System.Drawing.Size(35, 17)
        Me._rdbSettore4SIT.TabIndex = 14
        Me._rdbSettore4SIT.Text = "4°"
        Me._rdbSettore4SIT.UseVisualStyleBackColor = False
        '
        '_rdbSettore3SIT
        '
        Me._rdbSettore3SIT.AutoSize = True
        Me._rdbSettore3SIT.BackColor = System.Drawing.Color.Yellow
        Me._rdbSettore3SIT.Location = New System.Drawing.Point(80, 19)
        Me._rdbSettore3SIT.Name = "_rdbSettore3SIT"
        Me._rdbSettore3SIT.Size = New System.Drawing.Size(35, 17)
        Me._rdbSettore3SIT.TabIndex = 13
        Me._rdbSettore3SIT.Text = "3°"
        Me._rdbSettore3SIT.UseVisualStyleBackColor = False
        '
        '_rdbSettore2SIT
        '
        Me._rdbSettore2SIT.AutoSize = True
        Me._rdbSettore2SIT.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._rdbSettore2SIT.Location = New System.Drawing.Point(43, 19)
        Me._rdbSettore2SIT.Name = "_rdbSettore2SIT"
        Me._rdbSettore2SIT.Size = New System.Drawing.Size(35, 17)
        Me._rdbSettore2SIT.TabIndex = 12
        Me._rdbSettore2SIT.Text = "2°"
        Me._rdbSettore2SIT.UseVisualStyleBackColor = False
        '
        '_rdbSettore1SIT
        '
        Me._rdbSettore1SIT.AutoSize = True
        Me._rdbSettore1SIT.BackColor = System.Drawing.Color.Red
        Me._rdbSettore1SIT.Checked = True
        Me._rdbSettore1SIT.Location = New System.Drawing.Point(6, 19)
        Me._rdbSettore1SIT.Name = "_rdbSettore1SIT"
        Me._rdbSettore1SIT.Size = New System.Drawing.Size(35, 17)
        Me._rdbSettore1SIT.TabIndex = 11
        Me._rdbSettore1SIT.TabStop = True
        Me._rdbSettore1SIT.Text = "1°"
        Me._rdbSettore1SIT.UseVisualStyleBackColor = False
        '
        '_lblSettoreSIT
        '
        Me._lblSettoreSIT.AutoSize = True
        Me._lblSettoreSIT.Location = New System.Drawing.Point(3, 3)
        Me._lblSettoreSIT.Name = "_lblSettoreSIT"
        Me._lblSettoreSIT.Size = New System.Drawing.Size(41, 13)
        Me._lblSettoreSIT.TabIndex = 10
        Me._lblSettoreSIT.Text = "Settore"
        '
        '_tbpAccessori
        '
        Me._tbpAccessori.Controls.Add(Me._cmbAccessorioACC)
        Me._tbpAccessori.Controls.Add(Me._txtPrezzoACC)
        Me._tbpAccessori.Controls.Add(Me._lblPrezzoACC)
        Me._tbpAccessori.Controls.Add(Me._cmbStagioneACC)
        Me._tbpAccessori.Controls.Add(Me._lblStagioneACC)
        Me._tbpAccessori.Controls.Add(Me._lblAccessorioACC)
        Me._tbpAccessori.Location = New System.Drawing.Point(4, 22)
        Me._tbpAccessori.Name = "_tbpAccessori"
        Me._tbpAccessori.Size = New System.Drawing.Size(292, 132)
        Me._tbpAccessori.TabIndex = 3
        Me._tbpAccessori.Text = "Accessori"
        Me._tbpAccessori.UseVisualStyleBackColor = True
        '
        '_cmbAccessorioACC
        '
        Me._cmbAccessorioACC.FormattingEnabled = True
        Me._cmbAccessorioACC.Location = New System.Drawing.Point(6, 19)
        Me._cmbAccessorioACC.Name = "_cmbAccessorioACC"
        Me._cmbAccessorioACC.Size = New System.Drawing.Size(179, 21)
        Me._cmbAccessorioACC.TabIndex = 22
        '
        '_txtPrezzoACC
        '
        Me._txtPrezzoACC.Location = New System.Drawing.Point(6, 96)
        Me._txtPrezzoACC.Name = "_txtPrezzoACC"
        Me._txtPrezzoACC.Size = New System.Drawing.Size(179, 20)
        Me._txtPrezzoACC.TabIndex = 30
        Me._txtPrezzoACC.Text = "0"
        '
        '_lblPrezzoACC
        '
        Me._lblPrezzoACC.AutoSize = True
        Me._lblPrezzoACC.Location = New System.Drawing.Point(3, 80)
        Me._lblPrezzoACC.Name = "_lblPrezzoACC"
        Me._lblPrezzoACC.Size = New System.Drawing.Size(39, 13)
        Me._lblPrezzoACC.TabIndex = 28
        Me._lblPrezzoACC.Text = "Prezzo"
        '
        '_cmbStagioneACC
        '
        Me._cmbStagioneACC.FormattingEnabled = True
        Me._cmbStagioneACC.Location = New System.Drawing.Point(6, 56)
        Me._cmbStagioneACC.Name = "_cmbStagioneACC"
        Me._cmbStagioneACC.Size = New System.Drawing.Size(179, 21)
        Me._cmbStagioneACC.TabIndex = 26
        '
        '_lblStagioneACC
        '
        Me._lblStagioneACC.AutoSize = True
        Me._lblStagioneACC.Location = New System.Drawing.Point(3, 40)
        Me._lblStagioneACC.Name = "_lblStagioneACC"
        Me._lblStagioneACC.Size = New System.Drawing.Size(49, 13)
        Me._lblStagioneACC.TabIndex = 24
        Me._lblStagioneACC.Text = "Stagione"
        '
        '_lblAccessorioACC
        '
        Me._lblAccessorioACC.AutoSize = True
        Me._lblAccessorioACC.Location = New System.Drawing.Point(3, 4)
        Me._lblAccessorioACC.Name = "_lblAccessorioACC"
        Me._lblAccessorioACC.Size = New System.Drawing.Size(59, 13)
        Me._lblAccessorioACC.TabIndex = 20
        Me._lblAccessorioACC.Text = "Accessorio"
        '
        '_tbpIngressi
        '
        Me._tbpIngressi.Controls.Add(Me._txtPrezzoRidottoING)
        Me._tbpIngressi.Controls.Add(Me._lblPrezzoRidottoING)
        Me._tbpIngressi.Controls.Add(Me._txtPrezzoInteroING)
        Me._tbpIngressi.Controls.Add(Me._lblPrezzoInteroING)
        Me._tbpIngressi.Controls.Add(Me._cmbStagioneING)
        Me._tbpIngressi.Controls.Add(Me._lblStagioneING)
        Me._tbpIngressi.Location = New System.Drawing.Point(4, 22)
        Me._tbpIngressi.Name = "_tbpIngressi"
        Me._tbpIngressi.Size = New System.Drawing.Size(292, 132)
        Me._tbpIngressi.TabIndex = 4
        Me._tbpIngressi.Text = "Ingressi"
        Me._tbpIngressi.UseVisualStyleBackColor = True
        '
        '_txtPrezzoRidottoING
        '
        Me._txtPrezzoRidottoING.Location = New System.Drawing.Point(6, 98)
        Me._txtPrezzoRidottoING.Name = "_txtPrezzoRidottoING"
        Me._txtPrezzoRidottoING.Size = New System.Drawing.Size(179, 20)
        Me._txtPrezzoRidottoING.TabIndex = 41
        Me._txtPrezzoRidottoING.Text = "0"
        '
        '_lblPrezzoRidottoING
        '
        Me._lblPrezzoRidottoING.AutoSize = True
        Me._lblPrezzoRidottoING.Location = New System.Drawing.Point(3, 82)
        Me._lblPrezzoRidottoING.Name = "_lblPrezzoRidottoING"
        Me._lblPrezzoRidottoING.Size = New System.Drawing.Size(76, 13)
        Me._lblPrezzoRidottoING.TabIndex = 40
        Me._lblPrezzoRidottoING.Text = "Prezzo Ridotto"
        '
        '_txtPrezzoInteroING
        '
        Me._txtPrezzoInteroING.Location = New System.Drawing.Point(6, 59)
        Me._txtPrezzoInteroING.Name = "_txtPrezzoInteroING"
        Me._txtPrezzoInteroING.Size = New System.Drawing.Size(179, 20)
        Me._txtPrezzoInteroING.TabIndex = 39
        Me._txtPrezzoInteroING.Text = "0"
        '
        '_lblPrezzoInteroING
        '
        Me._lblPrezzoInteroING.AutoSize = True
        Me._lblPrezzoInteroING.Location = New System.Drawing.Point(3, 43)
        Me._lblPrezzoInteroING.Name = "_lblPrezzoInteroING"
        Me._lblPrezzoInteroING.Size = New System.Drawing.Size(69, 13)
        Me._lblPrezzoInteroING.TabIndex = 38
        Me._lblPrezzoInteroING.Text = "Prezzo Intero"
        '
        '_cmbStagioneING
        '
        Me._cmbStagioneING.FormattingEnabled = True
        Me._cmbStagioneING.Location = New System.Drawing.Point(6, 19)
        Me._cmbStagioneING.Name = "_cmbStagioneING"
        Me._cmbStagioneING.Size = New System.Drawing.Size(179, 21)
        Me._cmbStagioneING.TabIndex = 37
        '
        '_lblStagioneING
        '
        Me._lblStagioneING.AutoSize = True
        Me._lblStagioneING.Location = New System.Drawing.Point(3, 3)
        Me._lblStagioneING.Name = "_lblStagioneING"
        Me._lblStagioneING.Size = New System.Drawing.Size(49, 13)
        Me._lblStagioneING.TabIndex = 36
        Me._lblStagioneING.Text = "Stagione"
        '
        '_tbpLettini
        '
        Me._tbpLettini.Controls.Add(Me._txtPrezzoRidottoLET)
        Me._tbpLettini.Controls.Add(Me._lblPrezzoRidottoLET)
        Me._tbpLettini.Controls.Add(Me._txtPrezzoInteroLET)
        Me._tbpLettini.Controls.Add(Me._lblPrezzoInteroLET)
        Me._tbpLettini.Controls.Add(Me._cmbStagioneLET)
        Me._tbpLettini.Controls.Add(Me._lblStagioneLET)
        Me._tbpLettini.Location = New System.Drawing.Point(4, 22)
        Me._tbpLettini.Name = "_tbpLettini"
        Me._tbpLettini.Size = New System.Drawing.Size(292, 132)
        Me._tbpLettini.TabIndex = 5
        Me._tbpLettini.Text = "Lettini"
        Me._tbpLettini.UseVisualStyleBackColor = True
        '
        '_txtPrezzoRidottoLET
        '
        Me._txtPrezzoRidottoLET.Location = New System.Drawing.Point(6, 98)
        Me._txtPrezzoRidottoLET.Name = "_txtPrezzoRidottoLET"
        Me._txtPrezzoRidottoLET.Size = New System.Drawing.Size(179, 20)
        Me._txtPrezzoRidottoLET.TabIndex = 47
        Me._txtPrezzoRidottoLET.Text = "0"
        '
        '_lblPrezzoRidottoLET
        '
        Me._lblPrezzoRidottoLET.AutoSize = True
        Me._lblPrezzoRidottoLET.Location = New System.Drawing.Point(3, 82)
        Me._lblPrezzoRidottoLET.Name = "_lblPrezzoRidottoLET"
        Me._lblPrezzoRidottoLET.Size = New System.Drawing.Size(76, 13)
        Me._lblPrezzoRidottoLET.TabIndex = 46
        Me._lblPrezzoRidottoLET.Text = "Prezzo Ridotto"
        '
        '_txtPrezzoInteroLET
        '
        Me._txtPrezzoInteroLET.Location = New System.Drawing.Point(6, 59)
        Me._txtPrezzoInteroLET.Name = "_txtPrezzoInteroLET"
        Me._txtPrezzoInteroLET.Size = New System.Drawing.Size(179, 20)
        Me._txtPrezzoInteroLET.TabIndex = 45
        Me._txtPrezzoInteroLET.Text = "0"
        '
        '_lblPrezzoInteroLET
        '
        Me._lblPrezzoInteroLET.AutoSize = True
        Me._lblPrezzoInteroLET.Location = New System.Drawing.Point(3, 43)
        Me._lblPrezzoInteroLET.Name = "_lblPrezzoInteroLET"
        Me._lblPrezzoInteroLET.Size = New System.Drawing.Size(69, 13)
        Me._lblPrezzoInteroLET.TabIndex = 44
        Me._lblPrezzoInteroLET.Text = "Prezzo Intero"
        '
        '_cmbStagioneLET
        '
        Me._cmbStagioneLET.FormattingEnabled = True
        Me._cmbStagioneLET.Location = New System.Drawing.Point(6, 19)
        Me._cmbStagioneLET.Name = "_cmbStagioneLET"
        Me._cmbStagioneLET.Size = New System.Drawing.Size(179, 21)
        Me._cmbStagioneLET.TabIndex = 43
        '
        '_lblStagioneLET
        '
        Me._lblStagioneLET.AutoSize = True
        Me._lblStagioneLET.Location = New System.Drawing.Point(3, 3)
        Me._lblStagioneLET.Name = "_lblStagioneLET"
        Me._lblStagioneLET.Size = New System.Drawing.Size(49, 13)
        Me._lblStagioneLET.TabIndex = 42
        Me._lblStagioneLET.Text = "Stagione"
        '
        'SpiaggiaListini
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(305, 203)
        Me.Controls.Add(Me._tbcOggetti)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._bnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SpiaggiaListini"
        Me.Text = "SpiaggiaListini"
        Me._tbcOggetti.ResumeLayout(False)
        Me._tbpOmbrellone.ResumeLayout(False)
        Me._tbpOmbrellone.PerformLayout()
        Me._tbpCabina.ResumeLayout(False)
        Me._tbpCabina.PerformLayout()
        Me._tbpSiti.ResumeLayout(False)
        Me._tbpSiti.PerformLayout()
        Me._tbpAccessori.ResumeLayout(False)
        Me._tbpAccessori.PerformLayout()
        Me._tbpIngressi.ResumeLayout(False)
        Me._tbpIngressi.PerformLayout()
        Me._tbpLettini.ResumeLayout(False)
        Me._tbpLettini.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents orologio As System.Windows.Forms.Timer
    Friend WithEvents _tbcOggetti As System.Windows.Forms.TabControl
    Friend WithEvents _tbpOmbrellone As System.Windows.Forms.TabPage
    Friend WithEvents _tbpCabina As System.Windows.Forms.TabPage
    Friend WithEvents _tbpSiti As System.Windows.Forms.TabPage
    Friend WithEvents _tbpAccessori As System.Windows.Forms.TabPage
    Friend WithEvents _tbpIngressi As System.Windows.Forms.TabPage
    Friend WithEvents _rdbSettore3OMB As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSettore2OMB As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSettore1OMB As System.Windows.Forms.RadioButton
    Friend WithEvents _lblSettoreOMB As System.Windows.Forms.Label
    Friend WithEvents _rdbSettore5OMB As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSettore4OMB As System.Windows.Forms.RadioButton
    Friend WithEvents _lblStagioneOMB As System.Windows.Forms.Label
    Friend WithEvents _cmbStagioneOMB As System.Windows.Forms.ComboBox
    Friend WithEvents _txtPrezzoOMB As System.Windows.Forms.TextBox
    Friend WithEvents _lblPrezzoOMB As System.Windows.Forms.Label
    Friend WithEvents _txtPrezzoCAB As System.Windows.Forms.TextBox
    Friend WithEvents _lblPrezzoCAB As System.Windows.Forms.Label
    Friend WithEvents _cmbStagioneCAB As System.Windows.Forms.ComboBox
    Friend WithEvents _lblStagioneCAB As System.Windows.Forms.Label
    Friend WithEvents _rdbSettore5CAB As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSettore4CAB As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSettore3CAB As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSettore2CAB As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSettore1CAB As System.Windows.Forms.RadioButton
    Friend WithEvents _lblSettoreCAB As System.Windows.Forms.Label
    Friend WithEvents _txtPrezzoSIT As System.Windows.Forms.TextBox
    Friend WithEvents _lblPrezzoSIT As System.Windows.Forms.Label
    Friend WithEvents _cmbStagioneSIT As System.Windows.Forms.ComboBox
    Friend WithEvents _lblStagioneSIT As System.Windows.Forms.Label
    Friend WithEvents _rdbSettore5SIT As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSettore4SIT As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSettore3SIT As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSettore2SIT As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbSettore1SIT As System.Windows.Forms.RadioButton
    Friend WithEvents _lblSettoreSIT As System.Windows.Forms.Label
    Friend WithEvents _cmbAccessorioACC As System.Windows.Forms.ComboBox
    Friend WithEvents _txtPrezzoACC As System.Windows.Forms.TextBox
    Friend WithEvents _lblPrezzoACC As System.Windows.Forms.Label
    Friend WithEvents _cmbStagioneACC As System.Windows.Forms.ComboBox
    Friend WithEvents _lblStagioneACC As System.Windows.Forms.Label
    Friend WithEvents _lblAccessorioACC As System.Windows.Forms.Label
    Friend WithEvents _txtPrezzoInteroING As System.Windows.Forms.TextBox
    Friend WithEvents _lblPrezzoInteroING As System.Windows.Forms.Label
    Friend WithEvents _cmbStagioneING As System.Windows.Forms.ComboBox
    Friend WithEvents _lblStagioneING As System.Windows.Forms.Label
    Friend WithEvents _txtPrezzoRidottoING As System.Windows.Forms.TextBox
    Friend WithEvents _lblPrezzoRidottoING As System.Windows.Forms.Label
    Friend WithEvents _tbpLettini As System.Windows.Forms.TabPage
    Friend WithEvents _txtPrezzoRidottoLET As System.Windows.Forms.TextBox
    Friend WithEvents _lblPrezzoRidottoLET As System.Windows.Forms.Label
    Friend WithEvents _txtPrezzoInteroLET As System.Windows.Forms.TextBox
    Friend WithEvents _lblPrezzoInteroLET As System.Windows.Forms.Label
    Friend WithEvents _cmbStagioneLET As System.Windows.Forms.ComboBox
    Friend WithEvents _lblStagioneLET As System.Windows.Forms.Label
End Class
