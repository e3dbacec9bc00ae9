' Polls a configured folder on a two-minute timer: each tick imports fixed-width lines from
' Catalogo.DAT and Update.DAT into SQL Server through stored procedures, then appends exported
' sales lines to Vendite.DAT. The constructor reads connection details and article defaults from
' WatchFile.xml, then creates the timer. The Elapsed handler uses _fOccupato to skip a tick while
' the previous one is still running, and runs the three jobs in a fixed order. Each job opens the
' shared _sqlConnection, starts one transaction in _sqlTransaction, processes every line or row,
' commits and closes; on any exception it closes the connection and rethrows so the handler logs
' it to the Windows event log. Per-line state (_line, _codArticolo and the progressive ids) lives
' in fields, so the line helpers depend on being called in the order the readers use.
#Region "Imports"
Imports System.Data.SqlClient
Imports System.Xml
Imports System.IO
Imports System.Globalization
#End Region

Partial Public Class WatchFolder

#Region "Enums"
    ''' <summary>
    ''' Selects which existence check OttieniProcedura prepares; only Inforete has a case there, so
    ''' Barcode adds no command text or parameter.
    ''' </summary>
    Private Enum RicercaIsNotPresent
        Barcode
        Inforete
    End Enum
#End Region

#Region "Constants"
    ''' <summary>
    ''' Starting value of the errCode passed ByRef through a run; OttieniPrezzoAcquisto is the only
    ''' method here that assigns it, setting -1 when its lookup fails.
    ''' </summary>
    Private Const NESSUN_ERRORE As Integer = 0

    ' Nomi file
    Private Const NOME_FILE As String = "Catalogo.DAT"
    ''' <summary>
    ''' All three file names are looked up directly under _path; when a file is absent, its job
    ''' throws and the error is logged on every tick.
    ''' </summary>
    Private Const NOME_FILE_UPDATE As String = "Update.DAT"
    Private Const NOME_FILE_VENDITE As String = "Vendite.DAT"

#End Region

#Region "Field"

    ''' <summary>
    ''' Reader shared by ReadCatalogoDat and ReadUpdateDat; each sets it to Nothing before opening
    ''' its own file, so the Catalog property returns the reader of the last file opened, or
    ''' Nothing.
    ''' </summary>
    Private _catalog As TextReader ' Catalogo.DAT file
    Private _path As String ' percorso delle cartelle da monitorare
    Private _configuration As XmlDocument ' xml configuration file
    Private _codebarcode As String ' Codice a barre
    Private _titolo As String ' Titolo rivista
    Private _codiceInforete As String ' Codice rivista
    ''' <summary>
    ''' Current fixed-width line. WriteOnDatabase, UpdateOnDatabase and every table helper cut their
    ''' fields from it with Substring, so it must hold a 120- or 140-character line before they run.
    ''' </summary>
    Private _line As String
    ''' <summary>
    ''' Sales prog id: set by GetProgIdVenditeRalretor, then sent to the export and update
    ''' procedures.
    ''' </summary>
    Private _iCount As Integer
    Private _iCountAnaarticoli As Integer
    ''' <summary>
    ''' Cleared in the handler's Finally, so a tick that fails part-way does not block later ticks.
    ''' </summary>
    Private _fOccupato As Boolean ' determina lo stato di occupato (stà eseguendo le sue funzioni)

    Private _codArticolo As String

    ' queste variabili leggono dal file di configurazione
    Private _key As String
    Private _keyaz As String
    Private _utente As String
    Private _codicefornitore As String
    Private _codicecategoria As String
    Private _codicegruppo As String
    Private _codicemarca As String

    ' variabile che legge il flag is_ralretor_gold dal file di configurazione
    Private _is_ralretor_gold As String
    ' variabile che legge il nome della cartella fsall sulla quale è installata l'infoRete Gold
    Private _name_dbfs As String
    ''' <summary>
    ''' Sent to the database as SmallDateTime, which keeps the time only to the minute.
    ''' </summary>
    Private _dataAggiornamento As Date

    ''' <summary>
    ''' One connection and one transaction serve all three jobs in turn; OpenConnection sets both
    ''' and CloseConnection drops the transaction reference, so only one job at a time may use them.
    ''' </summary>
    Private _sqlConnection As SqlConnection
    Private _sqlTransaction As SqlTransaction

    ' Catalogo.DAT, Update.DAT and Vendite.DAT are in the Windows code page (1252), Encoding.Default
    ' on Windows; under Mono Encoding.Default follows the locale (UTF-8 with a byte-order mark, or ASCII).
    Private Shared ReadOnly _codifica As System.Text.Encoding = If(Type.GetType("Mono.Runtime") IsNot Nothing, System.Text.Encoding.GetEncoding(1252), System.Text.Encoding.Default)

#End Region

#Region "Method"

    ''' <summary>
    ''' Everything runs inside one Try: if the configuration file or any attribute lookup fails, the
    ''' error is logged and the timer is never created, so the instance never runs a job.
    ''' </summary>
    Public Sub New(ByVal utente As String, ByVal password As String, ByVal server As String, ByVal database As String)

        Try

            Me._fOccupato = False

            ' Connessione al database (dove leggere le informazioni sui path delle cartelle da monitorare).
            Me._sqlConnection = New SqlConnection(MakeConnectionString(server, database, utente, password))
            ' Carico le informazioni dal file di configurazione.
            Me._configuration = New XmlDocument
            ' With no resolver, external DTDs or entities referenced by the file are not fetched
            ' while it loads.
            Me._configuration.XmlResolver = Nothing
            ' The name is relative, so the file is looked up in the process's current directory.
            Me._configuration.Load("WatchFile.xml")
            ' Leggo il valore del path (cartella da monitorare).
            If Not Me._configuration Is Nothing Then
                ' Each lookup takes the first matching attribute; when an attribute is missing,
                ' item 0 of the empty list gives no node, reading .Value throws, and the catch
                ' below logs the error.
                Me._path = Me._configuration.SelectNodes("//path/@name")(0).Value

                Me._key = Me._configuration.SelectNodes("//articolo/@key")(0).Value
                Me._keyaz = Me._configuration.SelectNodes("//articolo/@keyaz")(0).Value
                Me._utente = Me._configuration.SelectNodes("//articolo/@utente")(0).Value
                Me._codicefornitore = Me._configuration.SelectNodes("//articolo/@codicefornitore")(0).Value
                Me._codicecategoria = Me._configuration.SelectNodes("//articolo/@codicecategoria")(0).Value
                Me._codicegruppo = Me._configuration.SelectNodes("//articolo/@codicegruppo")(0).Value
                Me._codicemarca = Me._configuration.SelectNodes("//articolo/@codicemarca")(0).Value

                ' Kept as text; the import methods only compare it with "1".
                Me._is_ralretor_gold = Me._configuration.SelectNodes("//check/@ralretor_gold")(0).Value
                ' Folder below _path that OttieniPrezzoAcquisto opens as its OLE DB data source.
                Me._name_dbfs = Me._configuration.SelectNodes("//dbfs/@name")(0).Value
            Else
                Throw New Exception("The configuration file is corrupted")
            End If

            ' creazione orologio
            Me._orologio = New Timers.Timer
            ' Interval is 120000 ms, i.e. two minutes; the first Elapsed arrives one interval
            ' after this point, and the timer repeats because AutoReset is left at its default of
            ' True.
            With Me._orologio
                ' abilitare l'evento gestione Timers.Timer
                .Enabled = True
                .Interval = 120000 ' ogni 2 minuti
            End With

        Catch sqlExpt As SqlException
            ' Both catch blocks build the same labelled report that TestoErrore produces; the SQL
            ' branch adds the server error Number.
            Dim sb As New Text.StringBuilder("")
            sb.Append("TIPO D'ECCEZIONE  :      ").Append(sqlExpt.GetType.Name).Append("\n")
            sb.Append("CODICE D'ERRORE   :      ").Append(sqlExpt.Number.ToString).Append("\n")
            sb.Append("MESSAGGIO D'ERRORE:      ").Append(sqlExpt.Message).Append("\n")
            sb.Append("ROUTINE IN ERRORE :      ").Append("New()").Append("\n")
            sb.Append("IL                :      ").Append(DateTime.Now.ToString).Append("\n")

            LogEvent(sb.ToString, EventLogEntryType.Error)

        Catch ex As Exception

            Dim sb As New Text.StringBuilder("")
            sb.Append("TIPO D'ECCEZIONE  :      ").Append(ex.GetType.Name).Append("\n")
            sb.Append("MESSAGGIO D'ERRORE:      ").Append(ex.Message).Append("\n")
            sb.Append("ROUTINE IN ERRORE :      ").Append("New()").Append("\n")
            sb.Append("IL                :      ").Append(DateTime.Now.ToString).Append("\n")

            LogEvent(sb.ToString, EventLogEntryType.Error)

        End Try

    End Sub

    ' Permette di creare il file vuoto se previsto.
    Private Sub ResetFile(ByVal fEmpty As Boolean, ByVal pathFile As String, ByRef errCode As Short)

        Try
            ' Empties the file by opening it with Truncate and closing it at once; when fEmpty is
            ' False or the file is gone, nothing is opened and nothing changes.
            Dim fStream As FileStream = OpenFileStreamForResetFile(fEmpty, pathFile)
            If fStream IsNot Nothing Then
                fStream.Close()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "Property"

    ''' <summary>
    ''' Monitored folder as read from the configuration.
    ''' </summary>
    Public ReadOnly Property Path() As String
        Get
            Return Me._path
        End Get
    End Property

    ''' <summary>
    ''' Hands out the same reader the jobs use; each job closes it when it finishes, so outside a
    ''' run a caller gets either Nothing or a closed reader.
    ''' </summary>
    Public ReadOnly Property Catalog() As System.IO.TextReader
        Get
            If Not Me._catalog Is Nothing Then Return Me._catalog
            Return Nothing
        End Get
    End Property


