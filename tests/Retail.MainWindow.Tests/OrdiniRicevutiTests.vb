Imports System.IO
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>
''' A111: an internal order received as a fixed-width file (A010 H04 opens the form), registered for a
''' customer (A112), fulfilled at once and its DDT issued; a line of an order the search loads, clicked
''' and fulfilled in part (A113).
''' </summary>
Public Class OrdiniRicevutiTests

    Private Shared Function Cartella() As String
        Return AppParameters.Path & "\Ordini interni\"
    End Function

    ''' <summary>One line of the file: order, company, operator, flag, yyyyMMddHHmm, article, quantity.</summary>
    Private Shared Function Riga(ByVal ordine As Integer, ByVal articolo As String, ByVal qta As Integer) As String
        ' The fixed widths are 8, 3, 16, 1, 12, 16 and 11 characters, so every valid line is 67
        ' characters long and each field is right-aligned with spaces.
        Return ordine.ToString.PadLeft(8) & "Z11" & "OPZ11".PadLeft(16) & "1" & "202612150930" & articolo.PadLeft(16) & qta.ToString.PadLeft(11)
    End Function

    Private Shared Function Anagrafiche(ByVal n As Long) As String
        ' Company Z11 and operator OPZ11 have fixed codes, so they are deleted and inserted again;
        ' the customer and articles carry n to stay unique.
        Banco.Sql("DELETE FROM AZIENDE WHERE CODICE = 'Z11'")
        Banco.Sql("INSERT INTO AZIENDE (CODICE, DENOMINAZIONE) VALUES ('Z11', 'NEGOZIO NORD')")
        Banco.Sql("DELETE FROM OPERATORI WHERE CODICE = 'OPZ11'")
        Banco.Sql("INSERT INTO OPERATORI (CODICE, UTENTE, DENOMINAZIONE) VALUES ('OPZ11', 'mario.z11', 'MARIO CASSA')")
        Banco.Sql("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", "CI" & n, "CLIENTE INTERNO " & n)
        For Each a In {"A", "B"}
            ' Each article starts with a stock of 20; the stock checks below subtract the
            ' fulfilled quantities from it.
            Banco.Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, PREZZO, GIACENZA) VALUES (@p0, @p1, 2, 20)", "1A" & a & n, "RICEVUTO " & a)
        Next
        Return "CLIENTE INTERNO " & n
    End Function

    ''' <summary>A111 from its tile (H04), the file's name as Mono's file dialog gives it (with slashes).</summary>
    <Fact>
    Public Sub FileOrdine_RegistratoEvasoConDDT()
        Dim n As Long = Now.Ticks Mod 100000000000L
        Dim file As String, report As String = Nothing
        Using w = Sala.Principale()
            Sala.Ferma()
            ' The full path has its backslashes turned into slashes, the way the file dialog
            ' returns it, so loading must accept either separator.
            file = Path.GetFullPath((Cartella() & "ORDINI INTERNI RICEVUTI\" & n & ".ord").Replace("\"c, "/"c))
            Dim cliente = Anagrafiche(n)
            IO.File.WriteAllLines(file, {Riga(41, "1AA" & n, 3), Riga(41, "1AB" & n, 5)})
            Dim f = Sala.Apri(Of A111_OrdiniRicevuti)(w, "_pbp_X04 _pbp_S04")
            Campo(Of TextBox)(f, "_txtPathFile").Text = file
            ' Setting the path loads the file; the grid's binding count shows one row for each of
            ' the two file lines.
            Assert.Equal(2, Campo(Of DataGrid)(f, "_gridData").BindingContext(Campo(Of DataGrid)(f, "_gridData").DataSource).Count)
            Banco.Dialoghi.Enqueue(Sub(d)
                                       Dim clienti = Campo(Of ComboBox)(d, "_cmbCliente")
                                       Banco.Esegui(d, "_cmbCliente_DropDown", clienti, EventArgs.Empty)
                                       clienti.Text = cliente
                                       Campo(Of Button)(d, "_bnConferma").PerformClick()
                                   End Sub)
            Banco.Clic(f, "_bnRegistra")
            Assert.Empty(Banco.Messaggi)
            Dim codice = CStr(Banco.Tabella("SELECT CODICE FROM ORDINIRICEVUTI WHERE CODCLIENTE = @p0", "CI" & n).Rows(0)(0))
            ' The order's code is found through its unique customer and set directly, as the
            ' search would hand it back, before the order is fulfilled.
            f.Ordine = codice
            Banco.Clic(f, "_bnEvadiOrdine")
            ' Queued before Annulla, because the DDT viewer opens during that click; its type name
            ' is kept and the viewer is cancelled.
            Banco.Dialoghi.Enqueue(Sub(d)
                                       report = d.GetType().Name
                                       d.DialogResult = DialogResult.Cancel
                                   End Sub)
            Banco.Clic(f, "_bnAnnulla")
            ' The DDT goes to ReportViewer.
            Assert.Equal(CONFERMA_EVASIONE_ORDINE_INTERNO, Banco.Messaggi(0))
            Assert.Equal("ReportViewer", report)
            Dim righe = Banco.Tabella("SELECT d.CODARTICOLO, d.QTA, d.QTAEVASA, a.GIACENZA FROM DETTAGLIO_ORDINIRICEVUTI d JOIN ARTICOLI a ON a.CODICE = d.CODARTICOLO WHERE d.CODORDINE = @p0 ORDER BY 1", codice)
            ' Each line is fully fulfilled and taken from stock: 3/3/20−3 = 17 and 5/5/20−5 = 15.
            Assert.Equal({"3/3/17", "5/5/15"}, righe.Rows.Cast(Of DataRow).Select(Function(r) r(1) & "/" & r(2) & "/" & r(3)))
            ' There is one fulfilment record per order line, both linked to the order's DDT.
            Assert.Equal(2, Banco.Tabella("SELECT e.ID FROM EVASIONI_ORDINIRICEVUTI e JOIN DDT_ORDINI_INTERNI t ON t.CODICE = e.CODDDT WHERE t.CODORDINE = @p0", codice).Rows.Count)
            f.Close()
        End Using
        ' After registration the file has been moved into the backups folder under the same name.
        Assert.False(IO.File.Exists(file))
        Assert.True(IO.File.Exists(Cartella & "BACKUPS ORDINI INTERNI RICEVUTI\" & n & ".ord"))
    End Sub

    <Fact>
    Public Sub RigaCliccata_EvasaInParte()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 100000000000L
        Anagrafiche(n)
        Banco.Sql("INSERT INTO ORDINIRICEVUTI (CODICE, KEYAZ, PROGID, NUMORDINE, DATAORDINE, CODAZIENDA, CODCLIENTE) VALUES (@p0, '001', 0, 43, @p1, 'Z11', @p2)", "R" & n, Now, "CI" & n)
        For Each a In {"A", "B"}
            Banco.Sql("INSERT INTO DETTAGLIO_ORDINIRICEVUTI (CODORDINE, CODARTICOLO, QTA) VALUES (@p0, @p1, 5)", "R" & n, "1A" & a & n)
        Next
        ' The 30-second timer closes any modal dialog still open, so the test fails with a message
        ' instead of blocking.
        Using f As New A111_OrdiniRicevuti(Nothing, Nothing, 0, 0), scade As New Timer With {.Interval = 30000}
            ' a dialog left open fails the test instead of holding the run
            AddHandler scade.Tick, Sub()
                                       scade.Stop()
                                       Banco.Messaggi.Add("tempo scaduto")
                                       For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           d.Close()
                                       Next
                                   End Sub
            scade.Start()
            f.Show()
            ' as the search (Z010) hands the order picked back
            f.Ordine = "R" & n
            Banco.Dialoghi.Enqueue(Sub(d)
                                       Campo(Of TextBox)(d, "_txtInEvasione").Text = "2"
                                       Campo(Of Button)(d, "_bnOk").PerformClick()
                                   End Sub)
            ' GetCellBounds(1, 0) is the first column of row 1, the second article ("1AB…").
            Dim g = Campo(Of DataGrid)(f, "_gridData"), cella = g.GetCellBounds(1, 0)
            ' OnMouseDown is protected, so it is called through reflection; the point 2 px inside
            ' the cell stands for a user's click on that row.
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g, {New MouseEventArgs(MouseButtons.Left, 1, cella.X + 2, cella.Y + 2, 0)})
            Assert.Empty(Banco.Messaggi)
            ' Columns 8 and 9 of the clicked row show the fulfilled quantity 2 and the stock left,
            ' 20 − 2 = 18.
            Assert.Equal("2/18", g(1, 8).ToString & "/" & g(1, 9).ToString)
        End Using
        Dim righe = Banco.Tabella("SELECT d.QTAEVASA, a.GIACENZA FROM DETTAGLIO_ORDINIRICEVUTI d JOIN ARTICOLI a ON a.CODICE = d.CODARTICOLO WHERE d.CODORDINE = @p0 ORDER BY d.CODARTICOLO", "R" & n)
        ' Only article B changes: A stays 0 fulfilled with stock 20, and B shows 2 fulfilled with
        ' stock 18.
        Assert.Equal({"0/20", "2/18"}, righe.Rows.Cast(Of DataRow).Select(Function(r) r(0) & "/" & r(1)))
    End Sub

    ''' <summary>A negative quantity to fulfil is refused: no fulfilment, no stock given back.</summary>
    <Fact>
    Public Sub RigaCliccata_QuantitaNegativaRifiutata()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 100000000000L
        Anagrafiche(n)
        Banco.Sql("INSERT INTO ORDINIRICEVUTI (CODICE, KEYAZ, PROGID, NUMORDINE, DATAORDINE, CODAZIENDA, CODCLIENTE) VALUES (@p0, '001', 0, 44, @p1, 'Z11', @p2)", "R" & n, Now, "CI" & n)
        Banco.Sql("INSERT INTO DETTAGLIO_ORDINIRICEVUTI (CODORDINE, CODARTICOLO, QTA) VALUES (@p0, @p1, 5)", "R" & n, "1AA" & n)
        Using f As New A111_OrdiniRicevuti(Nothing, Nothing, 0, 0)
            f.Show()
            f.Ordine = "R" & n
            ' after the answering timer's tick, so that it answers the message too
            Banco.Dialoghi.Enqueue(Sub(d) d.BeginInvoke(Sub()
                                                            Campo(Of TextBox)(d, "_txtInEvasione").Text = "-2"
                                                            Campo(Of Button)(d, "_bnOk").PerformClick()
                                                            d.Close()
                                                        End Sub))
            Dim g = Campo(Of DataGrid)(f, "_gridData"), cella = g.GetCellBounds(0, 0)
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g, {New MouseEventArgs(MouseButtons.Left, 1, cella.X + 2, cella.Y + 2, 0)})
            ' The refusal is a single message made of two lines joined by CR LF.
            Assert.Equal({_DG("00260503") & vbCrLf & _DG("00260504")}, Banco.Messaggi)
        End Using
        Dim righe = Banco.Tabella("SELECT d.QTAEVASA, a.GIACENZA FROM DETTAGLIO_ORDINIRICEVUTI d JOIN ARTICOLI a ON a.CODICE = d.CODARTICOLO WHERE d.CODORDINE = @p0", "R" & n)
        ' A refused quantity changes neither the fulfilled quantity nor the stock: 0 and 20.
        Assert.Equal({"0/20"}, righe.Rows.Cast(Of DataRow).Select(Function(r) r(0) & "/" & r(1)))
    End Sub

    <Fact>
    Public Sub FileConUnaRigaSbagliata_NonCaricaNulla()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 100000000000L
        Anagrafiche(n)
        Dim file = Cartella & "ORDINI INTERNI RICEVUTI\" & n & ".ord"
        ' The second line is much shorter than the 67-character layout, so the whole file is
        ' rejected, including its valid first line.
        IO.File.WriteAllLines(file, {Riga(42, "1AA" & n, 3), "42 riga tronca"})
        Using f As New A111_OrdiniRicevuti(Nothing, Nothing, 0, 0)
            f.Show()
            Campo(Of TextBox)(f, "_txtPathFile").Text = file
            Assert.Equal({ERROR_GENERAL}, Banco.Messaggi)
            ' With nothing loaded, registration stays disabled.
            Assert.False(Campo(Of Button)(f, "_bnRegistra").Enabled)
        End Using
        IO.File.Delete(file)
    End Sub

    ''' <summary>A file's detail line the database does not store: the registration is undone and only its error is shown.</summary>
    <Fact>
    Public Sub FileOrdine_DettaglioNonScritto_SoloIlSuoErrore()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 100000000000L
        Dim cliente = Anagrafiche(n)
        Dim file = Cartella() & "ORDINI INTERNI RICEVUTI\" & n & ".ord"
        IO.File.WriteAllLines(file, {Riga(47, "1AA" & n, 3)})
        ' Column 2 of SHOW CREATE PROCEDURE holds the procedure's full CREATE text, kept so it can
        ' be restored.
        Dim sp = CStr(Banco.Tabella("SHOW CREATE PROCEDURE SP_INSERT_DETTAGLIO_ORDINI_RICEVUTI").Rows(0)(2))
        ' The replacement keeps the signature but updates no rows (WHERE 1 = 0), so every detail
        ' line is left unwritten without raising an error.
        Banco.Sql("CREATE OR REPLACE PROCEDURE SP_INSERT_DETTAGLIO_ORDINI_RICEVUTI(IN p_codordine VARCHAR(16), IN p_codarticolo VARCHAR(16), IN p_qta DOUBLE, IN p_evaso BOOL, IN p_dataultimoaggiornamento DATETIME(3)) UPDATE DETTAGLIO_ORDINIRICEVUTI SET QTA = QTA WHERE 1 = 0")
        Try
            Using f As New A111_OrdiniRicevuti(Nothing, Nothing, 0, 0)
                f.Show()
                Campo(Of TextBox)(f, "_txtPathFile").Text = file
                Banco.Dialoghi.Enqueue(Sub(d)
                                           Dim clienti = Campo(Of ComboBox)(d, "_cmbCliente")
                                           Banco.Esegui(d, "_cmbCliente_DropDown", clienti, EventArgs.Empty)
                                           clienti.Text = cliente
                                           Campo(Of Button)(d, "_bnConferma").PerformClick()
                                       End Sub)
                Banco.Clic(f, "_bnRegistra")
            End Using
        Finally
            ' The original procedure is restored even if the test fails, by dropping the
            ' replacement and running the saved CREATE text.
            Banco.Sql("DROP PROCEDURE SP_INSERT_DETTAGLIO_ORDINI_RICEVUTI")
            Banco.Sql(sp)
            IO.File.Delete(file)
        End Try
        Assert.NotEmpty(Banco.Messaggi)
        ' Every message shown is the registration error, and no order header is left for the
        ' customer.
        Assert.All(Banco.Messaggi, Sub(m) Assert.Equal(ERROR_ON_INSERT_ORDINIRICEVUTI, m))
        Assert.Equal(0, Banco.Tabella("SELECT CODICE FROM ORDINIRICEVUTI WHERE CODCLIENTE = @p0", "CI" & n).Rows.Count)
    End Sub

    ''' <summary>A fulfilled order's DDT (Emetti DDT) the database fails to write: pressed again, the DDT is issued.</summary>
    <Fact>
    Public Sub DDTNonScritto_RiprovatoVieneEmesso()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 100000000000L
        Anagrafiche(n)
        Banco.Sql("INSERT INTO ORDINIRICEVUTI (CODICE, KEYAZ, PROGID, NUMORDINE, DATAORDINE, CODAZIENDA, CODCLIENTE) VALUES (@p0, '001', 0, 45, @p1, 'Z11', @p2)", "R" & n, Now, "CI" & n)
        Banco.Sql("INSERT INTO DETTAGLIO_ORDINIRICEVUTI (CODORDINE, CODARTICOLO, QTA) VALUES (@p0, @p1, 5)", "R" & n, "1AA" & n)
        Using f As New A111_OrdiniRicevuti(Nothing, Nothing, 0, 0)
            f.Show()
            f.Ordine = "R" & n
            Banco.Clic(f, "_bnEvadiOrdine")
            ' With the DDT table renamed, the first Annulla cannot write the DDT; the Finally
            ' block restores the table even if the click throws.
            Banco.Sql("RENAME TABLE DDT_ORDINI_INTERNI TO DDT_ORDINI_INTERNI_FUORI")
            Try
                Banco.Clic(f, "_bnAnnulla")
            Finally
                Banco.Sql("RENAME TABLE DDT_ORDINI_INTERNI_FUORI TO DDT_ORDINI_INTERNI")
            End Try
            ' The first attempt's messages are cleared, so only the second attempt's messages are
            ' checked.
            Banco.Messaggi.Clear()
            ' The second Annulla opens the DDT viewer, which is cancelled.
            Banco.Dialoghi.Enqueue(Sub(d) d.DialogResult = DialogResult.Cancel)
            Banco.Clic(f, "_bnAnnulla")
            Assert.Empty(Banco.Messaggi)
        End Using
        ' Exactly one DDT exists for the order, from the second attempt.
        Assert.Equal(1, Banco.Tabella("SELECT CODICE FROM DDT_ORDINI_INTERNI WHERE CODORDINE = @p0", "R" & n).Rows.Count)
    End Sub

    ''' <summary>An order loaded and cleared (Annulla), then a file opened: a click on the file's line opens no fulfilment (A113) of the cleared order.</summary>
    <Fact>
    Public Sub OrdineAnnullato_RigaDelFileNonApreEvasione()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 100000000000L
        Anagrafiche(n)
        Banco.Sql("INSERT INTO ORDINIRICEVUTI (CODICE, KEYAZ, PROGID, NUMORDINE, DATAORDINE, CODAZIENDA, CODCLIENTE) VALUES (@p0, '001', 0, 46, @p1, 'Z11', @p2)", "R" & n, Now, "CI" & n)
        Banco.Sql("INSERT INTO DETTAGLIO_ORDINIRICEVUTI (CODORDINE, CODARTICOLO, QTA) VALUES (@p0, @p1, 5)", "R" & n, "1AA" & n)
        Dim file = Cartella() & "ORDINI INTERNI RICEVUTI\" & n & ".ord"
        IO.File.WriteAllLines(file, {Riga(46, "1AA" & n, 3)})
        Dim evasione As String = Nothing
        Using f As New A111_OrdiniRicevuti(Nothing, Nothing, 0, 0)
            f.Show()
            f.Ordine = "R" & n
            ' Annulla clears the loaded order before the file is opened.
            Banco.Clic(f, "_bnAnnulla")
            Campo(Of TextBox)(f, "_txtPathFile").Text = file
            ' Records any dialog a click on the file's row opens and closes it; the variable stays
            ' Nothing when no dialog appears.
            Banco.Dialoghi.Enqueue(Sub(d)
                                       evasione = d.GetType().Name
                                       d.Close()
                                   End Sub)
            Dim g = Campo(Of DataGrid)(f, "_gridData"), cella = g.GetCellBounds(0, 0)
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g, {New MouseEventArgs(MouseButtons.Left, 1, cella.X + 2, cella.Y + 2, 0)})
        End Using
        IO.File.Delete(file)
        Assert.Null(evasione)
    End Sub
End Class
