<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MiniPlanningForm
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
        Me.components = New System.ComponentModel.Container
        Me.orologio = New System.Windows.Forms.Timer(Me.components)
        Me._plnMezzore = New Global.ConsoleIxnedor.planningHours
        Me._bnInserisci = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnChiudi = New System.Windows.Forms.Button
        Me._bnEliminaTutti = New System.Windows.Forms.Button
        Me._mplanning = New Global.ConsoleIxnedor.miniPlanning
        Me.SuspendLayout()
        '
        'orologio
        '
        Me.orologio.Enabled = True
        Me.orologio.Interval = 90
        '
        '_plnMezzore
        '
        Me._plnMezzore.alleMinuti = -1
        Me._plnMezzore.alleOra = -1
        Me._plnMezzore.anno = 2009
        Me._plnMezzore.codiceAccessorio = Nothing
        Me._plnMezzore.codiceImpegno = ""
        Me._plnMezzore.dalleMinuti = -1
        Me._plnMezzore.dalleOra = -1
        Me._plnMezzore.giorno = 9
        Me._plnMezzore.Location = New System.Drawing.Point(169, 3)
        Me._plnMezzore.mese = 5
        Me._plnMezzore.Name = "_plnMezzore"
        Me._plnMezzore.quantitaRichiesta = 0
        Me._plnMezzore.Size = New System.Drawing.Size(273, 142)
        Me._plnMezzore.TabIndex = 1
        '
        '_bnInserisci
        '
        Me._bnInserisci.Location = New System.Drawing.Point(3, 163)
        Me._bnInserisci.Name = "_bnInserisci"
        Me._bnInserisci.Size = New System.Drawing.Size(75, 23)
        Me._bnInserisci.TabIndex = 4
        Me._bnInserisci.Text = "Inserisci"
        Me._bnInserisci.UseVisualStyleBackColor = True
        '
        '_bnElimina
        '
        Me._bnElimina.Location = New System.Drawing.Point(84, 163)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(75, 23)
        Me._bnElimina.TabIndex = 5
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = True
        '
        '_bnChiudi
        '
        Me._bnChiudi.Location = New System.Drawing.Point(367, 163)
        Me._bnChiudi.Name = "_bnChiudi"
        Me._bnChiudi.Size = New System.Drawing.Size(75, 23)
        Me._bnChiudi.TabIndex = 6
        Me._bnChiudi.Text = "Chiudi"
        Me._bnChiudi.UseVisualStyleBackColor = True
        '
        '_bnEliminaTutti
        '
        Me._bnEliminaTutti.Location = New System.Drawing.Point(165, 163)
        Me._bnEliminaTutti.Name = "_bnEliminaTutti"
        Me._bnEliminaTutti.Size = New System.Drawing.Size(75, 23)
        Me._bnEliminaTutti.TabIndex = 7
        Me._bnEliminaTutti.Text = "Elimina Tutti"
        Me._bnEliminaTutti.UseVisualStyleBackColor = True
        '
        '_mplanning
        '
        Me._mplanning.Location = New System.Drawing.Point(3, 6)
        Me._mplanning.Mese = Now.Month
        Me._mplanning.Name = "_mplanning"
        Me._mplanning.Size = New System.Drawing.Size(161, 151)
        Me._mplanning.TabIndex = 0
        '
        'MiniPlanningForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 191)
        Me.Controls.Add(Me._bnEliminaTutti)
        Me.Controls.Add(Me._bnChiudi)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisci)
        Me.Controls.Add(Me._plnMezzore)
        Me.Controls.Add(Me._mplanning)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "MiniPlanningForm"
        Me.Text = "Planning del mese"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents orologio As System.Windows.Forms.Timer
    Friend WithEvents _plnMezzore As Global.ConsoleIxnedor.planningHours
    Friend WithEvents _bnInserisci As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnChiudi As System.Windows.Forms.Button
    Friend WithEvents _bnEliminaTutti As System.Windows.Forms.Button
    Friend WithEvents _mplanning As Global.ConsoleIxnedor.miniPlanning
End Class
