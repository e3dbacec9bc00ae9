<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B013_ImpostazioneResto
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B013_ImpostazioneResto))
        Me._txtImporto = New System.Windows.Forms.TextBox
        Me._txtContante = New System.Windows.Forms.TextBox
        Me._lblImporto = New System.Windows.Forms.Label
        Me._lblContante = New System.Windows.Forms.Label
        Me.SerialPort = New System.IO.Ports.SerialPort(Me.components)
        Me.TimerGetTotale = New System.Windows.Forms.Timer(Me.components)
        Me.Ritardo = New System.Windows.Forms.Timer(Me.components)
        Me._btnADD_5E = New System.Windows.Forms.Button
        Me._btnADD_1C = New System.Windows.Forms.Button
        Me._btnADD_2C = New System.Windows.Forms.Button
        Me._btnADD_5C = New System.Windows.Forms.Button
        Me._btnADD_10C = New System.Windows.Forms.Button
        Me._btnADD_20C = New System.Windows.Forms.Button
        Me._btnADD_50C = New System.Windows.Forms.Button
        Me._btnADD_1E = New System.Windows.Forms.Button
        Me._btnADD_2E = New System.Windows.Forms.Button
        Me._btnADD_10E = New System.Windows.Forms.Button
        Me._btnADD_20E = New System.Windows.Forms.Button
        Me._btnADD_50E = New System.Windows.Forms.Button
        Me._btnADD_100E = New System.Windows.Forms.Button
        Me._btnADD_200E = New System.Windows.Forms.Button
        Me._btnADD_500E = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me._pulsantiera = New ElriTor.TastierinoNumericoTextBox
        Me.SuspendLayout()
        '
        '_txtImporto
        '
        Me._txtImporto.BackColor = System.Drawing.Color.White
        Me._txtImporto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtImporto.Location = New System.Drawing.Point(14, 34)
        Me._txtImporto.Name = "_txtImporto"
        Me._txtImporto.ReadOnly = True
        Me._txtImporto.Size = New System.Drawing.Size(200, 20)
        Me._txtImporto.TabIndex = 7
        Me._txtImporto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtContante
        '
        Me._txtContante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtContante.Location = New System.Drawing.Point(14, 76)
        Me._txtContante.Name = "_txtContante"
        Me._txtContante.Size = New System.Drawing.Size(200, 20)
        Me._txtContante.TabIndex = 5
        Me._txtContante.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblImporto
        '
        Me._lblImporto.Location = New System.Drawing.Point(12, 17)
        Me._lblImporto.Name = "_lblImporto"
        Me._lblImporto.Size = New System.Drawing.Size(69, 20)
        Me._lblImporto.TabIndex = 8
        Me._lblImporto.Text = "Importo"
        '
        '_lblContante
        '
        Me._lblContante.Location = New System.Drawing.Point(12, 59)
        Me._lblContante.Margin = New System.Windows.Forms.Padding(3)
        Me._lblContante.Name = "_lblContante"
        Me._lblContante.Size = New System.Drawing.Size(69, 20)
        Me._lblContante.TabIndex = 6
        Me._lblContante.Text = "Contante"
        '
        'TimerGetTotale
        '
        Me.TimerGetTotale.Interval = 1000
        '
        'Ritardo
        '
        Me.Ritardo.Interval = 250
        '
        '_btnADD_5E
        '
        Me._btnADD_5E.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnADD_5E.BackgroundImage = CType(resources.GetObject("_btnADD_5E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_5E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_5E.FlatAppearance.BorderSize = 0
        Me._btnADD_5E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_5E.Location = New System.Drawing.Point(242, 133)
        Me._btnADD_5E.Name = "_btnADD_5E"
        Me._btnADD_5E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_5E.TabIndex = 74
        Me._btnADD_5E.UseVisualStyleBackColor = False
        '
        '_btnADD_1C
        '
        Me._btnADD_1C.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnADD_1C.BackgroundImage = CType(resources.GetObject("_btnADD_1C.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_1C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_1C.FlatAppearance.BorderSize = 0
        Me._btnADD_1C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_1C.Location = New System.Drawing.Point(242, 194)
        Me._btnADD_1C.Name = "_btnADD_1C"
        Me._btnADD_1C.Size = New System.Drawing.Size(55, 55)
        Me._btnADD_1C.TabIndex = 75
        Me._btnADD_1C.UseVisualStyleBackColor = False
        '
        '_btnADD_2C
        '
        Me._btnADD_2C.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnADD_2C.BackgroundImage = CType(resources.GetObject("_btnADD_2C.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_2C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_2C.FlatAppearance.BorderSize = 0
        Me._btnADD_2C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_2C.Location = New System.Drawing.Point(303, 194)
        Me._btnADD_2C.Name = "_btnADD_2C"
        Me._btnADD_2C.Size = New System.Drawing.Size(55, 55)
        Me._btnADD_2C.TabIndex = 76
        Me._btnADD_2C.UseVisualStyleBackColor = False
        '
        '_btnADD_5C
        '
        Me._btnADD_5C.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnADD_5C.BackgroundImage = CType(resources.GetObject("_btnADD_5C.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_5C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_5C.FlatAppearance.BorderSize = 0
        Me._btnADD_5C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_5C.Location = New System.Drawing.Point(364, 194)
        Me._btnADD_5C.Name = "_btnADD_5C"
        Me._btnADD_5C.Size = New System.Drawing.Size(55, 55)
        Me._btnADD_5C.TabIndex = 77
        Me._btnADD_5C.UseVisualStyleBackColor = False
        '
        '_btnADD_10C
        '
        Me._btnADD_10C.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnADD_10C.BackgroundImage = CType(resources.GetObject("_btnADD_10C.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_10C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_10C.FlatAppearance.BorderSize = 0
        Me._btnADD_10C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_10C.Location = New System.Drawing.Point(242, 255)
        Me._btnADD_10C.Name = "_btnADD_10C"
        Me._btnADD_10C.Size = New System.Drawing.Size(55, 55)
        Me._btnADD_10C.TabIndex = 78
        Me._btnADD_10C.UseVisualStyleBackColor = False
        '
        '_btnADD_20C
        '
        Me._btnADD_20C.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnADD_20C.BackgroundImage = CType(resources.GetObject("_btnADD_20C.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_20C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_20C.FlatAppearance.BorderSize = 0
        Me._btnADD_20C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_20C.Location = New System.Drawing.Point(303, 255)
        Me._btnADD_20C.Name = "_btnADD_20C"
        Me._btnADD_20C.Size = New System.Drawing.Size(55, 55)
        Me._btnADD_20C.TabIndex = 79
        Me._btnADD_20C.UseVisualStyleBackColor = False
        '
        '_btnADD_50C
        '
        Me._btnADD_50C.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnADD_50C.BackgroundImage = CType(resources.GetObject("_btnADD_50C.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_50C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_50C.FlatAppearance.BorderSize = 0
        Me._btnADD_50C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_50C.Location = New System.Drawing.Point(364, 255)
        Me._btnADD_50C.Name = "_btnADD_50C"
        Me._btnADD_50C.Size = New System.Drawing.Size(55, 55)
        Me._btnADD_50C.TabIndex = 80
        Me._btnADD_50C.UseVisualStyleBackColor = False
        '
        '_btnADD_1E
        '
        Me._btnADD_1E.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnADD_1E.BackgroundImage = CType(resources.GetObject("_btnADD_1E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_1E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_1E.FlatAppearance.BorderSize = 0
        Me._btnADD_1E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_1E.Location = New System.Drawing.Point(484, 194)
        Me._btnADD_1E.Name = "_btnADD_1E"
        Me._btnADD_1E.Size = New System.Drawing.Size(55, 55)
        Me._btnADD_1E.TabIndex = 81
        Me._btnADD_1E.UseVisualStyleBackColor = False
        '
        '_btnADD_2E
        '
        Me._btnADD_2E.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnADD_2E.BackgroundImage = CType(resources.GetObject("_btnADD_2E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_2E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_2E.FlatAppearance.BorderSize = 0
        Me._btnADD_2E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_2E.Location = New System.Drawing.Point(484, 255)
        Me._btnADD_2E.Name = "_btnADD_2E"
        Me._btnADD_2E.Size = New System.Drawing.Size(55, 55)
        Me._btnADD_2E.TabIndex = 82
        Me._btnADD_2E.UseVisualStyleBackColor = False
        '
        '_btnADD_10E
        '
        Me._btnADD_10E.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnADD_10E.BackgroundImage = CType(resources.GetObject("_btnADD_10E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_10E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_10E.FlatAppearance.BorderSize = 0
        Me._btnADD_10E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_10E.Location = New System.Drawing.Point(343, 133)
        Me._btnADD_10E.Name = "_btnADD_10E"
        Me._btnADD_10E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_10E.TabIndex = 83
        Me._btnADD_10E.UseVisualStyleBackColor = False
        '
        '_btnADD_20E
        '
        Me._btnADD_20E.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnADD_20E.BackgroundImage = CType(resources.GetObject("_btnADD_20E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_20E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_20E.FlatAppearance.BorderSize = 0
        Me._btnADD_20E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_20E.Location = New System.Drawing.Point(444, 133)
        Me._btnADD_20E.Name = "_btnADD_20E"
        Me._btnADD_20E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_20E.TabIndex = 84
        Me._btnADD_20E.UseVisualStyleBackColor = False
        '
        '_btnADD_50E
        '
        Me._btnADD_50E.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnADD_50E.BackgroundImage = CType(resources.GetObject("_btnADD_50E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_50E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_50E.FlatAppearance.BorderSize = 0
        Me._btnADD_50E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_50E.Location = New System.Drawing.Point(242, 72)
        Me._btnADD_50E.Name = "_btnADD_50E"
        Me._btnADD_50E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_50E.TabIndex = 85
        Me._btnADD_50E.UseVisualStyleBackColor = False
        '
        '_btnADD_100E
        '
        Me._btnADD_100E.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnADD_100E.BackgroundImage = CType(resources.GetObject("_btnADD_100E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_100E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_100E.FlatAppearance.BorderSize = 0
        Me._btnADD_100E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_100E.Location = New System.Drawing.Point(343, 72)
        Me._btnADD_100E.Name = "_btnADD_100E"
        Me._btnADD_100E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_100E.TabIndex = 86
        Me._btnADD_100E.UseVisualStyleBackColor = False
        '
        '_btnADD_200E
        '
        Me._btnADD_200E.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnADD_200E.BackgroundImage = CType(resources.GetObject("_btnADD_200E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_200E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_200E.FlatAppearance.BorderSize = 0
        Me._btnADD_200E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_200E.Location = New System.Drawing.Point(444, 72)
        Me._btnADD_200E.Name = "_btnADD_200E"
        Me._btnADD_200E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_200E.TabIndex = 87
        Me._btnADD_200E.UseVisualStyleBackColor = False
        '
        '_btnADD_500E
        '
        Me._btnADD_500E.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnADD_500E.BackgroundImage = CType(resources.GetObject("_btnADD_500E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_500E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_500E.FlatAppearance.BorderSize = 0
        Me._btnADD_500E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_500E.Location = New System.Drawing.Point(242, 11)
        Me._btnADD_500E.Name = "_btnADD_500E"
        Me._btnADD_500E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_500E.TabIndex = 88
        Me._btnADD_500E.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button10.BackgroundImage = CType(resources.GetObject("Button10.BackgroundImage"), System.Drawing.Image)
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Location = New System.Drawing.Point(444, 133)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(95, 55)
        Me.Button10.TabIndex = 84
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button7.BackgroundImage = CType(resources.GetObject("Button7.BackgroundImage"), System.Drawing.Image)
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Location = New System.Drawing.Point(484, 194)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(55, 55)
        Me.Button7.TabIndex = 81
        Me.Button7.UseVisualStyleBackColor = False
        '
        '_pulsantiera
        '
        Me._pulsantiera.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pulsantiera.Location = New System.Drawing.Point(12, 111)
        Me._pulsantiera.Name = "_pulsantiera"
        Me._pulsantiera.Size = New System.Drawing.Size(203, 202)
        Me._pulsantiera.TabIndex = 73
        Me._pulsantiera.Valore = Nothing
        '
        'B013_ImpostazioneResto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(554, 323)
        Me.Controls.Add(Me._btnADD_500E)
        Me.Controls.Add(Me._btnADD_200E)
        Me.Controls.Add(Me._btnADD_100E)
        Me.Controls.Add(Me._btnADD_50E)
        Me.Controls.Add(Me._btnADD_20E)
        Me.Controls.Add(Me._btnADD_10E)
        Me.Controls.Add(Me._btnADD_2E)
        Me.Controls.Add(Me._btnADD_1E)
        Me.Controls.Add(Me._btnADD_50C)
        Me.Controls.Add(Me._btnADD_20C)
        Me.Controls.Add(Me._btnADD_10C)
        Me.Controls.Add(Me._btnADD_5C)
        Me.Controls.Add(Me._btnADD_2C)
        Me.Controls.Add(Me._btnADD_1C)
        Me.Controls.Add(Me._btnADD_5E)
        Me.Controls.Add(Me._pulsantiera)
        Me.Controls.Add(Me._txtImporto)
        Me.Controls.Add(Me._txtContante)
        Me.Controls.Add(Me._lblImporto)
        Me.Controls.Add(Me._lblContante)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "B013_ImpostazioneResto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _txtImporto As System.Windows.Forms.TextBox
    Friend WithEvents _txtContante As System.Windows.Forms.TextBox
    Friend WithEvents _lblImporto As System.Windows.Forms.Label
    Friend WithEvents _lblContante As System.Windows.Forms.Label
    Friend WithEvents _pulsantiera As ElriTor.TastierinoNumericoTextBox
    Friend WithEvents SerialPort As System.IO.Ports.SerialPort
    Friend WithEvents TimerGetTotale As System.Windows.Forms.Timer
    Friend WithEvents Ritardo As System.Windows.Forms.Timer
    Friend WithEvents _btnADD_5E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_1C As System.Windows.Forms.Button
    Friend WithEvents _btnADD_2C As System.Windows.Forms.Button
    Friend WithEvents _btnADD_5C As System.Windows.Forms.Button
    Friend WithEvents _btnADD_10C As System.Windows.Forms.Button
    Friend WithEvents _btnADD_20C As System.Windows.Forms.Button
    Friend WithEvents _btnADD_50C As System.Windows.Forms.Button
    Friend WithEvents _btnADD_1E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_2E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_10E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_20E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_50E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_100E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_200E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_500E As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
End Class
