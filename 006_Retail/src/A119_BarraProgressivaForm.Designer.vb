<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A119_BarraProgressivaForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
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
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._myProgressBar = New Retail.A120_BarraProgressiva
        Me.SuspendLayout()
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.Location = New System.Drawing.Point(252, 62)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(75, 23)
        Me._bnAnnulla.TabIndex = 1
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = True
        '
        '_myProgressBar
        '
        Me._myProgressBar.Location = New System.Drawing.Point(2, 3)
        Me._myProgressBar.Name = "_myProgressBar"
        Me._myProgressBar.Size = New System.Drawing.Size(331, 53)
        Me._myProgressBar.TabIndex = 0
        '
        'A119_BarraProgressivaForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(336, 90)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._myProgressBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "BarraProgressivaForm"
        Me.Text = "BarraProgressivaForm"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _myProgressBar As Retail.A120_BarraProgressiva
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
End Class
