' Designer part of a Windows Forms form that disposes its component container and declares private
' fields for resizing, the MDI container and calling forms, SQL data access, an operator value and
' a counter.
Imports System.Data.SqlClient
Imports ElriTor

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A023_Operatori
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer adds no components, and it is only disposed
        ' when disposing is True.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

#Region "Variabili e costanti"

    Private _CLSrescaleForm As GestioneRidimensionamentoForm

    Private Const NOMEFORM As String = "A023_Operatori"
    Private Const MSGPREFX As String = "0044"

    Private _contenitoreMDI As Form
    Private _chiamante As Form

    Private _ds As DataSet
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection

    Private _artOperatore As Values.Operatore

    Private _iCount As Integer

    Dim _codiceAzienda As String

#End Region

End Class
