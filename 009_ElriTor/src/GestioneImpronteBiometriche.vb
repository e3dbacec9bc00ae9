' Identifies fingerprints captured live from scanners against templates kept in an SQLite file,
' and lets the caller enroll the latest capture. Scanner preview events store a cloned image in a
' shared slot. A background thread polls that slot every 100 ms and passes each image to the owner
' form's thread, where a template is extracted and, when extraction succeeds, matched against
' every stored row. Exactly one matching row raises improntaIdentificata with its ID, while zero
' or several raise improntaSconosciuta. Database access goes through the nested GestoreDBSQLite,
' whose methods each open and then close a single connection.
Option Explicit On
Option Strict On

Imports Neurotec.Biometrics
Imports Neurotec.Devices
Imports Neurotec.Images
Imports Neurotec.IO
Imports Neurotec.Licensing
Imports System.IO
Imports Mono.Data.Sqlite

Public Class GestioneImpronteBiometriche

#Region "Proprietà Locali"

    ''' <summary>
    ''' Folder and file name of the SQLite database, joined with Path.Combine on every database
    ''' call.
    ''' </summary>
    Private DBPath As String
    Private DBFile As String

    ''' <summary>
    ''' Form whose thread runs elaborazioneCattura through BeginInvoke. Captures that arrive while
    ''' its handle does not exist are dropped.
    ''' </summary>
    Private _container As Form

    '--------------------------------------------------------------------------------------------
    'Comuni
    '--------------------------------------------------------------------------------------------
    Private gestoreScanner As NDeviceManager

    '--------------------------------------------------------------------------------------------
    '
    '                               IDENTIFICAZIONE FINGER
    '
    '--------------------------------------------------------------------------------------------

    'immagine della fingerprint mostrata
    Private immagineMostrata As NGrayscaleImage
    'buffer della fingerprint mostrata
    Private modelloImprontaMostrataNBuf As NBuffer

#End Region

#Region "Delegati"
    ''' <summary>
    ''' Matches the signature of elaborazioneCattura, so BeginInvoke can pass the image, the log
    ''' text and the flag.
    ''' </summary>
    Public Delegate Sub elaborazioneCatturaDEL(ByVal image As NGrayscaleImage, ByVal logText As String, ByVal fromFile As Boolean)
#End Region

#Region "Eventi"

    ''' <summary>
    ''' Raised on the owner form's thread when exactly one stored template matches the capture. The
    ''' argument is that row's ID narrowed to Integer.
    ''' </summary>
    Public Event improntaIdentificata(ByVal idImpronta As Integer)
    ''' <summary>
    ''' Raised when extraction succeeded but no stored template, or more than one, matched. A failed
    ''' extraction raises neither event.
    ''' </summary>
    Public Event improntaSconosciuta()

    '---------------------------------------------------------------------------------------------
    'Gestione multithread
    '---------------------------------------------------------------------------------------------
    Public _threadAperti As Integer

#End Region

#Region "Proprietà Thread"

    ''' <summary>
    ''' The polling thread started by the constructor and stopped in Dispose.
    ''' </summary>
    Private _mioThread As Threading.Thread
    ''' <summary>
    ''' Read by AttesaCattura on each pass; once True, the loop ends after its current sleep.
    ''' </summary>
    Private _SCAN_STOP As Boolean

    'immagine
    Private _CAPTURE_Image As NGrayscaleImage
    ''' <summary>
    ''' Names the scanner that produced the latest preview. The polling thread reads it when it
    ''' forwards an image.
    ''' </summary>
    Private _CAPTURE_LogText As String

#End Region

