<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TastierinoNumericoTextBox
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TastierinoNumericoTextBox))
        Me._bnZero = New System.Windows.Forms.Button
        Me._bnTre = New System.Windows.Forms.Button
        Me._bnDue = New System.Windows.Forms.Button
        Me._bnUno = New System.Windows.Forms.Button
        Me._bnSei = New System.Windows.Forms.Button
        Me._bnCinque = New System.Windows.Forms.Button
        Me._bnQuattro = New System.Windows.Forms.Button
        Me._bnNove = New System.Windows.Forms.Button
        Me._bnOtto = New System.Windows.Forms.Button
        Me._bnSette = New System.Windows.Forms.Button
        Me._bnCancella = New System.Windows.Forms.Button
        Me._bnVirgola = New System.Windows.Forms.Button
        Me._bnInvio = New System.Windows.Forms.Button
        Me.orologio = New System.Windows.Forms.Timer(Me.components)
        Me._bnReset = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        '_bnZero
        '
        Me._bnZero.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnZero.BackgroundImage = CType(resources.GetObject("_bnZero.BackgroundImage"), System.Drawing.Image)
        Me._bnZero.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bnZero.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnZero.FlatAppearance.BorderSize = 0
        Me._bnZero.Location = New System.Drawing.Point(1, 150)
        Me._bnZero.Name = "_bnZero"
        Me._bnZero.Size = New System.Drawing.Size(100, 50)
        Me._bnZero.TabIndex = 11
        Me._bnZero.UseVisualStyleBackColor = False
        '
        '_bnTre
        '
        Me._bnTre.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnTre.BackgroundImage = CType(resources.GetObject("_bnTre.BackgroundImage"), System.Drawing.Image)
        Me._bnTre.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bnTre.Location = New System.Drawing.Point(101, 101)
        Me._bnTre.Name = "_bnTre"
        Me._bnTre.Size = New System.Drawing.Size(50, 50)
        Me._bnTre.TabIndex = 10
        Me._bnTre.UseVisualStyleBackColor = False
        '
        '_bnDue
        '
        Me._bnDue.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnDue.BackgroundImage = CType(resources.GetObject("_bnDue.BackgroundImage"), System.Drawing.Image)
        Me._bnDue.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bnDue.Location = New System.Drawing.Point(51, 101)
        Me._bnDue.Name = "_bnDue"
        Me._bnDue.Size = New System.Drawing.Size(50, 50)
        Me._bnDue.TabIndex = 9
        Me._bnDue.UseVisualStyleBackColor = False
        '
        '_bnUno
        '
        Me._bnUno.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnUno.BackgroundImage = CType(resources.GetObject("_bnUno.BackgroundImage"), System.Drawing.Image)
        Me._bnUno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bnUno.Location = New System.Drawing.Point(1, 101)
        Me._bnUno.Name = "_bnUno"
        Me._bnUno.Size = New System.Drawing.Size(50, 50)
        Me._bnUno.TabIndex = 8
        Me._bnUno.UseVisualStyleBackColor = False
        '
        '_bnSei
        '
        Me._bnSei.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnSei.BackgroundImage = CType(resources.GetObject("_bnSei.BackgroundImage"), System.Drawing.Image)
        Me._bnSei.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bnSei.Location = New System.Drawing.Point(101, 52)
        Me._bnSei.Name = "_bnSei"
        Me._bnSei.Size = New System.Drawing.Size(50, 50)
        Me._bnSei.TabIndex = 6
        Me._bnSei.UseVisualStyleBackColor = False
        '
        '_bnCinque
        '
        Me._bnCinque.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnCinque.BackgroundImage = CType(resources.GetObject("_bnCinque.BackgroundImage"), System.Drawing.Image)
        Me._bnCinque.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bnCinque.Location = New System.Drawing.Point(51, 52)
        Me._bnCinque.Name = "_bnCinque"
        Me._bnCinque.Size = New System.Drawing.Size(50, 50)
        Me._bnCinque.TabIndex = 5
        Me._bnCinque.UseVisualStyleBackColor = False
        '
        '_bnQuattro
        '
        Me._bnQuattro.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnQuattro.BackgroundImage = CType(resources.GetObject("_bnQuattro.BackgroundImage"), System.Drawing.Image)
        Me._bnQuattro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bnQuattro.Location = New System.Drawing.Point(1, 52)
        Me._bnQuattro.Name = "_bnQuattro"
        Me._bnQuattro.Size = New System.Drawing.Size(50, 50)
        Me._bnQuattro.TabIndex = 4
        Me._bnQuattro.UseVisualStyleBackColor = False
        '
        '_bnNove
        '
        Me._bnNove.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnNove.BackgroundImage = CType(resources.GetObject("_bnNove.BackgroundImage"), System.Drawing.Image)
        Me._bnNove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bnNove.Location = New System.Drawing.Point(101, 3)
        Me._bnNove.Name = "_bnNove"
        Me._bnNove.Size = New System.Drawing.Size(50, 50)
        Me._bnNove.TabIndex = 2
        Me._bnNove.UseVisualStyleBackColor = False
        '
        '_bnOtto
        '
        Me._bnOtto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnOtto.BackgroundImage = CType(resources.GetObject("_bnOtto.BackgroundImage"), System.Drawing.Image)
        Me._bnOtto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bnOtto.Location = New System.Drawing.Point(51, 3)
        Me._bnOtto.Name = "_bnOtto"
        Me._bnOtto.Size = New System.Drawing.Size(50, 50)
        Me._bnOtto.TabIndex = 1
        Me._bnOtto.UseVisualStyleBackColor = False
        '
        '_bnSette
        '
        Me._bnSette.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnSette.BackgroundImage = CType(resources.GetObject("_bnSette.BackgroundImage"), System.Drawing.Image)
        Me._bnSette.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bnSette.Location = New System.Drawing.Point(1, 3)
        Me._bnSette.Name = "_bnSette"
        Me._bnSette.Size = New System.Drawing.Size(50, 50)
        Me._bnSette.TabIndex = 0
        Me._bnSette.UseVisualStyleBackColor = False
        '
        '_bnCancella
        '
        Me._bnCancella.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnCancella.BackgroundImage = CType(resources.GetObject("_bnCancella.BackgroundImage"), System.Drawing.Image)
        Me._bnCancella.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bnCancella.Location = New System.Drawing.Point(151, 3)
        Me._bnCancella.Name = "_bnCancella"
        Me._bnCancella.Size = New System.Drawing.Size(50, 50)
        Me._bnCancella.TabIndex = 3
        Me._bnCancella.UseVisualStyleBackColor = False
        '
        '_bnVirgola
        '
        Me._bnVirgola.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnVirgola.BackgroundImage = CType(resources.GetObject("_bnVirgola.BackgroundImage"), System.Drawing.Image)
        Me._bnVirgola.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bnVirgola.Location = New System.Drawing.Point(101, 150)
        Me._bnVirgola.Name = "_bnVirgola"
        Me._bnVirgola.Size = New System.Drawing.Size(50, 50)
        Me._bnVirgola.TabIndex = 12
        Me._bnVirgola.UseVisualStyleBackColor = False
        '
        '_bnInvio
        '
        Me._bnInvio.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInvio.BackgroundImage = CType(resources.GetObject("_bnInvio.BackgroundImage"), System.Drawing.Image)
        Me._bnInvio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bnInvio.Location = New System.Drawing.Point(151, 101)
        Me._bnInvio.Name = "_bnInvio"
        Me._bnInvio.Size = New System.Drawing.Size(50, 99)
        Me._bnInvio.TabIndex = 13
        Me._bnInvio.UseVisualStyleBackColor = False
        '
        'orologio
        '
        Me.orologio.Enabled = True
        Me.orologio.Interval = 85
        '
        '_bnReset
        '
        Me._bnReset.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnReset.BackgroundImage = CType(resources.GetObject("_bnReset.BackgroundImage"), System.Drawing.Image)
        Me._bnReset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._bnReset.Location = New System.Drawing.Point(151, 52)
        Me._bnReset.Name = "_bnReset"
        Me._bnReset.Size = New System.Drawing.Size(50, 50)
        Me._bnReset.TabIndex = 7
        Me._bnReset.UseVisualStyleBackColor = False
        '
        'TastierinoNumericoTextBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Controls.Add(Me._bnVirgola)
        Me.Controls.Add(Me._bnZero)
        Me.Controls.Add(Me._bnInvio)
        Me.Controls.Add(Me._bnTre)
        Me.Controls.Add(Me._bnDue)
        Me.Controls.Add(Me._bnUno)
        Me.Controls.Add(Me._bnReset)
        Me.Controls.Add(Me._bnSei)
        Me.Controls.Add(Me._bnCinque)
        Me.Controls.Add(Me._bnQuattro)
        Me.Controls.Add(Me._bnCancella)
        Me.Controls.Add(Me._bnNove)
        Me.Controls.Add(Me._bnOtto)
        Me.Controls.Add(Me._bnSette)
        Me.Name = "TastierinoNumericoTextBox"
        Me.Size = New System.Drawing.Size(203, 202)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bnZero As System.Windows.Forms.Button
    Friend WithEvents _bnTre As System.Windows.Forms.Button
    Friend WithEvents _bnDue As System.Windows.Forms.Button
    Friend WithEvents _bnUno As System.Windows.Forms.Button
    Friend WithEvents _bnSei As System.Windows.Forms.Button
    Friend WithEvents _bnCinque As System.Windows.Forms.Button
    Friend WithEvents _bnQuattro As System.Windows.Forms.Button
    Friend WithEvents _bnNove As System.Windows.Forms.Button
    Friend WithEvents _bnOtto As System.Windows.Forms.Button
    Friend WithEvents _bnSette As System.Windows.Forms.Button
    Friend WithEvents _bnCancella As System.Windows.Forms.Button
    Friend WithEvents _bnVirgola As System.Windows.Forms.Button
    Friend WithEvents _bnInvio As System.Windows.Forms.Button
    Friend WithEvents orologio As System.Windows.Forms.Timer
    Friend WithEvents _bnReset As System.Windows.Forms.Button
End Class
