<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class miniPlanning
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Me.components = New System.ComponentModel.Container
        Me._pb01 = New System.Windows.Forms.PictureBox
        Me._pb02 = New System.Windows.Forms.PictureBox
        Me._pb03 = New System.Windows.Forms.PictureBox
        Me._pb04 = New System.Windows.Forms.PictureBox
        Me._pb05 = New System.Windows.Forms.PictureBox
        Me._pb06 = New System.Windows.Forms.PictureBox
        Me._pb07 = New System.Windows.Forms.PictureBox
        Me._pb08 = New System.Windows.Forms.PictureBox
        Me._pb09 = New System.Windows.Forms.PictureBox
        Me._pb10 = New System.Windows.Forms.PictureBox
        Me._pb11 = New System.Windows.Forms.PictureBox
        Me._pb12 = New System.Windows.Forms.PictureBox
        Me._pb13 = New System.Windows.Forms.PictureBox
        Me._pb14 = New System.Windows.Forms.PictureBox
        Me._pb15 = New System.Windows.Forms.PictureBox
        Me._pb16 = New System.Windows.Forms.PictureBox
        Me._pb17 = New System.Windows.Forms.PictureBox
        Me._pb18 = New System.Windows.Forms.PictureBox
        Me._pb19 = New System.Windows.Forms.PictureBox
        Me._pb20 = New System.Windows.Forms.PictureBox
        Me._pb21 = New System.Windows.Forms.PictureBox
        Me._pb22 = New System.Windows.Forms.PictureBox
        Me._pb23 = New System.Windows.Forms.PictureBox
        Me._pb24 = New System.Windows.Forms.PictureBox
        Me._pb25 = New System.Windows.Forms.PictureBox
        Me._pb26 = New System.Windows.Forms.PictureBox
        Me._pb27 = New System.Windows.Forms.PictureBox
        Me._pb28 = New System.Windows.Forms.PictureBox
        Me._pb29 = New System.Windows.Forms.PictureBox
        Me._pb30 = New System.Windows.Forms.PictureBox
        Me._pb31 = New System.Windows.Forms.PictureBox
        Me._panOps = New System.Windows.Forms.Panel
        Me._bnNextMonth = New System.Windows.Forms.Button
        Me._bnPrevMonth = New System.Windows.Forms.Button
        Me._lblMese = New System.Windows.Forms.Label
        Me.orologio = New System.Windows.Forms.Timer(Me.components)
        CType(Me._pb01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pb31, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._panOps.SuspendLayout()
        Me.SuspendLayout()
        '
        '_pb01
        '
        Me._pb01.BackColor = System.Drawing.SystemColors.Control
        Me._pb01.Location = New System.Drawing.Point(0, 0)
        Me._pb01.Name = "_pb01"
        Me._pb01.Size = New System.Drawing.Size(23, 23)
        Me._pb01.TabIndex = 0
        Me._pb01.TabStop = False
        '
        '_pb02
        '
        Me._pb02.Location = New System.Drawing.Point(23, 0)
        Me._pb02.Name = "_pb02"
        Me._pb02.Size = New System.Drawing.Size(23, 23)
        Me._pb02.TabIndex = 1
        Me._pb02.TabStop = False
        '
        '_pb03
        '
        Me._pb03.Location = New System.Drawing.Point(46, 0)
        Me._pb03.Name = "_pb03"
        Me._pb03.Size = New System.Drawing.Size(23, 23)
        Me._pb03.TabIndex = 2
        Me._pb03.TabStop = False
        '
        '_pb04
        '
        Me._pb04.Location = New System.Drawing.Point(69, 0)
        Me._pb04.Name = "_pb04"
        Me._pb04.Size = New System.Drawing.Size(23, 23)
        Me._pb04.TabIndex = 3
        Me._pb04.TabStop = False
        '
        '_pb05
        '
        Me._pb05.Location = New System.Drawing.Point(92, 0)
        Me._pb05.Name = "_pb05"
        Me._pb05.Size = New System.Drawing.Size(23, 23)
        Me._pb05.TabIndex = 4
        Me._pb05.TabStop = False
        '
        '_pb06
        '
        Me._pb06.Location = New System.Drawing.Point(115, 0)
        Me._pb06.Name = "_pb06"
        Me._pb06.Size = New System.Drawing.Size(23, 23)
        Me._pb06.TabIndex = 5
        Me._pb06.TabStop = False
        '
        '_pb07
        '
        Me._pb07.Location = New System.Drawing.Point(138, 0)
        Me._pb07.Name = "_pb07"
        Me._pb07.Size = New System.Drawing.Size(23, 23)
        Me._pb07.TabIndex = 6
        Me._pb07.TabStop = False
        '
        '_pb08
        '
        Me._pb08.Location = New System.Drawing.Point(0, 23)
        Me._pb08.Name = "_pb08"
        Me._pb08.Size = New System.Drawing.Size(23, 23)
        Me._pb08.TabIndex = 7
        Me._pb08.TabStop = False
        '
        '_pb09
        '
        Me._pb09.Location = New System.Drawing.Point(23, 23)
        Me._pb09.Name = "_pb09"
        Me._pb09.Size = New System.Drawing.Size(23, 23)
        Me._pb09.TabIndex = 8
        Me._pb09.TabStop = False
        '
        '_pb10
        '
        Me._pb10.Location = New System.Drawing.Point(46, 23)
        Me._pb10.Name = "_pb10"
        Me._pb10.Size = New System.Drawing.Size(23, 23)
        Me._pb10.TabIndex = 9
        Me._pb10.TabStop = False
        '
        '_pb11
        '
        Me._pb11.Location = New System.Drawing.Point(69, 23)
        Me._pb11.Name = "_pb11"
        Me._pb11.Size = New System.Drawing.Size(23, 23)
        Me._pb11.TabIndex = 10
        Me._pb11.TabStop = False
        '
        '_pb12
        '
        Me._pb12.Location = New System.Drawing.Point(92, 23)
        Me._pb12.Name = "_pb12"
        Me._pb12.Size = New System.Drawing.Size(23, 23)
        Me._pb12.TabIndex = 11
        Me._pb12.TabStop = False
        '
        '_pb13
        '
        Me._pb13.Location = New System.Drawing.Point(115, 23)
        Me._pb13.Name = "_pb13"
        Me._pb13.Size = New System.Drawing.Size(23, 23)
        Me._pb13.TabIndex = 12
        Me._pb13.TabStop = False
        '
        '_pb14
        '
        Me._pb14.Location = New System.Drawing.Point(138, 23)
        Me._pb14.Name = "_pb14"
        Me._pb14.Size = New System.Drawing.Size(23, 23)
        Me._pb14.TabIndex = 13
        Me._pb14.TabStop = False
        '
        '_pb15
        '
        Me._pb15.Location = New System.Drawing.Point(0, 46)
        Me._pb15.Name = "_pb15"
        Me._pb15.Size = New System.Drawing.Size(23, 23)
        Me._pb15.TabIndex = 14
        Me._pb15.TabStop = False
        '
        '_pb16
        '
        Me._pb16.Location = New System.Drawing.Point(23, 46)
        Me._pb16.Name = "_pb16"
        Me._pb16.Size = New System.Drawing.Size(23, 23)
        Me._pb16.TabIndex = 15
        Me._pb16.TabStop = False
        '
        '_pb17
        '
        Me._pb17.Location = New System.Drawing.Point(46, 46)
        Me._pb17.Name = "_pb17"
        Me._pb17.Size = New System.Drawing.Size(23, 23)
        Me._pb17.TabIndex = 16
        Me._pb17.TabStop = False
        '
        '_pb18
        '
        Me._pb18.Location = New System.Drawing.Point(69, 46)
        Me._pb18.Name = "_pb18"
        Me._pb18.Size = New System.Drawing.Size(23, 23)
        Me._pb18.TabIndex = 17
        Me._pb18.TabStop = False
        '
        '_pb19
        '
        Me._pb19.Location = New System.Drawing.Point(92, 46)
        Me._pb19.Name = "_pb19"
        Me._pb19.Size = New System.Drawing.Size(23, 23)
        Me._pb19.TabIndex = 18
        Me._pb19.TabStop = False
        '
        '_pb20
        '
        Me._pb20.Location = New System.Drawing.Point(115, 46)
        Me._pb20.Name = "_pb20"
        Me._pb20.Size = New System.Drawing.Size(23, 23)
        Me._pb20.TabIndex = 19
        Me._pb20.TabStop = False
        '
        '_pb21
        '
        Me._pb21.Location = New System.Drawing.Point(138, 46)
        Me._pb21.Name = "_pb21"
        Me._pb21.Size = New System.Drawing.Size(23, 23)
        Me._pb21.TabIndex = 20
        Me._pb21.TabStop = False
        '
        '_pb22
        '
        Me._pb22.Location = New System.Drawing.Point(0, 69)
        Me._pb22.Name = "_pb22"
        Me._pb22.Size = New System.Drawing.Size(23, 23)
        Me._pb22.TabIndex = 21
        Me._pb22.TabStop = False
        '
        '_pb23
        '
        Me._pb23.Location = New System.Drawing.Point(23, 69)
        Me._pb23.Name = "_pb23"
        Me._pb23.Size = New System.Drawing.Size(23, 23)
        Me._pb23.TabIndex = 22
        Me._pb23.TabStop = False
        '
        '_pb24
        '
        Me._pb24.Location = New System.Drawing.Point(46, 69)
        Me._pb24.Name = "_pb24"
        Me._pb24.Size = New System.Drawing.Size(23, 23)
        Me._pb24.TabIndex = 23
        Me._pb24.TabStop = False
        '
        '_pb25
        '
        Me._pb25.Location = New System.Drawing.Point(69, 69)
        Me._pb25.Name = "_pb25"
        Me._pb25.Size = New System.Drawing.Size(23, 23)
        Me._pb25.TabIndex = 24
        Me._pb25.TabStop = False
        '
        '_pb26
        '
        Me._pb26.Location = New System.Drawing.Point(92, 69)
        Me._pb26.Name = "_pb26"
        Me._pb26.Size = New System.Drawing.Size(23, 23)
        Me._pb26.TabIndex = 25
        Me._pb26.TabStop = False
        '
        '_pb27
        '
        Me._pb27.Location = New System.Drawing.Point(115, 69)
        Me._pb27.Name = "_pb27"
        Me._pb27.Size = New System.Drawing.Size(23, 23)
        Me._pb27.TabIndex = 26
        Me._pb27.TabStop = False
        '
        '_pb28
        '
        Me._pb28.Location = New System.Drawing.Point(138, 69)
        Me._pb28.Name = "_pb28"
        Me._pb28.Size = New System.Drawing.Size(23, 23)
        Me._pb28.TabIndex = 27
        Me._pb28.TabStop = False
        '
        '_pb29
        '
        Me._pb29.Location = New System.Drawing.Point(0, 92)
        Me._pb29.Name = "_pb29"
        Me._pb29.Size = New System.Drawing.Size(23, 23)
        Me._pb29.TabIndex = 28
        Me._pb29.TabStop = False
        '
        '_pb30
        '
        Me._pb30.Location = New System.Drawing.Point(23, 92)
        Me._pb30.Name = "_pb30"
        Me._pb30.Size = New System.Drawing.Size(23, 23)
        Me._pb30.TabIndex = 29
        Me._pb30.TabStop = False
        '
        '_pb31
        '
        Me._pb31.Location = New System.Drawing.Point(46, 92)
        Me._pb31.Name = "_pb31"
        Me._pb31.Size = New System.Drawing.Size(23, 23)
        Me._pb31.TabIndex = 30
        Me._pb31.TabStop = False
        '
        '_panOps
        '
        Me._panOps.Controls.Add(Me._bnNextMonth)
        Me._panOps.Controls.Add(Me._bnPrevMonth)
        Me._panOps.Controls.Add(Me._lblMese)
        Me._panOps.Location = New System.Drawing.Point(0, 115)
        Me._panOps.Name = "_panOps"
        Me._panOps.Size = New System.Drawing.Size(161, 35)
        Me._panOps.TabIndex = 33
        '
        '_bnNextMonth
        '
        Me._bnNextMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnNextMonth.Location = New System.Drawing.Point(140, 0)
        Me._bnNextMonth.Name = "_bnNextMonth"
        Me._bnNextMonth.Size = New System.Drawing.Size(21, 33)
        Me._bnNextMonth.TabIndex = 32
        Me._bnNextMonth.Text = ">"
        Me._bnNextMonth.UseVisualStyleBackColor = True
        '
        '_bnPrevMonth
        '
        Me._bnPrevMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnPrevMonth.Location = New System.Drawing.Point(0, 0)
        Me._bnPrevMonth.Name = "_bnPrevMonth"
        Me._bnPrevMonth.Size = New System.Drawing.Size(21, 33)
        Me._bnPrevMonth.TabIndex = 31
        Me._bnPrevMonth.Text = "<"
        Me._bnPrevMonth.UseVisualStyleBackColor = True
        '
        '_lblMese
        '
        Me._lblMese.AutoSize = True
        Me._lblMese.Location = New System.Drawing.Point(66, 11)
        Me._lblMese.Name = "_lblMese"
        Me._lblMese.Size = New System.Drawing.Size(32, 13)
        Me._lblMese.TabIndex = 34
        Me._lblMese.Text = "mese"
        '
        'orologio
        '
        Me.orologio.Enabled = True
        Me.orologio.Interval = 90
        '
        'miniPlanning
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me._panOps)
        Me.Controls.Add(Me._pb31)
        Me.Controls.Add(Me._pb30)
        Me.Controls.Add(Me._pb29)
        Me.Controls.Add(Me._pb28)
        Me.Controls.Add(Me._pb27)
        Me.Controls.Add(Me._pb26)
        Me.Controls.Add(Me._pb25)
        Me.Controls.Add(Me._pb24)
        Me.Controls.Add(Me._pb23)
        Me.Controls.Add(Me._pb22)
        Me.Controls.Add(Me._pb21)
        Me.Controls.Add(Me._pb20)
        Me.Controls.Add(Me._pb19)
        Me.Controls.Add(Me._pb18)
        Me.Controls.Add(Me._pb17)
        Me.Controls.Add(Me._pb16)
        Me.Controls.Add(Me._pb15)
        Me.Controls.Add(Me._pb14)
        Me.Controls.Add(Me._pb13)
        Me.Controls.Add(Me._pb12)
        Me.Controls.Add(Me._pb11)
        Me.Controls.Add(Me._pb10)
        Me.Controls.Add(Me._pb09)
        Me.Controls.Add(Me._pb08)
        Me.Controls.Add(Me._pb07)
        Me.Controls.Add(Me._pb06)
        Me.Controls.Add(Me._pb05)
        Me.Controls.Add(Me._pb04)
        Me.Controls.Add(Me._pb03)
        Me.Controls.Add(Me._pb02)
        Me.Controls.Add(Me._pb01)
        Me.Name = "miniPlanning"
        Me.Size = New System.Drawing.Size(161, 150)
        CType(Me._pb01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pb31, System.ComponentModel.ISupportInitialize).EndInit()
        Me._panOps.ResumeLayout(False)
        Me._panOps.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _pb01 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb02 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb03 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb04 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb05 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb06 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb07 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb08 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb09 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb10 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb11 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb12 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb13 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb14 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb15 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb16 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb17 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb18 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb19 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb20 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb21 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb22 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb23 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb24 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb25 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb26 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb27 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb28 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb29 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb30 As System.Windows.Forms.PictureBox
    Friend WithEvents _pb31 As System.Windows.Forms.PictureBox
    Friend WithEvents _panOps As System.Windows.Forms.Panel
    Friend WithEvents _lblMese As System.Windows.Forms.Label
    Friend WithEvents _bnNextMonth As System.Windows.Forms.Button
    Friend WithEvents _bnPrevMonth As System.Windows.Forms.Button
    Friend WithEvents orologio As System.Windows.Forms.Timer

End Class
