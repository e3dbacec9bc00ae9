''' <summary>
''' Groups the program's shared vocabulary as nested types with no methods and no shared state:
''' enumerations that name applications, modes, document types and reports, and structures whose
''' public fields carry one record between callers. Most enumerations number their members from 0 in
''' declaration order, and several end with alias lines that give an earlier value a second name, so
''' one number can answer to many names. The structures are value types, so an assignment or a ByVal
''' argument hands over a copy of every field. The only links between these types are
''' DatiReportDocumentoGenerico.TipoOrdine, typed TypeOrdine, and
''' ArticoloCompostoPadre.articoliFigli, an array of ArticoloCompostoFiglio.
''' </summary>
Public Class Values

#Region "Enums"
    ''' <summary>
    ''' Retail is 0, so an unset field of this type reads Retail, never Ixnedor.
    ''' </summary>
    Public Enum Applicativo
        Retail
        ''' <summary>
        ''' Counting on from Retail, Ixnedor is 1 and ECR is 2. Because no member sets its own
        ''' number, each name's value depends only on its position in this list.
        ''' </summary>
        Ixnedor
        ECR
        ' nomi usati dai chiamanti
        A186_FatturazioneAutomatica
        ACCESSO
        All
        Archimede
        BagnoOmbrelli
        Basista
        BoTouch
        CL_I
        CRM
        CRMRetail
        Centrale
        DOCUMENTALE
        ElectronicJournal
        HeadQuarter
        INTEPROD
        LibPos
        Locale
        MAPPATOUCH
        Magazzino
        Master
        ModuloCassa
        Movimenti
        NORMALE
        PalmareConsole
        RIS
        RetialWincor
        SCONTRINO
        STR_connectionRetail
        Spiaggia
        SpiaggiaRetail
        TorreCentrale
        Touch
        CentroServizi
        ConsoleIxnedor
        DECISIONALE
        LaFamigliaDB
        LibOrdini
        MagentoBE
        NEGOZIO
        OrdinoImmediato
        ResVenIxnedor
        SHARED_RETAIL
        Server
        Web
        ' the Retail program under the names its back-office forms use (Z010 styles its grid for
        ' Retail); last, so that no other member's value moves
        GESTIONALE = Retail
        Videoscript = Retail
        WinRetail = Retail
        ' ... and under the names its forms hand the general search Z010 (its procedure list is
        ' PuntoCassa's, its connection and grid Retail's)
        ADMIN = Retail
        BO = Retail
        DBPrincipale = Retail
        ''' <summary>
        ''' The brackets escape the keyword Default. The member's name is Default, without brackets,
        ''' in Enum.GetNames, Enum.ToString and Enum.Parse.
        ''' </summary>
        [Default] = Retail
        Main = Retail
        PuntoCassa = Retail
        TURISMO = Retail
        GestionePalmare = Retail
        ORDINI = Retail
        ''' <summary>
        ''' A Dictionary keyed by Applicativo sees all fourteen zero-valued names as one key. Adding
        ''' BACKOFFICE and then Retail with Add throws ArgumentException for a duplicate key.
        ''' </summary>
        BACKOFFICE = Retail
    End Enum

    ''' <summary>
    ''' Modes of _VG_errMode (//errMode in Impostazioni.xml), passed to TraceErr as debugMode:
    ''' 0 gives only the message, 144 also the type, date and position of the error.
    ''' </summary>
    Public Enum ErrorMode
        ''' <summary>
        ''' The values are written out, so they keep matching the numbers held in the settings file
        ''' whatever order the members are in. A number read from the file that is neither 0 nor 144
        ''' still converts to ErrorMode with CType, without an error, and then matches neither
        ''' member.
        ''' </summary>
        ProductionMode = 0
        DEBUG = 144
    End Enum

    ''' <summary>
    ''' Members are numbered implicitly: Insert 0, Delete 1, Update 2, Query 3 and Total 4, then the
    ''' callers' names from All at 5 up to Show at 53. A Modality field or variable that is never
    ''' set therefore reads Insert.
    ''' </summary>
    Public Enum Modality
        Insert
        Delete
        Update
        Query
        Total
        ' nomi usati dai chiamanti
        All
        CancellazioneRecord
        CancellazioneVendita
        DETAIL
        ESCIDOPOAVERFATTOOPERAZIONE
        E_DEL
        E_INS
        E_MOD
        E_SEL
        E_SELINS
        GESTIONEFULL
        GHOST
        InserimentoNuovoCassiere
        InserimentoRecord
        InserimentoRespoSicurezza
        InserimentoVendita
        InserisciStd
        ModificaRespoSicurezza
        ModificaStd
        ModificaVendita
        NOGENERAZIONEMOVIMENTI
        NOGENERAZIONEMOVIMENTI_NOCARRELLO
        PAGAMENTOELASCIATORNANELOSTATOCUISEIENTRATO
        PrimoInserimento
        READY_TO_INSERT
        READY_TO_UPDATE
        RECORD_NOTVALID
        Ricerca
        S903_MODE_READONLY
        Search
        UPD
        UPDINS
        View
        ZERO
        ''' <summary>
        ''' Visual Basic names are not case sensitive, so a new member that differs from an existing
        ''' one only in case, such as Add beside add, will not compile. Enum.Parse, by contrast,
        ''' matches case exactly unless it is told to ignore case.
        ''' </summary>
        add
        agg
        answer
        cta
        del
        ins
        nessuna
        remove
        search_answer
        vis
        ''' <summary>
        ''' The brackets escape the Mod operator keyword. The name seen by Enum.ToString and
        ''' Enum.Parse is MOD.
        ''' </summary>
        [MOD]
        NAVIGATION
        NEW_OBJECT
        SINC
        Show
    End Enum

    ''' <summary>
    ''' General is 0, so an unset ModalityQuery reads General. The form names run from ArticoloForm
    ''' at 1 to Spiaggia_ClientiPrenotazioni at 27.
    ''' </summary>
    Public Enum ModalityQuery
        General
        ArticoloForm
        ConfezioneForm
        GiacenzeForm
        BancheForm
        FornitoriForm
        ListiniForm
        OrdiniForm
        ArticoliTouch
        GruppiTouch
        OrdineRicevutoForm
        StatisticheForm
        DocumentisticaForm
        BarCodesForm
        FatturaDifferitaForm
        EmittentiBuoniPastoForm
        FatturazioneBuoniPastoForm
        AnaDepositiForm
        CreazioneOrdiniInterniForm
        BackupForm
        StampeForm
        AnaArticoliEdicolaForm
        ArticoliFornitori
        CopiaArticolo
        StampaFidelity
        VenditaLiberaReparti
        ArticoliComposti
        Spiaggia_ClientiPrenotazioni
        ' nomi usati dai chiamanti
        ACQUISTALBUM
        ARTICOLI_IN_LISTINO
        Anagrafica
        AnagraficaEdicola
        Confezioni
        DIRECT_QUERY
        DataDocumentoNumeroDocumento
        Documentistica
        FATTURAZIONE_BUONI_PASTO
        FatturazioneDifferita
        FatturazioneOrdine
        Generic
        GestioneAgenzie
        GestioneBarcode
        GestioneBuoniPasto
        GestioneClienti
        GestioneComuni
        GestioneOperatori
        GestioneOrdini
        Giacenze
        IncrementoQuantita
        LettoreCodiceAzienda
        Load
        MULTIFORNITORI_ARTICOLI
        ''' <summary>
        ''' NESSUNO, NOPARAMETER and NoQuery are three separate values, 52, 53 and 54, none of them
        ''' 0. A variable left unset holds General rather than any of these.
        ''' </summary>
        NESSUNO
        NOPARAMETER
        NoQuery
        NuoviarticolidaSyntesis
        Oggetto
        RICERCA
        RicercaDDT
        STAMPECUSTOMER_LISTINO_ARTICOLI_DA_PRENDERE_ORDINI
        STANDARD
        ShowEveryFiliale
        SingleSelection
        SpiaggiaAccessori
        SpiaggiaContatti
        SpiaggiaConvenzioni
        SpiaggiaOggetti
        SpiaggiaPrenotazioni
        SpiaggiaPrenotazioni_Contatti
        SpiaggiaStagioni
        StampaCards
        StampeStatistiche
        Starts_With
        Tutti
        VENDITA_BUONO_PASTO
        VenditaLibera
    End Enum

    ''' <summary>
    ''' Its single member, General, is 0. Every variable of this type holds General unless an
    ''' integer is cast into it.
    ''' </summary>
    Public Enum ModalityRegistratori
        General
    End Enum

    ''' <summary>
    ''' Its only member, ValuteForm, is 0, the value an unset variable of this type already holds.
    ''' </summary>
    Public Enum ModalityValutediRif
        ValuteForm
    End Enum

    ''' <summary>
    ''' The four step names are 0 to 3, InsertDocument to SelectNumDoc. The callers' names go on
    ''' with Documento 4, Import 5, NextInsert 6 and Progressivo 7.
    ''' </summary>
    Public Enum ModalityDocumentistica
        InsertDocument
        InsertContatore
        SelectProgId
        SelectNumDoc
        ' nomi usati dai chiamanti
        Documento
        Import
        NextInsert
        Progressivo
        ' the callers' names of the same steps (A130_Documentistica.Registrazione)
        Insert = Documento
        GetProgId = Progressivo
        ProgIdAdd = Import
    End Enum

    ''' <summary>
    ''' Insert 0 and Update 1 are followed by CONFEZIONI_ACQUISTO 2, TEMPORANEA 3 and effettiva 4.
    ''' This Insert belongs to its own enum, apart from Modality.Insert and
    ''' ModalityDocumentistica.Insert, and carries its own number.
    ''' </summary>
    Public Enum ModalityConfezioni
        Insert
        Update
        ' nomi usati dai chiamanti
        CONFEZIONI_ACQUISTO
        TEMPORANEA
        effettiva
        ' A027 names the same two states ADD (a temporary pack) and EDIT (a saved pack)
        ADD = TEMPORANEA
        EDIT = effettiva
    End Enum

    ''' <summary>
    ''' General is 0, ArticoloForm 1 and ArticoloFormInsert 2. They are followed by
    ''' OPEN_FROM_GESTARTICOLI 3, OPEN_FROM_GESTTRASF 4 and OPEN_VALUE_ARTICOLO 5.
    ''' </summary>
    Public Enum ModalityGiacenze
        General
        ArticoloForm
        ArticoloFormInsert
        ' nomi usati dai chiamanti
        OPEN_FROM_GESTARTICOLI
        OPEN_FROM_GESTTRASF
        OPEN_VALUE_ARTICOLO
        ''' <summary>
        ''' inserisciART shares 3 with OPEN_FROM_GESTARTICOLI, and modificaART shares 5 with
        ''' OPEN_VALUE_ARTICOLO, so OPEN_FROM_GESTTRASF has no alias. A plain member added after
        ''' modificaART would be 6, which is free. One added between these two lines would be 4 and
        ''' collide with OPEN_FROM_GESTTRASF.
        ''' </summary>
        inserisciART = OPEN_FROM_GESTARTICOLI
        modificaART = OPEN_VALUE_ARTICOLO
    End Enum
    ''' <summary>
    ''' It has the same names and values as the first three members of ModalityGiacenze: General 0,
    ''' ArticoloForm 1, ArticoloFormInsert 2. It is a separate type, so passing a value of one as
    ''' the other needs CType under Option Strict On.
    ''' </summary>
    Public Enum ModalityParametriArticolo
        General
        ArticoloForm
        ArticoloFormInsert
    End Enum
    ''' <summary>
    ''' General is 0 and ArticoloForm is 1, so an unset value reads General.
    ''' </summary>
    Public Enum ModalityArticoliFornitori
        General
        ArticoloForm
    End Enum
    ''' <summary>
    ''' Barcode is 0 and CodArtFornitore 1. The callers' names follow: ByArticoloFornitore 2,
    ''' ByBarCode 3, COD_BARREC 4, IS_PRESENT_BARCODE_PR 5, IS_PRESENT_FORNITORE_PR 6 and
    ''' NO_CODE_NO_BARCODE_CODFORNCODSUPPLIER 7.
    ''' </summary>
    Public Enum ModalityIsPresent
        Barcode
        CodArtFornitore
        ' nomi usati dai chiamanti
        ByArticoloFornitore
        ByBarCode
        COD_BARREC
        IS_PRESENT_BARCODE_PR
        IS_PRESENT_FORNITORE_PR
        NO_CODE_NO_BARCODE_CODFORNCODSUPPLIER
        ' A027 asks under these names what its check answers under ByBarCode and ByArticoloFornitore
        USEBARCODE = ByBarCode
        USEFORNITORE = ByArticoloFornitore
    End Enum
    ''' <summary>
    ''' Gennaio is 0 and Dicembre is 11, one below the 1 to 12 that Date.Month returns. Turning a
    ''' date's month into this enum means subtracting one: month 3 becomes Marzo, which is 2.
    ''' </summary>
    Public Enum Mesi
        Gennaio
        Febbraio
        Marzo
        Aprile
        Maggio
        Giugno
        Luglio
        Agosto
        Settembre
        Ottobre
        Novembre
        Dicembre
    End Enum

    ''' <summary>
    ''' The names begin with an underscore because an identifier cannot begin with a digit, and that
    ''' underscore is part of what Enum.ToString returns, e.g. _800x600. Values follow declaration
    ''' order, not size: _1024x768 is 0 and _800x600 is 1, so a larger value does not mean a larger
    ''' resolution.
    ''' </summary>
    Public Enum Risoluzione
        _1024x768
        _800x600
        _1152x864
        _1280x960
    End Enum

    ''' <summary>
    ''' Compilazione is 0, Ricezione 1, Evasi 2 and DaSaldare 3. Every later name is an alias of one
    ''' of these, so the type holds only four distinct values.
    ''' </summary>
    Public Enum TypeOrdine
        Compilazione
        Ricezione
        Evasi
        DaSaldare
        ' nomi usati dai chiamanti: the order controls set one name, ReportViewer reads another
        NONE = Ricezione
        ORDINE = Compilazione
        ORDINE_DA_SALDARE = DaSaldare
        ORDINE_EVASO = Evasi
        ORDINE_IN_CARICO = Ricezione
        Normale = Compilazione
        ''' <summary>
        ''' Ordine_di_Acquisto is 2, the value of Evasi, and SaldoFornitore is 3, the value of
        ''' DaSaldare. Enum.ToString on any of these values may return any name in its group.
        ''' </summary>
        Ordine_di_Acquisto = Evasi
        SaldoFornitore = DaSaldare
    End Enum

    ''' <summary>
    ''' DDT is 0, and the ten document types run up to AttestatoVendita at 9. The callers' names
    ''' continue from CLIENTI at 10 to ValSC at 32, and each alias after that takes the value of its
    ''' target.
    ''' </summary>
    Public Enum ValueDocumentType
        DDT
        Fattura
        Ricevuta
        U88_PAT
        VenditaCarteValori
        ScontrinoParlante
        CorrispettivoNonRiscosso
        Scontrino
        FatturaImmediata
        AttestatoVendita
        ' nomi usati dai chiamanti
        CLIENTI
        CarteValoreImmediata
        ''' <summary>
        ''' FatturaDifferita (12) and Fattura_Differita (16) are separate members, as are NC (17)
        ''' and NotaDiCredito (18). Among these members, only the lines written with an equals sign
        ''' share a value with another name.
        ''' </summary>
        FatturaDifferita
        FatturaPendente
        FatturaRicevuta
        FatturaRiordinoReg
        Fattura_Differita
        NC
        NotaDiCredito
        ORDINI
        OrdineMerce
        SCONTRINI_PARLANTI_EMESSI
        TicketFiscalePerAzienda
        ValBC
        ValDC
        ValDI
        ValDT
        ValFC
        ValFT
        ValNC
        ValOL
        ValRF
        ValSC
        ' one document type under the names A130_Documentistica's steps use (button, procedures, print)
        DELIVERYNOTE = DDT
        DDT_EMESSI = DDT
        ''' <summary>
        ''' The brackets escape the keyword Nothing. [Nothing] is 0, so an unset ValueDocumentType
        ''' reads the same as DDT, DELIVERYNOTE, DDT_EMESSI, NONRISCOSSO and CorrNonRisc. The value
        ''' alone cannot show whether a type was ever chosen.
        ''' </summary>
        [Nothing] = DDT
        ' uncollected takings: a DDT with the next fiscal receipt's number as reference (InsertDocument, StampaReportCorrNonRisc)
        NONRISCOSSO = DDT
        ''' <summary>
        ''' NONRISCOSSO and CorrNonRisc are 0, while the plain member CorrispettivoNonRiscosso is 6.
        ''' A Select Case has to list the name the caller actually passes.
        ''' </summary>
        CorrNonRisc = DDT
        INVOICE = Fattura
        FATTURE_EMESSE = Fattura
        FATTURE = Fattura
        ''' <summary>
        ''' CASHINVOICE, FATTURA_IMMEDIATA, FatturaSemplificata and Fattura_Istantanea are all 8,
        ''' the value of FatturaImmediata. They differ from Fattura (1), which INVOICE,
        ''' FATTURE_EMESSE and FATTURE share.
        ''' </summary>
        CASHINVOICE = FatturaImmediata
        FATTURA_IMMEDIATA = FatturaImmediata
        FatturaSemplificata = FatturaImmediata
        Fattura_Istantanea = FatturaImmediata
        ''' <summary>
        ''' TICKET and the two RICEVUTE names are 2, the value of Ricevuta. They are not Scontrino
        ''' (7) or ScontrinoParlante (5).
        ''' </summary>
        TICKET = Ricevuta
        RICEVUTE_EMESSE = Ricevuta
        RICEVUTE = Ricevuta
        ''' <summary>
        ''' PATENTINO, U88_PATENTINO and U88_To_PAT are 3, the value of U88_PAT. CARTEVALORI and its
        ''' two partners below are 4.
        ''' </summary>
        PATENTINO = U88_PAT
        U88_PATENTINO = U88_PAT
        U88_To_PAT = U88_PAT
        CARTEVALORI = VenditaCarteValori
        VENDITE_CARTE_VALORI_EMESSE = VenditaCarteValori
        CARTE_VALORI = VenditaCarteValori
        ''' <summary>
        ''' ATTESTATO and ATTESTATI_EMESSI are 9, the value of AttestatoVendita, the last plain
        ''' document type.
        ''' </summary>
        ATTESTATO = AttestatoVendita
        ATTESTATI_EMESSI = AttestatoVendita
    End Enum

    ''' <summary>
    ''' Settore is 0, so an unset ValueCallerToReturned reads Settore. [Void] is 10, and the other
    ''' empty-sounding names NESSUNO, NotDefined and Null are separate values at 71, 72 and 73, none
    ''' of them 0.
    ''' </summary>
    Public Enum ValueCallerToReturned
        Settore
        Categoria
        GruppoMerceologico
        Fornitore
        Marca
        Articolo
        ArticoloFornitore
        CodiceABarre
        Confezione
        Cliente
        ''' <summary>
        ''' The brackets are not part of the name. Enum.ToString gives Void.
        ''' </summary>
        [Void]
        Vettore
        Operatore
        Tipologiaoperatore
        Tipologiacliente
        Turno
        Postazione
        Banca
        ClienteInScontrino
        Listino
        TipologiePagamenti
        PrezziVariabili
        Registratori
        Agenzia
        Valute
        OrdineRicevuto
        AliquotaIva
        DDTOrdineInterno
        DDTEmessi
        FattureEmesse
        Ricevute
        U88PAT
        VenditaCarteValori
        ScontrinoParlante
        CorrispettivoNonRiscosso
        Scontrino
        EmittenteBuoniPasto
        Deposito
        Reparti
        BackupDb
        ArticoloEdicola
        Prodotto
        AttestatiEmessi
        ArticoloComposto
        Comune
        Clienti_Spiaggia
        Accessori_Spiaggia
        Stagioni_Spiaggia
        Ombrelloni_Spiaggia
        Cabine_Spiaggia
        Siti_Spiaggia
        Impegni_Spiaggia
        Convenzioni_Spiaggia
        ' nomi usati dai chiamanti
        AGENZIE
        ARTICOLI
        Aliquote
        BANCHE
        CONFEZIONI
        Cartevalori
        Categorie
        Clienti
        Codiceabarreletto
        Codicefiscale
        Comuni
        DeleteCodCliente
        EmittentiBuoniPasto
        Fornitori
        Gruppi
        Listini
        LogModalitaDiPagamento
        Marche
        NESSUNO
        NotDefined
        ''' <summary>
        ''' Null is an ordinary member with the value 73. It has no tie to Nothing or to DBNull.
        ''' </summary>
        Null
        Operatori
        OrdiniRicevuti
        Report
        RicercaDDT
        RiferimentoOrdine
        Settori
        ''' <summary>
        ''' SpiaggiaAccessori (80) and Accessori_Spiaggia (46) are separate values. The same holds
        ''' for the other Spiaggia pairs, e.g. SpiaggiaStagioni (87) and Stagioni_Spiaggia (47).
        ''' </summary>
        SpiaggiaAccessori
        SpiaggiaCabine
        SpiaggiaContatti
        SpiaggiaConvenzioni
        SpiaggiaOmbrelloni
        SpiaggiaPrenotazioni
        SpiaggiaSiti
        SpiaggiaStagioni
        Testate
        TipologieOperatori
        TipologiePagamento
        Turni
        VETTORI
        composizioneCustomer
        ''' <summary>
        ''' postazioni, the last member, is 94, while Postazione is 16. Because Visual Basic ignores
        ''' case, a new member named Postazioni would clash with this one.
        ''' </summary>
        postazioni
    End Enum

    ''' <summary>
    ''' The plain members number from LISTAARTICOLICONFEZIONIINDATA at 0 through
    ''' STAMPA_ATTESTATO_VENDITA_DETTAGLIATO at 47. The callers' names go on from
    ''' ATTESTATO_VENDITA_EMESSO at 48 to VenditeCatSuddiviseDinamicamente at 162, and every line
    ''' from U88_PATENTINO onward is an alias. An unset Report therefore reads
    ''' LISTAARTICOLICONFEZIONIINDATA.
    ''' </summary>
    Public Enum Report
        LISTAARTICOLICONFEZIONIINDATA
        LISTAARTICOLICONFEZIONIINDATAALLAZIENDE
        LISTAGIACENZEINDATA
        LISTAGIACENZEINDATAALLAZIENDE
        ''' <summary>
        ''' DOCUMENTOGENERICO is 4. DOCUMENTO_GENERICO and Doc_Generico below are 4 as well.
        ''' </summary>
        DOCUMENTOGENERICO
        DOCUMENTODITRASPORTO
        DOCUMENTODITRASPORTOEMESSO
        FATTURAEMESSA
        CARTAVALORIEMESSA
        ''' <summary>
        ''' U88PATENTINO is 9 and has four aliases: U88_PATENTINO, PATENTINO_Carico, U88_Carico and
        ''' Preget88. U88DATAFAX, at 13, is a separate value with four aliases of its own.
        ''' </summary>
        U88PATENTINO
        RICEVUTEFISCALI
        FATTURADIFFERITASEMPLIFICATA
        FATTURADIFFERITADETTAGLIATA
        U88DATAFAX
        STATISTICA_ORDINI_ESTERNI_IN_COMPILAZIONE
        STATISTICA_ORDINI_ESTERNI_IN_SPEDIZIONE
        STATISTICA_ORDINI_ESTERNI_IN_EVASIONE
        STATISTICA_ORDINI_ESTERNI_DA_SALDARE
        STATISTICA_ORDINI_INTERNI_IN_COMPILAZIONE
        STATISTICA_ORDINI_INTERNI_IN_SPEDIZIONE
        STATISTICA_ORDINI_INTERNI_IN_EVASIONE
        STATISTICA_ORDINI_INTERNI_DA_SALDARE
        STATISTICA_ORDINI_INTERNI_IN_RICEZIONE
        STATISTICA_LETTORE_IMPRONTE_BIOMETRICHE
        BUONIPASTO
        ''' <summary>
        ''' U88PATENTINOORDINIINTERNI is 25. U88PATENTINO_ORDINIINTERNI, spelled with an underscore
        ''' further down, is 156, a different value rather than an alias.
        ''' </summary>
        U88PATENTINOORDINIINTERNI
        STATISTICA_MOVIMENTI
        ANAGRAFICA_ARTICOLI
        ANAGRAFICA_CONFEZIONI
        ANAGRAFICA_MARCHE
        ANAGRAFICA_FORNITORI
        ANAGRAFICA_CATEGORIE
        ANAGRAFICA_GRUPPI
        ANAGRAFICA_SETTORI
        ANAGRAFICA_CLIENTI
        ANAGRAFICA_VETTORI
        ANAGRAFICA_EMITTENTIBP
        ANAGRAFICA_BANCHEAGENZIE
        ANAGRAFICA_TURNI
        ANAGRAFICA_OPERATORI
        ANAGRAFICA_EDICOLA
        ORDINEXLSLOGISTA
        STAMPAFIDELITYCARDS
        STATISTICA_VENDITE_FIDELITY
        STATISTICA_MOVIMENTI_FIDELITY
        STATISTICA_VENDITE_SUDDIVISE_DINAMICAMENTE
        STAMPA_ATTESTATO_VENDITA_SEMPLIFICATO
        ''' <summary>
        ''' STAMPA_ATTESTATO_VENDITA_SEMPLIFICATO (46) and this member (47) are not aliased to
        ''' AttestatoVenditaSemplificato (54) or AttestatoVenditaDettagliato (53) below.
        ''' </summary>
        STAMPA_ATTESTATO_VENDITA_DETTAGLIATO
        ' nomi usati dai chiamanti
        ATTESTATO_VENDITA_EMESSO
        ATTESTATO_VENDITA_EMESSO_NORD
        ArticoliConfedzioniInData
        ArticoliGiacenza
        AttestatoVendita
        AttestatoVenditaDettagliato
        AttestatoVenditaSemplificato
        AttestatoVendita_Cliente_Dettagliato
        AttestatoVendita_Cliente_Semplificato
        AttestatoVendita_Dettagliato
        AttestatoVendita_Semplificato
        Bilancio_ComboMagazzino
        Bilancio_ComboMagazzino_PeriodoControllo
        Bilancio_ComboMagazzino_Totalizzatori
        Bilancio_Periodo_Controllo
        CaricoMissioneEsterno
        ConfezioniGiacenza
        ConfezioniInData
        ContainerDiTrasferimento
        ''' <summary>
        ''' DDTEMESSI is 67 and is the target of DDT_EMESSI, DDT_EMESSO and
        ''' DOCUMENTO_DI_TRASPORTO_EMESSO. It is not DOCUMENTODITRASPORTO (5), which has five
        ''' aliases of its own further down.
        ''' </summary>
        DDTEMESSI
        ElencoGiacenzaConfezione
        ElencoGiacenzaProdotto
        ElencoPreOrdine
        ElencoVenditaConfezione
        ElencoVenditaProdotto
        Estrazione_Vendite_ArticoliConfezionati
        ''' <summary>
        ''' FATTURADIFFERITADETTAGLIATA (12), FATTURA_DIFFERITA_DETTAGLIATA (74),
        ''' FATTUREDIFFERITEDETTAGLIATE (76) and FatturaDifferita_STAMPA_D (78) are four separate
        ''' values. The same holds for their SEMPLIFICATA and _S counterparts.
        ''' </summary>
        FATTURA_DIFFERITA_DETTAGLIATA
        FATTURA_DIFFERITA_SEMPLIFICATA
        FATTUREDIFFERITEDETTAGLIATE
        FATTUREDIFFERITESEMPLIFICATE
        FatturaDifferita_STAMPA_D
        FatturaDifferita_STAMPA_S
        FatturazioneBuoniPasto
        GIACENZE_ALLA_DATA
        GIACENZE_ALLA_DATA_DETTAGLIATE
        GIACENZE_ALLA_DATA_DETTAGLIATE_FILTRATO
        GIACENZE_ALLA_DATA_FILTRATO
        GIACENZE_PEZZI_MANCANTI
        GIACENZE_PEZZI_MANCANTI_FILTRO
        GestioneFidelityCards
        GiacenzePezzo
        GiacenzePezzoOLD
        GiacenzePezzo_ALL
        IngressiUsciteOperatoriXls
        MOVIMENTI_DI_CARICO_MANUALI
        MOVIMENTI_DI_CARICO_MANUALI_DETTAGLIATI
        MOVIMENTI_DI_CARICO_MANUALI_DETTAGLIATI_FILTRATO
        MOVIMENTI_DI_CARICO_MANUALI_FILTRATO
        MOVIMENTI_DI_CARICO_MANUALI_PREVENTIVO
        MovimentiGiacenze
        MovimentiMagazzinoPulitoXls
        Ordine
        OrdineEsterno
        OrdineInterno
        Ordine_Esterno_DA_Saldare
        Ordine_Esterno_In_Compilazione
        Ordine_Esterno_In_Evasione
        Ordine_Esterno_In_Spedizione
        Ordine_Interno_DA_Saldare
        Ordine_Interno_In_Compilazione
        Ordine_Interno_In_Evasione
        Ordine_Interno_In_Spedizione
        OrdiniEsterniDaSaldare
        OrdiniEsterniInCompilazione
        OrdiniEsterniInEvasione
        OrdiniEsterniInSpedizione
        OrdiniInterniDaSaldare
        OrdiniInterniInCompilazione
        OrdiniInterniInEvasione
        OrdiniInterniInRicezione
        OrdiniInterniInSpedizione
        PARANCHINO
        PARANCHINO_ANNULL
        PARANCHINO_ORDINI
        PreGetFatturaDettagliata
        PreGetFatturaSemplificata
        PreGetOrdiniEsterniDaSaldare
        PreGetOrdiniEsterniInCompilazione
        PreGetOrdiniEsterniInEvasione
        PreGetOrdiniEsterniInSpedizione
        PreGetOrdiniInterniDaSaldare
        PreGetOrdiniInterniInCompilazione
        PreGetOrdiniInterniInEvasione
        PreGetOrdiniInterniInRicezione
        PreGetOrdiniInterniInSpedizione
        PreGetStatistica_Movimenti
        ProntaPerLaVendita
        ProspettoStoricoDocumenti
        ProspettoStoricoDocumenti_Magazzino
        ProspettoStoricoDocumenti_Sottocategoria
        ProspettoStoricoDocumenti_SottocategoriaPromo
        Prospetto_PickingRiassortimento_Modelli
        Prospetto_Prezzi_Modelli
        Prospetto_Riassortimenti_Capi_RangeData
        Prospetto_Riassortimenti_Modelli
        Prospetto_Riassortimenti_Modelli_DataFissa
        Prospetto_Riassortimenti_Modelli_RangeData
        ResendeAttestatoVendita
        RigheRientroSpedizione
        STAMPACHIUSURAFONDOCASSA
        STAMPA_FATTURATO
        STAMPA_FATTURATO_DETTAGLIATO
        STORICOCHIUSURE
        SituazioneMagazzino_Seleziona_Modello
        SituazioneMagazzino_Seleziona_Sotto_Categoria
        StampaCodiceFidelity
        StatisticaDinamica
        StoricoIngressiUscite
        U88PATENTINO_ORDINIINTERNI
        VENDITE_IN_CODA
        VENDITE_IN_CODA_DATA
        VenditaAllaData
        VenditaArticoliConfezioni
        VenditaArticoliConfezioni_ALL
        VenditeCatSuddiviseDinamicamente
        ' the same report under a caller's name (A130 and ExportReport); last, so no member after it is renumbered
        U88_PATENTINO = U88PATENTINO
        ' the same document reports under the names their callers and ReportViewer's stages use
        DOCUMENTO_GENERICO = DOCUMENTOGENERICO
        Doc_Generico = DOCUMENTOGENERICO
        DDT_EMESSI = DDTEMESSI
        DDT_EMESSO = DDTEMESSI
        DOCUMENTO_DI_TRASPORTO_EMESSO = DDTEMESSI
        ''' <summary>
        ''' FATTURE_EMESSE, FATTURA_EMESSA and FattureEmesse below are 7. CARTE_VALORI_EMESSE and
        ''' its three partners are 8, and RICEVUTE_FISCALI and RicevutaFiscale are 10.
        ''' </summary>
        FATTURE_EMESSE = FATTURAEMESSA
        FATTURA_EMESSA = FATTURAEMESSA
        CARTE_VALORI_EMESSE = CARTAVALORIEMESSA
        CARTAVALORI_EMESSA = CARTAVALORIEMESSA
        RICEVUTE_FISCALI = RICEVUTEFISCALI
        ' one document report under the names ReportViewer's load, procedure, fill and export steps use
        FattureEmesse = FATTURAEMESSA
        CARTA_DI_VALORE_Emesso = CARTAVALORIEMESSA
        CarteAccreditoEmesse = CARTAVALORIEMESSA
        RicevutaFiscale = RICEVUTEFISCALI
        PATENTINO_Carico = U88PATENTINO
        U88_Carico = U88PATENTINO
        Preget88 = U88PATENTINO
        U88_Scarico = U88DATAFAX
        preget88_data_fax = U88DATAFAX
        U88_DATA_FAX = U88DATAFAX
        DUTY_FREE_MOD_U88_DATA_FAX = U88DATAFAX
        ''' <summary>
        ''' The three names here are 24, the value of BUONIPASTO. FatturazioneBuoniPasto higher up
        ''' is a plain member with its own value, 80.
        ''' </summary>
        Fattura_Buoni_Pasto = BUONIPASTO
        FatturazioneMensileFornitoriBuoniPasto = BUONIPASTO
        STAMPA_BUONI_PASTO = BUONIPASTO
        Attestati_Vendita_Dettagliati = AttestatoVenditaDettagliato
        Attestati_Vendita_Semplificati = AttestatoVenditaSemplificato
        ''' <summary>
        ''' SaldoFidelity and StatisticaFidelityPerTipoCliente are 43. SaldoFideCards and
        ''' StatisticaFidelityOperatoriFidelity are 44, the value of STATISTICA_MOVIMENTI_FIDELITY.
        ''' </summary>
        SaldoFidelity = STATISTICA_VENDITE_FIDELITY
        StatisticaFidelityPerTipoCliente = STATISTICA_VENDITE_FIDELITY
        SaldoFideCards = STATISTICA_MOVIMENTI_FIDELITY
        StatisticaFidelityOperatoriFidelity = STATISTICA_MOVIMENTI_FIDELITY
        ' the internal-order DDT (A111) under the names ReportViewer's load, parameter, procedure, fill and export steps use
        DDT_RIEPILOGO_ORDINI_INTERNI_RICEVUTI = DOCUMENTODITRASPORTO
        DdtInterni = DOCUMENTODITRASPORTO
        ''' <summary>
        ''' Report.DDT is 5 and shares only its name with ValueDocumentType.DDT, which is 0. Neither
        ''' can stand in for the other by value.
        ''' </summary>
        DDT = DOCUMENTODITRASPORTO
        Preddtinterno = DOCUMENTODITRASPORTO
        ElencoDDT = DOCUMENTODITRASPORTO
        ' the Logista order (A110) under the names of the same steps
        ORDINE_LOGISTA = ORDINEXLSLOGISTA
        StampaPerXls = ORDINEXLSLOGISTA
        StampaOrdineXLS = ORDINEXLSLOGISTA
        OrdineLogistaInterno = ORDINEXLSLOGISTA
    End Enum

    ''' <summary>
    ''' Pedalo is 0 and Sauna is 8, so an unset TipoAccessorio reads Pedalo.
    ''' </summary>
    Public Enum TipoAccessorio
        Pedalo
        Sdraio
        Sedia
        Calcetto
        Tennis
        Basket
        Pallavolo
        Palestra
        Sauna
    End Enum
