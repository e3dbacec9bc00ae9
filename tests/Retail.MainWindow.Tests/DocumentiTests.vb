Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports ElriTor
Imports Xunit

''' <summary>
''' Documents issued from the till's bill (A130_Documentistica as A012_Scontrino opens it, in
''' insert mode with the customer and the bill), printed through ReportViewer and exported to PDF.
''' </summary>
Public Class DocumentiTests
    Implements IDisposable

    ''' <summary>
    ''' Bill ids made by ContoConDueRighe. The list is Shared, so it outlives each test instance.
    ''' Every Dispose deletes the lines of all bills listed since the last clear, whichever test
    ''' added them.
    ''' </summary>
    Private Shared ReadOnly _conti As New List(Of Long)

    ''' <summary>The bills a test opened are emptied, as the till does when it closes them.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only the bill lines are removed here. The customers and articles that ContoConDueRighe
        ' inserts with each bill stay in the database.
        For Each c In _conti
            Banco.Sql("DELETE FROM CONTISCONTRINO WHERE IDCONTO = @p0", c)
        Next
        ' Clearing the list keeps a later Dispose from running the same deletes again.
        _conti.Clear()
    End Sub

    ''' <summary>
    ''' One timer shared by all tests. Nothing means no timer is running, which is the guard
    ''' ChiudiAnteprime checks.
    ''' </summary>
    Private Shared _chiudiVisori As Timer

    ''' <summary>Closes each print preview once it has loaded (the user closing the viewer).</summary>
    Friend Shared Sub ChiudiAnteprime()
        ' Calling this again from another test, or again in the same test, adds no second timer or
        ' handler while one is running.
        If _chiudiVisori IsNot Nothing Then Return
        ' This is a Windows Forms timer, so each tick runs on the UI thread every 100 ms. It ticks
        ' only while messages are pumped, including inside the modal loop of a preview's
        ' ShowDialog.
        _chiudiVisori = New Timer With {.Interval = 100}
        AddHandler _chiudiVisori.Tick, Sub()
                                           ' ToList copies the open forms first. Closing a form
                                           ' removes it from Application.OpenForms, and changing
                                           ' that collection while looping over it would throw.
                                           For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                               ' Only visible modal forms of either viewer type are
                                               ' closed, so the document form under them stays
                                               ' open. Closing one ends its modal loop, and the
                                               ' code that showed it goes on to its next step.
                                               If f.Visible AndAlso f.Modal AndAlso (TypeOf f Is ReportViewer OrElse TypeOf f Is NuovaReportViewer) Then f.Close()
                                           Next
                                       End Sub
        _chiudiVisori.Start()
    End Sub

    ''' <summary>
    ''' Disposing stops the ticks. Setting the field back to Nothing lets the next ChiudiAnteprime
    ''' start a new timer.
    ''' </summary>
    Friend Shared Sub FermaAnteprime()
        If _chiudiVisori IsNot Nothing Then _chiudiVisori.Dispose()
        _chiudiVisori = Nothing
    End Sub

    ''' <summary>A customer and a bill of two lines (22% and 10% VAT) on this workstation, stored as the till stores them (course digit first).</summary>
    Friend Shared Function ContoConDueRighe(ByRef cliente As String) As Long
        ' The clock's ticks modulo 10^9 give a number below one billion. For example, ticks of
        ' 638400000123456789 give 123456789. It serves as the bill id and as the suffix of the
        ' customer and article codes, so that repeated runs do not collide.
        Dim n As Long = Now.Ticks Mod 1000000000L
        ' The id is recorded before any insert, so Dispose deletes whatever lines were written
        ' even if a later insert throws.
        _conti.Add(n)
        cliente = "CLD" & n
        Banco.Sql("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE, VIA) VALUES (@p0, @p1, 'Via Roma 1')", cliente, "Bar Centrale " & n)
        ' Each array holds code, name, VAT rate, quantity and unit price. The lines come to 2 ×
        ' 5.5 = 11 at 22% and 3 × 1.2 = 3.6 at 10%, so the gross total is 14.60. The tests assert
        ' these figures.
        For Each a In {New Object() {"ADA" & n, "Caffe in grani", 22, 2, 5.5}, New Object() {"ADB" & n, "Brioche", 10, 3, 1.2}}
            Banco.Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, ALIQUOTAIVA) VALUES (@p0, @p1, @p2)", a(0), a(1), a(2))
            ' The workstation and operator come from the current settings, so the bill belongs to
            ' this station and user. The description gets the leading "1" digit, and the quantity
            ' and price come from positions 3 and 4 of the array.
            Banco.Sql("INSERT INTO CONTISCONTRINO (IDCONTO, CODPOSTAZIONE, CODOPERATORE, CODARTICOLO, DESCRIZIONE, QUANTITA, PREZZOUNITARIO) " &
                      "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)", n, AppParameters.Postazione, Libreria_Impostazioni._VG_UTENTE_codice, a(0), "1" & a(1), a(3), a(4))
        Next
        Return n
    End Function

    Friend Shared Function Valore(ByVal testo As String, ParamArray valori() As Object) As Object
        Using cn As New SqlConnection(GestioneDB.getStringConnection())
            cn.Open()
            Using cmd As New SqlCommand(testo, cn)
                For i As Integer = 0 To valori.Length - 1
                    ' Parameter names are built from the index. The SQL text must therefore number
                    ' its placeholders in the same order as the values passed.
                    cmd.Parameters.AddWithValue("@p" & i, valori(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Opens the document form in the mode the tests use to issue documents from a bill. The form
    ''' is not disposed here; callers either wrap it in Using or leave it open.
    ''' </summary>
    Private Shared Function Documentistica(ByVal cliente As String, ByVal conto As Long) As A130_Documentistica
        Dim f As New A130_Documentistica(Nothing, Nothing, 0, 0, True)
        f.CodCliente = cliente
        ' CInt narrows the Long id. Ids made by ContoConDueRighe are below 10^9, well under the
        ' Int32 limit of about 2.147 × 10^9, so they always fit.
        f.ContoAttivo = CInt(conto)
        f.Show()
        ' Lets the messages posted by Show be handled before the test starts clicking controls.
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub DdtDalConto_RegistraNumeroContatoreEPdf()
        Banco.Prepara()
        ChiudiAnteprime()
        Dim cliente As String = Nothing
        Dim conto As Long = ContoConDueRighe(cliente)
        Dim f As A130_Documentistica = Documentistica(cliente, conto)
        Banco.Clic(f, "_rbDDT")
        ' The number the form proposes once DDT is chosen is read before registering. It is then
        ' compared with what was stored and with the next proposal.
        Dim numero As String = Campo(Of TextBox)(f, "_txtNumeroDoc").Text
        Banco.Clic(f, "_bnRegistra")
        ' The messages the form raised are joined into the failure text, so a refusal shows why.
        Assert.True(f.IsMakeDocument, String.Join(" | ", Banco.Messaggi))
        Assert.Equal(CLng(numero), CLng(Valore("SELECT NUMERO FROM DOCUMENTI_EMESSI WHERE CODICE = @p0 AND TIPO = 'DDT'", f.CodDocumento)))
        ' The issued DDT's PROGID equals the DDT counter's current PROGID, which ties the
        ' registration to the counter row it used.
        Assert.Equal(CInt(Valore("SELECT PROGID FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", f.CodDocumento)), CInt(Valore("SELECT PROGID FROM CONTATORI_DOCUMENTI WHERE TIPO = 'DDT'")))
        ' The PDF sits two folders above the working directory, under
        ' Reports/Effettivi/DDT_EMESSI. Its name is the document number, an underscore, today's
        ' date as ddMMyyyy digits, then .pdf.
        Dim pdf As String = Path.Combine(Environment.CurrentDirectory, "..", "..", "Reports", "Effettivi", "DDT_EMESSI", numero & "_" & Today.ToString("ddMMyyyy") & ".pdf")
        ' Code page 28591 maps every byte to exactly one character. Any PDF therefore decodes
        ' without loss, and its plain-text markers can be searched.
        Dim testo As String = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(pdf))
        ' The file is deleted before the assertions, so a failing check does not leave it behind
        ' for the next run.
        File.Delete(pdf)
        ' Assert.Contains with two strings looks for a plain substring, not a pattern. The
        ' backslashes match the escaped parentheses that PDF string literals carry, and "2 rows"
        ' matches the two bill lines.
        Assert.Contains("SP_GET_DDT_EMESSI \(2 rows\)", testo)
        ' 3 × 1,2 = 3,6 at 10%, printed with comma decimals, matching the Brioche line of the
        ' bill.
        Assert.Contains("Brioche | 3 | PZ | 1,2 | 0 | 3,6 | 10", testo)
        Assert.Contains("DestinatarioR1 = Bar Centrale", testo)
        ' Net of VAT: 11 / 1.22 = 9.016 plus 3.6 / 1.10 = 3.273 gives 12.289, which rounds to
        ' 12,29.
        Assert.Contains("TotaleImponibile = 12,29", testo)

        ' the next DDT of the same bill takes the next number
        Using g As A130_Documentistica = Documentistica(cliente, conto)
            Banco.Clic(g, "_rbDDT")
            ' A second form on the same bill proposes the next number. This shows the registration
            ' above advanced the DDT counter.
            Assert.Equal(CLng(numero) + 1, CLng(Campo(Of TextBox)(g, "_txtNumeroDoc").Text))
        End Using
    End Sub
    ''' <summary>
    ''' Each other document of the same kind of bill (invoice, immediate and A4; fiscal receipt,
    ''' plain and A4; with the tobacco module, U88 licence form and value cards): its numbering,
    ''' template, folder and rows.
    ''' </summary>
    <Fact>
    Public Sub AltriDocumenti_RegistranoEStampanoIlConto()
        Banco.Prepara()
        ChiudiAnteprime()
        ' Expected coffee row: 2 × 5,5 = 11 at 22%. Each document kind below reuses it as its last
        ' expected text.
        Dim riga As String = "Caffe in grani | 2 | PZ | 5,5 | 0 | 11 | 22"
        ' Reads GUARDIAN's private shared _Moduli field by reflection and sets its lowest bit, so
        ' the document options asserted as enabled below are offered. The previous value is
        ' restored in Finally.
        Dim moduli = GetType(GUARDIAN).GetField("_Moduli", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
        Dim prima = CLng(moduli.GetValue(Nothing))
        moduli.SetValue(Nothing, prima Or 1L)
        Try
            ' Each array holds the radio button, the TIPO stored, the report folder, then three
            ' texts the PDF must contain. The ")" after a report name matches the close of its PDF
            ' string, which tells a plain report from its _A4_doppie variant. The 14,60 figure is
            ' 11 + 3,6.
            For Each doc In {New String() {"_rbFattura", "FATTURA", "FATTURE_EMESSE", "Report: FATTURE_EMESSE)", "SP_GET_FATTURA_EMESSA \(2 rows\)", riga},
                             New String() {"_rbFattImmediata", "FATTURA", "FATTURE_EMESSE", "TipoDocumento = FATTURA IMMEDIATA", "SP_GET_FATTURA_EMESSA \(2 rows\)", riga},
                             New String() {"_rbFattA42", "FATTURA", "FATTURE_EMESSE", "Report: FATTURE_EMESSE_A4_doppie", "TotaleDocumento = 14,60", riga},
                             New String() {"_rbRicevuta", "RICEVUTA", "RICEVUTE_FISCALI", "Report: RICEVUTE_FISCALI)", "SP_GET_RICEVUTA_FISCALE \(2 rows\)", riga},
                             New String() {"_rbRica42", "RICEVUTA", "RICEVUTE_FISCALI", "Report: RICEVUTE_FISCALI_A4_doppie", "SP_GET_RICEVUTA_FISCALE \(2 rows\)", riga},
                             New String() {"_rbPatentino", "U88", "U88_PATENTINO", "totaleImportoLordo = 14,60", "SP_GET_U88_PATENTINO \(1 rows\)", "Caffe in grani | 0 | 11 | Brioche | 0 | 3.6"},
                             New String() {"_rbCarteValori", "CARTEVALORI", "CARTE_VALORI_EMESSE", "acquirente = Bar Centrale", "SP_GET_CARTA_VALORI_EMESSA \(2 rows\)", "3 | Brioche | 1,2 | 3,6"}}
                ' Each document kind gets its own customer and bill, so every registration works
                ' on two fresh lines.
                Dim cliente As String = Nothing
                Dim conto As Long = ContoConDueRighe(cliente)
                Dim f As A130_Documentistica = Documentistica(cliente, conto)
                ' The enabled check names the radio button, so a failure shows which option is not
                ' offered.
                Assert.True(Campo(Of RadioButton)(f, doc(0)).Enabled, doc(0))
                Banco.Clic(f, doc(0))
                Dim numero As String = Campo(Of TextBox)(f, "_txtNumeroDoc").Text
                Banco.Clic(f, "_bnRegistra")
                Assert.True(f.IsMakeDocument, doc(0) & ": " & String.Join(" | ", Banco.Messaggi))
                ' The number is converted to Integer for the query, so it is bound as a number
                ' rather than as text.
                Assert.Equal(doc(1), CStr(Valore("SELECT TIPO FROM DOCUMENTI_EMESSI WHERE CODICE = @p0 AND NUMERO = @p1", f.CodDocumento, CInt(numero))))
                Dim pdf As String = Path.Combine(Environment.CurrentDirectory, "..", "..", "Reports", "Effettivi", doc(2), numero & "_" & Today.ToString("ddMMyyyy") & ".pdf")
                Dim testo As String = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(pdf))
                File.Delete(pdf)
                ' Skip(3) leaves the three expected texts that follow the button, type and folder.
                For Each atteso In doc.Skip(3)
                    Assert.Contains(atteso, testo)
                Next
            Next
        Finally
            ' The module mask is put back even when an assertion fails, so other tests see the
            ' previous value.
            moduli.SetValue(Nothing, prima)
        End Try
    End Sub

    <Fact>
    Public Sub NumeroInferioreAllUltimo_NonRegistra()
        Banco.Prepara()
        Dim cliente As String = Nothing
        Dim conto As Long = ContoConDueRighe(cliente)
        Using f As A130_Documentistica = Documentistica(cliente, conto)
            Banco.Clic(f, "_rbDDT")
            ' Zero is below any number already issued, so registration must be refused with the
            ' message asserted below.
            Campo(Of TextBox)(f, "_txtNumeroDoc").Text = "0"
            Banco.Clic(f, "_bnRegistra")
            Assert.False(f.IsMakeDocument)
            Assert.Contains("Numero Documento Inferiore all'Ultimo Emesso.", Banco.Messaggi)
        End Using
    End Sub

    ''' <summary>A140's confirm: company, U88, Logista, Poste data and the default document are saved in the settings file, an issued invoice is cancelled and its DDT can be invoiced again.</summary>
    <Fact>
    Public Sub ConfermaImpostazioni_SalvaLAziendaEAnnullaLaFattura()
        Banco.Prepara()
        ' n has the same form as in ContoConDueRighe.
        Dim n As Long = Now.Ticks Mod 1000000000L
        ' Puts the test invoice number between 500000 and 599999. For example, n = 123456789 gives
        ' 56789 + 500000 = 556789.
        Dim numero As Integer = CInt(n Mod 100000) + 500000
        Banco.Sql("INSERT INTO DOCUMENTI_EMESSI (CODICE, TIPO, KEYAZ, CODAZIENDA, NUMERO, DATA) VALUES (@p0, 'FATTURA', @p1, @p2, @p3, NOW())", "FAN" & n, AppParameters.Azienda.ToUpper, AppParameters.Azienda, numero)
        ' The DDT points at the invoice through CODFATTURA, which is the link the cancellation is
        ' expected to clear.
        Banco.Sql("INSERT INTO DOCUMENTI_EMESSI (CODICE, TIPO, CODAZIENDA, NUMERO, DATA, CODFATTURA) VALUES (@p0, 'DDT', @p1, 1, NOW(), @p2)", "DAN" & n, AppParameters.Azienda, "FAN" & n)
        Dim config As String = Path.Combine(Environment.CurrentDirectory, "..", "..", "Configs", "Impostazioni.xml")
        ' The settings file's bytes are kept so that Finally writes them back, whatever the
        ' confirm saves.
        Dim salvata As Byte() = File.ReadAllBytes(config)
        Try
            Using f As New A140_Impostazioni(Nothing, Nothing, 0, 0)
                f.Show()
                ' Type FATTURA together with the number below selects the invoice inserted above
                ' for cancellation.
                Campo(Of ComboBox)(f, "_cmb_tipoDoc").Text = "FATTURA"
                Campo(Of TextBox)(f, "_txt_numero_doc").Text = CStr(numero)
                Campo(Of TextBox)(f, "_txt_rag_soc").Text = "Negozio " & n
                Campo(Of TextBox)(f, "_txt_riv").Text = "R" & n
                Campo(Of TextBox)(f, "_txt_nome_file_xls").Text = "logista" & n
                Campo(Of TextBox)(f, "_txt_vbfax").Text = "06" & n
                Dim documenti = Campo(Of ComboBox)(f, "_cmb_documento")
                ' OnDropDown is protected, so it is invoked by reflection to raise DropDown as if
                ' the list were opened. Any handler that fills the list on opening runs before an
                ' entry is picked.
                GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(documenti, {EventArgs.Empty})
                ' The last entry is chosen. The check below expects the saved default to be the
                ' DOCUMENTI code that sorts highest.
                documenti.SelectedIndex = documenti.Items.Count - 1
                Banco.Clic(f, "_bnAggiorna")
            End Using
            ' the company, U88, Logista and Poste data and the default document saved where the settings are read from
            For Each v In {New String() {"//cliente/text()", "Negozio " & n}, New String() {"//u88/export/@numriv", "R" & n}, New String() {"//logista/export/@nomefile", "logista" & n},
                           New String() {"//fax/text()", "06" & n}, New String() {"//documentoDefault/text()", CStr(Valore("SELECT CODICE FROM DOCUMENTI ORDER BY CODICE DESC LIMIT 1"))}}
                ' Each pair is an XPath into the settings file and the value that must be found
                ' there.
                Assert.Equal(v(1), GestioneXml.GetValoreXML("..\..\Configs\Impostazioni.xml", v(0)))
            Next
        Finally
            ' The settings file is restored before the database checks, so a failing database
            ' assertion cannot leave it changed.
            File.WriteAllBytes(config, salvata)
        End Try
        ' The cancelled invoice must be flagged ELIMINATO.
        Assert.True(CBool(Valore("SELECT ELIMINATO FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", "FAN" & n)), String.Join(" | ", Banco.Messaggi))
        ' The DDT's CODFATTURA must be NULL, which frees the DDT to be invoiced again.
        Assert.IsType(Of DBNull)(Valore("SELECT CODFATTURA FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", "DAN" & n))
    End Sub

    ''' <summary>
    ''' Uncollected takings from the bill: issued as a DDT after the station's fiscal printer (a folder
    ''' printer on its stand-in) is checked through Plancia for the next receipt number.
    ''' </summary>
    <Fact>
    Public Sub CorrispettivoNonRiscosso_DdtDopoIlControlloDellaStampante()
        Banco.Prepara()
        ChiudiAnteprime()
        Dim cliente As String = Nothing
        Dim conto As Long = ContoConDueRighe(cliente)
        ' A temporary folder per bill, with a trailing "/" so it reads as a folder path.
        Dim stampante As String = Path.Combine(Path.GetTempPath(), "cnr-" & conto) & "/"
        Directory.CreateDirectory(stampante)
        ' This row makes the folder the station's default register, so the check before issuing
        ' finds a printer.
        Banco.Sql("INSERT INTO REGISTRATORI_POSTAZIONE (CODPOSTAZIONE, NOMEPORTA, DESCRIZIONE, FLUSSO, PERCORSO, REGDEFAULT) VALUES (@p0, 'COM1', 'OLIVETTI PRT 100F', 'HARDWARE', @p1, 1)",
                  AppParameters.Postazione, stampante)
        Try
            Dim f As A130_Documentistica = Documentistica(cliente, conto)
            ' Setting Checked and then clicking runs both the check-change logic and the click
            ' handler.
            Campo(Of RadioButton)(f, "_rbNonRiscosso").Checked = True
            Banco.Clic(f, "_rbNonRiscosso")
            Banco.Clic(f, "_bnRegistra")
            Assert.True(f.IsMakeDocument, String.Join(" | ", Banco.Messaggi))
            Assert.Equal("DDT", CStr(Valore("SELECT TIPO FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", f.CodDocumento)))
            ' this printer's driver gives no receipt number (only the file-exchange ones do): the DDT stands without reference
            Assert.Equal(A130_Documentistica._prossimoNumeroScontrino, CStr(Valore("SELECT RIFERIMENTOSCONTRINO FROM DOCUMENTI_EMESSI WHERE CODICE = @p0 AND TIPO = 'DDT'", f.CodDocumento)))
            Dim numero As String = CStr(Valore("SELECT NUMERO FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", f.CodDocumento))
            Assert.True(File.Exists(Path.Combine(Environment.CurrentDirectory, "..", "..", "Reports", "Effettivi", "DDT_EMESSI", numero & "_" & Today.ToString("ddMMyyyy") & ".pdf")))
        Finally
            Banco.Sql("DELETE FROM REGISTRATORI_POSTAZIONE WHERE CODPOSTAZIONE = @p0 AND PERCORSO = @p1", AppParameters.Postazione, stampante)
            ' Every PDF in DDT_EMESSI is removed, not only this test's file, so none is left for
            ' the next run.
            For Each pdf In Directory.GetFiles(Path.Combine(Environment.CurrentDirectory, "..", "..", "Reports", "Effettivi", "DDT_EMESSI"), "*.pdf")
                File.Delete(pdf)
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Reprint (A130 in search mode): Z010 lists the DDTs of every company (A134's "Tutte") and the
    ''' one clicked is opened from its stored PDF with the program associated with it (the
    ''' desktop's opener, stubs/desktop, which records the file).
    ''' </summary>
    <Fact>
    Public Sub Ristampa_TutteLeAziende_ApreIlPdfDelDdtScelto()
        Banco.Prepara()
        ' The two DDT numbers, n and n + 1, fall between 300000 and 399999. One belongs to this
        ' company, the other to a second company code.
        Dim n As Integer = CInt(Now.Ticks Mod 100000L) + 300000
        For Each d In {New Object() {"RTA" & n, AppParameters.Azienda, n}, New Object() {"RTB" & n, "Z98", n + 1}}
            Banco.Sql("INSERT INTO DOCUMENTI_EMESSI (CODICE, TIPO, CODAZIENDA, NUMERO, DATA) VALUES (@p0, 'DDT', @p1, @p2, NOW())", d(0), d(1), d(2))
        Next
        ' Only the n + 1 DDT gets a file, since that row is the one clicked. GetFullPath makes the
        ' path comparable with the full paths the opener records.
        Dim pdf As String = Path.GetFullPath(Path.Combine("..", "..", "Reports", "Effettivi", "DDT_EMESSI", (n + 1) & "_" & Today.ToString("ddMMyyyy") & ".pdf"))
        ' A PDF header alone is enough for the file to exist and be handed to the opener.
        File.WriteAllText(pdf, "%PDF-1.4")
        Dim aperti As String = RegistroAperture()
        Dim trovati As DataTable = Nothing
        Try
            ' False opens the form in search mode rather than issuing from a bill.
            Using f As New A130_Documentistica(Nothing, Nothing, 0, 0, False)
                f.Show()
                Banco.Clic(f, "_rbDDT")
                ' The enqueued action handles the next dialog, Z010. BeginInvoke posts the steps
                ' to run after that dialog has finished opening. Inside, TutteLeAziende is queued
                ' for the A134 dialog that the query button opens.
                Banco.Dialoghi.Enqueue(Sub(z) z.BeginInvoke(New Action(Sub()
                                                                         Try
                                                                             Banco.Dialoghi.Enqueue(AddressOf TutteLeAziende)
                                                                             Banco.Clic(z, "_bnQuery")
                                                                             Dim g = Campo(Of DataGrid)(z, "_gridData")
                                                                             trovati = CType(g.DataSource, DataTable)
                                                                             ' Finds the row holding number n + 1 and takes its
                                                                             ' first cell's bounds. The click lands 2 px inside
                                                                             ' that cell, halfway down.
                                                                             Dim r = g.GetCellBounds(trovati.Rows.IndexOf(trovati.Select("NUMERO = " & (n + 1))(0)), 0)
                                                                             Banco.Esegui(z, "_gridData_MouseDown", g, New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + r.Height \ 2, 0))
                                                                         Finally
                                                                             ' Closing Z010 in Finally lets the search click
                                                                             ' below return even if a step throws.
                                                                             z.Close()
                                                                         End Try
                                                                     End Sub)))
                Banco.Clic(f, "_bnRicerca")
            End Using
            ' The list may hold other DDTs, so only the two inserted numbers are compared, in
            ' ascending order.
            Assert.Equal({n, n + 1}, trovati.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("NUMERO"))).Where(Function(x) x >= n AndAlso x <= n + 1).OrderBy(Function(x) x))
            ' Exactly one file must have been opened, and it must be the PDF of the row that was
            ' clicked.
            Assert.Equal({pdf}, FileAperti(aperti))
            Assert.Empty(Banco.Messaggi)
        Finally
            File.Delete(pdf)
            File.Delete(aperti)
        End Try
    End Sub

    ''' <summary>A new record of the files the desktop's opener (stubs/desktop) is asked to open.</summary>
    Friend Shared Function RegistroAperture() As String
        ' GetTempFileName creates an empty file. It stays empty until the opener writes a line.
        Dim registro As String = Path.GetTempFileName()
        ' Set for this process, so processes it starts inherit the variable and know where to
        ' record.
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", registro)
        Return registro
    End Function

    ''' <summary>The full paths the opener recorded, once it has recorded one (it runs apart).</summary>
    Friend Shared Function FileAperti(ByVal registro As String) As String()
        Dim inizio As Date = Now
        ' The opener runs apart from this process. Polling every 100 ms until the file has
        ' content, or 20 s have passed, gives it time to write.
        While New FileInfo(registro).Length = 0 AndAlso Now < inizio.AddSeconds(20)
            Threading.Thread.Sleep(100)
        End While
        ' After a timeout the file may still be empty, which yields an empty array that fails the
        ' caller's comparison.
        Return File.ReadAllLines(registro).Select(Function(l) Path.GetFullPath(l)).ToArray()
    End Function

    ''' <summary>A134 over Z010: the user ticks "Tutte" (all companies) and confirms.</summary>
    Private Shared Sub TutteLeAziende(ByVal d As Form)
        ' Any other dialog re-enqueues this handler and returns, so it waits for the A134 dialog.
        ' Both statements after Then belong to the single-line If.
        If Not TypeOf d Is A134_DocumentisticaDatiRicerca Then Banco.Dialoghi.Enqueue(AddressOf TutteLeAziende) : Return
        Banco.Clic(d, "_chkTutteAziende")
        Banco.Clic(d, "_bnConfirm")
    End Sub
End Class
