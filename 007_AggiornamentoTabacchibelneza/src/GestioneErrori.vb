''' <summary>
''' Formats exception details for display and appends them, or free-text messages, to a file named
''' Trace.log in a given folder. TraceErr returns text for the caller: the custom message, or the
''' exception text when that is empty, if debugMode is 0; a multi-section report if it is 144; an
''' empty string otherwise. Whatever the mode, it then tries to write a box-drawn record to the log,
''' sized with MassimaLunghezzaRiga and filled with RipetiStringa and UniformaStringa. TraceMsg
''' appends a plain or framed message. Both default an empty folder to C:\, create the folder and
''' file when missing, and discard any failure.
''' </summary>
Public Module GestioneErrori

    ' /********************************************************************************/
    ' /* Nome:		TraceErr														*/
    ' /*																				*/
    ' /* Descrizione: Restituisce in una stringa ritornata i dettagli di un	errore	*/
    ' /* Parametri:	 in: eccezione: un error object sollevato da un errore			*/
    ' /*				 in: messaggio: le informazioni aggiuntive                      */
    ' /*               in: debugMode: se invariato ritorna solo il messaggio			*/
    ' /* Versione  : 1.0						 										*/
    ' /********************************************************************************/
    Public Function TraceErr(ByVal eccezione As Exception, ByVal pathFileTrace As String, ByVal messaggio As String, ByVal addInfo As String, Optional ByVal debugMode As Integer = 0) As String

        ' This empty string is the result for any debugMode other than 0 or 144, and it stays the
        ' result if something fails before an assignment.
        TraceErr = ""

        ' Every exception raised below, whether from a null eccezione or a failed file operation,
        ' is caught and discarded, so the caller gets whatever text was assigned before the
        ' failure.
        Try


            If debugMode = 0 Then 'modalita di programmazione (non interattiva)
                ' Passing "" as messaggio makes the raw exception text the returned result.
                If messaggio = "" Then
                    TraceErr = eccezione.Message
                Else
                    TraceErr = messaggio
                End If
            ElseIf debugMode = 144 Then 'modalita di produzione (interattiva)
                ' Sections are separated by header lines and vbCrLf; the time comes from Now in
                ' the current culture's format, and the stack trace is trimmed of surrounding
                ' whitespace.
                TraceErr = " ECCEZIONE ------------------------------------------------" & vbCrLf & eccezione.Message & vbCrLf & " DATA E TIPO ----------------------------------------------" & vbCrLf & Now & " - " & eccezione.GetType.ToString & vbCrLf & " POSIZIONE ------------------------------------------------" & vbCrLf & Trim(eccezione.StackTrace)
                If addInfo <> "" Then TraceErr += vbCrLf & " INFORMAZIONI AGGIUNTIVE ----------------------------------" & vbCrLf & addInfo
            End If


            'inserisco i dettagli dell'errore nel Log
            '---------------------------------------------------------------------------------
            Dim writer As Object
            Dim lineeEccezione As String()
            Dim lineePosizione As String()
            Dim lineeInfoAgg As String()
            Dim i As Integer
            Dim lunghezzaRiga As Integer
            Dim info As IO.FileInfo


            'dovrebbe creare il file di trace se no esiste
            If pathFileTrace = "" Then pathFileTrace = "C:\"
            ' The separator is added only when neither separator already ends the path, so "logs"
            ' becomes "logs\" and the file becomes "logs\Trace.log", while "logs\" is kept as is.
            If Not pathFileTrace.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) AndAlso Not pathFileTrace.EndsWith(System.IO.Path.AltDirectorySeparatorChar.ToString()) Then pathFileTrace &= System.IO.Path.DirectorySeparatorChar
            ' CreateDirectory also creates any missing parent folders.
            If Not System.IO.Directory.Exists(pathFileTrace) Then
                System.IO.Directory.CreateDirectory(pathFileTrace)
            End If
            If Not System.IO.File.Exists(pathFileTrace & "Trace.log") Then
                ' File.Create returns an open stream, which is closed at once so the StreamWriter
                ' below can open the same file.
                System.IO.File.Create(pathFileTrace & "Trace.log").Close()
            Else
                ' Determino la dimensione del file.
                info = New System.IO.FileInfo(pathFileTrace & "Trace.log")
                ' Se supera 1MB lo cancello e creo uno nuovo.
                If info.Length > 1048576 Then 'dimensione in byte
                    ' A log over 1048576 bytes is deleted and restarted empty before the new
                    ' record is added; only TraceErr makes this check, and TraceMsg appends
                    ' without it.
                    System.IO.File.Delete(pathFileTrace & "Trace.log")
                    System.IO.File.Create(pathFileTrace & "Trace.log").Close()
                End If
            End If
            ' The inner box width starts at 40 and grows to the longest line of the message, the
            ' trimmed stack trace and addInfo. For example, a 75-character stack line makes every
            ' border and row 75 wide. The date and type header is not measured, so it is cut to
            ' this width when longer.
            lunghezzaRiga = 40
            If MassimaLunghezzaRiga(eccezione.Message) > lunghezzaRiga Then lunghezzaRiga = MassimaLunghezzaRiga(eccezione.Message)
            If MassimaLunghezzaRiga(Trim(eccezione.StackTrace)) > lunghezzaRiga Then lunghezzaRiga = MassimaLunghezzaRiga(Trim(eccezione.StackTrace))
            If addInfo <> "" Then
                If MassimaLunghezzaRiga(addInfo) > lunghezzaRiga Then lunghezzaRiga = MassimaLunghezzaRiga(addInfo)
            End If
            ' True opens the file in append mode, so earlier records are kept.
            writer = New System.IO.StreamWriter(pathFileTrace & "Trace.log", True)
            With writer
                .WriteLine("╒" & RipetiStringa("═", lunghezzaRiga) & "╕")
                ' UniformaStringa pads each row with trailing spaces to lunghezzaRiga, so the
                ' right border lines up.
                .WriteLine("│" & UniformaStringa("  " & Now() & "  " & eccezione.GetType.ToString, lunghezzaRiga, True) & "│")
                .WriteLine("╞" & RipetiStringa("═", lunghezzaRiga) & "╡")
                .WriteLine("│" & UniformaStringa("    ECCEZIONE", lunghezzaRiga, True) & "│")
                ' Splitting on vbCrLf matches how MassimaLunghezzaRiga measured the lines; text
                ' separated only by LF stays on one row.
                lineeEccezione = Split(eccezione.Message, vbCrLf)
                For i = 0 To UBound(lineeEccezione)
                    .WriteLine("│" & UniformaStringa(lineeEccezione(i), lunghezzaRiga, True) & "│")
                Next
                .WriteLine("├" & RipetiStringa("─", lunghezzaRiga) & "┤")
                .WriteLine("│" & UniformaStringa("    POSIZIONE", lunghezzaRiga, True) & "│")
                lineePosizione = Split(Trim(eccezione.StackTrace), vbCrLf)
                For i = 0 To UBound(lineePosizione)
                    .WriteLine("│" & UniformaStringa(lineePosizione(i), lunghezzaRiga, True) & "│")
                Next
                If addInfo <> "" Then
                    .WriteLine("├" & RipetiStringa("─", lunghezzaRiga) & "┤")
                    .WriteLine("│" & UniformaStringa("    INFORMAZIONI AGGIUNTIVE", lunghezzaRiga, True) & "│")
                    lineeInfoAgg = Split(addInfo, vbCrLf)
                    For i = 0 To UBound(lineeInfoAgg)
                        .WriteLine("│" & UniformaStringa(lineeInfoAgg(i), lunghezzaRiga, True) & "│")
                    Next
                End If
                .WriteLine("╘" & RipetiStringa("═", lunghezzaRiga) & "╛")
                ' The blank line separates this record from the next one.
                .WriteLine("")
            End With
            ' Close flushes the buffered text, so without it the record might never reach the
            ' file.
            writer.Close()
            writer.dispose()

        Catch ex As Exception

        End Try

    End Function


    ' /********************************************************************************/
    ' /* Nome:		TraceMsg														*/
    ' /*																				*/
    ' /* Descrizione: Scrive nel file di trace i dettagli di un messaggio				*/
    ' /* Parametri:	 in: messaggio: il messaggio da scrivere nel file di trace		*/
    ' /*				 in: addInfo:  eventuali informazioni aggiuntive				*/
    ' /*				 in: onlyMsg: se True scrive solo il messaggio					*/
    ' /* Versione: 1.0 																*/
    ' /********************************************************************************/
    Public Sub TraceMsg(ByVal pathFileTrace As String, ByVal messaggio As String, ByVal addInfo As String, Optional ByVal onlyMsg As Boolean = False)


        Try
            ' The folder defaulting and file creation work as in TraceErr, with no size limit.
            If pathFileTrace = "" Then pathFileTrace = "C:\"
            If Not pathFileTrace.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) AndAlso Not pathFileTrace.EndsWith(System.IO.Path.AltDirectorySeparatorChar.ToString()) Then pathFileTrace &= System.IO.Path.DirectorySeparatorChar
            If Not System.IO.Directory.Exists(pathFileTrace) Then
                System.IO.Directory.CreateDirectory(pathFileTrace)
            End If
            If Not System.IO.File.Exists(pathFileTrace & "Trace.log") Then
                System.IO.File.Create(pathFileTrace & "Trace.log").Close()
            End If
            'inserisco i dettagli dell'errore nel Log
            '---------------------------------------------------------------------------------
            Dim writer As Object
            writer = New System.IO.StreamWriter(pathFileTrace & "Trace.log", True)
            ' When onlyMsg is True, only the message text is written: no frame, date or addInfo.
            If onlyMsg = True Then
                With writer
                    .writeline(messaggio)
                End With
            Else
                With writer
                    .WriteLine(" ___________________________________________________________________________________________________________________________________________________ ")
                    .WriteLine("/                                                                                                                                                   \")
                    .WriteLine("    MESSAGGIO GENERICO")
                    .writeline(messaggio)
                    .WriteLine("    DATA")
                    ' Now is written through its ToString, so the date format follows the current
                    ' culture.
                    .WriteLine(Now())
                    ' The additional-info section is left out when addInfo is empty.
                    If addInfo <> "" Then
                        .WriteLine("    INFORMAZIONI AGGIUNTIVE")
                        .writeline(addInfo)
                    End If
                    .WriteLine("\___________________________________________________________________________________________________________________________________________________/")
                    .WriteLine("")
                End With
            End If
            ' Closing flushes the writer; TraceMsg returns no status, and failures are silently
            ' ignored.
            writer.Close()
            writer.dispose()
        Catch ex As Exception
        End Try

    End Sub

End Module
