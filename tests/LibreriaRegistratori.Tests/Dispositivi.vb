Imports System.IO

''' <summary>
''' Device tables as Retail fills them for Plancia, and the device stand-ins the tests start:
''' the serial peer (stubs/serial) and the spool consumer (stubs/spool).
''' </summary>
Public Module Dispositivi

    ''' <summary>
    ''' Computed once, when the module is first used, and used by Avvia to resolve program paths.
    ''' </summary>
    Public ReadOnly Radice As String = TrovaRadice()

    ''' <summary>
    ''' Walks up from the test binaries' folder until a folder contains stubs/serial. If no ancestor
    ''' has one, d ends as Nothing and d.FullName throws, so the first use of the module fails.
    ''' </summary>
    Private Function TrovaRadice() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While d IsNot Nothing AndAlso Not Directory.Exists(Path.Combine(d.FullName, "stubs", "serial"))
            d = d.Parent
        End While
        Return d.FullName
    End Function

    ''' <summary>
    ''' The column set of the device table that NuovaTabella builds.
    ''' </summary>
    Private ReadOnly Colonne() As String = {"PORTA", "MISURATORE", "BAUD", "PARITA", "DATO", "STOP", "FLUSSO", "PERCORSO", "RULLO", "DISPLAYSIZE", "DISPLAYRIGHE",
        "VARIAZIONESUTOT", "TOTALESCONTRINO", "PAGTICKET", "PAGCREDITO", "PAGCONTANTE", "RESTOTICKET", "SCONTRINOFINALE", "NONFISCALE",
        "REPARTO", "DESCRIZIONE", "PREZZO", "QUANTITA", "PRZQTA", "IVA", "VALORESCOMAG", "CODARTICOLO", "GRUPPOCOMANDA", "QUANTITACOMANDA"}

    Public Function NuovaTabella() As DataTable
        Dim t As New DataTable()
        For Each c As String In Colonne
            ' Only PORTA is typed as Integer. Every other value, numbers included, goes in as
            ' text, which is why Riga calls ToString.
            t.Columns.Add(c, If(c = "PORTA", GetType(Integer), GetType(String)))
        Next
        Return t
    End Function

    ''' <summary>One row: a device on a port and one item of the document, with its totals.</summary>
    Public Function Riga(ByVal t As DataTable, ByVal misuratore As String, ByVal porta As Integer, ByVal percorso As String,
                         Optional ByVal descrizione As String = "1Caffe", Optional ByVal prezzo As Decimal = 2D,
                         Optional ByVal variazioneSuTotale As Decimal = 0D, Optional ByVal totale As Decimal = 2D,
                         Optional ByVal contanti As Decimal = 5D, Optional ByVal flusso As Integer = 0, Optional ByVal rullo As Integer = 80,
                         Optional ByVal gruppo As Integer = 1, Optional ByVal codiceArticolo As String = "CAF") As DataRow
        ' Each call adds one row, fixed at 9600 baud, 8 data bits and 1 stop bit. The document
        ' totals are repeated on every item row, as the receipt test does with totale 12.5 on both
        ' items.
        Dim r As DataRow = t.NewRow()
        r("PORTA") = porta : r("MISURATORE") = misuratore : r("BAUD") = "9600" : r("PARITA") = "0" : r("DATO") = "8" : r("STOP") = "1"
        r("FLUSSO") = flusso.ToString() : r("PERCORSO") = percorso : r("RULLO") = rullo.ToString() : r("DISPLAYSIZE") = "20" : r("DISPLAYRIGHE") = "2"
        ' Decimal.ToString follows the current culture, so 3.5D becomes "3,5" where the comma is
        ' the decimal separator.
        r("VARIAZIONESUTOT") = variazioneSuTotale.ToString() : r("TOTALESCONTRINO") = totale.ToString() : r("PAGTICKET") = "0" : r("PAGCREDITO") = "0"
        r("PAGCONTANTE") = contanti.ToString() : r("RESTOTICKET") = "0" : r("SCONTRINOFINALE") = "True" : r("NONFISCALE") = "True"
        r("REPARTO") = "0" : r("DESCRIZIONE") = descrizione : r("PREZZO") = prezzo.ToString() : r("QUANTITA") = "1" : r("PRZQTA") = prezzo.ToString()
        r("IVA") = "22" : r("VALORESCOMAG") = "0" : r("CODARTICOLO") = codiceArticolo : r("GRUPPOCOMANDA") = gruppo.ToString() : r("QUANTITACOMANDA") = "0"
        t.Rows.Add(r)
        Return r
    End Function

    Public Function CartellaTemporanea() As String
        ' A new Guid in "N" form makes the folder unique per call.
        Dim d As String = Path.Combine(Path.GetTempPath(), "registratori-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        ' Returned with a trailing "/" so callers can append a file name directly.
        Return d & "/"
    End Function

    ''' <summary>Starts a stand-in program and waits for its "ready" line.</summary>
    Public Function Avvia(ByVal programma As String, ByVal argomenti As String) As Process
        Dim psi As New ProcessStartInfo(Path.Combine(Radice, programma), argomenti)
        ' Output is redirected so the program's first line can be read here. ReadLine blocks until
        ' that line arrives. If the program exits without writing, ReadLine gives Nothing and the
        ' StartsWith call throws.
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Dim p As Process = Process.Start(psi)
        If Not p.StandardOutput.ReadLine().StartsWith("ready") Then Throw New Exception(programma & " not ready")
        Return p
    End Function

    ''' <summary>
    ''' Maps each serial peer's process id to its COMn path, so Ferma can remove the link and its
    ''' log.
    ''' </summary>
    Private ReadOnly Collegamenti As New Dictionary(Of Integer, String)

    Public Sub Ferma(ByVal p As Process)
        If p IsNot Nothing AndAlso Not p.HasExited Then
            ' The process is killed and awaited before its files are deleted, so they are no
            ' longer held open. File.Delete does not throw for a missing file.
            p.Kill()
            p.WaitForExit()
        End If
        If p IsNot Nothing AndAlso Collegamenti.ContainsKey(p.Id) Then
            File.Delete(Collegamenti(p.Id))
            File.Delete(Collegamenti(p.Id) & ".log")
        End If
    End Sub

    ''' <summary>A serial peer on the port the drivers open as "COMn" (relative to the current folder).</summary>
    Public Function PerifericaSeriale(ByVal modo As String, ByVal porta As Integer, Optional ByVal extra As String = "") As Process
        ' The drivers open "COMn" relative to the current folder. A leftover .log is deleted first
        ' so DatiRicevuti reads only what this run sends.
        Dim link As String = Path.Combine(Environment.CurrentDirectory, "COM" & porta)
        If File.Exists(link & ".log") Then File.Delete(link & ".log")
        ' The peer gets the mode, the link path and any extra words as its arguments.
        Dim p As Process = Avvia("stubs/serial/bin/serialpeer", modo & " " & link & " " & extra)
        Collegamenti(p.Id) = link
        Return p
    End Function

    ''' <summary>What the serial peer on COMn has received, once it holds the expected text.</summary>
    Public Function DatiRicevuti(ByVal porta As Integer, ByVal atteso As String) As String
        Return Attendi(Path.Combine(Environment.CurrentDirectory, "COM" & porta & ".log"), atteso, 5)
    End Function

    ''' <summary>Waits until the file holds the text (the spool consumer works on a timer).</summary>
    Public Function Attendi(ByVal file As String, ByVal testo As String, Optional ByVal secondi As Integer = 10) As String
        ' Polls every 100 ms and reads the file as code page 1252. Once the time limit passes, it
        ' returns whatever it holds instead of throwing, and the caller's assertion decides.
        Dim limite As DateTime = Now.AddSeconds(secondi)
        Dim contenuto As String = ""
        Do
            If IO.File.Exists(file) Then contenuto = IO.File.ReadAllText(file, Text.Encoding.GetEncoding(1252))
            If contenuto.Contains(testo) OrElse Now > limite Then Return contenuto
            Threading.Thread.Sleep(100)
        Loop
    End Function

End Module
