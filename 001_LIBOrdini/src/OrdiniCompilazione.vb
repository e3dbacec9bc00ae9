Imports ElriTor
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Data
Imports System.Drawing
Imports Microsoft.Office.Interop
Imports System.Security.Cryptography
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class OrdiniCompilazione
    Inherits System.Windows.Forms.UserControl

#Region "Component Designer generated code"

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only when Dispose() is called from code; on the
        ' finalizer path they are left alone because they may already have been collected.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call must run on both paths because it releases the control's window handle and
        ' its child controls, so it stays outside the If.
        MyBase.Dispose(disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents _txtTotArticolo As System.Windows.Forms.TextBox
    Friend WithEvents _lblInsertOrdine As System.Windows.Forms.Label
    Friend WithEvents _pgLista As System.Windows.Forms.TabPage
    Friend WithEvents _txtListaTotOrdine As System.Windows.Forms.TextBox
    Friend WithEvents _lblListaTotOrdine As System.Windows.Forms.Label
    Friend WithEvents _cmbListaOrdineSelezionato As System.Windows.Forms.ComboBox
    Friend WithEvents _lblListaOrdineSel As System.Windows.Forms.Label
    Friend WithEvents _pgTotali As System.Windows.Forms.TabPage
    Friend WithEvents _txtTotaliTotOrdine As System.Windows.Forms.TextBox
    Friend WithEvents _lblTotaliTotOrdine As System.Windows.Forms.Label
    Friend WithEvents _cmbTotaliOrdineSelezionato As System.Windows.Forms.ComboBox
    Friend WithEvents _lblTotaliOrdineSel As System.Windows.Forms.Label
    Friend WithEvents _gbTotaliDettaglio As System.Windows.Forms.GroupBox
    Friend WithEvents _txtTotaleLordoOrdine As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each rate bucket has a matching Totale, Iva and Imponibile box with its label, and Esente
    ''' has all three as well. A bucket added or removed has to change all three rows together, or
    ''' the grand totals will not line up with the detail.
    ''' </summary>
    Friend WithEvents _txtTotaleVenti As System.Windows.Forms.TextBox
    Friend WithEvents _txtTotaleDieci As System.Windows.Forms.TextBox
    Friend WithEvents _txtTotaleQuattro As System.Windows.Forms.TextBox
    Friend WithEvents _txtTotaleEsente As System.Windows.Forms.TextBox
    Friend WithEvents _lblTotaliLordo As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliTotaleEsente As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliTotaleQuattro As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliTotaleDieci As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliTotaleVenti As System.Windows.Forms.Label
    Friend WithEvents _txtTotaleIva As System.Windows.Forms.TextBox
    Friend WithEvents _lblTotaliIva As System.Windows.Forms.Label
    Friend WithEvents _txtIvaVenti As System.Windows.Forms.TextBox
    Friend WithEvents _txtIvaDieci As System.Windows.Forms.TextBox
    Friend WithEvents _txtIvaQuattro As System.Windows.Forms.TextBox
    Friend WithEvents _txtIvaEsente As System.Windows.Forms.TextBox
    Friend WithEvents _lblTotaliIvaEsente As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliIvaQuattro As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliIvaDieci As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliIvaVenti As System.Windows.Forms.Label
    Friend WithEvents _txtTotaleImponibile As System.Windows.Forms.TextBox
    Friend WithEvents _lblTotaliImponibile As System.Windows.Forms.Label
    Friend WithEvents _txtImponibileVenti As System.Windows.Forms.TextBox
    Friend WithEvents _txtImponibileDieci As System.Windows.Forms.TextBox
    Friend WithEvents _txtImponibileQuattro As System.Windows.Forms.TextBox
    Friend WithEvents _txtImponibileEsente As System.Windows.Forms.TextBox
    Friend WithEvents _lblTotaliImpEsente As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliImpQuattro As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliImpDieci As System.Windows.Forms.Label
    Friend WithEvents _lblTotaliImpVenti As System.Windows.Forms.Label
    Friend WithEvents _gbTotaliInfoOrdine As System.Windows.Forms.GroupBox
    Friend WithEvents _lblTotaliNumArticoli As System.Windows.Forms.Label
    Friend WithEvents _txtTotArticoliOrdine As System.Windows.Forms.TextBox
    Friend WithEvents _txtTipoPagamentoOrdine As System.Windows.Forms.TextBox
    Friend WithEvents _lblTotaliPagamento As System.Windows.Forms.Label
    Friend WithEvents _gbTotaliStampe As System.Windows.Forms.GroupBox
    Friend WithEvents _bnCreaOrdineAlternativo As System.Windows.Forms.Button
    Friend WithEvents _bnStampaReport As System.Windows.Forms.Button
    Friend WithEvents _bnU88DataFax As System.Windows.Forms.Button
    Friend WithEvents _dtpDataRicezione As System.Windows.Forms.DateTimePicker
    Friend WithEvents _grbTempistica As System.Windows.Forms.GroupBox
    Friend WithEvents _lblDataRicezione As System.Windows.Forms.Label
    Friend WithEvents _bnStampaReportTabacchi As System.Windows.Forms.Button
    Friend WithEvents _gridIntestazioni As DataGridPlus
    Friend WithEvents _gridUltimiArticoli As DataGridPlus
    Friend WithEvents _gridFornitoreAlternativo As DataGridPlus
    Friend WithEvents _gridLista As DataGridPlus
    Friend WithEvents _txtTotPrezzoVendite As System.Windows.Forms.TextBox
    Friend WithEvents _lblTotaliLordoPrzVen As System.Windows.Forms.Label
    Friend WithEvents _lbl_n_conf As System.Windows.Forms.Label
    Friend WithEvents _txt_tot_conf As System.Windows.Forms.TextBox
    Friend WithEvents _chk_urgente As System.Windows.Forms.CheckBox
    Friend WithEvents _bn_valori_bollati As System.Windows.Forms.Button
    Friend WithEvents _bnU88Pat As System.Windows.Forms.Button

#End Region


#Region "Variabili private"

    ''' <summary>
    ''' These are held once per control instance, so every fill on this control goes through the
    ''' same adapter, connection and DataSet.
    ''' </summary>
    Private _da As SqlClient.SqlDataAdapter
    Private _formCaller As Form
    Private _ds As DataSet
    Private _conn As SqlClient.SqlConnection
    '-variabile che ci dice se sono già state agganciate le tabelle al dataset
    Private _TablesAlreadyAdded As Boolean
    '-variabile che ci dice se sono giò state aganciate le tabelle di ULTIMI ARTICOLI al dataset
    Private _TablesAlreadyAddedGridUltimiArticoli As Boolean
    '-variabile che ci dice se sono giò state aganciate le tabelle della LSTA ARTICOLI al dataset
    Private _TablesAlreadyAddedGridListaArticoli As Boolean
    '-variabile che ci dice se sono giò state aganciate le tabelle delle griglia del FORNITORE ALTERNATIVO al dataset
    Private _tablesAlreadyAddedGridFornitoriAlternativi As Boolean
    '-variabile che ci dice se stiamo effettuando la ricerca per lista degli articoli per accorciare il prefisso,
    Private _isProvByListaArticoli As Boolean
    '-variabile che ci dice se stiamo effettuando la ricerca per Ordine Automatico per accorciare il prefisso,
    Private _isProvByOrdineAutomatico As Boolean
    '-variabile che ci dice co "" stiamo cercando per cliente
    Private _codeVoceCliente As String
    '-variabile che mi tiene aggiornato su quale riga della lista articoli sono posizionato
    Private _rowCurrListaArticoli As Integer
    '-variabile che mi tiene aggiornato qual'è l'ultima riga sulla qeuale è stato inserito un articolo
    Private _rowUltArtIns As Integer
    '-variabile che mi tiene traccia di quale riga è stata selezionata per effettuare degli update
    Private _rowOrdini As Integer
    '-variabile che mi tiene traccia del codice articolo che dovrò eliminare dal Datagrid
    Private _codArticle As String
    '-variabile che mi dice quanti articoli delle liste ho eliminato
    Private _countRigheArticoliEliminati As Object
    'count che tiene traccia quante volte ho creato gli articoli e le relative quantia per l'Excel
    Private _iCount As Integer
    'Variabile che mi tiene traccia le quante volte ho inserito una voce nel mio ordine
    Private _iVociInOrdineCount As Integer
    Private _selectedIndexOnTabControl As Short
    'variabile che tiene traccia del regim iva dell'ordine
    Private _IVAVENTI As Boolean
    Private _codOrdineForSend As String
    Private _isFornitoreInterno As Boolean
    Private _urgente As Boolean
    '-Costante che mi da il prefisso del messaggio di errore
    Private Const MSGPREFX As String = "0805"
    Private Const NESSUN_ERRORE As Integer = 0
    '-Costanti che descrivono i nomi delle tabelle del Dataset
    Private Const GRIGLIAULTIMIARTICOLI As String = "ULTIMI_ARTICOLI"
    Private Const LISTAARTICOLI As String = "LISTA_ARTICOLI"
    Private Const NOMETABELLACLIENTIBYPREFIX As String = "CLIENTI_BY_PREFIX"
    Private Const NOMETABELLAARTFORNBYPREFIX As String = "ART_FORN_BY_PREFIX"
    Private Const NOMETABELLADENARTBYPREFIX As String = "DEN_ART_BY_PREFIX"
    Private Const NOMETABELLAFORNITOREALTERNATIVO As String = "FORNITORE_ALTERNATIVO"
    Private Const RIGHEORDINEXLSX As String = "RIGHE_ORDINE_XLSX"

#End Region

#Region "Custom events"
    '-evento che serve per comunicare al FormOrdini che è stato premuto il buttone di stampa
    Public Event onClickBnStampa As onClickBnStampaEventHandler

    '-evento che serve per comunicare al FormOrdini che è stato premuto il buttone U88 DataFax
    Public Event onClickBnU88DataFax As onClickBnU88DataFaxEventHandler

    '-evento che serve per comunicare al FormOrdini che è stato premuto il buttone per il report dei tabacchi
    Public Event onClickBnReportTabacchi As onClickBnReportTabacchiEventHandler

    '-evento che serve per comunicare al FormOrdini che è stato premuto il buttone per il report dei valori bollati
    Public Event onClickBnReportValoriBollati As onClickBnReportValoriBollatiEventHandler

    '-evento che serve per comunicare al FormOrdini che è stato premuto il buttone per il report dell'U88Pat
    Public Event onClickBnReportU88Pat As onClickBnReportU88PatEventHandler

#End Region

End Class
