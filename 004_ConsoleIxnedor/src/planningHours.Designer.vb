<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class planningHours
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Forms
    'Può essere modificata in Progettazione Windows Forms.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me._lbl0030 = New System.Windows.Forms.Label
        Me._lbl0130 = New System.Windows.Forms.Label
        Me._lbl0100 = New System.Windows.Forms.Label
        Me._lbl0230 = New System.Windows.Forms.Label
        Me._lbl0200 = New System.Windows.Forms.Label
        Me._lbl0330 = New System.Windows.Forms.Label
        Me._lbl0300 = New System.Windows.Forms.Label
        Me._lbl0730 = New System.Windows.Forms.Label
        Me._lbl0700 = New System.Windows.Forms.Label
        Me._lbl0630 = New System.Windows.Forms.Label
        Me._lbl0600 = New System.Windows.Forms.Label
        Me._lbl0530 = New System.Windows.Forms.Label
        Me._lbl0500 = New System.Windows.Forms.Label
        Me._lbl0430 = New System.Windows.Forms.Label
        Me._lbl0400 = New System.Windows.Forms.Label
        Me._lbl1130 = New System.Windows.Forms.Label
        Me._lbl1100 = New System.Windows.Forms.Label
        Me._lbl1030 = New System.Windows.Forms.Label
        Me._lbl1000 = New System.Windows.Forms.Label
        Me._lbl0930 = New System.Windows.Forms.Label
        Me._lbl0900 = New System.Windows.Forms.Label
        Me._lbl0830 = New System.Windows.Forms.Label
        Me._lbl0800 = New System.Windows.Forms.Label
        Me._lbl1530 = New System.Windows.Forms.Label
        Me._lbl1500 = New System.Windows.Forms.Label
        Me._lbl1430 = New System.Windows.Forms.Label
        Me._lbl1400 = New System.Windows.Forms.Label
        Me._lbl1330 = New System.Windows.Forms.Label
        Me._lbl1300 = New System.Windows.Forms.Label
        Me._lbl1230 = New System.Windows.Forms.Label
        Me._lbl1200 = New System.Windows.Forms.Label
        Me._lbl1930 = New System.Windows.Forms.Label
        Me._lbl1900 = New System.Windows.Forms.Label
        Me._lbl1830 = New System.Windows.Forms.Label
        Me._lbl1800 = New System.Windows.Forms.Label
        Me._lbl1730 = New System.Windows.Forms.Label
        Me._lbl1700 = New System.Windows.Forms.Label
        Me._lbl1630 = New System.Windows.Forms.Label
        Me._lbl1600 = New System.Windows.Forms.Label
        Me._lbl2330 = New System.Windows.Forms.Label
        Me._lbl2300 = New System.Windows.Forms.Label
        Me._lbl2230 = New System.Windows.Forms.Label
        Me._lbl2200 = New System.Windows.Forms.Label
        Me._lbl2130 = New System.Windows.Forms.Label
        Me._lbl2100 = New System.Windows.Forms.Label
        Me._lbl2030 = New System.Windows.Forms.Label
        Me._lbl2000 = New System.Windows.Forms.Label
        Me._lbl0000 = New System.Windows.Forms.Label
        Me.orologio = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        '_lbl0030
        '
        Me._lbl0030.BackColor = System.Drawing.Color.Green
        Me._lbl0030.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0030.ForeColor = System.Drawing.Color.White
        Me._lbl0030.Location = New System.Drawing.Point(0, 0)
        Me._lbl0030.Name = "_lbl0030"
        Me._lbl0030.Size = New System.Drawing.Size(34, 23)
        Me._lbl0030.TabIndex = 1
        Me._lbl0030.Text = "00:30"
        Me._lbl0030.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl0130
        '
        Me._lbl0130.BackColor = System.Drawing.Color.Green
        Me._lbl0130.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0130.ForeColor = System.Drawing.Color.White
        Me._lbl0130.Location = New System.Drawing.Point(68, 0)
        Me._lbl0130.Name = "_lbl0130"
        Me._lbl0130.Size = New System.Drawing.Size(34, 23)
        Me._lbl0130.TabIndex = 3
        Me._lbl0130.Text = "01:30"
        Me._lbl0130.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl0100
        '
        Me._lbl0100.BackColor = System.Drawing.Color.Green
        Me._lbl0100.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0100.ForeColor = System.Drawing.Color.White
        Me._lbl0100.Location = New System.Drawing.Point(34, 0)
        Me._lbl0100.Name = "_lbl0100"
        Me._lbl0100.Size = New System.Drawing.Size(34, 23)
        Me._lbl0100.TabIndex = 2
        Me._lbl0100.Text = "01:00"
        Me._lbl0100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl0230
        '
        Me._lbl0230.BackColor = System.Drawing.Color.Green
        Me._lbl0230.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0230.ForeColor = System.Drawing.Color.White
        Me._lbl0230.Location = New System.Drawing.Point(136, 0)
        Me._lbl0230.Name = "_lbl0230"
        Me._lbl0230.Size = New System.Drawing.Size(34, 23)
        Me._lbl0230.TabIndex = 5
        Me._lbl0230.Text = "02:30"
        Me._lbl0230.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl0200
        '
        Me._lbl0200.BackColor = System.Drawing.Color.Green
        Me._lbl0200.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0200.ForeColor = System.Drawing.Color.White
        Me._lbl0200.Location = New System.Drawing.Point(102, 0)
        Me._lbl0200.Name = "_lbl0200"
        Me._lbl0200.Size = New System.Drawing.Size(34, 23)
        Me._lbl0200.TabIndex = 4
        Me._lbl0200.Text = "02:00"
        Me._lbl0200.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl0330
        '
        Me._lbl0330.BackColor = System.Drawing.Color.Green
        Me._lbl0330.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0330.ForeColor = System.Drawing.Color.White
        Me._lbl0330.Location = New System.Drawing.Point(204, 0)
        Me._lbl0330.Name = "_lbl0330"
        Me._lbl0330.Size = New System.Drawing.Size(34, 23)
        Me._lbl0330.TabIndex = 7
        Me._lbl0330.Text = "03:30"
        Me._lbl0330.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl0300
        '
        Me._lbl0300.BackColor = System.Drawing.Color.Green
        Me._lbl0300.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0300.ForeColor = System.Drawing.Color.White
        Me._lbl0300.Location = New System.Drawing.Point(170, 0)
        Me._lbl0300.Name = "_lbl0300"
        Me._lbl0300.Size = New System.Drawing.Size(34, 23)
        Me._lbl0300.TabIndex = 6
        Me._lbl0300.Text = "03:00"
        Me._lbl0300.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl0730
        '
        Me._lbl0730.BackColor = System.Drawing.Color.Green
        Me._lbl0730.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0730.ForeColor = System.Drawing.Color.White
        Me._lbl0730.Location = New System.Drawing.Point(204, 23)
        Me._lbl0730.Name = "_lbl0730"
        Me._lbl0730.Size = New System.Drawing.Size(34, 23)
        Me._lbl0730.TabIndex = 15
        Me._lbl0730.Text = "07:30"
        Me._lbl0730.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl0700
        '
        Me._lbl0700.BackColor = System.Drawing.Color.Green
        Me._lbl0700.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0700.ForeColor = System.Drawing.Color.White
        Me._lbl0700.Location = New System.Drawing.Point(170, 23)
        Me._lbl0700.Name = "_lbl0700"
        Me._lbl0700.Size = New System.Drawing.Size(34, 23)
        Me._lbl0700.TabIndex = 14
        Me._lbl0700.Text = "07:00"
        Me._lbl0700.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl0630
        '
        Me._lbl0630.BackColor = System.Drawing.Color.Green
        Me._lbl0630.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0630.ForeColor = System.Drawing.Color.White
        Me._lbl0630.Location = New System.Drawing.Point(136, 23)
        Me._lbl0630.Name = "_lbl0630"
        Me._lbl0630.Size = New System.Drawing.Size(34, 23)
        Me._lbl0630.TabIndex = 13
        Me._lbl0630.Text = "06:30"
        Me._lbl0630.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl0600
        '
        Me._lbl0600.BackColor = System.Drawing.Color.Green
        Me._lbl0600.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0600.ForeColor = System.Drawing.Color.White
        Me._lbl0600.Location = New System.Drawing.Point(102, 23)
        Me._lbl0600.Name = "_lbl0600"
        Me._lbl0600.Size = New System.Drawing.Size(34, 23)
        Me._lbl0600.TabIndex = 12
        Me._lbl0600.Text = "06:00"
        Me._lbl0600.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl0530
        '
        Me._lbl0530.BackColor = System.Drawing.Color.Green
        Me._lbl0530.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0530.ForeColor = System.Drawing.Color.White
        Me._lbl0530.Location = New System.Drawing.Point(68, 23)
        Me._lbl0530.Name = "_lbl0530"
        Me._lbl0530.Size = New System.Drawing.Size(34, 23)
        Me._lbl0530.TabIndex = 11
        Me._lbl0530.Text = "05:30"
        Me._lbl0530.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl0500
        '
        Me._lbl0500.BackColor = System.Drawing.Color.Green
        Me._lbl0500.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0500.ForeColor = System.Drawing.Color.White
        Me._lbl0500.Location = New System.Drawing.Point(34, 23)
        Me._lbl0500.Name = "_lbl0500"
        Me._lbl0500.Size = New System.Drawing.Size(34, 23)
        Me._lbl0500.TabIndex = 10
        Me._lbl0500.Text = "05:00"
        Me._lbl0500.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl0430
        '
        Me._lbl0430.BackColor = System.Drawing.Color.Green
        Me._lbl0430.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0430.ForeColor = System.Drawing.Color.White
        Me._lbl0430.Location = New System.Drawing.Point(0, 23)
        Me._lbl0430.Name = "_lbl0430"
        Me._lbl0430.Size = New System.Drawing.Size(34, 23)
        Me._lbl0430.TabIndex = 9
        Me._lbl0430.Text = "04:30"
        Me._lbl0430.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl0400
        '
        Me._lbl0400.BackColor = System.Drawing.Color.Green
        Me._lbl0400.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0400.ForeColor = System.Drawing.Color.White
        Me._lbl0400.Location = New System.Drawing.Point(238, 0)
        Me._lbl0400.Name = "_lbl0400"
        Me._lbl0400.Size = New System.Drawing.Size(34, 23)
        Me._lbl0400.TabIndex = 8
        Me._lbl0400.Text = "04:00"
        Me._lbl0400.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1130
        '
        Me._lbl1130.BackColor = System.Drawing.Color.Green
        Me._lbl1130.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1130.ForeColor = System.Drawing.Color.White
        Me._lbl1130.Location = New System.Drawing.Point(204, 46)
        Me._lbl1130.Name = "_lbl1130"
        Me._lbl1130.Size = New System.Drawing.Size(34, 23)
        Me._lbl1130.TabIndex = 23
        Me._lbl1130.Text = "11:30"
        Me._lbl1130.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1100
        '
        Me._lbl1100.BackColor = System.Drawing.Color.Green
        Me._lbl1100.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1100.ForeColor = System.Drawing.Color.White
        Me._lbl1100.Location = New System.Drawing.Point(170, 46)
        Me._lbl1100.Name = "_lbl1100"
        Me._lbl1100.Size = New System.Drawing.Size(34, 23)
        Me._lbl1100.TabIndex = 22
        Me._lbl1100.Text = "11:00"
        Me._lbl1100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1030
        '
        Me._lbl1030.BackColor = System.Drawing.Color.Green
        Me._lbl1030.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1030.ForeColor = System.Drawing.Color.White
        Me._lbl1030.Location = New System.Drawing.Point(136, 46)
        Me._lbl1030.Name = "_lbl1030"
        Me._lbl1030.Size = New System.Drawing.Size(34, 23)
        Me._lbl1030.TabIndex = 21
        Me._lbl1030.Text = "10:30"
        Me._lbl1030.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1000
        '
        Me._lbl1000.BackColor = System.Drawing.Color.Green
        Me._lbl1000.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1000.ForeColor = System.Drawing.Color.White
        Me._lbl1000.Location = New System.Drawing.Point(102, 46)
        Me._lbl1000.Name = "_lbl1000"
        Me._lbl1000.Size = New System.Drawing.Size(34, 23)
        Me._lbl1000.TabIndex = 20
        Me._lbl1000.Text = "10:00"
        Me._lbl1000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl0930
        '
        Me._lbl0930.BackColor = System.Drawing.Color.Green
        Me._lbl0930.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0930.ForeColor = System.Drawing.Color.White
        Me._lbl0930.Location = New System.Drawing.Point(68, 46)
        Me._lbl0930.Name = "_lbl0930"
        Me._lbl0930.Size = New System.Drawing.Size(34, 23)
        Me._lbl0930.TabIndex = 19
        Me._lbl0930.Text = "09:30"
        Me._lbl0930.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl0900
        '
        Me._lbl0900.BackColor = System.Drawing.Color.Green
        Me._lbl0900.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0900.ForeColor = System.Drawing.Color.White
        Me._lbl0900.Location = New System.Drawing.Point(34, 46)
        Me._lbl0900.Name = "_lbl0900"
        Me._lbl0900.Size = New System.Drawing.Size(34, 23)
        Me._lbl0900.TabIndex = 18
        Me._lbl0900.Text = "09:00"
        Me._lbl0900.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl0830
        '
        Me._lbl0830.BackColor = System.Drawing.Color.Green
        Me._lbl0830.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0830.ForeColor = System.Drawing.Color.White
        Me._lbl0830.Location = New System.Drawing.Point(0, 46)
        Me._lbl0830.Name = "_lbl0830"
        Me._lbl0830.Size = New System.Drawing.Size(34, 23)
        Me._lbl0830.TabIndex = 17
        Me._lbl0830.Text = "08:30"
        Me._lbl0830.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl0800
        '
        Me._lbl0800.BackColor = System.Drawing.Color.Green
        Me._lbl0800.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0800.ForeColor = System.Drawing.Color.White
        Me._lbl0800.Location = New System.Drawing.Point(238, 23)
        Me._lbl0800.Name = "_lbl0800"
        Me._lbl0800.Size = New System.Drawing.Size(34, 23)
        Me._lbl0800.TabIndex = 16
        Me._lbl0800.Text = "08:00"
        Me._lbl0800.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1530
        '
        Me._lbl1530.BackColor = System.Drawing.Color.Green
        Me._lbl1530.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1530.ForeColor = System.Drawing.Color.White
        Me._lbl1530.Location = New System.Drawing.Point(204, 69)
        Me._lbl1530.Name = "_lbl1530"
        Me._lbl1530.Size = New System.Drawing.Size(34, 23)
        Me._lbl1530.TabIndex = 31
        Me._lbl1530.Text = "15:30"
        Me._lbl1530.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1500
        '
        Me._lbl1500.BackColor = System.Drawing.Color.Green
        Me._lbl1500.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1500.ForeColor = System.Drawing.Color.White
        Me._lbl1500.Location = New System.Drawing.Point(170, 69)
        Me._lbl1500.Name = "_lbl1500"
        Me._lbl1500.Size = New System.Drawing.Size(34, 23)
        Me._lbl1500.TabIndex = 30
        Me._lbl1500.Text = "15:00"
        Me._lbl1500.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1430
        '
        Me._lbl1430.BackColor = System.Drawing.Color.Green
        Me._lbl1430.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1430.ForeColor = System.Drawing.Color.White
        Me._lbl1430.Location = New System.Drawing.Point(136, 69)
        Me._lbl1430.Name = "_lbl1430"
        Me._lbl1430.Size = New System.Drawing.Size(34, 23)
        Me._lbl1430.TabIndex = 29
        Me._lbl1430.Text = "14:30"
        Me._lbl1430.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1400
        '
        Me._lbl1400.BackColor = System.Drawing.Color.Green
        Me._lbl1400.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1400.ForeColor = System.Drawing.Color.White
        Me._lbl1400.Location = New System.Drawing.Point(102, 69)
        Me._lbl1400.Name = "_lbl1400"
        Me._lbl1400.Size = New System.Drawing.Size(34, 23)
        Me._lbl1400.TabIndex = 28
        Me._lbl1400.Text = "14:00"
        Me._lbl1400.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1330
        '
        Me._lbl1330.BackColor = System.Drawing.Color.Green
        Me._lbl1330.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1330.ForeColor = System.Drawing.Color.White
        Me._lbl1330.Location = New System.Drawing.Point(68, 69)
        Me._lbl1330.Name = "_lbl1330"
        Me._lbl1330.Size = New System.Drawing.Size(34, 23)
        Me._lbl1330.TabIndex = 27
        Me._lbl1330.Text = "13:30"
        Me._lbl1330.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1300
        '
        Me._lbl1300.BackColor = System.Drawing.Color.Green
        Me._lbl1300.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1300.ForeColor = System.Drawing.Color.White
        Me._lbl1300.Location = New System.Drawing.Point(34, 69)
        Me._lbl1300.Name = "_lbl1300"
        Me._lbl1300.Size = New System.Drawing.Size(34, 23)
        Me._lbl1300.TabIndex = 26
        Me._lbl1300.Text = "13:00"
        Me._lbl1300.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1230
        '
        Me._lbl1230.BackColor = System.Drawing.Color.Green
        Me._lbl1230.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1230.ForeColor = System.Drawing.Color.White
        Me._lbl1230.Location = New System.Drawing.Point(0, 69)
        Me._lbl1230.Name = "_lbl1230"
        Me._lbl1230.Size = New System.Drawing.Size(34, 23)
        Me._lbl1230.TabIndex = 25
        Me._lbl1230.Text = "12:30"
        Me._lbl1230.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1200
        '
        Me._lbl1200.BackColor = System.Drawing.Color.Green
        Me._lbl1200.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1200.ForeColor = System.Drawing.Color.White
        Me._lbl1200.Location = New System.Drawing.Point(238, 46)
        Me._lbl1200.Name = "_lbl1200"
        Me._lbl1200.Size = New System.Drawing.Size(34, 23)
        Me._lbl1200.TabIndex = 24
        Me._lbl1200.Text = "12:00"
        Me._lbl1200.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1930
        '
        Me._lbl1930.BackColor = System.Drawing.Color.Green
        Me._lbl1930.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1930.ForeColor = System.Drawing.Color.White
        Me._lbl1930.Location = New System.Drawing.Point(204, 92)
        Me._lbl1930.Name = "_lbl1930"
        Me._lbl1930.Size = New System.Drawing.Size(34, 23)
        Me._lbl1930.TabIndex = 39
        Me._lbl1930.Text = "19:30"
        Me._lbl1930.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1900
        '
        Me._lbl1900.BackColor = System.Drawing.Color.Green
        Me._lbl1900.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1900.ForeColor = System.Drawing.Color.White
        Me._lbl1900.Location = New System.Drawing.Point(170, 92)
        Me._lbl1900.Name = "_lbl1900"
        Me._lbl1900.Size = New System.Drawing.Size(34, 23)
        Me._lbl1900.TabIndex = 38
        Me._lbl1900.Text = "19:00"
        Me._lbl1900.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1830
        '
        Me._lbl1830.BackColor = System.Drawing.Color.Green
        Me._lbl1830.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1830.ForeColor = System.Drawing.Color.White
        Me._lbl1830.Location = New System.Drawing.Point(136, 92)
        Me._lbl1830.Name = "_lbl1830"
        Me._lbl1830.Size = New System.Drawing.Size(34, 23)
        Me._lbl1830.TabIndex = 37
        Me._lbl1830.Text = "18:30"
        Me._lbl1830.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1800
        '
        Me._lbl1800.BackColor = System.Drawing.Color.Green
        Me._lbl1800.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1800.ForeColor = System.Drawing.Color.White
        Me._lbl1800.Location = New System.Drawing.Point(102, 92)
        Me._lbl1800.Name = "_lbl1800"
        Me._lbl1800.Size = New System.Drawing.Size(34, 23)
        Me._lbl1800.TabIndex = 36
        Me._lbl1800.Text = "18:00"
        Me._lbl1800.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1730
        '
        Me._lbl1730.BackColor = System.Drawing.Color.Green
        Me._lbl1730.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1730.ForeColor = System.Drawing.Color.White
        Me._lbl1730.Location = New System.Drawing.Point(68, 92)
        Me._lbl1730.Name = "_lbl1730"
        Me._lbl1730.Size = New System.Drawing.Size(34, 23)
        Me._lbl1730.TabIndex = 35
        Me._lbl1730.Text = "17:30"
        Me._lbl1730.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1700
        '
        Me._lbl1700.BackColor = System.Drawing.Color.Green
        Me._lbl1700.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1700.ForeColor = System.Drawing.Color.White
        Me._lbl1700.Location = New System.Drawing.Point(34, 92)
        Me._lbl1700.Name = "_lbl1700"
        Me._lbl1700.Size = New System.Drawing.Size(34, 23)
        Me._lbl1700.TabIndex = 34
        Me._lbl1700.Text = "17:00"
        Me._lbl1700.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1630
        '
        Me._lbl1630.BackColor = System.Drawing.Color.Green
        Me._lbl1630.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1630.ForeColor = System.Drawing.Color.White
        Me._lbl1630.Location = New System.Drawing.Point(0, 92)
        Me._lbl1630.Name = "_lbl1630"
        Me._lbl1630.Size = New System.Drawing.Size(34, 23)
        Me._lbl1630.TabIndex = 33
        Me._lbl1630.Text = "16:30"
        Me._lbl1630.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl1600
        '
        Me._lbl1600.BackColor = System.Drawing.Color.Green
        Me._lbl1600.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1600.ForeColor = System.Drawing.Color.White
        Me._lbl1600.Location = New System.Drawing.Point(238, 69)
        Me._lbl1600.Name = "_lbl1600"
        Me._lbl1600.Size = New System.Drawing.Size(34, 23)
        Me._lbl1600.TabIndex = 32
        Me._lbl1600.Text = "16:00"
        Me._lbl1600.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl2330
        '
        Me._lbl2330.BackColor = System.Drawing.Color.Green
        Me._lbl2330.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl2330.ForeColor = System.Drawing.Color.White
        Me._lbl2330.Location = New System.Drawing.Point(204, 115)
        Me._lbl2330.Name = "_lbl2330"
        Me._lbl2330.Size = New System.Drawing.Size(34, 23)
        Me._lbl2330.TabIndex = 47
        Me._lbl2330.Text = "23:30"
        Me._lbl2330.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl2300
        '
        Me._lbl2300.BackColor = System.Drawing.Color.Green
        Me._lbl2300.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl2300.ForeColor = System.Drawing.Color.White
        Me._lbl2300.Location = New System.Drawing.Point(170, 115)
        Me._lbl2300.Name = "_lbl2300"
        Me._lbl2300.Size = New System.Drawing.Size(34, 23)
        Me._lbl2300.TabIndex = 46
        Me._lbl2300.Text = "23:00"
        Me._lbl2300.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl2230
        '
        Me._lbl2230.BackColor = System.Drawing.Color.Green
        Me._lbl2230.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl2230.ForeColor = System.Drawing.Color.White
        Me._lbl2230.Location = New System.Drawing.Point(136, 115)
        Me._lbl2230.Name = "_lbl2230"
        Me._lbl2230.Size = New System.Drawing.Size(34, 23)
        Me._lbl2230.TabIndex = 45
        Me._lbl2230.Text = "22:30"
        Me._lbl2230.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl2200
        '
        Me._lbl2200.BackColor = System.Drawing.Color.Green
        Me._lbl2200.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl2200.ForeColor = System.Drawing.Color.White
        Me._lbl2200.Location = New System.Drawing.Point(102, 115)
        Me._lbl2200.Name = "_lbl2200"
        Me._lbl2200.Size = New System.Drawing.Size(34, 23)
        Me._lbl2200.TabIndex = 44
        Me._lbl2200.Text = "22:00"
        Me._lbl2200.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl2130
        '
        Me._lbl2130.BackColor = System.Drawing.Color.Green
        Me._lbl2130.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl2130.ForeColor = System.Drawing.Color.White
        Me._lbl2130.Location = New System.Drawing.Point(68, 115)
        Me._lbl2130.Name = "_lbl2130"
        Me._lbl2130.Size = New System.Drawing.Size(34, 23)
        Me._lbl2130.TabIndex = 43
        Me._lbl2130.Text = "21:30"
        Me._lbl2130.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl2100
        '
        Me._lbl2100.BackColor = System.Drawing.Color.Green
        Me._lbl2100.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl2100.ForeColor = System.Drawing.Color.White
        Me._lbl2100.Location = New System.Drawing.Point(34, 115)
        Me._lbl2100.Name = "_lbl2100"
        Me._lbl2100.Size = New System.Drawing.Size(34, 23)
        Me._lbl2100.TabIndex = 42
        Me._lbl2100.Text = "21:00"
        Me._lbl2100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl2030
        '
        Me._lbl2030.BackColor = System.Drawing.Color.Green
        Me._lbl2030.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl2030.ForeColor = System.Drawing.Color.White
        Me._lbl2030.Location = New System.Drawing.Point(0, 115)
        Me._lbl2030.Name = "_lbl2030"
        Me._lbl2030.Size = New System.Drawing.Size(34, 23)
        Me._lbl2030.TabIndex = 41
        Me._lbl2030.Text = "20:30"
        Me._lbl2030.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl2000
        '
        Me._lbl2000.BackColor = System.Drawing.Color.Green
        Me._lbl2000.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl2000.ForeColor = System.Drawing.Color.White
        Me._lbl2000.Location = New System.Drawing.Point(238, 92)
        Me._lbl2000.Name = "_lbl2000"
        Me._lbl2000.Size = New System.Drawing.Size(34, 23)
        Me._lbl2000.TabIndex = 40
        Me._lbl2000.Text = "20:00"
        Me._lbl2000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl0000
        '
        Me._lbl0000.BackColor = System.Drawing.Color.Green
        Me._lbl0000.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl0000.ForeColor = System.Drawing.Color.White
        Me._lbl0000.Location = New System.Drawing.Point(238, 115)
        Me._lbl0000.Name = "_lbl0000"
        Me._lbl0000.Size = New System.Drawing.Size(34, 23)
        Me._lbl0000.TabIndex = 48
        Me._lbl0000.Text = "00:00"
        Me._lbl0000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'orologio
        '
        Me.orologio.Enabled = True
        Me.orologio.Interval = 90
        '
        'planningHours
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me._lbl0000)
        Me.Controls.Add(Me._lbl2330)
        Me.Controls.Add(Me._lbl2300)
        Me.Controls.Add(Me._lbl2230)
        Me.Controls.Add(Me._lbl2200)
        Me.Controls.Add(Me._lbl2130)
        Me.Controls.Add(Me._lbl2100)
        Me.Controls.Add(Me._lbl2030)
        Me.Controls.Add(Me._lbl2000)
        Me.Controls.Add(Me._lbl1930)
        Me.Controls.Add(Me._lbl1900)
        Me.Controls.Add(Me._lbl1830)
        Me.Controls.Add(Me._lbl1800)
        Me.Controls.Add(Me._lbl1730)
        Me.Controls.Add(Me._lbl1700)
        Me.Controls.Add(Me._lbl1630)
        Me.Controls.Add(Me._lbl1600)
        Me.Controls.Add(Me._lbl1530)
        Me.Controls.Add(Me._lbl1500)
        Me.Controls.Add(Me._lbl1430)
        Me.Controls.Add(Me._lbl1400)
        Me.Controls.Add(Me._lbl1330)
        Me.Controls.Add(Me._lbl1300)
        Me.Controls.Add(Me._lbl1230)
        Me.Controls.Add(Me._lbl1200)
        Me.Controls.Add(Me._lbl1130)
        Me.Controls.Add(Me._lbl1100)
        Me.Controls.Add(Me._lbl1030)
        Me.Controls.Add(Me._lbl1000)
        Me.Controls.Add(Me._lbl0930)
        Me.Controls.Add(Me._lbl0900)
        Me.Controls.Add(Me._lbl0830)
        Me.Controls.Add(Me._lbl0800)
        Me.Controls.Add(Me._lbl0730)
        Me.Controls.Add(Me._lbl0700)
        Me.Controls.Add(Me._lbl0630)
        Me.Controls.Add(Me._lbl0600)
        Me.Controls.Add(Me._lbl0530)
        Me.Controls.Add(Me._lbl0500)
        Me.Controls.Add(Me._lbl0430)
        Me.Controls.Add(Me._lbl0400)
        Me.Controls.Add(Me._lbl0330)
        Me.Controls.Add(Me._lbl0300)
        Me.Controls.Add(Me._lbl0230)
        Me.Controls.Add(Me._lbl0200)
        Me.Controls.Add(Me._lbl0130)
        Me.Controls.Add(Me._lbl0100)
        Me.Controls.Add(Me._lbl0030)
        Me.Name = "planningHours"
        Me.Size = New System.Drawing.Size(273, 141)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _lbl0030 As System.Windows.Forms.Label
    Friend WithEvents _lbl0130 As System.Windows.Forms.Label
    Friend WithEvents _lbl0100 As System.Windows.Forms.Label
    Friend WithEvents _lbl0230 As System.Windows.Forms.Label
    Friend WithEvents _lbl0200 As System.Windows.Forms.Label
    Friend WithEvents _lbl0330 As System.Windows.Forms.Label
    Friend WithEvents _lbl0300 As System.Windows.Forms.Label
    Friend WithEvents _lbl0730 As System.Windows.Forms.Label
    Friend WithEvents _lbl0700 As System.Windows.Forms.Label
    Friend WithEvents _lbl0630 As System.Windows.Forms.Label
    Friend WithEvents _lbl0600 As System.Windows.Forms.Label
    Friend WithEvents _lbl0530 As System.Windows.Forms.Label
    Friend WithEvents _lbl0500 As System.Windows.Forms.Label
    Friend WithEvents _lbl0430 As System.Windows.Forms.Label
    Friend WithEvents _lbl0400 As System.Windows.Forms.Label
    Friend WithEvents _lbl1130 As System.Windows.Forms.Label
    Friend WithEvents _lbl1100 As System.Windows.Forms.Label
    Friend WithEvents _lbl1030 As System.Windows.Forms.Label
    Friend WithEvents _lbl1000 As System.Windows.Forms.Label
    Friend WithEvents _lbl0930 As System.Windows.Forms.Label
    Friend WithEvents _lbl0900 As System.Windows.Forms.Label
    Friend WithEvents _lbl0830 As System.Windows.Forms.Label
    Friend WithEvents _lbl0800 As System.Windows.Forms.Label
    Friend WithEvents _lbl1530 As System.Windows.Forms.Label
    Friend WithEvents _lbl1500 As System.Windows.Forms.Label
    Friend WithEvents _lbl1430 As System.Windows.Forms.Label
    Friend WithEvents _lbl1400 As System.Windows.Forms.Label
    Friend WithEvents _lbl1330 As System.Windows.Forms.Label
    Friend WithEvents _lbl1300 As System.Windows.Forms.Label
    Friend WithEvents _lbl1230 As System.Windows.Forms.Label
    Friend WithEvents _lbl1200 As System.Windows.Forms.Label
    Friend WithEvents _lbl1930 As System.Windows.Forms.Label
    Friend WithEvents _lbl1900 As System.Windows.Forms.Label
    Friend WithEvents _lbl1830 As System.Windows.Forms.Label
    Friend WithEvents _lbl1800 As System.Windows.Forms.Label
    Friend WithEvents _lbl1730 As System.Windows.Forms.Label
    Friend WithEvents _lbl1700 As System.Windows.Forms.Label
    Friend WithEvents _lbl1630 As System.Windows.Forms.Label
    Friend WithEvents _lbl1600 As System.Windows.Forms.Label
    Friend WithEvents _lbl2330 As System.Windows.Forms.Label
    Friend WithEvents _lbl2300 As System.Windows.Forms.Label
    Friend WithEvents _lbl2230 As System.Windows.Forms.Label
    Friend WithEvents _lbl2200 As System.Windows.Forms.Label
    Friend WithEvents _lbl2130 As System.Windows.Forms.Label
    Friend WithEvents _lbl2100 As System.Windows.Forms.Label
    Friend WithEvents _lbl2030 As System.Windows.Forms.Label
    Friend WithEvents _lbl2000 As System.Windows.Forms.Label
    Friend WithEvents _lbl0000 As System.Windows.Forms.Label
    Friend WithEvents orologio As System.Windows.Forms.Timer

End Class
