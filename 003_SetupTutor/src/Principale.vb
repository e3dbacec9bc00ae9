Imports System.ServiceProcess

Public Class Principale
    Dim _percorsoRisorse As String = "c:\progetti_retail\Componenti_Setup\db_base\" 'percorso files script iniziale
    Dim _scriptSQL As String = "create_dbgestionale.sql" ' nome dello script SQL x creazione Database
    Dim _directoryArchivio As String = "c:\dbgestionale\" ' dove copiare i files del Databases
    Dim _istanzaSQL As String = "MSSQL$NEGOZIO_SQLEXP" ' nome dell'istanza di SQL Server da chiudere
    Dim _directorySorgente As String = "c:\progetti_retail\Componenti_Setup\db_base\mdf_ldf\" 'dove sono ubicati i files dei Database
    Dim _server As String = ".\NEGOZIO_SQLEXP" 'Dove si trova il databases
    Dim _database As String = "master"           'database al quale collegarsi x caricare il database prodotto
    Dim _UID As String = "sa"                    'Nome utente
    Dim _PWD As String = "<password>"            'Password accesso

    Private Sub Principale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The work below runs synchronously inside Load, so the form is shown and repainted by
        ' hand. Otherwise nothing would appear until it ends.
        Me.Visible = True

        _lblInfo.Text = "INIZIO DEL PROCESSO...."
        Me.Refresh()

        Installa()


        _lblInfo.Text = "FINE DEL PROCESSO"
        Me.Refresh()

        Timer1.Enabled = False
        _lblLed.BackColor = Color.FromArgb(64, 0, 0)
        ' Closing the main form ends the application, because shutdown follows the main form.
        Me.Close()
        Me.Dispose()


    End Sub

    Private Sub Installa()
        Dim controllaNumeroFiles, controllaNumeroDirectory As Integer
        Dim serviziosql As New System.ServiceProcess.ServiceController(_istanzaSQL)
        Dim inizio As Date

        _lblInfo.Text = "Controllo Esistenza Cartella Files Archivio!! Attendere..."
        Me.Refresh()

        'Controllo Esistenza Cartella dove questa il database
        If System.IO.Directory.Exists(_directoryArchivio) = True Then
            ' GetUpperBound on an empty array is -1, so adding 1 gives the count, and 0 when the
            ' folder is empty.
            controllaNumeroFiles = System.IO.Directory.GetFiles(_directoryArchivio).GetUpperBound(0) + 1
            controllaNumeroDirectory = System.IO.Directory.GetDirectories(_directoryArchivio).GetUpperBound(0) + 1
            'Controllo che nella cartella ci siano dei files
            If controllaNumeroDirectory + controllaNumeroFiles > 0 Then
                _lblInfo.Text = "La Cartella Files degli Archivi contiene già dei Files" & vbNewLine & _
                    "L'Archivio NON sarà Caricato !!!"
                Me.Refresh()
                MsgBox("Attenzione!!!!", MsgBoxStyle.Critical, "INFO")

                ' Any file or subfolder blocks the load, and the folder is left untouched.
                Return
            End If
        Else
            _lblInfo.Text = "La Cartella Files degli Archivi è stata creata correttamente!"
            Me.Refresh()

            System.IO.Directory.CreateDirectory(_directoryArchivio)
        End If

        'creazione nome archivio che lo riempira' 
        _lblInfo.Text = "Creazione Nome Archivio!  Attendere..."
        Me.Refresh()

        ' A failed script only shows a message. The service stop and the file copy still go ahead.
        If EseguiScriptSQL() > 0 Then
            MsgBox("ERRORE NELL'ESECUZIONE DELLO SCRIPT", MsgBoxStyle.Exclamation, "Informazione...")
        End If

        ' bloccare l'utenza del database sqsl prodotto
        If serviziosql.CanStop Then
            ' SQL Server keeps its database files open while running, so the service must be
            ' stopped before they can be overwritten.
            serviziosql.Stop()
        Else
            MsgBox("Il servizio non può essere arrestato")
        End If

        inizio = Date.Now

        Do
            ' Status is cached until Refresh, so without this call the loop would never see the
            ' change. The wait gives up after 60 seconds.
            serviziosql.Refresh()
            _lblInfo.Text = "Arresto Servizio SQL NEGOZIO!! Attendere..."
            Me.Refresh()
        Loop While Not serviziosql.Status = ServiceProcess.ServiceControllerStatus.Stopped _
            And DateDiff(DateInterval.Second, inizio, Date.Now) < 60

        If serviziosql.Status <> ServiceProcess.ServiceControllerStatus.Stopped Then
            _lblInfo.Text = "TIMEOUT SULL'ARRESTO DEL SERVIZIO"
            Me.Refresh()
            ' On timeout the files are not copied and the service stays stopped.
            Return
        End If


        ' copiare il file nella cartella di archivio
        _lblInfo.Text = "COPIA FILES IN CORSO!!  ATTENDERE......"
        Me.Refresh()

        Try
            My.Computer.FileSystem.CopyDirectory(_directorySorgente, _directoryArchivio, True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Informazione...")
        End Try

        _lblInfo.Text = "RIPRISTINO SERVIZIO SQL"
        Me.Refresh()

        Try
            ' If the start fails, the wait below still runs until its 60 second limit.
            serviziosql.Start()
        Catch ex As Exception
            MsgBox("Impossibile avviare il servizio")
        End Try

        inizio = Date.Now
        Do
            serviziosql.Refresh()
            _lblInfo.Text = "Avvio Servizio SQL NEGOZIO!! Attendere..."
            Me.Refresh()
        Loop While Not serviziosql.Status = ServiceProcess.ServiceControllerStatus.Running _
            And DateDiff(DateInterval.Second, inizio, Date.Now) < 60

        If serviziosql.Status <> ServiceProcess.ServiceControllerStatus.Running Then
            _lblInfo.Text = "TIMEOUT SU AVVIO DEL SERVIZIO"
            Me.Refresh()
            Return
        End If

        _lblInfo.Text = "RIPRISTINO SERVIZIO SQL"
        Me.Refresh()

    End Sub


    ''' <summary>
    ''' Returns 0 on success, 1 for a SqlException and 2 for any other exception. EseguiScript passes
    ''' its errors on to this function, which shows them.
    ''' </summary>
    Private Function EseguiScriptSQL() As Integer
        Dim strfile As String
        Dim strconnection As Object

        Try
            'connessione al db

            strconnection = "SERVER=" & _server & ";DATABASE=" & _database & ";UID=" & _UID & ";PWD=" & _PWD & ";"
            'Legge dal file lo script e lo riporta in una stringa

            strfile = GestioneFiles.LeggiFile(_percorsoRisorse, _scriptSQL)


            EseguiScript(strconnection, strfile, True)

            _lblInfo.Text = "Creazione Nome Archivio avvenuta con successo!!"
            Me.Refresh()

            Return 0

        Catch sqlel As SqlClient.SqlException
            MsgBox(sqlel.Message, MsgBoxStyle.Exclamation, "Informazione...")
            Return 1
        Catch el As Exception
            MsgBox(el.Message, MsgBoxStyle.Exclamation, "Informazione...")
            Return 2
        End Try

    End Function

    Private Sub EseguiScript(ByVal connessione As String, ByVal stringaComando As String, ByVal modalita As Boolean)

        Dim dbConnect As SqlClient.SqlConnection = Nothing
        Dim dbCommand As SqlClient.SqlCommand = Nothing
        Dim arraycomandi() As String

        Try
            dbConnect = New SqlClient.SqlConnection
            dbConnect.ConnectionString = connessione
            dbConnect.Open()

            dbCommand = dbConnect.CreateCommand
            With dbCommand
                ' 0 means no time limit, so long creation batches are not cut off.
                .CommandTimeout = 0
                .CommandType = CommandType.Text
            End With

            If modalita = True Then 'modalita senza punto e virgola
                ' GO is not T-SQL, so the script is split into batches at each line feed followed
                ' by uppercase GO. With CRLF endings, "A" CRLF "GO" CRLF "B" gives the batches "A"
                ' CR and CR LF "B".
                arraycomandi = Split(stringaComando, vbLf & "GO")
            Else 'modalita sostituisce le occorrenze di "vblf go" con ";" e lavora con il punto e virgola
                stringaComando = Replace(stringaComando, vbLf & "GO", ";")
                arraycomandi = Split(stringaComando, ";")
            End If

            'ESECUZIONE COMANDI
            For l As Integer = 0 To arraycomandi.Length - 1
                ' A script ending with a GO line leaves an empty last batch, which is skipped.
                If arraycomandi(l).Trim().Length > 0 Then
                    With dbCommand
                        .CommandText = arraycomandi(l)
                        .ExecuteNonQuery()
                    End With
                End If
            Next l

        Catch sqlel As SqlClient.SqlException
            Throw
        Catch el As Exception
            Throw
        Finally
            ' This also runs after the Throw in either Catch.
            If dbCommand IsNot Nothing Then dbCommand.Dispose()
            If dbConnect.State <> ConnectionState.Closed Then
                dbConnect.Close()
            End If
            dbConnect.Dispose()
        End Try

    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' At 500 ms per tick, the indicator goes dark and bright once per second.
        If _lblLed.BackColor = Color.FromArgb(64, 0, 0) Then
            _lblLed.BackColor = Color.FromArgb(255, 0, 0)

        Else
            _lblLed.BackColor = Color.FromArgb(64, 0, 0)
        End If
    End Sub
End Class
