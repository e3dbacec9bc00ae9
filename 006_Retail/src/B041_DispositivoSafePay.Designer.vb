<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B041_DispositivoSafePay
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _lblOUTPUT As System.Windows.Forms.Label
    Friend WithEvents _lsbMsg As System.Windows.Forms.ListBox
    Friend WithEvents _lbl_DepositAmount As System.Windows.Forms.Label
    Friend WithEvents _btnCambioMoneta As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents _btn_CCC_OpenCover As System.Windows.Forms.Button
    Friend WithEvents _btnCARICOSafePay As System.Windows.Forms.Button
    Friend WithEvents _btnPRELIEVOSafePay As System.Windows.Forms.Button
    Friend WithEvents _btnUSCITACONTANTE As System.Windows.Forms.Button
    Friend WithEvents _btnINGRESSOCONTANTE As System.Windows.Forms.Button
    Friend WithEvents _btn_CCC_SetCassetteState As System.Windows.Forms.Button
    Friend WithEvents _btn_CCC_GetCashCount As System.Windows.Forms.Button
    Friend WithEvents _btn_CCC_NoteTransfer As System.Windows.Forms.Button
    Friend WithEvents _lblERR As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B041_DispositivoSafePay))
        Me._btnChiudi = New System.Windows.Forms.Button
        Me._lblOUTPUT = New System.Windows.Forms.Label
        Me._lsbMsg = New System.Windows.Forms.ListBox
        Me._lbl_DepositAmount = New System.Windows.Forms.Label
        Me._btnCambioMoneta = New System.Windows.Forms.Button
        Me._btn_CCC_OpenCover = New System.Windows.Forms.Button
        Me._btnCARICOSafePay = New System.Windows.Forms.Button
        Me._btnPRELIEVOSafePay = New System.Windows.Forms.Button
        Me._btnUSCITACONTANTE = New System.Windows.Forms.Button
        Me._btnINGRESSOCONTANTE = New System.Windows.Forms.Button
        Me._btn_CCC_SetCassetteState = New System.Windows.Forms.Button
        Me._btn_CCC_GetCashCount = New System.Windows.Forms.Button
        Me._btn_CCC_NoteTransfer = New System.Windows.Forms.Button
        Me._lblERR = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(573, 336)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me._btnChiudi.TabIndex = 6
        Me._btnChiudi.Text = "CHIUDI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_lblOUTPUT
        '
        Me._lblOUTPUT.BackColor = System.Drawing.Color.White
        Me._lblOUTPUT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblOUTPUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOUTPUT.ForeColor = System.Drawing.Color.Black
        Me._lblOUTPUT.Location = New System.Drawing.Point(12, 314)
        Me._lblOUTPUT.Name = "_lblOUTPUT"
        Me._lblOUTPUT.Size = New System.Drawing.Size(538, 62)
        Me._lblOUTPUT.TabIndex = 79
        Me._lblOUTPUT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._lblOUTPUT.Visible = False
        '
        '_lsbMsg
        '
        Me._lsbMsg.BackColor = System.Drawing.Color.White
        Me._lsbMsg.ForeColor = System.Drawing.Color.Black
        Me._lsbMsg.FormattingEnabled = True
        Me._lsbMsg.Location = New System.Drawing.Point(356, 74)
        Me._lsbMsg.Name = "_lsbMsg"
        Me._lsbMsg.Size = New System.Drawing.Size(297, 225)
        Me._lsbMsg.TabIndex = 74
        '
        '_lbl_DepositAmount
        '
        Me._lbl_DepositAmount.BackColor = System.Drawing.Color.Blue
        Me._lbl_DepositAmount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_DepositAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._lbl_DepositAmount.ForeColor = System.Drawing.Color.White
        Me._lbl_DepositAmount.Location = New System.Drawing.Point(356, 9)
        Me._lbl_DepositAmount.Name = "_lbl_DepositAmount"
        Me._lbl_DepositAmount.Size = New System.Drawing.Size(297, 41)
        Me._lbl_DepositAmount.TabIndex = 69
        Me._lbl_DepositAmount.Text = "SafePay"
        Me._lbl_DepositAmount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnCambioMoneta
        '
        Me._btnCambioMoneta.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._btnCambioMoneta.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCambioMoneta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnCambioMoneta.Location = New System.Drawing.Point(12, 167)
        Me._btnCambioMoneta.Name = "_btnCambioMoneta"
        Me._btnCambioMoneta.Size = New System.Drawing.Size(160, 40)
        Me._btnCambioMoneta.TabIndex = 80
        Me._btnCambioMoneta.Text = "CAMBIO MONETA"
        Me._btnCambioMoneta.UseVisualStyleBackColor = False
        '
        '_btn_CCC_OpenCover
        '
        Me._btn_CCC_OpenCover.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn_CCC_OpenCover.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn_CCC_OpenCover.ForeColor = System.Drawing.Color.Blue
        Me._btn_CCC_OpenCover.Location = New System.Drawing.Point(12, 213)
        Me._btn_CCC_OpenCover.Name = "_btn_CCC_OpenCover"
        Me._btn_CCC_OpenCover.Size = New System.Drawing.Size(160, 40)
        Me._btn_CCC_OpenCover.TabIndex = 82
        Me._btn_CCC_OpenCover.Text = "APERTURA COPERCHIO"
        Me._btn_CCC_OpenCover.UseVisualStyleBackColor = False
        '
        '_btnCARICOSafePay
        '
        Me._btnCARICOSafePay.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnCARICOSafePay.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCARICOSafePay.ForeColor = System.Drawing.Color.Maroon
        Me._btnCARICOSafePay.Location = New System.Drawing.Point(181, 120)
        Me._btnCARICOSafePay.Name = "_btnCARICOSafePay"
        Me._btnCARICOSafePay.Size = New System.Drawing.Size(160, 40)
        Me._btnCARICOSafePay.TabIndex = 84
        Me._btnCARICOSafePay.Text = "CARICO SafePay"
        Me._btnCARICOSafePay.UseVisualStyleBackColor = False
        '
        '_btnPRELIEVOSafePay
        '
        Me._btnPRELIEVOSafePay.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnPRELIEVOSafePay.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnPRELIEVOSafePay.ForeColor = System.Drawing.Color.Maroon
        Me._btnPRELIEVOSafePay.Location = New System.Drawing.Point(12, 120)
        Me._btnPRELIEVOSafePay.Name = "_btnPRELIEVOSafePay"
        Me._btnPRELIEVOSafePay.Size = New System.Drawing.Size(160, 40)
        Me._btnPRELIEVOSafePay.TabIndex = 83
        Me._btnPRELIEVOSafePay.Text = "PRELIEVO SafePay"
        Me._btnPRELIEVOSafePay.UseVisualStyleBackColor = False
        '
        '_btnUSCITACONTANTE
        '
        Me._btnUSCITACONTANTE.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnUSCITACONTANTE.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnUSCITACONTANTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnUSCITACONTANTE.Location = New System.Drawing.Point(12, 74)
        Me._btnUSCITACONTANTE.Name = "_btnUSCITACONTANTE"
        Me._btnUSCITACONTANTE.Size = New System.Drawing.Size(160, 40)
        Me._btnUSCITACONTANTE.TabIndex = 86
        Me._btnUSCITACONTANTE.Text = "EMISSIONE CONTANTE"
        Me._btnUSCITACONTANTE.UseVisualStyleBackColor = False
        '
        '_btnINGRESSOCONTANTE
        '
        Me._btnINGRESSOCONTANTE.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnINGRESSOCONTANTE.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnINGRESSOCONTANTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnINGRESSOCONTANTE.Location = New System.Drawing.Point(181, 74)
        Me._btnINGRESSOCONTANTE.Name = "_btnINGRESSOCONTANTE"
        Me._btnINGRESSOCONTANTE.Size = New System.Drawing.Size(160, 40)
        Me._btnINGRESSOCONTANTE.TabIndex = 85
        Me._btnINGRESSOCONTANTE.Text = "CARICO CONTANTE"
        Me._btnINGRESSOCONTANTE.UseVisualStyleBackColor = False
        '
        '_btn_CCC_SetCassetteState
        '
        Me._btn_CCC_SetCassetteState.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn_CCC_SetCassetteState.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn_CCC_SetCassetteState.ForeColor = System.Drawing.Color.Blue
        Me._btn_CCC_SetCassetteState.Location = New System.Drawing.Point(181, 213)
        Me._btn_CCC_SetCassetteState.Name = "_btn_CCC_SetCassetteState"
        Me._btn_CCC_SetCassetteState.Size = New System.Drawing.Size(160, 40)
        Me._btn_CCC_SetCassetteState.TabIndex = 87
        Me._btn_CCC_SetCassetteState.Text = "RILASCIO CASSETTO"
        Me._btn_CCC_SetCassetteState.UseVisualStyleBackColor = False
        '
        '_btn_CCC_GetCashCount
        '
        Me._btn_CCC_GetCashCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._btn_CCC_GetCashCount.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn_CCC_GetCashCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btn_CCC_GetCashCount.Location = New System.Drawing.Point(181, 167)
        Me._btn_CCC_GetCashCount.Name = "_btn_CCC_GetCashCount"
        Me._btn_CCC_GetCashCount.Size = New System.Drawing.Size(160, 40)
        Me._btn_CCC_GetCashCount.TabIndex = 88
        Me._btn_CCC_GetCashCount.Text = "TOTALI"
        Me._btn_CCC_GetCashCount.UseVisualStyleBackColor = False
        '
        '_btn_CCC_NoteTransfer
        '
        Me._btn_CCC_NoteTransfer.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn_CCC_NoteTransfer.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn_CCC_NoteTransfer.ForeColor = System.Drawing.Color.Blue
        Me._btn_CCC_NoteTransfer.Location = New System.Drawing.Point(12, 259)
        Me._btn_CCC_NoteTransfer.Name = "_btn_CCC_NoteTransfer"
        Me._btn_CCC_NoteTransfer.Size = New System.Drawing.Size(329, 40)
        Me._btn_CCC_NoteTransfer.TabIndex = 89
        Me._btn_CCC_NoteTransfer.Text = "TRASFERIMENTO FONDI SU CASSETTO"
        Me._btn_CCC_NoteTransfer.UseVisualStyleBackColor = False
        '
        '_lblERR
        '
        Me._lblERR.BackColor = System.Drawing.Color.Red
        Me._lblERR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblERR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblERR.ForeColor = System.Drawing.Color.White
        Me._lblERR.Location = New System.Drawing.Point(238, 13)
        Me._lblERR.Name = "_lblERR"
        Me._lblERR.Size = New System.Drawing.Size(80, 32)
        Me._lblERR.TabIndex = 90
        Me._lblERR.Text = "00"
        Me._lblERR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblERR.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(12, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(196, 41)
        Me.PictureBox1.TabIndex = 81
        Me.PictureBox1.TabStop = False
        '
        'B041_DispositivoSafePay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(666, 388)
        Me.Controls.Add(Me._lblERR)
        Me.Controls.Add(Me._lblOUTPUT)
        Me.Controls.Add(Me._btn_CCC_NoteTransfer)
        Me.Controls.Add(Me._btn_CCC_GetCashCount)
        Me.Controls.Add(Me._btn_CCC_SetCassetteState)
        Me.Controls.Add(Me._btnUSCITACONTANTE)
        Me.Controls.Add(Me._btnINGRESSOCONTANTE)
        Me.Controls.Add(Me._btnCARICOSafePay)
        Me.Controls.Add(Me._btnPRELIEVOSafePay)
        Me.Controls.Add(Me._btn_CCC_OpenCover)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me._btnCambioMoneta)
        Me.Controls.Add(Me._lsbMsg)
        Me.Controls.Add(Me._lbl_DepositAmount)
        Me.Controls.Add(Me._btnChiudi)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "B041_DispositivoSafePay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
