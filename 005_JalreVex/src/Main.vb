Option Compare Text

Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports System.Text

''' <summary>
''' Borderless form that only hosts the timer. The work runs on the UI thread on each Tick, every
''' 120000 ms (2 minutes), and only after the settings have loaded.
''' </summary>
Public Class Main

    Public Sub New()
        MyBase.New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Try
            ' The settings must be read before the timer is enabled. If they cannot be read, the
            ' error is logged and the process ends, so the timer never starts.
            get_parametri_impostazioni_xml()
        Catch ex As Exception
            Dim msgErr As New StringBuilder("")
            msgErr.Append("TIPO D'ECCEZIONE  :      ").Append(ex.GetType.Name).Append(vbCrLf)
            msgErr.Append("MESSAGGIO D'ERRORE:      ").Append(ex.Message).Append(vbCrLf)
            msgErr.Append("ROUTINE IN ERRORE :      ").Append(ex.StackTrace).Append(vbCrLf)
            msgErr.Append("IL                :      ").Append(DateTime.Now.ToString()).Append(vbCrLf)
            LogEvent(msgErr.ToString(), System.Diagnostics.EventLogEntryType.Error)
            ' End stops the process at once, so nothing after this line and no form closing code
            ' runs.
            Application.[Exit]()
            End
        End Try
        ' This is reached only when the settings loaded without an exception.
        tmr_controllo.Enabled = True

    End Sub

#Region "Variabili Private"
    ''' <summary>
    ''' Guard flag: 1 while an export is running, so a Tick that arrives during the export skips the
    ''' work instead of starting it again.
    ''' </summary>
    Private _controllo_timer As Integer = 0
    Private _oggi As Date = Nothing
    ''' <summary>
    ''' Counts consecutive deleteFile attempts. It is shared by all files and reset after a
    ''' successful delete or on reaching 350.
    ''' </summary>
    Private _nPassaggi As Integer = 0
#End Region

    Private Sub tmr_controllo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_controllo.Tick
        Try
            ' Set on every Tick so the form stays hidden even if something shows it.
            Me.Visible = False
            If _controllo_timer = 0 Then
                _controllo_timer = 1
                esportazione_dati()
                ' If esportazione_dati throws, the flag stays at 1. The catch below ends the
                ' process, so the flag never blocks a later Tick.
                _controllo_timer = 0
            End If

        Catch ex As System.Exception
            Dim msgErr As New StringBuilder("")
            msgErr.Append("TIPO D'ECCEZIONE  :      ").Append(ex.GetType.Name).Append(vbCrLf)
            msgErr.Append("MESSAGGIO D'ERRORE:      ").Append(ex.Message).Append(vbCrLf)
            msgErr.Append("ROUTINE IN ERRORE :      ").Append(ex.StackTrace).Append(vbCrLf)
            msgErr.Append("IL                :      ").Append(DateTime.Now.ToString()).Append(vbCrLf)
            LogEvent(msgErr.ToString(), System.Diagnostics.EventLogEntryType.Error)
            Application.[Exit]()
            End
        End Try
    End Sub

