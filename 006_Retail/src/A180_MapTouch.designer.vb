Partial Class A180_MapTouch
    Inherits System.Windows.Forms.UserControl

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A180_MapTouch))
        Me._panComandi = New System.Windows.Forms.Panel()
        Me._lblLED_OGGI = New System.Windows.Forms.Label()
        Me._lblData = New System.Windows.Forms.Label()
        Me._timerAggiorna = New System.Windows.Forms.Timer(Me.components)
        Me._timerOGGI = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me._lblTEST = New System.Windows.Forms.Label()
        Me._pbp_T07 = New ElriTor.PictureBoxPlus()
        Me._pbp_T09 = New ElriTor.PictureBoxPlus()
        Me._pbp_T08 = New ElriTor.PictureBoxPlus()
        Me._pbp_T11_Timer = New ElriTor.PictureBoxPlusTimer()
        Me._pbp_T07_Check = New ElriTor.PictureBoxPlusChecked()
        Me._pbp_T06 = New ElriTor.PictureBoxPlus()
        Me._pbp_T05 = New ElriTor.PictureBoxPlus()
        Me._pbp_T04 = New ElriTor.PictureBoxPlus()
        Me._pbp_T03 = New ElriTor.PictureBoxPlus()
        Me._pbp_T02 = New ElriTor.PictureBoxPlus()
        Me._pbp_T01 = New ElriTor.PictureBoxPlus()
        Me._pbp_S04 = New ElriTor.PictureBoxPlus()
        Me._pbp_S06 = New ElriTor.PictureBoxPlus()
        Me._pbp_S05 = New ElriTor.PictureBoxPlus()
        Me._CTRLTouch = New ElriTor.MapTouch()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox0 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me._GRUPPO03 = New ElriTor.PictureBoxPlusCheckedTextTimer()
        Me._pbp_S03 = New ElriTor.PictureBoxPlus()
        Me._pbp_S02 = New ElriTor.PictureBoxPlus()
        Me._pbp_S01 = New ElriTor.PictureBoxPlus()
        Me._GRUPPO08 = New ElriTor.PictureBoxPlusCheckedTextTimer()
        Me._GRUPPO07 = New ElriTor.PictureBoxPlusCheckedTextTimer()
        Me._GRUPPO06 = New ElriTor.PictureBoxPlusCheckedTextTimer()
        Me._GRUPPO05 = New ElriTor.PictureBoxPlusCheckedTextTimer()
        Me._GRUPPO04 = New ElriTor.PictureBoxPlusCheckedTextTimer()
        Me._GRUPPO02 = New ElriTor.PictureBoxPlusCheckedTextTimer()
        Me._GRUPPO01 = New ElriTor.PictureBoxPlusCheckedTextTimer()
        Me._panComandi.SuspendLayout()
        CType(Me._pbp_T07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T11_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T07_Check, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_T01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S05, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._CTRLTouch.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbp_S01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._GRUPPO01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '_panComandi
        Me._panComandi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._panComandi.Controls.Add(Me._pbp_T07)
        Me._panComandi.Controls.Add(Me._lblLED_OGGI)
        Me._panComandi.Controls.Add(Me._pbp_T09)
        Me._panComandi.Controls.Add(Me._pbp_T08)
        Me._panComandi.Controls.Add(Me._lblData)
        Me._panComandi.Controls.Add(Me._pbp_T11_Timer)
        Me._panComandi.Controls.Add(Me._pbp_T07_Check)
        Me._panComandi.Controls.Add(Me._pbp_T06)
        Me._panComandi.Controls.Add(Me._pbp_T05)
        Me._panComandi.Controls.Add(Me._pbp_T04)
        Me._panComandi.Controls.Add(Me._pbp_T03)
        Me._panComandi.Controls.Add(Me._pbp_T02)
        Me._panComandi.Controls.Add(Me._pbp_T01)
        Me._panComandi.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._panComandi.Location = New System.Drawing.Point(0, 0)
        Me._panComandi.Name = "_panComandi"
        Me._panComandi.Size = New System.Drawing.Size(1024, 80)
        Me._panComandi.TabIndex = 71
        '_lblLED_OGGI
        Me._lblLED_OGGI.BackColor = System.Drawing.Color.White
        Me._lblLED_OGGI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLED_OGGI.ForeColor = System.Drawing.Color.Blue
        Me._lblLED_OGGI.Location = New System.Drawing.Point(734, 52)
        Me._lblLED_OGGI.Name = "_lblLED_OGGI"
        Me._lblLED_OGGI.Size = New System.Drawing.Size(137, 17)
        Me._lblLED_OGGI.TabIndex = 1066
        Me._lblLED_OGGI.Text = "OGGI"
        Me._lblLED_OGGI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '_lblData
        Me._lblData.BackColor = System.Drawing.Color.Blue
        Me._lblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblData.ForeColor = System.Drawing.Color.White
        Me._lblData.Location = New System.Drawing.Point(731, 3)
        Me._lblData.Name = "_lblData"
        Me._lblData.Size = New System.Drawing.Size(143, 70)
        Me._lblData.TabIndex = 1065
        Me._lblData.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '_timerAggiorna
        Me._timerAggiorna.Interval = 1000
        'Label1
        Me.Label1.BackColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(363, 662)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 20)
        Me.Label1.TabIndex = 1063
        'Label2
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(389, 659)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 23)
        Me.Label2.TabIndex = 1064
        Me.Label2.Text = "PRENOTATO"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label3
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(389, 683)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 23)
        Me.Label3.TabIndex = 1066
        Me.Label3.Text = "IN RITARDO"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label4
        Me.Label4.BackColor = System.Drawing.Color.Fuchsia
        Me.Label4.Location = New System.Drawing.Point(363, 686)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 20)
        Me.Label4.TabIndex = 1065
        'Label5
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(389, 707)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 23)
        Me.Label5.TabIndex = 1068
        Me.Label5.Text = "OCCUPATO"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label6
        Me.Label6.BackColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(363, 710)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 20)
        Me.Label6.TabIndex = 1067
        'Label7
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(517, 683)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 23)
        Me.Label7.TabIndex = 1072
        Me.Label7.Text = "USCENTE"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label8
        Me.Label8.BackColor = System.Drawing.Color.Lime
        Me.Label8.Location = New System.Drawing.Point(491, 686)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 20)
        Me.Label8.TabIndex = 1071
        'Label9
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(517, 661)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(121, 20)
        Me.Label9.TabIndex = 1070
        Me.Label9.Text = "PRECONTO EMESSO"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label10
        Me.Label10.BackColor = System.Drawing.Color.Yellow
        Me.Label10.Location = New System.Drawing.Point(491, 662)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 20)
        Me.Label10.TabIndex = 1069
        '_lblTEST
        Me._lblTEST.BackColor = System.Drawing.Color.Lime
        Me._lblTEST.Location = New System.Drawing.Point(491, 710)
        Me._lblTEST.Name = "_lblTEST"
        Me._lblTEST.Size = New System.Drawing.Size(147, 20)
        Me._lblTEST.TabIndex = 1073
        Me._lblTEST.Visible = False
        '_pbp_T07
        Me._pbp_T07.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T07.CODE = ""
        Me._pbp_T07.DisableImage = Nothing
        Me._pbp_T07.Location = New System.Drawing.Point(439, 3)
        Me._pbp_T07.MouseClickImage = Nothing
        Me._pbp_T07.MouseHoverImage = Nothing
        Me._pbp_T07.Name = "_pbp_T07"
        Me._pbp_T07.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T07.TabIndex = 1068
        Me._pbp_T07.TabStop = False
        '_pbp_T09
        Me._pbp_T09.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T09.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T09.CODE = ""
        Me._pbp_T09.DisableImage = Nothing
        Me._pbp_T09.Location = New System.Drawing.Point(877, 3)
        Me._pbp_T09.MouseClickImage = Nothing
        Me._pbp_T09.MouseHoverImage = Nothing
        Me._pbp_T09.Name = "_pbp_T09"
        Me._pbp_T09.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T09.TabIndex = 1067
        Me._pbp_T09.TabStop = False
        '_pbp_T08
        Me._pbp_T08.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T08.CODE = ""
        Me._pbp_T08.DisableImage = Nothing
        Me._pbp_T08.Location = New System.Drawing.Point(658, 3)
        Me._pbp_T08.MouseClickImage = Nothing
        Me._pbp_T08.MouseHoverImage = Nothing
        Me._pbp_T08.Name = "_pbp_T08"
        Me._pbp_T08.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T08.TabIndex = 1066
        Me._pbp_T08.TabStop = False
        '_pbp_T11_Timer
        Me._pbp_T11_Timer.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T11_Timer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T11_Timer.CODE = ""
        Me._pbp_T11_Timer.DisableImage = Nothing
        Me._pbp_T11_Timer.Location = New System.Drawing.Point(551, 3)
        Me._pbp_T11_Timer.LONGCLICK = CType(2000, Long)
        Me._pbp_T11_Timer.MouseClickImage = Nothing
        Me._pbp_T11_Timer.MouseHoverImage = Nothing
        Me._pbp_T11_Timer.Name = "_pbp_T11_Timer"
        Me._pbp_T11_Timer.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T11_Timer.TabIndex = 1064
        Me._pbp_T11_Timer.TabStop = False
        '_pbp_T07_Check
        Me._pbp_T07_Check.A0_BackImage = Nothing
        Me._pbp_T07_Check.A1_BackImageCHECKED = Nothing
        Me._pbp_T07_Check.A2_MouseHoverImage = Nothing
        Me._pbp_T07_Check.A3_MouseHoverImageCHECKED = Nothing
        Me._pbp_T07_Check.A4_MouseClickImage = Nothing
        Me._pbp_T07_Check.A5_MouseClickImageCHECKED = Nothing
        Me._pbp_T07_Check.A6_DisableImage = Nothing
        Me._pbp_T07_Check.A7_DisableImageCHECKED = Nothing
        Me._pbp_T07_Check.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T07_Check.Checked = False
        Me._pbp_T07_Check.CODE = ""
        Me._pbp_T07_Check.Location = New System.Drawing.Point(950, 3)
        Me._pbp_T07_Check.Name = "_pbp_T07_Check"
        Me._pbp_T07_Check.SHIFTMODE = CType(1, Byte)
        Me._pbp_T07_Check.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T07_Check.TabIndex = 1063
        Me._pbp_T07_Check.TabStop = False
        '_pbp_T06
        Me._pbp_T06.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T06.CODE = ""
        Me._pbp_T06.DisableImage = Nothing
        Me._pbp_T06.Location = New System.Drawing.Point(366, 3)
        Me._pbp_T06.MouseClickImage = Nothing
        Me._pbp_T06.MouseHoverImage = Nothing
        Me._pbp_T06.Name = "_pbp_T06"
        Me._pbp_T06.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T06.TabIndex = 1054
        Me._pbp_T06.TabStop = False
        '_pbp_T05
        Me._pbp_T05.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T05.CODE = ""
        Me._pbp_T05.DisableImage = Nothing
        Me._pbp_T05.Location = New System.Drawing.Point(293, 3)
        Me._pbp_T05.MouseClickImage = Nothing
        Me._pbp_T05.MouseHoverImage = Nothing
        Me._pbp_T05.Name = "_pbp_T05"
        Me._pbp_T05.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T05.TabIndex = 1053
        Me._pbp_T05.TabStop = False
        '_pbp_T04
        Me._pbp_T04.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T04.CODE = ""
        Me._pbp_T04.DisableImage = Nothing
        Me._pbp_T04.Location = New System.Drawing.Point(220, 3)
        Me._pbp_T04.MouseClickImage = Nothing
        Me._pbp_T04.MouseHoverImage = Nothing
        Me._pbp_T04.Name = "_pbp_T04"
        Me._pbp_T04.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T04.TabIndex = 1052
        Me._pbp_T04.TabStop = False
        '_pbp_T03
        Me._pbp_T03.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T03.CODE = ""
        Me._pbp_T03.DisableImage = Nothing
        Me._pbp_T03.Location = New System.Drawing.Point(147, 3)
        Me._pbp_T03.MouseClickImage = Nothing
        Me._pbp_T03.MouseHoverImage = Nothing
        Me._pbp_T03.Name = "_pbp_T03"
        Me._pbp_T03.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T03.TabIndex = 1051
        Me._pbp_T03.TabStop = False
        '_pbp_T02
        Me._pbp_T02.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T02.CODE = ""
        Me._pbp_T02.DisableImage = Nothing
        Me._pbp_T02.Location = New System.Drawing.Point(74, 3)
        Me._pbp_T02.MouseClickImage = Nothing
        Me._pbp_T02.MouseHoverImage = Nothing
        Me._pbp_T02.Name = "_pbp_T02"
        Me._pbp_T02.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T02.TabIndex = 1050
        Me._pbp_T02.TabStop = False
        '_pbp_T01
        Me._pbp_T01.BackColor = System.Drawing.Color.Transparent
        Me._pbp_T01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_T01.CODE = ""
        Me._pbp_T01.DisableImage = Nothing
        Me._pbp_T01.Location = New System.Drawing.Point(1, 3)
        Me._pbp_T01.MouseClickImage = Nothing
        Me._pbp_T01.MouseHoverImage = Nothing
        Me._pbp_T01.Name = "_pbp_T01"
        Me._pbp_T01.Size = New System.Drawing.Size(70, 70)
        Me._pbp_T01.TabIndex = 1049
        Me._pbp_T01.TabStop = False
        '_pbp_S04
        Me._pbp_S04.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S04.CODE = ""
        Me._pbp_S04.DisableImage = Nothing
        Me._pbp_S04.Location = New System.Drawing.Point(804, 662)
        Me._pbp_S04.MouseClickImage = Nothing
        Me._pbp_S04.MouseHoverImage = Nothing
        Me._pbp_S04.Name = "_pbp_S04"
        Me._pbp_S04.Size = New System.Drawing.Size(70, 70)
        Me._pbp_S04.TabIndex = 1062
        Me._pbp_S04.TabStop = False
        '_pbp_S06
        Me._pbp_S06.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S06.CODE = ""
        Me._pbp_S06.DisableImage = Nothing
        Me._pbp_S06.Location = New System.Drawing.Point(950, 662)
        Me._pbp_S06.MouseClickImage = Nothing
        Me._pbp_S06.MouseHoverImage = Nothing
        Me._pbp_S06.Name = "_pbp_S06"
        Me._pbp_S06.Size = New System.Drawing.Size(70, 70)
        Me._pbp_S06.TabIndex = 1061
        Me._pbp_S06.TabStop = False
        '_pbp_S05
        Me._pbp_S05.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S05.CODE = ""
        Me._pbp_S05.DisableImage = Nothing
        Me._pbp_S05.Location = New System.Drawing.Point(877, 662)
        Me._pbp_S05.MouseClickImage = Nothing
        Me._pbp_S05.MouseHoverImage = Nothing
        Me._pbp_S05.Name = "_pbp_S05"
        Me._pbp_S05.Size = New System.Drawing.Size(70, 70)
        Me._pbp_S05.TabIndex = 1060
        Me._pbp_S05.TabStop = False
        '_CTRLTouch
        Me._CTRLTouch.Controls.Add(Me.PictureBox5)
        Me._CTRLTouch.Controls.Add(Me.PictureBox10)
        Me._CTRLTouch.Controls.Add(Me.PictureBox9)
        Me._CTRLTouch.Controls.Add(Me.PictureBox0)
        Me._CTRLTouch.Controls.Add(Me.PictureBox4)
        Me._CTRLTouch.Controls.Add(Me.PictureBox6)
        Me._CTRLTouch.Controls.Add(Me.PictureBox3)
        Me._CTRLTouch.Controls.Add(Me.PictureBox1)
        Me._CTRLTouch.Controls.Add(Me.PictureBox2)
        Me._CTRLTouch.Location = New System.Drawing.Point(5, 80)
        Me._CTRLTouch.MODALITAFUNZIONAMENTO = False
        Me._CTRLTouch.Name = "_CTRLTouch"
        Me._CTRLTouch.SELEZIONE_MULTIPLA_TRG = False
        Me._CTRLTouch.Size = New System.Drawing.Size(1012, 572)
        Me._CTRLTouch.TabIndex = 1
        Me._CTRLTouch.TEXTURE_CLOCK = Nothing
        Me._CTRLTouch.TEXTURE_SEDIA = Nothing
        Me._CTRLTouch.TEXTURE_TAVOLO_BLU = Nothing
        Me._CTRLTouch.TEXTURE_TAVOLO_GIALLO = Nothing
        Me._CTRLTouch.TEXTURE_TAVOLO_NEUTRO = Nothing
        Me._CTRLTouch.TEXTURE_TAVOLO_ROSSO = Nothing
        Me._CTRLTouch.TEXTURE_TAVOLO_VERDE = Nothing
        Me._CTRLTouch.TEXTURE_TAVOLO_VIOLA = Nothing
        'PictureBox5
        Me.PictureBox5.BackgroundImage = CType(resources.GetObject("PictureBox5.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox5.Location = New System.Drawing.Point(836, 30)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox5.TabIndex = 79
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Visible = False
        'PictureBox10
        Me.PictureBox10.BackgroundImage = CType(resources.GetObject("PictureBox10.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox10.Location = New System.Drawing.Point(942, 30)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox10.TabIndex = 78
        Me.PictureBox10.TabStop = False
        Me.PictureBox10.Visible = False
        'PictureBox9
        Me.PictureBox9.BackgroundImage = CType(resources.GetObject("PictureBox9.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox9.Location = New System.Drawing.Point(916, 30)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox9.TabIndex = 77
        Me.PictureBox9.TabStop = False
        Me.PictureBox9.Visible = False
        'PictureBox0
        Me.PictureBox0.BackgroundImage = CType(resources.GetObject("PictureBox0.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox0.Location = New System.Drawing.Point(703, 30)
        Me.PictureBox0.Name = "PictureBox0"
        Me.PictureBox0.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox0.TabIndex = 71
        Me.PictureBox0.TabStop = False
        Me.PictureBox0.Visible = False
        'PictureBox4
        Me.PictureBox4.BackgroundImage = CType(resources.GetObject("PictureBox4.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox4.Location = New System.Drawing.Point(810, 30)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox4.TabIndex = 76
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Visible = False
        'PictureBox6
        Me.PictureBox6.BackgroundImage = CType(resources.GetObject("PictureBox6.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox6.Location = New System.Drawing.Point(890, 30)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox6.TabIndex = 72
        Me.PictureBox6.TabStop = False
        Me.PictureBox6.Visible = False
        'PictureBox3
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox3.Location = New System.Drawing.Point(781, 30)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox3.TabIndex = 75
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        'PictureBox1
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(729, 30)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.TabIndex = 73
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        'PictureBox2
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Location = New System.Drawing.Point(755, 30)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox2.TabIndex = 74
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '_GRUPPO03
        Me._GRUPPO03.A0_BackImage = CType(resources.GetObject("_GRUPPO03.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO03.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO03.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO03.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO03.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO03.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO03.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO03.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO03.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO03.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO03.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO03.A6_DisableImage = CType(resources.GetObject("_GRUPPO03.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO03.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO03.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO03.A8_TESTO = ""
        Me._GRUPPO03.A9_TESTOCHECKED = ""
        Me._GRUPPO03.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO03.BackgroundImage = CType(resources.GetObject("_GRUPPO03.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO03.Checked = False
        Me._GRUPPO03.CODE = ""
        Me._GRUPPO03.Location = New System.Drawing.Point(86, 661)
        Me._GRUPPO03.LONGCLICK = CType(2000, Long)
        Me._GRUPPO03.Name = "_GRUPPO03"
        Me._GRUPPO03.SHIFTMODE = CType(0, Byte)
        Me._GRUPPO03.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO03.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO03.T2_FONTAUTOSIZE = True
        Me._GRUPPO03.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO03.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO03.T5_BORDOTESTO = False
        Me._GRUPPO03.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO03.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO03.TabIndex = 55
        Me._GRUPPO03.TabStop = False
        '_pbp_S03
        Me._pbp_S03.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S03.CODE = ""
        Me._pbp_S03.DisableImage = Nothing
        Me._pbp_S03.Location = New System.Drawing.Point(731, 699)
        Me._pbp_S03.MouseClickImage = Nothing
        Me._pbp_S03.MouseHoverImage = Nothing
        Me._pbp_S03.Name = "_pbp_S03"
        Me._pbp_S03.Size = New System.Drawing.Size(70, 33)
        Me._pbp_S03.TabIndex = 1058
        Me._pbp_S03.TabStop = False
        '_pbp_S02
        Me._pbp_S02.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S02.CODE = ""
        Me._pbp_S02.DisableImage = Nothing
        Me._pbp_S02.Location = New System.Drawing.Point(731, 662)
        Me._pbp_S02.MouseClickImage = Nothing
        Me._pbp_S02.MouseHoverImage = Nothing
        Me._pbp_S02.Name = "_pbp_S02"
        Me._pbp_S02.Size = New System.Drawing.Size(70, 33)
        Me._pbp_S02.TabIndex = 1057
        Me._pbp_S02.TabStop = False
        '_pbp_S01
        Me._pbp_S01.BackColor = System.Drawing.Color.Transparent
        Me._pbp_S01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pbp_S01.CODE = ""
        Me._pbp_S01.DisableImage = Nothing
        Me._pbp_S01.Location = New System.Drawing.Point(658, 662)
        Me._pbp_S01.MouseClickImage = Nothing
        Me._pbp_S01.MouseHoverImage = Nothing
        Me._pbp_S01.Name = "_pbp_S01"
        Me._pbp_S01.Size = New System.Drawing.Size(70, 70)
        Me._pbp_S01.TabIndex = 1056
        Me._pbp_S01.TabStop = False
        '_GRUPPO08
        Me._GRUPPO08.A0_BackImage = CType(resources.GetObject("_GRUPPO08.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO08.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO08.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO08.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO08.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO08.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO08.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO08.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO08.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO08.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO08.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO08.A6_DisableImage = CType(resources.GetObject("_GRUPPO08.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO08.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO08.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO08.A8_TESTO = ""
        Me._GRUPPO08.A9_TESTOCHECKED = ""
        Me._GRUPPO08.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO08.BackgroundImage = CType(resources.GetObject("_GRUPPO08.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO08.Checked = False
        Me._GRUPPO08.CODE = ""
        Me._GRUPPO08.Location = New System.Drawing.Point(248, 698)
        Me._GRUPPO08.LONGCLICK = CType(2000, Long)
        Me._GRUPPO08.Name = "_GRUPPO08"
        Me._GRUPPO08.SHIFTMODE = CType(0, Byte)
        Me._GRUPPO08.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO08.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO08.T2_FONTAUTOSIZE = True
        Me._GRUPPO08.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO08.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO08.T5_BORDOTESTO = False
        Me._GRUPPO08.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO08.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO08.TabIndex = 60
        Me._GRUPPO08.TabStop = False
        '_GRUPPO07
        Me._GRUPPO07.A0_BackImage = CType(resources.GetObject("_GRUPPO07.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO07.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO07.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO07.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO07.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO07.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO07.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO07.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO07.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO07.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO07.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO07.A6_DisableImage = CType(resources.GetObject("_GRUPPO07.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO07.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO07.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO07.A8_TESTO = ""
        Me._GRUPPO07.A9_TESTOCHECKED = ""
        Me._GRUPPO07.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO07.BackgroundImage = CType(resources.GetObject("_GRUPPO07.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO07.Checked = False
        Me._GRUPPO07.CODE = ""
        Me._GRUPPO07.Location = New System.Drawing.Point(248, 661)
        Me._GRUPPO07.LONGCLICK = CType(2000, Long)
        Me._GRUPPO07.Name = "_GRUPPO07"
        Me._GRUPPO07.SHIFTMODE = CType(0, Byte)
        Me._GRUPPO07.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO07.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO07.T2_FONTAUTOSIZE = True
        Me._GRUPPO07.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO07.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO07.T5_BORDOTESTO = False
        Me._GRUPPO07.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO07.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO07.TabIndex = 59
        Me._GRUPPO07.TabStop = False
        '_GRUPPO06
        Me._GRUPPO06.A0_BackImage = CType(resources.GetObject("_GRUPPO06.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO06.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO06.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO06.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO06.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO06.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO06.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO06.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO06.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO06.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO06.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO06.A6_DisableImage = CType(resources.GetObject("_GRUPPO06.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO06.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO06.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO06.A8_TESTO = ""
        Me._GRUPPO06.A9_TESTOCHECKED = ""
        Me._GRUPPO06.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO06.BackgroundImage = CType(resources.GetObject("_GRUPPO06.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO06.Checked = False
        Me._GRUPPO06.CODE = ""
        Me._GRUPPO06.Location = New System.Drawing.Point(167, 698)
        Me._GRUPPO06.LONGCLICK = CType(2000, Long)
        Me._GRUPPO06.Name = "_GRUPPO06"
        Me._GRUPPO06.SHIFTMODE = CType(0, Byte)
        Me._GRUPPO06.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO06.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO06.T2_FONTAUTOSIZE = True
        Me._GRUPPO06.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO06.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO06.T5_BORDOTESTO = False
        Me._GRUPPO06.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO06.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO06.TabIndex = 58
        Me._GRUPPO06.TabStop = False
        '_GRUPPO05
        Me._GRUPPO05.A0_BackImage = CType(resources.GetObject("_GRUPPO05.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO05.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO05.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO05.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO05.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO05.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO05.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO05.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO05.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO05.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO05.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO05.A6_DisableImage = CType(resources.GetObject("_GRUPPO05.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO05.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO05.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO05.A8_TESTO = ""
        Me._GRUPPO05.A9_TESTOCHECKED = ""
        Me._GRUPPO05.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO05.BackgroundImage = CType(resources.GetObject("_GRUPPO05.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO05.Checked = False
        Me._GRUPPO05.CODE = ""
        Me._GRUPPO05.Location = New System.Drawing.Point(167, 661)
        Me._GRUPPO05.LONGCLICK = CType(2000, Long)
        Me._GRUPPO05.Name = "_GRUPPO05"
        Me._GRUPPO05.SHIFTMODE = CType(0, Byte)
        Me._GRUPPO05.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO05.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO05.T2_FONTAUTOSIZE = True
        Me._GRUPPO05.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO05.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO05.T5_BORDOTESTO = False
        Me._GRUPPO05.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO05.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO05.TabIndex = 57
        Me._GRUPPO05.TabStop = False
        '_GRUPPO04
        Me._GRUPPO04.A0_BackImage = CType(resources.GetObject("_GRUPPO04.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO04.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO04.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO04.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO04.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO04.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO04.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO04.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO04.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO04.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO04.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO04.A6_DisableImage = CType(resources.GetObject("_GRUPPO04.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO04.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO04.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO04.A8_TESTO = ""
        Me._GRUPPO04.A9_TESTOCHECKED = ""
        Me._GRUPPO04.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO04.BackgroundImage = CType(resources.GetObject("_GRUPPO04.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO04.Checked = False
        Me._GRUPPO04.CODE = ""
        Me._GRUPPO04.Location = New System.Drawing.Point(86, 698)
        Me._GRUPPO04.LONGCLICK = CType(2000, Long)
        Me._GRUPPO04.Name = "_GRUPPO04"
        Me._GRUPPO04.SHIFTMODE = CType(0, Byte)
        Me._GRUPPO04.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO04.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO04.T2_FONTAUTOSIZE = True
        Me._GRUPPO04.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO04.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO04.T5_BORDOTESTO = False
        Me._GRUPPO04.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO04.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO04.TabIndex = 56
        Me._GRUPPO04.TabStop = False
        '_GRUPPO02
        Me._GRUPPO02.A0_BackImage = CType(resources.GetObject("_GRUPPO02.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO02.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO02.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO02.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO02.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO02.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO02.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO02.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO02.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO02.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO02.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO02.A6_DisableImage = CType(resources.GetObject("_GRUPPO02.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO02.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO02.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO02.A8_TESTO = ""
        Me._GRUPPO02.A9_TESTOCHECKED = ""
        Me._GRUPPO02.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO02.BackgroundImage = CType(resources.GetObject("_GRUPPO02.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO02.Checked = False
        Me._GRUPPO02.CODE = ""
        Me._GRUPPO02.Location = New System.Drawing.Point(5, 698)
        Me._GRUPPO02.LONGCLICK = CType(2000, Long)
        Me._GRUPPO02.Name = "_GRUPPO02"
        Me._GRUPPO02.SHIFTMODE = CType(0, Byte)
        Me._GRUPPO02.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO02.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO02.T2_FONTAUTOSIZE = True
        Me._GRUPPO02.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO02.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO02.T5_BORDOTESTO = False
        Me._GRUPPO02.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO02.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO02.TabIndex = 54
        Me._GRUPPO02.TabStop = False
        '_GRUPPO01
        Me._GRUPPO01.A0_BackImage = CType(resources.GetObject("_GRUPPO01.A0_BackImage"), System.Drawing.Image)
        Me._GRUPPO01.A1_BackImageCHECKED = CType(resources.GetObject("_GRUPPO01.A1_BackImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO01.A2_MouseHoverImage = CType(resources.GetObject("_GRUPPO01.A2_MouseHoverImage"), System.Drawing.Image)
        Me._GRUPPO01.A3_MouseHoverImageCHECKED = CType(resources.GetObject("_GRUPPO01.A3_MouseHoverImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO01.A4_MouseClickImage = CType(resources.GetObject("_GRUPPO01.A4_MouseClickImage"), System.Drawing.Image)
        Me._GRUPPO01.A5_MouseClickImageCHECKED = CType(resources.GetObject("_GRUPPO01.A5_MouseClickImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO01.A6_DisableImage = CType(resources.GetObject("_GRUPPO01.A6_DisableImage"), System.Drawing.Image)
        Me._GRUPPO01.A7_DisableImageCHECKED = CType(resources.GetObject("_GRUPPO01.A7_DisableImageCHECKED"), System.Drawing.Image)
        Me._GRUPPO01.A8_TESTO = ""
        Me._GRUPPO01.A9_TESTOCHECKED = ""
        Me._GRUPPO01.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._GRUPPO01.BackgroundImage = CType(resources.GetObject("_GRUPPO01.BackgroundImage"), System.Drawing.Image)
        Me._GRUPPO01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._GRUPPO01.Checked = False
        Me._GRUPPO01.CODE = ""
        Me._GRUPPO01.Location = New System.Drawing.Point(5, 661)
        Me._GRUPPO01.LONGCLICK = CType(2000, Long)
        Me._GRUPPO01.Name = "_GRUPPO01"
        Me._GRUPPO01.SHIFTMODE = CType(0, Byte)
        Me._GRUPPO01.Size = New System.Drawing.Size(75, 34)
        Me._GRUPPO01.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._GRUPPO01.T2_FONTAUTOSIZE = True
        Me._GRUPPO01.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO01.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO01.T5_BORDOTESTO = False
        Me._GRUPPO01.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GRUPPO01.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._GRUPPO01.TabIndex = 53
        Me._GRUPPO01.TabStop = False
        'A180_MapTouch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Controls.Add(Me._lblTEST)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._panComandi)
        Me.Controls.Add(Me._pbp_S04)
        Me.Controls.Add(Me._pbp_S06)
        Me.Controls.Add(Me._pbp_S05)
        Me.Controls.Add(Me._CTRLTouch)
        Me.Controls.Add(Me._GRUPPO03)
        Me.Controls.Add(Me._pbp_S03)
        Me.Controls.Add(Me._pbp_S02)
        Me.Controls.Add(Me._pbp_S01)
        Me.Controls.Add(Me._GRUPPO08)
        Me.Controls.Add(Me._GRUPPO07)
        Me.Controls.Add(Me._GRUPPO06)
        Me.Controls.Add(Me._GRUPPO05)
        Me.Controls.Add(Me._GRUPPO04)
        Me.Controls.Add(Me._GRUPPO02)
        Me.Controls.Add(Me._GRUPPO01)
        Me.Name = NOMEFORM
        Me.Size = New System.Drawing.Size(1024, 740)
        Me._panComandi.ResumeLayout(False)
        CType(Me._pbp_T07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T11_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T07_Check, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_T01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S05, System.ComponentModel.ISupportInitialize).EndInit()
        Me._CTRLTouch.ResumeLayout(False)
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbp_S01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._GRUPPO01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
