<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A003_SplashScreen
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A003_SplashScreen))
        Me._timerTempoVisualizzazione = New System.Windows.Forms.Timer(Me.components)
        Me._lblCliente = New System.Windows.Forms.Label
        Me._lblVersione = New System.Windows.Forms.Label
        Me._lblModuli = New System.Windows.Forms.Label
        Me._lblInfo = New System.Windows.Forms.Label
        Me._lblLed01 = New System.Windows.Forms.Label
        Me._lblLed02 = New System.Windows.Forms.Label
        Me._lblLed03 = New System.Windows.Forms.Label
        Me._lblLed04 = New System.Windows.Forms.Label
        Me._timerBarra = New System.Windows.Forms.Timer(Me.components)
        Me._lblCopertura01 = New System.Windows.Forms.Label
        Me._lblCopertura02 = New System.Windows.Forms.Label
        Me._lblCopertura04 = New System.Windows.Forms.Label
        Me._lblCopertura03 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_timerTempoVisualizzazione
        '
        Me._timerTempoVisualizzazione.Enabled = True
        Me._timerTempoVisualizzazione.Interval = 5000
        '
        '_lblCliente
        '
        Me._lblCliente.BackColor = System.Drawing.Color.Transparent
        Me._lblCliente.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCliente.ForeColor = System.Drawing.Color.Black
        Me._lblCliente.Location = New System.Drawing.Point(178, 9)
        Me._lblCliente.Name = "_lblCliente"
        Me._lblCliente.Size = New System.Drawing.Size(308, 18)
        Me._lblCliente.TabIndex = 1
        Me._lblCliente.Text = "Cliente: Rossi Mario"
        '
        '_lblVersione
        '
        Me._lblVersione.BackColor = System.Drawing.Color.Transparent
        Me._lblVersione.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblVersione.ForeColor = System.Drawing.Color.Black
        Me._lblVersione.Location = New System.Drawing.Point(181, 27)
        Me._lblVersione.Name = "_lblVersione"
        Me._lblVersione.Size = New System.Drawing.Size(305, 16)
        Me._lblVersione.TabIndex = 2
        Me._lblVersione.Text = "Versione: STANDARD"
        '
        '_lblModuli
        '
        Me._lblModuli.BackColor = System.Drawing.Color.Transparent
        Me._lblModuli.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblModuli.ForeColor = System.Drawing.Color.Black
        Me._lblModuli.Location = New System.Drawing.Point(370, 59)
        Me._lblModuli.Name = "_lblModuli"
        Me._lblModuli.Size = New System.Drawing.Size(119, 146)
        Me._lblModuli.TabIndex = 3
        Me._lblModuli.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblInfo
        '
        Me._lblInfo.BackColor = System.Drawing.Color.Transparent
        Me._lblInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo.ForeColor = System.Drawing.Color.Black
        Me._lblInfo.Location = New System.Drawing.Point(156, 267)
        Me._lblInfo.Name = "_lblInfo"
        Me._lblInfo.Size = New System.Drawing.Size(248, 22)
        Me._lblInfo.TabIndex = 4
        Me._lblInfo.Text = "Controllo integrità del database..."
        '
        '_lblLed01
        '
        Me._lblLed01.BackColor = System.Drawing.Color.SeaGreen
        Me._lblLed01.Location = New System.Drawing.Point(420, 222)
        Me._lblLed01.Name = "_lblLed01"
        Me._lblLed01.Size = New System.Drawing.Size(30, 30)
        Me._lblLed01.TabIndex = 5
        '
        '_lblLed02
        '
        Me._lblLed02.BackColor = System.Drawing.Color.White
        Me._lblLed02.Location = New System.Drawing.Point(456, 222)
        Me._lblLed02.Name = "_lblLed02"
        Me._lblLed02.Size = New System.Drawing.Size(30, 30)
        Me._lblLed02.TabIndex = 6
        '
        '_lblLed03
        '
        Me._lblLed03.BackColor = System.Drawing.Color.White
        Me._lblLed03.Location = New System.Drawing.Point(456, 257)
        Me._lblLed03.Name = "_lblLed03"
        Me._lblLed03.Size = New System.Drawing.Size(30, 30)
        Me._lblLed03.TabIndex = 7
        '
        '_lblLed04
        '
        Me._lblLed04.BackColor = System.Drawing.Color.White
        Me._lblLed04.Location = New System.Drawing.Point(420, 257)
        Me._lblLed04.Name = "_lblLed04"
        Me._lblLed04.Size = New System.Drawing.Size(30, 30)
        Me._lblLed04.TabIndex = 8
        '
        '_timerBarra
        '
        Me._timerBarra.Enabled = True
        Me._timerBarra.Interval = 200
        '
        '_lblCopertura01
        '
        Me._lblCopertura01.BackColor = System.Drawing.Color.White
        Me._lblCopertura01.Location = New System.Drawing.Point(423, 225)
        Me._lblCopertura01.Name = "_lblCopertura01"
        Me._lblCopertura01.Size = New System.Drawing.Size(24, 24)
        Me._lblCopertura01.TabIndex = 9
        '
        '_lblCopertura02
        '
        Me._lblCopertura02.BackColor = System.Drawing.Color.White
        Me._lblCopertura02.Location = New System.Drawing.Point(459, 225)
        Me._lblCopertura02.Name = "_lblCopertura02"
        Me._lblCopertura02.Size = New System.Drawing.Size(24, 24)
        Me._lblCopertura02.TabIndex = 10
        '
        '_lblCopertura04
        '
        Me._lblCopertura04.BackColor = System.Drawing.Color.White
        Me._lblCopertura04.Location = New System.Drawing.Point(423, 260)
        Me._lblCopertura04.Name = "_lblCopertura04"
        Me._lblCopertura04.Size = New System.Drawing.Size(24, 24)
        Me._lblCopertura04.TabIndex = 11
        '
        '_lblCopertura03
        '
        Me._lblCopertura03.BackColor = System.Drawing.Color.White
        Me._lblCopertura03.Location = New System.Drawing.Point(459, 260)
        Me._lblCopertura03.Name = "_lblCopertura03"
        Me._lblCopertura03.Size = New System.Drawing.Size(24, 24)
        Me._lblCopertura03.TabIndex = 12
        '
        'SplashScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(498, 298)
        Me.ControlBox = False
        Me.Controls.Add(Me._lblCopertura03)
        Me.Controls.Add(Me._lblCopertura04)
        Me.Controls.Add(Me._lblCopertura02)
        Me.Controls.Add(Me._lblCopertura01)
        Me.Controls.Add(Me._lblLed04)
        Me.Controls.Add(Me._lblLed03)
        Me.Controls.Add(Me._lblLed02)
        Me.Controls.Add(Me._lblLed01)
        Me.Controls.Add(Me._lblInfo)
        Me.Controls.Add(Me._lblModuli)
        Me.Controls.Add(Me._lblVersione)
        Me.Controls.Add(Me._lblCliente)
        Me.ForeColor = System.Drawing.Color.Transparent
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashScreen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _timerTempoVisualizzazione As System.Windows.Forms.Timer
    Friend WithEvents _lblCliente As System.Windows.Forms.Label
    Friend WithEvents _lblVersione As System.Windows.Forms.Label
    Friend WithEvents _lblModuli As System.Windows.Forms.Label
    Friend WithEvents _lblInfo As System.Windows.Forms.Label
    Friend WithEvents _lblLed01 As System.Windows.Forms.Label
    Friend WithEvents _lblLed02 As System.Windows.Forms.Label
    Friend WithEvents _lblLed03 As System.Windows.Forms.Label
    Friend WithEvents _lblLed04 As System.Windows.Forms.Label
    Friend WithEvents _timerBarra As System.Windows.Forms.Timer
    Friend WithEvents _lblCopertura01 As System.Windows.Forms.Label
    Friend WithEvents _lblCopertura02 As System.Windows.Forms.Label
    Friend WithEvents _lblCopertura04 As System.Windows.Forms.Label
    Friend WithEvents _lblCopertura03 As System.Windows.Forms.Label
End Class
