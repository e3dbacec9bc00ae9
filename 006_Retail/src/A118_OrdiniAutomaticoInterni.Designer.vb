<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A118_OrdiniAutomaticoInterni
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
    Me._pcbBarra = New System.Windows.Forms.PictureBox()
    Me._lblClienti = New System.Windows.Forms.Label()
    Me._cmbClienti = New System.Windows.Forms.ComboBox()
    Me._bnEsegui = New System.Windows.Forms.Button()
    Me._bnAnnulla = New System.Windows.Forms.Button()
    Me.Orologio2 = New System.Windows.Forms.Timer(Me.components)
    CType(Me._pcbBarra, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    '_pcbBarra
    '
    Me._pcbBarra.Location = New System.Drawing.Point(155, 86)
    Me._pcbBarra.Name = "_pcbBarra"
    Me._pcbBarra.Size = New System.Drawing.Size(360, 32)
    Me._pcbBarra.TabIndex = 103
    Me._pcbBarra.TabStop = False
    Me._pcbBarra.Visible = False
    '
    '_lblClienti
    '
    Me._lblClienti.Location = New System.Drawing.Point(12, 19)
    Me._lblClienti.Name = "_lblClienti"
    Me._lblClienti.Size = New System.Drawing.Size(240, 13)
    Me._lblClienti.TabIndex = 102
    Me._lblClienti.Text = "Cliente a cui associare l'ordine..."
    '
    '_cmbClienti
    '
    Me._cmbClienti.FormattingEnabled = True
    Me._cmbClienti.Location = New System.Drawing.Point(14, 39)
    Me._cmbClienti.Name = "_cmbClienti"
    Me._cmbClienti.Size = New System.Drawing.Size(281, 21)
    Me._cmbClienti.TabIndex = 101
    '
    '_bnEsegui
    '
    Me._bnEsegui.BackColor = System.Drawing.SystemColors.ControlDarkDark
    Me._bnEsegui.ForeColor = System.Drawing.Color.White
    Me._bnEsegui.Location = New System.Drawing.Point(14, 86)
    Me._bnEsegui.Name = "_bnEsegui"
    Me._bnEsegui.Size = New System.Drawing.Size(90, 32)
    Me._bnEsegui.TabIndex = 99
    Me._bnEsegui.Text = "Esegui"
    Me._bnEsegui.UseVisualStyleBackColor = False
    '
    '_bnAnnulla
    '
    Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
    Me._bnAnnulla.ForeColor = System.Drawing.Color.White
    Me._bnAnnulla.Location = New System.Drawing.Point(567, 86)
    Me._bnAnnulla.Name = "_bnAnnulla"
    Me._bnAnnulla.Size = New System.Drawing.Size(90, 32)
    Me._bnAnnulla.TabIndex = 100
    Me._bnAnnulla.Text = "Annulla"
    Me._bnAnnulla.UseVisualStyleBackColor = False
    '
    'Orologio2
    '
    Me.Orologio2.Interval = 50
    '
    'A118_OrdiniAutomaticoInterni
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
    Me.ClientSize = New System.Drawing.Size(670, 134)
    Me.Controls.Add(Me._pcbBarra)
    Me.Controls.Add(Me._lblClienti)
    Me.Controls.Add(Me._cmbClienti)
    Me.Controls.Add(Me._bnEsegui)
    Me.Controls.Add(Me._bnAnnulla)
    Me.ForeColor = System.Drawing.Color.White
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
    Me.Name = "A118_OrdiniAutomaticoInterni"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    CType(Me._pcbBarra, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents _pcbBarra As System.Windows.Forms.PictureBox
  Friend WithEvents _lblClienti As System.Windows.Forms.Label
  Friend WithEvents _cmbClienti As System.Windows.Forms.ComboBox
  Friend WithEvents _bnEsegui As System.Windows.Forms.Button
  Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
  Friend WithEvents Orologio2 As System.Windows.Forms.Timer
End Class
