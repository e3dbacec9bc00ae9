Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>
''' The till's register jobs from the main window (A010_Principale with its A012), behind the
''' licence gate as CassaTests sets it up: register functions B014 (reports and closure), split bill
''' A018, kitchen tickets and pre-bills, menus, search X010. Modal dialogs go to the test by form
''' type (_guida) from a timer; ElriTor's message boxes are recorded and answered. Printouts go to the
''' station's device that writes its commands to a folder (OLIVETTI PRT 100F).
''' </summary>
Public MustInherit Class Sportello
    ''' <summary>
    ''' Collects every modal that no handler in _guida drives: the label text of an ElriTor message
    ''' box, or the type name of any other dialog. Tests assert on its count and content, so an
    ''' empty list means no such dialog appeared during the run.
    ''' </summary>
    Protected ReadOnly _messaggi As New List(Of String)
    ''' <summary>
    ''' Keyed by the form's bare type name (GetType().Name, without namespace). A test must set the
    ''' entry before the click that opens that dialog, because Clic does not return until the modal
    ''' closes; assigning the key again replaces the earlier action.
    ''' </summary>
    Protected ReadOnly _guida As New Dictionary(Of String, Action(Of Form))
    ''' <summary>
    ''' Folder path that ends in "/", set by Prepara; files are named by plain concatenation (for
    ''' example _stampante &amp; "Scontrino_DITRON.txt"), which relies on that trailing separator.
    ''' </summary>
    Protected _stampante As String

    ''' <summary>
    ''' Timer tick handler. It runs on the UI thread while a dialog's modal loop pumps messages, so
    ''' it sees dialogs opened by ShowDialog even though the test code is blocked inside the click
    ''' that opened them.
    ''' </summary>
    Private Sub Rispondi(ByVal sender As Object, ByVal e As EventArgs)
        ' The forms are copied into a list first because setting DialogResult closes a modal and
        ' changes Application.OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Non-modal windows (such as A030 or A021 opened from tiles) are left for the test to
            ' use directly; a form already tagged is skipped so its action is not posted again on
            ' the next tick.
            If Not f.Visible OrElse Not f.Modal OrElse f.Tag Is "guidato" Then Continue For
            ' Message boxes are recorded and answered with OK, so a prompt that asks for
            ' confirmation is always confirmed.
            If TypeOf f Is VisoreMessaggi Then
                _messaggi.Add(TouchTests.Campo(Of Label)(f, "_lblMessaggio").Text)
                f.DialogResult = DialogResult.OK
            ElseIf _guida.ContainsKey(f.GetType().Name) Then
                ' The tag is set before posting, so ticks that arrive every 50 ms while the action
                ' is still running skip this form. BeginInvoke queues the action, which then runs
                ' after this tick returns, inside the dialog's own message loop.
                f.Tag = "guidato"
                f.BeginInvoke(_guida(f.GetType().Name), f)
            Else
                ' An unexpected modal is both unblocked (Cancel) and recorded, so the test
                ' continues and then fails its message-count assertion instead of hanging.
                _messaggi.Add(f.GetType().Name)
                f.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    ''' <summary>
    ''' Forwards to Banco.Campo; every name passed in is a non-public control or field of a form, so
    ''' each name must match that member exactly.
    ''' </summary>
    Protected Shared Function Campo(Of T)(ByVal o As Object, ByVal nome As String) As T
        Return Banco.Campo(Of T)(o, nome)
    End Function

    ''' <summary>
    ''' Raises Click through the protected Control.InvokeOnClick by reflection, so it works on tiles
    ''' and other non-button controls as well as buttons. If the click opens a modal dialog, Invoke
    ''' only returns once Rispondi or a _guida action has closed it; DoEvents then lets the messages
    ''' that the click queued run.
    ''' </summary>
    Protected Shared Sub Clic(ByVal o As Object, ByVal nome As String)
        Dim c = Campo(Of Control)(o, nome)
        GetType(Control).GetMethod("InvokeOnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {c, EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>Text typed into the till's code box and Enter, as the scanner sends it.</summary>
    Protected Shared Sub Digita(ByVal principale As A010_Principale, ByVal testo As String)
        ' The code box belongs to the A012 receipt control inside the main window, not to the
        ' window itself.
        Dim t As TextBox = Campo(Of TextBox)(Campo(Of A012_Scontrino)(principale, "A012_Scontrino1"), "_txtCodArticolo")
        t.Text = testo
        ' ChrW(Keys.Enter) is character 13, the carriage return that ends a scan; OnKeyPress is
        ' raised directly because it is protected.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(t, {New KeyPressEventArgs(ChrW(Keys.Enter))})
        Application.DoEvents()
    End Sub

    Protected Shared Function Esegui(ByVal sql As String, ByVal ParamArray valori() As Object) As Object
        Using cn As New SqlConnection(GestioneDB.getStringConnection(Values.Applicativo.Retail)), cmd As New SqlCommand(sql, cn)
            For i = 0 To valori.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(valori(i)), valori(i + 1))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Main's steps after the licence check and the login; two articles of one category; the
    ''' station's printer (receipts and reports) in a new folder.</summary>
    Protected Sub Prepara()
        ' Climbs from the test assembly's folder until it reaches one that contains 006_Retail. At
        ' the drive root dir.Parent becomes Nothing, so a tree without that folder ends in an
        ' exception rather than an endless loop.
        Dim dir As New DirectoryInfo(Path.GetDirectoryName(GetType(Sportello).Assembly.Location))
        While Not Directory.Exists(Path.Combine(dir.FullName, "006_Retail"))
            dir = dir.Parent
        End While
        Dim run As String = Path.Combine(dir.FullName, "006_Retail", "src", "bin", "Debug")
        ' The current directory becomes the application's Debug output folder, so relative paths
        ' that the application uses resolve as when it is started normally.
        Environment.CurrentDirectory = run
        AppParameters.Initialize()
        _VG_startupPath = run & "\"
        ' Directory.GetParent of a path ending in "\" returns that same folder. So for
        ' ...\006_Retail\src\bin\Debug\ the chain gives Debug, then bin, then bin again, then src,
        ' and the root becomes ...\006_Retail\src\, where Configs\Impostazioni.xml is read.
        _VG_mainRoot = Directory.GetParent(Directory.GetParent(_VG_startupPath).Parent.FullName & "\").Parent.FullName & "\"
        InizializzaVariabiliGlobali(_VG_mainRoot & "Configs\Impostazioni.xml")
        ' Permissions are reset to the empty set before the login; asserting on the login result
        ' stops the setup before it can seed data with no user logged in.
        _VG_UTENTE_permessi = GETEMPTY_tipologiaOperatore()
        Assert.True(ACCESSOUTENTE_LOGIN("ADMIN", "1234"))
        Dim p = AppParameters.Postazione
        ' Clears this station's open bill lines, because several tests compare the whole content
        ' of CONTISCONTRINO for the station.
        Esegui("DELETE FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p", "@p", p)
        ' Each seed row is deleted before it is inserted, so a rerun after a failed test does not
        ' hit duplicate keys.
        Esegui("DELETE FROM CATEGORIE WHERE CODICE = 'REG0000000000001'")
        Esegui("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE) VALUES ('REG0000000000001', 'PRIMI PIATTI')")
        Esegui("DELETE FROM ARTICOLI WHERE CODICE LIKE 'REG00000000000%'")
        ' Both articles fall in the LIKE pattern above. Their prices, 8 and 7.5, add up to the
        ' 15.50 that the category, total and difference assertions expect.
        Esegui("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, PREZZOVENDITA, CODCATEGORIA) VALUES ('REG0000000000001', 'LASAGNE', 8, 'REG0000000000001'), ('REG0000000000002', 'RAVIOLI', 7.5, 'REG0000000000001')")
        ' A fresh GUID-named folder per call, so Stampato and the file counts see only this test's
        ' printouts.
        _stampante = Path.Combine(Path.GetTempPath(), "registratori-" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(_stampante)
        Esegui("DELETE FROM REGISTRATORI_POSTAZIONE WHERE CODPOSTAZIONE = @p", "@p", p)
        ' Points the station's register at the folder through PERCORSO; Chiudi deletes this row
        ' again and removes the folder.
        Esegui("INSERT INTO REGISTRATORI_POSTAZIONE (CODPOSTAZIONE, NOMEPORTA, DESCRIZIONE, FLUSSO, PERCORSO, REGDEFAULT) VALUES (@p, 'COM1', 'OLIVETTI PRT 100F', 'HARDWARE', @s, 3)",
               "@p", p, "@s", _stampante)
    End Sub

    ''' <summary>What the printer was sent, all files together.</summary>
    Protected Function Stampato() As String
        ' Files are read in file-name order and joined with a line feed, which the multi-line
        ' regular expressions in the tests rely on when a match spans two files.
        Return String.Join(vbLf, Directory.GetFiles(_stampante).OrderBy(Function(f) f).Select(Function(f) File.ReadAllText(f)))
    End Function

    ''' <summary>
    ''' Rispondi is attached and the timer started before the window is shown, so a dialog raised
    ''' while the window loads is also answered. The timer belongs to the test's Using block, which
    ''' disposes it.
    ''' </summary>
    Protected Function Avvia(ByVal timer As Timer) As A010_Principale
        AddHandler timer.Tick, AddressOf Rispondi
        timer.Start()
        Dim w As New A010_Principale()
        w.Show()
        Application.DoEvents()
        Return w
    End Function

    ''' <summary>
    ''' Disposes the window before it removes the register row and the folder. Articles, categories
    ''' and bill lines are left in place; the next Prepara clears or reseeds them.
    ''' </summary>
    Protected Sub Chiudi(ByVal principale As A010_Principale)
        principale.Dispose()
        Esegui("DELETE FROM REGISTRATORI_POSTAZIONE WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)
        Directory.Delete(_stampante, True)
    End Sub
End Class

Public Class RegistratoriTests
    Inherits Sportello

    <Fact>
    Public Sub FunzioniRegistratore_SenzaConteggioAvvisa_ConConteggioRapportiEChiusuraFiscale()
        Prepara()
        Dim p = AppParameters.Postazione
        ' This row has an empty CODOPERATORE, and the count after the test includes only rows with
        ' an operator, so this row never adds to the expected 1.
        Esegui("INSERT INTO CHIUSUREFISCALI (CODOPERATORE, CODPOSTAZIONE) VALUES ('', @p)", "@p", p)
        Dim testo As String
        ' A shared global, reset in Finally so the drawer-count requirement does not leak into the
        ' tests that run afterwards.
        _VG_conteggio_cassa = True
        Using timer As New Timer With {.Interval = 50}
            Dim principale = Avvia(timer)
            Try
                Digita(principale, " REG0000000000001")
                Digita(principale, " REG0000000000002")
                ' TOT closes the sale, which prints one receipt file. Single() fails unless
                ' exactly one file exists, and deleting it leaves only the reports for Stampato.
                Digita(principale, "TOT")
                File.Delete(Directory.GetFiles(_stampante).Single())
                ' The first click, made before any drawer count, raises the warning that becomes
                ' the only recorded message. The second click counts one 50 note: 50 − 15.50 of
                ' sales gives the DIFFERENZA of 34.50.
                _guida("B014_FunzioniDispositivi") =
                    Sub(f)
                        Campo(Of CheckBox)(f, "_chkCFOrdinaria").Checked = True
                        Campo(Of Button)(f, "_bnChiusuraFiscale").PerformClick()
                        Campo(Of TextBox)(f, "_txt50E").Text = "1"
                        Campo(Of Button)(f, "_bnChiusuraFiscale").PerformClick()
                        f.Close()
                    End Sub
                ' Opens B014 as a modal; Clic returns only after the handler above has closed it.
                Clic(principale, "_pbp_T14")
                testo = Stampato()
            Finally
                _VG_conteggio_cassa = False
                Chiudi(principale)
            End Try
        End Using
        Assert.Equal("Per Effettuare le Chiusure, inserire prima il conteggio del cassetto.", _messaggi.FirstOrDefault())
        Assert.True(_messaggi.Count = 1, String.Join(" | ", _messaggi))
        Assert.Equal(1L, CLng(Esegui("SELECT COUNT(*) FROM CHIUSUREFISCALI WHERE CODPOSTAZIONE = @p AND CODOPERATORE <> ''", "@p", p)))
        ' the simplified report (by date) with the drawer count, the ordinary one by category, then Z
        Assert.Contains("112;RAPPORTO OPERATORE PER DATA", testo)
        Assert.Contains("112;EURO 50 X 1", testo)
        ' Two pieces in the seeded category: 8 + 7.50 = 15.50.
        Assert.Matches("112;PRIMI PIATTI 2 +15.50;", testo)
        Assert.Matches("112;DIFFERENZA +34.50;", testo)
        Assert.Contains("1080;1", testo)
    End Sub

    ''' <summary>B014's drawer count with the float box left empty (as a cancelled keypad leaves it): the
    ''' fiscal closure prints the simplified report, closes the day on the register and records the closure.</summary>
    <Fact>
    Public Sub ChiusuraFiscale_FondoCassaVuoto_RapportoSemplificatoEChiusura()
        Prepara()
        Dim p = AppParameters.Postazione
        ' Clearing the table first makes the count after the closure exactly 1.
        Esegui("DELETE FROM CHIUSUREFISCALI WHERE CODPOSTAZIONE = @p", "@p", p)
        Dim testo As String, chiusure As Long
        _VG_conteggio_cassa = True
        Using timer As New Timer With {.Interval = 50}
            Dim principale = Avvia(timer)
            Try
                _guida("B014_FunzioniDispositivi") =
                    Sub(f)
                        Campo(Of TextBox)(f, "_txt50E").Text = "1"
                        ' The float box is set to an empty string. The test expects no messages at
                        ' all, so an empty float must be accepted without a warning.
                        Campo(Of TextBox)(f, "_txtFondoCassa").Text = ""
                        Campo(Of Button)(f, "_bnChiusuraFiscale").PerformClick()
                        f.Close()
                    End Sub
                Clic(principale, "_pbp_T14")
                testo = Stampato()
                ' Read inside Try, because Finally deletes these rows.
                chiusure = CLng(Esegui("SELECT COUNT(*) FROM CHIUSUREFISCALI WHERE CODPOSTAZIONE = @p", "@p", p))
            Finally
                _VG_conteggio_cassa = False
                Chiudi(principale)
                Esegui("DELETE FROM CHIUSUREFISCALI WHERE CODPOSTAZIONE = @p", "@p", p)
            End Try
        End Using
        Assert.True(_messaggi.Count = 0, String.Join(" | ", _messaggi))
        Assert.Contains("112;EURO 50 X 1", testo)
        Assert.Contains("1080;1", testo)
        Assert.Equal(1L, chiusure)
    End Sub

    ''' <summary>B014's fiscal closure while the register is not ready (a DITRON whose last command file
    ''' is still waiting to be taken): the error is shown and no closure is recorded.</summary>
    <Fact>
    Public Sub ChiusuraFiscale_RegistratoreNonPronto_NessunaChiusuraRegistrata()
        Prepara()
        Dim p = AppParameters.Postazione
        ' Switching the description makes the station's register handled as that other model.
        Esegui("UPDATE REGISTRATORI_POSTAZIONE SET DESCRIZIONE = 'DITRON ZIP' WHERE CODPOSTAZIONE = @p", "@p", p)
        ' An empty command file is already waiting in the folder, which makes the register not
        ' ready for the closure.
        File.WriteAllText(_stampante & "Scontrino_DITRON.txt", "")
        Esegui("DELETE FROM CHIUSUREFISCALI WHERE CODPOSTAZIONE = @p", "@p", p)
        Dim chiusure As Long
        Using timer As New Timer With {.Interval = 50}
            Dim principale = Avvia(timer)
            Try
                _guida("B014_FunzioniDispositivi") =
                    Sub(f)
                        Campo(Of Button)(f, "_bnChiusuraFiscale").PerformClick()
                        f.Close()
                    End Sub
                Clic(principale, "_pbp_T14")
                ' Read before Finally deletes the rows, so it shows only what the failed closure
                ' wrote.
                chiusure = CLng(Esegui("SELECT COUNT(*) FROM CHIUSUREFISCALI WHERE CODPOSTAZIONE = @p", "@p", p))
            Finally
                Chiudi(principale)
                Esegui("DELETE FROM CHIUSUREFISCALI WHERE CODPOSTAZIONE = @p", "@p", p)
            End Try
        End Using
        ' The recorded error text must name the register's model.
        Assert.Contains("DITRON", String.Join(" | ", _messaggi))
        Assert.Equal(0L, chiusure)
    End Sub

    <Fact>
    Public Sub Comande_SoloLaQuantitaNonInviata_PrecontoEAsporto()
        Prepara()
        Dim p = AppParameters.Postazione
        Esegui("DELETE FROM REGISTRATORI_CATEGORIE WHERE CODPOSTAZIONE = @p", "@p", p)
        ' The INSERT lists no columns, so it depends on the table's column order. It routes the
        ' seeded category to both kitchen tickets and pre-bills on COM1.
        Esegui("INSERT INTO REGISTRATORI_CATEGORIE VALUES ('COMANDE', @p, 'COM1', 'REG0000000000001'), ('PRECONTI', @p, 'COM1', 'REG0000000000001')", "@p", p)
        Dim ticket As New List(Of String)
        Using timer As New Timer With {.Interval = 50}
            Dim principale = Avvia(timer)
            Try
                Dim cassa = Campo(Of A012_Scontrino)(principale, "A012_Scontrino1")
                Digita(principale, " REG0000000000001")
                Digita(principale, " REG0000000000002")
                ' First press: one LASAGNE and one RAVIOLI. The second press finds nothing unsent
                ' and writes no file, which the count of 4 confirms. The third press sends only
                ' the extra LASAGNE.
                Clic(cassa, "_btnStampaComande_Timer")
                Clic(cassa, "_btnStampaComande_Timer")
                Digita(principale, " REG0000000000001")
                Clic(cassa, "_btnStampaComande_Timer")
                ' The pre-bill covers the whole bill: 2 × 8 = 16.00 for LASAGNE and 7.50 for
                ' RAVIOLI.
                cassa.InviaStampaProspetto(cassa.idContoAttuale, "")
                ' a take-away booking due now: its ticket goes at the till's take-away timer, once
                Esegui("DELETE FROM MAP_ASPORTO WHERE NUMEROCONTO = 7003")
                ' Booked at NOW(), so it is already due when the timer ticks; KCLI and KAZI take
                ' the upper-cased Radice and Azienda.
                Esegui("INSERT INTO MAP_ASPORTO (KCLI, KAZI, NUMEROCONTO, DATAPRENOTAZIONE, NOMEPRENOTAZIONE) VALUES (@c, @a, 7003, NOW(), 'Bianchi')",
                       "@c", AppParameters.Radice.ToUpper, "@a", AppParameters.Azienda.ToUpper)
                ' Bill 7003 holds three RAVIOLI, which appear on the take-away ticket as X 3,00.
                Esegui("INSERT INTO CONTISCONTRINO (IDCONTO, CODPOSTAZIONE, CODARTICOLO, DESCRIZIONE, QUANTITA, PREZZOUNITARIO) VALUES (7003, @p, 'REG0000000000002', '1RAVIOLI', 3, 7.5)", "@p", p)
                Dim asporto = Campo(Of Timer)(cassa, "_timerAsporto")
                ' OnTick is raised twice by reflection instead of waiting for the interval; the
                ' ticket count of 4 proves that the second tick prints nothing again.
                For i = 1 To 2
                    GetType(Timer).GetMethod("OnTick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(asporto, {EventArgs.Empty})
                Next
                ' Read before Finally, because Chiudi deletes the folder.
                ticket.AddRange(Directory.GetFiles(_stampante).OrderBy(Function(f) f).Select(Function(f) File.ReadAllText(f)))
            Finally
                Chiudi(principale)
                Esegui("DELETE FROM REGISTRATORI_CATEGORIE WHERE CODPOSTAZIONE = @p", "@p", p)
                Esegui("DELETE FROM MAP_ASPORTO WHERE NUMEROCONTO = 7003")
            End Try
        End Using
        Assert.True(_messaggi.Count = 0, String.Join(" | ", _messaggi))
        ' two kitchen tickets (nothing new on the second press), the pre-bill, the take-away ticket
        Assert.Equal(4, ticket.Count)
        Assert.Matches("112;LASAGNE +X 1[.,]00;", ticket(0))
        Assert.Matches("112;RAVIOLI +X 1[.,]00;", ticket(0))
        Assert.Matches("112;LASAGNE +X 1[.,]00;", ticket(1))
        Assert.DoesNotContain("RAVIOLI", ticket(1))
        Assert.Matches("112;LASAGNE +16[.,]00;", ticket(2))
        Assert.Matches("112;RAVIOLI +7[.,]50;", ticket(2))
        Assert.Matches("112;RAVIOLI +X 3[.,]00;", ticket(3))
        Assert.Matches("112;\. *[0-9]+:[0-9]{2} BIANCHI *;", ticket(3))
        Assert.Matches("112;\. *PREN\. ASPORTO 3 *;", ticket(3))
        ' Every line, the take-away bill's included, must have its full quantity marked as sent.
        Assert.Equal(0L, CLng(Esegui("SELECT COUNT(*) FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p AND QUANTITACOMANDA <> QUANTITA", "@p", p)))
    End Sub

    <Fact>
    Public Sub Menu_ScelteConX09_PortateDelGiornoNelContoEScontrinoAlPrezzoDelMenu()
        Prepara()
        Dim az = AppParameters.Azienda.ToUpper
        Esegui("DELETE FROM MENU WHERE ID LIKE 'REGM%'")
        Esegui("DELETE FROM MENU_COMPONENTI WHERE ID LIKE 'REGM%'")
        Esegui("DELETE FROM PORTATE WHERE ID LIKE 'REGM%'")
        Esegui("DELETE FROM PORTATE_CONFIGURAZIONI WHERE ID LIKE 'REGM%'")
        ' FROMDATE and TODATE are both NOW(), so the menu is valid only today, at price 12.
        Esegui("INSERT INTO MENU (ID, KAZI, DENOMINAZIONE, PREZZOVENDITA, FROMDATE, TODATE, CREATEDON, LASTMODIFIED) VALUES ('REGM1', @a, 'MENU DEL GIORNO REG', 12, NOW(), NOW(), NOW(), NOW())", "@a", az)
        Esegui("INSERT INTO PORTATE (ID, KAZI, DENOMINAZIONE, ORDINE, CREATEDON, LASTMODIFIED) VALUES ('REGM1', @a, 'PRIMO', 1, NOW(), NOW()), ('REGM2', @a, 'SECONDO', 2, NOW(), NOW())", "@a", az)
        Esegui("INSERT INTO MENU_COMPONENTI (ID, KAZI, IDMENU, QTA, IDPORTATA, CREATEDON, LASTMODIFIED) VALUES ('REGM1', @a, 'REGM1', 1, 'REGM1', NOW(), NOW()), ('REGM2', @a, 'REGM1', 1, 'REGM2', NOW(), NOW())", "@a", az)
        ' always lasagne as first course; ravioli only on another weekday's configuration
        Esegui("INSERT INTO PORTATE_CONFIGURAZIONI (ID, KAZI, MODE, NELGIORNO, IDPORTATA, CODARTICOLO, CREATEDON, LASTMODIFIED) VALUES ('REGM1', @a, 0, 0, 'REGM1', 'REG0000000000001', NOW(), NOW()), ('REGM2', @a, 1, @g, 'REGM2', 'REG0000000000002', NOW(), NOW())",
               "@a", az, "@g", (CInt(Now.DayOfWeek) + 1) Mod 7)
        Dim ricerca As Form = Nothing
        Using timer As New Timer With {.Interval = 50}, scade As New Timer With {.Interval = 30000}
            ' a search that hangs is let go after 30 seconds, and the test fails
            AddHandler scade.Tick,
                Sub()
                    _messaggi.Add("tempo scaduto")
                    ' ricerca is still Nothing if X010 never opened.
                    TouchTests.Libera(ricerca)
                End Sub
            scade.Start()
            Dim principale = Avvia(timer)
            Try
                ' the menu's row clicked (X010 hides itself before it hands the row on)
                _guida("X010_RicercaGeneralizzata") =
                    Sub(r)
                        ricerca = r
                        Campo(Of TextBox)(r, "_txtRicerca").Text = "GIORNO REG"
                        ' DoEvents lets the grid refilter on the new text before the row is looked
                        ' up.
                        Application.DoEvents()
                        TouchTests.ClicRiga(r, "MENU DEL GIORNO REG")
                    End Sub
                Clic(principale, "_pbp_X09")
                scade.Stop()
                ' Expected result: the course line at 0 and the menu line at 12, ordered by
                ' description. There is no RAVIOLI line, because its configuration is for
                ' tomorrow.
                Assert.Equal("1LASAGNE 0|1MENU DEL GIORNO REG 12", CStr(Esegui("SELECT GROUP_CONCAT(DESCRIZIONE, ' ', CAST(PREZZOUNITARIO AS DOUBLE) ORDER BY DESCRIZIONE SEPARATOR '|') FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)))
                Digita(principale, "TOT")
            Finally
                Chiudi(principale)
            End Try
        End Using
        Assert.True(_messaggi.Count = 0, String.Join(" | ", _messaggi))
        ' The latest receipt, by date and then code, totals the menu price of 12 over two lines.
        Assert.Equal(12D, CDec(Esegui("SELECT TOTALE FROM SCONTRINI WHERE CODICE = (SELECT CODICE FROM SCONTRINI ORDER BY DATA DESC, CODICE DESC LIMIT 1)")))
        Assert.Equal(2L, CLng(Esegui("SELECT COUNT(*) FROM RIGHESCONTRINI WHERE CODSCONTRINO = (SELECT CODICE FROM SCONTRINI ORDER BY DATA DESC, CODICE DESC LIMIT 1)")))
    End Sub

    <Fact>
    Public Sub Ricerca_UscitaNuovaDallaListaEdicola_CardFidelityPerCliente()
        Prepara()
        Esegui("DELETE FROM ARTICOLI WHERE CODICE = 'REGE000000000001'")
        Esegui("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, PREZZOVENDITA) VALUES ('REGE000000000001', 'CORRIERE', 1)")
        Esegui("DELETE FROM ANAARTICOLI_RALRETOR WHERE CODINFORETE = 'REGINF000001'")
        Esegui("INSERT INTO ANAARTICOLI_RALRETOR (CODINFORETE, CODARTICOLO) VALUES ('REGINF000001', 'REGE000000000001')")
        Esegui("DELETE FROM TESTATE WHERE CODICEINFORETE = 'REGINF000001'")
        Esegui("INSERT INTO TESTATE VALUES ('REGINF000001', 'CORRIERE REG', '')")
        Esegui("DELETE FROM BARCODESTESTATE WHERE CODINFORETE = 'REGINF000001'")
        ' The stored issue code is 51214. The test scans the 13-digit barcode followed by 51215,
        ' so that issue is not on file and B011 opens.
        Esegui("INSERT INTO BARCODESTESTATE (BARCODE, BARCODEUSCITA, CODINFORETE, DATAPUBBLICAZIONE, PREZZO) VALUES ('9771234599991', '51214', 'REGINF000001', '20261214', 1.8)")
        Esegui("DELETE FROM FIDELITY_CLIENTI WHERE CODCLIENTE = 'REGC000000000001'")
        Esegui("DELETE FROM CLIENTI WHERE CODICE = 'REGC000000000001'")
        Esegui("DELETE FROM FIDELITY WHERE CODICE = 'REGF000000000001'")
        Esegui("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE) VALUES ('REGC000000000001', 'ROSSI REG')")
        Esegui("INSERT INTO FIDELITY (CODICE, BARCODE) VALUES ('REGF000000000001', '2900000000017')")
        Esegui("INSERT INTO FIDELITY_CLIENTI (CODCLIENTE, CODFIDELITY) VALUES ('REGC000000000001', 'REGF000000000001')")
        Dim trovate As String = ""
        Using timer As New Timer With {.Interval = 50}
            Dim principale = Avvia(timer)
            Try
                ' a barcode whose issue is not on file: the till's list B011, the issue picked takes the code read
                _guida("B011_ListaArticoliEdicola") =
                    Sub(f)
                        Dim g = Campo(Of DataGrid)(f, "_gridData")
                        Dim c = g.GetCellBounds(0, 1)
                        ' Presses the mouse 2 px inside the cell at row 0, column 1, which picks
                        ' the first issue in the list.
                        GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, {New MouseEventArgs(MouseButtons.Left, 1, c.X + 2, c.Y + 2, 0)})
                    End Sub
                Digita(principale, "977123459999151215")
                ' The line is priced 1.8 from the barcode row, not at the article's price of 1.
                Assert.Equal("REGE000000000001 1.8", CStr(Esegui("SELECT CONCAT(CODARTICOLO, ' ', CAST(PREZZOUNITARIO AS DOUBLE)) FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)))
                ' Picking the issue stores the scanned issue code 51215 over the old 51214.
                Assert.Equal("51215", CStr(Esegui("SELECT BARCODEUSCITA FROM BARCODESTESTATE WHERE CODINFORETE = 'REGINF000001'")))
                ' The scan must raise exactly one message, and that message starts with the text
                ' _DG gives for that key.
                Assert.StartsWith(_DG("09040510"), _messaggi.Single())
                ' the customer's card by name (long press on T08), handed to the till as read
                _guida("X010_RicercaGeneralizzata") =
                    Sub(r)
                        Dim filtro = Campo(Of TextBox)(r, "_txtRicerca")
                        filtro.Text = "ROSSI REG"
                        Application.DoEvents()
                        Dim g = Campo(Of DataGridView)(r, "_dgvRicerca")
                        ' Records each grid row's first two cells; the assertion expects exactly
                        ' one matching customer with its card barcode.
                        trovate = String.Join(" ", g.Rows.Cast(Of DataGridViewRow)().Select(Function(x) x.Cells(0).Value & " " & x.Cells(1).Value))
                        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(filtro, {New KeyEventArgs(Keys.Enter)})
                    End Sub
                Dim t08 = Campo(Of Control)(principale, "_pbp_T08_Timer")
                ' Setting _triggerLongClick before the click makes it count as a long press.
                t08.GetType().GetField("_triggerLongClick", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(t08, CByte(2))
                Clic(principale, "_pbp_T08_Timer")
                Assert.Equal("ROSSI REG 2900000000017", trovate)
            Finally
                Chiudi(principale)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ScontrinoParlante_CodiceFiscaleDaT12_RigheDelContoSulloScontrino()
        Prepara()
        Dim testo As String
        Using timer As New Timer With {.Interval = 50}
            Dim principale = Avvia(timer)
            Try
                Digita(principale, " REG0000000000001")
                Digita(principale, " REG0000000000002")
                ' the buyer's tax code typed on the on-screen keyboard V014, then Enter
                _guida("V014_CommonKeyboard") =
                    Sub(f)
                        Dim tipo = f.GetType()
                        ' The whole tax code goes in as a single key-click argument, followed by
                        ' the INVIO special key.
                        tipo.GetMethod("_keyboard_KeyClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {"RSSMRA80A01H501U"})
                        tipo.GetMethod("_keyboard_SpecialKeyClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {TastieraAlfanumerica.SPECIAL_KEYS.INVIO})
                    End Sub
                Clic(principale, "_pbp_T12")
                Digita(principale, "TOT")
                testo = Stampato()
            Finally
                Chiudi(principale)
            End Try
        End Using
        Assert.True(_messaggi.Count = 0, String.Join(" | ", _messaggi))
        ' The latest receipt, by date and then code, stores the tax code typed on T12.
        Assert.Equal("RSSMRA80A01H501U", CStr(Esegui("SELECT CODICEFISCALE FROM SCONTRINI WHERE CODICE = (SELECT CODICE FROM SCONTRINI ORDER BY DATA DESC, CODICE DESC LIMIT 1)")))
        Assert.Contains("112;CODICE FISC: RSSMRA80A01H501U", testo)
        Assert.Matches("112;1 LASAGNE +8[.,]00;", testo)
        Assert.Matches("112;1 RAVIOLI +7[.,]50;", testo)
    End Sub

    ''' <summary>The register set for the non-fiscal copy (SCNOFISC), the copy asked with T14 on a bill
    ''' with lines: at the close the copy (frame 1320 … 1321) prints, then the receipt.</summary>
    <Fact>
    Public Sub CopiaNonFiscale_ChiestaConT14_StampataConLoScontrino()
        Prepara()
        ' Turns on the non-fiscal copy for this station's register.
        Esegui("UPDATE REGISTRATORI_POSTAZIONE SET SCNOFISC = 1 WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)
        Dim testo As String
        Using timer As New Timer With {.Interval = 50}
            Dim principale = Avvia(timer)
            Try
                Digita(principale, " REG0000000000001")
                Digita(principale, " REG0000000000002")
                Clic(principale, "_pbp_T14")
                Digita(principale, "TOT")
                testo = Stampato()
            Finally
                Chiudi(principale)
            End Try
        End Using
        Assert.True(_messaggi.Count = 0, String.Join(" | ", _messaggi))
        ' The dot does not match a line feed, so (.*\n)* is what lets the pattern span lines. The
        ' copy sits between 1320 and 1321, with a total of 8 + 7.50 = 15.50.
        Assert.Matches("1320\n(.*\n)*112;LASAGNE +8[.,]00;(.*\n)*112;TOTALE EURO +15[.,]50;8;1;1\n(.*\n)*1321\n", testo)
        Assert.Contains("1021;1;1;1;;;RAVIOLI;7,50;1", testo)
    End Sub

    ''' <summary>A line goes to the register department of its article's category (A021's REPARTOCASSA).</summary>
    <Fact>
    Public Sub Reparto_DellaCategoriaDellArticolo_SulloScontrino()
        Prepara()
        ' The department number 2 must appear in the fourth field of the receipt line asserted
        ' below.
        Esegui("UPDATE CATEGORIE SET REPARTOCASSA = 2 WHERE CODICE = 'REG0000000000001'")
        Dim testo As String
        Using timer As New Timer With {.Interval = 50}
            Dim principale = Avvia(timer)
            Try
                Digita(principale, " REG0000000000001")
                Digita(principale, "TOT")
                testo = Stampato()
            Finally
                Chiudi(principale)
            End Try
        End Using
        Assert.True(_messaggi.Count = 0, String.Join(" | ", _messaggi))
        Assert.Contains("1021;1;1;2;;;LASAGNE;8,00;1", testo)
    End Sub

    ''' <summary>Two articles made in A030 (tiles X01 S02 S01), one in a category at 10 % with agio 1,5, one
    ''' in a category at 22 %: the first, opened again by its barcode, shows its category's agio; on the
    ''' receipt (the MICRELEC EDIPOS prints each line's VAT rate) each line has its category's rate.</summary>
    <Fact>
    Public Sub AliquotaEAgio_DellaCategoria_PerGliArticoliFattiInA030()
        Prepara()
        Esegui("UPDATE REGISTRATORI_POSTAZIONE SET DESCRIZIONE = 'MICRELEC EDIPOS' WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)
        ' The receipt expects 10 for this category and 22 for the one inserted next.
        Esegui("UPDATE CATEGORIE SET IDALIQUOTA = '2', AGIO = 1.5 WHERE CODICE = 'REG0000000000001'")
        Esegui("DELETE FROM CATEGORIE WHERE CODICE = 'REG0000000000002'")
        Esegui("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE, IDALIQUOTA) VALUES ('REG0000000000002', 'BIBITE REG', '1')")
        Esegui("DELETE FROM MARCHE WHERE CODICE = 'REG0000000000001'")
        Esegui("INSERT INTO MARCHE (CODICE, DENOMINAZIONE) VALUES ('REG0000000000001', 'MARCA REG')")
        Esegui("DELETE FROM FORNITORI WHERE CODICE = 'REG0000000000001'")
        Esegui("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE) VALUES ('REG0000000000001', 'FORNITORE REG')")
        ' Deleted by name, because A030 assigns its own codes and earlier runs may have left these
        ' articles behind.
        Esegui("DELETE FROM ARTICOLI WHERE DENOMINAZIONE IN ('FUSILLI', 'ARANCIATA')")
        Dim testo As String
        Using timer As New Timer With {.Interval = 50}
            Dim principale = Avvia(timer)
            Try
                ' These tiles open A030 without a modal, so Rispondi leaves it alone and Single
                ' finds it.
                For Each piastrella In {"_pbp_X01", "_pbp_S02", "_pbp_S01"}
                    Clic(principale, piastrella)
                Next
                Dim a = Application.OpenForms.OfType(Of A030_ArticoliAnagrafica)().Single()
                For Each articolo In {"FUSILLI|PRIMI PIATTI|8001234504301", "ARANCIATA|BIBITE REG|8001234504302"}
                    Dim v = articolo.Split("|"c)
                    For Each voce In {"_txtDenominazione=" & v(0), "_txtCategoria=" & v(1), "_txtCodiceABarre=" & v(2), "_txtMarca=MARCA REG", "_txtFornitore=FORNITORE REG",
                                       "_txtPrezzoAcquisto=1", "_txtPrezzoVendita=2", "_txtPeso=0", "_cmbUdmAcquisto=PEZZI", "_cmbUdmVendita=PEZZI", "_cmbUdmRiordino=PEZZI"}
                        ' Each entry is split at "=" into a control name and a value; no value
                        ' contains "=".
                        Campo(Of Control)(a, voce.Split("="c)(0)).Text = voce.Split("="c)(1)
                    Next
                    Clic(a, "_bnInserisci")
                Next
                Dim barcode = Campo(Of TextBox)(a, "_txtCodiceABarre")
                barcode.Text = "8001234504301"
                ' Enter in the barcode box loads the saved article back into the form.
                GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(barcode, {New KeyPressEventArgs(ChrW(Keys.Enter))})
                ' An agio of 1,5 comes from the category, because A030 was never given an agio.
                Assert.Equal("FUSILLI 1,5", Campo(Of TextBox)(a, "_txtDenominazione").Text & " " & Campo(Of TextBox)(a, "_txtAgio").Text)
                ' Closing A030 raises the cancel-on-closing warning, which must be the only
                ' recorded message.
                a.Close()
                Digita(principale, "8001234504301")
                Digita(principale, "8001234504302")
                Digita(principale, "TOT")
                testo = Stampato()
            Finally
                Chiudi(principale)
            End Try
        End Using
        Assert.Equal({Libreria_Impostazioni.WARNINGCANCELOPERATIONONCLOSING}, _messaggi)
        Assert.Contains("3/S/FUSILLI//1.000/2.00/1/10/", testo)
        Assert.Contains("3/S/ARANCIATA//1.000/2.00/1/22/", testo)
    End Sub

    ''' <summary>A line sold at the till reads in A091's sales report (tiles X05 S02, Vendite) with its
    ''' article's name, without the till's course digit.</summary>
    <Fact>
    Public Sub VenditeA091_LaRigaDelBancoColNomeDellArticolo()
        Prepara()
        ' Ticks Mod 10^12 makes a code that is unique per run, so Single in Vendite finds only
        ' this run's sale.
        Dim codice = "REGV" & Now.Ticks Mod 1000000000000L
        Esegui("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, PREZZOVENDITA) VALUES (@c, 'PANE CASARECCIO', 2.5)", "@c", codice)
        Assert.Equal("PANE CASARECCIO", CStr(Vendite(codice, Nothing)("DESCRIZIONE")))
        Assert.True(_messaggi.Count = 0, String.Join(" | ", _messaggi))
    End Sub

    ''' <summary>A sale made at 10 % stays netted at 10 % (2,50: 2,27) in A091's sales report after A021
    ''' (tiles X01 S04) moves its article's category to 4 %.</summary>
    <Fact>
    Public Sub VenditeA091_NettoAllAliquotaDellaVendita_DopoIlCambioInA021()
        Prepara()
        Dim codice = "REGV" & Now.Ticks Mod 1000000000000L
        Esegui("DELETE FROM SETTORI WHERE CODICE = 'REG0000000000001'")
        Esegui("INSERT INTO SETTORI (CODICE, DENOMINAZIONE) VALUES ('REG0000000000001', 'SETTORE REG')")
        Esegui("DELETE FROM GRUPPI WHERE CODICE = 'REG0000000000001'")
        Esegui("INSERT INTO GRUPPI (CODICE, DENOMINAZIONE, CODSETTORE) VALUES ('REG0000000000001', 'GRUPPO REG', 'REG0000000000001')")
        ' The sector, group and category chain lets A021's three lists select the category.
        Esegui("UPDATE CATEGORIE SET IDALIQUOTA = '2', CODGRUPPO = 'REG0000000000001' WHERE CODICE = 'REG0000000000001'")
        Esegui("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, PREZZOVENDITA, CODCATEGORIA, ALIQUOTAIVA) VALUES (@c, 'PANE CASARECCIO', 2.5, 'REG0000000000001', 10)", "@c", codice)
        Dim riga = Vendite(codice, Sub(principale)
                                       Clic(principale, "_pbp_X01") : Clic(principale, "_pbp_S04")
                                       Using f = Application.OpenForms.OfType(Of A021_SettoriGruppiCategorie)().Single()
                                           For Each voce In {"_lstSettori=SETTORE REG", "_lstGruppi=GRUPPO REG", "_lstCategorie=PRIMI PIATTI"}
                                               Dim lista = Campo(Of ListBox)(f, voce.Split("="c)(0))
                                               ' If the text is missing, IndexOf returns -1 and the
                                               ' list is left with no selection.
                                               lista.SelectedIndex = lista.Items.IndexOf(voce.Split("="c)(1))
                                           Next
                                           Dim aliquota = Campo(Of ComboBox)(f, "_cmbAliquota")
                                           aliquota.SelectedIndex = aliquota.Items.IndexOf("4")
                                           Clic(f, "_btnInserisciCategoria")
                                       End Using
                                   End Sub)
        ' Saving the category at 4 % also changes the rate stored on its article.
        Assert.Equal(4, CInt(Esegui("SELECT ALIQUOTAIVA FROM ARTICOLI WHERE CODICE = @c", "@c", codice)))
        ' The sale is netted at 10 %: 2.50 / 1.10 = 2.2727, so 2.27. At 4 % it would be 2.40.
        Assert.Equal(2.27, CDbl(riga("PREZZO NETTO")), 2)
        Assert.True(_messaggi.Count = 0, String.Join(" | ", _messaggi))
    End Sub

    ''' <summary>One piece of the article sold at the till, the next steps (if any), then A091's sales
    ''' report as the user opens it (tiles X05 S02, Vendite, Esegui): the article's row.</summary>
    Private Function Vendite(ByVal codice As String, ByVal poi As Action(Of A010_Principale)) As DataRow
        Using timer As New Timer With {.Interval = 50}
            Dim principale = Avvia(timer)
            Try
                Digita(principale, " " & codice)
                Digita(principale, "TOT")
                ' poi runs after the sale is closed and before the report opens, so changes it
                ' makes come after the sale.
                If poi IsNot Nothing Then poi(principale)
                Clic(principale, "_pbp_X05") : Clic(principale, "_pbp_S02")
                Dim f = Application.OpenForms.OfType(Of A091_StampeStatistiche)().Single()
                Campo(Of RadioButton)(f, "_rbVendite").Checked = True
                Clic(f, "_bnEsegui")
                Using v = Campo(Of ReportViewer)(f, "frmViewer")
                    ' Single expects exactly one report row for the code; the Using disposes the
                    ' viewer after the row is taken.
                    Return Campo(Of MIVODORDataSet)(v, "_dsMivoDor").SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.Rows.Cast(Of DataRow)().Single(Function(r) CStr(r("CODICE PRODOTTO")) = codice)
                End Using
            Finally
                Chiudi(principale)
            End Try
        End Using
    End Function
End Class
