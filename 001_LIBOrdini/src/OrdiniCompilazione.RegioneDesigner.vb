Imports ElriTor

Partial Public Class OrdiniCompilazione
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

#End Region
End Class
