Imports System.IO
Imports System.Data.SqlClient
Imports System.Reflection
Imports Xunit

''' <summary>
''' JalreVex's weekly export: the file built from the database, then sent by FTP, else HTTP, else
''' mail, to local peers. Each test lays out its run folder (C:/PROGETTI_RETAIL/JalreVex/
''' impostazioni.xml, which the program reads from the working directory) and runs the form's own
''' routines as its timer does.
''' </summary>
Public Class EsportazioneTests
    Private Const DB As String = "SERVER=127.0.0.1;DATABASE=dbgestionale;UID=sa;PWD=sa;"
    Private Const PORTA_MAIL As Integer = 25251
    Private Shared ReadOnly Rnd As New Random()

    Private Shared Sub Esegui(ByVal sql As String, ByVal ParamArray par() As Object)
        Using cn As New SqlConnection(DB)
            cn.Open()
            Dim cmd = cn.CreateCommand()
            cmd.CommandText = sql
            For i = 0 To par.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, par(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' Run folder with its settings; returns the folder of the data files.
    Private Shared Function Cartella(ByVal keyaz As String, ByVal ftp As String, ByVal url As String) As String
        ' Makes a fresh folder on each call, named from a GUID in "N" form (32 hex digits, no
        ' dashes), so runs never share data files.
        Dim run = Path.Combine(Path.GetTempPath(), "jalrevex-" & Guid.NewGuid.ToString("N"))
        Dim conf = Path.Combine(run, "C:", "PROGETTI_RETAIL", "JalreVex")
        ' The trailing slash matters because file names are later appended to this path by plain
        ' string concatenation.
        Dim dati = Path.Combine(run, "dati") & "/"
        Directory.CreateDirectory(conf)
        Directory.CreateDirectory(dati)
        ' Each Replace acts only if the template holds that exact attribute text. Otherwise that
        ' setting silently keeps the template's value.
        Dim xml = File.ReadAllText(Path.Combine(Sorgenti(), "impostazioni.xml")) _
            .Replace("keyaz=""001""", "keyaz=""" & keyaz & """") _
            .Replace("C:/PROGETTI_RETAIL/JalreVex/dati/", dati) _
            .Replace("indirizzo_ftp_belneza=""127.0.0.1""", "indirizzo_ftp_belneza=""" & ftp & """") _
            .Replace("http://127.0.0.1/caltavia/ricevi.php", url) _
            .Replace("codice_shop=""1""", "codice_shop=""12345""")
        File.WriteAllText(Path.Combine(conf, "impostazioni.xml"), xml)
        ' This changes the process-wide working directory, so every test saves the old one first
        ' and restores it in its Finally block.
        Environment.CurrentDirectory = run
        Return dati
    End Function

    Private Shared Function Sorgenti() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Walks up from the test binary folder until a parent holds 005_JalreVex. If none does, d
        ' becomes Nothing and the loop throws.
        While Not Directory.Exists(Path.Combine(d.FullName, "005_JalreVex"))
            d = d.Parent
        End While
        Return Path.Combine(d.FullName, "005_JalreVex", "src")
    End Function

    Private Shared Function Chiama(ByVal f As JalreVex.Main, ByVal nome As String, ByVal ParamArray args() As Object) As Object
        ' Finds a private instance method by name. An unknown name makes GetMethod return Nothing.
        ' An exception thrown inside the method arrives wrapped in a TargetInvocationException.
        Return GetType(JalreVex.Main).GetMethod(nome, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, args)
    End Function

    ' An article of company keyaz with two sales on two days of the week starting lunedi.
    Private Shared Function Vendite(ByVal keyaz As String, ByVal lunedi As Date) As String
        ' Random.Next excludes its upper bound, so the suffix always has seven digits, e.g.
        ' TAB4821937. This keeps each run's article apart in the shared database.
        Dim codFor = "TAB" & Rnd.Next(1000000, 9999999)
        ' The article code is the company key followed by the supplier code, e.g. J42TAB4821937.
        Dim codice = keyaz & codFor
        Esegui("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODEBARCODE, CODARTFORNITORE, PREZZOVENDITA, GIACENZA, CODCATEGORIA) " &
               "VALUES (@p0, 'SIGARETTE PROVA', '8001234567890', @p1, 4.5, 20, 'TABACCHI')", codice, codFor)
        ' The two sales sit at 10:00 on the first day and 18:00 on the seventh. A week range must
        ' therefore include the whole last day to count both.
        Esegui("INSERT INTO VENDITE (DATAVENDITA, CODARTICOLO, QTA, IMPORTO, CODAZIENDA) VALUES (@p0, @p1, 3, 12.5, @p2)", lunedi.AddHours(10), codice, keyaz)
        Esegui("INSERT INTO VENDITE (DATAVENDITA, CODARTICOLO, QTA, IMPORTO, CODAZIENDA) VALUES (@p0, @p1, 2, 10, @p2)", lunedi.AddDays(6).AddHours(18), codice, keyaz)
        Return codFor
    End Function

    Private Shared Function Keyaz() As String
        ' Gives "J" plus a number from 10 to 98, since the upper bound is excluded.
        Return "J" & Rnd.Next(10, 99)
    End Function

    <Fact>
    Public Sub BuildsTheWeeklyFileAndSendsItByFtp()
        Dim prima = Environment.CurrentDirectory
        Dim ftp As New FtpPeer()
        Try
            Dim az = Keyaz()
            Dim codFor = Vendite(az, #11/30/2026#)
            ' The HTTP address uses port 1, which no peer here listens on, so only the FTP route
            ' can deliver.
            Dim dati = Cartella(az, "127.0.0.1:" & ftp.Porta, "http://127.0.0.1:1/")
            Dim f As New JalreVex.Main()

            ' The range starts on the Monday the sales were seeded from and ends six days later.
            Chiama(f, "creazione_file_dati", #11/30/2026#, #12/6/2026#)
            Dim creato = Directory.GetFiles(dati, "NEWTGS*.txt").Single()
            Dim righe = File.ReadAllLines(creato)
            ' The header must end with the shop code 12345 that Cartella wrote into the settings,
            ' zero-padded to seven characters.
            Assert.Equal("1" & "2" & "30112026" & "06122026" & "001" & "0012345", righe(0))
            Assert.All(righe.Skip(1), Sub(r) Assert.Equal(181, r.Length))
            Assert.Equal("2" & codFor.PadRight(16) & "8001234567890" & "SIGARETTE PROVA".PadRight(50) & "000000500" & "0000002250" &
                         "00000" & "0000" & "00" & "00450" & "00002000" & "00000" & "00000000" & "0" & "0000000" & "0000000" &
                         "TABACCHI".PadRight(30), righe.Single(Function(r) r.StartsWith("2" & codFor)))

            Chiama(f, "trasmissione_dati")
            Assert.Empty(Directory.GetFiles(dati))
            Dim inviato = ftp.File.Single()
            Assert.Equal("/caltavia/" & Path.GetFileName(creato), inviato.Key)
            ' FtpPeer stores uploads as ASCII text, so the expected value is the file's lines
            ' rejoined with a final line break.
            Assert.Equal(String.Join(Environment.NewLine, righe) & Environment.NewLine, inviato.Value)
        Finally
            Environment.CurrentDirectory = prima
        End Try
    End Sub

    <Fact>
    Public Sub WithoutFtpSendsByHttpThenByMail()
        Dim prima = Environment.CurrentDirectory
        Dim http As New HttpPeer("OK")
        Dim mail As New SmtpPeer(PORTA_MAIL)
        Try
            ' nothing listens on the FTP address
            Dim dati = Cartella(Keyaz(), "127.0.0.1:" & PortaLibera(), http.Url)
            Dim f As New JalreVex.Main()

            ' A ready file is placed directly in the folder, so only the sending step is
            ' exercised.
            File.WriteAllText(dati & "NEWTGS_2026049_0010012345.txt", "1PRIMO" & vbCrLf)
            Chiama(f, "trasmissione_dati")
            Assert.Empty(Directory.GetFiles(dati))
            Assert.Contains("1PRIMO", http.Corpi.Single())
            Assert.Empty(mail.Messaggi)

            ' the page answers something else than OK: the file goes by mail
            http.Risposta = "ERRORE"
            File.WriteAllText(dati & "NEWTGS_2026050_0010012345.txt", "1SECONDO" & vbCrLf)
            Chiama(f, "trasmissione_dati")
            Assert.Empty(Directory.GetFiles(dati))
            ' HTTP is tried first for each file, so the second file adds a second body before mail
            ' is used.
            Assert.Equal(2, http.Corpi.Count)
            Dim m = mail.Messaggi.Single()
            Assert.Contains("Subject: Dati settimanali negozio n.12345", m)
            ' The week number expected in the mail is the one that also appears in the file's
            ' name.
            Assert.Contains("Settimana n: 50", m)
            Assert.Contains("NEWTGS_2026050_0010012345.txt", m)
        Finally
            ' Stops the fixed-port listener so a later run can bind port 25251 again.
            mail.Ferma()
            Environment.CurrentDirectory = prima
        End Try
    End Sub

    <Fact>
    Public Sub TimerRoutineMakesLastWeeksFileOncePerWeek()
        Dim prima = Environment.CurrentDirectory
        Dim ftp As New FtpPeer()
        Try
            ' Clears the table before the first call so records left by earlier runs cannot change
            ' the outcome.
            Esegui("DELETE FROM CALTAVIA_CONTROLLO")
            Dim oggi = Date.Today
            ' DayOfWeek counts Sunday as 0 and Monday as 1, so this finds the current week's
            ' Monday. On a Wednesday (3) it adds 1-3 = -2 days. On a Sunday it adds 1-0-7 = -6
            ' days.
            Dim lunedi = oggi.AddDays(DayOfWeek.Monday - oggi.DayOfWeek - If(oggi.DayOfWeek = DayOfWeek.Sunday, 7, 0))
            Dim az = Keyaz()
            Dim codFor = Vendite(az, lunedi.AddDays(-7))
            Dim dati = Cartella(az, "127.0.0.1:" & ftp.Porta, "http://127.0.0.1:1/")
            Dim f As New JalreVex.Main()

            ' Called twice in a row. The single upload expected below means the second call must
            ' not produce another file.
            Chiama(f, "esportazione_dati")
            Chiama(f, "esportazione_dati")
            ' Values 1 to 4 cover Monday through Thursday. Sunday, which is 0, falls outside.
            If oggi.DayOfWeek >= DayOfWeek.Monday AndAlso oggi.DayOfWeek <= DayOfWeek.Thursday Then
                ' made and sent on the first call only, covering last Monday to Sunday
                Dim inviato = ftp.File.Single()
                ' The expected header begins with last week's Monday and Sunday in ddMMyyyy form.
                Assert.StartsWith("12" & lunedi.AddDays(-7).ToString("ddMMyyyy") & lunedi.AddDays(-1).ToString("ddMMyyyy"), inviato.Value)
                Assert.Contains("2" & codFor, inviato.Value)
                Dim conf = File.ReadAllText(Path.Combine("C:", "PROGETTI_RETAIL", "JalreVex", "impostazioni.xml"))
                Assert.Contains("job=""false""", conf)
            Else
                ' Friday to Sunday: no file is made
                Assert.Empty(ftp.File)
            End If
            ' Checked in both branches: no file may be left behind in the data folder.
            Assert.Empty(Directory.GetFiles(dati))
        Finally
            Environment.CurrentDirectory = prima
        End Try
    End Sub
End Class
