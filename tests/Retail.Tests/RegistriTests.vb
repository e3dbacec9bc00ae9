Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms
Imports ElriTor
Imports Retail
Imports Xunit

''' <summary>
''' Registry screens A040-A090 of the panels PERSONE, ANAGRAFICHESECONDARIE, EDICOLA, SETTAGGI and
''' STAMPE, set up as Main sets up after the licence check and opened as A010_Principale's tiles
''' open them. Records are loaded into a form as the search (Z010) hands them back: the setter of
''' the form's property, with the row read from the database. A timer answers the message boxes
''' (OK / yes) and keeps their texts.
''' </summary>
Public Class RegistriTests
    Implements IDisposable

    Friend ReadOnly _messaggi As New List(Of String)
    ''' <summary>What each report shown modally by NuovaReportViewer held, before the timer closed it.</summary>
    Friend ReadOnly _stampe As New List(Of String)
    Private ReadOnly _timer As New Timer With {.Interval = 50}

    Public Sub New()
        AnagraficheTests.PreparaAmbiente()
        AddHandler _timer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If f.Visible AndAlso f.Modal AndAlso TypeOf f Is VisoreMessaggi Then
                                            _messaggi.Add(CType(Campo(f, "_lblMessaggio"), Label).Text)
                                            f.DialogResult = DialogResult.OK
                                        ElseIf f.Visible AndAlso f.Modal AndAlso TypeOf f Is NuovaReportViewer Then
                                            _stampe.Add(Stampa(f, "_reportDocument"))
                                            f.DialogResult = DialogResult.Cancel
                                        ElseIf f.Visible AndAlso f.Modal AndAlso f.GetType().Name = "MessageBoxForm" Then
                                            ' the framework's MessageBox (A045): its text, then Yes or OK
                                            _messaggi.Add(CStr(Campo(f, "msgbox_text")))
                                            Dim bottoni = CType(Campo(f, "msgbox_buttons"), MessageBoxButtons)
                                            f.DialogResult = If(bottoni = MessageBoxButtons.YesNo OrElse bottoni = MessageBoxButtons.YesNoCancel, DialogResult.Yes, DialogResult.OK)
                                        End If
                                    Next
                                End Sub
        _timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub

    Friend Shared Function Campo(ByVal o As Object, ByVal nome As String) As Object
        Dim t As Type = o.GetType()
        While t IsNot Nothing
            Dim f = t.GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase)
            If f IsNot Nothing Then Return f.GetValue(o)
            Dim p = t.GetProperty(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase)
            If p IsNot Nothing AndAlso p.CanRead Then Return p.GetValue(o)
            t = t.BaseType
        End While
        Throw New MissingFieldException(o.GetType().Name, nome)
    End Function

    Friend Shared Sub Scrivi(ByVal f As Form, ByVal ParamArray coppie() As String)
        For i As Integer = 0 To coppie.Length - 1 Step 2
            CType(Campo(f, coppie(i)), Control).Text = coppie(i + 1)
        Next
    End Sub

    ''' <summary>A left click of the mouse at a point of a control: button down and up through the control's own message handling, as Mono hands them on.</summary>
    Friend Shared Sub ClicDelMouse(ByVal c As Control, ByVal x As Integer, ByVal y As Integer)
        Dim finestra = GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic)
        finestra.Invoke(c, {Message.Create(c.Handle, &H201, New IntPtr(1), New IntPtr((y << 16) Or x))})
        finestra.Invoke(c, {Message.Create(c.Handle, &H202, IntPtr.Zero, New IntPtr((y << 16) Or x))})
        Application.DoEvents()
    End Sub

    ''' <summary>A choice from a drop-down list, opened as the user opens it (it loads its items then).</summary>
    Friend Shared Sub Scegli(ByVal f As Form, ByVal combo As String, ByVal testo As String)
        Dim c = CType(Campo(f, combo), ComboBox)
        c.Focus()
        GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
        c.SelectedIndex = Enumerable.Range(0, c.Items.Count).First(Function(i) c.GetItemText(c.Items(i)) = testo)
    End Sub

    ''' <summary>What the report engine's stand-in exports of the report a viewer holds (its text lines).</summary>
    Friend Shared Function Stampa(ByVal viewer As Form, Optional ByVal documentoNelCampo As String = "_report") As String
        Dim documento = Campo(viewer, documentoNelCampo)
        Return String.Join(vbLf, CType(documento.GetType().GetMethod("RenderLines", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(documento, Nothing), IEnumerable(Of String)))
    End Function

    ''' <summary>Text typed into a box, key by key as far as the form listens (KeyUp).</summary>
    Friend Shared Sub Digita(ByVal f As Form, ByVal casella As String, ByVal testo As String)
        Dim t = CType(Campo(f, casella), TextBox)
        t.Text = testo
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(t, {New KeyEventArgs(Keys.A)})
    End Sub

    ''' <summary>A click on a button, on the tab page the user brings forward first.</summary>
    Friend Shared Sub Clic(ByVal f As Control, ByVal bottone As String)
        Dim b = CType(Campo(f, bottone), Button)
        Dim c As Control = b
        While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        End While
        b.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The screen as the user opens it: logged in (SP_LOGIN_UTENTE) with the bar and newsstand
    ''' modules on, the main window's tiles clicked in turn (the menu, the panel, the screen's tile).
    ''' The steps run on the screen from the message loop (its own one when it is modal); then it is
    ''' closed. What the steps throw is thrown again here.
    ''' </summary>
    Friend Shared Sub DallaPiastrella(Of T As Form)(ByVal piastrelle As String, ByVal passi As Action(Of T))
        DallaPiastrella(piastrelle, GetType(T), Sub(f) passi(CType(f, T)))
    End Sub

    Friend Shared Sub DallaPiastrella(ByVal piastrelle As String, ByVal schermata As Type, ByVal passi As Action(Of Form))
        Dim moduli = GetType(GUARDIAN).GetField("_Moduli", BindingFlags.Static Or BindingFlags.NonPublic)
        Dim permessi = Libreria_Impostazioni._VG_UTENTE_permessi
        Dim aperta As Form = Nothing, fatto As Boolean = False, errore As Exception = Nothing
        Assert.True(Libreria_Impostazioni.ACCESSOUTENTE_LOGIN("ADMIN", "1234"))
        moduli.SetValue(Nothing, 6L)
        Try
            Using cerca As New Timer With {.Interval = 50}, w As New A010_Principale()
                AddHandler cerca.Tick, Sub()
                                           If aperta IsNot Nothing Then Return
                                           aperta = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso schermata.IsInstanceOfType(x))
                                           If aperta Is Nothing Then Return
                                           aperta.BeginInvoke(New MethodInvoker(Sub()
                                                                                   Try
                                                                                       passi(aperta)
                                                                                   Catch ex As Exception
                                                                                       errore = ex
                                                                                   End Try
                                                                                   fatto = True
                                                                                   aperta.Close()
                                                                               End Sub))
                                       End Sub
                w.Show()
                cerca.Start()
                For Each p In piastrelle.Split(" "c)
                    Dim piastrella = CType(Campo(w, p), Control)
                    Assert.True(piastrella.Visible AndAlso piastrella.Enabled, p)
                    GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(piastrella, {EventArgs.Empty})
                    Application.DoEvents()
                Next
                Dim fine = DateTime.Now.AddSeconds(90)
                While Not (fatto AndAlso Not aperta.Visible) AndAlso DateTime.Now < fine
                    Application.DoEvents() : Threading.Thread.Sleep(20)
                End While
            End Using
        Finally
            moduli.SetValue(Nothing, 0L)
            Libreria_Impostazioni._VG_UTENTE_permessi = permessi
        End Try
        If errore IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(errore).Throw()
        Assert.True(fatto, schermata.Name & " did not open from " & piastrelle)
    End Sub

    Friend Shared Function Valore(ByVal sql As String, ParamArray valori() As Object) As Object
        Using cn As New SqlConnection(GestioneDB.getStringConnection())
            cn.Open()
            Using cmd As New SqlCommand(sql, cn)
                For i As Integer = 0 To valori.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, valori(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' A table that another connection holds (LOCK TABLES ... WRITE) until disposed, as on a busy
    ''' database: meanwhile a statement of the program that reads it waits 1 s and fails.
    ''' </summary>
    Friend Class TabellaBloccata
        Implements IDisposable
        Private ReadOnly _cn As New SqlConnection(GestioneDB.getStringConnection() & ";Pooling=false")
        Private ReadOnly _attesa As Integer

        Public Sub New(ByVal tabella As String)
            _cn.Open()
            _attesa = CInt(Esegui("SELECT @@GLOBAL.lock_wait_timeout"))
            Esegui("SET GLOBAL lock_wait_timeout = 1")
            SqlConnection.ClearAllPools()
            Esegui("LOCK TABLES " & tabella & " WRITE")
        End Sub

        Private Function Esegui(ByVal sql As String) As Object
            Using cmd As New SqlCommand(sql, _cn)
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Esegui("UNLOCK TABLES")
            Esegui("SET GLOBAL lock_wait_timeout = " & _attesa)
            _cn.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' The record as the search hands it to a form's property: each field of the structure takes
    ''' the column of the same name ("" where the row has none).
    ''' </summary>
    Friend Shared Function Record(Of T As Structure)(ByVal sql As String, ParamArray valori() As Object) As T
        ' a ValueType, not an Object: VB copies a boxed structure passed as Object
        Dim r As ValueType = New T()
        Using cn As New SqlConnection(GestioneDB.getStringConnection())
            cn.Open()
            Using cmd As New SqlCommand(sql, cn)
                For i As Integer = 0 To valori.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, valori(i))
                Next
                Using rd = cmd.ExecuteReader()
                    Assert.True(rd.Read(), sql)
                    Dim colonne = Enumerable.Range(0, rd.FieldCount).ToDictionary(Function(i) rd.GetName(i).ToUpper(), Function(i) rd(i))
                    For Each fi In GetType(T).GetFields()
                        Dim v As Object = Nothing
                        colonne.TryGetValue(fi.Name.ToUpper(), v)
                        If fi.FieldType Is GetType(Boolean) Then
                            fi.SetValue(r, v IsNot Nothing AndAlso CBool(v))
                        ElseIf fi.FieldType Is GetType(Date) Then
                            fi.SetValue(r, If(v Is Nothing OrElse IsDBNull(v), Date.Today, CDate(v)))
                        ElseIf fi.FieldType Is GetType(String) Then
                            fi.SetValue(r, If(v Is Nothing OrElse IsDBNull(v), "", CStr(v)))
                        End If
                    Next
                End Using
            End Using
        End Using
        Return CType(r, T)
    End Function

    Private Shared Function Unico(ByVal prefisso As String) As String
        Return prefisso & " " & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
    End Function

    ''' <summary>Codes of the named rows, in the order of the names.</summary>
    Private Shared Function Codici(ByVal tabella As String, ByVal ParamArray nomi() As String) As String()
        Return nomi.Select(Function(n) CStr(Valore("SELECT CODICE FROM " & tabella & " WHERE DENOMINAZIONE = @p0", n))).ToArray()
    End Function

    ''' <summary>
    ''' Carriers (C04): two carriers added, the first changed, the second deleted; a tariff that is
    ''' not a number is refused with its message and nothing is saved.
    ''' </summary>
    <Fact>
    Public Sub Vettori_InserisceModificaElimina()
        Dim a = Unico("VETTORE"), b = Unico("VETTORE")
        DallaPiastrella(Of A044_Vettori)("_pbp_X01 _pbp_S03 _pbp_S04", Sub(f)
            Scrivi(f, "_txtDenominazione", a, "_txtTariffaVettore", "2") : Clic(f, "_bnInserisce")
            Scrivi(f, "_txtDenominazione", b) : Clic(f, "_bnInserisce")
            Dim c = Codici("VETTORI", a, b)
            f.Vettore = Record(Of Values.Vettore)("SELECT * FROM VETTORI WHERE CODICE = @p0", c(0))
            Scrivi(f, "_txtVia", "VIA ROMA 1") : Clic(f, "_bnInserisce")
            f.Vettore = Record(Of Values.Vettore)("SELECT * FROM VETTORI WHERE CODICE = @p0", c(1))
            Clic(f, "_bnElimina")
            Assert.Equal("VIA ROMA 1 2 0", CStr(Valore("SELECT CONCAT(VIA, ' ', TARIFFAVETTORE, ' ', ELIMINATO) FROM VETTORI WHERE CODICE = @p0", c(0))))
            Assert.True(CBool(Valore("SELECT ELIMINATO FROM VETTORI WHERE CODICE = @p0", c(1))))
            Assert.Empty(_messaggi)

            Dim d = Unico("VETTORE")
            Scrivi(f, "_txtDenominazione", d, "_txtTariffaVettore", "X") : Clic(f, "_bnInserisce")
            Assert.Equal({_DG("00720509")}, _messaggi)
            Assert.Equal(0, CInt(Valore("SELECT COUNT(*) FROM VETTORI WHERE DENOMINAZIONE = @p0", d)))
        End Sub)
    End Sub

    ''' <summary>Shifts (D04): two shifts added, the first changed, the second deleted.</summary>
    <Fact>
    Public Sub Turni_InserisceModificaElimina()
        Dim a = Unico("TURNO"), b = Unico("TURNO")
        DallaPiastrella(Of A063_Turni)("_pbp_X01 _pbp_S10 _pbp_S04", Sub(f)
            Scrivi(f, "_txtDenominazione", a, "_txtorainizio", "08:00", "_txtorafine", "14:00") : Clic(f, "_bnInserisce")
            Scrivi(f, "_txtDenominazione", b, "_txtorainizio", "14:00", "_txtorafine", "20:00") : Clic(f, "_bnInserisce")
            Dim c = Codici("TURNI", a, b)
            f.turni = Record(Of Values.Turno)("SELECT * FROM TURNI WHERE CODICE = @p0", c(0))
            Scrivi(f, "_txtorafine", "13:00") : Clic(f, "_bnInserisce")
            f.turni = Record(Of Values.Turno)("SELECT * FROM TURNI WHERE CODICE = @p0", c(1))
            Clic(f, "_bnElimina")
            Assert.Equal("08:00 13:00 0", CStr(Valore("SELECT CONCAT(ORAINIZIO, ' ', ORAFINE, ' ', ELIMINATO) FROM TURNI WHERE CODICE = @p0", c(0))))
            Assert.True(CBool(Valore("SELECT ELIMINATO FROM TURNI WHERE CODICE = @p0", c(1))))
        End Sub)
        Assert.Empty(_messaggi)
    End Sub

    ''' <summary>Payment types (D02): two added, the first renamed, the second deleted.</summary>
    <Fact>
    Public Sub Pagamenti_InserisceModificaElimina()
        Dim a = Unico("PAGAMENTO"), b = Unico("PAGAMENTO"), a2 = Unico("PAGAMENTO")
        DallaPiastrella(Of A061_Pagamenti)("_pbp_X01 _pbp_S10 _pbp_S02", Sub(f)
            Scrivi(f, "_txtDenominazione", a) : Clic(f, "_bnInserisce")
            Scrivi(f, "_txtDenominazione", b) : Clic(f, "_bnInserisce")
            Dim c = Codici("TIPOLOGIEPAGAMENTI", a, b)
            f.TipologiePagamenti = Record(Of Values.TipologiePagamenti)("SELECT * FROM TIPOLOGIEPAGAMENTI WHERE CODICE = @p0", c(0))
            Scrivi(f, "_txtDenominazione", a2) : Clic(f, "_bnInserisce")
            f.TipologiePagamenti = Record(Of Values.TipologiePagamenti)("SELECT * FROM TIPOLOGIEPAGAMENTI WHERE CODICE = @p0", c(1))
            Clic(f, "_bnElimina")
            Assert.Equal(a2, CStr(Valore("SELECT DENOMINAZIONE FROM TIPOLOGIEPAGAMENTI WHERE CODICE = @p0", c(0))))
            Assert.True(CBool(Valore("SELECT ELIMINATO FROM TIPOLOGIEPAGAMENTI WHERE CODICE = @p0", c(1))))
        End Sub)
        Assert.Empty(_messaggi)
    End Sub

    ''' <summary>
    ''' Towns (D05): two towns added with their own codes, the first changed, the second deleted; a
    ''' code already used is refused with its message.
    ''' </summary>
    <Fact>
    Public Sub Comuni_InserisceModificaElimina_CodiceDoppioRifiutato()
        Dim n = CStr(Now.Ticks Mod 1000).PadLeft(3, "0"c)
        Dim a = Unico("COMUNE"), b = Unico("COMUNE")
        DallaPiastrella(Of A064_Comuni)("_pbp_X01 _pbp_S10 _pbp_S05", Sub(f)
            Scrivi(f, "_txtCodice", "A" & n, "_txtDescrizione", a, "_txtCAP", "00100", "_txtProvincia", "RM", "_txtPrefisso", "06") : Clic(f, "_bnInserisce")
            Scrivi(f, "_txtCodice", "B" & n, "_txtDescrizione", b, "_txtCAP", "20100", "_txtProvincia", "MI", "_txtPrefisso", "02") : Clic(f, "_bnInserisce")
            f.Comune = Record(Of Values.Comune)("SELECT CODICE, DESCRIZIONE, CAP, PROV AS PROVINCIA, PREF AS PREFISSO FROM COMUNE WHERE CODICE = @p0", "A" & n)
            Scrivi(f, "_txtCAP", "00118") : Clic(f, "_bnInserisce")
            f.Comune = Record(Of Values.Comune)("SELECT CODICE, DESCRIZIONE, CAP, PROV AS PROVINCIA, PREF AS PREFISSO FROM COMUNE WHERE CODICE = @p0", "B" & n)
            Clic(f, "_bnElimina")
            Assert.Equal("00118 RM", CStr(Valore("SELECT CONCAT(CAP, ' ', PROV) FROM COMUNE WHERE CODICE = @p0", "A" & n)))
            Assert.Equal(0, CInt(Valore("SELECT COUNT(*) FROM COMUNE WHERE CODICE = @p0", "B" & n)))
            Assert.Empty(_messaggi)

            Scrivi(f, "_txtCodice", "A" & n, "_txtDescrizione", Unico("COMUNE"), "_txtCAP", "1", "_txtProvincia", "X", "_txtPrefisso", "1") : Clic(f, "_bnInserisce")
            Assert.Equal({_DG("00160510")}, _messaggi)
        End Sub)
    End Sub

    ''' <summary>
    ''' Banks (D01) and their agencies (A065, opened from the agency search's "add" as the bank screen
    ''' opens it): two agencies added, one changed, one deleted; a bank added with the remaining agency
    ''' linked, changed, and a second bank deleted.
    ''' </summary>
    <Fact>
    Public Sub BancheEAgenzie_InserisceModificaElimina()
        Dim ag1 = Unico("AGENZIA"), ag2 = Unico("AGENZIA"), b1 = Unico("BANCA"), b2 = Unico("BANCA")
        Dim comune = NuovoComune()
        DallaPiastrella(Of A060_Banche)("_pbp_X01 _pbp_S10 _pbp_S01", Sub(f)
            Dim ca As String() = Nothing
            Using agenzie = EdicolaTests.AllaFinestra(Of A065_Agenzie)(Sub(g)
                              Scrivi(g, "_txtDenomAgenzia", ag1, "_txtCabAgenzia", "03200", "_txtCittaAgenzia", "ROMA") : Clic(g, "_bnInserisce")
                              Scrivi(g, "_txtDenomAgenzia", ag2, "_txtCabAgenzia", "03201") : Clic(g, "_bnInserisce")
                              ca = Codici("AGENZIEBANCARIE", ag1, ag2)
                              g.Agenzia = Record(Of Values.Agenzia)("SELECT * FROM AGENZIEBANCARIE WHERE CODICE = @p0", ca(0))
                              Scrivi(g, "_txtViaAgenzia", "VIA PO 2") : Clic(g, "_bnInserisce")
                              g.Agenzia = Record(Of Values.Agenzia)("SELECT * FROM AGENZIEBANCARIE WHERE CODICE = @p0", ca(1))
                              Clic(g, "_bnElimina")
                              g.Close()
                          End Sub),
                  ricerca = EdicolaTests.AllaFinestra(Of Z010_RicercaGeneralizzata)(Sub(z)
                              Clic(z, "_btnAggiungi")
                              z.Close()
                          End Sub)
                CType(Campo(f, "_chkAgenzia"), CheckBox).Checked = True
                Clic(f, "_bnAgenzia")
            End Using
            Assert.Equal("VIA PO 2 ROMA 0", CStr(Valore("SELECT CONCAT(VIA, ' ', CITTA, ' ', ELIMINATO) FROM AGENZIEBANCARIE WHERE CODICE = @p0", ca(0))))
            Assert.True(CBool(Valore("SELECT ELIMINATO FROM AGENZIEBANCARIE WHERE CODICE = @p0", ca(1))))

            Scrivi(f, "_txtDenominazionebanca", b1, "_txtAbi", "01005", "_cmbComune", comune)
            f.Agenzia = New Values.Agenziaexist With {.codice = ca(0), .denominazione = ag1}
            Clic(f, "_bnInserisce")
            Scrivi(f, "_txtDenominazionebanca", b2, "_txtAbi", "03069", "_cmbComune", comune) : Clic(f, "_bnInserisce")
            Dim cb = Codici("BANCHE", b1, b2)
            Assert.Equal(ca(0), CStr(Valore("SELECT CODAGENZIA FROM BANCHE_AGENZIE WHERE CODBANCA = @p0", cb(0))))
            f.banca = Record(Of Values.Banca)("SELECT CODICE, DENOMINAZIONE, COMUNE AS NOMECOMUNE, ABI, WITHAGENZIA FROM BANCHE WHERE CODICE = @p0", cb(0))
            Assert.Equal({ag1}, CType(Campo(f, "_lstListaAgenzia"), ListBox).Items.Cast(Of Object).Select(Function(x) CStr(x)).ToArray())
            Scrivi(f, "_txtAbi", "01030") : Clic(f, "_bnInserisce")
            f.banca = Record(Of Values.Banca)("SELECT CODICE, DENOMINAZIONE, COMUNE AS NOMECOMUNE, ABI, WITHAGENZIA FROM BANCHE WHERE CODICE = @p0", cb(1))
            Clic(f, "_bnElimina")
            Assert.Equal("01030 1 0", CStr(Valore("SELECT CONCAT(ABI, ' ', WITHAGENZIA, ' ', ELIMINATO) FROM BANCHE WHERE CODICE = @p0", cb(0))))
            Assert.Equal(1, CInt(Valore("SELECT COUNT(*) FROM BANCHE_AGENZIE WHERE CODBANCA = @p0", cb(0))))
            Assert.True(CBool(Valore("SELECT ELIMINATO FROM BANCHE WHERE CODICE = @p0", cb(1))))
        End Sub)
        Assert.Empty(_messaggi)
    End Sub

    ''' <summary>
    ''' A town, as the persons' forms offer it (A040, A041, A043 need one; their payment CONTANTE and
    ''' BANCA GENERICA with its AGENZIA GENERICA are the database's own).
    ''' </summary>
    Private Shared Function NuovoComune() As String
        Dim n = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        Valore("INSERT INTO COMUNE (CODICE, DESCRIZIONE) VALUES (@p0, @p1)", n.Substring(0, 5), "COMUNE " & n)
        Return "COMUNE " & n
    End Function

    ''' <summary>
    ''' Suppliers (C01): two suppliers added with a town (payment, bank and agency as the screen
    ''' starts them, from the database's own records), the first changed,
    ''' the second deleted (after the confirmation); a supplier with no street is refused with its
    ''' message.
    ''' </summary>
    <Fact>
    Public Sub Fornitori_InserisceModificaElimina_CampoObbligatorio()
        Dim comune = NuovoComune()
        Dim a = Unico("FORNITORE"), b = Unico("FORNITORE")
        Dim sql = "SELECT f.CODICE, f.DENOMINAZIONE, f.VIA, f.COMUNE, f.PIVA, f.CFISC AS CODICEFISCALE, p.DENOMINAZIONE AS TIPOLOGIAPAGAMENTO, " &
                  "@p1 AS BANCA, g.DENOMINAZIONE AS AGENZIA FROM FORNITORI f JOIN TIPOLOGIEPAGAMENTI p ON p.CODICE = f.CODPAGAMENTO " &
                  "JOIN AGENZIEBANCARIE g ON g.CODICE = f.CODAGENZIA WHERE f.CODICE = @p0"
        DallaPiastrella(Of A040_Fornitori)("_pbp_X01 _pbp_S03 _pbp_S01", Sub(f)
            For Each nome In {a, b}
                Scrivi(f, "_txtDenominazione", nome, "_txtVia", "VIA PO 1", "_cmbComune", comune, "_txtIva", "01234567890",
                       "_txtCodFiscale", "01234567890")
                Clic(f, "_bnInserisce")
            Next
            Dim c = Codici("FORNITORI", a, b)
            f.Fornitore = Record(Of Values.Fornitore)(sql, c(0), "BANCA GENERICA")
            Scrivi(f, "_txtVia", "VIA PO 9") : Clic(f, "_bnInserisce")
            f.Fornitore = Record(Of Values.Fornitore)(sql, c(1), "BANCA GENERICA")
            Clic(f, "_bnElimina")
            Assert.Equal("VIA PO 9 " & comune & " AGE0000000000001 0",
                         CStr(Valore("SELECT CONCAT(VIA, ' ', COMUNE, ' ', CODAGENZIA, ' ', ELIMINATO) FROM FORNITORI WHERE CODICE = @p0", c(0))))
            Assert.True(CBool(Valore("SELECT ELIMINATO FROM FORNITORI WHERE CODICE = @p0", c(1))))
            Assert.Equal({CANCEL_CONFIRM_REQUEST}, _messaggi)

            _messaggi.Clear()
            Dim d = Unico("FORNITORE")
            Scrivi(f, "_txtDenominazione", d, "_txtVia", "", "_cmbComune", comune, "_txtIva", "1", "_txtCodFiscale", "1")
            Clic(f, "_bnInserisce")
            Assert.Equal({_DG("00320506")}, _messaggi)
            Assert.Equal(0, CInt(Valore("SELECT COUNT(*) FROM FORNITORI WHERE DENOMINAZIONE = @p0", d)))
        End Sub)
    End Sub

    ''' <summary>Suppliers (C01): a supplier saved while another connection holds the suppliers' counter locked: its progressive number can't be read, so the save stops with the error and stores no supplier.</summary>
    <Fact>
    Public Sub Fornitori_ProgressivoNonLetto_NessunFornitore()
        Dim comune = NuovoComune(), nome = Unico("FORNITORE")
        DallaPiastrella(Of A040_Fornitori)("_pbp_X01 _pbp_S03 _pbp_S01", Sub(f)
            Scrivi(f, "_txtDenominazione", nome, "_txtVia", "VIA PO 1", "_cmbComune", comune, "_txtIva", "01234567890", "_txtCodFiscale", "01234567890")
            Using New TabellaBloccata("CONTATOREFORNITORI")
                Clic(f, "_bnInserisce")
            End Using
        End Sub)
        Assert.Single(_messaggi)
        Assert.Equal(0, CInt(Valore("SELECT COUNT(*) FROM FORNITORI WHERE DENOMINAZIONE = @p0", nome)))
    End Sub

    ''' <summary>Suppliers (C01): a supplier loaded and saved (the form is cleared), then a tax code typed for another entry and delete pressed: the saved supplier is not deleted.</summary>
    <Fact>
    Public Sub Fornitori_EliminaDopoIlSalvataggio_IlSalvatoResta()
        Dim comune = NuovoComune(), nome = Unico("FORNITORE")
        DallaPiastrella(Of A040_Fornitori)("_pbp_X01 _pbp_S03 _pbp_S01", Sub(f)
            Scrivi(f, "_txtDenominazione", nome, "_txtVia", "VIA PO 1", "_cmbComune", comune, "_txtIva", "01234567890", "_txtCodFiscale", "01234567890")
            Clic(f, "_bnInserisce")
            f.Fornitore = Record(Of Values.Fornitore)("SELECT f.CODICE, f.DENOMINAZIONE, f.VIA, f.COMUNE, f.PIVA, f.CFISC AS CODICEFISCALE, p.DENOMINAZIONE AS TIPOLOGIAPAGAMENTO, " &
                                                      "'BANCA GENERICA' AS BANCA, g.DENOMINAZIONE AS AGENZIA FROM FORNITORI f JOIN TIPOLOGIEPAGAMENTI p ON p.CODICE = f.CODPAGAMENTO " &
                                                      "JOIN AGENZIEBANCARIE g ON g.CODICE = f.CODAGENZIA WHERE f.DENOMINAZIONE = @p0", nome)
            Clic(f, "_bnInserisce")
            Scrivi(f, "_txtCodFiscale", "09876543210")
            Clic(f, "_bnElimina")
        End Sub)
        Assert.Equal({CANCEL_CONFIRM_REQUEST}, _messaggi)
        Assert.False(CBool(Valore("SELECT ELIMINATO FROM FORNITORI WHERE DENOMINAZIONE = @p0", nome)))
    End Sub

    ''' <summary>Suppliers (C01): a 27-character IBAN typed key by key into the box under the label IBAN is saved whole (the supplier reopened shows it).</summary>
    <Fact>
    Public Sub Fornitori_IbanDigitatoSottoLEtichettaIban_SalvatoIntero()
        Dim comune = NuovoComune(), nome = Unico("FORNITORE"), iban = "IT60X0542811101000000123456"
        DallaPiastrella(Of A040_Fornitori)("_pbp_X01 _pbp_S03 _pbp_S01", Sub(f)
            Dim sotto As Func(Of TextBox) = Function()
                                                Dim l = CType(Campo(f, "_gbDatiBanca"), GroupBox).Controls.OfType(Of Label)().Single(Function(x) x.Text = "IBAN")
                                                Return l.Parent.Controls.OfType(Of TextBox)().Single(Function(t) t.Top > l.Top AndAlso t.Top - l.Top < 25 AndAlso Math.Abs(t.Left - l.Left) < 5)
                                            End Function
            Dim casella = sotto()
            casella.Focus()
            For Each c In iban
                GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(casella, {Message.Create(casella.Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero)})
            Next
            Scrivi(f, "_txtDenominazione", nome, "_txtVia", "VIA PO 1", "_cmbComune", comune, "_txtIva", "01234567890", "_txtCodFiscale", "01234567890")
            Clic(f, "_bnInserisce")
            Assert.Empty(_messaggi)
            f.Fornitore = Record(Of Values.Fornitore)("SELECT CODICE, DENOMINAZIONE, BBAN, IBAN FROM FORNITORI WHERE DENOMINAZIONE = @p0", nome)
            Assert.Equal(iban, sotto().Text)
        End Sub)
    End Sub

    ''' <summary>
    ''' Customer types (C03): a type and two sub-types added under it in the tree, one sub-type
    ''' renamed, the other deleted; a name already in the tree is refused with its message.
    ''' </summary>
    <Fact>
    Public Sub TipologieClienti_AlberoInserisceRinominaElimina()
        Dim radice = Unico("TIPO").Replace(" ", "")
        DallaPiastrella(Of A042_TipologieClienti)("_pbp_X01 _pbp_S03 _pbp_S03", Sub(f)
            Dim albero = CType(Campo(f, "_tvcTC"), TreeView)
            Dim nodo As Func(Of String, TreeNode) =
                Function(percorso) Enumerable.Range(0, 1).SelectMany(Function(x) albero.Nodes.Find(CStr(Valore("SELECT CODICE FROM TIPOLOGIECLIENTI WHERE DENOMINAZIONE = @p0", percorso)), True)).Single()
            Scrivi(f, "_txtNomeNodo", radice) : Clic(f, "_bnInserisce")
            For Each figlio In {"UNO", "DUE"}
                albero.SelectedNode = nodo(radice)
                Scrivi(f, "_txtNomeNodo", figlio) : Clic(f, "_bnInserisce")
            Next
            albero.SelectedNode = nodo(radice & "\UNO")
            Scrivi(f, "_txtNomeNodo", "TRE") : Clic(f, "_bnAggiorna")
            albero.SelectedNode = nodo(radice & "\DUE")
            Clic(f, "_bnElimina")
            Assert.Equal(radice & "\TRE", CStr(Valore("SELECT GROUP_CONCAT(DENOMINAZIONE) FROM TIPOLOGIECLIENTI WHERE DENOMINAZIONE LIKE CONCAT(@p0, '\\\\%')", radice)))
            Assert.Empty(_messaggi)

            albero.SelectedNode = nodo(radice)
            Scrivi(f, "_txtNomeNodo", "TRE") : Clic(f, "_bnInserisce")
            Assert.Equal({_DG("00660503")}, _messaggi)
        End Sub)
    End Sub

    ''' <summary>
    ''' Meal-voucher issuers (C05): two issuers added, the first with two denominations, then
    ''' changed (one denomination taken off), the second deleted.
    ''' </summary>
    <Fact>
    Public Sub EmittentiBuoniPasto_ConITagli_InserisceModificaElimina()
        Dim comune = NuovoComune()
        Dim a = Unico("EMITTENTE"), b = Unico("EMITTENTE")
        Dim sql = "SELECT e.CODICE, e.DENOMINAZIONE, e.VIA, e.COMUNE AS NOMECOMUNE, p.DENOMINAZIONE AS TIPOLOGIAPAGAMENTO, @p1 AS BANCA, " &
                  "g.DENOMINAZIONE AS AGENZIA, '0' AS SCONTO, '0' AS MAGGIORAZIONE, '0' AS ALIQSCONTO, '0' AS ALIQMAGGIORAZIONE " &
                  "FROM EMITTENTIBUONIPASTO e JOIN TIPOLOGIEPAGAMENTI p ON p.CODICE = e.CODPAGAMENTO JOIN AGENZIEBANCARIE g ON g.CODICE = e.CODAGENZIA WHERE e.CODICE = @p0"
        DallaPiastrella(Of A043_EmittentiBuoniPasto)("_pbp_X01 _pbp_S03 _pbp_S05", Sub(f)
            For Each nome In {a, b}
                Scrivi(f, "_txtDenominazione", nome, "_cmbComune", comune)
                If nome = a Then
                    Scrivi(f, "_txtNuovoTaglio", "5") : Clic(f, "_bnAggiungiTaglio")
                    Scrivi(f, "_txtNuovoTaglio", "7") : Clic(f, "_bnAggiungiTaglio")
                End If
                Clic(f, "_bnInserisce")
            Next
            Dim c = Codici("EMITTENTIBUONIPASTO", a, b)
            Dim tagli = Function() CStr(Valore("SELECT GROUP_CONCAT(TAGLIO ORDER BY POSIZIONE) FROM EMITTENTI_TAGLIBUONIPASTO WHERE CODEMITTENTE = @p0 AND ELIMINATO = 0", c(0)))
            Assert.Equal("5,7", tagli())
            f.EmittenteBuoniPasto = Record(Of Values.EmittenteBuoniPasto)(sql, c(0), "BANCA GENERICA")
            Assert.Equal(2, CType(Campo(f, "_lstTagli"), ListBox).Items.Count)
            Scrivi(f, "_txtVia", "VIA PO 3", "_txtImportoTaglio", CType(Campo(f, "_lstTagli"), ListBox).Items(0).ToString()) : Clic(f, "_bnRimuoviTaglio")
            Clic(f, "_bnInserisce")
            f.EmittenteBuoniPasto = Record(Of Values.EmittenteBuoniPasto)(sql, c(1), "BANCA GENERICA")
            Clic(f, "_bnElimina")
            Assert.Equal("VIA PO 3", CStr(Valore("SELECT VIA FROM EMITTENTIBUONIPASTO WHERE CODICE = @p0", c(0))))
            Assert.Equal("7", tagli())
            Assert.True(CBool(Valore("SELECT ELIMINATO FROM EMITTENTIBUONIPASTO WHERE CODICE = @p0", c(1))))
        End Sub)
        Assert.Equal({CANCEL_CONFIRM_REQUEST}, _messaggi)
    End Sub

    ''' <summary>Meal-voucher issuers (C05): the screen as it opens (nothing typed) saves no issuer, with the name's message.</summary>
    <Fact>
    Public Sub EmittentiBuoniPasto_VuotoRifiutato()
        Dim prima = CInt(Valore("SELECT COUNT(*) FROM EMITTENTIBUONIPASTO"))
        DallaPiastrella(Of A043_EmittentiBuoniPasto)("_pbp_X01 _pbp_S03 _pbp_S05", Sub(f) Clic(f, "_bnInserisce"))
        Assert.Equal({_DG("00250501")}, _messaggi)
        Assert.Equal(prima, CInt(Valore("SELECT COUNT(*) FROM EMITTENTIBUONIPASTO")))
    End Sub

    ''' <summary>Meal-voucher issuers (C05): the payment list opened while another connection holds the payment types locked shows the error; the issuer typed next is saved.</summary>
    <Fact>
    Public Sub EmittentiBuoniPasto_ListaPagamentiNonLetta_PoiSalva()
        Dim comune = NuovoComune(), nome = Unico("EMITTENTE")
        DallaPiastrella(Of A043_EmittentiBuoniPasto)("_pbp_X01 _pbp_S03 _pbp_S05", Sub(f)
            Using New TabellaBloccata("TIPOLOGIEPAGAMENTI")
                GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Campo(f, "_cmbPagamenti"), {EventArgs.Empty})
            End Using
            Scrivi(f, "_txtDenominazione", nome, "_cmbComune", comune) : Clic(f, "_bnInserisce")
        End Sub)
        Assert.Single(_messaggi)
        Assert.Equal(1, CInt(Valore("SELECT COUNT(*) FROM EMITTENTIBUONIPASTO WHERE DENOMINAZIONE = @p0", nome)))
    End Sub

    ''' <summary>Meal-voucher issuers (C05): an issuer with a discount loaded, then one without; the second is saved with no discount.</summary>
    <Fact>
    Public Sub EmittentiBuoniPasto_ScontoDelPrecedenteNonPassaAlSuccessivo()
        Dim comune = NuovoComune()
        Dim a = Unico("EMITTENTE"), b = Unico("EMITTENTE"), c As String() = Nothing
        Dim sql = "SELECT e.CODICE, e.DENOMINAZIONE, e.VIA, e.COMUNE AS NOMECOMUNE, p.DENOMINAZIONE AS TIPOLOGIAPAGAMENTO, @p1 AS BANCA, " &
                  "g.DENOMINAZIONE AS AGENZIA, CAST(e.SCONTO AS CHAR) AS SCONTO, '0' AS MAGGIORAZIONE, '0' AS ALIQSCONTO, '0' AS ALIQMAGGIORAZIONE " &
                  "FROM EMITTENTIBUONIPASTO e JOIN TIPOLOGIEPAGAMENTI p ON p.CODICE = e.CODPAGAMENTO JOIN AGENZIEBANCARIE g ON g.CODICE = e.CODAGENZIA WHERE e.CODICE = @p0"
        DallaPiastrella(Of A043_EmittentiBuoniPasto)("_pbp_X01 _pbp_S03 _pbp_S05", Sub(f)
            Scrivi(f, "_txtDenominazione", a, "_cmbComune", comune, "_txtSconto", "5") : Clic(f, "_bnInserisce")
            Scrivi(f, "_txtDenominazione", b, "_cmbComune", comune) : Clic(f, "_bnInserisce")
            c = Codici("EMITTENTIBUONIPASTO", a, b)
            f.EmittenteBuoniPasto = Record(Of Values.EmittenteBuoniPasto)(sql, c(0), "BANCA GENERICA")
            f.EmittenteBuoniPasto = Record(Of Values.EmittenteBuoniPasto)(sql, c(1), "BANCA GENERICA")
            Clic(f, "_bnInserisce")
        End Sub)
        Assert.Equal({5.0, 0.0}, c.Select(Function(k) CDbl(Valore("SELECT SCONTO FROM EMITTENTIBUONIPASTO WHERE CODICE = @p0", k))).ToArray())
    End Sub

    ''' <summary>
    ''' Customers (C02): a customer made on the screen, its town chosen by name, is found again
    ''' through the screen's search (Z010) and loaded with its town and its bank agency's hamlet.
    ''' </summary>
    <Fact>
    Public Sub Clienti_NuovoRitrovatoConLaRicerca()
        Dim comune = NuovoComune(), nome = Unico("CLIENTE"), agenzia = Unico("G")
        DallaPiastrella(Of A041_Clienti)("_pbp_X01 _pbp_S03 _pbp_S02", Sub(f)
            Scrivi(f, "_txtDenominazione", nome, "_txtVia", "VIA PO 1", "_cmbComune", comune, "_txtIva", "01234567890")
            Clic(f, "_bnInserisce")
        End Sub)
        Valore("INSERT INTO AGENZIEBANCARIE (CODICE, DENOMINAZIONE, FRAZIONE) VALUES (@p0, @p0, 'BORGO')", agenzia)
        Valore("UPDATE CLIENTI SET CODAGENZIA = @p0 WHERE DENOMINAZIONE = @p1", agenzia, nome)
        DallaPiastrella(Of A041_Clienti)("_pbp_X01 _pbp_S03 _pbp_S02", Sub(f)
            Using EdicolaTests.AllaFinestra(Of Z010_RicercaGeneralizzata)(Sub(z) AnagraficheDiBaseTests.CercaEScegli(z, nome))
                Clic(f, "_bnRicerca")
            End Using
            Assert.Equal(nome & " " & comune & " BORGO", String.Join(" ", {"_txtDenominazione", "_cmbComune", "_txtFrazione"}.Select(Function(c) CType(Campo(f, c), Control).Text)))
        End Sub)
        Assert.Empty(_messaggi)
    End Sub

    ''' <summary>
    ''' Settings (G07): every value of the shipped settings file is loaded, with no error, and the
    ''' save writes them back unchanged (every element and attribute of the file).
    ''' </summary>
    <Fact>
    Public Sub Impostazioni_CaricaESalvaInvariate()
        Dim config = Path.Combine(Environment.CurrentDirectory, "..", "..", "Configs", "Impostazioni.xml")
        Dim valori = Function() XDocument.Load(config).Descendants().Select(Function(e) e.Name.LocalName & String.Concat(e.Attributes().Select(Function(a) " " & a.ToString())) &
                                                                                If(e.HasElements, "", " " & e.Value.Trim())).ToArray()
        Dim prima = File.ReadAllBytes(config), letti = valori()
        Try
            DallaPiastrella(Of A140_Impostazioni)("_pbp_X03 _pbp_S07", Sub(f) Clic(f, "_bnAggiorna"))
            Assert.Equal({"Per Rendere effettive le Modifiche,  Chiudere e Riaprire il Programma."}, _messaggi)
            Assert.Equal(letti, valori())
        Finally
            File.WriteAllBytes(config, prima)
        End Try
    End Sub

    ''' <summary>
    ''' Customers (C02) with their fidelity cards: a customer saved with a new card (its barcode
    ''' offered by the form) and a second without; the first, loaded again, gets an excluded category,
    ''' its card printed, a load of 10 on its card (keypad) and a new street; the second is deleted.
    ''' </summary>
    <Fact>
    Public Sub Clienti_ConFidelityCategorieEscluseEMovimenti()
        Dim comune = NuovoComune()
        Dim tipo = Unico("TIPOCLIENTE"), categoria = Unico("CATEGORIA"), a = Unico("CLIENTE"), b = Unico("CLIENTE")
        Valore("INSERT INTO TIPOLOGIECLIENTI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", tipo.Substring(12), tipo)
        Valore("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", categoria.Substring(10), categoria)
        For Each nome In {a, b}
            DallaPiastrella(Of A041_Clienti)("_pbp_X01 _pbp_S03 _pbp_S02", Sub(f)
                Scrivi(f, "_txtDenominazione", nome, "_txtVia", "VIA PO 1", "_cmbComune", comune, "_txtIva", "01234567890")
                Scegli(f, "_cmbTipologiaCliente", tipo)
                If nome = a Then
                    Scegli(f, "_cmbTipologiaFidelity", "PREPAGATO") : Scegli(f, "_cmbUnitaMisuraFidelity", "EURO")
                    Clic(f, "_bnInserisciFidelity")
                End If
                Clic(f, "_bnInserisce")
                Assert.True(f.IsDisposed, String.Join(" | ", _messaggi))
            End Sub)
        Next
        Dim c = Codici("CLIENTI", a, b)
        Dim card = CStr(Valore("SELECT CODFIDELITY FROM FIDELITY_CLIENTI WHERE CODCLIENTE = @p0", c(0)))
        Assert.StartsWith("PAY", CStr(Valore("SELECT BARCODE FROM FIDELITY WHERE CODICE = @p0", card)))
        Dim sql = "SELECT x.CODICE, x.DENOMINAZIONE, x.VIA, x.PIVA, x.CODFISC, (SELECT DESCRIZIONE FROM COMUNE WHERE CODICE = x.COMUNE) AS NOMECOMUNE, p.DENOMINAZIONE AS TIPOLOGIAPAGAMENTO, @p1 AS BANCA, " &
                  "g.DENOMINAZIONE AS AGENZIA, @p2 AS TIPOLOGIACLIENTE, x.INRIORDINO AS INORDINE, x.NONINAUTOMATICO, '0' AS SCONTO, '0' AS MAGGIORAZIONE, '0' AS ALIQSCONTO, '0' AS ALIQMAGGIORAZIONE " &
                  "FROM CLIENTI x JOIN TIPOLOGIEPAGAMENTI p ON p.CODICE = x.CODPAGAMENTO JOIN AGENZIEBANCARIE g ON g.CODICE = x.CODAGENZIA WHERE x.CODICE = @p0"
        DallaPiastrella(Of A041_Clienti)("_pbp_X01 _pbp_S03 _pbp_S02", Sub(f)
            f.Cliente = Record(Of Values.Cliente)(sql, c(0), "BANCA GENERICA", tipo)
            Dim carte = CType(Campo(f, "_lstFidelity"), ListView)
            Assert.True(1 = carte.Items.Count, String.Join(" | ", _messaggi))
            ' the customer's card printed: the report's row holds its barcode
            Dim prima = Application.OpenForms.OfType(Of ReportViewer)().ToList()
            Clic(f, "_bnStampaFidelity")
            Using viewer = Application.OpenForms.OfType(Of ReportViewer)().Except(prima).Single()
                Assert.Contains(CStr(Valore("SELECT BARCODE FROM FIDELITY WHERE CODICE = @p0", card)) & " | ", Stampa(viewer))
            End Using
            carte.Items(0).Selected = True
            Scrivi(f, "_txtRicaricaFidelity", "10") : Clic(CType(Campo(f, "_ctrlTastierinoFidelity"), Control), "_bnInvio")
            Scegli(f, "_cmb_categorie", categoria)
            Scrivi(f, "_txtVia", "VIA PO 7") : Clic(f, "_bnInserisce")
            f.Cliente = Record(Of Values.Cliente)(sql, c(1), "BANCA GENERICA", tipo)
            Clic(f, "_bnElimina")
        End Sub)
        Assert.Equal("VIA PO 7 0", CStr(Valore("SELECT CONCAT(VIA, ' ', ELIMINATO) FROM CLIENTI WHERE CODICE = @p0", c(0))))
        Assert.Equal(10.0, CDbl(Valore("SELECT VALORECORRENTE FROM FIDELITY WHERE CODICE = @p0", card)))
        Assert.Equal(categoria, CStr(Valore("SELECT c.DENOMINAZIONE FROM CATEGORIE_ESCLUSE_FIDELITY e JOIN CATEGORIE c ON c.CODICE = e.CODCATEGORIA WHERE e.CODCLIENTE = @p0", c(0))))
        Assert.True(CBool(Valore("SELECT ELIMINATO FROM CLIENTI WHERE CODICE = @p0", c(1))))
        Assert.Equal({CANCEL_CONFIRM_REQUEST}, _messaggi)
    End Sub

    ''' <summary>
    ''' Variants (A09): two variants added, the first found again by its name and its prices changed,
    ''' then given to an article found by its name and copied from it (A046, its copy button) to the
    ''' articles of a category; the second deleted after the confirmation.
    ''' </summary>
    <Fact>
    Public Sub Varianti_InserisceModificaAssociaElimina()
        Dim n = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", "AV" & n, "ARTICOLO " & n)
        Valore("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", "CV" & n, "CATEGORIA " & n)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODCATEGORIA) VALUES (@p0, @p0, @p1)", "AW" & n, "CV" & n)
        DallaPiastrella(Of A045_AnagraficheVarianti)("_pbp_X01 _pbp_S09", Sub(f)
            For Each v In {"PIU " & n, "SENZA " & n}
                Scrivi(f, "_txtdenominazioneVariante", v, "_txtPrezzoPositivo", "1", "_txtPrezzoNegativo", "0") : Clic(f, "_bnInserisce")
            Next
            Dim varianti = CType(Campo(f, "_lsbVarianti"), ListBox)
            Digita(f, "_txtdenominazioneVariante", "PIU " & n)
            varianti.SelectedIndex = 0
            Scrivi(f, "_txtPrezzoPositivo", "2") : Clic(f, "_bnInserisce")
            Digita(f, "_txtdenominazioneVariante", "PIU " & n)
            varianti.SelectedIndex = 0
            Digita(f, "_txtDenominazioneArticolo", "ARTICOLO " & n)
            CType(Campo(f, "_lsbArticoli"), ListBox).SelectedIndex = 0
            Clic(f, "_bnAssocia")
            Using copia = EdicolaTests.AllaFinestra(Of A046_CopiaVarianti)(Sub(g)
                              Scegli(g, "_cmb_categorie", "CATEGORIA " & n)
                              Clic(g, "_bnAssocia")
                              g.Close()
                          End Sub)
                Digita(f, "_txtDenominazioneArticolo", "ARTICOLO " & n)
                CType(Campo(f, "_lsbArticoli"), ListBox).SelectedIndex = 0
                Clic(f, "_bn_copia")
            End Using
            Digita(f, "_txtdenominazioneVariante", "SENZA " & n)
            varianti.SelectedIndex = 0
            Clic(f, "_bnElimina")
        End Sub)
        Assert.Equal("2 0 0", CStr(Valore("SELECT CONCAT(PREZZOPOSITIVO, ' ', PREZZONEGATIVO, ' ', ELIMINATO) FROM VARIANTI WHERE DENOMINAZIONE = @p0", "PIU " & n)))
        For Each articolo In {"AV", "AW"}
            Assert.Equal("PIU " & n, CStr(Valore("SELECT v.DENOMINAZIONE FROM VARIANTI_ARTICOLI va JOIN VARIANTI v ON v.CODVARIANTE = va.CODVARIANTE WHERE va.CODARTICOLO = @p0", articolo & n)))
        Next
        Assert.True(CBool(Valore("SELECT ELIMINATO FROM VARIANTI WHERE DENOMINAZIONE = @p0", "SENZA " & n)))
        Assert.Single(_messaggi)
    End Sub

    ''' <summary>
    ''' Fidelity-card printing (G05): with no "to" customer the print is refused with its message;
    ''' from the first to the second customer, two copies, each card comes twice in the exported report.
    ''' </summary>
    <Fact>
    Public Sub StampaCards_DaClienteAClienteInDueCopie()
        Dim n = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        For Each x In {"A", "B"}
            Valore("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE, COGNOME, NOME) VALUES (@p0, @p1, 'ROSSI', @p2)", "C" & x & n, "CARD " & n & " " & x, "MARIO " & x)
            Valore("INSERT INTO FIDELITY (CODICE, BARCODE, IDTIPOLOGIA) VALUES (@p0, @p0, 2)", "F" & x & n)
            Valore("INSERT INTO FIDELITY_CLIENTI (CODCLIENTE, CODFIDELITY) VALUES (@p0, @p1)", "C" & x & n, "F" & x & n)
        Next
        DallaPiastrella(Of A084_StampaCards)("_pbp_X03 _pbp_S05", Sub(f)
            f.Cliente = New Values.Cliente With {.codice = "CA" & n, .denominazione = "CARD " & n & " A"}
            Clic(f, "_bnEsegui")
            Assert.Equal({_DG("00620504")}, _messaggi)
            Scrivi(f, "_txtAlCliente", "CARD " & n & " B")
            Clic(f, "_bnPiu")
            Dim prima = Application.OpenForms.OfType(Of ReportViewer)().ToList()
            Clic(f, "_bnEsegui")
            Using viewer = Application.OpenForms.OfType(Of ReportViewer)().Except(prima).Single()
                Dim righe = Stampa(viewer).Split(CChar(vbLf))
                Assert.Equal(2, righe.Count(Function(r) r = "FA" & n & " | MARIO A | ROSSI"))
                Assert.Equal(2, righe.Count(Function(r) r = "FB" & n & " | MARIO B | ROSSI"))
            End Using
        End Sub)
        Assert.Single(_messaggi)
    End Sub

    ''' <summary>
    ''' Fingerprint map (G04), its reports: the print chosen in the list, the sales made with its
    ''' card and the card's movements go to the report engine; another card's sale stays out.
    ''' </summary>
    <Fact>
    Public Sub Impronte_VenditeEMovimentiDellaCarta()
        Dim n = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper(), id = CInt(Now.Ticks Mod 100000) + 900000
        Valore("INSERT INTO FIDELITY (CODICE, BARCODE, IMPRONTABIOMETRICA) VALUES (@p0, @p1, @p2), (@p3, @p4, '')", "FI" & n, "PAY" & n, CStr(id), "FX" & n, "PAYX" & n)
        Valore("INSERT INTO IMPRONTEBIOMETRICHE (CODICE, DENOMINAZIONE, IDIMPRONTA, FIDELITY) VALUES (@p0, @p0, @p1, @p2)", "IM" & n, id, "PAY" & n)
        For Each x In {"I", "X"}
            Valore("INSERT INTO SCONTRINI (CODICE, DATA, IDCONTO, CODOPERATORE, CODPOSTAZIONE, TOTALE) VALUES (@p0, NOW(), 1, 'OPE0000000000001', '001', 4)", "S" & x & n)
            Valore("INSERT INTO RIGHESCONTRINI (CODSCONTRINO, CODARTICOLO, DESCRIZIONE, QUANTITA, PREZZOUNITARIO, IMPORTO) VALUES (@p0, 'A', CONCAT('1', @p0), 2, 2, 4)", "S" & x & n)
            Valore("INSERT INTO MOVIMENTI_FIDELITY (CODFIDELITY, DATAMOVIMENTO, VARIAZIONE, CODSCONTRINO, VALOREDOPO) VALUES (@p0, NOW(), -4, @p1, 6)", "F" & x & n, "S" & x & n)
        Next
        Try
            DallaPiastrella(Of A083_ImpronteBiometriche)("_pbp_X03 _pbp_S04", Sub(f)
                CType(Campo(f, "_lstImpronte"), ListView).Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = "IM" & n).Selected = True
                For Each voce In {"_bnVenditeCF=SI" & n, "_bnMovimentiCF=SCARICO | 10 | -4"}
                    Dim prima = Application.OpenForms.OfType(Of ReportViewer)().ToList()
                    Clic(f, voce.Split("="c)(0))
                    Using viewer = Application.OpenForms.OfType(Of ReportViewer)().Except(prima).Single()
                        Dim righe = Stampa(viewer)
                        Assert.Contains(voce.Split("="c)(1), righe)
                        Assert.DoesNotContain("X" & n, righe)
                    End Using
                Next
                Assert.Empty(_messaggi)
            End Sub)
        Finally
            ' the till's tests read the newest receipt code
            Valore("DELETE FROM SCONTRINI WHERE CODICE IN (@p0, @p1)", "SI" & n, "SX" & n)
        End Try
    End Sub

    ''' <summary>
    ''' Registry printouts (I01): the sectors, the newsstand articles, a category with its commission,
    ''' VAT rate and till department, an operator with the address and contacts A023 stores, each to
    ''' the report engine with its rows read from the database as the tables hold them.
    ''' </summary>
    <Fact>
    Public Sub StampeAnagrafiche_SettoriEdicolaCategorieEOperatori()
        Dim n = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        Valore("INSERT INTO SETTORI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", "S" & n, "SETTORE " & n)
        Valore("INSERT INTO TESTATE (CODICEINFORETE, TITOLO, SOTTOTITOLO) VALUES (@p0, @p1, 'SETTIMANALE')", n, "TITOLO " & n)
        Valore("INSERT INTO BARCODESTESTATE (BARCODE, BARCODEUSCITA, CODINFORETE, PREZZO, DATAPUBBLICAZIONE) VALUES ('977123456789', @p1, @p0, 2.5, '20261215')", n, n.Substring(0, 5))
        Valore("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE, IDALIQUOTA, AGIO, REPARTOCASSA) VALUES (@p0, @p1, '1', 1.5, 1)", "K" & n, "CATEGORIA " & n)
        Valore("INSERT INTO OPERATORI (CODICE, DENOMINAZIONE, COGNOME, NOME, UTENTE, VIA, COMUNE, CODICEFISCALE, PIVA, TELEFONO, FAX, NUMEROCELLULARE, INDIRIZZOMAIL, INDIRIZZOWEB, BARCODE) " &
               "VALUES (@p0, @p1, 'ROSSI', 'MARIO', @p0, 'VIA PO 3', 'ROMA', 'RSSMRA', '0123', '06111', '06222', '333', 'op@example.test', 'web.test', '200')", "O" & n, "OPERATORE " & n)
        DallaPiastrella(Of A090_StampeAnagrafiche)("_pbp_X05 _pbp_S01", Sub(f)
            For Each voce In {"_rbSettori=S" & n & " | SETTORE " & n, "_rbAnaEdicola=" & n & " | TITOLO " & n & " | SETTIMANALE | 977123456789 | " & n.Substring(0, 5) & " | " & 2.5D.ToString("0.0000") & " | 20261215",
                              "_rbCategorie=K" & n & " | CATEGORIA " & n & " | 1,5 | 22 | 1",
                              "_rbOperatori=O" & n & " | OPERATORE " & n & " | ROSSI | MARIO | VIA PO 3 | ROMA | RSSMRA | 0123 | 06111 | 06222 | 333 | op@example.test | web.test | 200"}
                CType(Campo(f, voce.Split("="c)(0)), RadioButton).Checked = True
                Clic(f, "_bnEsegui")
                Using viewer = CType(Campo(f, "frmViewer"), Form)
                    Assert.Contains(voce.Split("="c)(1), Stampa(viewer).Split(CChar(vbLf)))
                End Using
            Next
        End Sub)
        Assert.Empty(_messaggi)
    End Sub

    ''' <summary>
    ''' Statistic prints (I02, Giacenze): an article's stock counts the pieces in its packs (8 single,
    ''' 3 packs of 6: 26 in all); a deleted article is left out.
    ''' </summary>
    <Fact>
    Public Sub StampeStatistiche_GiacenzeConLeConfezioniSenzaGliEliminati()
        Dim n = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, GIACENZA) VALUES (@p0, @p1, 8), (@p2, @p2, 5)", "A" & n, "SPAGHETTI " & n, "E" & n)
        Valore("UPDATE ARTICOLI SET ELIMINATO = 1 WHERE CODICE = @p0", "E" & n)
        Valore("INSERT INTO CONFEZIONI (CODICE, CODARTICOLO, DENOMINAZIONE, QUANTITA, CONFEZIONI) VALUES (@p0, @p2, @p0, 6, 3), (@p1, @p2, @p1, 12, 0)", "C6" & n, "C12" & n, "A" & n)
        DallaPiastrella(Of A091_StampeStatistiche)("_pbp_X05 _pbp_S02", Sub(f)
            CType(Campo(f, "_rbGiacenze"), RadioButton).Checked = True
            Clic(f, "_bnEsegui")
            Using viewer = CType(Campo(f, "frmViewer"), Form)
                Dim righe = Stampa(viewer).Split(CChar(vbLf))
                Assert.Contains(righe, Function(r) r.StartsWith("A" & n & " | SPAGHETTI " & n & " | 26 | 8 | 18 | "))
                Assert.DoesNotContain(righe, Function(r) r.StartsWith("E" & n & " | "))
            End Using
        End Sub)
        Assert.Empty(_messaggi)
    End Sub

    ''' <summary>
    ''' Registry printouts (I01): the sector picked through the search (Z010) narrows the articles and
    ''' the packs printouts to the articles of that sector's groups, each with its category, group and
    ''' sector (the article's category as A030 stores it); another sector's article is left out.
    ''' </summary>
    <Fact>
    Public Sub StampeAnagrafiche_ArticoliEConfezioniDelSettoreScelto()
        Dim n = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        For Each x In {"A", "B"}
            Valore("INSERT INTO SETTORI (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", "S" & x & n)
            Valore("INSERT INTO GRUPPI (CODICE, DENOMINAZIONE, CODSETTORE) VALUES (@p0, @p0, @p1)", "G" & x & n, "S" & x & n)
            Valore("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE, CODGRUPPO) VALUES (@p0, @p0, @p1)", "K" & x & n, "G" & x & n)
            Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODCATEGORIA) VALUES (@p0, @p0, @p1)", "A" & x & n, "K" & x & n)
            Valore("INSERT INTO CONFEZIONI (CODICE, CODARTICOLO, DENOMINAZIONE) VALUES (@p0, @p1, @p0)", "C" & x & n, "A" & x & n)
        Next
        ' the search, once open: the sector's name typed and searched, its row clicked
        Dim scegli As EventHandler = Nothing
        scegli = Sub()
                     Dim ricerca = Application.OpenForms.OfType(Of Z010_RicercaGeneralizzata)().FirstOrDefault(Function(z) z.Visible)
                     If ricerca Is Nothing Then Return
                     RemoveHandler _timer.Tick, scegli
                     ricerca.BeginInvoke(New MethodInvoker(
                         Sub()
                             Scrivi(ricerca, "_txtRadice", "SA" & n)
                             Clic(ricerca, "_bnQuery")
                             Dim griglia = CType(Campo(ricerca, "_gridData"), DataGrid)
                             Dim cella = griglia.GetCellBounds(0, 0)
                             ricerca.GetType().GetMethod("_gridData_MouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ricerca,
                                 {griglia, New MouseEventArgs(MouseButtons.Left, 1, cella.X + 2, cella.Y + 2, 0)})
                         End Sub))
                 End Sub
        AddHandler _timer.Tick, scegli
        DallaPiastrella(Of A090_StampeAnagrafiche)("_pbp_X05 _pbp_S01", Sub(f)
            Clic(f, "_bnSettore")
            Assert.Equal("SA" & n, CType(Campo(f, "_txtSettore"), TextBox).Text)
            For Each voce In {"_rbArticoli=A", "_rbConfezioni=C"}
                CType(Campo(f, voce.Split("="c)(0)), RadioButton).Checked = True
                Clic(f, "_bnEsegui")
                Using viewer = CType(Campo(f, "frmViewer"), Form)
                    Dim righe = Stampa(viewer)
                    Assert.Contains(voce.Split("="c)(1) & "A" & n, righe)
                    Assert.Contains("KA" & n & " | GA" & n & " | SA" & n, righe)
                    Assert.DoesNotContain(voce.Split("="c)(1) & "B" & n, righe)
                End Using
            Next
            ' (closing the screen then asks, as the filter is still filled in)
            Assert.Empty(_messaggi)
        End Sub)
    End Sub

    ''' <summary>
    ''' Tobacco updates (G06): a file loaded by the tobacco updater is chosen, its two records set to be
    ''' done again and applied (the known article takes the new price, the unknown one is marked not
    ''' present), then printed to the report engine.
    ''' </summary>
    <Fact>
    Public Sub AggiornamentoTabacchi_ReimpostaApplicaStampa()
        Dim n = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        ' never midnight: that is the date of the update file that AggiornamentoTabacchi.Tests applies
        Dim data = Date.Today.AddMinutes(-(1 + Now.Ticks Mod 1400))
        Valore("INSERT INTO TBAGGTAB_LISTA_AGGIORNAMENTI (DATA, NOMEFILE, EFFETTUATO) VALUES (@p0, @p1, 1)", data, "TAB" & n)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODARTFORNITORE, PREZZOVENDITA) VALUES (@p0, @p0, @p1, 5)", "AT" & n, "T" & n)
        Valore("INSERT INTO TBAGGTAB_RECORD_AGGIORNAMENTI (DATA, CODARTFORNITORE, PREZZO, STATO) VALUES (@p0, @p1, 5.5, 10), (@p0, @p2, 3, 4)", data, "T" & n, "X" & n)
        Dim stati = Function() CStr(Valore("SELECT GROUP_CONCAT(STATO ORDER BY ID) FROM TBAGGTAB_RECORD_AGGIORNAMENTI WHERE DATA = @p0", data))
        DallaPiastrella(Of A085_AggiornamentoTabacchi)("_pbp_X03 _pbp_S06", Sub(f)
            CType(Campo(f, "_lsvAggiornamenti"), ListView).Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(1).Text = "TAB" & n).Selected = True
            Assert.Equal(2, CType(Campo(f, "_lsvRecordAggiornamenti"), ListView).Items.Count)
            Clic(f, "_btnImpostaTuttiDaEseguire")
            Assert.Equal("0,0", stati())
            Clic(f, "_btnRichiamaAggiornamento")
            Assert.Equal("10,4", stati())
            Assert.Equal(5.5, CDbl(Valore("SELECT PREZZOVENDITA FROM ARTICOLI WHERE CODICE = @p0", "AT" & n)))
            Clic(f, "_bn_stampa_aggiornamento")
        End Sub)
        Assert.Equal({_DG("00030512")}, _messaggi)
        Assert.Contains("RPT_AGG_TABACCHI (2 rows)", Assert.Single(_stampe))
        Assert.Contains("T" & n & " | ", _stampe(0))
    End Sub

    ''' <summary>
    ''' Devices of the workstation (G01): with no model the device is refused with its message; a fiscal
    ''' printer and a display added on two free ports, the printer changed to a 56 mm roll, the display
    ''' deleted, the categories routed to the printer.
    ''' </summary>
    <Fact>
    Public Sub Dispositivi_InserisceModificaElimina_ModelloObbligatorio()
        Dim postazione = AppParameters.Postazione
        Valore("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", "T" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper())
        Try
            DallaPiastrella(Of A080_DispositiviStampa)("_pbp_X03 _pbp_S01", Sub(f)
                Clic(f, "_bnInserisce")
                Assert.Equal({_DG("00500505")}, _messaggi)
                For Each dispositivo In {"EPSON FPMATE=COM1", "DISPLAY RCH POS=COM2"}
                    Scegli(f, "_cmbTipoMisuratore", dispositivo.Split("="c)(0)) : Scegli(f, "_CmbPorta", dispositivo.Split("="c)(1))
                    Scrivi(f, "_txtDisplaySize", "20", "_txtDisplayRighe", "2")
                    Clic(f, "_bnInserisce")
                Next
                Dim elenco = CType(Campo(f, "_lsvRegCassa"), ListView)
                elenco.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = "COM1").Selected = True
                CType(Campo(f, "_rdbMin80mm"), RadioButton).Checked = True
                Clic(f, "_bnInserisce")
                elenco.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = "COM2").Selected = True
                Clic(f, "_bnElimina")
                ' every category not yet routed goes to the printer's receipts
                elenco.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = "COM1").Selected = True
                Clic(f, "_btnAggiungiATutteCategorieLibere")
            End Sub)
            Assert.Equal(CInt(Valore("SELECT COUNT(*) FROM CATEGORIE WHERE ELIMINATO = 0")),
                         CInt(Valore("SELECT COUNT(*) FROM REGISTRATORI_CATEGORIE WHERE TIPO = 'REGISTRATORI' AND CODPOSTAZIONE = @p0 AND NOMEPORTA = 'COM1'", postazione)))
            Assert.Equal("COM1 EPSON FPMATE 56 1", CStr(Valore("SELECT GROUP_CONCAT(CONCAT(NOMEPORTA, ' ', DESCRIZIONE, ' ', RULLO, ' ', REGDEFAULT)) FROM REGISTRATORI_POSTAZIONE WHERE CODPOSTAZIONE = @p0", postazione)))
            Assert.Single(_messaggi)
        Finally
            ' the station's devices go: the till's tests print on the station's own devices
            Valore("DELETE FROM REGISTRATORI_POSTAZIONE WHERE CODPOSTAZIONE = @p0", postazione)
            Valore("DELETE FROM REGISTRATORI_CATEGORIE WHERE CODPOSTAZIONE = @p0", postazione)
        End Try
    End Sub

    ''' <summary>
    ''' Devices of the workstation (G01): the model picked with the mouse in its drop-down list (the list
    ''' opened, the model's row clicked, the pick raised by Mono's list while the combo is not focused)
    ''' brings its line defaults, so the device is saved with them.
    ''' </summary>
    <Fact>
    Public Sub Dispositivi_ModelloSceltoColMouse()
        Dim postazione = AppParameters.Postazione
        Try
            DallaPiastrella(Of A080_DispositiviStampa)("_pbp_X03 _pbp_S01", Sub(f)
                Dim modello = CType(Campo(f, "_cmbTipoMisuratore"), ComboBox)
                modello.DroppedDown = True
                ClicDelMouse(CType(Campo(modello, "listbox_ctrl"), Control), 5, modello.ItemHeight * modello.Items.IndexOf("CUSTOM KUBE F") + 2)
                Scegli(f, "_CmbPorta", "COM1")
                Clic(f, "_bnInserisce")
                Assert.Empty(_messaggi)
            End Sub)
            Assert.Equal("CUSTOM KUBE F 9600 N 8 1", CStr(Valore("SELECT CONCAT(DESCRIZIONE, ' ', BAUD, ' ', PARITA, ' ', DATO, ' ', STOP) FROM REGISTRATORI_POSTAZIONE WHERE CODPOSTAZIONE = @p0 AND NOMEPORTA = 'COM1'", postazione)))
        Finally
            Valore("DELETE FROM REGISTRATORI_POSTAZIONE WHERE CODPOSTAZIONE = @p0", postazione)
        End Try
    End Sub

    ''' <summary>
    ''' Devices of the workstation (G01): a display size with a fraction is refused with its message,
    ''' and the entry stays on screen, unsaved.
    ''' </summary>
    <Fact>
    Public Sub Dispositivi_DisplayConDecimali_Rifiutato()
        Dim postazione = AppParameters.Postazione
        Try
            DallaPiastrella(Of A080_DispositiviStampa)("_pbp_X03 _pbp_S01", Sub(f)
                Scegli(f, "_cmbTipoMisuratore", "DISPLAY RCH POS") : Scegli(f, "_CmbPorta", "COM2")
                Scrivi(f, "_txtDisplaySize", "20,5", "_txtDisplayRighe", "2")
                Clic(f, "_bnInserisce")
                Assert.Equal({_DG("00500511")}, _messaggi)
                Assert.Equal("20,5", CType(Campo(f, "_txtDisplaySize"), TextBox).Text)
            End Sub)
            Assert.Equal(0, CInt(Valore("SELECT COUNT(*) FROM REGISTRATORI_POSTAZIONE WHERE CODPOSTAZIONE = @p0", postazione)))
        Finally
            Valore("DELETE FROM REGISTRATORI_POSTAZIONE WHERE CODPOSTAZIONE = @p0", postazione)
        End Try
    End Sub

    ''' <summary>
    ''' Newsstand imported list (E04): the dailies imported on a day, with their totals, and the
    ''' preview of that list in the report engine.
    ''' </summary>
    <Fact>
    Public Sub EdicolaImportazioni_ListaTotaliEAnteprima()
        Dim n = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        Dim giorno = New Date(2001, 1, 1).AddDays(Now.Ticks Mod 7000)
        Valore("INSERT INTO TESTATE (CODICEINFORETE, TITOLO) VALUES (@p0, @p1)", n, "QUOTIDIANO " & n)
        For Each uscita In {"001", "002"}
            Valore("INSERT INTO BARCODESTESTATE (BARCODE, BARCODEUSCITA, CODINFORETE, PERIODICITA, FORNITO, PREZZO, DATAULTIMOAGGIORNAMENTO) " &
                   "VALUES ('977000000001', @p1, @p0, 'Q', '5', 1.5, @p2)", n, uscita & n.Substring(0, 2), giorno)
        Next
        DallaPiastrella(Of A053_EdicolaImportazioniRalretor)("_pbp_X01 _pbp_S07 _pbp_S04", Sub(f)
            CType(Campo(f, "_dtp_data_import"), DateTimePicker).Value = giorno
            CType(Campo(f, "_chk_quotidiani"), CheckBox).Checked = True
            CType(Campo(f, "_chk_illustrati"), CheckBox).Checked = False
            Clic(f, "_bn_esegui")
            Assert.Equal("2 10", CType(Campo(f, "_txt_ntestate"), TextBox).Text & " " & CType(Campo(f, "_txt_ncopie"), TextBox).Text)
            Clic(f, "_bnAnteprima")
        End Sub)
        Assert.Contains("RPT_LISTARALRETOR (2 rows)", Assert.Single(_stampe))
        Assert.Contains("QUOTIDIANO " & n, _stampe(0))
        Assert.Empty(_messaggi)
    End Sub

    ''' <summary>Newsstand imported list (E04): the list of a day shows its nine columns once, under their headers, the title under Titolo.</summary>
    <Fact>
    Public Sub EdicolaImportazioni_NoveColonneUnaVolta()
        Dim n = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper(), giorno = New Date(2001, 1, 1).AddDays(Now.Ticks Mod 7000)
        Valore("INSERT INTO TESTATE (CODICEINFORETE, TITOLO) VALUES (@p0, @p1)", n, "QUOTIDIANO " & n)
        Valore("INSERT INTO BARCODESTESTATE (BARCODE, BARCODEUSCITA, CODINFORETE, PERIODICITA, FORNITO, PREZZO, DATAULTIMOAGGIORNAMENTO) VALUES ('977000000001', @p2, @p0, 'Q', '5', 1.5, @p1)", n, giorno, "9" & n.Substring(0, 4))
        Dim colonne As String() = Nothing, titolo As String = Nothing
        DallaPiastrella(Of A053_EdicolaImportazioniRalretor)("_pbp_X01 _pbp_S07 _pbp_S04", Sub(f)
            CType(Campo(f, "_dtp_data_import"), DateTimePicker).Value = giorno
            Clic(f, "_bn_esegui")
            Dim g = CType(Campo(f, "_dgv_lista"), DataGridView)
            Dim viste = g.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
            colonne = viste.Select(Function(c) c.HeaderText).ToArray()
            titolo = CStr(g.Rows(0).Cells(viste(2).Index).FormattedValue)
        End Sub)
        Assert.Equal(Enumerable.Range(503, 9).Select(Function(k) _DG("00380" & k)).ToArray(), colonne)
        Assert.Equal("QUOTIDIANO " & n, titolo)
    End Sub

    ''' <summary>Newsstand article edit (E01): a scanned code of a length no issue has is refused with its message.</summary>
    <Fact>
    Public Sub AnagraficaEdicola_BarcodeDiLunghezzaNonStandardRifiutato()
        DallaPiastrella(Of A050_AnagraficaEdicola)("_pbp_X01 _pbp_S07 _pbp_S01", Sub(f)
            Dim casella = CType(Campo(f, "_txtCodiceABarre"), TextBox)
            casella.Text = "9771234567890123"
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(casella, {New KeyPressEventArgs(ChrW(Keys.Enter))})
            Assert.Equal("", casella.Text)
        End Sub)
        Assert.Equal({"barcode di lunghezza non Standard"}, _messaggi)
    End Sub

    ''' <summary>Newsstand bundles (E02): of two bundles in the list, the one chosen in the grid is deleted.</summary>
    <Fact>
    Public Sub EdicolaBundle_ElencoEliminaIlScelto()
        Dim n = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        For Each x In {"A", "B"}
            Valore("INSERT INTO BOUNDED (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", "BN" & n & x)
        Next
        DallaPiastrella(Of A051_EdicolaBundle)("_pbp_X01 _pbp_S07 _pbp_S02", Sub(f)
            Dim griglia = CType(Campo(f, "_gridBoundle"), DataGrid)
            Dim righe = CType(griglia.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("CODICE"))).ToList()
            Assert.Contains("BN" & n & "A", righe)
            griglia.CurrentCell = New DataGridCell(righe.IndexOf("BN" & n & "B"), 0)
            Clic(f, "_bnElimina")
            Assert.DoesNotContain("BN" & n & "B", CType(griglia.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("CODICE"))))
        End Sub)
        Assert.Equal("0 1", CStr(Valore("SELECT GROUP_CONCAT(ELIMINATO ORDER BY CODICE SEPARATOR ' ') FROM BOUNDED WHERE CODICE LIKE CONCAT('BN', @p0, '%')", n)))
        Assert.Empty(_messaggi)
    End Sub

    ''' <summary>
    ''' Treatments of a customer (C02, its history tab): the history loaded with the customer, printed on
    ''' the system printer chosen (a job in the printer stand-in's spool folder).
    ''' </summary>
    <Fact>
    Public Sub Clienti_CronologiaTrattamentiStampata()
        Dim n = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        Dim stampante = Path.Combine(If(Environment.GetEnvironmentVariable("WINSTUB_SPOOL"), "/tmp/winspool"), "Registri-" & n)
        Directory.CreateDirectory(stampante)
        Valore("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", "CT" & n, "CLIENTE " & n)
        Valore("INSERT INTO TRATTAMENTI_CRONOLOGIA (CODCLIENTE, TRATTAMENTO, OPERATORE, NOTE, DATATRATTAMENTO) VALUES (@p0, 'PIEGA', 'ANNA', 'CAPELLI LUNGHI', NOW())", "CT" & n)
        DallaPiastrella(Of A041_Clienti)("_pbp_X01 _pbp_S03 _pbp_S02", Sub(f)
            f.Cliente = Record(Of Values.Cliente)("SELECT CODICE, DENOMINAZIONE, '0' AS INORDINE, '0' AS NONINAUTOMATICO FROM CLIENTI WHERE CODICE = @p0", "CT" & n)
            Dim storia = CType(Campo(f, "_lswCronologiaTrattamenti"), ListView)
            Assert.Equal("PIEGA ANNA CAPELLI LUNGHI", String.Join(" ", storia.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(3).Select(Function(x) x.Text)))
            Scegli(f, "_cmbStampantiDiSistema", "Registri-" & n)
            Clic(f, "_bnStampaCronologia")
        End Sub)
        ' the job goes, the printer stays: Mono keeps the printers it has listed, and a later print to a
        ' removed one (the first in name order is the default) fails in another test
        File.Delete(Assert.Single(Directory.GetFiles(stampante, "*.ps")))
        Assert.Empty(_messaggi)
    End Sub

    ''' <summary>
    ''' The till in the main window, logged in: its close-bill button and the keypad's OK lie inside
    ''' the part of the till the main window shows, as designed (the forms' font "Microsoft Sans Serif"
    ''' drawn with a metric-compatible font, Resources/fonts.conf; a wider one scales every control
    ''' past the till's right edge).
    ''' </summary>
    <Fact>
    Public Sub Principale_CassaConChiudiContoEOkDentro()
        Assert.True(Libreria_Impostazioni.ACCESSOUTENTE_LOGIN("ADMIN", "1234"))
        Using w As New A010_Principale()
            w.Show()
            Application.DoEvents()
            Dim cassa = CType(Campo(w, "A012_Scontrino1"), Control)
            Dim vista = Drawing.Rectangle.Intersect(cassa.RectangleToScreen(cassa.ClientRectangle), w.RectangleToScreen(w.ClientRectangle))
            For Each nome In {"_btnChiudiConto", "_btnPULS_OK"}
                Dim b = CType(Campo(cassa, nome), Control)
                Dim r = b.RectangleToScreen(b.ClientRectangle)
                Assert.True(vista.Contains(r), nome & " " & r.ToString() & " outside " & vista.ToString())
            Next
        End Using
        Assert.Empty(_messaggi)
    End Sub

End Class
