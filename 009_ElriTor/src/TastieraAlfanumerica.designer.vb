Partial Class TastieraAlfanumerica
    Inherits System.Windows.Forms.UserControl

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla all'interno dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TastieraAlfanumerica))
        Me._pcbGHOST = New System.Windows.Forms.PictureBox
        Me._Key_056 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_055 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_042 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_041 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_061 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_063 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_062 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_060 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_059 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_065 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_066 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_067 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_064 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_058 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_057 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_029 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_015 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_054 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_053 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_052 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_051 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_050 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_049 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_048 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_047 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_046 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_045 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_044 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_043 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_030 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_040 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_039 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_038 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_037 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_036 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_035 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_034 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_033 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_032 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_031 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_016 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_028 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_027 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_026 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_025 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_024 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_023 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_022 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_021 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_020 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_019 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_018 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_017 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_014 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_013 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_012 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_011 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_010 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_009 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_008 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_007 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_006 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_005 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_004 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_003 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_002 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        Me._Key_001 = New ElriTor.TastieraAlfanumerica.PictureBoxKey
        CType(Me._pcbGHOST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_056, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_055, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_042, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_041, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_061, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_063, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_062, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_060, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_059, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_065, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_066, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_067, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_064, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_058, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_057, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_029, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_015, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_054, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_053, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_052, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_051, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_050, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_049, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_048, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_047, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_046, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_045, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_044, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_043, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_030, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_040, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_039, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_038, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_037, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_036, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_035, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_034, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_033, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_032, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_031, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_016, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_028, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_027, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_026, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_025, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_024, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_023, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_022, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_021, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_020, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_019, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_018, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_017, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_014, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_013, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_012, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_011, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_010, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_009, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_008, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_007, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_006, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_005, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_004, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_003, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_002, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Key_001, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_pcbGHOST
        '
        Me._pcbGHOST.Location = New System.Drawing.Point(600, 89)
        Me._pcbGHOST.Name = "_pcbGHOST"
        Me._pcbGHOST.Size = New System.Drawing.Size(66, 52)
        Me._pcbGHOST.TabIndex = 67
        Me._pcbGHOST.TabStop = False
        '
        '_Key_056
        '
        Me._Key_056.BackgroundImage = CType(resources.GetObject("_Key_056.BackgroundImage"), System.Drawing.Image)
        Me._Key_056.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_056.CODE = ""
        Me._Key_056.DisableImage = Nothing
        Me._Key_056.Location = New System.Drawing.Point(644, 141)
        Me._Key_056.MouseClickImage = CType(resources.GetObject("_Key_056.MouseClickImage"), System.Drawing.Image)
        Me._Key_056.MouseHoverImage = CType(resources.GetObject("_Key_056.MouseHoverImage"), System.Drawing.Image)
        Me._Key_056.Name = "_Key_056"
        Me._Key_056.Q1 = ""
        Me._Key_056.Q1_fontSize = 14.0!
        Me._Key_056.Q2 = ""
        Me._Key_056.Q2_fontSize = 14.0!
        Me._Key_056.Q3 = ""
        Me._Key_056.Q3_fontSize = 14.0!
        Me._Key_056.Q4 = ""
        Me._Key_056.Q4_fontSize = 14.0!
        Me._Key_056.QC = ""
        Me._Key_056.QC_fontSize = 14.0!
        Me._Key_056.Size = New System.Drawing.Size(40, 40)
        Me._Key_056.TabIndex = 55
        Me._Key_056.TabStop = False
        '
        '_Key_055
        '
        Me._Key_055.BackgroundImage = CType(resources.GetObject("_Key_055.BackgroundImage"), System.Drawing.Image)
        Me._Key_055.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_055.CODE = ""
        Me._Key_055.DisableImage = Nothing
        Me._Key_055.Location = New System.Drawing.Point(598, 141)
        Me._Key_055.MouseClickImage = CType(resources.GetObject("_Key_055.MouseClickImage"), System.Drawing.Image)
        Me._Key_055.MouseHoverImage = CType(resources.GetObject("_Key_055.MouseHoverImage"), System.Drawing.Image)
        Me._Key_055.Name = "_Key_055"
        Me._Key_055.Q1 = ""
        Me._Key_055.Q1_fontSize = 14.0!
        Me._Key_055.Q2 = ""
        Me._Key_055.Q2_fontSize = 14.0!
        Me._Key_055.Q3 = ""
        Me._Key_055.Q3_fontSize = 14.0!
        Me._Key_055.Q4 = ""
        Me._Key_055.Q4_fontSize = 14.0!
        Me._Key_055.QC = ""
        Me._Key_055.QC_fontSize = 14.0!
        Me._Key_055.Size = New System.Drawing.Size(40, 40)
        Me._Key_055.TabIndex = 56
        Me._Key_055.TabStop = False
        '
        '_Key_042
        '
        Me._Key_042.BackgroundImage = CType(resources.GetObject("_Key_042.BackgroundImage"), System.Drawing.Image)
        Me._Key_042.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_042.CODE = ""
        Me._Key_042.DisableImage = Nothing
        Me._Key_042.Location = New System.Drawing.Point(621, 95)
        Me._Key_042.MouseClickImage = CType(resources.GetObject("_Key_042.MouseClickImage"), System.Drawing.Image)
        Me._Key_042.MouseHoverImage = CType(resources.GetObject("_Key_042.MouseHoverImage"), System.Drawing.Image)
        Me._Key_042.Name = "_Key_042"
        Me._Key_042.Q1 = ""
        Me._Key_042.Q1_fontSize = 14.0!
        Me._Key_042.Q2 = ""
        Me._Key_042.Q2_fontSize = 14.0!
        Me._Key_042.Q3 = ""
        Me._Key_042.Q3_fontSize = 14.0!
        Me._Key_042.Q4 = ""
        Me._Key_042.Q4_fontSize = 14.0!
        Me._Key_042.QC = ""
        Me._Key_042.QC_fontSize = 14.0!
        Me._Key_042.Size = New System.Drawing.Size(40, 40)
        Me._Key_042.TabIndex = 38
        Me._Key_042.TabStop = False
        '
        '_Key_041
        '
        Me._Key_041.BackgroundImage = CType(resources.GetObject("_Key_041.BackgroundImage"), System.Drawing.Image)
        Me._Key_041.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_041.CODE = ""
        Me._Key_041.DisableImage = Nothing
        Me._Key_041.Location = New System.Drawing.Point(575, 95)
        Me._Key_041.MouseClickImage = CType(resources.GetObject("_Key_041.MouseClickImage"), System.Drawing.Image)
        Me._Key_041.MouseHoverImage = CType(resources.GetObject("_Key_041.MouseHoverImage"), System.Drawing.Image)
        Me._Key_041.Name = "_Key_041"
        Me._Key_041.Q1 = ""
        Me._Key_041.Q1_fontSize = 14.0!
        Me._Key_041.Q2 = ""
        Me._Key_041.Q2_fontSize = 14.0!
        Me._Key_041.Q3 = ""
        Me._Key_041.Q3_fontSize = 14.0!
        Me._Key_041.Q4 = ""
        Me._Key_041.Q4_fontSize = 14.0!
        Me._Key_041.QC = ""
        Me._Key_041.QC_fontSize = 14.0!
        Me._Key_041.Size = New System.Drawing.Size(40, 40)
        Me._Key_041.TabIndex = 37
        Me._Key_041.TabStop = False
        '
        '_Key_061
        '
        Me._Key_061.BackgroundImage = CType(resources.GetObject("_Key_061.BackgroundImage"), System.Drawing.Image)
        Me._Key_061.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_061.CODE = ""
        Me._Key_061.DisableImage = Nothing
        Me._Key_061.Location = New System.Drawing.Point(161, 187)
        Me._Key_061.MouseClickImage = CType(resources.GetObject("_Key_061.MouseClickImage"), System.Drawing.Image)
        Me._Key_061.MouseHoverImage = CType(resources.GetObject("_Key_061.MouseHoverImage"), System.Drawing.Image)
        Me._Key_061.Name = "_Key_061"
        Me._Key_061.Q1 = ""
        Me._Key_061.Q1_fontSize = 14.0!
        Me._Key_061.Q2 = ""
        Me._Key_061.Q2_fontSize = 14.0!
        Me._Key_061.Q3 = ""
        Me._Key_061.Q3_fontSize = 14.0!
        Me._Key_061.Q4 = ""
        Me._Key_061.Q4_fontSize = 14.0!
        Me._Key_061.QC = ""
        Me._Key_061.QC_fontSize = 14.0!
        Me._Key_061.Size = New System.Drawing.Size(270, 40)
        Me._Key_061.TabIndex = 66
        Me._Key_061.TabStop = False
        '
        '_Key_063
        '
        Me._Key_063.BackgroundImage = CType(resources.GetObject("_Key_063.BackgroundImage"), System.Drawing.Image)
        Me._Key_063.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_063.CODE = ""
        Me._Key_063.DisableImage = Nothing
        Me._Key_063.Location = New System.Drawing.Point(483, 187)
        Me._Key_063.MouseClickImage = CType(resources.GetObject("_Key_063.MouseClickImage"), System.Drawing.Image)
        Me._Key_063.MouseHoverImage = CType(resources.GetObject("_Key_063.MouseHoverImage"), System.Drawing.Image)
        Me._Key_063.Name = "_Key_063"
        Me._Key_063.Q1 = ""
        Me._Key_063.Q1_fontSize = 14.0!
        Me._Key_063.Q2 = ""
        Me._Key_063.Q2_fontSize = 14.0!
        Me._Key_063.Q3 = ""
        Me._Key_063.Q3_fontSize = 14.0!
        Me._Key_063.Q4 = ""
        Me._Key_063.Q4_fontSize = 14.0!
        Me._Key_063.QC = ""
        Me._Key_063.QC_fontSize = 14.0!
        Me._Key_063.Size = New System.Drawing.Size(40, 40)
        Me._Key_063.TabIndex = 65
        Me._Key_063.TabStop = False
        '
        '_Key_062
        '
        Me._Key_062.BackgroundImage = CType(resources.GetObject("_Key_062.BackgroundImage"), System.Drawing.Image)
        Me._Key_062.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_062.CODE = ""
        Me._Key_062.DisableImage = Nothing
        Me._Key_062.Location = New System.Drawing.Point(437, 187)
        Me._Key_062.MouseClickImage = CType(resources.GetObject("_Key_062.MouseClickImage"), System.Drawing.Image)
        Me._Key_062.MouseHoverImage = CType(resources.GetObject("_Key_062.MouseHoverImage"), System.Drawing.Image)
        Me._Key_062.Name = "_Key_062"
        Me._Key_062.Q1 = ""
        Me._Key_062.Q1_fontSize = 14.0!
        Me._Key_062.Q2 = ""
        Me._Key_062.Q2_fontSize = 14.0!
        Me._Key_062.Q3 = ""
        Me._Key_062.Q3_fontSize = 14.0!
        Me._Key_062.Q4 = ""
        Me._Key_062.Q4_fontSize = 14.0!
        Me._Key_062.QC = ""
        Me._Key_062.QC_fontSize = 14.0!
        Me._Key_062.Size = New System.Drawing.Size(40, 40)
        Me._Key_062.TabIndex = 64
        Me._Key_062.TabStop = False
        '
        '_Key_060
        '
        Me._Key_060.BackgroundImage = CType(resources.GetObject("_Key_060.BackgroundImage"), System.Drawing.Image)
        Me._Key_060.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_060.CODE = ""
        Me._Key_060.DisableImage = Nothing
        Me._Key_060.Location = New System.Drawing.Point(115, 187)
        Me._Key_060.MouseClickImage = CType(resources.GetObject("_Key_060.MouseClickImage"), System.Drawing.Image)
        Me._Key_060.MouseHoverImage = CType(resources.GetObject("_Key_060.MouseHoverImage"), System.Drawing.Image)
        Me._Key_060.Name = "_Key_060"
        Me._Key_060.Q1 = ""
        Me._Key_060.Q1_fontSize = 14.0!
        Me._Key_060.Q2 = ""
        Me._Key_060.Q2_fontSize = 14.0!
        Me._Key_060.Q3 = ""
        Me._Key_060.Q3_fontSize = 14.0!
        Me._Key_060.Q4 = ""
        Me._Key_060.Q4_fontSize = 14.0!
        Me._Key_060.QC = ""
        Me._Key_060.QC_fontSize = 14.0!
        Me._Key_060.Size = New System.Drawing.Size(40, 40)
        Me._Key_060.TabIndex = 63
        Me._Key_060.TabStop = False
        '
        '_Key_059
        '
        Me._Key_059.BackgroundImage = CType(resources.GetObject("_Key_059.BackgroundImage"), System.Drawing.Image)
        Me._Key_059.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_059.CODE = ""
        Me._Key_059.DisableImage = Nothing
        Me._Key_059.Location = New System.Drawing.Point(69, 187)
        Me._Key_059.MouseClickImage = CType(resources.GetObject("_Key_059.MouseClickImage"), System.Drawing.Image)
        Me._Key_059.MouseHoverImage = CType(resources.GetObject("_Key_059.MouseHoverImage"), System.Drawing.Image)
        Me._Key_059.Name = "_Key_059"
        Me._Key_059.Q1 = ""
        Me._Key_059.Q1_fontSize = 14.0!
        Me._Key_059.Q2 = ""
        Me._Key_059.Q2_fontSize = 14.0!
        Me._Key_059.Q3 = ""
        Me._Key_059.Q3_fontSize = 14.0!
        Me._Key_059.Q4 = ""
        Me._Key_059.Q4_fontSize = 14.0!
        Me._Key_059.QC = ""
        Me._Key_059.QC_fontSize = 14.0!
        Me._Key_059.Size = New System.Drawing.Size(40, 40)
        Me._Key_059.TabIndex = 62
        Me._Key_059.TabStop = False
        '
        '_Key_065
        '
        Me._Key_065.BackgroundImage = CType(resources.GetObject("_Key_065.BackgroundImage"), System.Drawing.Image)
        Me._Key_065.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_065.CODE = ""
        Me._Key_065.DisableImage = Nothing
        Me._Key_065.Location = New System.Drawing.Point(598, 187)
        Me._Key_065.MouseClickImage = CType(resources.GetObject("_Key_065.MouseClickImage"), System.Drawing.Image)
        Me._Key_065.MouseHoverImage = CType(resources.GetObject("_Key_065.MouseHoverImage"), System.Drawing.Image)
        Me._Key_065.Name = "_Key_065"
        Me._Key_065.Q1 = ""
        Me._Key_065.Q1_fontSize = 14.0!
        Me._Key_065.Q2 = ""
        Me._Key_065.Q2_fontSize = 14.0!
        Me._Key_065.Q3 = ""
        Me._Key_065.Q3_fontSize = 14.0!
        Me._Key_065.Q4 = ""
        Me._Key_065.Q4_fontSize = 14.0!
        Me._Key_065.QC = ""
        Me._Key_065.QC_fontSize = 14.0!
        Me._Key_065.Size = New System.Drawing.Size(40, 40)
        Me._Key_065.TabIndex = 61
        Me._Key_065.TabStop = False
        '
        '_Key_066
        '
        Me._Key_066.BackgroundImage = CType(resources.GetObject("_Key_066.BackgroundImage"), System.Drawing.Image)
        Me._Key_066.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_066.CODE = ""
        Me._Key_066.DisableImage = Nothing
        Me._Key_066.Location = New System.Drawing.Point(644, 187)
        Me._Key_066.MouseClickImage = CType(resources.GetObject("_Key_066.MouseClickImage"), System.Drawing.Image)
        Me._Key_066.MouseHoverImage = CType(resources.GetObject("_Key_066.MouseHoverImage"), System.Drawing.Image)
        Me._Key_066.Name = "_Key_066"
        Me._Key_066.Q1 = ""
        Me._Key_066.Q1_fontSize = 14.0!
        Me._Key_066.Q2 = ""
        Me._Key_066.Q2_fontSize = 14.0!
        Me._Key_066.Q3 = ""
        Me._Key_066.Q3_fontSize = 14.0!
        Me._Key_066.Q4 = ""
        Me._Key_066.Q4_fontSize = 14.0!
        Me._Key_066.QC = ""
        Me._Key_066.QC_fontSize = 14.0!
        Me._Key_066.Size = New System.Drawing.Size(40, 40)
        Me._Key_066.TabIndex = 60
        Me._Key_066.TabStop = False
        '
        '_Key_067
        '
        Me._Key_067.BackgroundImage = CType(resources.GetObject("_Key_067.BackgroundImage"), System.Drawing.Image)
        Me._Key_067.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_067.CODE = ""
        Me._Key_067.DisableImage = Nothing
        Me._Key_067.Location = New System.Drawing.Point(690, 187)
        Me._Key_067.MouseClickImage = CType(resources.GetObject("_Key_067.MouseClickImage"), System.Drawing.Image)
        Me._Key_067.MouseHoverImage = CType(resources.GetObject("_Key_067.MouseHoverImage"), System.Drawing.Image)
        Me._Key_067.Name = "_Key_067"
        Me._Key_067.Q1 = ""
        Me._Key_067.Q1_fontSize = 14.0!
        Me._Key_067.Q2 = ""
        Me._Key_067.Q2_fontSize = 14.0!
        Me._Key_067.Q3 = ""
        Me._Key_067.Q3_fontSize = 14.0!
        Me._Key_067.Q4 = ""
        Me._Key_067.Q4_fontSize = 14.0!
        Me._Key_067.QC = ""
        Me._Key_067.QC_fontSize = 14.0!
        Me._Key_067.Size = New System.Drawing.Size(40, 40)
        Me._Key_067.TabIndex = 59
        Me._Key_067.TabStop = False
        '
        '_Key_064
        '
        Me._Key_064.BackgroundImage = CType(resources.GetObject("_Key_064.BackgroundImage"), System.Drawing.Image)
        Me._Key_064.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_064.CODE = ""
        Me._Key_064.DisableImage = Nothing
        Me._Key_064.Location = New System.Drawing.Point(529, 187)
        Me._Key_064.MouseClickImage = CType(resources.GetObject("_Key_064.MouseClickImage"), System.Drawing.Image)
        Me._Key_064.MouseHoverImage = CType(resources.GetObject("_Key_064.MouseHoverImage"), System.Drawing.Image)
        Me._Key_064.Name = "_Key_064"
        Me._Key_064.Q1 = ""
        Me._Key_064.Q1_fontSize = 14.0!
        Me._Key_064.Q2 = ""
        Me._Key_064.Q2_fontSize = 14.0!
        Me._Key_064.Q3 = ""
        Me._Key_064.Q3_fontSize = 14.0!
        Me._Key_064.Q4 = ""
        Me._Key_064.Q4_fontSize = 14.0!
        Me._Key_064.QC = ""
        Me._Key_064.QC_fontSize = 14.0!
        Me._Key_064.Size = New System.Drawing.Size(63, 40)
        Me._Key_064.TabIndex = 58
        Me._Key_064.TabStop = False
        '
        '_Key_058
        '
        Me._Key_058.BackgroundImage = CType(resources.GetObject("_Key_058.BackgroundImage"), System.Drawing.Image)
        Me._Key_058.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_058.CODE = ""
        Me._Key_058.DisableImage = Nothing
        Me._Key_058.Location = New System.Drawing.Point(3, 187)
        Me._Key_058.MouseClickImage = CType(resources.GetObject("_Key_058.MouseClickImage"), System.Drawing.Image)
        Me._Key_058.MouseHoverImage = CType(resources.GetObject("_Key_058.MouseHoverImage"), System.Drawing.Image)
        Me._Key_058.Name = "_Key_058"
        Me._Key_058.Q1 = ""
        Me._Key_058.Q1_fontSize = 14.0!
        Me._Key_058.Q2 = ""
        Me._Key_058.Q2_fontSize = 14.0!
        Me._Key_058.Q3 = ""
        Me._Key_058.Q3_fontSize = 14.0!
        Me._Key_058.Q4 = ""
        Me._Key_058.Q4_fontSize = 14.0!
        Me._Key_058.QC = ""
        Me._Key_058.QC_fontSize = 14.0!
        Me._Key_058.Size = New System.Drawing.Size(60, 40)
        Me._Key_058.TabIndex = 57
        Me._Key_058.TabStop = False
        '
        '_Key_057
        '
        Me._Key_057.BackgroundImage = CType(resources.GetObject("_Key_057.BackgroundImage"), System.Drawing.Image)
        Me._Key_057.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_057.CODE = ""
        Me._Key_057.DisableImage = Nothing
        Me._Key_057.Location = New System.Drawing.Point(690, 141)
        Me._Key_057.MouseClickImage = CType(resources.GetObject("_Key_057.MouseClickImage"), System.Drawing.Image)
        Me._Key_057.MouseHoverImage = CType(resources.GetObject("_Key_057.MouseHoverImage"), System.Drawing.Image)
        Me._Key_057.Name = "_Key_057"
        Me._Key_057.Q1 = ""
        Me._Key_057.Q1_fontSize = 14.0!
        Me._Key_057.Q2 = ""
        Me._Key_057.Q2_fontSize = 14.0!
        Me._Key_057.Q3 = ""
        Me._Key_057.Q3_fontSize = 14.0!
        Me._Key_057.Q4 = ""
        Me._Key_057.Q4_fontSize = 14.0!
        Me._Key_057.QC = ""
        Me._Key_057.QC_fontSize = 14.0!
        Me._Key_057.Size = New System.Drawing.Size(40, 40)
        Me._Key_057.TabIndex = 54
        Me._Key_057.TabStop = False
        '
        '_Key_029
        '
        Me._Key_029.BackgroundImage = CType(resources.GetObject("_Key_029.BackgroundImage"), System.Drawing.Image)
        Me._Key_029.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_029.CODE = ""
        Me._Key_029.DisableImage = Nothing
        Me._Key_029.Location = New System.Drawing.Point(644, 49)
        Me._Key_029.MouseClickImage = CType(resources.GetObject("_Key_029.MouseClickImage"), System.Drawing.Image)
        Me._Key_029.MouseHoverImage = CType(resources.GetObject("_Key_029.MouseHoverImage"), System.Drawing.Image)
        Me._Key_029.Name = "_Key_029"
        Me._Key_029.Q1 = ""
        Me._Key_029.Q1_fontSize = 14.0!
        Me._Key_029.Q2 = ""
        Me._Key_029.Q2_fontSize = 14.0!
        Me._Key_029.Q3 = ""
        Me._Key_029.Q3_fontSize = 14.0!
        Me._Key_029.Q4 = ""
        Me._Key_029.Q4_fontSize = 14.0!
        Me._Key_029.QC = ""
        Me._Key_029.QC_fontSize = 14.0!
        Me._Key_029.Size = New System.Drawing.Size(86, 86)
        Me._Key_029.TabIndex = 53
        Me._Key_029.TabStop = False
        '
        '_Key_015
        '
        Me._Key_015.BackgroundImage = CType(resources.GetObject("_Key_015.BackgroundImage"), System.Drawing.Image)
        Me._Key_015.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_015.CODE = ""
        Me._Key_015.DisableImage = Nothing
        Me._Key_015.Location = New System.Drawing.Point(667, 3)
        Me._Key_015.MouseClickImage = CType(resources.GetObject("_Key_015.MouseClickImage"), System.Drawing.Image)
        Me._Key_015.MouseHoverImage = CType(resources.GetObject("_Key_015.MouseHoverImage"), System.Drawing.Image)
        Me._Key_015.Name = "_Key_015"
        Me._Key_015.Q1 = ""
        Me._Key_015.Q1_fontSize = 14.0!
        Me._Key_015.Q2 = ""
        Me._Key_015.Q2_fontSize = 14.0!
        Me._Key_015.Q3 = ""
        Me._Key_015.Q3_fontSize = 14.0!
        Me._Key_015.Q4 = ""
        Me._Key_015.Q4_fontSize = 14.0!
        Me._Key_015.QC = ""
        Me._Key_015.QC_fontSize = 14.0!
        Me._Key_015.Size = New System.Drawing.Size(63, 40)
        Me._Key_015.TabIndex = 52
        Me._Key_015.TabStop = False
        '
        '_Key_054
        '
        Me._Key_054.BackgroundImage = CType(resources.GetObject("_Key_054.BackgroundImage"), System.Drawing.Image)
        Me._Key_054.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_054.CODE = ""
        Me._Key_054.DisableImage = Nothing
        Me._Key_054.Location = New System.Drawing.Point(552, 141)
        Me._Key_054.MouseClickImage = CType(resources.GetObject("_Key_054.MouseClickImage"), System.Drawing.Image)
        Me._Key_054.MouseHoverImage = CType(resources.GetObject("_Key_054.MouseHoverImage"), System.Drawing.Image)
        Me._Key_054.Name = "_Key_054"
        Me._Key_054.Q1 = ""
        Me._Key_054.Q1_fontSize = 14.0!
        Me._Key_054.Q2 = ""
        Me._Key_054.Q2_fontSize = 14.0!
        Me._Key_054.Q3 = ""
        Me._Key_054.Q3_fontSize = 14.0!
        Me._Key_054.Q4 = ""
        Me._Key_054.Q4_fontSize = 14.0!
        Me._Key_054.QC = ""
        Me._Key_054.QC_fontSize = 14.0!
        Me._Key_054.Size = New System.Drawing.Size(40, 40)
        Me._Key_054.TabIndex = 51
        Me._Key_054.TabStop = False
        '
        '_Key_053
        '
        Me._Key_053.BackgroundImage = CType(resources.GetObject("_Key_053.BackgroundImage"), System.Drawing.Image)
        Me._Key_053.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_053.CODE = ""
        Me._Key_053.DisableImage = Nothing
        Me._Key_053.Location = New System.Drawing.Point(506, 141)
        Me._Key_053.MouseClickImage = CType(resources.GetObject("_Key_053.MouseClickImage"), System.Drawing.Image)
        Me._Key_053.MouseHoverImage = CType(resources.GetObject("_Key_053.MouseHoverImage"), System.Drawing.Image)
        Me._Key_053.Name = "_Key_053"
        Me._Key_053.Q1 = ""
        Me._Key_053.Q1_fontSize = 14.0!
        Me._Key_053.Q2 = ""
        Me._Key_053.Q2_fontSize = 14.0!
        Me._Key_053.Q3 = ""
        Me._Key_053.Q3_fontSize = 14.0!
        Me._Key_053.Q4 = ""
        Me._Key_053.Q4_fontSize = 14.0!
        Me._Key_053.QC = ""
        Me._Key_053.QC_fontSize = 14.0!
        Me._Key_053.Size = New System.Drawing.Size(40, 40)
        Me._Key_053.TabIndex = 50
        Me._Key_053.TabStop = False
        '
        '_Key_052
        '
        Me._Key_052.BackgroundImage = CType(resources.GetObject("_Key_052.BackgroundImage"), System.Drawing.Image)
        Me._Key_052.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_052.CODE = ""
        Me._Key_052.DisableImage = Nothing
        Me._Key_052.Location = New System.Drawing.Point(460, 141)
        Me._Key_052.MouseClickImage = CType(resources.GetObject("_Key_052.MouseClickImage"), System.Drawing.Image)
        Me._Key_052.MouseHoverImage = CType(resources.GetObject("_Key_052.MouseHoverImage"), System.Drawing.Image)
        Me._Key_052.Name = "_Key_052"
        Me._Key_052.Q1 = ""
        Me._Key_052.Q1_fontSize = 14.0!
        Me._Key_052.Q2 = ""
        Me._Key_052.Q2_fontSize = 14.0!
        Me._Key_052.Q3 = ""
        Me._Key_052.Q3_fontSize = 14.0!
        Me._Key_052.Q4 = ""
        Me._Key_052.Q4_fontSize = 14.0!
        Me._Key_052.QC = ""
        Me._Key_052.QC_fontSize = 14.0!
        Me._Key_052.Size = New System.Drawing.Size(40, 40)
        Me._Key_052.TabIndex = 49
        Me._Key_052.TabStop = False
        '
        '_Key_051
        '
        Me._Key_051.BackgroundImage = CType(resources.GetObject("_Key_051.BackgroundImage"), System.Drawing.Image)
        Me._Key_051.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_051.CODE = ""
        Me._Key_051.DisableImage = Nothing
        Me._Key_051.Location = New System.Drawing.Point(414, 141)
        Me._Key_051.MouseClickImage = CType(resources.GetObject("_Key_051.MouseClickImage"), System.Drawing.Image)
        Me._Key_051.MouseHoverImage = CType(resources.GetObject("_Key_051.MouseHoverImage"), System.Drawing.Image)
        Me._Key_051.Name = "_Key_051"
        Me._Key_051.Q1 = ""
        Me._Key_051.Q1_fontSize = 14.0!
        Me._Key_051.Q2 = ""
        Me._Key_051.Q2_fontSize = 14.0!
        Me._Key_051.Q3 = ""
        Me._Key_051.Q3_fontSize = 14.0!
        Me._Key_051.Q4 = ""
        Me._Key_051.Q4_fontSize = 14.0!
        Me._Key_051.QC = ""
        Me._Key_051.QC_fontSize = 14.0!
        Me._Key_051.Size = New System.Drawing.Size(40, 40)
        Me._Key_051.TabIndex = 48
        Me._Key_051.TabStop = False
        '
        '_Key_050
        '
        Me._Key_050.BackgroundImage = CType(resources.GetObject("_Key_050.BackgroundImage"), System.Drawing.Image)
        Me._Key_050.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_050.CODE = ""
        Me._Key_050.DisableImage = Nothing
        Me._Key_050.Location = New System.Drawing.Point(368, 141)
        Me._Key_050.MouseClickImage = CType(resources.GetObject("_Key_050.MouseClickImage"), System.Drawing.Image)
        Me._Key_050.MouseHoverImage = CType(resources.GetObject("_Key_050.MouseHoverImage"), System.Drawing.Image)
        Me._Key_050.Name = "_Key_050"
        Me._Key_050.Q1 = ""
        Me._Key_050.Q1_fontSize = 14.0!
        Me._Key_050.Q2 = ""
        Me._Key_050.Q2_fontSize = 14.0!
        Me._Key_050.Q3 = ""
        Me._Key_050.Q3_fontSize = 14.0!
        Me._Key_050.Q4 = ""
        Me._Key_050.Q4_fontSize = 14.0!
        Me._Key_050.QC = ""
        Me._Key_050.QC_fontSize = 14.0!
        Me._Key_050.Size = New System.Drawing.Size(40, 40)
        Me._Key_050.TabIndex = 47
        Me._Key_050.TabStop = False
        '
        '_Key_049
        '
        Me._Key_049.BackgroundImage = CType(resources.GetObject("_Key_049.BackgroundImage"), System.Drawing.Image)
        Me._Key_049.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_049.CODE = ""
        Me._Key_049.DisableImage = Nothing
        Me._Key_049.Location = New System.Drawing.Point(322, 141)
        Me._Key_049.MouseClickImage = CType(resources.GetObject("_Key_049.MouseClickImage"), System.Drawing.Image)
        Me._Key_049.MouseHoverImage = CType(resources.GetObject("_Key_049.MouseHoverImage"), System.Drawing.Image)
        Me._Key_049.Name = "_Key_049"
        Me._Key_049.Q1 = ""
        Me._Key_049.Q1_fontSize = 14.0!
        Me._Key_049.Q2 = ""
        Me._Key_049.Q2_fontSize = 14.0!
        Me._Key_049.Q3 = ""
        Me._Key_049.Q3_fontSize = 14.0!
        Me._Key_049.Q4 = ""
        Me._Key_049.Q4_fontSize = 14.0!
        Me._Key_049.QC = ""
        Me._Key_049.QC_fontSize = 14.0!
        Me._Key_049.Size = New System.Drawing.Size(40, 40)
        Me._Key_049.TabIndex = 46
        Me._Key_049.TabStop = False
        '
        '_Key_048
        '
        Me._Key_048.BackgroundImage = CType(resources.GetObject("_Key_048.BackgroundImage"), System.Drawing.Image)
        Me._Key_048.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_048.CODE = ""
        Me._Key_048.DisableImage = Nothing
        Me._Key_048.Location = New System.Drawing.Point(276, 141)
        Me._Key_048.MouseClickImage = CType(resources.GetObject("_Key_048.MouseClickImage"), System.Drawing.Image)
        Me._Key_048.MouseHoverImage = CType(resources.GetObject("_Key_048.MouseHoverImage"), System.Drawing.Image)
        Me._Key_048.Name = "_Key_048"
        Me._Key_048.Q1 = ""
        Me._Key_048.Q1_fontSize = 14.0!
        Me._Key_048.Q2 = ""
        Me._Key_048.Q2_fontSize = 14.0!
        Me._Key_048.Q3 = ""
        Me._Key_048.Q3_fontSize = 14.0!
        Me._Key_048.Q4 = ""
        Me._Key_048.Q4_fontSize = 14.0!
        Me._Key_048.QC = ""
        Me._Key_048.QC_fontSize = 14.0!
        Me._Key_048.Size = New System.Drawing.Size(40, 40)
        Me._Key_048.TabIndex = 45
        Me._Key_048.TabStop = False
        '
        '_Key_047
        '
        Me._Key_047.BackgroundImage = CType(resources.GetObject("_Key_047.BackgroundImage"), System.Drawing.Image)
        Me._Key_047.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_047.CODE = ""
        Me._Key_047.DisableImage = Nothing
        Me._Key_047.Location = New System.Drawing.Point(230, 141)
        Me._Key_047.MouseClickImage = CType(resources.GetObject("_Key_047.MouseClickImage"), System.Drawing.Image)
        Me._Key_047.MouseHoverImage = CType(resources.GetObject("_Key_047.MouseHoverImage"), System.Drawing.Image)
        Me._Key_047.Name = "_Key_047"
        Me._Key_047.Q1 = ""
        Me._Key_047.Q1_fontSize = 14.0!
        Me._Key_047.Q2 = ""
        Me._Key_047.Q2_fontSize = 14.0!
        Me._Key_047.Q3 = ""
        Me._Key_047.Q3_fontSize = 14.0!
        Me._Key_047.Q4 = ""
        Me._Key_047.Q4_fontSize = 14.0!
        Me._Key_047.QC = ""
        Me._Key_047.QC_fontSize = 14.0!
        Me._Key_047.Size = New System.Drawing.Size(40, 40)
        Me._Key_047.TabIndex = 44
        Me._Key_047.TabStop = False
        '
        '_Key_046
        '
        Me._Key_046.BackgroundImage = CType(resources.GetObject("_Key_046.BackgroundImage"), System.Drawing.Image)
        Me._Key_046.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_046.CODE = ""
        Me._Key_046.DisableImage = Nothing
        Me._Key_046.Location = New System.Drawing.Point(184, 141)
        Me._Key_046.MouseClickImage = CType(resources.GetObject("_Key_046.MouseClickImage"), System.Drawing.Image)
        Me._Key_046.MouseHoverImage = CType(resources.GetObject("_Key_046.MouseHoverImage"), System.Drawing.Image)
        Me._Key_046.Name = "_Key_046"
        Me._Key_046.Q1 = ""
        Me._Key_046.Q1_fontSize = 14.0!
        Me._Key_046.Q2 = ""
        Me._Key_046.Q2_fontSize = 14.0!
        Me._Key_046.Q3 = ""
        Me._Key_046.Q3_fontSize = 14.0!
        Me._Key_046.Q4 = ""
        Me._Key_046.Q4_fontSize = 14.0!
        Me._Key_046.QC = ""
        Me._Key_046.QC_fontSize = 14.0!
        Me._Key_046.Size = New System.Drawing.Size(40, 40)
        Me._Key_046.TabIndex = 43
        Me._Key_046.TabStop = False
        '
        '_Key_045
        '
        Me._Key_045.BackgroundImage = CType(resources.GetObject("_Key_045.BackgroundImage"), System.Drawing.Image)
        Me._Key_045.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_045.CODE = ""
        Me._Key_045.DisableImage = Nothing
        Me._Key_045.Location = New System.Drawing.Point(138, 141)
        Me._Key_045.MouseClickImage = CType(resources.GetObject("_Key_045.MouseClickImage"), System.Drawing.Image)
        Me._Key_045.MouseHoverImage = CType(resources.GetObject("_Key_045.MouseHoverImage"), System.Drawing.Image)
        Me._Key_045.Name = "_Key_045"
        Me._Key_045.Q1 = ""
        Me._Key_045.Q1_fontSize = 14.0!
        Me._Key_045.Q2 = ""
        Me._Key_045.Q2_fontSize = 14.0!
        Me._Key_045.Q3 = ""
        Me._Key_045.Q3_fontSize = 14.0!
        Me._Key_045.Q4 = ""
        Me._Key_045.Q4_fontSize = 14.0!
        Me._Key_045.QC = ""
        Me._Key_045.QC_fontSize = 14.0!
        Me._Key_045.Size = New System.Drawing.Size(40, 40)
        Me._Key_045.TabIndex = 42
        Me._Key_045.TabStop = False
        '
        '_Key_044
        '
        Me._Key_044.BackgroundImage = CType(resources.GetObject("_Key_044.BackgroundImage"), System.Drawing.Image)
        Me._Key_044.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_044.CODE = ""
        Me._Key_044.DisableImage = Nothing
        Me._Key_044.Location = New System.Drawing.Point(92, 141)
        Me._Key_044.MouseClickImage = CType(resources.GetObject("_Key_044.MouseClickImage"), System.Drawing.Image)
        Me._Key_044.MouseHoverImage = CType(resources.GetObject("_Key_044.MouseHoverImage"), System.Drawing.Image)
        Me._Key_044.Name = "_Key_044"
        Me._Key_044.Q1 = ""
        Me._Key_044.Q1_fontSize = 14.0!
        Me._Key_044.Q2 = ""
        Me._Key_044.Q2_fontSize = 14.0!
        Me._Key_044.Q3 = ""
        Me._Key_044.Q3_fontSize = 14.0!
        Me._Key_044.Q4 = ""
        Me._Key_044.Q4_fontSize = 14.0!
        Me._Key_044.QC = ""
        Me._Key_044.QC_fontSize = 14.0!
        Me._Key_044.Size = New System.Drawing.Size(40, 40)
        Me._Key_044.TabIndex = 41
        Me._Key_044.TabStop = False
        '
        '_Key_043
        '
        Me._Key_043.BackgroundImage = CType(resources.GetObject("_Key_043.BackgroundImage"), System.Drawing.Image)
        Me._Key_043.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_043.CODE = ""
        Me._Key_043.DisableImage = Nothing
        Me._Key_043.Location = New System.Drawing.Point(3, 141)
        Me._Key_043.MouseClickImage = CType(resources.GetObject("_Key_043.MouseClickImage"), System.Drawing.Image)
        Me._Key_043.MouseHoverImage = CType(resources.GetObject("_Key_043.MouseHoverImage"), System.Drawing.Image)
        Me._Key_043.Name = "_Key_043"
        Me._Key_043.Q1 = ""
        Me._Key_043.Q1_fontSize = 14.0!
        Me._Key_043.Q2 = ""
        Me._Key_043.Q2_fontSize = 14.0!
        Me._Key_043.Q3 = ""
        Me._Key_043.Q3_fontSize = 14.0!
        Me._Key_043.Q4 = ""
        Me._Key_043.Q4_fontSize = 14.0!
        Me._Key_043.QC = ""
        Me._Key_043.QC_fontSize = 14.0!
        Me._Key_043.Size = New System.Drawing.Size(83, 40)
        Me._Key_043.TabIndex = 40
        Me._Key_043.TabStop = False
        '
        '_Key_030
        '
        Me._Key_030.BackgroundImage = CType(resources.GetObject("_Key_030.BackgroundImage"), System.Drawing.Image)
        Me._Key_030.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_030.CODE = ""
        Me._Key_030.DisableImage = Nothing
        Me._Key_030.Location = New System.Drawing.Point(3, 95)
        Me._Key_030.MouseClickImage = CType(resources.GetObject("_Key_030.MouseClickImage"), System.Drawing.Image)
        Me._Key_030.MouseHoverImage = CType(resources.GetObject("_Key_030.MouseHoverImage"), System.Drawing.Image)
        Me._Key_030.Name = "_Key_030"
        Me._Key_030.Q1 = ""
        Me._Key_030.Q1_fontSize = 14.0!
        Me._Key_030.Q2 = ""
        Me._Key_030.Q2_fontSize = 14.0!
        Me._Key_030.Q3 = ""
        Me._Key_030.Q3_fontSize = 14.0!
        Me._Key_030.Q4 = ""
        Me._Key_030.Q4_fontSize = 14.0!
        Me._Key_030.QC = ""
        Me._Key_030.QC_fontSize = 14.0!
        Me._Key_030.Size = New System.Drawing.Size(106, 40)
        Me._Key_030.TabIndex = 39
        Me._Key_030.TabStop = False
        '
        '_Key_040
        '
        Me._Key_040.BackgroundImage = CType(resources.GetObject("_Key_040.BackgroundImage"), System.Drawing.Image)
        Me._Key_040.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_040.CODE = ""
        Me._Key_040.DisableImage = Nothing
        Me._Key_040.Location = New System.Drawing.Point(529, 95)
        Me._Key_040.MouseClickImage = CType(resources.GetObject("_Key_040.MouseClickImage"), System.Drawing.Image)
        Me._Key_040.MouseHoverImage = CType(resources.GetObject("_Key_040.MouseHoverImage"), System.Drawing.Image)
        Me._Key_040.Name = "_Key_040"
        Me._Key_040.Q1 = ""
        Me._Key_040.Q1_fontSize = 14.0!
        Me._Key_040.Q2 = ""
        Me._Key_040.Q2_fontSize = 14.0!
        Me._Key_040.Q3 = ""
        Me._Key_040.Q3_fontSize = 14.0!
        Me._Key_040.Q4 = ""
        Me._Key_040.Q4_fontSize = 14.0!
        Me._Key_040.QC = ""
        Me._Key_040.QC_fontSize = 14.0!
        Me._Key_040.Size = New System.Drawing.Size(40, 40)
        Me._Key_040.TabIndex = 36
        Me._Key_040.TabStop = False
        '
        '_Key_039
        '
        Me._Key_039.BackgroundImage = CType(resources.GetObject("_Key_039.BackgroundImage"), System.Drawing.Image)
        Me._Key_039.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_039.CODE = ""
        Me._Key_039.DisableImage = Nothing
        Me._Key_039.Location = New System.Drawing.Point(483, 95)
        Me._Key_039.MouseClickImage = CType(resources.GetObject("_Key_039.MouseClickImage"), System.Drawing.Image)
        Me._Key_039.MouseHoverImage = CType(resources.GetObject("_Key_039.MouseHoverImage"), System.Drawing.Image)
        Me._Key_039.Name = "_Key_039"
        Me._Key_039.Q1 = ""
        Me._Key_039.Q1_fontSize = 14.0!
        Me._Key_039.Q2 = ""
        Me._Key_039.Q2_fontSize = 14.0!
        Me._Key_039.Q3 = ""
        Me._Key_039.Q3_fontSize = 14.0!
        Me._Key_039.Q4 = ""
        Me._Key_039.Q4_fontSize = 14.0!
        Me._Key_039.QC = ""
        Me._Key_039.QC_fontSize = 14.0!
        Me._Key_039.Size = New System.Drawing.Size(40, 40)
        Me._Key_039.TabIndex = 35
        Me._Key_039.TabStop = False
        '
        '_Key_038
        '
        Me._Key_038.BackgroundImage = CType(resources.GetObject("_Key_038.BackgroundImage"), System.Drawing.Image)
        Me._Key_038.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_038.CODE = ""
        Me._Key_038.DisableImage = Nothing
        Me._Key_038.Location = New System.Drawing.Point(437, 95)
        Me._Key_038.MouseClickImage = CType(resources.GetObject("_Key_038.MouseClickImage"), System.Drawing.Image)
        Me._Key_038.MouseHoverImage = CType(resources.GetObject("_Key_038.MouseHoverImage"), System.Drawing.Image)
        Me._Key_038.Name = "_Key_038"
        Me._Key_038.Q1 = ""
        Me._Key_038.Q1_fontSize = 14.0!
        Me._Key_038.Q2 = ""
        Me._Key_038.Q2_fontSize = 14.0!
        Me._Key_038.Q3 = ""
        Me._Key_038.Q3_fontSize = 14.0!
        Me._Key_038.Q4 = ""
        Me._Key_038.Q4_fontSize = 14.0!
        Me._Key_038.QC = ""
        Me._Key_038.QC_fontSize = 14.0!
        Me._Key_038.Size = New System.Drawing.Size(40, 40)
        Me._Key_038.TabIndex = 34
        Me._Key_038.TabStop = False
        '
        '_Key_037
        '
        Me._Key_037.BackgroundImage = CType(resources.GetObject("_Key_037.BackgroundImage"), System.Drawing.Image)
        Me._Key_037.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_037.CODE = ""
        Me._Key_037.DisableImage = Nothing
        Me._Key_037.Location = New System.Drawing.Point(391, 95)
        Me._Key_037.MouseClickImage = CType(resources.GetObject("_Key_037.MouseClickImage"), System.Drawing.Image)
        Me._Key_037.MouseHoverImage = CType(resources.GetObject("_Key_037.MouseHoverImage"), System.Drawing.Image)
        Me._Key_037.Name = "_Key_037"
        Me._Key_037.Q1 = ""
        Me._Key_037.Q1_fontSize = 14.0!
        Me._Key_037.Q2 = ""
        Me._Key_037.Q2_fontSize = 14.0!
        Me._Key_037.Q3 = ""
        Me._Key_037.Q3_fontSize = 14.0!
        Me._Key_037.Q4 = ""
        Me._Key_037.Q4_fontSize = 14.0!
        Me._Key_037.QC = ""
        Me._Key_037.QC_fontSize = 14.0!
        Me._Key_037.Size = New System.Drawing.Size(40, 40)
        Me._Key_037.TabIndex = 33
        Me._Key_037.TabStop = False
        '
        '_Key_036
        '
        Me._Key_036.BackgroundImage = CType(resources.GetObject("_Key_036.BackgroundImage"), System.Drawing.Image)
        Me._Key_036.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_036.CODE = ""
        Me._Key_036.DisableImage = Nothing
        Me._Key_036.Location = New System.Drawing.Point(345, 95)
        Me._Key_036.MouseClickImage = CType(resources.GetObject("_Key_036.MouseClickImage"), System.Drawing.Image)
        Me._Key_036.MouseHoverImage = CType(resources.GetObject("_Key_036.MouseHoverImage"), System.Drawing.Image)
        Me._Key_036.Name = "_Key_036"
        Me._Key_036.Q1 = ""
        Me._Key_036.Q1_fontSize = 14.0!
        Me._Key_036.Q2 = ""
        Me._Key_036.Q2_fontSize = 14.0!
        Me._Key_036.Q3 = ""
        Me._Key_036.Q3_fontSize = 14.0!
        Me._Key_036.Q4 = ""
        Me._Key_036.Q4_fontSize = 14.0!
        Me._Key_036.QC = ""
        Me._Key_036.QC_fontSize = 14.0!
        Me._Key_036.Size = New System.Drawing.Size(40, 40)
        Me._Key_036.TabIndex = 32
        Me._Key_036.TabStop = False
        '
        '_Key_035
        '
        Me._Key_035.BackgroundImage = CType(resources.GetObject("_Key_035.BackgroundImage"), System.Drawing.Image)
        Me._Key_035.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_035.CODE = ""
        Me._Key_035.DisableImage = Nothing
        Me._Key_035.Location = New System.Drawing.Point(299, 95)
        Me._Key_035.MouseClickImage = CType(resources.GetObject("_Key_035.MouseClickImage"), System.Drawing.Image)
        Me._Key_035.MouseHoverImage = CType(resources.GetObject("_Key_035.MouseHoverImage"), System.Drawing.Image)
        Me._Key_035.Name = "_Key_035"
        Me._Key_035.Q1 = ""
        Me._Key_035.Q1_fontSize = 14.0!
        Me._Key_035.Q2 = ""
        Me._Key_035.Q2_fontSize = 14.0!
        Me._Key_035.Q3 = ""
        Me._Key_035.Q3_fontSize = 14.0!
        Me._Key_035.Q4 = ""
        Me._Key_035.Q4_fontSize = 14.0!
        Me._Key_035.QC = ""
        Me._Key_035.QC_fontSize = 14.0!
        Me._Key_035.Size = New System.Drawing.Size(40, 40)
        Me._Key_035.TabIndex = 31
        Me._Key_035.TabStop = False
        '
        '_Key_034
        '
        Me._Key_034.BackgroundImage = CType(resources.GetObject("_Key_034.BackgroundImage"), System.Drawing.Image)
        Me._Key_034.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_034.CODE = ""
        Me._Key_034.DisableImage = Nothing
        Me._Key_034.Location = New System.Drawing.Point(253, 95)
        Me._Key_034.MouseClickImage = CType(resources.GetObject("_Key_034.MouseClickImage"), System.Drawing.Image)
        Me._Key_034.MouseHoverImage = CType(resources.GetObject("_Key_034.MouseHoverImage"), System.Drawing.Image)
        Me._Key_034.Name = "_Key_034"
        Me._Key_034.Q1 = ""
        Me._Key_034.Q1_fontSize = 14.0!
        Me._Key_034.Q2 = ""
        Me._Key_034.Q2_fontSize = 14.0!
        Me._Key_034.Q3 = ""
        Me._Key_034.Q3_fontSize = 14.0!
        Me._Key_034.Q4 = ""
        Me._Key_034.Q4_fontSize = 14.0!
        Me._Key_034.QC = ""
        Me._Key_034.QC_fontSize = 14.0!
        Me._Key_034.Size = New System.Drawing.Size(40, 40)
        Me._Key_034.TabIndex = 30
        Me._Key_034.TabStop = False
        '
        '_Key_033
        '
        Me._Key_033.BackgroundImage = CType(resources.GetObject("_Key_033.BackgroundImage"), System.Drawing.Image)
        Me._Key_033.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_033.CODE = ""
        Me._Key_033.DisableImage = Nothing
        Me._Key_033.Location = New System.Drawing.Point(207, 95)
        Me._Key_033.MouseClickImage = CType(resources.GetObject("_Key_033.MouseClickImage"), System.Drawing.Image)
        Me._Key_033.MouseHoverImage = CType(resources.GetObject("_Key_033.MouseHoverImage"), System.Drawing.Image)
        Me._Key_033.Name = "_Key_033"
        Me._Key_033.Q1 = ""
        Me._Key_033.Q1_fontSize = 14.0!
        Me._Key_033.Q2 = ""
        Me._Key_033.Q2_fontSize = 14.0!
        Me._Key_033.Q3 = ""
        Me._Key_033.Q3_fontSize = 14.0!
        Me._Key_033.Q4 = ""
        Me._Key_033.Q4_fontSize = 14.0!
        Me._Key_033.QC = ""
        Me._Key_033.QC_fontSize = 14.0!
        Me._Key_033.Size = New System.Drawing.Size(40, 40)
        Me._Key_033.TabIndex = 29
        Me._Key_033.TabStop = False
        '
        '_Key_032
        '
        Me._Key_032.BackgroundImage = CType(resources.GetObject("_Key_032.BackgroundImage"), System.Drawing.Image)
        Me._Key_032.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_032.CODE = ""
        Me._Key_032.DisableImage = Nothing
        Me._Key_032.Location = New System.Drawing.Point(161, 95)
        Me._Key_032.MouseClickImage = CType(resources.GetObject("_Key_032.MouseClickImage"), System.Drawing.Image)
        Me._Key_032.MouseHoverImage = CType(resources.GetObject("_Key_032.MouseHoverImage"), System.Drawing.Image)
        Me._Key_032.Name = "_Key_032"
        Me._Key_032.Q1 = ""
        Me._Key_032.Q1_fontSize = 14.0!
        Me._Key_032.Q2 = ""
        Me._Key_032.Q2_fontSize = 14.0!
        Me._Key_032.Q3 = ""
        Me._Key_032.Q3_fontSize = 14.0!
        Me._Key_032.Q4 = ""
        Me._Key_032.Q4_fontSize = 14.0!
        Me._Key_032.QC = ""
        Me._Key_032.QC_fontSize = 14.0!
        Me._Key_032.Size = New System.Drawing.Size(40, 40)
        Me._Key_032.TabIndex = 28
        Me._Key_032.TabStop = False
        '
        '_Key_031
        '
        Me._Key_031.BackgroundImage = CType(resources.GetObject("_Key_031.BackgroundImage"), System.Drawing.Image)
        Me._Key_031.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_031.CODE = ""
        Me._Key_031.DisableImage = Nothing
        Me._Key_031.Location = New System.Drawing.Point(115, 95)
        Me._Key_031.MouseClickImage = CType(resources.GetObject("_Key_031.MouseClickImage"), System.Drawing.Image)
        Me._Key_031.MouseHoverImage = CType(resources.GetObject("_Key_031.MouseHoverImage"), System.Drawing.Image)
        Me._Key_031.Name = "_Key_031"
        Me._Key_031.Q1 = ""
        Me._Key_031.Q1_fontSize = 14.0!
        Me._Key_031.Q2 = ""
        Me._Key_031.Q2_fontSize = 14.0!
        Me._Key_031.Q3 = ""
        Me._Key_031.Q3_fontSize = 14.0!
        Me._Key_031.Q4 = ""
        Me._Key_031.Q4_fontSize = 14.0!
        Me._Key_031.QC = ""
        Me._Key_031.QC_fontSize = 14.0!
        Me._Key_031.Size = New System.Drawing.Size(40, 40)
        Me._Key_031.TabIndex = 27
        Me._Key_031.TabStop = False
        '
        '_Key_016
        '
        Me._Key_016.BackgroundImage = CType(resources.GetObject("_Key_016.BackgroundImage"), System.Drawing.Image)
        Me._Key_016.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_016.CODE = ""
        Me._Key_016.DisableImage = Nothing
        Me._Key_016.Location = New System.Drawing.Point(3, 49)
        Me._Key_016.MouseClickImage = CType(resources.GetObject("_Key_016.MouseClickImage"), System.Drawing.Image)
        Me._Key_016.MouseHoverImage = CType(resources.GetObject("_Key_016.MouseHoverImage"), System.Drawing.Image)
        Me._Key_016.Name = "_Key_016"
        Me._Key_016.Q1 = ""
        Me._Key_016.Q1_fontSize = 14.0!
        Me._Key_016.Q2 = ""
        Me._Key_016.Q2_fontSize = 14.0!
        Me._Key_016.Q3 = ""
        Me._Key_016.Q3_fontSize = 14.0!
        Me._Key_016.Q4 = ""
        Me._Key_016.Q4_fontSize = 14.0!
        Me._Key_016.QC = ""
        Me._Key_016.QC_fontSize = 14.0!
        Me._Key_016.Size = New System.Drawing.Size(83, 40)
        Me._Key_016.TabIndex = 26
        Me._Key_016.TabStop = False
        '
        '_Key_028
        '
        Me._Key_028.BackgroundImage = CType(resources.GetObject("_Key_028.BackgroundImage"), System.Drawing.Image)
        Me._Key_028.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_028.CODE = ""
        Me._Key_028.DisableImage = Nothing
        Me._Key_028.Location = New System.Drawing.Point(598, 49)
        Me._Key_028.MouseClickImage = CType(resources.GetObject("_Key_028.MouseClickImage"), System.Drawing.Image)
        Me._Key_028.MouseHoverImage = CType(resources.GetObject("_Key_028.MouseHoverImage"), System.Drawing.Image)
        Me._Key_028.Name = "_Key_028"
        Me._Key_028.Q1 = ""
        Me._Key_028.Q1_fontSize = 14.0!
        Me._Key_028.Q2 = ""
        Me._Key_028.Q2_fontSize = 14.0!
        Me._Key_028.Q3 = ""
        Me._Key_028.Q3_fontSize = 14.0!
        Me._Key_028.Q4 = ""
        Me._Key_028.Q4_fontSize = 14.0!
        Me._Key_028.QC = ""
        Me._Key_028.QC_fontSize = 14.0!
        Me._Key_028.Size = New System.Drawing.Size(40, 40)
        Me._Key_028.TabIndex = 25
        Me._Key_028.TabStop = False
        '
        '_Key_027
        '
        Me._Key_027.BackgroundImage = CType(resources.GetObject("_Key_027.BackgroundImage"), System.Drawing.Image)
        Me._Key_027.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_027.CODE = ""
        Me._Key_027.DisableImage = Nothing
        Me._Key_027.Location = New System.Drawing.Point(552, 49)
        Me._Key_027.MouseClickImage = CType(resources.GetObject("_Key_027.MouseClickImage"), System.Drawing.Image)
        Me._Key_027.MouseHoverImage = CType(resources.GetObject("_Key_027.MouseHoverImage"), System.Drawing.Image)
        Me._Key_027.Name = "_Key_027"
        Me._Key_027.Q1 = ""
        Me._Key_027.Q1_fontSize = 14.0!
        Me._Key_027.Q2 = ""
        Me._Key_027.Q2_fontSize = 14.0!
        Me._Key_027.Q3 = ""
        Me._Key_027.Q3_fontSize = 14.0!
        Me._Key_027.Q4 = ""
        Me._Key_027.Q4_fontSize = 14.0!
        Me._Key_027.QC = ""
        Me._Key_027.QC_fontSize = 14.0!
        Me._Key_027.Size = New System.Drawing.Size(40, 40)
        Me._Key_027.TabIndex = 24
        Me._Key_027.TabStop = False
        '
        '_Key_026
        '
        Me._Key_026.BackgroundImage = CType(resources.GetObject("_Key_026.BackgroundImage"), System.Drawing.Image)
        Me._Key_026.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_026.CODE = ""
        Me._Key_026.DisableImage = Nothing
        Me._Key_026.Location = New System.Drawing.Point(506, 49)
        Me._Key_026.MouseClickImage = CType(resources.GetObject("_Key_026.MouseClickImage"), System.Drawing.Image)
        Me._Key_026.MouseHoverImage = CType(resources.GetObject("_Key_026.MouseHoverImage"), System.Drawing.Image)
        Me._Key_026.Name = "_Key_026"
        Me._Key_026.Q1 = ""
        Me._Key_026.Q1_fontSize = 14.0!
        Me._Key_026.Q2 = ""
        Me._Key_026.Q2_fontSize = 14.0!
        Me._Key_026.Q3 = ""
        Me._Key_026.Q3_fontSize = 14.0!
        Me._Key_026.Q4 = ""
        Me._Key_026.Q4_fontSize = 14.0!
        Me._Key_026.QC = ""
        Me._Key_026.QC_fontSize = 14.0!
        Me._Key_026.Size = New System.Drawing.Size(40, 40)
        Me._Key_026.TabIndex = 23
        Me._Key_026.TabStop = False
        '
        '_Key_025
        '
        Me._Key_025.BackgroundImage = CType(resources.GetObject("_Key_025.BackgroundImage"), System.Drawing.Image)
        Me._Key_025.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_025.CODE = ""
        Me._Key_025.DisableImage = Nothing
        Me._Key_025.Location = New System.Drawing.Point(460, 49)
        Me._Key_025.MouseClickImage = CType(resources.GetObject("_Key_025.MouseClickImage"), System.Drawing.Image)
        Me._Key_025.MouseHoverImage = CType(resources.GetObject("_Key_025.MouseHoverImage"), System.Drawing.Image)
        Me._Key_025.Name = "_Key_025"
        Me._Key_025.Q1 = ""
        Me._Key_025.Q1_fontSize = 14.0!
        Me._Key_025.Q2 = ""
        Me._Key_025.Q2_fontSize = 14.0!
        Me._Key_025.Q3 = ""
        Me._Key_025.Q3_fontSize = 14.0!
        Me._Key_025.Q4 = ""
        Me._Key_025.Q4_fontSize = 14.0!
        Me._Key_025.QC = ""
        Me._Key_025.QC_fontSize = 14.0!
        Me._Key_025.Size = New System.Drawing.Size(40, 40)
        Me._Key_025.TabIndex = 22
        Me._Key_025.TabStop = False
        '
        '_Key_024
        '
        Me._Key_024.BackgroundImage = CType(resources.GetObject("_Key_024.BackgroundImage"), System.Drawing.Image)
        Me._Key_024.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_024.CODE = ""
        Me._Key_024.DisableImage = Nothing
        Me._Key_024.Location = New System.Drawing.Point(414, 49)
        Me._Key_024.MouseClickImage = CType(resources.GetObject("_Key_024.MouseClickImage"), System.Drawing.Image)
        Me._Key_024.MouseHoverImage = CType(resources.GetObject("_Key_024.MouseHoverImage"), System.Drawing.Image)
        Me._Key_024.Name = "_Key_024"
        Me._Key_024.Q1 = ""
        Me._Key_024.Q1_fontSize = 14.0!
        Me._Key_024.Q2 = ""
        Me._Key_024.Q2_fontSize = 14.0!
        Me._Key_024.Q3 = ""
        Me._Key_024.Q3_fontSize = 14.0!
        Me._Key_024.Q4 = ""
        Me._Key_024.Q4_fontSize = 14.0!
        Me._Key_024.QC = ""
        Me._Key_024.QC_fontSize = 14.0!
        Me._Key_024.Size = New System.Drawing.Size(40, 40)
        Me._Key_024.TabIndex = 21
        Me._Key_024.TabStop = False
        '
        '_Key_023
        '
        Me._Key_023.BackgroundImage = CType(resources.GetObject("_Key_023.BackgroundImage"), System.Drawing.Image)
        Me._Key_023.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_023.CODE = ""
        Me._Key_023.DisableImage = Nothing
        Me._Key_023.Location = New System.Drawing.Point(368, 49)
        Me._Key_023.MouseClickImage = CType(resources.GetObject("_Key_023.MouseClickImage"), System.Drawing.Image)
        Me._Key_023.MouseHoverImage = CType(resources.GetObject("_Key_023.MouseHoverImage"), System.Drawing.Image)
        Me._Key_023.Name = "_Key_023"
        Me._Key_023.Q1 = ""
        Me._Key_023.Q1_fontSize = 14.0!
        Me._Key_023.Q2 = ""
        Me._Key_023.Q2_fontSize = 14.0!
        Me._Key_023.Q3 = ""
        Me._Key_023.Q3_fontSize = 14.0!
        Me._Key_023.Q4 = ""
        Me._Key_023.Q4_fontSize = 14.0!
        Me._Key_023.QC = ""
        Me._Key_023.QC_fontSize = 14.0!
        Me._Key_023.Size = New System.Drawing.Size(40, 40)
        Me._Key_023.TabIndex = 20
        Me._Key_023.TabStop = False
        '
        '_Key_022
        '
        Me._Key_022.BackgroundImage = CType(resources.GetObject("_Key_022.BackgroundImage"), System.Drawing.Image)
        Me._Key_022.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_022.CODE = ""
        Me._Key_022.DisableImage = Nothing
        Me._Key_022.Location = New System.Drawing.Point(322, 49)
        Me._Key_022.MouseClickImage = CType(resources.GetObject("_Key_022.MouseClickImage"), System.Drawing.Image)
        Me._Key_022.MouseHoverImage = CType(resources.GetObject("_Key_022.MouseHoverImage"), System.Drawing.Image)
        Me._Key_022.Name = "_Key_022"
        Me._Key_022.Q1 = ""
        Me._Key_022.Q1_fontSize = 14.0!
        Me._Key_022.Q2 = ""
        Me._Key_022.Q2_fontSize = 14.0!
        Me._Key_022.Q3 = ""
        Me._Key_022.Q3_fontSize = 14.0!
        Me._Key_022.Q4 = ""
        Me._Key_022.Q4_fontSize = 14.0!
        Me._Key_022.QC = ""
        Me._Key_022.QC_fontSize = 14.0!
        Me._Key_022.Size = New System.Drawing.Size(40, 40)
        Me._Key_022.TabIndex = 19
        Me._Key_022.TabStop = False
        '
        '_Key_021
        '
        Me._Key_021.BackgroundImage = CType(resources.GetObject("_Key_021.BackgroundImage"), System.Drawing.Image)
        Me._Key_021.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_021.CODE = ""
        Me._Key_021.DisableImage = Nothing
        Me._Key_021.Location = New System.Drawing.Point(276, 49)
        Me._Key_021.MouseClickImage = CType(resources.GetObject("_Key_021.MouseClickImage"), System.Drawing.Image)
        Me._Key_021.MouseHoverImage = CType(resources.GetObject("_Key_021.MouseHoverImage"), System.Drawing.Image)
        Me._Key_021.Name = "_Key_021"
        Me._Key_021.Q1 = ""
        Me._Key_021.Q1_fontSize = 14.0!
        Me._Key_021.Q2 = ""
        Me._Key_021.Q2_fontSize = 14.0!
        Me._Key_021.Q3 = ""
        Me._Key_021.Q3_fontSize = 14.0!
        Me._Key_021.Q4 = ""
        Me._Key_021.Q4_fontSize = 14.0!
        Me._Key_021.QC = ""
        Me._Key_021.QC_fontSize = 14.0!
        Me._Key_021.Size = New System.Drawing.Size(40, 40)
        Me._Key_021.TabIndex = 18
        Me._Key_021.TabStop = False
        '
        '_Key_020
        '
        Me._Key_020.BackgroundImage = CType(resources.GetObject("_Key_020.BackgroundImage"), System.Drawing.Image)
        Me._Key_020.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_020.CODE = ""
        Me._Key_020.DisableImage = Nothing
        Me._Key_020.Location = New System.Drawing.Point(230, 49)
        Me._Key_020.MouseClickImage = CType(resources.GetObject("_Key_020.MouseClickImage"), System.Drawing.Image)
        Me._Key_020.MouseHoverImage = CType(resources.GetObject("_Key_020.MouseHoverImage"), System.Drawing.Image)
        Me._Key_020.Name = "_Key_020"
        Me._Key_020.Q1 = ""
        Me._Key_020.Q1_fontSize = 14.0!
        Me._Key_020.Q2 = ""
        Me._Key_020.Q2_fontSize = 14.0!
        Me._Key_020.Q3 = ""
        Me._Key_020.Q3_fontSize = 14.0!
        Me._Key_020.Q4 = ""
        Me._Key_020.Q4_fontSize = 14.0!
        Me._Key_020.QC = ""
        Me._Key_020.QC_fontSize = 14.0!
        Me._Key_020.Size = New System.Drawing.Size(40, 40)
        Me._Key_020.TabIndex = 17
        Me._Key_020.TabStop = False
        '
        '_Key_019
        '
        Me._Key_019.BackgroundImage = CType(resources.GetObject("_Key_019.BackgroundImage"), System.Drawing.Image)
        Me._Key_019.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_019.CODE = ""
        Me._Key_019.DisableImage = Nothing
        Me._Key_019.Location = New System.Drawing.Point(184, 49)
        Me._Key_019.MouseClickImage = CType(resources.GetObject("_Key_019.MouseClickImage"), System.Drawing.Image)
        Me._Key_019.MouseHoverImage = CType(resources.GetObject("_Key_019.MouseHoverImage"), System.Drawing.Image)
        Me._Key_019.Name = "_Key_019"
        Me._Key_019.Q1 = ""
        Me._Key_019.Q1_fontSize = 14.0!
        Me._Key_019.Q2 = ""
        Me._Key_019.Q2_fontSize = 14.0!
        Me._Key_019.Q3 = ""
        Me._Key_019.Q3_fontSize = 14.0!
        Me._Key_019.Q4 = ""
        Me._Key_019.Q4_fontSize = 14.0!
        Me._Key_019.QC = ""
        Me._Key_019.QC_fontSize = 14.0!
        Me._Key_019.Size = New System.Drawing.Size(40, 40)
        Me._Key_019.TabIndex = 16
        Me._Key_019.TabStop = False
        '
        '_Key_018
        '
        Me._Key_018.BackgroundImage = CType(resources.GetObject("_Key_018.BackgroundImage"), System.Drawing.Image)
        Me._Key_018.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_018.CODE = ""
        Me._Key_018.DisableImage = Nothing
        Me._Key_018.Location = New System.Drawing.Point(138, 49)
        Me._Key_018.MouseClickImage = CType(resources.GetObject("_Key_018.MouseClickImage"), System.Drawing.Image)
        Me._Key_018.MouseHoverImage = CType(resources.GetObject("_Key_018.MouseHoverImage"), System.Drawing.Image)
        Me._Key_018.Name = "_Key_018"
        Me._Key_018.Q1 = ""
        Me._Key_018.Q1_fontSize = 14.0!
        Me._Key_018.Q2 = ""
        Me._Key_018.Q2_fontSize = 14.0!
        Me._Key_018.Q3 = ""
        Me._Key_018.Q3_fontSize = 14.0!
        Me._Key_018.Q4 = ""
        Me._Key_018.Q4_fontSize = 14.0!
        Me._Key_018.QC = ""
        Me._Key_018.QC_fontSize = 14.0!
        Me._Key_018.Size = New System.Drawing.Size(40, 40)
        Me._Key_018.TabIndex = 15
        Me._Key_018.TabStop = False
        '
        '_Key_017
        '
        Me._Key_017.BackgroundImage = CType(resources.GetObject("_Key_017.BackgroundImage"), System.Drawing.Image)
        Me._Key_017.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_017.CODE = ""
        Me._Key_017.DisableImage = Nothing
        Me._Key_017.Location = New System.Drawing.Point(92, 49)
        Me._Key_017.MouseClickImage = CType(resources.GetObject("_Key_017.MouseClickImage"), System.Drawing.Image)
        Me._Key_017.MouseHoverImage = CType(resources.GetObject("_Key_017.MouseHoverImage"), System.Drawing.Image)
        Me._Key_017.Name = "_Key_017"
        Me._Key_017.Q1 = ""
        Me._Key_017.Q1_fontSize = 14.0!
        Me._Key_017.Q2 = ""
        Me._Key_017.Q2_fontSize = 14.0!
        Me._Key_017.Q3 = ""
        Me._Key_017.Q3_fontSize = 14.0!
        Me._Key_017.Q4 = ""
        Me._Key_017.Q4_fontSize = 14.0!
        Me._Key_017.QC = ""
        Me._Key_017.QC_fontSize = 14.0!
        Me._Key_017.Size = New System.Drawing.Size(40, 40)
        Me._Key_017.TabIndex = 14
        Me._Key_017.TabStop = False
        '
        '_Key_014
        '
        Me._Key_014.BackgroundImage = CType(resources.GetObject("_Key_014.BackgroundImage"), System.Drawing.Image)
        Me._Key_014.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_014.CODE = ""
        Me._Key_014.DisableImage = Nothing
        Me._Key_014.Location = New System.Drawing.Point(621, 3)
        Me._Key_014.MouseClickImage = CType(resources.GetObject("_Key_014.MouseClickImage"), System.Drawing.Image)
        Me._Key_014.MouseHoverImage = CType(resources.GetObject("_Key_014.MouseHoverImage"), System.Drawing.Image)
        Me._Key_014.Name = "_Key_014"
        Me._Key_014.Q1 = ""
        Me._Key_014.Q1_fontSize = 14.0!
        Me._Key_014.Q2 = ""
        Me._Key_014.Q2_fontSize = 14.0!
        Me._Key_014.Q3 = ""
        Me._Key_014.Q3_fontSize = 14.0!
        Me._Key_014.Q4 = ""
        Me._Key_014.Q4_fontSize = 14.0!
        Me._Key_014.QC = ""
        Me._Key_014.QC_fontSize = 14.0!
        Me._Key_014.Size = New System.Drawing.Size(40, 40)
        Me._Key_014.TabIndex = 13
        Me._Key_014.TabStop = False
        '
        '_Key_013
        '
        Me._Key_013.BackgroundImage = CType(resources.GetObject("_Key_013.BackgroundImage"), System.Drawing.Image)
        Me._Key_013.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_013.CODE = ""
        Me._Key_013.DisableImage = Nothing
        Me._Key_013.Location = New System.Drawing.Point(575, 3)
        Me._Key_013.MouseClickImage = CType(resources.GetObject("_Key_013.MouseClickImage"), System.Drawing.Image)
        Me._Key_013.MouseHoverImage = CType(resources.GetObject("_Key_013.MouseHoverImage"), System.Drawing.Image)
        Me._Key_013.Name = "_Key_013"
        Me._Key_013.Q1 = ""
        Me._Key_013.Q1_fontSize = 14.0!
        Me._Key_013.Q2 = ""
        Me._Key_013.Q2_fontSize = 14.0!
        Me._Key_013.Q3 = ""
        Me._Key_013.Q3_fontSize = 14.0!
        Me._Key_013.Q4 = ""
        Me._Key_013.Q4_fontSize = 14.0!
        Me._Key_013.QC = ""
        Me._Key_013.QC_fontSize = 14.0!
        Me._Key_013.Size = New System.Drawing.Size(40, 40)
        Me._Key_013.TabIndex = 12
        Me._Key_013.TabStop = False
        '
        '_Key_012
        '
        Me._Key_012.BackgroundImage = CType(resources.GetObject("_Key_012.BackgroundImage"), System.Drawing.Image)
        Me._Key_012.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_012.CODE = ""
        Me._Key_012.DisableImage = Nothing
        Me._Key_012.Location = New System.Drawing.Point(529, 3)
        Me._Key_012.MouseClickImage = CType(resources.GetObject("_Key_012.MouseClickImage"), System.Drawing.Image)
        Me._Key_012.MouseHoverImage = CType(resources.GetObject("_Key_012.MouseHoverImage"), System.Drawing.Image)
        Me._Key_012.Name = "_Key_012"
        Me._Key_012.Q1 = ""
        Me._Key_012.Q1_fontSize = 14.0!
        Me._Key_012.Q2 = ""
        Me._Key_012.Q2_fontSize = 14.0!
        Me._Key_012.Q3 = ""
        Me._Key_012.Q3_fontSize = 14.0!
        Me._Key_012.Q4 = ""
        Me._Key_012.Q4_fontSize = 14.0!
        Me._Key_012.QC = ""
        Me._Key_012.QC_fontSize = 14.0!
        Me._Key_012.Size = New System.Drawing.Size(40, 40)
        Me._Key_012.TabIndex = 11
        Me._Key_012.TabStop = False
        '
        '_Key_011
        '
        Me._Key_011.BackgroundImage = CType(resources.GetObject("_Key_011.BackgroundImage"), System.Drawing.Image)
        Me._Key_011.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_011.CODE = ""
        Me._Key_011.DisableImage = Nothing
        Me._Key_011.Location = New System.Drawing.Point(483, 3)
        Me._Key_011.MouseClickImage = CType(resources.GetObject("_Key_011.MouseClickImage"), System.Drawing.Image)
        Me._Key_011.MouseHoverImage = CType(resources.GetObject("_Key_011.MouseHoverImage"), System.Drawing.Image)
        Me._Key_011.Name = "_Key_011"
        Me._Key_011.Q1 = ""
        Me._Key_011.Q1_fontSize = 14.0!
        Me._Key_011.Q2 = ""
        Me._Key_011.Q2_fontSize = 14.0!
        Me._Key_011.Q3 = ""
        Me._Key_011.Q3_fontSize = 14.0!
        Me._Key_011.Q4 = ""
        Me._Key_011.Q4_fontSize = 14.0!
        Me._Key_011.QC = ""
        Me._Key_011.QC_fontSize = 14.0!
        Me._Key_011.Size = New System.Drawing.Size(40, 40)
        Me._Key_011.TabIndex = 10
        Me._Key_011.TabStop = False
        '
        '_Key_010
        '
        Me._Key_010.BackgroundImage = CType(resources.GetObject("_Key_010.BackgroundImage"), System.Drawing.Image)
        Me._Key_010.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_010.CODE = ""
        Me._Key_010.DisableImage = Nothing
        Me._Key_010.Location = New System.Drawing.Point(437, 3)
        Me._Key_010.MouseClickImage = CType(resources.GetObject("_Key_010.MouseClickImage"), System.Drawing.Image)
        Me._Key_010.MouseHoverImage = CType(resources.GetObject("_Key_010.MouseHoverImage"), System.Drawing.Image)
        Me._Key_010.Name = "_Key_010"
        Me._Key_010.Q1 = ""
        Me._Key_010.Q1_fontSize = 14.0!
        Me._Key_010.Q2 = ""
        Me._Key_010.Q2_fontSize = 14.0!
        Me._Key_010.Q3 = ""
        Me._Key_010.Q3_fontSize = 14.0!
        Me._Key_010.Q4 = ""
        Me._Key_010.Q4_fontSize = 14.0!
        Me._Key_010.QC = ""
        Me._Key_010.QC_fontSize = 14.0!
        Me._Key_010.Size = New System.Drawing.Size(40, 40)
        Me._Key_010.TabIndex = 9
        Me._Key_010.TabStop = False
        '
        '_Key_009
        '
        Me._Key_009.BackgroundImage = CType(resources.GetObject("_Key_009.BackgroundImage"), System.Drawing.Image)
        Me._Key_009.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_009.CODE = ""
        Me._Key_009.DisableImage = Nothing
        Me._Key_009.Location = New System.Drawing.Point(391, 3)
        Me._Key_009.MouseClickImage = CType(resources.GetObject("_Key_009.MouseClickImage"), System.Drawing.Image)
        Me._Key_009.MouseHoverImage = CType(resources.GetObject("_Key_009.MouseHoverImage"), System.Drawing.Image)
        Me._Key_009.Name = "_Key_009"
        Me._Key_009.Q1 = ""
        Me._Key_009.Q1_fontSize = 14.0!
        Me._Key_009.Q2 = ""
        Me._Key_009.Q2_fontSize = 14.0!
        Me._Key_009.Q3 = ""
        Me._Key_009.Q3_fontSize = 14.0!
        Me._Key_009.Q4 = ""
        Me._Key_009.Q4_fontSize = 14.0!
        Me._Key_009.QC = ""
        Me._Key_009.QC_fontSize = 14.0!
        Me._Key_009.Size = New System.Drawing.Size(40, 40)
        Me._Key_009.TabIndex = 8
        Me._Key_009.TabStop = False
        '
        '_Key_008
        '
        Me._Key_008.BackgroundImage = CType(resources.GetObject("_Key_008.BackgroundImage"), System.Drawing.Image)
        Me._Key_008.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_008.CODE = ""
        Me._Key_008.DisableImage = Nothing
        Me._Key_008.Location = New System.Drawing.Point(345, 3)
        Me._Key_008.MouseClickImage = CType(resources.GetObject("_Key_008.MouseClickImage"), System.Drawing.Image)
        Me._Key_008.MouseHoverImage = CType(resources.GetObject("_Key_008.MouseHoverImage"), System.Drawing.Image)
        Me._Key_008.Name = "_Key_008"
        Me._Key_008.Q1 = ""
        Me._Key_008.Q1_fontSize = 14.0!
        Me._Key_008.Q2 = ""
        Me._Key_008.Q2_fontSize = 14.0!
        Me._Key_008.Q3 = ""
        Me._Key_008.Q3_fontSize = 14.0!
        Me._Key_008.Q4 = ""
        Me._Key_008.Q4_fontSize = 14.0!
        Me._Key_008.QC = ""
        Me._Key_008.QC_fontSize = 14.0!
        Me._Key_008.Size = New System.Drawing.Size(40, 40)
        Me._Key_008.TabIndex = 7
        Me._Key_008.TabStop = False
        '
        '_Key_007
        '
        Me._Key_007.BackgroundImage = CType(resources.GetObject("_Key_007.BackgroundImage"), System.Drawing.Image)
        Me._Key_007.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_007.CODE = ""
        Me._Key_007.DisableImage = Nothing
        Me._Key_007.Location = New System.Drawing.Point(299, 3)
        Me._Key_007.MouseClickImage = CType(resources.GetObject("_Key_007.MouseClickImage"), System.Drawing.Image)
        Me._Key_007.MouseHoverImage = CType(resources.GetObject("_Key_007.MouseHoverImage"), System.Drawing.Image)
        Me._Key_007.Name = "_Key_007"
        Me._Key_007.Q1 = ""
        Me._Key_007.Q1_fontSize = 14.0!
        Me._Key_007.Q2 = ""
        Me._Key_007.Q2_fontSize = 14.0!
        Me._Key_007.Q3 = ""
        Me._Key_007.Q3_fontSize = 14.0!
        Me._Key_007.Q4 = ""
        Me._Key_007.Q4_fontSize = 14.0!
        Me._Key_007.QC = ""
        Me._Key_007.QC_fontSize = 14.0!
        Me._Key_007.Size = New System.Drawing.Size(40, 40)
        Me._Key_007.TabIndex = 6
        Me._Key_007.TabStop = False
        '
        '_Key_006
        '
        Me._Key_006.BackgroundImage = CType(resources.GetObject("_Key_006.BackgroundImage"), System.Drawing.Image)
        Me._Key_006.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_006.CODE = ""
        Me._Key_006.DisableImage = Nothing
        Me._Key_006.Location = New System.Drawing.Point(253, 3)
        Me._Key_006.MouseClickImage = CType(resources.GetObject("_Key_006.MouseClickImage"), System.Drawing.Image)
        Me._Key_006.MouseHoverImage = CType(resources.GetObject("_Key_006.MouseHoverImage"), System.Drawing.Image)
        Me._Key_006.Name = "_Key_006"
        Me._Key_006.Q1 = ""
        Me._Key_006.Q1_fontSize = 14.0!
        Me._Key_006.Q2 = ""
        Me._Key_006.Q2_fontSize = 14.0!
        Me._Key_006.Q3 = ""
        Me._Key_006.Q3_fontSize = 14.0!
        Me._Key_006.Q4 = ""
        Me._Key_006.Q4_fontSize = 14.0!
        Me._Key_006.QC = ""
        Me._Key_006.QC_fontSize = 14.0!
        Me._Key_006.Size = New System.Drawing.Size(40, 40)
        Me._Key_006.TabIndex = 5
        Me._Key_006.TabStop = False
        '
        '_Key_005
        '
        Me._Key_005.BackgroundImage = CType(resources.GetObject("_Key_005.BackgroundImage"), System.Drawing.Image)
        Me._Key_005.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_005.CODE = ""
        Me._Key_005.DisableImage = Nothing
        Me._Key_005.Location = New System.Drawing.Point(207, 3)
        Me._Key_005.MouseClickImage = CType(resources.GetObject("_Key_005.MouseClickImage"), System.Drawing.Image)
        Me._Key_005.MouseHoverImage = CType(resources.GetObject("_Key_005.MouseHoverImage"), System.Drawing.Image)
        Me._Key_005.Name = "_Key_005"
        Me._Key_005.Q1 = ""
        Me._Key_005.Q1_fontSize = 14.0!
        Me._Key_005.Q2 = ""
        Me._Key_005.Q2_fontSize = 14.0!
        Me._Key_005.Q3 = ""
        Me._Key_005.Q3_fontSize = 14.0!
        Me._Key_005.Q4 = ""
        Me._Key_005.Q4_fontSize = 14.0!
        Me._Key_005.QC = ""
        Me._Key_005.QC_fontSize = 14.0!
        Me._Key_005.Size = New System.Drawing.Size(40, 40)
        Me._Key_005.TabIndex = 4
        Me._Key_005.TabStop = False
        '
        '_Key_004
        '
        Me._Key_004.BackgroundImage = CType(resources.GetObject("_Key_004.BackgroundImage"), System.Drawing.Image)
        Me._Key_004.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_004.CODE = ""
        Me._Key_004.DisableImage = Nothing
        Me._Key_004.Location = New System.Drawing.Point(161, 3)
        Me._Key_004.MouseClickImage = CType(resources.GetObject("_Key_004.MouseClickImage"), System.Drawing.Image)
        Me._Key_004.MouseHoverImage = CType(resources.GetObject("_Key_004.MouseHoverImage"), System.Drawing.Image)
        Me._Key_004.Name = "_Key_004"
        Me._Key_004.Q1 = ""
        Me._Key_004.Q1_fontSize = 14.0!
        Me._Key_004.Q2 = ""
        Me._Key_004.Q2_fontSize = 14.0!
        Me._Key_004.Q3 = ""
        Me._Key_004.Q3_fontSize = 14.0!
        Me._Key_004.Q4 = ""
        Me._Key_004.Q4_fontSize = 14.0!
        Me._Key_004.QC = ""
        Me._Key_004.QC_fontSize = 14.0!
        Me._Key_004.Size = New System.Drawing.Size(40, 40)
        Me._Key_004.TabIndex = 3
        Me._Key_004.TabStop = False
        '
        '_Key_003
        '
        Me._Key_003.BackgroundImage = CType(resources.GetObject("_Key_003.BackgroundImage"), System.Drawing.Image)
        Me._Key_003.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_003.CODE = ""
        Me._Key_003.DisableImage = Nothing
        Me._Key_003.Location = New System.Drawing.Point(115, 3)
        Me._Key_003.MouseClickImage = CType(resources.GetObject("_Key_003.MouseClickImage"), System.Drawing.Image)
        Me._Key_003.MouseHoverImage = CType(resources.GetObject("_Key_003.MouseHoverImage"), System.Drawing.Image)
        Me._Key_003.Name = "_Key_003"
        Me._Key_003.Q1 = ""
        Me._Key_003.Q1_fontSize = 14.0!
        Me._Key_003.Q2 = ""
        Me._Key_003.Q2_fontSize = 14.0!
        Me._Key_003.Q3 = ""
        Me._Key_003.Q3_fontSize = 14.0!
        Me._Key_003.Q4 = ""
        Me._Key_003.Q4_fontSize = 14.0!
        Me._Key_003.QC = ""
        Me._Key_003.QC_fontSize = 14.0!
        Me._Key_003.Size = New System.Drawing.Size(40, 40)
        Me._Key_003.TabIndex = 2
        Me._Key_003.TabStop = False
        '
        '_Key_002
        '
        Me._Key_002.BackgroundImage = CType(resources.GetObject("_Key_002.BackgroundImage"), System.Drawing.Image)
        Me._Key_002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_002.CODE = ""
        Me._Key_002.DisableImage = Nothing
        Me._Key_002.Location = New System.Drawing.Point(69, 3)
        Me._Key_002.MouseClickImage = CType(resources.GetObject("_Key_002.MouseClickImage"), System.Drawing.Image)
        Me._Key_002.MouseHoverImage = CType(resources.GetObject("_Key_002.MouseHoverImage"), System.Drawing.Image)
        Me._Key_002.Name = "_Key_002"
        Me._Key_002.Q1 = ""
        Me._Key_002.Q1_fontSize = 14.0!
        Me._Key_002.Q2 = ""
        Me._Key_002.Q2_fontSize = 14.0!
        Me._Key_002.Q3 = ""
        Me._Key_002.Q3_fontSize = 14.0!
        Me._Key_002.Q4 = ""
        Me._Key_002.Q4_fontSize = 14.0!
        Me._Key_002.QC = ""
        Me._Key_002.QC_fontSize = 14.0!
        Me._Key_002.Size = New System.Drawing.Size(40, 40)
        Me._Key_002.TabIndex = 1
        Me._Key_002.TabStop = False
        '
        '_Key_001
        '
        Me._Key_001.BackgroundImage = CType(resources.GetObject("_Key_001.BackgroundImage"), System.Drawing.Image)
        Me._Key_001.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._Key_001.CODE = ""
        Me._Key_001.DisableImage = Nothing
        Me._Key_001.Location = New System.Drawing.Point(3, 3)
        Me._Key_001.MouseClickImage = CType(resources.GetObject("_Key_001.MouseClickImage"), System.Drawing.Image)
        Me._Key_001.MouseHoverImage = CType(resources.GetObject("_Key_001.MouseHoverImage"), System.Drawing.Image)
        Me._Key_001.Name = "_Key_001"
        Me._Key_001.Q1 = ""
        Me._Key_001.Q1_fontSize = 14.0!
        Me._Key_001.Q2 = ""
        Me._Key_001.Q2_fontSize = 14.0!
        Me._Key_001.Q3 = ""
        Me._Key_001.Q3_fontSize = 14.0!
        Me._Key_001.Q4 = ""
        Me._Key_001.Q4_fontSize = 14.0!
        Me._Key_001.QC = ""
        Me._Key_001.QC_fontSize = 14.0!
        Me._Key_001.Size = New System.Drawing.Size(60, 40)
        Me._Key_001.TabIndex = 0
        Me._Key_001.TabStop = False
        '
        'TastieraAlfanumerica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me._Key_056)
        Me.Controls.Add(Me._Key_055)
        Me.Controls.Add(Me._Key_042)
        Me.Controls.Add(Me._Key_041)
        Me.Controls.Add(Me._pcbGHOST)
        Me.Controls.Add(Me._Key_061)
        Me.Controls.Add(Me._Key_063)
        Me.Controls.Add(Me._Key_062)
        Me.Controls.Add(Me._Key_060)
        Me.Controls.Add(Me._Key_059)
        Me.Controls.Add(Me._Key_065)
        Me.Controls.Add(Me._Key_066)
        Me.Controls.Add(Me._Key_067)
        Me.Controls.Add(Me._Key_064)
        Me.Controls.Add(Me._Key_058)
        Me.Controls.Add(Me._Key_057)
        Me.Controls.Add(Me._Key_029)
        Me.Controls.Add(Me._Key_015)
        Me.Controls.Add(Me._Key_054)
        Me.Controls.Add(Me._Key_053)
        Me.Controls.Add(Me._Key_052)
        Me.Controls.Add(Me._Key_051)
        Me.Controls.Add(Me._Key_050)
        Me.Controls.Add(Me._Key_049)
        Me.Controls.Add(Me._Key_048)
        Me.Controls.Add(Me._Key_047)
        Me.Controls.Add(Me._Key_046)
        Me.Controls.Add(Me._Key_045)
        Me.Controls.Add(Me._Key_044)
        Me.Controls.Add(Me._Key_043)
        Me.Controls.Add(Me._Key_030)
        Me.Controls.Add(Me._Key_040)
        Me.Controls.Add(Me._Key_039)
        Me.Controls.Add(Me._Key_038)
        Me.Controls.Add(Me._Key_037)
        Me.Controls.Add(Me._Key_036)
        Me.Controls.Add(Me._Key_035)
        Me.Controls.Add(Me._Key_034)
        Me.Controls.Add(Me._Key_033)
        Me.Controls.Add(Me._Key_032)
        Me.Controls.Add(Me._Key_031)
        Me.Controls.Add(Me._Key_016)
        Me.Controls.Add(Me._Key_028)
        Me.Controls.Add(Me._Key_027)
        Me.Controls.Add(Me._Key_026)
        Me.Controls.Add(Me._Key_025)
        Me.Controls.Add(Me._Key_024)
        Me.Controls.Add(Me._Key_023)
        Me.Controls.Add(Me._Key_022)
        Me.Controls.Add(Me._Key_021)
        Me.Controls.Add(Me._Key_020)
        Me.Controls.Add(Me._Key_019)
        Me.Controls.Add(Me._Key_018)
        Me.Controls.Add(Me._Key_017)
        Me.Controls.Add(Me._Key_014)
        Me.Controls.Add(Me._Key_013)
        Me.Controls.Add(Me._Key_012)
        Me.Controls.Add(Me._Key_011)
        Me.Controls.Add(Me._Key_010)
        Me.Controls.Add(Me._Key_009)
        Me.Controls.Add(Me._Key_008)
        Me.Controls.Add(Me._Key_007)
        Me.Controls.Add(Me._Key_006)
        Me.Controls.Add(Me._Key_005)
        Me.Controls.Add(Me._Key_004)
        Me.Controls.Add(Me._Key_003)
        Me.Controls.Add(Me._Key_002)
        Me.Controls.Add(Me._Key_001)
        Me.Name = "TastieraAlfanumerica"
        Me.Size = New System.Drawing.Size(732, 230)
        CType(Me._pcbGHOST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_056, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_055, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_042, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_041, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_061, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_063, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_062, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_060, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_059, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_065, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_066, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_067, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_064, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_058, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_057, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_029, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_015, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_054, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_053, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_052, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_051, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_050, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_049, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_048, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_047, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_046, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_045, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_044, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_043, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_030, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_040, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_039, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_038, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_037, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_036, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_035, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_034, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_033, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_032, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_031, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_016, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_028, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_027, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_026, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_025, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_024, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_023, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_022, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_021, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_020, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_019, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_018, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_017, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_014, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_013, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_012, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_011, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_010, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_009, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_008, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_007, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_006, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_005, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_004, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_003, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_002, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Key_001, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
