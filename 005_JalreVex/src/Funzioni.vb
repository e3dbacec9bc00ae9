Option Compare Text

Module Funzioni

    Public _percorso_file_dati As String = ""
    Public _ftp_belneza As String = ""
    Public _ftp_uid_belneza As String = ""
    Public _ftp_pwd_belneza As String = ""
    Public _codice_shop As String = ""
    Public _codice_azienda As String = ""
    Public _cartella_belneza As String = ""
    Public _debugArticolo As String = ""
    Public _debugInvio As String = ""
    Public _mittente As String = ""
    Public _destinatario As String = ""
    Public _oggetto As String = ""
    Public _credUser As String = ""
    Public _credPwd As String = ""
    Public _smtp As String = ""
    Public _paginaPHP As String = ""
    Public _ipTest As String = ""

    Public Function GetStringaConnessione() As String
        Dim pwdDB As String
        Dim serverDB As String
        Dim nomeDB As String
        Dim utenteDB As String

        'recupero i parametri xml che mi occorrono
        Dim xmlImp As New Xml

        ' Settings are read again from this fixed file on every call, so edits to it take effect
        ' without restarting.
        xmlImp.HandlerXml("C:\PROGETTI_RETAIL\JalreVex\impostazioni.xml")

        With xmlImp
            serverDB = .GetValue("//serverdb/@nome")
            nomeDB = .GetValue("//serverdb/@database")
            utenteDB = .GetValue("//utentedb/@login")
            pwdDB = .GetValue("//utentedb/@password")
        End With

        ' Each value goes into the string exactly as read, with surrounding spaces already trimmed
        ' by GetValue.
        Return "SERVER=" + serverDB + ";DATABASE=" + nomeDB + ";UID=" + utenteDB + ";PWD=" + pwdDB + ";"
    End Function

    ''' <summary>
    ''' Verifica se una connessione è aperta o meno.
    ''' </summary>
    ''' <param name="ccConn">La connessione da verificare</param>
    Public Sub CheckConnection(ByRef ccConn As System.Data.SqlClient.SqlConnection)
        If Not IsNothing(ccConn) = True Then
            If ccConn.State <> ConnectionState.Open Then
                ccConn.Open()
            Else
                ccConn.Close()
                ccConn = Nothing
            End If
        Else
            Throw New Exception("La connessione passata è nulla.")
        End If
    End Sub
    ''' <summary>
    ''' Genera un sqlparameter
    ''' </summary>
    ''' <param name="nome">Nome del parametro world</param>
    ''' <param name="direzione">Direzione del parametro</param>
    ''' <param name="valore">valore del parametro</param>
    ''' <param name="tipo">Tipo sqldbtype del parametro</param>
    ''' <param name="lunghezza">Lunghezza</param>
    ''' <returns>Il sqlparameter Creato</returns>
    Public Function AddParameter(ByVal nome As String, ByVal direzione As ParameterDirection, ByVal valore As Object, ByVal tipo As SqlDbType, Optional ByVal lunghezza As Integer = 0) As SqlClient.SqlParameter
        Dim p As New SqlClient.SqlParameter
        With p
            .ParameterName = nome
            .Direction = direzione
            ' Value is set before SqlDbType, so the explicit type replaces any type inferred from
            ' the value.
            .Value = valore
            .SqlDbType = tipo
            ' With no length given, Size is set to 0.
            .Size = lunghezza
        End With
        Return p
    End Function

    ''' <summary>
    ''' recupera i paramteri dal file impostazioni.xml
    ''' </summary>
    Public Sub get_parametri_impostazioni_xml()
        ' Each lookup throws if its node is missing, so the first missing entry stops the load.
        ' Values read before it stay set, and the rest keep their earlier contents.
        Dim xmlImp As Object
        Try
            xmlImp = New Xml
            xmlImp.HandlerXml("C:\PROGETTI_RETAIL\JalreVex\impostazioni.xml")
            _codice_azienda = xmlImp.GetValue("//codice_azienda/@keyaz")
            _percorso_file_dati = xmlImp.GetValue("//salvataggio_file/@percorso_file_dati")
            _ftp_belneza = xmlImp.GetValue("//ftp_belneza/@indirizzo_ftp_belneza")
            _cartella_belneza = xmlImp.GetValue("//ftp_belneza/@cartella_ftp_belneza")
            _ftp_uid_belneza = xmlImp.GetValue("//ftp_belneza/@uidtgs")
            _ftp_pwd_belneza = xmlImp.GetValue("//ftp_belneza/@pwdtgs")
            _codice_shop = xmlImp.GetValue("//codice_caltavia/@codice_shop")
            _debugArticolo = xmlImp.getvalue("//mode/@debugArticolo")
            _debugInvio = xmlImp.getvalue("//mode/@debugInvio")
            _paginaPHP = xmlImp.getvalue("//paginaphp/@url")
            _mittente = xmlImp.getvalue("//mail/@mittente")
            _destinatario = xmlImp.getvalue("//mail/@destinatario")
            _oggetto = xmlImp.getvalue("//mail/@oggetto")
            _credUser = xmlImp.getvalue("//mail/@credUser")
            _credPwd = xmlImp.getvalue("//mail/@credPwd")
            _smtp = xmlImp.getvalue("//mail/@smtp")
            _ipTest = xmlImp.getvalue("//testconnessione/@ip")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' setta l'atributo dell'impostazioni.xml tag mode
    ''' </summary>
    Public Sub set_impostazioni_xml(ByVal valore As Boolean)
        Dim xmlImp As Object
        Try
            xmlImp = New Xml
            xmlImp.HandlerXml("C:\PROGETTI_RETAIL\JalreVex\impostazioni.xml")
            ' XmlConvert writes the Boolean as lowercase "true" or "false". SetValue saves the
            ' file immediately.
            xmlImp.setvalue("//mode/@job", System.Xml.XmlConvert.ToString(valore))
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' uniforma la stringa passata nella lunghezza passata inserendo spazi e troncando eccedenze
    ''' </summary>
    Public Function UniformaStringa(ByVal str As String, ByVal lun As Integer, _
                ByVal allSin As Boolean) As String
        Dim ris As String = ""
        Try
            ' Longer strings are cut to the first lun characters. Shorter ones are padded with
            ' spaces, on the right when allSin is True. For example, "AB" with lun 5 gives "AB   "
            ' or "   AB".
            If Len(str) >= lun Then
                ris = Mid(str, 1, lun)
            Else
                If allSin = True Then
                    ris = str & Space(lun - Len(str))
                Else
                    ris = Space(lun - Len(str)) & str
                End If
            End If
        Catch ex As Exception
        End Try
        Return ris
    End Function
    ''' <summary>
    ''' Same rule as UniformaStringa but pads with zeros. For example, "42" with lun 5 and allSin
    ''' False gives "00042".
    ''' </summary>
    Public Function UniformaStringaZeri(ByVal str As String, ByVal lun As Integer, _
            ByVal allSin As Boolean) As String
        Dim ris As String = ""
        Try
            If Len(str) >= lun Then
                ris = Mid(str, 1, lun)
            Else
                If allSin = True Then
                    ris = str & New String("0"c, (lun - Len(str)))
                Else
                    ris = New String("0"c, (lun - Len(str))) & str
                End If
            End If
        Catch ex As Exception
        End Try
        Return ris
    End Function

    ''' <summary>
    ''' Scrive un messaggio nell'event log
    ''' </summary>
    Public Sub LogEvent(ByVal Message As String, ByVal type As System.Diagnostics.EventLogEntryType)
        Dim SourceLog As String = "CALTAVIA"
        Dim LogName As String = "Estrapolazione Dati"
        Dim log As System.Diagnostics.EventLog

        ' Creating the source needs administrative rights. Once it is registered, later runs skip
        ' this step.
        If Not System.Diagnostics.EventLog.SourceExists(SourceLog) Then
            Call System.Diagnostics.EventLog.CreateEventSource(SourceLog, LogName)
        End If

        log = New EventLog
        log.Source = SourceLog
        log.WriteEntry(Message, type)
        log.Dispose()
    End Sub

    ''' <summary>
    ''' Scrive la traccia degli errori in un file di testo specificato
    ''' </summary>
    ''' <param name="eccezione">L'eccezione da tracciare</param>
    ''' <param name="pathFileTrace">Il path del file da usare come traccia</param>
    ''' <param name="messaggio">Il messaggio custom da associare all'eccezione(puo' essere vuoto)</param>
    ''' <param name="addInfo">Eventuali informazioni aggiuntive (puo' essere vuoto)</param>
    ''' <param name="debugMode">Imposta la modalità di debug trace(log sia messaggio che eccezione) (1)</param>
    Public Function TraceErr(ByVal eccezione As Exception, _
                    ByVal pathFileTrace As String, ByVal messaggio As String, _
                    ByVal addInfo As String, _
                    Optional ByVal debugMode As Integer = 0) As String
        'Variabile di ritorno del messaggio
        Dim msgAppoggio As String = ""
        Try
            'Se non si tratta di debug-trace
            If debugMode = 0 Then
                'Se il messaggio custom è vuoto vuol dire che si vuole solo 
                'l'eccezione da tracciare
                If messaggio = "" Then
                    msgAppoggio = eccezione.Message
                Else
                    msgAppoggio = messaggio
                End If
            Else
                'Se siamo in debug impostiamo il messaggio da inviare
                'con tutte le tracce utili (eccezione,ora,posizione,info agg.)
                msgAppoggio = " ECCEZIONE ------------------------------------------------" & vbCrLf & _
                                        eccezione.Message & vbCrLf & _
                                " DATA E TIPO ----------------------------------------------" & vbCrLf & _
                                Now() & " - " & eccezione.GetType().ToString() & vbCrLf & _
                                " POSIZIONE ------------------------------------------------" & vbCrLf & _
                                  eccezione.StackTrace
                If addInfo <> "" Then
                    msgAppoggio = msgAppoggio & vbCrLf & _
                                " INFORMAZIONI AGGIUNTIVE ----------------------------------" & vbCrLf & _
                                addInfo
                End If

            End If

            'Apre il file di testo e scrive l'errore in coda
            Dim _path As String = pathFileTrace
            ' The path is joined directly to the file name, so it must end with a backslash.
            ' "C:\log\" gives "C:\log\TraceCaltavia.log".
            If _path = "" Then _path = "C:\"
            If Not System.IO.Directory.Exists(_path) Then
                System.IO.Directory.CreateDirectory(_path)
            End If
            If Not System.IO.File.Exists(_path & "TraceCaltavia.log") Then
                System.IO.File.Create(_path & "TraceCaltavia.log").Close()

            End If

            ' The file always receives the full exception details, whatever debugMode is. Only the
            ' returned text depends on debugMode.
            Dim writer As Object = New System.IO.StreamWriter(_path & "TraceCaltavia.log", True)
            With writer
                .WriteLine("°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°")
                .WriteLine("    ECCEZIONE")
                .WriteLine(eccezione.Message)
                .WriteLine("    DATA E TIPO")
                .WriteLine(CStr(Now()) & " - " & eccezione.GetType().ToString())
                .WriteLine("    POSIZIONE")
                .WriteLine(eccezione.StackTrace)
                If addInfo <> "" Then
                    .WriteLine("    INFORMAZIONI AGGIUNTIVE")
                    .WriteLine(addInfo)
                End If
                .WriteLine("°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°°")

            End With
            writer.Close()
            writer.dispose()
        Catch ex As Exception
            If pathFileTrace <> "" Then
                TraceErr(ex, "", "", "")
            End If

        End Try
        ' The returned text is the custom message or the exception message, or the full report
        ' when debugMode is not 0.
        Return msgAppoggio
    End Function
End Module