#Region "Costruttore"

    ''' <summary>
    ''' Creates the template database when missing, hooks every fingerprint scanner the device
    ''' manager finds and starts the thread that hands each captured image to elaborazioneCattura
    ''' on the owner form's thread.
    ''' </summary>
    Public Sub New(ByVal DBPath As String, ByVal DBFile As String, ByVal owner As Form)
        Me.DBPath = DBPath
        Me.DBFile = DBFile
        Me._container = owner

        ' The file and table are created before any scanner starts, so the first capture can
        ' already be matched.
        Dim gestoreDB As New GestoreDBSQLite
        gestoreDB.CreazioneDataBase(Me.DBPath, Me.DBFile)

        ' The device manager is limited to fingerprint scanners. The loop hooks only devices that
        ' cast to NFScanner and starts capture on each, so previews from all of them feed the same
        ' slot.
        Me.gestoreScanner = New NDeviceManager(NDeviceType.FScanner, True, False)
        For Each dispositivo As NDevice In Me.gestoreScanner.Devices
            Dim scanner As NFScanner = TryCast(dispositivo, NFScanner)
            If Not IsNothing(scanner) Then
                AddHandler scanner.Preview, AddressOf scanner_ImmagineScansionata_NEW
                scanner.StartCapturing()
            End If
        Next

        Me._SCAN_STOP = False
        Me._mioThread = New Threading.Thread(AddressOf AttesaCattura)
        ' Background thread, so it does not keep the process alive if Dispose is never called.
        Me._mioThread.IsBackground = True
        Me._mioThread.Start()
    End Sub

    'consegna delle immagini catturate al thread del form
    Private Sub AttesaCattura()
        ' Counts running polling threads. The Finally decrement keeps the count right even when
        ' the loop ends through an exception or an abort.
        Threading.Interlocked.Increment(Me._threadAperti)
        Try
            While Not Me._SCAN_STOP
                ' Takes the pending image and empties the slot in one atomic step, so each capture
                ' is forwarded at most once. If several previews arrive within one 100 ms sleep,
                ' only the last one stored is seen.
                Dim immagine As NGrayscaleImage = Threading.Interlocked.Exchange(Me._CAPTURE_Image, Nothing)
                ' An image taken while the form has no handle is discarded, because it has already
                ' been removed from the slot.
                If Not IsNothing(immagine) AndAlso Not IsNothing(Me._container) AndAlso Me._container.IsHandleCreated Then
                    ' BeginInvoke queues the call without waiting, so extraction, matching and
                    ' both events run on the form's thread. fromFile is always False on this path.
                    Me._container.BeginInvoke(New elaborazioneCatturaDEL(AddressOf elaborazioneCattura), immagine, Me._CAPTURE_LogText, False)
                End If
                Threading.Thread.Sleep(100)
            End While
        Finally
            Threading.Interlocked.Decrement(Me._threadAperti)
        End Try
    End Sub

#End Region

#Region "Metodi Pubblici"

    'distruttore
    Public Sub Dispose()
        Try
            ' The stop flag is set first. The thread is then aborted below whether or not the loop
            ' has already ended.
            Me._SCAN_STOP = True

            'prima aspetto la chiusura del thread
            While IsNothing(Me._mioThread) = False
                ' The loop body runs once, because the field is set to Nothing right after Abort.
                Me._mioThread.Abort()
                Me._mioThread = Nothing
            End While

            'distruggo risorse del netrotec
            If Not Me.gestoreScanner Is Nothing Then
                ' The device manager is disposed only after the polling thread has been dealt
                ' with, and the field is cleared so a second Dispose skips this step.
                Me.gestoreScanner.Dispose()
                Me.gestoreScanner = Nothing
            End If
            ' Releases the extraction, matching and scanner license components named in the
            ' comma-separated list.
            NLicense.ReleaseComponents("Biometrics.FingerExtraction,Biometrics.FingerMatching,Devices.FingerScanners")

            MyBase.Finalize()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "Metodi Privati"

    'Scanner immagine scansionata
    Private Sub scanner_ImmagineScansionata_NEW(ByVal sender As Object, ByVal ea As NFScannerPreviewEventArgs)
        'copio l'immagine nella variabile di scambio
        Me._CAPTURE_Image = CType(ea.Image.Clone(), NGrayscaleImage)
        ' sender is cast to NFScanner to read its Id, so this handler must stay attached only to
        ' scanner Preview events. It runs on the scanner's event thread and overwrites any image
        ' not yet taken by the polling thread.
        Me._CAPTURE_LogText = String.Format("Image scanned from scanner {0}", CType(sender, NFScanner).Id)
    End Sub

    ''' <summary>
    ''' Keeps one clone of the image for display and enrollment and a separate clone for extraction,
    ''' so the extractor never works on the image that AggiungiImprontaDB later stores.
    ''' </summary>
    Private Sub elaborazioneCattura(ByVal image As NGrayscaleImage, ByVal logText As String, ByVal fromFile As Boolean)

        'immagine finale da mostrare
        Me.immagineMostrata = CType(image.Clone(), NGrayscaleImage)
        ' The previous capture's template is dropped before extraction, so it can never be paired
        ' with this new image.
        Me.modelloImprontaMostrataNBuf = Nothing

        Dim immagis As NGrayscaleImage = CType(image.Clone(), NGrayscaleImage)
        Dim modello As NFRecord = Nothing
        Dim extractor As NFExtractor = Nothing
        Try
            'estrazione dei modelli
            extractor = New NFExtractor()
            Dim status As NfeExtractionStatus
            ' Every capture is treated as a plain live scan at an unknown finger position. status
            ' is filled in by the call and decides whether identification runs.
            modello = extractor.Extract(immagis, NFPosition.Unknown, NFImpressionType.LiveScanPlain, status)

            'se è stato possibile assemblare correttamente un template, procedo
            If status = NfeExtractionStatus.TemplateCreated Then

                'finger da mostrare
                Me.modelloImprontaMostrataNBuf = modello.Save()

                'effettuo la processazione
                Me.ProcessoIdentificazione()

            End If

            'distruzione delle risorse create
            extractor.Dispose()
            ' Clearing the reference stops the Finally block from disposing the extractor a second
            ' time.
            extractor = Nothing

        Catch ex As Exception
            ' The error is rethrown, and because this runs through BeginInvoke it surfaces on the
            ' form's thread.
            Me.GestoreErroriInterna(ex)
        Finally
            ' Disposes the extractor when an exception skipped the Dispose inside the Try.
            If Not extractor Is Nothing Then
                extractor.Dispose()
            End If
        End Try

    End Sub


    'processa identificazione
    Private Sub ProcessoIdentificazione()
        ' Runs only after TemplateCreated, so the template buffer is set when Identifica reads it.
        Try

            '-----------------------------------------------------------------------------
            '                                   IDENTIFICAZIONE
            '-----------------------------------------------------------------------------
            Dim rigaTrovata As RigaDati = Nothing

            '-----------------------------------------------------------------------------
            '                               Identificazione
            '-----------------------------------------------------------------------------
            rigaTrovata = Me.Identifica(Me.modelloImprontaMostrataNBuf.ToArray)

            ' Nothing covers both no match and more than one match.
            If IsNothing(rigaTrovata) = False Then

                ' CInt throws OverflowException for an ID above Int32.MaxValue.
                RaiseEvent improntaIdentificata(CInt(rigaTrovata.ID))
            Else
                'impronta sconosciuta
                RaiseEvent improntaSconosciuta()

            End If

        Catch ex As Exception
            Me.GestoreErroriInterna(ex)
        End Try
    End Sub

    '---------------------------------------------------------------------------------------------------------
    '
    '                                           IDENTIFICAZIONE
    '
    '---------------------------------------------------------------------------------------------------------

    'identificazione da modello
    Private Function Identifica(ByVal modelloDaIdentificare As Byte()) As RigaDati
        ' Reads every stored row on each call and compares each stored template with the template
        ' buffer of the current capture.
        Dim ritorno As RigaDati = Nothing

        Try

            'controllo se l'immagine appartiene ad una qualche utenza

            Dim gestoreDB As New GestoreDBSQLite
            ' RitornaDati returns Nothing for an empty table, which leaves the match count at
            ' zero.
            Dim datiDB() As RigaDati = gestoreDB.RitornaDati(Me.DBPath, Me.DBFile)
            Dim quanteIdentificate As Integer = 0
            Dim indiceEsatto As Long = 0

            '-----------------------------------------------------------------------------------------------
            'comparazione
            '-----------------------------------------------------------------------------------------------
            If Not IsNothing(datiDB) Then
                For i As Long = 0 To UBound(datiDB)

                    'comparazione tra il modello dell'immagine appena acquisita ed i modelli presenti nel database verificando che ci sia match
                    If Me.Comparazione(modelloImprontaMostrataNBuf.ToArray(), datiDB(CInt(i)).MODELLO) > 0 Then

                        ' Counting every match instead of stopping at the first lets ambiguous
                        ' captures be rejected. For example, two matching rows give a count of 2
                        ' and a Nothing result.
                        quanteIdentificate += 1
                        ' Holds the index of the last matching row. It is used only when the count
                        ' ends at exactly 1.
                        indiceEsatto = i

                    End If

                Next i
            End If

            '-------------------------------------------------------------------------------------------------
            'valutazione di come è andata
            '-------------------------------------------------------------------------------------------------
            If quanteIdentificate = 1 Then

                'riconosciuta tassativamente una sola impronta all'interno del DB
                ritorno = datiDB(CInt(indiceEsatto))

            End If

        Catch ex As Exception
            ' Errors are rethrown, so a Nothing result means no unique match, never a failure.
            Me.GestoreErroriInterna(ex)
        End Try

        Return ritorno
    End Function

    ''' <summary>
    ''' Creates a new matcher for each pair and returns its Verify score. The result is 0 when
    ''' either template is Nothing, and Identifica counts any positive score as a match.
    ''' </summary>
    Private Function Comparazione(ByVal modello1 As Byte(), ByVal modello2 As Byte()) As Integer
        'ritorna lo score dell'impronta

        Dim ritorno As Integer = 0
        Dim match As NMatcher = Nothing

        Try
            match = New NMatcher()

            If Not modello1 Is Nothing AndAlso Not modello2 Is Nothing Then
                ritorno = match.Verify(modello1, modello2)
            End If

            'distruzione delle risorse create
            match.Dispose()
            ' Clearing the reference stops the Finally block from disposing the matcher twice.
            match = Nothing

        Catch ex As Exception
            Me.GestoreErroriInterna(ex)
        Finally
            If Not match Is Nothing Then
                match.Dispose()
            End If
        End Try

        Return ritorno

    End Function

    ''' <summary>
    ''' Returns the new row ID, or -1 when the last capture has no template. The ID 0 passed to
    ''' RigaDati is not written, and DENOMINAZIONE is stored as an empty string.
    ''' </summary>
    Public Function AggiungiImprontaDB() As Integer
        Dim ritorno As Integer = -1

        Try

            '-------------------------------------------------------------------------------
            'se ho memorizzato l'impronta allora procedo con l'inserzione della nuova impronta nel database
            '-------------------------------------------------------------------------------
            If Not IsNothing(Me.immagineMostrata) AndAlso Not IsNothing(Me.modelloImprontaMostrataNBuf) Then
                ' The library's Save writes the image into memory so it can be stored as a BLOB
                ' next to its template.
                Dim memStream As New MemoryStream
                ' The template is cleared when an extraction fails, so the image and template
                ' stored together come from the same capture.
                Me.immagineMostrata.Save(memStream)

                Dim rigaImpronta As New RigaDati(0, memStream.ToArray(), Me.modelloImprontaMostrataNBuf.ToArray(), "")
                Dim gestoreDB As New GestioneImpronteBiometriche.GestoreDBSQLite
                ' Returns the rowid that SQLite assigned, or -1 from the initial value when
                ' nothing was inserted.
                ritorno = gestoreDB.AggiungiRecord(Me.DBPath, Me.DBFile, rigaImpronta)

            End If

        Catch ex As Exception
            Me.GestoreErroriInterna(ex)
        End Try

        Return ritorno
    End Function

    ''' <summary>
    ''' Deletes every row but keeps the table, so later inserts still work. Without AUTOINCREMENT,
    ''' SQLite starts assigning IDs from 1 again once the table is empty.
    ''' </summary>
    Private Sub ResetDB(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            Dim gestoreDB As New GestoreDBSQLite()
            gestoreDB.Clear(Me.DBPath, Me.DBFile)
        Catch ex As Exception
            Me.GestoreErroriInterna(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Rethrows every exception it receives, so each caller's Catch passes errors upward rather
    ''' than handling them.
    ''' </summary>
    Private Sub GestoreErroriInterna(ByVal ex As Exception)

        'rigetto
        Throw ex

    End Sub

#End Region

#Region "Classi Private"

    'classe che rappresenta la riga del database
    Private Class RigaDati

#Region "Variabili Private"
        Private ID_int As Long
        Private IMMAGINE_int As Byte()
        Private MODELLO_int As Byte()
        Private DENOMINAZIONE_int As String
#End Region

#Region "Istruzioni del Costruttore"
        ''' <summary>
        ''' Rejects Nothing for both arrays and for the name, so every RigaDati carries all three.
        ''' The ID is not checked.
        ''' </summary>
        Public Sub New(ByVal ID As Long, ByVal IMMAGINE As Byte(), ByVal MODELLO As Byte(), ByVal DENOMINAZIONE As String)

            If IMMAGINE Is Nothing Then
                Throw New ArgumentNullException("IMMAGINE")
            End If

            If MODELLO Is Nothing Then
                Throw New ArgumentNullException("MODELLO")
            End If

            If DENOMINAZIONE Is Nothing Then
                Throw New ArgumentNullException("DENOMINAZIONE")
            End If

            Me.ID_int = ID
            Me.IMMAGINE_int = IMMAGINE
            Me.MODELLO_int = MODELLO
            Me.DENOMINAZIONE_int = DENOMINAZIONE
        End Sub
#End Region

#Region "Proprietà Pubbliche"

        Public ReadOnly Property ID() As Long
            Get
                Return Me.ID_int
            End Get
        End Property

        ''' <summary>
        ''' Returns the array given to the constructor itself, not a copy.
        ''' </summary>
        Public ReadOnly Property IMMAGINE() As Byte()
            Get
                Return Me.IMMAGINE_int
            End Get
        End Property

        Public ReadOnly Property MODELLO() As Byte()
            Get
                Return Me.MODELLO_int
            End Get
        End Property

        Public ReadOnly Property DENOMINAZIONE() As String
            Get
                Return Me.DENOMINAZIONE_int
            End Get
        End Property

