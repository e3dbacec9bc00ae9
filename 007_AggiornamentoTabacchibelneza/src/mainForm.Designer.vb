<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)

    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainForm))
        Me._tmr_Controllo_aggiornamenti_URL = New System.Windows.Forms.Timer(Me.components)
        Me._lsvAggiornamenti = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me._lblInfo = New System.Windows.Forms.Label
        Me._picDownload = New System.Windows.Forms.PictureBox
        Me._picComputer = New System.Windows.Forms.PictureBox
        Me._picDatabase = New System.Windows.Forms.PictureBox
        Me._lblStato = New System.Windows.Forms.Label
        Me._ntfIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me._tmr_icon = New System.Windows.Forms.Timer(Me.components)
        Me._tmr_controllo_connessione = New System.Windows.Forms.Timer(Me.components)
        Me._tmr_Controllo_aggiornamenti_locale = New System.Windows.Forms.Timer(Me.components)
        CType(Me._picDownload, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picComputer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_tmr_Controllo_aggiornamenti_URL
        '
        Me._tmr_Controllo_aggiornamenti_URL.Interval = 6000
        '
        '_lsvAggiornamenti
        '
        Me._lsvAggiornamenti.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me._lsvAggiornamenti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lsvAggiornamenti.FullRowSelect = True
        Me._lsvAggiornamenti.Location = New System.Drawing.Point(12, 38)
        Me._lsvAggiornamenti.MultiSelect = False
        Me._lsvAggiornamenti.Name = "_lsvAggiornamenti"
        Me._lsvAggiornamenti.Size = New System.Drawing.Size(467, 230)
        Me._lsvAggiornamenti.TabIndex = 80
        Me._lsvAggiornamenti.UseCompatibleStateImageBehavior = False
        Me._lsvAggiornamenti.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Data"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Nome del file"
        Me.ColumnHeader2.Width = 200
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Eseguito"
        Me.ColumnHeader3.Width = 80
        '
        '_lblInfo
        '
        Me._lblInfo.Location = New System.Drawing.Point(12, 9)
        Me._lblInfo.Name = "_lblInfo"
        Me._lblInfo.Size = New System.Drawing.Size(470, 23)
        Me._lblInfo.TabIndex = 81
        Me._lblInfo.Text = "Ultimo download lista aggiornamenti eseguito il MAI ESEGUITO"
        '
        '_picDownload
        '
        Me._picDownload.BackColor = System.Drawing.Color.Transparent
        Me._picDownload.Image = CType(resources.GetObject("_picDownload.Image"), System.Drawing.Image)
        Me._picDownload.Location = New System.Drawing.Point(88, 274)
        Me._picDownload.Name = "_picDownload"
        Me._picDownload.Size = New System.Drawing.Size(70, 70)
        Me._picDownload.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._picDownload.TabIndex = 82
        Me._picDownload.TabStop = False
        Me._picDownload.Visible = False
        '
        '_picComputer
        '
        Me._picComputer.BackColor = System.Drawing.Color.Transparent
        Me._picComputer.Image = CType(resources.GetObject("_picComputer.Image"), System.Drawing.Image)
        Me._picComputer.Location = New System.Drawing.Point(12, 274)
        Me._picComputer.Name = "_picComputer"
        Me._picComputer.Size = New System.Drawing.Size(70, 70)
        Me._picComputer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._picComputer.TabIndex = 83
        Me._picComputer.TabStop = False
        Me._picComputer.Visible = False
        '
        '_picDatabase
        '
        Me._picDatabase.BackColor = System.Drawing.Color.Transparent
        Me._picDatabase.Image = CType(resources.GetObject("_picDatabase.Image"), System.Drawing.Image)
        Me._picDatabase.Location = New System.Drawing.Point(164, 274)
        Me._picDatabase.Name = "_picDatabase"
        Me._picDatabase.Size = New System.Drawing.Size(70, 70)
        Me._picDatabase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._picDatabase.TabIndex = 84
        Me._picDatabase.TabStop = False
        Me._picDatabase.Visible = False
        '
        '_lblStato
        '
        Me._lblStato.Location = New System.Drawing.Point(9, 347)
        Me._lblStato.Name = "_lblStato"
        Me._lblStato.Size = New System.Drawing.Size(470, 39)
        Me._lblStato.TabIndex = 85
        '
        '_ntfIcon
        '
        Me._ntfIcon.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me._ntfIcon.Icon = CType(resources.GetObject("_ntfIcon.Icon"), System.Drawing.Icon)
        Me._ntfIcon.Text = "TESTO"
        '
        '_tmr_icon
        '
        Me._tmr_icon.Interval = 10000
        '
        '_tmr_controllo_connessione
        '
        Me._tmr_controllo_connessione.Interval = 60000
        '
        '_tmr_Controllo_aggiornamenti_locale
        '
        Me._tmr_Controllo_aggiornamenti_locale.Interval = 60000
        '
        'mainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(491, 401)
        Me.Controls.Add(Me._lblStato)
        Me.Controls.Add(Me._picDatabase)
        Me.Controls.Add(Me._picComputer)
        Me.Controls.Add(Me._picDownload)
        Me.Controls.Add(Me._lblInfo)
        Me.Controls.Add(Me._lsvAggiornamenti)
        Me.Name = "mainForm"
        Me.Text = "Aggiornamento automatico prezzi Tabacchi"
        CType(Me._picDownload, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picComputer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _tmr_Controllo_aggiornamenti_URL As System.Windows.Forms.Timer
    Friend WithEvents _lsvAggiornamenti As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _lblInfo As System.Windows.Forms.Label
    Friend WithEvents _picDownload As System.Windows.Forms.PictureBox
    Friend WithEvents _picComputer As System.Windows.Forms.PictureBox
    Friend WithEvents _picDatabase As System.Windows.Forms.PictureBox
    Friend WithEvents _lblStato As System.Windows.Forms.Label
    Friend WithEvents _ntfIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents _tmr_icon As System.Windows.Forms.Timer
    Friend WithEvents _tmr_controllo_connessione As System.Windows.Forms.Timer
    Friend WithEvents _tmr_Controllo_aggiornamenti_locale As System.Windows.Forms.Timer

End Class
