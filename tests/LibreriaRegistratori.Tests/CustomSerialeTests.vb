Imports LibreriaRegistratori
Imports Xunit

''' <summary>
''' The CUSTOM fiscal printer in serial mode (no network path): CeFdll's stand-in opens COMn, where
''' the serial peer keeps what the printer receives, its journal.
''' </summary>
Public Class CustomSerialeTests

    <Fact>
    Public Sub Scontrino_SuCustomSeriale_RigheEChiusuraNelGiornale()
        Dim periferica As Process = PerifericaSeriale("echo", 43)
        Try
            Dim t As DataTable = NuovaTabella()
            Riga(t, "CUSTOM KUBE F", 43, "", "1Pane", 3.5D, totale:=12.5D, contanti:=20D)
            Riga(t, "CUSTOM KUBE F", 43, "", "1Vino", 9D, totale:=12.5D, contanti:=20D)
            Assert.Equal(0, Plancia._Scontrino(t, "", "", Nothing, "", 0))
            Dim giornale As String = DatiRicevuti(43, vbCr & "3011" & vbCr)   ' until the close has arrived whole
            ' each command ended by CR: the two sales (department 01, amount in cents), the cash, the close
            Assert.StartsWith("310110122Pane                  000000350" & vbCr & "310110122Vino                  000000900" & vbCr, giornale)
            Assert.Contains(vbCr & "300408CONTANTE000002000" & vbCr & "3011" & vbCr, giornale)
        Finally
            Ferma(periferica)
        End Try
    End Sub

End Class
