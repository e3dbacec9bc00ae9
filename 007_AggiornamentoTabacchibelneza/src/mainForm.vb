Imports System.IO
Imports System.Data.SqlClient
Imports System.Environment
Partial Public Class mainForm

    ''' <summary>
    ''' Builds all runtime state before any timer runs. It reads the XML configuration and
    ''' My.Settings, runs the activation check, assembles the SQL connection string, and enables the
    ''' three polling timers as its last step. If any step throws, the exception is traced and the
    ''' timer-enabling lines after the failing step are skipped.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Try
            InitializeComponent()
            ' loObj is typed As Object, so HandlerXml and GetValue are bound late and their names
            ' are resolved only at run time.
            Dim loObj As Object = New Xml
            loObj.HandlerXml("C:\Progetti_Retail\MASTER\Configs\Impostazioni.xml")

            Dim mstri_PathFileAttivazione As String = ""
            Dim mstri_cliente_Piva As String = ""

            ' Every My.Settings read in this constructor is guarded the same way. A missing
            ' setting leaves the variable or field at its initializer value, which is an empty
            ' string or 0.
            If Not IsNothing(My.Settings("pathatt")) Then mstri_PathFileAttivazione = My.Settings("pathatt")
            ' _key and _keyaz come from two attributes of the flags element. They are passed later
            ' as @key and @keyaz when an article is inserted.
            _key = CStr(loObj.GetValue("//flags/@radice"))
            _keyaz = CStr(loObj.GetValue("//flags/@azienda"))
            ATTIVAZIONE._PathFileAttivazione = mstri_PathFileAttivazione
            ATTIVAZIONE._PathFileTrace = _pathErrori
            ATTIVAZIONE._SerialeMode = loObj.GetValue("//attivazione/serialeMode/text()")
            ATTIVAZIONE._AggiornaContatore = False
            mstri_cliente_Piva = loObj.GetValue("//cliente/@piva")
            loObj = Nothing

            ' When the activation check returns False, Application.Exit is followed by End, which
            ' ends the process at once. The connection string is never built and no timer is
            ' enabled.
            If ATTIVAZIONE.CTRL_KEYATT(mstri_cliente_Piva) = False Then
                Application.Exit()
                End
            End If

            Dim wstri_server As String = ""
            Dim wstri_database As String = ""
            Dim wstri_uid As String = ""
            Dim wstri_pwd As String = ""

            If Not IsNothing(My.Settings("server")) Then wstri_server = My.Settings("server")
            If Not IsNothing(My.Settings("database")) Then wstri_database = My.Settings("database")
            If Not IsNothing(My.Settings("user")) Then wstri_uid = My.Settings("user")
            If Not IsNothing(My.Settings("pwd")) Then wstri_pwd = My.Settings("pwd")

            ' The four values are concatenated without any escaping. A missing setting gives an
            ' empty value, for example "SERVER=;".
            _stringaConnessione = "SERVER=" + wstri_server + ";" + _
                      "DATABASE=" + wstri_database + ";" + _
                      "UID=" + wstri_uid + ";" + _
                      "PWD=" + wstri_pwd + ";"

            ' From here down, each setting overwrites a field's initializer only when it is
            ' present. The interval settings are in minutes and are compared with DateDiff in the
            ' tick handlers.
            If Not IsNothing(My.Settings("urlSorgente")) Then _urlSorgente = My.Settings("urlSorgente")
            If Not IsNothing(My.Settings("fileAggiornamenti")) Then _fileAggiornamenti = My.Settings("fileAggiornamenti")
            If Not IsNothing(My.Settings("pathFileListaAggiornamenti")) Then _pathFileListaAggiornamenti = My.Settings("pathFileListaAggiornamenti")
            If Not IsNothing(My.Settings("pathFileAggiornamenti")) Then _pathFileAggiornamenti = My.Settings("pathFileAggiornamenti")
            If Not IsNothing(My.Settings("pathErrori")) Then _pathErrori = My.Settings("pathErrori")
            If Not IsNothing(My.Settings("errorMode")) Then _errorMode = My.Settings("errorMode")
            If Not IsNothing(My.Settings("controllaURLogniminuto")) Then _controllaURLogniminuto = My.Settings("controllaURLogniminuto")
            If Not IsNothing(My.Settings("controllaLOCALEogniminuto")) Then _controllaLOCALEogniminuto = My.Settings("controllaLOCALEogniminuto")
            If Not IsNothing(My.Settings("controllaCONNESSIONEogniminuto")) Then _controllaCONNESSIONEogniminuto = My.Settings("controllaCONNESSIONEogniminuto")
            If Not IsNothing(My.Settings("fileControlloConnessione")) Then _fileControlloConnessione = My.Settings("fileControlloConnessione")
            If Not IsNothing(My.Settings("pathFileControlloConnessione")) Then _pathFileControlloConnessione = My.Settings("pathFileControlloConnessione")
            If Not IsNothing(My.Settings("percorso_locale")) Then _percorso_locale = My.Settings("percorso_locale")
            If Not IsNothing(My.Settings("fileControlloConnessione")) Then _fileControlloConnessione = My.Settings("fileControlloConnessione")
            If Not IsNothing(My.Settings("pathFileControlloConnessione")) Then _pathFileControlloConnessione = My.Settings("pathFileControlloConnessione")
            If Not IsNothing(My.Settings("percorso_locale")) Then _percorso_locale = My.Settings("percorso_locale")
            If Not IsNothing(My.Settings("urlSorgente_inserimento")) Then _urlSorgente_inserimento = My.Settings("urlSorgente_inserimento")
            If Not IsNothing(My.Settings("pathFileInserimentoArticoli")) Then _pathFileInserimentoArticoli = My.Settings("pathFileInserimentoArticoli")
            If Not IsNothing(My.Settings("fileInserimenti")) Then _fileInserimenti = My.Settings("fileInserimenti")
            If Not IsNothing(My.Settings("codice_art_fornitore")) Then _codice_art_fornitore = My.Settings("codice_art_fornitore")
            If Not IsNothing(My.Settings("flg_attiva_Inserimento")) Then _flg_attiva_Inserimento = My.Settings("flg_attiva_Inserimento")

            ' The timers are enabled last, so their Tick handlers only ever see fields that have
            ' already been filled in.
            _tmr_Controllo_aggiornamenti_URL.Enabled = True
            _tmr_Controllo_aggiornamenti_locale.Enabled = True
            _tmr_controllo_connessione.Enabled = True
        Catch err As Exception
            GestioneErrori.TraceErr(err, _pathErrori, "", "", _errorMode)
        End Try
    End Sub

    ''' <summary>
    ''' Each database method opens its own SqlConnection with this string and destroys it in its
    ''' Finally block.
    ''' </summary>
    Private _stringaConnessione As String = ""

    ''' <summary>
    ''' The list of known updates is rebuilt from the database by AggiornaListaAggiornamenti. It is
    ''' Nothing when the query returns no rows or fails.
    ''' </summary>
    Private _matriceAggiornamenti() As Aggiornamento
    Private _pathErrori As String = ""
    Private _errorMode As Integer = 0

    Private _urlSorgente As String = ""
    Private _urlSorgente_inserimento As String = ""
    Private _pathFileInserimentoArticoli As String = ""
    Private _fileAggiornamenti As String = ""
    Private _fileInserimenti As String = ""

    Private _pathFileListaAggiornamenti As String = ""
    Private _pathFileAggiornamenti As String = ""
    Private _percorso_locale As String = ""

    Private _fileControlloConnessione As String = ""
    Private _pathFileControlloConnessione As String = ""

    ''' <summary>
    ''' These four integers act as semaphores, with 0 meaning free and 1 meaning busy. Each handler
    ''' sets its flag to 1 while its body runs and resets it to 0 on both the normal path and the
    ''' exception path, so a Tick that sees 1 does nothing.
    ''' </summary>
    Private _controllo_timer_locale As Integer = 0
    Private _controllo_timer_url As Integer = 0
    Private _controllo_connessione As Integer = 0
    Private _controllo_Inserimento_articolo As Integer = 0


    ''' <summary>
    ''' Each "last check" timestamp starts in the past, so on the first Tick DateDiff already
    ''' exceeds any configured interval and the work runs at once.
    ''' </summary>
    Private _data_ultimo_controllo_download_URL As Date = "01/01/2010"
    ''' <summary>
    ''' This is the minimum number of minutes between two URL checks. A value of 0 makes every Tick
    ''' do the work.
    ''' </summary>
    Private _controllaURLogniminuto As Integer = 0

    Private _data_ultimo_controllo_LOCALE As Date = "01/01/2010"
    Private _controllaLOCALEogniminuto As Integer = 0

    Private _data_ultimo_controllo_connessione As Date = "01/01/2010"
    Private _controllaCONNESSIONEogniminuto As Integer = 0

    Private _data_ultimo_controllo_inserimento_articoli As Date = "01/01/2010"
    Private _controlla_inserimento_articoli_ogniminuto As Integer = 0
    ''' <summary>
    ''' When this flag equals 1, the URL timer runs the article-insert step before the price update.
    ''' </summary>
    Private _flg_attiva_Inserimento As Integer = 0
    Private _codice_art_fornitore As String = ""
    Private _key As String = ""
    Private _keyaz As String = ""
    Private _azienda As String = ""
    'contiene gli aggiornamenti da eseguire scaricati dalla lista aggiornamenti su web
    'allegata al prodotto - array mono - dimensionale variabile
    Private Structure Aggiornamento
        ''' <summary>
        ''' The pair data and nomeFile identifies one update. effettuato = True means it was already
        ''' applied, and esegui_aggiornamento skips it.
        ''' </summary>
        Public data As Date
        Public nomeFile As String
        Public effettuato As Boolean
    End Structure

    ''' <summary>
    ''' Remote polling handler. It verifies the activation guard, keeps the form hidden and, once
    ''' the interval has elapsed, runs the optional article insert. If no local update file is
    ''' present, it then runs the price update from _urlSorgente and empties _percorso_locale.
    ''' </summary>
    Private Sub _tmr_Controllo_aggiornamenti_URL_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tmr_Controllo_aggiornamenti_URL.Tick
        Try
            ' The guard is re-checked on every Tick. Any result other than RAPPORTO_OK disables
            ' this timer, traces a message and ends the process.
            If ATTIVAZIONE.PASSAGGIO_GUARDIA <> ATTIVAZIONE.Rapporto_Guardia.RAPPORTO_OK Then
                _tmr_Controllo_aggiornamenti_URL.Enabled = False
                GestioneErrori.TraceMsg(_pathErrori, "Servizi Scaduti (aggiornamento Prezzi)", "", _errorMode)
                Application.Exit()
                End
            End If
            ' The form is hidden again on every Tick, so it stays invisible while it works in the
            ' background.
            Visible = False
            If _controllo_timer_url = 0 Then 'SEMAFORO
                _controllo_timer_url = 1
                _picComputer.Visible = True
                Me.Refresh()
                ' Worked example: the last run was at 10:00 and the interval is 30. A Tick at
                ' 10:29 gives 29 and skips; a Tick at 10:30 gives 30 and runs.
                If DateDiff(DateInterval.Minute, _data_ultimo_controllo_download_URL, Now) >= _controllaURLogniminuto Then
                    'inserimento Articolo
                    If _flg_attiva_Inserimento = 1 Then
                        ' Article insertion happens before the price update, and its errors are
                        ' caught inside esegui_inserimento, so a bad insert file does not stop the
                        ' update below.
                        esegui_inserimento(_urlSorgente_inserimento)
                    End If

                    'Aggiornamento Prezzi Tabacchi
                    If Not File.Exists(_percorso_locale & _fileAggiornamenti) Then
                        ' Reached only when the update list file is absent from _percorso_locale.
                        ' When it is present, the local timer handles it, so the two timers split
                        ' the work on the same File.Exists test.
                        esegui_aggiornamento(_urlSorgente)
                        ' Every file directly in _percorso_locale is deleted after the run;
                        ' subfolders are not touched. Directory.GetFiles throws if the folder does
                        ' not exist, and the Catch below handles that.
                        Dim fileList() As String = Directory.GetFiles(_percorso_locale)
                        For Each singleFile As String In fileList
                            File.Delete(singleFile)
                        Next
                    End If

                    ' The timestamp is updated only after the work completes. On an exception it
                    ' keeps its old value, so the next Tick retries.
                    _data_ultimo_controllo_download_URL = Now()
                End If
                _controllo_timer_url = 0
                _picComputer.Visible = False
                Me.Refresh()
            End If
        Catch err As Exception
            ' The semaphore is reset here too; otherwise a single failure would leave it at 1 and
            ' block this timer for good.
            _controllo_timer_url = 0
            _picComputer.Visible = False
            GestioneErrori.TraceErr(err, _pathErrori, "", "", _errorMode)
        End Try
    End Sub

    ''' <summary>
    ''' Local polling handler. It uses the same guard, semaphore and interval logic as the URL
    ''' handler, but runs the price update with _percorso_locale as the source, and only when the
    ''' update list file exists there.
    ''' </summary>
    Private Sub _tmr_Controllo_aggiornamenti_locale_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tmr_Controllo_aggiornamenti_locale.Tick
        Try

            If ATTIVAZIONE.PASSAGGIO_GUARDIA <> ATTIVAZIONE.Rapporto_Guardia.RAPPORTO_OK Then
                _tmr_Controllo_aggiornamenti_locale.Enabled = False
                GestioneErrori.TraceMsg(_pathErrori, "Servizi Scaduti (aggiornamento Prezzi)", "", _errorMode)
                Application.Exit()
                End
            End If
            If _controllo_timer_locale = 0 Then 'SEMAFORO
                _controllo_timer_locale = 1
                If DateDiff(DateInterval.Minute, _data_ultimo_controllo_LOCALE, Now) >= _controllaLOCALEogniminuto Then
                    If File.Exists(_percorso_locale & _fileAggiornamenti) Then
                        ' The same download routine is used with a local folder as the base.
                        ' _percorso_locale must therefore end with a path separator, because file
                        ' names are appended to it directly.
                        esegui_aggiornamento(_percorso_locale)
                        Dim fileList() As String = Directory.GetFiles(_percorso_locale)
                        For Each singleFile As String In fileList
                            File.Delete(singleFile)
                        Next
                    End If
                    ' As in the URL handler, this timestamp is updated only when no exception
                    ' occurred.
                    _data_ultimo_controllo_LOCALE = Now()

                End If
                _controllo_timer_locale = 0
            End If
        Catch err As Exception
            _controllo_timer_locale = 0
            GestioneErrori.TraceErr(err, _pathErrori, "", "", _errorMode)
        End Try
    End Sub

    ''' <summary>
    ''' Connectivity check. When no local update file is waiting, it downloads a probe file from the
    ''' update site. If the download fails, it shows a warning balloon and starts the timer that
    ''' hides the tray icon.
    ''' </summary>
    Private Sub _tmr_controllo_connessione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tmr_controllo_connessione.Tick
        Try
            If ATTIVAZIONE.PASSAGGIO_GUARDIA <> ATTIVAZIONE.Rapporto_Guardia.RAPPORTO_OK Then
                _tmr_controllo_connessione.Enabled = False
                GestioneErrori.TraceMsg(_pathErrori, "Servizi Scaduti (aggiornamento Prezzi)", "", _errorMode)
                Application.Exit()
                End
            End If

            If _controllo_connessione = 0 Then
                _controllo_connessione = 1
                If DateDiff(DateInterval.Minute, _data_ultimo_controllo_connessione, Now) >= _controllaCONNESSIONEogniminuto Then
                    If Not File.Exists(_percorso_locale & _fileAggiornamenti) Then
                        ' The source is _urlSorgente plus _fileControlloConnessione, and the
                        ' destination is _pathFileControlloConnessione plus the same name. Both
                        ' prefixes must end with their separator.
                        Dim ritorno As Boolean = controllo_connessione(_urlSorgente & _fileControlloConnessione, _pathFileControlloConnessione & _fileControlloConnessione)
                        If ritorno = False Then
                            _ntfIcon.Visible = True
                            _ntfIcon.ShowBalloonTip(10000, "Centro Aggiornamenti R.M.P.", "IL Centro Aggiornamenti R.M.P. AL MOMENTO NON è raggiungibile da questo PC, eventuali aggiornamenti Disponibili non verranno scaricati!!", ToolTipIcon.Warning)
                            ' _tmr_icon hides the tray icon on its next Tick, so the warning stays
                            ' visible for one interval of that timer.
                            _tmr_icon.Enabled = True
                        End If
                    End If
                    _data_ultimo_controllo_connessione = Now()
                End If
                _controllo_connessione = 0
            End If
        Catch err As Exception
            _controllo_connessione = 0
            GestioneErrori.TraceErr(err, _pathErrori, "", "", _errorMode)
        End Try
    End Sub

    ''' <summary>
    ''' One-shot handler: it hides the tray icon and disables itself, so it fires only once per
    ''' activation.
    ''' </summary>
    Private Sub _tmr_icon_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tmr_icon.Tick
        _ntfIcon.Visible = False
        _tmr_icon.Enabled = False
    End Sub


    ''' <summary>
    ''' Applies price updates from a base location, either a URL or a local folder, to which each
    ''' file name is appended. It registers the entries of the downloaded list in the database, then
    ''' reloads them. For each entry not yet applied, it downloads the script, runs it, loads the
    ''' buffer for that date and marks the entry done. Finally it applies prices if the database
    ''' reports pending records.
    ''' </summary>
    Private Sub esegui_aggiornamento(ByVal percorso As String)
        Try
            'download dell'aggiornamento
            If DownloadFile(percorso & _fileAggiornamenti, _pathFileListaAggiornamenti & _fileAggiornamenti) Then
                ' The list is parsed only when the download succeeded. Entries already stored in
                ' the database are still processed below, and the AggiornaListaAggiornamenti call
                ' that follows reloads them together with any rows just inserted.
                EstraiAggiornamentiDisponibiliDaFile(_pathFileListaAggiornamenti & _fileAggiornamenti)
                _lblInfo.Text = "Ultimo download lista aggiornamenti eseguito il " & Now.ToString
            End If

            'aggiorna la GUI e _matriceAggiornamenti
            AggiornaListaAggiornamenti()

            'gestisce gli aggiornamenti disponibili in _matriceAggiornamenti
            If Not IsNothing(_matriceAggiornamenti) Then
                ' Entries are processed in the order in which the database reader returned them.
                For i As Integer = 0 To UBound(_matriceAggiornamenti)
                    If Not _matriceAggiornamenti(i).effettuato Then
                        If DownloadFile(percorso & _matriceAggiornamenti(i).nomeFile, _pathFileAggiornamenti & _matriceAggiornamenti(i).nomeFile) Then
                            If CaricaEseguiFile(_pathFileAggiornamenti & _matriceAggiornamenti(i).nomeFile) Then
                                ' An entry is marked done only when both the script and the buffer
                                ' load succeed. A failed entry keeps effettuato = False and is
                                ' tried again on the next run.
                                If CaricaBuffer(_matriceAggiornamenti(i).data) Then
                                    AggiornamentoEffettuato(_matriceAggiornamenti(i).data, _matriceAggiornamenti(i).nomeFile)
                                End If
                            End If
                            ' The buffer is emptied after every downloaded file, whatever the
                            ' result, so each script starts from an empty buffer. The second
                            ' reload after this loop refreshes the list view with the new flags.
                            SvuotaBuffer()
                        End If
                    End If
                Next
            End If

            'aggiorna la GUI e _matriceAggiornamenti
            AggiornaListaAggiornamenti()

            ' Prices are applied only when the check reports pending records. The Info balloon is
            ' shown only when AggiornaPrezzi returns True.
            If ControllaRecordAggiornamentiPresenti() Then
                If AggiornaPrezzi() Then
                    _ntfIcon.Visible = True
                    _ntfIcon.ShowBalloonTip(10000, "Centro Aggiornamenti R.M.P.", "Aggiornamento Prezzi TABACCHI Eseguito.", ToolTipIcon.Info)
                    _tmr_icon.Enabled = True

                End If
            End If

        Catch err As Exception
            GestioneErrori.TraceErr(err, _pathErrori, "", "", _errorMode)
        End Try
    End Sub
    ''' <summary>
    ''' Inserts new articles from a fixed-width text file. It downloads the file, resolves the base
    ''' article's supplier, brand, group, category and units once, then, for each line, checks
    ''' whether the article exists and inserts it if it does not. Any error stops the remaining
    ''' lines; the reader is closed and the file deleted. The connection is released in every case.
    ''' </summary>
    Private Sub esegui_inserimento(ByVal percorso As String)
        Dim reader As TextReader = Nothing
        Dim connection As New SqlConnection

        Try

            ' When the download fails, nothing else happens and no error is traced.
            If DownloadFile(percorso & _fileInserimenti, _pathFileInserimentoArticoli & _fileInserimenti) Then
                connection.ConnectionString = _stringaConnessione
                connection.Open()
                Dim command As SqlCommand = connection.CreateCommand()
                Dim line As String = Nothing
                Dim flag_ok As Boolean = False

                If File.Exists(_pathFileInserimentoArticoli & _fileInserimenti) Then
                    reader = New StreamReader(_pathFileInserimentoArticoli & _fileInserimenti, System.Text.Encoding.Default)
                    If Not IsNothing(reader) Then
                        ' Index 0 is the only input. Indexes 1 to 9 are outputs filled by the
                        ' stored procedure, and index 9 is the result code.
                        Dim sPars(9) As SqlParameter
                        'art fornitore
                        sPars(0) = GestioneDB.GetPar__IN("@codartfornitore", _codice_art_fornitore.Trim(), SqlDbType.NChar, 16)
                        sPars(1) = GestioneDB.GetPar_OUT("@codice_fornitore", "", SqlDbType.NChar, 16)
                        sPars(2) = GestioneDB.GetPar_OUT("@denominazione_fornitore", "", SqlDbType.VarChar, 100)
                        sPars(3) = GestioneDB.GetPar_OUT("@codice_marca", "", SqlDbType.NChar, 16)
                        sPars(4) = GestioneDB.GetPar_OUT("@codice_gruppo", "", SqlDbType.NChar, 16)
                        sPars(5) = GestioneDB.GetPar_OUT("@udm_riordino", "", SqlDbType.NVarChar, 5)
                        sPars(6) = GestioneDB.GetPar_OUT("@modeacquisto", "", SqlDbType.VarChar, 100)
                        sPars(7) = GestioneDB.GetPar_OUT("@modevendita", "", SqlDbType.VarChar, 100)
                        sPars(8) = GestioneDB.GetPar_OUT("@codcategoria", "", SqlDbType.NChar, 16)
                        sPars(9) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.Int, 0)
                        GestioneDB.EseguiSPInTransazione(connection, Nothing, "WEB_SP_RETURN_ARTICOLO_BASE", sPars, 0)
                        ' A NULL or 0 result code means the base article was not found. That
                        ' raises an exception, so no line of the file is processed.
                        Dim esitoArticolo As Integer = IIf(IsDBNull(sPars(9).Value), 0, sPars(9).Value)
                        If esitoArticolo = 0 Then
                            Throw New Exception("Articolo Base non Presente nella categoria Tabacchi")
                        Else
                            Dim CodFornitore As String = sPars(1).Value
                            Dim fornitore As String = sPars(2).Value
                            Dim Marca As String = sPars(3).Value
                            Dim Gruppo As String = sPars(4).Value
                            Dim udmriordino As String = sPars(5).Value
                            Dim modeacquisto As String = sPars(6).Value
                            Dim modevendita As String = sPars(7).Value
                            Dim categoria As String = sPars(8).Value
                            Dim conta As Integer = 1

                            ' ReadLine returns Nothing at end of file. The body skips that final
                            ' Nothing, and the loop condition then ends the loop.
                            Do
                                line = reader.ReadLine()

                                If Not line Is Nothing Then
                                    ' Each line must be exactly 184 characters long. The fields
                                    ' are: article code 0-15 (16), barcode 16-35 (20), description
                                    ' 36-135 (100), package barcode 136-155 (20), cost 156-165
                                    ' (10), price 166-174 (9), weight 175-178 (4) and quantity
                                    ' 179-183 (5). 16+20+100+20+10+9+4+5 = 184. A blank line has
                                    ' length 0 and also fails this check.
                                    If line.Length = 184 Then
                                        Dim denominazione_confezione As String
                                        Dim codice_conf_fornitore As String
                                        Dim costo, prezzo As Decimal

                                        'CERCO SE è GIA PRESENTE
                                        Dim paramsCTRL(6) As SqlParameter
                                        ' The presence check sends the article code, barcode,
                                        ' description and package barcode. It receives the package
                                        ' description and package supplier code, which are reused
                                        ' in the insert below.
                                        paramsCTRL(0) = GestioneDB.GetPar__IN("@codartfornitore", line.Substring(0, 16).Trim(), SqlDbType.NChar, 16)
                                        paramsCTRL(1) = GestioneDB.GetPar__IN("@barcode", line.Substring(16, 20).Trim(), SqlDbType.NChar, 20)
                                        paramsCTRL(2) = GestioneDB.GetPar__IN("@denominazione", line.Substring(36, 100).Trim(), SqlDbType.VarChar, 100)
                                        paramsCTRL(3) = GestioneDB.GetPar__IN("@barcode_confezione", line.Substring(136, 20).Trim(), SqlDbType.NChar, 20)
                                        paramsCTRL(4) = GestioneDB.GetPar_OUT("@denominazione_confezione", "", SqlDbType.NVarChar, 200)
                                        paramsCTRL(5) = GestioneDB.GetPar_OUT("@codice_conf_fornitore", "", SqlDbType.NChar, 16)
                                        paramsCTRL(6) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.Int, 0)
                                        GestioneDB.EseguiSPInTransazione(connection, Nothing, "WEB_SP_CHECK_ARTICOLO_IS_PRESENT", paramsCTRL, 0)
                                        denominazione_confezione = paramsCTRL(4).Value
                                        codice_conf_fornitore = paramsCTRL(5).Value
                                        ' Decimal.Parse uses the current thread culture, so the
                                        ' decimal separator in the file must match it. Both fields
                                        ' are parsed before the presence check, so a malformed
                                        ' number stops the file even for articles that are already
                                        ' present.
                                        costo = Decimal.Parse(line.Substring(156, 10).Trim())
                                        prezzo = Decimal.Parse(line.Substring(166, 9).Trim())


                                        ' A NULL result defaults to 1, which counts as "present",
                                        ' so the line is skipped. Only an explicit 0 leads to an
                                        ' insert.
                                        Dim esito_ctrl As Integer = IIf(IsDBNull(paramsCTRL(6).Value), 1, paramsCTRL(6).Value)
                                        If esito_ctrl = 0 Then
                                            Dim params(20) As SqlParameter

                                            ' The insert combines three sources: key values from
                                            ' the XML configuration, base-article values resolved
                                            ' once before the loop, and per-line fields taken at
                                            ' the same offsets as the presence check.
                                            params(0) = GestioneDB.GetPar__IN("@key", _key, SqlDbType.NChar, 3)
                                            params(1) = GestioneDB.GetPar__IN("@keyaz", _keyaz, SqlDbType.NChar, 3)
                                            params(2) = GestioneDB.GetPar__IN("@codartfornitore", line.Substring(0, 16).Trim(), SqlDbType.NChar, 16)
                                            params(3) = GestioneDB.GetPar__IN("@barcode", line.Substring(16, 20).Trim(), SqlDbType.NChar, 20)
                                            params(4) = GestioneDB.GetPar__IN("@denominazione", line.Substring(36, 100).Trim(), SqlDbType.VarChar, 100)
                                            params(5) = GestioneDB.GetPar__IN("@prezzoacquisto", costo, SqlDbType.Float, 0)
                                            params(6) = GestioneDB.GetPar__IN("@prezzovendita", prezzo, SqlDbType.Float, 0)
                                            params(7) = GestioneDB.GetPar__IN("@CodMarca", Marca, SqlDbType.NChar, 16)
                                            params(8) = GestioneDB.GetPar__IN("@CodGruppo", Gruppo, SqlDbType.NChar, 16)
                                            params(9) = GestioneDB.GetPar__IN("@Codcategoria", categoria, SqlDbType.NChar, 16)
                                            params(10) = GestioneDB.GetPar__IN("@fornitore", fornitore, SqlDbType.VarChar, 100)
                                            params(11) = GestioneDB.GetPar__IN("@CodFornitore", CodFornitore, SqlDbType.NChar, 16)
                                            params(12) = GestioneDB.GetPar__IN("@udmriordino", udmriordino, SqlDbType.NVarChar, 5)
                                            params(13) = GestioneDB.GetPar__IN("@modeacquisto", modeacquisto, SqlDbType.VarChar, 100)
                                            params(14) = GestioneDB.GetPar__IN("@modevendita", modevendita, SqlDbType.VarChar, 100)
                                            ' Weight and quantity are sent as trimmed substrings
                                            ' at offsets 175 and 179.
                                            params(15) = GestioneDB.GetPar__IN("@peso", line.Substring(175, 4).Trim(), SqlDbType.Float, 0)
                                            params(16) = GestioneDB.GetPar__IN("@qta", line.Substring(179, 5).Trim(), SqlDbType.Float, 0)
                                            params(17) = GestioneDB.GetPar__IN("@codebarcode", line.Substring(136, 20).Trim(), SqlDbType.NChar, 20)
                                            params(18) = GestioneDB.GetPar__IN("@denominazione_confezione", denominazione_confezione, SqlDbType.NVarChar, 200)
                                            params(19) = GestioneDB.GetPar__IN("@codice_conf_fornitore", codice_conf_fornitore, SqlDbType.NChar, 16)
                                            'OUTPUT PAR
                                            params(20) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.Int, 0)

                                            GestioneDB.EseguiSPInTransazione(connection, Nothing, "WEB_INSERT_ARTICOLI", params, 0)
                                        End If
                                        flag_ok = True
                                    Else
                                        ' conta is the 1-based line number. For example, a third
                                        ' line of 183 characters produces "riga 3".
                                        Throw New Exception("La lunghezza della riga " & conta.ToString & ", " & vbCrLf & "del file  non è esatta.")
                                    End If

                                End If
                                conta = conta + 1
                            Loop While Not line Is Nothing

                            ' On success, the file is closed and deleted so the same file is not
                            ' processed again on a later Tick.
                            reader.Close()
                            GestioneFiles.EliminaFile(_pathFileInserimentoArticoli, _fileInserimenti)
                        End If
                    Else
                        Throw New Exception("File non leggibile")
                    End If
                Else
                    Throw New Exception("File non trovato")
                End If

            End If
        Catch err As Exception
            ' On any error, the reader is closed before the delete, so the file is not held open.
            ' The file is then removed and is not retried until a new copy is downloaded.
            If reader IsNot Nothing Then reader.Close()
            GestioneFiles.EliminaFile(_pathFileInserimentoArticoli, _fileInserimenti)
            GestioneErrori.TraceErr(err, _pathErrori, "", "", _errorMode)
        Finally
            ' Runs on every path, including the early exit when the download fails.
            GestioneDB.DestroyConnection(connection)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the text with every "." replaced by ",". For example, "12.50" becomes "12,50". Any
    ''' exception, such as one from a Nothing input, is rethrown.
    ''' </summary>
    Public Shared Function SostituisciPuntoConVirgola(ByVal Testo As String) As String
        Dim S As String = Testo
        Try
            S = S.Replace(".", ",") ' Nell'Ordinato Web, su vb i simboli di valuta, devono essere mandati in stampa negli SQL senza simbolu
        Catch ex As Exception
            Throw (ex)
        End Try
        Return S
    End Function

    'scarica il file dalla URL indicata e lo posiziona in pathDestinazione
    Private Function controllo_connessione(ByVal urlSorgente As String, ByVal pathDestinazione As String) As Boolean
        ' Same behaviour as DownloadFile, used only to probe whether the update site is reachable.
        ' Any exception from WebClient is swallowed and reported as False, and the status
        ' indicators are reset on both outcomes.
        _picDownload.Visible = True
        _lblStato.Text = "Download del file " & pathDestinazione & vbCrLf & "dal sito " & urlSorgente
        Me.Refresh()

        Dim Flag_Ok As Boolean = False
        Try
            Dim wC As New System.Net.WebClient
            wC.DownloadFile(urlSorgente, pathDestinazione)
            Flag_Ok = True
        Catch ex As Exception
            Flag_Ok = False
        End Try

        _picDownload.Visible = False
        _lblStato.Text = ""
        Me.Refresh()
        Return Flag_Ok

    End Function
    'scarica il file dalla URL indicata e lo posiziona in pathDestinazione
    Private Function DownloadFile(ByVal urlSorgente As String, _
                                  ByVal pathDestinazione As String) As Boolean

        ' The picture and status label are shown before the download and cleared after it.
        ' Me.Refresh repaints them immediately, because the download blocks the UI thread.
        ' WebClient.DownloadFile overwrites an existing destination file. Any exception becomes
        ' False, so callers cannot tell a network failure from a bad path.
        _picDownload.Visible = True
        _lblStato.Text = "Download del file " & pathDestinazione & vbCrLf & "dal sito " & urlSorgente
        Me.Refresh()

        Dim Flag_Ok As Boolean = False
        Try
            Dim wC As New System.Net.WebClient
            wC.DownloadFile(urlSorgente, pathDestinazione)
            Flag_Ok = True
        Catch ex As Exception
            Flag_Ok = False
        End Try

        _picDownload.Visible = False
        _lblStato.Text = ""
        Me.Refresh()
        Return Flag_Ok

    End Function

    'data la lista degli aggiornamenti scaricati nella forma:
    'Data del file<spazio>nome del file<così che poi verrà aggiunto nella tabella
    'TBWEB_lista_aggiornamenti>
    Private Function EstraiAggiornamentiDisponibiliDaFile(ByVal pathFile As String) As Boolean
        ' The whole file is read and split on CR LF. Lines that EstrazioneStringaValida rejects
        ' are skipped silently. An insert failure is rethrown by
        ' InserisciAggiornamentoDisponibile, which stops the remaining lines and makes this
        ' function return False.
        Dim flag_ok As Boolean = False
        Try
            Dim stringhe() As String = Split(GestioneFiles.LeggiFile(pathFile, ""), vbCrLf)
            Dim dataFile As Date
            Dim nomeFile As String

            For i As Integer = 0 To UBound(stringhe)
                nomeFile = ""
                If EstrazioneStringaValida(stringhe(i), dataFile, nomeFile) Then
                    InserisciAggiornamentoDisponibile(dataFile, nomeFile)
                End If
            Next
            flag_ok = True
        Catch err As Exception
            GestioneErrori.TraceErr(err, _pathErrori, "", "", _errorMode)
            flag_ok = False
        End Try

        Return flag_ok
    End Function

    'estrae da una riga della lista aggiornamenti (Data del file<spazio>nome del file, data nella
    'forma gg/mm/aaaa) la data e il nome del file. Restituisce False per una riga che non ha questa
    'forma (es. la riga vuota in fondo al file).
    Private Function EstrazioneStringaValida(ByVal stringa As String, ByRef data As Date, ByRef nomeFile As String) As Boolean
        ' The line is split at the first run of spaces into at most two parts, so a file name
        ' containing spaces stays whole. A line holding only a date gives one part and is
        ' rejected.
        Dim parti() As String = stringa.Trim.Split(New Char() {" "c}, 2, StringSplitOptions.RemoveEmptyEntries)
        If parti.Length <> 2 Then Return False
        ' The date is parsed with it-IT culture, so the day comes before the month, independent of
        ' the machine's regional settings.
        If Not Date.TryParse(parti(0), New Globalization.CultureInfo("it-IT"), Globalization.DateTimeStyles.None, data) Then Return False
        nomeFile = parti(1).Trim
        Return True
    End Function

    'inserisce in TBAGGTAB_lista_aggiornamenti l'aggiornamento disponibile. Se l'aggiornamento
    'è già stato inserito allora restituisce 0, 1 per indicare che l'aggiornamneto è stato
    'effettuato con successo
    Private Function InserisciAggiornamentoDisponibile(ByVal data As Date, _
                                                       ByVal file As String) As Boolean
        ' The stored procedure receives the date as SmallDateTime and the file name. Its bit
        ' output @aggDisponibile becomes the return value, and a NULL output leaves it False.
        ' Errors are traced and rethrown, and the Finally block still resets the indicators.
        Dim flag_Ok As Boolean = False
        Dim connection As New SqlConnection
        Try
            connection.ConnectionString = _stringaConnessione
            connection.Open()

            _picDatabase.Visible = True
            _lblStato.Text = "Esecuzione stored procedure: SP_AGGTAB_INSERISCI_AGGIORNAMENTO_DISPONIBILE"
            Me.Refresh()

            Dim params(2) As SqlParameter
            params(0) = GestioneDB.GetPar__IN("@data", data, SqlDbType.SmallDateTime, 0)
            params(1) = GestioneDB.GetPar__IN("@file", file, SqlDbType.NVarChar, 100)
            'OUTPUT PAR
            params(2) = GestioneDB.GetPar_OUT("@aggDisponibile", False, SqlDbType.Bit, 0)

            GestioneDB.EseguiSPInTransazione(connection, Nothing, "SP_AGGTAB_INSERISCI_AGGIORNAMENTO_DISPONIBILE", params, 0)

            If Not IsDBNull(params(2).Value) Then
                flag_Ok = Boolean.Parse(params(2).Value)
            End If

        Catch err As Exception
            GestioneErrori.TraceErr(err, _pathErrori, "", "", _errorMode)
            Throw err
        Finally
            GestioneDB.DestroyConnection(connection)
            _picDatabase.Visible = False
            _lblStato.Text = ""
            Me.Refresh()
        End Try

        Return flag_Ok
    End Function

    ''' <summary>
    ''' Clears the array and the list view before querying, so after a failure both stay empty.
    ''' Every reader row appends one element: column 0 holds the date, column 1 the file name and
    ''' column 2 the applied flag. Exceptions are traced and rethrown to esegui_aggiornamento.
    ''' </summary>
    Private Function AggiornaListaAggiornamenti()
        Dim flag_Ok As Boolean = False
        Dim connection As New SqlConnection
        Dim dataReaderAggiornamenti As SqlDataReader = Nothing

        'resetta _matriceAggiornamenti e listview
        _matriceAggiornamenti = Nothing
        _lsvAggiornamenti.Items.Clear()

        Try
            connection.ConnectionString = _stringaConnessione
            connection.Open()
            _picDatabase.Visible = True
            _lblStato.Text = "Esecuzione stored procedure: SP_AGGTAB_ELENCA_AGGIORNAMENTI_DISPONIBILI"
            Me.Refresh()
            Dim params(0) As SqlParameter
            params(0) = GestioneDB.GetPar_OUT("@aggNecessario", False, SqlDbType.Bit, 0)

            GestioneDB.FillReaderBySPInTransazione(connection, Nothing, "SP_AGGTAB_ELENCA_AGGIORNAMENTI_DISPONIBILI", params, dataReaderAggiornamenti)

            While dataReaderAggiornamenti.Read()
                'AGGIORNO LA MATRICE E LA LISTA
                aggiungiElementoMatriceAggiornamenti(_matriceAggiornamenti)
                ' After growing the array, UBound points at the new empty slot. For example, after
                ' two rows the third row is written at index 2.
                Dim ultimoIndiceElem As Integer = UBound(_matriceAggiornamenti)
                _matriceAggiornamenti(ultimoIndiceElem).data = Date.Parse(dataReaderAggiornamenti(0))
                _matriceAggiornamenti(ultimoIndiceElem).nomeFile = dataReaderAggiornamenti(1).ToString()
                _matriceAggiornamenti(ultimoIndiceElem).effettuato = Boolean.Parse(dataReaderAggiornamenti(2))
                Dim toinlist As New ListViewItem
                ' The list view shows the same three values as the array, in the columns date,
                ' file and applied.
                toinlist.SubItems(0).Text = Date.Parse(dataReaderAggiornamenti(0)).ToString
                toinlist.SubItems.Add(dataReaderAggiornamenti(1).ToString)
                toinlist.SubItems.Add(Boolean.Parse(dataReaderAggiornamenti(2)).ToString)
                _lsvAggiornamenti.Items.Add(toinlist)

            End While

        Catch err As Exception
            GestioneErrori.TraceErr(err, _pathErrori, "", "", _errorMode)
            Throw err
        Finally
            GestioneDB.DestroyConnection(connection)
            _picDatabase.Visible = False
            _lblStato.Text = ""
            Me.Refresh()
        End Try

        Return flag_Ok
    End Function

    'in pathFile deve essere indicato il path assoluto del file da eseguire es:
    '"c:\aggiornamentoTabacchiBELNEZA\AggiornaBuffer.sql"
    'se l'aggiornamento va a buon fine, funzione restituisce TRUE, altrimenti FALSE.
    Private Function CaricaEseguiFile(ByVal pathFile As String) As Boolean
        ' The whole script file is read as one string and executed through
        ' EseguiScriptInTransazione. The function returns True only when that call returns 0, and
        ' False on any other value or exception.
        Dim flag_Ok As Boolean = False
        Dim connection As New SqlConnection
        Dim script As String
        Try
            script = GestioneFiles.LeggiFile(pathFile, "")
            connection.ConnectionString = _stringaConnessione
            connection.Open()
            _picDatabase.Visible = True
            _lblStato.Text = "Esecuzione script da file: " & pathFile
            Me.Refresh()

            If GestioneDB.EseguiScriptInTransazione(connection, Nothing, script, 0) = 0 Then
                flag_Ok = True
            End If

        Catch err As Exception
            GestioneErrori.TraceErr(err, _pathErrori, "", "", _errorMode)
            flag_Ok = False
        Finally
            GestioneDB.DestroyConnection(connection)
            _picDatabase.Visible = False
            _lblStato.Text = ""
            Me.Refresh()
        End Try

        Return flag_Ok
    End Function

    ''' <summary>
    ''' Passes the update's date to the buffer-loading procedure. It returns True when the call
    ''' raised no exception, and False after tracing an error.
    ''' </summary>
    Private Function CaricaBuffer(ByVal dataAggiornamento As Date) As Boolean
        Dim flag_Ok As Boolean = False
        Dim connection As New SqlConnection
        Try
            connection.ConnectionString = _stringaConnessione
            connection.Open()
            _picDatabase.Visible = True
            _lblStato.Text = "Esecuzione stored procedure: SP_AGGTAB_CARICA_BUFFER"
            Me.Refresh()
            Dim params(0) As SqlParameter
            params(0) = GestioneDB.GetPar__IN("@data", dataAggiornamento, SqlDbType.SmallDateTime, 0)

            GestioneDB.EseguiSPInTransazione(connection, Nothing, "SP_AGGTAB_CARICA_BUFFER", params, 0)
            flag_Ok = True
        Catch err As Exception
            GestioneErrori.TraceErr(err, _pathErrori, "", "", _errorMode)
            flag_Ok = False
        Finally
            GestioneDB.DestroyConnection(connection)
            _picDatabase.Visible = False
            _lblStato.Text = ""
            Me.Refresh()
        End Try

        Return flag_Ok
    End Function

    ''' <summary>
    ''' Calls the buffer-clearing procedure without parameters. esegui_aggiornamento calls it after
    ''' every downloaded file, even when that file failed.
    ''' </summary>
    Private Function SvuotaBuffer()

        Dim flag_Ok As Boolean = False
        Dim connection As New SqlConnection
        Try
            connection.ConnectionString = _stringaConnessione
            connection.Open()
            _picDatabase.Visible = True
            _lblStato.Text = "Esecuzione stored procedure: SP_AGGTAB_SVUOTA_BUFFER"
            Me.Refresh()
            GestioneDB.EseguiSPInTransazione(connection, Nothing, "SP_AGGTAB_SVUOTA_BUFFER", Nothing, 0)

            flag_Ok = True

        Catch err As Exception
            GestioneErrori.TraceErr(err, _pathErrori, "", "", _errorMode)
            flag_Ok = False
        Finally
            GestioneDB.DestroyConnection(connection)
            _picDatabase.Visible = False
            _lblStato.Text = ""
            Me.Refresh()
        End Try

        Return flag_Ok
    End Function


    ''' <summary>
    ''' Marks the entry identified by this date and file name, the same pair that
    ''' InserisciAggiornamentoDisponibile registered. After that, AggiornaListaAggiornamenti returns
    ''' it with the applied flag set.
    ''' </summary>
    Private Function AggiornamentoEffettuato(ByVal data As Date, _
                                             ByVal file As String) As Boolean
        Dim flag_Ok As Boolean = False
        Dim connection As New SqlConnection
        Try
            connection.ConnectionString = _stringaConnessione
            connection.Open()
            _picDatabase.Visible = True
            _lblStato.Text = "Esecuzione stored procedure: SP_AGGTAB_SET_AGGIORNAMENTO_EFFETTUATO"
            Me.Refresh()
            Dim params(1) As SqlParameter
            params(0) = GestioneDB.GetPar__IN("@data", data, SqlDbType.SmallDateTime, 0)
            params(1) = GestioneDB.GetPar__IN("@file", file, SqlDbType.NVarChar, 100)

            GestioneDB.EseguiSPInTransazione(connection, Nothing, "SP_AGGTAB_SET_AGGIORNAMENTO_EFFETTUATO", params, 0)
            flag_Ok = True
        Catch err As Exception
            GestioneErrori.TraceErr(err, _pathErrori, "", "", _errorMode)
            flag_Ok = False
        Finally
            GestioneDB.DestroyConnection(connection)
            _picDatabase.Visible = False
            _lblStato.Text = ""
            Me.Refresh()
        End Try

        Return flag_Ok
    End Function

    ''' <summary>
    ''' Returns the stored procedure's bit output. A NULL output or any exception gives False, so
    ''' AggiornaPrezzi is not called.
    ''' </summary>
    Private Function ControllaRecordAggiornamentiPresenti() As Boolean
        Dim flag_Ok As Boolean = False
        Dim connection As New SqlConnection
        Try
            connection.ConnectionString = _stringaConnessione
            connection.Open()
            _picDatabase.Visible = True
            _lblStato.Text = "Esecuzione stored procedure: SP_AGGTAB_CTRL_RECORD_AGG"
            Me.Refresh()
            'PAR OUT
            Dim params(0) As SqlParameter
            ' @recordAggPresenti is output-only; its starting value is False.
            params(0) = GestioneDB.GetPar_OUT("@recordAggPresenti", False, SqlDbType.Bit, 0)

            GestioneDB.EseguiSPInTransazione(connection, Nothing, "SP_AGGTAB_CTRL_RECORD_AGG", params, 0)
            If Not IsDBNull(params(0).Value) Then
                flag_Ok = params(0).Value
            End If

        Catch err As Exception
            GestioneErrori.TraceErr(err, _pathErrori, "", "", _errorMode)
            flag_Ok = False
        Finally
            GestioneDB.DestroyConnection(connection)
            _picDatabase.Visible = False
            _lblStato.Text = ""
            Me.Refresh()
        End Try

        Return flag_Ok
    End Function

    ''' <summary>
    ''' Calls the price-update procedure without parameters. It returns True when no exception
    ''' occurred, and that result decides whether the Info balloon is shown.
    ''' </summary>
    Private Function AggiornaPrezzi() As Boolean
        Dim flag_Ok As Boolean = False
        Dim connection As New SqlConnection
        Try
            connection.ConnectionString = _stringaConnessione
            connection.Open()
            _picDatabase.Visible = True
            _lblStato.Text = "Esecuzione stored procedure: SP_AGGTAB_AGGIORNA_PREZZI"
            Me.Refresh()

            GestioneDB.EseguiSPInTransazione(connection, Nothing, "SP_AGGTAB_AGGIORNA_PREZZI", Nothing, 0)
            flag_Ok = True

        Catch err As Exception
            GestioneErrori.TraceErr(err, _pathErrori, "", "", _errorMode)
            flag_Ok = False
        Finally
            GestioneDB.DestroyConnection(connection)
            _picDatabase.Visible = False
            _lblStato.Text = ""
            Me.Refresh()
        End Try

        Return flag_Ok
    End Function

    ''' <summary>
    ''' Grows the array by one slot and keeps the existing elements. Nothing becomes length 1, with
    ''' index 0; an array with UBound 2 becomes UBound 3. The new slot holds default values: an
    ''' empty date, a Nothing name and False.
    ''' </summary>
    Private Sub aggiungiElementoMatriceAggiornamenti(ByRef matriceOggetti() As Aggiornamento)
        Try
            Dim newIndice As Integer = 0

            If Not IsNothing(matriceOggetti) Then
                newIndice = UBound(matriceOggetti) + 1
            End If

            ReDim Preserve matriceOggetti(newIndice)

        Catch err As Exception
            Throw (err)
        End Try

    End Sub

    ''' <summary>
    ''' Removes the element at indiceElemento by shifting the later elements left, then shrinking
    ''' the array by one. For example, removing index 1 from [a,b,c,d] gives [a,c,d]. A one-element
    ''' array becomes Nothing. An out-of-range index or a Nothing array leaves it unchanged.
    ''' </summary>
    Private Sub rimuoviElementoMatriceAggiornamenti(ByRef matriceOggetti() As Aggiornamento, _
                                                    ByVal indiceElemento As Integer)
        Try
            If Not IsNothing(matriceOggetti) Then
                If indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti) Then
                    If UBound(matriceOggetti) > 0 Then
                        For i As Integer = indiceElemento To UBound(matriceOggetti) - 1
                            matriceOggetti(i) = matriceOggetti(i + 1)
                        Next
                        ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                    Else
                        matriceOggetti = Nothing
                    End If
                End If
            End If
        Catch err As Exception
            Throw (err)
        End Try
    End Sub

End Class
