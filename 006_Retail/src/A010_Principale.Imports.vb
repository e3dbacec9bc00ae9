#Region "Imports"

Imports LibreriaStringhe.GestioneStringhe
Imports ElriTor.FunzioniGrafiche
Imports ElriTor.MODIFICHE_DB
Imports System
Imports System.Data.SqlClient
Imports System.Web
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Imaging
Imports ConsoleIxnedor
Imports ElriTor
Imports ElriTor.GestioneCliente
Imports LibreriaRegistratori
Imports ElriTor.ClasseOrdini
Imports ElriTor.Onux.Commons.Platform.Tunnel.Server
Imports ElriTor.Onux.Commons.Platform.Tunnel
Imports ElriTor.Onux.Commons.Platform
Imports System.Threading

Imports System.Threading.Thread

#End Region

Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form


End Class
