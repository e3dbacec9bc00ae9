Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor
Imports Retail
Imports Xunit

''' <summary>
''' The article screens of the panel ARTICOLI (A026-A039), with the set-up, the message catcher and
''' the search steps of the master-data tests.
''' </summary>
Partial Public Class AnagraficheDiBaseTests

    ''' <summary>Presses Enter in a text box, as the scanner or the user does.</summary>
    Private Shared Sub Invio(ByVal f As Form, ByVal casella As String)
        f.GetType().GetMethod(casella & "_KeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f,
            New Object() {Campo(f, casella), New KeyPressEventArgs(ChrW(13))})
        Application.DoEvents()
    End Sub

    Private Shared Sub Permetti()
        Dim permessi = Libreria_Impostazioni._VG_UTENTE_permessi
        permessi.ARTICOLI_INSERISCI = True : permessi.ARTICOLI_ELIMINA = True
        Libreria_Impostazioni._VG_UTENTE_permessi = permessi
    End Sub

    ''' <summary>
    ''' Articles (B01): an article without a brand is refused with its message; two articles are
    ''' saved; the first, found through the search by its name and loaded by its barcode, gets a new
    ''' price; the second, found the same way, is deleted.
    ''' </summary>
    <Fact>
    Public Sub Articoli_InserisciModificaElimina()
        Dim marca = Unico("M"), categoria = Unico("C"), fornitore = Unico("F"), nomi = {Unico("ART"), Unico("ART")}
        Valore("INSERT INTO MARCHE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", marca)
        Valore("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", categoria)
        Valore("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", fornitore)
        Permetti()
        Using f As New A030_ArticoliAnagrafica(Nothing, Nothing, 0, 0)
            f.Show()
            Scrivi(f, "_txtDenominazione", nomi(0)) : Clic(f, "_bnInserisci")
            Assert.Equal({Libreria_Impostazioni._DG("00050505")}, _messaggi)
            For Each nome In nomi
                Scrivi(f, "_txtDenominazione", nome) : Scrivi(f, "_txtCodiceABarre", "B" & nome)
                Scrivi(f, "_txtMarca", marca) : Scrivi(f, "_txtCategoria", categoria) : Scrivi(f, "_txtFornitore", fornitore)
                Scrivi(f, "_txtPrezzoAcquisto", "1") : Scrivi(f, "_txtPrezzoVendita", "2") : Scrivi(f, "_txtPeso", "0")
                Scrivi(f, "_cmbUdmAcquisto", "PEZZI") : Scrivi(f, "_cmbUdmVendita", "PEZZI") : Scrivi(f, "_cmbUdmRiordino", "PEZZI")
                Clic(f, "_bnInserisci")
            Next
            _suRicerca = Sub(ricerca) CercaEScegli(ricerca, nomi(0))
            Clic(f, "_bnRicerca") : Invio(f, "_txtCodiceABarre")
            Scrivi(f, "_txtPrezzoVendita", "4") : Clic(f, "_bnInserisci")
            _suRicerca = Sub(ricerca) CercaEScegli(ricerca, nomi(1))
            Clic(f, "_bnRicerca") : Invio(f, "_txtCodiceABarre")
            Clic(f, "_bnElimina")
        End Using
        ' the empty brand, then the questions of the change and of the delete, answered yes
        Assert.Equal(3, _messaggi.Count)
        Assert.Equal(Libreria_Impostazioni.CANCEL_CONFIRM_REQUEST, _messaggi(2))
        Assert.Equal(nomi(0) & " 4 " & marca, CStr(Valore("SELECT GROUP_CONCAT(CONCAT(DENOMINAZIONE, ' ', PREZZOVENDITA, ' ', CODMARCA)) FROM ARTICOLI WHERE DENOMINAZIONE IN (@p0, @p1) AND NOT ELIMINATO", nomi(0), nomi(1))))
    End Sub

End Class
