<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B021_SelezioneUscita
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me._lblDescrizione = New System.Windows.Forms.Label
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        '_lblDescrizione
        '
        Me._lblDescrizione.Location = New System.Drawing.Point(12, 10)
        Me._lblDescrizione.Name = "_lblDescrizione"
        Me._lblDescrizione.Size = New System.Drawing.Size(370, 24)
        Me._lblDescrizione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_bnUscita1 ... _bnUscita9: one button per course, three per row
        '
        For i As Integer = 1 To 9
            Dim bn As New System.Windows.Forms.Button
            bn.BackColor = System.Drawing.SystemColors.ControlDarkDark
            bn.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!)
            bn.Location = New System.Drawing.Point(40 + ((i - 1) Mod 3) * 110, 40 + ((i - 1) \ 3) * 68)
            bn.Name = "_bnUscita" & i
            bn.Size = New System.Drawing.Size(96, 60)
            bn.TabIndex = i
            bn.Tag = i
            bn.Text = CStr(i)
            bn.UseVisualStyleBackColor = False
            AddHandler bn.Click, AddressOf _bnUscita_Click
            Me.Controls.Add(bn)
        Next
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(310, 255)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 10
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        'B021_SelezioneUscita
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(394, 299)
        Me.Controls.Add(Me._lblDescrizione)
        Me.Controls.Add(Me._bnAnnulla)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "B021_SelezioneUscita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "   Uscita"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _lblDescrizione As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button

End Class
