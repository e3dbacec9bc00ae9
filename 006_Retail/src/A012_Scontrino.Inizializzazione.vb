Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Math
Imports System.Threading
Imports ElriTor
Imports System.Configuration.ConfigurationSettings
Imports LIBOrdini
Imports System.Windows.Forms.VisualStyles
Imports ConsoleIxnedor
Imports Retail.RetailDataSetTableAdapters
Imports Retail.RetailDataSetTableAdapters.FAMIGLIETableAdapter
Imports Retail.RetailDataSetTableAdapters.ARTICOLOTableAdapter
Imports Retail.RetailDataSet

Partial Public Class A012_Scontrino

    Inherits System.Windows.Forms.UserControl

    Private _offsetMDIX As Decimal = 0, _offsetMDIY As Decimal = 0

    Private ___idCA As Long = 1                                   '' ID PER CONTO ATTIVO

    ''' <summary>
    ''' The bound is the last index, so there are 10000 slots, 0 to 9999.
    ''' </summary>
    Private _matriceConti(9999) As datiConto                      '' MATRICE IN RAM CONTENENTE TUTTI I CONTI APERTI
    Private _TOTCONTO As Decimal = 0
    Private _codListinoOpzionato As String = ""
    Private _codTurnoOpzionato As String = ""
    Private _denTurnoOpzionato As String = ""
    Private _codPagamentoDefault As String = ""

    Private _trigger_DISASTERMODE As Boolean = False                     '' TRIGGER PER DETERMINARE IN CHE MODO SI STA LAVORANDO (DISASTER MODE = SISTEMA DOWN)
    Private _duplicazioneScontrino As Boolean = False                    '' PER DETERMINARE QUANDO VIENE EFFETTUATA UNA DUPLICAZIONE SCONTRINO
    Private _inverterNumeroOrdineSuScontrino As Boolean = False          '' DETERMINA SE INVERTIRE IL NUMERO DI ORDINE

    Private _rigaMultipla As Boolean = False

    Private _nextArticleFreeSell As Boolean = False          '' SE TRUE PERMETTE AL BARISTA DI MODIFICARE IL TESTO SCONTRINO
    Private _venditaDaVenditaReparti As Boolean = False

    Private _nonFiscaleOnDemand As Boolean = False           '' PER DICHIARARE SE UN EVENTUALE SCONTRINO DEBBA O NO ANDARE IN NON FISCALE
    Private _nuovaGestioneResi As Boolean = False

    Private _trigger_INIBISCIPROXCOMANDA As Boolean = False       '' SE ATTIVATO INIBISCE L'INOLTRO DEGLI ORDINI ( VELOCITA' )
    Private _trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO As Boolean = True

    Private _ultimoIDEVENTO As Long = 0
    Private _bloccaModificaConto As Boolean = False                         '' PUO ESSERE USATO PER BLOCCARE LE MODIFICHE DEL CONTO
    Private _emissioneDocumento As Boolean = True

    '' VARIABILI DI GESTIONE FIDELITY
    Private _codiceFidelityPassata As String = ""
    Private _codiceClienteFidelity As String = ""
    Private _denominazioneClienteFidelity As String = ""
    Private _stringaDisplayFidelity As String = ""
    Private _okCardForSell As Boolean = False
    Private _stampaFidelity As Boolean = True
    Private _valoreDopoRicarica As Decimal = 0
    Private _residuoFidelity As Decimal = 0
    Private _tipologiaFidelity As Integer = 1           '' TIPOLOGIA DI GESTIONE 1=EURO,2=PUNTO,3=SCATTO
    Private _unitaFidelity As Integer = 1               '' UNITA DI CONTEGGIO 1=EURO,2=PUNTO,3=SCATTO
    Private _barcodeFidelity As String = ""             '' ALCUNE FIDELITY SONO RICONOSCIUTE DALLO SCATTO
    Private _scattiBonusFidelity As Integer = 0         '' SE SCATTO DETERMINA IN FASE ACQUISTO QUANTI SCATTI BONUS SONO PREVISTI
    Private _deltaFidelity As Decimal = 0
    Private _IDimprontaAssociataFidelity As Integer = 0

    Private _CNRimmediato As Boolean = False
    Private _triggerCodiceEsatto As Boolean = False

    Private _totContoWithfidelity As Decimal = 0
    Private _scontoMaggiorazione As Decimal = 0

    Private _GESTISCI_RICERCA_ARTICOLO_DA_TASTIERA As Boolean = False

    Private _bufferSelezioneCambiata As Boolean = False

    '' VARIABILI PERMANENTI IN MEMORIA
    Private _uscita As Byte = 0

    ' VOCE: AGGIUNTA VARIABILI PER GESTIONE SPLIT PER PORTARE NEL SCONTRINO TUTTE LE PROCEDURE PER LO SPLIT
    Public _MODESPLIT As Boolean = False
    Public _IDCONTOSPLIT As Long = 1


    ''' <summary>
    ''' Layout and the stock column are set even before initialisation; tables, defaults and timers
    ''' only when _VG_inizializzazioneAvvenuta is true.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Runs before the articles table is bound so the style is already there when the data
        ' arrives.
        FormattaGriglia_Articoli()

        ' Set before any row exists so every row built from the template gets this height.
        _gridDataNEW.RowTemplate.MinimumHeight = Libreria_Impostazioni._VG_SCONTRINO_AltezzaRiga

        '' ADEGUAMENTO TOUCHSCREEN
        If Libreria_Impostazioni._VG_SCONTRINO_HoleInTouchScreen Then
            ' Offsets are in pixels from the designer layout: totals, change, pack label and their
            ' images move 73 right, the close button 365 left. They are applied once per
            ' construction, after InitializeComponent.
            With Me
                ._txtRestoConto.Location = New Drawing.Point(._txtRestoConto.Location.X + 73, ._txtRestoConto.Location.Y)
                ._txtTotale.Location = New Drawing.Point(._txtTotale.Location.X + 73, ._txtTotale.Location.Y)
                ._lblScartaConfezione.Location = New Drawing.Point(._lblScartaConfezione.Location.X + 73, ._lblScartaConfezione.Location.Y)
                ._pbRestoScontrino.Location = New Drawing.Point(._pbRestoScontrino.Location.X + 73, ._pbRestoScontrino.Location.Y)
                ._pbTotaleScontrino.Location = New Drawing.Point(._pbTotaleScontrino.Location.X + 73, ._pbTotaleScontrino.Location.Y)
                ._btnChiudiConto.Location = New Drawing.Point(._btnChiudiConto.Location.X - 365, ._btnChiudiConto.Location.Y)
            End With
        End If

        '' NASCONDE LA COLONNA GIACENZA ?
        Column2.Visible = Not Libreria_Impostazioni._VG_SCONTRINO_HideGiacenza
        '' VARIABILE CHE HA IN TESTA LA CONNESSIONE HA APERTO
        If Not Libreria_Impostazioni._VG_inizializzazioneAvvenuta Then Exit Sub

        '' IMPOSTO CON LA VARIABILE GLOBALE
        Select Case Libreria_Impostazioni._VG_SCONTRINO_RigaMultipla.ToUpper
            Case "AUTO", "A"
                ' In a single-line If the statement after the colon belongs to the Else branch, so
                ' Column13 is hidden only when restaurant mode is off; a block If rewrite must
                ' keep that.
                If GUARDIAN._Mod_RISTORANTE Then _rigaMultipla = True Else _rigaMultipla = False : _gridDataNEW.Columns("Column13").Visible = False
            Case "TRUE", "T"
                _rigaMultipla = True
            Case "FALSE", "F"
                _rigaMultipla = False
                _gridDataNEW.Columns("Column13").Visible = False
            Case Else
                ' Any value not listed behaves exactly like AUTO.
                If GUARDIAN._Mod_RISTORANTE Then _rigaMultipla = True Else _rigaMultipla = False : _gridDataNEW.Columns("Column13").Visible = False
        End Select

        '' IMPOSTO IMMAGINI INTERFACCIA
        CaricaImmagini()
        '' IMPOSTO TESTI
        CaricaTesti()

        '' CREO LA TABELLA PER VISUALIZZARE I DATI NELLA GRIGLIA
        Try
            ' Any exception in this block stops the remaining steps, so the refresh timers start
            ' only when every earlier step succeeded.
            _tbScontrino = New DataTable("SCONTRINI")
            FormatScontrinoTable(_tbScontrino)
            _gridDataNEW.DataSource = _tbScontrino

            '' CREO LA TABELLA PER VISUALIZZARE E RICERCARE GLI ARTICOLI
            _tbArticoli = New DataTable("ARTICOLI")
            FormatArticoliTable(_tbArticoli)
            ' The grid is read-only: its table offers no new row (Mono's DataGrid, clicked while the search finds nothing, throws)
            If Type.GetType("Mono.Runtime") IsNot Nothing Then _tbArticoli.DefaultView.AllowNew = False
            ' Binding works because the table is named ARTICOLI, matching the style set up in
            ' FormattaGriglia_Articoli.
            _gridArticoli.DataSource = _tbArticoli

            '' CARICO SCONTRINO IN RAM E AGGIORNO I DATI SU SCHERMO
            _idCA = 1
            AggiornaTextBoxConto()                                  '' AGGIORNO IL CONTO

            Me._codPagamentoDefault = OttieniCodicePagamentoDefault()
            Dim i As Integer
            '' ASSEGNO AD OGNI CONTO IL PAGAMENTO DI DEFAULT
            For i = 0 To UBound(_matriceConti)
                ' Every slot, used or not, gets the default payment, so an account opened later
                ' already has one; the code must be fetched before this loop.
                _matriceConti(i).codicePagamento = _codPagamentoDefault
            Next i

            '' 20070321: VERIFICO IL LISTINO DI DEFAULT E NE EVIDENZIO LA SCELTA
            Me._codListinoOpzionato = Me.ValutaListinoDefault()
            ' ValutaListinoDefault must return at least one character: Substring(1) drops the
            ' first one and throws on an empty string, which jumps to the Catch and skips the
            ' turn, last sale and timer setup below.
            Me.evidenziaListinoSelezionato(Me._codListinoOpzionato.Substring(1))

            '' 20080610: ABBIAMO NECESSITA DI AVERE UN CENTRO DI COSTO ANCORA DI DEFAULT
            Me.ValutaTurnoDefault()                            ' ANCORA PER ORAè PREVISTO UN SOLO CENTRO DI COSTO
            ' The box shows the turn description, not _codTurnoOpzionato.
            _txtCodTurno.Text = _denTurnoOpzionato

            _txtArticoliNumber.Text = CaricaUltimaVendita()

            '' ABILITO IL RESET DEL DISPLAY ?
            If AppParameters.displayReset Then
                ' Set the interval before enabling the timer; a value below 1 makes the setter
                ' throw and the Catch below skips the remaining timers.
                Me._timerDisplay.Interval = AppParameters.displayTime
                Me._timerDisplay.Enabled = True
            End If

            '' AVVIO IL TIMER DI AGGIORNAMENTO
            AGGIORNA()
            ' Called once directly so data is on screen before the first tick.
            Me._timerAggiorna.Enabled = True
            Me._timerAsporto.Enabled = True

        Catch ex As Exception
            '' ERRORE DURANTE IL CARICAMENTO DELLE TABELLE
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the column style for the article search grid. An error is only shown, so the grid may
    ''' stay with default columns.
    ''' </summary>
    Private Sub FormattaGriglia_Articoli()
        Try
            Dim stile As New DataGridTableStyle     '' DEFINISCE LO STILE DELLA GRIGLIA
            With stile
                ' Must equal the DataTable name given at construction ("ARTICOLI"), otherwise the
                ' grid ignores this style and shows default columns.
                .MappingName = "ARTICOLI"
            End With
            GestioneColoriApplicativo.StileGrigliaGeneralizzato(stile)

            '' COLONNA 1 - CODICE ARTICOLO
            Dim tb1 As New DataGridTextBoxColumn
            With tb1
                ' Width 0 hides the code while keeping it mapped for reading the selected row.
                .Width = 0
                .HeaderText = _DG("09050518")
                .MappingName = "CODARTICOLO"
                .ReadOnly = True
            End With
            stile.GridColumnStyles.Add(tb1)

            Dim tb2 As New DataGridTextBoxColumn

            With tb2
                .Width = 100
                .HeaderText = "CODFOR"
                .MappingName = "CODFORDEF"
                .ReadOnly = True
            End With
            stile.GridColumnStyles.Add(tb2)

            '' COLONNA 2 - DENOMINAZIONE ARTICOLO
            Dim tb3 As New DataGridTextBoxColumn
            With tb3
                .Width = 310
                .HeaderText = _DG("09050519")
                .MappingName = "DESCRIZIONE"
                .ReadOnly = True
            End With
            stile.GridColumnStyles.Add(tb3)

            '' ALTEZZE E RIGHE
            stile.PreferredRowHeight = 25
            ' Headers are off, so the header texts above are never shown.
            stile.ColumnHeadersVisible = False
            stile.RowHeadersVisible = False

            '' APPLICA L'OGGETTO STILE
            With _gridArticoli.TableStyles
                ' Clear comes first because the collection rejects a second style with the same
                ' MappingName when this runs again.
                .Clear()
                .Add(stile)
            End With

        Catch ex As Exception
            '' TRACCIA ERRORE
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    '' COSTRUISCE L'ARCHITETTURA DELLA TABELLA DI VISUALIZZAZIONE SCONTRINO
    Private Sub FormatScontrinoTable(ByVal tb As DataTable)
        ' On an exception the table keeps the columns added so far and the constructor carries on
        ' with a partial table.
        Try

            '' CREO LE COLONNE DA AGGIUNGERE
            Dim daAgg As DataColumn

            '' co - CODARTICOLO
            daAgg = New DataColumn
            daAgg.DataType = System.Type.GetType("System.String")
            daAgg.ColumnName = "CODARTICOLO"
            daAgg.ReadOnly = True
            tb.Columns.Add(daAgg)

            '' DESCRIZIONE
            daAgg = New DataColumn
            daAgg.DataType = System.Type.GetType("System.String")
            daAgg.ColumnName = "DESCRIZIONE"
            daAgg.ReadOnly = True
            tb.Columns.Add(daAgg)

            '' USCITA, fornisce informazioni aggiuntive su dove convogliare il comando nell' inoltro
            daAgg = New DataColumn
            daAgg.DataType = System.Type.GetType("System.String")
            daAgg.ColumnName = "USCITA"
            daAgg.ReadOnly = True
            tb.Columns.Add(daAgg)

            '' INFO - Fornisce indicazioni specifiche accanto alla descrizione
            daAgg = New DataColumn
            daAgg.DataType = System.Type.GetType("System.String")
            daAgg.ColumnName = "DESCRIZIONE2"
            daAgg.ReadOnly = True
            tb.Columns.Add(daAgg)

            '' ISCONFEZIONE - ME LO DICE SE é UNA CONFEZIONE
            daAgg = New DataColumn
            daAgg.DataType = System.Type.GetType("System.Boolean")
            daAgg.ColumnName = "CONFEZIONE"
            daAgg.ReadOnly = True
            tb.Columns.Add(daAgg)

            '' 20070429 AGGIUNGO LA GIACENZA
            daAgg = New DataColumn()
            daAgg.DataType = System.Type.GetType("System.String")
            daAgg.ColumnName = "GIACENZA"
            daAgg.ReadOnly = True
            tb.Columns.Add(daAgg)

            '' QUANTITA
            daAgg = New DataColumn
            ' QUANTITA is the only writable column; every other value can only be set before the
            ' row is added to the table.
            daAgg.DataType = System.Type.GetType("System.Decimal")
            daAgg.ColumnName = "QUANTITA"
            tb.Columns.Add(daAgg)

            '' EURO - PRINCIPALE
            daAgg = New DataColumn
            daAgg.DataType = System.Type.GetType("System.Decimal")
            daAgg.ColumnName = "EURO"
            daAgg.ReadOnly = True
            tb.Columns.Add(daAgg)

            '' VAR - PERCENTUALE IVA
            daAgg = New DataColumn
            daAgg.DataType = System.Type.GetType("System.Decimal")
            daAgg.ColumnName = "VAR"
            daAgg.ReadOnly = True
            tb.Columns.Add(daAgg)

            '' ISRALRETOR - SE € UN COLLEGATO
            daAgg = New DataColumn
            daAgg.DataType = System.Type.GetType("System.Boolean")
            daAgg.ColumnName = "ISRALRETOR"
            daAgg.ReadOnly = True
            tb.Columns.Add(daAgg)

            '' identificativo riga
            daAgg = New DataColumn
            ' Identifies the row within the receipt.
            daAgg.DataType = System.Type.GetType("System.Int64")
            daAgg.ColumnName = "IDRIGA"
            daAgg.ReadOnly = True
            tb.Columns.Add(daAgg)

            '' 20070321: AGIUNTO CODICE LISTINO
            daAgg = New DataColumn
            daAgg.DataType = System.Type.GetType("System.String")
            daAgg.ColumnName = "CODLISTINO"
            daAgg.ReadOnly = True
            tb.Columns.Add(daAgg)

            '' RIGO - QUANTITA O DATA
            daAgg = New DataColumn
            daAgg.DataType = System.Type.GetType("System.Decimal")
            daAgg.ColumnName = "RIGO"
            daAgg.ReadOnly = True
            tb.Columns.Add(daAgg)

            daAgg = New DataColumn
            daAgg.DataType = System.Type.GetType("System.Boolean")
            daAgg.ColumnName = "RICHIEDIQUANTITA"
            daAgg.ReadOnly = True
            tb.Columns.Add(daAgg)

        Catch ex As Exception
            '' TRACCIA ERRORE
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Search table columns; CODARTICOLO and DESCRIZIONE must keep these names to match the grid
    ''' style MappingNames.
    ''' </summary>
    Private Sub FormatArticoliTable(ByVal tb As DataTable)
        ' On an exception the table keeps the columns added so far.
        Try
            Dim daAgg As DataColumn

            '' codice
            daAgg = New DataColumn
            daAgg.DataType = System.Type.GetType("System.String")
            daAgg.ColumnName = "CODARTICOLO"
            daAgg.ReadOnly = True
            tb.Columns.Add(daAgg)

            '' DESCRIZIONE
            daAgg = New DataColumn
            daAgg.DataType = System.Type.GetType("System.String")
            daAgg.ColumnName = "DESCRIZIONE"
            daAgg.ReadOnly = True
            tb.Columns.Add(daAgg)

            '' ISCONFEZIONE - ME LO DICE SE é UNA CONFEZIONE
            daAgg = New DataColumn
            daAgg.DataType = System.Type.GetType("System.Boolean")
            daAgg.ColumnName = "CONFEZIONE"
            daAgg.ReadOnly = True
            tb.Columns.Add(daAgg)

        Catch ex As Exception
            '' TRACCIA ERRORE
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

End Class
