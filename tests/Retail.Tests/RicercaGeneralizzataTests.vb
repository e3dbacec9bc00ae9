Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor
Imports Retail
Imports Xunit

''' <summary>
''' The general search Z010 hands the picked row back to the screen that opened it (by the
''' value/mode pair that screen passes), and the print chosen in A090 travels through
''' ReportViewer's stages. Set up as Main sets up after the licence check; a timer answers the
''' message boxes (keeping their texts) and runs the test's steps in the search when it opens.
''' </summary>
Public Class RicercaGeneralizzataTests
    Implements IDisposable

    Private ReadOnly _messaggi As New List(Of String)
    Private ReadOnly _timer As New Timer With {.Interval = 50}

    ''' <summary>Run each time the timer finds the search dialog open (modal loop).</summary>
    Private _suRicerca As Action(Of Z010_RicercaGeneralizzata)
    ''' <summary>Run when another dialog opens over the search (its search criteria).</summary>
    Private _suCriteri As Action(Of Form)
    ''' <summary>What a click of the mouse threw: in the program's message loop it reaches Application.ThreadException, which the main window answers by closing.</summary>
    Private ReadOnly _eccezioni As New List(Of Exception)

    Public Sub New()
        AnagraficheTests.PreparaAmbiente()
        AddHandler _timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.Visible AndAlso f.Modal AndAlso TypeOf f Is VisoreMessaggi Then
                        _messaggi.Add(CType(Campo(f, "_lblMessaggio"), Label).Text)
                        f.DialogResult = DialogResult.OK
                    ElseIf f.Visible AndAlso TypeOf f Is Z010_RicercaGeneralizzata AndAlso _suRicerca IsNot Nothing Then
                        ' Run from the message loop, not inside Tick, so that the timer keeps
                        ' answering any message box the action opens.
                        Dim azione = _suRicerca
                        Dim ricerca = CType(f, Z010_RicercaGeneralizzata)
                        _suRicerca = Nothing
                        f.BeginInvoke(New MethodInvoker(Sub() azione(ricerca)))
                    ElseIf f.Visible AndAlso f.Modal AndAlso TypeOf f IsNot Z010_RicercaGeneralizzata AndAlso _suCriteri IsNot Nothing Then
                        Dim azione = _suCriteri, criteri = f
                        _suCriteri = Nothing
                        f.BeginInvoke(New MethodInvoker(Sub() azione(criteri)))
                    End If
                Next
            End Sub
        _timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub

    Private Shared Function Campo(ByVal o As Object, ByVal nome As String) As Object
        Return RegistriTests.Campo(o, nome)
    End Function

    ''' <summary>A click of the mouse on the control (RegistriTests.ClicDelMouse); what it throws is kept.</summary>
    Private Sub Clic(ByVal c As Control, ByVal x As Integer, ByVal y As Integer)
        Try
            RegistriTests.ClicDelMouse(c, x, y)
        Catch ex As TargetInvocationException
            _eccezioni.Add(ex.InnerException)
        End Try
    End Sub

    ''' <summary>The record of each kind, as its registry keeps it: code @p0, name @p1 (@p2: its bank).</summary>
    Private Shared ReadOnly Inserimenti As New Dictionary(Of String, String) From {
        {"ARTICOLI", "INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE) VALUES (CONCAT('1A', @p0), @p1)"},
        {"CONFEZIONI", "INSERT INTO CONFEZIONI (CODICE, CODARTICOLO, DENOMINAZIONE, CODARTFORNITORE) VALUES (@p0, @p0, @p1, @p0)"},
        {"AGENZIEBANCARIE", "INSERT INTO BANCHE (CODICE, DENOMINAZIONE) VALUES (@p0, @p2); " &
                            "INSERT INTO AGENZIEBANCARIE (CODICE, DENOMINAZIONE) VALUES (@p0, @p1); " &
                            "INSERT INTO BANCHE_AGENZIE (CODBANCA, CODAGENZIA) VALUES (@p0, @p0)"},
        {"CLIENTI", "INSERT INTO CLIENTI (CODICE, DENOMINAZIONE, DATADINASCITA) VALUES (@p0, @p1, '1980-01-01')"}}

    ''' <summary>The VAT rates and till departments the database starts with (their codes are numbers the screens parse).</summary>
    Private Shared ReadOnly Fissi As New Dictionary(Of String, String) From {{"ALIQUOTE", "22"}, {"REPARTI", "REPARTO 3"}}

    ''' <summary>
    ''' General search (Z010) from each screen's search button, the screen opened from its tile: the
    ''' name of a new record (of a VAT rate or department already there) typed and searched (the kind's list procedure), its row clicked; the
    ''' record (read again by its code where the screen takes the full record) is shown by the
    ''' screen. Where the agency search asks for the bank first, the bank's name is in its box.
    ''' </summary>
    <Theory>
    <InlineData("_pbp_X01 _pbp_S05", "A022_Listini", "ARTICOLI", "_btnRicercaArticolo", "_lblDescrizioneProdotto", "_rdbArticolo")>
    <InlineData("_pbp_X01 _pbp_S05", "A022_Listini", "CONFEZIONI", "_btnRicercaConfezione", "_lblDescrizioneProdotto", "_rdbConfezione")>
    <InlineData("_pbp_X01 _pbp_S06", "A023_Operatori", "ARTICOLI", "_bnArticolo", "_txtArticolo")>
    <InlineData("_pbp_X01 _pbp_S02 _pbp_S01", "A030_ArticoliAnagrafica", "MARCHE", "_bnMarca", "_txtMarca")>
    <InlineData("_pbp_X01 _pbp_S02 _pbp_S04", "A033_GestioneBarcodes", "ARTICOLI", "_bnRicProdotto", "_txtDenominazione")>
    <InlineData("_pbp_X01 _pbp_S03 _pbp_S01", "A040_Fornitori", "BANCHE", "_bnBanca", "_txtBanca")>
    <InlineData("_pbp_X01 _pbp_S03 _pbp_S01", "A040_Fornitori", "AGENZIEBANCARIE", "_bnAgenzia", "_txtAgenzia", "_txtBanca")>
    <InlineData("_pbp_X01 _pbp_S03 _pbp_S02", "A041_Clienti", "CLIENTI", "_bnRicerca", "_txtDenominazione")>
    <InlineData("_pbp_X01 _pbp_S03 _pbp_S02", "A041_Clienti", "BANCHE", "_bnBanca", "_txtBanca")>
    <InlineData("_pbp_X01 _pbp_S03 _pbp_S02", "A041_Clienti", "AGENZIEBANCARIE", "_bnAgenzia", "_txtAgenzia", "_txtBanca")>
    <InlineData("_pbp_X01 _pbp_S03 _pbp_S05", "A043_EmittentiBuoniPasto", "BANCHE", "_bnBanca", "_txtBanca")>
    <InlineData("_pbp_X01 _pbp_S03 _pbp_S05", "A043_EmittentiBuoniPasto", "AGENZIEBANCARIE", "_bnAgenzia", "_txtAgenzia", "_txtBanca")>
    <InlineData("_pbp_X01 _pbp_S10 _pbp_S01", "A060_Banche", "AGENZIEBANCARIE", "_bnAgenzia", "_lstListaAgenzia", "_chkAgenzia")>
    <InlineData("_pbp_X03 _pbp_S05", "A084_StampaCards", "CLIENTI", "_bnRicercaDalCliente", "_txtDalCliente")>
    <InlineData("_pbp_X05 _pbp_S01", "A090_StampeAnagrafiche", "ARTICOLI", "_bnProdotti", "_txtProdotti")>
    <InlineData("_pbp_X05 _pbp_S01", "A090_StampeAnagrafiche", "REPARTI", "_bnReparti", "_txtReparti")>
    <InlineData("_pbp_X05 _pbp_S01", "A090_StampeAnagrafiche", "ALIQUOTE", "_bnAliquoteIva", "_txtAliquoteIva")>
    <InlineData("_pbp_X05 _pbp_S01", "A090_StampeAnagrafiche", "MARCHE", "_bnMarche", "_txtMarche")>
    <InlineData("_pbp_X04 _pbp_S02", "A110_Ordini", "FORNITORI", "_bnRicerca", "_ordiniCompilazioneControl._txtDenFornitore")>
    <InlineData("_pbp_X04 _pbp_S03", "A131_FatturazioneDifferita", "CLIENTI", "_bnRicProdotto", "_txtDenominazione")>
    <InlineData("_pbp_X05 _pbp_S02", "A091_StampeStatistiche", "GRUPPI", "_bnGruppo", "_txtGruppo")>
    <InlineData("_pbp_X05 _pbp_S02", "A091_StampeStatistiche", "CATEGORIE", "_bnCategoria", "_txtCategoria")>
    <InlineData("_pbp_X05 _pbp_S02", "A091_StampeStatistiche", "ARTICOLI", "_bnProdotto", "_txtProdotto")>
    <InlineData("_pbp_X05 _pbp_S02", "A091_StampeStatistiche", "FORNITORI", "_bnFornitore", "_txtFornitore")>
    <InlineData("_pbp_X05 _pbp_S02", "A091_StampeStatistiche", "MARCHE", "_bnMarca", "_txtMarca")>
    Public Sub Ricerca_IlRecordSceltoTornaAllaSchermata(ByVal piastrelle As String, ByVal schermata As String, ByVal tabella As String,
                                                        ByVal bottone As String, ByVal mostra As String, Optional ByVal prima As String = "")
        Dim codice = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper(), nome = "Z" & codice, banca = "BANCA " & codice
        Dim sql As String = Nothing
        If Not Inserimenti.TryGetValue(tabella, sql) Then sql = "INSERT INTO " & tabella & " (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)"
        If Fissi.ContainsKey(tabella) Then
            nome = Fissi(tabella)
        Else
            For Each istruzione In sql.Split(";"c)
                RegistriTests.Valore(istruzione, codice, nome, banca)
            Next
        End If
        Dim letto As String = Nothing, messaggi As String() = Nothing, intestazioni As String = Nothing
        RegistriTests.DallaPiastrella(piastrelle, GetType(A034_Marche).Assembly.GetType("Retail." & schermata, True),
            Sub(f)
                ' the bank typed before its agencies are searched; the choice that shows the search button
                If prima = "_txtBanca" Then RegistriTests.Scrivi(f, prima, banca)
                If prima.StartsWith("_rdb") OrElse prima.StartsWith("_chk") Then CallByName(Campo(f, prima), "Checked", CallType.Let, True)
                _suRicerca = Sub(ricerca)
                                 AnagraficheDiBaseTests.CercaEScegli(ricerca, nome)
                                 ' the list's column headers, as the search shows them
                                 intestazioni = String.Join("|", CType(Campo(ricerca, "_gridData"), DataGrid).TableStyles(0).GridColumnStyles.Cast(Of DataGridColumnStyle)().Select(Function(s) s.HeaderText))
                             End Sub
                RegistriTests.Clic(f, bottone)
                Dim c As Object = f
                For Each parte In mostra.Split("."c)
                    c = Campo(c, parte)
                Next
                letto = If(TypeOf c Is ListBox, String.Join(";", CType(c, ListBox).Items.Cast(Of Object)()), CType(c, Control).Text.Trim())
                messaggi = _messaggi.ToArray()
            End Sub)
        Assert.Empty(messaggi)
        Assert.Equal(nome, letto)
        Assert.Contains("|Denominazione", intestazioni)
        Assert.DoesNotContain("Get desc", intestazioni)
    End Sub

    ''' <summary>
    ''' The supplier of a new order picked through the search in A110 (H02) as it opens, then Inserisci: the caption
    ''' the search leaves on the button is the insert one, and the order's header is saved.
    ''' </summary>
    <Fact>
    Public Sub FornitoreDellOrdine_DallaRicercaPoiInserisci()
        Dim nome = "Z" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        RegistriTests.Valore("INSERT INTO TIPOLOGIEPAGAMENTI (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", nome)
        RegistriTests.Valore("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE, CODPAGAMENTO) VALUES (@p0, @p1, @p1)", nome.Substring(1), nome)
        RegistriTests.DallaPiastrella(Of A110_Ordini)("_pbp_X04 _pbp_S02", Sub(f)
            _suRicerca = Sub(ricerca) AnagraficheDiBaseTests.CercaEScegli(ricerca, nome)
            RegistriTests.Clic(f, "_bnRicerca")
            RegistriTests.Clic(f, "_bnInserisci")
        End Sub)
        Assert.Empty(_messaggi)
        Assert.Equal(1, CInt(RegistriTests.Valore("SELECT COUNT(*) FROM ORDINI WHERE DENOMINAZIONEFORNITORE = @p0", nome)))
    End Sub

    ''' <summary>
    ''' Brands (A034): the brand found through the search and clicked with the mouse in its name's column
    ''' (180 px right of the grid's left edge, 30 px below its top; button down and up through the grid) is
    ''' loaded, with no exception (the main window would close on it) and no message. The grid is one pixel
    ''' narrower than the test screen's scaling makes it: its row headers and columns fill it exactly, as on
    ''' the 1024x768 screen the forms are drawn for.
    ''' </summary>
    <Fact>
    Public Sub Ricerca_RigaCliccataNellaSecondaColonna()
        Dim codice = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper(), nome = "Z" & codice
        RegistriTests.Valore("INSERT INTO MARCHE (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", codice, nome)
        Dim letto As String = Nothing, messaggi As String() = Nothing
        RegistriTests.DallaPiastrella(Of A034_Marche)("_pbp_X01 _pbp_S02 _pbp_S05", Sub(f)
            _suRicerca = Sub(ricerca)
                             CType(Campo(ricerca, "_txtRadice"), TextBox).Text = nome
                             RegistriTests.Clic(ricerca, "_bnQuery")
                             Dim griglia = CType(Campo(ricerca, "_gridData"), DataGrid)
                             griglia.Width -= 1
                             Clic(griglia, 180, 30)
                         End Sub
            RegistriTests.Clic(f, "_bnRicerca")
            letto = CType(Campo(f, "_txtDenominazione"), TextBox).Text
            messaggi = _messaggi.ToArray()
        End Sub)
        Assert.Empty(_eccezioni)
        Assert.Equal(nome, letto)
        Assert.Empty(messaggi)
    End Sub

    ''' <summary>
    ''' Brands (A034): two brands found through the search, their codes the other way round to their
    ''' names; a click of the mouse on the code's column header keeps the search open and sorts it by
    ''' code, and the first row clicked then is the brand loaded.
    ''' </summary>
    <Fact>
    Public Sub Ricerca_ClicSullIntestazioneOrdina_RigaSceltaPoi()
        Dim codice = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper(), nome = "Z" & codice
        RegistriTests.Valore("INSERT INTO MARCHE (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", codice & "B", nome & "A")
        RegistriTests.Valore("INSERT INTO MARCHE (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", codice & "A", nome & "B")
        Dim letto As String = Nothing
        RegistriTests.DallaPiastrella(Of A034_Marche)("_pbp_X01 _pbp_S02 _pbp_S05", Sub(f)
            _suRicerca = Sub(ricerca)
                             CType(Campo(ricerca, "_txtRadice"), TextBox).Text = nome
                             RegistriTests.Clic(ricerca, "_bnQuery")
                             Dim griglia = CType(Campo(ricerca, "_gridData"), DataGrid)
                             griglia.Width -= 1
                             Dim x = griglia.GetCellBounds(0, 0).X + 10
                             Clic(griglia, x, 8)
                             If ricerca.Visible Then Clic(griglia, x, 30)
                         End Sub
            RegistriTests.Clic(f, "_bnRicerca")
            letto = CType(Campo(f, "_txtDenominazione"), TextBox).Text
        End Sub)
        Assert.Empty(_eccezioni)
        Assert.Equal(nome & "B", letto)
    End Sub

    ''' <summary>
    ''' Brands (A034): a search that finds nothing, then a click of the mouse in its empty grid: no exception
    ''' (the main window would close on it), the search stays open with its empty list.
    ''' </summary>
    <Fact>
    Public Sub Ricerca_SenzaRisultati_ClicNellaGrigliaVuota()
        Dim righe = -1
        RegistriTests.DallaPiastrella(Of A034_Marche)("_pbp_X01 _pbp_S02 _pbp_S05", Sub(f)
            _suRicerca = Sub(ricerca)
                             CType(Campo(ricerca, "_txtRadice"), TextBox).Text = "ZZZ" & Guid.NewGuid().ToString("N")
                             RegistriTests.Clic(ricerca, "_bnQuery")
                             Dim griglia = CType(Campo(ricerca, "_gridData"), DataGrid)
                             Try
                                 Clic(griglia, 180, 30)
                                 If ricerca.Visible Then righe = CType(griglia.DataSource, DataTable).Rows.Count
                             Finally
                                 ricerca.Close()
                             End Try
                         End Sub
            RegistriTests.Clic(f, "_bnRicerca")
        End Sub)
        Assert.Empty(_eccezioni)
        Assert.Equal(0, righe)
    End Sub

    ''' <summary>
    ''' Meal-voucher invoicing (A132): the issuer's search clicked with the mouse in its empty grid before its
    ''' first search picks nothing, with no exception and no message; Cerca, clicked with the mouse, then finds
    ''' the issuer, and its row picked goes back to A132.
    ''' </summary>
    <Fact>
    Public Sub Ricerca_ClicNellaGrigliaPrimaDellaRicerca()
        Dim nome = "Z" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        RegistriTests.Valore("INSERT INTO EMITTENTIBUONIPASTO (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", nome)
        Dim letto As String = Nothing, messaggi As String() = Nothing
        RegistriTests.DallaPiastrella(Of A132_FatturazioneBuoniPasto)("_pbp_X04 _pbp_S05", Sub(f)
            _suRicerca = Sub(ricerca)
                             Clic(CType(Campo(ricerca, "_gridData"), DataGrid), 180, 30)
                             CType(Campo(ricerca, "_txtRadice"), TextBox).Text = nome
                             Dim cerca = CType(Campo(ricerca, "_bnQuery"), Button)
                             Clic(cerca, cerca.Width \ 2, cerca.Height \ 2)
                             AnagraficheDiBaseTests.CercaEScegli(ricerca, nome)
                         End Sub
            RegistriTests.Clic(f, "_bnRicEmettitore")
            letto = CType(Campo(f, "_txtDenominazione"), TextBox).Text.Trim()
            messaggi = _messaggi.ToArray()
        End Sub)
        Assert.Empty(_eccezioni)
        Assert.Empty(messaggi)
        Assert.Equal(nome, letto)
    End Sub

    ''' <summary>
    ''' Supplier of a new article's pack (A027, opened over the article screen by its pack button): the
    ''' supplier found through the search replaces the article's one in the pack.
    ''' </summary>
    <Fact>
    Public Sub FornitoreDellaConfezione_TornaAllaConfezione()
        Dim nome = "Z" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        RegistriTests.Valore("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", nome.Substring(1), nome)
        Dim letto As String = Nothing, messaggi As String() = Nothing
        RegistriTests.DallaPiastrella(Of A030_ArticoliAnagrafica)("_pbp_X01 _pbp_S02 _pbp_S01",
            Sub(f)
                RegistriTests.Scrivi(f, "_txtDenominazione", "ART " & nome, "_txtCodiceABarre", "B" & nome, "_txtMarca", "M", "_txtCategoria", "C",
                                     "_txtFornitore", "F", "_txtPrezzoAcquisto", "1", "_txtPrezzoVendita", "2", "_txtPeso", "0",
                                     "_cmbUdmAcquisto", "PEZZI", "_cmbUdmVendita", "PEZZI", "_cmbUdmRiordino", "PEZZI")
                _suCriteri = Sub(confezione)
                                 _suRicerca = Sub(ricerca) AnagraficheDiBaseTests.CercaEScegli(ricerca, nome)
                                 RegistriTests.Clic(confezione, "_bnFornitore")
                                 letto = CType(Campo(confezione, "_txtFornitore"), TextBox).Text
                                 messaggi = _messaggi.ToArray()
                                 confezione.Close()
                             End Sub
                RegistriTests.Clic(f, "_bnConfezione")
            End Sub)
        Assert.Empty(messaggi)
        Assert.Equal(nome, letto)
    End Sub

    ''' <summary>
    ''' Received orders (A111, tile H04): the search asks (A117) for the company, the user picks it;
    ''' the order of that company's day clicked in the search is loaded by A111.
    ''' </summary>
    <Fact>
    Public Sub OrdineRicevuto_SceltoPerAziendaTornaAgliOrdiniRicevuti()
        Dim codice = "R" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper(), azienda = "FILIALE " & codice
        RegistriTests.Valore("DELETE FROM ORDINIRICEVUTI WHERE CODAZIENDA = 'Z31'")
        RegistriTests.Valore("DELETE FROM AZIENDE WHERE CODICE = 'Z31'")
        RegistriTests.Valore("INSERT INTO AZIENDE (CODICE, DENOMINAZIONE) VALUES ('Z31', @p0)", azienda)
        RegistriTests.Valore("INSERT INTO ORDINIRICEVUTI (CODICE, KEYAZ, PROGID, NUMORDINE, CODAZIENDA, DATAORDINE) VALUES (@p0, 'Z31', 1, 7, 'Z31', NOW())", codice)
        RegistriTests.Valore("INSERT INTO DETTAGLIO_ORDINIRICEVUTI (CODORDINE, CODARTICOLO, QTA) VALUES (@p0, @p0, 1)", codice)
        Dim letto As String = Nothing, messaggi As String() = Nothing
        RegistriTests.DallaPiastrella(Of A111_OrdiniRicevuti)("_pbp_X04 _pbp_S04",
            Sub(f)
                _suCriteri = Sub(criteri)
                                 RegistriTests.Scegli(criteri, "_cmbAzienda", azienda)
                                 RegistriTests.Clic(criteri, "_bnConfirm")
                             End Sub
                _suRicerca = Sub(ricerca) AnagraficheDiBaseTests.CercaEScegli(ricerca, "")
                RegistriTests.Clic(f, "_bnRicerca")
                letto = f.Ordine
                messaggi = _messaggi.ToArray()
            End Sub)
        Assert.Empty(messaggi)
        Assert.Equal(codice, letto)
    End Sub

    ''' <summary>
    ''' Registry prints (I01): the brands print chosen in A090 is loaded by ReportViewer as its own
    ''' template, filled from its stored procedure into the typed table and carried on to the export
    ''' step with no error on the way.
    ''' </summary>
    <Fact>
    Public Sub LaStampaSceltaInA090_ArrivaAllEsportazione()
        Dim marca As String = "MARCA " & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        RegistriTests.Valore("INSERT INTO MARCHE (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", marca.Substring(6), marca)
        Using stampe As New A090_StampeAnagrafiche(Nothing, Nothing, 0, 0)
            stampe.Show()
            CType(Campo(stampe, "_rbMarche"), RadioButton).Checked = True
            CType(Campo(stampe, "_bnEsegui"), Button).PerformClick()
            Using viewer As Form = CType(Campo(stampe, "frmViewer"), Form)
                Dim modello As String = CStr(Campo(Campo(viewer, "_report"), "_path"))
                Dim dati = CType(Campo(viewer, "_dsMivoDor"), MIVODORDataSet)
                Assert.Empty(_messaggi)
                Assert.EndsWith("\Anagrafica_Marche.rpt", modello)
                Assert.Contains(dati.SP_REPORT_ANAGRAFICA_MARCHE.Rows.Cast(Of DataRow)(), Function(r) CStr(r("DENOMINAZIONE")) = marca)
            End Using
        End Using
    End Sub

End Class
