' Declares the designer-managed half of a Windows Forms form: the control fields for product,
' client and distribution lists, search boxes and action buttons, plus the private state the form
' keeps between events. Controls are declared WithEvents so handlers in the other part of the
' partial class can attach through Handles clauses. Search results, the current selections and the
' products of the distribution being built live in arrays and fields that start as Nothing, so
' code reading them must check first. Dispose releases the designer container before the base form
' tears down its window and child controls.
Imports LibreriaRegistratori.RegistratoreFiscale
Imports Retail.Utility

#Region " IMPORTS "
Imports Retail.LibreriaOrdini.OrdiniClass
Imports Retail.ElriTor.StampaEDO_RettangoloGenerico
#End Region 'OK

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A052_EdicolaDistribuzione
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, not from the finalizer, and
        ' components stays Nothing when the designer created no container-held components, so both
        ' checks guard the call.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's handle and child controls are released
        ' even when there is no container to dispose.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in the other partial part bind to these controls with Handles, and
    ''' assigning a new instance to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    ''' <summary>
    ''' Radio buttons placed inside the same group box are mutually exclusive, so only one of the
    ''' two operation choices can be checked at a time.
    ''' </summary>
    Friend WithEvents _grbOperazione As System.Windows.Forms.GroupBox
    Friend WithEvents _rdbEffettuaResa As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbRiapriBolla As System.Windows.Forms.RadioButton
    Friend WithEvents _btnEffettuaResa As System.Windows.Forms.Button
    Friend WithEvents _btnModificaDistribuzione As System.Windows.Forms.Button
    Friend WithEvents _btnInserisciDistribuzione As System.Windows.Forms.Button
    Friend WithEvents _btnAggiungi As System.Windows.Forms.Button
    Friend WithEvents _lblTEST As System.Windows.Forms.Label
    Friend WithEvents _vsbProdotti As System.Windows.Forms.VScrollBar
    Friend WithEvents _lsvProdotti As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _rdbSottotitolo As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbTitolo As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbBarcode As System.Windows.Forms.RadioButton
    Friend WithEvents _lblDenominazioneProdotto As System.Windows.Forms.Label
    Friend WithEvents _lblCodiceProdotto As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _txtRicercaProdotto As System.Windows.Forms.TextBox
    Friend WithEvents _lblDenominazioneCliente As System.Windows.Forms.Label
    Friend WithEvents _txtRicercaCliente As System.Windows.Forms.TextBox
    Friend WithEvents _lstRicercaCliente As System.Windows.Forms.ListBox
    Friend WithEvents _lblCodiceCliente As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _lsvDistribuzione As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _lsvDistribuzioniCliente As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader27 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader28 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _btnResiDelGiorno As System.Windows.Forms.Button
    Friend WithEvents _chkRicercaNelleEvasioni As System.Windows.Forms.CheckBox
    Friend WithEvents _bn_fornito_reso As System.Windows.Forms.Button
    ''' <summary>
    ''' Both pickers hold a full Date value, so any comparison between them also includes the time
    ''' part unless the code trims it.
    ''' </summary>
    Friend WithEvents _dtp_da As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtp_a As System.Windows.Forms.DateTimePicker

#Region " PROPRIET... / DICHIARAZIONI "

    ''' <summary>
    ''' Only declared here; it is Nothing until the other part of the class creates it, and any use
    ''' before then would throw.
    ''' </summary>
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm

    Private Const NOMEFORM As String = "A052_EdicolaDistribuzione"
    ''' <summary>
    ''' Kept as a String so the leading zeros survive; as an Integer it would become 24.
    ''' </summary>
    Private Const MSGPREFX As String = "0024"

    ''' <summary>
    ''' Plain references: the Dispose shown above disposes only components, so these forms are
    ''' neither closed nor disposed when this form is.
    ''' </summary>
    Private _contenitoreMDI As Form
    Private _chiamante As Form

    ''' <summary>
    ''' WithEvents lets the other part of the class handle the keypad's events through Handles.
    ''' </summary>
    Friend WithEvents _tastNum As ElriTor.TastierinoNumericoNEW

    ''' <summary>
    ''' Decimal avoids binary rounding on typed amounts, and it starts at 0 until the keypad writes
    ''' to it.
    ''' </summary>
    Private _bufferTastierino As Decimal
    ''' <summary>
    ''' Starts as False; it is kept apart from the buffer so that a cancelled entry can be told
    ''' apart from a value of 0.
    ''' </summary>
    Private _bufferAnnulloTastierino As Boolean

#End Region 'OK

#Region " OPZIONI PER NUOVA DISTRIBUZIONE "

    ''' <summary>
    ''' Per svuotare matriceProdottiDistribuzioneCorrente
    ''' ONLY WHEN STARTED WITH '1' KEY!!
    ''' </summary>
    ''' <remarks></remarks>
    Private _svuota_matriceProdottiDistribuzioneCorrente As Boolean

#End Region

#Region "CLIENTE"

    ''' <summary>
    ''' Nothing until a client search fills it, so a Length or index read before then throws.
    ''' </summary>
    Private _matriceClienti() As ClienteInt
    Private _clienteSelezionato As ClienteInt

    'per tenere in memoria l'evasione selezionata quando si torna indietro.
    Private _evasioneSelezionata As Integer = -1

    Private _codiceEvasioneCorrente As String
    ''' <summary>
    ''' Until assigned, this holds Date.MinValue and the string above holds Nothing, so these
    ''' defaults are what reads see before a current value is set.
    ''' </summary>
    Private _dataEvasioneCorrente As Date

#End Region

#Region " PRODOTTO "

    Private _matriceProdotti() As ProdottoInt
    Private _prodottoSelezionato As ProdottoInt

    ''' <summary>
    ''' Long, while the row count below is Integer, so mixing the two in arithmetic widens to Long.
    ''' </summary>
    Private _numeroRisultatiProdotti As Long

    Private _righeRichieste As Integer
    ''' <summary>
    ''' Two separate flags for the scrollbar, both False at start.
    ''' </summary>
    Private _vsbProdottiAttiva As Boolean
    Private _vsbStato As Boolean

    Private _selezioneDaLista As Boolean

    ''' <summary>
    ''' Nothing until the distribution's first product is added, so code that appends to it must
    ''' handle the empty case.
    ''' </summary>
    Private _matriceProdottiDistribuzioneCorrente() As ProdottoInt
    Private _matriceProdottiRESIOGGI() As ProdottoInt


#End Region


End Class
