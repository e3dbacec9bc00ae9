Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>
''' Order printouts through ReportViewer: A110's U88 data-fax and Logista order (opened with the
''' data A110 hands in; A110 itself refuses both without the tobacco module), A111's internal DDT.
''' </summary>
Public Class StampeOrdiniTests

    ''' <summary>A draft order of three tobacco lines (supplier code = AAMS code, weight per piece).</summary>
    Private Shared Function OrdineTabacchi(ByVal n As Long) As String
        ' Builds orders, fulfilments and issued documents directly with Banco.Sql, each keyed by a
        ' tick-based number n so a run works on its own rows. Each test then drives a report or
        ' form and checks either the tables filled in the viewer's _dsMivoDor dataset or the PDF
        ' written under Reports/Effettivi. OrdineTabacchi seeds the tobacco order shared by the
        ' U88 data-fax and Logista tests; its order row has supplier LOGISTA and state 0. PDFs are
        ' read as Latin-1 text and deleted in Finally blocks. Dialogs are answered through
        ' Sala.Dialogo or the Banco.Dialoghi queue.
        Banco.Sql("INSERT INTO ORDINI (CODICE, KEYAZ, PROGID, NUMEROORDINE, DATACREAZIONE, DATARECEPTION, DENOMINAZIONEFORNITORE, STATO) VALUES (@p0, @p1, 0, 8, NOW(), NOW(), 'LOGISTA', 0)",
                  "OT" & n, AppParameters.Azienda)
        ' Each line holds letter, AAMS code, weight per piece in kg and quantity. The weights
        ' total 0.02*10 + 0.025*20 + 0.5*3 = 0.2 + 0.5 + 1.5 = 2.2 kg.
        For Each r In {New Object() {"A", "2001", 0.02, 10}, New Object() {"B", "2002", 0.025, 20}, New Object() {"C", "2003", 0.5, 3}}
            Banco.Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODARTFORNITORE, PESO) VALUES (@p0, @p1, @p2, @p3)", "T" & r(0) & n, "SIGARETTE " & r(0), r(1), r(2))
            Banco.Sql("INSERT INTO VOCIINORDINE (CODICE, CODORDINE, CODARTICOLO, UDM) VALUES (@p0, @p1, @p2, 'PZ')", "VT" & r(0) & n, "OT" & n, "T" & r(0) & n)
            ' The ID is given explicitly as the table's highest ID plus one, or 1 when the table
            ' is empty.
            Banco.Sql("INSERT INTO VOCIINORDINE_CLIENTI (ID, CODICE, CODVOCE, QUANTITA) SELECT IFNULL(MAX(ID), 0) + 1, @p0, @p1, @p2 FROM VOCIINORDINE_CLIENTI",
                      "CT" & r(0) & n, "VT" & r(0) & n, r(3))
        Next
        Return "OT" & n
    End Function

    <Fact>
    Public Sub U88DataFax_PesoDellOrdineEDueCodiciPerRiga()
        Banco.Prepara()
        Dim ordine = OrdineTabacchi(Now.Ticks Mod 1000000000L)
        ' as A110's U88 data-fax button (order in compilation) fills it
        Dim dati As New Values.DatiReportU88DataFax With {
            .DepFisc = AppParameters.Deposito, .NumRiv = AppParameters.Nrivendita, .Comune = AppParameters.Comune, .Titolare = AppParameters.Titolare,
            .nome = AppParameters.nome_u88datafax, .cognome = AppParameters.Cognome_u88datafax, .tel = AppParameters.tel_u88datafax,
            .codice_cliente = AppParameters.codice_cliente_u88datafax, .RichNum01 = " ", .RichNum02 = " ", .RichNum03 = " ", .RichNum04 = " ", .Tipo = " ",
            .G01 = "0", .G02 = "5", .M01 = "0", .M02 = "3", .A01 = "2", .A02 = "6",
            .T01 = " ", .T02 = " ", .T03 = " ", .T04 = " ", .T05 = " ", .T06 = " ", .T07 = " ", .codiceOrdine = ordine, .codiceAzienda = AppParameters.Azienda}
        ' The file name carries today's date formatted as ddMMyyyy.
        Dim pdf As String = Path.Combine(Environment.CurrentDirectory, "..", "..", "Reports", "Effettivi", "U88_DATA_FAX", "    _" & Today.ToString("ddMMyyyy") & ".pdf")
        Try
            Using v As New ReportViewer(Values.Report.DUTY_FREE_MOD_U88_DATA_FAX, Values.Applicativo.ORDINI)
                v.DatiU88DataFax = dati
                v.Visible = True
                Dim righe = Campo(Of MIVODORDataSet)(v, "_dsMivoDor").SP_READ_U88_DATAFAX
                ' Each print row holds two lines: code in R01 and weight in grams as ten digits in
                ' R02-R11, then the second code in R12 and its digits in R13-R22. For example, 0.2
                ' kg becomes 0000000200 and 1.5 kg becomes 0000001500. The third line has no
                ' partner, so R12 and R13-R22 are empty and the row ends in two spaces.
                Assert.Equal({"2001 0000000200 2002 0000000500", "2003 0000001500  "},
                             righe.Rows.Cast(Of DataRow)().Select(Function(r) $"{r("R01")} {String.Concat(Enumerable.Range(2, 10).Select(Function(i) r("R" & i.ToString("00"))))} {r("R12")} {String.Concat(Enumerable.Range(13, 10).Select(Function(i) r("R" & i).ToString()))}"))
            End Using
            ' Code page 28591 is ISO-8859-1, which maps each byte to one character, so the PDF's
            ' bytes can be searched as text.
            Dim testo As String = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(pdf))
            ' 2.2 kg in all, in grams on the form's seven boxes
            Assert.Contains("T04 = 2", testo)
            Assert.Contains("T05 = 2", testo)
            Assert.Contains("T07 = 0", testo)
            ' Assert.Contains takes plain text, and the backslashes match the escaped parentheses
            ' of a PDF string literal.
            Assert.Contains("SP_READ_U88_DATAFAX \(2 rows\)", testo)
        Finally
            File.Delete(pdf)
        End Try
    End Sub

    <Fact>
    Public Sub OrdineLogista_QuantitaPerCodiceAAMS()
        Banco.Prepara()
        Dim ordine = OrdineTabacchi(Now.Ticks Mod 1000000000L)
        Using a As New A110_Ordini(Nothing, Nothing, 0D, 0D)
            a.Show()
            Banco.Clic(a, "_bnLogista")
            ' Without the tobacco module, FUNZIONALITA_NON_PRESENTE is the only message, so the
            ' viewer is opened directly below.
            Assert.Equal({FUNZIONALITA_NON_PRESENTE}, Banco.Messaggi)
        End Using
        ' as A110's Logista button opens it when the order is not exported to Excel
        Using v As New ReportViewer(Values.Report.ORDINE_LOGISTA, Values.Applicativo.ORDINI)
            v.CodiceOrdinePerXLS = ordine
            v.Visible = True
            Dim righe = Campo(Of MIVODORDataSet)(v, "_dsMivoDor").SP_READ_ORDINE_LOGISTA
            ' There is one row per AAMS code, with the quantity seeded for that line.
            Assert.Equal({"2001:10", "2002:20", "2003:3"}, righe.Rows.Cast(Of DataRow)().Select(Function(r) $"{r("AAMS")}:{r("Quantita")}"))
        End Using
    End Sub

    <Fact>
    Public Sub DdtOrdineInterno_RigheEvaseSulDdtEPdf()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 1000000000L
        Banco.Sql("INSERT INTO ORDINIRICEVUTI (CODICE, KEYAZ, PROGID, NUMORDINE, CODAZIENDA, DATAORDINE) VALUES (@p0, @p1, 1, 52, 'Z11', @p2)",
                  "OR" & n, AppParameters.Azienda, New Date(2026, 3, 2))
        Banco.Sql("INSERT INTO DDT_ORDINI_INTERNI (CODICE, KEYAZ, PROGID, CODORDINE, DATA) VALUES (@p0, @p1, 1, @p2, NOW())", "DI" & n, AppParameters.Azienda, "OR" & n)
        ' Each entry holds article, price, DDT code (Nothing for a fulfilment not on the DDT) and
        ' quantity. INSERT IGNORE adds each article only once.
        For Each r In {New Object() {"A", 2.5, "DI" & n, 3}, New Object() {"A", 2.5, "DI" & n, 2}, New Object() {"B", 4, "DI" & n, 1}, New Object() {"B", 4, Nothing, 6}}
            Banco.Sql("INSERT IGNORE INTO ARTICOLI (CODICE, DENOMINAZIONE, PREZZO, UDMRIORDINO) VALUES (@p0, @p1, @p2, 'CF')", "D" & r(0) & n, "EVASO " & r(0), r(1))
            ' If(r(2), DBNull.Value) stores DBNull for the fulfilment that has no DDT.
            Banco.Sql("INSERT INTO EVASIONI_ORDINIRICEVUTI (CODORDINE, CODARTICOLO, QTA, DATA, CODDDT) VALUES (@p0, @p1, @p2, NOW(), @p3)",
                      "OR" & n, "D" & r(0) & n, r(3), If(r(2), DBNull.Value))
        Next
        Dim pdf As String = Path.Combine(Environment.CurrentDirectory, "..", "..", "Reports", "Effettivi", "DDT", "DI" & n & "_05032026.pdf")
        Try
            ' the DDT as A111 (tile H04) prints it (after fulfilling the order, or picked in its DDT search)
            Using w As A010_Principale = Sala.Principale()
                Sala.Tessera(w, "H04")
                ' This closes any dialog opened while the tile is open or the DDT is printed.
                Sala.Dialogo = Sub(d) d.Close()
                ' The A111 form opened by tile H04 is taken from the main window's field and asked
                ' to print the DDT directly.
                Campo(Of A111_OrdiniRicevuti)(w, "_formOrdiniRicevuti").visualizzaDDT("DI" & n, "OR" & n, New Date(2026, 3, 5))
            End Using
            ' The messages serve as the failure text, showing why no PDF was written.
            Assert.True(File.Exists(pdf), String.Join(" | ", Banco.Messaggi))
            Dim testo As String = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(pdf))
            ' Only the fulfilments on the DDT count: A with 3 + 2 = 5 at 2.5 gives 12.5, and B
            ' with 1 at 4 gives 4, for a total of 16.50. The 6 of B without a DDT is left out.
            Assert.Contains("SP_GET_DDT \(2 rows\)", testo)
            Assert.Contains("DA" & n & " | EVASO A | CF | 5 | 2,5 | 12,5", testo)
            Assert.Contains("DB" & n & " | EVASO B | CF | 1 | 4 | 4", testo)
            Assert.Contains("totLordo = 16,50", testo)
            Assert.Contains("docTrasportoHeader = Rif. ordine n. 52 del 02/03/2026", testo)
        Finally
            File.Delete(pdf)
        End Try
    End Sub

    ''' <summary>A130's search of issued documents (Z010 with A134's company and period), the step before its reprint.</summary>
    <Fact>
    Public Sub RicercaDocumentiEmessi_ElencaIDdtDellAzienda()
        Banco.Prepara()
        ' This gives a number from 5000 to 104999.
        Dim n As Integer = CInt(Now.Ticks Mod 100000L) + 5000
        ' INSERT IGNORE leaves an existing company unchanged, so its actual name is read back for
        ' ScegliAzienda to pick.
        Banco.Sql("INSERT IGNORE INTO AZIENDE (CODICE, DENOMINAZIONE) VALUES (@p0, 'SEDE')", AppParameters.Azienda)
        _azienda = CStr(Banco.Tabella("SELECT DENOMINAZIONE FROM AZIENDE WHERE CODICE = @p0", AppParameters.Azienda).Rows(0)(0))
        ' One DDT belongs to this company with number n, and one belongs to Z99 with number n + 1;
        ' only the first must be found.
        For Each d In {New Object() {"RDA" & n, AppParameters.Azienda, n}, New Object() {"RDB" & n, "Z99", n + 1}}
            Banco.Sql("INSERT INTO DOCUMENTI_EMESSI (CODICE, TIPO, CODAZIENDA, NUMERO, DATA) VALUES (@p0, 'DDT', @p1, @p2, NOW())", d(0), d(1), d(2))
        Next
        Dim trovati As DataTable = Nothing
        Using f As New A130_Documentistica(Nothing, Nothing, 0, 0, False)
            f.Show()
            Banco.Clic(f, "_rbDDT")
            ' BeginInvoke defers the work until the search form's message loop runs. ScegliAzienda
            ' is queued before the query because the query opens A134.
            Banco.Dialoghi.Enqueue(Sub(z) z.BeginInvoke(New Action(Sub()
                                                                     Banco.Dialoghi.Enqueue(AddressOf ScegliAzienda)
                                                                     Banco.Clic(z, "_bnQuery")
                                                                     trovati = CType(Campo(Of DataGrid)(z, "_gridData").DataSource, DataTable)
                                                                     z.Close()
                                                                 End Sub)))
            Banco.Clic(f, "_bnRicerca")
        End Using
        Assert.Empty(Banco.Messaggi)
        ' Only this run's two numbers are kept, so other documents listed by the search are
        ' ignored.
        Dim righe = trovati.Rows.Cast(Of DataRow)().Where(Function(r) CInt(r("NUMERO")) >= n AndAlso CInt(r("NUMERO")) <= n + 1)
        Assert.Equal({n & " DDT"}, righe.Select(Function(r) $"{r("NUMERO")} {r("DOCTYPE")}"))
    End Sub

    ''' <summary>
    ''' This is Shared because ScegliAzienda is Shared and is queued through AddressOf.
    ''' </summary>
    Private Shared _azienda As String

    ''' <summary>A134: the user picks the company (the period is today's); A134 opens over Z010.</summary>
    Private Shared Sub ScegliAzienda(ByVal d As Form)
        ' If another form comes first, the handler queues itself again so that it still answers
        ' A134 when that form opens.
        If Not TypeOf d Is A134_DocumentisticaDatiRicerca Then Banco.Dialoghi.Enqueue(AddressOf ScegliAzienda) : Return
        Dim aziende = Campo(Of ComboBox)(d, "_cmbAzienda")
        ' The DropDown handler is run to fill the company list before the name is looked up.
        Banco.Esegui(d, "_cmbAzienda_DropDown", aziende, EventArgs.Empty)
        aziende.SelectedIndex = aziende.Items.IndexOf(_azienda)
        Banco.Clic(d, "_bnConfirm")
    End Sub
End Class