#Region "Esportazione Dati Caltavia"
    '''<summary>
    ''' Routine del timer. Il file dati della settimana chiusa (da lunedì a domenica) si crea una
    ''' volta per settimana, al primo giro da lunedì a giovedì; le settimane rimaste indietro
    ''' dall'ultimo file creato si recuperano una per una. Poi si inviano i file in attesa.
    ''' </summary>
    Private Sub esportazione_dati()
        _oggi = DateTime.Today
        ' La tabella di controllo conosce solo i giorni da lunedì a giovedì della settimana.
        If _oggi.DayOfWeek >= DayOfWeek.Monday AndAlso _oggi.DayOfWeek <= DayOfWeek.Thursday Then
            ' 0: il file di questa settimana è già stato creato?
            If Controllo_tabella_controllo(0, _oggi) = 0 Then
                set_impostazioni_xml(True)
                Dim lunedi As DateTime = _oggi.AddDays(DayOfWeek.Monday - _oggi.DayOfWeek)
                Dim datainizio As DateTime = lunedi.AddDays(-7)
                ' Nessun file creato finora: la procedura restituisce il 1900.
                Dim ultimaData As DateTime = returnUltimaDataCreazioneFile()
                If ultimaData.Year > 1900 AndAlso ultimaData.AddDays(1) < datainizio Then datainizio = ultimaData.AddDays(1)
                Do While datainizio < lunedi
                    creazione_file_dati(datainizio, datainizio.AddDays(6))
                    datainizio = datainizio.AddDays(7)
                Loop
                ' 1: registra i file creati, fino alla domenica prima di questo lunedì.
                Controllo_tabella_controllo(1, _oggi)
                set_impostazioni_xml(False)
            End If
        End If
        trasmissione_dati()
    End Sub
#End Region

#Region "Creazione File Dati Caltavia"

    '''<summary>
    ''' Permette di Creare il file dati da inviare via FTP
    '''</summary>
    Private Sub creazione_file_dati(ByVal datainizio As DateTime, ByVal datafine As DateTime)
        Dim sp_ExportDati As SqlCommand = Nothing
        Dim NomeProdotto As String = ""
        Dim filewrite As StreamWriter = Nothing
        Dim nome_file_dati As String = ""
        Dim sqlProvider As SqlConnection = New SqlConnection()
        Dim ds_Dati As DataTable = New DataTable("TABELLA_CALTAVIA")
        Dim sqlDAT_dati As SqlDataAdapter = Nothing
        Dim n_giorni_apertura As SqlParameter = Nothing
        Dim datainizio_out As SqlParameter = Nothing
        Dim datafine_out As SqlParameter = Nothing
        Dim debugwriter As StreamWriter = Nothing
        Try

            With sqlProvider
                .ConnectionString = GetStringaConnessione()
                .Open()
            End With

            sp_ExportDati = sqlProvider.CreateCommand

            With sp_ExportDati
                .CommandText = "SP_CALTAVIA_SELEZIONE_DATI"
                .CommandType = CommandType.StoredProcedure
                ' 0 means no command timeout: the call waits as long as the procedure runs.
                .CommandTimeout = 0

                .Parameters.Clear()
                .Parameters.Add(AddParameter("@keyaz", _
                                         ParameterDirection.Input, _
                                         _codice_azienda, _
                                         SqlDbType.NChar, 3))
                .Parameters.Add(AddParameter("@datainizio", _
                                             ParameterDirection.Input, _
                                             datainizio, _
                                             SqlDbType.SmallDateTime, 0))

                .Parameters.Add(AddParameter("@datafine", _
                                             ParameterDirection.Input, _
                                             datafine, _
                                             SqlDbType.SmallDateTime, 0))

                n_giorni_apertura = .Parameters.Add(AddParameter("@n_giorni_apertura", _
                                             ParameterDirection.Output, _
                                             0, _
                                             SqlDbType.Int, 0))

                datainizio_out = .Parameters.Add(AddParameter("@datainizio_out", _
                                         ParameterDirection.Output, _
                                         "", _
                                         SqlDbType.SmallDateTime, 0))

                datafine_out = .Parameters.Add(AddParameter("@datafine_out", _
                                         ParameterDirection.Output, _
                                         "", _
                                         SqlDbType.SmallDateTime, 0))
            End With

            If ds_Dati.Rows.Count > 0 Then
                ds_Dati.Rows.Clear()
            End If

            sqlDAT_dati = New SqlDataAdapter(sp_ExportDati)
            ' Fill closes its reader before returning, so the output parameters hold their values
            ' from here on.
            sqlDAT_dati.Fill(ds_Dati)

            ' Week of the start date. It is used both in the file name and in the "no data" log
            ' line.
            Dim NumeroSetI As Integer = WeekNumber(datainizio)

            If ds_Dati.Rows.Count > 0 Then
                ' A week 1 can start in late December, so its year is taken from the end date.
                ' Otherwise the name would carry the previous year.
                If NumeroSetI = 1 Then
                    nome_file_dati = "NEWTGS_" + Format(DatePart(DateInterval.Year, datafine, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1), "0000") + Format(NumeroSetI, "000") + "_" + "001" + UniformaStringaZeri(_codice_shop, 7, False) + ".txt"
                Else
                    nome_file_dati = "NEWTGS_" + Format(DatePart(DateInterval.Year, datainizio, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1), "0000") + Format(NumeroSetI, "000") + "_" + "001" + UniformaStringaZeri(_codice_shop, 7, False) + ".txt"
                End If
                If File.Exists(_percorso_file_dati + nome_file_dati) Then
                    File.Delete(_percorso_file_dati + nome_file_dati)
                End If

                ' ASCII turns each non-ASCII character into '?', so one character is always one
                ' byte and the fixed widths hold in bytes.
                filewrite = New StreamWriter(_percorso_file_dati + nome_file_dati, False, System.Text.Encoding.ASCII)

                Using filewrite
                    ' Header record "1": open days as returned, then start and end dates as
                    ' ddMMyyyy, then "001" and the shop code at width 7. The dates are read
                    ' late-bound, so both output dates must hold a date whenever rows come back.
                    filewrite.WriteLine("1" & n_giorni_apertura.Value & Format(datainizio_out.Value.DAY, "00") & Format(datainizio_out.Value.MONTH, "00") & Format(datainizio_out.Value.YEAR, "0000") & Format(datafine_out.Value.DAY, "00") & Format(datafine_out.Value.MONTH, "00") & Format(datafine_out.Value.YEAR, "0000") & "001" & UniformaStringaZeri(_codice_shop, 7, False))
                    For Each row As DataRow In ds_Dati.Rows
                        ' Keeps the last CODICE read, so the catch below can name the row being
                        ' processed when a failure occurs.
                        If _debugArticolo = "true" Then
                            NomeProdotto = row("CODICE")
                        End If
                        ' Detail record "2". The widths passed here sum to 181 characters with the
                        ' leading "2", and the field order is the record layout. Money and
                        ' fractional quantities are multiplied by 100, so 12.5 becomes 1250 before
                        ' padding to its width. A 1900 order date is written as eight zeros. IIf
                        ' evaluates both branches, so the Format calls run for every row.
                        filewrite.WriteLine("2" + UniformaStringa(row("CODICE"), 16, True) + UniformaStringaZeri(row("EAN").trim, 13, False) + UniformaStringa(row("DESCRIZIONE").Trim, 50, True) + UniformaStringaZeri(Double.Parse(row("QTA_VENDUTA") * 100), 9, False) + _
                                UniformaStringaZeri(Double.Parse(row("VALORE_VENDITA") * 100), 10, False) + UniformaStringaZeri(Integer.Parse(row("QTA_VENDING")), 5, False) + UniformaStringaZeri(Integer.Parse(row("QTA_CONF_VENDUTE")), 4, False) + UniformaStringaZeri(Integer.Parse(row("QTA_IN_CONF_DEFAULT")), 2, False) + UniformaStringaZeri(Double.Parse(row("PREZZO_VENDITA") * 100), 5, False) + _
                                UniformaStringaZeri(Double.Parse(row("GIACENZA_ARTICOLI") * 100), 8, False) + UniformaStringaZeri(Integer.Parse(row("GIACENZA_CONFEZIONI")), 5, False) + UniformaStringa(IIf(row("DATA_ULTIMO_ORDINE").YEAR = 1900, "00000000", Format(row("DATA_ULTIMO_ORDINE").DAY, "00") + Format(row("DATA_ULTIMO_ORDINE").MONTH, "00") + Format(row("DATA_ULTIMO_ORDINE").YEAR, "0000")), 8, True) + UniformaStringaZeri(Integer.Parse(row("NUMERO_ORDINI")), 1, False) + UniformaStringaZeri(Integer.Parse(row("QTA_PATENTINI")), 7, False) + UniformaStringaZeri(Double.Parse(row("QTA_EVASA") * 100), 7, False) + UniformaStringa((row("CATEGORIA")).Trim, 30, True))
                    Next
                    filewrite.Close()
                    filewrite.Dispose()
                    filewrite = Nothing
                End Using
            Else
                '' Inserito per registrare nel file di Log che non sono stati Trovati dati da trasferire
                '' per la settimana presa in considerazioni altrimenti l'ultima data di settimana
                '' non verrà modificata e non legati gli archivi di riferimento al programma Decanter
                Dim msgInfo As New StringBuilder("")
                msgInfo.Append("Nessun Dato da Estrapolare x la settimana n°  " & NumeroSetI & "  dell'Anno: " + Format(DatePart(DateInterval.Year, datainizio, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1), "0000"))
                LogEvent(msgInfo.ToString(), System.Diagnostics.EventLogEntryType.Information)
            End If

        Catch ex As Exception
            ' With article debugging on, the CODICE of the failing row is written to a file before
            ' the exception goes on.
            If _debugArticolo = "true" Then
                debugwriter = New StreamWriter("c:\caltaviaDebug.txt")
                debugwriter.WriteLine("Controllare nel db il prodotto con Cod Art Fornitore = " & NomeProdotto)
                debugwriter.Close()
                debugwriter.Dispose()
                debugwriter = Nothing
            End If
            ' Any export failure reaches the timer handler, which logs it and ends the process.
            Throw ex
        Finally

            ' The connection is closed on success, on the empty path and on failure.
            If Not IsNothing(sqlProvider) AndAlso sqlProvider.State = ConnectionState.Open Then
                sqlProvider.Close()
            End If
            GC.Collect()
            GC.WaitForPendingFinalizers()

        End Try
    End Sub
