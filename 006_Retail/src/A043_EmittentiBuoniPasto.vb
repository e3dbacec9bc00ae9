' Declares the controls and state of a designer-generated Windows form: a group with a list box,
' text box, label and remove button for entries, a tab page with paired text boxes and labels for
' sconto and maggiorazione values and their rates, and a numeric keypad text box. Dispose releases
' the components container only when disposing is true. The remaining fields hold the MDI
' container, the calling form and offsets, issuer, bank and agency data, and the ADO.NET objects
' used for data access.
Imports System.Resources
Imports System.Data.SqlClient
Imports ElriTor

Imports System.Data

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class A043_EmittentiBuoniPasto
    Inherits System.Windows.Forms.Form

    Friend WithEvents _gbListaTagli As System.Windows.Forms.GroupBox
    Friend WithEvents _bnRimuoviTaglio As System.Windows.Forms.Button
    Friend WithEvents _txtImportoTaglio As System.Windows.Forms.TextBox
    Friend WithEvents _lblImportoTaglio As System.Windows.Forms.Label
    Friend WithEvents _lstTagli As System.Windows.Forms.ListBox
#Region " Codice generato da Progettazione Windows Form "
    Friend WithEvents _pageScontistica As System.Windows.Forms.TabPage
    Friend WithEvents _gbSconti As System.Windows.Forms.GroupBox
    Friend WithEvents _txtAliqMaggiorazione As System.Windows.Forms.TextBox
    Friend WithEvents _txtAliqSconto As System.Windows.Forms.TextBox
    Friend WithEvents _lblAliqMaggiorazione As System.Windows.Forms.Label
    Friend WithEvents _lblAliqSconto As System.Windows.Forms.Label
    Friend WithEvents _txtMaggiorazione As System.Windows.Forms.TextBox
    Friend WithEvents _txtSconto As System.Windows.Forms.TextBox
    Friend WithEvents _lblMaggiorazione As System.Windows.Forms.Label
    Friend WithEvents _lblSconto As System.Windows.Forms.Label

    ''' <summary>
    ''' Declared WithEvents so handlers using Handles clauses can bind to the keypad's events.
    ''' </summary>
    Friend WithEvents _tastierino As TastierinoNumericoTextBox

    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The guard is needed because components is never assigned here and may still be
            ' Nothing.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whether or not disposing is true, so the base form always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

#End Region

    Private Const NOMEFORM As String = "A043_EmittentiBuoniPasto"
    Private Const MSGPREFX As String = "0025"
    Private _contenitoreMDI As System.Windows.Forms.Form
    Private _chiamante As System.Windows.Forms.Form
    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal

    Private _codEmittente As String

    Private _structEmittente As ElriTor.Values.EmittenteBuoniPasto

    Private _codBanca As String
    Private _codAgenzia As String

    Private _banca As ElriTor.Values.Banca
    Private _agenzia As ElriTor.Values.Agenzia

    ''' <summary>
    ''' Kept as fields, these live as long as the form rather than for a single method call.
    ''' </summary>
    Private _ds As System.Data.DataSet
    Private _da As System.Data.SqlClient.SqlDataAdapter
    Private _conn As System.Data.SqlClient.SqlConnection
    Private _iCount As Integer

End Class
