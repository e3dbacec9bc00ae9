' Declares the state and designer plumbing of a Windows Forms user control: constants naming grids
' and prefix tables, a SQL connection, flags and row positions for the grids, three click events
' and two designer controls. Dispose frees the designer's component container only on explicit
' disposal, then always defers to the base control.
Option Strict Off
Option Explicit On 
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports ElriTor
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class OrdiniDaSaldare
    Inherits System.Windows.Forms.UserControl
    '-------------     VARIABILI       -----------------
    'gestione messaggi
    Private Const MSGPREFX = "0806"   'xxxYaaa: xxx = prefisso modulo, comune a più maschere; Y = identifica la maschera; aaa = numero progressivo
    Private Const NESSUN_ERRORE As Integer = 0   'tutto ok
    'nome griglia gestita 
    Private Const GRIGLIAULTIMIARTICOLI As String = "ULTIMI_ARTICOLI"
    Private Const LISTAARTICOLI As String = "LISTA_ARTICOLI"
    Private Const NOMETABELLACLIENTIBYPREFIX As String = "CLIENTI_BY_PREFIX"
    Private Const NOMETABELLAARTFORNBYPREFIX As String = "ART_FORN_BY_PREFIX"
    Private Const NOMETABELLADENARTBYPREFIX As String = "DEN_ART_BY_PREFIX"

    Private _conn As SqlConnection
    Private _TablesAlreadyAdded As Boolean
    Private _TablesAlreadyAddedGridUltimiArticoli As Boolean
    Private _TablesAlreadyAddedGridListaArticoli As Boolean
    Private _isProvByListaArticoli As Boolean
    Private _isProvByOrdineAutomatico As Boolean
    Private _codeVoceCliente As String
    'variabili di posizione nelle griglie Ultimi ins e lista
    Private _rowCurrListaArticoli As Integer
    Private _rowUltArtIns As Integer
    Private _rowOrdini As Integer
    Private _codArticle As String
    ''' <summary>
    ''' With no As clause and Option Strict Off, this field is typed Object, not Integer like its
    ''' neighbours.
    ''' </summary>
    Private _countRigheArticoliEliminati
    Private _iCount As Integer      'variabile per il conteggio dele righe elimante
    Private _selectedIndexOnTabControl As Short
    Private _isFornitoreInterno As Boolean
    '-------------     EVENTI -------------------
    Public Event onClickBnStampa As onClickBnStampaEventHandler
    Public Event onClickBnU88DataFax As onClickBnU88DataFaxEventHandler
    Public Event onClickBnReportTabacchi As onClickBnReportTabacchiEventHandler
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, so managed components are released
        ' there and never during finalization.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths so the control's own resources are released either way.
        MyBase.Dispose(disposing)
    End Sub
    ''' <summary>
    ''' The container can be Nothing when no component was added to it, which is why Dispose checks
    ''' it first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents _lbl_n_conf As System.Windows.Forms.Label
    Friend WithEvents _txt_tot_conf As System.Windows.Forms.TextBox


End Class