#End Region

#Region "Gestione Data Creazione File Dati Caltavia"
    '''<summary>
    ''' Permette di controllare la tabella di controllo
    ''' per la settimana della data indicata
    ''' </summary>
    ''' <param name="tipooperazione">'Se impostato a 0 il is la data inizio
    ''' Se impostato a 1 il is la data fine del file dati.
    ''' Se impostato a 2 il is la data inserita alla copertura dell'ultima riga selezionata  </param>
    ''' <param name="oggi">Data attuale dell'elaborazione</param>
    ''' <returns>Integer</returns>
    Private Function Controllo_tabella_controllo(ByVal tipooperazione As Integer, ByVal oggi As DateTime) As Integer
        Dim risultato As Integer = 0
        Dim sqlProvider As SqlConnection = New SqlConnection()
        Try
            Dim sp_TabellaControllo As SqlCommand
            Dim risultatoControllo As SqlParameter
            Dim lunedi_A As DateTime
            Dim martedi_A As DateTime
            Dim mercoledi_A As DateTime
            Dim giovedi_A As DateTime

            lunedi_A = Nothing
            martedi_A = Nothing
            mercoledi_A = Nothing
            giovedi_A = Nothing
            ' Builds Monday to Thursday of the week containing oggi. For example, a Wednesday
            ' gives Monday = oggi - 2 and Thursday = oggi + 1. On Friday to Sunday no case
            ' matches, and all four keep the DateTime default.
            Select Case oggi.DayOfWeek
                Case DayOfWeek.Monday
                    lunedi_A = oggi
                    martedi_A = oggi.AddDays(1)
                    mercoledi_A = oggi.AddDays(2)
                    giovedi_A = oggi.AddDays(3)
                    Exit Select
                Case DayOfWeek.Tuesday
                    lunedi_A = oggi.AddDays(-1)
                    martedi_A = oggi
                    mercoledi_A = oggi.AddDays(1)
                    giovedi_A = oggi.AddDays(2)
                    Exit Select
                Case DayOfWeek.Wednesday
                    lunedi_A = oggi.AddDays(-2)
                    martedi_A = oggi.AddDays(-1)
                    mercoledi_A = oggi
                    giovedi_A = oggi.AddDays(1)
                    Exit Select
                Case DayOfWeek.Thursday
                    lunedi_A = oggi.AddDays(-3)
                    martedi_A = oggi.AddDays(-2)
                    mercoledi_A = oggi.AddDays(-1)
                    giovedi_A = oggi
                    Exit Select
            End Select
            sp_TabellaControllo = Nothing

            With sqlProvider
                .ConnectionString = GetStringaConnessione()
                .Open()
            End With

            sp_TabellaControllo = sqlProvider.CreateCommand
            risultatoControllo = Nothing
            With sp_TabellaControllo
                .CommandText = "SP_CALTAVIA_CONTROLLO_TABELLA_CONTROLLO"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Clear()
                .Parameters.Add(AddParameter("@tipo", _
                                         ParameterDirection.Input, _
                                         tipooperazione, _
                                         SqlDbType.Int, 0))

                .Parameters.Add(AddParameter("@oggi", _
                                             ParameterDirection.Input, _
                                             oggi, _
                                             SqlDbType.SmallDateTime, 0))

                .Parameters.Add(AddParameter("@lunedi", _
                                             ParameterDirection.Input, _
                                             lunedi_A, _
                                             SqlDbType.SmallDateTime, 0))

                .Parameters.Add(AddParameter("@martedi", _
                                             ParameterDirection.Input, _
                                             martedi_A, _
                                             SqlDbType.SmallDateTime, 0))

                .Parameters.Add(AddParameter("@mercoledi", _
                                             ParameterDirection.Input, _
                                             mercoledi_A, _
                                             SqlDbType.SmallDateTime, 0))
                .Parameters.Add(AddParameter("@giovedi", _
                                             ParameterDirection.Input, _
                                             giovedi_A, _
                                             SqlDbType.SmallDateTime, 0))

                risultatoControllo = .Parameters.Add(AddParameter("@risultato", _
                                         ParameterDirection.Output, _
                                         0, _
                                         SqlDbType.Int, 0))
                .ExecuteNonQuery()
            End With
            ' The procedure must set @risultato, because CInt is applied to the output value as it
            ' comes back.
            risultato = CInt(risultatoControllo.Value)
        Catch ex As Exception
            Throw ex
        Finally

            If Not IsNothing(sqlProvider) AndAlso sqlProvider.State = ConnectionState.Open Then
                sqlProvider.Close()
            End If

        End Try
        Return risultato
    End Function
    '''<summary>
    ''' Permette di estrapolare l'ultima data di elaborazione
    ''' dei dati se presente altrimenti restituisce
    ''' DateTimeNothing
    ''' </summary>
    ''' <returns>Date</returns>
    Private Function returnUltimaDataCreazioneFile() As DateTime
        Dim sp_TabellaControllo As SqlCommand = Nothing
        Dim risultato As DateTime = Nothing
        Dim sqlProvider As SqlConnection = New SqlConnection()
        Try
            With sqlProvider
                .ConnectionString = GetStringaConnessione()
                .Open()
            End With

            sp_TabellaControllo = sqlProvider.CreateCommand
            Dim risultatoControllo As SqlParameter = Nothing
            With sp_TabellaControllo
                .CommandText = "SP_CALTAVIA_SELECT_ULTIMA_DATA_TABELLA_CONTROLLO"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Clear()

                risultatoControllo = .Parameters.Add(AddParameter("@risultato", _
                                         ParameterDirection.Output, _
                                         "", _
                                         SqlDbType.SmallDateTime, 0))
                .ExecuteNonQuery()
            End With
            risultato = risultatoControllo.Value

        Catch ex As Exception
            Throw ex
        Finally

            If Not IsNothing(sqlProvider) AndAlso sqlProvider.State = ConnectionState.Open Then
                sqlProvider.Close()
            End If

        End Try
        Return risultato
    End Function
#End Region

#Region "Funzioni Generiche"
    '''<summary>
    ''' Permette di ricavare il Num di Settima data una data 
    ''' specifica
    ''' </summary>
    ''' <param name="InDate">Data specifica</param>
    ''' <returns>Integer</returns>
    Public Function WeekNumber(ByVal InDate As DateTime) As Integer
        Try
            Dim lngDays As Integer
            Dim lngFDoFY As Integer
            Dim lngFDoNY As Integer
            Dim intStartWDay As Integer
            Dim intEndWDay As Integer

            'working here with number of the day from beginning of year
            lngDays = Days(InDate)
            'get First day of the year and last day of the year
            lngFDoFY = Weekday(DateSerial(Year(InDate), 1, 1), FirstDayOfWeek.Sunday) - 1
            lngFDoNY = Weekday(DateSerial(Year(InDate), 12, 31), FirstDayOfWeek.Sunday) - 1
            ' Equals 8 minus the weekday of 1 January (Sunday = 0), so a year starting on Monday
            ' gives 7.
            intStartWDay = 7 - (lngFDoFY - 1)
            intEndWDay = 7 - (lngFDoNY - 1)

            Dim blnLastNext As Boolean = False

            'if first day of the year is a THURSDAY then first day
            'of the year is also a first day of week one.
            'if last day of the year is a THURSDAY then last day
            'of the year is also a first day of week one (of next year).
            If lngFDoFY = 4 Or lngFDoNY = 4 Then
                blnLastNext = True
            Else
                blnLastNext = False
            End If

            'make a calculation
            Dim intWeek As Integer = CInt((lngDays - intStartWDay - 4) / 7)

            ' Worked example for a year starting on Monday. On 1 January, lngDays = 1 and intWeek
            ' = CInt((1 - 7 - 4) / 7) = CInt(-1.43) = -1, giving week 1. On 8 January, CInt(-3 /
            ' 7) = 0, giving week 2. CInt rounds to nearest, half to even, and the result depends
            ' on that.
            If intStartWDay >= 4 Then
                WeekNumber = intWeek + 2
            Else
                WeekNumber = intWeek + 1
            End If
            'correction if last year exactly 52 weeks
            If Not (WeekNumber > 52 And blnLastNext = False) Then
                'Here everything is fine (really 52 weeks)
            Else 'Here everything is false (really 53 weeks)
                WeekNumber = 1
            End If

            'we are at a last week of a year or at the first week of next year
            'find out the right week by recursion (and by the way solve a case
            'when the year has 53 weeks)
            If WeekNumber = 0 Then
                ' Week 0 belongs to the last week of the previous year, so the result is the week
                ' number of 31 December of that year.
                WeekNumber = WeekNumber(DateSerial(Year(InDate) - 1, 12, 31))
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    'Returns the number of days betwen
    'beginning of year and day passed in parameter
    '''<summary>
    ''' Permette di estrapolare i giorni di un Anno data una data 
    ''' specifica.
    ''' Restituisce un Integer
    ''' </summary>
    ''' <param name="DayNo">Data di Riferimento</param>
    ''' <returns>Integer</returns>
    Public Function Days(ByVal DayNo As DateTime) As Integer
        Try
            ' Day 0 of January is 31 December of the previous year, so 1 January gives 1 and 31
            ' December gives 365 or 366.
            Return CInt(DateDiff(DateInterval.Day, DateSerial(Year(DayNo), 1, 0), DayNo, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

#Region "Funzioni Invio Dati Caltavia"
    ''' <summary>
    ''' Permette di invivare tutti i file dati Presenti alla cartella ftp 
    ''' e invierà anche il relativo flag status.Inoltre elimina i file
    ''' inviati dalla cartella locale 
    ''' </summary>
    Private Sub trasmissione_dati()
        Dim array_filedati() As String = Nothing
        Dim Nomefiledati As String
        Try
            If Directory.Exists(_percorso_file_dati) Then
                If Directory.GetFiles(_percorso_file_dati).Length > 0 Then
                    array_filedati = Directory.GetFiles(_percorso_file_dati, "*.txt")
                    If array_filedati.Length > 0 Then
                        For Each Nomefiledati In array_filedati
                            ' StartsWith is a method call, so it is case-sensitive regardless of
                            ' Option Compare Text.
                            If Path.GetFileName(Nomefiledati).StartsWith("NEWTGS") Then
                                Dim sender As New System.Net.NetworkInformation.Ping
                                Dim reply As System.Net.NetworkInformation.PingReply
                                ' If the test host does not answer, no send is attempted and the
                                ' file stays for a later Tick. If Send throws, the loop stops for
                                ' the remaining files as well.
                                reply = sender.Send(_ipTest)

                                If reply.Status = System.Net.NetworkInformation.IPStatus.Success Then
                                    ' Fallback order is FTP, then HTTP, then e-mail. The first two
                                    ' delete the local file themselves on success. After the
                                    ' e-mail, the file is deleted here.
                                    If Not ftp_upload(Path.GetFileName(Nomefiledati)) Then
                                        If Not UploadFileThrowPhp(_paginaPHP, _percorso_file_dati + Path.GetFileName(Nomefiledati)) Then
                                            ' Characters 12-13 of the name are the last two digits
                                            ' of the three-digit week. NEWTGS_YYYY045_... gives
                                            ' 45.
                                            If SpedisciEmail(CInt(Path.GetFileName(Nomefiledati).Substring(12, 2)), Path.GetFileName(Nomefiledati)) Then
                                                deleteFile(Path.GetFileName(Nomefiledati))
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            End If

        Catch ex As Exception
            ' Without the debug flag, send errors are dropped silently. The file stays in place
            ' and is tried again on the next Tick.
            If _debugInvio = "true" Then
                Dim msgErr As New StringBuilder("")
                msgErr.Append("TIPO D'ECCEZIONE  :      ").Append(ex.GetType.Name).Append(vbCrLf)
                msgErr.Append("MESSAGGIO D'ERRORE:      ").Append(ex.Message).Append(vbCrLf)
                msgErr.Append("ROUTINE IN ERRORE :      ").Append(ex.StackTrace).Append(vbCrLf)
                msgErr.Append("IL                :      ").Append(DateTime.Now.ToString()).Append(vbCrLf)
                LogEvent(msgErr.ToString(), System.Diagnostics.EventLogEntryType.Error)
            End If
        Finally
            array_filedati = Nothing

            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Try

    End Sub
    '''<summary>
    ''' Permette di spedire il file dall'ftp del cliente 
    ''' verso l'ftp di destinazione
    ''' </summary>
    ''' <param name="nomeFileDati">Nome file dati</param>
    Private Function ftp_upload(ByVal nomeFileDati As String) As Boolean
        Dim result As Boolean = False
        Try
            Dim fc As Utilities.FTP.FTPclient = New Utilities.FTP.FTPclient(_ftp_belneza, _ftp_uid_belneza, _ftp_pwd_belneza)
            fc.Upload(_percorso_file_dati + nomeFileDati, _cartella_belneza + nomeFileDati)
            ' Set before the local delete, so a failing delete still reports the upload as done.
            result = True
            If File.Exists(_percorso_file_dati + nomeFileDati) Then
                File.Delete(_percorso_file_dati + nomeFileDati)
            End If

        Catch ex As Exception
            If _debugInvio = "true" Then
                Dim msgErr As New StringBuilder("")
                msgErr.Append("TIPO D'ECCEZIONE  :      ").Append(ex.GetType.Name).Append(vbCrLf)
                msgErr.Append("MESSAGGIO D'ERRORE:      ").Append(ex.Message).Append(vbCrLf)
                msgErr.Append("ROUTINE IN ERRORE :      ").Append(ex.StackTrace).Append(vbCrLf)
                msgErr.Append("IL                :      ").Append(DateTime.Now.ToString()).Append(vbCrLf)
                LogEvent(msgErr.ToString(), System.Diagnostics.EventLogEntryType.Error)
            End If

        End Try
        Return result
    End Function
    '''<summary>
    ''' Permette di inviare il file dati verso la pagina
    ''' Php impostata nella tabella impostazioni generale.
    ''' Se la risposta alla trasmissione delle dati secondo 
    ''' la pagina Php sarà OK allora funzione restituirà True
    ''' altrimenti restituirà False
    ''' </summary>
    ''' <param name="targetphp">Indirizzo della pagina Php</param>
    ''' <param name="filename">Percorso completo del file dati</param>
    Private Function UploadFileThrowPhp(ByVal targetphp As String, ByVal filename As String) As Boolean
        Dim result As Boolean = False
        Try
            Dim myWebClient As New WebClient()
            myWebClient.Headers.Add("Content-Type", "binary/octet-stream")
            Dim responseArray As Byte() = myWebClient.UploadFile(targetphp, filename)
            Dim response = Encoding.ASCII.GetString(responseArray, 0, responseArray.Length)
            ' Only the exact reply "OK" counts as success, compared case-insensitively because of
            ' Option Compare Text. Any other text, including trailing whitespace, leaves the file
            ' for the next fallback.
            If response = "OK" Then
                result = True
                If File.Exists(filename) Then
                    File.Delete(filename)
                End If
            End If
        Catch ex As Exception
            If _debugInvio = "true" Then
                Dim msgErr As New StringBuilder("")
                msgErr.Append("TIPO D'ECCEZIONE  :      ").Append(ex.GetType.Name).Append(vbCrLf)
                msgErr.Append("MESSAGGIO D'ERRORE:      ").Append(ex.Message).Append(vbCrLf)
                msgErr.Append("ROUTINE IN ERRORE :      ").Append(ex.StackTrace).Append(vbCrLf)
                msgErr.Append("IL                :      ").Append(DateTime.Now.ToString()).Append(vbCrLf)
                LogEvent(msgErr.ToString(), System.Diagnostics.EventLogEntryType.Error)
            End If

        End Try
        Return result
    End Function
    '''<summary>
    '''Permette di spedire un email al destinatario 
    '''Come allegato all'email comparirà il file dati da elaborare
    ''' </summary>
    ''' <param name="weeknum">Numero della settimana</param>
    ''' <param name="nomeFiledati">Nome file dati</param>
    Private Function SpedisciEmail(ByVal weeknum As Integer, ByVal nomeFiledati As String) As Boolean
        Dim result As Boolean = False
        Try
            ' Disposing the message also disposes its attachment. That releases the data file
            ' before deleteFile runs.
            Using message As New MailMessage

                message.From = New System.Net.Mail.MailAddress(_mittente, "BELNEZA Caltavia")
                message.To.Add(New MailAddress(_destinatario, Nothing))

                message.Subject = _oggetto + _codice_shop

                message.Body = "<html><head></head><body><FONT face=""Arial"">Settimana n: " & weeknum & "</FONT></body></html>"
                message.IsBodyHtml = True

                message.Priority = MailPriority.High

                ' Specifico il contenuto e il formato (MIME content-type)
                Dim [ctype] As New System.Net.Mime.ContentType("text/plain")
                ' Creo l'allegato e lo associo al messaggio
                message.Attachments.Add(New Attachment(_percorso_file_dati + nomeFiledati, [ctype]))

                Using smtp As New SmtpClient(_smtp)

                    smtp.Credentials = New System.Net.NetworkCredential(_credUser, _credPwd)
                    ' Timeout in milliseconds: 30 seconds.
                    smtp.Timeout = 30000
                    message.DeliveryNotificationOptions = System.Net.Mail.DeliveryNotificationOptions.OnFailure
                    smtp.Send(message)
                End Using
            End Using
            result = True
        Catch ex As Exception
            If _debugInvio = "true" Then
                Dim msgErr As New StringBuilder("")
                msgErr.Append("TIPO D'ECCEZIONE  :      ").Append(ex.GetType.Name).Append(vbCrLf)
                msgErr.Append("MESSAGGIO D'ERRORE:      ").Append(ex.Message).Append(vbCrLf)
                msgErr.Append("ROUTINE IN ERRORE :      ").Append(ex.StackTrace).Append(vbCrLf)
                msgErr.Append("IL                :      ").Append(DateTime.Now.ToString()).Append(vbCrLf)
                LogEvent(msgErr.ToString(), System.Diagnostics.EventLogEntryType.Error)
            End If
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Permette di eliminare il file dati dalla directory 
    ''' Ftp del cliente
    ''' </summary>
    ''' <param name="nomeFiledati">Nome file dati</param>
    ''' <remarks>Può essere causa di loop se il file è presente in ftp 
    ''' quindi il programma    forza la cancellazione</remarks>
    Private Sub deleteFile(ByVal nomeFiledati As String)
        Try
            ' Counts this attempt. A successful delete resets the counter.
            _nPassaggi += 1
            If File.Exists(_percorso_file_dati + nomeFiledati) Then
                File.Delete(_percorso_file_dati + nomeFiledati)
                _nPassaggi = 0
            End If
        Catch ex As System.IO.IOException
            ' After 350 consecutive IOExceptions the delete is given up and the file stays. Other
            ' exception types reach the caller.
            If _nPassaggi = 350 Then
                _nPassaggi = 0
                Exit Sub
            End If
            ' Retries at once by recursion with no pause, so the nesting can grow to 350 calls.
            deleteFile(nomeFiledati)
        End Try

    End Sub
#End Region

End Class
