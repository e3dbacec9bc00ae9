<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B016_SelezionePagamenti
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
    'Non modificare con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._btn001 = New System.Windows.Forms.Button
        Me._btn004 = New System.Windows.Forms.Button
        Me._btn007 = New System.Windows.Forms.Button
        Me._btn008 = New System.Windows.Forms.Button
        Me._btn005 = New System.Windows.Forms.Button
        Me._btn002 = New System.Windows.Forms.Button
        Me._btn009 = New System.Windows.Forms.Button
        Me._btn006 = New System.Windows.Forms.Button
        Me._btn003 = New System.Windows.Forms.Button
        Me._btnLEFT = New System.Windows.Forms.Button
        Me._btnRIGHT = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me._btn012 = New System.Windows.Forms.Button
        Me._btn011 = New System.Windows.Forms.Button
        Me._btn010 = New System.Windows.Forms.Button
        Me._lblDescGiallo = New System.Windows.Forms.Label
        Me._lblDescRosso = New System.Windows.Forms.Label
        Me._lblGiallo = New System.Windows.Forms.Label
        Me._lblRosso = New System.Windows.Forms.Label
        Me._btnConferma = New System.Windows.Forms.Button
        Me._btnAnnulla = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        '_btn001
        '
        Me._btn001.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn001.ForeColor = System.Drawing.Color.Blue
        Me._btn001.Location = New System.Drawing.Point(70, 18)
        Me._btn001.Name = "_btn001"
        Me._btn001.Size = New System.Drawing.Size(120, 50)
        Me._btn001.TabIndex = 1
        Me._btn001.UseVisualStyleBackColor = False
        Me._btn001.Visible = False
        '
        '_btn004
        '
        Me._btn004.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn004.ForeColor = System.Drawing.Color.Blue
        Me._btn004.Location = New System.Drawing.Point(196, 18)
        Me._btn004.Name = "_btn004"
        Me._btn004.Size = New System.Drawing.Size(120, 50)
        Me._btn004.TabIndex = 4
        Me._btn004.UseVisualStyleBackColor = False
        Me._btn004.Visible = False
        '
        '_btn007
        '
        Me._btn007.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn007.ForeColor = System.Drawing.Color.Blue
        Me._btn007.Location = New System.Drawing.Point(322, 18)
        Me._btn007.Name = "_btn007"
        Me._btn007.Size = New System.Drawing.Size(120, 50)
        Me._btn007.TabIndex = 7
        Me._btn007.UseVisualStyleBackColor = False
        Me._btn007.Visible = False
        '
        '_btn008
        '
        Me._btn008.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn008.ForeColor = System.Drawing.Color.Blue
        Me._btn008.Location = New System.Drawing.Point(322, 74)
        Me._btn008.Name = "_btn008"
        Me._btn008.Size = New System.Drawing.Size(120, 50)
        Me._btn008.TabIndex = 8
        Me._btn008.UseVisualStyleBackColor = False
        Me._btn008.Visible = False
        '
        '_btn005
        '
        Me._btn005.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn005.ForeColor = System.Drawing.Color.Blue
        Me._btn005.Location = New System.Drawing.Point(196, 74)
        Me._btn005.Name = "_btn005"
        Me._btn005.Size = New System.Drawing.Size(120, 50)
        Me._btn005.TabIndex = 5
        Me._btn005.UseVisualStyleBackColor = False
        Me._btn005.Visible = False
        '
        '_btn002
        '
        Me._btn002.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn002.ForeColor = System.Drawing.Color.Blue
        Me._btn002.Location = New System.Drawing.Point(70, 74)
        Me._btn002.Name = "_btn002"
        Me._btn002.Size = New System.Drawing.Size(120, 50)
        Me._btn002.TabIndex = 2
        Me._btn002.UseVisualStyleBackColor = False
        Me._btn002.Visible = False
        '
        '_btn009
        '
        Me._btn009.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn009.ForeColor = System.Drawing.Color.Blue
        Me._btn009.Location = New System.Drawing.Point(322, 130)
        Me._btn009.Name = "_btn009"
        Me._btn009.Size = New System.Drawing.Size(120, 50)
        Me._btn009.TabIndex = 9
        Me._btn009.UseVisualStyleBackColor = False
        Me._btn009.Visible = False
        '
        '_btn006
        '
        Me._btn006.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn006.ForeColor = System.Drawing.Color.Blue
        Me._btn006.Location = New System.Drawing.Point(196, 130)
        Me._btn006.Name = "_btn006"
        Me._btn006.Size = New System.Drawing.Size(120, 50)
        Me._btn006.TabIndex = 6
        Me._btn006.UseVisualStyleBackColor = False
        Me._btn006.Visible = False
        '
        '_btn003
        '
        Me._btn003.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn003.ForeColor = System.Drawing.Color.Blue
        Me._btn003.Location = New System.Drawing.Point(70, 130)
        Me._btn003.Name = "_btn003"
        Me._btn003.Size = New System.Drawing.Size(120, 50)
        Me._btn003.TabIndex = 3
        Me._btn003.UseVisualStyleBackColor = False
        Me._btn003.Visible = False
        '
        '_btnLEFT
        '
        Me._btnLEFT.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnLEFT.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnLEFT.ForeColor = System.Drawing.Color.Blue
        Me._btnLEFT.Location = New System.Drawing.Point(13, 18)
        Me._btnLEFT.Name = "_btnLEFT"
        Me._btnLEFT.Size = New System.Drawing.Size(50, 162)
        Me._btnLEFT.TabIndex = 0
        Me._btnLEFT.Text = "◄"
        Me._btnLEFT.UseVisualStyleBackColor = False
        Me._btnLEFT.Visible = False
        '
        '_btnRIGHT
        '
        Me._btnRIGHT.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnRIGHT.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnRIGHT.ForeColor = System.Drawing.Color.Blue
        Me._btnRIGHT.Location = New System.Drawing.Point(574, 18)
        Me._btnRIGHT.Name = "_btnRIGHT"
        Me._btnRIGHT.Size = New System.Drawing.Size(50, 162)
        Me._btnRIGHT.TabIndex = 13
        Me._btnRIGHT.Text = "►"
        Me._btnRIGHT.UseVisualStyleBackColor = False
        Me._btnRIGHT.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(290, 207)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(334, 38)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "TEST"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Visible = False
        '
        '_btn012
        '
        Me._btn012.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn012.ForeColor = System.Drawing.Color.Blue
        Me._btn012.Location = New System.Drawing.Point(448, 130)
        Me._btn012.Name = "_btn012"
        Me._btn012.Size = New System.Drawing.Size(120, 50)
        Me._btn012.TabIndex = 12
        Me._btn012.UseVisualStyleBackColor = False
        Me._btn012.Visible = False
        '
        '_btn011
        '
        Me._btn011.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn011.ForeColor = System.Drawing.Color.Blue
        Me._btn011.Location = New System.Drawing.Point(448, 74)
        Me._btn011.Name = "_btn011"
        Me._btn011.Size = New System.Drawing.Size(120, 50)
        Me._btn011.TabIndex = 11
        Me._btn011.UseVisualStyleBackColor = False
        Me._btn011.Visible = False
        '
        '_btn010
        '
        Me._btn010.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btn010.ForeColor = System.Drawing.Color.Blue
        Me._btn010.Location = New System.Drawing.Point(448, 18)
        Me._btn010.Name = "_btn010"
        Me._btn010.Size = New System.Drawing.Size(120, 50)
        Me._btn010.TabIndex = 10
        Me._btn010.UseVisualStyleBackColor = False
        Me._btn010.Visible = False
        '
        '_lblDescGiallo
        '
        Me._lblDescGiallo.AutoSize = True
        Me._lblDescGiallo.ForeColor = System.Drawing.Color.Black
        Me._lblDescGiallo.Location = New System.Drawing.Point(70, 231)
        Me._lblDescGiallo.Name = "_lblDescGiallo"
        Me._lblDescGiallo.Size = New System.Drawing.Size(138, 13)
        Me._lblDescGiallo.TabIndex = 20
        Me._lblDescGiallo.Text = "PAGAMENTO CORRENTE"
        '
        '_lblDescRosso
        '
        Me._lblDescRosso.AutoSize = True
        Me._lblDescRosso.ForeColor = System.Drawing.Color.Black
        Me._lblDescRosso.Location = New System.Drawing.Point(70, 208)
        Me._lblDescRosso.Name = "_lblDescRosso"
        Me._lblDescRosso.Size = New System.Drawing.Size(153, 13)
        Me._lblDescRosso.TabIndex = 18
        Me._lblDescRosso.Text = "PAGAMENTO SELEZIONATO"
        '
        '_lblGiallo
        '
        Me._lblGiallo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblGiallo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGiallo.Location = New System.Drawing.Point(38, 230)
        Me._lblGiallo.Name = "_lblGiallo"
        Me._lblGiallo.Size = New System.Drawing.Size(15, 15)
        Me._lblGiallo.TabIndex = 19
        '
        '_lblRosso
        '
        Me._lblRosso.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._lblRosso.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblRosso.Location = New System.Drawing.Point(38, 207)
        Me._lblRosso.Name = "_lblRosso"
        Me._lblRosso.Size = New System.Drawing.Size(15, 15)
        Me._lblRosso.TabIndex = 17
        '
        '_btnConferma
        '
        Me._btnConferma.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnConferma.ForeColor = System.Drawing.Color.Blue
        Me._btnConferma.Location = New System.Drawing.Point(13, 271)
        Me._btnConferma.Name = "_btnConferma"
        Me._btnConferma.Size = New System.Drawing.Size(80, 40)
        Me._btnConferma.TabIndex = 67
        Me._btnConferma.Text = "CONFERMA"
        Me._btnConferma.UseVisualStyleBackColor = False
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._btnAnnulla.Location = New System.Drawing.Point(544, 271)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me._btnAnnulla.TabIndex = 66
        Me._btnAnnulla.Text = "ANNULLA"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        '
        'B016_SelezionePagamenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(641, 323)
        Me.Controls.Add(Me._btnConferma)
        Me.Controls.Add(Me._btnAnnulla)
        Me.Controls.Add(Me._lblDescGiallo)
        Me.Controls.Add(Me._lblDescRosso)
        Me.Controls.Add(Me._lblGiallo)
        Me.Controls.Add(Me._lblRosso)
        Me.Controls.Add(Me._btn012)
        Me.Controls.Add(Me._btn011)
        Me.Controls.Add(Me._btn010)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._btnRIGHT)
        Me.Controls.Add(Me._btnLEFT)
        Me.Controls.Add(Me._btn009)
        Me.Controls.Add(Me._btn006)
        Me.Controls.Add(Me._btn003)
        Me.Controls.Add(Me._btn008)
        Me.Controls.Add(Me._btn005)
        Me.Controls.Add(Me._btn002)
        Me.Controls.Add(Me._btn007)
        Me.Controls.Add(Me._btn004)
        Me.Controls.Add(Me._btn001)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _btn001 As System.Windows.Forms.Button
    Friend WithEvents _btn004 As System.Windows.Forms.Button
    Friend WithEvents _btn007 As System.Windows.Forms.Button
    Friend WithEvents _btn008 As System.Windows.Forms.Button
    Friend WithEvents _btn005 As System.Windows.Forms.Button
    Friend WithEvents _btn002 As System.Windows.Forms.Button
    Friend WithEvents _btn009 As System.Windows.Forms.Button
    Friend WithEvents _btn006 As System.Windows.Forms.Button
    Friend WithEvents _btn003 As System.Windows.Forms.Button
    Friend WithEvents _btnLEFT As System.Windows.Forms.Button
    Friend WithEvents _btnRIGHT As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _btn012 As System.Windows.Forms.Button
    Friend WithEvents _btn011 As System.Windows.Forms.Button
    Friend WithEvents _btn010 As System.Windows.Forms.Button
    Friend WithEvents _lblDescGiallo As System.Windows.Forms.Label
    Friend WithEvents _lblDescRosso As System.Windows.Forms.Label
    Friend WithEvents _lblGiallo As System.Windows.Forms.Label
    Friend WithEvents _lblRosso As System.Windows.Forms.Label
    Friend WithEvents _btnConferma As System.Windows.Forms.Button
    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
End Class