#End Region

    End Class

    ''' <summary>
    ''' Holds at most one connection. Each public method opens it, runs its statements, then closes
    ''' and disposes it, so no connection stays open between calls.
    ''' </summary>
    Private Class GestoreDBSQLite

        Private connessione As SQLiteConnection = Nothing

#Region "Metodi Pubblici"

        'crea un database sqlite nel file indicato, se il file non esiste già
        Public Function CreazioneDataBase(ByVal percorsoFile As String, ByVal nomeFile As String) As Integer

            ' Returns 1 when the file was absent and the table was created, and 0 when the file
            ' already existed. The schema of an existing file is not checked.
            Dim ritorno As Integer = 0

            Try

                Dim pathCompleta As String = Path.Combine(percorsoFile, nomeFile)

                If System.IO.File.Exists(pathCompleta) = False Then
                    ritorno = 1
                    Me.ApriConnessione(percorsoFile, nomeFile)

                    Dim comandoCreazione As New SQLiteCommand

                    comandoCreazione.Connection = Me.connessione

                    comandoCreazione.CommandText = "CREATE TABLE IMPRONTE_BIOMETRICHE (ID INTEGER PRIMARY KEY, IMMAGINE BLOB NOT NULL, MODELLO BLOB NOT NULL, DENOMINAZIONE STRING NOT NULL)"
                    comandoCreazione.ExecuteNonQuery()

                    ' Closing in both the Try and the Finally is harmless, because
                    ' ChiudiConnessione does nothing once the field is Nothing.
                    Me.ChiudiConnessione()

                End If

            Catch ex As Exception
                Throw ex
            Finally
                Me.ChiudiConnessione()
            End Try

            Return ritorno
        End Function

        'ritorna l'indice auto generato della riga aggiunta
        Public Function AggiungiRecord(ByVal percorsoFile As String, ByVal nomeFile As String, ByVal [record] As RigaDati) As Integer
            Dim ritorno As Integer = -1

            Try
                Me.ApriConnessione(percorsoFile, nomeFile)

                Dim comandoAggiunta As New SQLiteCommand

                comandoAggiunta.Connection = Me.connessione

                comandoAggiunta.Parameters.AddWithValue("@immagine", [record].IMMAGINE)
                comandoAggiunta.Parameters.AddWithValue("@modello", [record].MODELLO)
                comandoAggiunta.Parameters.AddWithValue("@denominazione", [record].DENOMINAZIONE)

                ' Parameters carry the BLOBs and the name, so their contents never become part of
                ' the SQL text. ID is left out so SQLite assigns it.
                comandoAggiunta.CommandText = "INSERT INTO IMPRONTE_BIOMETRICHE (IMMAGINE, MODELLO, DENOMINAZIONE) VALUES (@immagine, @modello, @denominazione)"
                comandoAggiunta.ExecuteNonQuery()

                ' last_insert_rowid is tracked per connection, so it has to run on the same
                ' connection, still open, right after the INSERT.
                Dim command As New SQLiteCommand("SELECT last_insert_rowid()", Me.connessione)
                ' Convert.ToInt32 throws if the rowid exceeds Int32.MaxValue.
                ritorno = Convert.ToInt32(command.ExecuteScalar())

                Me.ChiudiConnessione()

            Catch ex As Exception
                Throw ex
            Finally
                Me.ChiudiConnessione()
            End Try

            Return ritorno
        End Function

        Public Function RitornaDati(ByVal percorsoFile As String, ByVal nomeFile As String) As RigaDati()
            ' Stays Nothing when the table has no rows, and callers must check for that.
            Dim ritorno() As RigaDati = Nothing
            Try
                Me.ApriConnessione(percorsoFile, nomeFile)

                Dim comandoRitornaDati As New SQLiteCommand
                comandoRitornaDati.Connection = Me.connessione
                comandoRitornaDati.CommandText = "SELECT ID, IMMAGINE, MODELLO, DENOMINAZIONE FROM IMPRONTE_BIOMETRICHE"
                Dim readerDati As SQLiteDataReader = comandoRitornaDati.ExecuteReader()

                While readerDati.Read()
                    Dim ID As Long
                    Dim IMMAGINE As Byte()
                    Dim MODELLO As Byte()
                    Dim DENOMINAZIONE As String

                    Dim lunghezzaImmagine As Long
                    Dim lunghezzaModello As Long

                    'estrazione dati | ID
                    ID = readerDati.GetInt64(0)

                    'estrazione dati | IMMAGINE
                    lunghezzaImmagine = readerDati.GetBytes(1, 0, Nothing, 0, 0)
                    ' GetBytes with a Nothing buffer returns the BLOB length. Using length - 1 as
                    ' the upper bound gives exactly that many bytes, so 512 bytes give indices
                    ' 0..511, and an empty BLOB gives an empty array.
                    Dim bufferImmagine(CInt(Fix(lunghezzaImmagine)) - 1) As Byte
                    readerDati.GetBytes(1, 0, bufferImmagine, 0, CInt(Fix(lunghezzaImmagine)))
                    IMMAGINE = bufferImmagine

                    'estrazione dati | MODELLO
                    lunghezzaModello = readerDati.GetBytes(2, 0, Nothing, 0, 0)
                    ' Same two-step read as the image: first the length, then the bytes.
                    Dim bufferModello(CInt(Fix(lunghezzaModello)) - 1) As Byte
                    readerDati.GetBytes(2, 0, bufferModello, 0, CInt(Fix(lunghezzaModello)))
                    MODELLO = bufferModello

                    'estrazione dati | DENOMINAZIONE
                    DENOMINAZIONE = readerDati.GetString(3)

                    'aggiunta all'array di ritorno
                    If IsNothing(ritorno) = True Then
                        ' The array grows by one slot per row: the first row gives 0..0 and the
                        ' third gives 0..2.
                        ReDim Preserve ritorno(0)
                    Else
                        ReDim Preserve ritorno(UBound(ritorno) + 1)
                    End If
                    ritorno(UBound(ritorno)) = New RigaDati(ID, IMMAGINE, MODELLO, DENOMINAZIONE)

                End While
                readerDati.Close()
                comandoRitornaDati.Dispose()

                Me.ChiudiConnessione()

            Catch ex As Exception
                Throw ex
            Finally
                Me.ChiudiConnessione()
            End Try

            Return ritorno
        End Function

        Public Sub Clear(ByVal percorsoFile As String, ByVal nomeFile As String)

            Try

                Me.ApriConnessione(percorsoFile, nomeFile)

                Dim comandoCleanup As New SQLiteCommand

                comandoCleanup.Connection = Me.connessione

                comandoCleanup.CommandText = "DELETE FROM IMPRONTE_BIOMETRICHE"
                comandoCleanup.ExecuteNonQuery()

                Me.ChiudiConnessione()

            Catch ex As Exception
                Throw ex
            Finally
                Me.ChiudiConnessione()
            End Try

        End Sub

        Public Sub ApriConnessione(ByVal percorsoFile As String, ByVal nomeFile As String)

            Try

                Dim pathCompleta As String = Path.Combine(percorsoFile, nomeFile)

                If IsNothing(Me.connessione) Then
                    ' The path is fixed when the connection is first created. A later call with
                    ' another path reuses the existing connection until that connection is closed.
                    Me.connessione = New SQLiteConnection("Version=3;New=False;Compress=False;Data Source=" & pathCompleta)
                End If

                ' Opens only when not already open, so calling this twice in a row does not throw.
                If Me.connessione.State <> System.Data.ConnectionState.Open Then
                    Me.connessione.Open()
                End If

            Catch ex As Exception
                Throw ex
            End Try

        End Sub

        Public Sub ChiudiConnessione()
            Try

                If IsNothing(Me.connessione) = False Then
                    ' Only an open connection is closed and released. A connection in any other
                    ' state stays in the field.
                    If Me.connessione.State = System.Data.ConnectionState.Open Then
                        Me.connessione.Close()
                        Me.connessione.Dispose()
                        Me.connessione = Nothing
                    End If
                End If


            Catch ex As Exception
                Throw ex
            End Try
        End Sub

#End Region

    End Class

#End Region

End Class
