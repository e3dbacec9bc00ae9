Imports System.IO
Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports Xunit

''' <summary>
''' WatchFolder's timer job: Catalogo.DAT and Update.DAT imported into the database, Vendite.DAT
''' written. The run folder is laid out as the service's start lays it out (WatchFile.xml in the
''' working directory; the watched folder beside it, and for each data file the name
''' "folder\\file" that WatchFolder tests with File.Exists, linked to the file in the folder).
''' The timer is the object's own, brought from 2 minutes down to a fraction of a second.
''' </summary>
Public Class WatchFolderTests
    Private Const DB As String = "SERVER=127.0.0.1;DATABASE=dbgestionale;UID=sa;PWD=sa;"
    Private Shared ReadOnly Rnd As New Random()

    <DllImport("libc", SetLastError:=True)>
    Private Shared Function symlink(ByVal target As String, ByVal linkpath As String) As Integer
    End Function

    Private Shared Function Codice(ByVal n As Integer) As String
        Return CStr(Rnd.Next(100000, 999999)) & n.ToString("000000")
    End Function

    ' One Catalogo.DAT / Update.DAT line (120 characters, 140 with id titolo and filler).
    Private Shared Function Riga(ByVal inforete As String, ByVal barcode As String, ByVal titolo As String,
                                 ByVal euro As String, ByVal cent As String, ByVal fornito As String,
                                 Optional ByVal idTitolo As String = Nothing) As String
        Dim r As String = inforete.PadRight(12) & barcode.PadRight(13) & "00001" & titolo.PadRight(20) &
            "SOTTOTITOLO".PadRight(20) & "N.12".PadRight(8) & "20261215" & "SET" & "04" & euro.PadLeft(7) & cent &
            "".PadRight(13) & fornito.PadLeft(7, "0"c)
        If idTitolo IsNot Nothing Then r &= idTitolo.PadRight(12) & "FILLER".PadRight(8)
        Return r
    End Function

    Private Shared Function Cartella() As String
        Dim run As String = Path.Combine(Path.GetTempPath(), "watchfolder-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(run, "inforete"))
        File.WriteAllText(Path.Combine(run, "WatchFile.xml"),
            "<cfg><path name=""" & Path.Combine(run, "inforete") & """/>" &
            "<articolo key=""001"" keyaz=""001"" utente=""RALRETOR"" codicefornitore=""INFORETE"" codicecategoria=""EDICOLA"" codicegruppo=""RIVISTE"" codicemarca=""EDITORI""/>" &
            "<check ralretor_gold=""0""/><dbfs name=""FSALL""/></cfg>")
        For Each nome In {"Catalogo.DAT", "Update.DAT", "Vendite.DAT"}
            symlink(Path.Combine(run, "inforete", nome), Path.Combine(run, "inforete\\" & nome))
        Next
        Return run
    End Function

    ' Builds WatchFolder in the run folder (it reads WatchFile.xml from the working directory),
    ' lets its timer fire once and waits for that run to end.
    Private Shared Sub UnGiroDelTimer(ByVal run As String)
        Dim prima As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = run
        Dim wf As MonitorServices.WatchFolder
        Try
            wf = New MonitorServices.WatchFolder("sa", "sa", "127.0.0.1", "dbgestionale")
        Finally
            Environment.CurrentDirectory = prima
        End Try
        Dim timer = CType(GetType(MonitorServices.WatchFolder).GetProperty("_orologio", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(wf), Timers.Timer)
        Dim occupato = GetType(MonitorServices.WatchFolder).GetField("_fOccupato", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim giri As Integer = 0
        AddHandler timer.Elapsed, Sub() giri += 1
        timer.Interval = 200
        Dim limite = DateTime.Now.AddSeconds(60)
        While giri = 0 AndAlso DateTime.Now < limite
            Threading.Thread.Sleep(50)
        End While
        timer.Enabled = False
        Threading.Thread.Sleep(100)
        While CBool(occupato.GetValue(wf)) AndAlso DateTime.Now < limite
            Threading.Thread.Sleep(50)
        End While
        Assert.True(giri > 0, "the timer never fired")
    End Sub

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

    <Fact>
    Public Sub TimerImportsCatalogoAndUpdateAndWritesVendite()
        Dim run = Cartella()
        Dim nuovo = Codice(1), aggiornato = Codice(2), conIdTitolo = Codice(3)
        Dim bc1 = Codice(11) & "1", bc2 = Codice(12) & "2", bc3 = Codice(13) & "3"

        ' a newsstand article already known, with one sale not yet exported (no barcode: the till copies the article's, empty)
        Dim esistente = "T" & Codice(4)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODARTFORNITORE, PREZZO) VALUES (@p0, 'ESISTENTE', @p1, 1.5)", esistente, aggiornato)
        Valore("INSERT INTO ANAARTICOLI_RALRETOR (CODINFORETE, CODARTICOLO) VALUES (@p0, @p1)", aggiornato, esistente)
        Valore("INSERT INTO VENDITE (DATAVENDITA, CODARTICOLO, BARCODE, QTA, IMPORTO, CODAZIENDA) VALUES (NOW(), @p0, '', 2, 7, '001')", esistente)

        Dim inforete = Path.Combine(run, "inforete")
        File.WriteAllLines(Path.Combine(inforete, "Catalogo.DAT"), {Riga(nuovo, bc1, "NUOVA RIVISTA", "3", "50", "10"),
                                                                   Riga(aggiornato, bc2, "ESISTENTE", "2", "00", "5")})
        File.WriteAllLines(Path.Combine(inforete, "Update.DAT"), {Riga(nuovo, bc1, "RIVISTA RINOMINATA", "4", "20", "8"),
                                                                 Riga(conIdTitolo, bc3, "CON ID TITOLO", "1", "00", "3", "I" & conIdTitolo.Substring(1))})
        File.WriteAllText(Path.Combine(inforete, "Vendite.DAT"), "")

        UnGiroDelTimer(run)

        ' Catalogo.DAT: new article inserted, then renamed and repriced by Update.DAT
        Dim codNuovo = CStr(Valore("SELECT CODARTICOLO FROM ANAARTICOLI_RALRETOR WHERE CODINFORETE = @p0", nuovo))
        Assert.Equal("RIVISTA RINOMINATA", CStr(Valore("SELECT DENOMINAZIONE FROM ARTICOLI WHERE CODICE = @p0", codNuovo)))
        Assert.Equal(4.2, CDbl(Valore("SELECT PREZZOVENDITA FROM ARTICOLI WHERE CODICE = @p0", codNuovo)), 3)
        Assert.Equal(8.0, CDbl(Valore("SELECT GIACENZA FROM ARTICOLI WHERE CODICE = @p0", codNuovo)))
        Assert.Equal("RIVISTA RINOMINATA", CStr(Valore("SELECT TITOLO FROM TESTATE WHERE CODICEINFORETE = @p0", nuovo)).Trim)
        ' Catalogo.DAT on a known article: new sale price, purchase price kept (not read from infoRete Gold)
        Assert.Equal(2.0, CDbl(Valore("SELECT PREZZOVENDITA FROM ARTICOLI WHERE CODICE = @p0", esistente)), 3)
        Assert.Equal(1.5, CDbl(Valore("SELECT PREZZO FROM ARTICOLI WHERE CODICE = @p0", esistente)), 3)
        Assert.Equal(2.0, CDbl(Valore("SELECT PREZZO FROM BARCODESTESTATE WHERE BARCODE = @p0", bc2)), 3)
        ' Update.DAT, 140-character line: new article with its id titolo
        Assert.Equal("I" & conIdTitolo.Substring(1), CStr(Valore("SELECT IDTITOLO FROM BARCODESTESTATE WHERE BARCODE = @p0", bc3)))
        ' both files emptied once imported
        Assert.Equal(0L, New FileInfo(Path.Combine(inforete, "Catalogo.DAT")).Length)
        Assert.Equal(0L, New FileInfo(Path.Combine(inforete, "Update.DAT")).Length)
        ' Vendite.DAT: the sale exported with its issue's barcode and issue number (Catalogo.DAT's)
        Dim vendite = File.ReadAllLines(Path.Combine(inforete, "Vendite.DAT"))
        Assert.Single(vendite.Where(Function(l) l.Contains(aggiornato.PadRight(12) & (bc2 & "00001").PadRight(20) & "00002")))
    End Sub

    <Fact>
    Public Sub FailedImportRollsBackAndLeavesTheNextOneWorking()
        Dim run = Cartella()
        Dim primo = Codice(5), secondo = Codice(6)
        Dim inforete = Path.Combine(run, "inforete")
        ' a line of wrong length stops Catalogo.DAT after its first line was written
        File.WriteAllLines(Path.Combine(inforete, "Catalogo.DAT"), {Riga(primo, Codice(15) & "5", "PRIMA", "1", "00", "1"), "RIGA CORTA"})
        File.WriteAllLines(Path.Combine(inforete, "Update.DAT"), {Riga(secondo, Codice(16) & "6", "SECONDA", "1", "00", "1")})

        UnGiroDelTimer(run)

        Assert.Null(Valore("SELECT CODARTICOLO FROM ANAARTICOLI_RALRETOR WHERE CODINFORETE = @p0", primo))
        Assert.True(New FileInfo(Path.Combine(inforete, "Catalogo.DAT")).Length > 0)
        Assert.NotNull(Valore("SELECT CODARTICOLO FROM ANAARTICOLI_RALRETOR WHERE CODINFORETE = @p0", secondo))
    End Sub

    <Fact>
    Public Sub CatalogoThatCannotBeEmptiedEndsItsImportAndTheRunGoesOn()
        Dim run = Cartella()
        Dim primo = Codice(7), secondo = Codice(8)
        Dim inforete = Path.Combine(run, "inforete")
        File.WriteAllLines(Path.Combine(inforete, "Catalogo.DAT"), {Riga(primo, Codice(17) & "7", "PRIMA", "1", "00", "1")})
        File.WriteAllLines(Path.Combine(inforete, "Update.DAT"), {Riga(secondo, Codice(18) & "8", "SECONDA", "1", "00", "1")})

        ' another reader holds Catalogo.DAT open and lets nobody write it, so it cannot be truncated
        Using altro As New FileStream(Path.Combine(inforete, "Catalogo.DAT"), FileMode.Open, FileAccess.Read, FileShare.Read)
            UnGiroDelTimer(run)
        End Using

        Assert.NotNull(Valore("SELECT CODARTICOLO FROM ANAARTICOLI_RALRETOR WHERE CODINFORETE = @p0", primo))
        Assert.NotNull(Valore("SELECT CODARTICOLO FROM ANAARTICOLI_RALRETOR WHERE CODINFORETE = @p0", secondo))
    End Sub
End Class
