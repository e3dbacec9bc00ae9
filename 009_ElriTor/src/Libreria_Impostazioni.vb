''' <summary>
''' Holds the application's process-wide settings as public module fields and fills them from an XML
''' configuration file and from the database. InizializzaVariabiliGlobali must run first: it records
''' the config path, reads each setting through SostitutoHandlerXml, and partway through calls
''' CaricoDizionarioLocalizzazione, which loads the language file into _VG_linguaDizionario and
''' rewrites the user-facing messages through _DG. The two _SET subs later write a single setting
''' back to the same file and then to memory. ACCESSOUTENTE_LOGIN fills the session fields and loads
''' the operator's permission set, and the per-station settings procedures then key on that
''' logged-in operator code.
''' </summary>
Public Module Libreria_Impostazioni

    ''' <summary>
    ''' Compile-time constant, so the configuration file cannot change it, unlike
    ''' _VG_denominazioneClienteGenerico, which InizializzaVariabiliGlobali reads from the file.
    ''' </summary>
    Public Const _CG_codiceClienteGenerico As String = "1LTAUA010"

    ''' <summary>
    ''' Filled near the end of InizializzaVariabiliGlobali from an attribute of the
    ''' FatturazioneAutomatica element; CDate parses it with the current culture, so the stored text
    ''' must match the machine's date format or initialisation stops with an exception.
    ''' </summary>
    Public _VG_DATA_FATTURAZIONE_AUTOMATICA As Date
    ''' <summary>
    ''' Converted with CInt from the oraControlloGiornaliero attribute; text that is not numeric
    ''' throws and aborts the rest of the initialisation.
    ''' </summary>
    Public _VG_ORA_FATTURAZIONE_AUTOMATICA As Integer

#Region " LINGUA "

    'Definizione delle variabili globali
    Public _VG_startupPath As String = ""
    ''' <summary>
    ''' Concatenated directly in front of the relative paths read from the config (errRoot,
    ''' imageRoot, linguaRoot) and of the fixed License\ folder, with no separator inserted, so its
    ''' value must already end where those paths can be appended.
    ''' </summary>
    Public _VG_mainRoot As String = ""
    ''' <summary>
    ''' Set as the first step of InizializzaVariabiliGlobali and reused by the _SET subs, which open
    ''' a new handler on this same path when they write a setting back.
    ''' </summary>
    Public _VG_fileConfigurazione As String = ""
    ''' <summary>
    ''' Becomes True only as the last step of InizializzaVariabiliGlobali, so it stays False if any
    ''' read or conversion before it threw.
    ''' </summary>
    Public _VG_inizializzazioneAvvenuta As Boolean = False
    ''' <summary>
    ''' Built as _VG_mainRoot plus the errRoot config text, and copied into GUARDIAN._PathFileTrace
    ''' during initialisation, so both hold the same folder afterwards.
    ''' </summary>
    Public _VG_errRoot As String = ""
    ''' <summary>
    ''' Read from the errMode node; the config text must convert to Integer or initialisation stops
    ''' at that point.
    ''' </summary>
    Public _VG_errMode As Integer = 0
    Public _VG_imageRoot As String = ""
    ''' <summary>
    ''' Stored from the lingua node, but CaricoDizionarioLocalizzazione does not consult it: which
    ''' dictionary file is loaded depends on _VG_linguaRoot alone.
    ''' </summary>
    Public _VG_lingua As String = ""
    ''' <summary>
    ''' Full path of the dictionary file that CaricoDizionarioLocalizzazione hands to
    ''' DataTable.ReadXml.
    ''' </summary>
    Public _VG_linguaRoot As String = ""
    ''' <summary>
    ''' Created once with the module; a reload calls Clear and refills it instead of replacing the
    ''' instance, so code holding a reference sees the new entries. Keys stay unique: a repeated key
    ''' in the file is skipped and its first value is kept.
    ''' </summary>
    Public _VG_linguaDizionario As New Dictionary(Of String, String)

    'Dichiarazione delle variabili costanti locali
    Public _LG_intestazioneErrore As String = ""
    Public _LG_intestazioneAvviso As String = ""
    Public _LG_intestazioneRichiesta As String = ""

    ''' <summary>
    ''' The Italian texts from here on are only the values seen before
    ''' CaricoDizionarioLocalizzazione runs. That procedure overwrites each translated message with
    ''' its dictionary entry, or with the fixed placeholder from _DG when the key is absent, so
    ''' after a load with a missing key the Italian default is gone rather than kept as a fallback.
    ''' They must be fields, not Const, because that procedure assigns them.
    ''' </summary>
    Public ERROR_ON_RIDISEGNA_FORM As String = "Errore nell'esecuzione della RidisegnaForm() della form"
    Public ERROR_ON_INIT As String = "Errore nell'esecuzione della Init()"
    Public ERRORINSERTONTABLE As String = "Errore nell'inserimento nella tabella"
    Public ERRORUPDATEONTABLE As String = "Errore nell'aggiornamento della tabella"


    Public ERROR_GENERAL As String = "L'applicazione ha interrotto per un errore"
    Public ERROR_CLEAR_HM As String = "Errore nella ripulitura della memoria gestita"

    Public ERROR_NOME_UTENTE_NON_FORNITO As String = "Nome utente non fornito"
    Public PASSWORD_UTENTE_NON_CORRETTA As String = "Password errata"
    Public PASSWORD_UTENTE_NON_FORNITA As String = "Immettere la password"

    Public ERROR_ON_POPULATE_LIST As String = "Errore nel popolamneto della lista"
    Public NOME_UTENTE_NONRECUPERATO As String = "Nome utente non individuato"
    Public PASSWORD_UTENTE_NON_RECUPERATA As String = "Password utente non individuata"
    Public ERROR_ON_FORMATTING_GRID As String = "Errore nella formattazione della griglia dati"

    ''' <summary>
    ''' Two lines joined by vbCrLf; on reload the same shape is rebuilt from two separate dictionary
    ''' entries, so each line is translated on its own. Example: first key found and second missing
    ''' gives the translated sentence, a line break, then the placeholder.
    ''' </summary>
    Public WARNINGCANCELOPERATION As String = "I valori visualizzati verranno ripuliti" + vbCrLf + "Volete proseguire?"
    Public WARNINGCANCELOPERATIONONCLOSING As String = "Chiudendo verranno persi i valori parzialmente immessi" + vbCrLf + "Volete proseguire?"
    Public HEADERWARNINGCANCELOPERATION As String = "Annulla operazione"
    Public HEADERWARNINGCANCELOPERATIONONCLOSING As String = "Chiusura finestra"

    ''' <summary>
    ''' Kept as text although it holds a number, so consumers must convert it.
    ''' CaricoDizionarioLocalizzazione reassigns the same literal, so the language file never
    ''' changes this value.
    ''' </summary>
    Public LUNGHEZZA_PREFISSO_GRUPPI_TOUCH As String = "9"

    'Dichiaraizone delle variabili costanti locali del controllo TouchControl
    Public ERROR_CAMBIAMENTO_RISOLUZIONE_INASPETTATO As String = "Cambiamento risoluzione inaspettato, errore nell'inserimento dell'articolo a touch."
    Public SPAZIO_INSUFFICIENTE_NUOVO_BOTTONE As String = "Spazio insufficiente per il nuovo articolo."
    ''' <summary>
    ''' Control names such as this are reassigned with identical literals during the dictionary load
    ''' and never come from the dictionary; renaming the control means changing both the declaration
    ''' and the reload line.
    ''' </summary>
    Public NOME_CONTROLLO_SCONTRINO As String = "_repScontrino"
    Public ELIMINAZIONE_ARTICOLO_TOUCH As String = "Eliminare l'articolo dalla vendita a touch?"
    Public ELIMINAZIONE_GRUPPO_TOUCH As String = "Eliminare il gruppo dalla vendita a touch?"
    ''' <summary>
    ''' Sizes are strings and are reset to the same literals by CaricoDizionarioLocalizzazione;
    ''' editing one here without the matching reload line has no effect once the dictionary loads.
    ''' The medium pairs are transposes: 140 by 70 horizontal, 70 by 140 vertical.
    ''' </summary>
    Public LUNGHEZZA_IMMAGINE_PICCOLA As String = "70"
    Public ALTEZZA_IMMAGINE_PICCOLA As String = "70"
    Public LUNGHEZZA_IMMAGINE_MEDIAORIZZONTALE As String = "140"
    Public ALTEZZA_IMMAGINE_MEDIAORIZZONTALE As String = "70"
    Public LUNGHEZZA_IMMAGINE_MEDIAVERTICALE As String = "70"
    Public ALTEZZA_IMMAGINE_MEDIAVERTICALE As String = "140"
    Public LUNGHEZZA_IMMAGINE_GRANDE As String = "140"
    Public ALTEZZA_IMMAGINE_GRANDE As String = "140"
    Public ERROR_ON_FORMATTAZIONECONTROLLI_TOUCHCONTROL As String = "Errore nell'esecuzione della FormattazioneControlli() del controllo Touch"
    Public ERROR_ON_VISUALIZZAZIONEGRUPPITOUCH_TOUCHCONTROL As String = "Errore nell'esecuzione della VisualizzazioneGruppiTouch() del controllo Touch"

    'Dichiaraizone delle variabili costanti locali della form miniordini
    Public NOME_ORDINI_COMPILAZIONE As String = "OrdiniCompilazione"
    Public TAB_NAME_COMPILAZIONE As String = "_tabCompilazione"
    Public NOME_ORDINI_RICEZIONE As String = "OrdiniRicezione"
    Public TAB_NAME_RICEZIONE As String = "_tabRicezione"
    Public NOME_ORDINI_EVASI As String = "OrdiniEvasi"
    Public TAB_NAME_EVASI As String = "_tabEvasi"
    Public NOME_ORDINI_DA_SALDARE As String = "OrdiniDaSaldare"
    Public TAB_NAME_DASALDARE As String = "_tabDaSaldare"
    Public ERRRORINSERTONTABLE_ONORDINI As String = "Errore di inserimento nella tabella"
    Public ERRRORUPDATEONTABLE_ONORDINI As String = "Errore di aggiornamento della tabella"
    ''' <summary>
    ''' Button control names, restored with the same literals on reload and not translated.
    ''' </summary>
    Public BOTTONE_ANNULLA As String = "_bnAnnulla"
    Public BOTTONE_INSERISCI As String = "_bnInserisci"
    Public BOTTONE_CANCELLA As String = "_bnCancella"
    Public BOTTONE_SPOSTA_ORDINE As String = "_bnSpostaOrdine"
    Public ERROR_ON_SPEDIZIONE_SENZA_ARTICOLI As String = "Impossibile spedire un ordine senza articoli!"

    'Dichiaraizone delle variabili costanti locali della form RicercaArticoliFornitore
    Public LISTBOX_CLIENTI As String = "_lstClienti"
    Public LISTBOX_CODICE_ART_FORNITORE As String = "_lstCodiceArtForn"
    Public LISTBOX_DENOMINAZIONE_ARTICOLO As String = "_lstDenominazioneArticolo"
    ''' <summary>
    ''' Two-character code prefixes kept verbatim; the reload assigns the same text, so the language
    ''' file cannot alter them.
    ''' </summary>
    Public CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO As String = "1A"
    Public CARATTERE_INIZIALE_CODICE_CONFEZIONE As String = "1O"
    Public MESSAGGIO_SELEZIONARE_SOTTOVOCI As String = "Per la modifica selezionare una delle sottovoci dell'articolo!"
    Public AVVISO_ORDINE_AUTOMATICO As String = "Sono già stati inseriti articoli per questo ordine, eliminarli?"
    ''' <summary>
    ''' The WORNING_ fields here and the WARNING_ fields further down have separate dictionary keys,
    ''' so the two forms can show different translations even though their Italian defaults match.
    ''' </summary>
    Public WORNING_ON_PREZZO_VENDITA_IS_NUMERICO As String = "Il PREZZO DI VENDITA deve essere numerico"
    Public WORNING_ON_PREZZO_VENDITA_IS_VALORIZZATO As String = "Il PREZZO DI VENDITA deve essere valorizzato"
    Public WORNING_ON_AGIO_IS_NUMERICO As String = "L'AGIO deve essere numerico"
    Public ERRORINSERTARTICOLO As String = "Errore nell'inserimento dell'articolo"
    Public ERRORUPDATEARTICOLO As String = "Errore nell'aggiornamento dell'articolo"

    'Dichiarazione delle variabili costanti locali della form InserimentoOrdiniSocieta
    Public ARTICLEREQUIREDFORDELETE As String = "Selezionare un articolo"
    Public ARTICOLONOTPRESENTFORLISTINOSELECTED As String = "Articolo non presente nel listino selezionato"
    Public ERROR_INDICE_DI_RIGA_NON_VALIDO As String = "Indice di riga non valido"
    ''' <summary>
    ''' Unit-of-measure labels are literals reassigned unchanged on reload, not dictionary entries.
    ''' </summary>
    Public UDM_PEZZI As String = "PEZZI"
    Public UDM_CONFEZIONI As String = "CONF"
    Public ERROR_ON_AGG_GRIGLIA_ULTIMI_ARTICOLI As String = "Errore nell'aggiornamento della griglia ultimi articoli del Form Ordini"
    Public ERROR_ON_DELETE_ARTICOLI_ORD_AUTOMATICO As String = "Errore nell'eliminazione degli articoli già presenti per l'ordine"
    Public WARNING_ON_PREZZO_VENDITA_IS_NUMERICO As String = "Il PREZZO DI VENDITA deve essere numerico"
    Public WARNING_ON_PREZZO_VENDITA_IS_VALORIZZATO As String = "Il PREZZO DI VENDITA deve essere valorizzato"
    Public WARNING_ON_AGIO_IS_NUMERICO As String = "L'AGIO deve essere numerico"
    Public CANCEL_CONFIRM_REQUEST As String = "Eliminare l'elemento?"

    'Dichiarazione delle variabili costanti della form Vendita
    Public MSGQUERYONALTERQUANTITA As String = "Intendete confermare la modifica alla quantità" + vbCrLf + "delle confezioni in giacenza?"
    Public HEADERCONFERMA As String = "Conferma"

    'Dichiarazione delle variabili costanti della form ClientiForm
    Public WARNING_ON_ISTITUTO_BANCARIO_IN_FORM_CLIENTI As String = "Selezionare Prima l'Istituto Bancario"

    'Dichiarazione delle variabili costanti della form FornitoriForm
    Public WARNING_ON_ISTITUTO_BANCARIO_IN_FORM_FORNITORI As String = "Selezionare Prima l'Istituto Bancario"

    'Dichiarazione delle variabili costanti della form RicercaArticoliFornitoriForm
    Public WARNING_ON_RICERCAARTICOLIFORNITORIFORM As String = "Valorizzare un articolo"

    'Dichiarazione delle variabili costanti della form MultiListiniForm
    Public WARNING_ON_SETTORE_MULTILISTINIFORM As String = "Selezionare un SETTORE"
    Public WARNING_ON_GRUPPO_MULTILISTINIFORM As String = "Selezionare un GRUPPO"
    Public WARNING_ON_CATEGORIA_MULTILISTINIFORM As String = "Selezionare una CATEGORIA"
    Public WARNING_ON_ARTICOLO_MULTILISTINIFORM As String = "Selezionare un ARTICOLO"
    Public WARNING_ON_RETURN_TEXT_ON_MULTILISTINIFORM As String = "Valorizzare almeno una variazione per il listino"

    'Dichiarazione delle variabili costanti della form SituazioneArticoliSingoloForm
    Public WARNING_ON_LOTTOMINIMO_IN_SITUAZIONEARTSINGOLO As String = "IL LOTTO MINIMO deve essere numerico"

    'Dichiarazione delle variabili costanti della form TipologiePagamentiForm
    Public WARNING_ON_DENOMINAZIONE_TIPOLOGIEPAGAMENTIFORM As String = "La DENOMINAZIONE non è stata valorizzata"

    'Dichiarazione delle variabili costanti della form TipologieOperatoriForm
    Public WARNING_ON_DENOMINAZIONE_TIPOLOGIEOPERATORIFORM As String = "La DENOMINAZIONE non è stata valorizzata"

    'Dichiarazione delle variabili costanti della form PostazioniRegistratoriForm
    Public ERRORINSERTREGCASSA As String = "Errore nell'Associazione del Registratore di Cassa alla Postazione"
    Public ERRORUPDATEREGCASSA As String = "Errore nell'Aggiornamento dell'Associazione del Registratore di Cassa alla Postazione"

    'Dichiarazione delle variabili costanti per gli sconti
    Public WARNING_ON_SCONTOARTICOLO As String = "Errore nell'applicazione dello sconto sull'articolo. L'ultima operazione sarà annullata."
    Public WARNING_ON_SCONTOTOTALE As String = "Errore nell'applicazione dello sconto sul totale. L'ultima operazione sarà annullata."

    'Dichiarazione delle variabili costanti della form ParametriOrdineArticoloForm
    Public WARNING_ON_DENOMINAZIONE_PARAMETRIORDINEARTICOLOFORM As String = "Valorizzare almeno un PARAMETRO DI RIORDINO"

    ''' <summary>
    ''' The mail messages are translated; the content-type string two lines below is restored
    ''' literally on reload and must stay a valid MIME value.
    ''' </summary>
    Public ORDINE_SPEDITO_CORRETTAMENTE As String = "L'e-mail è stata inviata correttamente al fornitore."
    Public ERROR_ON_INVIOMAIL_FORNITORE As String = "Errore durante la spedizione dell'ordine, via mail." + vbCrLf + "Riprovare?"
    Public CONTENT_TYPE_FILE_ORD_IN_INVIAORDINE As String = "text/plain; charset=us-ascii"
    Public ERROR_ON_SCONTOMAGG_ARTICOLO_IVA_ESENTE As String = "Impossibile applicare sconti o maggiorazioni su articoli iva esenti"
    Public ERROR_ON_SCONTOMAGG_TOTALE_IVA_ESENTE As String = "Sconto su totale non applicabile per articoli iva esenti"

    'Dichiarazione delle costanti del documento Ordinv
    Public ERROR_ON_USER_NOTPRESENT As String = "Operatore non riconosciuto dall'applicazione"
    Public ERROR_ON_ARTICLE_NOTPRESENT As String = "Articolo non riconosciuto dall'applicazione"
    Public ERROR_ON_INSERT_ORDINIRICEVUTI As String = "Errore in inserimento dell'ordine ricevuto nella tabella"
    Public ERROR_ON_INSERT_QTA_EVASIONE_ORDINE_INTERNO As String = "Errore nella registrazione della quantità in evasione"

    'Dichiarazione delle costanti della form Articoli
    Public ERROR_ON_INSERT_ARTICOLI_TAB_BARCODE_ESISTENTE As String = "Il barcode inserito è già presente"
    Public ERROR_ON_INSERT_ARTICOLI_TAB_CODARTFORN_ESISTENTE As String = "Il codice articolo fornitore inserito è già presente"

    'Dichiarazione delle costanti della form statistica documenti
    Public ERROR_CONTISCONTRINO_ON_DOCUMENTISTICAFORM As String = "Errore nel durante il calcolo dei totali"
    Public ERROR_PATH_NOT_FOUND_DOCUMENTISTICAFORM As String = "La cartella di backup non è presente"
    Public ERROR_PATH_EMPTY_ON_DOCUMENTISTICAFORM As String = "La directory specificata non contiene files"
    Public ERROR_FILE_NOT_FOUND_ON_DOCUMENTISTICAFORM As String = "Il documento ricercato è stato eliminato"

    'Dichiarazione delle costanti della form SituazioneArticoliSingoloForm
    Public MESSAGE_UPDATE_SUCCESSFULL_SITARTSINGOLOFORM As String = "Inserimento avvenuto con successo"

    'Dichiarazione delle costanti della form EmittentiBuoniPasto
    Public ERROR_ON_INSERT_TAGLIO_IN_EMITTENTIBUONIPASTOFORM As String = "Taglio già presente per l'emittente selezionato"

    'Dichiarazione delle costanti del controllo scontrino
    Public ERROR_ON_CHECK_ESENTI_IN_BUONIPASTOFORM As String = "Sono presenti articoli esenti. " + vbCrLf + "CHIUDERE lo scontrino prima di inserire i Buoni Pasto."

    'Dichiarazione delle costanti del controllo scontrino
    Public ERRORONINSERTARTICOLOWITHBUONIPASTOSCONTRINOCONTROL As String = "Impossibile inserire un articolo IVA ESENTE in presenza di buoni pasto." + vbCrLf + "CHIUDERE lo scontrino prima di inserire articoli esenti."

    'Dichiarazione delle costanti per la form fatture buoni pasto
    Public ERROR_ON_INSERT_FATTURA_ON_FATTBUONIFORM As String = "Non ci sono buoni da fatturare nell'intervallo indicato" + vbCrLf + "Operazione annullata"

    'Dichiarazione delle costanti per la form creazione ordini interni
    Public ERROR_AZIENDA_NON_VALORIZZATA As String = "L'AZIENDA non è stata valorizzata"
    Public ERROR_DEPOSITO_NON_VALORIZZAT0 As String = "Il DEPOSITO non è stato valorizzato"
    Public ERROR_ARTICOLO_NON_PRESENTE_CREAZIONEORDINIINTERNIFORM As String = "Articolo non presente nel deposito"

    'Dichiarazione delle costanti per la form CaricamentoQtaEvasinoneForm
    Public ERROR_AZIENDA_NON_SPECIFICATA As String = "Specificare un'azienda"
    Public ERROR_PRODOTTO_NON_SPECIFICATO As String = "Specificare un prodotto"
    Public ERROR_CLIENTE_NON_SPECIFICATO As String = "Specificare un cliente"

    'Dichiarazione delle costanti per la form BackupForm
    Public SELECTFOLDERBACKUP As String = "Selezionare una cartella " + vbCrLf + "per il backup del database."
    Public BACKUPALREADYPRESENT As String = "Tipo di backup già in inserimento."
    Public ERRORONINSERTBACKUP As String = "Inserimento annullato. " + vbCrLf + "Tipo e periodicità del backup già presenti"
    Public ERRORONDELETETABLE As String = "Errore in cancellazione nella tabella"

    'Dichiarazione delle costanti per la form ClOrdini interni
    Public GIACENZA_INSUFFICENTE_PER_EVASIONE_TOTALE As String = "Alcuni prodotti a magazzino non hanno sufficente giacenza per l'evasione totale. Evadere parzialmente?"

    Public CONFERMA_EVASIONE_ORDINE_INTERNO As String = "Evasione effettuata con successo, stampare DDT."
    Public ERROR_IMPORTOINSUFFICENTE As String = "Pagamento insufficente a coprire l'importo"

    'Dichiarazione delle costanti per la funzionalita non presente
    Public FUNZIONALITA_NON_PRESENTE As String = "Funzionalità non presente per" + vbCrLf + "i moduli  da lei attivati." + vbCrLf + "Contattare Amministrazione allo 012.345.67.89"
    Public SERVIZI_SCADUTI As String = "Servizio scaduto!!" + vbCrLf + "Contattare l'amministrazione allo 012.345.67.89"


