<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A111_OrdiniRicevuti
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
        Me._bnEvadiOrdine = New System.Windows.Forms.Button
        Me._bnStampaDDTs = New System.Windows.Forms.Button
        Me._lblFile = New System.Windows.Forms.Label
        Me._bnApriFileOrdine = New System.Windows.Forms.Button
        Me._txtPathFile = New System.Windows.Forms.TextBox
        Me._chkAccettato = New System.Windows.Forms.CheckBox
        Me._gridData = New System.Windows.Forms.DataGrid
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnRicerca = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnRegistra = New System.Windows.Forms.Button
        Me._OpenFile = New System.Windows.Forms.OpenFileDialog
        CType(Me._gridData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_bnEvadiOrdine
        '
        Me._bnEvadiOrdine.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEvadiOrdine.Enabled = False
        Me._bnEvadiOrdine.ForeColor = System.Drawing.Color.White
        Me._bnEvadiOrdine.Location = New System.Drawing.Point(495, 532)
        Me._bnEvadiOrdine.Name = "_bnEvadiOrdine"
        Me._bnEvadiOrdine.Size = New System.Drawing.Size(124, 32)
        Me._bnEvadiOrdine.TabIndex = 84
        Me._bnEvadiOrdine.Text = "Evasione Totale"
        Me._bnEvadiOrdine.UseVisualStyleBackColor = False
        '
        '_bnStampaDDTs
        '
        Me._bnStampaDDTs.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnStampaDDTs.ForeColor = System.Drawing.Color.White
        Me._bnStampaDDTs.Location = New System.Drawing.Point(339, 532)
        Me._bnStampaDDTs.Name = "_bnStampaDDTs"
        Me._bnStampaDDTs.Size = New System.Drawing.Size(72, 32)
        Me._bnStampaDDTs.TabIndex = 83
        Me._bnStampaDDTs.Text = "DDTs"
        Me._bnStampaDDTs.UseVisualStyleBackColor = False
        '
        '_lblFile
        '
        Me._lblFile.AutoSize = True
        Me._lblFile.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblFile.ForeColor = System.Drawing.Color.White
        Me._lblFile.Location = New System.Drawing.Point(26, 12)
        Me._lblFile.Name = "_lblFile"
        Me._lblFile.Size = New System.Drawing.Size(63, 13)
        Me._lblFile.TabIndex = 82
        Me._lblFile.Text = "File d'ordine"
        '
        '_bnApriFileOrdine
        '
        Me._bnApriFileOrdine.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnApriFileOrdine.ForeColor = System.Drawing.Color.White
        Me._bnApriFileOrdine.Location = New System.Drawing.Point(688, 26)
        Me._bnApriFileOrdine.Name = "_bnApriFileOrdine"
        Me._bnApriFileOrdine.Size = New System.Drawing.Size(74, 27)
        Me._bnApriFileOrdine.TabIndex = 81
        Me._bnApriFileOrdine.Text = "Apre"
        Me._bnApriFileOrdine.UseVisualStyleBackColor = False
        '
        '_txtPathFile
        '
        Me._txtPathFile.Location = New System.Drawing.Point(12, 30)
        Me._txtPathFile.Name = "_txtPathFile"
        Me._txtPathFile.Size = New System.Drawing.Size(648, 20)
        Me._txtPathFile.TabIndex = 80
        '
        '_chkAccettato
        '
        Me._chkAccettato.AutoSize = True
        Me._chkAccettato.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._chkAccettato.ForeColor = System.Drawing.Color.White
        Me._chkAccettato.Location = New System.Drawing.Point(17, 500)
        Me._chkAccettato.Name = "_chkAccettato"
        Me._chkAccettato.Size = New System.Drawing.Size(72, 17)
        Me._chkAccettato.TabIndex = 79
        Me._chkAccettato.Text = "Accettato"
        Me._chkAccettato.UseVisualStyleBackColor = False
        '
        '_gridData
        '
        Me._gridData.CaptionVisible = False
        Me._gridData.DataMember = ""
        Me._gridData.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridData.Location = New System.Drawing.Point(12, 68)
        Me._gridData.Name = "_gridData"
        Me._gridData.ReadOnly = True
        Me._gridData.Size = New System.Drawing.Size(750, 417)
        Me._gridData.TabIndex = 78
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(690, 532)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 77
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(167, 532)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 76
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(89, 532)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 75
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnRegistra
        '
        Me._bnRegistra.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRegistra.ForeColor = System.Drawing.Color.White
        Me._bnRegistra.Location = New System.Drawing.Point(11, 532)
        Me._bnRegistra.Name = "_bnRegistra"
        Me._bnRegistra.Size = New System.Drawing.Size(72, 32)
        Me._bnRegistra.TabIndex = 74
        Me._bnRegistra.Text = "Registra"
        Me._bnRegistra.UseVisualStyleBackColor = False
        '
        'A111_OrdiniRicevuti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(774, 576)
        Me.Controls.Add(Me._bnEvadiOrdine)
        Me.Controls.Add(Me._bnStampaDDTs)
        Me.Controls.Add(Me._lblFile)
        Me.Controls.Add(Me._bnApriFileOrdine)
        Me.Controls.Add(Me._txtPathFile)
        Me.Controls.Add(Me._chkAccettato)
        Me.Controls.Add(Me._gridData)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnRegistra)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A111_OrdiniRicevuti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._gridData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _bnEvadiOrdine As System.Windows.Forms.Button
    Friend WithEvents _bnStampaDDTs As System.Windows.Forms.Button
    Friend WithEvents _lblFile As System.Windows.Forms.Label
    Friend WithEvents _bnApriFileOrdine As System.Windows.Forms.Button
    Friend WithEvents _txtPathFile As System.Windows.Forms.TextBox
    Friend WithEvents _chkAccettato As System.Windows.Forms.CheckBox
    Friend WithEvents _gridData As System.Windows.Forms.DataGrid
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnRegistra As System.Windows.Forms.Button
    Friend WithEvents _OpenFile As System.Windows.Forms.OpenFileDialog
End Class
