<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B011_ListaArticoliEdicola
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
        Me._gridData = New System.Windows.Forms.DataGrid
        Me._bnAnnulla = New System.Windows.Forms.Button
        CType(Me._gridData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_gridData
        '
        Me._gridData.CaptionVisible = False
        Me._gridData.DataMember = ""
        Me._gridData.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gridData.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridData.Location = New System.Drawing.Point(10, 16)
        Me._gridData.Name = "_gridData"
        Me._gridData.Size = New System.Drawing.Size(950, 407)
        Me._gridData.TabIndex = 52
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(888, 451)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 51
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        'B011_ListaArticoliEdicola
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(970, 497)
        Me.Controls.Add(Me._gridData)
        Me.Controls.Add(Me._bnAnnulla)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "B011_ListaArticoliEdicola"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._gridData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _gridData As System.Windows.Forms.DataGrid
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
End Class
