<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VisoreTabelle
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
        Me.DGPlus = New ElriTor.DataGridPlus
        CType(Me.DGPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGPlus
        '
        Me.DGPlus.AlternatingBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DGPlus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGPlus.CaptionVisible = False
        Me.DGPlus.DataMember = ""
        Me.DGPlus.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DGPlus.Location = New System.Drawing.Point(2, 2)
        Me.DGPlus.Name = "DGPlus"
        Me.DGPlus.ReadOnly = True
        Me.DGPlus.Size = New System.Drawing.Size(895, 488)
        Me.DGPlus.TabIndex = 4
        '
        'VisoreTabelle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(899, 492)
        Me.Controls.Add(Me.DGPlus)
        Me.Name = "VisoreTabelle"
        CType(Me.DGPlus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGPlus As ElriTor.DataGridPlus
End Class
