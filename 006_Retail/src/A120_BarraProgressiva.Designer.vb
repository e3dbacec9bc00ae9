<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A120_BarraProgressiva
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Me._lblText = New System.Windows.Forms.Label
        Me._progressBar = New System.Windows.Forms.ProgressBar
        Me._timer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        '_lblText
        '
        Me._lblText.Location = New System.Drawing.Point(6, 3)
        Me._lblText.Name = "_lblText"
        Me._lblText.Size = New System.Drawing.Size(318, 20)
        Me._lblText.TabIndex = 3
        '
        '_progressBar
        '
        Me._progressBar.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._progressBar.Location = New System.Drawing.Point(6, 26)
        Me._progressBar.Name = "_progressBar"
        Me._progressBar.Size = New System.Drawing.Size(318, 23)
        Me._progressBar.TabIndex = 2
        '
        '_timer
        '
        Me._timer.Interval = 80
        '
        'BarraProgressiva
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me._lblText)
        Me.Controls.Add(Me._progressBar)
        Me.Name = "BarraProgressiva"
        Me.Size = New System.Drawing.Size(331, 53)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _lblText As System.Windows.Forms.Label
    Friend WithEvents _progressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents _timer As System.Windows.Forms.Timer

End Class
