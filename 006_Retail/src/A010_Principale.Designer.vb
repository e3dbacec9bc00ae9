Partial Class A010_Principale
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A010_Principale))
        Me._panInferiore = New System.Windows.Forms.Panel
        Me._pbp_X11 = New ElriTor.PictureBoxPlusTimer
        Me._pbp_T07_Check = New ElriTor.PictureBoxPlusChecked
        Me._pbp_X10 = New ElriTor.PictureBoxPlusTimer
        Me._pbp_X09 = New ElriTor.PictureBoxPlusTimer
        Me._pbp_X08 = New ElriTor.PictureBoxPlus
        Me._pbp_X07 = New ElriTor.PictureBoxPlus
        Me._pbp_X06 = New ElriTor.PictureBoxPlus
        Me._pbp_X05 = New ElriTor.PictureBoxPlus
        Me._pbp_X04 = New ElriTor.PictureBoxPlus
        Me._pbp_X03 = New ElriTor.PictureBoxPlus
        Me._pbp_X02 = New ElriTor.PictureBoxPlusTimer
        Me._pbp_X01 = New ElriTor.PictureBoxPlus
        Me._btnTEST = New System.Windows.Forms.Button
        Me._panBarraTitolo = New System.Windows.Forms.Panel
        Me._pbp_CloseForm = New ElriTor.PictureBoxPlus
        Me._pbp_MinimizeForm = New ElriTor.PictureBoxPlus
        Me._lblBarraTitolo = New System.Windows.Forms.Label
        Me._panSinistro = New System.Windows.Forms.Panel
        Me._pbp_S14 = New ElriTor.PictureBoxPlus
        Me._pbp_S13 = New ElriTor.PictureBoxPlus
        Me._pbp_S12 = New ElriTor.PictureBoxPlus
        Me._pbp_S11 = New ElriTor.PictureBoxPlus
        Me._pbp_S10 = New ElriTor.PictureBoxPlus
        Me._pbp_S09 = New ElriTor.PictureBoxPlus
        Me._pbp_S08 = New ElriTor.PictureBoxPlus
        Me._pbp_S07 = New ElriTor.PictureBoxPlus
        Me._pbp_S06 = New ElriTor.PictureBoxPlus
        Me._pbp_S05 = New ElriTor.PictureBoxPlus
        Me._pbp_S04 = New ElriTor.PictureBoxPlus
        Me._pbp_S03 = New ElriTor.PictureBoxPlus
        Me._pbp_S02 = New ElriTor.PictureBoxPlus
        Me._pbp_S01 = New ElriTor.PictureBoxPlus
        Me._timerTastiera = New System.Windows.Forms.Timer(Me.components)
        Me._panComandiVendita = New System.Windows.Forms.Panel
        Me._pbp_X12 = New ElriTor.PictureBoxPlusTimer
        Me._pbp_T11_Timer = New ElriTor.PictureBoxPlusTimer
        Me._pbp_T14 = New ElriTor.PictureBoxPlus
        Me._pbp_T13 = New ElriTor.PictureBoxPlus
        Me._pbp_T12 = New ElriTor.PictureBoxPlus
        Me._pbp_T10 = New ElriTor.PictureBoxPlus
        Me._pbp_T09 = New ElriTor.PictureBoxPlus
        Me._pbp_T08_Timer = New ElriTor.PictureBoxPlusTimer
        Me._pbp_T06 = New ElriTor.PictureBoxPlus
        Me._pbp_T05 = New ElriTor.PictureBoxPlus
        Me._pbp_T04 = New ElriTor.PictureBoxPlus
        Me._pbp_T03 = New ElriTor.PictureBoxPlus
        Me._pbp_T02 = New ElriTor.PictureBoxPlus
        Me._pbp_T01 = New ElriTor.PictureBoxPlus
        Me._timerShareware = New System.Windows.Forms.Timer(Me.components)
        Me._timerTesto = New System.Windows.Forms.Timer(Me.components)
        Me._timerFatturazione = New System.Windows.Forms.Timer(Me.components)
        Me._timerSafePay = New System.Windows.Forms.Timer(Me.components)
        Me._consoleIxnedor = New ConsoleIxnedor.ConsoleIxnedor
        Me._mappaIxnedor = New ConsoleIxnedor.ControlloConfigurazioneMappa
        Me.A018_SplitScontrino1 = New Retail.A018_SplitScontrino
        Me.A180_MapTouch1 = New Retail.A180_MapTouch
        Me.A017_VenditaLibera1 = New Retail.A017_VenditaLibera
        Me.A016_EdicolaBoundleTouch1 = New Retail.A016_EdicolaBoundleTouch
        Me.A013_Touch1 = New Retail.A013_Touch
        Me.A012_Scontrino1 = New Retail.A012_Scontrino
        Me._panInferiore.SuspendLayout()
        CType(Me._pbp_X11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T07_Check, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_X10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_X09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_X08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_X07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_X06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_X05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_X04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_X03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_X02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_X01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._panBarraTitolo.SuspendLayout()
        CType(Me._pbp_CloseForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_MinimizeForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._panSinistro.SuspendLayout()
        CType(Me._pbp_S14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._panComandiVendita.SuspendLayout()
        CType(Me._pbp_X12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T11_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T08_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_panInferiore
        '
        Me._panInferiore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._panInferiore.Controls.Add(Me._pbp_X11)
        Me._panInferiore.Controls.Add(Me._pbp_T07_Check)
        Me._panInferiore.Controls.Add(Me._pbp_X10)
        Me._panInferiore.Controls.Add(Me._pbp_X09)
        Me._panInferiore.Controls.Add(Me._pbp_X08)
        Me._panInferiore.Controls.Add(Me._pbp_X07)
        Me._panInferiore.Controls.Add(Me._pbp_X06)
        Me._panInferiore.Controls.Add(Me._pbp_X05)
        Me._panInferiore.Controls.Add(Me._pbp_X04)
        Me._panInferiore.Controls.Add(Me._pbp_X03)
        Me._panInferiore.Controls.Add(Me._pbp_X02)
        Me._panInferiore.Controls.Add(Me._pbp_X01)
        Me._panInferiore.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._panInferiore.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._panInferiore.Location = New System.Drawing.Point(0, 688)
        Me._panInferiore.Name = "_panInferiore"
        Me._panInferiore.Size = New System.Drawing.Size(1024, 80)
        Me._panInferiore.TabIndex = 17
        '
        '_pbp_X11
        '
        Me._pbp_X11.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X11.BackgroundImage = CType(resources.GetObject("_pbp_X11.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X11.CODE = ""
        Me._pbp_X11.DisableImage = CType(resources.GetObject("_pbp_X11.DisableImage"), System.Drawing.Image)
        Me._pbp_X11.Location = New System.Drawing.Point(172, 3)
        Me._pbp_X11.LONGCLICK = CType(1000, Long)
        Me._pbp_X11.MouseClickImage = CType(resources.GetObject("_pbp_X11.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X11.MouseHoverImage = CType(resources.GetObject("_pbp_X11.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X11.Name = "_pbp_X11"
        Me._pbp_X11.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X11.TabIndex = 1070
        Me._pbp_X11.TabStop = False
        '
        '_pbp_T07_Check
        '
        Me._pbp_T07_Check.A0_BackImage = CType(resources.GetObject("_pbp_T07_Check.A0_BackImage"), System.Drawing.Image)
        Me._pbp_T07_Check.A1_BackImageCHECKED = CType(resources.GetObject("_pbp_T07_Check.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._pbp_T07_Check.A2_MouseHoverImage = CType(resources.GetObject("_pbp_T07_Check.A2_MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T07_Check.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_pbp_T07_Check.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._pbp_T07_Check.A4_MouseClickImage = CType(resources.GetObject("_pbp_T07_Check.A4_MouseClickImage"), System.Drawing.Image)
        Me._pbp_T07_Check.A5_MouseClickImageCHECKED = CType(resources.GetObject("_pbp_T07_Check.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._pbp_T07_Check.A6_DisableImage = CType(resources.GetObject("_pbp_T07_Check.A6_DisableImage"), System.Drawing.Image)
        Me._pbp_T07_Check.A7_DisableImageCHECKED = CType(resources.GetObject("_pbp_T07_Check.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._pbp_T07_Check.BackgroundImage = CType(resources.GetObject("_pbp_T07_Check.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T07_Check.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T07_Check.Checked = False
        Me._pbp_T07_Check.CODE = ""
        Me._pbp_T07_Check.Location = New System.Drawing.Point(2, 3)
        Me._pbp_T07_Check.Name = "_pbp_T07_Check"
        Me._pbp_T07_Check.SHIFTMODE = CType(1, Byte)
        Me._pbp_T07_Check.Size = New System.Drawing.Size(80, 70)
        Me._pbp_T07_Check.TabIndex = 1063
        Me._pbp_T07_Check.TabStop = False
        '
        '_pbp_X10
        '
        Me._pbp_X10.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X10.BackgroundImage = CType(resources.GetObject("_pbp_X10.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X10.CODE = ""
        Me._pbp_X10.DisableImage = CType(resources.GetObject("_pbp_X10.DisableImage"), System.Drawing.Image)
        Me._pbp_X10.Location = New System.Drawing.Point(87, 3)
        Me._pbp_X10.LONGCLICK = CType(1000, Long)
        Me._pbp_X10.MouseClickImage = CType(resources.GetObject("_pbp_X10.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X10.MouseHoverImage = CType(resources.GetObject("_pbp_X10.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X10.Name = "_pbp_X10"
        Me._pbp_X10.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X10.TabIndex = 1069
        Me._pbp_X10.TabStop = False
        '
        '_pbp_X09
        '
        Me._pbp_X09.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X09.BackgroundImage = CType(resources.GetObject("_pbp_X09.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X09.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X09.CODE = ""
        Me._pbp_X09.DisableImage = CType(resources.GetObject("_pbp_X09.DisableImage"), System.Drawing.Image)
        Me._pbp_X09.Location = New System.Drawing.Point(257, 3)
        Me._pbp_X09.LONGCLICK = CType(1000, Long)
        Me._pbp_X09.MouseClickImage = CType(resources.GetObject("_pbp_X09.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X09.MouseHoverImage = CType(resources.GetObject("_pbp_X09.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X09.Name = "_pbp_X09"
        Me._pbp_X09.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X09.TabIndex = 1068
        Me._pbp_X09.TabStop = False
        '
        '_pbp_X08
        '
        Me._pbp_X08.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X08.BackgroundImage = CType(resources.GetObject("_pbp_X08.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X08.CODE = ""
        Me._pbp_X08.DisableImage = CType(resources.GetObject("_pbp_X08.DisableImage"), System.Drawing.Image)
        Me._pbp_X08.Location = New System.Drawing.Point(342, 3)
        Me._pbp_X08.MouseClickImage = CType(resources.GetObject("_pbp_X08.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X08.MouseHoverImage = CType(resources.GetObject("_pbp_X08.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X08.Name = "_pbp_X08"
        Me._pbp_X08.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X08.TabIndex = 1067
        Me._pbp_X08.TabStop = False
        '
        '_pbp_X07
        '
        Me._pbp_X07.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X07.BackgroundImage = CType(resources.GetObject("_pbp_X07.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X07.CODE = ""
        Me._pbp_X07.DisableImage = CType(resources.GetObject("_pbp_X07.DisableImage"), System.Drawing.Image)
        Me._pbp_X07.Location = New System.Drawing.Point(427, 3)
        Me._pbp_X07.MouseClickImage = CType(resources.GetObject("_pbp_X07.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X07.MouseHoverImage = CType(resources.GetObject("_pbp_X07.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X07.Name = "_pbp_X07"
        Me._pbp_X07.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X07.TabIndex = 1066
        Me._pbp_X07.TabStop = False
        '
        '_pbp_X06
        '
        Me._pbp_X06.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X06.BackgroundImage = CType(resources.GetObject("_pbp_X06.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X06.CODE = ""
        Me._pbp_X06.DisableImage = CType(resources.GetObject("_pbp_X06.DisableImage"), System.Drawing.Image)
        Me._pbp_X06.Location = New System.Drawing.Point(937, 3)
        Me._pbp_X06.MouseClickImage = CType(resources.GetObject("_pbp_X06.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X06.MouseHoverImage = CType(resources.GetObject("_pbp_X06.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X06.Name = "_pbp_X06"
        Me._pbp_X06.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X06.TabIndex = 1063
        Me._pbp_X06.TabStop = False
        '
        '_pbp_X05
        '
        Me._pbp_X05.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X05.BackgroundImage = CType(resources.GetObject("_pbp_X05.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X05.CODE = ""
        Me._pbp_X05.DisableImage = CType(resources.GetObject("_pbp_X05.DisableImage"), System.Drawing.Image)
        Me._pbp_X05.Location = New System.Drawing.Point(852, 3)
        Me._pbp_X05.MouseClickImage = CType(resources.GetObject("_pbp_X05.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X05.MouseHoverImage = CType(resources.GetObject("_pbp_X05.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X05.Name = "_pbp_X05"
        Me._pbp_X05.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X05.TabIndex = 1062
        Me._pbp_X05.TabStop = False
        '
        '_pbp_X04
        '
        Me._pbp_X04.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X04.BackgroundImage = CType(resources.GetObject("_pbp_X04.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X04.CODE = ""
        Me._pbp_X04.DisableImage = CType(resources.GetObject("_pbp_X04.DisableImage"), System.Drawing.Image)
        Me._pbp_X04.Location = New System.Drawing.Point(767, 3)
        Me._pbp_X04.MouseClickImage = CType(resources.GetObject("_pbp_X04.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X04.MouseHoverImage = CType(resources.GetObject("_pbp_X04.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X04.Name = "_pbp_X04"
        Me._pbp_X04.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X04.TabIndex = 1061
        Me._pbp_X04.TabStop = False
        '
        '_pbp_X03
        '
        Me._pbp_X03.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X03.BackgroundImage = CType(resources.GetObject("_pbp_X03.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X03.CODE = ""
        Me._pbp_X03.DisableImage = CType(resources.GetObject("_pbp_X03.DisableImage"), System.Drawing.Image)
        Me._pbp_X03.Location = New System.Drawing.Point(682, 3)
        Me._pbp_X03.MouseClickImage = CType(resources.GetObject("_pbp_X03.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X03.MouseHoverImage = CType(resources.GetObject("_pbp_X03.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X03.Name = "_pbp_X03"
        Me._pbp_X03.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X03.TabIndex = 1060
        Me._pbp_X03.TabStop = False
        '
        '_pbp_X02
        '
        Me._pbp_X02.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X02.BackgroundImage = CType(resources.GetObject("_pbp_X02.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X02.CODE = ""
        Me._pbp_X02.DisableImage = CType(resources.GetObject("_pbp_X02.DisableImage"), System.Drawing.Image)
        Me._pbp_X02.Location = New System.Drawing.Point(597, 3)
        Me._pbp_X02.LONGCLICK = CType(1000, Long)
        Me._pbp_X02.MouseClickImage = CType(resources.GetObject("_pbp_X02.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X02.MouseHoverImage = CType(resources.GetObject("_pbp_X02.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X02.Name = "_pbp_X02"
        Me._pbp_X02.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X02.TabIndex = 1059
        Me._pbp_X02.TabStop = False
        '
        '_pbp_X01
        '
        Me._pbp_X01.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X01.BackgroundImage = CType(resources.GetObject("_pbp_X01.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X01.CODE = ""
        Me._pbp_X01.DisableImage = CType(resources.GetObject("_pbp_X01.DisableImage"), System.Drawing.Image)
        Me._pbp_X01.Location = New System.Drawing.Point(512, 3)
        Me._pbp_X01.MouseClickImage = CType(resources.GetObject("_pbp_X01.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X01.MouseHoverImage = CType(resources.GetObject("_pbp_X01.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X01.Name = "_pbp_X01"
        Me._pbp_X01.Size = New System.Drawing.Size(80, 70)
        Me._pbp_X01.TabIndex = 1049
        Me._pbp_X01.TabStop = False
        '
        '_btnTEST
        '
        Me._btnTEST.BackColor = System.Drawing.Color.Red
        Me._btnTEST.ForeColor = System.Drawing.Color.White
        Me._btnTEST.Location = New System.Drawing.Point(578, 3)
        Me._btnTEST.Name = "_btnTEST"
        Me._btnTEST.Size = New System.Drawing.Size(80, 22)
        Me._btnTEST.TabIndex = 1065
        Me._btnTEST.Text = "TEST"
        Me._btnTEST.UseVisualStyleBackColor = False
        Me._btnTEST.Visible = False
        '
        '_panBarraTitolo
        '
        Me._panBarraTitolo.BackColor = System.Drawing.Color.Transparent
        Me._panBarraTitolo.BackgroundImage = CType(resources.GetObject("_panBarraTitolo.BackgroundImage"), System.Drawing.Image)
        Me._panBarraTitolo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._panBarraTitolo.Controls.Add(Me._btnTEST)
        Me._panBarraTitolo.Controls.Add(Me._pbp_CloseForm)
        Me._panBarraTitolo.Controls.Add(Me._pbp_MinimizeForm)
        Me._panBarraTitolo.Controls.Add(Me._lblBarraTitolo)
        Me._panBarraTitolo.Dock = System.Windows.Forms.DockStyle.Top
        Me._panBarraTitolo.Location = New System.Drawing.Point(0, 0)
        Me._panBarraTitolo.Name = "_panBarraTitolo"
        Me._panBarraTitolo.Size = New System.Drawing.Size(1024, 28)
        Me._panBarraTitolo.TabIndex = 19
        '
        '_pbp_CloseForm
        '
        Me._pbp_CloseForm.BackColor = System.Drawing.Color.Transparent
        Me._pbp_CloseForm.BackgroundImage = CType(resources.GetObject("_pbp_CloseForm.BackgroundImage"), System.Drawing.Image)
        Me._pbp_CloseForm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_CloseForm.CODE = ""
        Me._pbp_CloseForm.DisableImage = Nothing
        Me._pbp_CloseForm.Location = New System.Drawing.Point(989, 2)
        Me._pbp_CloseForm.MouseClickImage = CType(resources.GetObject("_pbp_CloseForm.MouseClickImage"), System.Drawing.Image)
        Me._pbp_CloseForm.MouseHoverImage = CType(resources.GetObject("_pbp_CloseForm.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_CloseForm.Name = "_pbp_CloseForm"
        Me._pbp_CloseForm.Size = New System.Drawing.Size(24, 24)
        Me._pbp_CloseForm.TabIndex = 24
        Me._pbp_CloseForm.TabStop = False
        '
        '_pbp_MinimizeForm
        '
        Me._pbp_MinimizeForm.BackColor = System.Drawing.Color.Transparent
        Me._pbp_MinimizeForm.BackgroundImage = CType(resources.GetObject("_pbp_MinimizeForm.BackgroundImage"), System.Drawing.Image)
        Me._pbp_MinimizeForm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_MinimizeForm.CODE = ""
        Me._pbp_MinimizeForm.DisableImage = Nothing
        Me._pbp_MinimizeForm.Location = New System.Drawing.Point(956, 2)
        Me._pbp_MinimizeForm.MouseClickImage = CType(resources.GetObject("_pbp_MinimizeForm.MouseClickImage"), System.Drawing.Image)
        Me._pbp_MinimizeForm.MouseHoverImage = CType(resources.GetObject("_pbp_MinimizeForm.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_MinimizeForm.Name = "_pbp_MinimizeForm"
        Me._pbp_MinimizeForm.Size = New System.Drawing.Size(24, 24)
        Me._pbp_MinimizeForm.TabIndex = 23
        Me._pbp_MinimizeForm.TabStop = False
        '
        '_lblBarraTitolo
        '
        Me._lblBarraTitolo.BackColor = System.Drawing.Color.Transparent
        Me._lblBarraTitolo.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBarraTitolo.ForeColor = System.Drawing.Color.White
        Me._lblBarraTitolo.Location = New System.Drawing.Point(12, 5)
        Me._lblBarraTitolo.Name = "_lblBarraTitolo"
        Me._lblBarraTitolo.Size = New System.Drawing.Size(936, 16)
        Me._lblBarraTitolo.TabIndex = 21
        Me._lblBarraTitolo.Text = "BELNEZA Retail Software 5.00"
        Me._lblBarraTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_panSinistro
        '
        Me._panSinistro.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._panSinistro.Controls.Add(Me._pbp_S14)
        Me._panSinistro.Controls.Add(Me._pbp_S13)
        Me._panSinistro.Controls.Add(Me._pbp_S12)
        Me._panSinistro.Controls.Add(Me._pbp_S11)
        Me._panSinistro.Controls.Add(Me._pbp_S10)
        Me._panSinistro.Controls.Add(Me._pbp_S09)
        Me._panSinistro.Controls.Add(Me._pbp_S08)
        Me._panSinistro.Controls.Add(Me._pbp_S07)
        Me._panSinistro.Controls.Add(Me._pbp_S06)
        Me._panSinistro.Controls.Add(Me._pbp_S05)
        Me._panSinistro.Controls.Add(Me._pbp_S04)
        Me._panSinistro.Controls.Add(Me._pbp_S03)
        Me._panSinistro.Controls.Add(Me._pbp_S02)
        Me._panSinistro.Controls.Add(Me._pbp_S01)
        Me._panSinistro.Dock = System.Windows.Forms.DockStyle.Left
        Me._panSinistro.Location = New System.Drawing.Point(0, 28)
        Me._panSinistro.Name = "_panSinistro"
        Me._panSinistro.Size = New System.Drawing.Size(170, 660)
        Me._panSinistro.TabIndex = 21
        '
        '_pbp_S14
        '
        Me._pbp_S14.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S14.BackgroundImage = CType(resources.GetObject("_pbp_S14.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S14.CODE = ""
        Me._pbp_S14.DisableImage = CType(resources.GetObject("_pbp_S14.DisableImage"), System.Drawing.Image)
        Me._pbp_S14.Location = New System.Drawing.Point(86, 561)
        Me._pbp_S14.MouseClickImage = CType(resources.GetObject("_pbp_S14.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S14.MouseHoverImage = CType(resources.GetObject("_pbp_S14.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S14.Name = "_pbp_S14"
        Me._pbp_S14.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S14.TabIndex = 1048
        Me._pbp_S14.TabStop = False
        '
        '_pbp_S13
        '
        Me._pbp_S13.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S13.BackgroundImage = CType(resources.GetObject("_pbp_S13.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S13.CODE = ""
        Me._pbp_S13.DisableImage = CType(resources.GetObject("_pbp_S13.DisableImage"), System.Drawing.Image)
        Me._pbp_S13.Location = New System.Drawing.Point(3, 561)
        Me._pbp_S13.MouseClickImage = CType(resources.GetObject("_pbp_S13.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S13.MouseHoverImage = CType(resources.GetObject("_pbp_S13.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S13.Name = "_pbp_S13"
        Me._pbp_S13.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S13.TabIndex = 1047
        Me._pbp_S13.TabStop = False
        '
        '_pbp_S12
        '
        Me._pbp_S12.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S12.BackgroundImage = CType(resources.GetObject("_pbp_S12.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S12.CODE = ""
        Me._pbp_S12.DisableImage = CType(resources.GetObject("_pbp_S12.DisableImage"), System.Drawing.Image)
        Me._pbp_S12.Location = New System.Drawing.Point(86, 468)
        Me._pbp_S12.MouseClickImage = CType(resources.GetObject("_pbp_S12.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S12.MouseHoverImage = CType(resources.GetObject("_pbp_S12.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S12.Name = "_pbp_S12"
        Me._pbp_S12.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S12.TabIndex = 1046
        Me._pbp_S12.TabStop = False
        '
        '_pbp_S11
        '
        Me._pbp_S11.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S11.BackgroundImage = CType(resources.GetObject("_pbp_S11.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S11.CODE = ""
        Me._pbp_S11.DisableImage = CType(resources.GetObject("_pbp_S11.DisableImage"), System.Drawing.Image)
        Me._pbp_S11.Location = New System.Drawing.Point(3, 468)
        Me._pbp_S11.MouseClickImage = CType(resources.GetObject("_pbp_S11.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S11.MouseHoverImage = CType(resources.GetObject("_pbp_S11.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S11.Name = "_pbp_S11"
        Me._pbp_S11.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S11.TabIndex = 1045
        Me._pbp_S11.TabStop = False
        '
        '_pbp_S10
        '
        Me._pbp_S10.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S10.BackgroundImage = CType(resources.GetObject("_pbp_S10.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S10.CODE = ""
        Me._pbp_S10.DisableImage = CType(resources.GetObject("_pbp_S10.DisableImage"), System.Drawing.Image)
        Me._pbp_S10.Location = New System.Drawing.Point(86, 375)
        Me._pbp_S10.MouseClickImage = CType(resources.GetObject("_pbp_S10.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S10.MouseHoverImage = CType(resources.GetObject("_pbp_S10.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S10.Name = "_pbp_S10"
        Me._pbp_S10.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S10.TabIndex = 1044
        Me._pbp_S10.TabStop = False
        '
        '_pbp_S09
        '
        Me._pbp_S09.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S09.BackgroundImage = CType(resources.GetObject("_pbp_S09.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S09.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S09.CODE = ""
        Me._pbp_S09.DisableImage = CType(resources.GetObject("_pbp_S09.DisableImage"), System.Drawing.Image)
        Me._pbp_S09.Location = New System.Drawing.Point(3, 375)
        Me._pbp_S09.MouseClickImage = CType(resources.GetObject("_pbp_S09.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S09.MouseHoverImage = CType(resources.GetObject("_pbp_S09.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S09.Name = "_pbp_S09"
        Me._pbp_S09.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S09.TabIndex = 1043
        Me._pbp_S09.TabStop = False
        '
        '_pbp_S08
        '
        Me._pbp_S08.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S08.BackgroundImage = CType(resources.GetObject("_pbp_S08.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S08.CODE = ""
        Me._pbp_S08.DisableImage = CType(resources.GetObject("_pbp_S08.DisableImage"), System.Drawing.Image)
        Me._pbp_S08.Location = New System.Drawing.Point(86, 282)
        Me._pbp_S08.MouseClickImage = CType(resources.GetObject("_pbp_S08.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S08.MouseHoverImage = CType(resources.GetObject("_pbp_S08.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S08.Name = "_pbp_S08"
        Me._pbp_S08.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S08.TabIndex = 1042
        Me._pbp_S08.TabStop = False
        '
        '_pbp_S07
        '
        Me._pbp_S07.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S07.BackgroundImage = CType(resources.GetObject("_pbp_S07.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S07.CODE = ""
        Me._pbp_S07.DisableImage = CType(resources.GetObject("_pbp_S07.DisableImage"), System.Drawing.Image)
        Me._pbp_S07.Location = New System.Drawing.Point(3, 282)
        Me._pbp_S07.MouseClickImage = CType(resources.GetObject("_pbp_S07.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S07.MouseHoverImage = CType(resources.GetObject("_pbp_S07.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S07.Name = "_pbp_S07"
        Me._pbp_S07.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S07.TabIndex = 1041
        Me._pbp_S07.TabStop = False
        '
        '_pbp_S06
        '
        Me._pbp_S06.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S06.BackgroundImage = CType(resources.GetObject("_pbp_S06.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S06.CODE = ""
        Me._pbp_S06.DisableImage = CType(resources.GetObject("_pbp_S06.DisableImage"), System.Drawing.Image)
        Me._pbp_S06.Location = New System.Drawing.Point(86, 189)
        Me._pbp_S06.MouseClickImage = CType(resources.GetObject("_pbp_S06.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S06.MouseHoverImage = CType(resources.GetObject("_pbp_S06.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S06.Name = "_pbp_S06"
        Me._pbp_S06.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S06.TabIndex = 1040
        Me._pbp_S06.TabStop = False
        '
        '_pbp_S05
        '
        Me._pbp_S05.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S05.BackgroundImage = CType(resources.GetObject("_pbp_S05.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S05.CODE = ""
        Me._pbp_S05.DisableImage = CType(resources.GetObject("_pbp_S05.DisableImage"), System.Drawing.Image)
        Me._pbp_S05.Location = New System.Drawing.Point(3, 189)
        Me._pbp_S05.MouseClickImage = CType(resources.GetObject("_pbp_S05.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S05.MouseHoverImage = CType(resources.GetObject("_pbp_S05.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S05.Name = "_pbp_S05"
        Me._pbp_S05.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S05.TabIndex = 1039
        Me._pbp_S05.TabStop = False
        '
        '_pbp_S04
        '
        Me._pbp_S04.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S04.BackgroundImage = CType(resources.GetObject("_pbp_S04.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S04.CODE = ""
        Me._pbp_S04.DisableImage = CType(resources.GetObject("_pbp_S04.DisableImage"), System.Drawing.Image)
        Me._pbp_S04.Location = New System.Drawing.Point(86, 96)
        Me._pbp_S04.MouseClickImage = CType(resources.GetObject("_pbp_S04.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S04.MouseHoverImage = CType(resources.GetObject("_pbp_S04.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S04.Name = "_pbp_S04"
        Me._pbp_S04.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S04.TabIndex = 1038
        Me._pbp_S04.TabStop = False
        '
        '_pbp_S03
        '
        Me._pbp_S03.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S03.BackgroundImage = CType(resources.GetObject("_pbp_S03.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S03.CODE = ""
        Me._pbp_S03.DisableImage = CType(resources.GetObject("_pbp_S03.DisableImage"), System.Drawing.Image)
        Me._pbp_S03.Location = New System.Drawing.Point(3, 96)
        Me._pbp_S03.MouseClickImage = CType(resources.GetObject("_pbp_S03.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S03.MouseHoverImage = CType(resources.GetObject("_pbp_S03.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S03.Name = "_pbp_S03"
        Me._pbp_S03.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S03.TabIndex = 1037
        Me._pbp_S03.TabStop = False
        '
        '_pbp_S02
        '
        Me._pbp_S02.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S02.BackgroundImage = CType(resources.GetObject("_pbp_S02.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S02.CODE = ""
        Me._pbp_S02.DisableImage = CType(resources.GetObject("_pbp_S02.DisableImage"), System.Drawing.Image)
        Me._pbp_S02.Location = New System.Drawing.Point(86, 3)
        Me._pbp_S02.MouseClickImage = CType(resources.GetObject("_pbp_S02.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S02.MouseHoverImage = CType(resources.GetObject("_pbp_S02.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S02.Name = "_pbp_S02"
        Me._pbp_S02.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S02.TabIndex = 1036
        Me._pbp_S02.TabStop = False
        '
        '_pbp_S01
        '
        Me._pbp_S01.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S01.BackgroundImage = CType(resources.GetObject("_pbp_S01.BackgroundImage"), System.Drawing.Image)
        Me._pbp_S01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S01.CODE = "A01"
        Me._pbp_S01.DisableImage = CType(resources.GetObject("_pbp_S01.DisableImage"), System.Drawing.Image)
        Me._pbp_S01.Location = New System.Drawing.Point(3, 3)
        Me._pbp_S01.MouseClickImage = CType(resources.GetObject("_pbp_S01.MouseClickImage"), System.Drawing.Image)
        Me._pbp_S01.MouseHoverImage = CType(resources.GetObject("_pbp_S01.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_S01.Name = "_pbp_S01"
        Me._pbp_S01.Size = New System.Drawing.Size(80, 90)
        Me._pbp_S01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me._pbp_S01.TabIndex = 23
        Me._pbp_S01.TabStop = False
        '
        '_timerTastiera
        '
        Me._timerTastiera.Enabled = True
        '
        '_panComandiVendita
        '
        Me._panComandiVendita.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._panComandiVendita.Controls.Add(Me._pbp_X12)
        Me._panComandiVendita.Controls.Add(Me._pbp_T11_Timer)
        Me._panComandiVendita.Controls.Add(Me._pbp_T14)
        Me._panComandiVendita.Controls.Add(Me._pbp_T13)
        Me._panComandiVendita.Controls.Add(Me._pbp_T12)
        Me._panComandiVendita.Controls.Add(Me._pbp_T10)
        Me._panComandiVendita.Controls.Add(Me._pbp_T09)
        Me._panComandiVendita.Controls.Add(Me._pbp_T08_Timer)
        Me._panComandiVendita.Controls.Add(Me._pbp_T06)
        Me._panComandiVendita.Controls.Add(Me._pbp_T05)
        Me._panComandiVendita.Controls.Add(Me._pbp_T04)
        Me._panComandiVendita.Controls.Add(Me._pbp_T03)
        Me._panComandiVendita.Controls.Add(Me._pbp_T02)
        Me._panComandiVendita.Controls.Add(Me._pbp_T01)
        Me._panComandiVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._panComandiVendita.Location = New System.Drawing.Point(0, 28)
        Me._panComandiVendita.Name = "_panComandiVendita"
        Me._panComandiVendita.Size = New System.Drawing.Size(1024, 80)
        Me._panComandiVendita.TabIndex = 23
        Me._panComandiVendita.Visible = False
        '
        '_pbp_X12
        '
        Me._pbp_X12.BackColor = System.Drawing.Color.Transparent
        Me._pbp_X12.BackgroundImage = CType(resources.GetObject("_pbp_X12.BackgroundImage"), System.Drawing.Image)
        Me._pbp_X12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_X12.CODE = ""
        Me._pbp_X12.DisableImage = CType(resources.GetObject("_pbp_X12.DisableImage"), System.Drawing.Image)
        Me._pbp_X12.Location = New System.Drawing.Point(439, 3)
        Me._pbp_X12.LONGCLICK = CType(1000, Long)
        Me._pbp_X12.MouseClickImage = CType(resources.GetObject("_pbp_X12.MouseClickImage"), System.Drawing.Image)
        Me._pbp_X12.MouseHoverImage = CType(resources.GetObject("_pbp_X12.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_X12.Name = "_pbp_X12"
        Me._pbp_X12.Size = New System.Drawing.Size(70, 70)
        Me._pbp_X12.TabIndex = 1071
        Me._pbp_X12.TabStop = False
        '
        '_pbp_T11_Timer
        '
        Me._pbp_T11_Timer.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T11_Timer.BackgroundImage = CType(resources.GetObject("_pbp_T11_Timer.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T11_Timer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T11_Timer.CODE = ""
        Me._pbp_T11_Timer.DisableImage = CType(resources.GetObject("_pbp_T11_Timer.DisableImage"), System.Drawing.Image)
        Me._pbp_T11_Timer.Location = New System.Drawing.Point(731, 3)
        Me._pbp_T11_Timer.LONGCLICK = CType(2000, Long)
        Me._pbp_T11_Timer.MouseClickImage = CType(resources.GetObject("_pbp_T11_Timer.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T11_Timer.MouseHoverImage = CType(resources.GetObject("_pbp_T11_Timer.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T11_Timer.Name = "_pbp_T11_Timer"
        Me._pbp_T11_Timer.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T11_Timer.TabIndex = 1064
        Me._pbp_T11_Timer.TabStop = False
        '
        '_pbp_T14
        '
        Me._pbp_T14.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T14.BackgroundImage = CType(resources.GetObject("_pbp_T14.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T14.CODE = ""
        Me._pbp_T14.DisableImage = CType(resources.GetObject("_pbp_T14.DisableImage"), System.Drawing.Image)
        Me._pbp_T14.Location = New System.Drawing.Point(950, 3)
        Me._pbp_T14.MouseClickImage = CType(resources.GetObject("_pbp_T14.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T14.MouseHoverImage = CType(resources.GetObject("_pbp_T14.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T14.Name = "_pbp_T14"
        Me._pbp_T14.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T14.TabIndex = 1062
        Me._pbp_T14.TabStop = False
        '
        '_pbp_T13
        '
        Me._pbp_T13.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T13.BackgroundImage = CType(resources.GetObject("_pbp_T13.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T13.CODE = ""
        Me._pbp_T13.DisableImage = CType(resources.GetObject("_pbp_T13.DisableImage"), System.Drawing.Image)
        Me._pbp_T13.Location = New System.Drawing.Point(877, 3)
        Me._pbp_T13.MouseClickImage = CType(resources.GetObject("_pbp_T13.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T13.MouseHoverImage = CType(resources.GetObject("_pbp_T13.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T13.Name = "_pbp_T13"
        Me._pbp_T13.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T13.TabIndex = 1061
        Me._pbp_T13.TabStop = False
        '
        '_pbp_T12
        '
        Me._pbp_T12.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T12.BackgroundImage = CType(resources.GetObject("_pbp_T12.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T12.CODE = ""
        Me._pbp_T12.DisableImage = CType(resources.GetObject("_pbp_T12.DisableImage"), System.Drawing.Image)
        Me._pbp_T12.Location = New System.Drawing.Point(804, 3)
        Me._pbp_T12.MouseClickImage = CType(resources.GetObject("_pbp_T12.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T12.MouseHoverImage = CType(resources.GetObject("_pbp_T12.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T12.Name = "_pbp_T12"
        Me._pbp_T12.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T12.TabIndex = 1060
        Me._pbp_T12.TabStop = False
        '
        '_pbp_T10
        '
        Me._pbp_T10.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T10.BackgroundImage = CType(resources.GetObject("_pbp_T10.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T10.CODE = ""
        Me._pbp_T10.DisableImage = CType(resources.GetObject("_pbp_T10.DisableImage"), System.Drawing.Image)
        Me._pbp_T10.Location = New System.Drawing.Point(658, 3)
        Me._pbp_T10.MouseClickImage = CType(resources.GetObject("_pbp_T10.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T10.MouseHoverImage = CType(resources.GetObject("_pbp_T10.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T10.Name = "_pbp_T10"
        Me._pbp_T10.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T10.TabIndex = 1058
        Me._pbp_T10.TabStop = False
        '
        '_pbp_T09
        '
        Me._pbp_T09.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T09.BackgroundImage = CType(resources.GetObject("_pbp_T09.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T09.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T09.CODE = ""
        Me._pbp_T09.DisableImage = CType(resources.GetObject("_pbp_T09.DisableImage"), System.Drawing.Image)
        Me._pbp_T09.Location = New System.Drawing.Point(585, 3)
        Me._pbp_T09.MouseClickImage = CType(resources.GetObject("_pbp_T09.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T09.MouseHoverImage = CType(resources.GetObject("_pbp_T09.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T09.Name = "_pbp_T09"
        Me._pbp_T09.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T09.TabIndex = 1057
        Me._pbp_T09.TabStop = False
        '
        '_pbp_T08_Timer
        '
        Me._pbp_T08_Timer.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T08_Timer.BackgroundImage = CType(resources.GetObject("_pbp_T08_Timer.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T08_Timer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T08_Timer.CODE = ""
        Me._pbp_T08_Timer.DisableImage = CType(resources.GetObject("_pbp_T08_Timer.DisableImage"), System.Drawing.Image)
        Me._pbp_T08_Timer.Location = New System.Drawing.Point(512, 3)
        Me._pbp_T08_Timer.LONGCLICK = CType(1000, Long)
        Me._pbp_T08_Timer.MouseClickImage = CType(resources.GetObject("_pbp_T08_Timer.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T08_Timer.MouseHoverImage = CType(resources.GetObject("_pbp_T08_Timer.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T08_Timer.Name = "_pbp_T08_Timer"
        Me._pbp_T08_Timer.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T08_Timer.TabIndex = 1056
        Me._pbp_T08_Timer.TabStop = False
        '
        '_pbp_T06
        '
        Me._pbp_T06.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T06.BackgroundImage = CType(resources.GetObject("_pbp_T06.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T06.CODE = ""
        Me._pbp_T06.DisableImage = CType(resources.GetObject("_pbp_T06.DisableImage"), System.Drawing.Image)
        Me._pbp_T06.Location = New System.Drawing.Point(366, 3)
        Me._pbp_T06.MouseClickImage = CType(resources.GetObject("_pbp_T06.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T06.MouseHoverImage = CType(resources.GetObject("_pbp_T06.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T06.Name = "_pbp_T06"
        Me._pbp_T06.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T06.TabIndex = 1054
        Me._pbp_T06.TabStop = False
        '
        '_pbp_T05
        '
        Me._pbp_T05.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T05.BackgroundImage = CType(resources.GetObject("_pbp_T05.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T05.CODE = ""
        Me._pbp_T05.DisableImage = CType(resources.GetObject("_pbp_T05.DisableImage"), System.Drawing.Image)
        Me._pbp_T05.Location = New System.Drawing.Point(293, 3)
        Me._pbp_T05.MouseClickImage = CType(resources.GetObject("_pbp_T05.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T05.MouseHoverImage = CType(resources.GetObject("_pbp_T05.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T05.Name = "_pbp_T05"
        Me._pbp_T05.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T05.TabIndex = 1053
        Me._pbp_T05.TabStop = False
        '
        '_pbp_T04
        '
        Me._pbp_T04.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T04.BackgroundImage = CType(resources.GetObject("_pbp_T04.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T04.CODE = ""
        Me._pbp_T04.DisableImage = CType(resources.GetObject("_pbp_T04.DisableImage"), System.Drawing.Image)
        Me._pbp_T04.Location = New System.Drawing.Point(220, 3)
        Me._pbp_T04.MouseClickImage = CType(resources.GetObject("_pbp_T04.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T04.MouseHoverImage = CType(resources.GetObject("_pbp_T04.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T04.Name = "_pbp_T04"
        Me._pbp_T04.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T04.TabIndex = 1052
        Me._pbp_T04.TabStop = False
        '
        '_pbp_T03
        '
        Me._pbp_T03.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T03.BackgroundImage = CType(resources.GetObject("_pbp_T03.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T03.CODE = ""
        Me._pbp_T03.DisableImage = CType(resources.GetObject("_pbp_T03.DisableImage"), System.Drawing.Image)
        Me._pbp_T03.Location = New System.Drawing.Point(147, 3)
        Me._pbp_T03.MouseClickImage = CType(resources.GetObject("_pbp_T03.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T03.MouseHoverImage = CType(resources.GetObject("_pbp_T03.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T03.Name = "_pbp_T03"
        Me._pbp_T03.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T03.TabIndex = 1051
        Me._pbp_T03.TabStop = False
        '
        '_pbp_T02
        '
        Me._pbp_T02.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T02.BackgroundImage = CType(resources.GetObject("_pbp_T02.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T02.CODE = ""
        Me._pbp_T02.DisableImage = CType(resources.GetObject("_pbp_T02.DisableImage"), System.Drawing.Image)
        Me._pbp_T02.Location = New System.Drawing.Point(74, 3)
        Me._pbp_T02.MouseClickImage = CType(resources.GetObject("_pbp_T02.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T02.MouseHoverImage = CType(resources.GetObject("_pbp_T02.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T02.Name = "_pbp_T02"
        Me._pbp_T02.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T02.TabIndex = 1050
        Me._pbp_T02.TabStop = False
        '
        '_pbp_T01
        '
        Me._pbp_T01.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T01.BackgroundImage = CType(resources.GetObject("_pbp_T01.BackgroundImage"), System.Drawing.Image)
        Me._pbp_T01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T01.CODE = ""
        Me._pbp_T01.DisableImage = CType(resources.GetObject("_pbp_T01.DisableImage"), System.Drawing.Image)
        Me._pbp_T01.Location = New System.Drawing.Point(1, 3)
        Me._pbp_T01.MouseClickImage = CType(resources.GetObject("_pbp_T01.MouseClickImage"), System.Drawing.Image)
        Me._pbp_T01.MouseHoverImage = CType(resources.GetObject("_pbp_T01.MouseHoverImage"), System.Drawing.Image)
        Me._pbp_T01.Name = "_pbp_T01"
        Me._pbp_T01.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T01.TabIndex = 1049
        Me._pbp_T01.TabStop = False
        '
        '_timerShareware
        '
        Me._timerShareware.Enabled = True
        Me._timerShareware.Interval = 60000
        '
        '_timerTesto
        '
        Me._timerTesto.Interval = 50
        '
        '_timerFatturazione
        '
        Me._timerFatturazione.Interval = 120000
        '
        '_timerSafePay
        '
        Me._timerSafePay.Enabled = True
        Me._timerSafePay.Interval = 800
        '
        '_consoleIxnedor
        '
        Me._consoleIxnedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._consoleIxnedor.DataVisualizzata = New Date(2012, 2, 27, 14, 28, 28, 829)
        Me._consoleIxnedor.Location = New System.Drawing.Point(709, 140)
        Me._consoleIxnedor.Name = "_consoleIxnedor"
        Me._consoleIxnedor.Size = New System.Drawing.Size(258, 114)
        Me._consoleIxnedor.TabIndex = 37
        Me._consoleIxnedor.Visible = False
        '
        '_mappaIxnedor
        '
        Me._mappaIxnedor.codiceImpegno = ""
        Me._mappaIxnedor.dataVisualizzata = New Date(2012, 2, 27, 0, 0, 0, 0)
        Me._mappaIxnedor.FILA_INSERIMENTO_OGGETTO = CType(0, Byte)
        Me._mappaIxnedor.finePeriodo = New Date(2012, 2, 28, 0, 0, 0, 0)
        Me._mappaIxnedor.inizioPeriodo = New Date(2012, 2, 27, 0, 0, 0, 0)
        Me._mappaIxnedor.Location = New System.Drawing.Point(709, 272)
        Me._mappaIxnedor.matriceCabineSelezionati = Nothing
        Me._mappaIxnedor.matriceOmbrelloniSelezionati = Nothing
        Me._mappaIxnedor.matriceSitiSelezionati = Nothing
        Me._mappaIxnedor.modalitaInserimento = 0
        Me._mappaIxnedor.modalitaVisualizzazioneNumeri = False
        Me._mappaIxnedor.Name = "_mappaIxnedor"
        Me._mappaIxnedor.Size = New System.Drawing.Size(289, 188)
        Me._mappaIxnedor.TabIndex = 39
        Me._mappaIxnedor.Visible = False
        '
        'A018_SplitScontrino1
        '
        Me.A018_SplitScontrino1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.A018_SplitScontrino1.IDCONTO = CType(1, Long)
        Me.A018_SplitScontrino1.Location = New System.Drawing.Point(479, 403)
        Me.A018_SplitScontrino1.Name = "A018_SplitScontrino1"
        Me.A018_SplitScontrino1.Size = New System.Drawing.Size(200, 120)
        Me.A018_SplitScontrino1.TabIndex = 43
        Me.A018_SplitScontrino1.Visible = False
        '
        'A180_MapTouch1
        '
        Me.A180_MapTouch1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.A180_MapTouch1.Location = New System.Drawing.Point(263, 403)
        Me.A180_MapTouch1.Name = "A180_MapTouch1"
        Me.A180_MapTouch1.Size = New System.Drawing.Size(200, 120)
        Me.A180_MapTouch1.TabIndex = 41
        '
        'A017_VenditaLibera1
        '
        Me.A017_VenditaLibera1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.A017_VenditaLibera1.Location = New System.Drawing.Point(263, 260)
        Me.A017_VenditaLibera1.Name = "A017_VenditaLibera1"
        Me.A017_VenditaLibera1.Size = New System.Drawing.Size(200, 120)
        Me.A017_VenditaLibera1.TabIndex = 35
        Me.A017_VenditaLibera1.Visible = False
        '
        'A016_EdicolaBoundleTouch1
        '
        Me.A016_EdicolaBoundleTouch1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.A016_EdicolaBoundleTouch1.Location = New System.Drawing.Point(479, 260)
        Me.A016_EdicolaBoundleTouch1.Name = "A016_EdicolaBoundleTouch1"
        Me.A016_EdicolaBoundleTouch1.Size = New System.Drawing.Size(200, 120)
        Me.A016_EdicolaBoundleTouch1.TabIndex = 33
        Me.A016_EdicolaBoundleTouch1.Visible = False
        '
        'A013_Touch1
        '
        Me.A013_Touch1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.A013_Touch1.Location = New System.Drawing.Point(263, 124)
        Me.A013_Touch1.MODALITAFUNZIONAMENTO = False
        Me.A013_Touch1.Name = "A013_Touch1"
        Me.A013_Touch1.Size = New System.Drawing.Size(200, 120)
        Me.A013_Touch1.TabIndex = 31
        Me.A013_Touch1.Visible = False
        '
        'A012_Scontrino1
        '
        Me.A012_Scontrino1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.A012_Scontrino1.barcodeFidelity = ""
        Me.A012_Scontrino1.bloccaModificaConto = False
        Me.A012_Scontrino1.CNRimmediato = False
        Me.A012_Scontrino1.CodiceArticolo = Nothing
        Me.A012_Scontrino1.codiceClienteFidelity = ""
        Me.A012_Scontrino1.codiceFidelityPassata = ""
        Me.A012_Scontrino1.deltaFidelity = New Decimal(New Integer() {0, 0, 0, 0})
        Me.A012_Scontrino1.denominazioneClienteFidelity = ""
        Me.A012_Scontrino1.emissioneDocumento = True
        Me.A012_Scontrino1.ForeColor = System.Drawing.Color.White
        Me.A012_Scontrino1.idContoAttuale = CType(1, Long)
        Me.A012_Scontrino1.Location = New System.Drawing.Point(479, 124)
        Me.A012_Scontrino1.Name = "A012_Scontrino1"
        Me.A012_Scontrino1.nextArticleFreeSell = False
        Me.A012_Scontrino1.okCardForSell = False
        Me.A012_Scontrino1.Size = New System.Drawing.Size(200, 120)
        Me.A012_Scontrino1.stampaFidelity = True
        Me.A012_Scontrino1.stringaDisplayFidelity = ""
        Me.A012_Scontrino1.TabIndex = 29
        Me.A012_Scontrino1.tipologiaFidelity = 1
        Me.A012_Scontrino1.TOTCONTO = New Decimal(New Integer() {0, 0, 0, 0})
        Me.A012_Scontrino1.trigger_INIBISCIPROXCOMANDA = False
        Me.A012_Scontrino1.trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO = True
        Me.A012_Scontrino1.unitaFidelity = 1
        Me.A012_Scontrino1.USCITA = 0
        Me.A012_Scontrino1.venditaDaVenditaReparti = False
        Me.A012_Scontrino1.Visible = False
        '
        'A010_Principale
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Silver
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.A018_SplitScontrino1)
        Me.Controls.Add(Me.A180_MapTouch1)
        Me.Controls.Add(Me._consoleIxnedor)
        Me.Controls.Add(Me._mappaIxnedor)
        Me.Controls.Add(Me.A017_VenditaLibera1)
        Me.Controls.Add(Me.A016_EdicolaBoundleTouch1)
        Me.Controls.Add(Me.A013_Touch1)
        Me.Controls.Add(Me.A012_Scontrino1)
        Me.Controls.Add(Me._panComandiVendita)
        Me.Controls.Add(Me._panSinistro)
        Me.Controls.Add(Me._panBarraTitolo)
        Me.Controls.Add(Me._panInferiore)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.IsMdiContainer = True
        Me.MaximizeBox = False
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TransparencyKey = System.Drawing.Color.Blue
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me._panInferiore.ResumeLayout(False)
        CType(Me._pbp_X11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T07_Check, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_X10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_X09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_X08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_X07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_X06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_X05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_X04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_X03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_X02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_X01, System.ComponentModel.ISupportInitialize).EndInit()
        Me._panBarraTitolo.ResumeLayout(False)
        CType(Me._pbp_CloseForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_MinimizeForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me._panSinistro.ResumeLayout(False)
        CType(Me._pbp_S14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S01, System.ComponentModel.ISupportInitialize).EndInit()
        Me._panComandiVendita.ResumeLayout(False)
        CType(Me._pbp_X12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T11_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T08_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
