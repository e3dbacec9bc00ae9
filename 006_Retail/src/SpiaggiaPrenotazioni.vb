Imports System.Drawing
Imports System.Data.SqlClient
Imports ElriTor.CostantiSpiaggia
Imports ElriTor
Imports ElriTor.Utente
Imports ElriTor.Funzioni
Imports ElriTor.Logistica
Imports ElriTor.CostantiArticolo
Imports ElriTor.Values

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SpiaggiaPrenotazioni
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The check is needed because components stays Nothing when the designer creates no
        ' non-visual component. When disposing is False the call comes from the finalizer, and
        ' managed objects must not be touched then.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must run on every path, even when there is nothing in components, or the
        ' form's window handle and child controls would not be released.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents _acc03 As ConsoleIxnedor.Accessorio
    Friend WithEvents _calFinePeriodo As System.Windows.Forms.MonthCalendar
    Friend WithEvents _calInizioPeriodo As System.Windows.Forms.MonthCalendar
    Friend WithEvents Spiaggia As System.Windows.Forms.TabPage
    Friend WithEvents _verScrollBar As System.Windows.Forms.VScrollBar
    Friend WithEvents _oriScrollBar As System.Windows.Forms.HScrollBar
    Friend WithEvents _panMappa As System.Windows.Forms.Panel
    Friend WithEvents _ctrlMappa As ConsoleIxnedor.ControlloConfigurazioneMappa
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _btnAlConto As System.Windows.Forms.Button

#Region " Dichiarazioni "

#Region " Costanti "
    Private Const NESSUN_ERRORE As Integer = 0
    ''' <summary>
    ''' Keeping the prefix as a String preserves its leading zero, which an Integer would drop.
    ''' </summary>
    Private Const MSGPREFX As String = "0611" 'Errore di tipo bloccante
#End Region

#Region "Variabili"
    'gestione file xml conto intestato
    Private _handFileXml As ElriTor.SostitutoHandlerXml

    ''' <summary>
    ''' With WithEvents, every handler declared with Handles _schermo follows the field: assigning a
    ''' new Schermo moves those handlers to it, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents _schermo As ElriTor.Schermo

    'Istanza al form di MDI contenitore, mi serve xx accedere alle sue proprietà
    Private _mdiContainer As A010_Principale

    'Finestra chiamante
    Private _formCaller As System.Windows.Forms.Form
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    ''' <summary>
    ''' If _conn is closed when the adapter fills or updates, the SqlDataAdapter opens it itself and
    ''' closes it again afterwards. It therefore need not stay open between calls.
    ''' </summary>
    Private _conn As SqlConnection
    'serve per distinguere le funzioni di INSERIMENTO dalle funzioni di MODIFICA
    Private _modOperate As ElriTor.Values.Modality

    'quando devo inserire una nuova prenotazione cancello il valore preesistente
    'controlli sulle prenotazioni inserite
    Private _countImpegno As Integer
    Private _countCliente As Integer

    'Struttura contenente l'impegno giornaliero da registrare nel db
    Private _structIMPEGNO As ElriTor.CostantiSpiaggia.Prenotazione_Spiaggia

#End Region

#End Region

#Region " Eventi "

#Region " Schermo "
    'Eventi schermo
    Public Event richiestaFormChiudiContoPressed As richiestaFormChiudiContoPressedEventHandler
#End Region 'Eventi schermo

#End Region

End Class