#End Region


#Region " VARIABILI DI CONFIGURAZIONE "

    'Parametri di scaling
    Public Const _CG_SCALING_risProgettoX As Decimal = 1024
    Public Const _CG_SCALING_risProgettoY As Decimal = 768
    ''' <summary>
    ''' These defaults apply only until InizializzaVariabiliGlobali reads the SCALING_ nodes; the
    ''' FTW variants are read as a separate set of three.
    ''' </summary>
    Public _VG_SCALING_titoloHeight As Decimal = 22
    Public _VG_SCALING_bordoWidth As Decimal = 8
    Public _VG_SCALING_bordoHeight As Decimal = 8
    Public _VG_SCALING_titoloHeightFTW As Decimal = 18
    Public _VG_SCALING_bordoWidthFTW As Decimal = 3
    Public _VG_SCALING_bordoHeightFTW As Decimal = 3
    Public _VG_SCALING_offsetFonts As Decimal = 0
    Public _VG_SCALING_antisbordo As Boolean = False

    'Dimensioni e posizione a 100% del form del dispositivo Azzurra (B040)
    Public _VG_SCALING_FRMDispositivoAzzurraWidth As Integer = 355
    Public _VG_SCALING_FRMDispositivoAzzurraHeight As Integer = 276
    Public _VG_SCALING_FRMDispositivoAzzurraLocationX As Integer = 334
    Public _VG_SCALING_FRMDispositivoAzzurraLocationY As Integer = 246
    Public _VG_mobileScrren As Boolean = False

    'Applicativo della connessione al database e voce vuota delle combo
    Public _VG_APPLICATIVO_Applicativo As Values.Applicativo = Values.Applicativo.Retail
    Public Const _GENERIC_EMTY_ITEM_COMBOBOX As String = ""

    'Aspetto
    Public _VG_ASPETTO_coloriSistema As Boolean = False
    Public _VG_ASPETTO_effettoVetro As Boolean = False

    ''' <summary>
    ''' Both disaster-mode values are replaced from the config during initialisation.
    ''' </summary>
    Public _VG_DISASTERMODE_Attivo As Boolean = False
    Public _VG_DISASTERMODE_CodiceArticolo As String = ""

    Public _VG_PRECISIONEPREZZI_Attivo As Boolean = False

    'Neurotec
    Public _VG_NEUROTEC_stato As Boolean = False
    Public _VG_NEUROTEC_licensesPath As String = ""
    Public _VG_NEUROTEC_licensesFile As String = ""
    Public _VG_NEUROTEC_DBPath As String = ""
    Public _VG_NEUROTEC_DBFile As String = ""

    'Pos Incapsulato
    Public _VG_SafePay_state As Boolean = False
    Public _VG_SafePay_diagnostic As Integer = 0
    Public _VG_SafePay_pro As String = "arq"
    Public _VG_SafePay_cha As String = "rs232"
    Public _VG_SafePay_addr As String = "0"
    Public _VG_SafePay_port As String = "20703"
    Public _VG_SafePay_reentrant As String = "yes"
    Public _VG_SafePay_version As String = "2.2"

    ' UTENTE

    Public _VG_UTENTE_connesso As Boolean = False
    Public _VG_UTENTE_codice As String
    Public _VG_UTENTE_nome As String
    Public _VG_UTENTE_password As String
    Public _VG_UTENTE_tipologia As String
    ''' <summary>
    ''' Filled by GETFULL_tipologiaOperatore at login; before that it is the structure's default
    ''' value, with every flag False and both strings Nothing.
    ''' </summary>
    Public _VG_UTENTE_permessi As _SG_tipologiaOperatore

    ' GENERALE VENDITA

    Public _VG_vendita_traceArticoliNonPresenti As Boolean = False
    Public _VG_vendita_variazioneArticoliEsenti As Boolean = False

    ' GENERALE DESTINAZIONI

    Public _VG_scartaConfezioni_livelloGiacenzaPerScarto As Decimal = 10
    Public _VG_scartaConfezioni_confezioniDaScartare As Decimal = 1

    ''' <summary>
    ''' Default credentials and the generic client name are taken as plain text from the config.
    ''' </summary>
    Public _VG_accesso_defaultUID As String = ""
    Public _VG_accesso_defaultPWD As String = ""
    Public _VG_denominazioneClienteGenerico As String = ""
    ''' <summary>
    ''' Integer, so the documentoDefault node must hold a whole number.
    ''' </summary>
    Public _VG_documentoDefault As Integer = 0

    Public _VG_invio_comande As Boolean = False

    Public _VG_stampante_etichette As String = ""

    'File logista
    Public _VG_percorso_file_excel As String = ""
    Public _VG_file_excel As String = ""
    Public _VG_esporta_ordine_logista_su_excel As Boolean = False

    Public _VG_leggi_bilance As Boolean = False
    Public _VG_conteggio_cassa As Boolean = False

    ''' <summary>
    ''' Read from four nodes whose names differ from the field names (cellulare, fax,
    ''' mailvaloribollati, poste_codiceCliente); keep both in step when renaming.
    ''' </summary>
    Public _VG_poste_codiceCliente As String = ""
    Public _VG_poste_fax As String = ""
    Public _VG_poste_cell As String = ""
    Public _VG_poste_mail As String = ""

    ''' <summary>
    ''' Decimal, replaced from the SCALAREPLUSTESORETTO node.
    ''' </summary>
    Public _VG_SCALAREPLUSTESORETTO As Decimal = 0

    ''' <summary>
    ''' Activation flag and scan time come from the config; TIMESCAN must convert to Integer.
    ''' </summary>
    Public _VG_HIDCARDREADER_ATTIVO As Boolean = False
    Public _VG_HIDCARDREADER_TIMESCAN As Integer = 0

    ''' <summary>
    ''' Reader settings; prefix and tail are kept as text exactly as read.
    ''' </summary>
    Public _VG_AZZURRAREADER_ATTIVO As Boolean = False
    Public _VG_AZZURRAREADER_TIMESCAN As Integer = 0
    Public _VG_AZZURRAREADER_PREFISSO As String = ""
    Public _VG_AZZURRAREADER_CODA As String = ""

    'MAPPA TAVOLI

    Public _VG_MAPPA_TAVOLIPERMANENTI As Boolean = False

    'IXNEDOR

    Public _VG_IXNEDOR_Printer As String = ""
    Public _VG_IXNEDOR_CodiceArticolo As String = ""
    Public _VG_IXNEDOR_NumerazioneOggettiMappaConFile As Boolean = False
    Public _VG_IXNEDOR_InibisciStampaSuPasBar As Boolean = False
    ''' <summary>
    ''' Unlike the other IXNEDOR values, this one can change at run time through the SET sub below,
    ''' which keeps file and memory in step.
    ''' </summary>
    Public _VG_IXNEDOR_DupliceCopia As Boolean = False
    ''' <summary>
    ''' Writes the value to the IXNEDOR_DupliceCopia node, then updates the field. The file is
    ''' written first, so if the handler or SetValue throws, the field keeps its old value and
    ''' memory never shows a setting the file lacks. The handler opens _VG_fileConfigurazione, so
    ''' InizializzaVariabiliGlobali must have set that path.
    ''' </summary>
    Public Sub _VG_IXNEDOR_DupliceCopia_SET(ByVal value As Boolean)
        Try
            'Aggiorno il file di configurazione
            '
            'oggetto sostituto dell'Handler
            Dim sostitutoHandlerXml As New SostitutoHandlerXml(_VG_fileConfigurazione)
            '
            sostitutoHandlerXml.SetValue("//IXNEDOR_DupliceCopia/text()", value)
            '
            'aggiorno la memoria
            _VG_IXNEDOR_DupliceCopia = value
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'GESTIONE COPERTI

    Public _VG_GESTIONE_COPERTI_Attivo As Boolean = False
    Public _VG_GESTIONE_COPERTI_CodiceArticolo As String = ""

    'TM86

    Public _VG_RICEVUTA_SU_TM86FII_Attiva As Boolean = False

    'TASTIERINO NUMERICO DINAMICO VIRGOLA MOBILE

    Public _VG_TASTIERINONUMERICO_VirgolaMobile_Attiva As Boolean = False

    'FIDELITY

    Public _VG_CALDEVIA_FIDELITY_Attiva As Boolean = False

    'TASTIERINO PASSWORD

    Public _VG_TASTIERINOPWD_LastChar As Boolean = True
    Public _VG_TASTIERINOPWD_SeeAll As Boolean = True

    'ASPORTO

    Public _VG_ASPORTO_TempoStampaComanda As Integer = 20

    'SCONTRINO
    Public _VG_SCONTRINO_RigaMultipla As String = "Auto"
    Public _VG_SCONTRINO_TastieraRicercaArticolo As Boolean = False
    Public _VG_numeroOrdineSuScontrino As Boolean = False
    ''' <summary>
    ''' Limits default to 1000 and -1000 and are replaced from LIMITE_IMPORTO_SCONTRINO and
    ''' LIMITE_IMPORTO_SCONTRINO_NEG; the lower bound is configured on its own, not derived from the
    ''' upper one.
    ''' </summary>
    Public _VG_Importo_massimo As Decimal = 1000
    Public _VG_Importo_minimo As Decimal = -1000
    Public _VG_SCONTRINO_DisabilitaGestioneUscita As Boolean = False
    Public _VG_SCONTRINO_VariazioneDefaultPercentuale As Boolean = False
    Public _VG_SCONTRINO_RicercaClienteSemprePerDenominazione As Boolean = False
    Public _VG_SCONTRINO_TipologiaPagamentoObbligatoria As Boolean = False
    Public _VG_SCONTRINO_OperatoreSuScontrinoFiscale As Boolean = False
    ''' <summary>
    ''' Integer default 22, replaced from SCONTRINO_AltezzaRiga.
    ''' </summary>
    Public _VG_SCONTRINO_AltezzaRiga As Integer = 22
    Public _VG_SCONTRINO_HoleInTouchScreen As Boolean = False
    ''' <summary>
    ''' Decimal default 1000, replaced from SCONTRINO_MaxFreeSell.
    ''' </summary>
    Public _VG_SCONTRINO_MaxFreeSell As Decimal = 1000
    Public _VG_SCONTRINO_HideGiacenza As Boolean = False

    'Menu

    Public _VG_MENU_ModalitaConfigurazione As Byte = 0
    Public _VG_MENU_CodiceArticolo As String = ""
    ''' <summary>
    ''' Same order as the IXNEDOR setter: the MENU_ModalitaConfigurazione node is written first,
    ''' then the field, so a failed write leaves memory untouched.
    ''' </summary>
    Public Sub _VG_MENU_ModalitaConfigurazione_SET(ByVal value As Byte)
        Try
            'Aggiorno il file di configurazione
            '
            'oggetto sostituto dell'Handler
            Dim sostitutoHandlerXml As New SostitutoHandlerXml(_VG_fileConfigurazione)
            '
            sostitutoHandlerXml.SetValue("//MENU_ModalitaConfigurazione/text()", value)
            '
            'aggiorno la memoria
            _VG_MENU_ModalitaConfigurazione = value
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Clear Fidelity
    Public _VG_CLEAR_FIDELITY_VISIBLE As Boolean = False

    'Fatturazione Automatica
    Public _VG_ATTIVA_TIMER_FATTURAZIONE_AUTOMATICA As Boolean = False
    Public _VG_MAIL_MITTENTE_FATTURAZIONE_AUTOMATICA As String = ""
    Public _VG_SMTP_FATTURAZIONE_AUTOMATICA As String = ""
    Public _VG_CRED_USER_FATTURAZIONE_AUTOMATICA As String = ""
    Public _VG_CRED_PWD_FATTURAZIONE_AUTOMATICA As String = ""

    'multiazienda
    Public _VG_NEW_FORM_ORDINI_INTERNI_MULTIAZ As Boolean = False

#End Region


    'Procedura di inizializzazione delle variabili globali. Si appoggia al file di configurazione del flusso
    'XML dichiarato nella root.
    Public Sub InizializzaVariabiliGlobali(ByVal pathFileConfigurazione As String)

        Try
            'salvo il riferimento al file di configurazione
            _VG_fileConfigurazione = pathFileConfigurazione

            'Cerco di creare un nuovo Handler per il file di configurazione
            Dim myHandlerXml As New SostitutoHandlerXml(pathFileConfigurazione)

            ' One handler serves every read below through the With block.
            With myHandlerXml

                'SISTEMA
                '==========================================================================================

                'errRoot
                _VG_errRoot = _VG_mainRoot + .GetValue("//errRoot/text()")

                'errMode
                _VG_errMode = .GetValue("//errMode/text()")

                'serialeMode
                GUARDIAN._PathFileAttivazione = _VG_mainRoot + "License\"
                GUARDIAN._PathFileTrace = _VG_errRoot

                GUARDIAN._SerialeMode = .GetValue("//attivazione/serialeMode/text()")
                GUARDIAN._AggiornaContatore = True

                'imageRoot
                _VG_imageRoot = _VG_mainRoot + .GetValue("//imageRoot/text()")

                'lingua e rootLingua
                _VG_lingua = .GetValue("//lingua/text()")
                ' Must be set before the dictionary load just below, which reads this path.
                _VG_linguaRoot = _VG_mainRoot + .GetValue("//linguaRoot/text()")

                'Carico il dizionario della lingua indicata
                CaricoDizionarioLocalizzazione()

                'Parametri di scaling
                '--------------------------------------------------------------------------------------------------------
                _VG_SCALING_titoloHeight = .GetValue("//SCALING_titoloHeight/text()")
                _VG_SCALING_bordoWidth = .GetValue("//SCALING_bordoWidth/text()")
                _VG_SCALING_bordoHeight = .GetValue("//SCALING_bordoHeight/text()")
                '
                _VG_SCALING_titoloHeightFTW = .GetValue("//SCALING_titoloHeightFTW/text()")
                _VG_SCALING_bordoWidthFTW = .GetValue("//SCALING_bordoWidthFTW/text()")
                _VG_SCALING_bordoHeightFTW = .GetValue("//SCALING_bordoHeightFTW/text()")
                '
                _VG_SCALING_offsetFonts = .GetValue("//SCALING_offsetFonts/text()")
                ' Boolean conversion of config text: the words True and False and numeric text are
                ' accepted, any nonzero number giving True.
                _VG_SCALING_antisbordo = .GetValue("//SCALING_antisbordo/text()")

                'Aspetto
                '--------------------------------------------------------------------------------------------------------
                _VG_ASPETTO_coloriSistema = .GetValue("//ASPETTO_coloriSistema/text()")

                _VG_ASPETTO_effettoVetro = .GetValue("//ASPETTO_effettoVetro/text()")

                _VG_DISASTERMODE_Attivo = .GetValue("//DISASTERMODE_Attivo/text()")

                _VG_DISASTERMODE_CodiceArticolo = .GetValue("//DISASTERMODE_CodiceArticolo/text()")

                _VG_PRECISIONEPREZZI_Attivo = .GetValue("//PRECISIONEPREZZI_Attivo/text()")

                'Neurotec SDK
                '--------------------------------------------------------------------------------------------------------
                _VG_NEUROTEC_stato = .GetValue("//neurotecAttivo/text()")
                _VG_NEUROTEC_licensesPath = .GetValue("//neurotecLicensesPath/text()")
                _VG_NEUROTEC_licensesFile = .GetValue("//neurotecLicensesFile/text()")
                _VG_NEUROTEC_DBPath = .GetValue("//neurotecDBPath/text()")
                _VG_NEUROTEC_DBFile = .GetValue("//neurotecDBFile/text()")

                'POS Incapsulato
                '--------------------------------------------------------------------------------------------------------
                _VG_SafePay_state = .GetValue("//SafePay_state/text()")
                ' Kept as text; port and address are not converted to numbers.
                _VG_SafePay_pro = .GetValue("//SafePay_pro/text()")
                _VG_SafePay_cha = .GetValue("//SafePay_cha/text()")
                _VG_SafePay_addr = .GetValue("//SafePay_addr/text()")
                _VG_SafePay_port = .GetValue("//SafePay_port/text()")
                _VG_SafePay_reentrant = .GetValue("//SafePay_reentrant/text()")
                _VG_SafePay_version = .GetValue("//SafePay_version/text()")

                'Escreplus Tesoretto
                '--------------------------------------------------------------------------------------------------------
                _VG_SCALAREPLUSTESORETTO = .GetValue("//SCALAREPLUSTESORETTO/text()")

                'HIDCARDREADER
                '--------------------------------------------------------------------------------------------------------
                _VG_HIDCARDREADER_ATTIVO = .GetValue("//HIDCARDREADER_ATTIVO/text()")
                _VG_HIDCARDREADER_TIMESCAN = .GetValue("//HIDCARDREADER_TIMESCAN/text()")

                'AZZURRAREADER
                '--------------------------------------------------------------------------------------------------------
                _VG_AZZURRAREADER_ATTIVO = .GetValue("//AZZURRAREADER_ATTIVO/text()")
                _VG_AZZURRAREADER_TIMESCAN = .GetValue("//AZZURRAREADER_TIMESCAN/text()")
                _VG_AZZURRAREADER_PREFISSO = .GetValue("//AZZURRAREADER_PREFISSO/text()")
                _VG_AZZURRAREADER_CODA = .GetValue("//AZZURRAREADER_CODA/text()")

                'MAPPA TAVOLI
                '--------------------------------------------------------------------------------------------------------
                _VG_MAPPA_TAVOLIPERMANENTI = .GetValue("//MAPPA_TAVOLIPERMANENTI/text()")

                'IXNEDOR
                '--------------------------------------------------------------------------------------------------------
                _VG_IXNEDOR_Printer = .GetValue("//IXNEDOR_Printer/text()")
                _VG_IXNEDOR_CodiceArticolo = .GetValue("//IXNEDOR_CodiceArticolo/text()")
                _VG_IXNEDOR_NumerazioneOggettiMappaConFile = .GetValue("//IXNEDOR_NumerazioneOggettiMappaConFile/text()")
                _VG_IXNEDOR_InibisciStampaSuPasBar = .GetValue("//IXNEDOR_InibisciStampaSuPasBar/text()")
                ' Loaded here and rewritable later by _VG_IXNEDOR_DupliceCopia_SET, which writes
                ' the same XPath.
                _VG_IXNEDOR_DupliceCopia = .GetValue("//IXNEDOR_DupliceCopia/text()")

                'GESTIONE COPERTI
                '--------------------------------------------------------------------------------------------------------
                _VG_GESTIONE_COPERTI_Attivo = .GetValue("//GESTIONE_COPERTI_Attivo/text()")
                _VG_GESTIONE_COPERTI_CodiceArticolo = .GetValue("//GESTIONE_COPERTI_CodiceArticolo/text()")

                'TM86
                '--------------------------------------------------------------------------------------------------------
                _VG_RICEVUTA_SU_TM86FII_Attiva = .GetValue("//RICEVUTA_SU_TM86FII_Attiva/text()")

                'TASTIERINO NUMERICO DINAMICO VIRGOLA MOBILE
                '--------------------------------------------------------------------------------------------------------
                _VG_TASTIERINONUMERICO_VirgolaMobile_Attiva = .GetValue("//TASTIERINONUMERICO_VirgolaMobile_Attiva/text()")

                'FIDELITY
                '--------------------------------------------------------------------------------------------------------
                _VG_CALDEVIA_FIDELITY_Attiva = .GetValue("//CALDEVIA_FIDELITY_Attiva/text()")

                'TASTIERINO PASSWORD
                '--------------------------------------------------------------------------------------------------------
                _VG_TASTIERINOPWD_LastChar = .GetValue("//TASTIERINOPWD_LastChar/text()")
                _VG_TASTIERINOPWD_SeeAll = .GetValue("//TASTIERINOPWD_SeeAll/text()")

                'ASPORTO
                '--------------------------------------------------------------------------------------------------------
                _VG_ASPORTO_TempoStampaComanda = .GetValue("//ASPORTO_TempoStampaComanda/text()")

                'SCONTRINO
                '--------------------------------------------------------------------------------------------------------
                _VG_SCONTRINO_RigaMultipla = .GetValue("//SCONTRINO_RigaMultipla/text()")
                _VG_SCONTRINO_TastieraRicercaArticolo = .GetValue("//SCONTRINO_TastieraRicercaArticolo/text()")

                'numero ordine su scontrino
                '--------------------------------------------------------------------------------------------------------
                _VG_numeroOrdineSuScontrino = .GetValue("//numeroOrdineSuScontrino/text()")

                'limiti importi scontrino
                '--------------------------------------------------------------------------------------------------------
                _VG_Importo_massimo = .GetValue("//LIMITE_IMPORTO_SCONTRINO/text()")
                _VG_Importo_minimo = .GetValue("//LIMITE_IMPORTO_SCONTRINO_NEG/text()")

                'SCONTRINO
                '--------------------------------------------------------------------------------------------------------
                _VG_SCONTRINO_DisabilitaGestioneUscita = .GetValue("//SCONTRINO_DisabilitaGestioneUscita/text()")
                _VG_SCONTRINO_VariazioneDefaultPercentuale = .GetValue("//SCONTRINO_VariazioneDefaultPercentuale/text()")
                _VG_SCONTRINO_RicercaClienteSemprePerDenominazione = .GetValue("//SCONTRINO_RicercaClienteSemprePerDenominazione/text()")
                _VG_SCONTRINO_TipologiaPagamentoObbligatoria = .GetValue("//SCONTRINO_TipologiaPagamentoObbligatoria/text()")
                _VG_SCONTRINO_OperatoreSuScontrinoFiscale = .GetValue("//SCONTRINO_OperatoreSuScontrinoFiscale/text()")
                ' Integer conversion; fractional text would not survive as a row height.
                _VG_SCONTRINO_AltezzaRiga = .GetValue("//SCONTRINO_AltezzaRiga/text()")
                _VG_SCONTRINO_HoleInTouchScreen = .GetValue("//SCONTRINO_HoleInTouchScreen/text()")
                _VG_SCONTRINO_MaxFreeSell = .GetValue("//SCONTRINO_MaxFreeSell/text()")
                _VG_SCONTRINO_HideGiacenza = .GetValue("//SCONTRINO_HideGiacenza/text()")

                'MENU
                '--------------------------------------------------------------------------------------------------------
                _VG_MENU_ModalitaConfigurazione = .GetValue("//MENU_ModalitaConfigurazione/text()")
                _VG_MENU_CodiceArticolo = .GetValue("//MENU_CodiceArticolo/text()")

                'GENERALE VENDITA
                '--------------------------------------------------------------------------------------------------------
                _VG_vendita_traceArticoliNonPresenti = .GetValue("//vendita_traceArticoliNonPresenti/text()")
                _VG_vendita_variazioneArticoliEsenti = .GetValue("//vendita_variazioneArticoliEsenti/text()")

                ' GENERALE DESTINAZIONI
                '--------------------------------------------------------------------------------------------------------

                _VG_scartaConfezioni_livelloGiacenzaPerScarto = .GetValue("//scartaConfezioni_livelloGiacenzaPerScarto/text()")
                _VG_scartaConfezioni_confezioniDaScartare = .GetValue("//scartaConfezioni_confezioniDaScartare/text()")

                _VG_accesso_defaultUID = .GetValue("//accesso_defaultUID/text()")
                _VG_accesso_defaultPWD = .GetValue("//accesso_defaultPWD/text()")
                _VG_denominazioneClienteGenerico = .GetValue("//denominazioneClienteGenerico/text()")
                ' Integer conversion of the default document setting.
                _VG_documentoDefault = .GetValue("//documentoDefault/text()")

                ' The node name INVIO_COMANDE_Automatico differs from the field name.
                _VG_invio_comande = .GetValue("//INVIO_COMANDE_Automatico/text()")

                ' Attributes rather than text nodes: path and nomefile on logista/export.
                _VG_percorso_file_excel = .GetValue("//logista/export/@path")
                _VG_file_excel = .GetValue("//logista/export/@nomefile")

                _VG_esporta_ordine_logista_su_excel = .GetValue("//Esporta_ordine_Logista_su_excel/text()")

                ' The node name Leggi_BC_Bilance differs from the field name.
                _VG_leggi_bilance = .GetValue("//Leggi_BC_Bilance/text()")
                _VG_conteggio_cassa = .GetValue("//Conteggio_Cassa/text()")

                _VG_poste_codiceCliente = .GetValue("//poste_codiceCliente/text()")
                ' Node names here do not follow the field names: cellulare, fax and
                ' mailvaloribollati.
                _VG_poste_cell = .GetValue("//cellulare/text()")
                _VG_poste_fax = .GetValue("//fax/text()")
                _VG_poste_mail = .GetValue("//mailvaloribollati/text()")

                'CLEAR FIDELITY
                '--------------------------------------------------------------------------------------------------------
                _VG_CLEAR_FIDELITY_VISIBLE = CBool(.GetValue("//clearFidelityVisible/text()"))

                'FATTURAZIONE AUTOMATICA
                '--------------------------------------------------------------------------------------------------------
                _VG_DATA_FATTURAZIONE_AUTOMATICA = CDate(.GetValue("//FatturazioneAutomatica/@dataUltimoControllo"))
                ' CInt requires numeric attribute text.
                _VG_ORA_FATTURAZIONE_AUTOMATICA = CInt(.GetValue("//FatturazioneAutomatica/@oraControlloGiornaliero"))
                ' Explicit CBool on the timer attribute.
                _VG_ATTIVA_TIMER_FATTURAZIONE_AUTOMATICA = CBool(.GetValue("//FatturazioneAutomatica/@timer"))
                ' Sender, SMTP host and credentials are stored as the attribute text, without
                ' conversion.
                _VG_MAIL_MITTENTE_FATTURAZIONE_AUTOMATICA = .GetValue("//FatturazioneAutomatica/@mail_mittente")
                _VG_SMTP_FATTURAZIONE_AUTOMATICA = .GetValue("//FatturazioneAutomatica/@smtp")
                _VG_CRED_USER_FATTURAZIONE_AUTOMATICA = .GetValue("//FatturazioneAutomatica/@credUser")
                _VG_CRED_PWD_FATTURAZIONE_AUTOMATICA = .GetValue("//FatturazioneAutomatica/@credPwd")

                'MULTI AZIENDA
                '--------------------------------------------------------------------------------------------------------
                _VG_NEW_FORM_ORDINI_INTERNI_MULTIAZ = .GetValue("//NewFormMultiAzOrdiniInterni/text()")
            End With

            myHandlerXml = Nothing

            'The initialization will be done if no exceptions occured!
            _VG_inizializzazioneAvvenuta = True

        Catch ex As Exception
            'Rilancio l'eccezione
            Throw ex

        End Try

    End Sub

    'Procedura di caricamento delle lingue statiche
    Public Sub CaricoDizionarioLocalizzazione()

        Dim myColChiave As DataColumn
        Dim myColValore As DataColumn
        Dim myDizionario As DataTable
        Try
            'Costruisco la tabella Dizionario
            myDizionario = New DataTable("DIZIONARIO")

            'Colonna 1
            myColChiave = New DataColumn("Chiave", Type.GetType("System.String"))
            myDizionario.Columns.Add(myColChiave)

            'Colonna 2
            myColValore = New DataColumn("Valore", Type.GetType("System.String"))
            myDizionario.Columns.Add(myColValore)

            'Carico il contenuto del file
            myDizionario.ReadXml(_VG_linguaRoot)

            'Svuoto la lista del dizionario
            _VG_linguaDizionario.Clear()

            Dim myDataRow As DataRow

            'Carico il dizionario installato
            For Each myDataRow In myDizionario.Rows
                ' Add throws on a duplicate key or a key value that cannot be used; the empty
                ' Catch skips that row, so for repeated keys the first row in the file wins.
                Try
                    ' Columns are read by position: index 0 is the key, index 1 the value.
                    _VG_linguaDizionario.Add(myDataRow(0), myDataRow(1))
                Catch ex As Exception
                End Try
            Next

            'Libero la risorsa 
            myDizionario = Nothing

            'LINGUA

            'Intestazioni TRACE FILE

            _LG_intestazioneErrore = _DG("99990001")
            _LG_intestazioneAvviso = _DG("99990002")
            _LG_intestazioneRichiesta = _DG("99990003")

            'Dichiarazione delle variabili locali in uso all'applicativo
            ERROR_ON_RIDISEGNA_FORM = _DG("88880501")
            ERROR_ON_INIT = _DG("88880502")
            ERRORINSERTONTABLE = _DG("88880503")
            ERRORUPDATEONTABLE = _DG("88880504")


            ERROR_GENERAL = _DG("88880505")
            ERROR_CLEAR_HM = _DG("88880506")

            ERROR_NOME_UTENTE_NON_FORNITO = _DG("88880507")
            PASSWORD_UTENTE_NON_CORRETTA = _DG("88880508")
            PASSWORD_UTENTE_NON_FORNITA = _DG("88880509")

            ERROR_ON_POPULATE_LIST = _DG("88880510")
            NOME_UTENTE_NONRECUPERATO = _DG("88880511")
            PASSWORD_UTENTE_NON_RECUPERATA = _DG("88880512")
            ERROR_ON_FORMATTING_GRID = _DG("88880513")


            ' Two entries joined with vbCrLf reproduce the two-line layout of the default text.
            WARNINGCANCELOPERATION = _DG("88880514") + vbCrLf + _DG("88880515")
            WARNINGCANCELOPERATIONONCLOSING = _DG("88880516") + vbCrLf + _DG("88880517")
            HEADERWARNINGCANCELOPERATION = _DG("88880518")
            HEADERWARNINGCANCELOPERATIONONCLOSING = _DG("88880519")

            'Dichiaraizone delle variabili costanti locali
            LUNGHEZZA_PREFISSO_GRUPPI_TOUCH = "9"

            'Dichiaraizone delle variabili costanti del controllo TouchControl
            ERROR_CAMBIAMENTO_RISOLUZIONE_INASPETTATO = _DG("88880520")
            SPAZIO_INSUFFICIENTE_NUOVO_BOTTONE = _DG("88880521")
            NOME_CONTROLLO_SCONTRINO = "_repScontrino"
            ELIMINAZIONE_ARTICOLO_TOUCH = _DG("88880522")
            ELIMINAZIONE_GRUPPO_TOUCH = _DG("88880523")
            LUNGHEZZA_IMMAGINE_PICCOLA = "70"
            ALTEZZA_IMMAGINE_PICCOLA = "70"
            LUNGHEZZA_IMMAGINE_MEDIAORIZZONTALE = "140"
            ALTEZZA_IMMAGINE_MEDIAORIZZONTALE = "70"
            LUNGHEZZA_IMMAGINE_MEDIAVERTICALE = "70"
            ALTEZZA_IMMAGINE_MEDIAVERTICALE = "140"
            LUNGHEZZA_IMMAGINE_GRANDE = "140"
            ALTEZZA_IMMAGINE_GRANDE = "140"
            ERROR_ON_FORMATTAZIONECONTROLLI_TOUCHCONTROL = _DG("88880524")
            ERROR_ON_VISUALIZZAZIONEGRUPPITOUCH_TOUCHCONTROL = _DG("88880525")

            'Dichiaraizone delle variabili costanti della form miniordini
            NOME_ORDINI_COMPILAZIONE = "OrdiniCompilazione"
            TAB_NAME_COMPILAZIONE = "_tabCompilazione"
            NOME_ORDINI_RICEZIONE = "OrdiniRicezione"
            TAB_NAME_RICEZIONE = "_tabRicezione"
            NOME_ORDINI_EVASI = "OrdiniEvasi"
            TAB_NAME_EVASI = "_tabEvasi"
            NOME_ORDINI_DA_SALDARE = "OrdiniDaSaldare"
            TAB_NAME_DASALDARE = "_tabDaSaldare"
            ' Only the two error messages and the shipping warning in this block come from the
            ' dictionary; the names around them are literals.
            ERRRORINSERTONTABLE_ONORDINI = _DG("88880526")
            ERRRORUPDATEONTABLE_ONORDINI = _DG("88880527")
            BOTTONE_ANNULLA = "_bnAnnulla"
            BOTTONE_INSERISCI = "_bnInserisci"
            BOTTONE_CANCELLA = "_bnCancella"
            BOTTONE_SPOSTA_ORDINE = "_bnSpostaOrdine"
            ERROR_ON_SPEDIZIONE_SENZA_ARTICOLI = _DG("88880528")

            'Dichiaraizone delle variabili costanti della form RicercaArticoliFornitore
            LISTBOX_CLIENTI = "_lstClienti"
            LISTBOX_CODICE_ART_FORNITORE = "_lstCodiceArtForn"
            LISTBOX_DENOMINAZIONE_ARTICOLO = "_lstDenominazioneArticolo"
            CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO = "1A"
            CARATTERE_INIZIALE_CODICE_CONFEZIONE = "1O"
            MESSAGGIO_SELEZIONARE_SOTTOVOCI = _DG("88880529")
            AVVISO_ORDINE_AUTOMATICO = _DG("88880530")
            WORNING_ON_PREZZO_VENDITA_IS_NUMERICO = _DG("88880531")
            WORNING_ON_PREZZO_VENDITA_IS_VALORIZZATO = _DG("88880532")
            WORNING_ON_AGIO_IS_NUMERICO = _DG("88880533")
            ERRORINSERTARTICOLO = _DG("88880534")
            ERRORUPDATEARTICOLO = _DG("88880535")

            ' Dichiarazione delle variabili costanti locali della form InserimentoOrdiniSocieta
            ARTICLEREQUIREDFORDELETE = _DG("88880536")
            ARTICOLONOTPRESENTFORLISTINOSELECTED = _DG("88880537")
            ERROR_INDICE_DI_RIGA_NON_VALIDO = _DG("88880538")
            UDM_PEZZI = "PEZZI"
            UDM_CONFEZIONI = "CONF"
            ERROR_ON_AGG_GRIGLIA_ULTIMI_ARTICOLI = _DG("88880539")
            ERROR_ON_DELETE_ARTICOLI_ORD_AUTOMATICO = _DG("88880540")
            WARNING_ON_PREZZO_VENDITA_IS_NUMERICO = _DG("88880541")
            WARNING_ON_PREZZO_VENDITA_IS_VALORIZZATO = _DG("88880542")
            WARNING_ON_AGIO_IS_NUMERICO = _DG("88880543")
            CANCEL_CONFIRM_REQUEST = _DG("88880544")

            'Dichiarazione delle variabili costanti della form Vendita
            MSGQUERYONALTERQUANTITA = _DG("88880545") + vbCrLf + _DG("88880546")
            HEADERCONFERMA = _DG("88880547")

            'Dichiarazione delle variabili costanti della form ClientiForm
            WARNING_ON_ISTITUTO_BANCARIO_IN_FORM_CLIENTI = _DG("88880548")

            'Dichiarazione delle variabili costanti della form FornitoriForm
            WARNING_ON_ISTITUTO_BANCARIO_IN_FORM_FORNITORI = _DG("88880549")

            'Dichiarazione delle variabili costanti della form RicercaArticoliFornitoriForm
            WARNING_ON_RICERCAARTICOLIFORNITORIFORM = _DG("88880550")

            'Dichiarazione delle variabili costanti della form MultiListiniForm
            WARNING_ON_SETTORE_MULTILISTINIFORM = _DG("88880551")
            WARNING_ON_GRUPPO_MULTILISTINIFORM = _DG("88880552")
            WARNING_ON_CATEGORIA_MULTILISTINIFORM = _DG("88880553")
            WARNING_ON_ARTICOLO_MULTILISTINIFORM = _DG("88880554")
            WARNING_ON_RETURN_TEXT_ON_MULTILISTINIFORM = _DG("88880555")

            'Dichiarazione delle variabili costanti della form SituazioneArticoliSingoloForm
            WARNING_ON_LOTTOMINIMO_IN_SITUAZIONEARTSINGOLO = _DG("88880556")

            'Dichiarazione delle variabili costanti della form TipologiePagamentiForm
            WARNING_ON_DENOMINAZIONE_TIPOLOGIEPAGAMENTIFORM = _DG("88880557")

            'Dichiarazione delle variabili costanti della form TipologieOperatoriForm
            WARNING_ON_DENOMINAZIONE_TIPOLOGIEOPERATORIFORM = _DG("88880558")

            'Dichiarazione delle variabili costanti della form PostazioniRegistratoriForm
            ERRORINSERTREGCASSA = _DG("88880559")
            ERRORUPDATEREGCASSA = _DG("88880560")

            'Dichiarazione delle variabili costanti per gli sconti
            WARNING_ON_SCONTOARTICOLO = _DG("88880561")
            WARNING_ON_SCONTOTOTALE = _DG("88880562")

            'Dichiarazione delle variabili costanti della form ParametriOrdineArticoloForm
            WARNING_ON_DENOMINAZIONE_PARAMETRIORDINEARTICOLOFORM = _DG("88880563")

            ORDINE_SPEDITO_CORRETTAMENTE = _DG("88880564")
            ERROR_ON_INVIOMAIL_FORNITORE = _DG("88880565") + vbCrLf + _DG("88880566")
            ' Restored literally, never translated.
            CONTENT_TYPE_FILE_ORD_IN_INVIAORDINE = "text/plain; charset=us-ascii"

            ERROR_ON_SCONTOMAGG_ARTICOLO_IVA_ESENTE = _DG("88880567")
            ERROR_ON_SCONTOMAGG_TOTALE_IVA_ESENTE = _DG("88880568")

            'Dichiarazione delle costanti del documento Ordinv
            ERROR_ON_USER_NOTPRESENT = _DG("88880569")
            ERROR_ON_ARTICLE_NOTPRESENT = _DG("88880570")
            ERROR_ON_INSERT_ORDINIRICEVUTI = _DG("88880571")
            ERROR_ON_INSERT_QTA_EVASIONE_ORDINE_INTERNO = _DG("88880572")

            'Dichiarazione delle costanti della form Articoli
            ERROR_ON_INSERT_ARTICOLI_TAB_BARCODE_ESISTENTE = _DG("88880573")
            ERROR_ON_INSERT_ARTICOLI_TAB_CODARTFORN_ESISTENTE = _DG("88880574")

            'Dichiarazione delle costanti della form statistica documenti
            ERROR_CONTISCONTRINO_ON_DOCUMENTISTICAFORM = _DG("88880575") 'Errore nel durante il calcolo dei totali
            ERROR_PATH_NOT_FOUND_DOCUMENTISTICAFORM = _DG("88880576") 'La cartella di backup non è presente
            ERROR_PATH_EMPTY_ON_DOCUMENTISTICAFORM = _DG("88880577") 'La directory specificata non contiene files
            ERROR_FILE_NOT_FOUND_ON_DOCUMENTISTICAFORM = _DG("88880578") 'Il documento ricercato è stato eliminato

            'Dichiarazione delle costanti della form SituazioneArticoliSingoloForm
            MESSAGE_UPDATE_SUCCESSFULL_SITARTSINGOLOFORM = _DG("88880579") 'Inserimento avvenuto con successo

            'Dichiarazione delle costanti della form EmittentiBuoniPasto
            ERROR_ON_INSERT_TAGLIO_IN_EMITTENTIBUONIPASTOFORM = _DG("88880580") 'Taglio già presente per l'emittente selezionato

            'Dichiarazione delle costanti del controllo scontrino
            ERROR_ON_CHECK_ESENTI_IN_BUONIPASTOFORM = _DG("88880581") + vbCrLf + _DG("88880582")

            'Dichiarazione delle costanti del controllo scontrino
            ERRORONINSERTARTICOLOWITHBUONIPASTOSCONTRINOCONTROL = _DG("88880583") + vbCrLf + _DG("88880584")

            'Dichiarazione delle costanti per la form fatture buoni pasto
            ERROR_ON_INSERT_FATTURA_ON_FATTBUONIFORM = _DG("88880585") + vbCrLf + _DG("88880586")

            'Dichiarazione delle costanti per la form creazione ordini interni
            ERROR_AZIENDA_NON_VALORIZZATA = _DG("88880587")
            ERROR_DEPOSITO_NON_VALORIZZAT0 = _DG("88880588")
            ERROR_ARTICOLO_NON_PRESENTE_CREAZIONEORDINIINTERNIFORM = _DG("88880589")

            'Dichiarazione delle costanti per la form CaricamentoQtaEvasinoneForm
            ERROR_AZIENDA_NON_SPECIFICATA = _DG("88880590")
            ERROR_PRODOTTO_NON_SPECIFICATO = _DG("88880591")
            ERROR_CLIENTE_NON_SPECIFICATO = _DG("88880592")

            'Dichiarazione delle costanti per la form BackupForm
            SELECTFOLDERBACKUP = _DG("88880593") + vbCrLf + _DG("88880594")
            BACKUPALREADYPRESENT = _DG("88880595")
            ERRORONINSERTBACKUP = _DG("88880596") + vbCrLf + _DG("88880597")
            ERRORONDELETETABLE = _DG("88880598") 'Errore in cancellazione nella tabella

            'Dichiarazione delle costanti per la form ClOrdini interni
            GIACENZA_INSUFFICENTE_PER_EVASIONE_TOTALE = _DG("88880599")

            CONFERMA_EVASIONE_ORDINE_INTERNO = _DG("88880600")
            ERROR_IMPORTOINSUFFICENTE = _DG("88880601")

            'Dichiarazione delle costanti per la funzionalita non presente
            FUNZIONALITA_NON_PRESENTE = _DG("88880602") + vbCrLf + _DG("88880603") + vbCrLf + _DG("88880604")
            SERVIZI_SCADUTI = _DG("88880605") + vbCrLf + _DG("88880606")

            'LINGUA

        Catch ex As Exception
            'Rilancio l'eccezione
            Throw ex

        End Try
    End Sub

    'Funzione di ricerca della chiave in oggetto
    Public Function _DG(ByVal chiave As String) As String

        ' Placeholder returned whenever the lookup fails.
        Dim risValore As String = "W.M."

        Try
            risValore = _VG_linguaDizionario(chiave)

        Catch ex As Exception
        End Try

        Return risValore

    End Function

    Public Function ACCESSOUTENTE_LOGIN(ByVal nomeUtente As String, ByVal password As String) As Boolean

        Dim logged As Boolean = False
        Dim connessione As New SqlClient.SqlConnection

        Try

            ' The connection string is requested for Values.Applicativo.Retail regardless of
            ' _VG_APPLICATIVO_Applicativo.
            connessione.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            connessione.Open()

            ' Six parameters, indexes 0 to 5: two inputs and four outputs filled by the procedure.
            Dim par(5) As SqlClient.SqlParameter

            par(0) = GestioneDB.GetPar__IN("@UTENTE", nomeUtente, SqlDbType.VarChar, 100)
            ' The declared sizes bound what is sent: 100 characters for the user name, 20 for the
            ' password.
            par(1) = GestioneDB.GetPar__IN("@PASSWORD", password, SqlDbType.VarChar, 20)
            par(2) = GestioneDB.GetPar_OUT("@CODOPERATORE", "", SqlDbType.NChar, 16)
            par(3) = GestioneDB.GetPar_OUT("@CODTIPOLOGIAOPERATORE", "", SqlDbType.NChar, 16)
            par(4) = GestioneDB.GetPar_OUT("@CODAZIENDA", "", SqlDbType.NChar, 16)
            ' Result flag of the procedure, tested below as par(5).
            par(5) = GestioneDB.GetPar_OUT("@LOGGATO", 0, SqlDbType.Bit, 0)

            GestioneDB.EseguiSPInTransazione(connessione, Nothing, "SP_LOGIN_UTENTE", par, 0)

            ' The output value is an Object converted to Boolean here; the session is opened only
            ' when the procedure sets it.
            If par(5).Value Then
                _VG_UTENTE_connesso = True
                ' The operator code comes from the procedure's output, not from the name entered;
                ' GETImpostazioniUtentePostazione and SETImpostazioniUtentePostazione key on it.
                _VG_UTENTE_codice = par(2).Value
                _VG_UTENTE_nome = nomeUtente
                _VG_UTENTE_password = password
                _VG_UTENTE_tipologia = par(3).Value
                ' Runs while this connection is still open, on a second connection of its own; an
                ' exception from it propagates after the fields above have been assigned.
                _VG_UTENTE_permessi = GETFULL_tipologiaOperatore(_VG_UTENTE_tipologia)
                logged = True

            End If

        Catch ex As Exception
            Throw ex

        Finally

            ' Runs whether the procedure succeeded or threw.
            GestioneDB.DestroyConnection(connessione)

        End Try

        Return logged

    End Function

    ''' <summary>
    ''' Looks up an operator's login credentials from a scanned barcode through
    ''' SP_RETURN_OPEARTORE_FROM_BARCODE. UID and PSW are cleared on entry, so on a False return
    ''' they are empty; True comes back only when both outputs are non-empty. An empty barcode
    ''' returns False without opening the connection.
    ''' </summary>
    Public Function ACCESSOUTENTE_CREDENZIALI_DA_BARCODE(ByVal barcode As String, ByRef UID As String, ByRef PSW As String) As Boolean

        Dim connessione As New SqlClient.SqlConnection
        Dim myret As Boolean = False

        UID = ""
        PSW = ""

        Try


            ' Exit Try jumps to the Finally, so the connection cleanup runs even though the
            ' connection was never opened.
            If barcode = "" Then Exit Try

            connessione.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            connessione.Open()

            Dim par(2) As SqlClient.SqlParameter

            ' Fixed-length 13-character parameter.
            par(0) = GestioneDB.GetPar__IN("@barcode", barcode, SqlDbType.NChar, 13)
            par(1) = GestioneDB.GetPar_OUT("@uid", "", SqlDbType.VarChar, 100)
            par(2) = GestioneDB.GetPar_OUT("@pwd", "", SqlDbType.VarChar, 100)

            GestioneDB.EseguiSPInTransazione(connessione, Nothing, "SP_RETURN_OPEARTORE_FROM_BARCODE", par, 0)

            ' Both outputs must be present: an empty user id or password counts as not found and
            ' the ByRef outputs stay empty. A DBNull output also becomes an empty string through
            ' ToString.
            If par(1).Value.ToString = "" Then Exit Try
            If par(2).Value.ToString = "" Then Exit Try

            UID = par(1).Value.ToString
            PSW = par(2).Value.ToString
            myret = True

        Catch ex As Exception

            Throw ex

        Finally

            GestioneDB.DestroyConnection(connessione)

        End Try

        Return myret

    End Function

    ''' <summary>
    ''' Fetches one operator type's permission flags by code through
    ''' SP_SELECT_FULL_TIPOLOGIAOPERATORE_FROM_CODICE. It starts from GETEMPTY_tipologiaOperatore,
    ''' so with no matching row every flag is False and both strings are empty; with several rows
    ''' the last row read overwrites earlier ones. Each column is converted implicitly to Boolean,
    ''' so a NULL column throws and the exception is rethrown.
    ''' </summary>
    Public Function GETFULL_tipologiaOperatore(ByVal codice As String) As _SG_tipologiaOperatore

        ' Starting from the empty structure gives a defined result when the reader yields no rows.
        Dim TIPOLOGIAOPERATORE As _SG_tipologiaOperatore = GETEMPTY_tipologiaOperatore()

        Dim connessione As New SqlClient.SqlConnection
        Dim reader As SqlClient.SqlDataReader = Nothing

        Try

            connessione.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            connessione.Open()

            Dim par(0) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@code", codice, SqlDbType.NChar, 16)
            GestioneDB.FillReaderBySPInTransazione(connessione, Nothing, "SP_SELECT_FULL_TIPOLOGIAOPERATORE_FROM_CODICE", par, reader)

            While reader.Read()

                ' codice is copied from the argument, not from the row, and only inside the loop,
                ' so it stays empty when no row is found.
                TIPOLOGIAOPERATORE.codice = codice
                TIPOLOGIAOPERATORE.denominazione = reader.Item("DENOMINAZIONE")

                ' Column names must match the procedure's result set exactly; a missing column
                ' makes reader.Item throw.
                TIPOLOGIAOPERATORE.MAIN_ANAGRAFICHE = reader.Item("MAIN_ANAGRAFICHE")
                TIPOLOGIAOPERATORE.MAIN_VENDITA = reader.Item("MAIN_VENDITA")
                TIPOLOGIAOPERATORE.MAIN_DOCUMENTI = reader.Item("MAIN_DOCUMENTI")

                TIPOLOGIAOPERATORE.TASTO_REGISTRATORI = reader.Item("TASTO_REGISTRATORI")
                TIPOLOGIAOPERATORE.TASTO_ARTICOLI = reader.Item("TASTO_ARTICOLI")
                TIPOLOGIAOPERATORE.TASTO_CODICEABARRE = reader.Item("TASTO_CODICEABARRE")
                TIPOLOGIAOPERATORE.TASTO_CONFEZIONI = reader.Item("TASTO_CONFEZIONI")
                TIPOLOGIAOPERATORE.TASTO_GIACENZE = reader.Item("TASTO_GIACENZE")

                TIPOLOGIAOPERATORE.TASTO_MARCHE = reader.Item("TASTO_MARCHE")
                TIPOLOGIAOPERATORE.TASTO_MULTIFORNITORI = reader.Item("TASTO_MULTIFORNITORI")
                TIPOLOGIAOPERATORE.TASTO_MULTILISTINI = reader.Item("TASTO_MULTILISTINI")

                TIPOLOGIAOPERATORE.TASTO_BANCHE = reader.Item("TASTO_BANCHE")
                TIPOLOGIAOPERATORE.TASTO_CATEGORIE = reader.Item("TASTO_CATEGORIE")
                TIPOLOGIAOPERATORE.TASTO_VALUTE = reader.Item("TASTO_VALUTE")

                TIPOLOGIAOPERATORE.TASTO_GRUPPI = reader.Item("TASTO_GRUPPI")
                TIPOLOGIAOPERATORE.TASTO_GRUPPITOUCH = reader.Item("TASTO_GRUPPITOUCH")
                TIPOLOGIAOPERATORE.TASTO_TIPIDIPAGAMENTO = reader.Item("TASTO_TIPIDIPAGAMENTO")
                TIPOLOGIAOPERATORE.TASTO_SETTORI = reader.Item("TASTO_SETTORI")

                TIPOLOGIAOPERATORE.TASTO_ORDINI = reader.Item("TASTO_ORDINI")
                TIPOLOGIAOPERATORE.TASTO_ORDINI_RICEVUTI = reader.Item("TASTO_ORDINI_RICEVUTI")

                TIPOLOGIAOPERATORE.TASTO_FORNITORI = reader.Item("TASTO_FORNITORI")

                TIPOLOGIAOPERATORE.TASTO_CLIENTI = reader.Item("TASTO_CLIENTI")
                TIPOLOGIAOPERATORE.TASTO_TIPOLOGIECLIENTI = reader.Item("TASTO_TIPOLOGIECLIENTI")

                TIPOLOGIAOPERATORE.TASTO_OPERATORI = reader.Item("TASTO_OPERATORI")
                TIPOLOGIAOPERATORE.TASTO_TIPOLOGIEOPERATORI = reader.Item("TASTO_TIPOLOGIEOPERATORI")

                TIPOLOGIAOPERATORE.TASTO_VETTORI = reader.Item("TASTO_VETTORI")

                TIPOLOGIAOPERATORE.TASTO_EMITTENTIBUONIPASTO = reader.Item("TASTO_EMITTENTIBUONIPASTO")
                TIPOLOGIAOPERATORE.TASTO_DISTRIBUTORIEDICOLA = reader.Item("TASTO_DISTRIBUTORIEDICOLA")
                TIPOLOGIAOPERATORE.TASTO_CARDS = reader.Item("TASTO_CARDS")
                TIPOLOGIAOPERATORE.TASTO_TURNI = reader.Item("TASTO_TURNI")

                TIPOLOGIAOPERATORE.TASTO_ARTICOLIFORNITORI = reader.Item("TASTO_ARTICOLIFORNITORI")

                TIPOLOGIAOPERATORE.TASTO_SITUAZIONEARTICOLI = reader.Item("TASTO_SITUAZIONEARTICOLI")

                TIPOLOGIAOPERATORE.TASTO_DOCUMENTIFISCALI = reader.Item("TASTO_DOCUMENTIFISCALI")
                TIPOLOGIAOPERATORE.TASTO_BARCODES = reader.Item("TASTO_BARCODES")
                TIPOLOGIAOPERATORE.TASTO_FATTUREDIFFERITE = reader.Item("TASTO_FATTUREDIFFERITE")

                TIPOLOGIAOPERATORE.VENDITA_CAMBIOTURNO = reader.Item("VENDITA_CAMBIOTURNO")
                TIPOLOGIAOPERATORE.VENDITA_SCONTO = reader.Item("VENDITA_SCONTO")
                TIPOLOGIAOPERATORE.VENDITA_VENDITAACLIENTI = reader.Item("VENDITA_VENDITAACLIENTI")

                TIPOLOGIAOPERATORE.VENDITA_OPERATORIINVENDITA = reader.Item("VENDITA_OPERATORIINVENDITA")

                TIPOLOGIAOPERATORE.VENDITA_RESTO = reader.Item("VENDITA_RESTO")
                TIPOLOGIAOPERATORE.VENDITA_ESENTI = reader.Item("VENDITA_ESENTI")
                TIPOLOGIAOPERATORE.ARTICOLI_PREZZOACQUISTO = reader.Item("ARTICOLI_PREZZOACQUISTO")
                TIPOLOGIAOPERATORE.ARTICOLI_PREZZOVENDITA = reader.Item("ARTICOLI_PREZZOVENDITA")
                TIPOLOGIAOPERATORE.ARTICOLI_UNITAMISURE = reader.Item("ARTICOLI_UNITAMISURE")
                TIPOLOGIAOPERATORE.ARTICOLI_PARAMETRIRIORDINO = reader.Item("ARTICOLI_PARAMETRIRIORDINO")
                TIPOLOGIAOPERATORE.ARTICOLI_QTAARTICOLO = reader.Item("ARTICOLI_QTAARTICOLO")
                TIPOLOGIAOPERATORE.ARTICOLI_INSERISCI = reader.Item("ARTICOLI_INSERISCI")
                TIPOLOGIAOPERATORE.ARTICOLI_ELIMINA = reader.Item("ARTICOLI_ELIMINA")
                TIPOLOGIAOPERATORE.ORDINI_TABCOMPILAZIONE = reader.Item("ORDINI_TABCOMPILAZIONE")
                TIPOLOGIAOPERATORE.ORDINI_TABRICEZIONE = reader.Item("ORDINI_TABRICEZIONE")
                TIPOLOGIAOPERATORE.ORDINI_TABEVASI = reader.Item("ORDINI_TABEVASI")
                TIPOLOGIAOPERATORE.ORDINI_TABDASALDARE = reader.Item("ORDINI_TABDASALDARE")
                TIPOLOGIAOPERATORE.ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI = reader.Item("ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI")
                TIPOLOGIAOPERATORE.ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI = reader.Item("ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI")
                TIPOLOGIAOPERATORE.ORDINI_TABEVASI_INSERIMENTOARTICOLI = reader.Item("ORDINI_TABEVASI_INSERIMENTOARTICOLI")
                TIPOLOGIAOPERATORE.ORDINI_TABDASALDARE_INSERIMENTOARTICOLI = reader.Item("ORDINI_TABDASALDARE_INSERIMENTOARTICOLI")
                TIPOLOGIAOPERATORE.VENDITA_BLOCCATOUCH = reader.Item("VENDITA_BLOCCATOUCH")
                TIPOLOGIAOPERATORE.TASTO_EDICOLA = reader.Item("TASTO_EDICOLA")
                TIPOLOGIAOPERATORE.TASTO_PHOTOEURO3 = reader.Item("TASTO_PHOTOEURO3")
                TIPOLOGIAOPERATORE.TASTO_BACKUP = reader.Item("TASTO_BACKUP")
                TIPOLOGIAOPERATORE.TASTO_ESPORTAZIONESIGLA = reader.Item("TASTO_ESPORTAZIONESIGLA")
                TIPOLOGIAOPERATORE.TASTO_STATISTICHE = reader.Item("TASTO_STATISTICHE")
                TIPOLOGIAOPERATORE.TASTO_STAMPE = reader.Item("TASTO_STAMPE")
                TIPOLOGIAOPERATORE.TASTO_FATTURAZIONEBUONIPASTO = reader.Item("TASTO_FATTURAZIONEBUONIPASTO")
                TIPOLOGIAOPERATORE.TASTO_ORDINIINTERNI = reader.Item("TASTO_ORDINIINTERNI")
                TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_FATTURE_EMESSE = reader.Item("STATISTICHE_FILTRO_FATTURE_EMESSE")
                TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_FIDELITY = reader.Item("STATISTICHE_FILTRO_FIDELITY")
                TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_GIACENZE = reader.Item("STATISTICHE_FILTRO_GIACENZE")
                TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_LETTORE_BIOMETRICO = reader.Item("STATISTICHE_FILTRO_LETTORE_BIOMETRICO")
                TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_MARGINI = reader.Item("STATISTICHE_FILTRO_MARGINI")
                TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_MOVIMENTI = reader.Item("STATISTICHE_FILTRO_MOVIMENTI")
                TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO = reader.Item("STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO")
                TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_ORDINI_FRN_INTERNO = reader.Item("STATISTICHE_FILTRO_ORDINI_FRN_INTERNO")
                TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_RESI = reader.Item("STATISTICHE_FILTRO_RESI")
                TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_VENDITE = reader.Item("STATISTICHE_FILTRO_VENDITE")
                TIPOLOGIAOPERATORE.VENDITA_VENDITA_LIBERA = reader.Item("VENDITA_VENDITA_LIBERA")
                TIPOLOGIAOPERATORE.VENDITA_VENDITA_VALORE = reader.Item("VENDITA_VENDITA_VALORE")
                TIPOLOGIAOPERATORE.FORM_CHIUSURE_FISCALI = reader.Item("FORM_CHIUSURE_FISCALI")

            End While

            reader.Dispose()

        Catch ex As Exception
            Throw ex

        Finally

            ' Releases the connection on both the success and the exception path.
            GestioneDB.DestroyConnection(connessione)

        End Try

        Return TIPOLOGIAOPERATORE

    End Function

    ''' <summary>
    ''' Returns a permission structure with both strings empty and every flag False. The flags would
    ''' already be False in a freshly declared structure; the empty strings matter because they
    ''' would otherwise be Nothing. Keep this list in step with _SG_tipologiaOperatore and
    ''' GETFULL_tipologiaOperatore when a permission is added.
    ''' </summary>
    Public Function GETEMPTY_tipologiaOperatore() As _SG_tipologiaOperatore

        ' A structure variable needs no New; it starts with default field values that the
        ' assignments below then set explicitly.
        Dim TIPOLOGIAOPERATORE As _SG_tipologiaOperatore
        Try
            TIPOLOGIAOPERATORE.codice = ""
            TIPOLOGIAOPERATORE.denominazione = ""

            TIPOLOGIAOPERATORE.MAIN_ANAGRAFICHE = False
            TIPOLOGIAOPERATORE.MAIN_VENDITA = False
            TIPOLOGIAOPERATORE.MAIN_DOCUMENTI = False

            TIPOLOGIAOPERATORE.TASTO_REGISTRATORI = False
            TIPOLOGIAOPERATORE.TASTO_ARTICOLI = False
            TIPOLOGIAOPERATORE.TASTO_CODICEABARRE = False
            TIPOLOGIAOPERATORE.TASTO_CONFEZIONI = False
            TIPOLOGIAOPERATORE.TASTO_GIACENZE = False

            TIPOLOGIAOPERATORE.TASTO_MARCHE = False
            TIPOLOGIAOPERATORE.TASTO_MULTIFORNITORI = False
            TIPOLOGIAOPERATORE.TASTO_MULTILISTINI = False

            TIPOLOGIAOPERATORE.TASTO_BANCHE = False
            TIPOLOGIAOPERATORE.TASTO_CATEGORIE = False
            TIPOLOGIAOPERATORE.TASTO_VALUTE = False

            TIPOLOGIAOPERATORE.TASTO_GRUPPI = False
            TIPOLOGIAOPERATORE.TASTO_GRUPPITOUCH = False
            TIPOLOGIAOPERATORE.TASTO_TIPIDIPAGAMENTO = False
            TIPOLOGIAOPERATORE.TASTO_SETTORI = False

            TIPOLOGIAOPERATORE.TASTO_ORDINI = False
            TIPOLOGIAOPERATORE.TASTO_ORDINI_RICEVUTI = False

            TIPOLOGIAOPERATORE.TASTO_FORNITORI = False

            TIPOLOGIAOPERATORE.TASTO_CLIENTI = False
            TIPOLOGIAOPERATORE.TASTO_TIPOLOGIECLIENTI = False

            TIPOLOGIAOPERATORE.TASTO_OPERATORI = False
            TIPOLOGIAOPERATORE.TASTO_TIPOLOGIEOPERATORI = False

            TIPOLOGIAOPERATORE.TASTO_VETTORI = False

            TIPOLOGIAOPERATORE.TASTO_EMITTENTIBUONIPASTO = False
            TIPOLOGIAOPERATORE.TASTO_DISTRIBUTORIEDICOLA = False
            TIPOLOGIAOPERATORE.TASTO_CARDS = False
            TIPOLOGIAOPERATORE.TASTO_TURNI = False

            TIPOLOGIAOPERATORE.TASTO_ARTICOLIFORNITORI = False

            TIPOLOGIAOPERATORE.TASTO_SITUAZIONEARTICOLI = False

            TIPOLOGIAOPERATORE.TASTO_DOCUMENTIFISCALI = False
            TIPOLOGIAOPERATORE.TASTO_BARCODES = False
            TIPOLOGIAOPERATORE.TASTO_FATTUREDIFFERITE = False

            TIPOLOGIAOPERATORE.VENDITA_CAMBIOTURNO = False
            TIPOLOGIAOPERATORE.VENDITA_SCONTO = False
            TIPOLOGIAOPERATORE.VENDITA_VENDITAACLIENTI = False
            TIPOLOGIAOPERATORE.VENDITA_OPERATORIINVENDITA = False
            TIPOLOGIAOPERATORE.VENDITA_RESTO = False
            TIPOLOGIAOPERATORE.VENDITA_ESENTI = False

            TIPOLOGIAOPERATORE.ARTICOLI_PREZZOACQUISTO = False
            TIPOLOGIAOPERATORE.ARTICOLI_PREZZOVENDITA = False
            TIPOLOGIAOPERATORE.ARTICOLI_UNITAMISURE = False
            TIPOLOGIAOPERATORE.ARTICOLI_PARAMETRIRIORDINO = False
            TIPOLOGIAOPERATORE.ARTICOLI_QTAARTICOLO = False
            TIPOLOGIAOPERATORE.ARTICOLI_INSERISCI = False
            TIPOLOGIAOPERATORE.ARTICOLI_ELIMINA = False
            TIPOLOGIAOPERATORE.ORDINI_TABCOMPILAZIONE = False
            TIPOLOGIAOPERATORE.ORDINI_TABRICEZIONE = False
            TIPOLOGIAOPERATORE.ORDINI_TABEVASI = False
            TIPOLOGIAOPERATORE.ORDINI_TABDASALDARE = False
            TIPOLOGIAOPERATORE.ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI = False
            TIPOLOGIAOPERATORE.ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI = False
            TIPOLOGIAOPERATORE.ORDINI_TABEVASI_INSERIMENTOARTICOLI = False
            TIPOLOGIAOPERATORE.ORDINI_TABDASALDARE_INSERIMENTOARTICOLI = False
            TIPOLOGIAOPERATORE.VENDITA_BLOCCATOUCH = False
            TIPOLOGIAOPERATORE.TASTO_EDICOLA = False
            TIPOLOGIAOPERATORE.TASTO_PHOTOEURO3 = False
            TIPOLOGIAOPERATORE.TASTO_BACKUP = False
            TIPOLOGIAOPERATORE.TASTO_ESPORTAZIONESIGLA = False
            TIPOLOGIAOPERATORE.TASTO_STATISTICHE = False
            TIPOLOGIAOPERATORE.TASTO_STAMPE = False
            TIPOLOGIAOPERATORE.TASTO_FATTURAZIONEBUONIPASTO = False
            TIPOLOGIAOPERATORE.TASTO_ORDINIINTERNI = False
            TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_FATTURE_EMESSE = False
            TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_FIDELITY = False
            TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_GIACENZE = False
            TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_LETTORE_BIOMETRICO = False
            TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_MARGINI = False
            TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_MOVIMENTI = False
            TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO = False
            TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_ORDINI_FRN_INTERNO = False
            TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_RESI = False
            TIPOLOGIAOPERATORE.STATISTICHE_FILTRO_VENDITE = False
            TIPOLOGIAOPERATORE.VENDITA_VENDITA_LIBERA = False
            TIPOLOGIAOPERATORE.VENDITA_VENDITA_VALORE = False
            TIPOLOGIAOPERATORE.FORM_CHIUSURE_FISCALI = False
        Catch ex As Exception
            Throw ex
        End Try

        Return TIPOLOGIAOPERATORE

    End Function

    ''' <summary>
    ''' Loads the per-operator, per-station flags into the caller's structure. Imp is ByRef because
    ''' _SG_impostazioniOperatorePostazione is a value type, and only its seven flags are written;
    ''' codOperatore and codPostazione are left as passed. With no row Imp is unchanged, with
    ''' several rows the last wins. The lookup uses _VG_UTENTE_codice, so a login must have set it
    ''' first.
    ''' </summary>
    Public Sub GETImpostazioniUtentePostazione(ByRef Imp As _SG_impostazioniOperatorePostazione)

        Dim connessione As New SqlClient.SqlConnection
        Dim reader As SqlClient.SqlDataReader = Nothing

        Try

            connessione.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            connessione.Open()

            Dim par(1) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@CODOPERATORE", _VG_UTENTE_codice, SqlDbType.NChar, 16)
            ' The station code comes from AppParameters.Postazione and is sent as a 10-character
            ' fixed-length value.
            par(1) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
            GestioneDB.FillReaderBySPInTransazione(connessione, Nothing, "SP_IMPOSTAZIONI_SELECT", par, reader)

            While reader.Read()

                ' Each column is converted implicitly to Boolean; a NULL value throws and is
                ' rethrown.
                Imp.CHECK_CNF_SEMPLIFICATA = reader.Item("CHECK_CNF_SEMPLIFICATA")
                Imp.CHECK_CNF_ORDINARIA = reader.Item("CHECK_CNF_ORDINARIA")
                Imp.CHECK_CF_SEMPLIFICATA = reader.Item("CHECK_CF_SEMPLIFICATA")
                Imp.CHECK_CF_ORDINARIA = reader.Item("CHECK_CF_ORDINARIA")
                Imp.VENDITALIBERAREPARTI_BLOCCATA = reader.Item("VENDITALIBERAREPARTI_BLOCCATA")
                Imp.VISUALIZZA_ARTICOLI_DISPLAY = reader.Item("VISUALIZZA_ARTICOLI_DISPLAY")
                Imp.VISUALIZZA_SUBTOTALE_DISPLAY = reader.Item("VISUALIZZA_SUBTOTALE_DISPLAY")

            End While

            reader.Dispose()

        Catch ex As Exception
            Throw ex

        Finally

            GestioneDB.DestroyConnection(connessione)

        End Try

    End Sub

    ''' <summary>
    ''' Sends all seven flags of Imp plus sezioneInAggiornamento to SP_IMPOSTAZIONI_UPDATE for the
    ''' logged-in operator and current station. The operator and station fields inside Imp are not
    ''' sent; the keys come from _VG_UTENTE_codice and AppParameters.Postazione, matching
    ''' GETImpostazioniUtentePostazione. Which flags the procedure stores for a given section is
    ''' decided by the procedure itself.
    ''' </summary>
    Public Sub SETImpostazioniUtentePostazione(ByVal Imp As _SG_impostazioniOperatorePostazione, ByVal sezioneInAggiornamento As Integer)

        Dim connessione As New SqlClient.SqlConnection

        Try

            connessione.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            connessione.Open()

            ' Ten parameters, indexes 0 to 9: three key values and seven Bit flags.
            Dim par(9) As SqlClient.SqlParameter

            par(0) = GestioneDB.GetPar__IN("@codOperatore", _VG_UTENTE_codice, SqlDbType.NChar, 16)
            par(1) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            par(2) = GestioneDB.GetPar__IN("@sezioneInAggiornamento", sezioneInAggiornamento, SqlDbType.Int, 0)

            par(3) = GestioneDB.GetPar__IN("@CHECK_CNF_SEMPLIFICATA", Imp.CHECK_CNF_SEMPLIFICATA, SqlDbType.Bit, 0)

            par(4) = GestioneDB.GetPar__IN("@CHECK_CNF_ORDINARIA", Imp.CHECK_CNF_ORDINARIA, SqlDbType.Bit, 0)

            par(5) = GestioneDB.GetPar__IN("@CHECK_CF_SEMPLIFICATA", Imp.CHECK_CF_SEMPLIFICATA, SqlDbType.Bit, 0)
            par(6) = GestioneDB.GetPar__IN("@CHECK_CF_ORDINARIA", Imp.CHECK_CF_ORDINARIA, SqlDbType.Bit, 0)
            par(7) = GestioneDB.GetPar__IN("@VENDITALIBERAREPARTI_BLOCCATA", Imp.VENDITALIBERAREPARTI_BLOCCATA, SqlDbType.Bit, 0)

            par(8) = GestioneDB.GetPar__IN("@VISUALIZZA_ARTICOLI_DISPLAY", Imp.VISUALIZZA_ARTICOLI_DISPLAY, SqlDbType.Bit, 0)
            par(9) = GestioneDB.GetPar__IN("@VISUALIZZA_SUBTOTALE_DISPLAY", Imp.VISUALIZZA_SUBTOTALE_DISPLAY, SqlDbType.Bit, 0)

            GestioneDB.EseguiSPInTransazione(connessione, Nothing, "SP_IMPOSTAZIONI_UPDATE", par, 0)

        Catch ex As Exception
            Throw ex

        Finally

            GestioneDB.DestroyConnection(connessione)

        End Try

    End Sub

    ''' <summary>
    ''' Value type carrying the per-operator, per-station flags; GETImpostazioniUtentePostazione
    ''' fills it and SETImpostazioniUtentePostazione sends it back whole.
    ''' </summary>
    Public Structure _SG_impostazioniOperatorePostazione

        Public codOperatore As String
        Public codPostazione As String

        Public CHECK_CNF_SEMPLIFICATA As Boolean
        Public CHECK_CNF_ORDINARIA As Boolean
        Public CHECK_CF_SEMPLIFICATA As Boolean
        Public CHECK_CF_ORDINARIA As Boolean
        Public VENDITALIBERAREPARTI_BLOCCATA As Boolean
        Public VISUALIZZA_ARTICOLI_DISPLAY As Boolean
        Public VISUALIZZA_SUBTOTALE_DISPLAY As Boolean

    End Structure

    ''' <summary>
    ''' Permission set for an operator type: two strings and one Boolean per permission. After login
    ''' a copy sits in _VG_UTENTE_permessi; being a structure, assignment copies every field, so
    ''' changing a copy does not alter the session value.
    ''' </summary>
    Public Structure _SG_tipologiaOperatore

        ' PERMESSI UTENTE       ----------------------------------------------------------------------------------------------


        Public codice As String

        Public denominazione As String

        'MAIN

        Public MAIN_ANAGRAFICHE As Boolean
        Public MAIN_VENDITA As Boolean
        Public MAIN_DOCUMENTI As Boolean

        ' REGISTRATORI DI CASSA
        Public TASTO_REGISTRATORI As Boolean

        ' ARTICOLI
        Public TASTO_ARTICOLI As Boolean
        Public TASTO_CODICEABARRE As Boolean
        Public TASTO_CONFEZIONI As Boolean
        Public TASTO_GIACENZE As Boolean

        Public TASTO_MARCHE As Boolean
        Public TASTO_MULTIFORNITORI As Boolean
        Public TASTO_MULTILISTINI As Boolean

        Public TASTO_BANCHE As Boolean
        Public TASTO_CATEGORIE As Boolean
        Public TASTO_VALUTE As Boolean

        Public TASTO_GRUPPI As Boolean
        Public TASTO_GRUPPITOUCH As Boolean
        Public TASTO_TIPIDIPAGAMENTO As Boolean
        Public TASTO_SETTORI As Boolean

        ' ORDINI
        Public TASTO_ORDINI As Boolean
        Public TASTO_ORDINI_RICEVUTI As Boolean

        ' FORNITORI
        Public TASTO_FORNITORI As Boolean

        ' CLIENTI
        Public TASTO_CLIENTI As Boolean
        Public TASTO_TIPOLOGIECLIENTI As Boolean

        ' OPERATORI
        Public TASTO_OPERATORI As Boolean
        Public TASTO_TIPOLOGIEOPERATORI As Boolean

        ' VETTORI
        Public TASTO_VETTORI As Boolean

        Public TASTO_EMITTENTIBUONIPASTO As Boolean
        Public TASTO_DISTRIBUTORIEDICOLA As Boolean
        Public TASTO_CARDS As Boolean
        Public TASTO_TURNI As Boolean

        ' ARTICOLI_FORNITORI
        Public TASTO_ARTICOLIFORNITORI As Boolean

        ' SITUAZIONE ARTICOLI
        Public TASTO_SITUAZIONEARTICOLI As Boolean

        ' DOCUMENTI
        Public TASTO_DOCUMENTIFISCALI As Boolean
        Public TASTO_BARCODES As Boolean
        Public TASTO_FATTUREDIFFERITE As Boolean


        ' OPERAZIONI

        Public VENDITA_CAMBIOTURNO As Boolean
        Public VENDITA_SCONTO As Boolean
        Public VENDITA_VENDITAACLIENTI As Boolean

        Public VENDITA_OPERATORIINVENDITA As Boolean

        Public VENDITA_RESTO As Boolean
        Public VENDITA_ESENTI As Boolean

        ' ARTICOLI

        Public ARTICOLI_PREZZOACQUISTO As Boolean
        Public ARTICOLI_PREZZOVENDITA As Boolean
        Public ARTICOLI_UNITAMISURE As Boolean
        Public ARTICOLI_PARAMETRIRIORDINO As Boolean
        Public ARTICOLI_QTAARTICOLO As Boolean
        Public ARTICOLI_INSERISCI As Boolean
        Public ARTICOLI_ELIMINA As Boolean

        'ORDINI
        Public ORDINI_TABCOMPILAZIONE As Boolean
        Public ORDINI_TABRICEZIONE As Boolean
        Public ORDINI_TABEVASI As Boolean
        Public ORDINI_TABDASALDARE As Boolean
        Public ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI As Boolean
        Public ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI As Boolean
        Public ORDINI_TABEVASI_INSERIMENTOARTICOLI As Boolean
        Public ORDINI_TABDASALDARE_INSERIMENTOARTICOLI As Boolean
        Public VENDITA_BLOCCATOUCH As Boolean
        Public TASTO_EDICOLA As Boolean
        Public TASTO_PHOTOEURO3 As Boolean
        Public TASTO_BACKUP As Boolean
        Public TASTO_ESPORTAZIONESIGLA As Boolean
        Public TASTO_STATISTICHE As Boolean
        Public TASTO_STAMPE As Boolean
        Public TASTO_FATTURAZIONEBUONIPASTO As Boolean
        Public TASTO_ORDINIINTERNI As Boolean
        Public STATISTICHE_FILTRO_FATTURE_EMESSE As Boolean
        Public STATISTICHE_FILTRO_FIDELITY As Boolean
        Public STATISTICHE_FILTRO_GIACENZE As Boolean
        Public STATISTICHE_FILTRO_LETTORE_BIOMETRICO As Boolean
        Public STATISTICHE_FILTRO_MARGINI As Boolean
        Public STATISTICHE_FILTRO_MOVIMENTI As Boolean
        Public STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO As Boolean
        Public STATISTICHE_FILTRO_ORDINI_FRN_INTERNO As Boolean
        Public STATISTICHE_FILTRO_RESI As Boolean
        Public STATISTICHE_FILTRO_VENDITE As Boolean
        Public VENDITA_VENDITA_LIBERA As Boolean
        Public VENDITA_VENDITA_VALORE As Boolean
        Public FORM_CHIUSURE_FISCALI As Boolean

    End Structure

End Module
