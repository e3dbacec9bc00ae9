Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor
Imports Retail
Imports Xunit

''' <summary>
''' Master data behind the back office's registry screens (A020-A029) and the general search Z010,
''' against the stand-in's database. Set up as Main sets up after the licence check and the login;
''' a timer answers the message boxes (keeping their texts) and runs the test's steps in the search
''' dialog when it opens.
''' </summary>
Public Class AnagraficheDiBaseTests
    Implements IDisposable

    Private ReadOnly _messaggi As New List(Of String)
    Private ReadOnly _timer As New Timer With {.Interval = 50}
    ''' <summary>Run once when a dialog (the search, a quantity) is open, from its own message loop.</summary>
    Private _suRicerca As Action(Of Form)

    Public Sub New()
        AnagraficheTests.PreparaAmbiente()
        AddHandler _timer.Tick,
            Sub()
                Dim modali = Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.Modal).ToList()
                For Each f In modali.OfType(Of VisoreMessaggi)()
                    _messaggi.Add(CType(Campo(f, "_lblMessaggio"), Label).Text)
                    f.DialogResult = DialogResult.OK
                Next
                ' the steps go to the newest dialog (a dialog may open another one)
                Dim ricerca = modali.LastOrDefault()
                If _suRicerca IsNot Nothing AndAlso ricerca IsNot Nothing AndAlso TypeOf ricerca IsNot VisoreMessaggi Then
                    Dim azione = _suRicerca
                    _suRicerca = Nothing
                    ricerca.BeginInvoke(New MethodInvoker(Sub()
                                                              Try
                                                                  azione(ricerca)
                                                              Catch ex As Exception
                                                                  ' a step that fails ends in the messages, and its dialog is closed
                                                                  _messaggi.Add(ex.ToString())
                                                                  ricerca.Close()
                                                              End Try
                                                          End Sub))
                End If
            End Sub
        _timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub

    Private Shared Function Campo(ByVal o As Object, ByVal nome As String) As Object
        Const tutti As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase
        Dim t As Type = o.GetType()
        While t IsNot Nothing
            Dim p As PropertyInfo = t.GetProperty(nome, tutti)
            If p IsNot Nothing Then Return p.GetValue(o, Nothing)
            Dim f As FieldInfo = t.GetField(nome, tutti)
            If f IsNot Nothing Then Return f.GetValue(o)
            t = t.BaseType
        End While
        Throw New MissingFieldException(o.GetType().Name, nome)
    End Function

    Private Shared Sub Scrivi(ByVal f As Form, ByVal controllo As String, ByVal testo As String)
        CType(Campo(f, controllo), Control).Text = testo
    End Sub

    Private Shared Sub Clic(ByVal f As Form, ByVal bottone As String)
        CType(Campo(f, bottone), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Selects the row of a list box that shows the text (as the user's click does).</summary>
    Private Shared Sub Scegli(ByVal f As Form, ByVal lista As String, ByVal testo As String)
        Dim l = CType(Campo(f, lista), ListBox)
        l.SelectedIndex = l.Items.IndexOf(testo)
        Application.DoEvents()
    End Sub

    Private Shared Function Valore(ByVal sql As String, ParamArray valori() As Object) As Object
        Return RegistriTests.Valore(sql, valori)
    End Function

    Private Shared Function Unico(ByVal prefisso As String) As String
        Return prefisso & Guid.NewGuid().ToString("N").Substring(0, 6).ToUpper()
    End Function

    ''' <summary>
    ''' In the search dialog: types the prefix, runs the search (the kind's procedure) and clicks
    ''' the first row found, as the user does.
    ''' </summary>
    Friend Shared Sub CercaEScegli(ByVal ricerca As Form, ByVal prefisso As String)
        CType(Campo(ricerca, "_txtRadice"), TextBox).Text = prefisso
        CType(Campo(ricerca, "_bnQuery"), Button).PerformClick()
        Dim griglia = CType(Campo(ricerca, "_gridData"), DataGrid)
        If TypeOf griglia.DataSource IsNot DataTable OrElse CType(griglia.DataSource, DataTable).Rows.Count = 0 Then ricerca.Close() : Return
        Dim cella As Drawing.Rectangle = griglia.GetCellBounds(0, 0)
        ricerca.GetType().GetMethod("_gridData_MouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ricerca,
            New Object() {griglia, New MouseEventArgs(MouseButtons.Left, 1, cella.X + cella.Width \ 2, cella.Y + cella.Height \ 2, 0)})
        If ricerca.Visible Then ricerca.Close()
    End Sub

    ''' <summary>
    ''' General search (Z010) from the registry prints (I01): for each kind the filter button opens,
    ''' the record found by its name's prefix comes back as the filter's code and name, each kind
    ''' through its own list and lookup procedures.
    ''' </summary>
    <Theory>
    <InlineData("SETTORI", "_bnSettore", "_codSettore", "_txtSettore")>
    <InlineData("GRUPPI", "_bnGruppo", "_codGruppo", "_txtGruppo")>
    <InlineData("CATEGORIE", "_bnCategoria", "_codCategoria", "_txtCategoria")>
    <InlineData("FORNITORI", "_bnFornitore", "_codFornitore", "_txtFornitore")>
    Public Sub Ricerca_IlRecordTrovatoTornaAlFiltroDelleStampe(ByVal tabella As String, ByVal bottone As String, ByVal codice As String, ByVal testo As String)
        Dim nome = Unico("Z"), cod = Unico("C")
        Valore("INSERT INTO " & tabella & " (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", cod, nome)
        _suRicerca = Sub(ricerca) CercaEScegli(ricerca, nome)
        RegistriTests.DallaPiastrella(Of A090_StampeAnagrafiche)("_pbp_X05 _pbp_S01", Sub(stampe)
            Clic(stampe, bottone)
            Assert.Equal(cod, CStr(Campo(stampe, codice)))
            Assert.Equal(nome, CType(Campo(stampe, testo), TextBox).Text)
            Assert.Empty(_messaggi)
        End Sub)
    End Sub

    ''' <summary>
    ''' Sectors, groups and categories (A021): a sector and two groups under it are added; the
    ''' group with no categories is deleted, the sector that still has a group is not, with its
    ''' message. Under the other group two categories are added with their VAT rate; a third with a
    ''' name already used is refused with its message; a category is renamed in place; the other's
    ''' rate, changed, goes to its article; the one that still has articles is not deleted, the other is.
    ''' </summary>
    <Fact>
    Public Sub Categorie_InserisciModificaEliminaConIControlli()
        Dim settore = Unico("S"), gruppo = Unico("G"), altro = Unico("G"), prima = Unico("CAT"), seconda = Unico("CAT")
        RegistriTests.DallaPiastrella(Of A021_SettoriGruppiCategorie)("_pbp_X01 _pbp_S04", Sub(f)
            Scrivi(f, "_txtDenominazioneSettore", settore) : Clic(f, "_btnInserisciSettore")
            Scegli(f, "_lstSettori", settore)
            For Each nome In {gruppo, altro}
                Scrivi(f, "_txtDenominazioneGruppo", nome) : Clic(f, "_btnInserisciGruppo")
            Next
            Scegli(f, "_lstGruppi", altro) : Clic(f, "_btnEliminaGruppo")
            Clic(f, "_btnEliminaSettore")
            Assert.Equal("0 1 0", CStr(Valore("SELECT CONCAT(SUM(DENOMINAZIONE = @p0 AND ELIMINATO), ' ', SUM(DENOMINAZIONE = @p1 AND ELIMINATO), ' ', " &
                                               "(SELECT ELIMINATO FROM SETTORI WHERE DENOMINAZIONE = @p2)) FROM GRUPPI WHERE CODSETTORE = (SELECT CODICE FROM SETTORI WHERE DENOMINAZIONE = @p2)", gruppo, altro, settore)))
            Scegli(f, "_lstGruppi", gruppo)
            For Each nome In {prima, seconda, prima}
                Scrivi(f, "_txtDenominazioneCategoria", nome) : Scrivi(f, "_txtAgio", "0") : Scrivi(f, "_txtReparto", "2")
                CType(Campo(f, "_cmbAliquota"), ComboBox).SelectedIndex = 1
                Clic(f, "_btnInserisciCategoria")
            Next
            Assert.Equal({"00570528", "00570514", "00570535"}.Select(Function(k) Libreria_Impostazioni._DG(k)), _messaggi)
            Dim c1 = CStr(Valore("SELECT CODICE FROM CATEGORIE WHERE DENOMINAZIONE = @p0", prima))
            Dim c2 = CStr(Valore("SELECT CODICE FROM CATEGORIE WHERE DENOMINAZIONE = @p0", seconda))
            Assert.Equal("10 2 " & gruppo, CStr(Valore("SELECT CONCAT(a.ALIQUOTA, ' ', c.REPARTOCASSA, ' ', g.DENOMINAZIONE) FROM CATEGORIE c JOIN ALIQUOTE a ON a.CODICE = c.IDALIQUOTA JOIN GRUPPI g ON g.CODICE = c.CODGRUPPO WHERE c.CODICE = @p0", c1)))

            Scegli(f, "_lstCategorie", prima)
            Scrivi(f, "_txtDenominazioneCategoria", prima & "X")
            Clic(f, "_btnInserisciCategoria")
            Assert.Equal(prima & "X", CStr(Valore("SELECT DENOMINAZIONE FROM CATEGORIE WHERE CODICE = @p0", c1)))

            Dim articolo = Unico("A")
            Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODCATEGORIA, ALIQUOTAIVA) VALUES (@p0, @p0, @p1, 10)", articolo, c2)
            Scegli(f, "_lstCategorie", seconda) : CType(Campo(f, "_cmbAliquota"), ComboBox).SelectedIndex = 0 : Clic(f, "_btnInserisciCategoria")
            Assert.Equal(22, CInt(Valore("SELECT ALIQUOTAIVA FROM ARTICOLI WHERE CODICE = @p0", articolo)))
            _messaggi.Clear()
            Scegli(f, "_lstCategorie", seconda) : Clic(f, "_btnEliminaCategoria")
            Assert.Equal({Libreria_Impostazioni._DG("00570536")}, _messaggi)
            Scegli(f, "_lstCategorie", prima & "X") : Clic(f, "_btnEliminaCategoria")
            Assert.Equal("1 0", CStr(Valore("SELECT CONCAT(SUM(CODICE = @p0 AND ELIMINATO), ' ', SUM(CODICE = @p1 AND ELIMINATO)) FROM CATEGORIE", c1, c2)))
            Assert.Equal(1, CType(Campo(f, "_lstCategorie"), ListBox).Items.Count)
        End Sub)
    End Sub

    ''' <summary>
    ''' Two sectors (A021) whose names differ only after their 16th character are both saved.
    ''' </summary>
    <Fact>
    Public Sub Settori_NomiUgualiNeiPrimi16CaratteriSonoDistinti()
        Dim radice = Unico("S") & " frutta e verdura", nomi = {radice & " fresca", radice & " secca"}
        RegistriTests.DallaPiastrella(Of A021_SettoriGruppiCategorie)("_pbp_X01 _pbp_S04", Sub(f)
            For Each nome In nomi : Scrivi(f, "_txtDenominazioneSettore", nome) : Clic(f, "_btnInserisciSettore") : Next
        End Sub)
        Assert.Empty(_messaggi)
        Assert.Equal(2, CInt(Valore("SELECT COUNT(*) FROM SETTORI WHERE DENOMINAZIONE IN (@p0, @p1)", nomi(0), nomi(1))))
    End Sub

    ''' <summary>
    ''' A021's three lists show every row, not only the selected one: with two sectors, two groups
    ''' and two categories, a row that is not selected shows its text against its background in
    ''' each list, also in the sector list after the sector move is checked and unchecked.
    ''' </summary>
    <Fact>
    Public Sub Liste_MostranoAncheLeRigheNonSelezionate()
        Dim settore = Unico("S"), gruppo = Unico("G")
        RegistriTests.DallaPiastrella(Of A021_SettoriGruppiCategorie)("_pbp_X01 _pbp_S04", Sub(f)
            For Each nome In {settore, Unico("S")} : Scrivi(f, "_txtDenominazioneSettore", nome) : Clic(f, "_btnInserisciSettore") : Next
            Scegli(f, "_lstSettori", settore)
            For Each nome In {gruppo, Unico("G")} : Scrivi(f, "_txtDenominazioneGruppo", nome) : Clic(f, "_btnInserisciGruppo") : Next
            Scegli(f, "_lstGruppi", gruppo)
            For Each nome In {Unico("C"), Unico("C")}
                Scrivi(f, "_txtDenominazioneCategoria", nome) : Scrivi(f, "_txtAgio", "0") : Scrivi(f, "_txtReparto", "2") : Clic(f, "_btnInserisciCategoria")
            Next
            Dim cambia = CType(Campo(f, "_chkCambiaSettore"), CheckBox)
            cambia.Checked = True : cambia.Checked = False
            For Each nome In {"_lstSettori", "_lstGruppi", "_lstCategorie"}
                Dim l = CType(Campo(f, nome), ListBox)
                l.Refresh() : Application.DoEvents()
                Dim riga = l.RectangleToScreen(l.GetItemRectangle(If(l.SelectedIndex = l.TopIndex, l.TopIndex + 1, l.TopIndex)))
                Using b As New Drawing.Bitmap(riga.Width, riga.Height), g = Drawing.Graphics.FromImage(b)
                    g.CopyFromScreen(riga.Location, Drawing.Point.Empty, riga.Size)
                    Dim luce = Enumerable.Range(0, b.Width * b.Height).Select(Function(i) b.GetPixel(i Mod b.Width, i \ b.Width).GetBrightness()).ToList()
                    Assert.True(luce.Max() - luce.Min() > 0.3, nome)
                End Using
            Next
        End Sub)
    End Sub

    ''' <summary>
    ''' Operator types (A024): two types are added with their permissions; one, loaded back through
    ''' the general search, is renamed with one more permission and then deleted; a type with no
    ''' name is refused with its message.
    ''' </summary>
    <Fact>
    Public Sub TipologieOperatori_InserisciModificaElimina()
        Dim prima = Unico("TIPO"), seconda = Unico("TIPO")
        RegistriTests.DallaPiastrella(Of A024_TipologieOperatori)("_pbp_X01 _pbp_S08", Sub(f)
            Dim permessi = CType(Campo(f, "_ChkLstPermessiAbilitati"), CheckedListBox)
            For Each nome In {prima, seconda}
                Scrivi(f, "_txtDenominazione", nome)
                permessi.SetItemChecked(permessi.Items.IndexOf("TASTO_ARTICOLI"), True)
                Clic(f, "_bnInserisce")
            Next
            Clic(f, "_bnInserisce")
            Assert.Single(_messaggi)
            Dim codice = CStr(Valore("SELECT CODICE FROM TIPOLOGIEOPERATORI WHERE DENOMINAZIONE = @p0 AND TASTO_ARTICOLI AND NOT TASTO_MARCHE", prima))
            Assert.Equal(1, CInt(Valore("SELECT COUNT(*) FROM TIPOLOGIEOPERATORI WHERE DENOMINAZIONE = @p0 AND TASTO_ARTICOLI", seconda)))

            _suRicerca = Sub(ricerca) CercaEScegli(ricerca, prima)
            Clic(f, "_bnRicerca")
            Scrivi(f, "_txtDenominazione", prima & "X")
            permessi.SetItemChecked(permessi.Items.IndexOf("TASTO_MARCHE"), True)
            Clic(f, "_bnInserisce")
            Assert.Equal(prima & "X 1 1", CStr(Valore("SELECT CONCAT(DENOMINAZIONE, ' ', TASTO_ARTICOLI, ' ', TASTO_MARCHE) FROM TIPOLOGIEOPERATORI WHERE CODICE = @p0", codice)))

            _suRicerca = Sub(ricerca) CercaEScegli(ricerca, prima & "X")
            Clic(f, "_bnRicerca")
            Clic(f, "_bnElimina")
            Assert.True(CBool(Valore("SELECT ELIMINATO FROM TIPOLOGIEOPERATORI WHERE CODICE = @p0", codice)))
        End Sub)
    End Sub

    ''' <summary>
    ''' Price lists (A022): a list is renamed and made the current one; a 10% rise on list 2 for the
    ''' articles of a category starts from each article's price; an article found through the search
    ''' gets its own price on list 4, shown with its prices; the first list is made current again.
    ''' </summary>
    <Fact>
    Public Sub Listini_DenominazioneCorrenteEVariazioneSuCategoria()
        Dim categoria = Unico("CAT"), articolo = Unico("A"), altro = Unico("A")
        Valore("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", categoria)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODCATEGORIA, PREZZOVENDITA) VALUES (@p0, @p0, @p1, 20)", articolo, categoria)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, PREZZOVENDITA) VALUES (@p0, @p0, 20)", altro)
        RegistriTests.DallaPiastrella(Of A022_Listini)("_pbp_X01 _pbp_S05", Sub(f)
            CType(Campo(f, "_rdbListino3"), RadioButton).Checked = True
            Scrivi(f, "_txtDenominazioneListino", "LISTINO ESTATE")
            Clic(f, "_btnAggiornaDenominazione")
            Clic(f, "_btnCorrente")
            Assert.Equal("L3 LISTINO ESTATE", CStr(Valore("SELECT CONCAT(CODICE, ' ', DENOMINAZIONE) FROM LISTINI WHERE CORRENTE")))

            CType(Campo(f, "_rdbCategoria"), RadioButton).Checked = True
            f.GetType().GetMethod("AggiornaListaCategorie", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {Nothing, EventArgs.Empty})
            Dim combo = CType(Campo(f, "_cmbCategoria"), ComboBox)
            combo.SelectedIndex = combo.Items.IndexOf(categoria)
            CType(Campo(f, "_rdbListino2"), RadioButton).Checked = True
            CType(Campo(f, "_rdbIncrementaPrezzo"), RadioButton).Checked = True
            CType(Campo(f, "_rdbValorePercentuale"), RadioButton).Checked = True
            Scrivi(f, "_txtVariazione", "10")
            Clic(f, "_btnAggiorna")
            Assert.Equal(22.0, CDbl(Valore("SELECT PREZZO FROM LISTINI_PREZZI WHERE CODLISTINO = 'L2' AND CODARTICOLO = @p0", articolo)))
            Assert.Null(Valore("SELECT PREZZO FROM LISTINI_PREZZI WHERE CODARTICOLO = @p0", altro))

            CType(Campo(f, "_rdbArticolo"), RadioButton).Checked = True
            _suRicerca = Sub(ricerca) CercaEScegli(ricerca, altro)
            Clic(f, "_btnRicercaArticolo")
            CType(Campo(f, "_rdbListino4"), RadioButton).Checked = True
            CType(Campo(f, "_rdbImpostaPrezzo"), RadioButton).Checked = True
            Scrivi(f, "_txtVariazione", "7")
            Clic(f, "_btnAggiorna")
            Assert.Equal(7.0, CDbl(Valore("SELECT PREZZO FROM LISTINI_PREZZI WHERE CODARTICOLO = @p0 AND CODLISTINO = 'L4'", altro)))
            Assert.Equal(7.0, CDbl(CType(Campo(f, "_lblPrezzo4"), Label).Text))

            CType(Campo(f, "_rdbListino1"), RadioButton).Checked = True
            Clic(f, "_btnCorrente")
        End Sub)
        Assert.Empty(_messaggi)
    End Sub

    ''' <summary>
    ''' Stock status (A020): the category chosen lists its articles with their stock; zeroing the
    ''' category's stock (confirmed) sets it to 0 for those articles only and records the correction.
    ''' </summary>
    <Fact>
    Public Sub SituazioneArticoli_AzzeraLaGiacenzaDellaCategoria()
        Dim categoria = Unico("CAT"), articolo = Unico("A"), altro = Unico("A")
        Valore("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", categoria)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODCATEGORIA, GIACENZA) VALUES (@p0, @p0, @p1, 5)", articolo, categoria)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, GIACENZA) VALUES (@p0, @p0, 5)", altro)
        RegistriTests.DallaPiastrella(Of A020_SituazioneArticoli)("_pbp_X01 _pbp_S01", Sub(f)
            RegistriTests.Scegli(f, "_cmbCategorie", categoria)
            Dim righe = CType(CType(Campo(f, "_gridSituazioneArticoli"), DataGrid).DataSource, DataTable).Rows
            Assert.Equal(1, righe.Count)
            Assert.Equal(articolo & " 5", CStr(righe(0)("CODARTICOLO")) & " " & CStr(righe(0)("QUANTITATOTALESINGOLO")))
            Clic(f, "_bnAzzeraGiacenza")
        End Sub)
        Assert.Equal("0 5 1", CStr(Valore("SELECT CONCAT(SUM(IF(CODICE = @p0, GIACENZA, 0)), ' ', SUM(IF(CODICE = @p1, GIACENZA, 0)), ' ', " &
                                           "(SELECT COUNT(*) FROM REV_GIACENZE_PRODOTTI_STORICO WHERE CODPRODOTTO = @p0 AND RETTIFICA)) FROM ARTICOLI", articolo, altro)))
        Assert.Single(_messaggi)
    End Sub

    ''' <summary>
    ''' Stock status (A020): the category's stock zeroed while another connection holds the groups
    ''' locked, so the list can't be read again: the stock is zeroed, the error shown and the cursor
    ''' back to normal.
    ''' </summary>
    <Fact>
    Public Sub SituazioneArticoli_AzzeraGiacenza_ElencoNonRiletto()
        Dim categoria = Unico("CAT"), articolo = Unico("A")
        Valore("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", categoria)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODCATEGORIA, GIACENZA) VALUES (@p0, @p0, @p1, 5)", articolo, categoria)
        RegistriTests.DallaPiastrella(Of A020_SituazioneArticoli)("_pbp_X01 _pbp_S01", Sub(f)
            RegistriTests.Scegli(f, "_cmbCategorie", categoria)
            Using New RegistriTests.TabellaBloccata("GRUPPI")
                Clic(f, "_bnAzzeraGiacenza")
            End Using
            Assert.Equal(Cursors.Default, Cursor.Current)
        End Sub)
        Assert.Equal(0, CInt(Valore("SELECT GIACENZA FROM ARTICOLI WHERE CODICE = @p0", articolo)))
        Assert.Equal(2, _messaggi.Count)
    End Sub

    ''' <summary>
    ''' Operators (A023): an operator is added with type, town, cash float and a reward on a
    ''' category; a second one whose password confirmation differs is refused; the first, loaded
    ''' back through the general search with its reward, is changed in place and then deleted.
    ''' </summary>
    <Fact>
    Public Sub Operatori_InserisciModificaEliminaConCompensi()
        Dim utente = Unico("U"), categoria = Unico("CAT"), comune = Unico("COM")
        Valore("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", categoria)
        Valore("INSERT INTO COMUNE (CODICE, DESCRIZIONE) VALUES (@p0, @p1)", comune.Substring(0, 5), comune)
        RegistriTests.DallaPiastrella(Of A023_Operatori)("_pbp_X01 _pbp_S06", Sub(f)
            For Each u In {utente, utente & "B"}
                Scrivi(f, "_txtDenominazione", "OPERATORE " & u) : Scrivi(f, "_txtUtente", u)
                Scrivi(f, "_txtPwd", "1234") : Scrivi(f, "_txtConfermaPwd", If(u = utente, "1234", "9999")) : Scrivi(f, "_txt10E", "3")
                For Each c In {"_cmbComune", "_cmbTipologiaOperatore", "_cmbCategoria"}
                    f.GetType().GetMethod(c & If(c = "_cmbTipologiaOperatore", "_DropDown1", "_DropDown"), BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {Nothing, EventArgs.Empty})
                Next
                Scrivi(f, "_cmbComune", comune) : Scrivi(f, "_cmbTipologiaOperatore", "AMMINISTRATORE") : Scrivi(f, "_cmbCategoria", categoria)
                Scrivi(f, "_txtCompensoPercentuale", "5")
                CType(Campo(f, "_tabOperatori"), TabControl).SelectedIndex = 1
                Clic(f, "_bnAggiungi")
                Clic(f, "_bnInserisce")
            Next
            Assert.Equal({Libreria_Impostazioni.PASSWORD_UTENTE_NON_CORRETTA}, _messaggi)
            Assert.Null(Valore("SELECT CODICE FROM OPERATORI WHERE UTENTE = @p0", utente & "B"))
            Dim codice = CStr(Valore("SELECT o.CODICE FROM OPERATORI o JOIN TIPOLOGIEOPERATORI t ON t.CODICE = o.CODTIPOLOGIAOPERATORE " &
                                     "WHERE o.UTENTE = @p0 AND o.COMUNE = @p1 AND o.E10 = 3 AND t.DENOMINAZIONE = 'AMMINISTRATORE'", utente, comune))
            Assert.Equal("5 " & categoria, CStr(Valore("SELECT CONCAT(ALIQBONUS, ' ', DESCRIZIONE) FROM OPERATORI_CATEGORIE WHERE CODOPERATORE = @p0", codice)))

            _suRicerca = Sub(ricerca) CercaEScegli(ricerca, "OPERATORE " & utente)
            Clic(f, "_bnRicerca")
            Assert.Equal(1, CType(Campo(f, "_lstCompensi"), ListBox).Items.Count)
            Scrivi(f, "_txtTelefono", "0123")
            Clic(f, "_bnInserisce")
            Assert.Equal("0123 1", CStr(Valore("SELECT CONCAT(TELEFONO, ' ', (SELECT COUNT(*) FROM OPERATORI_CATEGORIE WHERE CODOPERATORE = @p0)) FROM OPERATORI WHERE CODICE = @p0", codice)))

            _suRicerca = Sub(ricerca) CercaEScegli(ricerca, "OPERATORE " & utente)
            Clic(f, "_bnRicerca")
            Clic(f, "_bnElimina")
            Assert.True(CBool(Valore("SELECT ELIMINATO FROM OPERATORI WHERE CODICE = @p0", codice)))
        End Sub)
    End Sub

    ''' <summary>
    ''' General search (Z010) from each registry screen's search button: the record found by its
    ''' name's prefix is loaded back into the screen that opened the search, each kind through its
    ''' own list procedure and lookup by code.
    ''' </summary>
    <Theory>
    <InlineData("_pbp_X01 _pbp_S02 _pbp_S05", "A034_Marche", "MARCHE", "DENOMINAZIONE", "_txtDenominazione")>
    <InlineData("_pbp_X01 _pbp_S03 _pbp_S01", "A040_Fornitori", "FORNITORI", "DENOMINAZIONE", "_txtDenominazione")>
    <InlineData("_pbp_X01 _pbp_S03 _pbp_S04", "A044_Vettori", "VETTORI", "DENOMINAZIONE", "_txtDenominazione")>
    <InlineData("_pbp_X01 _pbp_S10 _pbp_S01", "A060_Banche", "BANCHE", "DENOMINAZIONE", "_txtDenominazionebanca")>
    <InlineData("_pbp_X01 _pbp_S10 _pbp_S02", "A061_Pagamenti", "TIPOLOGIEPAGAMENTI", "DENOMINAZIONE", "_txtDenominazione")>
    <InlineData("_pbp_X01 _pbp_S10 _pbp_S03", "A062_Valute", "DIVISE", "DENOMINAZIONE", "_txtDivisa")>
    <InlineData("_pbp_X01 _pbp_S10 _pbp_S05", "A064_Comuni", "COMUNE", "DESCRIZIONE", "_txtDescrizione")>
    <InlineData("", "A065_Agenzie", "AGENZIEBANCARIE", "DENOMINAZIONE", "_txtDenomAgenzia")>
    <InlineData("_pbp_X01 _pbp_S07 _pbp_S01", "A050_AnagraficaEdicola", "TESTATE", "TITOLO", "_txtDenominazione", "CODICEINFORETE")>
    <InlineData("_pbp_X01 _pbp_S10 _pbp_S04", "A063_Turni", "TURNI", "DENOMINAZIONE", "_txtDenominazione")>
    <InlineData("_pbp_X01 _pbp_S03 _pbp_S05", "A043_EmittentiBuoniPasto", "EMITTENTIBUONIPASTO", "DENOMINAZIONE", "_txtDenominazione")>
    <InlineData("_pbp_X04 _pbp_S05", "A132_FatturazioneBuoniPasto", "EMITTENTIBUONIPASTO", "DENOMINAZIONE", "_txtDenominazione", "CODICE", "_bnRicEmettitore")>
    Public Sub Ricerca_IlRecordTrovatoTornaAllaSchermata(ByVal piastrelle As String, ByVal schermata As String, ByVal tabella As String, ByVal colonna As String, ByVal testo As String, Optional ByVal chiave As String = "CODICE", Optional ByVal bottone As String = "_bnRicerca")
        Dim nome = Unico("Z")
        ' its code (5 characters, as COMUNE takes) sorts after the base data's, which the till takes as default
        Valore("INSERT INTO " & tabella & " (" & chiave & ", " & colonna & ") VALUES (@p0, @p1)", "Z" & nome.Substring(3), nome)
        _suRicerca = Sub(ricerca) CercaEScegli(ricerca, nome)
        Dim tipo = GetType(A034_Marche).Assembly.GetType("Retail." & schermata)
        Dim passi = Sub(f As Form)
                        Clic(f, bottone)
                        Assert.Equal(nome, CType(Campo(f, testo), TextBox).Text.Trim())
                        Assert.Empty(_messaggi)
                    End Sub
        If piastrelle = "" Then
            ' agencies have no tile: the program opens them from the search of a bank's agencies
            Using f = CType(Activator.CreateInstance(tipo, New Object() {Nothing, Nothing, 0D, 0D}), Form)
                f.Show()
                passi(f)
            End Using
        Else
            RegistriTests.DallaPiastrella(piastrelle, tipo, passi)
        End If
    End Sub

    ''' <summary>
    ''' General search (Z010) from the article screen (B01): the category or supplier found
    ''' by its name's prefix is written into the article's field.
    ''' </summary>
    <Theory>
    <InlineData("CATEGORIE", "_bnCategoria", "_txtCategoria")>
    <InlineData("FORNITORI", "_bnFornitore", "_txtFornitore")>
    Public Sub Ricerca_IlRecordTrovatoTornaAllArticolo(ByVal tabella As String, ByVal bottone As String, ByVal testo As String)
        Dim nome = Unico("Z")
        Valore("INSERT INTO " & tabella & " (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", nome.Substring(2), nome)
        _suRicerca = Sub(ricerca) CercaEScegli(ricerca, nome)
        RegistriTests.DallaPiastrella(Of A030_ArticoliAnagrafica)("_pbp_X01 _pbp_S02 _pbp_S01", Sub(f)
            Clic(f, bottone)
            Assert.Equal(nome, CType(Campo(f, testo), TextBox).Text)
            Assert.Empty(_messaggi)
        End Sub)
    End Sub

    ''' <summary>
    ''' Barcodes (B04): for a pack found through the general search two more barcodes are added;
    ''' one already used is refused; a barcode picked back from the pack's barcode search is
    ''' deleted.
    ''' </summary>
    <Fact>
    Public Sub Barcodes_InserisciEliminaPerConfezione()
        Dim confezione = Unico("CONF"), b1 = "21" & CStr(DateTime.Now.Ticks Mod 10000000000L).PadLeft(10, "0"c), b2 = b1 & "9"
        Valore("INSERT INTO CONFEZIONI (CODICE, CODARTICOLO, DENOMINAZIONE, CODARTFORNITORE) VALUES (@p0, @p0, @p0, @p0)", confezione)
        RegistriTests.DallaPiastrella(Of A033_GestioneBarcodes)("_pbp_X01 _pbp_S02 _pbp_S04", Sub(f)
            CType(Campo(f, "_rbConfezioni"), RadioButton).Checked = True
            For Each b In {b1, b2, b1}
                _suRicerca = Sub(ricerca) CercaEScegli(ricerca, confezione)
                Clic(f, "_bnRicProdotto")
                Scrivi(f, "_txtBarcode", b) : Clic(f, "_bnInserisci")
            Next
            Assert.Single(_messaggi)
            Assert.Equal(2, CInt(Valore("SELECT COUNT(*) FROM BARCODES WHERE CODARTICOLO = @p0 AND ISCONFEZIONE", confezione)))

            _suRicerca = Sub(ricerca) CercaEScegli(ricerca, b2)
            Clic(f, "_bnRicercaBarcode")
            Clic(f, "_bnElimina")
            Assert.Equal(b1, CStr(Valore("SELECT GROUP_CONCAT(BARCODE) FROM BARCODES WHERE CODARTICOLO = @p0", confezione)))
        End Sub)
    End Sub

    ''' <summary>
    ''' Composite articles (B03): a composite article found through the general search gets two
    ''' child articles, each found by name, with their quantities; the same child twice is refused;
    ''' a child's row clicked in the grid gets a new quantity, the other is deleted.
    ''' </summary>
    <Fact>
    Public Sub ArticoliComposti_FigliDelPadreTrovato()
        Dim padre = Unico("PADRE"), figlio1 = Unico("FIGLIO"), figlio2 = Unico("FIGLIO")
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, ARTICOLOCOMPOSTO) VALUES (@p0, @p0, 1)", padre)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE) VALUES (@p0, @p0), (@p1, @p1)", figlio1, figlio2)
        RegistriTests.DallaPiastrella(Of A032_ArticoliComposti)("_pbp_X01 _pbp_S02 _pbp_S03", Sub(f)
            _suRicerca = Sub(ricerca) CercaEScegli(ricerca, padre)
            Clic(f, "_bnRicerca")
            For Each figlio In {figlio1, figlio2, figlio1}
                _suRicerca = Sub(ricerca) CercaEScegli(ricerca, figlio)
                Clic(f, "_bnRicercaArticoloFiglio")
                Scrivi(f, "_txtQuantitaArticoloFiglio", "2") : Scrivi(f, "_txtScartoArticoloFiglio", "0")
                Clic(f, "_bnInserisciArticoloFiglio")
            Next
            Assert.Equal("2 4", CStr(Valore("SELECT CONCAT(COUNT(*), ' ', SUM(QUANTITAINUDMA)) FROM ARTICOLI_COMPOSTI WHERE CODARTICOLOCOMPOSTO = @p0", padre)))
            Assert.Equal({Libreria_Impostazioni._DG("00070514")}, _messaggi)
            Dim riga = Sub(figlio As String) ClicCella(f, "_gridArticoliFigli", CType(CType(Campo(f, "_gridArticoliFigli"), DataGrid).DataSource, DataTable).Rows.Cast(Of DataRow)().ToList().FindIndex(Function(r) CStr(r("CODICE")).Trim() = figlio), 0)
            riga(figlio1) : Scrivi(f, "_txtQuantitaArticoloFiglio", "3") : Clic(f, "_bnInserisciArticoloFiglio")
            riga(figlio2) : Clic(f, "_bnEliminaArticoloFiglio")
            Assert.Equal(figlio1 & " 3", CStr(Valore("SELECT GROUP_CONCAT(CONCAT(CODARTICOLOFIGLIO, ' ', QUANTITAINUDMA)) FROM ARTICOLI_COMPOSTI WHERE CODARTICOLOCOMPOSTO = @p0", padre)))
        End Sub)
    End Sub

    ''' <summary>
    ''' Operator-passage report (A023): the rows an operator rang in the chosen period reach the
    ''' report with the operator's name; rows of another operator stay out.
    ''' </summary>
    <Fact>
    Public Sub Operatori_ReportPassaggiDelPeriodo()
        Dim scontrino = Unico("SC"), altro = Unico("SC")
        ' the receipts at noon of the day the period is set to, whatever the hour of the run
        Dim giorno As Date = Today.AddHours(12)
        Valore("INSERT INTO SCONTRINI (CODICE, DATA, IDCONTO, CODOPERATORE, CODPOSTAZIONE, TOTALE) VALUES (@p0, @p2, 1, 'OPE0000000000001', '001', 3), (@p1, @p2, 2, 'ALTRO', '001', 5)", scontrino, altro, giorno)
        Valore("INSERT INTO RIGHESCONTRINI (CODSCONTRINO, CODARTICOLO, DESCRIZIONE, QUANTITA, PREZZOUNITARIO, IMPORTO) VALUES (@p0, 'A', CONCAT('1', @p0), 1, 3, 3), (@p1, 'A', CONCAT('1', @p1), 1, 5, 5)", scontrino, altro)
        Dim righe As DataTable = Nothing
        ' the receipts are removed at the end: the till's tests read the newest receipt code
        Try
            RegistriTests.DallaPiastrella(Of A023_Operatori)("_pbp_X01 _pbp_S06", Sub(f)
                CType(Campo(f, "_tabOperatori"), TabControl).SelectedIndex = 1
                Scrivi(f, "_txtCodOperatore", "OPE0000000000001")
                CType(Campo(f, "_dtpDalladata"), DateTimePicker).Value = giorno : CType(Campo(f, "_dtpAlladata"), DateTimePicker).Value = giorno
                Scrivi(f, "_txtBoxOraIn", "0") : Scrivi(f, "_txtBoxMinIn", "0") : Scrivi(f, "_txtBoxOraFi", "23") : Scrivi(f, "_txtBoxMinFi", "59")
                _suRicerca = Sub(viewer)
                                 righe = CType(Campo(Campo(viewer, "_reportDocument"), "_dati"), DataSet).Tables("RPT_PASSAGGI_OPERATORI")
                                 viewer.Close()
                             End Sub
                Clic(f, "_bn_Anteprima")
            End Sub)
        Finally
            Valore("DELETE FROM SCONTRINI WHERE CODICE IN (@p0, @p1)", scontrino, altro)
        End Try
        Assert.Empty(_messaggi)
        Dim nostre = righe.Rows.Cast(Of DataRow)().Where(Function(r) CStr(r("DESCRIZIONE")) = scontrino OrElse CStr(r("DESCRIZIONE")) = altro).ToList()
        Assert.Equal("AMMINISTRATORE " & scontrino & " 3", String.Join(";", nostre.Select(Function(r) r("OPERATORE").ToString() & " " & r("DESCRIZIONE").ToString() & " " & CDbl(r("TOTRIGA")).ToString())))
    End Sub

    ''' <summary>
    ''' Start path of the registry screens that no test above opens from its tile: logged in
    ''' (SP_LOGIN_UTENTE) with the bar and newsstand modules on, the main window's tiles clicked in
    ''' turn (the menu, the panel, the screen's tile) open the screen without a message; it is
    ''' closed again (a modal one from its own loop).
    ''' </summary>
    <Theory>
    <InlineData("_pbp_X01 _pbp_S09", GetType(A045_AnagraficheVarianti))>
    <InlineData("_pbp_X01 _pbp_S03 _pbp_S02", GetType(A041_Clienti))>
    <InlineData("_pbp_X01 _pbp_S03 _pbp_S03", GetType(A042_TipologieClienti))>
    <InlineData("_pbp_X01 _pbp_S07 _pbp_S02", GetType(A051_EdicolaBundle))>
    <InlineData("_pbp_X01 _pbp_S07 _pbp_S03", GetType(A052_EdicolaDistribuzione))>
    <InlineData("_pbp_X01 _pbp_S07 _pbp_S04", GetType(A053_EdicolaImportazioniRalretor))>
    <InlineData("_pbp_X03 _pbp_S01", GetType(A080_DispositiviStampa))>
    <InlineData("_pbp_X03 _pbp_S05", GetType(A084_StampaCards))>
    <InlineData("_pbp_X03 _pbp_S06", GetType(A085_AggiornamentoTabacchi))>
    Public Sub Piastrella_ApreLaSchermata(ByVal piastrelle As String, ByVal schermata As Type)
        RegistriTests.DallaPiastrella(piastrelle, schermata, Sub(f) Assert.True(f.Visible))
        Assert.Empty(_messaggi)
    End Sub

End Class
