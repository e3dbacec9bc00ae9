Imports System.IO
Imports System.Windows.Forms
Imports LibreriaRegistratori
Imports Xunit

''' <summary>
''' The stand-alone devices as Retail drives them: the GQ8 stored-value card reader on the serial
''' peer, the HID (PC/SC) reader on the winscard stand-in, and SafePay on a PC with no recycler.
''' </summary>
Public Class DispositiviTests

    ''' <summary>Runs the message loop (the readers poll on a Windows Forms timer) until done.</summary>
    Private Shared Sub Attendi(ByVal fatto As Func(Of Boolean), Optional ByVal secondi As Integer = 10)
        ' DoEvents pumps the message loop on the test thread, so the readers' Windows Forms timer
        ' ticks fire. On timeout it returns silently, and the following assertion decides.
        Dim limite As DateTime = Now.AddSeconds(secondi)
        While Not fatto() AndAlso Now < limite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    <Fact>
    Public Sub LettoreGQ8_LeggeLaCartaEPoiLaRicarica()
        ' The peer, in gq8 mode on port 44, presents the code 0A1B2C3D with value 1000, as the
        ' assertions below check.
        Dim periferica As Process = PerifericaSeriale("gq8", 44, "0A1B2C3D 1000")
        Dim lettore As DISPOSITIVO_GQ8CardsReader = Nothing
        Try
            Dim codice As String = "", valore As Integer = -1
            lettore = New DISPOSITIVO_GQ8CardsReader(44, 100, True)
            ' The handlers are attached after construction. Attendi then pumps until the card
            ' event sets the code.
            AddHandler lettore.cartaAggiunta, Sub(c, v)
                                                  codice = c
                                                  valore = v
                                              End Sub
            AddHandler lettore.valoreCambiato, Sub(c, v) valore = v
            Attendi(Function() codice <> "")
            Assert.Equal("0A1B2C3D", codice)
            Assert.Equal(1000, valore)
            Assert.Equal("0A1B2C3D", lettore.CODICE)

            ' A negative amount takes value off the card: 1000 − 250 = 750, which valoreCambiato
            ' reports.
            lettore.CARICA_SCARICA(-250)
            Attendi(Function() valore = 750)
            Assert.Equal(750, lettore.VALORE)
        Finally
            ' The reader is disposed before its peer is stopped.
            If lettore IsNot Nothing Then lettore.Dispose()
            Ferma(periferica)
        End Try
    End Sub

    <Fact>
    Public Sub LettoreGQ8_DisposeDueVolte_NessunErrore()
        ' Port 0 with no peer behind it. The second Dispose must not throw.
        Dim lettore As New DISPOSITIVO_GQ8CardsReader(0, 100, False)
        lettore.Dispose()
        lettore.Dispose()
    End Sub

    <Fact>
    Public Sub LettoreGQ8_CaricaSenzaPorta_ErroreAlChiamante()
        Dim lettore As New DISPOSITIVO_GQ8CardsReader(0, 100, False)
        ' Without a port, the failure reaches the caller as an exception.
        Assert.ThrowsAny(Of Exception)(Sub() lettore.CARICA_SCARICA(1000))
    End Sub

    <Fact>
    Public Sub LettoreHID_CartaAppoggiata_EventoConUID()
        ' Readers are files in the PCSC_READERS folder, /tmp/pcsc if that is unset. The file name
        ' is the reader, and the content is the card's UID.
        Dim lettori As String = If(Environment.GetEnvironmentVariable("PCSC_READERS"), "/tmp/pcsc")
        ' A random name keeps this reader apart from the others in the folder, and the handlers
        ' filter on it.
        Dim nome As String = "Lettore-" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Directory.CreateDirectory(lettori)
        File.WriteAllText(Path.Combine(lettori, nome), "")
        Dim lettore As DISPOSITIVO_HIDCardsReader = Nothing
        Try
            Dim uid As String = Nothing
            lettore = New DISPOSITIVO_HIDCardsReader(100, True)
            AddHandler lettore.cartaAggiunta, Sub(l, s, u, a)
                                                  If l = nome Then uid = u
                                              End Sub
            ' Waits the full second with an empty file: no card, no event.
            Attendi(Function() False, 1)
            Assert.Null(uid)
            ' Writing a UID into the file places a card on the reader.
            File.WriteAllText(Path.Combine(lettori, nome), "04A1B2C3")
            Attendi(Function() uid IsNot Nothing)
            Assert.Equal("04A1B2C3", uid)
        Finally
            ' The reader is switched off before its file is removed.
            If lettore IsNot Nothing Then lettore.DISATTIVA()
            File.Delete(Path.Combine(lettori, nome))
        End Try
    End Sub

    <Fact>
    Public Sub LettoreHID_UltimoLettoreStaccato_EventoCartaRimossa()
        Dim lettori As String = If(Environment.GetEnvironmentVariable("PCSC_READERS"), "/tmp/pcsc")
        Dim nome As String = "Lettore-" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Directory.CreateDirectory(lettori)
        ' The file holds a UID before the reader starts, so the card is already there at the first
        ' poll.
        File.WriteAllText(Path.Combine(lettori, nome), "04A1B2C3")
        Dim lettore As DISPOSITIVO_HIDCardsReader = Nothing
        Try
            Dim uid As String = Nothing, rimossa As String = Nothing
            lettore = New DISPOSITIVO_HIDCardsReader(100, True)
            AddHandler lettore.cartaAggiunta, Sub(l, s, u, a)
                                                  If l = nome Then uid = u
                                              End Sub
            AddHandler lettore.cartaRimossa, Sub(l, s, u, a)
                                                 If l = nome Then rimossa = u
                                             End Sub
            Attendi(Function() uid IsNot Nothing)
            Assert.Equal("04A1B2C3", uid)
            ' Deleting the file unplugs the reader. cartaRimossa reports the UID that was on it.
            File.Delete(Path.Combine(lettori, nome))
            Attendi(Function() rimossa IsNot Nothing)
            Assert.Equal("04A1B2C3", rimossa)
        Finally
            If lettore IsNot Nothing Then lettore.DISATTIVA()
            File.Delete(Path.Combine(lettori, nome))
        End Try
    End Sub

    <Fact>
    Public Sub SafePay_SenzaRiciclatore_IlLoginSiFermaAllAvvio()
        ' SAFEPAY_DIR is unset here, and the other SafePay test clears it in its Finally. Select
        ' succeeds, Start returns ≤ 0, the message reports no device, and the cash count reads
        ' "---".
        Assert.Equal(0, DISPOSITIVO_SafePay.SafePay_ProtocolSelect())
        Assert.True(DISPOSITIVO_SafePay.SafePay_ProtocolStart() <= 0)
        Assert.Contains("Nessun SafePay", DISPOSITIVO_SafePay.SafePay_Message())
        Assert.Equal("---", DISPOSITIVO_SafePay.SafePay_GetCashCount())
    End Sub

    <Fact>
    Public Sub SafePay_Collegato_LoStatoSiLeggeBitPerBit()
        Dim cartella As String = CartellaTemporanea()
        ' Pointing SAFEPAY_DIR at an empty temp folder lets Start return a positive value.
        Environment.SetEnvironmentVariable("SAFEPAY_DIR", cartella)
        Try
            Assert.Equal(0, DISPOSITIVO_SafePay.SafePay_ProtocolSelect())
            Assert.True(DISPOSITIVO_SafePay.SafePay_ProtocolStart() > 0)
            Dim stato() As Boolean = Nothing
            ' started, no operator logged in
            Assert.Equal(0, DISPOSITIVO_SafePay.SafePay_Status(stato))
            Assert.True(stato(0))
            Assert.False(stato(1))
        Finally
            ' The protocol is stopped before the variable is cleared and the folder is deleted
            ' recursively.
            DISPOSITIVO_SafePay.SafePay_ProtocolStop()
            Environment.SetEnvironmentVariable("SAFEPAY_DIR", Nothing)
            Directory.Delete(cartella, True)
        End Try
    End Sub

End Class
