<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A026_ConfezioniRicercaConfezioniFornitori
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
    'Non modificarla tramite l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._gridDati = New System.Windows.Forms.DataGrid
        CType(Me._gridDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_gridDati
        '
        Me._gridDati.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gridDati.CaptionVisible = False
        Me._gridDati.DataMember = ""
        Me._gridDati.ForeColor = System.Drawing.SystemColors.ControlText
        Me._gridDati.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridDati.Location = New System.Drawing.Point(13, 12)
        Me._gridDati.Name = "_gridDati"
        Me._gridDati.ParentRowsForeColor = System.Drawing.SystemColors.ControlText
        Me._gridDati.ReadOnly = True
        Me._gridDati.Size = New System.Drawing.Size(790, 340)
        Me._gridDati.TabIndex = 2
        '
        'A026_ConfezioniRicercaConfezioniFornitori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(816, 366)
        Me.Controls.Add(Me._gridDati)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A039_ArticoliRicercaArticoliFornitori"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._gridDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _gridDati As System.Windows.Forms.DataGrid
End Class
