Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports ElriTor.FuncDate
Imports ElriTor.FuncListView
Imports ElriTor.Funzioni
Imports ElriTor.ConstDB
Imports ElriTor.ConstGrid
Imports ElriTor.FuncForm
Imports ElriTor.FuncGrd
Imports ElriTor.FuncCmb
Imports ElriTor.FuncDati
Imports ElriTor.Constant
Imports ElriTor.FuncTxt
Imports ElriTor.ClsDistribuzione

Partial Public Class A052_EdicolaDistribuzione
    Inherits System.Windows.Forms.Form


#Region "Pulsanti"

#End Region

#Region "Barra Inserimento Distribuzione"

#End Region

#Region "Barra Ricerca Prodotti"

#End Region

#Region "Barra Ricerca Sottoscorta"

#End Region

#Region "Dettaglio Distribuzioni"

#End Region

End Class
