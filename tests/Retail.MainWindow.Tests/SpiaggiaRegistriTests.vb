Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>
''' The beach registers from the main window's beach section (tiles P06, P07/P08, P09, P10, P11),
''' behind the licence check; what each saves is read back from the database.
''' </summary>
Public Class SpiaggiaRegistriTests
    Implements IDisposable

    ''' <summary>
    ''' Opens each beach register from a tile of the main window and checks what it saves by
    ''' querying the database. Each test assigns Sala.Dialogo a handler for the form the tile opens
    ''' before calling Sala.Tessera. Values seen inside the handler are copied to locals and
    ''' asserted after the tile returns. Rows are seeded with Banco.Sql, read back through
    ''' Sala.Righe and flattened by Elenco, and most tests end with Banco.Messaggi empty. Every
    ''' seeded or typed value carries _sigla, so a run finds its own rows; _w is the main window
    ''' these tiles belong to.
    ''' </summary>
    Private ReadOnly _w As A010_Principale = Sala.Principale()
    ''' <summary>
    ''' The last six digits of the current tick count, as text: ticks ending in 123456 give
    ''' "123456", and leading zeros drop, so it can be shorter. Tests that need a number apply Mod
    ''' 400 to it.
    ''' </summary>
    Private ReadOnly _sigla As String = (Now.Ticks Mod 1000000L).ToString()

    ''' <summary>
    ''' xUnit creates a new instance of the class for each test, so this disposes the main window
    ''' built for that one test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        _w.Dispose()
    End Sub

    ''' <summary>Fills the window's text boxes (name=text) and clicks the button.</summary>
    Private Shared Sub Compila(ByVal f As Form, ByVal bottone As String, ParamArray campi() As String)
        ' Each entry is "name=text" and is split at its first '=', so the text may itself contain
        ' '='; "_txtNumeroOmb=933" puts 933 in _txtNumeroOmb.
        For Each c In campi
            Banco.Campo(Of Control)(f, c.Split("="c)(0)).Text = c.Substring(c.IndexOf("="c) + 1)
        Next
        ' The button is clicked only after every field is set, so the save sees all the values
        ' together.
        Banco.Clic(f, bottone)
    End Sub

    Private Shared Function Elenco(ByVal t As DataTable) As String()
        ' Each row becomes its values joined by single spaces. A DBNull turns into an empty
        ' string, so a null column shows as a double space, as in "INGRESSO  6 4".
        Return t.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)).ToArray()
    End Function

    ''' <summary>The general search (Z010) from the window's search button: the text searched, its first row clicked.</summary>
    Friend Shared Sub Trova(ByVal f As Form, ByVal bottone As String, ByVal testo As String)
        ' This replaces whatever handler Sala.Dialogo held, so the search form opened by the click
        ' below gets this one. A caller that opens another dialog afterwards must assign its own
        ' handler again.
        Sala.Dialogo = Sub(z)
                           Banco.Campo(Of TextBox)(z, "_txtRadice").Text = testo
                           Banco.Clic(z, "_bnQuery")
                           ' These are the bounds of row 0, column 0; the click lands 5 pixels
                           ' inside that cell's top-left corner, on the first result.
                           Dim g = Banco.Campo(Of DataGrid)(z, "_gridData"), c = g.GetCellBounds(0, 0)
                           ' The grid's MouseDown handler is run by name with a synthetic left
                           ' click rather than through real mouse input.
                           Banco.Esegui(z, "_gridData_MouseDown", g, New MouseEventArgs(MouseButtons.Left, 1, c.X + 5, c.Y + 5, 0))
                       End Sub
        Banco.Clic(f, bottone)
    End Sub

    <Theory>
    <InlineData(0, "Omb", "OMBRELLONI")>
    <InlineData(1, "Cab", "CABINE")>
    Public Sub P09_OmbrelloneECabinaTrovatiDallaRicercaERinumerati(ByVal scheda As Integer, ByVal t As String, ByVal tabella As String)
        ' The numbers 931 to 933 carry no _sigla, so rows left with these numbers by earlier runs
        ' are removed first.
        Banco.Sql("DELETE FROM IxnedorDb." & tabella & " WHERE NUMERO IN (931, 932, 933)")
        For Each n In {1, 2}
            ' There are two rows per table: code t & _sigla & n (such as "Omb" + tag + "1"),
            ' number 931 or 932, and a description like "Omb1 <tag>".
            Banco.Sql("INSERT INTO IxnedorDb." & tabella & " (CODICE, NUMERO, DESCRIZIONE, NOTE) VALUES (@p0, @p1, @p2, @p3)", t & _sigla & n, 930 + n, t & n & " " & _sigla, "nota" & n)
        Next
        Dim letto As String = Nothing
        Sala.Dialogo = Sub(f)
                           Banco.Campo(Of TabControl)(f, "_tabOggetti").SelectedIndex = scheda
                           ' The search text combines the second row's number, description prefix
                           ' and tag, giving "932 Omb2 <tag>".
                           Trova(f, "_bnRicerca", "932 " & t & "2 " & _sigla)
                           ' The tab's text boxes are named with the tab's suffix, such as
                           ' "_txtNumeroOmb". They are read in description, number, note order to
                           ' match the expected string.
                           letto = String.Join(" ", {"_txtDescrizione", "_txtNumero", "_txtNote"}.Select(Function(c) Banco.Campo(Of TextBox)(f, c & t).Text))
                           ' The save on the loaded record must update it in place: the check
                           ' below still expects two rows, the second now numbered 933.
                           Compila(f, "_bnInserisce", "_txtNumero" & t & "=933")
                           f.Close()
                       End Sub
        Sala.Tessera(_w, "P09")
        Assert.Equal(t & "2 " & _sigla & " 932 nota2", letto)
        Assert.Equal({t & "1 " & _sigla & " 931", t & "2 " & _sigla & " 933"},
                     Elenco(Sala.Righe("SELECT DESCRIZIONE, NUMERO FROM IxnedorDb." & tabella & " WHERE CODICE LIKE @p0 ORDER BY 1", t & _sigla & "_")))
        Assert.Empty(Banco.Messaggi)
    End Sub

    <Fact>
    Public Sub P10_AccessorioTrovatoDallaRicercaTieneIlSuoCodice()
        For Each a In {"Lettino", "Sdraio"}
            ' a(0) is the name's first character, so CODICEACCESSORIO becomes "L<tag>" or
            ' "S<tag>".
            Banco.Sql("INSERT INTO IxnedorDb.ACCESSORI (CODICE, DENOMINAZIONE, CODICEACCESSORIO) VALUES (@p0, @p1, @p2)", "ACZ" & _sigla & a(0), a & " " & _sigla, a(0) & _sigla)
        Next
        Dim letto As String = Nothing
        Sala.Dialogo = Sub(f)
                           Trova(f, "_bnRicerca", "Sdraio " & _sigla)
                           ' This is read right after the search, before anything changes, to show
                           ' that the loaded record carries its own code.
                           letto = Banco.Campo(Of TextBox)(f, "_txtDescrizione").Text & " " & Banco.Campo(Of TextBox)(f, "_txtCodice").Text
                           ' Only the description changes; the assertion expects the renamed
                           ' "Sedia" row to keep the code S<tag>.
                           Compila(f, "_bnInserisce", "_txtDescrizione=Sedia " & _sigla)
                           f.Close()
                       End Sub
        Sala.Tessera(_w, "P10")
        Assert.Equal("Sdraio " & _sigla & " S" & _sigla, letto)
        Assert.Equal({"Lettino " & _sigla & " L" & _sigla, "Sedia " & _sigla & " S" & _sigla},
                     Elenco(Sala.Righe("SELECT DENOMINAZIONE, CODICEACCESSORIO FROM IxnedorDb.ACCESSORI WHERE CODICE LIKE @p0 ORDER BY 1", "ACZ" & _sigla & "_")))
        Assert.Empty(Banco.Messaggi)
    End Sub

    ''' <summary>
    ''' P10's search (Z010) with a double-click of the mouse on the found accessory's name (180 px right of the
    ''' grid's left edge, 30 px below its top; button down, up, down and up through the grid, one pixel narrower
    ''' than the test screen's scaling makes it, filled by its columns as at 1024x768): the accessory is loaded,
    ''' with no exception (the main window would close on it).
    ''' </summary>
    <Fact>
    Public Sub P10_AccessorioSceltoColDoppioClic()
        Banco.Sql("INSERT INTO IxnedorDb.ACCESSORI (CODICE, DENOMINAZIONE, CODICEACCESSORIO) VALUES (@p0, @p1, @p2)", "ACD" & _sigla, "Ombra " & _sigla, "D" & _sigla)
        Dim letto As String = Nothing, eccezioni As New List(Of Exception)
        Sala.Dialogo = Sub(f)
                           ' This is assigned inside the P10 handler so that it catches the search
                           ' form opened by the click on _bnRicerca below.
                           Sala.Dialogo = Sub(z)
                                              Banco.Campo(Of TextBox)(z, "_txtRadice").Text = "Ombra " & _sigla
                                              Banco.Clic(z, "_bnQuery")
                                              Dim g = Banco.Campo(Of DataGrid)(z, "_gridData")
                                              g.Width -= 1
                                              Try
                                                  ' These are the Win32 left-button messages: down,
                                                  ' up, double-click, up. The double-click message
                                                  ' stands for the second press.
                                                  For Each m In {&H201, &H202, &H203, &H202}
                                                      ' wParam is 1 (left button held) for presses and 0
                                                      ' for releases. lParam packs y in the high word and
                                                      ' x in the low word, so (30 << 16) Or 180 means x
                                                      ' 180, y 30.
                                                      Banco.Esegui(g, "WndProc", Message.Create(g.Handle, m, New IntPtr(If(m = &H202, 0, 1)), New IntPtr((30 << 16) Or 180)))
                                                  Next
                                              Catch ex As Reflection.TargetInvocationException
                                                  eccezioni.Add(ex.InnerException)
                                              End Try
                                          End Sub
                           Banco.Clic(f, "_bnRicerca")
                           ' This is read after the search form has returned, when the chosen
                           ' accessory should be loaded.
                           letto = Banco.Campo(Of TextBox)(f, "_txtDescrizione").Text
                           f.Close()
                       End Sub
        Sala.Tessera(_w, "P10")
        Assert.Empty(eccezioni)
        Assert.Equal("Ombra " & _sigla, letto)
    End Sub

    <Fact>
    Public Sub P10_AccessorioTrovatoEAnnullatoNonSiElimina()
        Banco.Sql("INSERT INTO IxnedorDb.ACCESSORI (CODICE, DENOMINAZIONE, CODICEACCESSORIO) VALUES (@p0, @p1, @p2)", "ACN" & _sigla, "Ombrellino " & _sigla, "N" & _sigla)
        ' found through the search, cleared with Annulla (confirmed), then Elimina on the empty form
        Sala.Dialogo = Sub(f)
                           Trova(f, "_bnRicerca", "Ombrellino " & _sigla)
                           Banco.Clic(f, "_bnAnnulla")
                           Banco.Clic(f, "_bnElimina")
                           f.Close()
                       End Sub
        Sala.Tessera(_w, "P10")
        ' The record must still exist: Elimina on the emptied form deletes nothing.
        Assert.Equal({"Ombrellino " & _sigla}, Elenco(Sala.Righe("SELECT DENOMINAZIONE FROM IxnedorDb.ACCESSORI WHERE CODICE = @p0", "ACN" & _sigla)))
        ' Exactly one message is expected, the cancel warning from Annulla; Elimina on the empty
        ' form adds none.
        Assert.Equal({Libreria_Impostazioni.WARNINGCANCELOPERATION}, Banco.Messaggi)
    End Sub

    <Fact>
    Public Sub P08_StagioneTrovataDallaRicercaEProlungata()
        For Each n In {1, 2}
            ' Both seasons start today; MARE1 lasts 10 days and MARE2 lasts 20 (10 * n).
            Banco.Sql("INSERT INTO STAGIONI (CODICE, DENOMINAZIONE, DATAINIZIO, DATAFINE, NOTE) VALUES (@p0, @p1, @p2, @p3, '')", "STZ" & _sigla & n, "MARE" & n & " " & _sigla, Today, Today.AddDays(10 * n))
        Next
        Dim letto As String = Nothing
        Sala.Dialogo = Sub(f)
                           Trova(f, "_bnRicerca", "MARE2 " & _sigla)
                           Dim fine = Banco.Campo(Of DateTimePicker)(f, "_dtpFine")
                           ' The length in days from start to end (20 for MARE2) is appended to
                           ' the description.
                           letto = Banco.Campo(Of TextBox)(f, "_txtDescrizione").Text & " " & (fine.Value.Date - Banco.Campo(Of DateTimePicker)(f, "_dtpInizio").Value.Date).Days
                           ' The start stays today, so the new end makes the season 40 days long.
                           fine.Value = Today.AddDays(40)
                           Banco.Clic(f, "_bnInserisce")
                           f.Close()
                       End Sub
        Sala.Tessera(_w, "P08")
        Assert.Equal("MARE2 " & _sigla & " 20", letto)
        Assert.Equal({"MARE1 " & _sigla & " 10", "MARE2 " & _sigla & " 40"},
                     Elenco(Sala.Righe("SELECT DENOMINAZIONE, DATEDIFF(DATAFINE, DATAINIZIO) FROM STAGIONI WHERE CODICE LIKE @p0 ORDER BY 1", "STZ" & _sigla & "_")))
        Assert.Empty(Banco.Messaggi)
    End Sub

    <Fact>
    Public Sub P08_PulsantiInBassoInteriNellaFinestra()
        Dim fuori As String() = Nothing
        Sala.Dialogo = Sub(f)
                           ' Bounds is relative to each button's parent and is compared with the
                           ' form's client area. Any button not wholly inside is collected by
                           ' name.
                           fuori = {"_bnRicerca", "_bnInserisce", "_bnElimina", "_bnAnnulla"}.Where(Function(b) Not f.ClientRectangle.Contains(Banco.Campo(Of Control)(f, b).Bounds)).ToArray()
                           f.Close()
                       End Sub
        Sala.Tessera(_w, "P08")
        Assert.Empty(fuori)
    End Sub

    <Fact>
    Public Sub P09_OmbrelloniECabine_ENumeroNonNumericoRifiutato()
        Dim messaggi As String() = Nothing
        Sala.Dialogo = Sub(f)
                           Dim schede = Banco.Campo(Of TabControl)(f, "_tabOggetti")
                           ' This computes 500 + (tag Mod 400), a number from 500 to 899: tag
                           ' 123456 gives 500 + 256 = 756. The same number is used on both tabs,
                           ' which save to different tables.
                           Compila(f, "_bnInserisce", "_txtDescrizioneOmb=OMB " & _sigla, "_txtNumeroOmb=" & (500 + _sigla Mod 400))
                           schede.SelectedIndex = 1
                           Compila(f, "_bnInserisce", "_txtDescrizioneCab=CAB " & _sigla, "_txtNumeroCab=" & (500 + _sigla Mod 400))
                           ' "dieci" is not numeric, so this save must be refused with a message.
                           Compila(f, "_bnInserisce", "_txtDescrizioneCab=CAB X", "_txtNumeroCab=dieci")
                           ' The messages are copied before Close, so the ones checked are those
                           ' raised by these three saves.
                           messaggi = Banco.Messaggi.ToArray()
                           f.Close()
                       End Sub
        Sala.Tessera(_w, "P09")
        Assert.Equal({"OMB " & _sigla & " " & (500 + _sigla Mod 400), "CAB " & _sigla & " " & (500 + _sigla Mod 400)},
                     Elenco(Sala.Righe("SELECT DESCRIZIONE, NUMERO FROM IxnedorDb.OMBRELLONI WHERE DESCRIZIONE = @p0 UNION ALL " &
                                       "SELECT DESCRIZIONE, NUMERO FROM IxnedorDb.CABINE WHERE DESCRIZIONE = @p1", "OMB " & _sigla, "CAB " & _sigla)))
        ' Exactly one message is expected, the one for the non-numeric number; the two valid saves
        ' raise none.
        Assert.Equal({_DG("06100539")}, messaggi)
    End Sub

    <Fact>
    Public Sub P09_Siti_InseritiERinumeratiDallaRicerca()
        ' Mod binds tighter than +, so this is 500 + (tag Mod 400).
        Dim numero As Integer = 500 + CInt(_sigla) Mod 400
        Sala.Dialogo = Sub(f)
                           ' Tab 2 holds the site fields, suffixed Sit.
                           Banco.Campo(Of TabControl)(f, "_tabOggetti").SelectedIndex = 2
                           For Each n In {1, 2}
                               Compila(f, "_bnInserisce", "_txtDescrizioneSit=SIT" & n & " " & _sigla, "_txtNumeroSit=" & (numero + n))
                           Next
                           ' the second found through the search and renumbered
                           Trova(f, "_bnRicerca", (numero + 2) & " SIT2 " & _sigla)
                           ' Only the number changes on the loaded site; the check expects SIT2
                           ' renumbered to numero + 3 and SIT1 untouched.
                           Compila(f, "_bnInserisce", "_txtNumeroSit=" & (numero + 3))
                           f.Close()
                       End Sub
        Sala.Tessera(_w, "P09")
        Assert.Equal({"SIT1 " & _sigla & " " & (numero + 1), "SIT2 " & _sigla & " " & (numero + 3)},
                     Elenco(Sala.Righe("SELECT DESCRIZIONE, NUMERO FROM IxnedorDb.SITI WHERE DESCRIZIONE LIKE @p0 ORDER BY 1", "SIT_ " & _sigla)))
        Assert.Empty(Banco.Messaggi)
    End Sub

    <Fact>
    Public Sub P10_Accessori()
        Sala.Dialogo = Sub(f)
                           Compila(f, "_bnInserisce", "_txtDescrizione=Lettino " & _sigla, "_txtCodice=L" & _sigla)
                           Compila(f, "_bnInserisce", "_txtDescrizione=Sdraio " & _sigla, "_txtCodice=S" & _sigla)
                           f.Close()
                       End Sub
        Sala.Tessera(_w, "P10")
        Assert.Equal({"Lettino " & _sigla & " L" & _sigla, "Sdraio " & _sigla & " S" & _sigla},
                     Elenco(Sala.Righe("SELECT DENOMINAZIONE, CODICEACCESSORIO FROM IxnedorDb.ACCESSORI WHERE DENOMINAZIONE LIKE @p0 ORDER BY 1", "% " & _sigla)))
        Assert.Empty(Banco.Messaggi)
    End Sub

    <Fact>
    Public Sub P11_Convenzioni_LaSecondaTrovataDallaRicercaEModificata()
        Dim trovata As String = Nothing
        Sala.Dialogo = Sub(f)
                           For Each c In {"HOTEL", "CRAL"}
                               ' Both conventions get the same values: discount 5 at rate 10, no
                               ' surcharge, all-inclusive 0.
                               Compila(f, "_bnInserisce", "_txtDescrizione=" & c & " " & _sigla, "_txtSconto=5", "_txtAliqSconto=10",
                                       "_txtMaggiorazione=0", "_txtAliqMaggiorazione=0", "_txtAllInclusive=0")
                           Next
                           Trova(f, "_bnRicerca", "HOTEL " & _sigla)
                           trovata = Banco.Campo(Of TextBox)(f, "_txtDescrizione").Text & " " & Banco.Campo(Of TextBox)(f, "_txtSconto").Text
                           ' Only the loaded HOTEL's discount changes; CRAL must keep 5, and both
                           ' must keep rate 10.
                           Compila(f, "_bnInserisce", "_txtSconto=7")
                           f.Close()
                       End Sub
        Sala.Tessera(_w, "P11")
        Assert.Equal("HOTEL " & _sigla & " 5", trovata)
        Assert.Equal({"CRAL " & _sigla & " 5 10", "HOTEL " & _sigla & " 7 10"},
                     Elenco(Sala.Righe("SELECT DENOMINAZIONE, SCONTO, ALIQUOTASCONTO FROM CONVENZIONI WHERE DENOMINAZIONE LIKE @p0 ORDER BY 1", "% " & _sigla)))
        Assert.Empty(Banco.Messaggi)
    End Sub

    <Fact>
    Public Sub P06_IntestazioneDelloStabilimento()
        Sala.Dialogo = Sub(f) Compila(f, "_bnInserisce", "_txtNomeBagno=Bagno " & _sigla, "_txtCitta=Rimini", "_txtProvincia=RN",
                                      "_txtBagnino=Mario", "_txtTelefono=0541")
        Sala.Tessera(_w, "P06")
        Assert.Equal({"Bagno " & _sigla & " Rimini RN Mario 0541"},
                     Elenco(Sala.Righe("SELECT NOMEBAGNO, CITTA, PROVINCIA, BAGNINO, TELEFONO FROM IxnedorDb.INTESTAZIONE_SPIAGGIA")))
        Assert.Empty(Banco.Messaggi)
    End Sub

    <Fact>
    Public Sub P05_DisposizioneDellaMappa()
        ' The map table is emptied so that the ordered result holds only the cells placed here.
        Banco.Sql("DELETE FROM IxnedorDb.MAPPE")
        For Each n In {1, 2}
            ' Two umbrellas, numbered 981 and 982, are seeded before the map is opened.
            Banco.Sql("INSERT INTO IxnedorDb.OMBRELLONI (CODICE, NUMERO) VALUES (@p0, @p1)", "M" & _sigla & n, 980 + n)
        Next
        Sala.Dialogo = Sub(f)
                           Dim mappa = Banco.Campo(Of ConsoleIxnedor.ControlloConfigurazioneMappa)(f, "_ctrMappa")
                           Dim celle = Banco.Campo(Of Label(,))(mappa, "_matriceLabels")
                           ' This runs the map's LabelClick handler on cell (x, 1), as a click on
                           ' that label would.
                           Dim clic = Sub(x As Integer) Banco.Esegui(mappa, "LabelClick", celle(x, 1), EventArgs.Empty)
                           ' two umbrellas, then a passage, in the second row
                           Banco.Campo(Of RadioButton)(f, "_rdbOmbrellone").Checked = True
                           ' Cells (1,1) and (2,1) are saved as columns 2 and 3 of row 2, since
                           ' both indices are stored one higher.
                           clic(1) : clic(2)
                           Banco.Campo(Of RadioButton)(f, "_rdbStrada").Checked = True
                           ' With the passage option checked, cell (3,1) is saved as column 4 with
                           ' object code -1.
                           clic(3)
                           Banco.Clic(f, "_bnSalva")
                       End Sub
        Sala.Tessera(_w, "P05")
        ' Codes 1001 to 1999 are all shown as OMBRELLONE, so the check does not depend on which
        ' umbrella code each cell received.
        Dim r = Sala.Righe("SELECT COLONNA, RIGA, CASE WHEN CODICEOGGETTO BETWEEN 1001 AND 1999 THEN 'OMBRELLONE' ELSE CODICEOGGETTO END FROM IxnedorDb.MAPPE ORDER BY 1")
        Assert.Equal({"2 2 OMBRELLONE", "3 2 OMBRELLONE", "4 2 -1"}, Elenco(r))
        Assert.Empty(Banco.Messaggi)
    End Sub

    <Fact>
    Public Sub P08_Stagioni_P07_PrezziDiOmbrelloneECabina()
        Dim stagione As String = "ESTATE " & _sigla
        Sala.Dialogo = Sub(f)
                           For Each s In {stagione, "INVERNO " & _sigla}
                               ' The dates are set before each save: start yesterday, end 30 days
                               ' from today.
                               Banco.Campo(Of DateTimePicker)(f, "_dtpInizio").Value = Today.AddDays(-1)
                               Banco.Campo(Of DateTimePicker)(f, "_dtpFine").Value = Today.AddDays(30)
                               Compila(f, "_bnInserisce", "_txtDescrizione=" & s)
                           Next
                           f.Close()
                       End Sub
        Sala.Tessera(_w, "P08")
        Sala.Dialogo = Sub(f)
                           Dim schede = Banco.Campo(Of TabControl)(f, "_tbcOggetti")
                           For Each t In {"OMB", "CAB"}
                               schede.SelectedIndex = If(t = "OMB", 0, 1)
                               Dim combo = Banco.Campo(Of ComboBox)(f, "_cmbStagione" & t)
                               ' OnDropDown is protected, so it is invoked by reflection to raise
                               ' DropDown as opening the list would, before the season is looked
                               ' up in Items.
                               GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(combo, {EventArgs.Empty})
                               combo.SelectedIndex = combo.Items.IndexOf(stagione)
                               Compila(f, "_bnInserisce", "_txtPrezzo" & t & "=" & If(t = "OMB", 12, 8))
                           Next
                           f.Close()
                       End Sub
        Sala.Tessera(_w, "P07")
        Assert.Equal({"CABINA 8", "OMBRELLONE 12"},
                     Elenco(Sala.Righe("SELECT l.TIPO, l.PREZZO FROM LISTINI_SPIAGGIA l JOIN STAGIONI s ON s.CODICE = l.CODICESTAGIONE WHERE s.DENOMINAZIONE = @p0 ORDER BY 1", stagione)))
        ' Both seasons saved through P08 must exist.
        Assert.Equal(2, Sala.Righe("SELECT 1 FROM STAGIONI WHERE DENOMINAZIONE LIKE @p0", "% " & _sigla).Rows.Count)
        Assert.Empty(Banco.Messaggi)
    End Sub
    <Fact>
    Public Sub P07_PrezziDiSitoAccessorioIngressoELettino()
        Dim stagione As String = "PREZZI " & _sigla
        ' The season is inserted directly for 30 days from today, along with the accessory PEDALO
        ' with quantity 5.
        Banco.Sql("INSERT INTO STAGIONI (CODICE, DENOMINAZIONE, DATAINIZIO, DATAFINE) VALUES (@p0, @p1, @p2, @p3)", "P" & _sigla, stagione, Today, Today.AddDays(30))
        Banco.Sql("INSERT INTO IxnedorDb.ACCESSORI (CODICE, DENOMINAZIONE, QUANTITA) VALUES (@p0, @p1, 5)", "A" & _sigla, "PEDALO " & _sigla)
        Dim apri = Sub(c As ComboBox, voce As String)
                       GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
                       c.SelectedIndex = c.Items.IndexOf(voce)
                   End Sub
        Dim letti As String = Nothing
        Sala.Dialogo = Sub(f)
                           Dim schede = Banco.Campo(Of TabControl)(f, "_tbcOggetti")
                           ' sector 3 of the sites, the accessory, entrance and sunbed (full and reduced)
                           For Each t In {"SIT", "ACC", "ING", "LET"}
                               ' This is the tag's index in the list: SIT 2, ACC 3, ING 4, LET 5;
                               ' the two empty entries stand for tabs 0 and 1.
                               schede.SelectedIndex = Array.IndexOf({"", "", "SIT", "ACC", "ING", "LET"}, t)
                               apri(Banco.Campo(Of ComboBox)(f, "_cmbStagione" & t), stagione)
                               Select Case t
                                   Case "SIT" : Banco.Campo(Of RadioButton)(f, "_rdbSettore3SIT").Checked = True : Compila(f, "_bnInserisce", "_txtPrezzoSIT=20")
                                   ' The accessory combo is opened and set like the season combo
                                   ' before the price 4 is saved.
                                   Case "ACC" : apri(Banco.Campo(Of ComboBox)(f, "_cmbAccessorioACC"), "PEDALO " & _sigla) : Compila(f, "_bnInserisce", "_txtPrezzoACC=4")
                                   ' Entrance prices are 6 full and 4 reduced; sunbed prices are 5
                                   ' and 3.
                                   Case Else : Compila(f, "_bnInserisce", "_txtPrezzoIntero" & t & "=" & If(t = "ING", 6, 5), "_txtPrezzoRidotto" & t & "=" & If(t = "ING", 4, 3))
                               End Select
                           Next
                           ' the season chosen again reads the stored prices back
                           Dim c = Banco.Campo(Of ComboBox)(f, "_cmbStagioneING")
                           ' Setting the index a combo already has raises no change event, so it
                           ' moves to 0 first and then back to the season.
                           c.SelectedIndex = 0 : c.SelectedIndex = c.Items.IndexOf(stagione)
                           letti = String.Join(" ", {"_txtPrezzoSIT", "_txtPrezzoACC", "_txtPrezzoInteroING", "_txtPrezzoRidottoING", "_txtPrezzoInteroLET", "_txtPrezzoRidottoLET"}.Select(Function(n) Banco.Campo(Of TextBox)(f, n).Text))
                           f.Close()
                       End Sub
        Sala.Tessera(_w, "P07")
        ' The site row references sector 3 and the accessory row its code. Entrance and sunbed
        ' have no reference, so their null shows as a double space; site and accessory have
        ' reduced price 0.
        Assert.Equal({"ACCESSORIO A" & _sigla & " 4 0", "INGRESSO  6 4", "LETTINO  5 3", "SITO 3 20 0"},
                     Elenco(Sala.Righe("SELECT TIPO, RIFERIMENTO, PREZZO, PREZZORIDOTTO FROM LISTINI_SPIAGGIA WHERE CODICESTAGIONE = @p0 ORDER BY 1", "P" & _sigla)))
        ' These are the six boxes in the order of the names read above.
        Assert.Equal("20 4 6 4 5 3", letti)
        Assert.Empty(Banco.Messaggi)
    End Sub
End Class
