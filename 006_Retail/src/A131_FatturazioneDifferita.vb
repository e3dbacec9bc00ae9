' Declares one half of a Windows Forms form: the controls it shows and the private fields that
' hold its working state. The controls are a grid, action buttons, a pair of date pickers inside a
' period group box, two radio buttons for the print type, and labelled text boxes for customer
' details. The private fields keep a data set with its adapter and connection, the current
' customer and document values, and the print totals, so every method of the class reads the same
' state. Dispose releases the components container before handing off to the base form.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose (disposing True). From a
        ' finalizer, other managed objects may already have been finalized, so only the base call
        ' runs.
        If disposing Then
            ' components stays Nothing when nothing was ever added to the container, and this
            ' check avoids a NullReferenceException in that case.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases, after the components, so the form's own window handle
        ' and child controls are always released.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with Handles clauses bind to these controls' events, such
    ''' as button clicks.
    ''' </summary>
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnEscludiDdt As System.Windows.Forms.Button
    Friend WithEvents _bnRegistra As System.Windows.Forms.Button
    ''' <summary>
    ''' This is the classic DataGrid rather than DataGridView, so rows are shown by setting
    ''' DataSource and DataMember.
    ''' </summary>
    Friend WithEvents _gridDdt As System.Windows.Forms.DataGrid
    Friend WithEvents _gbTotaleFattura As System.Windows.Forms.GroupBox
    Friend WithEvents _txtTotaleFattura As System.Windows.Forms.TextBox
    Friend WithEvents _gbTipoStampa As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Both radio buttons sit in the same group box, so checking one unchecks the other. At most
    ''' one print type is selected at a time.
    ''' </summary>
    Friend WithEvents _rbSemplificata As System.Windows.Forms.RadioButton
    Friend WithEvents _rbDettagliata As System.Windows.Forms.RadioButton
    Friend WithEvents _gbPeriodo As System.Windows.Forms.GroupBox
    Friend WithEvents _bnQuery As System.Windows.Forms.Button
    Friend WithEvents _chkEsclusi As System.Windows.Forms.CheckBox
    Friend WithEvents _dtpAlladata As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtpDalladata As System.Windows.Forms.DateTimePicker
    Friend WithEvents _lblAlla As System.Windows.Forms.Label
    Friend WithEvents _lblAnalizzzaDalla As System.Windows.Forms.Label
    Friend WithEvents _gbAnaCliente As System.Windows.Forms.GroupBox
    Friend WithEvents _bnRicProdotto As System.Windows.Forms.Button
    Friend WithEvents _txtComune As System.Windows.Forms.TextBox
    Friend WithEvents _txtCap As System.Windows.Forms.TextBox
    Friend WithEvents _lblCap As System.Windows.Forms.Label
    Friend WithEvents _txtFrazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblFrazione As System.Windows.Forms.Label
    Friend WithEvents _txtCodFiscale As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodFiscale As System.Windows.Forms.Label
    Friend WithEvents _txtIva As System.Windows.Forms.TextBox
    Friend WithEvents _lblIva As System.Windows.Forms.Label
    Friend WithEvents _lblComune As System.Windows.Forms.Label
    Friend WithEvents _txtVia As System.Windows.Forms.TextBox
    Friend WithEvents _lblVia As System.Windows.Forms.Label
    Friend WithEvents _txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label
    Friend WithEvents _txtCodCliente As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodice As System.Windows.Forms.Label

    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm

#Region " Campi "

    ''' <summary>
    ''' nome del form: serve per il log errori...
    ''' </summary>
    ''' <remarks></remarks>
    Const NOMEFORM As String = "A131_FatturaDifferita"

    ''' <summary>
    ''' Prefisso utilizzato per identificare il form da cui arrivano gli errori sul log
    ''' per facilitarne l'identificazione
    ''' </summary>
    ''' <remarks></remarks>
    Const MSGPREFX As String = "0027" 'prefisso del messaggio

    ''' <summary>
    ''' riferimento al form contenitore (MDI), serve x ridimensionamento e spostamento...
    ''' </summary>
    ''' <remarks></remarks>
    Private _contenitoreMDI As Form 'riferimento form contenitore (MDI)

    ''' <summary>
    ''' oggetto chiamante
    ''' </summary>
    ''' <remarks></remarks>
    Private _chiamante As Object 'riferimento al chiamante
    '------------------------
    'ESCLUDIDDT************
    '------------------------
    '----------
    Private _ds As DataSet
    ''' <summary>
    ''' The adapter and connection are kept at class level beside _ds, so the objects that filled
    ''' the data set can be reused later, for example to write changes back with Update.
    ''' </summary>
    Private _da As SqlDataAdapter
    Private _conn As SqlClient.SqlConnection
    Private _iCount As Integer
    Private _Cliente As ElriTor.Values.Cliente
    Private _numeroDoc As String
    ''' <summary>
    ''' The document date is held as a String, not a Date, so any comparison or date arithmetic on
    ''' it needs a conversion first.
    ''' </summary>
    Private _dataDoc As String
    Private _escluso As Boolean
    Private _docPerRicerca As ElriTor.Values.DocumentoForRicerca
    Private _codDdt As String

    '-----------------------
    'FATTURA*****************
    '-----------------------
    Private _codFattura As String
    Private _newFatt As ElriTor.Values.AnaDocumento

    '-----------------------
    'STAMPA******
    '-----------------------
    Private _frmViewer As ReportViewer
    Private _structTotali As ElriTor.Values.RiepilogoTotali
    ''' <summary>
    ''' The goods total is a String while the other amounts below are Decimal, so it must be parsed
    ''' before it can be added to them.
    ''' </summary>
    Private _totaleMerce As String
    ''' <summary>
    ''' Decimal keeps money amounts exact in base ten, avoiding the binary rounding errors that
    ''' Double would introduce.
    ''' </summary>
    Private _totaleVariazioneSuFattura As Decimal
    Private _speseBancarie As Decimal
    Private _abbuonoAnticipo As Decimal
    '-----------------
    'anaCliente
    '-----------------
    Private strutturaCliente As ElriTor.Values.Cliente
#End Region

End Class
