Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Windows.Forms
Imports ElriTor

''' <summary>
''' What Retail sets up after its licence check before A110_Ordini opens: the run folder
''' (006_Retail/src/bin/Debug, so ..\..\Configs is found), AppParameters from Impostazioni.xml,
''' the dictionary, an error-trace folder. A WinForms timer answers the message boxes (OK) and records
''' their text.
''' </summary>
Friend Module Banco
    ''' <summary>
    ''' Holds one entry per message box answered, made of its control texts joined with " | ".
    ''' </summary>
    Friend ReadOnly Messaggi As New List(Of String)
    ''' <summary>
    ''' A one-shot handler for the next visible modal form that is not a message box. A test sets it
    ''' before the call that opens that dialog.
    ''' </summary>
    Friend Dialogo As Action(Of Form)
    ''' <summary>
    ''' Set once the one-time setup below has run. Later calls only reset the messages, the handler
    ''' and the timer.
    ''' </summary>
    Private _pronto As Boolean
    Private _timer As Timer

    Friend Sub Prepara()
        Messaggi.Clear()
        Dialogo = Nothing
        ' The timer ticks on the thread that made it, the one whose dialogs it answers.
        If _timer IsNot Nothing Then _timer.Dispose()
        ' A WinForms timer ticks only while a message loop runs. A modal dialog's own loop
        ' provides one, so boxes opened during a call still get answered.
        _timer = New Timer With {.Interval = 50}
        AddHandler _timer.Tick, AddressOf Rispondi
        _timer.Start()
        ' Process-wide setup runs once per test process. The working directory and settings stay
        ' as the first call left them.
        If _pronto Then Return
        Dim dir As New DirectoryInfo(Path.GetDirectoryName(GetType(Banco).Assembly.Location))
        ' Walks up from the test assembly's folder until a parent holds 006_Retail. If none does,
        ' dir becomes Nothing and the loop throws.
        While Not Directory.Exists(Path.Combine(dir.FullName, "006_Retail"))
            dir = dir.Parent
        End While
        Dim run As String = Path.Combine(dir.FullName, "006_Retail", "src", "bin", "Debug")
        ' Created if absent, so the working directory can point there even before any build output
        ' exists.
        Directory.CreateDirectory(run)
        Environment.CurrentDirectory = run
        AppParameters.Initialize()
        Libreria_Impostazioni._VG_linguaRoot = Path.Combine(dir.FullName, "006_Retail", "src", "LINGUE", "ITALIANO.xml")
        ' Loads the dictionary only after its path is set on the line above.
        Libreria_Impostazioni.CaricoDizionarioLocalizzazione()
        Libreria_Impostazioni._VG_errRoot = Path.Combine(Path.GetTempPath(), "libordini-tests") & "\"
        _pronto = True
    End Sub

    Private Sub Rispondi(ByVal sender As Object, ByVal e As EventArgs)
        ' The open-forms list is copied first, because closing a form while iterating
        ' Application.OpenForms would change the collection.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If TypeOf f Is VisoreMessaggi AndAlso f.Visible Then
                Messaggi.Add(String.Join(" | ", Testi(f)))
                ' Setting DialogResult on a form shown modally closes it, and the waiting code
                ' receives OK.
                f.DialogResult = DialogResult.OK
            ElseIf f.Modal AndAlso f.Visible AndAlso Dialogo IsNot Nothing Then
                ' The handler is cleared before it runs, so a tick during it, or any later modal
                ' form, does not call it again.
                Dim d = Dialogo
                Dialogo = Nothing
                d(f)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Depth-first: each child's non-empty text comes before its own children's. A panel with empty
    ''' text holding a label "Totale" and a button "OK" yields "Totale", then "OK".
    ''' </summary>
    Private Iterator Function Testi(ByVal c As Control) As IEnumerable(Of String)
        For Each x As Control In c.Controls
            If x.Text <> "" Then Yield x.Text
            For Each t In Testi(x)
                Yield t
            Next
        Next
    End Function

    ''' <summary>A form holding the control with the host's buttons it drives, as A110_Ordini does.</summary>
    Friend Function Ospita(ByVal controllo As Control) As Form
        Dim f As New Form With {.Width = 1024, .Height = 768}
        ' Adds four plain buttons carrying only the host's names. No handlers are attached to them
        ' here.
        For Each nome In {Libreria_Impostazioni.BOTTONE_INSERISCI, Libreria_Impostazioni.BOTTONE_CANCELLA,
                          Libreria_Impostazioni.BOTTONE_ANNULLA, Libreria_Impostazioni.BOTTONE_SPOSTA_ORDINE}
            f.Controls.Add(New Button With {.Name = nome})
        Next
        f.Controls.Add(controllo)
        f.Show()
        ' Lets the new form process its pending messages before the test goes on.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Looks for a field, then a property, ignoring case and visibility. It walks up the base types
    ''' because GetField does not return a base class's private fields. If nothing matches anywhere,
    ''' it throws MissingFieldException. A value of another type fails the CType conversion.
    ''' </summary>
    Friend Function Campo(Of T)(ByVal o As Object, ByVal nome As String) As T
        Dim ty As Type = o.GetType()
        While ty IsNot Nothing
            Dim fi = ty.GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase)
            If fi IsNot Nothing Then Return CType(fi.GetValue(o), T)
            Dim pi = ty.GetProperty(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase)
            If pi IsNot Nothing Then Return CType(pi.GetValue(o), T)
            ty = ty.BaseType
        End While
        Throw New MissingFieldException(o.GetType().Name, nome)
    End Function

    ''' <summary>A click on a row of one of the control's grids, through its mouse handler.</summary>
    Friend Sub CliccaRiga(ByVal controllo As Object, ByVal griglia As String, ByVal gestore As String, ByVal riga As Integer)
        Dim g As DataGrid = Campo(Of DataGrid)(controllo, griglia)
        Application.DoEvents()
        ' Point is a structure, so Nothing is (0,0), which is used here to mean "not found".
        Dim punto As Point = Nothing
        ' Scans the grid every 2 pixels down and 8 across for the first point that hit-tests to
        ' the requested row past its first column. The inner Exit For stops at that point, and the
        ' outer check stops the row scan.
        For y = 0 To g.Height - 1 Step 2
            For x = 0 To g.Width - 1 Step 8
                Dim h = g.HitTest(x, y)
                If h.Row = riga AndAlso h.Column > 0 Then punto = New Point(x, y) : Exit For
            Next
            If punto <> Nothing Then Exit For
        Next
        ' A row scrolled out of view, or beyond the data, gives no hit, so the click fails with
        ' this message.
        If punto = Nothing Then Throw New Exception("row " & riga & " of " & griglia & " not shown")
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, punto.X, punto.Y, 0)
        ' Calls the control's private mouse handler with the grid as sender, as a real left click
        ' would.
        controllo.GetType().GetMethod(gestore, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(controllo, {g, e})
    End Sub

    ''' <summary>Runs parameterised SQL (@p0, @p1, ...) on the Retail database.</summary>
    Friend Function Sql(ByVal testo As String, ParamArray valori() As Object) As DataTable
        Using cn As New SqlConnection(GestioneDB.getStringConnection(Values.Applicativo.Retail))
            cn.Open()
            Using cmd As New SqlCommand(testo, cn)
                For i = 0 To valori.Length - 1
                    ' SqlClient treats a parameter whose value is Nothing as not supplied. Nothing
                    ' is therefore sent as DBNull.Value, which stores SQL NULL.
                    cmd.Parameters.AddWithValue("@p" & i, If(valori(i), DBNull.Value))
                Next
                Dim t As New DataTable
                Using da As New SqlDataAdapter(cmd)
                    ' Fill also runs statements that return no rows and leaves the table empty.
                    ' This lets one helper serve INSERT, UPDATE and DELETE too.
                    da.Fill(t)
                End Using
                Return t
            End Using
        End Using
    End Function

    ''' <summary>Empties the order tables and lays out one supplier with two articles and two customers.</summary>
    Friend Sub Anagrafiche(Optional ByVal interno As Boolean = False, Optional ByVal mail As String = "fornitore@fornitori.local")
        ' Each call starts from empty order tables, so a test never sees orders or counters left
        ' by another.
        For Each t In {"VOCIRICEVUTE", "VOCIINORDINE_CLIENTI", "VOCIINORDINE", "ORDINI", "CONTATOREORDINI", "CONTATOREVOCIINORDINE",
                       "CONFEZIONI", "FORNITORI", "CLIENTI"}
            Sql("DELETE FROM " & t)
        Next
        ' Only the payment type used below is removed and added again. Other payment types stay.
        Sql("DELETE FROM TIPOLOGIEPAGAMENTI WHERE CODICE = @p0", "PAG1")
        ' the articles, but the menu article the database script ships (Impostazioni.xml MENU_CodiceArticolo)
        Sql("DELETE FROM ARTICOLI WHERE CODICE <> 'MENU000000000001'")
        Sql("INSERT INTO TIPOLOGIEPAGAMENTI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", "PAG1", "Rimessa diretta")
        Sql("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE, MAIL, INTERNO, CODPAGAMENTO) VALUES (@p0, @p1, @p2, @p3, @p4)",
            "FOR1", "Grossista Uno", mail, interno, "PAG1")
        Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODFORNITORE, CODARTFORNITORE, PREZZO, PREZZOVENDITA, ALIQUOTAIVA, GIACENZA) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)",
            "1A0000000000001", "Acqua minerale", "FOR1", "AQ01", 2.0, 3.0, 22.0, 5.0)
        ' The second article is stored with zero stock, while the first has 5.
        Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODFORNITORE, CODARTFORNITORE, PREZZO, PREZZOVENDITA, ALIQUOTAIVA, GIACENZA) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)",
            "1A0000000000002", "Pane", "FOR1", "PA01", 1.5, 2.0, 4.0, 0.0)
        Sql("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", "CL1", "Negozio")
        Sql("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", "CL2", "Bar")
    End Sub

    ''' <summary>
    ''' A draft order with lines (article, quantity, customer) written through OrdiniCompilazione's
    ''' header and line tabs, the way A110's Inserisci button does.
    ''' </summary>
    Friend Function CompilaOrdine(ByVal c As OrdiniCompilazione, ParamArray righe()() As Object) As String
        ' The header comes first. On tab 0 the supplier, order number 7 and payment are filled in,
        ' and Inserisci stores them.
        c.InizializzaVariabiliMembro()
        c.TabControl.SelectedIndex = 0
        c.CallPopolaGridIntestazioneOrdini()
        c.Fornitore = "Grossista Uno"
        Campo(Of TextBox)(c, "_txtNOrd").Text = "7"
        Campo(Of ComboBox)(c, "_cmbPagamenti").Text = "Rimessa diretta"
        ' The error text includes the message boxes answered so far.
        If Not c.Inserisci() Then Throw New Exception("header not inserted: " & String.Join("; ", Messaggi))
        c.TabControl.SelectedIndex = 1
        Dim ordini = Campo(Of ComboBox)(c, "_cmbInsertOrdineSelezionato")
        ' The order combo's last entry is taken to be the header just inserted.
        ordini.SelectedIndex = ordini.Items.Count - 1
        For Each r In righe
            ' Each row is {article code, quantity, customer name}. The quantity and customer go
            ' through their text boxes as typed text.
            c.Articolo = Funzioni.GetArticoloFromCode(CStr(r(0)))
            Campo(Of TextBox)(c, "_txtQta").Text = CStr(r(1))
            Campo(Of ComboBox)(c, "_cmbClienti").Text = CStr(r(2))
            If Not c.Inserisci() Then Throw New Exception("line not inserted: " & String.Join("; ", Messaggi))
        Next
        ' Returns the code of the order the lines were written to.
        Return c.CodiceOrdineCorrente
    End Function

    ''' <summary>A local SMTP peer on port 25 that keeps the messages it receives (envelope and data).</summary>
    Friend Class PeerSmtp
        Implements IDisposable
        ''' <summary>
        ''' Listens on fixed port 25. The listener starts in the constructor, which throws if the
        ''' port is taken.
        ''' </summary>
        Private ReadOnly _ascolto As New TcpListener(IPAddress.Loopback, 25)
        Friend ReadOnly Ricevuti As New List(Of String)

        Friend Sub New()
            _ascolto.Start()
            Dim t As New Threading.Thread(AddressOf Servi) With {.IsBackground = True}
            t.Start()
        End Sub

        Private Sub Servi()
            Try
                While True
                    ' Serves one connection at a time. The reader and writer are closed along with
                    ' it.
                    Using cl = _ascolto.AcceptTcpClient(), s = cl.GetStream(),
                          r As New StreamReader(s), w As New StreamWriter(s) With {.AutoFlush = True, .NewLine = vbCrLf}
                        Dim posta As New System.Text.StringBuilder
                        w.WriteLine("220 localhost")
                        Do
                            Dim riga = r.ReadLine()
                            If riga Is Nothing Then Exit Do
                            ' Command lines are kept as well, so the envelope (sender and
                            ' recipient) is in the recorded text alongside the data.
                            posta.AppendLine(riga)
                            Dim cmd = riga.ToUpperInvariant()
                            If cmd.StartsWith("EHLO") OrElse cmd.StartsWith("HELO") Then
                                w.WriteLine("250 localhost")
                            ElseIf cmd = "DATA" Then
                                w.WriteLine("354 go on")
                                Do
                                    riga = r.ReadLine()
                                    ' The body ends at a lone dot or when the connection closes.
                                    If riga Is Nothing OrElse riga = "." Then Exit Do
                                    posta.AppendLine(riga)
                                Loop
                                ' recorded before the answer, so the sender's return finds it
                                SyncLock Ricevuti
                                    Ricevuti.Add(posta.ToString())
                                End SyncLock
                                w.WriteLine("250 accepted")
                            ElseIf cmd = "QUIT" Then
                                w.WriteLine("221 bye")
                                Exit Do
                            Else
                                w.WriteLine("250 ok")
                            End If
                        Loop
                    End Using
                End While
            Catch ex As Exception
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stopping the listener makes the pending accept throw, and the catch-all then ends
            ' the serving thread.
            _ascolto.Stop()
        End Sub
    End Class
End Module
