Imports System.IO
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>
''' The activation dialog as Main opens it with no key: the workstation code from the VAT number
''' and the first disk's serial (the native stand-in reads it from DISK_SERIAL_FILE), then each
''' way of activating, which with no key ends in the refusal.
''' </summary>
Public Class AttivazioneTests
    Implements IDisposable

    ''' <summary>
    ''' The disk serial the dialog reads; the expected code pads it to 20 characters.
    ''' </summary>
    Private Const Seriale As String = "WD-TEST0001"
    ''' <summary>
    ''' A fresh empty temporary file for each test-class instance, deleted in Dispose.
    ''' </summary>
    Private ReadOnly _seriale As String = Path.GetTempFileName()
    Private ReadOnly _licenza As String

    Public Sub New()
        Banco.Prepara()
        ' Written with a trailing line feed; the expected code uses the serial without it.
        File.WriteAllText(_seriale, Seriale & vbLf)
        ' Points the serial reader at this file for the whole process, and Dispose clears it
        ' again.
        Environment.SetEnvironmentVariable("DISK_SERIAL_FILE", _seriale)
        _licenza = Path.Combine(Banco.Radice, "006_Retail", "src", "License")
        ' Removes request files left by earlier runs, so the file checks below see only this
        ' test's.
        Pulisci()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("DISK_SERIAL_FILE", Nothing)
        File.Delete(_seriale)
        Pulisci()
        ' The open forms are copied first, because disposing a form changes Application.OpenForms
        ' during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub

    Private Sub Pulisci()
        ' Only request files are removed here; key files are checked instead, and must be absent.
        For Each f In Directory.GetFiles(_licenza, "*.kar")
            File.Delete(f)
        Next
    End Sub

    ''' <summary>Main's dialog; passo runs in it once it shows, then it closes.</summary>
    Private Sub Attivazione(ByVal passo As Action(Of Form))
        Dim f As New A002_Attivazione(Nothing, Nothing, 0, 0)
        ' Banco hands this to the next modal form that shows, once, and then clears it.
        Banco.Dialogo = Sub(d)
                            Try
                                passo(d)
                            Finally
                                ' Closing in Finally lets ShowDialog return even when a step
                                ' inside passo fails.
                                d.Close()
                            End Try
                        End Sub
        f.ShowDialog()
    End Sub

    Private Shared Function Blocchi(ByVal d As Form, ByVal ParamArray nomi() As String) As String
        ' Joins the text boxes in the order given, for example RA to RF for the whole request
        ' code.
        Return String.Concat(nomi.Select(Function(n) Banco.Campo(Of Control)(d, "_txt" & n).Text))
    End Function

    Private Shared Sub CreaCodice(ByVal d As Form)
        Banco.Clic(d, "_bnCreazioneChiaveRichiesta")
        ' Activation can only start once the request code exists, so this click must come first.
        Assert.True(Banco.Campo(Of Button)(d, "_bnAttivazioneInternet").Enabled)
    End Sub

    ''' <summary>No key after any refusal: Main's second check fails and it ends.</summary>
    Private Sub NonAttivato(ByVal rifiuto As String)
        ' Prefix match, so the refusal message may carry more text after it.
        Assert.Contains(Banco.Messaggi, Function(m) m.StartsWith(rifiuto))
        Assert.False(GUARDIAN.CTRL_KEYATT(AppParameters.ProprietarioPIVA))
        ' A refusal must never leave a key file behind.
        Assert.Empty(Directory.GetFiles(_licenza, "*.kat"))
    End Sub

    <Fact>
    Public Sub CreaCodicePostazione_BlocchiERichiesta()
        Dim codice As String = "", pulsanti As Boolean
        Attivazione(Sub(d)
                        Banco.Clic(d, "_bnCreazioneChiaveRichiesta")
                        ' Read inside the dialog while it is open; the locals are checked after it
                        ' closes.
                        codice = Blocchi(d, "RA", "RB", "RC", "RD", "RE", "RF")
                        pulsanti = {"Internet", "Telefonica", "DaFile"}.All(Function(b) Banco.Campo(Of Button)(d, "_bnAttivazione" & b).Enabled) AndAlso
                            Not Banco.Campo(Of Button)(d, "_bnCreazioneChiaveRichiesta").Enabled
                    End Sub)

        Dim piva As String = AppParameters.ProprietarioPIVA
        ' Expected code: the encoded VAT number followed by the serial padded with spaces to 20,
        ' passed through GUARDIAN.Encode.
        Assert.Equal(GUARDIAN.Encode(GUARDIAN.CodificaNumero(piva) & Seriale.PadRight(20)), codice)
        Assert.Equal(44, codice.Length)
        ' The request file is named after the VAT number and holds the same code, apart from a
        ' trailing line end.
        Assert.Equal(codice, File.ReadAllText(Path.Combine(_licenza, "BELNEZAKeyRequest_" & piva & ".kar")).TrimEnd())
        Assert.True(pulsanti)
        Assert.Empty(Banco.Messaggi)
    End Sub

    <Fact>
    Public Sub CreaCodicePostazione_RagioneSocialeMancanteEPartitaIVANonNumericaRifiutate()
        Dim codice As String = ""
        Attivazione(Sub(d)
                        ' The first click has no company name; the second has a name but a
                        ' non-numeric VAT number, so each click yields its own message, in that
                        ' order.
                        Banco.Campo(Of TextBox)(d, "_txtRagioneSociale").Text = ""
                        Banco.Clic(d, "_bnCreazioneChiaveRichiesta")
                        Banco.Campo(Of TextBox)(d, "_txtRagioneSociale").Text = "Negozio"
                        Banco.Campo(Of TextBox)(d, "_txtPartitaIVA").Text = "0123456789A"
                        Banco.Clic(d, "_bnCreazioneChiaveRichiesta")
                        codice = Blocchi(d, "RA")
                    End Sub)

        Assert.Equal({_DG("00090502"), _DG("00090508")}, Banco.Messaggi)
        ' Neither refused click fills the first block.
        Assert.Equal("", codice)
        Assert.Empty(Directory.GetFiles(_licenza, "*.kar"))
    End Sub

    <Fact>
    Public Sub AttivazioneInternet_IlServizioRifiuta()
        Attivazione(Sub(d)
                        CreaCodice(d)
                        ' With the request code made, Internet activation asks the licence
                        ' service, which answers with a refusal.
                        Banco.Clic(d, "_bnAttivazioneInternet")
                    End Sub)

        Assert.Contains(Banco.Messaggi, Function(m) m.Contains("refused"))
        NonAttivato(_DG("00090540"))
    End Sub

    <Fact>
    Public Sub AttivazioneTelefonica_CodiceCheNonEUnaChiaveRifiutato()
        Attivazione(Sub(d)
                        CreaCodice(d)
                        Banco.Clic(d, "_bnAttivazioneTelefonica")
                        ' Six blocks of 10 characters plus one of 4 give the 64 characters checked
                        ' next: 6 × 10 + 4.
                        For Each b In {"KA", "KB", "KC", "KD", "KE", "KF"}
                            Banco.Campo(Of TextBox)(d, "_txt" & b).Text = "0123456789"
                        Next
                        Banco.Campo(Of TextBox)(d, "_txtKG").Text = "0123"
                        Assert.Equal(64, Blocchi(d, "KA", "KB", "KC", "KD", "KE", "KF", "KG").Length)
                        Banco.Clic(d, "_bnConferma")
                    End Sub)

        ' A 64-character code that isn't a key ends in the refusal.
        NonAttivato(_DG("00090534"))
    End Sub

    <Fact>
    Public Sub AttivazioneDaFile_FileSenzaChiaveRifiutato()
        Dim scelto As String = Path.Combine(Path.GetTempPath(), "chiave-" & Guid.NewGuid().ToString("N") & ".kat")
        ' A file holding 64 'A' characters and a line end.
        File.WriteAllText(scelto, New String("A"c, 64) & vbCrLf)
        Dim letta As String = ""
        Attivazione(Sub(d)
                        CreaCodice(d)
                        Dim ofd = Banco.Campo(Of OpenFileDialog)(d, "_ofdChiave")
                        ' Banco cleared Dialogo when it handed over the outer step, so this
                        ' handler goes to the next modal window, the file dialog.
                        Banco.Dialogo = Sub(fd)
                                            ' Types the path into the file dialog's name box and
                                            ' presses its open button, both reached by reflection.
                                            Banco.Campo(Of ComboBox)(ofd, "fileNameComboBox").Text = scelto
                                            Banco.Clic(fd, Banco.Campo(Of Button)(ofd, "openSaveButton"))
                                        End Sub
                        Banco.Clic(d, "_bnAttivazioneDaFile")
                        ' The blocks filled from the file add up to the 64 characters without the
                        ' line end.
                        letta = Blocchi(d, "KA", "KB", "KC", "KD", "KE", "KF", "KG")
                        Banco.Clic(d, "_bnConferma")
                    End Sub)

        Assert.Equal(New String("A"c, 64), letta)
        ' The chosen key file no longer exists after the attempt.
        Assert.False(File.Exists(scelto))
        NonAttivato(_DG("00090534"))
    End Sub

End Class
