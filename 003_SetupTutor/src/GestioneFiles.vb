''' <summary>
''' Reads and appends text files whose full path is percorsoFile &amp; nomeFile, so percorsoFile
''' must end with a separator. Both public routines work only on files that already exist, wait in
''' 50 ms steps while the file is locked, and always close the stream. Failures are shown in message
''' boxes instead of being thrown. EstraiNomeFile separately takes the file name out of a backslash
''' path.
''' </summary>
Module GestioneFiles

    ''' <summary>
    ''' Returns the whole file text. It returns "" when the file is missing or a read error occurs,
    ''' which callers cannot tell apart from an empty file.
    ''' </summary>
    Public Function LeggiFile(ByVal percorsoFile As String, _
                            ByVal nomeFile As String) As String
        Dim returnValue As String = ""

        Try
            Dim streamLettura As System.IO.StreamReader = Nothing
            Dim returnCode As Integer
            ' A missing file gives -2 here and produces the message box below.
            returnCode = AperturaStreamReader(streamLettura, percorsoFile, nomeFile)
            If returnCode <> 0 Then
                MsgBox("Errore numero nell'apertura dello stream.", MsgBoxStyle.Exclamation, "Informazione...")
                Return returnValue
            End If
            Try
                returnValue = streamLettura.ReadToEnd
            Finally
                ' Runs even if ReadToEnd throws, so the file handle is released before the outer
                ' Catch shows the error.
                ChiusuraStreamReader(streamLettura)
            End Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Informazione...")
        End Try
        Return returnValue
    End Function

    ''' <summary>
    ''' If the file is deleted between this check and the open, the filter in AttendiFileLibero no
    ''' longer matches. The FileNotFoundException then rises through here to LeggiFile's message
    ''' box.
    ''' </summary>
    Private Function AperturaStreamReader(ByRef streamLettura As System.IO.StreamReader, _
                                      ByVal percorsoFile As String, _
                                      ByVal nomeFile As String) As Integer
        Dim returnValue As Integer = -1
        Try
            If Not (System.IO.File.Exists(percorsoFile & nomeFile)) Then
                returnValue = -2
                Return returnValue
            End If
            AttendiFileLibero(streamLettura, percorsoFile, nomeFile)
            returnValue = 0
        Catch ex As Exception
            Throw ex
        End Try
        Return returnValue
    End Function

    ''' <summary>
    ''' This overload is chosen over the writer version by the StreamReader type of the ByRef
    ''' argument.
    ''' </summary>
    Private Sub AttendiFileLibero(ByRef streamLettura As System.IO.StreamReader, _
                                  ByVal percorsoFile As String, _
                                  ByVal nomeFile As String)
        Try
            ' True detects the encoding from a byte order mark. An I/O error while the file still
            ' exists, such as a lock, triggers another attempt after 50 ms, with no limit and one
            ' more stack frame per try.
            streamLettura = New System.IO.StreamReader(percorsoFile & nomeFile, True)
        Catch ex As System.IO.IOException When System.IO.File.Exists(percorsoFile & nomeFile)
            'attendo che il file si liberi...
            System.Threading.Thread.Sleep(50)
            AttendiFileLibero(streamLettura, percorsoFile, nomeFile)
        End Try
    End Sub

    Private Sub ChiusuraStreamReader(ByRef streamLettura As System.IO.StreamReader)
        Try
            streamLettura.Close()
            streamLettura.Dispose()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Appends strToWrite plus a line break to an existing file. A missing file is reported and
    ''' never created.
    ''' </summary>
    Public Sub ScriviFile(ByVal percorsoFile As String, _
                            ByVal nomeFile As String, _
                            ByVal strToWrite As String)
        Try
            Dim streamScrittura As System.IO.StreamWriter = Nothing
            Dim returnCode As Integer
            returnCode = AperturaStreamWriter(streamScrittura, percorsoFile, nomeFile, True)
            If returnCode <> 0 Then
                MsgBox("Errore numero nell'apertura dello stream.", MsgBoxStyle.Exclamation, "Informazione...")
                Exit Sub
            End If
            Try
                streamScrittura.WriteLine(strToWrite)
            Finally
                ChiusuraStreamWriter(streamScrittura)
            End Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Informazione...")
        End Try
    End Sub

    Private Function AperturaStreamWriter(ByRef streamScrittura As System.IO.StreamWriter, _
                                      ByVal percorsoFile As String, _
                                      ByVal nomeFile As String, _
                                      Optional ByVal modeAppend As Boolean = True) As Integer
        Dim returnValue As Integer = -1
        Try
            ' This check stops StreamWriter from creating a new file, which it would otherwise do.
            If Not (System.IO.File.Exists(percorsoFile & nomeFile)) Then
                returnValue = -2
                Return returnValue
            End If
            AttendiFileLibero(streamScrittura, percorsoFile, nomeFile, modeAppend)
            returnValue = 0
        Catch ex As Exception
            Throw ex
        End Try
        Return returnValue
    End Function

    ''' <summary>
    ''' This overload is selected by the StreamWriter argument. The modeAppend value only travels
    ''' through recursive calls.
    ''' </summary>
    Private Sub AttendiFileLibero(ByRef streamSrittura As System.IO.StreamWriter, _
                                  ByVal percorsoFile As String, _
                                  ByVal nomeFile As String, _
                                  Optional ByVal modeAppend As Boolean = True)
        Try
            ' The writer always opens in append mode, and an I/O error while the file still exists
            ' retries every 50 ms like the reader.
            streamSrittura = New System.IO.StreamWriter(percorsoFile & nomeFile, True)
        Catch ex As System.IO.IOException When System.IO.File.Exists(percorsoFile & nomeFile)
            'attendo che il file si liberi per scrivere...
            System.Threading.Thread.Sleep(50)
            AttendiFileLibero(streamSrittura, percorsoFile, nomeFile, modeAppend)
        End Try
    End Sub

    Private Sub ChiusuraStreamWriter(ByRef streamScrittura As System.IO.StreamWriter)
        Try
            ' Close flushes the writer's buffer, and only then does the appended line reach the
            ' file.
            streamScrittura.Close()
            streamScrittura.Dispose()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Walks backward from the last character, prepending each one until a backslash. Example:
    ''' "C:\dati\log.txt" gives "log.txt". A path ending in "\" gives "", and text with no backslash
    ''' is returned whole. Forward slashes are not treated as separators.
    ''' </summary>
    Public Function EstraiNomeFile(ByVal percorso As String) As String
        Dim returnVal As String = ""
        Try
            Dim posizione As Integer = Len(percorso)
            ' For an empty string, posizione starts at 0. Mid then throws because its start must
            ' be at least 1, so the message box is shown and "" is returned.
            While Mid(percorso, posizione, 1) <> "\"
                returnVal = Mid(percorso, posizione, 1) & returnVal
                posizione -= 1
                ' Stops before posizione reaches 0, which Mid would reject, once the whole string
                ' has been copied.
                If posizione = 0 Then Exit While
            End While
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Informazione...")
        End Try
        Return returnVal
    End Function

End Module
