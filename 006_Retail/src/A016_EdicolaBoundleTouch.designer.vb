<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A016_EdicolaBoundleTouch
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Me._mainGrid = New System.Windows.Forms.DataGrid
        CType(Me._mainGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_mainGrid
        '
        Me._mainGrid.CaptionVisible = False
        Me._mainGrid.DataMember = ""
        Me._mainGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._mainGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._mainGrid.Location = New System.Drawing.Point(3, 3)
        Me._mainGrid.Name = "_mainGrid"
        Me._mainGrid.ReadOnly = True
        Me._mainGrid.RowHeadersVisible = False
        Me._mainGrid.Size = New System.Drawing.Size(506, 574)
        Me._mainGrid.TabIndex = 51
        '
        'A014_EdicolaBoundleTouch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Controls.Add(Me._mainGrid)
        Me.Name = "A014_EdicolaBoundleTouch"
        Me.Size = New System.Drawing.Size(512, 580)
        CType(Me._mainGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _mainGrid As System.Windows.Forms.DataGrid

End Class
