Public Module GestioneFiles

#Region "Lettura"
    Public Function LeggiFile(ByVal percorsoFile As String, ByVal nomeFile As String) As String
        Dim contenutoFile As String = ""

        Try
            Dim streamLettura As System.IO.StreamReader = Nothing
            ' A missing file returns -2, and the caller shows a message and returns "".
            If AperturaStreamReader(streamLettura, percorsoFile, nomeFile) <> 0 Then
                MsgBox("Errore nell'apertura dello stream")
                Return contenutoFile
            End If
            Try
                contenutoFile = streamLettura.ReadToEnd()
            Finally
                ChiusuraStreamReader(streamLettura)
            End Try

        Catch ex As Exception
            Throw ex
        End Try
        Return contenutoFile
    End Function
    Private Function AperturaStreamReader(ByRef streamLettura As System.IO.StreamReader, ByVal percorsoFile As String, ByVal nomeFile As String) As Integer
        'LETTURA
        AperturaStreamReader = -1
        Try
            ' The path and file name are joined with no separator, so percorsoFile must end with
            ' "\".
            If Not System.IO.File.Exists(percorsoFile & nomeFile) Then
                AperturaStreamReader = -2
                Exit Function
            End If
            AttendiFileLibero(streamLettura, percorsoFile, nomeFile)
            AperturaStreamReader = 0
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Private Sub AttendiFileLibero(ByRef streamLettura As System.IO.StreamReader, ByVal percorsoFile As String, ByVal nomeFile As String)
        'Attende la liberazione del File, poniamo il caso che sia aperto con Excel e Visual Studio
        'provi ad aprirlo, verifichiamo che non sia gia in uso e quindi eliminiamo il problema
        'di gestione in contemporanea allo stesso file 
        Do
            Try
                ' True lets the reader detect the encoding from a byte order mark.
                streamLettura = New System.IO.StreamReader(percorsoFile & nomeFile, True)
                Exit Do
            Catch ex As System.IO.IOException When ex.GetType() Is GetType(System.IO.IOException)
                ' While the file is in use the sub tries again after 50 ms, returning only once
                ' the open succeeds. Any other exception is passed to the caller.
                System.Threading.Thread.Sleep(50)
            End Try
        Loop
    End Sub
    Private Sub ChiusuraStreamReader(ByRef streamLettura As System.IO.StreamReader)
        Try
            streamLettura.Close()
            streamLettura.Dispose()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "Scrittura"
    Public Sub ScriviFile(ByVal percorsoFile As String, ByVal nomeFile As String, ByVal strToWrite As String)
        Try
            Dim streamScrittura As System.IO.StreamWriter = Nothing

            If AperturaStreamWriter(streamScrittura, percorsoFile, nomeFile) <> 0 Then
                MsgBox("Errore nell'apertura dello stream")
            End If
            ' WriteLine adds a line break after the text, so each call writes a complete line.
            Try
                streamScrittura.WriteLine(strToWrite)
            Finally
                ChiusuraStreamWriter(streamScrittura)
            End Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub RiscriviFile(ByVal percorsoFile As String, ByVal nomeFile As String, ByVal strToWrite As String)
        Try
            Dim streamScrittura As System.IO.StreamWriter = Nothing

            ' False makes the writer replace the file's contents instead of adding to them.
            If AperturaStreamWriter(streamScrittura, percorsoFile, nomeFile, False) <> 0 Then
                MsgBox("Errore nell'apertura dello stream")
            End If
            Try
                streamScrittura.WriteLine(strToWrite)
            Finally
                ChiusuraStreamWriter(streamScrittura)
            End Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub EliminaFile(ByVal percorsoFile As String, ByVal nomeFile As String)
        Try
            ' A file that does not exist raises no error.
            System.IO.File.Delete(percorsoFile + nomeFile)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Function AperturaStreamWriter(ByRef streamScrittura As System.IO.StreamWriter, ByVal percorsoFile As String, ByVal nomeFile As String, Optional ByVal modeAppend As Boolean = True) As Integer
        ' Modalita : in append or overwrite
        'SCRITTURA
        AperturaStreamWriter = -1
        Try
            AttendiFileLibero(streamScrittura, percorsoFile, nomeFile, modeAppend)
            AperturaStreamWriter = 0
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Private Sub AttendiFileLibero(ByRef streamScrittura As System.IO.StreamWriter, ByVal percorsoFile As String, ByVal nomeFile As String, Optional ByVal modeAppend As Boolean = True)
        'Attende la liberazione del File, poniamo il caso che sia aperto con Excel e Visual Studio
        'provi ad aprirlo, verifichiamo che non sia gia in uso e quindi eliminiamo il problema
        'di gestione in contemporanea allo stesso file 
        Do
            Try
                ' With modeAppend True new text goes to the end of the file. With False the file is
                ' overwritten. A missing file is created in both cases.
                streamScrittura = New System.IO.StreamWriter(percorsoFile & nomeFile, modeAppend)
                Exit Do
            Catch ex As System.IO.IOException When ex.GetType() Is GetType(System.IO.IOException)
                System.Threading.Thread.Sleep(50)
            End Try
        Loop
    End Sub
    Private Sub ChiusuraStreamWriter(ByRef streamScrittura As System.IO.StreamWriter)
        Try
            streamScrittura.Close()
            streamScrittura.Dispose()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Returns the text after the last backslash, or the whole string if it has none. For example
    ''' "C:\dati\a.txt" gives "a.txt".
    ''' </summary>
    Public Function EstraiNomeFile(ByVal percorso As String) As String
        Dim nomeFile As String = ""
        Dim i As Integer

        Try
            i = Len(percorso)
            Do While i > 0 AndAlso (Mid(percorso, i, 1) <> "\")
                nomeFile = Mid(percorso, i, 1) & nomeFile
                i = i - 1
                If i = 0 Then Exit Do
            Loop

            Return nomeFile
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Opens a file with the program associated with its type, as Process.Start does through the
    ''' Windows shell. Under Mono on Linux the desktop's opener xdg-open is started with it (Mono
    ''' 6.8's shell execute no longer hands a document to xdg-open: mono/mono#17204), the path's
    ''' Windows separators turned into the system's.
    ''' </summary>
    Public Sub ApriConProgrammaAssociato(ByVal percorso As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Dim psi As New System.Diagnostics.ProcessStartInfo("xdg-open", """" & percorso.Replace("\"c, System.IO.Path.DirectorySeparatorChar) & """")
            psi.UseShellExecute = False
            System.Diagnostics.Process.Start(psi)
        Else
            System.Diagnostics.Process.Start(percorso)
        End If
    End Sub

End Module
