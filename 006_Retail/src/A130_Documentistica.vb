Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.Values

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A130_Documentistica
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents _rbFattA42 As System.Windows.Forms.RadioButton

    'My Custom
    Private _CLSrescaleForm As GestioneRidimensionamentoForm

    ''' <summary>
    ''' Kept equal to the class name.
    ''' </summary>
    Private Const NOMEFORM As String = "A130_Documentistica"
    Private Const MSGPREFX As String = "0023"

    'My Custom
    Private _contenitoreMDI As System.Windows.Forms.Form
    ''' <summary>
    ''' Typed Object, so any caller can be stored here. Using its members needs a cast or late
    ''' binding, unlike _formCaller, which is already a Form.
    ''' </summary>
    Private _chiamante As Object

    'FORM variables

    Private _formCaller As System.Windows.Forms.Form

    '_MODELLI
    Private _documentType As ElriTor.Values.ValueDocumentType
    Private _codCliente As String

    Private _clienteCorrente As ClienteForDocumentistica
    Private _documentoCorrente As AnaDocumento
    Private _vettoreCorrente As Vettore
    Private _banca As BancaForDocumentistica

    Private _ds As DataSet
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection

    Private _isBeenMakeDocument As Boolean 'TRUE = se è già stato realizzata la fattura e quindi non la si può realizzare nuovamente
    Private _iCount As Integer 'utilizzata per capire se l'utente ha selezionata qualche vendita
    Private _codDocumento As String
    Private _contoAttivo As Long
    Private _totaleNonScontato As Decimal
    Private _variazionePrec As Decimal 'conserva l'ultima variazione applicata
    Private _variazione As Decimal
    Private _frmViewer As ReportViewer

    Private _structTotali As RiepilogoTotali
    Private _speseBancarie As Decimal
    Private _abbuonoAnticipo As Decimal
    ''' <summary>
    ''' Held as a String while the other totals are Decimal, so it must be converted before it takes
    ''' part in any sum.
    ''' </summary>
    Private _totaleMerce As String

    Private _structFattImm As DatiReportFATTURE_EMESSE
    Private _fattRic As Integer

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call. From the finalizer it is False, and
        ' the contained components must not be touched then. components stays Nothing when the
        ' designer created nothing that needs it, hence the check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both cases so the base Form still releases its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
