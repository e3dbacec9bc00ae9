<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LabelScroll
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me._lblA = New System.Windows.Forms.Label()
        Me._lblB = New System.Windows.Forms.Label()
        Me._tmrMovimento = New System.Windows.Forms.Timer(Me.components)
        Me._tmrAutoScroll = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        '_lblA
        '
        Me._lblA.BackColor = System.Drawing.SystemColors.Control
        Me._lblA.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblA.Location = New System.Drawing.Point(0, 0)
        Me._lblA.Name = "_lblA"
        Me._lblA.Size = New System.Drawing.Size(234, 28)
        Me._lblA.TabIndex = 0
        Me._lblA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblB
        '
        Me._lblB.BackColor = System.Drawing.SystemColors.Control
        Me._lblB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblB.Location = New System.Drawing.Point(0, 28)
        Me._lblB.Name = "_lblB"
        Me._lblB.Size = New System.Drawing.Size(234, 28)
        Me._lblB.TabIndex = 1
        Me._lblB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_tmrMovimento
        '
        Me._tmrMovimento.Interval = 1
        '
        '_tmrAutoScroll
        '
        Me._tmrAutoScroll.Interval = 3000
        '
        'LabelScroll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me._lblB)
        Me.Controls.Add(Me._lblA)
        Me.Name = "LabelScroll"
        Me.Size = New System.Drawing.Size(249, 72)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _lblA As System.Windows.Forms.Label
    Friend WithEvents _lblB As System.Windows.Forms.Label
    Friend WithEvents _tmrMovimento As System.Windows.Forms.Timer
    Friend WithEvents _tmrAutoScroll As System.Windows.Forms.Timer

End Class
