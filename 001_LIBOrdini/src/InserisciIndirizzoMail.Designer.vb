<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InserisciIndirizzoMail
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me._ctrlInserisciMail = New LIBOrdini.InserisciMail
        Me.orologio = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        '_ctrlInserisciMail
        '
        Me._ctrlInserisciMail.Location = New System.Drawing.Point(0, 0)
        Me._ctrlInserisciMail.Name = "_ctrlInserisciMail"
        Me._ctrlInserisciMail.Size = New System.Drawing.Size(475, 107)
        Me._ctrlInserisciMail.TabIndex = 0
        '
        'orologio
        '
        Me.orologio.Enabled = True
        Me.orologio.Interval = 90
        '
        'InserisciIndirizzoMail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 108)
        Me.Controls.Add(Me._ctrlInserisciMail)
        Me.Name = "InserisciIndirizzoMail"
        Me.Text = "AggiungiIndirizzoMail"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _ctrlInserisciMail As LIBOrdini.InserisciMail
    Friend WithEvents orologio As System.Windows.Forms.Timer
End Class
