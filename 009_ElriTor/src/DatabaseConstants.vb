''' <summary>
''' Every member here is a Public Const, so its value is copied into each assembly that uses it when
''' that assembly compiles. After changing a value, rebuild every project that references this
''' module, or the old name stays in use. Only the string value reaches the database; the constant's
''' own name is free. A value must match its table or procedure character for character, including
''' underscores, spaces and spelling.
''' </summary>
Public Module DatabaseConstants

#Region "Nomi delle Tabelle"
    ''' <summary>
    ''' Nome della tabella ARTICOLI.
    ''' </summary>
    Public Const NOMETABELLAARTICOLI As String = "ARTICOLI"
    ''' <summary>
    ''' Table of units of measure. SPSELECTUNITA reads all of it, and SPSELECTUNITABYCODARTICOLO
    ''' returns the unit for one article.
    ''' </summary>
    Public Const NOMETABELLAUNITA As String = "UNITA"
    ''' <summary>
    ''' Nome della tabella BARCODES.
    ''' </summary>
    Public Const NOMETABELLABARCODES As String = "BARCODES"
    ''' <summary>
    ''' Nome della tabella ALIQUOTE.
    ''' </summary>
    Public Const NOMETABELLAALIQUOTE As String = "ALIQUOTE"
    ''' <summary>
    ''' Nome della tabella CATEGORIE.
    ''' </summary>
    Public Const NOMETABELLACATEGORIE As String = "CATEGORIE"
    ''' <summary>
    ''' Nome della tabella CONFEZIONI.
    ''' </summary>
    Public Const NOMETABELLACONFEZIONI As String = "CONFEZIONI"
    ''' <summary>
    ''' Table of municipalities. Its own set of procedures is SPSELECTCOMUNI through SPDELETECOMUNE,
    ''' near the end of the procedures region. SPSELECTCOMUNE, SPSELECTCOMUNEFROMCODICE and
    ''' SPSELECTFULLCOMUNEFROMCODICE are three separate procedure names.
    ''' </summary>
    Public Const NOMETABELLACOMUNI As String = "COMUNI"
    ''' <summary>
    ''' Nome della tabella FORNITORI.
    ''' </summary>
    Public Const NOMETABELLAFORNITORI As String = "FORNITORI"
    ''' <summary>
    ''' Nome della tabella GIACENZECONFEZIONI.
    ''' </summary>
    Public Const NOMETABELLA As String = "GIACENZECONFEZIONI"
    ''' <summary>
    ''' Nome della tabella GIACENZE.
    ''' </summary>
    Public Const NOMETABELLAGIACENZE As String = "GIACENZE"
    ''' <summary>
    ''' Nome della tabella GRUPPI.
    ''' </summary>
    Public Const NOMETABELLAGRUPPI As String = "GRUPPI"
    ''' <summary>
    ''' Table of sectors. It is read by denomination or by code through the SPSELECTSETTORE
    ''' procedures, and its counter is written through SPINSERTCONTATORESETTORI.
    ''' </summary>
    Public Const NOMETABELLASETTORI As String = "SETTORI"
    ''' <summary>
    ''' Nome della tabella MARCHE.
    ''' </summary>
    Public Const NOMETABELLAMARCHE As String = "MARCHE"
    ''' <summary>
    ''' Nome della tabella ARTICOLIFORNITORI.
    ''' </summary>
    Public Const NOMETABELLAARTICOLIFORNITORI As String = "ARTICOLIFORNITORI"
    ''' <summary>
    ''' The value differs from NOMETABELLAARTICOLIFORNITORI ("ARTICOLIFORNITORI") only by the
    ''' underscore. The two are separate table names, so neither may be replaced by the other.
    ''' </summary>
    Public Const NOMETABELLAARTICOLI_FORNITORI As String = "ARTICOLI_FORNITORI"
    ''' <summary>
    ''' Nome della tabella CLIENTI.
    ''' </summary>
    Public Const NOMETABELLACLIENTI As String = "CLIENTI"
    ''' <summary>
    ''' Table of carriers. It has a full CRUD set plus lookups by code (SPSELECTVETTOREFROMCODICE,
    ''' SPSELECTFULLVETTOREFROMCODICE) and by denomination (SPSELECTFULLVETTOREFROMDENOMINAZIONE).
    ''' </summary>
    Public Const NOMETABELLAVETTORI As String = "VETTORI"
    ''' <summary>
    ''' Table of operators. Its links to articles and categories go through the
    ''' SPINSERTOPERATORIARTICOLI and SPINSERTOPERATORICATEGORIE procedures. There is no table
    ''' constant for either link.
    ''' </summary>
    Public Const NOMETABELLAOPERATORI As String = "OPERATORI"
    ''' <summary>
    ''' Operator types. Both this and TIPOLOGIECLIENTI are addressed by denomination as well as by
    ''' code, so denominations are used as lookup keys.
    ''' </summary>
    Public Const NOMETABELLATIPOLOGIEOPERATORI As String = "TIPOLOGIEOPERATORI"
    Public Const NOMETABELLATIPOLOGIECLIENTI As String = "TIPOLOGIECLIENTI"
    ''' <summary>
    ''' Table of shifts. SPTURNOPREDEFINITO is its own procedure, separate from the shift CRUD set.
    ''' </summary>
    Public Const NOMETABELLATURNI As String = "TURNI"
    ''' <summary>
    ''' Banks, and below them the agencies (AGENZIE). The link between the two has its own insert
    ''' and delete procedures: SPINSERTAGENZIAFORBANCA and SPDELETEBANCHEAGENZIE.
    ''' </summary>
    Public Const NOMETABELLABANCHE As String = "BANCHE"
    Public Const NOMETABELLAAGENZIE As String = "AGENZIE"
    ''' <summary>
    ''' The value "VALUTE" differs from the table name "DIVISE" below. The currency procedures use
    ''' both words: SPSELECTPROGIDVALUTE names VALUTE, while SPINSERTDIVISE and the others name
    ''' DIVISE.
    ''' </summary>
    Public Const NOMETABELLAVALUTE As String = "VALUTE"
    ''' <summary>
    ''' Table of price lists. The identifiers at the end of this module ("L1" to "L5") are kept as
    ''' constants here, apart from this table.
    ''' </summary>
    Public Const NOMETABELLALISTINI As String = "LISTINI"
    Public Const NOMETABELLAPAGAMENTI As String = "PAGAMENTI"
    ''' <summary>
    ''' Orders table. Each order state below has its own table with its own select procedure:
    ''' spediti, evasi, da saldare.
    ''' </summary>
    Public Const NOMETABELLAORDINI As String = "ORDINI"
    ''' <summary>
    ''' Underscored value. It is paired with SPSELECTORDINISPEDITI and SPDELETEORDINISPEDITI.
    ''' </summary>
    Public Const NOMETABELLAORDINISPEDITI As String = "ORDINI_SPEDITI"
    Public Const NOMETABELLAORDINIEVASI As String = "ORDINI_EVASI"
    ''' <summary>
    ''' Orders awaiting settlement. They are read through SPSELECTORDINIDASALDARE and removed
    ''' through SPDELETEORDINIDASALDARE.
    ''' </summary>
    Public Const NOMETABELLAORDINIDASALDARE As String = "ORDINI_DA_SALDARE"
    ''' <summary>
    ''' Client lines of an order. They have their own update and delete procedures
    ''' (SPUPDATEVOCIINORDINECLIENTI, SPDELETEVOCIINORDINECLIENTI), separate from the order header.
    ''' </summary>
    Public Const NOMETABELLAVOCIINORDINECLIENTI As String = "VOCI_INORDINE_CLIENTI"
    ''' <summary>
    ''' Temporary packages. The CRUD set, counter and lookup procedures follow further down, along
    ''' with SPLOADORCLEARCONFEZIONITEMPORANEEBYCODID.
    ''' </summary>
    Public Const NOMETABELLACONFEZIONITEMPORANEE As String = "CONFEZIONI_TEMPORANEE"
    ''' <summary>
    ''' Receipts table. Receipts paid with meal vouchers are kept in the separate
    ''' SCONTRINI_BUONIPASTO table.
    ''' </summary>
    Public Const NOMETABELLASCONTRINI As String = "SCONTRINI"
    ''' <summary>
    ''' Currencies. Exchange rates are read by currency pair through SPSELECTCAMBIOBYDIVISE, and the
    ''' reference currency through SPSELECTDENOMINAZIONEDIVISAISRIFERIMENTO.
    ''' </summary>
    Public Const NOMETABELLADIVISE As String = "DIVISE"
    Public Const NOMETABELLAARTICOLILISTINI As String = "ARTICOLI_LISTINI"
    ''' <summary>
    ''' Unlike ORDINI_SPEDITI and ORDINI_EVASI, this value has no underscore. Write it exactly as
    ''' given.
    ''' </summary>
    Public Const NOMETABELLAORDINIRICEVUTI As String = "ORDINIRICEVUTI"
    ''' <summary>
    ''' Fiscal closures. The only procedure for them in this module is SPINSERTCHIUSUREFISCALI.
    ''' </summary>
    Public Const NOMETABELLACHIUSUREFISCALI As String = "CHIUSUREFISCALI"
    ''' <summary>
    ''' Transport documents for internal orders. These are kept apart from DDT_EMESSI and use their
    ''' own progid, insert and select procedures.
    ''' </summary>
    Public Const NOMETABELLADDTORDINIINTERNI As String = "DDT_ORDINI_INTERNI"
    Public Const NOMETABELLADDTEMESSI As String = "DDT_EMESSI"
    ''' <summary>
    ''' Issued invoices. Each kind of issued document (DDT, fatture, U88, ricevute, carte valori)
    ''' has a counter insert, a progid select, a next-id select and an insert procedure.
    ''' </summary>
    Public Const NOMETABELLAFATTUREEMESSE As String = "FATTURE_EMESSE"
    ''' <summary>
    ''' The table value is "RICEVUTE", but its procedures use "RICEVUTEFISCALI".
    ''' </summary>
    Public Const NOMETABELLARICEVUTE As String = "RICEVUTE"
    Public Const NOMETABELLAU88PATENTINO As String = "U88_PATENTINO"
    Public Const NOMETABELLAVENDITECARTEVALORI As String = "VENDITECARTEVALORI"
    ''' <summary>
    ''' The table value is singular ("CORRISPETTIVONONRISCOSSO"), while its procedures use the
    ''' plural "CORRISPETTIVINONRISCOSSI". Neither can be derived from the other.
    ''' </summary>
    Public Const NOMETABELLACORRISPETTIVONONRISCOSSO As String = "CORRISPETTIVONONRISCOSSO"
    Public Const NOMETABELLASCONTRINOPARLANTE As String = "SCONTRINOPARLANTE"
    ''' <summary>
    ''' Meal-voucher issuers. Their denominations (tagli) live in TAGLIBUONIPASTO and are linked
    ''' through SPINSERTEMITTENTITAGLIBUONIPASTO.
    ''' </summary>
    Public Const NOMETABELLAEMITTENTIBUONIPASTO As String = "EMITTENTIBUONIPASTO"
    Public Const NOMETABELLATAGLIBUONIPASTO As String = "TAGLIBUONIPASTO"
    ''' <summary>
    ''' Vouchers placed on an open receipt. These are added and removed through
    ''' SPINSERTTAGLIOONCONTO and SPDELETETAGLIOONCONTO.
    ''' </summary>
    Public Const NOMETABELLACONTISCONTRINOBUONIPASTO As String = "CONTISCONTRINO_BUONIPASTO"
    Public Const NOMETABELLASCONTRINIBUONIPASTO As String = "SCONTRINI_BUONIPASTO"
    ''' <summary>
    ''' Buffer of internal orders, keyed per workstation. The procedures for it read, check on close
    ''' and erase by CODPOSTAZIONE.
    ''' </summary>
    Public Const NOMETABELLAORDINIINTERNIBUFFER As String = "ORDINIINTERNIBUFFER"
    Public Const NOMETABELLADEPOSITI As String = "DEPOSITI"
    Public Const NOMETABELLACONFEZIONIFORNITORI As String = "CONFEZIONI_FORNITORI"
    ''' <summary>
    ''' Backup table. The backup buffer procedures (BCKBUFFER) have no table constant of their own
    ''' here.
    ''' </summary>
    Public Const NOMETABELLABACKUPDB As String = "BACKUPDB"
    Public Const NOMETABELLATESTATE As String = "TESTATE"
    ''' <summary>
    ''' Underscored value. The edicola procedures also use "ARTICOLI_EDICOLA", so this one can be
    ''' matched by text.
    ''' </summary>
    Public Const NOMETABELLAARTICOLIEDICOLA As String = "ARTICOLI_EDICOLA"
    Public Const NOMETABELLAPRODOTTI As String = "PRODOTTI"
    ''' <summary>
    ''' This value and the three below contain a space. Any SQL text built from them must quote the
    ''' identifier, or the statement splits at the space.
    ''' </summary>
    Public Const NOMETABELLACLIENTICONGENERICO As String = "CLIENTI CON GENERICO"
    Public Const NOMETABELLAATTESTATIEMESSI As String = "ATTESTATI EMESSI"
    ''' <summary>
    ''' The table name has a space ("ARTICOLI COMPOSTI"), but its procedures use an underscore
    ''' ("SP_SELECT_ARTICOLI_COMPOSTI"). Procedure names cannot be produced from this constant by
    ''' string substitution.
    ''' </summary>
    Public Const NOMETABELLAARTICOLICOMPOSTI As String = "ARTICOLI COMPOSTI"
    ''' <summary>
    ''' Same split as above. The table is "ARTICOLI FIGLI", while the procedures say "ARTICOLIFIGLI"
    ''' or "ARTICOLI_COMPOSTI_FIGLI".
    ''' </summary>
    Public Const NOMETABELLAARTICOLIFIGLI As String = "ARTICOLI FIGLI"

#End Region

#Region "Nomi delle stored procedures"
    ''' <summary>
    ''' Nome della stored procedure per la selezione della tabella UNITA.
    ''' </summary>
    Public Const SPSELECTUNITA As String = "SP_SELECT_UNITA"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle confezioni per un articolo.
    ''' </summary>
    Public Const SPSELECTCONFEZIONIBYCODEARTICOLO As String = "SP_SELECT_CONFEZIONI_BYCODEARTICOLO"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del ProgId dalla tabella ARTICOLI.
    ''' </summary>
    Public Const SPSELECTPROGIDARTICOLI As String = "SP_SELECT_PROGID_ARTICOLI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dei codici delle marche.
    ''' </summary>
    Public Const SPSELECTCODICEFROMMARCA As String = "SP_SELECT_CODICE_FROM_MARCA"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dei codici delle categorie.
    ''' </summary>
    Public Const SPSELECTCODICEFROMCATEGORIA As String = "SP_SELECT_CODICE_FROM_CATEGORIA"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dei codici dei gruppi.
    ''' </summary>
    Public Const SPSELECTCODICEFROMGRUPPO As String = "SP_SELECT_CODICE_FROM_GRUPPO"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dei codici dei fornitori.
    ''' </summary>
    Public Const SPSELECTCODICEFROMFORNITORE As String = "SP_SELECT_CODICE_FROM_FORNITORE"
    ''' <summary>
    ''' Nome della stored procedure per l'inserimento una confezione in un articolo.
    ''' </summary>
    Public Const SPINSERTCONFEZIONEFORARTICOLO As String = "SP_INSERT_CONFEZIONE_FOR_ARTICOLO"
    ''' <summary>
    ''' Nome della stored procedure per l'inserimento un articolo.
    ''' </summary>
    Public Const SPINSERTARTICOLI As String = "SP_INSERT_ARTICOLI"
    ''' <summary>
    ''' Nome della stored procedure per l'aggiornamento di un articolo.
    ''' </summary>
    Public Const SPUPDATEARTICOLI As String = "SP_UPDATE_ARTICOLI"
    ''' <summary>
    ''' Nome della stored procedure per la cancellazione di un articolo.
    ''' </summary>
    Public Const SPDELETEARTICOLI As String = "SP_DELETE_ARTICOLI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione della quantita che compete ad una confezione.
    ''' </summary>
    Public Const SPSELECTQUANTITAFORCONFEZIONE As String = "SP_SELECT_QUANTITA_FOR_CONFEZIONE"
    ''' <summary>
    ''' Nome della stored procedure per l'inserimento di un codice a barre.
    ''' </summary>
    Public Const SPINSERTBARCODES As String = "SP_INSERT_BARCODES"
    ''' <summary>
    ''' Nome della stored procedure per l'aggiornamento di un codice a barre
    ''' </summary>
    Public Const SPUPDATEBARCODES As String = "SP_UPDATE_BARCODES"
    ''' <summary>
    ''' Nome della stored procedure per la cancellazione di un codice a barre
    ''' </summary>
    Public Const SPDELETECODICEABARRE As String = "SP_DELETE_CODICEABARRE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del ProgId dalla tabella Categorie.
    ''' </summary>
    Public Const SPSELECTPROGIDCATEGORIE As String = "SP_SELECT_PROGID_CATEGORIE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dell'aliquota atto a recuperare il codice dell'aliquota dalla denominazione.
    ''' </summary>
    Public Const SPSELECTALIQUOTAFROMDENOMINAZIONE As String = "SP_SELECT_ALIQUOTA_FROM_DENOMINAZIONE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle denominazioni delle aliquote.
    ''' </summary>
    Public Const SPSELECTDENOMINAZIONIALIQUOTE As String = "SP_SELECT_DENOMINAZIONI_ALIQUOTE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del ProgId dalla tabella Confezioni.
    ''' </summary>
    Public Const SPSELECTPROGIDCONFEZIONI As String = "SP_SELECT_PROGID_CONFEZIONI"
    ''' <summary>
    ''' Nome della stored procedure per l'inserimento di una confezione.
    ''' </summary>
    Public Const SPINSERTCONFEZIONI As String = "SP_INSERT_CONFEZIONI"
    ''' <summary>
    ''' Nome della stored procedure per l'aggiornamento di una confezione.
    ''' </summary>
    Public Const SPUPDATECONFEZIONI As String = "SP_UPDATE_CONFEZIONI"
    ''' <summary>
    ''' Nome della stored procedure per la cancellazione di una confezione.
    ''' </summary>
    Public Const SPDELETECONFEZIONI As String = "SP_DELETE_CONFEZIONI"
    ''' <summary>
    ''' Nome della stored procedure per l'aggiornmento della quantita di una confezione.
    ''' </summary>
    Public Const SPUPDATEQUANTITACONFEZIONI As String = "SP_UPDATE_QUANTITACONFEZIONI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione della quantita che compete ad una confezione.
    ''' </summary>
    Public Const SPSELECTCONFEZIONIQUANTITA As String = "SP_SELECT_CONFEZIONI_QUANTITA"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del ProgId dalla tabella Fornitori.
    ''' </summary>
    Public Const SPSELECTPROGIDFORNITORI As String = "SP_SELECT_PROGID_FORNITORI"
    ''' <summary>
    ''' Nome della stored procedure per l'inserimento di un fornitore.
    ''' </summary>
    Public Const SPINSERTFORNITORI As String = "SP_INSERT_FORNITORI"
    ''' <summary>
    ''' Nome della stored procedure per l'aggiornamento di un fornitore.
    ''' </summary>
    Public Const SPUPDATEFORNITORI As String = "SP_UPDATE_FORNITORI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione di un comune.
    ''' </summary>
    Public Const SPSELECTCOMUNE As String = "SP_SELECT_COMUNE"
    ''' <summary>
    ''' Nome della stored procedure per la cancellazione di un fornitore.
    ''' </summary>
    Public Const SPDELETEFORNITORI As String = "SP_DELETE_FORNITORI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione della quantita che compete ad una confezione per un dato codice di un articolo.
    ''' </summary>
    Public Const SPSELECTQTAFROMCODARTICOLO As String = "SP_SELECTQTA_FROMCODARTICOLO"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del ProgId dalla tabella Gruppi.
    ''' </summary>
    Public Const SPSELECTPROGIDGRUPPI As String = "SP_SELECT_PROGID_GRUPPI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del settore a partire dalla denominazione.
    ''' </summary>
    Public Const SPSELECTSETTOREFROMDENOMINAZIONE As String = "SP_SELECT_SETTORE_FROM_DENOMINAZIONE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle denominazioni dei settori.
    ''' </summary>
    Public Const SPSELECTDENOMINAZIONISETTORI As String = "SP_SELECT_DENOMINAZIONI_SETTORI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del ProgId dalla tabella Marche.
    ''' </summary>
    Public Const SPSELECTPROGIDMARCHE As String = "SP_SELECT_PROGID_MARCHE"
    ''' <summary>
    ''' Nome della stored procedure per l'inserimento di una marca.
    ''' </summary>
    Public Const SPINSERTMARCHE As String = "SP_INSERT_MARCHE"
    ''' <summary>
    ''' Nome della stored procedure per l'aggiornamento di una marca.
    ''' </summary>
    Public Const SPUPDATEMARCHE As String = "SP_UPDATE_MARCHE"
    ''' <summary>
    ''' Nome della stored procedure per la cancellazione di una marca.
    ''' </summary>
    Public Const SPDELETEMARCHE As String = "SP_DELETE_MARCHE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione degli articoli.
    ''' </summary>
    Public Const SPSELECTARTICOLI As String = "SP_SELECT_ARTICOLI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle categorie.
    ''' </summary>
    Public Const SPSELECTCATEGORIE As String = "SP_SELECT_CATEGORIE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dei gruppi.
    ''' </summary>
    Public Const SPSELECTGRUPPI As String = "SP_SELECT_GRUPPI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dei fornitori.
    ''' </summary>
    Public Const SPSELECTFORNITORI As String = "SP_SELECT_FORNITORI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle marche.
    ''' </summary>
    Public Const SPSELECTMARCHE As String = "SP_SELECT_MARCHE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dei codici a barre.
    ''' </summary>
    Public Const SPSELECTCODICIABARRE As String = "SP_SELECT_CODICIABARRE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dei settori.
    ''' </summary>
    Public Const SPSELECTSETTORI As String = "SP_SELECT_SETTORI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle confezioni.
    ''' </summary>
    Public Const SPSELECTCONFEZIONI As String = "SP_SELECT_CONFEZIONI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione della marca a partire dal codice.
    ''' </summary>
    Public Const SPSELECTMARCAFROMCODICE As String = "SP_SELECT_MARCA_FROM_CODICE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione della categoria a partire dal codice.
    ''' </summary>
    Public Const SPSELECTCATEGORIAFROMCODICE As String = "SP_SELECT_CATEGORIA_FROM_CODICE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del gruppo a partire dal codice.
    ''' </summary>
    Public Const SPSELECTGRUPPOFROMCODICE As String = "SP_SELECT_GRUPPO_FROM_CODICE"
    ''' <summary>
    ''' The three comune lookups (this one, SPSELECTCOMUNE and SPSELECTFULLCOMUNEFROMCODICE) are
    ''' separate procedure names and cannot stand in for one another.
    ''' </summary>
    Public Const SPSELECTCOMUNEFROMCODICE As String = "SP_SELECT_COMUNE_FROM_CODICE" 'Serve per recuperare il comune
    ''' <summary>
    ''' Nome della stored procedure per la selezione dei fornitori a partire dal codice.
    ''' </summary>
    Public Const SPSELECTFULLFORNITOREFROMCODICE As String = "SP_SELECT_FULL_FORNITORE_FROM_CODICE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dell'agio classe di merceologica a partire dal codice categoria.
    ''' </summary>
    Public Const SPSELECTAGIOFORCATEGORIABYCODE As String = "SP_SELECT_AGIOFORCATEGORIA_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del fornitore a partire dal codice.
    ''' </summary>
    Public Const SPSELECTFORNITOREFROMCODICE As String = "SP_SELECT_FORNITORE_FROM_CODICE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione della quantita in giacenza a partire dal codice dell'articolo.
    ''' </summary>
    Public Const SPGETQUANTITAINGIACENZABYCODEARTICOLO As String = "SP_GETQUANTITAINGIACENZA_BYCODEARTICOLO"
    ''' <summary>
    ''' Nome della stored procedure per la selezione degli articoli per codice.
    ''' </summary>
    Public Const SPSELECTARTICOLIBYCODE As String = "SP_SELECT_ARTICOLI_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dei codici a barre a partire dal codice.
    ''' </summary>
    Public Const SPSELECTCODICEABARREFROMCODICE As String = "SP_SELECT_CODICEABARRE_FROM_CODICE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle confezioni per codice.
    ''' </summary>
    Public Const SPSELECTCONFEZIONEBYCODE As String = "SP_SELECT_CONFEZIONE_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del settore a partire dal codice.
    ''' </summary>
    Public Const SPSELECTSETTOREFROMCODICE As String = "SP_SELECT_SETTORE_FROM_CODICE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle marche per codice.
    ''' </summary>
    Public Const SPSELECTMARCABYCODE As String = "SP_SELECT_MARCA_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del ProgId dal tabella Settori.
    ''' </summary>
    Public Const SPSELECTPROGIDSETTORI As String = "SP_SELECT_PROGID_SETTORI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle aziende a partire dal nome utente.
    ''' </summary>
    Public Const SPSELECTAZIENDEBYUSERNAME As String = "SP_SELECT_AZIENDE_BYUSERNAME"
    ''' <summary>
    ''' Nome della stored procedure per la selezione della quantita che compete ad una confezione per un dato codice di un articolo.
    ''' </summary>
    Public Const SPSELECTQTAINCONFFROMCODARTICOLO As String = "SP_SELECTQTAINCONF_FROMCODARTICOLO"
    ''' <summary>
    ''' Nome della stored procedure per la selezione degli articoli per codice nella tabella delle giacenze in confezione.
    ''' </summary>
    Public Const SPGETQUANTITAINGIACENZAINCONFEZIONEBYCODEARTICOLO As String = "SP_GETQUANTITAINGIACENZA_INCONFEZIONE_BYCODEARTICOLO"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del fornitore per denominazione.
    ''' </summary>
    Public Const SPSELECTFORNITOREDENOMINAZIONE As String = "SP_SELECT_FORNITORE_DENOMINAZIONE"
    ''' <summary>
    ''' Nome della stored procedure per l'inserimento della coppia CodiceArticolo-CodiceFornitore.
    ''' </summary>
    Public Const SPINSERTCODICEFORNITOREPERARTICOLO As String = "SP_INSERT_CODICEFORNITORE_PER_ARTICOLO"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dalla tabella articoli_Fornitori.
    ''' </summary>
    Public Const SPSELECTARTICOLIFORNITORI As String = "SP_SELECT_ARTICOLI_FORNITORI"
    ''' <summary>
    ''' Nome della stored procedure che serve a recuperare il codice Fornitore a partire dalla descrizione dell'Articolo.
    ''' </summary>
    Public Const SPSELECTCODEFORNITOREFROMDESCRIZIONE As String = "SP_SELECT_CODEFORNITORE_FROM_DESCRIZIONE"
    ''' <summary>
    ''' Nome della stored procedure che serve a recuperare il Codice articolo per il riferimento fornitore a partire dal codice del Fornitore.
    ''' </summary>
    Public Const SPSELECTCODARTFORNITOREFROMFORNITORE As String = "SP_SELECT_CODARTFORNITORE_FROM_FORNITORE"
    ''' <summary>
    ''' Nome della stored procedure per l'inserimento di un cliente.
    ''' </summary>
    Public Const SPINSERTCLIENTI As String = "SP_INSERT_CLIENTI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione della tabella Clienti.
    ''' </summary>
    Public Const SPSELECTCLIENTI As String = "SP_SELECT_CLIENTI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione della tabella Clienti a partire dal codice.
    ''' </summary>
    Public Const SPSELECTFULLCLIENTEFROMCODICE As String = "SP_SELECT_FULL_CLIENTE_FROM_CODICE"
    ''' <summary>
    ''' Nome delle stored procedure per la selezione del ProgId dalla tabella Clienti.
    ''' </summary>
    Public Const SPSELECTPROGIDCLIENTI As String = "SP_SELECT_PROGID_CLIENTI"
    ''' <summary>
    ''' Nome delle stored procedure per l'aggiornmento sulla tabella Clienti.
    ''' </summary>
    Public Const SPUPDATECLIENTI As String = "SP_UPDATE_CLIENTI"
    ''' <summary>
    ''' Nome della stored procedure per la cancellazione di un cliente.
    ''' </summary>
    Public Const SPDELETECLIENTI As String = "SP_DELETE_CLIENTI"
    ''' <summary>
    ''' Nome delle stored procedure per la selezione del ProgId dalla tabella Vettori.
    ''' </summary>
    Public Const SPSELECTPROGIDVETTORI As String = "SP_SELECT_PROGID_VETTORI"
    ''' <summary>
    ''' Nome della stored procedure per l'inserimento di un vettore.
    ''' </summary>
    Public Const SPINSERTVETTORI As String = "SP_INSERT_VETTORI"
    ''' <summary>
    ''' Nome della stored procedure per l'aggiornamento di un vettore.
    ''' </summary>
    Public Const SPUPDATEVETTORI As String = "SP_UPDATE_VETTORI"
    ''' <summary>
    ''' Nome della stored procedure per la cancellazione di un vettore.
    ''' </summary>
    Public Const SPDELETEVETTORI As String = "SP_DELETE_VETTORI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dei vettori
    ''' </summary>
    Public Const SPSELECTVETTORI As String = "SP_SELECT_VETTORI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del vettore a partire dal codice.
    ''' </summary>
    Public Const SPSELECTVETTOREFROMCODICE As String = "SP_SELECT_VETTORE_FROM_CODICE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione completa del vettore a partire dal codice.
    ''' </summary>
    Public Const SPSELECTFULLVETTOREFROMCODICE As String = "SP_SELECT_FULL_VETTORE_FROM_CODICE"
    ''' <summary>
    ''' Nome delle stored procedure per la selezione del ProgId dalla tabella Operatori.
    ''' </summary>
    Public Const SPSELECTPROGIDOPERATORI As String = "SP_SELECT_PROGID_OPERATORI"
    ''' <summary>
    ''' Nome della stored procedure per l'inserimento di un operatore.
    ''' </summary>
    Public Const SPINSERTOPERATORI As String = "SP_INSERT_OPERATORI"
    ''' <summary>
    ''' Nome della stored procedure per l'aggiornamento di un operatore.
    ''' </summary>
    Public Const SPUPDATEOPERATORI As String = "SP_UPDATE_OPERATORI"
    ''' <summary>
    ''' Nome della stored procedure per la cancellazione di un operatore.
    ''' </summary>
    Public Const SPDELETEOPERATORI As String = "SP_DELETE_OPERATORI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dell'operatore e delle categorie a lui abbinate a partire dal codice.
    ''' </summary>
    Public Const SPSELECTFULLOPERATOREFROMCODICE As String = "SP_SELECT_FULL_OPERATORE_FROM_CODICE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione degli operatori.
    ''' </summary>
    Public Const SPSELECTOPERATORI As String = "SP_SELECT_OPERATORI"
    ''' <summary>
    ''' Nome delle stored procedure per la selezione del ProgId dalla tabella Tipologie Operatori.
    ''' </summary>
    Public Const SPSELECTPROGIDTIPOLOGIEOPERATORI As String = "SP_SELECT_PROGID_TIPOLOGIEOPERATORI"
    ''' <summary>
    ''' Nome della stored procedure per l'inserimento di una tipologia operatori.
    ''' </summary>
    Public Const SPINSERTTIPOLOGIEOPERATORI As String = "SP_INSERT_TIPOLOGIEOPERATORI"
    ''' <summary>
    ''' Nome della stored procedure per l'aggiornamento di una tipologia operatori.
    ''' </summary>
    Public Const SPUPDATETIPOLOGIEOPERATORI As String = "SP_UPDATE_TIPOLOGIEOPERATORI"
    ''' <summary>
    ''' Nome della stored procedure per la cancellazione di una tipologia operatori.
    ''' </summary>
    Public Const SPDELETETIPOLOGIEOPERATORI As String = "SP_DELETE_TIPOLOGIEOPERATORI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle tipologie Operatori.
    ''' </summary>
    Public Const SPSELECTTIPOLOGIEOPERATORI As String = "SP_SELECT_TIPOLOGIEOPERATORI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle denominazioni delle tipologie operatori.
    ''' </summary>
    Public Const SPSELECTDENOMINAZIONITIPOLOGIEOPERATORI As String = "SP_SELECT_DENOMINAZIONI_TIPOLOGIEOPERATORI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione della tipologia operatore a partire dal codice.
    ''' </summary>
    Public Const SPSELECTFULLTIPOLOGIAOPERATOREFROMCODICE As String = "SP_SELECT_FULL_TIPOLOGIAOPERATORE_FROM_CODICE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione della tipologia operatore a partire dalla denominazione.
    ''' </summary>
    Public Const SPSELECTTIPOLOGIAOPERATOREFROMDENOMINAZIONE As String = "SP_SELECT_TIPOLOGIAOPERATORE_FROM_DENOMINAZIONE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione della tipologia cliente a partire dal codice.
    ''' </summary>
    Public Const SPSELECTFULLTIPOLOGIACLIENTEFROMCODICE As String = "SP_SELECT_FULL_TIPOLOGIACLIENTE_FROM_CODICE"
    ''' <summary>
    ''' Nome dell stored procedure per l_inserimento di una tipologia Clienti.
    ''' </summary>
    Public Const SPINSERTTIPOLOGIECLIENTI As String = "SP_INSERT_TIPOLOGIECLIENTI"
    ''' <summary>
    ''' Nome dell stored procedure per l_aggiornamento di una tipologia Clienti.
    ''' </summary>
    Public Const SPUPDATETIPOLOGIECLIENTI As String = "SP_UPDATE_TIPOLOGIECLIENTI"
    ''' <summary>
    ''' Nome della stored procedure per la cancellazione di una tipologia Clienti.
    ''' </summary>
    Public Const SPDELETETIPOLOGIECLIENTI As String = "SP_DELETE_TIPOLOGIECLIENTI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle tipologie clienti.
    ''' </summary>
    Public Const SPSELECTTIPOLOGIECLIENTI As String = "SP_SELECT_TIPOLOGIECLIENTI"
    ''' <summary>
    ''' Nomi della stored procedure per la ricerca del ProgId dalla tabella Tipologie Clienti.
    ''' </summary>
    Public Const SPSELECTPROGIDTIPOLOGIECLIENTI As String = "SP_SELECT_PROGID_TIPOLOGIECLIENTI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle denominazioni delle tipologie clienti.
    ''' </summary>
    Public Const SPSELECTDENOMINAZIONITIPOLOGIECLIENTI As String = "SP_SELECT_DENOMINAZIONI_TIPOLOGIECLIENTI"
    ''' <summary>
    ''' Nomi della stored procedure per la ricerca del ProgId dalla tabella Turni.
    ''' </summary>
    Public Const SPSELECTPROGIDTURNI As String = "SP_SELECT_PROGID_TURNI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del turno a partire dal codice.
    ''' </summary>
    Public Const SPSELECTFULLTURNOFROMCODICE As String = "SP_SELECT_FULL_TURNO_FROM_CODICE"
    ''' <summary>
    ''' Nome della stored procedure per l'inserimento di un turno.
    ''' </summary>
    Public Const SPINSERTTURNI As String = "SP_INSERT_TURNI"
    ''' <summary>
    ''' Nome della stored procedure per l'aggiornamento di un turno.
    ''' </summary>
    Public Const SPUPDATETURNI As String = "SP_UPDATE_TURNI"
    ''' <summary>
    ''' Nome della stored procedure per cancellare un turno.
    ''' </summary>
    Public Const SPDELETETURNI As String = "SP_DELETE_TURNI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dei turni.
    ''' </summary>
    Public Const SPSELECTTURNI As String = "SP_SELECT_TURNI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dell'banca.
    ''' </summary>
    Public Const SPSELECTBANCHE As String = "SP_SELECT_BANCHE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del ProId delle banche.
    ''' </summary>
    Public Const SPSELECTPROGIDBANCHE As String = "SP_SELECT_PROGID_BANCHE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione della banca a partire dal codice.
    ''' </summary>
    Public Const SPSELECTFULLBANCAFROMCODICE As String = "SP_SELECT_FULL_BANCA_FROM_CODICE"
    ''' <summary>
    ''' Nome della stored procedure per l'inserimento di una banca.
    ''' </summary>
    Public Const SPINSERTBANCHE As String = "SP_INSERT_BANCHE"
    ''' <summary>
    ''' Nome della stored procedure per l'aggiornamento di una banca.
    ''' </summary>
    Public Const SPUPDATEBANCHE As String = "SP_UPDATE_BANCHE"
    ''' <summary>
    ''' Nome della stored procedure per la cancellazione di una banca.
    ''' </summary>
    Public Const SPDELETEBANCHE As String = "SP_DELETE_BANCHE"
    ''' <summary>
    ''' Nome della stored procedure che serve a reperire i dati di un articolo per la generazione del corrispettivo.
    ''' </summary>
    Public Const SPGETARTICOLOFORSCONTRINO As String = "SP_GET_ARTICOLO_FOR_SCONTRINO"
    ''' <summary>
    ''' Nome della stored procedure che serve a reperire i dati di un articolo per la generazione del corrispettivo da un codice a barre.
    ''' </summary>
    Public Const SPGETARTICOLOFORSCONTRINOBYBARCODE As String = "SP_GET_ARTICOLO_FOR_SCONTRINO_BY_BARCODE"
    ''' <summary>
    ''' Nome della stored procedure che serve per l'inserimento nella tabella temporanea degli articoloi venduti ad un cliente.
    ''' </summary>
    Public Const SPSCRIVICONTO As String = "SP_SCRIVI_CONTO"
    ''' <summary>
    ''' Nome della stored procedure che serve a reperire la denominazione del listino scelto.
    ''' </summary>
    Public Const SPSELECTDESCRIZIONELISTINOBYCODE As String = "SP_SELECT_DESCRIZIONELISTINO_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure utile a reperire i clienti per il login dell'operatore.
    ''' </summary>
    Public Const SPSELECTCLIENTIFORSCONTRINO As String = "SP_SELECT_CLIENTI_FORSCONTRINO"
    ''' <summary>
    ''' Nome da assegnare a una stored procedure che serve per inserire un nuovo cliente in scontrino.
    ''' </summary>
    Public Const SPINSERTCLIENTEINSCONTRINO As String = "SP_INSERT_CLIENTE_IN_SCONTRINO"
    ''' <summary>
    ''' Nome della stored procedure che serve per modificare la quantita in uno scontrino.
    ''' </summary>
    Public Const SPUPDATEQUANTITA As String = "SP_UPDATE_QUANTITA"
    ''' <summary>
    ''' Nome della stored procedure che serve per l'eliminazione di un contoatutivo
    ''' </summary>
    Public Const SPERASECONTO As String = "SP_ERASE_CONTO"
    ''' <summary>
    ''' Nome della stored procedure che serve a reperire le divise.
    ''' </summary>
    Public Const SPSELECTDIVISE As String = "SP_SELECT_DIVISE"
    ''' <summary>
    ''' Nome della stored procedure che serve a reperire la denominazione dalla divisa fitticia di riferimento.
    ''' </summary>
    Public Const SPSELECTDENOMINAZIONEDIVISAISRIFERIMENTO As String = "SP_SELECT_DENOMINAZIONE_DIVISA_ISRIFERIMENTO"
    ''' <summary>
    ''' Nome della stored procedure che serve a reperire il rapporto del cambio Valuta - Euro.
    ''' </summary>
    Public Const SPSELECTCAMBIOBYDIVISE As String = "SP_SELECT_CAMBIO_BYDIVISE"
    ''' <summary>
    ''' Nome della stored procedure che serve a reperire i campi da visualizzare negli articoli sulla grid dello scontrino
    ''' </summary>
    Public Const SPSELECTARTICOLIFORGRIDSCONTRINO = "SP_SELECT_ARTICOLI_FORGRIDSCONTRINO"
    ''' <summary>
    ''' Nome della stored procedure che serve a verificare il login e la password per rilasciare l'autorizzazione al cassiere.
    ''' </summary>
    Public Const SPLOGINUTENTE As String = "SP_LOGIN_UTENTE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione di un utente
    ''' </summary>
    Public Const SPSELECTNOMEUTENTE As String = "SP_SELECT_NOME_UTENTE"
    ''' <summary>
    ''' Nome della stored procedure che serve a reperire il codice operatore a partire da un barcode
    ''' </summary>
    Public Const SPRETURNCODOPEARTOREFROMBARCODE As String = "SP_RETURN_CODOPEARTORE_FROM_BARCODE"
    ''' <summary>
    ''' Nome della stored procedure che serve a reperire la descrizione dell'opearatore.
    ''' </summary>
    Public Const SPRETURNOPEARTOREFROMBARCODE As String = "SP_RETURN_OPEARTORE_FROM_BARCODE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle tipologie per prodotti
    ''' </summary>
    Public Const SPSELECTPRODOTTI As String = "SP_SELECT_PRODOTTI"
    ''' <summary>
    ''' Nome della stored procedure che serve a reperire gli articoli relativi ad un fornitore
    ''' </summary>
    Public Const SPSELECTARTICOLIBYFORNITORE As String = "SP_SELECT_ARTICOLI_BYFORNITORE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle agenzie banarie
    ''' </summary>
    Public Const SPSELECTAGENZIEBANCARIEFILTER As String = "SP_SELECT_AGENZIEBANCARIE_FILTER"
    ''' <summary>
    ''' Unfiltered counterpart of SPSELECTAGENZIEBANCARIEFILTER just above. The two are separate
    ''' procedures.
    ''' </summary>
    Public Const SPSELECTAGENZIEBANCARIE As String = "SP_SELECT_AGENZIEBANCARIE"
    ''' <summary>
    ''' Nome della stored procedure utile a reperire i listini.
    ''' </summary>
    Public Const SPSELECTLISTINO As String = "SP_SELECT_LISTINO"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle tipologie di pagamento
    ''' </summary>
    Public Const SPSELECTTIPOLOGIEPAGAMENTI As String = "SP_SELECT_TIPOLOGIEPAGAMENTI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione della tipologia di pagamento a partire dal codice
    ''' </summary>
    Public Const SPSELECTTIPOLOGIAPAGAMENTOBYCODE As String = "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE"
    ''' <summary>
    ''' Nome della stored procedure utile a reperire le giacenze.
    ''' </summary>
    Public Const SPGETTOTARTICOLIINCONFEZIONIBYCODEARTICOLO As String = "SP_GET_TOTARTICOLI_INCONFEZIONI_BYCODEARTICOLO"
    ''' <summary>
    ''' Nome della stored procedure per la selezione degli articoli a partire dal codice e dal codice fornitore
    ''' </summary>
    Public Const SPSELECTARTICOLIBYCODEANDFORNITORE As String = "SP_SELECT_ARTICOLI_BYCODE_AND_FORNITORE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle confezioni a partire dal codice in confezione
    ''' </summary>
    Public Const SPSELECTCONFEZIONEBYCODEFROMCONFEZIONI As String = "SP_SELECT_CONFEZIONE_BYCODE_FROM_CONFEZIONI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dell'agenzia bancaria a partire dal codice
    ''' </summary>
    Public Const SPSELECTAGENZIABYCODE As String = "SP_SELECT_AGENZIABANCARIA_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle confezioni a partire dal codice e dal codice fornitore
    ''' </summary>
    Public Const SPSELECTCONFEZIONEBYCODEANDFORNITORE As String = "SP_SELECT_CONFEZIONE_BYCODE_AND_FORNITORE"
    ''' <summary>
    ''' Nome della stored procedure per selezionare una tipologia di pagamento
    ''' </summary>
    Public Const SPSELECTTIPOLOGIAPAGAMENTOFROMCODICE As String = "SP_SELECT_TIPOLOGIAPAGAMENTO_FROM_CODICE"
    ''' <summary>
    ''' Nome della stored procedure per selezionare una banca
    ''' </summary>
    Public Const SPSELECTBANCAFROMCODICE As String = "SP_SELECT_BANCA_FROM_CODICE"
    ''' <summary>
    ''' Nome della stored procedure per selezionare un agenzia bancaria
    ''' </summary>
    Public Const SPSELECTAGENZIAFROMCODICE As String = "SP_SELECT_AGENZIABANCARIA_FROM_CODICE"
    ''' <summary>
    ''' Nome della stored procedure per selezionare l'articolo per montaggio multilistino
    ''' </summary>
    Public Const SPSELECTARTICOLOFORMULTILISTINO As String = "SP_SELECT_ARTICOLO_FOR_MULTILISTINO"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle banche a partire dal codice.
    ''' </summary>
    Public Const SPSELECTBANCHEBYCODE As String = "SP_SELECT_BANCHE_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione della divisa a partire dal codice.
    ''' </summary>
    Public Const SPSELECTDIVISABYCODE As String = "SP_SELECT_DIVISA_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dell'agenzia bancaria a partire dal codice.
    ''' </summary>
    Public Const SPSELECTFULLAGENZIABANCARIAFROMCODICE As String = "SP_SELECT_FULL_AGENZIABANCARIA_FROM_CODICE"
    ''' <summary>
    ''' Nome della stored procedure di selezione dei listini per codice
    ''' </summary>
    Public Const SPSELECTLISTINIBYCODE As String = "SP_SELECT_LISTINI_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per l'aggiornmento di una quantita in una tabella di confezioni.
    ''' </summary>
    Public Const SPUPDATEQUANTITACONFEZIONITEMPORANEE As String = "SP_UPDATE_QUANTITA_CONFEZIONITEMPORANEE"
    ''' <summary>
    ''' Nome della stored procedure per modificare il contatore dei gruppi.
    ''' </summary>
    Public Const SPINSERTCONTATOREGRUPPI As String = "SP_INSERT_CONTATOREGRUPPI"
    ''' <summary>
    ''' Nome della stored procedure per modificarare il contarore degli operatori.
    ''' </summary>
    Public Const SPINSERTCONTATOREOPERATORI As String = "SP_INSERT_CONTATOREOPERATORI"
    ''' <summary>
    ''' Nome della stored procedure per la cancellazione delle relazioni dell'operatore con articoli e categorie.
    ''' </summary>
    Public Const SPDELETEOPERATORIARTICOLICATEGORIE As String = "SP_DELETE_OPERATORI_ARTICOLI_CATEGORIE"
    ''' <summary>
    ''' NOme della stored procedure per l'inserimento di una nuova relazione Operatore - Articolo in OperatoriArticoli.
    ''' </summary>
    Public Const SPINSERTOPERATORIARTICOLI As String = "SP_INSERT_OPERATORI_ARTICOLI"
    ''' <summary>
    ''' NOme della stored procedure per l'inserimento di una nuova relazione Operatore - Categoria in Operatori-Categorie.
    ''' </summary>
    Public Const SPINSERTOPERATORICATEGORIE As String = "SP_INSERT_OPERATORI_CATEGORIE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione della denominazione della categoria a partire dal codice.
    ''' </summary>
    Public Const SPSELECTDENOMINAZIONECATEGORIE As String = "SP_SELECT_DENOMINAZIONE_CATEGORIE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione della denominazione della tipologia operatore a partire dal codice.
    ''' </summary>
    Public Const SPSELECTDENOMINAZIONETIPOLOGIEOPERATORI As String = "SP_SELECT_DENOMINAZIONE_TIPOLOGIEOPERATORI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle categorie dell'operatore a partire dal codice.
    ''' </summary>
    Public Const SPSELECTOPERATORICATEGORIEBYCODE As String = "SP_SELECT_OPERATORI_CATEGORIE_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione degli articoli dell'operatore a partire dal codice.
    ''' </summary>
    Public Const SPSELECTOPERATORIARTICOLIBYCODE As String = "SP_SELECT_OPERATORI_ARTICOLI_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del programmatico degli Ordini
    ''' </summary>
    Public Const SPSELECTPROGIDORDINI As String = "SP_SELECT_PROGID_ORDINI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del programmatico delle Voci In Ordine.
    ''' </summary>
    Public Const SPSELECTPROGIDVOCIINORDINE As String = "SP_SELECT_PROGID_VOCIINORDINE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle tipologie pagamento per fornitore
    ''' </summary>
    Public Const SPSELECTPAGAMENTOBYFORNITORE As String = "SP_SELECT_PAGAMENTO_BYFORNITORE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del programmatico dell'Ordine nella tabella Contatori.
    ''' </summary>
    Public Const SPSELECTNUMEROORDINEULTIMOBYFORNITORE As String = "SP_SELECT_NUMERO_ORDINE_ULTIMO_BYFORNITORE"
    ''' <summary>
    ''' Nome della stored procedure per la ricerca del prezzo totale nell'unità di misura di riordino a partire dal codice articolo
    ''' </summary>
    Public Const SPFINDPREZZOTOTALEINUDMRIORDINOBYCODARTICOLO As String = "SP_FIND_PREZZOTOTALE_IN_UDMRIORDINO_BYCODARTICOLO"
    ''' <summary>
    ''' Quantity still to be settled. The next constant is the variant whose name ends in
    ''' INDASALDARE; both names exist and are not interchangeable.
    ''' </summary>
    Public Const SPFINDQUANTITADASALDARE As String = "SP_FIND_QUANTITA_DA_SALDARE"
    Public Const SPFINDQUANTITADASALDAREINDASALDARE As String = "SP_FIND_QUANTITA_DA_SALDARE_INDASALDARE"
    ''' <summary>
    ''' Unit price in the reorder unit of measure. A separate variant for pieces or packages is
    ''' SPFINDPREZZOUNITARIOINUDMRIORDINOPEZZIORCONF.
    ''' </summary>
    Public Const SPFINDPREZZOUNITARIOINUDMRIORDINOBYCODARTICOLO As String = "SP_FIND_PREZZOUNITARIO_IN_UDMRIORDINO_BYCODARTICOLO"
    ''' <summary>
    ''' The value has no underscore after "FIND" ("SP_FINDGIACENZA_..."), unlike its neighbours
    ''' ("SP_FIND_..."). Keep the value as written.
    ''' </summary>
    Public Const SPFINDGIACENZAINUDMRIORDINOBYCODARTICOLO As String = "SP_FINDGIACENZA_IN_UDMRIORDINO_BYCODARTICOLO"
    ''' <summary>
    ''' Order header insert. Its counter (SPINSERTCONTATOREORDINI) and its lines
    ''' (SPINSERTVOCIINORDINE) are separate procedures.
    ''' </summary>
    Public Const SPINSERTORDINI As String = "SP_INSERT_ORDINI"
    ''' <summary>
    ''' Nome della stored procedure per la modifica del programmatico dell'Ordine nella tabella Contatori.
    ''' </summary>
    Public Const SPINSERTCONTATOREORDINI As String = "SP_INSERT_CONTATOREORDINI"
    ''' <summary>
    ''' Nome della stored procedure per l'inserimento di una voce in un ordine
    ''' </summary>
    Public Const SPINSERTVOCIINORDINE As String = "SP_INSERT_VOCIINORDINE"
    ''' <summary>
    ''' Nome della stored procedure per la modifica del programmatico della Voce in un Ordine nella tabella Contatori.
    ''' </summary>
    Public Const SPINSERTCONTATOREVOCIINORDINE As String = "SP_INSERT_CONTATOREVOCIINORDINE"
    ''' <summary>
    ''' Nome della stored procedure per l'aggiornamento di un ordine
    ''' </summary>
    Public Const SPUPDATEORDINI As String = "SP_UPDATE_ORDINI"
    ''' <summary>
    ''' Nome della stored procedure per l'aggiornamento delle voci in ordine dei clienti
    ''' </summary>
    Public Const SPUPDATEVOCIINORDINECLIENTI As String = "SP_UPDATE_VOCI_INORDINE_CLIENTI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione di una tipologia di pagamento fornitore
    ''' </summary>
    Public Const SPSELECTTIPOLOGIEPAGAMENTIBYCODE As String = "SP_SELECT_TIPOLOGIEPAGAMENTI_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dell'ordine inserito
    ''' </summary>
    Public Const SPSELECTORDINEINSERITOBYCODE As String = "SP_SELECT_ORDINE_INSERITO_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dell'ordine ricevuto
    ''' </summary>
    Public Const SPSELECTORDINERICEVUTOBYCODE As String = "SP_SELECT_ORDINE_RICEVUTO_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dell'ordine evaso
    ''' </summary>
    Public Const SPSELECTORDINEEVASOBYCODE As String = "SP_SELECT_ORDINE_EVASO_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dell'ordine da saldare
    ''' </summary>
    Public Const SPSELECTORDINEDASALDAREBYCODE As String = "SP_SELECT_ORDINE_DASALDARE_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle voci dell'ordine inserito
    ''' </summary>
    Public Const SPSELECTVOCIINORDINECLIENTIBYCODE As String = "SP_SELECT_VOCI_INORDINE_CLIENTI_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del'ordine ricevuto
    ''' </summary>
    Public Const SPSELECTVOCIRICEVUTEORDINEBYCODE As String = "SP_SELECT_VOCI_RICEVUTE_ORDINE_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del'ordine Evaso
    ''' </summary>
    Public Const SPSELECTVOCIEVASEORDINEBYCODE As String = "SP_SELECT_VOCI_EVASE_ORDINE_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del'ordine da saldare
    ''' </summary>
    Public Const SPSELECTVOCIDASALDAREORDINEBYCODE As String = "SP_SELECT_VOCI_DASALDARE_ORDINE_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dei prezzi di vendita
    ''' </summary>
    Public Const SPSELECTPRZVENDGIACTOTBYCODVOCEORDINE As String = "SP_SELECT_PRZVEND_GIACTOT_BYCODVOCEORDINE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione degli ordini inseriti
    ''' </summary>
    Public Const SPSELECTORDINIINCOMPILAZIONE As String = "SP_SELECT_ORDINI_INCOMPILAZIONE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione degli ordini ricevuti
    ''' </summary>
    Public Const SPSELECTORDINISPEDITI As String = "SP_SELECT_ORDINI_SPEDITI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione degli ordini evasi
    ''' </summary>
    Public Const SPSELECTORDINIEVASI As String = "SP_SELECT_ORDINI_EVASI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione degli ordini da saldare
    ''' </summary>
    Public Const SPSELECTORDINIDASALDARE As String = "SP_SELECT_ORDINI_DASALDARE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dell'unità di misura ad un articolo
    ''' </summary>
    Public Const SPSELECTUNITABYCODARTICOLO As String = "SP_SELECT_UNITA_BYCODARTICOLO"
    ''' <summary>
    ''' Nome della stored procedure per la selezione dei clienti che hanno acquistato l'articolo selezionato
    ''' </summary>
    Public Const SPSELECTCLIENTIBYCODARTICOLO As String = "SP_SELECT_CLIENTI_BYCODARTICOLO"
    ''' <summary>
    ''' Nome della stored procedure per la selezione della denominazione del cliente fittizio.
    ''' </summary>
    Public Const SPSELECTDENOMINAZIONECLIENTEFITTIZIO As String = "SP_SELECT_DENOMINAZIONE_CLIENTE_FITTIZIO"
    ''' <summary>
    ''' Order header delete. The client lines have their own delete in the next constant.
    ''' </summary>
    Public Const SPDELETEORDINI As String = "SP_DELETE_ORDINI"
    ''' <summary>
    ''' Client-line delete for an order. SPELIMINAVOCIDIUNORDINE is a different procedure name.
    ''' </summary>
    Public Const SPDELETEVOCIINORDINECLIENTI As String = "SP_DELETE_VOCI_INORDINE_CLIENTI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del codice voce in ordine ed il codice voce cliente a partire dal codice ordine
    ''' </summary>
    Public Const SPSELECTCODVOCECODVOCECLIENTEBYCODORDINE As String = "SP_SELECT_CODVOCE_CODVOCECLIENTE_BY_CODORDINE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del codice voce in ordine ed il codice voce ricevuta a partire dal codice ordine
    ''' </summary>
    Public Const SPSELECTCODVOCECODVOCERICEVUTABYCODORDINE As String = "SP_SELECT_CODVOCE_CODVOCERICEVUTA_BY_CODORDINE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del codice voce in ordine ed il codice voce da Saldare a partire dal codice ordine
    ''' </summary>
    Public Const SPSELECTCODVOCECODVOCEDASALDAREBYCODORDINE As String = "SP_SELECT_CODVOCE_CODVOCEDASALDARE_BY_CODORDINE"
    ''' <summary>
    ''' Nome della stored procedure per calcolare i totali degli ordini inseriti
    ''' </summary>
    Public Const SPCALCOLOTOTALIBYCODORDINE As String = "SP_CALCOLO_TOTALI_BY_CODORDINE"
    ''' <summary>
    ''' This and SPRECIVEORDINE and SPEVADIORDINE below each name one order state change.
    ''' </summary>
    Public Const SPSENDORDINE As String = "SP_SEND_ORDINE"
    ''' <summary>
    ''' Nome della stored procedure per selezionare il fornitore con prezzo più vantaggioso entro una certa quantità
    ''' </summary>
    Public Const SPSELECTFORNITOREVANTAGGIOSOBYCODARTICOLO As String = "SP_SELECT_FORNITORE_VANTAGGIOSO_BYCODARTICOLO"
    ''' <summary>
    ''' Nome della stored procedure per selezionare il codice articolo dattilografando una denominazione più uno spazio più la denominazione del fornitore 
    ''' </summary>
    Public Const SPSELECTCODARTICOLOBYDENOMINAZIONEEFORN As String = "SP_SELECT_CODARTICOLO_BY_DENOMINAZIONE_E_FORN"
    ''' <summary>
    ''' Nome della stored procedure per selezionare il codice articolo dattilografando un codice articolo più uno spazio più la denominazione abbreviata del fornitore 
    ''' </summary>
    Public Const SPSELECTCODARTICOLOBYCODARTFORNEDENFORN As String = "SP_SELECT_CODARTICOLO_BY_CODARTFORN_E_DENFORN"
    ''' <summary>
    ''' Nome della stored procedure per selezionare il codice articolo attraverso un codice a barre 
    ''' </summary>
    Public Const SPSELECTCODARTICOLOBYBARCODES As String = "SP_SELECT_CODARTICOLO_BY_BARCODES"
    ''' <summary>
    ''' Nome della stored procedure per selezionare la denominazione del cliente dal prefisso scontrino.
    ''' </summary>
    Public Const SPSELECTCLIENTIBYPREFISSO As String = "SP_SELECT_CLIENTI_BYPREFISSO"
    ''' <summary>
    ''' Nome della stored procedure per selezionare il codice articolo ed il codice fornitore attraververso un prefisso 
    ''' </summary>
    Public Const SPSELECTARTFORNBYPREFISSO As String = "SP_SELECT_ART_FORN_BYPREFISSO"
    ''' <summary>
    ''' Nome della stored procedure per selezionare la denominazione e codice articolo attraverso un prefisso 
    ''' </summary>
    Public Const SPSELECTDENARTBYPREFISSO As String = "SP_SELECT_DEN_ART_BYPREFISSO"

    ''' <summary>
    ''' Nome della stored procedure per eseguire il calcolo delle voci dell'ordine in fase di ricezione merci che viene successivamente inserito nella 
    ''' tabella temporanea delle voci in ordine "IN RICEZIONE" 
    ''' </summary>
    Public Const SPCALCOLOTOTALIINRICEZIONEBYCODORDINE As String = "SP_CALCOLO_TOTALI_INRICEZIONE_BY_CODORDINE"
    ''' <summary>
    ''' Nome della stored procedure per inserire le righe dell'Ordine da "InLavorazione" ad  "InRicezione"
    ''' </summary>
    Public Const SPINSERTVOCIINORDINEINRICEZIONE As String = "SP_INSERT_VOCIINORDINE_IN_RICEZIONE"
    ''' <summary>
    ''' Nome della stored procedure per l'inserimento di una voce ordinataria nella tabella definitiva VociInOrdine a partire dalla tabella temporanea VociInOrdireBufer   
    ''' </summary>
    Public Const SPINSERTVOCIRICEVUTEORDINE As String = "SP_INSERT_VOCI_RICEVUTE_ORDINE"
    ''' <summary>
    ''' Nome della stored procedure per l'aggiornamento di una voce ordinataria nella tabella definitiva VociInOrdine a partire dalla tabella temporanea VociInOrdireBufer   
    ''' </summary>
    Public Const SPUPDATEVOCIRICEVUTEORDINE As String = "SP_UPDATE_VOCI_RICEVUTE_ORDINE"
    ''' <summary>
    ''' Nome della stored procedure per la cancellazione dell'ordine dalla tabella degli ordini spediti (ordinati)
    ''' </summary>
    Public Const SPDELETEORDINISPEDITI As String = "SP_DELETE_ORDINI_SPEDITI"
    ''' <summary>
    ''' Nome della stored procedure per la cancellazione delle ordini dalla tabella VociInOrdine
    ''' </summary>
    Public Const SPDELETEVOCIRICEVUTEORDINE As String = "SP_DELETE_VOCI_RICEVUTE_ORDINE"
    ''' <summary>
    ''' The value's spelling is what the database lookup receives. Change it only together with the
    ''' procedure it names.
    ''' </summary>
    Public Const SPRECIVEORDINE As String = "SP_RECIVE_ORDINE"
    ''' <summary>
    ''' Nome della stored procedure per eseguire il calcolo delle voci dell'ordine in fase di Saldo merci che viene successivamente inserito nella 
    ''' tabella temporanea delle voci in ordine "DA SALDARE"  
    ''' </summary>
    Public Const SPCALCOLOTOTALIINDASALDAREBYCODORDINE As String = "SP_CALCOLO_TOTALI_INDASALDARE_BY_CODORDINE"
    ''' <summary>
    ''' Nome della stored procedure per inserire le righe dell'Ordine 
    ''' dalla tabella temporanea delle voci in ordine "RICEVUTA" a Quella Definitiva 
    ''' </summary>
    Public Const SPINSERTVOCIRICEVUTEORDINEINDASALDARE As String = "SP_INSERT_VOCI_RICEVUTE_ORDINE_INDASALDARE"
    ''' <summary>
    ''' Nome della stored procedure per l'inserimento di una voce ordinataria nella tabella definitiva VociInOrdine a partire dalla tabella temporanea VociInOrdireBufer   
    ''' </summary>
    Public Const SPINSERTVOCIDASALDAREORDINE As String = "SP_INSERT_VOCI_DASALDARE_ORDINE"
    ''' <summary>
    ''' Nome della stored procedure per l'aggiornamento di una voce ordinataria nella tabella definitiva VociInOrdine a partire dalla tabella temporanea VociInOrdireBufer   
    ''' </summary>
    Public Const SPUPDATEVOCIDASALDAREORDINE As String = "SP_UPDATE_VOCI_DASALDARE_ORDINE"
    ''' <summary>
    ''' Nome della stored procedure per la cancellazione delle ordini dalla tabella degli ordini da saldare
    ''' </summary>
    Public Const SPDELETEORDINIDASALDARE As String = "SP_DELETE_ORDINI_DASALDARE"
    ''' <summary>
    ''' Nome della stored procedure per la cancellazione delle ordini dalla tabella VociInOrdine
    ''' </summary>
    Public Const SPDELETEVOCIDASALDAREORDINE As String = "SP_DELETE_VOCI_DASALDARE_ORDINE"
    ''' <summary>
    ''' Fulfils an order. The totals for fulfilled orders have their own procedure in the next
    ''' constant.
    ''' </summary>
    Public Const SPEVADIORDINE As String = "SP_EVADI_ORDINE"
    Public Const SPCALCOLOTOTALIINEVASIBYCODORDINE As String = "SP_CALCOLO_TOTALI_INEVASI_BY_CODORDINE"
    ''' <summary>
    ''' A separate procedure from SPDELETEVOCIINORDINECLIENTI and the ricevute or da saldare line
    ''' deletes.
    ''' </summary>
    Public Const SPELIMINAVOCIDIUNORDINE As String = "SP_ELIMINA_VOCI_DI_UN_ORDINE"
    ''' <summary>
    ''' One procedure name covers both loading and clearing temporary packages by code id. No
    ''' separate clear constant exists.
    ''' </summary>
    Public Const SPLOADORCLEARCONFEZIONITEMPORANEEBYCODID As String = "SP_LOAD_OR_CLEAR_CONFEZIONITEMPORANEE_BYCODID"
    ''' <summary>
    ''' Nome della stored procedure per selezione dei parametri tintometrici di un articolo
    ''' </summary>
    Public Const SPSELECTPARAMETRIORDINEARTICOLO As String = "SP_SELECT_PARAMETRI_ORDINE_ARTICOLO"
    ''' <summary>
    ''' Nome della stored procedure per selezionare gli articoli che fanno parte del gruppo prodotto
    ''' </summary>
    Public Const SPSELECTPRODOTTICOLLEGATI As String = "SP_SELECT_PRODOTTI_COLLEGATI"
    ''' <summary>
    ''' Updates stock and prices per product. There is no matching select constant for this
    ''' operation.
    ''' </summary>
    Public Const SPUPDATEGIACENZAPREZZIBYPRODOTTO As String = "SP_UPDATE_GIACENZA_PREZZI_BYPRODOTTO"
    ''' <summary>
    ''' Nome della stored procedure che serve a recuperare la quantità di una confezione dalla tabella delle giacenze dato un codice a barre codificando l'articolo
    '''  per confezione.   
    ''' </summary>
    Public Const SPGETQUANTITAINGIACENZABYCODECONF As String = "SP_GETQUANTITAINGIACENZA_BYCODECONF"
    ''' <summary>
    ''' Nome della stored procedure che serve a recuperare la quantità di pezzi che costituisce il prodotto che ho aperto in Modo Acquisto 
    ''' </summary>
    Public Const SPGETQUANTITAINGIACENZABYCODPRDINMODEACQUISTO As String = "SP_GETQUANTITAINGIACENZA_BYCODPRD_INMODEACQUISTO"
    ''' <summary>
    ''' Nome della stored procedure che serve a recuperare la quantità di pezzi che costituisce il prodotto codificato in ArticoliFornitori
    ''' dalla Tabella delle GiacenzeArticoliFornitori     
    ''' </summary>
    Public Const SPGETQUANTITAINGIACENZABYCODPRDINPEZZIORCONFEZIONI As String = "SP_GETQUANTITAINGIACENZA_BYCODPRD_IN_PEZZI_OR_CONFEZIONI"

    ''' <summary>
    ''' Sales by date. The only parameters it names are in its value.
    ''' </summary>
    Public Const SPSELECTVENDITEBYDATA As String = "SP_SELECT_VENDITE_BY_DATA"
    ''' <summary>
    ''' Nome della stored procedure che recupera il codice banca a partire dal codice azienda
    ''' </summary>
    Public Const SPSELECTCODICEFROMBANCA As String = "SP_SELECT_CODICE_FROM_BANCA"
    ''' <summary>
    ''' Nome della stored procedure che recupera il codice agenzia a partire dalla denominazione agenzia
    ''' </summary>
    Public Const SPSELECTCODICEFROMAGENZIA As String = "SP_SELECT_CODICE_FROM_AGENZIA"
    ''' <summary>
    ''' Nome della stored procedure che recupera il codice Pagamento a partire dalla denominazione tipologia di pagamento 
    ''' </summary>
    Public Const SPSELECTTIPOLOGIEPAGAMENTIFROMDENOMINAZIONE As String = "SP_SELECT_TIPOLOGIEPAGAMENTI_FROM_DENOMINAZIONE"

    ''' <summary>
    ''' The counter inserts from here to 999 pair by entity name with the SPSELECTPROGID procedures,
    ''' for example CLIENTI with SPSELECTPROGIDCLIENTI. A new entity with its own counter follows
    ''' the same pattern.
    ''' </summary>
    Public Const SPINSERTCONTATORECLIENTI As String = "SP_INSERT_CONTATORECLIENTI"
    Public Const SPSELECTAGENZIEBYCODEARTICOLO As String = "SP_SELECT_AGENZIE_BYCODEARTICOLO"
    ''' <summary>
    ''' Links an agency to a bank. SPDELETEBANCHEAGENZIE two lines down is the matching removal.
    ''' </summary>
    Public Const SPINSERTAGENZIAFORBANCA As String = "SP_INSERT_AGENZIA_FOR_BANCA"
    Public Const SPINSERTCONTATOREBANCHE As String = "SP_INSERT_CONTATOREBANCHE"
    Public Const SPDELETEBANCHEAGENZIE As String = "SP_DELETE_BANCHE_AGENZIE"
    Public Const SPINSERTCONTATORECATEGORIE As String = "SP_INSERT_CONTATORECATEGORIE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del ProgId dalla tabella delle valute
    ''' </summary>
    Public Const SPSELECTPROGIDVALUTE As String = "SP_SELECT_PROGID_VALUTE"
    ''' <summary>
    ''' Nome della stored procedure per l'inserimento di una divsa
    ''' </summary>
    Public Const SPINSERTDIVISE As String = "SP_INSERT_DIVISE"
    ''' <summary>
    ''' Nome della stored procedure per la modifica del contatore delle divise.
    ''' </summary>
    Public Const SPINSERTCONTATOREDIVISE As String = "SP_INSERT_CONTATOREDIVISE"
    ''' <summary>
    ''' Nome della stored procedure per l'aggiornamento di una divsa
    ''' </summary>
    Public Const SPUPDATEDIVISE As String = "SP_UPDATE_DIVISE"
    ''' <summary>
    ''' Nome della stored procedure per la cancellazione di una divsa
    ''' </summary>
    Public Const SPDELETEDIVISE As String = "SP_DELETE_DIVISE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione delle denominazioni delle tipologie delle divise
    ''' </summary>
    Public Const SPSELECTDENOMINAZIONIDIVISE As String = "SP_SELECT_DENOMINAZIONI_DIVISE"
    ''' <summary>
    ''' Nome della stored procedure per la modifica del contatore delle marche
    ''' </summary>
    Public Const SPINSERTCONTATOREMARCHE As String = "SP_INSERT_CONTATOREMARCHE"
    ''' <summary>
    ''' Article counter. It pairs with SPSELECTPROGIDARTICOLI.
    ''' </summary>
    Public Const SPINSERTCONTATOREARTICOLI As String = "SP_INSERT_CONTATOREARTICOLI"
    ''' <summary>
    ''' Calculates the variation per article. It is a separate name from the order totals
    ''' procedures.
    ''' </summary>
    Public Const SPCALCOLAVARIAZIONEPERARTICOLO As String = "SP_CALCOLA_VARIAZIONE_PER_ARTICOLO"
    ''' <summary>
    ''' Nome della stored procedur per la descrizione dell'operatore dal Codice.
    ''' </summary>
    Public Const SPDESCRIZIONEOPERATOREFROMCODE As String = "SP_DESCRIZIONEOPERATORE_FROM_CODE"
    ''' <summary>
    ''' Nome della stored procedur per la descrizione dell'articolo dal Codice.
    ''' </summary>
    Public Const SPDESCRIZONEARTICOLOFROMCODE As String = "SP_DESCRIZONEARTICOLO_FROM_CODE"
    ''' <summary>
    ''' Nome della stored procedure che serve a recuperare la quantita di un articolo in una confezione a partire dal codice dell'articolo.
    ''' </summary>
    Public Const SPSELECTQTAINCONFFROMCODARTICOLOMODEFORMARTICOLI As String = "SP_SELECTQTAINCONF_FROMCODARTICOLO_MODEFORMARTICOLI"

    ''' <summary>
    ''' This and SPINSERTGIACENZEINDATAFROMDATE are separate procedures. One name is not a shorthand
    ''' for the other.
    ''' </summary>
    Public Const SPINSERTGIACENZEINDATA As String = "SP_INSERT_GIACENZE_IN_DATA"

    ''' <summary>
    ''' Temporary packages have a complete set here: progid, insert, counter, update, delete and
    ''' lookup by code. These sit alongside the table constant CONFEZIONI_TEMPORANEE.
    ''' </summary>
    Public Const SPSELECTPROGIDCONFEZIONITEMPORANEE As String = "SP_SELECT_PROGID_CONFEZIONITEMPORANEE"
    Public Const SPINSERTCONFEZIONITEMPORANEE As String = "SP_INSERT_CONFEZIONITEMPORANEE"
    ''' <summary>
    ''' The value has an underscore after "CONTATORE" ("SP_INSERT_CONTATORE_CONFEZIONITEMPORANEE"),
    ''' unlike the other counter procedures.
    ''' </summary>
    Public Const SPINSERTCONTATORECONFEZIONITEMPORANEE As String = "SP_INSERT_CONTATORE_CONFEZIONITEMPORANEE"
    Public Const SPUPDATECONFEZIONITEMPORANEE As String = "SP_UPDATE_CONFEZIONITEMPORANEE"
    Public Const SPDELETECONFEZIONITEMPORANEE As String = "SP_DELETE_CONFEZIONITEMPORANEE"
    Public Const SPSELECTCONFEZIONETEMPORANEABYCODE As String = "SP_SELECT_CONFEZIONETEMPORANEA_BYCODE"

    ''' <summary>
    ''' Supplier counter. It pairs with SPSELECTPROGIDFORNITORI.
    ''' </summary>
    Public Const SPINSERTCONTATOREFORNITORI As String = "SP_INSERT_CONTATOREFORNITORI"
    ''' <summary>
    ''' Bank agency set. The table is AGENZIE, but these procedures say "AGENZIEBANCARIE".
    ''' </summary>
    Public Const SPSELECTPROGIDAGENZIEBANCARIE As String = "SP_SELECT_PROGID_AGENZIEBANCARIE"
    Public Const SPDELETEAGENZIEBANCARIE As String = "SP_DELETE_AGENZIEBANCARIE"
    Public Const SPINSERTAGENZIEBANCARIE As String = "SP_INSERT_AGENZIEBANCARIE"
    Public Const SPINSERTCONTATOREAGENZIEBANCARIE As String = "SP_INSERT_CONTATOREAGENZIEBANCARIE"
    Public Const SPUPDATEAGENZIEBANCARIE As String = "SP_UPDATE_AGENZIEBANCARIE"
    ''' <summary>
    ''' Updates price lists. The only select procedures for them are SPSELECTLISTINO and
    ''' SPSELECTLISTINIBYCODE.
    ''' </summary>
    Public Const SPUPDATELISTINI As String = "SP_UPDATE_LISTINI"
    Public Const SPSELECTDENOMINAZIONIGRUPPI As String = "SP_SELECT_DENOMINAZIONI_GRUPPI"
    Public Const SPSELECTDENOMINAZIONICATEGORIE As String = "SP_SELECT_DENOMINAZIONI_CATEGORIE"
    Public Const SPINSERTCONTATOREVETTORI As String = "SP_INSERT_CONTATOREVETTORI"
    ''' <summary>
    ''' Article situation query, distinct from the availability query
    ''' SPSELECTDISPONIBILITAAMAGAZZINO.
    ''' </summary>
    Public Const SPSELECTSITUAZIONEARTICOLI As String = "SP_SELECT_SITUAZIONEARTICOLI"
    Public Const SPINSERTCONTATORETURNI As String = "SP_INSERT_CONTATORETURNI"
    Public Const SPINSERTCONTATORESETTORI As String = "SP_INSERT_CONTATORESETTORI"
    Public Const SPINSERTCONTATORETIPOLOGIECLIENTI As String = "SP_INSERT_CONTATORETIPOLOGIECLIENTI"
    ''' <summary>
    ''' Payment types set. Its table constant is PAGAMENTI, while these procedures use
    ''' "TIPOLOGIEPAGAMENTI".
    ''' </summary>
    Public Const SPSELECTPROGIDTIPOLOGIEPAGAMENTI As String = "SP_SELECT_PROGID_TIPOLOGIEPAGAMENTI"
    Public Const SPINSERTTIPOLOGIEPAGAMENTI As String = "SP_INSERT_TIPOLOGIEPAGAMENTI"
    Public Const SPUPDATETIPOLOGIEPAGAMENTI As String = "SP_UPDATE_TIPOLOGIEPAGAMENTI"
    Public Const SPDELETETIPOLOGIEPAGAMENTI As String = "SP_DELETE_TIPOLOGIEPAGAMENTI"
    Public Const SPINSERTCONTATORETIPOLOGIEPAGAMENTI As String = "SP_INSERT_CONTATORETIPOLOGIEPAGAMENTI"
    Public Const SPINSERTCONTATORETIPOLOGIEOPERATORI As String = "SP_INSERT_CONTATORETIPOLOGIEOPERATORI"
    ''' <summary>
    ''' Deletes ordering parameters for an article. It is the removal counterpart of
    ''' SPSELECTPARAMETRIORDINEARTICOLO.
    ''' </summary>
    Public Const SPDELETEPARAMETRIORDINEARTICOLO As String = "SP_DELETE_PARAMETRI_ORDINE_ARTICOLO"
    ''' <summary>
    ''' Communication port settings, and next the port flows. Neither has a table constant here.
    ''' </summary>
    Public Const SPSELECTPORTACOMUNICAZIONE As String = "SP_SELECT_PORTACOMUNICAZIONE"
    Public Const SPSELECTFLUSSIPORTE As String = "SP_SELECT_FLUSSI_PORTE"

    ''' <summary>
    ''' A separate name from SPSELECTVOCIEVASEORDINEBYCODE. The two values differ ("_BY_CODORDINE"
    ''' versus "_ORDINE_BYCODE").
    ''' </summary>
    Public Const SPSELECTVOCIEVASEBYCODORDINE As String = "SP_SELECT_VOCI_EVASE_BY_CODORDINE"
    Public Const SPTURNOPREDEFINITO As String = "SP_TURNO_PREDEFINITO"
    ''' <summary>
    ''' Order lines used to create the order file. The order number and shipping date come from the
    ''' following constant.
    ''' </summary>
    Public Const SPSELECTRIGHEORDINEPERCREAZIONEFILEORD As String = "SP_SELECT_RIGHEORDINE_PER_CREAZIONE_FILE_ORD"
    Public Const SPSELECTNUMEROORDINEDATASPEDIZIONEBYCODEORDINE As String = "SP_SELECT_NUMEROORDINE_DATASPEDIZIONE_BY_CODEORDINE"
    Public Const SPSELECTISFORNITOREINTERNOBYCODEFORNITORE As String = "SP_SELECT_ISFORNITOREINTERNO_BY_CODEFORNITORE"
    Public Const SPSELECTCODEFORNITOREBYCODEORDINE As String = "SP_SELECT_CODEFORNITORE_BY_CODEORDINE"
    ''' <summary>
    ''' Looks up the mail server from the provider address. The supplier's address is read and
    ''' updated through the two constants after it.
    ''' </summary>
    Public Const SPSELECTSERVERMAILBYINDIRIZZOPROVIDER As String = "SP_SELECT_SERVER_MAIL_BY_INDIRIZZO_PROVIDER"
    Public Const SPSELECTINDIRIZZOMAILBYCODFORNITORE As String = "SP_SELECT_INDIRIZZO_MAIL_BY_CODFORNITORE"
    Public Const SPUPDATEINDIRIZZOMAILFORNITORE As String = "SP_UPDATE_INDIRIZZOMAIL_FORNITORE"
    ''' <summary>
    ''' Insert into CHIUSUREFISCALI. No select or delete constant exists for this table.
    ''' </summary>
    Public Const SPINSERTCHIUSUREFISCALI As String = "SP_INSERT_CHIUSUREFISCALI"
    ''' <summary>
    ''' Nome della stored procedure per controllore se l'articolo è codificato come Esente IVA
    ''' </summary>
    Public Const SPSELECTISIVAESENTEBYCODARTICOLO As String = "SP_SELECT_IS_IVAESENTE_BY_CODARTICOLO"
    ''' <summary>
    ''' Nome della stored procedure per controllore se l'articolo è codificato come Esente IVA
    ''' partendo dal barcode del buono pasto 
    ''' </summary>
    Public Const SPSELECTISIVAESENTEBYCODARTICOLOBUONIPASTO As String = "SP_SELECT_IS_IVAESENTE_BY_CODARTICOLO_BUONI_PASTO"
    ''' <summary>
    ''' Nome della stored procedure per inserire un ordine ricevuto
    ''' </summary>
    Public Const SPINSERTORDINIRICEVUTI As String = "SP_INSERT_ORDINI_RICEVUTI"
    ''' <summary>
    ''' Nome della stored procedure per inserire una riga di dettaglio di ordine ricevuto
    ''' </summary>
    Public Const SPINSERTDETTAGLIOORDINIRICEVUTI As String = "SP_INSERT_DETTAGLIO_ORDINI_RICEVUTI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del contaore
    ''' </summary>
    Public Const SPSELECTPROGIDORDINIRICEVUTI As String = "SP_SELECT_PROGID_ORDINIRICEVUTI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione degli ordini ricevuti nella tabella
    ''' </summary>
    Public Const SPSELECTORDINIRICEVUTI As String = "SP_SELECT_ORDINIRICEVUTI"
    ''' <summary>
    ''' Nome della stored procedure per la selezione degli ordini ricevuti nella tabella data azienda e data iniziale e fine
    ''' </summary>
    Public Const SPSELECTORDINIRICEVUTIBYAZIENDADATE As String = "SP_SELECT_ORDINIRICEVUTI_BY_AZIENDA_DATE"
    ''' <summary>
    ''' Nome della stored procedure per la selezione del codice operatore a partire dalla descrizione.
    ''' </summary>
    Public Const SPCODOPERATOREFROMDESCRIZIONE As String = "SP_CODOPERATORE_FROM_DESCRIZIONE"
    ''' <summary>
    ''' Nome della stored procedure per la cancellazione dell'ordini ricevuto dalla tabella ordinericevuti.
    ''' </summary>
    Public Const SPDELETEORDINIRICEVUTI As String = "SP_DELETE_ORDINIRICEVUTI"
    ''' <summary>
    ''' Nome della stored procedure per selezionare gli articoli in scarta confezione
    ''' </summary>
    Public Const SPSELECTARTICOLISCARTACONFEZIONEBYCODE As String = "SP_SELECT_ARTICOLI_SCARTACONFEZIONE_BYCODE"
    ''' <summary>
    ''' Nome della stored procedure per la scarta confezione
    ''' </summary>
    Public Const SPSCARTACONFEZIONIBYCODARTICOLO As String = "SP_SCARTA_CONFEZIONI_BY_CODARTICOLO"
    ''' <summary>
    ''' Nome della stored procedure per inserire un dettaglio di evasione di un ordine ricevuto
    ''' </summary>
    Public Const SPINSERTDETTAGLIOEVASIONEORDINERICEVUTO As String = "SP_INSERT_DETTAGLIO_EVASIONE_ORDINE_RICEVUTO"
    ''' <summary>
    ''' Warehouse availability, separate from the stock quantity procedures
    ''' (SPGETQUANTITAINGIACENZA...).
    ''' </summary>
    Public Const SPSELECTDISPONIBILITAAMAGAZZINO As String = "SP_SELECT_DISPONIBILITA_A_MAGAZZINO"
    Public Const SPSELECTARTICOLIBYBARCODE As String = "SP_SELECT_ARTICOLI_BYBARCODE"
    ''' <summary>
    ''' Presence checks. There is one for barcodes and three for supplier article codes, split by
    ''' where they are called from: the registry, and insert or update from multi-supplier. Each
    ''' context has its own procedure name.
    ''' </summary>
    Public Const SPSELECTISPRESENTCODEBARCODE As String = "SP_SELECT_IS_PRESENT_CODEBARCODE"
    Public Const SPSELECTISPRESENTCODARTFORNITOREFORANAGRAFICA As String = "SP_SELECT_IS_PRESENT_CODARTFORNITORE_FOR_ANAGRAFICA"
    Public Const SPSELECTISPRESENTCODARTFORNITOREFORINSERTFROMMULTIFORNITORI As String = "SP_SELECT_IS_PRESENT_CODARTFORNITORE_FOR_INSERT_FROM_MULTIFORNITORI"
    Public Const SPSELECTISPRESENTCODARTFORNITOREFORUPDATEFROMMULTIFORNITORI As String = "SP_SELECT_IS_PRESENT_CODARTFORNITORE_FOR_UPDATE_FROM_MULTIFORNITORI"

    ''Costanti relative alle postazioni
    Public Const NOMETABELLAPOSTAZIONI As String = "POSTAZIONI"
    ''' <summary>
    ''' Workstation procedures. Their table constant, NOMETABELLAPOSTAZIONI, is declared just above,
    ''' outside the table names region.
    ''' </summary>
    Public Const SPSELECTPOSTAZIONI As String = "SP_SELECT_POSTAZIONI"
    Public Const SPSELECTPOSTAZIONEFROMCODICE As String = "SP_SELECT_POSTAZIONE_FROM_CODICE"

    ''Costanti relative alle aliquote
    Public Const SPSELECTALIQUOTE As String = "SP_SELECT_ALIQUOTE"
    ''' <summary>
    ''' VAT rate lookup by code. Lookup by denomination is SPSELECTALIQUOTAFROMDENOMINAZIONE.
    ''' </summary>
    Public Const SPSELECTALIQUOTAFROMCODICE As String = "SP_SELECT_ALIQUOTA_FROM_CODICE"
    ''Costanti relative al calcolo del valore unitario su ordine per articolo e confezioni
    Public Const SPGETVALOREUNITARIORDINOBYARTICONF As String = "SP_GET_VALORE_UNITARIORDINO_BYARTICONF"
    ''' <summary>
    ''' Latest received date for an order, read by order code.
    ''' </summary>
    Public Const SPGETMAXDATAORDINERICEVUTOBYCODORDINE As String = "SP_GET_MAXDATA_ORDINE_RICEVUTO_BYCODORDINE"
    ''' <summary>
    ''' Internal-order DDT procedures follow, separate from the DDT_EMESSI ones.
    ''' </summary>
    Public Const SPGETDDT As String = "SP_GET_DDT"
    Public Const SPINSERTDDTORDINIINTERNI As String = "SP_INSERT_DDT_ORDINI_INTERNI"
    Public Const SPSELECTPROGIDDDTORDINIINTERNI As String = "SP_SELECT_PROGID_DDT_ORDINI_INTERNI"
    Public Const SPSELECTDDTORDINIINTERNI As String = "SP_SELECT_DDT_ORDINI_INTERNI"
    ''' <summary>
    ''' Company data for an order, read by order code.
    ''' </summary>
    Public Const SPGETDATIAZIENDABYCODORDINE As String = "SP_GET_DATIAZIENDA_BYCODORDINE"

    ''' <summary>
    ''' Article and package lookup by barcode. SPSELECTARTICOLIBYBARCODE is a separate, article-only
    ''' procedure.
    ''' </summary>
    Public Const SPSELECTARTICOLICONFEZIONIBYBARCODES As String = "SP_SELECT_ARTICOLI_CONFEZIONI_BY_BARCODES"
    ''' <summary>
    ''' The "FULL" variant of the article lookup by code. SPSELECTARTICOLIBYCODE is a separate name.
    ''' </summary>
    Public Const SPSELECTFULLARTICOLIBYCODE As String = "SP_SELECT_FULL_ARTICOLI_BYCODE"
    Public Const SPSELECTTIPOLOGIAPAGAMENTO As String = "SP_SELECT_TIPOLOGIAPAGAMENTO"
    Public Const SPSELECTVETTORE As String = "SP_SELECT_VETTORE"
    Public Const SPSELECTFULLVETTOREFROMDENOMINAZIONE As String = "SP_SELECT_FULL_VETTORE_FROM_DENOMINAZIONE"
    ''' <summary>
    ''' Payment code from description. It is separate from
    ''' SPSELECTTIPOLOGIEPAGAMENTIFROMDENOMINAZIONE.
    ''' </summary>
    Public Const SPGETCODEPAGAMENTOFROMDESCRIZIONE As String = "SP_GET_CODEPAGAMENTO_FROM_DESCRIZIONE"
    ''' <summary>
    ''' Bank data for documents, and next the supporting banks by company code.
    ''' </summary>
    Public Const SPSELECTBANCAFORDOCUMENTISTICA As String = "SP_SELECT_BANCA_FOR_DOCUMENTISTICA"
    Public Const SPBANCHEAPPOGGIOFROMCODAZIENDA As String = "SP_BANCHEAPPOGGIO_FROM_CODAZIENDA"
    ''' <summary>
    ''' Both a NEXT_ID and a PROGID procedure exist for DDT, invoices, U88, receipts and carte
    ''' valori. They are distinct names and neither replaces the other.
    ''' </summary>
    Public Const SPSELECTNEXTIDFORDDT As String = "SP_SELECT_NEXT_ID_FOR_DDT"
    Public Const SPSELECTNEXTIDFORFATTUREEMESSE As String = "SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE"
    Public Const SPSELECTNEXTIDFORU88PATENTINO As String = "SP_SELECT_NEXT_ID_FOR_U88PATENTINO"
    Public Const SPINSERTCONTATOREU88PATENTINO As String = "SP_INSERT_CONTATOREU88PATENTINO"
    Public Const SPSELECTPROGIDU88PATENTINO As String = "SP_SELECT_PROGID_U88PATENTINO"
    Public Const SPINSERTCONTATOREFATTUREEMESSE As String = "SP_INSERT_CONTATOREFATTURE_EMESSE"
    Public Const SPSELECTPROGIDFATTUREEMESSE As String = "SP_SELECT_PROGID_FATTURE_EMESSE"
    ''' <summary>
    ''' The value splits "CONTATOREDDT" from "EMESSI" with an underscore
    ''' ("SP_INSERT_CONTATOREDDT_EMESSI"). It must be kept as written.
    ''' </summary>
    Public Const SPINSERTCONTATOREDDTEMESSI As String = "SP_INSERT_CONTATOREDDT_EMESSI"
    Public Const SPSELECTPROGIDDDTEMESSI As String = "SP_SELECT_PROGID_DDT_EMESSI"
    Public Const SPINSERTDDTEMESSI As String = "SP_INSERT_DDT_EMESSI"
    Public Const SPINSERTFATTUREEMESSE As String = "SP_INSERT_FATTURE_EMESSE"
    Public Const SPINSERTU88PATENTINO As String = "SP_INSERT_U88PATENTINO"
    ''' <summary>
    ''' The table constant is "RICEVUTE", while these procedures say "RICEVUTEFISCALI".
    ''' </summary>
    Public Const SPSELECTPROGIDRICEVUTEFISCALI As String = "SP_SELECT_PROGID_RICEVUTEFISCALI"
    Public Const SPINSERTCONTATORERICEVUTEFISCALI As String = "SP_INSERT_CONTATORERICEVUTEFISCALI"
    Public Const SPINSERTRICEVUTEFISCALI As String = "SP_INSERT_RICEVUTEFISCALI"
    Public Const SPSELECTNEXTIDFORRICEVUTEFISCALI As String = "SP_SELECT_NEXT_ID_FOR_RICEVUTEFISCALI"
    Public Const SPSELECTPROGIDVENDITECARTEVALORI As String = "SP_SELECT_PROGID_VENDITECARTEVALORI"
    Public Const SPINSERTCONTATOREVENDITECARTEVALORI As String = "SP_INSERT_CONTATOREVENDITECARTEVALORI"
    Public Const SPINSERTVENDITECARTEVALORI As String = "SP_INSERT_VENDITECARTEVALORI"
    Public Const SPSELECTNEXTIDFORVENDITECARTEVALORI As String = "SP_SELECT_NEXT_ID_FOR_VENDITECARTEVALORI"

    ''' <summary>
    ''' One select by company and date range for each issued document kind.
    ''' SPSELECTATTESTATIEMESSIBYAZIENDADATE further down belongs to the same group.
    ''' </summary>
    Public Const SPSELECTDDTEMESSIBYAZIENDADATE As String = "SP_SELECT_DDT_EMESSI_BY_AZIENDA_DATE"
    Public Const SPSELECTFATTUREEMESSEBYAZIENDADATE As String = "SP_SELECT_FATTURE_EMESSE_BY_AZIENDA_DATE"
    Public Const SPSELECTU88PATENTINOBYAZIENDADATE As String = "SP_SELECT_U88PATENTINO_BY_AZIENDA_DATE"
    Public Const SPSELECTRICEVUTEFISCALIBYAZIENDADATE As String = "SP_SELECT_RICEVUTEFISCALI_BY_AZIENDA_DATE"
    Public Const SPSELECTVENDITECARTEVALORIBYAZIENDADATE As String = "SP_SELECT_VENDITECARTEVALORI_BY_AZIENDA_DATE"

    ''' <summary>
    ''' Totals by active account. It is separate from the order totals procedures.
    ''' </summary>
    Public Const SPCALCOLOTOTALIBYCONTOATTIVO As String = "SP_CALCOLO_TOTALI_BY_CONTOATTIVO"
    ''' <summary>
    ''' Procedures for uncollected amounts use the plural form. The table constant is singular.
    ''' </summary>
    Public Const SPINSERTCONTATORECORRISPETTIVINONRISCOSSI As String = "SP_INSERT_CONTATORECORRISPETTIVINONRISCOSSI"
    Public Const SPINSERTCORRISPETTIVINONRISCOSSI As String = "SP_INSERT_CORRISPETTIVINONRISCOSSI"
    Public Const SPSELECTPROGIDCORRISPETTIVINONRISCOSSI As String = "SP_SELECT_PROGID_CORRISPETTIVINONRISCOSSI"
    Public Const SPSELECTNEXTIDFORCORRISPETTIVINONRISCOSSI As String = "SP_SELECT_NEXT_ID_FOR_CORRISPETTIVINONRISCOSSI"
    ''' <summary>
    ''' Company denominations. Companies can also be read by user name, by order code, or all at
    ''' once through SPSELECTAZIENDE.
    ''' </summary>
    Public Const SPSELECTDENOMINAZIONEAZIENDE As String = "SP_SELECT_DENOMINAZIONE_AZIENDE"

    '' Costanti relative alla generazione kit 
    Public Const SPSELECTISFORNITOREINTERNOBYCODORDINE As String = "SP_SELECT_ISFORNITOREINTERNO_BY_CODORDINE"
    ''' <summary>
    ''' Falls under the kit generation heading above. The next constant loads stock by date range.
    ''' </summary>
    Public Const SPSELECTAZIENDABYCODORDINE As String = "SP_SELECT_AZIENDA_BYCODORDINE"
    Public Const SPINSERTGIACENZEINDATAFROMDATE As String = "SP_INSERT_GIACENZE_IN_DATA_FROM_DATE"
    Public Const SPSELECTORDINELOGISTABYCODORDINE As String = "SP_SELECT_ORDINE_LOGISTA_BY_CODORDINE"
    ''' <summary>
    ''' DDTs that can feed a deferred invoice. The two updates after it change DDTs directly or from
    ''' an invoice code.
    ''' </summary>
    Public Const SPSELECTDDTEMESSIFORFATTURADIFFERITA As String = "SP_SELECT_DDT_EMESSI_FOR_FATTURA_DIFFERITA"
    Public Const SPUPDATEDDTEMESSI As String = "SP_UPDATE_DDT_EMESSI"
    Public Const SPUPDATEDDTEMESSIFROMCODFATTURA As String = "SP_UPDATE_DDT_EMESSI_FROM_CODFATTURA"

    ''' <summary>
    ''' Meal-voucher issuer set. The table is EMITTENTIBUONIPASTO, and the full lookup by code is
    ''' SPSELECTFULLEMITTENTEFROMCODICE.
    ''' </summary>
    Public Const SPSELECTPROGIDEMITTENTIBUONIPASTO As String = "SP_SELECT_PROGID_EMITTENTIBUONIPASTO"
    Public Const SPINSERTCONTATOREEMITTENTIBUONIPASTO As String = "SP_INSERT_CONTATOREEMITTENTIBUONIPASTO"
    Public Const SPINSERTEMITTENTIBUONIPASTO As String = "SP_INSERT_EMITTENTIBUONIPASTO"
    Public Const SPUPDATEEMITTENTIBUONIPASTO As String = "SP_UPDATE_EMITTENTIBUONIPASTO"
    Public Const SPDELETEEMITTENTIBUONIPASTO As String = "SP_DELETE_EMITTENTIBUONIPASTO"
    Public Const SPSELECTFULLEMITTENTEFROMCODICE As String = "SP_SELECT_FULL_EMITTENTE_FROM_CODICE"
    Public Const SPSELECTEMITTENTIBUONIPASTO As String = "SP_SELECT_EMITTENTIBUONIPASTO"

    ''' <summary>
    ''' Voucher denomination set. Denominations are linked to issuers through the
    ''' EMITTENTI_TAGLIBUONIPASTO insert and update procedures.
    ''' </summary>
    Public Const SPINSERTTAGLIBUONIPASTO As String = "SP_INSERT_TAGLIBUONIPASTO"
    Public Const SPINSERTCONTATORETAGLIBUONIPASTO As String = "SP_INSERT_CONTATORETAGLIBUONIPASTO"
    Public Const SPSELECTPROGIDTAGLIBUONIPASTO As String = "SP_SELECT_PROGID_TAGLIBUONIPASTO"
    Public Const SPSELECTTAGLIBUONIPASTO As String = "SP_SELECT_TAGLIBUONIPASTO"
    Public Const SPINSERTEMITTENTITAGLIBUONIPASTO As String = "SP_INSERT_EMITTENTI_TAGLIBUONIPASTO"
    Public Const SPSELECTTAGLIBUONIPASTOBYEMITTENTE As String = "SP_SELECT_TAGLIBUONIPASTO_BY_EMITTENTE"
    Public Const SPUPDATEEMITTENTITAGLIBUONIPASTO As String = "SP_UPDATE_EMITTENTI_TAGLIBUONIPASTO"

    ''' <summary>
    ''' Totals for a deferred invoice, separate from the voucher invoicing totals in
    ''' SPCALCOLOTOTALIFORFATTURAZIONEBUONIPASTO.
    ''' </summary>
    Public Const SPCALCOLOTOTALIFORFATTURADIFFERITA As String = "SP_CALCOLO_TOTALI_FOR_FATTURA_DIFFERITA"

    ''' <summary>
    ''' Adds or removes one voucher denomination on the open account. SPERASEBUONIPASTO below is a
    ''' separate, broader erase.
    ''' </summary>
    Public Const SPINSERTTAGLIOONCONTO As String = "SP_INSERT_TAGLIO_ON_CONTO"
    Public Const SPSELECTCONTISCONTRINOBUONI As String = "SP_SELECT_CONTISCONTRINO_BUONI"
    Public Const SPDELETETAGLIOONCONTO As String = "SP_DELETE_TAGLIO_ON_CONTO"
    Public Const SPSELECTINDIRIZZOMAILBYCODORDINE As String = "SP_SELECT_INDIRIZZO_MAIL_BY_CODORDINE"
    ''' <summary>
    ''' These three read data of the first issuer: comune, payment type, and bank with agency.
    ''' </summary>
    Public Const SPSELECTCOMUNEPRIMOEMITTENTE As String = "SP_SELECT_COMUNE_PRIMO_EMITTENTE"
    Public Const SPSELECTTIPOPAGAMENTOPRIMOEMITTENTE As String = "SP_SELECT_TIPOPAGAMENTO_PRIMO_EMITTENTE"
    Public Const SPSELECTBANCAAGENZIAPRIMOEMITTENTE As String = "SP_SELECT_BANCA_AGENZIA_PRIMO_EMITTENTE"
    Public Const SPERASEBUONIPASTO As String = "SP_ERASE_BUONIPASTO"

    ''' <summary>
    ''' Voucher receipts are written here. The account check run at close is the next constant.
    ''' </summary>
    Public Const SPINSERTSCONTRINIBUONIPASTO As String = "SP_INSERT_SCONTRINI_BUONIPASTO"
    Public Const SPSELECTCONTISCONTRINOBUONIFORCHIUDICONTO As String = "SP_SELECT_CONTISCONTRINO_BUONI_FOR_CHIUDICONTO"
    Public Const SPSELECTBUONIPASTOFORFATTURAZIONEBYCODEMETTITORE As String = "SP_SELECT_BUONIPASTO_FOR_FATTURAZIONE_BYCODEMETTITORE"
    ''' <summary>
    ''' Checks for VAT-exempt articles while a voucher is open. The exemption checks by article and
    ''' by barcode are separate procedures.
    ''' </summary>
    Public Const SPCHECKFORARTICOLIESENTIONBUONIPASTOOPEN As String = "SP_CHECK_FOR_ARTICOLI_ESENTI_ON_BUONIPASTO_OPEN"
    Public Const SPSELECTISIVAESENTEBYBARCODEBUONIPASTO As String = "SP_SELECT_IS_IVAESENTE_BY_BARCODE_BUONI_PASTO"
    Public Const SPFINDPREZZOUNITARIOINUDMRIORDINOPEZZIORCONF As String = "SP_FIND_PREZZOUNITARIO_IN_UDMRIORDINO_PEZZI_OR_CONF"
    Public Const SPUPDATESCONTRINIBUONIPASTO As String = "SP_UPDATE_SCONTRINI_BUONIPASTO"
    Public Const SPCALCOLOTOTALIFORFATTURAZIONEBUONIPASTO As String = "SP_CALCOLO_TOTALI_FOR_FATTURAZIONE_BUONIPASTO"
    ''' <summary>
    ''' Links voucher receipts to issued invoices.
    ''' </summary>
    Public Const SPINSERTSCONTRINIBUONIPASTOFATTUREEMESSE As String = "SP_INSERT_SCONTRINI_BUONIPASTO_FATTUREEMESSE"

    ''' <summary>
    ''' Deposits and internal orders. Lookups here take a deposit or company key, and buffer
    ''' operations take a workstation code.
    ''' </summary>
    Public Const SPSELECTDENOMINAZIONEDEPOSITIBYCODAZIENDA As String = "SP_SELECT_DENOMINAZIONE_DEPOSITI_BY_CODAZIENDA"
    Public Const SPGETCODAZIENDABYDENOMINAZIONE As String = "SP_GET_CODAZIENDA_BY_DENOMINAZIONE"
    Public Const SPSELECTCODARTICOLOBYBARCODESANDDEPOSITO As String = "SP_SELECT_CODARTICOLO_BY_BARCODES_AND_DEPOSITO"
    Public Const SPSELECTQTAORDINEINTERNOBYCODARTICOLO As String = "SP_SELECT_QTA_ORDINEINTERNO_BYCODARTICOLO"
    Public Const SPINSERTORDINIINTERNIBUFFER As String = "SP_INSERT_ORDINIINTERNIBUFFER"
    Public Const SPUPDATEORDINIINTERNIBUFFER As String = "SP_UPDATE_ORDINIINTERNIBUFFER"
    Public Const SPSELECTARTICOLOBYDENOMINAZIONEEDEPOSITO As String = "SP_SELECT_ARTICOLO_BY_DENOMINAZIONE_E_DEPOSITO"
    Public Const SPSELECTARTICOLOBYCODARTFORNANDDEPOSITO As String = "SP_SELECT_ARTICOLO_BY_CODARTFORN_AND_DEPOSITO"
    Public Const SPSELECTORDINIINTERNIBUFFERBYCODPOSTAZIONE As String = "SP_SELECT_ORDINIINTERNIBUFFER_BYCODPOSTAZIONE"
    Public Const SPDELETEORDINIINTERNIBUFFER As String = "SP_DELETE_ORDINIINTERNIBUFFER"
    ''' <summary>
    ''' The on-close check and the erase work per workstation. SPERASEORDINEINTERNOBYAZIENDADEPOSITO
    ''' erases by company and deposit instead.
    ''' </summary>
    Public Const SPCHECKONCLOSEORDINIINTERNIBUFFERBYCODPOSTAZIONE As String = "SP_CHECKONCLOSE_ORDINIINTERNIBUFFER_BYCODPOSTAZIONE"
    Public Const SPERASEORDINEINTERNOBYCODPOSTAZIONE As String = "SP_ERASE_ORDINEINTERNO_BYCODPOSTAZIONE"
    Public Const SPSELECTORDINIINTERNIBUFFERFORSEND As String = "SP_SELECT_ORDINIINTERNIBUFFER_FOR_SEND"
    Public Const SPERASEORDINEINTERNOBYAZIENDADEPOSITO As String = "SP_ERASE_ORDINEINTERNO_BYAZIENDA_DEPOSITO"
    Public Const SPGETQTAINUDMRIORDINOBYCODARTCONF As String = "SP_GET_QTA_INUDMRIORDINO_BYCODARTCONF"
    ''' <summary>
    ''' The value ends in "BYPREFX", without an "I". Write it exactly as given.
    ''' </summary>
    Public Const SPSELECTDEPOSITIBYPREFX As String = "SP_SELECT_DEPOSITI_BYPREFX"
    Public Const SPSELECTFULLDEPOSITOFROMCODICE As String = "SP_SELECT_FULL_DEPOSITO_FROM_CODICE"
    Public Const SPDESCRIZONEAZIENDAFROMCODE As String = "SP_DESCRIZONEAZIENDA_FROM_CODE"
    ''' <summary>
    ''' The received-orders variant of SPSCARTACONFEZIONIBYCODARTICOLO. The two are separate
    ''' procedures.
    ''' </summary>
    Public Const SPSCARTACONFEZIONIBYCODARTICOLOORDINIRICEVUTI As String = "SP_SCARTA_CONFEZIONI_BY_CODARTICOLO_ORDINI_RICEVUTI"
    Public Const SPSELECTAZIENDE As String = "SP_SELECT_AZIENDE"
    Public Const SPGETCODEARTICOLOFORNITORE As String = "SP_GET_CODE_ARTICOLOFORNITORE"
    Public Const SPSELECTCONFEZIONIFORNITORI As String = "SP_SELECT_CONFEZIONI_FORNITORI"
    ''' <summary>
    ''' A table name placed among the procedure names. The procedure that reads it is in the next
    ''' constant.
    ''' </summary>
    Public Const NOMETABELLAREPARTI As String = "REPARTI"
    Public Const SPSELECTREPARTI As String = "SP_SELECT_REPARTI"
    ''' <summary>
    ''' Receipts by range. The bounds are set by whoever calls the procedure.
    ''' </summary>
    Public Const SPSELECTSCONTRINIBYRANGE As String = "SP_SELECT_SCONTRINI_BY_RANGE"
    ''' <summary>
    ''' Backup buffer procedures: a type check before insert, the insert, paths per workstation,
    ''' delete, and reset.
    ''' </summary>
    Public Const SPCHECKTIPOBCKONINSERT As String = "SP_CHECK_TIPO_BCK_ON_INSERT"
    Public Const SPINSERTBCKBUFFER As String = "SP_INSERT_BCKBUFFER"
    Public Const SPSELECTPERCORSIBCKBYCODPOSTAZIONE As String = "SP_SELECT_PERCORSI_BCK_BY_CODPOSTAZIONE"
    Public Const SPDELETEBCKBUFFER As String = "SP_DELETE_BCKBUFFER"
    Public Const SPRESETBCKBUFFER As String = "SP_RESET_BCKBUFFER"

    ''' <summary>
    ''' Backup database procedures follow. They cover the check, counter and progid pair, CRUD, and
    ''' paths by code.
    ''' </summary>
    Public Const SPCHECKFORBACKUP As String = "SP_CHECK_FOR_BACKUP"
    Public Const SPUPDATEBACKUPDB As String = "SP_UPDATE_BACKUPDB"
    Public Const SPINSERTPERCORSIBACKUP As String = "SP_INSERT_PERCORSI_BACKUP"
    Public Const SPINSERTBACKUPDB As String = "SP_INSERT_BACKUPDB"
    Public Const SPSELECTPROGIDBACKUPDB As String = "SP_SELECT_PROGID_BACKUPDB"
    Public Const SPINSERTCONTATOREBACKUPDB As String = "SP_INSERT_CONTATOREBACKUPDB"
    Public Const SPDELETEBACKUPDB As String = "SP_DELETE_BACKUPDB"
    Public Const SPSELECTPERCORSIBACKUPBYCODE As String = "SP_SELECT_PERCORSI_BACKUP_BY_CODE"
    Public Const SPSELECTBACKUPDB As String = "SP_SELECT_BACKUPDB"
    Public Const SPGETBACKUPDBBYCODE As String = "SP_GET_BACKUPDB_BY_CODE"
    ''' <summary>
    ''' Edicola articles. There is no insert or delete constant, only select and update.
    ''' </summary>
    Public Const SPSELECTARTICOLIEDICOLABYCODE As String = "SP_SELECT_ARTICOLI_EDICOLA_BYCODE"
    Public Const SPSELECTARTICOLIEDICOLA As String = "SP_SELECT_ARTICOLI_EDICOLA"
    ''' <summary>
    ''' This constant has no As clause. Its type comes from the string literal, and the same applies
    ''' to the constants at 1315 to 1319.
    ''' </summary>
    Public Const SPSELECTPRODOTTICONEDICOLA = "SP_SELECT_PRODOTTI_CON_EDICOLA"
    Public Const SPUPDATEARTICOLIEDICOLA As String = "SP_UPDATE_ARTICOLI_EDICOLA"

    ''' <summary>
    ''' Clients including the generic client. The table constant holds "CLIENTI CON GENERICO", with
    ''' spaces.
    ''' </summary>
    Public Const SPSELECTCLIENTICONGENERICO As String = "SP_SELECT_CLIENTI_CON_GENERICO"
    ''' <summary>
    ''' Default payment, read as a code and as a description through two separate procedures.
    ''' </summary>
    Public Const SPGETCODPAGAMENTODEFAULT As String = "SP_GET_CODPAGAMENTO_DEFAULT"
    Public Const SPGETDESCPAGAMENTODEFAULT As String = "SP_GET_DESCPAGAMENTO_DEFAULT"
    Public Const SPSELECTTIPOLOGIAFIDELITY As String = "SP_SELECT_TIPOLOGIA_FIDELITY"
    Public Const SPSELECTUNITAMISURAFIDELITY As String = "SP_SELECT_UNITA_MISURA_FIDELITY"
    ''' <summary>
    ''' One presence check per card identifier: barcode, 2D barcode and biometric print. Each is a
    ''' separate procedure.
    ''' </summary>
    Public Const SPGETIFBARCODECARDISPRESENT As String = "SP_GET_IF_BARCODE_CARD_IS_PRESENT"
    Public Const SPGETIFBARCODE2DCARDISPRESENT As String = "SP_GET_IF_BARCODE2D_CARD_IS_PRESENT"
    Public Const SPGETIFIMPRONTABIOMETRICACARDISPRESENT As String = "SP_GET_IF_IMPRONTABIOMETRICA_CARD_IS_PRESENT"
    ''' <summary>
    ''' The FIDELITY table constant comes two lines below, and FIDELITY_CLIENTI after the client
    ''' link insert.
    ''' </summary>
    Public Const SPINSERTFIDELITY As String = "SP_INSERT_FIDELITY"
    Public Const SPINSERTCONTATOREFIDELITY As String = "SP_INSERT_CONTATOREFIDELITY"
    Public Const NOMETABELLAFIDELITY As String = "FIDELITY"
    Public Const SPSELECTPROGIDFIDELITY As String = "SP_SELECT_PROGID_FIDELITY"
    Public Const SPINSERTFIDELITYCLIENTI As String = "SP_INSERT_FIDELITY_CLIENTI"
    Public Const NOMETABELLAFIDELITYCLIENTI As String = "FIDELITY_CLIENTI"
    Public Const SPUPDATEFIDELITY As String = "SP_UPDATE_FIDELITY"
    Public Const SPDELETEFIDELITY As String = "SP_DELETE_FIDELITY"
    Public Const SPSELECTFIDELITYBYCLIENTE As String = "SP_SELECT_FIDELITY_BYCLIENTE"
    ''' <summary>
    ''' Card movements. There is no table constant for them in this module.
    ''' </summary>
    Public Const SPINSERTMOVIMENTIFIDELITY As String = "SP_INSERT_MOVIMENTI_FIDELITY"
    ''' <summary>
    ''' Card data by barcode, separate from the presence check SPGETIFBARCODECARDISPRESENT.
    ''' </summary>
    Public Const SPSELECTDATIFIDELITYBYBARCODE As String = "SP_SELECT_DATI_FIDELITY_BYBARCODE"

    ''' <summary>
    ''' Certificates issued by company and date. The table constant holds "ATTESTATI EMESSI", with a
    ''' space.
    ''' </summary>
    Public Const SPSELECTATTESTATIEMESSIBYAZIENDADATE As String = "SP_SELECT_ATTESTATI_EMESSI_BY_AZIENDA_DATE"
    ''' <summary>
    ''' Composite and child article lookups. The table names use spaces, but these procedure names
    ''' use underscores.
    ''' </summary>
    Public Const SPSELECTARTICOLICOMPOSTI As String = "SP_SELECT_ARTICOLI_COMPOSTI"
    Public Const SPSELECTARTICOLICOMPOSTIBYCODE = "SP_SELECT_ARTICOLI_COMPOSTI_BYCODE"
    Public Const SPSELECTARTICOLICOMPOSTIFIGLIBYCODECOMPOSTO = "SP_SELECT_ARTICOLI_COMPOSTI_FIGLI_BYCODECOMPOSTO"
    Public Const SPSELECTARTICOLIFIGLIBYCODE = "SP_SELECT_ARTICOLIFIGLI_BYCODE"
    Public Const SPSELECTARTICOLIFIGLIBYBARCODE = "SP_SELECT_ARTICOLIFIGLI_BYBARCODE"
    Public Const SPSELECTARTICOLICOMPOSTIFIGLIBYCODE = "SP_SELECT_ARTICOLI_COMPOSTI_FIGLI_BYCODE"

    ''' <summary>
    ''' Comuni CRUD set for the COMUNI table.
    ''' </summary>
    Public Const SPSELECTCOMUNI As String = "SP_SELECT_COMUNI"
    Public Const SPSELECTFULLCOMUNEFROMCODICE As String = "SP_SELECT_FULL_COMUNE_FROM_CODICE"
    Public Const SPINSERTCOMUNE As String = "SP_INSERT_COMUNE"
    Public Const SPUPDATECOMUNE As String = "SP_UPDATE_COMUNE"
    Public Const SPDELETECOMUNE As String = "SP_DELETE_COMUNE"

#End Region

#Region "Costanti relative alle colonne delle tabelle"


#End Region

#Region "Costanti applicazione"
    ''' <summary>
    ''' Price-list identifiers, "L1" to "L5". Exactly five are defined, so a sixth list needs a new
    ''' constant. For example, ID_LISTINO_03 holds "L3", not a number. Code comparing against these
    ''' values must compare strings.
    ''' </summary>
    Public Const ID_LISTINO_01 As String = "L1"
    Public Const ID_LISTINO_02 As String = "L2"
    Public Const ID_LISTINO_03 As String = "L3"
    Public Const ID_LISTINO_04 As String = "L4"
    Public Const ID_LISTINO_05 As String = "L5"


#End Region

End Module
