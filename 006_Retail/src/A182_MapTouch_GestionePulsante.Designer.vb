<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A182_MapTouch_GestionePulsante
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A182_MapTouch_GestionePulsante))
        Me._txtNomeTavolo = New System.Windows.Forms.TextBox
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._lblNomeTavolo = New System.Windows.Forms.Label
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._lblDescContoAssociato = New System.Windows.Forms.Label
        Me._lblForma = New System.Windows.Forms.Label
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox0 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me._btnFormaPrecedente = New System.Windows.Forms.Button
        Me._btnFormaSuccessiva = New System.Windows.Forms.Button
        Me._lblContoAssociato = New System.Windows.Forms.Label
        Me._PanelForma = New ElriTor.MapComponentPanel
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_txtNomeTavolo
        '
        Me._txtNomeTavolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtNomeTavolo.Location = New System.Drawing.Point(13, 52)
        Me._txtNomeTavolo.Name = "_txtNomeTavolo"
        Me._txtNomeTavolo.Size = New System.Drawing.Size(264, 20)
        Me._txtNomeTavolo.TabIndex = 3
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(508, 308)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 21
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_lblNomeTavolo
        '
        Me._lblNomeTavolo.ForeColor = System.Drawing.Color.White
        Me._lblNomeTavolo.Location = New System.Drawing.Point(13, 29)
        Me._lblNomeTavolo.Name = "_lblNomeTavolo"
        Me._lblNomeTavolo.Size = New System.Drawing.Size(264, 20)
        Me._lblNomeTavolo.TabIndex = 2
        Me._lblNomeTavolo.Text = "NOME TAVOLO"
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(94, 308)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 20
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(16, 308)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 19
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_lblDescContoAssociato
        '
        Me._lblDescContoAssociato.ForeColor = System.Drawing.Color.White
        Me._lblDescContoAssociato.Location = New System.Drawing.Point(16, 88)
        Me._lblDescContoAssociato.Name = "_lblDescContoAssociato"
        Me._lblDescContoAssociato.Size = New System.Drawing.Size(261, 20)
        Me._lblDescContoAssociato.TabIndex = 4
        Me._lblDescContoAssociato.Text = "CONTO ASSOCIATO"
        Me._lblDescContoAssociato.Visible = False
        '
        '_lblForma
        '
        Me._lblForma.ForeColor = System.Drawing.Color.White
        Me._lblForma.Location = New System.Drawing.Point(332, 29)
        Me._lblForma.Name = "_lblForma"
        Me._lblForma.Size = New System.Drawing.Size(243, 20)
        Me._lblForma.TabIndex = 9
        Me._lblForma.Text = "FORMA"
        Me._lblForma.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox10
        '
        Me.PictureBox10.BackgroundImage = CType(resources.GetObject("PictureBox10.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox10.Location = New System.Drawing.Point(256, 85)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox10.TabIndex = 86
        Me.PictureBox10.TabStop = False
        Me.PictureBox10.Visible = False
        '
        'PictureBox9
        '
        Me.PictureBox9.BackgroundImage = CType(resources.GetObject("PictureBox9.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox9.Location = New System.Drawing.Point(230, 85)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox9.TabIndex = 85
        Me.PictureBox9.TabStop = False
        Me.PictureBox9.Visible = False
        '
        'PictureBox0
        '
        Me.PictureBox0.BackgroundImage = CType(resources.GetObject("PictureBox0.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox0.Location = New System.Drawing.Point(166, 85)
        Me.PictureBox0.Name = "PictureBox0"
        Me.PictureBox0.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox0.TabIndex = 79
        Me.PictureBox0.TabStop = False
        Me.PictureBox0.Visible = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackgroundImage = CType(resources.GetObject("PictureBox6.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox6.Location = New System.Drawing.Point(192, 85)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox6.TabIndex = 80
        Me.PictureBox6.TabStop = False
        Me.PictureBox6.Visible = False
        '
        '_btnFormaPrecedente
        '
        Me._btnFormaPrecedente.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnFormaPrecedente.ForeColor = System.Drawing.Color.White
        Me._btnFormaPrecedente.Location = New System.Drawing.Point(47, 205)
        Me._btnFormaPrecedente.Name = "_btnFormaPrecedente"
        Me._btnFormaPrecedente.Size = New System.Drawing.Size(72, 32)
        Me._btnFormaPrecedente.TabIndex = 88
        Me._btnFormaPrecedente.Text = "<"
        Me._btnFormaPrecedente.UseVisualStyleBackColor = False
        '
        '_btnFormaSuccessiva
        '
        Me._btnFormaSuccessiva.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnFormaSuccessiva.ForeColor = System.Drawing.Color.White
        Me._btnFormaSuccessiva.Location = New System.Drawing.Point(140, 205)
        Me._btnFormaSuccessiva.Name = "_btnFormaSuccessiva"
        Me._btnFormaSuccessiva.Size = New System.Drawing.Size(72, 32)
        Me._btnFormaSuccessiva.TabIndex = 89
        Me._btnFormaSuccessiva.Text = ">"
        Me._btnFormaSuccessiva.UseVisualStyleBackColor = False
        '
        '_lblContoAssociato
        '
        Me._lblContoAssociato.BackColor = System.Drawing.Color.White
        Me._lblContoAssociato.ForeColor = System.Drawing.Color.Black
        Me._lblContoAssociato.Location = New System.Drawing.Point(13, 115)
        Me._lblContoAssociato.Name = "_lblContoAssociato"
        Me._lblContoAssociato.Size = New System.Drawing.Size(264, 20)
        Me._lblContoAssociato.TabIndex = 91
        Me._lblContoAssociato.Visible = False
        '
        '_PanelForma
        '
        Me._PanelForma.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._PanelForma.Location = New System.Drawing.Point(335, 52)
        Me._PanelForma.Name = "_PanelForma"
        Me._PanelForma.Size = New System.Drawing.Size(240, 240)
        Me._PanelForma.TabIndex = 90
        '
        'A182_MapTouch_GestionePulsante
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(590, 352)
        Me.Controls.Add(Me._lblContoAssociato)
        Me.Controls.Add(Me._PanelForma)
        Me.Controls.Add(Me._btnFormaSuccessiva)
        Me.Controls.Add(Me._btnFormaPrecedente)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.PictureBox0)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me._lblForma)
        Me.Controls.Add(Me._txtNomeTavolo)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._lblNomeTavolo)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._lblDescContoAssociato)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _txtNomeTavolo As System.Windows.Forms.TextBox
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _lblNomeTavolo As System.Windows.Forms.Label
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _lblDescContoAssociato As System.Windows.Forms.Label
    Friend WithEvents _lblForma As System.Windows.Forms.Label
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox0 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents _btnFormaPrecedente As System.Windows.Forms.Button
    Friend WithEvents _btnFormaSuccessiva As System.Windows.Forms.Button
    Friend WithEvents _PanelForma As ElriTor.MapComponentPanel
    Friend WithEvents _lblContoAssociato As System.Windows.Forms.Label

End Class
