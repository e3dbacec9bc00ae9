Imports ElriTor.ClassExtension
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports ElriTor
Imports System.Threading


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region " Codice generato da Progettazione Windows Form "

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose. On the finalizer path they
        ' may already be collected, so they must not be touched.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This runs on both paths, so the UserControl base always frees its own handle and
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents _btnPULS_0 As ElriTor.PictureBoxPlus
    Friend WithEvents _btnPULS_5 As ElriTor.PictureBoxPlus
    Friend WithEvents _btnPULS_9 As ElriTor.PictureBoxPlus
    Friend WithEvents _btnPULS_4 As ElriTor.PictureBoxPlus
    Friend WithEvents _btnPULS_8 As ElriTor.PictureBoxPlus
    Friend WithEvents _btnPULS_3 As ElriTor.PictureBoxPlus
    Friend WithEvents _btnPULS_Virgola As ElriTor.PictureBoxPlus
    Friend WithEvents _btnPULS_C As ElriTor.PictureBoxPlus
    Friend WithEvents _btnPULS_OK As ElriTor.PictureBoxPlus
    Friend WithEvents _picCliente_ON As System.Windows.Forms.PictureBox
    Friend WithEvents _picArticolo_ON As System.Windows.Forms.PictureBox
    Friend WithEvents _gridDataNEW As System.Windows.Forms.DataGridView
    Friend WithEvents _timerAggiorna As System.Windows.Forms.Timer
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DESCRIZIONE2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RICHIEDIQUANTITA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _btnStampaComande_Timer As ElriTor.PictureBoxPlusTimer
    Friend WithEvents _timerAsporto As System.Windows.Forms.Timer
#End Region

#Region " Variabili Private e Pubbliche "

    ''' <summary>
    ''' Holds the same text as the class name. Keep the two in step when renaming.
    ''' </summary>
    Private Const NOMEFORM As String = "A012_Scontrino"
    ''' <summary>
    ''' Kept as a String so the leading zero survives. As a number it would become 905.
    ''' </summary>
    Private Const MSGPREFX As String = "0905"


    Private _contenitoreMDI As Form
    Private _chiamante As Form



    Private _conn As SqlConnection
    Private _da As SqlDataAdapter

    'Datatable dello scontrino
    Private _tbScontrino As DataTable

    'Datatable degli articoli diretto
    Private _tbArticoli As DataTable

    'ID del documento

    'Form di richiesta quando luso della dinamica è attivo
    Friend WithEvents _formSelezioneContoDinamica As B010_SelezioneConto

    'Gestioen Conto
    ''' <summary>
    ''' A bare file name with no folder part.
    ''' </summary>
    Private Const _nomeFileConf As String = "Impostazioni.xml"

    'Indica il codice del listino selezionato.
    'Il codice è e deve essere sempre numerico


    'Indica il codice del turno selezionato

    'Indica il codice di default per il pagamento selezionato
    'in accordo alle impostazioni del postazione/operatore


    'Indica se attivare la funzione di DISASTERMODE
    'in accordo alle impostazioni del postazione/operatore
    ''' <summary>
    ''' Settings object for the current operator and station. The comments above tie the default
    ''' payment code and the DISASTERMODE flag to these settings.
    ''' </summary>
    Private Imp As Libreria_Impostazioni._SG_impostazioniOperatorePostazione

    'Indica il codice articolo selezionto STANDARD
    Private _codeItemSelected As String

    'Indica se siamo in vendita libera o con collegamento al PLU Battuto
    Private _fVenditaLibera As Boolean

    'Stupidosoprese
    Private _fattImmediata As Values.DatiReportFATTURE_EMESSE

    'Gestione dell'handle grafico per l'avviso FAQUANDO SCARTO IL VENDUTO
    Private _inizioVisLabelScartaConf As DateTime

    'Entita che contiente il client corrente agganciato allo scontrino
    Private _entClienteCorrente As ElriTor.Entita_Cliente

    'Mi dice se mi trovo attualmente in inserimento di RIGhe Multipla

    'Mi dice se mi trovo nella condizione di prossimo articolo libero

    'Gestisco chi ha richiamato me (A012) dalla gestione delle vendite reparti

    'In condizioni normali tutte le righe di vendite vengono generate con associato il IDEVENTO.
    'Quando però emetto delle vendite all'interno di un RESO (anche parziale sempre, è in questa 
    'funzione che asocio a vendite nuove/formati_nuovi dei vecchi IDEVENTO) non devo stamparle
    '(e scaricarle visto che decodifica e quantita precedenti non vengono toccati).
    'Stessaa cosa se la funzione RESO parziale avviene dove DOCUVEND_LINKED.
    'QUesta variabile maledetta --> _nonFiscaleOnDemand <-- serve a sto punto a dire a questa funzione 
    '                               se EMETTERE o NO i files per la stampa del non fiscale
    '                               (ricotrdiamo, visto che è IF legato all'azzeramento che avviene UNA VOLTA SOLA)

    'Mi serve per capire quale sia l'ultimo evento battuto sullo scontrino

    'Mi dice se devo emettere qualche tipo di Documento (fattura/bolla ecc..)

#Region "FIDELITY"
    'Parametri utilizzati per la gestione dei punteggi fidelity
#End Region

#Region " Dichiaranzione controlli presenti nella maschera "


#Region " codice EX retail.OCX "

    Friend WithEvents _tastNum As ElriTor.TastierinoNumericoNEW
    ''' <summary>
    ''' Decimal keeps the keypad value exact; a typed 12,50 stays 12.50. The flags below start as
    ''' False until set.
    ''' </summary>
    Private _bufferTastierino As Decimal
    Private _bufferAnnulloTastierino As Boolean
    Private _bufferInPercentualeTastierino As Boolean
    Private _bufferSuSingoloTastierino As Boolean

    'Indica se ho dei valori di sconto/maggiorazione in sospensione

#End Region


    'mi serve per intercettare il comportamento della ricerca articolo da tastiera
    'per bloccare o meno l'inserimento dei valori nella textbox della maschera di A012 (di cui non ho visibilita da E011)
    ''' <summary>
    ''' WithEvents lets Handles clauses attach to this keyboard form. Assigning a new instance moves
    ''' the handlers to it, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents _frmTastieraRICART As V014_CommonKeyboard

    Private _tabellaAnaarticoliBounded As DataTable

    'Indica se attivare una richiesta da DB nella pressione del bottone di OK del tastierino (vedi Sub Tastierino)

    'varibile data per resettare in automatico lo scontrino

    'variabile utilizzata per la divisione importi
    ''' <summary>
    ''' RaiseEvent reaches only attached handlers. With none attached it does nothing and throws no
    ''' error.
    ''' </summary>
    Public Event RILEGGICONTOSPLIT As RILEGGICONTOSPLITEventHandler

    'Gestione codici a barra variabili, eventuali settaggi sono demandati alla Libreria
    '(nessuna eccezzione vale in questo form e al contrario di prima).

#End Region

#End Region





End Class