#End Region


#Region "Events"

#Region "Elements for Check Position"

    ''' <summary>
    ''' WithEvents lets the Handles clause of _orologio_Elapsed attach to whichever timer is
    ''' assigned to this field.
    ''' </summary>
    Friend WithEvents _orologio As Timers.Timer

    ' Ogni 2 minuti: importa Catalogo.DAT e Update.DAT e scrive Vendite.DAT.
    ' Each job runs in its own Try, so a missing or faulty file does not stop the others.
    Private Sub _orologio_Elapsed(ByVal sender As Object, ByVal e As Timers.ElapsedEventArgs) Handles _orologio.Elapsed
        ' Salta il giro se il precedente è ancora in corso.
        If Me._fOccupato Then Return
        Me._fOccupato = True
        Try
            ' errCode starts at NESSUN_ERRORE and is passed ByRef to all three jobs, so a -1 set
            ' in one job is still there in the next.
            Dim errCode As Short = NESSUN_ERRORE
            ' Date of this run, sent as the last-update date of every row written.
            Me._dataAggiornamento = DateTime.Now

            ' Catalogo.DAT is imported before Update.DAT in the same tick, so an update line for
            ' an inforete code the catalog has just inserted finds it already present and takes
            ' the update branch.
            Try
                ReadCatalogoDat(errCode)
            Catch ex As Exception
                LogEvent(TestoErrore(ex, "ReadCatalogoDat()"), EventLogEntryType.Error)
            End Try
            Try
                ReadUpdateDat(errCode)
            Catch ex As Exception
                LogEvent(TestoErrore(ex, "ReadUpdateDat()"), EventLogEntryType.Error)
            End Try
            Try
                WriteVenditeDat(errCode)
            Catch ex As Exception
                LogEvent(TestoErrore(ex, "WriteVenditeDat()"), EventLogEntryType.Error)
            End Try
        Finally
            Me._fOccupato = False
        End Try
    End Sub

    ''' <summary>
    ''' Builds the report written to the event log: exception type, message, name of the failing
    ''' routine and local time.
    ''' </summary>
    Private Shared Function TestoErrore(ByVal ex As Exception, ByVal routine As String) As String
        Dim sb As New Text.StringBuilder("")
        sb.Append("TIPO D'ECCEZIONE  :      ").Append(ex.GetType.Name).Append("\n")
        sb.Append("MESSAGGIO D'ERRORE:      ").Append(ex.Message).Append("\n")
        sb.Append("ROUTINE IN ERRORE :      ").Append(routine).Append("\n")
        sb.Append("IL                :      ").Append(DateTime.Now.ToString).Append("\n")
        Return sb.ToString
    End Function

#End Region

#End Region

#Region "Private"

    ' Apre, se specificato pathFile vuoto, il file.
    Private Function OpenFileStreamForResetFile(fEmpty As Boolean, pathFile As String) As FileStream
        ' Returns Nothing unless the file exists and fEmpty is True; FileMode.Truncate needs an
        ' existing file, and a file removed between the check and the Open makes Open throw.
        Dim fStream As FileStream = Nothing

        Try
            If File.Exists(pathFile) And fEmpty Then
                ' apre il file in scrittura, una volta aperto lo stream F.
                ' crea o apre un FILE ESISTENTE e lo TRONCA (fm)
                fStream = Global.System.IO.File.Open(pathFile, Global.System.IO.FileMode.Truncate)
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return fStream
    End Function

    ' Apre la connessione a SQLServer.
    Private Sub OpenConnection()
        Try
            Me._sqlConnection.Open()
            ' Each job calls this once before its loop; the transaction begun here covers every
            ' command of that job until Commit or until the connection closes.
            Me._sqlTransaction = Me._sqlConnection.BeginTransaction
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' Chiude la connessione a SQLServer.
    Private Sub CloseConnection()
        Try
            ' Also called from each job's catch, even when OpenConnection never ran;
            ' SqlConnection.Close on a connection that is already closed does nothing.
            Me._sqlTransaction = Nothing
            Me._sqlConnection.Close()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' Restituisce la stringa di connessione a SQLServer 
    Private Function MakeConnectionString(ByVal server As String, ByVal database As String, ByVal user As String, ByVal password As String) As String

        Try
            ' Uses SQL Server login authentication with the user id and password given to the
            ' constructor.
            Return "server=" + server + ";user id=" + user + ";password=" + password + ";database=" + database + ";"
        Catch ex As Exception
            Throw ex
        End Try

    End Function


