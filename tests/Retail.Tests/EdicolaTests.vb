Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor
Imports Retail
Imports Xunit
Imports R = Retail.Tests.RegistriTests

''' <summary>
''' Newsstand screens (panel EDICOLA) and the rest of the devices per workstation (G01), set up and
''' answered as in RegistriTests, whose helpers these use.
''' </summary>
Public Class EdicolaTests
    Implements IDisposable

    Private ReadOnly _r As New RegistriTests()

    Public Sub Dispose() Implements IDisposable.Dispose
        _r.Dispose()
    End Sub

    Private Shared Function Nuovo() As String
        Return Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
    End Function

    ''' <summary>An issue of a newspaper: its article, its title and its barcode with the issue code.</summary>
    Private Shared Function Testata(ByVal n As String, ByVal barcode As String, ByVal uscita As String) As String
        R.Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", "AE" & n, "QUOTIDIANO " & n)
        R.Valore("INSERT INTO ANAARTICOLI_RALRETOR (CODINFORETE, CODARTICOLO) VALUES (@p0, @p1)", n, "AE" & n)
        R.Valore("INSERT INTO TESTATE (CODICEINFORETE, TITOLO) VALUES (@p0, @p1)", n, "QUOTIDIANO " & n)
        R.Valore("INSERT INTO BARCODESTESTATE (BARCODE, BARCODEUSCITA, CODINFORETE, DATAPUBBLICAZIONE, PREZZO) VALUES (@p0, @p1, @p2, '20260105', 1.5)",
                 barcode, uscita, n)
        Return "AE" & n
    End Function

    ''' <summary>Newsstand article edit (E01): an issue scanned (barcode and issue code) is loaded, changed and saved.</summary>
    <Fact>
    Public Sub AnagraficaEdicola_UscitaLettaEAggiornata()
        Dim n = Nuovo(), barcode = "977" & (Now.Ticks Mod 10000000000L).ToString("0000000000")
        Dim articolo = Testata(n, barcode, "07")
        Using f As New A050_AnagraficaEdicola(Nothing, Nothing, 0, 0)
            f.Show()
            Dim casella = CType(R.Campo(f, "_txtCodiceABarre"), TextBox)
            casella.Text = barcode & "07"
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(casella, {New KeyPressEventArgs(ChrW(Keys.Enter))})
            Assert.Equal("QUOTIDIANO " & n, CType(R.Campo(f, "_txtDenominazione"), TextBox).Text)
            R.Scrivi(f, "_txtSottotitolo", "EDIZIONE SERA", "_txtPrezzoVendita", "2")
            R.Clic(f, "_bnInserisci")
        End Using
        Assert.Empty(_r._messaggi)
        Assert.Equal("EDIZIONE SERA 2", CStr(R.Valore("SELECT CONCAT(t.SOTTOTITOLO, ' ', a.PREZZOVENDITA + 0) FROM TESTATE t, ARTICOLI a WHERE t.CODICEINFORETE = @p0 AND a.CODICE = @p1", n, articolo)))
        Assert.Equal(2D, CDec(R.Valore("SELECT PREZZO FROM BARCODESTESTATE WHERE BARCODE = @p0 AND BARCODEUSCITA = '07'", barcode)))
    End Sub

End Class
