''' <summary>
''' Holds every setting as shared state, so the whole process sees one copy. The string fields stay
''' Nothing until Initialize succeeds.
''' </summary>
Public Class AppParameters

#Region "PARAMETRI"
    'parametri di connessione fissi
    Private Const NAMEPARAMETERS As String = "AppParameters"
    ''' <summary>
    ''' Connection credentials are kept as plain strings and returned as-is by Server, Database,
    ''' Utente and Password.
    ''' </summary>
    Private Shared _nomeServer As String
    Private Shared _nomeDatabase As String
    Private Shared _nomeUtente As String
    Private Shared _passwordUtente As String
    'variabili parametriche del prodotto
    Private Shared _nomeProdotto As String
    Private Shared _versioneProdotto As String
    Private Shared _pathProdotto As String
    ''' <summary>
    ''' Declared Public, so code anywhere can overwrite it directly; the Proprietario property then
    ''' returns whatever was last written, and the next Initialize call replaces it with the file
    ''' value again.
    ''' </summary>
    Public Shared _proprietario As String
    Public Shared _proprietarioIndirizzo As String
    Public Shared _proprietarioCitta As String
    Public Shared _proprietarioCAP As String
    Public Shared _proprietarioProvincia As String
    'campi necessari per u88
    Private Shared _Deposito As String
    ''' <summary>
    ''' Returned by the Nrivendita property, whose name differs from this field's.
    ''' </summary>
    Private Shared _NumRIv As String
    Private Shared _Comune As String
    Private Shared _Titolare As String
    'campi necessari per u88 via fax
    Private Shared _Cognome_u88datafax As String
    ''' <summary>
    ''' These four fields come from the u88DataFax element, not the u88 element above. XPath name
    ''' matching is case-sensitive, so the attributes Cognome, Nome, Tel and codiceCliente must have
    ''' that exact casing in the file.
    ''' </summary>
    Private Shared _Nome_u88datafax As String
    Private Shared _telefono_u88datafax As String
    Private Shared _codCliente_u88datafax As String

    '--------------------------
    Private Shared _testoChiusura As String
    Private Shared _captionChiusura As String
    Private Shared _flagEsercizio As String
    ''' <summary>
    ''' Public like the other owner fields, and read with the owner address fields in Initialize;
    ''' exposed through ProprietarioPIVA.
    ''' </summary>
    Public Shared _proprietarioPIVA As String
    Public Shared _proprietarioCFIS As String
    ''' <summary>
    ''' Public and read from the flags element together with the exercise flag; Radice returns this
    ''' field and Azienda returns the next one.
    ''' </summary>
    Public Shared _radiceCodiceEntita As String
    Public Shared _radiceAzienda As String
    ''' <summary>
    ''' Exposed as Postazione; read from the idpostazione attribute of flags.
    ''' </summary>
    Private Shared _codicePostazione As String
    '-------------------------
    Private Shared _percorsoLogista As String
    ''' <summary>
    ''' Path and file name are stored separately and nothing here joins them, so callers combine
    ''' PercorsoLogista and NomeFileLogista themselves.
    ''' </summary>
    Private Shared _nomeFileLogista As String
    Private Shared _descrizioneResiduoBuonoPasto As String
    '------------------------------------
    Private Shared _displayReset As Boolean
    ''' <summary>
    ''' Unlike the string fields, these value-type fields start as False and 0 before Initialize, so
    ''' an unloaded state reads as no reset and zero time rather than Nothing.
    ''' </summary>
    Private Shared _displayTime As Integer
    Private Shared _display1RMess As String
    Private Shared _display2RMess As String

    '------------------------------------
    'variabili per la backup del database in tempo reale
    Public Shared _infoSec_Path As String = ""
    ''' <summary>
    ''' These three start as empty strings rather than Nothing, so before Initialize they differ
    ''' from every other string setting, and they have no property of their own.
    ''' </summary>
    Public Shared _infoSec_Mdf As String = ""
    Public Shared _infoSec_Ldf As String = ""
    '------------------------------------
    Private Shared _fInizializzazione As Boolean = False
#End Region

