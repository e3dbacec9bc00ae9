<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NuovaReportViewer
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
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._crptViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.SuspendLayout()
        '
        '_crptViewer
        '
        Me._crptViewer.ActiveViewIndex = -1
        Me._crptViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._crptViewer.DisplayGroupTree = False
        Me._crptViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me._crptViewer.Location = New System.Drawing.Point(0, 0)
        Me._crptViewer.Name = "_crptViewer"
        Me._crptViewer.SelectionFormula = ""
        Me._crptViewer.Size = New System.Drawing.Size(698, 553)
        Me._crptViewer.TabIndex = 0
        Me._crptViewer.ViewTimeSelectionFormula = ""
        '
        'NuovaReportViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(698, 553)
        Me.Controls.Add(Me._crptViewer)
        Me.Name = "NuovaReportViewer"
        Me.Text = "ReportViewer"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _crptViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
End Class
