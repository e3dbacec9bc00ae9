Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>
''' The jobs beside the till, from the main window as A010_Principale joins them, behind the licence
''' gate (the setup of CassaTests): the touch keyboard A013 and its programming (A014, A015), touch
''' settings A082, free sale by department A017, variants B020/A046, menus and courses B026 with the
''' search X010, newsstand bundles A016 and list B011. The keys that open B020, A045 (A046) and A016
''' need modules of the licence (restaurant, bar, newsstand) that no key gives here: those forms are
''' opened as their callers open them. Modal dialogs are handed to the test by form type (_guida)
''' from a timer; ElriTor's message boxes are recorded and answered yes.
''' </summary>
Public Class TouchTests
    ''' <summary>
    ''' Each test gets a fresh instance under xUnit, so this starts empty. It collects the text of
    ''' every ElriTor message box, the type name of every modal dialog that had no guide and was
    ''' cancelled, and "tempo scaduto" when the time limit ends a guided test. The tests assert on
    ''' its contents and count.
    ''' </summary>
    Private ReadOnly _messaggi As New List(Of String)
    ''' <summary>
    ''' Guides are keyed by the form type's short Name, not its full name. A test sets the guide
    ''' before the action that opens the dialog. A guide may replace its own or another entry, even
    ''' from inside a running guide, because the lookup happens again each time a dialog appears.
    ''' </summary>
    Private ReadOnly _guida As New Dictionary(Of String, Action(Of Form))
    ''' <summary>
    ''' Dialogs already handed to a guide, newest first, so the time limit can close or release each
    ''' one that is still open.
    ''' </summary>
    Private ReadOnly _guidate As New List(Of Form)

    ''' <summary>
    ''' Runs on every tick of the test's timer. A modal dialog blocks the test's thread in its own
    ''' message loop, and timer ticks still arrive there, so this is how each dialog gets answered.
    ''' </summary>
    Private Sub Rispondi(ByVal sender As Object, ByVal e As EventArgs)
        ' The list is copied first because closing or cancelling a form changes
        ' Application.OpenForms while the loop runs.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Hidden and modeless forms are left alone. A dialog already tagged has its guide
            ' running, so it is skipped and its guide never starts twice. The tag test compares
            ' references, which matches the same literal that is assigned below.
            If Not f.Visible OrElse Not f.Modal OrElse f.Tag Is "guidato" Then Continue For
            If TypeOf f Is VisoreMessaggi Then
                _messaggi.Add(Campo(Of Label)(f, "_lblMessaggio").Text)
                ' Setting DialogResult on a modal form ends its ShowDialog with OK, which the
                ' summary calls answering yes.
                f.DialogResult = DialogResult.OK
            ElseIf _guida.ContainsKey(f.GetType().Name) Then
                ' The form is tagged before its guide is queued. The next tick, which can come
                ' while the guide is still clicking, then passes it over.
                f.Tag = "guidato"
                ' Inserting at the front keeps the newest dialog first. A nested dialog opened by
                ' a guide is therefore released before the dialog that opened it.
                _guidate.Insert(0, f)
                ' BeginInvoke queues the guide on the dialog's message loop instead of running it
                ' inside this tick. The guide's own clicks, nested dialogs and DoEvents calls then
                ' run with the dialog fully shown.
                f.BeginInvoke(_guida(f.GetType().Name), f)
            Else
                ' A modal dialog with no guide counts as an unexpected message: its type name is
                ' recorded and the dialog is cancelled, so the test goes on and its message
                ' asserts fail.
                _messaggi.Add(f.GetType().Name)
                f.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    ''' <summary>
    ''' A step that hangs ends the test before the licence timer ends the whole run: the guidance stops,
    ''' the guided dialogs still open are closed, and the modal loop of one disposed while it ran
    ''' (Mono's loop then waits for its window forever) is given a hidden window, which ends it.
    ''' </summary>
    Private Sub Scaduto(ByVal sender As Object, ByVal e As EventArgs)
        ' from now on every second, with the dialogs that open cancelled
        If _guida.Count > 0 Then _messaggi.Add("tempo scaduto")
        ' With no guides left, every later modal dialog takes the cancel branch of the answering
        ' tick. A hung chain of dialogs therefore unwinds instead of waiting for clicks that will
        ' never come.
        _guida.Clear()
        ' The first tick comes after the test's own limit. From then on the same timer repeats
        ' every second, so dialogs that open during the unwinding are also released.
        CType(sender, Timer).Interval = 1000
        ' Newest first, as the list is kept. Each guided dialog is closed, or its loop is ended if
        ' the form is already disposed.
        _guidate.ForEach(AddressOf Libera)
    End Sub

    ''' <summary>
    ''' Shared so it can be called from outside this class. It works on any form, whether or not a
    ''' guide ran on it.
    ''' </summary>
    Friend Shared Sub Libera(ByVal f As Form)
        ' A form that still exists just needs closing, which ends its modal loop in the normal
        ' way.
        If Not f.IsDisposed Then f.Close() : Return
        ' Reads the ApplicationContext that Form keeps in its private "context" field while its
        ' modal loop runs. The field name is specific to the runtime's Form implementation.
        Dim contesto = CType(GetType(Form).GetField("context", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), ApplicationContext)
        ' Nothing is done when no loop is attached or when the loop belongs to another form.
        If contesto Is Nothing OrElse contesto.MainForm IsNot f Then Return
        ' A new, never shown form stands in as the loop's main form.
        Dim nascosta As New Form
        ' Reading Handle forces the window to be created. The loop is then given a live window in
        ' place of the disposed one.
        nascosta.Handle.ToInt64()
        ' Swapping MainForm is what, per the summary, lets the stuck modal loop finish.
        contesto.MainForm = nascosta
    End Sub

    ''' <summary>
    ''' Exposes Banco's reflection field reader under the name the rest of this class uses, so the
    ''' guides read private controls the same way the other test classes do.
    ''' </summary>
    Friend Shared Function Campo(Of T)(ByVal o As Object, ByVal nome As String) As T
        Return Banco.Campo(Of T)(o, nome)
    End Function

    ''' <summary>
    ''' Calls Control's protected InvokeOnClick, which raises Click as a real click would, including
    ''' for controls whose click logic lives in their own OnClick.
    ''' </summary>
    Private Shared Sub Clic(ByVal c As Control)
        GetType(Control).GetMethod("InvokeOnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {c, EventArgs.Empty})
        ' DoEvents runs what the click posted, such as queued guides or BeginInvoke work, before
        ' the caller checks the outcome.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The named private field of a form or control is clicked. The lookup throws if the field is
    ''' missing or is not a Control.
    ''' </summary>
    Private Shared Sub Clic(ByVal o As Object, ByVal nome As String)
        Clic(Campo(Of Control)(o, nome))
    End Sub

    ''' <summary>A long press on a timed button: its timer has fired twice before the release.</summary>
    Private Shared Sub ClicLungo(ByVal c As Control)
        ' The timed buttons read this private byte on release to tell a long press from a short
        ' one. Setting it to 2 makes the next click take the long-press path without waiting for
        ' the button's timer.
        c.GetType().GetField("_triggerLongClick", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(c, CByte(2))
        Clic(c)
    End Sub

    ''' <summary>
    ''' Raises the protected OnKeyUp directly, so the control's key-up handler runs as if the key
    ''' had been released. DoEvents then lets its effects settle.
    ''' </summary>
    Private Shared Sub Tasto(ByVal t As Control, ByVal tasto As Keys)
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(t, {New KeyEventArgs(tasto)})
        Application.DoEvents()
    End Sub

    Private Shared Function Esegui(ByVal sql As String, ByVal ParamArray valori() As Object) As Object
        ' A new connection is opened for each statement, with the connection string the
        ' application uses for Retail. Using closes it even when the statement throws.
        Using cn As New SqlConnection(GestioneDB.getStringConnection(Values.Applicativo.Retail)), cmd As New SqlCommand(sql, cn)
            For i = 0 To valori.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(valori(i)), valori(i + 1))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Each call deletes and then reinserts, so reruns begin from the same row. The VAT rate of 10
    ''' is the value that the free-sale test reads back as "IVA 10%".
    ''' </summary>
    Private Shared Sub Articolo(ByVal codice As String, ByVal nome As String, ByVal prezzo As Decimal)
        Esegui("DELETE FROM ARTICOLI WHERE CODICE = @c", "@c", codice)
        Esegui("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, PREZZOVENDITA, ALIQUOTAIVA) VALUES (@c, @d, @p, 10)", "@c", codice, "@d", nome, "@p", prezzo)
    End Sub

    ''' <summary>Main's steps after the licence check, the operator's login, then the main window.</summary>
    Private Shared Sub Prepara()
        ' The search starts at the test assembly's folder and climbs until it finds a sibling
        ' 006_Retail directory. The tests then run against that project's built output and
        ' configuration.
        Dim dir As New DirectoryInfo(Path.GetDirectoryName(GetType(TouchTests).Assembly.Location))
        While Not Directory.Exists(Path.Combine(dir.FullName, "006_Retail"))
            dir = dir.Parent
        End While
        Dim run As String = Path.Combine(dir.FullName, "006_Retail", "src", "bin", "Debug")
        ' The current directory is switched to the application's build folder so that its relative
        ' file paths resolve as they do at startup.
        Environment.CurrentDirectory = run
        AppParameters.Initialize()
        ' The trailing backslash matters because the main root is derived from this path by
        ' walking up its parent folders.
        _VG_startupPath = run & "\"
        _VG_mainRoot = Directory.GetParent(Directory.GetParent(_VG_startupPath).Parent.FullName & "\").Parent.FullName & "\"
        ' Loads the global settings from the Configs file under the main root. The menu tests
        ' later rewrite this file and restore its bytes.
        InizializzaVariabiliGlobali(_VG_mainRoot & "Configs\Impostazioni.xml")
        ' The permissions are reset to an empty operator type before the login, so nothing left
        ' from a previous test carries over.
        _VG_UTENTE_permessi = GETEMPTY_tipologiaOperatore()
        ' The login must succeed, or the windows opened later would run without an operator.
        Assert.True(ACCESSOUTENTE_LOGIN("ADMIN", "1234"))
        ' Removes the open bill of this station, so each test starts with no bill lines. The
        ' assertions on CONTISCONTRINO count only lines made in the test.
        Esegui("DELETE FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)
    End Sub

    ''' <summary>
    ''' The caller owns the timer and disposes it. The handler must be attached and the timer
    ''' started before Show, because dialogs opened while the main window loads must already be
    ''' answered.
    ''' </summary>
    Private Function Avvia(ByVal timer As Timer) As A010_Principale
        AddHandler timer.Tick, AddressOf Rispondi
        timer.Start()
        Dim w As New A010_Principale()
        ' A modeless Show is used so the test keeps control. DoEvents lets the window's load run
        ' before the first click.
        w.Show()
        Application.DoEvents()
        Return w
    End Function

    ''' <summary>
    ''' The bill's lines are the DataTable kept privately by the A012 receipt control inside the
    ''' main window, read through two field lookups.
    ''' </summary>
    Private Function Righe(ByVal principale As A010_Principale) As DataTable
        Return Campo(Of DataTable)(Campo(Of A012_Scontrino)(principale, "A012_Scontrino1"), "_tbScontrino")
    End Function

    <Fact>
    Public Sub Touch_ProgrammaGruppoEPulsante_IlPulsanteVendeNelloScontrino()
        ' Every test calls this first, because it sets the working directory, the globals and the
        ' login that the main window needs.
        Prepara()
        Dim p = AppParameters.Postazione
        Articolo("TCH0000000000001", "CAFFE ESPRESSO", 1.1D)
        Articolo("TCH0000000000002", "CAPPUCCINO", 1.5D)
        Esegui("DELETE FROM TOUCH_PULSANTI WHERE CODPOSTAZIONE = @p", "@p", p)
        Esegui("DELETE FROM TOUCH_GRUPPI WHERE CODPOSTAZIONE = @p", "@p", p)
        Using timer As New Timer With {.Interval = 50}
            Dim principale = Avvia(timer)
            Try
                Dim touch = Campo(Of A013_Touch)(principale, "A013_Touch1")
                ' programming mode (T07), then a group with no name: A014 refuses it, then BAR
                Clic(principale, "_pbp_T07_Check")
                ' MODALITAFUNZIONAMENTO is True while the keyboard is being programmed. The test
                ' reads it to check that the T07 key toggles the mode.
                Assert.True(touch.MODALITAFUNZIONAMENTO)
                ' A single guide handles both attempts. The blank name is refused through a
                ' message box, which the timer records and answers, and then the dialog, still
                ' open, takes the name BAR.
                _guida("A014_Touch_GestioneGruppo") = Sub(f)
                                                          Campo(Of TextBox)(f, "_txtDescrizione").Text = " "
                                                          Clic(f, "_bnInserisce")
                                                          Campo(Of TextBox)(f, "_txtDescrizione").Text = "BAR"
                                                          Clic(f, "_bnInserisce")
                                                      End Sub
                Clic(touch, "_GRUPPO01")
                ' Exactly one message so far, the refusal, which shows that the second insert was
                ' accepted.
                Assert.Equal({"La descrizione del gruppo deve essere valorizzata"}, _messaggi)
                Assert.Equal("BAR", CStr(Esegui("SELECT DESCRIZIONE FROM TOUCH_GRUPPI WHERE CODPOSTAZIONE = @p AND NUMGRUPPO = 1", "@p", p)))
                ' a button at cell 2,1: A015's product picker finds the cappuccino, clicked with the mouse in the
                ' filtered list (button down and up through the grid, the focus leaving the search box as Mono moves it)
                Dim pannello = Campo(Of PanelTouch)(touch, "_CTRLTouch")
                ' The panel keeps the cell that was tapped in two private fields. Setting them to
                ' 2 and 1 makes the next click on the panel act on that cell, so the new button is
                ' saved with X = 2 and Y = 1.
                pannello.GetType().GetField("_PANEL_CASELLAX", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(pannello, 2)
                pannello.GetType().GetField("_PANEL_CASELLAY", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(pannello, 1)
                _guida("A015_Touch_GestionePulsante") = Sub(f)
                                                            ' The picker filters as text is typed. The focus is
                                                            ' put in the search box first so that the later
                                                            ' mouse press in the grid takes it away, as the
                                                            ' existing comment describes.
                                                            Dim ricerca = Campo(Of TextBox)(f, "_txtRicerca"), g = Campo(Of DataGridView)(f, "_dgvRicerca")
                                                            ricerca.Focus()
                                                            ricerca.Text = "CAPPU"
                                                            Application.DoEvents()
                                                            ' Column 1 of row 0 is the first filtered row. The
                                                            ' point is pushed 5 pixels inside the cell so the
                                                            ' press falls in that cell.
                                                            Dim cella = g.GetCellDisplayRectangle(1, 0, False)
                                                            Dim finestra = GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic)
                                                            For Each m In {&H201, &H202}
                                                                ' These are the standard WM_LBUTTONDOWN and
                                                                ' WM_LBUTTONUP messages. On the press, wParam 1
                                                                ' marks the left button as down, and lParam packs y
                                                                ' in the high word and x in the low word.
                                                                finestra.Invoke(g, {Message.Create(g.Handle, m, New IntPtr(If(m = &H201, 1, 0)), New IntPtr(((cella.Y + 5) << 16) Or (cella.X + 5)))})
                                                            Next
                                                            Application.DoEvents()
                                                            Clic(f, "_bnInserisce")
                                                        End Sub
                Clic(pannello)
                ' The saved button carries the article's code and the product's name as its
                ' caption, for group 1 at cell 2,1.
                Assert.Equal("TCH0000000000002 CAPPUCCINO", CStr(Esegui("SELECT CONCAT(CODICE, ' ', TESTO) FROM TOUCH_PULSANTI WHERE CODPOSTAZIONE = @p AND NUMGRUPPO = 1 AND X = 2 AND Y = 1", "@p", p)))
                ' the group moves to slot 3 (A014's move on an empty slot), then back to selling
                _guida("A014_Touch_GestioneGruppo") = Sub(f) Clic(f, "_bnSposta")
                Clic(touch, "_GRUPPO03")
                ' The button moved with its group: group 3 now holds the one button that group 1
                ' had.
                Assert.Equal(1L, CLng(Esegui("SELECT COUNT(*) FROM TOUCH_PULSANTI WHERE CODPOSTAZIONE = @p AND NUMGRUPPO = 3", "@p", p)))
                Clic(principale, "_pbp_T07_Check")
                Assert.False(touch.MODALITAFUNZIONAMENTO)
                ' a long press makes the group the default; a short one shows its buttons; the button sells
                ClicLungo(Campo(Of Control)(touch, "_GRUPPO03"))
                ' The long press saved group 3 as the station's default group.
                Assert.True(CBool(Esegui("SELECT PREDEFINITO FROM TOUCH_GRUPPI WHERE CODPOSTAZIONE = @p AND NUMGRUPPO = 3", "@p", p)))
                Clic(touch, "_GRUPPO03")
                ' Exactly one control in the panel, the one programmed button, so Controls(0) is
                ' that button.
                Assert.Equal(1, pannello.Controls.Count)
                Clic(pannello.Controls(0))
                ' Two taps sell the same article twice. The bill keeps it as one line of quantity
                ' 2, as the next asserts check.
                Clic(pannello.Controls(0))
                ' On failure, the recorded messages are shown as the assert's message.
                Assert.True(1 = Righe(principale).Rows.Count, String.Join(" | ", _messaggi))
                Assert.Equal("TCH0000000000002 2", CStr(Esegui("SELECT CONCAT(CODARTICOLO, ' ', CAST(QUANTITA AS SIGNED)) FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p", "@p", p)))
                ' programming again: the button's caption edited (A015), a long press renames the group,
                ' another deletes it with its buttons
                Clic(principale, "_pbp_T07_Check")
                _guida("A015_Touch_GestionePulsante") = Sub(f)
                                                            Campo(Of TextBox)(f, "_txtTesto").Text = "CAPPUCCIO"
                                                            Clic(f, "_bnInserisce")
                                                        End Sub
                ' In programming mode, a tap on the button opens A015 on it instead of selling.
                Clic(pannello.Controls(0))
                Assert.Equal("CAPPUCCIO", CStr(Esegui("SELECT TESTO FROM TOUCH_PULSANTI WHERE CODPOSTAZIONE = @p AND NUMGRUPPO = 3 AND X = 2 AND Y = 1", "@p", p)))
                _guida("A015_Touch_GestionePulsante") = Sub(f) Clic(f, "_bnElimina")
                Clic(pannello.Controls(0))
                ' Deleting the button leaves no buttons for this station.
                Assert.Equal(0L, CLng(Esegui("SELECT COUNT(*) FROM TOUCH_PULSANTI WHERE CODPOSTAZIONE = @p", "@p", p)))
                _guida("A014_Touch_GestioneGruppo") = Sub(f)
                                                          Campo(Of TextBox)(f, "_txtDescrizione").Text = "CAFFETTERIA"
                                                          Clic(f, "_bnInserisce")
                                                      End Sub
                ' A long press in programming mode opens A014 on the group, which here renames it.
                ClicLungo(Campo(Of Control)(touch, "_GRUPPO03"))
                Assert.Equal("CAFFETTERIA", CStr(Esegui("SELECT DESCRIZIONE FROM TOUCH_GRUPPI WHERE CODPOSTAZIONE = @p AND NUMGRUPPO = 3", "@p", p)))
                _guida("A014_Touch_GestioneGruppo") = Sub(f) Clic(f, "_bnElimina")
                ClicLungo(Campo(Of Control)(touch, "_GRUPPO03"))
                ' Both counts are summed into one number. Deleting the group took its buttons with
                ' it.
                Assert.Equal(0L, CLng(Esegui("SELECT (SELECT COUNT(*) FROM TOUCH_GRUPPI WHERE CODPOSTAZIONE = @p) + (SELECT COUNT(*) FROM TOUCH_PULSANTI WHERE CODPOSTAZIONE = @p)", "@p", p)))
                ' One message was the blank-name refusal checked above. The other three came from
                ' the later steps, which the test allows but does not check one by one.
                Assert.Equal(4, _messaggi.Count)
            Finally
                ' Disposing in Finally takes the main window down even when an assert fails, so
                ' the next test's window does not meet this one.
                principale.Dispose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub VenditaLibera_TastoProgrammatoConLaRicerca_VendeAlPrezzoDigitato()
        Prepara()
        Dim p = AppParameters.Postazione
        ' A price of 0 lets the free-sale key take the price typed on the keypad, as the last
        ' asserts show.
        Articolo("TCH0000000000003", "REPARTO ALIMENTARI", 0D)
        Articolo("TCH0000000000004", "REPARTO BEVANDE", 0D)
        Esegui("DELETE FROM PULSANTI_VENDITALIBERAREPARTI WHERE CODPOSTAZIONE = @p", "@p", p)
        ' Columns by position: station, company, key number 2, article. The key is only read back
        ' through its label.
        Esegui("INSERT INTO PULSANTI_VENDITALIBERAREPARTI VALUES (@p, @a, 2, 'TCH0000000000004')", "@p", p, "@a", AppParameters.Azienda)
        Using timer As New Timer With {.Interval = 50}
            Dim principale = Avvia(timer)
            Try
                Dim libera = Campo(Of A017_VenditaLibera)(principale, "A017_VenditaLibera1")
                ' The panel may start hidden, and T09 is the key that shows it.
                If Not libera.Visible Then Clic(principale, "_pbp_T09")
                Assert.True(libera.Visible)
                ' The label of key 2 shows the name of the article in the inserted row.
                Assert.Equal("REPARTO BEVANDE", Campo(Of Label)(libera, "_lblArt02").Text)
                ' programming mode: key 1 gets the article picked in the search (Z010)
                Clic(principale, "_pbp_T07_Check")
                ' The guide does not depend on the search's own query. It puts a one-row ARTICOLI
                ' table in the grid and sends a mouse-down at the centre of cell 0,0, so the
                ' picked article is always TCH0000000000003.
                _guida("Z010_RicercaGeneralizzata") =
                    Sub(ricerca)
                        Dim griglia = Campo(Of DataGrid)(ricerca, "_gridData")
                        Dim articoli As New DataTable("ARTICOLI")
                        articoli.Columns.Add("CODICE")
                        articoli.Columns.Add("DENOMINAZIONE")
                        articoli.Rows.Add("TCH0000000000003", "REPARTO ALIMENTARI")
                        griglia.DataSource = articoli
                        Dim cella As Drawing.Rectangle = griglia.GetCellBounds(0, 0)
                        ricerca.GetType().GetMethod("_gridData_MouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ricerca,
                            {griglia, New MouseEventArgs(MouseButtons.Left, 1, cella.X + cella.Width \ 2, cella.Y + cella.Height \ 2, 0)})
                        ' The search is closed here only if the pick left it open, so the key's
                        ' programming can finish either way.
                        If ricerca.Visible Then ricerca.Close()
                    End Sub
                Dim tasto1 = Campo(Of Control)(libera, "_pan01")
                Dim suTasto = GetType(Control).GetMethod("OnMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic)
                ' The key reacts on mouse-up. In programming mode, that opens the search that sets
                ' its article.
                suTasto.Invoke(tasto1, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                Application.DoEvents()
                Assert.Equal("TCH0000000000003", CStr(Esegui("SELECT CODARTICOLO FROM PULSANTI_VENDITALIBERAREPARTI WHERE CODPOSTAZIONE = @p AND NUMERO = 1", "@p", p)))
                Assert.Equal("REPARTO ALIMENTARI", Campo(Of Label)(libera, "_lblArt01").Text)
                ' The 10 comes from ALIQUOTAIVA in Articolo.
                Assert.Equal("IVA 10%", Campo(Of Label)(libera, "_lblIva01").Text)
                ' selling: 4 on the keypad, then key 1
                Clic(principale, "_pbp_T07_Check")
                ' The amount is entered first, and then the key sells its article at that amount.
                Clic(libera, "_bn4")
                suTasto.Invoke(tasto1, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                Application.DoEvents()
                Assert.True(1 = Righe(principale).Rows.Count, String.Join(" | ", _messaggi))
                ' PREZZOUNITARIO is 4, the typed amount, not the article's price of 0.
                Assert.Equal("TCH0000000000003 4", CStr(Esegui("SELECT CONCAT(CODARTICOLO, ' ', CAST(PREZZOUNITARIO AS DOUBLE)) FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p", "@p", p)))
                Assert.Empty(_messaggi)
            Finally
                principale.Dispose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ImpostazioniTouch_DuplicaEdEliminaLaTastieraDiUnaPostazione()
        Prepara()
        Esegui("DELETE FROM POSTAZIONI WHERE CODICE IN ('TCHA', 'TCHB')")
        ' Columns by position: station code and name.
        Esegui("INSERT INTO POSTAZIONI VALUES ('TCHA', 'TOUCH A'), ('TCHB', 'TOUCH B')")
        For Each t In {"TOUCH_PULSANTI", "TOUCH_GRUPPI"}
            Esegui("DELETE FROM " & t & " WHERE CODPOSTAZIONE IN ('TCHA', 'TCHB')")
        Next
        ' Station TCHA gets two groups, the first holding the one button inserted next. TCHB
        ' starts empty, so copying to it is allowed the first time.
        Esegui("INSERT INTO TOUCH_GRUPPI VALUES ('A', 'B', 'TCHA', 1, 'PIZZE', 1), ('A', 'B', 'TCHA', 2, 'BIBITE', 0)")
        Esegui("INSERT INTO TOUCH_PULSANTI (KCLI, KAZI, CODPOSTAZIONE, NUMGRUPPO, X, Y, CODICE, TESTO) VALUES ('A', 'B', 'TCHA', 1, 1, 1, 'X', 'MARGHERITA')")
        Using timer As New Timer With {.Interval = 50}
            Dim principale = Avvia(timer)
            Try
                principale.OPEN_ImpostazioniTouch()
                Dim f = Campo(Of Form)(principale, "_formImpostazioniTouch")
                ' The form's private station list gives, by position, the code behind each combo
                ' entry. The combo indexes below are found by code and assume the same order.
                Dim lista = Campo(Of Array)(f, "listaPostazioni").Cast(Of Object)().Select(Function(x) CStr(Campo(Of String)(x, "codice"))).ToList()
                Dim sorgente = Campo(Of ComboBox)(f, "_cmbSorgente"), destinazione = Campo(Of ComboBox)(f, "_cmbDestinazione")
                ' the same station both ways is refused; A to B copies; again, B is no longer empty
                sorgente.SelectedIndex = lista.IndexOf("TCHA")
                destinazione.SelectedIndex = lista.IndexOf("TCHA")
                Clic(f, "_bnDuplica")
                ' Only the refusal was recorded. The _DG lookups are compared as they are, without
                ' knowing their text.
                Assert.Equal({_DG("00350506")}, _messaggi)
                sorgente.SelectedIndex = lista.IndexOf("TCHA")
                destinazione.SelectedIndex = lista.IndexOf("TCHB")
                Clic(f, "_bnDuplica")
                ' Both groups and their one button reached TCHB.
                Assert.Equal("2 1", CStr(Esegui("SELECT CONCAT((SELECT COUNT(*) FROM TOUCH_GRUPPI WHERE CODPOSTAZIONE = 'TCHB'), ' ', (SELECT COUNT(*) FROM TOUCH_PULSANTI WHERE CODPOSTAZIONE = 'TCHB' AND TESTO = 'MARGHERITA'))")))
                sorgente.SelectedIndex = lista.IndexOf("TCHA")
                destinazione.SelectedIndex = lista.IndexOf("TCHB")
                Clic(f, "_bnDuplica")
                ' A second copy onto the now non-empty TCHB gives one message with two texts
                ' joined by a line break.
                Assert.Equal(_DG("00350508") & vbCrLf & _DG("00350509"), _messaggi.Last())
                Campo(Of ComboBox)(f, "_cmbDaEliminare").SelectedIndex = lista.IndexOf("TCHB")
                Clic(f, "_bnElimina")
                Assert.Equal(0L, CLng(Esegui("SELECT COUNT(*) FROM TOUCH_GRUPPI WHERE CODPOSTAZIONE = 'TCHB'")))
                ' Deleting TCHB's keyboard leaves the source station's two groups in place.
                Assert.Equal(2L, CLng(Esegui("SELECT COUNT(*) FROM TOUCH_GRUPPI WHERE CODPOSTAZIONE = 'TCHA'")))
                ' Three messages in the whole test. Only two were asserted by content.
                Assert.Equal(3, _messaggi.Count)
            Finally
                principale.Dispose()
            End Try
        End Using
    End Sub

    ''' <summary>X010 as the caller opens it: a filter with one match, confirmed with Enter.</summary>
    Private Shared Sub Cerca(ByVal ricerca As Form, ByVal filtro As String)
        ' Typing filters the search. DoEvents lets the filtering run before Enter confirms, which
        ' relies on the filter leaving the wanted row as the only match.
        Campo(Of TextBox)(ricerca, "_txtRicerca").Text = filtro
        Application.DoEvents()
        ' The Enter is raised directly on the search box, as a key press would arrive there.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Campo(Of TextBox)(ricerca, "_txtRicerca"), {New KeyEventArgs(Keys.Enter)})
    End Sub

    ''' <summary>X010's row of that name clicked with the mouse (the click confirms at once).</summary>
    Friend Shared Sub ClicRiga(ByVal ricerca As Form, ByVal nome As String)
        Dim griglia = Campo(Of DataGridView)(ricerca, "_dgvRicerca")
        ' First finds the row whose first visible cell reads exactly the given name, and throws if
        ' the search shows no such row.
        Dim riga = griglia.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).FormattedValue) = nome).Index
        Dim cella = griglia.GetCellDisplayRectangle(0, riga, False)
        ' The press 5 pixels inside the cell selects the row. The click that follows confirms it
        ' and closes the search.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(griglia, {New MouseEventArgs(MouseButtons.Left, 1, cella.X + 5, cella.Y + 5, 0)})
        Clic(griglia)
    End Sub

    <Fact>
    Public Sub Menu_PortateOrdinateEMenuComposto_LaRicercaRestituisceIlMenu()
        Prepara()
        ' These tables are emptied completely, not only the test's rows, because the expected
        ' course order and menu counts assume they hold nothing else.
        For Each t In {"MENU_COMPONENTI", "MENU", "PORTATE", "PORTATE_CONFIGURAZIONI"}
            Esegui("DELETE FROM " & t)
        Next
        Articolo("TCH0000000000011", "TAGLIATELLE TCH", 9D)
        ' The second timer is the test's time limit of 30 seconds. Its tick stops all guidance, so
        ' a hung dialog cannot stall the whole run.
        Using timer As New Timer With {.Interval = 50}, scade As New Timer With {.Interval = 30000}
            AddHandler scade.Tick, AddressOf Scaduto
            scade.Start()
            Dim principale = Avvia(timer)
            ' B026 writes its configuration mode into the settings file: the shipped one is put back
            Dim impostazioni = File.ReadAllBytes(_VG_fileConfigurazione)
            Dim giu As String = "", anteprima As String = ""
            Try
                _guida("B026_MenuAnagrafica") =
                    Sub(f)
                        ' courses: a blank name is refused, then two, the second moved up
                        Dim nome = Campo(Of TextBox)(f, "_txtDenominazione")
                        ' A click with the name still blank gives the one refusal message that the
                        ' test expects.
                        Clic(f, "_btnInserisciPortata")
                        For Each portata In {"PRIMI PIATTI", "ANTIPASTI"}
                            nome.Text = portata
                            Clic(f, "_btnInserisciPortata")
                        Next
                        ' Index 1 is ANTIPASTI, the second course added.
                        Campo(Of ListBox)(f, "_lsbPortate").SelectedIndex = 1
                        Clic(f, "_btnUP")
                        ' down and up again, the order read between
                        Clic(f, "_btnDOWN")
                        ' After up and then down, the order is back to insertion order. It is read
                        ' before the final move up.
                        giu = CStr(Esegui("SELECT GROUP_CONCAT(DENOMINAZIONE ORDER BY ORDINE SEPARATOR ' ') FROM PORTATE"))
                        Clic(f, "_btnUP")
                        ' a menu of 12 euro with one course whose row is clicked in the search
                        _guida("X010_RicercaGeneralizzata") = Sub(r) ClicRiga(r, "PRIMI PIATTI")
                        Clic(f, "_btnAggiungiPortataMenu")
                        Campo(Of TextBox)(f, "_txtMenu").Text = "MENU PRANZO"
                        ' The price is read from the label, so writing the label's text is what
                        ' sets it to 12.
                        Campo(Of Label)(f, "_lblPrezzo").Text = "12"
                        Clic(f, "_btnInserisciMenu")
                        Clic(f, "_btnChiudi")
                    End Sub
                ' A long press on X11 opens B026. The guide above then does all the work and
                ' closes it.
                ClicLungo(Campo(Of Control)(principale, "_pbp_X11"))
                Assert.Equal({"Inserire una DENOMINAZIONE valida per il fornitore"}, _messaggi)
                Assert.Equal("PRIMI PIATTI ANTIPASTI", giu)
                ' After the final move up, ANTIPASTI is first with ORDINE 1 and PRIMI PIATTI
                ' second with ORDINE 2.
                Assert.Equal("ANTIPASTI 1 PRIMI PIATTI 2", CStr(Esegui("SELECT GROUP_CONCAT(DENOMINAZIONE, ' ', ORDINE ORDER BY ORDINE SEPARATOR ' ') FROM PORTATE")))
                Dim menu = CStr(Esegui("SELECT ID FROM MENU WHERE DENOMINAZIONE = 'MENU PRANZO' AND PREZZOVENDITA = 12"))
                ' The menu has one component, PRIMI PIATTI with QTA 1.
                Assert.Equal("PRIMI PIATTI 1", CStr(Esegui("SELECT CONCAT(p.DENOMINAZIONE, ' ', c.QTA) FROM MENU_COMPONENTI c JOIN PORTATE p ON p.ID = c.IDPORTATA WHERE c.IDMENU = @m", "@m", menu)))
                ' the sale panel's menu search (X09) hands the chosen menu to the till: the menu's line at its
                ' price (the shipped menu article) and its course's article of every day
                Esegui("INSERT INTO PORTATE_CONFIGURAZIONI (ID, KAZI, MODE, NELGIORNO, IDPORTATA, CODARTICOLO, CREATEDON, LASTMODIFIED) SELECT 'TCHC1', @a, 0, 0, ID, 'TCH0000000000011', NOW(), NOW() FROM PORTATE WHERE DENOMINAZIONE = 'PRIMI PIATTI'", "@a", AppParameters.Azienda.ToUpper)
                _guida("X010_RicercaGeneralizzata") = Sub(r) Cerca(r, "PRANZO")
                Clic(principale, "_pbp_X09")
                ' The menu ID picked in the search is the one saved by B026.
                Assert.Equal(menu, Campo(Of String)(principale, "_IDMenuFromRicerca"))
                ' The menu's line carries the price of 12. The course's article is added at 0, not
                ' at its own price of 9.
                Assert.Equal("1MENU PRANZO 12|2TAGLIATELLE TCH 0", CStr(Esegui("SELECT GROUP_CONCAT(DESCRIZIONE, ' ', CAST(PREZZOUNITARIO AS DOUBLE) ORDER BY DESCRIZIONE SEPARATOR '|') FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)))
                ' the menu found by B026's own search is printed on the station's printer, then its price changed
                Dim spool = If(Environment.GetEnvironmentVariable("WINSTUB_SPOOL"), "/tmp/winspool")
                Dim stampante = Directory.CreateDirectory(Path.Combine(spool, "Test-" & Guid.NewGuid().ToString("N").Substring(0, 8)))
                ' Counts the PostScript files in every folder under the spool before printing. The
                ' print is proven by one more file afterwards, wherever it lands.
                Dim prima = Directory.GetFiles(spool, "*.ps", SearchOption.AllDirectories).Length
                _guida("B026_MenuAnagrafica") =
                    Sub(f)
                        _guida("X010_RicercaGeneralizzata") = Sub(r) Cerca(r, "PRANZO")
                        Clic(f, "_btnRicercaMenu")
                        ' Line breaks in the preview become spaces so the whole preview compares
                        ' as one line.
                        anteprima = Campo(Of TextBox)(f, "_txtMenu").Text & "|" & Campo(Of RichTextBox)(f, "_rtbAnteprima").Text.Replace(vbLf, " ").Trim
                        ' the print dialog (Mono's DialogForm), confirmed
                        _guida("DialogForm") = Sub(d) CType(d.AcceptButton, Button).PerformClick()
                        Clic(f, "_btnMenuStampa")
                        Campo(Of Label)(f, "_lblPrezzo").Text = "15"
                        ' Saving the menu again at 15 must update it in place.
                        Clic(f, "_btnInserisciMenu")
                        Clic(f, "_btnChiudi")
                    End Sub
                ClicLungo(Campo(Of Control)(principale, "_pbp_X11"))
                Assert.Equal("MENU PRANZO|MENU PRANZO PRIMI PIATTI TAGLIATELLE TCH", anteprima)
                Dim dopo = Directory.GetFiles(spool, "*.ps", SearchOption.AllDirectories).Length
                ' The folder is removed before the count is asserted, so a failing assert does not
                ' leave it behind.
                stampante.Delete(True)
                Assert.Equal(prima + 1, dopo)
                ' The menu now costs 15 and still has one component that is not deleted, so the
                ' second save did not duplicate the course.
                Assert.Equal("15 1", CStr(Esegui("SELECT CONCAT(CAST(m.PREZZOVENDITA AS SIGNED), ' ', COUNT(c.ID)) FROM MENU m JOIN MENU_COMPONENTI c ON c.IDMENU = m.ID AND c.ELIMINATO = 0 WHERE m.ID = @m GROUP BY m.ID", "@m", menu)))
                ' Only the refusal of the blank course name, from the first opening.
                Assert.True(1 = _messaggi.Count, String.Join(" | ", _messaggi))
            Finally
                principale.Dispose()
                ' Writes back the settings file that B026 changed.
                File.WriteAllBytes(_VG_fileConfigurazione, impostazioni)
            End Try
        End Using
    End Sub

    ''' <summary>B026 opened with the menus configured by weekday (the mode saved before): the weekday
    ''' option is the one set, and the saved mode is still by weekday.</summary>
    <Fact>
    Public Sub Menu_ModalitaPerGiornoSalvata_RestaAllApertura()
        Prepara()
        Using timer As New Timer With {.Interval = 50}, scade As New Timer With {.Interval = 30000}
            AddHandler scade.Tick, AddressOf Scaduto
            scade.Start()
            Dim principale = Avvia(timer)
            ' Both the settings file and the mode held in memory are saved, and both are restored
            ' below.
            Dim impostazioni = File.ReadAllBytes(_VG_fileConfigurazione), modo = _VG_MENU_ModalitaConfigurazione
            Dim giornaliero As Boolean
            Try
                ' The mode is set to 1, by weekday, through its setter before B026 opens, as a
                ' mode saved earlier would be.
                _VG_MENU_ModalitaConfigurazione_SET(1)
                _guida("B026_MenuAnagrafica") =
                    Sub(f)
                        ' Reads the option as B026 set it on opening. It is checked only after the
                        ' dialog is closed.
                        giornaliero = Campo(Of RadioButton)(f, "_rdbGiornaliero").Checked
                        Clic(f, "_btnChiudi")
                    End Sub
                ClicLungo(Campo(Of Control)(principale, "_pbp_X11"))
                Assert.True(giornaliero)
                ' Opening and closing B026 must not change the mode.
                Assert.Equal(1, CInt(_VG_MENU_ModalitaConfigurazione))
                Assert.True(_messaggi.Count = 0, String.Join(" | ", _messaggi))
            Finally
                principale.Dispose()
                File.WriteAllBytes(_VG_fileConfigurazione, impostazioni)
                ' The global is restored directly as well, since rewriting the file does not reset
                ' the value held in memory.
                _VG_MENU_ModalitaConfigurazione = modo
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Menu_ConfigurazionePortate_ArticoliSceltiNellaRicercaGrafica()
        Prepara()
        Dim p = AppParameters.Postazione
        Dim az = AppParameters.Azienda.ToUpper
        ' Configurations are deleted before the courses they refer to.
        Esegui("DELETE FROM PORTATE_CONFIGURAZIONI")
        Esegui("DELETE FROM PORTATE")
        Articolo("TCH0000000000009", "LASAGNE TCH", 8D)
        Articolo("TCH0000000000010", "RAVIOLI TCH", 7D)
        ' Two courses with ORDINE 1 and 2, so their list indexes in B026 are 0 and 1.
        Esegui("INSERT INTO PORTATE (ID, KAZI, DENOMINAZIONE, ORDINE, CREATEDON, LASTMODIFIED) VALUES ('TCHP1', @a, 'PRIMI TCH', 1, NOW(), NOW()), ('TCHP2', @a, 'SECONDI TCH', 2, NOW(), NOW())", "@a", az)
        ' the first course is named as a touch group of the station: X011 shows that group's buttons
        Esegui("DELETE FROM TOUCH_PULSANTI WHERE CODPOSTAZIONE = @p", "@p", p)
        Esegui("DELETE FROM TOUCH_GRUPPI WHERE CODPOSTAZIONE = @p", "@p", p)
        ' Group 4 of this station has the same name as the first course, PRIMI TCH. That match is
        ' what makes X011 show the group's tiles.
        Esegui("INSERT INTO TOUCH_GRUPPI VALUES (@k, @a, @p, 4, 'PRIMI TCH', 0)", "@k", AppParameters.Radice.ToUpper, "@a", az, "@p", p)
        Esegui("INSERT INTO TOUCH_PULSANTI (KCLI, KAZI, CODPOSTAZIONE, NUMGRUPPO, X, Y, CODICE, TESTO) VALUES (@k, @a, @p, 4, 1, 1, 'TCH0000000000009', 'LASAGNE')", "@k", AppParameters.Radice.ToUpper, "@a", az, "@p", p)
        Using timer As New Timer With {.Interval = 50}, scade As New Timer With {.Interval = 30000}
            ' a dialog that hangs ends its message loops before the licence timer ends the whole run
            AddHandler scade.Tick, AddressOf Scaduto
            scade.Start()
            Dim principale = Avvia(timer)
            Dim impostazioni = File.ReadAllBytes(_VG_fileConfigurazione)
            Dim elenco As String = ""
            Try
                _guida("B026_MenuAnagrafica") =
                    Sub(f)
                        ' the second course renamed
                        Campo(Of ListBox)(f, "_lsbPortate").SelectedIndex = 1
                        Campo(Of TextBox)(f, "_txtDenominazione").Text = "SECONDI PIATTI TCH"
                        Clic(f, "_btnInserisciPortata")
                        Clic(f, "_btnConfigurazionePortate")
                        Campo(Of RadioButton)(f, "_rdbStatico").Checked = True
                        Dim portate = Campo(Of ListBox)(f, "_lsbPortate2")
                        ' the course's touch group: its article's tile tapped; picked twice, it stays once
                        _guida("X011_RicercaGeneralizzataGrafica") = Sub(r) Clic(CType(Campo(Of Array)(r, "_MatPic").GetValue(0), Control))
                        ' Picking the same article twice checks that its configuration row is not
                        ' doubled. The final query finds one row for TCHP1.
                        For i = 1 To 2
                            portate.SelectedIndex = 0
                            Clic(f, "_btnAggiungiArticolo")
                        Next
                        ' a course with no touch group: every article, each found by its name and confirmed with Enter; the first removed
                        portate.SelectedIndex = 1
                        For Each nome In {"LASAGNE TCH", "RAVIOLI TCH"}
                            _guida("X011_RicercaGeneralizzataGrafica") = Sub(r) Cerca(r, nome)
                            Clic(f, "_btnAggiungiArticolo")
                        Next
                        Dim articoli = Campo(Of ListBox)(f, "_lsbArticoli")
                        articoli.SelectedIndex = articoli.Items.IndexOf("LASAGNE TCH")
                        ' Removing an article marks its row with ELIMINATO = 1 instead of deleting
                        ' it, as the final query shows for TCHP2 and LASAGNE.
                        Clic(f, "_btnEliminaArticolo")
                        elenco = String.Join(",", Campo(Of ListBox)(f, "_lsbArticoli").Items.Cast(Of String)())
                        Clic(f, "_btnChiudi")
                    End Sub
                ClicLungo(Campo(Of Control)(principale, "_pbp_X11"))
                Assert.Equal("RAVIOLI TCH", elenco)
                Assert.Equal("SECONDI PIATTI TCH", CStr(Esegui("SELECT DENOMINAZIONE FROM PORTATE WHERE ID = 'TCHP2'")))
                ' Only the rows with MODE = 0 are compared. They include the removed LASAGNE of
                ' the second course, kept with ELIMINATO 1.
                Assert.Equal("TCHP1 TCH0000000000009 0|TCHP2 TCH0000000000009 1|TCHP2 TCH0000000000010 0", CStr(Esegui("SELECT GROUP_CONCAT(IDPORTATA, ' ', CODARTICOLO, ' ', ELIMINATO ORDER BY IDPORTATA, CODARTICOLO SEPARATOR '|') FROM PORTATE_CONFIGURAZIONI WHERE MODE = 0")))
                ' a fixed menu of the two courses, chosen by X11's search: the configured articles on the bill at their price
                Esegui("DELETE FROM MENU_COMPONENTI WHERE IDMENU = 'TCHM1'")
                Esegui("DELETE FROM MENU WHERE ID = 'TCHM1'")
                Esegui("INSERT INTO MENU (ID, KAZI, DENOMINAZIONE, PREZZOVENDITA, FROMDATE, TODATE, CREATEDON, LASTMODIFIED) VALUES ('TCHM1', @a, 'MENU FISSO TCH', 15, NOW(), NOW(), NOW(), NOW())", "@a", az)
                ' The component quantities 1 and 2 become the bill line quantities, as checked
                ' below.
                Esegui("INSERT INTO MENU_COMPONENTI (ID, KAZI, IDMENU, QTA, IDPORTATA, CREATEDON, LASTMODIFIED) VALUES ('TCHM1', @a, 'TCHM1', 1, 'TCHP1', NOW(), NOW()), ('TCHM2', @a, 'TCHM1', 2, 'TCHP2', NOW(), NOW())", "@a", az)
                _guida("X010_RicercaGeneralizzata") = Sub(r) Cerca(r, "FISSO TCH")
                Dim x11 = Campo(Of Control)(principale, "_pbp_X11")
                ' A mouse-down followed by a click is a short press. Here it opens the menu search
                ' X010 instead of B026, which the long press opens.
                GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(x11, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                Clic(x11)
                ' Each course's configured article goes on the bill with the component's quantity
                ' and the article's own price: LASAGNE 1 at 8, RAVIOLI 2 at 7.
                Assert.Equal("1LASAGNE TCH 1 8|2RAVIOLI TCH 2 7", CStr(Esegui("SELECT GROUP_CONCAT(DESCRIZIONE, ' ', CAST(QUANTITA AS SIGNED), ' ', CAST(PREZZOUNITARIO AS DOUBLE) ORDER BY DESCRIZIONE SEPARATOR '|') FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p", "@p", p)))
                Assert.True(_messaggi.Count = 0, String.Join(" | ", _messaggi))
            Finally
                principale.Dispose()
                File.WriteAllBytes(_VG_fileConfigurazione, impostazioni)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Varianti_PiuUnaVarianteEUnaNuova_RigaDelloScontrinoConDescrizioneEPrezzo()
        Prepara()
        Dim p = AppParameters.Postazione
        Articolo("TCH0000000000005", "CAFFE", 1D)
        Esegui("DELETE FROM VARIANTI_ARTICOLI WHERE CODARTICOLO = 'TCH0000000000005'")
        Esegui("DELETE FROM VARIANTI WHERE CODVARIANTE IN ('VARTCH0000000001', 'VARTCH0000000002') OR DENOMINAZIONE = 'TIEPIDO'")
        ' CON PANNA has a positive price of 0.5. DECAFFEINATO has 0.2 positive and 0.1 negative.
        Esegui("INSERT INTO VARIANTI (CODVARIANTE, DENOMINAZIONE, PREZZOPOSITIVO, PREZZONEGATIVO) VALUES ('VARTCH0000000001', 'CON PANNA', 0.5, 0), ('VARTCH0000000002', 'DECAFFEINATO', 0.2, 0.1)")
        Esegui("INSERT INTO VARIANTI_ARTICOLI (CODARTICOLO, CODVARIANTE) VALUES ('TCH0000000000005', 'VARTCH0000000001'), ('TCH0000000000005', 'VARTCH0000000002')")
        Using timer As New Timer With {.Interval = 50}
            Dim principale = Avvia(timer)
            Try
                Dim cassa = Campo(Of A012_Scontrino)(principale, "A012_Scontrino1")
                Dim codice = Campo(Of TextBox)(cassa, "_txtCodArticolo")
                codice.Text = " TCH0000000000005"
                ' Enter in the code box puts the article on the bill. B020 then changes that one
                ' bill line.
                GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(codice, {New KeyPressEventArgs(ChrW(Keys.Enter))})
                Application.DoEvents()
                ' B020 as the till's variants key opens it (that key needs the restaurant module of the licence)
                _guida("B020_SelezioneVariante") =
                    Sub(f)
                        Dim griglia = Campo(Of DataGridView)(f, "_dgvVarianti")
                        ' Codes in the grid may be padded, so the cell is trimmed before the
                        ' compare.
                        Dim n = griglia.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("Column5").Value).Trim = "VARTCH0000000001").Index
                        ' CON PANNA with the green "+" of the column CON, a tap with the mouse
                        Dim piu = griglia.GetCellDisplayRectangle(griglia.Columns("Column2").Index, n, False)
                        For Each m In {&H201, &H202}
                            ' The press goes to the centre of the cell, with y in the high word
                            ' and x in the low word of lParam.
                            GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(griglia, {Message.Create(griglia.Handle, m, New IntPtr(If(m = &H201, 1, 0)), New IntPtr(((piu.Y + piu.Height \ 2) << 16) Or (piu.X + piu.Width \ 2)))})
                        Next
                        ' DECAFFEINATO with "-" (column 0): its negative price change
                        n = griglia.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("Column5").Value).Trim = "VARTCH0000000002").Index
                        ' Calls the grid's content-click handler directly for column 0 of
                        ' DECAFFEINATO's row, as a tap on its "-" would.
                        f.GetType().GetMethod("_dgvVarianti_CellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {griglia, New DataGridViewCellEventArgs(0, n)})
                        Campo(Of TextBox)(f, "_txtInsertOnFly").Text = "TIEPIDO"
                        ' Return in this box creates a new variant with no prices and adds it to
                        ' the line.
                        Tasto(Campo(Of TextBox)(f, "_txtInsertOnFly"), Keys.Return)
                        ' Annulla closes the dialog, and the changes already made stay on the
                        ' line.
                        Clic(f, "_bnAnnulla")
                    End Sub
                ' The arguments are the ones the till's key passes: the article's code and name.
                Using varianti As New B020_SelezioneVariante(cassa, Nothing, 0, 0, "TCH0000000000005", "CAFFE")
                    varianti.ShowDialog(cassa)
                End Using
                ' The new variant's code is generated, so it is read back by name and by its link
                ' to the article.
                Dim nuova = CStr(Esegui("SELECT v.CODVARIANTE FROM VARIANTI v JOIN VARIANTI_ARTICOLI va ON va.CODVARIANTE = v.CODVARIANTE WHERE v.DENOMINAZIONE = 'TIEPIDO' AND va.CODARTICOLO = 'TCH0000000000005'"))
                Dim riga = CStr(Esegui("SELECT CONCAT(DESCRIZIONE, '|', CAST(PREZZOUNITARIO AS DOUBLE)) FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p", "@p", p))
                ' Each variant is appended to the description, and the new code is padded to 16.
                ' The price works out as 1 + 0.5 (CON PANNA) - 0.1 (DECAFFEINATO's negative price)
                ' + 0 (TIEPIDO) = 1.4.
                Assert.Equal("CAFFE§VARTCH0000000001+100050§VARTCH0000000002-100010§" & nuova.PadRight(16) & "+100000|1.4", riga)
                Assert.Empty(_messaggi)
            Finally
                principale.Dispose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CopiaVarianti_AllArticoloSegnatoDellaCategoria_EAlleBevandeDiUnGruppoTouch()
        Prepara()
        Articolo("TCH0000000000006", "TE CALDO", 1.2D)
        Articolo("TCH0000000000007", "CAMOMILLA", 1.2D)
        Articolo("TCH0000000000008", "ORZO", 1.2D)
        Esegui("DELETE FROM VARIANTI_ARTICOLI WHERE CODARTICOLO IN ('TCH0000000000006', 'TCH0000000000007', 'TCH0000000000008')")
        Esegui("DELETE FROM VARIANTI WHERE CODVARIANTE = 'VARTCH0000000003'")
        Esegui("INSERT INTO VARIANTI (CODVARIANTE, DENOMINAZIONE) VALUES ('VARTCH0000000003', 'CON LIMONE')")
        ' At first only TE CALDO has the variant, and it is the source article of the copy.
        Esegui("INSERT INTO VARIANTI_ARTICOLI (CODARTICOLO, CODVARIANTE) VALUES ('TCH0000000000006', 'VARTCH0000000003')")
        Esegui("DELETE FROM CATEGORIE WHERE CODICE = 'TCHCAT0000000001'")
        Esegui("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE) VALUES ('TCHCAT0000000001', 'TISANE TCH')")
        ' CAMOMILLA and ORZO share the category, so the category view lists both.
        Esegui("UPDATE ARTICOLI SET CODCATEGORIA = 'TCHCAT0000000001' WHERE CODICE IN ('TCH0000000000007', 'TCH0000000000008')")
        Esegui("DELETE FROM TOUCH_PULSANTI WHERE CODPOSTAZIONE = 'TCHC'")
        Esegui("DELETE FROM TOUCH_GRUPPI WHERE CODPOSTAZIONE = 'TCHC'")
        ' Two groups on station TCHC: CAMOMILLA in INFUSI TCH and ORZO in ALTRO TCH. Picking
        ' INFUSI should list only CAMOMILLA.
        Esegui("INSERT INTO TOUCH_GRUPPI VALUES ('A', 'B', 'TCHC', 1, 'INFUSI TCH', 0), ('A', 'B', 'TCHC', 2, 'ALTRO TCH', 0)")
        Esegui("INSERT INTO TOUCH_PULSANTI (KCLI, KAZI, CODPOSTAZIONE, NUMGRUPPO, X, Y, CODICE, TESTO) VALUES ('A', 'B', 'TCHC', 1, 1, 1, 'TCH0000000000007', 'CAMOMILLA'), ('A', 'B', 'TCHC', 2, 1, 1, 'TCH0000000000008', 'ORZO')")
        Using timer As New Timer With {.Interval = 50}
            Dim principale = Avvia(timer)
            ' as A045 (variants' master data, behind the licence's bar/restaurant modules) opens it for its article
            Dim copia As New A046_CopiaVarianti(principale, Nothing, 0, 0, "TCH0000000000006")
            Try
                copia.Show()
                ' by category: the list opened, the category picked; its articles listed by name, ORZO marked with a click
                Dim categorie = Campo(Of ComboBox)(copia, "_cmb_categorie")
                ' The combo is filled by its DropDown handler, so that handler is called before
                ' the category is selected.
                copia.GetType().GetMethod("_cmbCategorie_DropDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(copia, {categorie, EventArgs.Empty})
                categorie.SelectedItem = "TISANE TCH"
                Dim griglia = Campo(Of DataGridView)(copia, "_dgv_lista")
                Assert.Equal("CAMOMILLA ORZO", String.Join(" ", griglia.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("NOME").Value))))
                ' Column 1 of row 1 is ORZO, the second name listed.
                Dim orzo = griglia.GetCellDisplayRectangle(1, 1, False)
                GetType(Control).GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(griglia, {New MouseEventArgs(MouseButtons.Left, 1, orzo.X + 2, orzo.Y + 2, 0)})
                Clic(copia, "_bnAssocia")
                ' Only the marked ORZO received the variant, not CAMOMILLA.
                Assert.Equal("TCH0000000000006 TCH0000000000008", CStr(Esegui("SELECT GROUP_CONCAT(CODARTICOLO ORDER BY CODARTICOLO SEPARATOR ' ') FROM VARIANTI_ARTICOLI WHERE CODVARIANTE = 'VARTCH0000000003'")))
                ' the group list opened with a click of the mouse on the combo's arrow, the group's row clicked in it
                ' (button down and up through each control's own message handling)
                Dim gruppi = Campo(Of ComboBox)(copia, "_cmb_GruppoTouch")
                Dim finestra = GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic)
                For Each m In {&H201, &H202}
                    ' The press lands 5 pixels from the combo's right edge at half its height,
                    ' where the drop-down arrow is.
                    finestra.Invoke(gruppi, {Message.Create(gruppi.Handle, m, New IntPtr(If(m = &H201, 1, 0)), New IntPtr(((gruppi.Height \ 2) << 16) Or (gruppi.Width - 5)))})
                Next
                Application.DoEvents()
                ' Reads the combo's private popup list control, so the click can be sent to the
                ' open list itself.
                Dim lista = CType(GetType(ComboBox).GetField("listbox_ctrl", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(gruppi), Control)
                ' The row's top is the item's index times ItemHeight. Adding 2 puts the press
                ' inside that row.
                Dim y = gruppi.ItemHeight * gruppi.Items.IndexOf("INFUSI TCH") + 2
                For Each m In {&H201, &H202}
                    finestra.Invoke(lista, {Message.Create(lista.Handle, m, New IntPtr(If(m = &H201, 1, 0)), New IntPtr((y << 16) Or 5))})
                Next
                Application.DoEvents()
                Assert.Equal("INFUSI TCH", gruppi.Text)
                ' Choosing the group lists only the articles of its buttons: CAMOMILLA.
                Assert.Equal(1, Campo(Of DataGridView)(copia, "_dgv_lista").Rows.Count)
                Clic(copia, "_bnAssocia")
                ' The second copy adds CAMOMILLA, so all three articles now have the variant.
                Assert.Equal("TCH0000000000006 TCH0000000000007 TCH0000000000008", CStr(Esegui("SELECT GROUP_CONCAT(CODARTICOLO ORDER BY CODARTICOLO SEPARATOR ' ') FROM VARIANTI_ARTICOLI WHERE CODVARIANTE = 'VARTCH0000000003'")))
                Assert.Empty(_messaggi)
            Finally
                ' The copy form was created here, so it is disposed here, before the main window
                ' that owns it.
                copia.Dispose()
                principale.Dispose()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Sets up a newspaper title: an article at 1.5, the link from the network code to the article,
    ''' the title row, and one barcode with its issue code. Deleting by code or by barcode clears
    ''' leftovers of earlier runs.
    ''' </summary>
    Private Shared Sub Testata(ByVal codice As String, ByVal inforete As String, ByVal titolo As String, ByVal barcode As String, ByVal uscita As String)
        Articolo(codice, titolo, 1.5D)
        Esegui("DELETE FROM ANAARTICOLI_RALRETOR WHERE CODINFORETE = @i", "@i", inforete)
        Esegui("DELETE FROM TESTATE WHERE CODICEINFORETE = @i", "@i", inforete)
        Esegui("DELETE FROM BARCODESTESTATE WHERE CODINFORETE = @i OR BARCODE = @b", "@i", inforete, "@b", barcode)
        Esegui("INSERT INTO ANAARTICOLI_RALRETOR (CODINFORETE, CODARTICOLO) VALUES (@i, @c)", "@i", inforete, "@c", codice)
        Esegui("INSERT INTO TESTATE VALUES (@i, @t, 'QUOTIDIANO')", "@i", inforete, "@t", titolo)
        Esegui("INSERT INTO BARCODESTESTATE (BARCODE, BARCODEUSCITA, CODINFORETE, DATAPUBBLICAZIONE, PREZZO) VALUES (@b, @u, @i, '20261215', 1.5)", "@b", barcode, "@u", uscita, "@i", inforete)
    End Sub

    <Fact>
    Public Sub Edicola_BundleDiDueTestate_ELaListaDelBarcodeAggiornaLUscita()
        Prepara()
        Testata("TCHE000000000001", "TCHINF000001", "CORRIERE TCH", "9771234500001", "51215")
        Testata("TCHE000000000002", "TCHINF000002", "GAZZETTA TCH", "9771234500002", "51215")
        Using timer As New Timer With {.Interval = 50}
            Dim principale = Avvia(timer)
            Try
                ' the bundle panel as T05 shows it (with the licence's newsstand module); touch buttons add to it
                Dim bundle = Campo(Of A016_EdicolaBoundleTouch)(principale, "A016_EdicolaBoundleTouch1")
                bundle.Visible = True
                ' Before anything is added there is no bundle code.
                Assert.Equal("", bundle.CodiceBoundle)
                ' The first title is added twice. The bundle keeps two distinct articles, as the
                ' query on ANAARTICOLI_BOUNDED shows.
                For Each edicola In {"TCHE000000000001", "TCHE000000000002", "TCHE000000000001"}
                    bundle.Add(edicola)
                Next
                Dim codice = bundle.CodiceBoundle
                ' Adding articles creates one bundle that is not deleted.
                Assert.Equal(1L, CLng(Esegui("SELECT COUNT(*) FROM BOUNDED WHERE CODICE = @c AND ELIMINATO = 0", "@c", codice)))
                Assert.Equal("TCHE000000000001 TCHE000000000002", CStr(Esegui("SELECT GROUP_CONCAT(CODARTICOLO ORDER BY CODARTICOLO SEPARATOR ' ') FROM ANAARTICOLI_BOUNDED WHERE CODBOUNDED = @c", "@c", codice)))
                ' a tap on a row takes it out, a tap on the row come in its place takes that out too (the mouse through the
                ' window under the finger: the grid, or what covers it)
                Dim griglia = Campo(Of DataGrid)(bundle, "_mainGrid")
                ' A point 5 pixels inside the first cell of row 1, in grid coordinates.
                Dim cella = griglia.GetCellBounds(0, 1).Location + New Drawing.Size(5, 5)
                For Each resta In {1L, 0L}
                    ' If a visible child, such as an editing control, covers the point, the
                    ' message goes to that child. The point is converted through screen
                    ' coordinates into the child's client coordinates.
                    Dim sotto = If(griglia.GetChildAtPoint(cella, GetChildAtPointSkip.Invisible), griglia), p = sotto.PointToClient(griglia.PointToScreen(cella))
                    For Each m In {&H201, &H202}
                        GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(sotto, {Message.Create(sotto.Handle, m, New IntPtr(If(m = &H201, 1, 0)), New IntPtr((p.Y << 16) Or p.X))})
                    Next
                    Application.DoEvents()
                    ' The first tap leaves 1 article in the bundle. The row that moves up into the
                    ' same place is then tapped and leaves 0.
                    Assert.Equal(resta, CLng(Esegui("SELECT COUNT(*) FROM ANAARTICOLI_BOUNDED WHERE CODBOUNDED = @c", "@c", codice)))
                Next
                ' B011 as the till opens it for a barcode with its issue code: the issue picked takes the code read
                _guida("B011_ListaArticoliEdicola") =
                    Sub(f)
                        Dim g = Campo(Of DataGrid)(f, "_gridData")
                        ' Row 1 of B011's grid is the issue that the test expects to be picked.
                        Dim c = g.GetCellBounds(0, 1)
                        GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, {New MouseEventArgs(MouseButtons.Left, 1, c.X + 2, c.Y + 2, 0)})
                    End Sub
                ' The code read is the first title's barcode, 9771234500001, followed by the new
                ' issue code 51216. The stored issue was 51215.
                Dim lista As New B011_ListaArticoliEdicola(Nothing, Nothing, 0, 0, "977123450000151216", "01")
                lista.ShowDialog(principale)
                Assert.Equal("TCHE000000000001", lista.CodiceArticolo.Trim)
                ' Picking the issue stored the issue code that was read as the title's current
                ' issue.
                Assert.Equal("51216", CStr(Esegui("SELECT BARCODEUSCITA FROM BARCODESTESTATE WHERE CODINFORETE = 'TCHINF000001'")))
                Assert.Single(_messaggi)
            Finally
                principale.Dispose()
            End Try
        End Using
    End Sub
End Class