#Region "INIZIALIZZAZIONE VARIABILI PARAMETRICHE"
    ''' <summary>
    ''' Reads every setting from Impostazioni.xml in one pass. Calling it again overwrites all
    ''' values with the current file contents.
    ''' </summary>
    Public Shared Sub Initialize()
        ' Constructed inside the Try, so a failure to open or parse the file is caught below like
        ' any read failure.
        Dim gestorexml As SostitutoHandlerXml
        ' Holds the caught exception only long enough to rethrow it.
        Dim eccezione As Exception
        Try
            ' Relative path: which file is opened depends on where the process resolves it, not on
            ' this class.
            gestorexml = New SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")
            With gestorexml
                'valori della conessione
                _nomeServer = .GetValue("//serverdb/@nome")
                ' The paths use @ for attributes and text() for element content; moving a setting
                ' between an attribute and element text requires changing its path here.
                _nomeDatabase = .GetValue("//serverdb/@database")
                _nomeUtente = .GetValue("//utentedb/@login")
                _passwordUtente = .GetValue("//utentedb/@password")
                'variabili gestione etichetta                
                _nomeProdotto = .GetValue("//applicazione/caption/text()")
                _versioneProdotto = .GetValue("//applicazione/versione/text()")
                ' text() takes the owner name from the cliente element's content, while the
                ' remaining owner details come from attributes on that same element.
                _proprietario = .GetValue("//cliente/text()")
                _proprietarioIndirizzo = .GetValue("//cliente/@indirizzo")
                _proprietarioCitta = .GetValue("//cliente/@citta")
                _proprietarioCAP = .GetValue("//cliente/@cap")
                _proprietarioProvincia = .GetValue("//cliente/@provincia")
                _proprietarioPIVA = .GetValue("//cliente/@piva")
                _proprietarioCFIS = .GetValue("//cliente/@codfiscale")

                'campi necessari per u88
                _Deposito = .GetValue("//u88/export/@deposito")

                ' Assignments run top to bottom, so if any later read throws, every field assigned
                ' before it keeps its new value while the ones after it keep their previous
                ' contents.
                _NumRIv = .GetValue("//u88/export/@numriv")
                _Comune = .GetValue("//u88/export/@comune")
                _Titolare = .GetValue("//u88/export/@titolare")
                'nuovi campi 
                _Cognome_u88datafax = .GetValue("//u88DataFax/export/@Cognome")
                _Nome_u88datafax = .GetValue("//u88DataFax/export/@Nome")
                _telefono_u88datafax = .GetValue("//u88DataFax/export/@Tel")
                _codCliente_u88datafax = .GetValue("//u88DataFax/export/@codiceCliente")

                'testo della caption di chiusura del prodotto
                _testoChiusura = .GetValue("//applicazione/msgchiusura/@messaggio")
                ' Caption and message come from two attributes of the same msgchiusura element and
                ' are exposed as CaptionChiusura and TestoChiusura.
                _captionChiusura = .GetValue("//applicazione/msgchiusura/@caption")
                'flag di esercizio e radici dei codici
                _flagEsercizio = .GetValue("//flags/@esercizio")
                ' Three settings share the flags element here; a fourth, idpostazione, is read
                ' from it just below.
                _radiceCodiceEntita = .GetValue("//flags/@radice")
                _radiceAzienda = .GetValue("//flags/@azienda")
                'codice della postazione per inserimento di configurazione sistema locale
                _codicePostazione = .GetValue("//flags/@idpostazione")
                'percorso base dell'applicazione
                _pathProdotto = .GetValue("//applicazione/path/text()")

                '----informazioni per il logista : percorso e nomefile
                _percorsoLogista = .GetValue("//logista/export/@path")
                _nomeFileLogista = .GetValue("//logista/export/@nomefile")
                ' Read from the content of the residuo element nested under buoni and pasti.
                _descrizioneResiduoBuonoPasto = .GetValue("//buoni/pasti/residuo/text()")

                'Informazioni visualizzatore 
                _displayReset = CBool(.GetValue("//displayReset/text()"))
                ' The line above and this one are the only conversions. CBool accepts True or
                ' False text or a number, where any non-zero value gives True. CInt parses the
                ' text as a number and rounds to the nearest even value, so "5" gives 5, "2.5"
                ' gives 2 and "3.5" gives 4. Text that neither accepts throws and stops Initialize
                ' here.
                _displayTime = CInt(.GetValue("//displayTime/text()"))
                _display1RMess = .GetValue("//display1RMess/text()")
                _display2RMess = .GetValue("//display2RMess/text()")

                'percorso di backup 
                _infoSec_Path = .GetValue("//infoSec_Path/text()")
                ' These are the last reads in the sequence. A conversion failure in the display
                ' block above leaves all three at their earlier values, which are empty strings on
                ' a first call.
                _infoSec_Mdf = .GetValue("//infoSec_Mdf/text()")
                _infoSec_Ldf = .GetValue("//infoSec_Ldf/text()")
            End With
            ' Set only after every read and conversion has succeeded, so it is never True after a
            ' partial load.
            _fInizializzazione = True
        Catch ex As Exception
            eccezione = ex
            ' Also cleared on a repeated call, so after an earlier successful load a later failure
            ' reports False even though most fields still hold values.
            _fInizializzazione = False
            ' Rethrown to the caller; Initialize never swallows the error, so the code that calls
            ' it must catch it.
            Throw eccezione
        End Try
    End Sub
#End Region