#Region "Catalogo.DAT"

    ' Legge il file della cartella Catalogo.DAT.
    Private Sub ReadCatalogoDat(ByRef errCode As Short)

        Dim writeResetFile As Boolean
        _catalog = Nothing
        writeResetFile = False

        ' Built from the configured folder and the constant file name.
        Dim pathFile As String = Me._path + "\\" + NOME_FILE

        Try
            ' controllo se la cartella da monitorare è esistente
            ' avvio il ristoro di monitoring.
            If File.Exists(pathFile) Then
                ' On the single-byte code page the columns counted in characters match the byte
                ' positions in the file.
                Me._catalog = New StreamReader(pathFile, _codifica)

                ' Leggo dal file un riga.
                If Me._catalog IsNot Nothing Then
                    ' The connection opens only after the reader exists, so a missing Catalogo.DAT
                    ' never touches the database.
                    OpenConnection()
                    ' 1-based line number, reported in the length error.
                    Dim i As Integer = 1

                    Do
                        Me._line = _catalog.ReadLine

                        'se la lunghezza del file è 120 o 140 caratteri
                        If Me._line IsNot Nothing Then
                            ' Only 120- and 140-character lines are accepted; one line of any
                            ' other length, an empty line included, throws, and since the
                            ' transaction is then never committed, no line of the file is kept.
                            If Me._line.Length = 120 Or Me._line.Length = 140 Then
                                WriteOnDatabase(errCode)
                                ' Stays False only when the file has no lines, and then ResetFile
                                ' leaves it alone.
                                writeResetFile = True
                            Else
                                Throw New Exception("La lunghezza della riga " + i.ToString + ", " + vbCrLf + "del file Catalogo.DAT non è esatta.")
                            End If
                        End If
                        i += 1

                        ' finchè non sono arrivato a fine file
                    Loop Until Me._line Is Nothing

                    ' The reader is closed before ResetFile, because opening the file with
                    ' Truncate needs write access that an open reader from this process would
                    ' block.
                    Me._catalog.Close()

                    'imposto il commit della transazione.
                    Me._sqlTransaction.Commit()
                    ' Commit comes before the file is emptied, so the file is cleared only after
                    ' all of its rows are stored.
                    CloseConnection()

                    ' Se occorre ripuliamo il file inserendo il carattere fine file.
                    ResetFile(writeResetFile, pathFile, errCode)
                Else
                    Throw New Exception("File Catalogo.DAT not read")
                End If
            Else
                ' A missing file is treated as an error, so it is logged again on every tick until
                ' the file appears.
                Throw New Exception("File Catalogo.DAT not found")
            End If
        Catch ex As Exception
            ' Closes the reader so the file is not left open before the error propagates, and the
            ' connection (rolling back the pending transaction) so the next run can open it again.
            If Not IsNothing(_catalog) Then _catalog.Close()
            CloseConnection()
            Throw ex
        End Try
    End Sub

    ' Mostro i valori nei campi dello schema a cui sono stati aggiunti ulteriori dati.
    Private Sub WriteOnDatabase(ByRef errCode As Short)

        ' Handles one Catalogo.DAT line: if the inforete code is already known it updates prices
        ' and barcode data, otherwise it inserts the article, its ralretor link, the TESTATE row
        ' and the barcode row.
        Try
            Dim bIsNotPresente As Boolean
            Dim sqlCommand As SqlCommand
            ' Operazione di scrittura sul database
            sqlCommand = Me._sqlConnection.CreateCommand
            sqlCommand.Transaction = Me._sqlTransaction

            ' prelevare le informazioni dalla linea
            Me._codebarcode = Me._line.Substring(12, 13).Trim
            ' The title is not trimmed here or in the helpers, so its trailing spaces reach the
            ' database.
            Me._titolo = Me._line.Substring(30, 20)
            Me._codiceInforete = Me._line.Substring(0, 12).Trim

            ' lanciare la procedura di verifica se il codice inforete esiste
            bIsNotPresente = Me.CheckIsNotPresent(sqlCommand, WatchFolder.RicercaIsNotPresent.Inforete, errCode)

            'la condizione bIsNotPresente = FALSO indica che il record è già presente
            'allora procedo con l'update sulle tabelle
            Dim prezzo As Decimal
            Dim prezzoacquisto As Decimal

            If Not bIsNotPresente Then

                ' For a known code the article code comes from the database; if the procedure
                ' returns no article, GetCodArticoloByCodInforete throws and the file is rolled
                ' back.
                Me._codArticolo = Me.GetCodArticoloByCodInforete(sqlCommand, Me._line.Substring(0, 12).Trim, errCode)

                ' The price is rebuilt from two digit fields joined by the current culture's
                ' currency decimal separator: "0001250" and "99" give "0001250,99" under an
                ' Italian culture, which Decimal.Parse reads with the same culture as 1250.99. A
                ' blank or non-numeric field throws.
                prezzo = Decimal.Parse(Me._line.Substring(91, 7).Trim & CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator & Me._line.Substring(98, 2).Trim)

                prezzoacquisto = 0D
                ' The purchase price is read only when the ralretor_gold flag is exactly "1";
                ' otherwise it stays 0.
                If Me._is_ralretor_gold = "1" Then
                    prezzoacquisto = Me.OttieniPrezzoAcquisto(Me._line.Substring(0, 12).Trim, errCode)
                End If

                ' aggiornare nella tabella anaarticoli
                Me.UpdateTableAnaarticoliByCatalogo(sqlCommand, prezzo, prezzoacquisto, errCode)

                sqlCommand.CommandType = CommandType.Text

                ' aggiornare nelle tabelle barcodesTestate (se non c'è si mette)
                Me.UpdateTableBarcodesTestateByCatalogo(sqlCommand, prezzo)

            Else

                'in questo blocco lo userò per identificare l'inserimento di codice inforete monorepresentativo
                'come insert nelle tabella anaarticoli
                'allora recuperare il codice articolo nella tabella ANAARTICOLI
                ' per poterlo inserire nelle altre tabelle.
                Me.GetProgIdForCodeAnaarticoli(Me._sqlConnection, Me._sqlTransaction, errCode)

                ' GetProgIdForCodeAnaarticoli has just stored the next article progressive id in
                ' _iCountAnaarticoli, which the insert below sends.
                prezzoacquisto = 0D
                If Me._is_ralretor_gold = "1" Then
                    prezzoacquisto = Me.OttieniPrezzoAcquisto(Me._line.Substring(0, 12).Trim, errCode)
                End If

                prezzo = Decimal.Parse(Me._line.Substring(91, 7).Trim & CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator & Me._line.Substring(98, 2).Trim)
                ' Arguments are the trimmed inforete code, the untrimmed title (30-49) and
                ' subtitle (50-69), both prices, and the stock text from columns 113-119.
                Me.InsertIntoAnaarticoli(sqlCommand, Me._line.Substring(0, 12).Trim, Me._line.Substring(30, 20), Me._line.Substring(50, 20), prezzoacquisto, prezzo, Me._line.Substring(113, 7).Trim, errCode)

                ' si inserisce il record associato al codice articolo relativo alla tabella ANAARTICOLI

                ' Inserisco nella tabella ARTICOLI_RALRETOR
                Me.InsertIntoAnaarticoliRalretor(sqlCommand)

                'inserire nella nuova tabella testate.
                Me.InsertIntoTestate(sqlCommand)

                'inserire nella nuova tabella barcodesTestate.
                Me.InsertIntoBarcodesTestate(sqlCommand, prezzo)

            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' For a known article, sends only the article code and the two prices; the prices are passed
    ''' from Decimal to Float parameters.
    ''' </summary>
    Private Sub UpdateTableAnaarticoliByCatalogo(ByVal pCmd As SqlCommand, ByVal prezzo As Decimal, ByVal przacquisto As Decimal, ByRef errCode As Short)
        Try
            With pCmd
                .Parameters.Clear()
                .CommandText = "SP_UPDATE_ARTICOLI_BY_RALRETOR_CATALOGODAT"
                .CommandType = CommandType.StoredProcedure

                ' NChar of size 16, the same size used wherever _codArticolo is sent.
                AddParameter(pCmd, "@code", ParameterDirection.Input, Me._codArticolo, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@prezzovendita", ParameterDirection.Input, prezzo, SqlDbType.Float)
                AddParameter(pCmd, "@prezzoacquisto", ParameterDirection.Input, przacquisto, SqlDbType.Float)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    'Questa procedura non aggiorna il campo datatultimoaggiornamento perchè viene preso da 'Catalogo.DAT'
    Private Sub UpdateTableBarcodesTestateByCatalogo(ByRef pCmd As SqlCommand, ByVal prezzo As Decimal)
        ' On this path it sends barcode, barcode uscita, price, company key, run date and inforete
        ' code; cover number, publication date and the 140-character fields are not sent.
        Try
            With pCmd
                .Parameters.Clear()
                .CommandText = "SP_UPDATE_BARCODE_TESTATE_CATALOGODAT"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@barcode", ParameterDirection.Input, Me._line.Substring(12, 13).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@barcodeuscita", ParameterDirection.Input, Me._line.Substring(25, 5).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@prezzo", ParameterDirection.Input, prezzo, SqlDbType.Decimal)
                AddParameter(pCmd, "@codazienda", ParameterDirection.Input, Me._keyaz, SqlDbType.NVarChar)
                AddParameter(pCmd, "@datatultimoaggiornamento", ParameterDirection.Input, Me._dataAggiornamento, SqlDbType.SmallDateTime)
                AddParameter(pCmd, "@codinforete", ParameterDirection.Input, Me._line.Substring(0, 12).Trim, SqlDbType.NVarChar)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' Permette di inserire il prezzo d'acquisto se infoRete gold
    Private Function OttieniPrezzoAcquisto(ByVal code_inforete As String, ByRef errCode As Short) As Decimal

        ' Never throws: any failure, such as a missing folder, a missing provider, a non-numeric
        ' code or an unreadable price, is logged, errCode becomes -1 and 0 is returned, so the
        ' line is still written with purchase price 0.
        Dim oPrezzo As Decimal

        Try
            ' ricavo il prezzo d'acquisto a partire dal campo prz_netto della tabella FORNITUR (cartella fsall) se INFORETE GOLD
            oPrezzo = 0D
            ' The data source is the folder _name_dbfs below _path, whose tables are queried by
            ' name, here FORNITUR.
            Dim StrConn As String = "Provider=VFPOLEDB.1;Data Source=" + Me._path + "\" + Me._name_dbfs + "\;" 'E.X. D:\temp\inforete7\FSALL"
            Dim oConn As New OleDb.OleDbConnection(StrConn)
            Dim dataAdapter As New OleDb.OleDbDataAdapter
            Dim dataSet As New DataSet

            ' Long.Parse makes the code numeric, e.g. "000000012345" becomes 12345, so the query
            ' compares numbers; a code containing letters throws and goes to the catch.
            dataAdapter.SelectCommand = New OleDb.OleDbCommand("Select prz_netto from FORNITUR where id_numero = " & Long.Parse(code_inforete), oConn)
            dataAdapter.Fill(dataSet, "FORNITUR")

            ' Looking the table up as "fornitur" works because the DataSet table indexer ignores
            ' case when only one table matches.
            If dataSet.Tables("fornitur").Rows.Count > 0 Then
                ' Only the first row counts, and its value is converted through its text form; a
                ' Null prz_netto gives empty text, Decimal.Parse throws, and the method returns 0.
                oPrezzo = Decimal.Parse(dataSet.Tables("FORNITUR").Rows(0).Item(0).ToString)
            End If

            ' Fill opened and closed oConn itself because the connection was closed when Fill
            ' started.
            dataAdapter.Dispose()
            dataSet.Dispose()
            code_inforete = ""
        Catch oExpGeneral As Exception
            errCode = -1
            Dim oSb As New Text.StringBuilder("")
            oSb.Append("TIPO D'ECCEZIONE  :      ").Append(oExpGeneral.GetType.Name).Append("\n")
            oSb.Append("MESSAGGIO D'ERRORE:      ").Append(oExpGeneral.Message).Append("\n")
            oSb.Append("ROUTINE IN ERRORE :      ").Append("OttieniPrezzoAcquisto()").Append("\n")
            oSb.Append("IL                :      ").Append(DateTime.Now.ToString).Append("\n")
            LogEvent(oSb.ToString, EventLogEntryType.Error)
        End Try

        Return oPrezzo

    End Function
#End Region


#Region "Update.DAT"

    ' Legge il file della cartella Update.DAT.
    Private Sub ReadUpdateDat(ByRef errCode As Short)

        ' Same steps as ReadCatalogoDat, but each valid line goes to UpdateOnDatabase, which also
        ' rewrites names and every barcode field of articles that already exist.
        Dim writeResetFile As Boolean
        _catalog = Nothing
        writeResetFile = False

        Dim pathFile As String = Me._path + "\\" + NOME_FILE_UPDATE

        Try
            ' controllo se la cartella da monitorare è esistente
            ' avvio il ristoro di monitoring.
            If File.Exists(pathFile) Then
                Me._catalog = New StreamReader(pathFile, _codifica)

                ' Leggo dal file un riga.
                If Me._catalog IsNot Nothing Then
                    ' Opened after the reader, so a missing Update.DAT never touches the database.
                    OpenConnection()
                    Dim i As Integer = 1

                    Do
                        Me._line = _catalog.ReadLine

                        If Me._line IsNot Nothing Then
                            ' Same length rule as the catalog: any line that is not 120 or 140
                            ' characters long aborts the whole file before commit.
                            If Me._line.Length = 120 Or Me._line.Length = 140 Then
                                UpdateOnDatabase(errCode)
                                writeResetFile = True
                            Else
                                Throw New Exception("La lunghezza della riga " + i.ToString + ", " + vbCrLf + "del file Update.DAT non è esatta.")
                            End If
                        End If
                        i += 1

                        ' finchè non sono arrivato a fine file
                    Loop Until Me._line Is Nothing

                    ' Closed before the commit and truncate, so the Truncate open in ResetFile is
                    ' not blocked by this process's own reader.
                    Me._catalog.Close()

                    'imposto il commit della transazione.
                    Me._sqlTransaction.Commit()
                    CloseConnection()

                    ' Se occorre ripuliamo il file inserendo il carattere fine file.
                    ResetFile(writeResetFile, pathFile, errCode)
                Else
                    Throw New Exception("File Update.DAT not read")
                End If
            Else
                Throw New Exception("File Update.DAT not found")
            End If
        Catch ex As Exception
            If Not IsNothing(_catalog) Then _catalog.Close()
            CloseConnection()
            Throw ex
        End Try
    End Sub

    ' Mostro i valori nei campi dello schema a cui sono stati aggiunti ulteriori dati.
    Private Sub UpdateOnDatabase(ByRef errCode As Short)

        ' Handles one Update.DAT line: a known inforete code updates the article, TESTATE and
        ' barcode rows; an unknown one is inserted just as in WriteOnDatabase.
        Try
            Dim bIsNotPresente As Boolean
            Dim sqlCommand As SqlCommand

            ' Operazione di scrittura sul database
            sqlCommand = Me._sqlConnection.CreateCommand
            sqlCommand.Transaction = Me._sqlTransaction

            ' prelevare le informazioni dalla linea
            Me._codebarcode = Me._line.Substring(12, 13).Trim
            Me._titolo = Me._line.Substring(30, 20)
            Me._codiceInforete = Me._line.Substring(0, 12).Trim

            ' lanciare la procedura di verifica se il codice inforete esiste
            bIsNotPresente = Me.CheckIsNotPresent(sqlCommand, WatchFolder.RicercaIsNotPresent.Inforete, errCode)

            ' preparo le variabili con le istruzioni
            ' per il caricamento del prezzo d'acquisto nel caso si tratti di infoRete GOLD
            Dim oPrezzo As Decimal
            ' The purchase price is looked up before the presence branch, so both branches use the
            ' same value; it stays 0 unless the ralretor_gold flag is "1".
            oPrezzo = 0D
            If Me._is_ralretor_gold = "1" Then
                oPrezzo = Me.OttieniPrezzoAcquisto(Me._line.Substring(0, 12).Trim, errCode)
            End If

            'la condizione bIsNotPresente = FALSE indica che il record è già presente
            'allora procedo con l'update sulle tabelle
            Dim prezzo As Decimal
            If Not bIsNotPresente Then
                ' aggiornare il nome nella tabella anaarticoli
                Me._codArticolo = Me.GetCodArticoloByCodInforete(sqlCommand, Me._line.Substring(0, 12).Trim, errCode)

                prezzo = Decimal.Parse(Me._line.Substring(91, 7).Trim & CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator & Me._line.Substring(98, 2).Trim)

                ' The update order is article first, then TESTATE, then barcodes, all inside the
                ' job's transaction, so a failure in any of them undoes the whole file.
                UpdateTableAnaarticoliByUpdate(sqlCommand, Me._sqlTransaction, Me._line.Substring(0, 12).Trim, Me._line.Substring(30, 20), Me._line.Substring(50, 20), oPrezzo, prezzo, Me._line.Substring(113, 7).Trim, errCode)

                sqlCommand.CommandType = CommandType.Text

                ' aggiornare il nome nella tabella testate
                Me.UpdateTableTestate(sqlCommand)

                ' aggiornare il nome nella tabella barcodesTestate 
                Me.UpdateTableBarcodesTestateByUpdate(sqlCommand, prezzo)

            Else
                ' Reads the next article id on its own command in the same transaction, so
                ' sqlCommand still has the empty parameter list left by CheckIsNotPresent when
                ' InsertIntoAnaarticoli adds its parameters.
                Me.GetProgIdForCodeAnaarticoli(Me._sqlConnection, Me._sqlTransaction, errCode)

                prezzo = Decimal.Parse(Me._line.Substring(91, 7).Trim & CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator & Me._line.Substring(98, 2).Trim)

                Me.InsertIntoAnaarticoli(sqlCommand, Me._line.Substring(0, 12).Trim, Me._line.Substring(30, 20), Me._line.Substring(50, 20), oPrezzo, prezzo, Me._line.Substring(113, 7).Trim, errCode)

                ' Inserisco nella tabella ARTICOLI_RALRETOR
                Me.InsertIntoAnaarticoliRalretor(sqlCommand)

                sqlCommand.CommandType = CommandType.Text

                'inserire nella nuova tabella testate.
                Me.InsertIntoTestate(sqlCommand)

                'inserire nella nuova tabella barcodesTestate.
                Me.InsertIntoBarcodesTestate(sqlCommand, prezzo)

            End If
        Catch ex As Exception

            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Rewrites title and subtitle of the TESTATE rows matching the inforete code; setting
    ''' CODICEINFORETE to the value it is matched on leaves the key as it was, and no matching row
    ''' is not an error because the affected count is ignored.
    ''' </summary>
    Private Sub UpdateTableTestate(ByRef pCmd As SqlCommand)
        Try
            With pCmd
                .CommandText = ""
                .Parameters.Clear()

                .CommandText = "UPDATE TESTATE SET CODICEINFORETE = @codiceinforete, " + _
                               "    TITOLO = @titolo, " + _
                               "    SOTTOTITOLO = @sottotitolo WHERE CODICEINFORETE = @codiceinforete"

                AddParameter(pCmd, "@codiceinforete", ParameterDirection.Input, Me._line.Substring(0, 12).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@titolo", ParameterDirection.Input, Me._line.Substring(30, 20), SqlDbType.NVarChar)
                AddParameter(pCmd, "@sottotitolo", ParameterDirection.Input, Me._line.Substring(50, 20), SqlDbType.NVarChar)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub UpdateTableBarcodesTestateByUpdate(ByRef pCmd As SqlCommand, ByVal prezzo As Decimal)
        Dim idTitolo As String
        Dim filler As String

        Try
            ' On 120-character lines idtitolo and filler are sent as empty strings; only
            ' 140-character lines have those columns.
            idTitolo = ""
            filler = ""
            If Me._line.Length = 140 Then
                idTitolo = Me._line.Substring(120, 12).Trim
                filler = Me._line.Substring(132, 8).Trim
            End If

            With pCmd
                .Parameters.Clear()
                .CommandText = "SP_UPDATE_BARCODE_TESTATE_UPDATEDAT"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@barcode", ParameterDirection.Input, Me._line.Substring(12, 13).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@barcodeuscita", ParameterDirection.Input, Me._line.Substring(25, 5).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@codinforete", ParameterDirection.Input, Me._line.Substring(0, 12).Trim, SqlDbType.NVarChar)
                ' Apostrophes in the cover number become spaces, e.g. "12'A" is sent as "12 A".
                AddParameter(pCmd, "@numerocopertina", ParameterDirection.Input, Me._line.Substring(70, 8).Trim.Replace("'", " "), SqlDbType.NVarChar)
                ' Publication date, periodicity and iva go as trimmed text, unconverted.
                AddParameter(pCmd, "@datapubblicazione", ParameterDirection.Input, Me._line.Substring(78, 8).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@periodicita", ParameterDirection.Input, Me._line.Substring(86, 3).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@iva", ParameterDirection.Input, Me._line.Substring(89, 2).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@prezzo", ParameterDirection.Input, prezzo, SqlDbType.Decimal)
                AddParameter(pCmd, "@codicehotkey", ParameterDirection.Input, Me._line.Substring(100, 13).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@fornito", ParameterDirection.Input, Me._line.Substring(113, 7).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@idtitolo", ParameterDirection.Input, idTitolo, SqlDbType.NVarChar)
                AddParameter(pCmd, "@filler", ParameterDirection.Input, filler, SqlDbType.NVarChar)
                AddParameter(pCmd, "@codazienda", ParameterDirection.Input, Me._keyaz, SqlDbType.NVarChar)
                AddParameter(pCmd, "@datatultimoaggiornamento", ParameterDirection.Input, Me._dataAggiornamento, SqlDbType.SmallDateTime)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' Permette di aggiornare il nome del record nella tabella ANAARTICOLI
    ' al caso di un record già presente nel database ripercorre a tutti i codici inforete del record
    ' aggiornando il nro record e la giacenza.
    Private Sub UpdateTableAnaarticoliByUpdate( _
    ByVal pCmd As SqlCommand, _
        ByVal trans As SqlTransaction, _
        ByVal codInforete As String, _
        ByVal titolo As String, _
        ByVal sottoTitolo As String, _
        ByVal prezzo_acq As Decimal, _
        ByVal prezzo As Decimal, _
        ByVal giacenza As String, _
        ByRef errCode As Short _
     )

        ' Besides the line's data it sends fixed defaults: PEZZI as the unit for purchase, sale
        ' and reorder, zero duty, weight and permanence, not deleted, default supplier, and the
        ' brand, supplier, category and group codes from the configuration.
        Try
            With pCmd
                .Parameters.Clear()
                .CommandText = "SP_UPDATE_ARTICOLI_BY_RALRETOR_UPDATEDAT"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@keyaz", ParameterDirection.Input, Me._keyaz, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@code", ParameterDirection.Input, Me._codArticolo, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@inpromozione", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(pCmd, "@inconfezione", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(pCmd, "@utente", ParameterDirection.Input, Me._utente, SqlDbType.NChar, 16)
                ' Sent empty here, while the barcode procedures receive _keyaz under the same
                ' parameter name.
                AddParameter(pCmd, "@codazienda", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                AddParameter(pCmd, "@dataultimoaggiornamento", ParameterDirection.Input, Me._dataAggiornamento, SqlDbType.SmallDateTime)
                AddParameter(pCmd, "@denominazione", ParameterDirection.Input, titolo, SqlDbType.NVarChar)
                ' The title is sent twice, as @denominazione and as @destouch.
                AddParameter(pCmd, "@destouch", ParameterDirection.Input, titolo, SqlDbType.NVarChar)
                AddParameter(pCmd, "@codmarca", ParameterDirection.Input, Me._codicemarca, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codfornitore", ParameterDirection.Input, Me._codicefornitore, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codartfornitore", ParameterDirection.Input, codInforete, SqlDbType.NVarChar)
                AddParameter(pCmd, "@dazio", ParameterDirection.Input, 0.0, SqlDbType.Float)
                AddParameter(pCmd, "@permanenza", ParameterDirection.Input, 0, SqlDbType.Int)
                AddParameter(pCmd, "@peso", ParameterDirection.Input, 0.0, SqlDbType.Float)
                AddParameter(pCmd, "@annotazioni", ParameterDirection.Input, "", SqlDbType.NVarChar)
                AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(pCmd, "@isfornitoredefault", ParameterDirection.Input, True, SqlDbType.Bit, 1)
                AddParameter(pCmd, "@modeacquisto", ParameterDirection.Input, "PEZZI", SqlDbType.NVarChar, 5)
                AddParameter(pCmd, "@modevendita", ParameterDirection.Input, "PEZZI", SqlDbType.NVarChar, 5)
                AddParameter(pCmd, "@udmriordino", ParameterDirection.Input, "PEZZI", SqlDbType.NVarChar, 5)
                AddParameter(pCmd, "@codcategoria", ParameterDirection.Input, Me._codicecategoria, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codgruppo", ParameterDirection.Input, Me._codicegruppo, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@prezzoacquisto", ParameterDirection.Input, prezzo_acq, SqlDbType.Float)
                AddParameter(pCmd, "@prezzovendita", ParameterDirection.Input, prezzo, SqlDbType.Float)
                AddParameter(pCmd, "@barcode", ParameterDirection.Input, "", SqlDbType.NVarChar)
                AddParameter(pCmd, "@venditaLibera", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(pCmd, "@livelloGiacenza", ParameterDirection.Input, 0.0, SqlDbType.Float)
                AddParameter(pCmd, "@nConfDaScartare", ParameterDirection.Input, 0.0, SqlDbType.Float)
                ' Stock from columns 113-119, read by Double.Parse with the current culture, e.g.
                ' "0000015" gives 15; a blank field throws and rolls back the whole file.
                AddParameter(pCmd, "@qtaSingoli", ParameterDirection.Input, Double.Parse(giacenza), SqlDbType.Float)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region


#Region "Vendite.DAT"

    ' Scrive il file della cartella Vendite.DAT.
    Private Sub WriteVenditeDat(ByRef errCode As Short)

        Dim fStream As TextWriter = Nothing
        ' Vendite.DAT must already exist; this job appends to it and never creates it.
        Dim pathFile As String = Me._path + "\\" + NOME_FILE_VENDITE

        Dim oCmd As SqlCommand 'Creo il comando per l'aggiornamento delle vendite e prog id.
        Dim dataTable As DataTable
        Dim oRigaVendita As DataRow

        Try
            ' controllo se la cartella da monitorare è esistente
            ' avvio il ristoro di monitoring.
            If File.Exists(pathFile) Then
                ' Opened in append mode with the single-byte code page, so existing lines stay and
                ' the exported rows go at the end.
                fStream = New StreamWriter(pathFile, True, _codifica)
                If fStream IsNot Nothing Then

                    ' Opened only after the file, so a missing Vendite.DAT never touches the
                    ' database.
                    OpenConnection()

                    'Creo il comando per l'aggiornamento delle vendite e prog id.
                    oCmd = Me._sqlConnection.CreateCommand
                    With oCmd
                        .Transaction = Me._sqlTransaction
                        .CommandType = CommandType.StoredProcedure
                    End With

                    ' qui controllo se posso inserire le nuove vendite o meno 
                    ' ritorna tutte le vendite mancanti.
                    GetProgIdVenditeRalretor(Me._sqlConnection, Me._sqlTransaction, errCode)
                    ' Order matters: GetProgIdVenditeRalretor sets _iCount, ottieniVendite exports
                    ' the rows the procedure returns for that id, and aggiornaLastProgid then
                    ' sends the same _iCount back.
                    dataTable = ottieniVendite(Me._sqlConnection, Me._sqlTransaction, errCode)
                    If dataTable IsNot Nothing Then
                        For Each oRigaVendita In dataTable.Rows
                            ' Each row becomes one line from its RIGA column; a Null RIGA writes
                            ' an empty line.
                            fStream.WriteLine(oRigaVendita.Item("RIGA").ToString)
                        Next
                    End If
                    ' scrive su tabella di sistema
                    ' controlla se c'è ancora l'ultimo prog id per vendite

                    aggiornaLastProgid(oCmd, errCode)

                    ' Close flushes the lines to disk before Commit; if Commit fails afterwards,
                    ' the lines stay in the file.
                    fStream.Close()

                    'imposto il commit della transazione.
                    Me._sqlTransaction.Commit()
                    CloseConnection()
                Else
                    Throw New Exception("File Vendite.DAT not read")
                End If

            Else
                Throw New Exception("File Vendite.DAT not found")
            End If
        Catch ex As Exception
            ' The writer may already be closed at this point; calling Close again does nothing.
            If Not IsNothing(fStream) Then
                fStream.Close()
                fStream = Nothing
            End If
            CloseConnection()
            Throw ex
        End Try
    End Sub
    Private Function ottieniVendite( _
    ByRef pConn As SqlConnection, _
        ByVal trans As SqlTransaction, _
        ByRef errCode As Short _
     ) As DataTable

        Dim myCmd As SqlCommand
        Dim vDataSet As DataSet
        Dim vAdap As SqlDataAdapter
        Dim myResultTable As DataTable = Nothing


        myCmd = pConn.CreateCommand
        With myCmd
            .CommandText = "SP_EXPORT_SELL_FOR_RALRETOR"
            .CommandType = CommandType.StoredProcedure
            .Transaction = trans

            AddParameter(myCmd, "@lastprogid", ParameterDirection.Input, Me._iCount, SqlDbType.Int)
        End With

        vDataSet = New DataSet
        vAdap = New SqlDataAdapter(myCmd)

        Try
            If vDataSet.Tables.Contains("Query") Then
                vDataSet.Tables("Query").Clear()
            End If

            ' Fill opens nothing here because the shared connection is already open, and the
            ' command is enlisted in that transaction.
            vAdap.Fill(vDataSet, "Query")

            myResultTable = vDataSet.Tables("Query")
            ' Disposing the DataTable and the DataSet does not clear the rows, so the returned
            ' table stays readable for WriteVenditeDat.
            vDataSet.Tables("Query").Dispose()

        Catch sqlExpt As System.Exception
            'Avvio della gestione dell'errore
            Throw sqlExpt
        Finally
            vAdap.Dispose()
            vDataSet.Dispose()
        End Try

        Return myResultTable
    End Function

    ''' <summary>
    ''' Stores _iCount through SP_UPDATE_EXPORT_SELL_FOR_RALRETOR, using the command whose type
    ''' WriteVenditeDat already set to StoredProcedure.
    ''' </summary>
    Private Sub aggiornaLastProgid(ByRef pCmd As SqlCommand, ByRef errCode As Short)

        Try
            With pCmd
                .Parameters.Clear()
                .CommandText = "SP_UPDATE_EXPORT_SELL_FOR_RALRETOR"

                AddParameter(pCmd, "@lastprogid", ParameterDirection.Input, Me._iCount, SqlDbType.Int)
                ' Exactly one affected row is required; any other count, including -1 when the
                ' procedure turns row counting off, throws and the sales job is rolled back.
                If .ExecuteNonQuery <> 1 Then
                    Throw New Exception("errore nell'aggiornamento del prog id vendite")
                End If
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub GetProgIdVenditeRalretor( _
    ByRef pConn As SqlConnection, _
        ByVal trans As SqlTransaction, _
        ByRef errCode As Short _
     )

        Try
            Dim sqlParam As SqlParameter = Nothing
            Dim sqlCmd As SqlCommand = pConn.CreateCommand

            With sqlCmd
                .CommandText = "SP_SELECT_PROGID_VENDITERALRETOR"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans

                ' The output parameter starts from the current _iCount, but only the value the
                ' procedure returns is read.
                sqlParam = AddParameter(sqlCmd, "@progid", ParameterDirection.Output, Me._iCount, SqlDbType.Int)
                .ExecuteNonQuery()
            End With

            ' A Null id throws, so nothing is exported without a known last id.
            If Not sqlParam.Value.GetType.ToString.Equals("System.DBNull") Then
                '--- faccio -1 perchè il progid a zero è già preso 
                'e in modo inverso assicuro l'ultima vendita
                ' il primo prog id vendita è zero importante altrimenti devo esportare -2.
                Me._iCount = Int32.Parse(sqlParam.Value.ToString) - 1

            Else
                Throw New Exception("Ultimo prog id vendite Nullo")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Registering a new event source needs administrative rights. Once it exists, entries go to
    ''' the WatchFolder log under the ralreTorPlus source.
    ''' </summary>
    Private Shared Sub LogEvent(ByVal Message As String, ByVal type As EventLogEntryType)
        ' Per la gestione dell'errore.
        Dim myLog As System.Diagnostics.EventLog
        ' Nomi delle entry su WindowsNT/2000 Events Log
        Dim strLogSourceEventName As String = "ralreTorPlus"
        ' The source name is registered under the WatchFolder log the first time; after that,
        ' SourceExists is true and the entries go to whichever log the source belongs to.
        Dim strLogSourceEventLog As String

        strLogSourceEventLog = "WatchFolder"

        ' Provo a registrare l'applicazione come Event Source.
        If System.Diagnostics.EventLog.SourceExists(strLogSourceEventName) = False Then
            ' Se non esiste la registro.
            System.Diagnostics.EventLog.CreateEventSource(strLogSourceEventName, strLogSourceEventLog)
        End If

        ' A new EventLog object is made for each call; setting Source is enough for WriteEntry,
        ' which finds the log from the source.
        myLog = New System.Diagnostics.EventLog
        myLog.Source = strLogSourceEventName
        ' Scrive nell'Event Log.
        myLog.WriteEntry(Message, type)
    End Sub


#Region "Funz Ausiliarie"

    ''' <summary>
    ''' Same fields as UpdateTableBarcodesTestateByUpdate, but through SP_INSERT_BARCODE_TESTATE,
    ''' for articles new to the database on both import paths.
    ''' </summary>
    Private Sub InsertIntoBarcodesTestate(ByRef pCmd As SqlCommand, ByVal prezzo As Decimal)
        Dim idTitolo As String
        Dim filler As String

        Try
            idTitolo = ""
            filler = ""
            ' idtitolo and filler exist only on 140-character lines; on a 120-character line
            ' Substring(120, 12) would throw, so both stay empty.
            If Me._line.Length = 140 Then
                idTitolo = Me._line.Substring(120, 12).Trim
                filler = Me._line.Substring(132, 8).Trim
            End If

            ' Funzione che inserisce o aggiorna la barcodes.
            With pCmd
                .Parameters.Clear()
                .CommandText = "SP_INSERT_BARCODE_TESTATE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@barcode", ParameterDirection.Input, Me._line.Substring(12, 13).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@barcodeuscita", ParameterDirection.Input, Me._line.Substring(25, 5).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@codinforete", ParameterDirection.Input, Me._line.Substring(0, 12).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@numerocopertina", ParameterDirection.Input, Me._line.Substring(70, 8).Trim.Replace("'", " "), SqlDbType.NVarChar)
                AddParameter(pCmd, "@datapubblicazione", ParameterDirection.Input, Me._line.Substring(78, 8).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@periodicita", ParameterDirection.Input, Me._line.Substring(86, 3).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@iva", ParameterDirection.Input, Me._line.Substring(89, 2).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@prezzo", ParameterDirection.Input, prezzo, SqlDbType.Decimal)
                AddParameter(pCmd, "@codicehotkey", ParameterDirection.Input, Me._line.Substring(100, 13).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@fornito", ParameterDirection.Input, Me._line.Substring(113, 7).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@idtitolo", ParameterDirection.Input, idTitolo, SqlDbType.NVarChar)
                AddParameter(pCmd, "@filler", ParameterDirection.Input, filler, SqlDbType.NVarChar)
                AddParameter(pCmd, "@codazienda", ParameterDirection.Input, Me._keyaz, SqlDbType.NVarChar)
                AddParameter(pCmd, "@datatultimoaggiornamento", ParameterDirection.Input, Me._dataAggiornamento, SqlDbType.SmallDateTime)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Adds the TESTATE row for a new article; any error here, such as a key violation, propagates
    ''' and rolls back the whole file.
    ''' </summary>
    Private Sub InsertIntoTestate(ByRef pCmd As SqlCommand)
        Try
            ' Funzione che inserisce o aggiorna la tabella TESTATE.
            With pCmd
                ' CommandType is set back to Text because the command still carries
                ' StoredProcedure from the previous helper.
                .CommandType = CommandType.Text
                .CommandText = ""
                .Parameters.Clear()
                .CommandText = "INSERT INTO TESTATE(CODICEINFORETE,TITOLO,SOTTOTITOLO) VALUES(@codiceinforete,@titolo,@sottotitolo)"

                AddParameter(pCmd, "@codiceinforete", ParameterDirection.Input, Me._line.Substring(0, 12).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@titolo", ParameterDirection.Input, Me._line.Substring(30, 20), SqlDbType.NVarChar)
                AddParameter(pCmd, "@sottotitolo", ParameterDirection.Input, Me._line.Substring(50, 20), SqlDbType.NVarChar)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Stores the pairing of _codArticolo with the inforete code and the run date.
    ''' </summary>
    Private Sub InsertIntoAnaarticoliRalretor(ByRef pCmd As SqlCommand)
        Try
            ' Funzione che inserisce o aggiorna la tabella ANAARTICOLI_RALRETOR.
            With pCmd
                .Parameters.Clear()
                .CommandText = "SP_INSERT_ANAARTICOLI_RALRETOR"
                .CommandType = CommandType.StoredProcedure

                ' NChar of size 16, as for every other use of the article code.
                AddParameter(pCmd, "@codarticolo", ParameterDirection.Input, Me._codArticolo, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codinforete", ParameterDirection.Input, Me._line.Substring(0, 12).Trim, SqlDbType.NVarChar)
                AddParameter(pCmd, "@datatultimoaggiornamento", ParameterDirection.Input, Me._dataAggiornamento, SqlDbType.SmallDateTime)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub InsertIntoAnaarticoli( _
    ByVal pCmd As SqlCommand, _
        ByVal codInforete As String, _
        ByVal titolo As String, _
        ByVal sottoTitolo As String, _
        ByVal prezzo_acq As Decimal, _
        ByVal prezzo As Decimal, _
        ByVal giacenza As String, _
        ByRef errCode As Short _
     )
        Dim param As SqlParameter

        Try
            ' Funzione che inserisce la tabella ANAARTICOLI
            With pCmd
                ' Parameters are not cleared here; the command comes in empty because
                ' CheckIsNotPresent cleared it.
                .CommandText = "SP_INSERT_ARTICOLI_BY_RALRETOR"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@key", ParameterDirection.Input, Me._key, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@keyaz", ParameterDirection.Input, Me._keyaz, SqlDbType.NChar, 3)
                ' The value read by GetProgIdForCodeAnaarticoli just before;
                ' IncrementaContatoreArticoli then sends the same number as @count.
                AddParameter(pCmd, "@progid", ParameterDirection.Input, Me._iCountAnaarticoli, SqlDbType.Int)
                AddParameter(pCmd, "@inpromozione", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(pCmd, "@inconfezione", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(pCmd, "@utente", ParameterDirection.Input, Me._utente, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codazienda", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                AddParameter(pCmd, "@dataultimoaggiornamento", ParameterDirection.Input, Me._dataAggiornamento, SqlDbType.SmallDateTime)
                AddParameter(pCmd, "@denominazione", ParameterDirection.Input, titolo, SqlDbType.NVarChar)
                AddParameter(pCmd, "@destouch", ParameterDirection.Input, titolo, SqlDbType.NVarChar)
                AddParameter(pCmd, "@codmarca", ParameterDirection.Input, Me._codicemarca, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codfornitore", ParameterDirection.Input, Me._codicefornitore, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codartfornitore", ParameterDirection.Input, codInforete, SqlDbType.NVarChar)
                AddParameter(pCmd, "@image", ParameterDirection.Input, "", SqlDbType.NVarChar)
                AddParameter(pCmd, "@formato", ParameterDirection.Input, 0, SqlDbType.Int)
                AddParameter(pCmd, "@dazio", ParameterDirection.Input, 0.0, SqlDbType.Float)
                AddParameter(pCmd, "@permanenza", ParameterDirection.Input, 0, SqlDbType.Int)
                AddParameter(pCmd, "@peso", ParameterDirection.Input, 0.0, SqlDbType.Float)
                AddParameter(pCmd, "@annotazioni", ParameterDirection.Input, "", SqlDbType.NVarChar)
                AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(pCmd, "@modeacquisto", ParameterDirection.Input, "PEZZI", SqlDbType.NVarChar, 5)
                AddParameter(pCmd, "@modevendita", ParameterDirection.Input, "PEZZI", SqlDbType.NVarChar, 5)
                AddParameter(pCmd, "@udmriordino", ParameterDirection.Input, "PEZZI", SqlDbType.NVarChar, 5)
                AddParameter(pCmd, "@codcategoria", ParameterDirection.Input, Me._codicecategoria, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codgruppo", ParameterDirection.Input, Me._codicegruppo, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@prezzoacquisto", ParameterDirection.Input, prezzo_acq, SqlDbType.Float)
                AddParameter(pCmd, "@prezzovendita", ParameterDirection.Input, prezzo, SqlDbType.Float)
                AddParameter(pCmd, "@barcode", ParameterDirection.Input, "", SqlDbType.NVarChar)
                ' Double.Parse of the stock column: "0000007" gives 7; a blank or non-numeric
                ' field throws before the insert runs.
                AddParameter(pCmd, "@qtaSingoli", ParameterDirection.Input, Double.Parse(giacenza), SqlDbType.Float)
                AddParameter(pCmd, "@venditaLibera", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(pCmd, "@livelloGiacenza", ParameterDirection.Input, 0.0, SqlDbType.Float)
                AddParameter(pCmd, "@nConfDaScartare", ParameterDirection.Input, 0.0, SqlDbType.Float)
                AddParameter(pCmd, "@isralretor", ParameterDirection.Input, True, SqlDbType.Bit, 1)

                ' As an NChar(16) output, a shorter article code comes back padded with spaces to
                ' 16 characters.
                param = AddParameter(pCmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                ' An affected count of 0 or less, including -1 when row counting is off, counts as
                ' a failed insert and aborts the file.
                If .ExecuteNonQuery > 0 Then
                    ' The new article code from @code becomes _codArticolo, which
                    ' InsertIntoAnaarticoliRalretor and the later steps read. This insert must
                    ' therefore come before them.
                    Me._codArticolo = param.Value.ToString
                    ' IncrementaContatoreArticoli clears the parameters and reuses pCmd, which is
                    ' still set to StoredProcedure from this insert.
                    Me.IncrementaContatoreArticoli(pCmd, errCode)
                Else
                    Throw New Exception("Inserimento Articolo Catalogo non riuscito")
                End If
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' Controlla se in archivio è già presente o meno l'articolo da inserire.
    ' Ritorno:
    ' True: non è presente
    ' False: è già presente.
    Private Function CheckIsNotPresent(ByRef pCmd As SqlCommand, ByVal values As RicercaIsNotPresent, ByRef errCode As Short) As Boolean
        Dim param As SqlParameter = Nothing
        Dim output As Boolean = False

        Try
            ' Parameters are cleared before and after, so the command leaves this method empty for
            ' the helpers that add to it without clearing.
            pCmd.Parameters.Clear()
            OttieniProcedura(pCmd, values)
            pCmd.CommandType = CommandType.StoredProcedure
            ' BIT output with size 1; its starting value False is replaced by whatever the
            ' procedure sets.
            param = AddParameter(pCmd, "@isNotPresent", ParameterDirection.Output, False, SqlDbType.Bit, 1)

            ' Avvio il comando.
            pCmd.ExecuteNonQuery()

            ' DBNull means the procedure did not set the flag; the line then throws and the whole
            ' file is rolled back.
            If Not param.Value.GetType.ToString.Equals("System.DBNull") Then
                ' The flag arrives as a Boolean whose text, "True" or "False", Boolean.Parse reads
                ' back.
                output = Boolean.Parse(param.Value.ToString)
            Else
                Throw New Exception("Verifica Codice Inforete Fallita")
            End If

            pCmd.Parameters.Clear()

            Return output
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    Public Shared Function AddParameter( _
    ByVal pCmd As SqlCommand, _
        ByVal pName As String, _
        ByVal pDirection As ParameterDirection, _
        ByVal pValue As Object, _
        ByVal pType As SqlDbType, _
        Optional ByVal pLength As Integer = 0 _
    ) As SqlParameter
        Dim sqlParam As New SqlParameter()

        With sqlParam
            .ParameterName = pName
            .SqlDbType = pType
            ' With pLength left at 0, SqlClient infers the size of an input value; output string
            ' parameters need a real size, so the callers always pass a length for NChar outputs.
            .Size = pLength
            .Direction = pDirection
            .Value = pValue
        End With
        pCmd.Parameters.Add(sqlParam)

        ' Torno il parametro nel caso ci serve.
        Return sqlParam
    End Function

    Private Sub OttieniProcedura(ByRef pCmd As SqlCommand, ByVal values As RicercaIsNotPresent)

        Try

            With pCmd
                Select Case values
                    Case RicercaIsNotPresent.Inforete
                        .CommandText = "SP_CHECK_CODEINFORETE_IS_NOT_PRESENT_FOR_RALRETOR"
                        ' Reads _codiceInforete, which WriteOnDatabase and UpdateOnDatabase set
                        ' from the current line before calling CheckIsNotPresent.
                        AddParameter(pCmd, "@codeinforete", ParameterDirection.Input, Me._codiceInforete, SqlDbType.NChar, 12)
                End Select
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' Restituisce il codice articolo a partire da una data riga nel file CATALOGO.DAT
    Private Function GetCodArticoloByCodInforete(ByVal pCmd As SqlCommand, _
    ByVal codiceInforete As String, ByRef errCode As Short) As String

        Dim codArticolo As String = ""
        Dim sqlParam As SqlParameter = Nothing

        Try
            With pCmd
                ' Parameters are not cleared here; it runs right after CheckIsNotPresent, which
                ' leaves the command empty.
                .CommandText = "SP_GET_CODARTICOLO_BY_CODINFORETE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@codInforete", ParameterDirection.Input, codiceInforete, SqlDbType.NChar, 12)
                ' Output seeded with an empty string and given size 16 so the returned code fits.
                sqlParam = AddParameter(pCmd, "@codArticolo", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                .ExecuteNonQuery()
            End With

            If Not sqlParam.Value.GetType.ToString.Equals("System.DBNull") Then
                codArticolo = sqlParam.Value.ToString
            Else
                Throw New Exception("Codice Articolo Nullo")
            End If

            Return codArticolo
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Sub GetProgIdForCodeAnaarticoli( _
    ByRef pConn As SqlConnection, _
        ByVal trans As SqlTransaction, _
        ByRef errCode As Short _
     )
        ' Uses its own command on the shared connection, enlisted in the same transaction, so the
        ' read sees rows inserted earlier in the same file.
        Dim sqlCmd As SqlCommand = pConn.CreateCommand
        Dim sqlParam As New SqlParameter

        Try
            With sqlCmd
                .Transaction = trans
                .CommandText = "SP_SELECT_PROGID_ARTICOLI"
                .CommandType = CommandType.StoredProcedure

                sqlParam = AddParameter(sqlCmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int)
                .ExecuteNonQuery()
            End With

            If Not sqlParam.Value.GetType.ToString.Equals("System.DBNull") Then
                ' Used as returned, without the -1 applied to the sales id.
                Me._iCountAnaarticoli = Int32.Parse(sqlParam.Value.ToString)
            Else
                Throw New Exception("progressivo id nullo")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' Permette di aggiornare il contatore degli articoli inseriti.
    Private Sub IncrementaContatoreArticoli(ByVal pCmd As SqlCommand, ByRef errCode As Short)

        Try
            With pCmd
                ' CommandType is not set here; it stays StoredProcedure from
                ' InsertIntoAnaarticoli, the only caller.
                .Parameters.Clear()
                .CommandText = "SP_INSERT_CONTATOREARTICOLI"
                AddParameter(pCmd, "@count", ParameterDirection.Input, Me._iCountAnaarticoli, SqlDbType.Int)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#End Region

End Class
