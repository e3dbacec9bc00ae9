Imports ElriTor.Utility
Imports System.Data.SqlClient
Imports ElriTor.Values
Imports ElriTor.Enumerators
Imports System.Drawing.Printing
Imports ElriTor.BStampa_di_sistema

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A030_ArticoliAnagrafica
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, not from the finalizer, and
        ' components stays Nothing when the designer added no component that needs it, so both
        ' checks are required.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This call sits outside the If so it runs in every case, letting the base form release
        ' its window handle and child controls even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents _lblCategoria As System.Windows.Forms.Label
    Friend WithEvents _lblMarca As System.Windows.Forms.Label
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label
    Friend WithEvents _lblFornitore As System.Windows.Forms.Label
    Friend WithEvents _bnCategoria As System.Windows.Forms.Button
    Friend WithEvents _bnGruppo As System.Windows.Forms.Button
    Friend WithEvents _OpenFile As System.Windows.Forms.OpenFileDialog

#Region "Dichiarazione oggetti globali "
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm

    ''' <summary>
    ''' This is a literal rather than a value taken from the type, so renaming the class leaves it
    ''' unchanged.
    ''' </summary>
    Private Const NOMEFORM As String = "A030_ArticoliAnagrafica"
    ''' <summary>
    ''' This is held as a String so the leading zeros are kept. Stored as a number, they would be
    ''' lost.
    ''' </summary>
    Private Const MSGPREFX As String = "0005"

#Region "Riferimenti passati da chiamante"
    Private _contenitoreMDI As System.Windows.Forms.Form
    Private _chiamante As System.Windows.Forms.Form
#End Region

    'Evento per gestire la visualizzazione e la chiusura della form A040
    Public Event AperturaFormArticoliComposti As AperturaFormArticoliCompostiEventHandler

    Private _codArticoloFornitore As String
    Private _codArticolo As String
    Private _codConfezione As String
    Private _codeIdTemporaneoConfezioni As Integer
    Private _bInConf As Boolean

    ''' <summary>
    ''' These are form-level fields, so the data set, adapter and connection keep their state
    ''' between method calls for as long as this form instance exists.
    ''' </summary>
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection
    Private _artArticolo As ElriTor.Values.Article
    Private _iCount As Integer
    Private _bPrezzoInModifica As Boolean
    Private _iFormato As Integer
    Private _scartaConfezioni As ElriTor.Values.ScartaConfezioni
    Private _fCheckImpDefault As Boolean

    ' Variabili per salvare i dati relativi ad un articolo ricercato per Barcode
    Private _codArticoloByBarcode As String
    Private _codConfezioneByBarcode As String
    ' Variabili per salvare i dati relativi ad un articolo ricercato per Codice Fornitore
    Private _codArticoloByFornitore As String
    Private _codConfezioneByFornitore As String

    ' Dichiarazione di una variabile temporanea per la gestione della struttura
    ' dei parametri riordino degli articoli
#End Region

End Class