#End Region
#Region "Structs"
    ''' <summary>
    ''' As in every structure here, String fields start as Nothing. Visual Basic's = operator treats
    ''' Nothing as equal to an empty string, but calling .Length or .Trim() on it throws
    ''' NullReferenceException.
    ''' </summary>
    Public Structure Marca
        Public Codice As String
        Public Denominazione As String
    End Structure

    ''' <summary>
    ''' An unset Date field such as DataUltimoAggiornamento holds Date.MinValue, 1 January of year
    ''' 1. An unset Double such as PrezzoVendita holds 0, which cannot be told apart from a value
    ''' that really is zero.
    ''' </summary>
    Public Structure Article
        Public Codice As String
        Public Denominazione As String
        Public InPromozione As Boolean
        ''' <summary>
        ''' Inside Article, Marca, Gruppo, Categoria and Fornitore are String fields. They are not
        ''' the structures of the same names declared in this class, so only a string is stored.
        ''' </summary>
        Public Marca As String
        Public Gruppo As String
        Public Categoria As String
        Public Fornitore As String
        Public Barcode As String
        Public InConfezione As Boolean
        Public Confezione As String
        Public Qta As Double
        Public DescrizioneTouchScreen As String
        Public Image As String
        Public Notes As String
        Public CodeArtFornitore As String
        ''' <summary>
        ''' Article keeps these values as Double, while ArticleForGridScontrino keeps Euro and
        ''' Quantita as Decimal. Moving a value between them needs CDec or CDbl, and digits that
        ''' Double cannot hold exactly are rounded on the way.
        ''' </summary>
        Public PrezzoVendita As Double
        Public PrezzoAcquisto As Double
        Public Agio As Double
        Public UnitiesInVendita As String
        Public UnitiesInAcquisto As String
        Public UnitiesInRiordino As String
        Public Peso As Double
        Public VenditaLibera As Boolean
        Public ArticoloComposto As Boolean
        Public GiacenzaImpostabileComposto As Boolean
        Public DataUltimoAggiornamento As Date
        Public VisualizzazaSuStatistica As Boolean
        ''' <summary>
        ''' These are five fixed fields, not an array. A sixth needs a new field here and in every
        ''' place that copies the five one by one.
        ''' </summary>
        Public PrezzoL1 As Double
        Public PrezzoL2 As Double
        Public PrezzoL3 As Double
        Public PrezzoL4 As Double
        Public PrezzoL5 As Double
    End Structure

    ''' <summary>
    ''' Qta and Giacenza are text here, unlike the Double Article.Qta, so a caller must parse them
    ''' before any arithmetic. Confezione is a Boolean field; inside this structure the name means
    ''' the field, not the Confezione structure.
    ''' </summary>
    Public Structure ArticoliOrdiniInterni
        Public Codice As String
        Public CodArtFornitore As String
        Public Denominazione As String
        Public Qta As String
        Public Giacenza As String
        Public Confezione As Boolean
        Public Azienda As String
        Public Deposito As String
    End Structure

    ''' <summary>
    ''' quantitaInUDMA and scartoInUDMA are Decimal and start at 0. Decimal keeps fractions such as
    ''' 0.1 exactly.
    ''' </summary>
    Public Structure ArticoloCompostoFiglio
        Public codice As String
        Public descrizione As String
        Public quantitaInUDMA As Decimal
        Public scartoInUDMA As Decimal
        Public udmAcquisto As String
        Public composto As Boolean
    End Structure

    Public Structure Multilistino
        Public listino As String
    End Structure

    ''' <summary>
    ''' articoliFigli starts as Nothing, not as an empty array. Reading its Length or looping over
    ''' it with For Each before it is assigned throws NullReferenceException.
    ''' </summary>
    Public Structure ArticoloCompostoPadre
        Public codice As String
        Public descrizione As String
        ''' <summary>
        ''' An array is a reference type, so copying an ArticoloCompostoPadre copies only the
        ''' reference. Both copies then see and change the same child entries, while codice and
        ''' descrizione are copied separately.
        ''' </summary>
        Public articoliFigli As ArticoloCompostoFiglio()
    End Structure

    Public Structure ArticoloInFormConfezione
        Public Denominazione As String
        Public Fornitore As String
        Public PrezzoAcquisto As String
        Public PrezzoVendita As String
        Public CodArtFornitore As String
    End Structure

    ''' <summary>
    ''' Every field, the price, discount and quantity fields included, is a String. The structure
    ''' checks and converts nothing, and any field left unset is Nothing.
    ''' </summary>
    Public Structure Confezione
        Public Codice As String
        Public Denominazione As String
        Public CodiceConfezioneFornitore As String
        Public Scontoacq As String
        Public Maggiorazioneacq As String
        Public AliqScontoacq As String
        Public AliqMaggiorazioneacq As String
        Public Scontoven As String
        Public Maggiorazioneven As String
        Public AliqScontoven As String
        Public AliqMaggiorazioneven As String
        Public Prezzoacq As String
        Public PrezzoVen As String
        Public Quantita As String
        Public CodiceBarre As String
        Public QuantitaConfezioni As String
        ''' <summary>
        ''' Visual Basic ignores case, so this lower-case fornitore rules out adding a field named
        ''' Fornitore to the same structure.
        ''' </summary>
        Public fornitore As String
        Public Valorescmagacq As String
        Public Valorescmagven As String
        Public CodiceArtFornitore As String
        Public InPromozione As String
        Public Agio As String
        Public ModeAcquisto As String
        Public ModeVendita As String
        Public Peso As String
        Public UdmRiordino As String
        Public isdefault As String
    End Structure

    Public Structure ConfezioneQuantita
        Public Codice As String
        Public Denominazione As String
        Public Quantita As String
    End Structure

    Public Structure ArticoloConfezione
        Public Denominazione As String
        Public Qta As Double
    End Structure

    ''' <summary>
    ''' LivelloGiacenza and nConf are Double and start at 0.
    ''' </summary>
    Public Structure ScartaConfezioni
        Public CodArticolo As String
        Public LivelloGiacenza As Double
        Public nConf As Double
    End Structure

    Public Structure RisultatiRicercaGenerica
        Public Codice As String
        Public Descrizione As String
    End Structure

    Public Structure Settore
        Public Codice As String
        Public Denominazione As String
    End Structure

    Public Structure Gruppo
        Public Codice As String
        Public Denominazione As String
        Public Settore As String
    End Structure

    Public Structure Aliquota
        Public codice As String
        Public denominazione As String
    End Structure

    Public Structure Categoria
        Public Codice As String
        Public Denominazione As String
        Public Agio As String
        Public Aliquota As String
        Public repartocassa As String
    End Structure

    ''' <summary>
    ''' DocumentoForRicerca keeps Data as text, while AnaDocumento below keeps it as a Date.
    ''' Converting between them needs a parse or a format, and the result depends on the culture
    ''' used.
    ''' </summary>
    Public Structure DocumentoForRicerca
        Public Numero As String
        Public Tipo As String
        Public Data As String
    End Structure

    Public Structure AnaDocumento
        Public Numero As String
        Public Data As Date
    End Structure

    ''' <summary>
    ''' IdFormato is an Integer and starts at 0, DataPubblicazione starts at Date.MinValue, and the
    ''' Double fields start at 0.
    ''' </summary>
    Public Structure Articolo_Edicola
        Public Titolo As String
        Public Sottotitolo As String
        Public Ubicazione As String
        Public Permanenza As String
        Public Barcode As String
        Public BarcodeUscita As String
        Public CodiceInforete As String
        Public ImmagineArticolo As String
        Public IdFormato As Integer
        Public CodiceTestata As String
        Public PrezzoVendita As Double
        Public PrezzoAcquisto As Double
        Public DataPubblicazione As Date
        Public GiacenzaIniziale As Double
        Public GiacenzaAttuale As Double
        Public Annotazione As String
        Public CodiceArticolo As String
    End Structure

    ''' <summary>
    ''' abi, cab, cin, bban and iban are separate strings. The structure keeps no link between them,
    ''' so keeping them consistent is up to whoever fills them.
    ''' </summary>
    Public Structure Fornitore
        Public Codice As String
        Public Denominazione As String
        Public Via As String
        Public Comune As String
        Public TipologiaPagamento As String
        Public Telefono As String
        Public Fax As String
        Public Cellulare As String
        Public Mail As String
        Public CodiceFiscale As String
        Public PIVA As String
        Public NomeBreve As String
        Public cognome As String
        Public nome As String
        Public banca As String
        Public agenzia As String
        Public contocorrente As String
        Public cin As String
        Public abi As String
        Public cab As String
        Public bban As String
        Public iban As String
        Public web As String
        Public frazione As String
    End Structure

    ''' <summary>
    ''' Stato is a Boolean, so it can hold only two states. QuantitaRichiesta, QuantitaEvasa and
    ''' AMagazzino are Double and start at 0.
    ''' </summary>
    Public Structure OrdineRicevuto
        Public Ordine As String
        Public Stato As Boolean
        Public Data As Date
        Public Azienda As String
        Public Operatore As String
        Public Articolo As String
        Public Descrizione As String
        Public UnitaMisura As String
        Public QuantitaRichiesta As Double
        Public QuantitaEvasa As Double
        Public AMagazzino As Double
    End Structure

    ''' <summary>
    ''' Qta and QtaInEvasione are Double and start at 0; Evaso starts False.
    ''' </summary>
    Public Structure DettaglioOrdineRicevuto
        Public CodOrdine As String
        Public CodArticolo As String
        Public Qta As Double
        Public QtaInEvasione As Double
        Public Evaso As Boolean
    End Structure

    ''' <summary>
    ''' DataOrdine starts at Date.MinValue and Qta at 0.
    ''' </summary>
    Public Structure OrdineSpedito
        Public NumeroOrdine As String
        Public CodAzienda As String
        Public CodOperatore As String
        Public Stato As Boolean
        Public DataOrdine As Date
        Public CodArticolo As String
        Public Qta As Double
    End Structure

    ''' <summary>
    ''' dataOrdine and the three tot fields are text, while data is a Date. A value moved between
    ''' dataOrdine and data needs a parse or a format.
    ''' </summary>
    Public Structure DatiDDT
        Public ragSocMittente As String
        Public indirizzoMittente As String
        Public cittaMittente As String
        Public CAPMittente As String
        Public provinciaMittente As String
        Public docTrasportoHeader As String
        Public intestazioneAzienda As String
        Public indirizzoAzienda As String
        Public comuneAzienda As String
        Public codiceAzienda As String
        Public partitaIvaAzienda As String
        Public intestazioneAziendaDest As String
        Public indirizzoAziendaDest As String
        Public comuneAziendaDest As String
        Public destinatario As String
        Public numOrdine As String
        Public dataOrdine As String
        Public qtaEvasaInUdmRiord As String
        Public totLordo As String
        Public totSconto As String
        Public totNetto As String
        Public codOrdine As String
        Public data As Date
        Public codiceDDT As String
    End Structure

    ''' <summary>
    ''' Each address block has four fixed rows, R1 to R4, and the Iva block has five, R1 to R5, so a
    ''' sixth Iva line has no slot. TipoOrdine is the one field that is not a String.
    ''' </summary>
    Public Structure DatiReportDocumentoGenerico
        Public AziendaR1 As String
        Public AziendaR2 As String
        Public AziendaR3 As String
        Public AziendaR4 As String
        Public DestinatarioR1 As String
        Public DestinatarioR2 As String
        Public DestinatarioR3 As String
        Public DestinatarioR4 As String
        Public IntestatarioR1 As String
        Public IntestatarioR2 As String
        Public IntestatarioR3 As String
        Public IntestatarioR4 As String
        Public CodiceCliente As String
        Public PartitaIva As String
        Public CodiceFiscale As String
        Public Agente As String
        Public TipoDocumento As String
        Public NumeroDocumento As String
        Public DataDocumento As String
        Public DescrizionePagamento As String
        Public BancaAppoggio As String
        Public Deposito As String
        Public TotaleMerce As String
        Public TotaleNettoMerce As String
        Public Trasporto As String
        Public Imballo As String
        Public SpeseBancarie As String
        Public NumeroSpedizione As String
        Public DescrizioneIvaR1 As String
        Public DescrizioneIvaR2 As String
        Public DescrizioneIvaR3 As String
        Public DescrizioneIvaR4 As String
        Public DescrizioneIvaR5 As String
        Public ImponibileIvaR1 As String
        Public ImponibileIvaR2 As String
        Public ImponibileIvaR3 As String
        Public ImponibileIvaR4 As String
        Public ImponibileIvaR5 As String
        Public AliquotaIvaR1 As String
        Public AliquotaIvaR2 As String
        Public AliquotaIvaR3 As String
        Public AliquotaIvaR4 As String
        Public AliquotaIvaR5 As String
        Public ImportoIvaR1 As String
        Public ImportoIvaR2 As String
        Public ImportoIvaR3 As String
        Public ImportoIvaR4 As String
        Public ImportoIvaR5 As String
        Public TotaleImponibile As String
        Public TotaleIva As String
        Public SpeseArticolo15 As String
        Public SpeseBolli As String
        Public TotaleDocumento As String
        Public AbbuonoAnticipo As String
        Public TotaleDaPagare As String
        Public ScadenzeEffetti As String
        Public Vettori As String
        Public DataRitiroMerce As String
        Public OraRitiro As String
        Public Porto As String
        Public AspettoEsterioreDeiBeni As String
        Public DataInizioTrasporto As String
        Public OraInizio As String
        Public TrasportoACura As String
        Public CausaleDelTrasporto As String
        Public NumeroColli As String
        Public Peso As String
        Public ScontoSuTotale As String
        Public ScontoSuCliente As String
        Public CodiceOrdine As String
        Public CodiceAzienda As String
        ''' <summary>
        ''' TipoOrdine defaults to 0, which TypeOrdine reads as Compilazione and its aliases ORDINE
        ''' and Normale, not NONE.
        ''' </summary>
        Public TipoOrdine As TypeOrdine
    End Structure

    ''' <summary>
    ''' urgente is the only Boolean and starts False. Every other field is text.
    ''' </summary>
    Public Structure DatiReportU88DataFax
        Public DepFisc As String
        Public NumRiv As String
        Public Comune As String
        Public Titolare As String
        Public RichNum01 As String
        Public RichNum02 As String
        Public RichNum03 As String
        Public RichNum04 As String
        Public Tipo As String
        Public G01 As String
        Public G02 As String
        Public M01 As String
        Public M02 As String
        Public A01 As String
        Public A02 As String
        Public T01 As String
        Public T02 As String
        Public T03 As String
        Public T04 As String
        Public T05 As String
        Public T06 As String
        Public T07 As String
        Public cognome As String
        Public nome As String
        Public tel As String
        Public codice_cliente As String
        Public codiceOrdine As String
        Public codiceAzienda As String
        Public urgente As Boolean
    End Structure


    Public Structure ArticoloTouch
        Public Codice As String
        Public Testo As String
        Public Immagine As String
        Public Formato As String
    End Structure

    ''' <summary>
    ''' Ascissa, Ordinata, Altezza and Larghezza are Integer and start at 0.
    ''' </summary>
    Public Structure BottoniPannello
        Public Codice As String
        Public TestoTouch As String
        Public Formato As String
        Public Ascissa As Integer
        Public Ordinata As Integer
        Public Altezza As Integer
        Public Larghezza As Integer
        Public Image As String
    End Structure

    ''' <summary>
    ''' Ordine is a Byte, 0 to 255. Assigning 256 or -1 throws OverflowException under Visual
    ''' Basic's default overflow checking.
    ''' </summary>
    Public Structure GruppoTouch
        Public Codice As String
        Public Nome As String
        Public Testo As String
        Public Ordine As Byte
        Public Predefinito As Boolean
    End Structure

    Public Structure GiacenzaInModeAcquisto
        Public Codice As String
        Public Quantita As String
        Public UdmModeAcquisto As String
    End Structure
    ''' <summary>
    ''' Quantita, Euro and Var are Decimal and IDRiga is a Long, all starting at 0. IsRalretor
    ''' starts False.
    ''' </summary>
    Public Structure ArticleForGridScontrino
        Public Codice As String
        Public Giacenza As String
        Public Descrizione As String
        Public Confezione As String
        Public Quantita As Decimal
        Public Euro As Decimal
        Public Var As Decimal
        Public IsRalretor As Boolean
        Public IDRiga As Long
        Public CodiceListino As String
    End Structure
    ''' <summary>
    ''' Its first 69 fields repeat those of DatiReportDocumentoGenerico by name, but it is a
    ''' separate type: neither can be assigned to the other, so data moves between them field by
    ''' field.
    ''' </summary>
    Public Structure DatiReportRICEVUTEFISCALI
        Public AziendaR1 As String
        Public AziendaR2 As String
        Public AziendaR3 As String
        Public AziendaR4 As String
        Public DestinatarioR1 As String
        Public DestinatarioR2 As String
        Public DestinatarioR3 As String
        Public DestinatarioR4 As String
        Public IntestatarioR1 As String
        Public IntestatarioR2 As String
        Public IntestatarioR3 As String
        Public IntestatarioR4 As String
        Public CodiceCliente As String
        Public PartitaIva As String
        Public CodiceFiscale As String
        Public Agente As String
        Public TipoDocumento As String
        Public NumeroDocumento As String
        Public DataDocumento As String
        Public DescrizionePagamento As String
        Public BancaAppoggio As String
        Public Deposito As String
        Public TotaleMerce As String
        Public TotaleNettoMerce As String
        Public Trasporto As String
        Public Imballo As String
        Public SpeseBancarie As String
        Public NumeroSpedizione As String
        Public DescrizioneIvaR1 As String
        Public DescrizioneIvaR2 As String
        Public DescrizioneIvaR3 As String
        Public DescrizioneIvaR4 As String
        Public DescrizioneIvaR5 As String
        Public ImponibileIvaR1 As String
        Public ImponibileIvaR2 As String
        Public ImponibileIvaR3 As String
        Public ImponibileIvaR4 As String
        Public ImponibileIvaR5 As String
        Public AliquotaIvaR1 As String
        Public AliquotaIvaR2 As String
        Public AliquotaIvaR3 As String
        Public AliquotaIvaR4 As String
        Public AliquotaIvaR5 As String
        Public ImportoIvaR1 As String
        Public ImportoIvaR2 As String
        Public ImportoIvaR3 As String
        Public ImportoIvaR4 As String
        Public ImportoIvaR5 As String
        Public TotaleImponibile As String
        Public TotaleIva As String
        Public SpeseArticolo15 As String
        Public SpeseBolli As String
        Public TotaleDocumento As String
        Public AbbuonoAnticipo As String
        Public TotaleDaPagare As String
        Public ScadenzeEffetti As String
        Public Vettori As String
        Public DataRitiroMerce As String
        Public OraRitiro As String
        Public Porto As String
        Public AspettoEsterioreDeiBeni As String
        Public DataInizioTrasporto As String
        Public OraInizio As String
        Public TrasportoACura As String
        Public CausaleDelTrasporto As String
        Public NumeroColli As String
        Public Peso As String
        Public ScontoSuTotale As String
        Public ScontoSuCliente As String
        Public Destinazione As String
        Public Note As String
        ''' <summary>
        ''' contoAttivo is an Integer starting at 0, among text fields; ricevuta2 starts False.
        ''' </summary>
        Public contoAttivo As Integer
        Public codicePostazione As String
        Public codiceOperatore As String
        Public ricevuta2 As Boolean
    End Structure

    ''' <summary>
    ''' Its first eight fields match DatiReportU88_PATENTINOORDINIINTERNI below, which stops there.
    ''' The two are still separate types.
    ''' </summary>
    Public Structure DatiReportU88_PATENTINO
        Public numeroU88 As String
        Public dataU88 As String
        Public totaleQuantita As String
        Public totaleImportoLordo As String
        Public aggi As String
        Public importoNetto As String
        Public daziDoganali As String
        Public importoComplessivo As String
        Public cliente As String
        Public cognome As String
        Public comune As String
        Public via As String
        Public nrivendita As String
        Public comuneRivendita As String
        Public viarivendita As String
        Public contoAttivo As Integer
        Public codicePostazione As String
        Public codiceOperatore As String
    End Structure

    ''' <summary>
    ''' contoAttivo is the only non-String field and starts at 0.
    ''' </summary>
    Public Structure DatiReportCARTE_VALORI_EMESSE
        Public numeroCartaValori As String
        Public dataCartaValori As String
        Public acquirente As String
        Public domicilioFiscale As String
        Public codiceFiscaleOIva As String
        Public contoAttivo As Integer
        Public codicePostazione As String
        Public codiceOperatore As String
    End Structure

    Public Structure DatiReportU88_PATENTINOORDINIINTERNI
        Public numeroU88 As String
        Public dataU88 As String
        Public totaleQuantita As String
        Public totaleImportoLordo As String
        Public aggi As String
        Public importoNetto As String
        Public daziDoganali As String
        Public importoComplessivo As String
    End Structure

    ''' <summary>
    ''' It has the same 69 leading fields as DatiReportDocumentoGenerico, then Destinazione and
    ''' Note. It ends with the contoAttivo, codicePostazione and codiceOperatore fields that
    ''' DatiReportRICEVUTEFISCALI also has, but without ricevuta2.
    ''' </summary>
    Public Structure DatiReportDDT_EMESSI
        Public AziendaR1 As String
        Public AziendaR2 As String
        Public AziendaR3 As String
        Public AziendaR4 As String
        Public DestinatarioR1 As String
        Public DestinatarioR2 As String
        Public DestinatarioR3 As String
        Public DestinatarioR4 As String
        Public IntestatarioR1 As String
        Public IntestatarioR2 As String
        Public IntestatarioR3 As String
        Public IntestatarioR4 As String
        Public CodiceCliente As String
        Public PartitaIva As String
        Public CodiceFiscale As String
        Public Agente As String
        Public TipoDocumento As String
        Public NumeroDocumento As String
        Public DataDocumento As String
        Public DescrizionePagamento As String
        Public BancaAppoggio As String
        Public Deposito As String
        Public TotaleMerce As String
        Public TotaleNettoMerce As String
        Public Trasporto As String
        Public Imballo As String
        Public SpeseBancarie As String
        Public NumeroSpedizione As String
        Public DescrizioneIvaR1 As String
        Public DescrizioneIvaR2 As String
        Public DescrizioneIvaR3 As String
        Public DescrizioneIvaR4 As String
        Public DescrizioneIvaR5 As String
        Public ImponibileIvaR1 As String
        Public ImponibileIvaR2 As String
        Public ImponibileIvaR3 As String
        Public ImponibileIvaR4 As String
        Public ImponibileIvaR5 As String
        Public AliquotaIvaR1 As String
        Public AliquotaIvaR2 As String
        Public AliquotaIvaR3 As String
        Public AliquotaIvaR4 As String
        Public AliquotaIvaR5 As String
        Public ImportoIvaR1 As String
        Public ImportoIvaR2 As String
        Public ImportoIvaR3 As String
        Public ImportoIvaR4 As String
        Public ImportoIvaR5 As String
        Public TotaleImponibile As String
        Public TotaleIva As String
        Public SpeseArticolo15 As String
        Public SpeseBolli As String
        Public TotaleDocumento As String
        Public AbbuonoAnticipo As String
        Public TotaleDaPagare As String
        Public ScadenzeEffetti As String
        Public Vettori As String
        Public DataRitiroMerce As String
        Public OraRitiro As String
        Public Porto As String
        Public AspettoEsterioreDeiBeni As String
        Public DataInizioTrasporto As String
        Public OraInizio As String
        Public TrasportoACura As String
        Public CausaleDelTrasporto As String
        Public NumeroColli As String
        Public Peso As String
        Public ScontoSuTotale As String
        Public ScontoSuCliente As String
        Public Destinazione As String
        Public Note As String
        Public contoAttivo As Integer
        Public codicePostazione As String
        Public codiceOperatore As String
    End Structure

    ''' <summary>
    ''' Compared with DatiReportDDT_EMESSI it adds note_sensibili and azienda_corrente after Note,
    ''' and ends with fattura2, which starts False.
    ''' </summary>
    Public Structure DatiReportFATTURE_EMESSE
        Public AziendaR1 As String
        Public AziendaR2 As String
        Public AziendaR3 As String
        Public AziendaR4 As String
        Public DestinatarioR1 As String
        Public DestinatarioR2 As String
        Public DestinatarioR3 As String
        Public DestinatarioR4 As String
        Public IntestatarioR1 As String
        Public IntestatarioR2 As String
        Public IntestatarioR3 As String
        Public IntestatarioR4 As String
        Public CodiceCliente As String
        Public PartitaIva As String
        Public CodiceFiscale As String
        Public Agente As String
        Public TipoDocumento As String
        Public NumeroDocumento As String
        Public DataDocumento As String
        Public DescrizionePagamento As String
        Public BancaAppoggio As String
        Public Deposito As String
        Public TotaleMerce As String
        Public TotaleNettoMerce As String
        Public Trasporto As String
        Public Imballo As String
        Public SpeseBancarie As String
        Public NumeroSpedizione As String
        Public DescrizioneIvaR1 As String
        Public DescrizioneIvaR2 As String
        Public DescrizioneIvaR3 As String
        Public DescrizioneIvaR4 As String
        Public DescrizioneIvaR5 As String
        Public ImponibileIvaR1 As String
        Public ImponibileIvaR2 As String
        Public ImponibileIvaR3 As String
        Public ImponibileIvaR4 As String
        Public ImponibileIvaR5 As String
        Public AliquotaIvaR1 As String
        Public AliquotaIvaR2 As String
        Public AliquotaIvaR3 As String
        Public AliquotaIvaR4 As String
        Public AliquotaIvaR5 As String
        Public ImportoIvaR1 As String
        Public ImportoIvaR2 As String
        Public ImportoIvaR3 As String
        Public ImportoIvaR4 As String
        Public ImportoIvaR5 As String
        Public TotaleImponibile As String
        Public TotaleIva As String
        Public SpeseArticolo15 As String
        Public SpeseBolli As String
        Public TotaleDocumento As String
        Public AbbuonoAnticipo As String
        Public TotaleDaPagare As String
        Public ScadenzeEffetti As String
        Public Vettori As String
        Public DataRitiroMerce As String
        Public OraRitiro As String
        Public Porto As String
        Public AspettoEsterioreDeiBeni As String
        Public DataInizioTrasporto As String
        Public OraInizio As String
        Public TrasportoACura As String
        Public CausaleDelTrasporto As String
        Public NumeroColli As String
        Public Peso As String
        Public ScontoSuTotale As String
        Public ScontoSuCliente As String
        Public Destinazione As String
        Public Note As String
        Public note_sensibili As String
        Public azienda_corrente As String
        Public contoAttivo As Integer
        Public codicePostazione As String
        Public codiceOperatore As String
        Public fattura2 As Boolean
    End Structure

    ''' <summary>
    ''' residuo, variazioneResidua and residuoBuoni are Decimal; codErrore starts at 0 and desErrore
    ''' at Nothing.
    ''' </summary>
    Public Structure ScambioDatiRegistratori
        Public residuo As Decimal
        Public variazioneResidua As Decimal
        Public residuoBuoni As Decimal
        Public codErrore As Integer
        Public desErrore As String
    End Structure

    ''' <summary>
    ''' It has six Destinatario rows, against four in the other report structures. dataInizioRicerca
    ''' and dataFineRicerca are Date, so a range left unset has both ends at 1 January of year 1.
    ''' </summary>
    Public Structure DatiReportATTESTATOVENDITAEMESSO
        Public AziendaR1 As String
        Public AziendaR2 As String
        Public AziendaR3 As String
        Public AziendaR4 As String
        Public DestinatarioR1 As String
        Public DestinatarioR2 As String
        Public DestinatarioR3 As String
        Public DestinatarioR4 As String
        Public DestinatarioR5 As String
        Public DestinatarioR6 As String
        Public codiceAzienda As String
        Public dataInizioRicerca As Date
        Public dataFineRicerca As Date
        Public NumeroDocumento As String
    End Structure

    ''' <summary>
    ''' Field for field it matches DatiReportFATTURADIFFERITADETTAGLIATA below: the 69 shared
    ''' leading fields, codiceAzienda and a Date range. The two remain distinct types.
    ''' </summary>
    Public Structure DatiReportFATTURADIFFERITASEMPLIFICATA
        Public AziendaR1 As String
        Public AziendaR2 As String
        Public AziendaR3 As String
        Public AziendaR4 As String
        Public DestinatarioR1 As String
        Public DestinatarioR2 As String
        Public DestinatarioR3 As String
        Public DestinatarioR4 As String
        Public IntestatarioR1 As String
        Public IntestatarioR2 As String
        Public IntestatarioR3 As String
        Public IntestatarioR4 As String
        Public CodiceCliente As String
        Public PartitaIva As String
        Public CodiceFiscale As String
        Public Agente As String
        Public TipoDocumento As String
        Public NumeroDocumento As String
        Public DataDocumento As String
        Public DescrizionePagamento As String
        Public BancaAppoggio As String
        Public Deposito As String
        Public TotaleMerce As String
        Public TotaleNettoMerce As String
        Public Trasporto As String
        Public Imballo As String
        Public SpeseBancarie As String
        Public NumeroSpedizione As String
        Public DescrizioneIvaR1 As String
        Public DescrizioneIvaR2 As String
        Public DescrizioneIvaR3 As String
        Public DescrizioneIvaR4 As String
        Public DescrizioneIvaR5 As String
        Public ImponibileIvaR1 As String
        Public ImponibileIvaR2 As String
        Public ImponibileIvaR3 As String
        Public ImponibileIvaR4 As String
        Public ImponibileIvaR5 As String
        Public AliquotaIvaR1 As String
        Public AliquotaIvaR2 As String
        Public AliquotaIvaR3 As String
        Public AliquotaIvaR4 As String
        Public AliquotaIvaR5 As String
        Public ImportoIvaR1 As String
        Public ImportoIvaR2 As String
        Public ImportoIvaR3 As String
        Public ImportoIvaR4 As String
        Public ImportoIvaR5 As String
        Public TotaleImponibile As String
        Public TotaleIva As String
        Public SpeseArticolo15 As String
        Public SpeseBolli As String
        Public TotaleDocumento As String
        Public AbbuonoAnticipo As String
        Public TotaleDaPagare As String
        Public ScadenzeEffetti As String
        Public Vettori As String
        Public DataRitiroMerce As String
        Public OraRitiro As String
        Public Porto As String
        Public AspettoEsterioreDeiBeni As String
        Public DataInizioTrasporto As String
        Public OraInizio As String
        Public TrasportoACura As String
        Public CausaleDelTrasporto As String
        Public NumeroColli As String
        Public Peso As String
        Public ScontoSuTotale As String
        Public ScontoSuCliente As String
        Public codiceAzienda As String
        Public dataInizioRicerca As Date
        Public dataFineRicerca As Date
    End Structure

    Public Structure DatiReportFATTURADIFFERITADETTAGLIATA
        Public AziendaR1 As String
        Public AziendaR2 As String
        Public AziendaR3 As String
        Public AziendaR4 As String
        Public DestinatarioR1 As String
        Public DestinatarioR2 As String
        Public DestinatarioR3 As String
        Public DestinatarioR4 As String
        Public IntestatarioR1 As String
        Public IntestatarioR2 As String
        Public IntestatarioR3 As String
        Public IntestatarioR4 As String
        Public CodiceCliente As String
        Public PartitaIva As String
        Public CodiceFiscale As String
        Public Agente As String
        Public TipoDocumento As String
        Public NumeroDocumento As String
        Public DataDocumento As String
        Public DescrizionePagamento As String
        Public BancaAppoggio As String
        Public Deposito As String
        Public TotaleMerce As String
        Public TotaleNettoMerce As String
        Public Trasporto As String
        Public Imballo As String
        Public SpeseBancarie As String
        Public NumeroSpedizione As String
        Public DescrizioneIvaR1 As String
        Public DescrizioneIvaR2 As String
        Public DescrizioneIvaR3 As String
        Public DescrizioneIvaR4 As String
        Public DescrizioneIvaR5 As String
        Public ImponibileIvaR1 As String
        Public ImponibileIvaR2 As String
        Public ImponibileIvaR3 As String
        Public ImponibileIvaR4 As String
        Public ImponibileIvaR5 As String
        Public AliquotaIvaR1 As String
        Public AliquotaIvaR2 As String
        Public AliquotaIvaR3 As String
        Public AliquotaIvaR4 As String
        Public AliquotaIvaR5 As String
        Public ImportoIvaR1 As String
        Public ImportoIvaR2 As String
        Public ImportoIvaR3 As String
        Public ImportoIvaR4 As String
        Public ImportoIvaR5 As String
        Public TotaleImponibile As String
        Public TotaleIva As String
        Public SpeseArticolo15 As String
        Public SpeseBolli As String
        Public TotaleDocumento As String
        Public AbbuonoAnticipo As String
        Public TotaleDaPagare As String
        Public ScadenzeEffetti As String
        Public Vettori As String
        Public DataRitiroMerce As String
        Public OraRitiro As String
        Public Porto As String
        Public AspettoEsterioreDeiBeni As String
        Public DataInizioTrasporto As String
        Public OraInizio As String
        Public TrasportoACura As String
        Public CausaleDelTrasporto As String
        Public NumeroColli As String
        Public Peso As String
        Public ScontoSuTotale As String
        Public ScontoSuCliente As String
        Public codiceAzienda As String
        Public dataInizioRicerca As Date
        Public dataFineRicerca As Date
    End Structure

    ''' <summary>
    ''' dataInizioRicerca and dataFineRicerca are the only Date fields; the values here are text.
    ''' </summary>
    Public Structure DatiReportBuoniPasto
        Public SocietaEmittenteR1 As String
        Public SocietaEmittenteR2 As String
        Public SocietaEmittenteR3 As String
        Public SocietaEmittenteR4 As String
        Public CodiceAffiliato As String
        Public NumeroFattura As String
        Public DataFattura As String
        Public CodiceFiscaleSE As String
        Public PartitaIVASE As String
        Public DestinatarioR1 As String
        Public DestinatarioR2 As String
        Public DestinatarioR3 As String
        Public DestinatarioR4 As String
        Public PercentualeSconto As String
        Public ImportoScontato As String
        Public Scorporo As String
        Public Imponibile As String
        Public Iva10 As String
        Public Totale As String
        Public dataInizioRicerca As Date
        Public dataFineRicerca As Date
        Public codiceEmittente As String
    End Structure

    ''' <summary>
    ''' It holds a name and a value, both text, so a number or a date must be passed already
    ''' formatted as a string.
    ''' </summary>
    Public Structure ParametroReport
        Public NomeCampo As String
        Public Valore As String
    End Structure

    ''' <summary>
    ''' It holds four fixed pairs of Imp and Iva text fields, and no field holds their sum.
    ''' </summary>
    Public Structure RiepilogoTotali
        Public ImpEsente As String
        Public IvaEsente As String
        Public ImpQuattro As String
        Public IvaQuattro As String
        Public ImpDieci As String
        Public IvaDieci As String
        Public ImpVenti As String
        Public IvaVenti As String
    End Structure

    Public Structure Postazione
        Public codice As String
        Public denominazione As String
        Public password As String
        Public idharddisk As String
    End Structure

    ''' <summary>
    ''' euro, punti, valoreCorrente and the other Decimal fields start at 0. validitaPeriodica
    ''' starts False, and inizioValidita and fineValidita start at Date.MinValue.
    ''' </summary>
    Public Structure Fidelity
        Public codice As String
        Public euro As Decimal
        Public punti As Decimal
        Public valoreCorrente As Decimal
        Public fidoMassimo As Decimal
        Public validitaPeriodica As Boolean
        Public inizioValidita As Date
        Public fineValidita As Date
        Public idTipologia As Integer
        Public idUnita As Integer
        Public immagine As String
        Public bonus As Decimal
        Public sogliaBonus As Decimal
        Public ripetitivo As Boolean
        Public stampaTagliando As Boolean
        Public barcode As String
        Public barcode2D As String
        Public improntaBiometrica As String
    End Structure

    ''' <summary>
    ''' ggCreazione, mmCreazione and aaCreazione are three separate String fields rather than one
    ''' Date, so the structure does not check them against a calendar.
    ''' </summary>
    Public Structure BackupDb
        Public Codice As String
        Public Tipologia As String
        Public Periodicita As String
        Public ggCreazione As String
        Public mmCreazione As String
        Public aaCreazione As String
        Public CodOperatore As String
        Public CodAzienda As String
    End Structure

    ''' <summary>
    ''' orainizio and orafine are text, so any comparison between them is a text comparison, under
    ''' which "9:00" sorts after "10:00".
    ''' </summary>
    Public Structure Turno
        Public codice As String
        Public denominazione As String
        Public password As String
        Public orainizio As String
        Public orafine As String
        Public predefinito As Boolean
    End Structure

    Public Structure Listino
        Public codice As String
        Public denominazione As String
        Public corrente As String
    End Structure

    Public Structure CodiceABarre
        Public Codice As String
        Public Denominazione As String
    End Structure

    Public Structure BancaForDocumentistica
        Public Denominazione As String
        Public Iban As String
    End Structure

    Public Structure Deposito
        Public codice As String
        Public via As String
        Public nomecomune As String
        Public telefono As String
        Public fax As String
        Public mail As String
        Public denominazione As String
        Public web As String
    End Structure

    Public Structure TipologiePagamenti
        Public codice As String
        Public denominazione As String
        Public image As String
    End Structure

    ''' <summary>
    ''' The fifteen fc fields are Single, which keeps about seven significant digits. noScadenzaPwd
    ''' starts False, and dataInizioPwd and dataFinePwd start at Date.MinValue.
    ''' </summary>
    Public Structure Operatore
        Public codice As String
        Public denominazione As String
        Public cognome As String
        Public nome As String
        Public via As String
        Public comune As String
        Public telefono As String
        Public fax As String
        Public cellulare As String
        Public mail As String
        Public web As String
        Public codiceFiscale As String
        Public iva As String
        Public barcode As String
        Public codiceAzienda As String
        Public tipologiaoperatore As String
        Public fc500e As Single
        Public fc200e As Single
        Public fc100e As Single
        Public fc50e As Single
        Public fc20e As Single
        Public fc10e As Single
        Public fc5e As Single
        Public fc2e As Single
        Public fc1e As Single
        Public fc50c As Single
        Public fc20c As Single
        Public fc10c As Single
        Public fc5c As Single
        Public fc2c As Single
        Public fc1c As Single
        Public utente As String
        Public password As String
        Public dataInizioPwd As Date
        Public dataFinePwd As Date
        Public noScadenzaPwd As Boolean
        Public improntaBiometrica As String
    End Structure

    Public Structure Persona
        Public codice As String
    End Structure

    Public Structure Banca
        Public codice As String
        Public denominazione As String
        Public nomecomune As String
        Public abi As String
        Public withagenzia As String
    End Structure

    Public Structure Agenzia
        Public codice As String
        Public denominazione As String
        Public via As String
        Public citta As String
        Public frazione As String
        Public provincia As String
        Public cab As String
        Public cap As String
    End Structure

    Public Structure Agenziaexist
        Public codice As String
        Public denominazione As String
    End Structure

    ''' <summary>
    ''' cambio is text, so a caller must parse it before use, and the parse depends on the decimal
    ''' separator of the culture used.
    ''' </summary>
    Public Structure Valute
        Public codice As String
        Public divisa As String
        Public cambio As String
        Public divisariferimento As String
        Public image As String
    End Structure

    Public Structure TipologiaCliente
        Public codice As String
        Public denominazione As String
    End Structure

    Public Structure Vettore
        Public Codice As String
        Public Denominazione As String
        Public cognome As String
        Public nome As String
        Public Via As String
        Public Comune As String
        Public Telefono As String
        Public Fax As String
        Public Cellulare As String
        Public Mail As String
        Public CodiceFiscale As String
        Public PIVA As String
        Public NomeBreve As String
        Public tariffavettore As String
    End Structure

    ''' <summary>
    ''' dataDiNascita is the only field that is not a String, and it starts at Date.MinValue.
    ''' </summary>
    Public Structure Cliente
        Public codice As String
        Public cognome As String
        Public nome As String
        Public via As String
        Public nomecomune As String
        Public telefono As String
        Public TipologiaPagamento As String
        Public fax As String
        Public cellulare As String
        Public mail As String
        Public codfisc As String
        Public piva As String
        Public denominazione As String
        Public nomebreve As String
        Public banca As String
        Public agenzia As String
        Public contocorrente As String
        Public cin As String
        Public abi As String
        Public cab As String
        Public frazione As String
        Public bban As String
        Public iban As String
        Public web As String
        Public tipologiacliente As String
        Public Sconto As String
        Public Maggiorazione As String
        Public AliqSconto As String
        Public AliqMaggiorazione As String
        Public inordine As String
        Public nonInAutomatico As String
        Public cap As String
        Public prov As String
        Public note As String
        Public dataDiNascita As Date
    End Structure

    ''' <summary>
    ''' It holds a subset of Cliente's fields, with Provincia, Cap and Annotazioni where Cliente has
    ''' prov, cap and note. This class has no conversion between the two.
    ''' </summary>
    Public Structure ClienteForDocumentistica
        Public codice As String
        Public cognome As String
        Public nome As String
        Public via As String
        Public nomecomune As String
        Public TipologiaPagamento As String
        Public mail As String
        Public codfisc As String
        Public piva As String
        Public denominazione As String
        Public nomebreve As String
        Public frazione As String
        Public Sconto As String
        Public Maggiorazione As String
        Public AliqSconto As String
        Public AliqMaggiorazione As String
        Public Provincia As String
        Public Cap As String
        Public Annotazioni As String
    End Structure

    ''' <summary>
    ''' Its fields repeat Cliente's from codice through inordine, without tipologiacliente, as a
    ''' separate type.
    ''' </summary>
    Public Structure EmittenteBuoniPasto
        Public codice As String
        Public cognome As String
        Public nome As String
        Public via As String
        Public nomecomune As String
        Public telefono As String
        Public TipologiaPagamento As String
        Public fax As String
        Public cellulare As String
        Public mail As String
        Public codfisc As String
        Public piva As String
        Public denominazione As String
        Public nomebreve As String
        Public banca As String
        Public agenzia As String
        Public contocorrente As String
        Public cin As String
        Public abi As String
        Public cab As String
        Public frazione As String
        Public bban As String
        Public iban As String
        Public web As String
        Public Sconto As String
        Public Maggiorazione As String
        Public AliqSconto As String
        Public AliqMaggiorazione As String
        Public inordine As String
    End Structure

    Public Structure Comune
        Public Codice As String
        Public Descrizione As String
        Public CAP As String
        Public Provincia As String
        Public Prefisso As String
    End Structure

    ''' <summary>
    ''' pop3, smtp and imap are plain strings, and the structure has no field for a port.
    ''' </summary>
    Public Structure ServerMail
        Public indirizzo As String
        Public descrizione As String
        Public pop3 As String
        Public smtp As String
        Public imap As String
    End Structure

#End Region

End Class
