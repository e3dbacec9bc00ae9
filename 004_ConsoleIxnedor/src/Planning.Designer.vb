Partial Class Planning
    Inherits System.Windows.Forms.UserControl

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me._panel01 = New System.Windows.Forms.Panel
        Me._pcbM01G28 = New System.Windows.Forms.PictureBox
        Me._pcbM01G16 = New System.Windows.Forms.PictureBox
        Me._pcbM01G30 = New System.Windows.Forms.PictureBox
        Me._pcbM01G12 = New System.Windows.Forms.PictureBox
        Me._pcbM01G31 = New System.Windows.Forms.PictureBox
        Me._pcbM01G14 = New System.Windows.Forms.PictureBox
        Me._pcbM01G26 = New System.Windows.Forms.PictureBox
        Me._pcbM01G15 = New System.Windows.Forms.PictureBox
        Me._pcbM01G29 = New System.Windows.Forms.PictureBox
        Me._pcbM01G10 = New System.Windows.Forms.PictureBox
        Me._pcbM01G27 = New System.Windows.Forms.PictureBox
        Me._pcbM01G13 = New System.Windows.Forms.PictureBox
        Me._pcbM01G25 = New System.Windows.Forms.PictureBox
        Me._pcbM01G11 = New System.Windows.Forms.PictureBox
        Me._pcbM01G24 = New System.Windows.Forms.PictureBox
        Me._pcbM01G09 = New System.Windows.Forms.PictureBox
        Me._pcbM01G20 = New System.Windows.Forms.PictureBox
        Me._pcbM01G08 = New System.Windows.Forms.PictureBox
        Me._pcbM01G22 = New System.Windows.Forms.PictureBox
        Me._pcbM01G04 = New System.Windows.Forms.PictureBox
        Me._pcbM01G23 = New System.Windows.Forms.PictureBox
        Me._pcbM01G06 = New System.Windows.Forms.PictureBox
        Me._pcbM01G18 = New System.Windows.Forms.PictureBox
        Me._pcbM01G07 = New System.Windows.Forms.PictureBox
        Me._pcbM01G21 = New System.Windows.Forms.PictureBox
        Me._pcbM01G02 = New System.Windows.Forms.PictureBox
        Me._pcbM01G19 = New System.Windows.Forms.PictureBox
        Me._pcbM01G05 = New System.Windows.Forms.PictureBox
        Me._pcbM01G17 = New System.Windows.Forms.PictureBox
        Me._pcbM01G03 = New System.Windows.Forms.PictureBox
        Me._pcbM01G01 = New System.Windows.Forms.PictureBox
        Me._bnUp = New System.Windows.Forms.Button
        Me._bnDown = New System.Windows.Forms.Button
        Me._lbl01 = New System.Windows.Forms.Label
        Me._lbl02 = New System.Windows.Forms.Label
        Me._lbl03 = New System.Windows.Forms.Label
        Me._lbl04 = New System.Windows.Forms.Label
        Me._lbl05 = New System.Windows.Forms.Label
        Me._lbl06 = New System.Windows.Forms.Label
        Me._lbl07 = New System.Windows.Forms.Label
        Me._lbl14 = New System.Windows.Forms.Label
        Me._lbl13 = New System.Windows.Forms.Label
        Me._lbl12 = New System.Windows.Forms.Label
        Me._lbl11 = New System.Windows.Forms.Label
        Me._lbl10 = New System.Windows.Forms.Label
        Me._lbl09 = New System.Windows.Forms.Label
        Me._lbl08 = New System.Windows.Forms.Label
        Me._lbl21 = New System.Windows.Forms.Label
        Me._lbl20 = New System.Windows.Forms.Label
        Me._lbl19 = New System.Windows.Forms.Label
        Me._lbl18 = New System.Windows.Forms.Label
        Me._lbl17 = New System.Windows.Forms.Label
        Me._lbl16 = New System.Windows.Forms.Label
        Me._lbl15 = New System.Windows.Forms.Label
        Me._lbl28 = New System.Windows.Forms.Label
        Me._lbl27 = New System.Windows.Forms.Label
        Me._lbl26 = New System.Windows.Forms.Label
        Me._lbl25 = New System.Windows.Forms.Label
        Me._lbl24 = New System.Windows.Forms.Label
        Me._lbl23 = New System.Windows.Forms.Label
        Me._lbl22 = New System.Windows.Forms.Label
        Me._lbl31 = New System.Windows.Forms.Label
        Me._lbl30 = New System.Windows.Forms.Label
        Me._lbl29 = New System.Windows.Forms.Label
        Me._panel02 = New System.Windows.Forms.Panel
        Me._pcbM02G28 = New System.Windows.Forms.PictureBox
        Me._pcbM02G16 = New System.Windows.Forms.PictureBox
        Me._pcbM02G30 = New System.Windows.Forms.PictureBox
        Me._pcbM02G12 = New System.Windows.Forms.PictureBox
        Me._pcbM02G31 = New System.Windows.Forms.PictureBox
        Me._pcbM02G14 = New System.Windows.Forms.PictureBox
        Me._pcbM02G26 = New System.Windows.Forms.PictureBox
        Me._pcbM02G15 = New System.Windows.Forms.PictureBox
        Me._pcbM02G29 = New System.Windows.Forms.PictureBox
        Me._pcbM02G10 = New System.Windows.Forms.PictureBox
        Me._pcbM02G27 = New System.Windows.Forms.PictureBox
        Me._pcbM02G13 = New System.Windows.Forms.PictureBox
        Me._pcbM02G25 = New System.Windows.Forms.PictureBox
        Me._pcbM02G11 = New System.Windows.Forms.PictureBox
        Me._pcbM02G24 = New System.Windows.Forms.PictureBox
        Me._pcbM02G09 = New System.Windows.Forms.PictureBox
        Me._pcbM02G20 = New System.Windows.Forms.PictureBox
        Me._pcbM02G08 = New System.Windows.Forms.PictureBox
        Me._pcbM02G22 = New System.Windows.Forms.PictureBox
        Me._pcbM02G04 = New System.Windows.Forms.PictureBox
        Me._pcbM02G23 = New System.Windows.Forms.PictureBox
        Me._pcbM02G06 = New System.Windows.Forms.PictureBox
        Me._pcbM02G18 = New System.Windows.Forms.PictureBox
        Me._pcbM02G07 = New System.Windows.Forms.PictureBox
        Me._pcbM02G21 = New System.Windows.Forms.PictureBox
        Me._pcbM02G02 = New System.Windows.Forms.PictureBox
        Me._pcbM02G19 = New System.Windows.Forms.PictureBox
        Me._pcbM02G05 = New System.Windows.Forms.PictureBox
        Me._pcbM02G17 = New System.Windows.Forms.PictureBox
        Me._pcbM02G03 = New System.Windows.Forms.PictureBox
        Me._pcbM02G01 = New System.Windows.Forms.PictureBox
        Me._panel03 = New System.Windows.Forms.Panel
        Me._pcbM03G28 = New System.Windows.Forms.PictureBox
        Me._pcbM03G16 = New System.Windows.Forms.PictureBox
        Me._pcbM03G30 = New System.Windows.Forms.PictureBox
        Me._pcbM03G12 = New System.Windows.Forms.PictureBox
        Me._pcbM03G31 = New System.Windows.Forms.PictureBox
        Me._pcbM03G14 = New System.Windows.Forms.PictureBox
        Me._pcbM03G26 = New System.Windows.Forms.PictureBox
        Me._pcbM03G15 = New System.Windows.Forms.PictureBox
        Me._pcbM03G29 = New System.Windows.Forms.PictureBox
        Me._pcbM03G10 = New System.Windows.Forms.PictureBox
        Me._pcbM03G27 = New System.Windows.Forms.PictureBox
        Me._pcbM03G13 = New System.Windows.Forms.PictureBox
        Me._pcbM03G25 = New System.Windows.Forms.PictureBox
        Me._pcbM03G11 = New System.Windows.Forms.PictureBox
        Me._pcbM03G24 = New System.Windows.Forms.PictureBox
        Me._pcbM03G09 = New System.Windows.Forms.PictureBox
        Me._pcbM03G20 = New System.Windows.Forms.PictureBox
        Me._pcbM03G08 = New System.Windows.Forms.PictureBox
        Me._pcbM03G22 = New System.Windows.Forms.PictureBox
        Me._pcbM03G04 = New System.Windows.Forms.PictureBox
        Me._pcbM03G23 = New System.Windows.Forms.PictureBox
        Me._pcbM03G06 = New System.Windows.Forms.PictureBox
        Me._pcbM03G18 = New System.Windows.Forms.PictureBox
        Me._pcbM03G07 = New System.Windows.Forms.PictureBox
        Me._pcbM03G21 = New System.Windows.Forms.PictureBox
        Me._pcbM03G02 = New System.Windows.Forms.PictureBox
        Me._pcbM03G19 = New System.Windows.Forms.PictureBox
        Me._pcbM03G05 = New System.Windows.Forms.PictureBox
        Me._pcbM03G17 = New System.Windows.Forms.PictureBox
        Me._pcbM03G03 = New System.Windows.Forms.PictureBox
        Me._pcbM03G01 = New System.Windows.Forms.PictureBox
        Me._panel04 = New System.Windows.Forms.Panel
        Me._pcbM04G28 = New System.Windows.Forms.PictureBox
        Me._pcbM04G16 = New System.Windows.Forms.PictureBox
        Me._pcbM04G30 = New System.Windows.Forms.PictureBox
        Me._pcbM04G12 = New System.Windows.Forms.PictureBox
        Me._pcbM04G31 = New System.Windows.Forms.PictureBox
        Me._pcbM04G14 = New System.Windows.Forms.PictureBox
        Me._pcbM04G26 = New System.Windows.Forms.PictureBox
        Me._pcbM04G15 = New System.Windows.Forms.PictureBox
        Me._pcbM04G29 = New System.Windows.Forms.PictureBox
        Me._pcbM04G10 = New System.Windows.Forms.PictureBox
        Me._pcbM04G27 = New System.Windows.Forms.PictureBox
        Me._pcbM04G13 = New System.Windows.Forms.PictureBox
        Me._pcbM04G25 = New System.Windows.Forms.PictureBox
        Me._pcbM04G11 = New System.Windows.Forms.PictureBox
        Me._pcbM04G24 = New System.Windows.Forms.PictureBox
        Me._pcbM04G09 = New System.Windows.Forms.PictureBox
        Me._pcbM04G20 = New System.Windows.Forms.PictureBox
        Me._pcbM04G08 = New System.Windows.Forms.PictureBox
        Me._pcbM04G22 = New System.Windows.Forms.PictureBox
        Me._pcbM04G04 = New System.Windows.Forms.PictureBox
        Me._pcbM04G23 = New System.Windows.Forms.PictureBox
        Me._pcbM04G06 = New System.Windows.Forms.PictureBox
        Me._pcbM04G18 = New System.Windows.Forms.PictureBox
        Me._pcbM04G07 = New System.Windows.Forms.PictureBox
        Me._pcbM04G21 = New System.Windows.Forms.PictureBox
        Me._pcbM04G02 = New System.Windows.Forms.PictureBox
        Me._pcbM04G19 = New System.Windows.Forms.PictureBox
        Me._pcbM04G05 = New System.Windows.Forms.PictureBox
        Me._pcbM04G17 = New System.Windows.Forms.PictureBox
        Me._pcbM04G03 = New System.Windows.Forms.PictureBox
        Me._pcbM04G01 = New System.Windows.Forms.PictureBox
        Me._lblMese01 = New System.Windows.Forms.Label
        Me._lblMese02 = New System.Windows.Forms.Label
        Me._lblMese03 = New System.Windows.Forms.Label
        Me._lblMese04 = New System.Windows.Forms.Label
        Me.orologio = New System.Windows.Forms.Timer(Me.components)
        Me._panel01.SuspendLayout()
        CType(Me._pcbM01G28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM01G01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._panel02.SuspendLayout()
        CType(Me._pcbM02G28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM02G01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._panel03.SuspendLayout()
        CType(Me._pcbM03G28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM03G01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._panel04.SuspendLayout()
        CType(Me._pcbM04G28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbM04G01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_panel01
        '
        Me._panel01.Controls.Add(Me._pcbM01G28)
        Me._panel01.Controls.Add(Me._pcbM01G16)
        Me._panel01.Controls.Add(Me._pcbM01G30)
        Me._panel01.Controls.Add(Me._pcbM01G12)
        Me._panel01.Controls.Add(Me._pcbM01G31)
        Me._panel01.Controls.Add(Me._pcbM01G14)
        Me._panel01.Controls.Add(Me._pcbM01G26)
        Me._panel01.Controls.Add(Me._pcbM01G15)
        Me._panel01.Controls.Add(Me._pcbM01G29)
        Me._panel01.Controls.Add(Me._pcbM01G10)
        Me._panel01.Controls.Add(Me._pcbM01G27)
        Me._panel01.Controls.Add(Me._pcbM01G13)
        Me._panel01.Controls.Add(Me._pcbM01G25)
        Me._panel01.Controls.Add(Me._pcbM01G11)
        Me._panel01.Controls.Add(Me._pcbM01G24)
        Me._panel01.Controls.Add(Me._pcbM01G09)
        Me._panel01.Controls.Add(Me._pcbM01G20)
        Me._panel01.Controls.Add(Me._pcbM01G08)
        Me._panel01.Controls.Add(Me._pcbM01G22)
        Me._panel01.Controls.Add(Me._pcbM01G04)
        Me._panel01.Controls.Add(Me._pcbM01G23)
        Me._panel01.Controls.Add(Me._pcbM01G06)
        Me._panel01.Controls.Add(Me._pcbM01G18)
        Me._panel01.Controls.Add(Me._pcbM01G07)
        Me._panel01.Controls.Add(Me._pcbM01G21)
        Me._panel01.Controls.Add(Me._pcbM01G02)
        Me._panel01.Controls.Add(Me._pcbM01G19)
        Me._panel01.Controls.Add(Me._pcbM01G05)
        Me._panel01.Controls.Add(Me._pcbM01G17)
        Me._panel01.Controls.Add(Me._pcbM01G03)
        Me._panel01.Controls.Add(Me._pcbM01G01)
        Me._panel01.Location = New System.Drawing.Point(24, 19)
        Me._panel01.Name = "_panel01"
        Me._panel01.Size = New System.Drawing.Size(744, 20)
        Me._panel01.TabIndex = 4
        '
        '_pcbM01G28
        '
        Me._pcbM01G28.Location = New System.Drawing.Point(646, 0)
        Me._pcbM01G28.Name = "_pcbM01G28"
        Me._pcbM01G28.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G28.TabIndex = 74
        Me._pcbM01G28.TabStop = False
        '
        '_pcbM01G16
        '
        Me._pcbM01G16.Location = New System.Drawing.Point(359, 0)
        Me._pcbM01G16.Name = "_pcbM01G16"
        Me._pcbM01G16.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G16.TabIndex = 63
        Me._pcbM01G16.TabStop = False
        '
        '_pcbM01G30
        '
        Me._pcbM01G30.Location = New System.Drawing.Point(694, 0)
        Me._pcbM01G30.Name = "_pcbM01G30"
        Me._pcbM01G30.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G30.TabIndex = 76
        Me._pcbM01G30.TabStop = False
        '
        '_pcbM01G12
        '
        Me._pcbM01G12.Location = New System.Drawing.Point(263, 0)
        Me._pcbM01G12.Name = "_pcbM01G12"
        Me._pcbM01G12.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G12.TabIndex = 59
        Me._pcbM01G12.TabStop = False
        '
        '_pcbM01G31
        '
        Me._pcbM01G31.Location = New System.Drawing.Point(718, 0)
        Me._pcbM01G31.Name = "_pcbM01G31"
        Me._pcbM01G31.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G31.TabIndex = 77
        Me._pcbM01G31.TabStop = False
        '
        '_pcbM01G14
        '
        Me._pcbM01G14.Location = New System.Drawing.Point(311, 0)
        Me._pcbM01G14.Name = "_pcbM01G14"
        Me._pcbM01G14.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G14.TabIndex = 61
        Me._pcbM01G14.TabStop = False
        '
        '_pcbM01G26
        '
        Me._pcbM01G26.Location = New System.Drawing.Point(599, 0)
        Me._pcbM01G26.Name = "_pcbM01G26"
        Me._pcbM01G26.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G26.TabIndex = 72
        Me._pcbM01G26.TabStop = False
        '
        '_pcbM01G15
        '
        Me._pcbM01G15.Location = New System.Drawing.Point(335, 0)
        Me._pcbM01G15.Name = "_pcbM01G15"
        Me._pcbM01G15.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G15.TabIndex = 62
        Me._pcbM01G15.TabStop = False
        '
        '_pcbM01G29
        '
        Me._pcbM01G29.Location = New System.Drawing.Point(670, 0)
        Me._pcbM01G29.Name = "_pcbM01G29"
        Me._pcbM01G29.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G29.TabIndex = 75
        Me._pcbM01G29.TabStop = False
        '
        '_pcbM01G10
        '
        Me._pcbM01G10.Location = New System.Drawing.Point(216, 0)
        Me._pcbM01G10.Name = "_pcbM01G10"
        Me._pcbM01G10.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G10.TabIndex = 57
        Me._pcbM01G10.TabStop = False
        '
        '_pcbM01G27
        '
        Me._pcbM01G27.Location = New System.Drawing.Point(622, 0)
        Me._pcbM01G27.Name = "_pcbM01G27"
        Me._pcbM01G27.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G27.TabIndex = 73
        Me._pcbM01G27.TabStop = False
        '
        '_pcbM01G13
        '
        Me._pcbM01G13.Location = New System.Drawing.Point(287, 0)
        Me._pcbM01G13.Name = "_pcbM01G13"
        Me._pcbM01G13.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G13.TabIndex = 60
        Me._pcbM01G13.TabStop = False
        '
        '_pcbM01G25
        '
        Me._pcbM01G25.Location = New System.Drawing.Point(575, 0)
        Me._pcbM01G25.Name = "_pcbM01G25"
        Me._pcbM01G25.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G25.TabIndex = 71
        Me._pcbM01G25.TabStop = False
        '
        '_pcbM01G11
        '
        Me._pcbM01G11.Location = New System.Drawing.Point(239, 0)
        Me._pcbM01G11.Name = "_pcbM01G11"
        Me._pcbM01G11.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G11.TabIndex = 58
        Me._pcbM01G11.TabStop = False
        '
        '_pcbM01G24
        '
        Me._pcbM01G24.Location = New System.Drawing.Point(551, 0)
        Me._pcbM01G24.Name = "_pcbM01G24"
        Me._pcbM01G24.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G24.TabIndex = 70
        Me._pcbM01G24.TabStop = False
        '
        '_pcbM01G09
        '
        Me._pcbM01G09.Location = New System.Drawing.Point(192, 0)
        Me._pcbM01G09.Name = "_pcbM01G09"
        Me._pcbM01G09.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G09.TabIndex = 56
        Me._pcbM01G09.TabStop = False
        '
        '_pcbM01G20
        '
        Me._pcbM01G20.Location = New System.Drawing.Point(455, 0)
        Me._pcbM01G20.Name = "_pcbM01G20"
        Me._pcbM01G20.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G20.TabIndex = 66
        Me._pcbM01G20.TabStop = False
        '
        '_pcbM01G08
        '
        Me._pcbM01G08.Location = New System.Drawing.Point(168, 0)
        Me._pcbM01G08.Name = "_pcbM01G08"
        Me._pcbM01G08.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G08.TabIndex = 55
        Me._pcbM01G08.TabStop = False
        '
        '_pcbM01G22
        '
        Me._pcbM01G22.Location = New System.Drawing.Point(503, 0)
        Me._pcbM01G22.Name = "_pcbM01G22"
        Me._pcbM01G22.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G22.TabIndex = 68
        Me._pcbM01G22.TabStop = False
        '
        '_pcbM01G04
        '
        Me._pcbM01G04.Location = New System.Drawing.Point(72, 0)
        Me._pcbM01G04.Name = "_pcbM01G04"
        Me._pcbM01G04.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G04.TabIndex = 51
        Me._pcbM01G04.TabStop = False
        '
        '_pcbM01G23
        '
        Me._pcbM01G23.Location = New System.Drawing.Point(527, 0)
        Me._pcbM01G23.Name = "_pcbM01G23"
        Me._pcbM01G23.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G23.TabIndex = 69
        Me._pcbM01G23.TabStop = False
        '
        '_pcbM01G06
        '
        Me._pcbM01G06.Location = New System.Drawing.Point(120, 0)
        Me._pcbM01G06.Name = "_pcbM01G06"
        Me._pcbM01G06.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G06.TabIndex = 53
        Me._pcbM01G06.TabStop = False
        '
        '_pcbM01G18
        '
        Me._pcbM01G18.Location = New System.Drawing.Point(407, 0)
        Me._pcbM01G18.Name = "_pcbM01G18"
        Me._pcbM01G18.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G18.TabIndex = 64
        Me._pcbM01G18.TabStop = False
        '
        '_pcbM01G07
        '
        Me._pcbM01G07.Location = New System.Drawing.Point(144, 0)
        Me._pcbM01G07.Name = "_pcbM01G07"
        Me._pcbM01G07.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G07.TabIndex = 54
        Me._pcbM01G07.TabStop = False
        '
        '_pcbM01G21
        '
        Me._pcbM01G21.Location = New System.Drawing.Point(479, 0)
        Me._pcbM01G21.Name = "_pcbM01G21"
        Me._pcbM01G21.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G21.TabIndex = 67
        Me._pcbM01G21.TabStop = False
        '
        '_pcbM01G02
        '
        Me._pcbM01G02.Location = New System.Drawing.Point(24, 0)
        Me._pcbM01G02.Name = "_pcbM01G02"
        Me._pcbM01G02.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G02.TabIndex = 49
        Me._pcbM01G02.TabStop = False
        '
        '_pcbM01G19
        '
        Me._pcbM01G19.Location = New System.Drawing.Point(431, 0)
        Me._pcbM01G19.Name = "_pcbM01G19"
        Me._pcbM01G19.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G19.TabIndex = 65
        Me._pcbM01G19.TabStop = False
        '
        '_pcbM01G05
        '
        Me._pcbM01G05.Location = New System.Drawing.Point(96, 0)
        Me._pcbM01G05.Name = "_pcbM01G05"
        Me._pcbM01G05.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G05.TabIndex = 52
        Me._pcbM01G05.TabStop = False
        '
        '_pcbM01G17
        '
        Me._pcbM01G17.Location = New System.Drawing.Point(383, 0)
        Me._pcbM01G17.Name = "_pcbM01G17"
        Me._pcbM01G17.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G17.TabIndex = 63
        Me._pcbM01G17.TabStop = False
        '
        '_pcbM01G03
        '
        Me._pcbM01G03.Location = New System.Drawing.Point(48, 0)
        Me._pcbM01G03.Name = "_pcbM01G03"
        Me._pcbM01G03.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G03.TabIndex = 50
        Me._pcbM01G03.TabStop = False
        '
        '_pcbM01G01
        '
        Me._pcbM01G01.Location = New System.Drawing.Point(0, 0)
        Me._pcbM01G01.Name = "_pcbM01G01"
        Me._pcbM01G01.Size = New System.Drawing.Size(24, 19)
        Me._pcbM01G01.TabIndex = 48
        Me._pcbM01G01.TabStop = False
        '
        '_bnUp
        '
        Me._bnUp.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnUp.Location = New System.Drawing.Point(770, 18)
        Me._bnUp.Name = "_bnUp"
        Me._bnUp.Size = New System.Drawing.Size(29, 48)
        Me._bnUp.TabIndex = 11
        Me._bnUp.UseVisualStyleBackColor = True
        '
        '_bnDown
        '
        Me._bnDown.Location = New System.Drawing.Point(770, 72)
        Me._bnDown.Name = "_bnDown"
        Me._bnDown.Size = New System.Drawing.Size(29, 48)
        Me._bnDown.TabIndex = 12
        Me._bnDown.UseVisualStyleBackColor = True
        '
        '_lbl01
        '
        Me._lbl01.AutoSize = True
        Me._lbl01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl01.ForeColor = System.Drawing.Color.Black
        Me._lbl01.Location = New System.Drawing.Point(30, 5)
        Me._lbl01.Name = "_lbl01"
        Me._lbl01.Size = New System.Drawing.Size(14, 13)
        Me._lbl01.TabIndex = 13
        Me._lbl01.Text = "1"
        '
        '_lbl02
        '
        Me._lbl02.AutoSize = True
        Me._lbl02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl02.ForeColor = System.Drawing.Color.Black
        Me._lbl02.Location = New System.Drawing.Point(55, 5)
        Me._lbl02.Name = "_lbl02"
        Me._lbl02.Size = New System.Drawing.Size(14, 13)
        Me._lbl02.TabIndex = 14
        Me._lbl02.Text = "2"
        '
        '_lbl03
        '
        Me._lbl03.AutoSize = True
        Me._lbl03.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl03.ForeColor = System.Drawing.Color.Black
        Me._lbl03.Location = New System.Drawing.Point(79, 5)
        Me._lbl03.Name = "_lbl03"
        Me._lbl03.Size = New System.Drawing.Size(14, 13)
        Me._lbl03.TabIndex = 15
        Me._lbl03.Text = "3"
        '
        '_lbl04
        '
        Me._lbl04.AutoSize = True
        Me._lbl04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl04.ForeColor = System.Drawing.Color.Black
        Me._lbl04.Location = New System.Drawing.Point(103, 5)
        Me._lbl04.Name = "_lbl04"
        Me._lbl04.Size = New System.Drawing.Size(14, 13)
        Me._lbl04.TabIndex = 16
        Me._lbl04.Text = "4"
        '
        '_lbl05
        '
        Me._lbl05.AutoSize = True
        Me._lbl05.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl05.ForeColor = System.Drawing.Color.Black
        Me._lbl05.Location = New System.Drawing.Point(127, 5)
        Me._lbl05.Name = "_lbl05"
        Me._lbl05.Size = New System.Drawing.Size(14, 13)
        Me._lbl05.TabIndex = 17
        Me._lbl05.Text = "5"
        '
        '_lbl06
        '
        Me._lbl06.AutoSize = True
        Me._lbl06.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl06.ForeColor = System.Drawing.Color.Black
        Me._lbl06.Location = New System.Drawing.Point(151, 5)
        Me._lbl06.Name = "_lbl06"
        Me._lbl06.Size = New System.Drawing.Size(14, 13)
        Me._lbl06.TabIndex = 18
        Me._lbl06.Text = "6"
        '
        '_lbl07
        '
        Me._lbl07.AutoSize = True
        Me._lbl07.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl07.ForeColor = System.Drawing.Color.Black
        Me._lbl07.Location = New System.Drawing.Point(175, 5)
        Me._lbl07.Name = "_lbl07"
        Me._lbl07.Size = New System.Drawing.Size(14, 13)
        Me._lbl07.TabIndex = 19
        Me._lbl07.Text = "7"
        '
        '_lbl14
        '
        Me._lbl14.AutoSize = True
        Me._lbl14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl14.ForeColor = System.Drawing.Color.Black
        Me._lbl14.Location = New System.Drawing.Point(338, 5)
        Me._lbl14.Name = "_lbl14"
        Me._lbl14.Size = New System.Drawing.Size(21, 13)
        Me._lbl14.TabIndex = 26
        Me._lbl14.Text = "14"
        '
        '_lbl13
        '
        Me._lbl13.AutoSize = True
        Me._lbl13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl13.ForeColor = System.Drawing.Color.Black
        Me._lbl13.Location = New System.Drawing.Point(313, 5)
        Me._lbl13.Name = "_lbl13"
        Me._lbl13.Size = New System.Drawing.Size(21, 13)
        Me._lbl13.TabIndex = 25
        Me._lbl13.Text = "13"
        '
        '_lbl12
        '
        Me._lbl12.AutoSize = True
        Me._lbl12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl12.ForeColor = System.Drawing.Color.Black
        Me._lbl12.Location = New System.Drawing.Point(289, 5)
        Me._lbl12.Name = "_lbl12"
        Me._lbl12.Size = New System.Drawing.Size(21, 13)
        Me._lbl12.TabIndex = 24
        Me._lbl12.Text = "12"
        '
        '_lbl11
        '
        Me._lbl11.AutoSize = True
        Me._lbl11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl11.ForeColor = System.Drawing.Color.Black
        Me._lbl11.Location = New System.Drawing.Point(266, 5)
        Me._lbl11.Name = "_lbl11"
        Me._lbl11.Size = New System.Drawing.Size(21, 13)
        Me._lbl11.TabIndex = 23
        Me._lbl11.Text = "11"
        '
        '_lbl10
        '
        Me._lbl10.AutoSize = True
        Me._lbl10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl10.ForeColor = System.Drawing.Color.Black
        Me._lbl10.Location = New System.Drawing.Point(243, 5)
        Me._lbl10.Name = "_lbl10"
        Me._lbl10.Size = New System.Drawing.Size(21, 13)
        Me._lbl10.TabIndex = 22
        Me._lbl10.Text = "10"
        '
        '_lbl09
        '
        Me._lbl09.AutoSize = True
        Me._lbl09.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl09.ForeColor = System.Drawing.Color.Black
        Me._lbl09.Location = New System.Drawing.Point(223, 5)
        Me._lbl09.Name = "_lbl09"
        Me._lbl09.Size = New System.Drawing.Size(14, 13)
        Me._lbl09.TabIndex = 21
        Me._lbl09.Text = "9"
        '
        '_lbl08
        '
        Me._lbl08.AutoSize = True
        Me._lbl08.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl08.ForeColor = System.Drawing.Color.Black
        Me._lbl08.Location = New System.Drawing.Point(199, 5)
        Me._lbl08.Name = "_lbl08"
        Me._lbl08.Size = New System.Drawing.Size(14, 13)
        Me._lbl08.TabIndex = 20
        Me._lbl08.Text = "8"
        '
        '_lbl21
        '
        Me._lbl21.AutoSize = True
        Me._lbl21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl21.ForeColor = System.Drawing.Color.Black
        Me._lbl21.Location = New System.Drawing.Point(507, 5)
        Me._lbl21.Name = "_lbl21"
        Me._lbl21.Size = New System.Drawing.Size(21, 13)
        Me._lbl21.TabIndex = 33
        Me._lbl21.Text = "21"
        '
        '_lbl20
        '
        Me._lbl20.AutoSize = True
        Me._lbl20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl20.ForeColor = System.Drawing.Color.Black
        Me._lbl20.Location = New System.Drawing.Point(482, 5)
        Me._lbl20.Name = "_lbl20"
        Me._lbl20.Size = New System.Drawing.Size(21, 13)
        Me._lbl20.TabIndex = 32
        Me._lbl20.Text = "20"
        '
        '_lbl19
        '
        Me._lbl19.AutoSize = True
        Me._lbl19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl19.ForeColor = System.Drawing.Color.Black
        Me._lbl19.Location = New System.Drawing.Point(457, 5)
        Me._lbl19.Name = "_lbl19"
        Me._lbl19.Size = New System.Drawing.Size(21, 13)
        Me._lbl19.TabIndex = 31
        Me._lbl19.Text = "19"
        '
        '_lbl18
        '
        Me._lbl18.AutoSize = True
        Me._lbl18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl18.ForeColor = System.Drawing.Color.Black
        Me._lbl18.Location = New System.Drawing.Point(433, 5)
        Me._lbl18.Name = "_lbl18"
        Me._lbl18.Size = New System.Drawing.Size(21, 13)
        Me._lbl18.TabIndex = 30
        Me._lbl18.Text = "18"
        '
        '_lbl17
        '
        Me._lbl17.AutoSize = True
        Me._lbl17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl17.ForeColor = System.Drawing.Color.Black
        Me._lbl17.Location = New System.Drawing.Point(410, 5)
        Me._lbl17.Name = "_lbl17"
        Me._lbl17.Size = New System.Drawing.Size(21, 13)
        Me._lbl17.TabIndex = 29
        Me._lbl17.Text = "17"
        '
        '_lbl16
        '
        Me._lbl16.AutoSize = True
        Me._lbl16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl16.ForeColor = System.Drawing.Color.Black
        Me._lbl16.Location = New System.Drawing.Point(385, 5)
        Me._lbl16.Name = "_lbl16"
        Me._lbl16.Size = New System.Drawing.Size(21, 13)
        Me._lbl16.TabIndex = 28
        Me._lbl16.Text = "16"
        '
        '_lbl15
        '
        Me._lbl15.AutoSize = True
        Me._lbl15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl15.ForeColor = System.Drawing.Color.Black
        Me._lbl15.Location = New System.Drawing.Point(361, 5)
        Me._lbl15.Name = "_lbl15"
        Me._lbl15.Size = New System.Drawing.Size(21, 13)
        Me._lbl15.TabIndex = 27
        Me._lbl15.Text = "15"
        '
        '_lbl28
        '
        Me._lbl28.AutoSize = True
        Me._lbl28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl28.ForeColor = System.Drawing.Color.Black
        Me._lbl28.Location = New System.Drawing.Point(674, 5)
        Me._lbl28.Name = "_lbl28"
        Me._lbl28.Size = New System.Drawing.Size(21, 13)
        Me._lbl28.TabIndex = 40
        Me._lbl28.Text = "28"
        '
        '_lbl27
        '
        Me._lbl27.AutoSize = True
        Me._lbl27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl27.ForeColor = System.Drawing.Color.Black
        Me._lbl27.Location = New System.Drawing.Point(650, 5)
        Me._lbl27.Name = "_lbl27"
        Me._lbl27.Size = New System.Drawing.Size(21, 13)
        Me._lbl27.TabIndex = 39
        Me._lbl27.Text = "27"
        '
        '_lbl26
        '
        Me._lbl26.AutoSize = True
        Me._lbl26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl26.ForeColor = System.Drawing.Color.Black
        Me._lbl26.Location = New System.Drawing.Point(626, 5)
        Me._lbl26.Name = "_lbl26"
        Me._lbl26.Size = New System.Drawing.Size(21, 13)
        Me._lbl26.TabIndex = 38
        Me._lbl26.Text = "26"
        '
        '_lbl25
        '
        Me._lbl25.AutoSize = True
        Me._lbl25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl25.ForeColor = System.Drawing.Color.Black
        Me._lbl25.Location = New System.Drawing.Point(603, 5)
        Me._lbl25.Name = "_lbl25"
        Me._lbl25.Size = New System.Drawing.Size(21, 13)
        Me._lbl25.TabIndex = 37
        Me._lbl25.Text = "25"
        '
        '_lbl24
        '
        Me._lbl24.AutoSize = True
        Me._lbl24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl24.ForeColor = System.Drawing.Color.Black
        Me._lbl24.Location = New System.Drawing.Point(579, 5)
        Me._lbl24.Name = "_lbl24"
        Me._lbl24.Size = New System.Drawing.Size(21, 13)
        Me._lbl24.TabIndex = 36
        Me._lbl24.Text = "24"
        '
        '_lbl23
        '
        Me._lbl23.AutoSize = True
        Me._lbl23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl23.ForeColor = System.Drawing.Color.Black
        Me._lbl23.Location = New System.Drawing.Point(553, 5)
        Me._lbl23.Name = "_lbl23"
        Me._lbl23.Size = New System.Drawing.Size(21, 13)
        Me._lbl23.TabIndex = 35
        Me._lbl23.Text = "23"
        '
        '_lbl22
        '
        Me._lbl22.AutoSize = True
        Me._lbl22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl22.ForeColor = System.Drawing.Color.Black
        Me._lbl22.Location = New System.Drawing.Point(530, 5)
        Me._lbl22.Name = "_lbl22"
        Me._lbl22.Size = New System.Drawing.Size(21, 13)
        Me._lbl22.TabIndex = 34
        Me._lbl22.Text = "22"
        '
        '_lbl31
        '
        Me._lbl31.AutoSize = True
        Me._lbl31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl31.ForeColor = System.Drawing.Color.Black
        Me._lbl31.Location = New System.Drawing.Point(745, 5)
        Me._lbl31.Name = "_lbl31"
        Me._lbl31.Size = New System.Drawing.Size(21, 13)
        Me._lbl31.TabIndex = 43
        Me._lbl31.Text = "31"
        '
        '_lbl30
        '
        Me._lbl30.AutoSize = True
        Me._lbl30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl30.ForeColor = System.Drawing.Color.Black
        Me._lbl30.Location = New System.Drawing.Point(721, 5)
        Me._lbl30.Name = "_lbl30"
        Me._lbl30.Size = New System.Drawing.Size(21, 13)
        Me._lbl30.TabIndex = 42
        Me._lbl30.Text = "30"
        '
        '_lbl29
        '
        Me._lbl29.AutoSize = True
        Me._lbl29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl29.ForeColor = System.Drawing.Color.Black
        Me._lbl29.Location = New System.Drawing.Point(698, 5)
        Me._lbl29.Name = "_lbl29"
        Me._lbl29.Size = New System.Drawing.Size(21, 13)
        Me._lbl29.TabIndex = 41
        Me._lbl29.Text = "29"
        '
        '_panel02
        '
        Me._panel02.Controls.Add(Me._pcbM02G28)
        Me._panel02.Controls.Add(Me._pcbM02G16)
        Me._panel02.Controls.Add(Me._pcbM02G30)
        Me._panel02.Controls.Add(Me._pcbM02G12)
        Me._panel02.Controls.Add(Me._pcbM02G31)
        Me._panel02.Controls.Add(Me._pcbM02G14)
        Me._panel02.Controls.Add(Me._pcbM02G26)
        Me._panel02.Controls.Add(Me._pcbM02G15)
        Me._panel02.Controls.Add(Me._pcbM02G29)
        Me._panel02.Controls.Add(Me._pcbM02G10)
        Me._panel02.Controls.Add(Me._pcbM02G27)
        Me._panel02.Controls.Add(Me._pcbM02G13)
        Me._panel02.Controls.Add(Me._pcbM02G25)
        Me._panel02.Controls.Add(Me._pcbM02G11)
        Me._panel02.Controls.Add(Me._pcbM02G24)
        Me._panel02.Controls.Add(Me._pcbM02G09)
        Me._panel02.Controls.Add(Me._pcbM02G20)
        Me._panel02.Controls.Add(Me._pcbM02G08)
        Me._panel02.Controls.Add(Me._pcbM02G22)
        Me._panel02.Controls.Add(Me._pcbM02G04)
        Me._panel02.Controls.Add(Me._pcbM02G23)
        Me._panel02.Controls.Add(Me._pcbM02G06)
        Me._panel02.Controls.Add(Me._pcbM02G18)
        Me._panel02.Controls.Add(Me._pcbM02G07)
        Me._panel02.Controls.Add(Me._pcbM02G21)
        Me._panel02.Controls.Add(Me._pcbM02G02)
        Me._panel02.Controls.Add(Me._pcbM02G19)
        Me._panel02.Controls.Add(Me._pcbM02G05)
        Me._panel02.Controls.Add(Me._pcbM02G17)
        Me._panel02.Controls.Add(Me._pcbM02G03)
        Me._panel02.Controls.Add(Me._pcbM02G01)
        Me._panel02.Location = New System.Drawing.Point(24, 45)
        Me._panel02.Name = "_panel02"
        Me._panel02.Size = New System.Drawing.Size(744, 20)
        Me._panel02.TabIndex = 44
        '
        '_pcbM02G28
        '
        Me._pcbM02G28.Location = New System.Drawing.Point(646, 0)
        Me._pcbM02G28.Name = "_pcbM02G28"
        Me._pcbM02G28.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G28.TabIndex = 74
        Me._pcbM02G28.TabStop = False
        '
        '_pcbM02G16
        '
        Me._pcbM02G16.Location = New System.Drawing.Point(359, 0)
        Me._pcbM02G16.Name = "_pcbM02G16"
        Me._pcbM02G16.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G16.TabIndex = 63
        Me._pcbM02G16.TabStop = False
        '
        '_pcbM02G30
        '
        Me._pcbM02G30.Location = New System.Drawing.Point(694, 0)
        Me._pcbM02G30.Name = "_pcbM02G30"
        Me._pcbM02G30.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G30.TabIndex = 76
        Me._pcbM02G30.TabStop = False
        '
        '_pcbM02G12
        '
        Me._pcbM02G12.Location = New System.Drawing.Point(263, 0)
        Me._pcbM02G12.Name = "_pcbM02G12"
        Me._pcbM02G12.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G12.TabIndex = 59
        Me._pcbM02G12.TabStop = False
        '
        '_pcbM02G31
        '
        Me._pcbM02G31.Location = New System.Drawing.Point(718, 0)
        Me._pcbM02G31.Name = "_pcbM02G31"
        Me._pcbM02G31.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G31.TabIndex = 77
        Me._pcbM02G31.TabStop = False
        '
        '_pcbM02G14
        '
        Me._pcbM02G14.Location = New System.Drawing.Point(311, 0)
        Me._pcbM02G14.Name = "_pcbM02G14"
        Me._pcbM02G14.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G14.TabIndex = 61
        Me._pcbM02G14.TabStop = False
        '
        '_pcbM02G26
        '
        Me._pcbM02G26.Location = New System.Drawing.Point(599, 0)
        Me._pcbM02G26.Name = "_pcbM02G26"
        Me._pcbM02G26.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G26.TabIndex = 72
        Me._pcbM02G26.TabStop = False
        '
        '_pcbM02G15
        '
        Me._pcbM02G15.Location = New System.Drawing.Point(335, 0)
        Me._pcbM02G15.Name = "_pcbM02G15"
        Me._pcbM02G15.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G15.TabIndex = 62
        Me._pcbM02G15.TabStop = False
        '
        '_pcbM02G29
        '
        Me._pcbM02G29.Location = New System.Drawing.Point(670, 0)
        Me._pcbM02G29.Name = "_pcbM02G29"
        Me._pcbM02G29.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G29.TabIndex = 75
        Me._pcbM02G29.TabStop = False
        '
        '_pcbM02G10
        '
        Me._pcbM02G10.Location = New System.Drawing.Point(216, 0)
        Me._pcbM02G10.Name = "_pcbM02G10"
        Me._pcbM02G10.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G10.TabIndex = 57
        Me._pcbM02G10.TabStop = False
        '
        '_pcbM02G27
        '
        Me._pcbM02G27.Location = New System.Drawing.Point(622, 0)
        Me._pcbM02G27.Name = "_pcbM02G27"
        Me._pcbM02G27.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G27.TabIndex = 73
        Me._pcbM02G27.TabStop = False
        '
        '_pcbM02G13
        '
        Me._pcbM02G13.Location = New System.Drawing.Point(287, 0)
        Me._pcbM02G13.Name = "_pcbM02G13"
        Me._pcbM02G13.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G13.TabIndex = 60
        Me._pcbM02G13.TabStop = False
        '
        '_pcbM02G25
        '
        Me._pcbM02G25.Location = New System.Drawing.Point(575, 0)
        Me._pcbM02G25.Name = "_pcbM02G25"
        Me._pcbM02G25.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G25.TabIndex = 71
        Me._pcbM02G25.TabStop = False
        '
        '_pcbM02G11
        '
        Me._pcbM02G11.Location = New System.Drawing.Point(239, 0)
        Me._pcbM02G11.Name = "_pcbM02G11"
        Me._pcbM02G11.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G11.TabIndex = 58
        Me._pcbM02G11.TabStop = False
        '
        '_pcbM02G24
        '
        Me._pcbM02G24.Location = New System.Drawing.Point(551, 0)
        Me._pcbM02G24.Name = "_pcbM02G24"
        Me._pcbM02G24.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G24.TabIndex = 70
        Me._pcbM02G24.TabStop = False
        '
        '_pcbM02G09
        '
        Me._pcbM02G09.Location = New System.Drawing.Point(192, 0)
        Me._pcbM02G09.Name = "_pcbM02G09"
        Me._pcbM02G09.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G09.TabIndex = 56
        Me._pcbM02G09.TabStop = False
        '
        '_pcbM02G20
        '
        Me._pcbM02G20.Location = New System.Drawing.Point(455, 0)
        Me._pcbM02G20.Name = "_pcbM02G20"
        Me._pcbM02G20.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G20.TabIndex = 66
        Me._pcbM02G20.TabStop = False
        '
        '_pcbM02G08
        '
        Me._pcbM02G08.Location = New System.Drawing.Point(168, 0)
        Me._pcbM02G08.Name = "_pcbM02G08"
        Me._pcbM02G08.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G08.TabIndex = 55
        Me._pcbM02G08.TabStop = False
        '
        '_pcbM02G22
        '
        Me._pcbM02G22.Location = New System.Drawing.Point(503, 0)
        Me._pcbM02G22.Name = "_pcbM02G22"
        Me._pcbM02G22.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G22.TabIndex = 68
        Me._pcbM02G22.TabStop = False
        '
        '_pcbM02G04
        '
        Me._pcbM02G04.Location = New System.Drawing.Point(72, 0)
        Me._pcbM02G04.Name = "_pcbM02G04"
        Me._pcbM02G04.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G04.TabIndex = 51
        Me._pcbM02G04.TabStop = False
        '
        '_pcbM02G23
        '
        Me._pcbM02G23.Location = New System.Drawing.Point(527, 0)
        Me._pcbM02G23.Name = "_pcbM02G23"
        Me._pcbM02G23.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G23.TabIndex = 69
        Me._pcbM02G23.TabStop = False
        '
        '_pcbM02G06
        '
        Me._pcbM02G06.Location = New System.Drawing.Point(120, 0)
        Me._pcbM02G06.Name = "_pcbM02G06"
        Me._pcbM02G06.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G06.TabIndex = 53
        Me._pcbM02G06.TabStop = False
        '
        '_pcbM02G18
        '
        Me._pcbM02G18.Location = New System.Drawing.Point(407, 0)
        Me._pcbM02G18.Name = "_pcbM02G18"
        Me._pcbM02G18.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G18.TabIndex = 64
        Me._pcbM02G18.TabStop = False
        '
        '_pcbM02G07
        '
        Me._pcbM02G07.Location = New System.Drawing.Point(144, 0)
        Me._pcbM02G07.Name = "_pcbM02G07"
        Me._pcbM02G07.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G07.TabIndex = 54
        Me._pcbM02G07.TabStop = False
        '
        '_pcbM02G21
        '
        Me._pcbM02G21.Location = New System.Drawing.Point(479, 0)
        Me._pcbM02G21.Name = "_pcbM02G21"
        Me._pcbM02G21.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G21.TabIndex = 67
        Me._pcbM02G21.TabStop = False
        '
        '_pcbM02G02
        '
        Me._pcbM02G02.Location = New System.Drawing.Point(24, 0)
        Me._pcbM02G02.Name = "_pcbM02G02"
        Me._pcbM02G02.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G02.TabIndex = 49
        Me._pcbM02G02.TabStop = False
        '
        '_pcbM02G19
        '
        Me._pcbM02G19.Location = New System.Drawing.Point(431, 0)
        Me._pcbM02G19.Name = "_pcbM02G19"
        Me._pcbM02G19.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G19.TabIndex = 65
        Me._pcbM02G19.TabStop = False
        '
        '_pcbM02G05
        '
        Me._pcbM02G05.Location = New System.Drawing.Point(96, 0)
        Me._pcbM02G05.Name = "_pcbM02G05"
        Me._pcbM02G05.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G05.TabIndex = 52
        Me._pcbM02G05.TabStop = False
        '
        '_pcbM02G17
        '
        Me._pcbM02G17.Location = New System.Drawing.Point(383, 0)
        Me._pcbM02G17.Name = "_pcbM02G17"
        Me._pcbM02G17.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G17.TabIndex = 63
        Me._pcbM02G17.TabStop = False
        '
        '_pcbM02G03
        '
        Me._pcbM02G03.Location = New System.Drawing.Point(48, 0)
        Me._pcbM02G03.Name = "_pcbM02G03"
        Me._pcbM02G03.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G03.TabIndex = 50
        Me._pcbM02G03.TabStop = False
        '
        '_pcbM02G01
        '
        Me._pcbM02G01.Location = New System.Drawing.Point(0, 0)
        Me._pcbM02G01.Name = "_pcbM02G01"
        Me._pcbM02G01.Size = New System.Drawing.Size(24, 19)
        Me._pcbM02G01.TabIndex = 48
        Me._pcbM02G01.TabStop = False
        '
        '_panel03
        '
        Me._panel03.Controls.Add(Me._pcbM03G28)
        Me._panel03.Controls.Add(Me._pcbM03G16)
        Me._panel03.Controls.Add(Me._pcbM03G30)
        Me._panel03.Controls.Add(Me._pcbM03G12)
        Me._panel03.Controls.Add(Me._pcbM03G31)
        Me._panel03.Controls.Add(Me._pcbM03G14)
        Me._panel03.Controls.Add(Me._pcbM03G26)
        Me._panel03.Controls.Add(Me._pcbM03G15)
        Me._panel03.Controls.Add(Me._pcbM03G29)
        Me._panel03.Controls.Add(Me._pcbM03G10)
        Me._panel03.Controls.Add(Me._pcbM03G27)
        Me._panel03.Controls.Add(Me._pcbM03G13)
        Me._panel03.Controls.Add(Me._pcbM03G25)
        Me._panel03.Controls.Add(Me._pcbM03G11)
        Me._panel03.Controls.Add(Me._pcbM03G24)
        Me._panel03.Controls.Add(Me._pcbM03G09)
        Me._panel03.Controls.Add(Me._pcbM03G20)
        Me._panel03.Controls.Add(Me._pcbM03G08)
        Me._panel03.Controls.Add(Me._pcbM03G22)
        Me._panel03.Controls.Add(Me._pcbM03G04)
        Me._panel03.Controls.Add(Me._pcbM03G23)
        Me._panel03.Controls.Add(Me._pcbM03G06)
        Me._panel03.Controls.Add(Me._pcbM03G18)
        Me._panel03.Controls.Add(Me._pcbM03G07)
        Me._panel03.Controls.Add(Me._pcbM03G21)
        Me._panel03.Controls.Add(Me._pcbM03G02)
        Me._panel03.Controls.Add(Me._pcbM03G19)
        Me._panel03.Controls.Add(Me._pcbM03G05)
        Me._panel03.Controls.Add(Me._pcbM03G17)
        Me._panel03.Controls.Add(Me._pcbM03G03)
        Me._panel03.Controls.Add(Me._pcbM03G01)
        Me._panel03.Location = New System.Drawing.Point(24, 73)
        Me._panel03.Name = "_panel03"
        Me._panel03.Size = New System.Drawing.Size(744, 20)
        Me._panel03.TabIndex = 45
        '
        '_pcbM03G28
        '
        Me._pcbM03G28.Location = New System.Drawing.Point(646, 0)
        Me._pcbM03G28.Name = "_pcbM03G28"
        Me._pcbM03G28.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G28.TabIndex = 74
        Me._pcbM03G28.TabStop = False
        '
        '_pcbM03G16
        '
        Me._pcbM03G16.Location = New System.Drawing.Point(359, 0)
        Me._pcbM03G16.Name = "_pcbM03G16"
        Me._pcbM03G16.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G16.TabIndex = 63
        Me._pcbM03G16.TabStop = False
        '
        '_pcbM03G30
        '
        Me._pcbM03G30.Location = New System.Drawing.Point(694, 0)
        Me._pcbM03G30.Name = "_pcbM03G30"
        Me._pcbM03G30.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G30.TabIndex = 76
        Me._pcbM03G30.TabStop = False
        '
        '_pcbM03G12
        '
        Me._pcbM03G12.Location = New System.Drawing.Point(263, 0)
        Me._pcbM03G12.Name = "_pcbM03G12"
        Me._pcbM03G12.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G12.TabIndex = 59
        Me._pcbM03G12.TabStop = False
        '
        '_pcbM03G31
        '
        Me._pcbM03G31.Location = New System.Drawing.Point(718, 0)
        Me._pcbM03G31.Name = "_pcbM03G31"
        Me._pcbM03G31.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G31.TabIndex = 77
        Me._pcbM03G31.TabStop = False
        '
        '_pcbM03G14
        '
        Me._pcbM03G14.Location = New System.Drawing.Point(311, 0)
        Me._pcbM03G14.Name = "_pcbM03G14"
        Me._pcbM03G14.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G14.TabIndex = 61
        Me._pcbM03G14.TabStop = False
        '
        '_pcbM03G26
        '
        Me._pcbM03G26.Location = New System.Drawing.Point(599, 0)
        Me._pcbM03G26.Name = "_pcbM03G26"
        Me._pcbM03G26.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G26.TabIndex = 72
        Me._pcbM03G26.TabStop = False
        '
        '_pcbM03G15
        '
        Me._pcbM03G15.Location = New System.Drawing.Point(335, 0)
        Me._pcbM03G15.Name = "_pcbM03G15"
        Me._pcbM03G15.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G15.TabIndex = 62
        Me._pcbM03G15.TabStop = False
        '
        '_pcbM03G29
        '
        Me._pcbM03G29.Location = New System.Drawing.Point(670, 0)
        Me._pcbM03G29.Name = "_pcbM03G29"
        Me._pcbM03G29.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G29.TabIndex = 75
        Me._pcbM03G29.TabStop = False
        '
        '_pcbM03G10
        '
        Me._pcbM03G10.Location = New System.Drawing.Point(216, 0)
        Me._pcbM03G10.Name = "_pcbM03G10"
        Me._pcbM03G10.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G10.TabIndex = 57
        Me._pcbM03G10.TabStop = False
        '
        '_pcbM03G27
        '
        Me._pcbM03G27.Location = New System.Drawing.Point(622, 0)
        Me._pcbM03G27.Name = "_pcbM03G27"
        Me._pcbM03G27.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G27.TabIndex = 73
        Me._pcbM03G27.TabStop = False
        '
        '_pcbM03G13
        '
        Me._pcbM03G13.Location = New System.Drawing.Point(287, 0)
        Me._pcbM03G13.Name = "_pcbM03G13"
        Me._pcbM03G13.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G13.TabIndex = 60
        Me._pcbM03G13.TabStop = False
        '
        '_pcbM03G25
        '
        Me._pcbM03G25.Location = New System.Drawing.Point(575, 0)
        Me._pcbM03G25.Name = "_pcbM03G25"
        Me._pcbM03G25.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G25.TabIndex = 71
        Me._pcbM03G25.TabStop = False
        '
        '_pcbM03G11
        '
        Me._pcbM03G11.Location = New System.Drawing.Point(239, 0)
        Me._pcbM03G11.Name = "_pcbM03G11"
        Me._pcbM03G11.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G11.TabIndex = 58
        Me._pcbM03G11.TabStop = False
        '
        '_pcbM03G24
        '
        Me._pcbM03G24.Location = New System.Drawing.Point(551, 0)
        Me._pcbM03G24.Name = "_pcbM03G24"
        Me._pcbM03G24.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G24.TabIndex = 70
        Me._pcbM03G24.TabStop = False
        '
        '_pcbM03G09
        '
        Me._pcbM03G09.Location = New System.Drawing.Point(192, 0)
        Me._pcbM03G09.Name = "_pcbM03G09"
        Me._pcbM03G09.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G09.TabIndex = 56
        Me._pcbM03G09.TabStop = False
        '
        '_pcbM03G20
        '
        Me._pcbM03G20.Location = New System.Drawing.Point(455, 0)
        Me._pcbM03G20.Name = "_pcbM03G20"
        Me._pcbM03G20.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G20.TabIndex = 66
        Me._pcbM03G20.TabStop = False
        '
        '_pcbM03G08
        '
        Me._pcbM03G08.Location = New System.Drawing.Point(168, 0)
        Me._pcbM03G08.Name = "_pcbM03G08"
        Me._pcbM03G08.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G08.TabIndex = 55
        Me._pcbM03G08.TabStop = False
        '
        '_pcbM03G22
        '
        Me._pcbM03G22.Location = New System.Drawing.Point(503, 0)
        Me._pcbM03G22.Name = "_pcbM03G22"
        Me._pcbM03G22.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G22.TabIndex = 68
        Me._pcbM03G22.TabStop = False
        '
        '_pcbM03G04
        '
        Me._pcbM03G04.Location = New System.Drawing.Point(72, 0)
        Me._pcbM03G04.Name = "_pcbM03G04"
        Me._pcbM03G04.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G04.TabIndex = 51
        Me._pcbM03G04.TabStop = False
        '
        '_pcbM03G23
        '
        Me._pcbM03G23.Location = New System.Drawing.Point(527, 0)
        Me._pcbM03G23.Name = "_pcbM03G23"
        Me._pcbM03G23.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G23.TabIndex = 69
        Me._pcbM03G23.TabStop = False
        '
        '_pcbM03G06
        '
        Me._pcbM03G06.Location = New System.Drawing.Point(120, 0)
        Me._pcbM03G06.Name = "_pcbM03G06"
        Me._pcbM03G06.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G06.TabIndex = 53
        Me._pcbM03G06.TabStop = False
        '
        '_pcbM03G18
        '
        Me._pcbM03G18.Location = New System.Drawing.Point(407, 0)
        Me._pcbM03G18.Name = "_pcbM03G18"
        Me._pcbM03G18.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G18.TabIndex = 64
        Me._pcbM03G18.TabStop = False
        '
        '_pcbM03G07
        '
        Me._pcbM03G07.Location = New System.Drawing.Point(144, 0)
        Me._pcbM03G07.Name = "_pcbM03G07"
        Me._pcbM03G07.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G07.TabIndex = 54
        Me._pcbM03G07.TabStop = False
        '
        '_pcbM03G21
        '
        Me._pcbM03G21.Location = New System.Drawing.Point(479, 0)
        Me._pcbM03G21.Name = "_pcbM03G21"
        Me._pcbM03G21.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G21.TabIndex = 67
        Me._pcbM03G21.TabStop = False
        '
        '_pcbM03G02
        '
        Me._pcbM03G02.Location = New System.Drawing.Point(24, 0)
        Me._pcbM03G02.Name = "_pcbM03G02"
        Me._pcbM03G02.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G02.TabIndex = 49
        Me._pcbM03G02.TabStop = False
        '
        '_pcbM03G19
        '
        Me._pcbM03G19.Location = New System.Drawing.Point(431, 0)
        Me._pcbM03G19.Name = "_pcbM03G19"
        Me._pcbM03G19.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G19.TabIndex = 65
        Me._pcbM03G19.TabStop = False
        '
        '_pcbM03G05
        '
        Me._pcbM03G05.Location = New System.Drawing.Point(96, 0)
        Me._pcbM03G05.Name = "_pcbM03G05"
        Me._pcbM03G05.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G05.TabIndex = 52
        Me._pcbM03G05.TabStop = False
        '
        '_pcbM03G17
        '
        Me._pcbM03G17.Location = New System.Drawing.Point(383, 0)
        Me._pcbM03G17.Name = "_pcbM03G17"
        Me._pcbM03G17.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G17.TabIndex = 63
        Me._pcbM03G17.TabStop = False
        '
        '_pcbM03G03
        '
        Me._pcbM03G03.Location = New System.Drawing.Point(48, 0)
        Me._pcbM03G03.Name = "_pcbM03G03"
        Me._pcbM03G03.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G03.TabIndex = 50
        Me._pcbM03G03.TabStop = False
        '
        '_pcbM03G01
        '
        Me._pcbM03G01.Location = New System.Drawing.Point(0, 0)
        Me._pcbM03G01.Name = "_pcbM03G01"
        Me._pcbM03G01.Size = New System.Drawing.Size(24, 19)
        Me._pcbM03G01.TabIndex = 48
        Me._pcbM03G01.TabStop = False
        '
        '_panel04
        '
        Me._panel04.Controls.Add(Me._pcbM04G28)
        Me._panel04.Controls.Add(Me._pcbM04G16)
        Me._panel04.Controls.Add(Me._pcbM04G30)
        Me._panel04.Controls.Add(Me._pcbM04G12)
        Me._panel04.Controls.Add(Me._pcbM04G31)
        Me._panel04.Controls.Add(Me._pcbM04G14)
        Me._panel04.Controls.Add(Me._pcbM04G26)
        Me._panel04.Controls.Add(Me._pcbM04G15)
        Me._panel04.Controls.Add(Me._pcbM04G29)
        Me._panel04.Controls.Add(Me._pcbM04G10)
        Me._panel04.Controls.Add(Me._pcbM04G27)
        Me._panel04.Controls.Add(Me._pcbM04G13)
        Me._panel04.Controls.Add(Me._pcbM04G25)
        Me._panel04.Controls.Add(Me._pcbM04G11)
        Me._panel04.Controls.Add(Me._pcbM04G24)
        Me._panel04.Controls.Add(Me._pcbM04G09)
        Me._panel04.Controls.Add(Me._pcbM04G20)
        Me._panel04.Controls.Add(Me._pcbM04G08)
        Me._panel04.Controls.Add(Me._pcbM04G22)
        Me._panel04.Controls.Add(Me._pcbM04G04)
        Me._panel04.Controls.Add(Me._pcbM04G23)
        Me._panel04.Controls.Add(Me._pcbM04G06)
        Me._panel04.Controls.Add(Me._pcbM04G18)
        Me._panel04.Controls.Add(Me._pcbM04G07)
        Me._panel04.Controls.Add(Me._pcbM04G21)
        Me._panel04.Controls.Add(Me._pcbM04G02)
        Me._panel04.Controls.Add(Me._pcbM04G19)
        Me._panel04.Controls.Add(Me._pcbM04G05)
        Me._panel04.Controls.Add(Me._pcbM04G17)
        Me._panel04.Controls.Add(Me._pcbM04G03)
        Me._panel04.Controls.Add(Me._pcbM04G01)
        Me._panel04.Location = New System.Drawing.Point(24, 99)
        Me._panel04.Name = "_panel04"
        Me._panel04.Size = New System.Drawing.Size(744, 20)
        Me._panel04.TabIndex = 46
        '
        '_pcbM04G28
        '
        Me._pcbM04G28.Location = New System.Drawing.Point(646, 0)
        Me._pcbM04G28.Name = "_pcbM04G28"
        Me._pcbM04G28.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G28.TabIndex = 74
        Me._pcbM04G28.TabStop = False
        '
        '_pcbM04G16
        '
        Me._pcbM04G16.Location = New System.Drawing.Point(359, 0)
        Me._pcbM04G16.Name = "_pcbM04G16"
        Me._pcbM04G16.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G16.TabIndex = 63
        Me._pcbM04G16.TabStop = False
        '
        '_pcbM04G30
        '
        Me._pcbM04G30.Location = New System.Drawing.Point(694, 0)
        Me._pcbM04G30.Name = "_pcbM04G30"
        Me._pcbM04G30.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G30.TabIndex = 76
        Me._pcbM04G30.TabStop = False
        '
        '_pcbM04G12
        '
        Me._pcbM04G12.Location = New System.Drawing.Point(263, 0)
        Me._pcbM04G12.Name = "_pcbM04G12"
        Me._pcbM04G12.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G12.TabIndex = 59
        Me._pcbM04G12.TabStop = False
        '
        '_pcbM04G31
        '
        Me._pcbM04G31.Location = New System.Drawing.Point(718, 0)
        Me._pcbM04G31.Name = "_pcbM04G31"
        Me._pcbM04G31.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G31.TabIndex = 77
        Me._pcbM04G31.TabStop = False
        '
        '_pcbM04G14
        '
        Me._pcbM04G14.Location = New System.Drawing.Point(311, 0)
        Me._pcbM04G14.Name = "_pcbM04G14"
        Me._pcbM04G14.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G14.TabIndex = 61
        Me._pcbM04G14.TabStop = False
        '
        '_pcbM04G26
        '
        Me._pcbM04G26.Location = New System.Drawing.Point(599, 0)
        Me._pcbM04G26.Name = "_pcbM04G26"
        Me._pcbM04G26.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G26.TabIndex = 72
        Me._pcbM04G26.TabStop = False
        '
        '_pcbM04G15
        '
        Me._pcbM04G15.Location = New System.Drawing.Point(335, 0)
        Me._pcbM04G15.Name = "_pcbM04G15"
        Me._pcbM04G15.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G15.TabIndex = 62
        Me._pcbM04G15.TabStop = False
        '
        '_pcbM04G29
        '
        Me._pcbM04G29.Location = New System.Drawing.Point(670, 0)
        Me._pcbM04G29.Name = "_pcbM04G29"
        Me._pcbM04G29.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G29.TabIndex = 75
        Me._pcbM04G29.TabStop = False
        '
        '_pcbM04G10
        '
        Me._pcbM04G10.Location = New System.Drawing.Point(216, 0)
        Me._pcbM04G10.Name = "_pcbM04G10"
        Me._pcbM04G10.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G10.TabIndex = 57
        Me._pcbM04G10.TabStop = False
        '
        '_pcbM04G27
        '
        Me._pcbM04G27.Location = New System.Drawing.Point(622, 0)
        Me._pcbM04G27.Name = "_pcbM04G27"
        Me._pcbM04G27.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G27.TabIndex = 73
        Me._pcbM04G27.TabStop = False
        '
        '_pcbM04G13
        '
        Me._pcbM04G13.Location = New System.Drawing.Point(287, 0)
        Me._pcbM04G13.Name = "_pcbM04G13"
        Me._pcbM04G13.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G13.TabIndex = 60
        Me._pcbM04G13.TabStop = False
        '
        '_pcbM04G25
        '
        Me._pcbM04G25.Location = New System.Drawing.Point(575, 0)
        Me._pcbM04G25.Name = "_pcbM04G25"
        Me._pcbM04G25.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G25.TabIndex = 71
        Me._pcbM04G25.TabStop = False
        '
        '_pcbM04G11
        '
        Me._pcbM04G11.Location = New System.Drawing.Point(239, 0)
        Me._pcbM04G11.Name = "_pcbM04G11"
        Me._pcbM04G11.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G11.TabIndex = 58
        Me._pcbM04G11.TabStop = False
        '
        '_pcbM04G24
        '
        Me._pcbM04G24.Location = New System.Drawing.Point(551, 0)
        Me._pcbM04G24.Name = "_pcbM04G24"
        Me._pcbM04G24.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G24.TabIndex = 70
        Me._pcbM04G24.TabStop = False
        '
        '_pcbM04G09
        '
        Me._pcbM04G09.Location = New System.Drawing.Point(192, 0)
        Me._pcbM04G09.Name = "_pcbM04G09"
        Me._pcbM04G09.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G09.TabIndex = 56
        Me._pcbM04G09.TabStop = False
        '
        '_pcbM04G20
        '
        Me._pcbM04G20.Location = New System.Drawing.Point(455, 0)
        Me._pcbM04G20.Name = "_pcbM04G20"
        Me._pcbM04G20.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G20.TabIndex = 66
        Me._pcbM04G20.TabStop = False
        '
        '_pcbM04G08
        '
        Me._pcbM04G08.Location = New System.Drawing.Point(168, 0)
        Me._pcbM04G08.Name = "_pcbM04G08"
        Me._pcbM04G08.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G08.TabIndex = 55
        Me._pcbM04G08.TabStop = False
        '
        '_pcbM04G22
        '
        Me._pcbM04G22.Location = New System.Drawing.Point(503, 0)
        Me._pcbM04G22.Name = "_pcbM04G22"
        Me._pcbM04G22.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G22.TabIndex = 68
        Me._pcbM04G22.TabStop = False
        '
        '_pcbM04G04
        '
        Me._pcbM04G04.Location = New System.Drawing.Point(72, 0)
        Me._pcbM04G04.Name = "_pcbM04G04"
        Me._pcbM04G04.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G04.TabIndex = 51
        Me._pcbM04G04.TabStop = False
        '
        '_pcbM04G23
        '
        Me._pcbM04G23.Location = New System.Drawing.Point(527, 0)
        Me._pcbM04G23.Name = "_pcbM04G23"
        Me._pcbM04G23.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G23.TabIndex = 69
        Me._pcbM04G23.TabStop = False
        '
        '_pcbM04G06
        '
        Me._pcbM04G06.Location = New System.Drawing.Point(120, 0)
        Me._pcbM04G06.Name = "_pcbM04G06"
        Me._pcbM04G06.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G06.TabIndex = 53
        Me._pcbM04G06.TabStop = False
        '
        '_pcbM04G18
        '
        Me._pcbM04G18.Location = New System.Drawing.Point(407, 0)
        Me._pcbM04G18.Name = "_pcbM04G18"
        Me._pcbM04G18.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G18.TabIndex = 64
        Me._pcbM04G18.TabStop = False
        '
        '_pcbM04G07
        '
        Me._pcbM04G07.Location = New System.Drawing.Point(144, 0)
        Me._pcbM04G07.Name = "_pcbM04G07"
        Me._pcbM04G07.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G07.TabIndex = 54
        Me._pcbM04G07.TabStop = False
        '
        '_pcbM04G21
        '
        Me._pcbM04G21.Location = New System.Drawing.Point(479, 0)
        Me._pcbM04G21.Name = "_pcbM04G21"
        Me._pcbM04G21.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G21.TabIndex = 67
        Me._pcbM04G21.TabStop = False
        '
        '_pcbM04G02
        '
        Me._pcbM04G02.Location = New System.Drawing.Point(24, 0)
        Me._pcbM04G02.Name = "_pcbM04G02"
        Me._pcbM04G02.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G02.TabIndex = 49
        Me._pcbM04G02.TabStop = False
        '
        '_pcbM04G19
        '
        Me._pcbM04G19.Location = New System.Drawing.Point(431, 0)
        Me._pcbM04G19.Name = "_pcbM04G19"
        Me._pcbM04G19.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G19.TabIndex = 65
        Me._pcbM04G19.TabStop = False
        '
        '_pcbM04G05
        '
        Me._pcbM04G05.Location = New System.Drawing.Point(96, 0)
        Me._pcbM04G05.Name = "_pcbM04G05"
        Me._pcbM04G05.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G05.TabIndex = 52
        Me._pcbM04G05.TabStop = False
        '
        '_pcbM04G17
        '
        Me._pcbM04G17.Location = New System.Drawing.Point(383, 0)
        Me._pcbM04G17.Name = "_pcbM04G17"
        Me._pcbM04G17.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G17.TabIndex = 63
        Me._pcbM04G17.TabStop = False
        '
        '_pcbM04G03
        '
        Me._pcbM04G03.Location = New System.Drawing.Point(48, 0)
        Me._pcbM04G03.Name = "_pcbM04G03"
        Me._pcbM04G03.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G03.TabIndex = 50
        Me._pcbM04G03.TabStop = False
        '
        '_pcbM04G01
        '
        Me._pcbM04G01.Location = New System.Drawing.Point(0, 0)
        Me._pcbM04G01.Name = "_pcbM04G01"
        Me._pcbM04G01.Size = New System.Drawing.Size(24, 19)
        Me._pcbM04G01.TabIndex = 48
        Me._pcbM04G01.TabStop = False
        '
        '_lblMese01
        '
        Me._lblMese01.AutoSize = True
        Me._lblMese01.BackColor = System.Drawing.Color.Transparent
        Me._lblMese01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMese01.ForeColor = System.Drawing.Color.Black
        Me._lblMese01.Location = New System.Drawing.Point(-1, 20)
        Me._lblMese01.Name = "_lblMese01"
        Me._lblMese01.Size = New System.Drawing.Size(28, 13)
        Me._lblMese01.TabIndex = 47
        Me._lblMese01.Text = "gen"
        '
        '_lblMese02
        '
        Me._lblMese02.AutoSize = True
        Me._lblMese02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMese02.ForeColor = System.Drawing.Color.Black
        Me._lblMese02.Location = New System.Drawing.Point(-1, 46)
        Me._lblMese02.Name = "_lblMese02"
        Me._lblMese02.Size = New System.Drawing.Size(25, 13)
        Me._lblMese02.TabIndex = 48
        Me._lblMese02.Text = "feb"
        '
        '_lblMese03
        '
        Me._lblMese03.AutoSize = True
        Me._lblMese03.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMese03.ForeColor = System.Drawing.Color.Black
        Me._lblMese03.Location = New System.Drawing.Point(-1, 72)
        Me._lblMese03.Name = "_lblMese03"
        Me._lblMese03.Size = New System.Drawing.Size(27, 13)
        Me._lblMese03.TabIndex = 49
        Me._lblMese03.Text = "mar"
        '
        '_lblMese04
        '
        Me._lblMese04.AutoSize = True
        Me._lblMese04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMese04.ForeColor = System.Drawing.Color.Black
        Me._lblMese04.Location = New System.Drawing.Point(-1, 99)
        Me._lblMese04.Name = "_lblMese04"
        Me._lblMese04.Size = New System.Drawing.Size(25, 13)
        Me._lblMese04.TabIndex = 50
        Me._lblMese04.Text = "apr"
        '
        'orologio
        '
        Me.orologio.Enabled = True
        Me.orologio.Interval = 85
        '
        'Planning
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me._panel04)
        Me.Controls.Add(Me._panel03)
        Me.Controls.Add(Me._panel02)
        Me.Controls.Add(Me._bnDown)
        Me.Controls.Add(Me._bnUp)
        Me.Controls.Add(Me._panel01)
        Me.Controls.Add(Me._lblMese01)
        Me.Controls.Add(Me._lblMese02)
        Me.Controls.Add(Me._lblMese03)
        Me.Controls.Add(Me._lblMese04)
        Me.Controls.Add(Me._lbl31)
        Me.Controls.Add(Me._lbl30)
        Me.Controls.Add(Me._lbl29)
        Me.Controls.Add(Me._lbl28)
        Me.Controls.Add(Me._lbl27)
        Me.Controls.Add(Me._lbl26)
        Me.Controls.Add(Me._lbl25)
        Me.Controls.Add(Me._lbl24)
        Me.Controls.Add(Me._lbl23)
        Me.Controls.Add(Me._lbl22)
        Me.Controls.Add(Me._lbl21)
        Me.Controls.Add(Me._lbl20)
        Me.Controls.Add(Me._lbl19)
        Me.Controls.Add(Me._lbl18)
        Me.Controls.Add(Me._lbl17)
        Me.Controls.Add(Me._lbl16)
        Me.Controls.Add(Me._lbl15)
        Me.Controls.Add(Me._lbl14)
        Me.Controls.Add(Me._lbl13)
        Me.Controls.Add(Me._lbl12)
        Me.Controls.Add(Me._lbl11)
        Me.Controls.Add(Me._lbl10)
        Me.Controls.Add(Me._lbl09)
        Me.Controls.Add(Me._lbl08)
        Me.Controls.Add(Me._lbl07)
        Me.Controls.Add(Me._lbl06)
        Me.Controls.Add(Me._lbl05)
        Me.Controls.Add(Me._lbl04)
        Me.Controls.Add(Me._lbl03)
        Me.Controls.Add(Me._lbl02)
        Me.Controls.Add(Me._lbl01)
        Me.Name = "Planning"
        Me.Size = New System.Drawing.Size(801, 128)
        Me._panel01.ResumeLayout(False)
        CType(Me._pcbM01G28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM01G01, System.ComponentModel.ISupportInitialize).EndInit()
        Me._panel02.ResumeLayout(False)
        CType(Me._pcbM02G28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM02G01, System.ComponentModel.ISupportInitialize).EndInit()
        Me._panel03.ResumeLayout(False)
        CType(Me._pcbM03G28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM03G01, System.ComponentModel.ISupportInitialize).EndInit()
        Me._panel04.ResumeLayout(False)
        CType(Me._pcbM04G28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbM04G01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
