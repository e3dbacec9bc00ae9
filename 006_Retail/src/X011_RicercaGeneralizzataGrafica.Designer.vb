<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class X011_RicercaGeneralizzataGrafica
    Inherits System.Windows.Forms.Form

    'Form reimposta il metodo Dispose per pulire l'elenco dei componenti.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(X011_RicercaGeneralizzataGrafica))
        Me._lblTitolo = New System.Windows.Forms.Label
        Me._lblDENOMINAZIONE = New System.Windows.Forms.Label
        Me._lblCODICE = New System.Windows.Forms.Label
        Me._lblTEST = New System.Windows.Forms.Label
        Me._pcbCheck = New System.Windows.Forms.PictureBox
        Me._lblRicercaPer = New System.Windows.Forms.Label
        Me._txtRicerca = New System.Windows.Forms.TextBox
        Me._btnChiudi = New System.Windows.Forms.Button
        Me._panVISION = New System.Windows.Forms.Panel
        Me._ckbHideText = New System.Windows.Forms.CheckBox
        CType(Me._pcbCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_lblTitolo
        '
        Me._lblTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblTitolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTitolo.ForeColor = System.Drawing.Color.Black
        Me._lblTitolo.Location = New System.Drawing.Point(12, 9)
        Me._lblTitolo.Name = "_lblTitolo"
        Me._lblTitolo.Size = New System.Drawing.Size(844, 38)
        Me._lblTitolo.TabIndex = 0
        Me._lblTitolo.Text = "RICERCA"
        Me._lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDENOMINAZIONE
        '
        Me._lblDENOMINAZIONE.BackColor = System.Drawing.Color.Gold
        Me._lblDENOMINAZIONE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblDENOMINAZIONE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDENOMINAZIONE.Location = New System.Drawing.Point(294, 51)
        Me._lblDENOMINAZIONE.Name = "_lblDENOMINAZIONE"
        Me._lblDENOMINAZIONE.Size = New System.Drawing.Size(307, 23)
        Me._lblDENOMINAZIONE.TabIndex = 3
        Me._lblDENOMINAZIONE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblDENOMINAZIONE.Visible = False
        '
        '_lblCODICE
        '
        Me._lblCODICE.BackColor = System.Drawing.Color.Salmon
        Me._lblCODICE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCODICE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCODICE.Location = New System.Drawing.Point(119, 51)
        Me._lblCODICE.Name = "_lblCODICE"
        Me._lblCODICE.Size = New System.Drawing.Size(169, 23)
        Me._lblCODICE.TabIndex = 2
        Me._lblCODICE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCODICE.Visible = False
        '
        '_lblTEST
        '
        Me._lblTEST.BackColor = System.Drawing.Color.YellowGreen
        Me._lblTEST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTEST.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTEST.Location = New System.Drawing.Point(13, 51)
        Me._lblTEST.Name = "_lblTEST"
        Me._lblTEST.Size = New System.Drawing.Size(100, 23)
        Me._lblTEST.TabIndex = 1
        Me._lblTEST.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblTEST.Visible = False
        '
        '_pcbCheck
        '
        Me._pcbCheck.BackgroundImage = CType(resources.GetObject("_pcbCheck.BackgroundImage"), System.Drawing.Image)
        Me._pcbCheck.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbCheck.Location = New System.Drawing.Point(636, 55)
        Me._pcbCheck.Name = "_pcbCheck"
        Me._pcbCheck.Size = New System.Drawing.Size(60, 60)
        Me._pcbCheck.TabIndex = 123
        Me._pcbCheck.TabStop = False
        Me._pcbCheck.Visible = False
        '
        '_lblRicercaPer
        '
        Me._lblRicercaPer.AutoSize = True
        Me._lblRicercaPer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblRicercaPer.ForeColor = System.Drawing.Color.Black
        Me._lblRicercaPer.Location = New System.Drawing.Point(176, 82)
        Me._lblRicercaPer.Name = "_lblRicercaPer"
        Me._lblRicercaPer.Size = New System.Drawing.Size(78, 16)
        Me._lblRicercaPer.TabIndex = 4
        Me._lblRicercaPer.Text = "Ricerca per"
        '
        '_txtRicerca
        '
        Me._txtRicerca.BackColor = System.Drawing.Color.White
        Me._txtRicerca.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtRicerca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtRicerca.ForeColor = System.Drawing.Color.Black
        Me._txtRicerca.Location = New System.Drawing.Point(294, 79)
        Me._txtRicerca.Name = "_txtRicerca"
        Me._txtRicerca.Size = New System.Drawing.Size(307, 22)
        Me._txtRicerca.TabIndex = 5
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(776, 480)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me._btnChiudi.TabIndex = 8
        Me._btnChiudi.Text = "CHIUDI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_panVISION
        '
        Me._panVISION.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._panVISION.Location = New System.Drawing.Point(14, 124)
        Me._panVISION.Name = "_panVISION"
        Me._panVISION.Size = New System.Drawing.Size(842, 350)
        Me._panVISION.TabIndex = 6
        '
        '_ckbHideText
        '
        Me._ckbHideText.Appearance = System.Windows.Forms.Appearance.Button
        Me._ckbHideText.BackColor = System.Drawing.Color.LightSteelBlue
        Me._ckbHideText.ForeColor = System.Drawing.Color.Blue
        Me._ckbHideText.Location = New System.Drawing.Point(14, 480)
        Me._ckbHideText.Name = "_ckbHideText"
        Me._ckbHideText.Size = New System.Drawing.Size(99, 40)
        Me._ckbHideText.TabIndex = 7
        Me._ckbHideText.Text = "NASCONDI TESTO"
        Me._ckbHideText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._ckbHideText.UseVisualStyleBackColor = False
        '
        'X011_RicercaGeneralizzataGrafica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(868, 526)
        Me.Controls.Add(Me._ckbHideText)
        Me.Controls.Add(Me._panVISION)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._lblDENOMINAZIONE)
        Me.Controls.Add(Me._lblCODICE)
        Me.Controls.Add(Me._lblTEST)
        Me.Controls.Add(Me._pcbCheck)
        Me.Controls.Add(Me._lblRicercaPer)
        Me.Controls.Add(Me._txtRicerca)
        Me.Controls.Add(Me._lblTitolo)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "X011_RicercaGeneralizzataGrafica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._pcbCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblTitolo As System.Windows.Forms.Label
    Friend WithEvents _lblDENOMINAZIONE As System.Windows.Forms.Label
    Friend WithEvents _lblCODICE As System.Windows.Forms.Label
    Friend WithEvents _lblTEST As System.Windows.Forms.Label
    Friend WithEvents _pcbCheck As System.Windows.Forms.PictureBox
    Friend WithEvents _lblRicercaPer As System.Windows.Forms.Label
    Friend WithEvents _txtRicerca As System.Windows.Forms.TextBox
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _panVISION As System.Windows.Forms.Panel
    Friend WithEvents _ckbHideText As System.Windows.Forms.CheckBox

End Class