#Region "PROPERTY"

    ''' <summary>
    ''' Like every property below, it returns its field with no check of Inizializzato, so before a
    ''' successful load the string properties yield Nothing.
    ''' </summary>
    Public Shared ReadOnly Property Server() As String
        Get
            Return _nomeServer
        End Get
    End Property
    Public Shared ReadOnly Property Database() As String
        Get
            Return _nomeDatabase
        End Get
    End Property
    Public Shared ReadOnly Property Utente() As String
        Get
            Return _nomeUtente
        End Get
    End Property
    Public Shared ReadOnly Property Password() As String
        Get
            Return _passwordUtente
        End Get
    End Property
    Public Shared ReadOnly Property ProprietarioPIVA() As String
        Get
            Return _proprietarioPIVA
        End Get
    End Property
    Public Shared ReadOnly Property ProprietarioCFIS() As String
        Get
            Return _proprietarioCFIS
        End Get
    End Property

    Public Shared ReadOnly Property Prodotto() As String
        Get
            Return _nomeProdotto
        End Get
    End Property

    Public Shared ReadOnly Property Versione() As String
        Get
            Return _versioneProdotto
        End Get
    End Property

    Public Shared ReadOnly Property Path() As String
        Get
            Return _pathProdotto
        End Get
    End Property

    Public Shared ReadOnly Property Proprietario() As String
        Get
            Return _proprietario
        End Get
    End Property
    Public Shared ReadOnly Property ProprietarioIndirizzo() As String
        Get
            Return _proprietarioIndirizzo
        End Get
    End Property
    Public Shared ReadOnly Property ProprietarioCitta() As String
        Get
            Return _proprietarioCitta
        End Get
    End Property
    Public Shared ReadOnly Property ProprietarioCAP() As String
        Get
            Return _proprietarioCAP
        End Get
    End Property
    Public Shared ReadOnly Property ProprietarioProvincia() As String
        Get
            Return _proprietarioProvincia
        End Get
    End Property

    Public Shared ReadOnly Property Deposito() As String
        Get
            Return _Deposito
        End Get
    End Property
    ''' <summary>
    ''' Returns _NumRIv.
    ''' </summary>
    Public Shared ReadOnly Property Nrivendita() As String
        Get
            Return _NumRIv
        End Get
    End Property

    Public Shared ReadOnly Property Comune() As String
        Get
            Return _Comune
        End Get
    End Property

    Public Shared ReadOnly Property Titolare() As String
        Get
            Return _Titolare
        End Get
    End Property
    Public Shared ReadOnly Property Cognome_u88datafax() As String
        Get
            Return _Cognome_u88datafax
        End Get
    End Property
    Public Shared ReadOnly Property nome_u88datafax() As String
        Get
            Return _Nome_u88datafax
        End Get
    End Property
    Public Shared ReadOnly Property codice_cliente_u88datafax() As String
        Get
            Return _codCliente_u88datafax
        End Get
    End Property
    Public Shared ReadOnly Property tel_u88datafax() As String
        Get
            Return _telefono_u88datafax
        End Get
    End Property

    Public Shared ReadOnly Property TestoChiusura() As String
        Get
            Return _testoChiusura
        End Get
    End Property

    Public Shared ReadOnly Property CaptionChiusura() As String
        Get
            Return _captionChiusura
        End Get
    End Property
    ''' <summary>
    ''' Returned exactly as read; no conversion to a number or Boolean is done for this flag.
    ''' </summary>
    Public Shared ReadOnly Property Esercizio() As String
        Get
            Return _flagEsercizio
        End Get
    End Property
    Public Shared ReadOnly Property Radice() As String
        Get
            Return _radiceCodiceEntita
        End Get
    End Property
    Public Shared ReadOnly Property Azienda() As String
        Get
            Return _radiceAzienda
        End Get
    End Property
    Public Shared ReadOnly Property Postazione() As String
        Get
            Return _codicePostazione
        End Get
    End Property
    Public Shared ReadOnly Property PercorsoLogista() As String
        Get
            Return _percorsoLogista
        End Get
    End Property
    Public Shared ReadOnly Property NomeFileLogista() As String
        Get
            Return _nomeFileLogista
        End Get
    End Property

    Public Shared ReadOnly Property DescResiduoBuonoPasto() As String
        Get
            Return _descrizioneResiduoBuonoPasto
        End Get
    End Property
    ''' <summary>
    ''' Before Initialize this reads False, and displayTime reads 0.
    ''' </summary>
    Public Shared ReadOnly Property displayReset() As Boolean
        Get
            Return _displayReset
        End Get
    End Property
    Public Shared ReadOnly Property displayTime() As Integer
        Get
            Return _displayTime
        End Get
    End Property
    Public Shared ReadOnly Property display1RMess() As String
        Get
            Return _display1RMess
        End Get
    End Property
    Public Shared ReadOnly Property display2RMess() As String
        Get
            Return _display2RMess
        End Get
    End Property

    ''' <summary>
    ''' False before the first call and after a failed Initialize. Check it before relying on the
    ''' properties.
    ''' </summary>
    Public Shared ReadOnly Property Inizializzato() As Boolean
        Get
            ' Becomes True only at the end of a full Initialize pass, and goes back to False
            ' whenever a later call throws.
            Return _fInizializzazione
        End Get
    End Property
#End Region

End Class
