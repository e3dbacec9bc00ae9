REM.....Specifiche dell'interfaccia generale 3
REM.....Inserimento proprietà BAUD, PARITA, DATO, STOP
REM.....Libreria 4
REM.....Aggiunta la proprietà che indica il Percorso del driver
REM.....Libreria 5
REM.....Inserimento informazioni intestazione scontrini. Variazione funzioni di chiusura fisse e variabili completamente customizzabili

''' <summary>
''' Callers reach a register driver only through these members. SET_CLASS has to come first, because
''' the shown driver reads the port, the serial settings, the display size and the receipt amounts
''' only from the values it stores.
''' </summary>
Public Interface InterfacciaGenerale

    REM.....La procedura consente di settare alcune variabili globali della classe prima dell'utilizzo dell'interfaccia
    Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, _
                  ByVal TOTALESCONTRINO As Decimal, _
                  ByVal PAGTICKET As Decimal, _
                  ByVal PAGCREDITO As Decimal, _
                  ByVal PAGCONTANTE As Decimal, _
                  ByVal RESTOTICKET As Decimal, _
                  ByVal SCONTRINOFINALE As Boolean, _
                  ByVal MISURATORE As String, _
                  ByVal NONFISCALE As Boolean, _
                  ByVal BAUD As Integer, _
                  ByVal PARITA As String, _
                  ByVal DATO As Integer, _
                  ByVal BITSTOP As Integer, _
                  ByVal PORTA As Integer, _
                  ByVal FLUSSO As Integer, _
                  ByVal PERCORSO As String, _
                  ByVal RULLO As Integer, _
                  ByVal DISPLAYSIZE As Integer, _
                  ByVal DISPLAYRIGHE As Integer, _
                  ByVal PARTITAIVA As String, _
                  ByVal CODICEFISCALE As String, _
                  ByVal TABSCOPARLANTE As DataTable, _
                  ByVal RESIDUOBP As Decimal, _
                  ByVal DESCRESIDUOBP As String)

    REM.......................................................................................................................
    REM.....Gestione della Comunicazione tramite porta seriale
    Function COM_CTRL() As Integer
    ''' <summary>
    ''' In the shown driver every OPEN member calls COM_OPEN and every CLOSE member calls COM_CLOSE,
    ''' so OPEN and CLOSE calls have to be paired.
    ''' </summary>
    Sub COM_OPEN()
    Sub COM_CLOSE()

    REM.......................................................................................................................
    REM.....Gestione fiscale e documenti non fiscali customizzabili tramite driver multiplo
    Sub FIS_OPEN()  '.....Apertura del documento fiscale
    Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True)
    ''' <summary>
    ''' Callers that omit an optional argument through this interface get the default declared here,
    ''' such as rigaMultipla True and Reparto -1.
    ''' </summary>
    Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1)
    Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer)

    REM.....La gestione dei documenti non fiscali customizzabili può essere non supportata da entambe le versioni
    Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String)
    Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True)
    Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1)
    Sub DOC_CLOSE()

    REM.......................................................................................................................
    REM.....Gestione documenti non fiscali inseriti su prestampate
    Sub NFIS_OPEN(Optional ByVal StampaIntestazione As Boolean = False)
    Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True)
    Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1)
    Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer)
    ''' <summary>
    ''' Takes no arguments. The shown driver only opens and closes the port here, which resends its
    ''' setup commands.
    ''' </summary>
    Sub NFIS_RESBP()

    REM.....Gestione documenti non fiscali inseriti su prestampate
    Sub NFIS_OPENDOC()
    Sub NFIS_FREEROW(ByVal stringa As String)
    Sub NFIS_CLOSEDOC()

    REM.....Gestione documenti non fiscali di tipo PROSPETTO
    Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String)
    Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True)
    Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1)
    Sub NFIS_CLOSEPROS(ByVal codaProspetto As String)

    REM.....Gestione documenti non fiscali invece di tipo COMANDA
    Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String)
    Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True)
    Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1)
    Sub NFIS_CLOSECMDA(ByVal codaComanda As String)


    REM.......................................................................................................................
    REM.....Gestione del Display
    Sub DISP_LOAD(ByVal messaggio As String)
    ''' <summary>
    ''' DISP_LOAD takes one string for the whole display, while DISP_LOAD2R takes each row
    ''' separately. In the shown driver DISP_LOAD2R fits each row to 20 characters before calling
    ''' DISP_LOAD.
    ''' </summary>
    Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String)
    Sub DISP_LOADTOTRES()

    REM.......................................................................................................................
    REM.....Gestione delle funzioni obbligatorie del registratore di cassa
    Sub FUNZ_RPTX()
    ''' <summary>
    ''' Every driver has to provide these members even where its device lacks the function. The
    ''' shown driver leaves them empty.
    ''' </summary>
    Sub FUNZ_RPTZ()
    Sub FUNZ_OPENCASS()
    Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False)

    REM.......................................................................................................................
    REM.....Gestione delle funzioni obbligatorie non implementate ma inserite per non modificare la Bios
    Function NEXT_NSCONTRINO() As String

End Interface
