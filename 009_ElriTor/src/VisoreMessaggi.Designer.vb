<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VisoreMessaggi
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VisoreMessaggi))
        Me._btnCancella = New System.Windows.Forms.Button()
        Me._btnInvio = New System.Windows.Forms.Button()
        Me._lblMessaggio = New System.Windows.Forms.Label()
        Me._picInfo = New System.Windows.Forms.PictureBox()
        Me._picError = New System.Windows.Forms.PictureBox()
        Me._picQuestion = New System.Windows.Forms.PictureBox()
        Me._ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me._pcbDisplay = New System.Windows.Forms.PictureBox()
        CType(Me._picInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_btnCancella
        '
        Me._btnCancella.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnCancella.BackgroundImage = CType(resources.GetObject("_btnCancella.BackgroundImage"), System.Drawing.Image)
        Me._btnCancella.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnCancella.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnCancella.ForeColor = System.Drawing.Color.Red
        Me._btnCancella.Location = New System.Drawing.Point(23, 144)
        Me._btnCancella.Name = "_btnCancella"
        Me._btnCancella.Size = New System.Drawing.Size(80, 80)
        Me._btnCancella.TabIndex = 21
        Me._btnCancella.TabStop = False
        Me._ToolTip.SetToolTip(Me._btnCancella, "Annulla")
        Me._btnCancella.UseVisualStyleBackColor = False
        Me._btnCancella.Visible = False
        '
        '_btnInvio
        '
        Me._btnInvio.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnInvio.BackgroundImage = CType(resources.GetObject("_btnInvio.BackgroundImage"), System.Drawing.Image)
        Me._btnInvio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnInvio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnInvio.ForeColor = System.Drawing.Color.Lime
        Me._btnInvio.Location = New System.Drawing.Point(428, 144)
        Me._btnInvio.Name = "_btnInvio"
        Me._btnInvio.Size = New System.Drawing.Size(80, 80)
        Me._btnInvio.TabIndex = 20
        Me._btnInvio.TabStop = False
        Me._ToolTip.SetToolTip(Me._btnInvio, "Conferma")
        Me._btnInvio.UseVisualStyleBackColor = False
        '
        '_lblMessaggio
        '
        Me._lblMessaggio.BackColor = System.Drawing.Color.Transparent
        Me._lblMessaggio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMessaggio.ForeColor = System.Drawing.Color.Black
        Me._lblMessaggio.Location = New System.Drawing.Point(100, 6)
        Me._lblMessaggio.Name = "_lblMessaggio"
        Me._lblMessaggio.Size = New System.Drawing.Size(422, 135)
        Me._lblMessaggio.TabIndex = 23
        Me._lblMessaggio.Text = "Confermare l'operazione?"
        Me._lblMessaggio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_picInfo
        '
        Me._picInfo.BackColor = System.Drawing.Color.Transparent
        Me._picInfo.BackgroundImage = CType(resources.GetObject("_picInfo.BackgroundImage"), System.Drawing.Image)
        Me._picInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picInfo.Location = New System.Drawing.Point(14, 26)
        Me._picInfo.Name = "_picInfo"
        Me._picInfo.Size = New System.Drawing.Size(80, 80)
        Me._picInfo.TabIndex = 24
        Me._picInfo.TabStop = False
        Me._picInfo.Visible = False
        '
        '_picError
        '
        Me._picError.BackColor = System.Drawing.Color.Transparent
        Me._picError.BackgroundImage = CType(resources.GetObject("_picError.BackgroundImage"), System.Drawing.Image)
        Me._picError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picError.Location = New System.Drawing.Point(14, 26)
        Me._picError.Name = "_picError"
        Me._picError.Size = New System.Drawing.Size(80, 80)
        Me._picError.TabIndex = 25
        Me._picError.TabStop = False
        Me._picError.Visible = False
        '
        '_picQuestion
        '
        Me._picQuestion.BackColor = System.Drawing.Color.Transparent
        Me._picQuestion.BackgroundImage = CType(resources.GetObject("_picQuestion.BackgroundImage"), System.Drawing.Image)
        Me._picQuestion.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._picQuestion.Location = New System.Drawing.Point(14, 26)
        Me._picQuestion.Name = "_picQuestion"
        Me._picQuestion.Size = New System.Drawing.Size(80, 80)
        Me._picQuestion.TabIndex = 26
        Me._picQuestion.TabStop = False
        Me._picQuestion.Visible = False
        '
        '_ToolTip
        '
        Me._ToolTip.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ToolTip.ForeColor = System.Drawing.Color.White
        Me._ToolTip.IsBalloon = True
        '
        '_pcbDisplay
        '
        Me._pcbDisplay.BackgroundImage = CType(resources.GetObject("_pcbDisplay.BackgroundImage"), System.Drawing.Image)
        Me._pcbDisplay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbDisplay.Location = New System.Drawing.Point(0, -2)
        Me._pcbDisplay.Name = "_pcbDisplay"
        Me._pcbDisplay.Size = New System.Drawing.Size(534, 243)
        Me._pcbDisplay.TabIndex = 27
        Me._pcbDisplay.TabStop = False
        '
        'VisoreMessaggi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(530, 239)
        Me.Controls.Add(Me._lblMessaggio)
        Me.Controls.Add(Me._btnInvio)
        Me.Controls.Add(Me._btnCancella)
        Me.Controls.Add(Me._picInfo)
        Me.Controls.Add(Me._picQuestion)
        Me.Controls.Add(Me._picError)
        Me.Controls.Add(Me._pcbDisplay)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "VisoreMessaggi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me._picInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _btnCancella As System.Windows.Forms.Button
    Friend WithEvents _btnInvio As System.Windows.Forms.Button
    Friend WithEvents _lblMessaggio As System.Windows.Forms.Label
    Friend WithEvents _picInfo As System.Windows.Forms.PictureBox
    Friend WithEvents _picError As System.Windows.Forms.PictureBox
    Friend WithEvents _picQuestion As System.Windows.Forms.PictureBox
    Friend WithEvents _ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _pcbDisplay As System.Windows.Forms.PictureBox
End Class
