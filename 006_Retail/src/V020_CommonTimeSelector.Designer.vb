<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class V020_CommonTimeSelector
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(V020_CommonTimeSelector))
		Me.Button0 = New System.Windows.Forms.Button
		Me.Button1 = New System.Windows.Forms.Button
		Me.Button2 = New System.Windows.Forms.Button
		Me.Button3 = New System.Windows.Forms.Button
		Me.Button4 = New System.Windows.Forms.Button
		Me.Button5 = New System.Windows.Forms.Button
		Me.Button6 = New System.Windows.Forms.Button
		Me.Button7 = New System.Windows.Forms.Button
		Me.Button8 = New System.Windows.Forms.Button
		Me.Button9 = New System.Windows.Forms.Button
		Me.Button10 = New System.Windows.Forms.Button
		Me.Button11 = New System.Windows.Forms.Button
		Me.Button12 = New System.Windows.Forms.Button
		Me.Button13 = New System.Windows.Forms.Button
		Me.Button14 = New System.Windows.Forms.Button
		Me.Button15 = New System.Windows.Forms.Button
		Me.Button16 = New System.Windows.Forms.Button
		Me.Button17 = New System.Windows.Forms.Button
		Me.Button18 = New System.Windows.Forms.Button
		Me.Button19 = New System.Windows.Forms.Button
		Me.Button20 = New System.Windows.Forms.Button
		Me.Button21 = New System.Windows.Forms.Button
		Me.Button22 = New System.Windows.Forms.Button
		Me.Button23 = New System.Windows.Forms.Button
		Me._lblOrario = New System.Windows.Forms.Label
		Me._pcb_00 = New System.Windows.Forms.PictureBox
		Me._pcb_15 = New System.Windows.Forms.PictureBox
		Me._pcb_30 = New System.Windows.Forms.PictureBox
		Me._pcb_45 = New System.Windows.Forms.PictureBox
		Me._pcbSole = New System.Windows.Forms.PictureBox
		Me._pcbLuna = New System.Windows.Forms.PictureBox
		Me._btnAnnulla = New System.Windows.Forms.Button
		Me._btnConferma = New System.Windows.Forms.Button
		CType(Me._pcb_00, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._pcb_15, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._pcb_30, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._pcb_45, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._pcbSole, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._pcbLuna, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Button0
		'
		Me.Button0.BackColor = System.Drawing.Color.Black
		Me.Button0.FlatAppearance.BorderSize = 0
		Me.Button0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button0.ForeColor = System.Drawing.Color.White
		Me.Button0.Location = New System.Drawing.Point(14, 12)
		Me.Button0.Name = "Button0"
		Me.Button0.Size = New System.Drawing.Size(42, 42)
		Me.Button0.TabIndex = 1
		Me.Button0.Text = "0"
		Me.Button0.UseVisualStyleBackColor = False
		'
		'Button1
		'
		Me.Button1.BackColor = System.Drawing.Color.Black
		Me.Button1.FlatAppearance.BorderSize = 0
		Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button1.ForeColor = System.Drawing.Color.White
		Me.Button1.Location = New System.Drawing.Point(62, 12)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(42, 42)
		Me.Button1.TabIndex = 2
		Me.Button1.Text = "1"
		Me.Button1.UseVisualStyleBackColor = False
		'
		'Button2
		'
		Me.Button2.BackColor = System.Drawing.Color.Black
		Me.Button2.FlatAppearance.BorderSize = 0
		Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button2.ForeColor = System.Drawing.Color.White
		Me.Button2.Location = New System.Drawing.Point(110, 12)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(42, 42)
		Me.Button2.TabIndex = 3
		Me.Button2.Text = "2"
		Me.Button2.UseVisualStyleBackColor = False
		'
		'Button3
		'
		Me.Button3.BackColor = System.Drawing.Color.Black
		Me.Button3.FlatAppearance.BorderSize = 0
		Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button3.ForeColor = System.Drawing.Color.White
		Me.Button3.Location = New System.Drawing.Point(158, 12)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(42, 42)
		Me.Button3.TabIndex = 4
		Me.Button3.Text = "3"
		Me.Button3.UseVisualStyleBackColor = False
		'
		'Button4
		'
		Me.Button4.BackColor = System.Drawing.Color.Black
		Me.Button4.FlatAppearance.BorderSize = 0
		Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button4.ForeColor = System.Drawing.Color.White
		Me.Button4.Location = New System.Drawing.Point(206, 12)
		Me.Button4.Name = "Button4"
		Me.Button4.Size = New System.Drawing.Size(42, 42)
		Me.Button4.TabIndex = 5
		Me.Button4.Text = "4"
		Me.Button4.UseVisualStyleBackColor = False
		'
		'Button5
		'
		Me.Button5.BackColor = System.Drawing.Color.Black
		Me.Button5.FlatAppearance.BorderSize = 0
		Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button5.ForeColor = System.Drawing.Color.White
		Me.Button5.Location = New System.Drawing.Point(254, 12)
		Me.Button5.Name = "Button5"
		Me.Button5.Size = New System.Drawing.Size(42, 42)
		Me.Button5.TabIndex = 6
		Me.Button5.Text = "5"
		Me.Button5.UseVisualStyleBackColor = False
		'
		'Button6
		'
		Me.Button6.BackColor = System.Drawing.Color.Black
		Me.Button6.FlatAppearance.BorderSize = 0
		Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button6.ForeColor = System.Drawing.Color.White
		Me.Button6.Location = New System.Drawing.Point(302, 12)
		Me.Button6.Name = "Button6"
		Me.Button6.Size = New System.Drawing.Size(42, 42)
		Me.Button6.TabIndex = 7
		Me.Button6.Text = "6"
		Me.Button6.UseVisualStyleBackColor = False
		'
		'Button7
		'
		Me.Button7.BackColor = System.Drawing.Color.Black
		Me.Button7.FlatAppearance.BorderSize = 0
		Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button7.ForeColor = System.Drawing.Color.White
		Me.Button7.Location = New System.Drawing.Point(302, 60)
		Me.Button7.Name = "Button7"
		Me.Button7.Size = New System.Drawing.Size(42, 42)
		Me.Button7.TabIndex = 8
		Me.Button7.Text = "7"
		Me.Button7.UseVisualStyleBackColor = False
		'
		'Button8
		'
		Me.Button8.BackColor = System.Drawing.Color.Black
		Me.Button8.FlatAppearance.BorderSize = 0
		Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button8.ForeColor = System.Drawing.Color.White
		Me.Button8.Location = New System.Drawing.Point(302, 108)
		Me.Button8.Name = "Button8"
		Me.Button8.Size = New System.Drawing.Size(42, 42)
		Me.Button8.TabIndex = 9
		Me.Button8.Text = "8"
		Me.Button8.UseVisualStyleBackColor = False
		'
		'Button9
		'
		Me.Button9.BackColor = System.Drawing.Color.Black
		Me.Button9.FlatAppearance.BorderSize = 0
		Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button9.ForeColor = System.Drawing.Color.White
		Me.Button9.Location = New System.Drawing.Point(302, 156)
		Me.Button9.Name = "Button9"
		Me.Button9.Size = New System.Drawing.Size(42, 42)
		Me.Button9.TabIndex = 10
		Me.Button9.Text = "9"
		Me.Button9.UseVisualStyleBackColor = False
		'
		'Button10
		'
		Me.Button10.BackColor = System.Drawing.Color.Black
		Me.Button10.FlatAppearance.BorderSize = 0
		Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button10.ForeColor = System.Drawing.Color.White
		Me.Button10.Location = New System.Drawing.Point(302, 204)
		Me.Button10.Name = "Button10"
		Me.Button10.Size = New System.Drawing.Size(42, 42)
		Me.Button10.TabIndex = 11
		Me.Button10.Text = "10"
		Me.Button10.UseVisualStyleBackColor = False
		'
		'Button11
		'
		Me.Button11.BackColor = System.Drawing.Color.Black
		Me.Button11.FlatAppearance.BorderSize = 0
		Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button11.ForeColor = System.Drawing.Color.White
		Me.Button11.Location = New System.Drawing.Point(302, 252)
		Me.Button11.Name = "Button11"
		Me.Button11.Size = New System.Drawing.Size(42, 42)
		Me.Button11.TabIndex = 12
		Me.Button11.Text = "11"
		Me.Button11.UseVisualStyleBackColor = False
		'
		'Button12
		'
		Me.Button12.BackColor = System.Drawing.Color.Black
		Me.Button12.FlatAppearance.BorderSize = 0
		Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button12.ForeColor = System.Drawing.Color.White
		Me.Button12.Location = New System.Drawing.Point(302, 300)
		Me.Button12.Name = "Button12"
		Me.Button12.Size = New System.Drawing.Size(42, 42)
		Me.Button12.TabIndex = 13
		Me.Button12.Text = "12"
		Me.Button12.UseVisualStyleBackColor = False
		'
		'Button13
		'
		Me.Button13.BackColor = System.Drawing.Color.Black
		Me.Button13.FlatAppearance.BorderSize = 0
		Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button13.ForeColor = System.Drawing.Color.White
		Me.Button13.Location = New System.Drawing.Point(254, 300)
		Me.Button13.Name = "Button13"
		Me.Button13.Size = New System.Drawing.Size(42, 42)
		Me.Button13.TabIndex = 14
		Me.Button13.Text = "13"
		Me.Button13.UseVisualStyleBackColor = False
		'
		'Button14
		'
		Me.Button14.BackColor = System.Drawing.Color.Black
		Me.Button14.FlatAppearance.BorderSize = 0
		Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button14.ForeColor = System.Drawing.Color.White
		Me.Button14.Location = New System.Drawing.Point(206, 300)
		Me.Button14.Name = "Button14"
		Me.Button14.Size = New System.Drawing.Size(42, 42)
		Me.Button14.TabIndex = 15
		Me.Button14.Text = "14"
		Me.Button14.UseVisualStyleBackColor = False
		'
		'Button15
		'
		Me.Button15.BackColor = System.Drawing.Color.Black
		Me.Button15.FlatAppearance.BorderSize = 0
		Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button15.ForeColor = System.Drawing.Color.White
		Me.Button15.Location = New System.Drawing.Point(158, 300)
		Me.Button15.Name = "Button15"
		Me.Button15.Size = New System.Drawing.Size(42, 42)
		Me.Button15.TabIndex = 16
		Me.Button15.Text = "15"
		Me.Button15.UseVisualStyleBackColor = False
		'
		'Button16
		'
		Me.Button16.BackColor = System.Drawing.Color.Black
		Me.Button16.FlatAppearance.BorderSize = 0
		Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button16.ForeColor = System.Drawing.Color.White
		Me.Button16.Location = New System.Drawing.Point(110, 300)
		Me.Button16.Name = "Button16"
		Me.Button16.Size = New System.Drawing.Size(42, 42)
		Me.Button16.TabIndex = 17
		Me.Button16.Text = "16"
		Me.Button16.UseVisualStyleBackColor = False
		'
		'Button17
		'
		Me.Button17.BackColor = System.Drawing.Color.Black
		Me.Button17.FlatAppearance.BorderSize = 0
		Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button17.ForeColor = System.Drawing.Color.White
		Me.Button17.Location = New System.Drawing.Point(62, 300)
		Me.Button17.Name = "Button17"
		Me.Button17.Size = New System.Drawing.Size(42, 42)
		Me.Button17.TabIndex = 18
		Me.Button17.Text = "17"
		Me.Button17.UseVisualStyleBackColor = False
		'
		'Button18
		'
		Me.Button18.BackColor = System.Drawing.Color.Black
		Me.Button18.FlatAppearance.BorderSize = 0
		Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button18.ForeColor = System.Drawing.Color.White
		Me.Button18.Location = New System.Drawing.Point(14, 300)
		Me.Button18.Name = "Button18"
		Me.Button18.Size = New System.Drawing.Size(42, 42)
		Me.Button18.TabIndex = 19
		Me.Button18.Text = "18"
		Me.Button18.UseVisualStyleBackColor = False
		'
		'Button19
		'
		Me.Button19.BackColor = System.Drawing.Color.Black
		Me.Button19.FlatAppearance.BorderSize = 0
		Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button19.ForeColor = System.Drawing.Color.White
		Me.Button19.Location = New System.Drawing.Point(14, 252)
		Me.Button19.Name = "Button19"
		Me.Button19.Size = New System.Drawing.Size(42, 42)
		Me.Button19.TabIndex = 20
		Me.Button19.Text = "19"
		Me.Button19.UseVisualStyleBackColor = False
		'
		'Button20
		'
		Me.Button20.BackColor = System.Drawing.Color.Black
		Me.Button20.FlatAppearance.BorderSize = 0
		Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button20.ForeColor = System.Drawing.Color.White
		Me.Button20.Location = New System.Drawing.Point(14, 204)
		Me.Button20.Name = "Button20"
		Me.Button20.Size = New System.Drawing.Size(42, 42)
		Me.Button20.TabIndex = 21
		Me.Button20.Text = "20"
		Me.Button20.UseVisualStyleBackColor = False
		'
		'Button21
		'
		Me.Button21.BackColor = System.Drawing.Color.Black
		Me.Button21.FlatAppearance.BorderSize = 0
		Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button21.ForeColor = System.Drawing.Color.White
		Me.Button21.Location = New System.Drawing.Point(14, 156)
		Me.Button21.Name = "Button21"
		Me.Button21.Size = New System.Drawing.Size(42, 42)
		Me.Button21.TabIndex = 22
		Me.Button21.Text = "21"
		Me.Button21.UseVisualStyleBackColor = False
		'
		'Button22
		'
		Me.Button22.BackColor = System.Drawing.Color.Black
		Me.Button22.FlatAppearance.BorderSize = 0
		Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button22.ForeColor = System.Drawing.Color.White
		Me.Button22.Location = New System.Drawing.Point(14, 108)
		Me.Button22.Name = "Button22"
		Me.Button22.Size = New System.Drawing.Size(42, 42)
		Me.Button22.TabIndex = 23
		Me.Button22.Text = "22"
		Me.Button22.UseVisualStyleBackColor = False
		'
		'Button23
		'
		Me.Button23.BackColor = System.Drawing.Color.Black
		Me.Button23.FlatAppearance.BorderSize = 0
		Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button23.ForeColor = System.Drawing.Color.White
		Me.Button23.Location = New System.Drawing.Point(14, 60)
		Me.Button23.Name = "Button23"
		Me.Button23.Size = New System.Drawing.Size(42, 42)
		Me.Button23.TabIndex = 24
		Me.Button23.Text = "23"
		Me.Button23.UseVisualStyleBackColor = False
		'
		'_lblOrario
		'
		Me._lblOrario.BackColor = System.Drawing.Color.Blue
		Me._lblOrario.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblOrario.Location = New System.Drawing.Point(62, 108)
		Me._lblOrario.Name = "_lblOrario"
		Me._lblOrario.Size = New System.Drawing.Size(234, 90)
		Me._lblOrario.TabIndex = 25
		Me._lblOrario.Text = "00:00"
		Me._lblOrario.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'_pcb_00
		'
		Me._pcb_00.BackColor = System.Drawing.Color.Blue
		Me._pcb_00.Location = New System.Drawing.Point(87, 204)
		Me._pcb_00.Name = "_pcb_00"
		Me._pcb_00.Size = New System.Drawing.Size(42, 42)
		Me._pcb_00.TabIndex = 35
		Me._pcb_00.TabStop = False
		'
		'_pcb_15
		'
		Me._pcb_15.BackColor = System.Drawing.Color.Blue
		Me._pcb_15.Location = New System.Drawing.Point(135, 204)
		Me._pcb_15.Name = "_pcb_15"
		Me._pcb_15.Size = New System.Drawing.Size(42, 42)
		Me._pcb_15.TabIndex = 36
		Me._pcb_15.TabStop = False
		'
		'_pcb_30
		'
		Me._pcb_30.BackColor = System.Drawing.Color.Blue
		Me._pcb_30.Location = New System.Drawing.Point(183, 204)
		Me._pcb_30.Name = "_pcb_30"
		Me._pcb_30.Size = New System.Drawing.Size(42, 42)
		Me._pcb_30.TabIndex = 37
		Me._pcb_30.TabStop = False
		'
		'_pcb_45
		'
		Me._pcb_45.BackColor = System.Drawing.Color.Blue
		Me._pcb_45.Location = New System.Drawing.Point(231, 204)
		Me._pcb_45.Name = "_pcb_45"
		Me._pcb_45.Size = New System.Drawing.Size(42, 42)
		Me._pcb_45.TabIndex = 38
		Me._pcb_45.TabStop = False
		'
		'_pcbSole
		'
		Me._pcbSole.BackgroundImage = CType(resources.GetObject("_pcbSole.BackgroundImage"), System.Drawing.Image)
		Me._pcbSole.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me._pcbSole.Location = New System.Drawing.Point(254, 252)
		Me._pcbSole.Name = "_pcbSole"
		Me._pcbSole.Size = New System.Drawing.Size(42, 42)
		Me._pcbSole.TabIndex = 39
		Me._pcbSole.TabStop = False
		'
		'_pcbLuna
		'
		Me._pcbLuna.BackgroundImage = CType(resources.GetObject("_pcbLuna.BackgroundImage"), System.Drawing.Image)
		Me._pcbLuna.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me._pcbLuna.Location = New System.Drawing.Point(62, 60)
		Me._pcbLuna.Name = "_pcbLuna"
		Me._pcbLuna.Size = New System.Drawing.Size(42, 42)
		Me._pcbLuna.TabIndex = 40
		Me._pcbLuna.TabStop = False
		'
		'_btnAnnulla
		'
		Me._btnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
		Me._btnAnnulla.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
		Me._btnAnnulla.ForeColor = System.Drawing.Color.Blue
		Me._btnAnnulla.Location = New System.Drawing.Point(14, 354)
		Me._btnAnnulla.Name = "_btnAnnulla"
		Me._btnAnnulla.Size = New System.Drawing.Size(80, 40)
		Me._btnAnnulla.TabIndex = 151
		Me._btnAnnulla.Text = "ANNULLA"
		Me._btnAnnulla.UseVisualStyleBackColor = False
		'
		'_btnConferma
		'
		Me._btnConferma.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._btnConferma.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
		Me._btnConferma.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._btnConferma.Location = New System.Drawing.Point(264, 354)
		Me._btnConferma.Name = "_btnConferma"
		Me._btnConferma.Size = New System.Drawing.Size(80, 40)
		Me._btnConferma.TabIndex = 152
		Me._btnConferma.Text = "CONFERMA"
		Me._btnConferma.UseVisualStyleBackColor = False
		'
		'V020_CommonTimeSelector
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.Silver
		Me.ClientSize = New System.Drawing.Size(360, 404)
		Me.Controls.Add(Me._btnConferma)
		Me.Controls.Add(Me._btnAnnulla)
		Me.Controls.Add(Me._pcbLuna)
		Me.Controls.Add(Me._pcbSole)
		Me.Controls.Add(Me._pcb_45)
		Me.Controls.Add(Me._pcb_30)
		Me.Controls.Add(Me._pcb_15)
		Me.Controls.Add(Me._pcb_00)
		Me.Controls.Add(Me._lblOrario)
		Me.Controls.Add(Me.Button13)
		Me.Controls.Add(Me.Button14)
		Me.Controls.Add(Me.Button15)
		Me.Controls.Add(Me.Button16)
		Me.Controls.Add(Me.Button17)
		Me.Controls.Add(Me.Button18)
		Me.Controls.Add(Me.Button19)
		Me.Controls.Add(Me.Button20)
		Me.Controls.Add(Me.Button21)
		Me.Controls.Add(Me.Button22)
		Me.Controls.Add(Me.Button23)
		Me.Controls.Add(Me.Button12)
		Me.Controls.Add(Me.Button11)
		Me.Controls.Add(Me.Button10)
		Me.Controls.Add(Me.Button9)
		Me.Controls.Add(Me.Button8)
		Me.Controls.Add(Me.Button7)
		Me.Controls.Add(Me.Button6)
		Me.Controls.Add(Me.Button5)
		Me.Controls.Add(Me.Button4)
		Me.Controls.Add(Me.Button3)
		Me.Controls.Add(Me.Button2)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.Button0)
		Me.ForeColor = System.Drawing.Color.White
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.MaximizeBox = False
		Me.Name = "V020_CommonTimeSelector"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		CType(Me._pcb_00, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._pcb_15, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._pcb_30, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._pcb_45, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._pcbSole, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._pcbLuna, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents Button0 As System.Windows.Forms.Button
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents Button3 As System.Windows.Forms.Button
	Friend WithEvents Button4 As System.Windows.Forms.Button
	Friend WithEvents Button5 As System.Windows.Forms.Button
	Friend WithEvents Button6 As System.Windows.Forms.Button
	Friend WithEvents Button7 As System.Windows.Forms.Button
	Friend WithEvents Button8 As System.Windows.Forms.Button
	Friend WithEvents Button9 As System.Windows.Forms.Button
	Friend WithEvents Button10 As System.Windows.Forms.Button
	Friend WithEvents Button11 As System.Windows.Forms.Button
	Friend WithEvents Button12 As System.Windows.Forms.Button
	Friend WithEvents Button13 As System.Windows.Forms.Button
	Friend WithEvents Button14 As System.Windows.Forms.Button
	Friend WithEvents Button15 As System.Windows.Forms.Button
	Friend WithEvents Button16 As System.Windows.Forms.Button
	Friend WithEvents Button17 As System.Windows.Forms.Button
	Friend WithEvents Button18 As System.Windows.Forms.Button
	Friend WithEvents Button19 As System.Windows.Forms.Button
	Friend WithEvents Button20 As System.Windows.Forms.Button
	Friend WithEvents Button21 As System.Windows.Forms.Button
	Friend WithEvents Button22 As System.Windows.Forms.Button
	Friend WithEvents Button23 As System.Windows.Forms.Button
	Friend WithEvents _lblOrario As System.Windows.Forms.Label
	Friend WithEvents _pcb_00 As System.Windows.Forms.PictureBox
	Friend WithEvents _pcb_15 As System.Windows.Forms.PictureBox
	Friend WithEvents _pcb_30 As System.Windows.Forms.PictureBox
	Friend WithEvents _pcb_45 As System.Windows.Forms.PictureBox
	Friend WithEvents _pcbSole As System.Windows.Forms.PictureBox
	Friend WithEvents _pcbLuna As System.Windows.Forms.PictureBox
	Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
	Friend WithEvents _btnConferma As System.Windows.Forms.Button

End Class
