''' <summary>
''' Names one database, its tables and its SP_ routines as string constants, and declares the plain
''' value structures that carry records between callers. Because it is a Module, every constant and
''' structure is shared and can be named without a qualifier wherever the module's namespace is
''' visible. The structures nest: PeriodoImpegno values sit in an array inside
''' PrenotazioneAccessorio_Spiaggia, and an array of those, a Cliente_Spiaggia copy and three string
''' arrays make up Prenotazione_Spiaggia. No member runs code, so there is no call order to respect
''' and no state kept between calls.
''' </summary>
Public Module CostantiSpiaggia

    ''' <summary>
    ''' Public Const values are compiled into every assembly that references them, so editing this
    ''' or any name below reaches another project only after that project is rebuilt.
    ''' </summary>
    Public Const DATABASEPLAYA As String = "IxnedorDb"

    ''' <summary>
    ''' The NOMETABELLA constants hold table names exactly as written; since they are plain strings,
    ''' a misspelled value compiles fine and fails only when the database is reached.
    ''' </summary>
    Public Const NOMETABELLACLIENTISPIAGGIA As String = "CLIENTI"
    Public Const NOMETABELLAACCESSORISPIAGGIA As String = "ACCESSORI"
    Public Const NOMETABELLAIMPEGNISPIAGGIA As String = "IMPEGNI"
    Public Const NOMETABELLAOMBRELLONICLIENTISPIAGGIA As String = "OMBRELLONI_CLIENTI"
    Public Const NOMETABELLACABINECLIENTISPIAGGIA As String = "CABINE_CLIENTI"
    Public Const NOMETABELLASITICLIENTISPIAGGIA As String = "SITI_CLIENTI"
    Public Const NOMETABELLAACCESSORICLIENTISPIAGGIA As String = "ACCESSORI_CLIENTI"
    Public Const NOMETABELLASTAGIONISPIAGGIA As String = "STAGIONI"
    Public Const NOMETABELLAOMBRELLONISPIAGGIA As String = "OMBRELLONI"
    Public Const NOMETABELLACABINESPIAGGIA As String = "CABINE"
    Public Const NOMETABELLASITISPIAGGIA As String = "SITI"
    Public Const NOMETABELLAMAPPESPIAGGIA As String = "MAPPE"
    Public Const NOMETABELLACONVENZIONISPIAGGIA As String = "CONVENZIONI"
    Public Const NOMETABELLAMOVIMENTISPIAGGIA As String = "MOVIMENTI"

    ''' <summary>
    ''' Identifier suffixes vary between SPIAGGIA, SPIAGGE and PLAYA, and the suffix never appears
    ''' in the value, so search for the quoted string rather than the identifier when tracing where
    ''' a routine is used.
    ''' </summary>
    Public Const SPSELECTCLIENTISPIAGGIA As String = "SP_SELECT_CLIENTI"
    Public Const SPSELECTCLIENTIPLAYABYCODE As String = "SP_SELECT_FULL_CLIENTE_FROM_CODICE"
    Public Const SPSELECTPROGIDCLIENTISPIAGGIA As String = "SP_SELECT_PROGID_CLIENTI"
    Public Const SPSELECTCLIENTIPLAYABYDENOMINAZIONE As String = "SP_SELECT_FULL_CLIENTE_FROM_DENOMINAZIONE"
    Public Const SPSELECTCOMUNIPLAYA As String = "SP_SELECT_COMUNE"
    Public Const SPSELECTCONVENZIONIPLAYA As String = "SP_SELECT_CONVENZIONE"


    Public Const SPSELECTPROGIDACCESSORISPIAGGIA As String = "SP_SELECT_PROGID_ACCESSORI"
    Public Const SPSELECTACCESSORISPIAGGIA As String = "SP_SELECT_ACCESSORI"
    Public Const SPSELECTACCESSORIPLAYABYCODE As String = "SP_SELECT_FULL_ACCESSORIO_FROM_CODICE"
    Public Const SPSELECTPROGIDSTAGIONISPIAGGIA As String = "SP_SELECT_PROGID_STAGIONI"
    Public Const SPSELECTSTAGIONISPIAGGIA As String = "SP_SELECT_STAGIONI"
    Public Const SPSELECTSTAGIONIPLAYABYCODE As String = "SP_SELECT_FULL_STAGIONE_FROM_CODICE"
    Public Const SPSELECTPROGIDIMPEGNISPIAGGIA As String = "SP_SELECT_PROGID_IMPEGNI"

    Public Const SPSELECTOMBRELLONISPIAGGIA As String = "SP_SELECT_OMBRELLONI"
    Public Const SPSELECTCABINESPIAGGIA As String = "SP_SELECT_CABINE"
    Public Const SPSELECTSITISPIAGGIA As String = "SP_SELECT_SITI"
    Public Const SPSELECTOMBRELLONIPLAYABYCODE As String = "SP_SELECT_FULL_OMBRELLONE_FROM_CODICE"
    Public Const SPSELECTCABINEPLAYABYCODE As String = "SP_SELECT_FULL_CABINA_FROM_CODICE"
    Public Const SPSELECTSITIPLAYABYCODE As String = "SP_SELECT_FULL_SITO_FROM_CODICE"

    Public Const SPSELECTPROGIDOMBRELLONISPIAGGIA As String = "SP_SELECT_PROGID_OMBRELLONI"
    Public Const SPSELECTPROGIDCABINESPIAGGIA As String = "SP_SELECT_PROGID_CABINE"
    Public Const SPSELECTPROGIDSITISPIAGGIA As String = "SP_SELECT_PROGID_SITI"

    Public Const SPSELECTIMPEGNISPIAGGIA As String = "SP_SELECT_IMPEGNI"
    Public Const SPSELECTIMPEGNIPLAYABYCODE As String = "SP_SELECT_FULL_IMPEGNO_FROM_CODICE"
    Public Const SPSELECTCODACCESSORIBYCODIMPEGNOSPIAGGIA As String = "SP_SELECT_CODACCESSORI_BY_CODIMPEGNO"
    ''' <summary>
    ''' Only the quoted value has to match the database object; the identifier is the same text with
    ''' the underscores removed and can be renamed without touching the database.
    ''' </summary>
    Public Const SPSELECTFULLPRENOTAZIONEACCESSORIOBYCODEACCESSORIOCODEIMPEGNO As String = "SP_SELECT_FULL_PRENOTAZIONE_ACCESSORIO_BY_CODEACCESSORIO_CODEIMPEGNO"
    Public Const SPSELECTFULLPERIODIPRENOTAZIONEACCESSORIOBYCODEACCESSORIOCODEIMPEGNO As String = "SP_SELECT_FULL_PERIODI_PRENOTAZIONE_ACCESSORIO_BY_CODEACCESSORIO_CODEIMPEGNO"

    Public Const SPSELECTCODOMBRELLONIBYCODIMPEGNOSPIAGGIA As String = "SP_SELECT_CODOMBRELLONI_BY_CODIMPEGNO"
    Public Const SPSELECTCODCABINEBYCODIMPEGNOSPIAGGIA As String = "SP_SELECT_CODCABINE_BY_CODIMPEGNO"
    Public Const SPSELECTCODSITIBYCODIMPEGNOSPIAGGIA As String = "SP_SELECT_CODSITI_BY_CODIMPEGNO"

    Public Const SPSELECTFULLACCESSORIPLAYA As String = "SP_SELECT_FULL_ACCESSORI"

    Public Const SPSELECTCONVENZIONIPLAYABYCODE As String = "SP_SELECT_FULL_CONVENZIONE"
    Public Const SPSELECTPROGIDCONVENZIONISPIAGGIA As String = "SP_SELECT_PROGID_CONVENZIONI"
    Public Const SPSELECTCONVENZIONIWITHOUTDEFAULTPLAYA As String = "SP_SELECT_CONVENZIONI_WITHOUT_DEFAULT"
    Public Const SPSELECTDESCCONVENZIONEDEFAULTSPIAGGIA As String = "SP_SELECT_DESC_CONVENZIONE_DEFAULT"

    Public Const SPSELECTDATICONTOBYCODIMPEGNOSPIAGGIA As String = "SP_SELECT_DATI_CONTO_BYCODIMPEGNO"

    Public Const SPSELECTPROGIDMOVIMENTISPIAGGIA As String = "SP_SELECT_PROGID_MOVIMENTI"
    Public Const SPSELECTCONVENZIONEPLAYABYCODECLIENTE As String = "SP_SELECT_FULL_CONVENZIONE_BYCODECLIENTE"

    ''' <summary>
    ''' Several base tables get a pair of names here, an SP_INSERT_ routine and an
    ''' SP_INSERT_CONTATORE_ routine; nothing in this module ties the two together or fixes which
    ''' one a caller runs first.
    ''' </summary>
    Public Const SPINSERTCLIENTISPIAGGIA As String = "SP_INSERT_CLIENTI"
    Public Const SPINSERTCONTATORECLIENTISPIAGGE As String = "SP_INSERT_CONTATORE_CLIENTI"

    Public Const SPINSERTACCESSORISPIAGGIA As String = "SP_INSERT_ACCESSORI"
    Public Const SPINSERTCONTATOREACCESSORISPIAGGE As String = "SP_INSERT_CONTATORE_ACCESSORI"

    Public Const SPINSERTIMPEGNISPIAGGIA As String = "SP_INSERT_IMPEGNI"
    Public Const SPINSERTCONTATOREIMPEGNISPIAGGE As String = "SP_INSERT_CONTATORE_IMPEGNI"

    ''' <summary>
    ''' The four _CLIENTI inserts have no CONTATORE companion, unlike the base-table inserts around
    ''' them.
    ''' </summary>
    Public Const SPINSERTOMBRELLONICLIENTISPIAGGIA As String = "SP_INSERT_OMBRELLONI_CLIENTI"
    Public Const SPINSERTCABINECLIENTISPIAGGIA As String = "SP_INSERT_CABINE_CLIENTI"
    Public Const SPINSERTSITICLIENTISPIAGGIA As String = "SP_INSERT_SITI_CLIENTI"
    Public Const SPINSERTACCESSORICLIENTISPIAGGIA As String = "SP_INSERT_ACCESSORI_CLIENTI"

    Public Const SPINSERTSTAGIONISPIAGGIA As String = "SP_INSERT_STAGIONI"
    Public Const SPINSERTCONTATORESTAGIONISPIAGGE As String = "SP_INSERT_CONTATORE_STAGIONI"

    Public Const SPINSERTOMBRELLONISPIAGGIA As String = "SP_INSERT_OMBRELLONI"
    Public Const SPINSERTCONTATOREOMBRELLONISPIAGGE As String = "SP_INSERT_CONTATORE_OMBRELLONI"
    Public Const SPINSERTCABINESPIAGGIA As String = "SP_INSERT_CABINE"
    Public Const SPINSERTCONTATORECABINESPIAGGE As String = "SP_INSERT_CONTATORE_CABINE"
    Public Const SPINSERTSITISPIAGGIA As String = "SP_INSERT_SITI"
    Public Const SPINSERTCONTATORESITISPIAGGE As String = "SP_INSERT_CONTATORE_SITI"

    Public Const SPINSERTCONVENZIONISPIAGGIA As String = "SP_INSERT_CONVENZIONI"
    Public Const SPINSERTCONTATORECONVENZIONISPIAGGE As String = "SP_INSERT_CONTATORE_CONVENZIONI"

    Public Const SPINSERTMOVIMENTISPIAGGIA As String = "SP_INSERT_MOVIMENTI"
    Public Const SPINSERTCONTATOREMOVIMENTISPIAGGE As String = "SP_INSERT_CONTATORE_MOVIMENTI"

    ''' <summary>
    ''' Updates and deletes have no CONTATORE names; a routine needed for another table must first
    ''' be given its own constant here before callers can name it.
    ''' </summary>
    Public Const SPUPDATECLIENTISPIAGGE As String = "SP_UPDATE_CLIENTI"
    Public Const SPUPDATEACCESSORISPIAGGE As String = "SP_UPDATE_ACCESSORI"
    Public Const SPUPDATESTAGIONISPIAGGE As String = "SP_UPDATE_STAGIONI"
    Public Const SPUPDATEOMBRELLONISPIAGGE As String = "SP_UPDATE_OMBRELLONI"
    Public Const SPUPDATECABINESPIAGGE As String = "SP_UPDATE_CABINE"
    Public Const SPUPDATESITISPIAGGE As String = "SP_UPDATE_SITI"
    Public Const SPUPDATEIMPEGNISPIAGGIA As String = "SP_UPDATE_IMPEGNI"
    Public Const SPUPDATEOMBRELLONICLIENTISPIAGGIA As String = "SP_UPDATE_OMBRELLONI_CLIENTI"
    Public Const SPUPDATECABINECLIENTISPIAGGIA As String = "SP_UPDATE_CABINE_CLIENTI"
    Public Const SPUPDATEACCESSORICLIENTISPIAGGIA As String = "SP_UPDATE_ACCESSORI_CLIENTI"
    Public Const SPUPDATECONVENZIONISPIAGGE As String = "SP_UPDATE_CONVENZIONI"

    Public Const SPDELETECLIENTISPIAGGIA As String = "SP_DELETE_CLIENTI"
    Public Const SPDELETEACCESSORISPIAGGIA As String = "SP_DELETE_ACCESSORI"
    Public Const SPDELETESTAGIONISPIAGGIA As String = "SP_DELETE_STAGIONI"
    Public Const SPDELETEACCESSORICLIENTISPIAGGIA As String = "SP_DELETE_ACCESSORI_CLIENTI"
    Public Const SPDELETECABINECLIENTISPIAGGIA As String = "SP_DELETE_CABINE_CLIENTI"
    Public Const SPDELETEOMBRELLONICLIENTISPIAGGIA As String = "SP_DELETE_OMBRELLONI_CLIENTI"
    Public Const SPDELETEOMBRELLONISPIAGGIA As String = "SP_DELETE_OMBRELLONI"
    Public Const SPDELETECABINESPIAGGIA As String = "SP_DELETE_CABINE"
    Public Const SPDELETESITISPIAGGIA As String = "SP_DELETE_SITI"
    Public Const SPDELETEIMPEGNISPIAGGIA As String = "SP_DELETE_IMPEGNI"
    Public Const SPDELETECONVENZIONISPIAGGIA As String = "SP_DELETE_CONVENZIONI"
    Public Const SPDELETESITICLIENTISPIAGGIA As String = "SP_DELETE_SITI_CLIENTI"

    Public Const SPGETCODCLIENTEBYCODIMPEGNOSPIAGGIA As String = "SP_GET_CODCLIENTE_BY_CODIMPEGNO"

    Public Const SPGETCODOMBRELLONEBYNUMERO As String = "SP_GET_CODOMBRELLONE_BYNUMERO"
    Public Const SPGETCODCABINABYNUMERO As String = "SP_GET_CODCABINA_BYNUMERO"
    Public Const SPGETCODSITOBYNUMERO As String = "SP_GET_CODSITO_BYNUMERO"

    Public Const SPGETIMPEGNOOMBRELLONEINDATA As String = "SP_GET_IMPEGNO_OMBRELLONE_IN_DATA"
    Public Const SPGETIMPEGNOCABINAINDATA As String = "SP_GET_IMPEGNO_CABINA_IN_DATA"
    Public Const SPGETIMPEGNOSITOINDATA As String = "SP_GET_IMPEGNO_SITO_IN_DATA"

    Public Const SPGETSITUAZIONEOGGETTOQUATTROMESISUCCESSIVI As String = "SP_GET_SITUAZIONE_OGGETTO_QUATTRO_MESI_SUCCESSIVI"
    Public Const SPSETOCCUPATIINDATA As String = "SP_SET_OCCUPATI_IN_DATA"

    Public Const SPGETDATIBIGLIETTOSPIAGGIA As String = "SP_GET_DATI_BIGLIETTO"
    Public Const SPINSERTINGRESSISPIAGGIA As String = "SP_INSERT_INGRESSI"

    Public Const SPGETACCONTOBYCODIMPEGNOSPIAGGIA As String = "SP_GET_ACCONTO_BYCODIMPEGNO"
    Public Const SPSETACCONTOBYCODIMPEGNOSPIAGGIA As String = "SP_SET_ACCONTO_BYCODIMPEGNO"

    Public Const SPSELECTOGGETTIMAPPASPIAGGIA As String = "SP_SELECT_OGGETTI_MAPPA"
    Public Const SPINSERTOGGETTIMAPPASPIAGGIA As String = "SP_INSERT_OGGETTI_MAPPA"
    Public Const SPDELETEOGGETTIMAPPASPIAGGIA As String = "SP_DELETE_OGGETTI_MAPPA"

    Public Const SPSELECTSETTORIFILASPIAGGIA As String = "SP_SELECT_SETTORI_FILA"
    Public Const SPUPDATESETTOREFILASPIAGGIA As String = "SP_UPDATE_SETTORE_FILA"

    Public Const SPGETPOSOMBRELLONEBYCODICESPIAGGIA As String = "SP_GET_POS_OMBRELLONE_BYCODICE"
    Public Const SPGETPOSCABINABYCODICESPIAGGIA As String = "SP_GET_POS_CABINA_BYCODICE"
    Public Const SPGETPOSSITOBYCODICESPIAGGIA As String = "SP_GET_POS_SITO_BYCODICE"

    Public Const SPGETINTESTAZIONISPIAGGIA As String = "SP_GET_INTESTAZIONI_SPIAGGIA"
    Public Const SPUPDATEINTESTAZIONISPIAGGIA As String = "SP_UPDATE_INTESTAZIONI_SPIAGGIA"

    ''' <summary>
    ''' Structures are value types: assigning one copies every field, so a change made to the copy
    ''' never reaches the original. Nothing keeps Datainizio before Datafine, and a Date field that
    ''' is never set holds Date.MinValue.
    ''' </summary>
    Public Structure Stagione_Spiaggia
        Public Codice As String
        Public Descrizione As String
        Public Datainizio As Date
        Public Datafine As Date
        Public Note As String
    End Structure

    ''' <summary>
    ''' All five amounts are Decimal, so base-ten fractions stay exact; for example 0.1 + 0.2 gives
    ''' exactly 0.3, where Double would give a value slightly above it.
    ''' </summary>
    Public Structure Convenzione_Spiaggia
        Public Codice As String
        Public Descrizione As String
        Public Note As String
        Public Sconto As Decimal
        Public AliquotaSconto As Decimal
        Public Maggiorazione As Decimal
        Public AliquotaMaggiorazione As Decimal
        Public Pacchetto As Decimal
    End Structure

    ''' <summary>
    ''' Every field is a String, and an unset one is Nothing rather than an empty string, so callers
    ''' reading a fresh instance must allow for Nothing.
    ''' </summary>
    Public Structure Cliente_Spiaggia
        Public Codice As String
        Public Nome As String
        Public Cognome As String
        Public Ragsoc As String
        Public Codfisc As String
        Public Piva As String
        Public Via As String
        ''' <summary>
        ''' Numero is a String here, unlike the Integer Numero of the three structures below, so
        ''' values with letters or leading zeros such as "07" or "12B" keep their exact text.
        ''' </summary>
        Public Numero As String
        Public Comune As String
        Public Telefono As String
        ''' <summary>
        ''' Convenzione is held as a String, not as a Convenzione_Spiaggia, so a client carries only
        ''' that text and none of the agreement's amounts.
        ''' </summary>
        Public Convenzione As String
        Public Note As String
        Public Cellulare As String
        Public Cellulare2 As String
        Public Documento As String
    End Structure

    ''' <summary>
    ''' Codice and campoCodice are two independent strings; setting one never fills in the other.
    ''' </summary>
    Public Structure Accessorio_Spiaggia
        Public Codice As String
        Public Descrizione As String
        Public Sottodescrizione As String
        Public campoCodice As String
        Public Immagine As String
    End Structure

    ''' <summary>
    ''' Ombrellone_Spiaggia, Cabina_Spiaggia and Sito_Spiaggia share an identical field layout but
    ''' are distinct types, so a value of one cannot be assigned to another without copying field by
    ''' field.
    ''' </summary>
    Public Structure Ombrellone_Spiaggia
        Public Codice As String
        Public Descrizione As String
        ''' <summary>
        ''' An unset Numero is 0, which cannot be told apart from an explicit 0.
        ''' </summary>
        Public Numero As Integer
        Public Note As String
    End Structure

    Public Structure Cabina_Spiaggia
        Public Codice As String
        Public Descrizione As String
        Public Numero As Integer
        Public Note As String
    End Structure

    Public Structure Sito_Spiaggia
        Public Codice As String
        Public Descrizione As String
        Public Numero As Integer
        Public Note As String
    End Structure

    ''' <summary>
    ''' The date and times are split into separate Integer fields with no range check, so a Mese of
    ''' 13 or a DalleOre of 25 is stored as given and only fails when some code builds a DateTime
    ''' from it, for instance New DateTime(Anno, Mese, Giorno) throwing ArgumentOutOfRangeException.
    ''' </summary>
    Public Structure PeriodoImpegno
        Public QuantitaPerIlPeriodo As Integer
        Public Anno As Integer
        Public Mese As Integer
        Public Giorno As Integer
        Public DalleOre As Integer
        Public DalleMinuti As Integer
        Public AlleOre As Integer
        Public AlleMinuti As Integer
    End Structure

    ''' <summary>
    ''' Immagine here is a separate string from Accessorio_Spiaggia.Immagine; changing one never
    ''' changes the other.
    ''' </summary>
    Public Structure PrenotazioneAccessorio_Spiaggia
        Public CodiceAccessorio As String
        Public Immagine As String
        Public CodiceCliente As String
        Public GiornoPrenotazione As DateTime
        Public Quantita As Integer
        ''' <summary>
        ''' The array is Nothing until allocated, and copying the structure copies only the array
        ''' reference, so two copies share the same periods; ReDim PeriodiImpegno(2) gives three
        ''' elements, indices 0 to 2, with every field 0.
        ''' </summary>
        Public PeriodiImpegno() As PeriodoImpegno
    End Structure

    ''' <summary>
    ''' Assigning a Prenotazione_Spiaggia copies Cliente field by field but shares all four arrays
    ''' with the source, so editing an array element through one copy is visible through the other.
    ''' </summary>
    Public Structure Prenotazione_Spiaggia
        Public Codice As String
        Public Descrizione As String
        Public Cliente As Cliente_Spiaggia
        ''' <summary>
        ''' Ombrelloni, Cabine and Siti hold plain strings, not Ombrellone_Spiaggia, Cabina_Spiaggia
        ''' or Sito_Spiaggia values, and each is Nothing until a caller allocates it.
        ''' </summary>
        Public Ombrelloni() As String
        Public Cabine() As String
        Public Siti() As String
        Public Accessori() As PrenotazioneAccessorio_Spiaggia
        ''' <summary>
        ''' As with Stagione_Spiaggia, nothing here requires InizioPrenotazione to fall on or before
        ''' FinePrenotazione.
        ''' </summary>
        Public InizioPrenotazione As Date
        Public FinePrenotazione As Date
        ''' <summary>
        ''' Arrivato starts False on a new instance.
        ''' </summary>
        Public Arrivato As Boolean
    End Structure
End Module
