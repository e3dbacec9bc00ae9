<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A046_CopiaVarianti
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._cmb_categorie = New System.Windows.Forms.ComboBox
        Me._lbl_categoria = New System.Windows.Forms.Label
        Me._lbl_gruppoTouch = New System.Windows.Forms.Label
        Me._cmb_GruppoTouch = New System.Windows.Forms.ComboBox
        Me._bnAssocia = New System.Windows.Forms.Button
        Me._dgv_lista = New System.Windows.Forms.DataGridView
        Me._bnEsci = New System.Windows.Forms.Button
        Me._lst_Varianti = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me._dgv_lista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_cmb_categorie
        '
        Me._cmb_categorie.FormattingEnabled = True
        Me._cmb_categorie.Location = New System.Drawing.Point(12, 28)
        Me._cmb_categorie.Name = "_cmb_categorie"
        Me._cmb_categorie.Size = New System.Drawing.Size(176, 21)
        Me._cmb_categorie.TabIndex = 252
        '
        '_lbl_categoria
        '
        Me._lbl_categoria.AutoSize = True
        Me._lbl_categoria.ForeColor = System.Drawing.Color.White
        Me._lbl_categoria.Location = New System.Drawing.Point(9, 12)
        Me._lbl_categoria.Name = "_lbl_categoria"
        Me._lbl_categoria.Size = New System.Drawing.Size(52, 13)
        Me._lbl_categoria.TabIndex = 253
        Me._lbl_categoria.Text = "Categoria"
        '
        '_lbl_gruppoTouch
        '
        Me._lbl_gruppoTouch.AutoSize = True
        Me._lbl_gruppoTouch.ForeColor = System.Drawing.Color.White
        Me._lbl_gruppoTouch.Location = New System.Drawing.Point(9, 56)
        Me._lbl_gruppoTouch.Name = "_lbl_gruppoTouch"
        Me._lbl_gruppoTouch.Size = New System.Drawing.Size(76, 13)
        Me._lbl_gruppoTouch.TabIndex = 255
        Me._lbl_gruppoTouch.Text = "Gruppo Touch"
        '
        '_cmb_GruppoTouch
        '
        Me._cmb_GruppoTouch.FormattingEnabled = True
        Me._cmb_GruppoTouch.Location = New System.Drawing.Point(12, 72)
        Me._cmb_GruppoTouch.Name = "_cmb_GruppoTouch"
        Me._cmb_GruppoTouch.Size = New System.Drawing.Size(176, 21)
        Me._cmb_GruppoTouch.TabIndex = 254
        '
        '_bnAssocia
        '
        Me._bnAssocia.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAssocia.ForeColor = System.Drawing.Color.White
        Me._bnAssocia.Location = New System.Drawing.Point(12, 371)
        Me._bnAssocia.Name = "_bnAssocia"
        Me._bnAssocia.Size = New System.Drawing.Size(85, 32)
        Me._bnAssocia.TabIndex = 256
        Me._bnAssocia.Text = "ASSOCIA"
        Me._bnAssocia.UseVisualStyleBackColor = False
        '
        '_dgv_lista
        '
        Me._dgv_lista.AllowUserToAddRows = False
        Me._dgv_lista.AllowUserToDeleteRows = False
        Me._dgv_lista.AllowUserToResizeColumns = False
        Me._dgv_lista.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_lista.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._dgv_lista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_lista.DefaultCellStyle = DataGridViewCellStyle5
        Me._dgv_lista.Location = New System.Drawing.Point(206, 12)
        Me._dgv_lista.Name = "_dgv_lista"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_lista.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me._dgv_lista.Size = New System.Drawing.Size(373, 391)
        Me._dgv_lista.TabIndex = 257
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(103, 371)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(85, 32)
        Me._bnEsci.TabIndex = 258
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_lst_Varianti
        '
        Me._lst_Varianti.FormattingEnabled = True
        Me._lst_Varianti.Location = New System.Drawing.Point(12, 156)
        Me._lst_Varianti.Name = "_lst_Varianti"
        Me._lst_Varianti.Size = New System.Drawing.Size(176, 173)
        Me._lst_Varianti.TabIndex = 259
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(9, 140)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(163, 13)
        Me.Label1.TabIndex = 260
        Me.Label1.Text = "Varianti che verranno Associate :"
        '
        'A046_CopiaVarianti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(591, 415)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._lst_Varianti)
        Me.Controls.Add(Me._bnEsci)
        Me.Controls.Add(Me._dgv_lista)
        Me.Controls.Add(Me._bnAssocia)
        Me.Controls.Add(Me._lbl_gruppoTouch)
        Me.Controls.Add(Me._cmb_GruppoTouch)
        Me.Controls.Add(Me._lbl_categoria)
        Me.Controls.Add(Me._cmb_categorie)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A046_CopiaVarianti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgv_lista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _cmb_categorie As System.Windows.Forms.ComboBox
    Friend WithEvents _lbl_categoria As System.Windows.Forms.Label
    Friend WithEvents _lbl_gruppoTouch As System.Windows.Forms.Label
    Friend WithEvents _cmb_GruppoTouch As System.Windows.Forms.ComboBox
    Friend WithEvents _bnAssocia As System.Windows.Forms.Button
    Friend WithEvents _dgv_lista As System.Windows.Forms.DataGridView
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _lst_Varianti As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
