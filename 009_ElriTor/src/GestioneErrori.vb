''' <summary>
''' Shared error logging: each entry is appended to Trace.log in the given folder, and any failure
''' while building or writing it is swallowed.
''' </summary>
Public Module GestioneErrori
   ''' <summary>
   ''' Generazione di un messaggio per la gestione dell'errore
   ''' </summary>
   ''' <param name="eccezione">Eccezione da trattare</param>
   ''' <param name="pathFileTrace">Percorso del file di quando di log (se lasciato vuoto verrà utilizzato "C:\Trace.log"</param>
   ''' <param name="messaggio">Messaggio di errore</param>
   ''' <param name="addInfo">Informazioni aggiuntive</param>
   ''' <param name="debugMode">Indica in che modalita registrare l'errore (se = 0 non verrà registrato nessun file).
   ''' In caso di modalità 144 verranno inserite diverse informazioni relative all'errore (intestazione, messaggio di 
   ''' errore, data e tipologia d'errore, posizione errore, informazioni aggiuntive). In altre modalità verrà registrato
   ''' solo il messaggio di errore.
   ''' </param>
   ''' <returns>Stringa contenente il messaggio con le informazioni sull'errore</returns>
   ''' <remarks>Se il parametro Messaggio il parametro resituito corrisponde al valore del parametro ricevuto.
   ''' in caso di messaggio non valorizzato il parametro restituito sarà pari al valore dell'eccezione</remarks>
   Public Function TraceErr(ByVal eccezione As Exception, Optional ByVal pathFileTrace As String = "", Optional ByVal messaggio As String = "", Optional ByVal addInfo As String = "", Optional ByVal debugMode As Integer = 0) As String
      ' Stays empty if anything fails before it is assigned, because the Catch below swallows the
      ' error and this value is returned.
      Dim e As String = ""
      Try
         ' Mode only shapes the returned string; the log file below is written in every mode,
         ' including 0.
         If debugMode = 0 Then
            If messaggio = "" Then
               e = eccezione.Message
            Else
               e = messaggio
            End If
         ElseIf debugMode = 144 Then
            ' Mode 144 ignores messaggio and returns the full report; the date uses the current
            ' culture's format.
            e = " ECCEZIONE ------------------------------------------------" & vbCrLf & _
                eccezione.Message & vbCrLf & _
                " DATA E TIPO ----------------------------------------------" & vbCrLf & _
                CStr(Now) & " - " & eccezione.GetType.ToString() & vbCrLf & _
                " POSIZIONE ------------------------------------------------" & vbCrLf & _
                Trim(eccezione.StackTrace)
            If addInfo <> "" Then
               e &= vbCrLf & _
                   " INFORMAZIONI AGGIUNTIVE ----------------------------------" & vbCrLf & _
                   addInfo
            End If
         Else
            If messaggio = "" Then
               e = eccezione.Message
            Else
               e = messaggio
            End If
         End If
         ' A folder given without a closing separator gets one, so "C:\Logs" writes
         ' "C:\Logs\Trace.log".
         If pathFileTrace = "" Then pathFileTrace = "C:\"
         If Not pathFileTrace.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) AndAlso Not pathFileTrace.EndsWith(System.IO.Path.AltDirectorySeparatorChar.ToString()) Then pathFileTrace &= System.IO.Path.DirectorySeparatorChar
         If System.IO.Directory.Exists(pathFileTrace) = False Then
            System.IO.Directory.CreateDirectory(pathFileTrace)
         End If
         If System.IO.File.Exists(pathFileTrace & "Trace.log") = False Then
            ' File.Create returns an open stream; it is closed at once so the StreamWriter below
            ' can open the file.
            System.IO.File.Create(pathFileTrace & "Trace.log").Close()
         End If
         ' Box width is at least 40, widened to the longest line of message, stack trace or
         ' addInfo. A message whose longest line is 55 gives 55 "═" between the corners.
         Dim maxStrLen As Integer = 40
         If GestioneStringhe.MassimaLunghezzaRiga(eccezione.Message) > maxStrLen Then
            maxStrLen = GestioneStringhe.MassimaLunghezzaRiga(eccezione.Message)
         End If
         ' StackTrace is Nothing for an exception that was never thrown; Trim turns that into "".
         If GestioneStringhe.MassimaLunghezzaRiga(Trim(eccezione.StackTrace)) > maxStrLen Then
            maxStrLen = GestioneStringhe.MassimaLunghezzaRiga(Trim(eccezione.StackTrace))
         End If
         If addInfo <> "" Then
            If GestioneStringhe.MassimaLunghezzaRiga(addInfo) > maxStrLen Then
               maxStrLen = GestioneStringhe.MassimaLunghezzaRiga(addInfo)
            End If
         End If
         ' Opened in append mode. Declared As Object, so the calls in the With block are
         ' late-bound and resolved at run time.
         Dim sw As Object = New System.IO.StreamWriter(pathFileTrace & "Trace.log", True)
         With sw
            .WriteLine("╒" & GestioneStringhe.RipetiStringa("═", maxStrLen) & "╕")
            .WriteLine("│" & GestioneStringhe.UniformaStringa("  " & CStr(Now) & "  " & eccezione.GetType.ToString, maxStrLen, True) & "│")
            .WriteLine("╞" & GestioneStringhe.RipetiStringa("═", maxStrLen) & "╡")
            .WriteLine("│" & GestioneStringhe.UniformaStringa("    ECCEZIONE", maxStrLen, True) & "│")
            ' Lines split only on vbCrLf, so a bare LF stays inside one boxed row.
            Dim lstMessage() As String = Split(eccezione.Message, vbCrLf)
            For i As Integer = 0 To UBound(lstMessage)
               .WriteLine("│" & GestioneStringhe.UniformaStringa(lstMessage(i), maxStrLen, True) & "│")
            Next
            .WriteLine("├" & GestioneStringhe.RipetiStringa("─", maxStrLen) & "┤")
            .WriteLine("│" & GestioneStringhe.UniformaStringa("    POSIZIONE", maxStrLen, True) & "│")
            Dim lstStackTrace() As String = Split(Trim(eccezione.StackTrace), vbCrLf)
            For i As Integer = 0 To UBound(lstStackTrace)
               .WriteLine("│" & GestioneStringhe.UniformaStringa(lstStackTrace(i), maxStrLen, True) & "│")
            Next
            ' This section and its width check both depend on addInfo being non-empty, so they
            ' stay consistent.
            If addInfo <> "" Then
               .WriteLine("├" & GestioneStringhe.RipetiStringa("─", maxStrLen) & "┤")
               .WriteLine("│" & GestioneStringhe.UniformaStringa("    INFORMAZIONI AGGIUNTIVE", maxStrLen, True) & "│")
               Dim lstAddInfo() As String = Split(addInfo, vbCrLf)
               For i As Integer = 0 To UBound(lstAddInfo)
                  .WriteLine("│" & GestioneStringhe.UniformaStringa(lstAddInfo(i), maxStrLen, True) & "│")
               Next
            End If
            .WriteLine("╘" & GestioneStringhe.RipetiStringa("═", maxStrLen) & "╛")
            .WriteLine("")
         End With
         sw.Close()
         sw.dispose()
      Catch ex As Exception
      End Try
      ' The returned string does not depend on whether the log write succeeded.
      Return e
   End Function

   ''' <summary>
   ''' Generazione di messaggi semplici all'interno del file di tracciatura
   ''' </summary>
   ''' <param name="pathFileTrace">Percorso della cartella di rilocazione del file
   ''' di tracciatura (Se lasciato vuoto il percorso sarà pari a "C:\"</param>
   ''' <param name="messaggio">Messaggio principale da trascrivere</param>
   ''' <param name="addinfo">Informazioni aggiuntive da trascrivere </param>
   ''' <remarks></remarks>
   Public Sub TraceMsg(ByVal pathFileTrace As String, ByVal messaggio As String, Optional ByVal addInfo As String = "", Optional ByVal onlyMsg As Boolean = False)
      Try
         ' Same folder rule as TraceErr: a separator is added where the path has none.
         If pathFileTrace = "" Then pathFileTrace = "C:\"
         If Not pathFileTrace.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) AndAlso Not pathFileTrace.EndsWith(System.IO.Path.AltDirectorySeparatorChar.ToString()) Then pathFileTrace &= System.IO.Path.DirectorySeparatorChar
         If System.IO.Directory.Exists(pathFileTrace) = False Then
            System.IO.Directory.CreateDirectory(pathFileTrace)
         End If
         If System.IO.File.Exists(pathFileTrace & "Trace.log") = False Then
            System.IO.File.Create(pathFileTrace & "Trace.log").Close()
         End If
         Dim sw As Object = New System.IO.StreamWriter(pathFileTrace & "Trace.log", True)

         ' onlyMsg writes the bare message with no frame, date or additional info.
         If onlyMsg Then
            With sw
               .writeline(messaggio)
            End With
         Else
            With sw
               .WriteLine(" ___________________________________________________________________________________________________________________________________________________ ")
               .WriteLine("/                                                                                                                                                   \")
               .WriteLine("    MESSAGGIO GENERICO")
               .writeline(messaggio)
               .WriteLine("    DATA")
               .WriteLine(Now)
               If addInfo <> "" Then
                  .WriteLine("    INFORMAZIONI AGGIUNTIVE")
                  .WriteLine(addInfo)
               End If
               .WriteLine("\___________________________________________________________________________________________________________________________________________________/")
               .WriteLine("")
            End With
         End If
         sw.Close()
         sw.dispose()
      Catch ex As Exception
      End Try
   End Sub

End Module
