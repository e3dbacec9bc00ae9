' Designer half of a partial Windows Forms class that declares the form's label and text-box
' fields and its private state: a component container, a resize helper, SQL connection and adapter
' fields, error text, a liveness flag and animation offsets. Its Dispose override releases the
' designer container before handing off to the base form, so designer-created components are freed
' along with the form's own resources.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A114_OrdiniAutomatico
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose (disposing True) and only if the
        ' designer created a container; on the finalizer path managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own window handle and controls are
        ' released even when there is no container.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls through Handles clauses; the fields
    ''' below come mostly in label and text-box pairs sharing one suffix.
    ''' </summary>
    Friend WithEvents _txtPar_giorniPerVenduto As System.Windows.Forms.TextBox
    Friend WithEvents _lblPar_noScortaSicurezza As System.Windows.Forms.Label
    Friend WithEvents _txtPar_noScortaSicurezza As System.Windows.Forms.TextBox
    Friend WithEvents _lblPar_giornichiusuraperiodo As System.Windows.Forms.Label
    Friend WithEvents _txtPar_giornichiusuraperiodo As System.Windows.Forms.TextBox
    Friend WithEvents _lblPar_codiceOperatore As System.Windows.Forms.Label
    Friend WithEvents _txtPar_codiceOperatore As System.Windows.Forms.TextBox
    Friend WithEvents _lblPar_ERR_DESC As System.Windows.Forms.Label
    Friend WithEvents _txtPar_ERR_DESC As System.Windows.Forms.TextBox
    Friend WithEvents _lblPar_spesaMassima As System.Windows.Forms.Label
    Friend WithEvents _txtPar_spesaMassima As System.Windows.Forms.TextBox
    Friend WithEvents _lblPar_ggApprovigionamento As System.Windows.Forms.Label
    Friend WithEvents _txtPar_ggApprovigionamento As System.Windows.Forms.TextBox
    Friend WithEvents _lblPar_ggFabbisogno As System.Windows.Forms.Label
    Friend WithEvents _txtPar_ggFabbisogno As System.Windows.Forms.TextBox
    Friend WithEvents _lblPar_soloVenduto As System.Windows.Forms.Label
    Friend WithEvents _txtPar_soloVenduto As System.Windows.Forms.TextBox
    Friend WithEvents _lblPar_dataF As System.Windows.Forms.Label
    Friend WithEvents _txtPar_dataF As System.Windows.Forms.TextBox
    Friend WithEvents _lblPar_dataI As System.Windows.Forms.Label
    Friend WithEvents _txtPar_dataI As System.Windows.Forms.TextBox
    Friend WithEvents _lblPar_denominazioneFornitore As System.Windows.Forms.Label
    Friend WithEvents _txtPar_denominazioneFornitore As System.Windows.Forms.TextBox
    Friend WithEvents _lblPar_numeroOrdine As System.Windows.Forms.Label
    Friend WithEvents _txtPar_numeroOrdine As System.Windows.Forms.TextBox
    Friend WithEvents _lblPar_keyaz As System.Windows.Forms.Label
    Friend WithEvents _txtPar_keyaz As System.Windows.Forms.TextBox
    Friend WithEvents _lblPar_key As System.Windows.Forms.Label
    Friend WithEvents _txtPar_key As System.Windows.Forms.TextBox

    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm

    Private Const NOMEFORM As String = "A114_OrdiniAutomatico"
    Private Const MSGPREFX As String = "0045"

    Private _contenitoreMDI As System.Windows.Forms.Form
    Private _chiamante As Object

    '   Dichiarazione varibili relative al DB
    Private _da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' The adapter executes its commands over a SqlConnection, so this field is the connection
    ''' those commands would use.
    ''' </summary>
    Private _conn As SqlClient.SqlConnection

    '   Variabili di accesso ai dati
    Private _classeOrdini As A110_Ordini

    ''' <summary>
    ''' A String field starts as Nothing, not as an empty string, until something assigns it.
    ''' </summary>
    Private _ErroreGenerato As String

    ''' <summary>
    ''' A Boolean field starts as False until set.
    ''' </summary>
    Private _isAlive As Boolean

    Private _cCreazOrdInt As A115_OrdiniCreazioneInterni

    Private _denominazioneAzienda As String
    Private _denominazioneDeposito As String

    'Orologio animazione MdiForm
    Private _OfsX As Integer
    Private OfsY As Integer
    Private _Inc As Integer
End Class
