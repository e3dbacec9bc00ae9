' Reads, appends, overwrites and deletes text files, and pulls the file name out of a path. Every
' public routine builds the full path by joining folder and name directly, so the folder must
' already end with a backslash. Opening always goes through AttendiFileLibero, which retries while
' the file is locked and lets missing-path errors escape. Each stream is closed by the matching
' Chiusura routine after a single read or write.
Imports System.IO
Public Module GestioneFiles

  ''' <summary>
  ''' Returns the whole file content. If the file does not exist, it shows a message and returns an
  ''' empty string. If the file is locked, the call blocks until the file frees up.
  ''' </summary>
  Public Function LeggiFile(percorsoFile As String, nomeFile As String) As String
    Dim strDaRestituire As String = ""
    Try
      Dim streamLettura As StreamReader = Nothing
      ' The Integer result is tested as a Boolean. A result of 0 (opened) is False, while -2
      ' (missing file) is nonzero and takes the message branch, where streamLettura is still
      ' Nothing.
      If AperturaStreamReader(streamLettura, percorsoFile, nomeFile) Then
        MsgBox("Errore numero nell'apertura dello stream.", vbExclamation, "Informazione...")
        Return strDaRestituire
      End If
      strDaRestituire = streamLettura.ReadToEnd
      ChiusuraStreamReader(streamLettura)
    Catch ex As Exception
      Throw ex
    End Try
    Return strDaRestituire
  End Function

  Private Function AperturaStreamReader(ByRef streamLettura As StreamReader, percorsoFile As String,
                                        nomeFile As String) As Integer
    Dim risultato As Integer = -1
    Try
      If Not File.Exists(percorsoFile & nomeFile) Then
        risultato = -2 'il file specificato non esiste.   
        Exit Try
      End If
      ' Returns only once streamLettura holds an open reader. Any other IO error propagates out of
      ' this Try and is rethrown.
      AttendiFileLibero(streamLettura, percorsoFile, nomeFile)
      risultato = 0
    Catch ex As Exception
      Throw ex
    End Try
    Return risultato
  End Function

  ''' <summary>
  ''' Retries every 50 ms while the file is in use, with no count, until the file can be
  ''' opened. This waits out a file locked by another process.
  ''' </summary>
  Private Sub AttendiFileLibero(ByRef streamLettura As StreamReader, percorsoFile As String,
                                nomeFile As String)
    Do
      Try
        streamLettura = New StreamReader(percorsoFile & nomeFile, True)
        Exit Do
      Catch ex As IOException When FileOccupato(ex)
        System.Threading.Thread.Sleep(50)
      End Try
    Loop
  End Sub

  ''' <summary>
  ''' True for any IOException except the four missing-path kinds, since waiting would never clear
  ''' those.
  ''' </summary>
  Private Function FileOccupato(ex As IOException) As Boolean
    Return Not (TypeOf ex Is FileNotFoundException OrElse TypeOf ex Is DirectoryNotFoundException OrElse
                TypeOf ex Is PathTooLongException OrElse TypeOf ex Is DriveNotFoundException)
  End Function

  Private Sub ChiusuraStreamReader(ByRef streamLettura As StreamReader)
    Try
      streamLettura.Close()
      streamLettura.Dispose()
    Catch ex As Exception
      Throw ex
    End Try
  End Sub


  ''' <summary>
  ''' Appends strToWrite plus a line terminator, creating the file if it is absent, because
  ''' AperturaStreamWriter defaults modeAppend to True.
  ''' </summary>
  Public Sub ScriviFile(percorsoFile As String, nomeFile As String, strToWrite As String)
    Try
      Dim streamSrittura As StreamWriter = Nothing
      If AperturaStreamWriter(streamSrittura, percorsoFile, nomeFile) Then
        MsgBox("Errore numero nell'apertura dello stream.", vbExclamation, "Informazione...")
      End If

      ' The Finally closes the writer even when WriteLine fails, so the file is not left locked
      ' for the next caller's retry loop.
      Try
        streamSrittura.WriteLine(strToWrite)
      Finally
        ChiusuraStreamWriter(streamSrittura)
      End Try
    Catch ex As Exception
      Throw ex
    End Try
  End Sub


  ''' <summary>
  ''' Passing False truncates an existing file, so afterwards the file holds only strToWrite and a
  ''' newline.
  ''' </summary>
  Public Sub RiscriviFile(percorsoFile As String, nomeFile As String, strToWrite As String)
    Try
      Dim streamSrittura As StreamWriter = Nothing
      If AperturaStreamWriter(streamSrittura, percorsoFile, nomeFile, False) Then
        MsgBox("Errore numero nell'apertura dello stream.", vbExclamation, "Informazione...")
      End If

      Try
        streamSrittura.WriteLine(strToWrite)
      Finally
        ChiusuraStreamWriter(streamSrittura)
      End Try
    Catch ex As Exception
      Throw ex
    End Try
  End Sub

  Public Sub EliminaFile(percorsoFile As String, nomeFile As String)
    Try
      File.Delete(percorsoFile & nomeFile)
    Catch ex As Exception
      Throw ex
    End Try
  End Sub

  Private Function AperturaStreamWriter(ByRef streamScrittura As StreamWriter, percorsoFile As String,
                                        nomeFile As String, Optional modeAppend As Boolean = True) As Integer

    Dim risultato As Integer = -1
    Try
      AttendiFileLibero(streamScrittura, percorsoFile, nomeFile, modeAppend)
      risultato = 0
    Catch ex As Exception
      Throw ex
    End Try
    Return risultato
  End Function

  ''' <summary>
  ''' Same retry loop as the reader version. modeAppend is passed through on every
  ''' attempt.
  ''' </summary>
  Private Sub AttendiFileLibero(ByRef streamSrittura As StreamWriter, percorsoFile As String,
                                nomeFile As String, Optional modeAppend As Boolean = True)
    Do
      Try
        streamSrittura = New StreamWriter(percorsoFile & nomeFile, modeAppend)
        Exit Do
      Catch ex As IOException When FileOccupato(ex)
        System.Threading.Thread.Sleep(50)
      End Try
    Loop
  End Sub

  Private Sub ChiusuraStreamWriter(ByRef streamScrittura As StreamWriter)
    Try
      streamScrittura.Close()
      streamScrittura.Dispose()
    Catch ex As Exception
      Throw ex
    End Try
  End Sub


  ''' <summary>
  ''' Walks backward from the last character, prepending each one until it meets a backslash. For
  ''' example, "C:\dati\log.txt" gives "log.txt". A string with no backslash comes back whole, and
  ''' an empty string or one ending in a backslash gives an empty string.
  ''' </summary>
  Public Function EstraiNomeFile(percorso As String) As String
    Dim strCaratteri As String = ""
    Try
      Dim i As Integer
      Dim x As String
      i = Len(percorso)
      Do While i > 0 AndAlso Not Mid$(percorso, i, 1) = "\"
        x = Mid$(percorso, i, 1)
        strCaratteri = x & strCaratteri
        i = i - 1
        If i = 0 Then Exit Do
      Loop
    Catch ex As Exception
      Throw ex
    End Try
    Return strCaratteri
  End Function

End Module
