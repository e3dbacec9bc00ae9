Imports System.IO
Imports System.Net
Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Runtime.Serialization
Imports System.Text
Imports System.Windows.Forms
Imports Xunit
Imports Aggiornamento_Tabacchi_belneza

''' <summary>
''' The tobacco update program. Without a licence key it refuses (run as a program). Its update
''' and import jobs are tested behind the check: the form is built without its constructor (which
''' runs the check), then given what the constructor sets after the check, and the routines its
''' timers call are run, with the files served by a local HTTP peer.
''' </summary>
Public Class AggiornamentoTests
    Private Const DB As String = "SERVER=127.0.0.1;DATABASE=dbgestionale;UID=sa;PWD=sa;"
    Private Shared ReadOnly Rnd As New Random()

    Private Shared Function Valore(ByVal sql As String, ByVal ParamArray par() As Object) As Object
        Using cn As New SqlConnection(DB)
            cn.Open()
            Dim cmd = cn.CreateCommand()
            cmd.CommandText = sql
            For i = 0 To par.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, par(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ' Serves the files of a dictionary (name -> content) under http://127.0.0.1:port/agg/.
    Private Class Sito
        Friend ReadOnly Url As String
        Private ReadOnly _h As New HttpListener()
        Friend Sub New(ByVal file As Dictionary(Of String, String))
            ' Binding to port 0 lets the system pick a free port. The listener is stopped at once
            ' so HttpListener can take that port number.
            Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
            l.Start()
            Dim p = CType(l.LocalEndpoint, IPEndPoint).Port
            l.Stop()
            Url = "http://127.0.0.1:" & p & "/agg/"
            ' The prefix covers the whole host, so requests outside /agg/ also reach the loop
            ' below.
            _h.Prefixes.Add("http://127.0.0.1:" & p & "/")
            _h.Start()
            Dim t As New Threading.Thread(
                Sub()
                    ' The loop only ends when Ferma stops the listener. GetContext then throws,
                    ' and the empty catch lets the thread finish quietly.
                    Try
                        While True
                            Dim ctx = _h.GetContext()
                            ' Strips the "/agg/" prefix to get the dictionary key, so
                            ' /agg/New_Articoli.txt looks up New_Articoli.txt.
                            Dim nome = ctx.Request.Url.AbsolutePath.Substring("/agg/".Length)
                            If file.ContainsKey(nome) Then
                                ' Content is encoded as ASCII, so served files should hold only
                                ' ASCII characters.
                                Dim b = Encoding.ASCII.GetBytes(file(nome))
                                ctx.Response.OutputStream.Write(b, 0, b.Length)
                            Else
                                ' Names missing from the dictionary get an empty 404 response.
                                ctx.Response.StatusCode = 404
                            End If
                            ctx.Response.Close()
                        End While
                    Catch ex As Exception
                    End Try
                End Sub)
            ' As a background thread it cannot keep the test process alive after the tests end.
            t.IsBackground = True
            t.Start()
        End Sub
        Friend Sub Ferma()
            _h.Stop()
        End Sub
    End Class

    ' The form as its constructor leaves it after a passed check: components, then the settings.
    Private Shared Function DietroIlControllo(ByVal cartella As String) As mainForm
        ' Allocates the form with every field at its default and runs no constructor, so neither
        ' the licence check nor mainForm's field initializers execute.
        Dim f = CType(FormatterServices.GetUninitializedObject(GetType(mainForm)), mainForm)
        ' Runs the base Form constructor on the same object, so Windows Forms state exists before
        ' InitializeComponent adds controls.
        GetType(Form).GetConstructor(Type.EmptyTypes).Invoke(f, Nothing)
        Chiama(f, "InitializeComponent")
        ' These are the private fields the constructor sets after its check. Every path is the
        ' test's temp folder, which ends in "/" so file names can be appended directly. The file
        ' names match the keys the Sito serves.
        Dim valori As New Dictionary(Of String, Object) From {
            {"_stringaConnessione", DB}, {"_key", "001"}, {"_keyaz", "001"}, {"_errorMode", 0},
            {"_pathErrori", cartella}, {"_fileAggiornamenti", "Date_Agg_Tabacchi.txt"},
            {"_pathFileListaAggiornamenti", cartella}, {"_pathFileAggiornamenti", cartella},
            {"_fileInserimenti", "New_Articoli.txt"}, {"_pathFileInserimentoArticoli", cartella}}
        For Each v In valori
            ' GetField returns Nothing for a name mainForm does not declare, so a renamed field
            ' fails here.
            GetType(mainForm).GetField(v.Key, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, v.Value)
        Next
        Return f
    End Function

    Private Shared Sub Chiama(ByVal f As mainForm, ByVal nome As String, ByVal ParamArray args() As Object)
        ' Exceptions thrown inside the invoked method arrive wrapped in a
        ' TargetInvocationException.
        GetType(mainForm).GetMethod(nome, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, args)
    End Sub

    Private Shared Function Cartella() As String
        ' A new folder for each call keeps test runs from sharing files.
        Dim d = Path.Combine(Path.GetTempPath(), "aggtab-" & Guid.NewGuid.ToString("N")) & "/"
        Directory.CreateDirectory(d)
        Return d
    End Function

    <Fact>
    Public Sub RefusesToStartWithoutALicenceKey()
        Dim run = Cartella()
        ' The Configs tree, and the Trace.log checked at the end, sit under a folder literally
        ' named "C:" inside the working directory. This is where the program's paths resolve in
        ' this run.
        Directory.CreateDirectory(Path.Combine(run, "C:", "Progetti_Retail", "MASTER", "Configs"))
        Dim src As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Climbs from the test output folder until it finds the project folder, which holds the
        ' real settings file.
        While Not Directory.Exists(Path.Combine(src.FullName, "007_AggiornamentoTabacchibelneza"))
            src = src.Parent
        End While
        File.Copy(Path.Combine(src.FullName, "007_AggiornamentoTabacchibelneza", "src", "Configs", "Impostazioni.xml"),
                  Path.Combine(run, "C:", "Progetti_Retail", "MASTER", "Configs", "Impostazioni.xml"))
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AggiornamentoTabacchibelneza.exe") & """")
        psi.UseShellExecute = False
        psi.WorkingDirectory = run
        ' MONO_IOMAP=all makes Mono resolve Windows-style paths, with backslashes and case
        ' differences, against the Unix file system.
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p = Process.Start(psi)
            ' The program should exit on its own. The one-minute limit and Kill stop a hanging run
            ' from blocking the suite.
            Dim finito = p.WaitForExit(60000)
            If Not finito Then p.Kill()
            Assert.True(finito, "the program kept running without a licence key")
        End Using
        Assert.Contains("BELNEZAKeyManager.kat non esiste", File.ReadAllText(Path.Combine(run, "C:", "Trace.log")))
    End Sub

    <Fact>
    Public Sub AppliesADatedUpdateToThePrices()
        Dim d = Cartella()
        ' Only the first code gets an article row, so the update must also handle a price for an
        ' unknown article.
        Dim codice = "AAMS" & Rnd.Next(100000, 999999), assente = "AAMS" & Rnd.Next(100000, 999999)
        Dim nomeFile = "AGG_" & Guid.NewGuid.ToString("N").Substring(0, 12) & ".sql"
        ' CODICE is "T" plus the code, while the update rows match on CODARTFORNITORE.
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODARTFORNITORE, PREZZOVENDITA) VALUES (@p0, 'MARCA ROSSA', @p1, 5)", "T" & codice, codice)
        ' The list file opens with an invalid line, then dates today's file as dd/MM/yyyy followed
        ' by its name. The update file is SQL batches separated by GO lines, filling the buffer
        ' table.
        Dim sito As New Sito(New Dictionary(Of String, String) From {
            {"Date_Agg_Tabacchi.txt", "riga non valida" & vbCrLf & Date.Today.ToString("dd/MM/yyyy") & " " & nomeFile & vbCrLf},
            {nomeFile, "INSERT INTO TBAGGTAB_BUFFER (CODARTFORNITORE, PREZZO) VALUES ('" & codice & "', 5.80)" & vbCrLf & "GO" & vbCrLf &
                       "INSERT INTO TBAGGTAB_BUFFER (CODARTFORNITORE, PREZZO) VALUES ('" & assente & "', 4.00)" & vbCrLf & "GO" & vbCrLf}})
        Dim f = DietroIlControllo(d)
        Try
            ' Called directly with the site URL, in place of the timer.
            Chiama(f, "esegui_aggiornamento", sito.Url)
        Finally
            f.Dispose() ' its tray icon must not outlive the test (Mono ends the run on its finalizer)
            sito.Ferma()
        End Try
        ' The article's price of 5 must now read 5.80 from the buffer, compared to 3 decimal
        ' places.
        Assert.Equal(5.8, CDbl(Valore("SELECT PREZZOVENDITA FROM ARTICOLI WHERE CODICE = @p0", "T" & codice)), 3)
        Assert.True(CBool(Valore("SELECT EFFETTUATO FROM TBAGGTAB_LISTA_AGGIORNAMENTI WHERE NOMEFILE = @p0", nomeFile)))
        ' The matched row and the unmatched row must end in different states, 10 and 4.
        Assert.Equal(10, CInt(Valore("SELECT STATO FROM TBAGGTAB_RECORD_AGGIORNAMENTI WHERE CODARTFORNITORE = @p0", codice)))
        Assert.Equal(4, CInt(Valore("SELECT STATO FROM TBAGGTAB_RECORD_AGGIORNAMENTI WHERE CODARTFORNITORE = @p0", assente)))
        ' The buffer must be empty once the update is applied.
        Assert.Equal(0L, CLng(Valore("SELECT COUNT(*) FROM TBAGGTAB_BUFFER")))
    End Sub

    ' One line of New_Articoli.txt (184 characters).
    Private Shared Function Riga(ByVal cod As String, ByVal barcode As String, ByVal nome As String, ByVal confezione As String) As String
        ' Field widths 16, 20, 100, 20, 10, 9, 4 and 5 add up to the 184 characters. The "5" field
        ' is the one the import test expects as the selling price.
        Return cod.PadRight(16) & barcode.PadRight(20) & nome.PadRight(100) & confezione.PadRight(20) &
               "4".PadLeft(10) & "5".PadLeft(9) & "0020" & "00010"
    End Function

    <Fact>
    Public Sub ImportsNewArticlesFromTheBaseArticle()
        Dim d = Cartella()
        ' The base article carries supplier and classification codes. "nuovo" exists only in the
        ' file, and "esistente" is already in ARTICOLI.
        Dim base = "B" & Rnd.Next(100000, 999999), nuovo = "N" & Rnd.Next(100000, 999999), esistente = "E" & Rnd.Next(100000, 999999)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODARTFORNITORE, CODFORNITORE, CODMARCA, CODGRUPPO, CODCATEGORIA) " &
               "VALUES (@p0, 'ARTICOLO BASE', @p0, 'LOGISTA', 'MARCHE', 'SIGARETTE', 'TABACCHI')", base)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODARTFORNITORE) VALUES (@p0, 'GIA PRESENTE', @p0)", esistente)
        Dim sito As New Sito(New Dictionary(Of String, String) From {
            {"New_Articoli.txt", Riga(nuovo, "8000000" & nuovo.Substring(1), "SIGARETTE NUOVE", "9000000" & nuovo.Substring(1)) & vbCrLf &
                                 Riga(esistente, "8111111" & esistente.Substring(1), "GIA PRESENTE", "") & vbCrLf}})
        Dim f = DietroIlControllo(d)
        ' Sets which existing article new imports copy their supplier and category from, as the
        ' assertions below check.
        GetType(mainForm).GetField("_codice_art_fornitore", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, base)
        Try
            Chiama(f, "esegui_inserimento", sito.Url)
        Finally
            f.Dispose()
            sito.Ferma()
        End Try
        ' The program assigns CODICE itself, so the new article is found through its supplier
        ' code.
        Dim codice = CStr(Valore("SELECT CODICE FROM ARTICOLI WHERE CODARTFORNITORE = @p0", nuovo))
        Assert.Equal("SIGARETTE NUOVE", CStr(Valore("SELECT DENOMINAZIONE FROM ARTICOLI WHERE CODICE = @p0", codice)))
        Assert.Equal("TABACCHI", CStr(Valore("SELECT CODCATEGORIA FROM ARTICOLI WHERE CODICE = @p0", codice)))
        Assert.Equal("LOGISTA", CStr(Valore("SELECT CODFORNITORE FROM ARTICOLI WHERE CODICE = @p0", codice)))
        Assert.Equal(5.0, CDbl(Valore("SELECT PREZZOVENDITA FROM ARTICOLI WHERE CODICE = @p0", codice)))
        ' The file's pack-code field must become the barcode in CONFEZIONI.
        Assert.Equal("9000000" & nuovo.Substring(1), CStr(Valore("SELECT CODICEABARRE FROM CONFEZIONI WHERE CODARTICOLO = @p0", codice)))
        ' The file line for an article already present must not create a second row.
        Assert.Equal(1L, CLng(Valore("SELECT COUNT(*) FROM ARTICOLI WHERE CODARTFORNITORE = @p0", esistente)))
        ' After the import, the downloaded file must be removed from the folder.
        Assert.False(File.Exists(d & "New_Articoli.txt"))
    End Sub
End Class
