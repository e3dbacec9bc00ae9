<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B040_DispositivoAzzurra
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B040_DispositivoAzzurra))
        Me._btnChiudi = New System.Windows.Forms.Button()
        Me._lblValore = New System.Windows.Forms.Label()
        Me._lblDescValore = New System.Windows.Forms.Label()
        Me._lblDescCodice = New System.Windows.Forms.Label()
        Me._lblCodice = New System.Windows.Forms.Label()
        Me._btnScarica = New System.Windows.Forms.Button()
        Me._btnCarica = New System.Windows.Forms.Button()
        Me._tmrThread = New System.Windows.Forms.Timer(Me.components)
        Me._pcbAzzurra = New System.Windows.Forms.PictureBox()
        CType(Me._pcbAzzurra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(245, 198)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me._btnChiudi.TabIndex = 6
        Me._btnChiudi.Text = "CHIUDI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_lblValore
        '
        Me._lblValore.BackColor = System.Drawing.SystemColors.Window
        Me._lblValore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblValore.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblValore.ForeColor = System.Drawing.Color.Black
        Me._lblValore.Location = New System.Drawing.Point(128, 114)
        Me._lblValore.Name = "_lblValore"
        Me._lblValore.Size = New System.Drawing.Size(120, 37)
        Me._lblValore.TabIndex = 3
        Me._lblValore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescValore
        '
        Me._lblDescValore.BackColor = System.Drawing.Color.Silver
        Me._lblDescValore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescValore.ForeColor = System.Drawing.Color.Black
        Me._lblDescValore.Location = New System.Drawing.Point(12, 114)
        Me._lblDescValore.Name = "_lblDescValore"
        Me._lblDescValore.Size = New System.Drawing.Size(110, 20)
        Me._lblDescValore.TabIndex = 2
        Me._lblDescValore.Text = "VALORE"
        Me._lblDescValore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblDescCodice
        '
        Me._lblDescCodice.BackColor = System.Drawing.Color.Silver
        Me._lblDescCodice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescCodice.ForeColor = System.Drawing.Color.Black
        Me._lblDescCodice.Location = New System.Drawing.Point(12, 83)
        Me._lblDescCodice.Name = "_lblDescCodice"
        Me._lblDescCodice.Size = New System.Drawing.Size(110, 20)
        Me._lblDescCodice.TabIndex = 0
        Me._lblDescCodice.Text = "CODICE"
        Me._lblDescCodice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblCodice
        '
        Me._lblCodice.BackColor = System.Drawing.SystemColors.Window
        Me._lblCodice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCodice.ForeColor = System.Drawing.Color.Black
        Me._lblCodice.Location = New System.Drawing.Point(128, 83)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(200, 20)
        Me._lblCodice.TabIndex = 1
        Me._lblCodice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnScarica
        '
        Me._btnScarica.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnScarica.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnScarica.ForeColor = System.Drawing.Color.Blue
        Me._btnScarica.Location = New System.Drawing.Point(98, 198)
        Me._btnScarica.Name = "_btnScarica"
        Me._btnScarica.Size = New System.Drawing.Size(80, 40)
        Me._btnScarica.TabIndex = 5
        Me._btnScarica.Text = "SCARICA"
        Me._btnScarica.UseVisualStyleBackColor = False
        '
        '_btnCarica
        '
        Me._btnCarica.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnCarica.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCarica.ForeColor = System.Drawing.Color.Blue
        Me._btnCarica.Location = New System.Drawing.Point(12, 198)
        Me._btnCarica.Name = "_btnCarica"
        Me._btnCarica.Size = New System.Drawing.Size(80, 40)
        Me._btnCarica.TabIndex = 4
        Me._btnCarica.Text = "CARICA"
        Me._btnCarica.UseVisualStyleBackColor = False
        '
        '_tmrThread
        '
        Me._tmrThread.Enabled = True
        '
        '_pcbAzzurra
        '
        Me._pcbAzzurra.BackgroundImage = CType(resources.GetObject("_pcbAzzurra.BackgroundImage"), System.Drawing.Image)
        Me._pcbAzzurra.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbAzzurra.Location = New System.Drawing.Point(12, 12)
        Me._pcbAzzurra.Name = "_pcbAzzurra"
        Me._pcbAzzurra.Size = New System.Drawing.Size(316, 52)
        Me._pcbAzzurra.TabIndex = 7
        Me._pcbAzzurra.TabStop = False
        '
        'B040_DispositivoAzzurra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(339, 246)
        Me.Controls.Add(Me._pcbAzzurra)
        Me.Controls.Add(Me._btnScarica)
        Me.Controls.Add(Me._lblValore)
        Me.Controls.Add(Me._btnCarica)
        Me.Controls.Add(Me._lblDescValore)
        Me.Controls.Add(Me._lblDescCodice)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._lblCodice)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "B040_DispositivoAzzurra"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._pcbAzzurra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
    Friend WithEvents _lblDescCodice As System.Windows.Forms.Label
    Friend WithEvents _btnScarica As System.Windows.Forms.Button
    Friend WithEvents _btnCarica As System.Windows.Forms.Button
    Friend WithEvents _lblDescValore As System.Windows.Forms.Label
    Friend WithEvents _lblValore As System.Windows.Forms.Label
    Friend WithEvents _tmrThread As System.Windows.Forms.Timer
    Friend WithEvents _pcbAzzurra As System.Windows.Forms.PictureBox
    
End Class
