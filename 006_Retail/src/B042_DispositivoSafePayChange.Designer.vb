<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B042_DispositivoSafePayChange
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B042_DispositivoSafePayChange))
        Me._btnChiudi = New System.Windows.Forms.Button()
        Me._lblTotale = New System.Windows.Forms.Label()
        Me._btnEmetti = New System.Windows.Forms.Button()
        Me._lbl_1C = New System.Windows.Forms.Label()
        Me._lbl_2C = New System.Windows.Forms.Label()
        Me._lbl_5C = New System.Windows.Forms.Label()
        Me._lbl_10C = New System.Windows.Forms.Label()
        Me._lbl_20C = New System.Windows.Forms.Label()
        Me._lbl_50C = New System.Windows.Forms.Label()
        Me._lbl_500E = New System.Windows.Forms.Label()
        Me._lbl_50E = New System.Windows.Forms.Label()
        Me._lbl_5E = New System.Windows.Forms.Label()
        Me._lbl_100E = New System.Windows.Forms.Label()
        Me._lbl_10E = New System.Windows.Forms.Label()
        Me._lbl_200E = New System.Windows.Forms.Label()
        Me._lbl_20E = New System.Windows.Forms.Label()
        Me._lbl_1E = New System.Windows.Forms.Label()
        Me._lbl_2E = New System.Windows.Forms.Label()
        Me._btnCanc = New System.Windows.Forms.Button()
        Me._btnTastierino = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me._btnADD_500E = New System.Windows.Forms.Button()
        Me._btnADD_200E = New System.Windows.Forms.Button()
        Me._btnADD_100E = New System.Windows.Forms.Button()
        Me._btnADD_50E = New System.Windows.Forms.Button()
        Me._btnADD_20E = New System.Windows.Forms.Button()
        Me._btnADD_10E = New System.Windows.Forms.Button()
        Me._btnADD_2E = New System.Windows.Forms.Button()
        Me._btnADD_1E = New System.Windows.Forms.Button()
        Me._btnADD_50C = New System.Windows.Forms.Button()
        Me._btnADD_20C = New System.Windows.Forms.Button()
        Me._btnADD_10C = New System.Windows.Forms.Button()
        Me._btnADD_5C = New System.Windows.Forms.Button()
        Me._btnADD_2C = New System.Windows.Forms.Button()
        Me._btnADD_1C = New System.Windows.Forms.Button()
        Me._btnADD_5E = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(414, 293)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me._btnChiudi.TabIndex = 34
        Me._btnChiudi.Text = "CHIUDI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_lblTotale
        '
        Me._lblTotale.BackColor = System.Drawing.Color.Blue
        Me._lblTotale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotale.ForeColor = System.Drawing.Color.White
        Me._lblTotale.Location = New System.Drawing.Point(214, 9)
        Me._lblTotale.Name = "_lblTotale"
        Me._lblTotale.Size = New System.Drawing.Size(280, 41)
        Me._lblTotale.TabIndex = 0
        Me._lblTotale.Text = "0,00"
        Me._lblTotale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_btnEmetti
        '
        Me._btnEmetti.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._btnEmetti.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnEmetti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnEmetti.Location = New System.Drawing.Point(12, 293)
        Me._btnEmetti.Name = "_btnEmetti"
        Me._btnEmetti.Size = New System.Drawing.Size(80, 40)
        Me._btnEmetti.TabIndex = 31
        Me._btnEmetti.Text = "EMETTI"
        Me._btnEmetti.UseVisualStyleBackColor = False
        '
        '_lbl_1C
        '
        Me._lbl_1C.BackColor = System.Drawing.Color.White
        Me._lbl_1C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_1C.ForeColor = System.Drawing.Color.Black
        Me._lbl_1C.Location = New System.Drawing.Point(23, 231)
        Me._lbl_1C.Name = "_lbl_1C"
        Me._lbl_1C.Size = New System.Drawing.Size(42, 18)
        Me._lbl_1C.TabIndex = 16
        Me._lbl_1C.Text = "x1000"
        Me._lbl_1C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_2C
        '
        Me._lbl_2C.BackColor = System.Drawing.Color.White
        Me._lbl_2C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_2C.ForeColor = System.Drawing.Color.Black
        Me._lbl_2C.Location = New System.Drawing.Point(84, 231)
        Me._lbl_2C.Name = "_lbl_2C"
        Me._lbl_2C.Size = New System.Drawing.Size(42, 18)
        Me._lbl_2C.TabIndex = 18
        Me._lbl_2C.Text = "x1000"
        Me._lbl_2C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_5C
        '
        Me._lbl_5C.BackColor = System.Drawing.Color.White
        Me._lbl_5C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_5C.ForeColor = System.Drawing.Color.Black
        Me._lbl_5C.Location = New System.Drawing.Point(145, 231)
        Me._lbl_5C.Name = "_lbl_5C"
        Me._lbl_5C.Size = New System.Drawing.Size(42, 18)
        Me._lbl_5C.TabIndex = 20
        Me._lbl_5C.Text = "x1000"
        Me._lbl_5C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_10C
        '
        Me._lbl_10C.BackColor = System.Drawing.Color.White
        Me._lbl_10C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_10C.ForeColor = System.Drawing.Color.Black
        Me._lbl_10C.Location = New System.Drawing.Point(206, 231)
        Me._lbl_10C.Name = "_lbl_10C"
        Me._lbl_10C.Size = New System.Drawing.Size(42, 18)
        Me._lbl_10C.TabIndex = 22
        Me._lbl_10C.Text = "x1000"
        Me._lbl_10C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_20C
        '
        Me._lbl_20C.BackColor = System.Drawing.Color.White
        Me._lbl_20C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_20C.ForeColor = System.Drawing.Color.Black
        Me._lbl_20C.Location = New System.Drawing.Point(267, 231)
        Me._lbl_20C.Name = "_lbl_20C"
        Me._lbl_20C.Size = New System.Drawing.Size(42, 18)
        Me._lbl_20C.TabIndex = 24
        Me._lbl_20C.Text = "x1000"
        Me._lbl_20C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_50C
        '
        Me._lbl_50C.BackColor = System.Drawing.Color.White
        Me._lbl_50C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_50C.ForeColor = System.Drawing.Color.Black
        Me._lbl_50C.Location = New System.Drawing.Point(328, 231)
        Me._lbl_50C.Name = "_lbl_50C"
        Me._lbl_50C.Size = New System.Drawing.Size(42, 18)
        Me._lbl_50C.TabIndex = 26
        Me._lbl_50C.Text = "x1000"
        Me._lbl_50C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_500E
        '
        Me._lbl_500E.BackColor = System.Drawing.Color.White
        Me._lbl_500E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_500E.ForeColor = System.Drawing.Color.Black
        Me._lbl_500E.Location = New System.Drawing.Point(366, 109)
        Me._lbl_500E.Name = "_lbl_500E"
        Me._lbl_500E.Size = New System.Drawing.Size(42, 18)
        Me._lbl_500E.TabIndex = 8
        Me._lbl_500E.Text = "x1000"
        Me._lbl_500E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_50E
        '
        Me._lbl_50E.BackColor = System.Drawing.Color.White
        Me._lbl_50E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_50E.ForeColor = System.Drawing.Color.Black
        Me._lbl_50E.Location = New System.Drawing.Point(61, 109)
        Me._lbl_50E.Name = "_lbl_50E"
        Me._lbl_50E.Size = New System.Drawing.Size(42, 18)
        Me._lbl_50E.TabIndex = 2
        Me._lbl_50E.Text = "x1000"
        Me._lbl_50E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_5E
        '
        Me._lbl_5E.BackColor = System.Drawing.Color.White
        Me._lbl_5E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_5E.ForeColor = System.Drawing.Color.Black
        Me._lbl_5E.Location = New System.Drawing.Point(63, 170)
        Me._lbl_5E.Name = "_lbl_5E"
        Me._lbl_5E.Size = New System.Drawing.Size(42, 18)
        Me._lbl_5E.TabIndex = 10
        Me._lbl_5E.Text = "x1000"
        Me._lbl_5E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_100E
        '
        Me._lbl_100E.BackColor = System.Drawing.Color.White
        Me._lbl_100E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_100E.ForeColor = System.Drawing.Color.Black
        Me._lbl_100E.Location = New System.Drawing.Point(164, 109)
        Me._lbl_100E.Name = "_lbl_100E"
        Me._lbl_100E.Size = New System.Drawing.Size(42, 18)
        Me._lbl_100E.TabIndex = 4
        Me._lbl_100E.Text = "x1000"
        Me._lbl_100E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_10E
        '
        Me._lbl_10E.BackColor = System.Drawing.Color.White
        Me._lbl_10E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_10E.ForeColor = System.Drawing.Color.Black
        Me._lbl_10E.Location = New System.Drawing.Point(164, 170)
        Me._lbl_10E.Name = "_lbl_10E"
        Me._lbl_10E.Size = New System.Drawing.Size(42, 18)
        Me._lbl_10E.TabIndex = 12
        Me._lbl_10E.Text = "x1000"
        Me._lbl_10E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_200E
        '
        Me._lbl_200E.BackColor = System.Drawing.Color.White
        Me._lbl_200E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_200E.ForeColor = System.Drawing.Color.Black
        Me._lbl_200E.Location = New System.Drawing.Point(265, 109)
        Me._lbl_200E.Name = "_lbl_200E"
        Me._lbl_200E.Size = New System.Drawing.Size(42, 18)
        Me._lbl_200E.TabIndex = 6
        Me._lbl_200E.Text = "x1000"
        Me._lbl_200E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_20E
        '
        Me._lbl_20E.BackColor = System.Drawing.Color.White
        Me._lbl_20E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_20E.ForeColor = System.Drawing.Color.Black
        Me._lbl_20E.Location = New System.Drawing.Point(265, 170)
        Me._lbl_20E.Name = "_lbl_20E"
        Me._lbl_20E.Size = New System.Drawing.Size(42, 18)
        Me._lbl_20E.TabIndex = 14
        Me._lbl_20E.Text = "x1000"
        Me._lbl_20E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_1E
        '
        Me._lbl_1E.BackColor = System.Drawing.Color.White
        Me._lbl_1E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_1E.ForeColor = System.Drawing.Color.Black
        Me._lbl_1E.Location = New System.Drawing.Point(389, 231)
        Me._lbl_1E.Name = "_lbl_1E"
        Me._lbl_1E.Size = New System.Drawing.Size(42, 18)
        Me._lbl_1E.TabIndex = 28
        Me._lbl_1E.Text = "x1000"
        Me._lbl_1E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_2E
        '
        Me._lbl_2E.BackColor = System.Drawing.Color.White
        Me._lbl_2E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_2E.ForeColor = System.Drawing.Color.Black
        Me._lbl_2E.Location = New System.Drawing.Point(450, 231)
        Me._lbl_2E.Name = "_lbl_2E"
        Me._lbl_2E.Size = New System.Drawing.Size(42, 18)
        Me._lbl_2E.TabIndex = 30
        Me._lbl_2E.Text = "x1000"
        Me._lbl_2E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnCanc
        '
        Me._btnCanc.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnCanc.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCanc.ForeColor = System.Drawing.Color.Blue
        Me._btnCanc.Location = New System.Drawing.Point(351, 293)
        Me._btnCanc.Name = "_btnCanc"
        Me._btnCanc.Size = New System.Drawing.Size(57, 40)
        Me._btnCanc.TabIndex = 33
        Me._btnCanc.Text = "C"
        Me._btnCanc.UseVisualStyleBackColor = False
        '
        '_btnTastierino
        '
        Me._btnTastierino.BackColor = System.Drawing.Color.Blue
        Me._btnTastierino.BackgroundImage = CType(resources.GetObject("_btnTastierino.BackgroundImage"), System.Drawing.Image)
        Me._btnTastierino.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnTastierino.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnTastierino.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnTastierino.Location = New System.Drawing.Point(256, 293)
        Me._btnTastierino.Name = "_btnTastierino"
        Me._btnTastierino.Size = New System.Drawing.Size(89, 40)
        Me._btnTastierino.TabIndex = 32
        Me._btnTastierino.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(12, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(196, 41)
        Me.PictureBox1.TabIndex = 34
        Me.PictureBox1.TabStop = False
        '
        '_btnADD_500E
        '
        Me._btnADD_500E.BackColor = System.Drawing.Color.Silver
        Me._btnADD_500E.BackgroundImage = CType(resources.GetObject("_btnADD_500E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_500E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_500E.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_500E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_500E.Location = New System.Drawing.Point(315, 74)
        Me._btnADD_500E.Name = "_btnADD_500E"
        Me._btnADD_500E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_500E.TabIndex = 7
        Me._btnADD_500E.UseVisualStyleBackColor = False
        '
        '_btnADD_200E
        '
        Me._btnADD_200E.BackColor = System.Drawing.Color.Silver
        Me._btnADD_200E.BackgroundImage = CType(resources.GetObject("_btnADD_200E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_200E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_200E.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_200E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_200E.Location = New System.Drawing.Point(214, 74)
        Me._btnADD_200E.Name = "_btnADD_200E"
        Me._btnADD_200E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_200E.TabIndex = 5
        Me._btnADD_200E.UseVisualStyleBackColor = False
        '
        '_btnADD_100E
        '
        Me._btnADD_100E.BackColor = System.Drawing.Color.Silver
        Me._btnADD_100E.BackgroundImage = CType(resources.GetObject("_btnADD_100E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_100E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_100E.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_100E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_100E.Location = New System.Drawing.Point(113, 74)
        Me._btnADD_100E.Name = "_btnADD_100E"
        Me._btnADD_100E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_100E.TabIndex = 3
        Me._btnADD_100E.UseVisualStyleBackColor = False
        '
        '_btnADD_50E
        '
        Me._btnADD_50E.BackColor = System.Drawing.Color.Silver
        Me._btnADD_50E.BackgroundImage = CType(resources.GetObject("_btnADD_50E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_50E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_50E.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_50E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_50E.Location = New System.Drawing.Point(12, 74)
        Me._btnADD_50E.Name = "_btnADD_50E"
        Me._btnADD_50E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_50E.TabIndex = 1
        Me._btnADD_50E.UseVisualStyleBackColor = False
        '
        '_btnADD_20E
        '
        Me._btnADD_20E.BackColor = System.Drawing.Color.Silver
        Me._btnADD_20E.BackgroundImage = CType(resources.GetObject("_btnADD_20E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_20E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_20E.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_20E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_20E.Location = New System.Drawing.Point(214, 135)
        Me._btnADD_20E.Name = "_btnADD_20E"
        Me._btnADD_20E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_20E.TabIndex = 13
        Me._btnADD_20E.UseVisualStyleBackColor = False
        '
        '_btnADD_10E
        '
        Me._btnADD_10E.BackColor = System.Drawing.Color.Silver
        Me._btnADD_10E.BackgroundImage = CType(resources.GetObject("_btnADD_10E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_10E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_10E.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_10E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_10E.Location = New System.Drawing.Point(113, 135)
        Me._btnADD_10E.Name = "_btnADD_10E"
        Me._btnADD_10E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_10E.TabIndex = 11
        Me._btnADD_10E.UseVisualStyleBackColor = False
        '
        '_btnADD_2E
        '
        Me._btnADD_2E.BackColor = System.Drawing.Color.Silver
        Me._btnADD_2E.BackgroundImage = CType(resources.GetObject("_btnADD_2E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_2E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_2E.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_2E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_2E.Location = New System.Drawing.Point(439, 196)
        Me._btnADD_2E.Name = "_btnADD_2E"
        Me._btnADD_2E.Size = New System.Drawing.Size(55, 55)
        Me._btnADD_2E.TabIndex = 29
        Me._btnADD_2E.UseVisualStyleBackColor = False
        '
        '_btnADD_1E
        '
        Me._btnADD_1E.BackColor = System.Drawing.Color.Silver
        Me._btnADD_1E.BackgroundImage = CType(resources.GetObject("_btnADD_1E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_1E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_1E.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_1E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_1E.Location = New System.Drawing.Point(378, 196)
        Me._btnADD_1E.Name = "_btnADD_1E"
        Me._btnADD_1E.Size = New System.Drawing.Size(55, 55)
        Me._btnADD_1E.TabIndex = 27
        Me._btnADD_1E.UseVisualStyleBackColor = False
        '
        '_btnADD_50C
        '
        Me._btnADD_50C.BackColor = System.Drawing.Color.Silver
        Me._btnADD_50C.BackgroundImage = CType(resources.GetObject("_btnADD_50C.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_50C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_50C.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_50C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_50C.Location = New System.Drawing.Point(317, 196)
        Me._btnADD_50C.Name = "_btnADD_50C"
        Me._btnADD_50C.Size = New System.Drawing.Size(55, 55)
        Me._btnADD_50C.TabIndex = 25
        Me._btnADD_50C.UseVisualStyleBackColor = False
        '
        '_btnADD_20C
        '
        Me._btnADD_20C.BackColor = System.Drawing.Color.Silver
        Me._btnADD_20C.BackgroundImage = CType(resources.GetObject("_btnADD_20C.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_20C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_20C.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_20C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_20C.Location = New System.Drawing.Point(256, 196)
        Me._btnADD_20C.Name = "_btnADD_20C"
        Me._btnADD_20C.Size = New System.Drawing.Size(55, 55)
        Me._btnADD_20C.TabIndex = 23
        Me._btnADD_20C.UseVisualStyleBackColor = False
        '
        '_btnADD_10C
        '
        Me._btnADD_10C.BackColor = System.Drawing.Color.Silver
        Me._btnADD_10C.BackgroundImage = CType(resources.GetObject("_btnADD_10C.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_10C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_10C.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_10C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_10C.Location = New System.Drawing.Point(195, 196)
        Me._btnADD_10C.Name = "_btnADD_10C"
        Me._btnADD_10C.Size = New System.Drawing.Size(55, 55)
        Me._btnADD_10C.TabIndex = 21
        Me._btnADD_10C.UseVisualStyleBackColor = False
        '
        '_btnADD_5C
        '
        Me._btnADD_5C.BackColor = System.Drawing.Color.Silver
        Me._btnADD_5C.BackgroundImage = CType(resources.GetObject("_btnADD_5C.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_5C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_5C.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_5C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_5C.Location = New System.Drawing.Point(134, 196)
        Me._btnADD_5C.Name = "_btnADD_5C"
        Me._btnADD_5C.Size = New System.Drawing.Size(55, 55)
        Me._btnADD_5C.TabIndex = 19
        Me._btnADD_5C.UseVisualStyleBackColor = False
        '
        '_btnADD_2C
        '
        Me._btnADD_2C.BackColor = System.Drawing.Color.Silver
        Me._btnADD_2C.BackgroundImage = CType(resources.GetObject("_btnADD_2C.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_2C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_2C.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_2C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_2C.Location = New System.Drawing.Point(73, 196)
        Me._btnADD_2C.Name = "_btnADD_2C"
        Me._btnADD_2C.Size = New System.Drawing.Size(55, 55)
        Me._btnADD_2C.TabIndex = 17
        Me._btnADD_2C.UseVisualStyleBackColor = False
        '
        '_btnADD_1C
        '
        Me._btnADD_1C.BackColor = System.Drawing.Color.Silver
        Me._btnADD_1C.BackgroundImage = CType(resources.GetObject("_btnADD_1C.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_1C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_1C.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_1C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_1C.Location = New System.Drawing.Point(12, 196)
        Me._btnADD_1C.Name = "_btnADD_1C"
        Me._btnADD_1C.Size = New System.Drawing.Size(55, 55)
        Me._btnADD_1C.TabIndex = 15
        Me._btnADD_1C.UseVisualStyleBackColor = False
        '
        '_btnADD_5E
        '
        Me._btnADD_5E.BackColor = System.Drawing.Color.Silver
        Me._btnADD_5E.BackgroundImage = CType(resources.GetObject("_btnADD_5E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_5E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_5E.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_5E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_5E.Location = New System.Drawing.Point(12, 135)
        Me._btnADD_5E.Name = "_btnADD_5E"
        Me._btnADD_5E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_5E.TabIndex = 9
        Me._btnADD_5E.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button10.BackgroundImage = CType(resources.GetObject("Button10.BackgroundImage"), System.Drawing.Image)
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Location = New System.Drawing.Point(444, 133)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(95, 55)
        Me.Button10.TabIndex = 84
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button7.BackgroundImage = CType(resources.GetObject("Button7.BackgroundImage"), System.Drawing.Image)
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Location = New System.Drawing.Point(484, 194)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(55, 55)
        Me.Button7.TabIndex = 81
        Me.Button7.UseVisualStyleBackColor = False
        '
        'B042_DispositivoSafePayChange
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(506, 345)
        Me.Controls.Add(Me._btnTastierino)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me._btnCanc)
        Me.Controls.Add(Me._lbl_2E)
        Me.Controls.Add(Me._lbl_1E)
        Me.Controls.Add(Me._lbl_20E)
        Me.Controls.Add(Me._lbl_200E)
        Me.Controls.Add(Me._lbl_10E)
        Me.Controls.Add(Me._lbl_100E)
        Me.Controls.Add(Me._lbl_5E)
        Me.Controls.Add(Me._lbl_50E)
        Me.Controls.Add(Me._lbl_500E)
        Me.Controls.Add(Me._lbl_50C)
        Me.Controls.Add(Me._lbl_20C)
        Me.Controls.Add(Me._lbl_10C)
        Me.Controls.Add(Me._lbl_5C)
        Me.Controls.Add(Me._lbl_2C)
        Me.Controls.Add(Me._lbl_1C)
        Me.Controls.Add(Me._btnEmetti)
        Me.Controls.Add(Me._lblTotale)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._btnADD_500E)
        Me.Controls.Add(Me._btnADD_200E)
        Me.Controls.Add(Me._btnADD_100E)
        Me.Controls.Add(Me._btnADD_50E)
        Me.Controls.Add(Me._btnADD_20E)
        Me.Controls.Add(Me._btnADD_10E)
        Me.Controls.Add(Me._btnADD_2E)
        Me.Controls.Add(Me._btnADD_1E)
        Me.Controls.Add(Me._btnADD_50C)
        Me.Controls.Add(Me._btnADD_20C)
        Me.Controls.Add(Me._btnADD_10C)
        Me.Controls.Add(Me._btnADD_5C)
        Me.Controls.Add(Me._btnADD_2C)
        Me.Controls.Add(Me._btnADD_1C)
        Me.Controls.Add(Me._btnADD_5E)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "B042_DispositivoSafePayChange"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _btnADD_5E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_1C As System.Windows.Forms.Button
    Friend WithEvents _btnADD_2C As System.Windows.Forms.Button
    Friend WithEvents _btnADD_5C As System.Windows.Forms.Button
    Friend WithEvents _btnADD_10C As System.Windows.Forms.Button
    Friend WithEvents _btnADD_20C As System.Windows.Forms.Button
    Friend WithEvents _btnADD_50C As System.Windows.Forms.Button
    Friend WithEvents _btnADD_1E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_2E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_10E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_20E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_50E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_100E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_200E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_500E As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _lblTotale As System.Windows.Forms.Label
    Friend WithEvents _btnEmetti As System.Windows.Forms.Button
    Friend WithEvents _lbl_1C As System.Windows.Forms.Label
    Friend WithEvents _lbl_2C As System.Windows.Forms.Label
    Friend WithEvents _lbl_5C As System.Windows.Forms.Label
    Friend WithEvents _lbl_10C As System.Windows.Forms.Label
    Friend WithEvents _lbl_20C As System.Windows.Forms.Label
    Friend WithEvents _lbl_50C As System.Windows.Forms.Label
    Friend WithEvents _lbl_500E As System.Windows.Forms.Label
    Friend WithEvents _lbl_50E As System.Windows.Forms.Label
    Friend WithEvents _lbl_5E As System.Windows.Forms.Label
    Friend WithEvents _lbl_100E As System.Windows.Forms.Label
    Friend WithEvents _lbl_10E As System.Windows.Forms.Label
    Friend WithEvents _lbl_200E As System.Windows.Forms.Label
    Friend WithEvents _lbl_20E As System.Windows.Forms.Label
    Friend WithEvents _lbl_1E As System.Windows.Forms.Label
    Friend WithEvents _lbl_2E As System.Windows.Forms.Label
    Friend WithEvents _btnCanc As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents _btnTastierino As System.Windows.Forms.Button
End Class
