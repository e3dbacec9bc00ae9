<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Principale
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
        Me.components = New System.ComponentModel.Container
        Me._lblInfo = New System.Windows.Forms.Label
        Me._lblLed = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        '_lblInfo
        '
        Me._lblInfo.BackColor = System.Drawing.Color.Black
        Me._lblInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo.ForeColor = System.Drawing.Color.Yellow
        Me._lblInfo.Location = New System.Drawing.Point(0, 1)
        Me._lblInfo.Name = "_lblInfo"
        Me._lblInfo.Size = New System.Drawing.Size(525, 92)
        Me._lblInfo.TabIndex = 1
        Me._lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblLed
        '
        Me._lblLed.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._lblLed.Location = New System.Drawing.Point(474, 78)
        Me._lblLed.Name = "_lblLed"
        Me._lblLed.Size = New System.Drawing.Size(40, 5)
        Me._lblLed.TabIndex = 2
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'Principale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(526, 94)
        Me.Controls.Add(Me._lblLed)
        Me.Controls.Add(Me._lblInfo)
        Me.Name = "Principale"
        Me.Text = "SetupTutor 1.0"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _lblInfo As System.Windows.Forms.Label
    Friend WithEvents _lblLed As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
