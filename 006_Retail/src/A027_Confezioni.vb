' Declares part of a Windows Forms window: two string constants, the designer's Dispose override
' that releases the component container, and the private fields the rest of the class shares for
' its data access objects, the Confezione and article being handled, operating modes and stored
' prices and quantity.
Imports ElriTor.Values
Imports System.Data
Imports ElriTor.Esposti
Imports ElriTor.Filters
Imports ElriTor.Utility

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class A027_Confezioni

    Inherits System.Windows.Forms.Form

#Region " Costanti "
    Private Const NOMEFORM As String = "A027_Confezioni"
    Private Const MSGPREFX As String = "0017"
#End Region

#Region " Codice generato da Progettazione Windows Form "

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, while MyBase.Dispose runs
        ' in either case.
        If disposing Then
            ' The Nothing check skips disposal when no container was assigned.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

#End Region

#Region " Variabili"

    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm

    Private _contenitoreMDI As Form

    Private _chiamante As Object

    'Parametri x Ingrandimento form
    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal

    ''' <summary>
    ''' These data objects are instance fields, so they persist across calls for the form's whole
    ''' lifetime.
    ''' </summary>
    Private _ds As DataSet
    Private _da As SqlClient.SqlDataAdapter
    Private _conn As SqlClient.SqlConnection

    Private _confezione As Confezione
    Private _artSingolo As ArticoloInFormConfezione
    Private _codArticolo As String

    Private _modOperate As Modality
    Private _modConfezioni As ModalityConfezioni
    Private _codeIdTemporaneo As Integer
    Private _codeConfezione As String

    ''' <summary>
    ''' Prices and quantity are held as Double.
    ''' </summary>
    Private _prezzoOldAcquisto As Double
    Private _prezzoOldVendita As Double
    Private _qtaOld As Double
    Private _denTemp As String
    Private _codeTemp As String
    Private _previousCode As String
    Private _isProvenienzaEsterna As Boolean
    Private _iCount As Int32
    Private _codAzienda As String
#End Region

End Class 'A027_Confezioni
