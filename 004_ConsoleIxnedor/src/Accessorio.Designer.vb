<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Accessorio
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
    'Non modificarla utilizzando l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me._lblQta = New System.Windows.Forms.Label
        Me._bnData = New System.Windows.Forms.Button
        Me._lblData = New System.Windows.Forms.Label
        Me.orologio = New System.Windows.Forms.Timer(Me.components)
        Me._bnMeno = New System.Windows.Forms.Button
        Me._picAcc = New System.Windows.Forms.PictureBox
        CType(Me._picAcc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_lblQta
        '
        Me._lblQta.AutoSize = True
        Me._lblQta.BackColor = System.Drawing.Color.Transparent
        Me._lblQta.Location = New System.Drawing.Point(0, 58)
        Me._lblQta.Name = "_lblQta"
        Me._lblQta.Size = New System.Drawing.Size(13, 13)
        Me._lblQta.TabIndex = 0
        Me._lblQta.Text = "0"
        Me._lblQta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_bnData
        '
        Me._bnData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnData.Location = New System.Drawing.Point(59, 0)
        Me._bnData.Name = "_bnData"
        Me._bnData.Size = New System.Drawing.Size(23, 36)
        Me._bnData.TabIndex = 1
        Me._bnData.Text = "P"
        Me._bnData.UseVisualStyleBackColor = True
        '
        '_lblData
        '
        Me._lblData.AutoSize = True
        Me._lblData.BackColor = System.Drawing.Color.Transparent
        Me._lblData.Location = New System.Drawing.Point(26, 58)
        Me._lblData.Name = "_lblData"
        Me._lblData.Size = New System.Drawing.Size(30, 13)
        Me._lblData.TabIndex = 2
        Me._lblData.Text = "Data"
        '
        'orologio
        '
        Me.orologio.Enabled = True
        Me.orologio.Interval = 90
        '
        '_bnMeno
        '
        Me._bnMeno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnMeno.Location = New System.Drawing.Point(59, 36)
        Me._bnMeno.Name = "_bnMeno"
        Me._bnMeno.Size = New System.Drawing.Size(23, 36)
        Me._bnMeno.TabIndex = 3
        Me._bnMeno.Text = "-"
        Me._bnMeno.UseVisualStyleBackColor = True
        '
        '_picAcc
        '
        Me._picAcc.InitialImage = Nothing
        Me._picAcc.Location = New System.Drawing.Point(0, 0)
        Me._picAcc.Name = "_picAcc"
        Me._picAcc.Size = New System.Drawing.Size(58, 58)
        Me._picAcc.TabIndex = 4
        Me._picAcc.TabStop = False
        '
        'Accessorio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me._picAcc)
        Me.Controls.Add(Me._bnData)
        Me.Controls.Add(Me._bnMeno)
        Me.Controls.Add(Me._lblData)
        Me.Controls.Add(Me._lblQta)
        Me.Name = "Accessorio"
        Me.Size = New System.Drawing.Size(82, 72)
        CType(Me._picAcc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblQta As System.Windows.Forms.Label
    Friend WithEvents _bnData As System.Windows.Forms.Button
    Friend WithEvents _lblData As System.Windows.Forms.Label
    Friend WithEvents orologio As System.Windows.Forms.Timer
    Friend WithEvents _bnMeno As System.Windows.Forms.Button
    Friend WithEvents _picAcc As System.Windows.Forms.PictureBox
End Class
