''' <summary>
''' Shared helpers for the order user controls. They run stored procedures on the OrdinoImmediato
''' connection string, fill combo boxes and suggestion list boxes from the results, look up an
''' article code and pass the matching Articolo or Confezione into the calling control, clear input
''' fields, and write the VAT totals. Each database method opens its own SqlConnection and hands it
''' to CheckConnection in a Finally block, so no connection is shared between calls. The caller's
''' DataSet is the only shared state: results are filled into it under fixed table names, and the
''' combo loaders usually drop those tables again. The tab name passed in decides which concrete
''' control type (OrdiniCompilazione, OrdiniRicezione, OrdiniEvasi, OrdiniDaSaldare) the UserControl
''' argument is cast to. All methods except ClearInput catch their own exceptions and report them
''' through TraceErr and MSG_ERR instead of throwing to the caller.
''' </summary>
Public Class MetodiVari
    Private Const MSGPREFX As String = "0804"
    Private Const NESSUN_ERRORE As Integer = 0
    Private Const NOMECLASSE As String = "MetodiVari"


#Region "Metodi Public"

    ''' <summary>
    ''' Fills a combo from a table, choosing the column by the table's name. PAGAMENTI and CLIENTI
    ''' show DENOMINAZIONE, UNITA shows VALORE, and the four order tables show number and supplier.
    ''' A table with any other name leaves the combo untouched, not even cleared. Each cell goes
    ''' through ToString, so a DBNull cell becomes an empty entry. A Nothing table raises an
    ''' exception inside the Try, which is reported rather than thrown.
    ''' </summary>
    Public Shared Sub LoadCombo(ByRef c As Windows.Forms.ComboBox, ByVal tb As DataTable)
        Try
            Dim row As DataRow
            ' String.Equals here is ordinal and case-sensitive, so a table filled as "Pagamenti"
            ' would match no branch and the combo would keep its old items.
            If tb.TableName.Equals("PAGAMENTI") Then
                ' Clearing before the loop makes every call replace the items instead of adding to
                ' what an earlier call loaded.
                c.Items.Clear()
                For Each row In tb.Rows()
                    ElriTor.OLD_FUNCTION.WriteOnComboBox(c, row("DENOMINAZIONE").ToString())
                Next
            ElseIf tb.TableName.Equals("UNITA") Then
                c.Items.Clear()
                For Each row In tb.Rows()
                    ElriTor.OLD_FUNCTION.WriteOnComboBox(c, row("VALORE").ToString())
                Next
            ElseIf tb.TableName.Equals("CLIENTI") Then
                c.Items.Clear()
                For Each row In tb.Rows()
                    ElriTor.OLD_FUNCTION.WriteOnComboBox(c, row("DENOMINAZIONE").ToString())
                Next
            ElseIf tb.TableName.Equals("ORDINI") Or tb.TableName.Equals("ORDINI_SPEDITI") Or tb.TableName.Equals("ORDINI_EVASI") Or tb.TableName.Equals("ORDINI_DA_SALDARE") Then
                c.Items.Clear()
                For Each row In tb.Rows()
                    ' Order entries join number and supplier with " - ". For example, order 12 of
                    ' supplier ABC appears as "12 - ABC", so the order number is the text before
                    ' the first " - " of the selected item.
                    ElriTor.OLD_FUNCTION.WriteOnComboBox(c, row("NUMEROORDINE").ToString() & " - " & row("DENOMINAZIONEFORNITORE").ToString())
                Next
            End If
        Catch ex As Exception
            ' The error is not rethrown. TraceErr receives the exception with the global error
            ' root and mode, its result is shown by MSG_ERR, and the caller goes on as if the load
            ' had finished.
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode) _
                                                                    , True)
        End Try
    End Sub


    ''' <summary>
    ''' Loads the payment types from SP_SELECT_TIPOLOGIEPAGAMENTI into cmb, using ds only to hold
    ''' the PAGAMENTI table for the duration of the call. ds must not already contain a PAGAMENTI
    ''' table when this is called. Fill would add the new rows to the existing ones, and the combo
    ''' would show both sets together.
    ''' </summary>
    Public Shared Sub LoadComboPagamenti(ByRef cmb As Windows.Forms.ComboBox, ByRef ds As DataSet)
        Dim cn As System.Data.SqlClient.SqlConnection = Nothing

        Try
            If IsNothing(cn) Then
                cn = New System.Data.SqlClient.SqlConnection
            End If
            ' A new connection is opened on every call. It is released only through
            ' CheckConnection in the Finally block, which runs even when Open itself fails.
            cn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.OrdinoImmediato)
            cn.Open()

            Dim cmd As System.Data.SqlClient.SqlCommand = cn.CreateCommand
            cmd.CommandText = "SP_SELECT_TIPOLOGIEPAGAMENTI"
            cmd.CommandType = CommandType.StoredProcedure
            ' The only parameter is an empty prefix, sent as NVarChar of length 100, so the
            ' procedure receives no filter text from this method.
            ElriTor.OLD_FUNCTION.AddParameter(cmd, "@prefx", ParameterDirection.Input, "", SqlDbType.NVarChar, 100)
            Dim da As New SqlClient.SqlDataAdapter(cmd)

            da.Fill(ds, "PAGAMENTI")

            ' LoadCombo picks the DENOMINAZIONE column only because the table was filled under the
            ' name PAGAMENTI. Renaming the table here would leave the combo unchanged.
            LoadCombo(cmb, ds.Tables("PAGAMENTI"))


            ' Dropping the table keeps ds free of PAGAMENTI between calls, which is what lets the
            ' next Fill start from an empty table. When Fill throws, control goes to the Catch
            ' before this line.
            ds.Tables.Remove("PAGAMENTI")

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode) _
                                                                , True)
        Finally
            ' Runs on success and on failure alike, so CheckConnection can receive a connection
            ' that is open, closed or never opened.
            ElriTor.OLD_FUNCTION.CheckConnection(cn)
        End Try
    End Sub


    ''' <summary>
    ''' Loads the VALORE column returned by SP_SELECT_UNITA_BYCODARTICOLO for codiceArticolo into
    ''' cmb. It follows the same open, fill, load and drop sequence as LoadComboPagamenti, with the
    ''' table named UNITA, and the same rule that ds must not already hold that table.
    ''' </summary>
    Public Shared Sub LoadComboUnita(ByRef cmb As Windows.Forms.ComboBox, ByVal codiceArticolo As String, ByRef ds As DataSet)
        Dim cn As System.Data.SqlClient.SqlConnection = Nothing

        Try
            If IsNothing(cn) Then
                cn = New System.Data.SqlClient.SqlConnection
            End If
            cn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.OrdinoImmediato)
            cn.Open()

            Dim cmd As System.Data.SqlClient.SqlCommand = cn.CreateCommand
            cmd.CommandText = "SP_SELECT_UNITA_BYCODARTICOLO"
            cmd.CommandType = CommandType.StoredProcedure
            ' The article code is the only filter and is sent as NChar of length 16.
            ElriTor.OLD_FUNCTION.AddParameter(cmd, "codeArticle", ParameterDirection.Input, codiceArticolo, SqlDbType.NChar, 16)
            Dim da As New SqlClient.SqlDataAdapter(cmd)

            da.Fill(ds, "UNITA")

            LoadCombo(cmb, ds.Tables("UNITA"))


            ' Dropping UNITA means a second call for another article shows only that article's
            ' rows, not both sets appended together.
            ds.Tables.Remove("UNITA")

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode) _
                                                                , True)
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Runs SP_SELECT_CLIENTI_BYCODARTICOLO for codiceArticolo on every call, but reloads cmb only
    ''' when cTxtDenArt contains text. When the text box is empty, the combo keeps its previous
    ''' items and the freshly filled CLIENTI table stays in ds until the next call.
    ''' </summary>
    Public Shared Sub LoadComboClienti(ByRef cmb As Windows.Forms.ComboBox, ByVal cTxtDenArt As System.Windows.Forms.TextBox, ByVal codiceArticolo As String, ByRef ds As DataSet)
        Dim cn As System.Data.SqlClient.SqlConnection = Nothing


        Try
            If IsNothing(cn) Then
                cn = New System.Data.SqlClient.SqlConnection
            End If
            cn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.OrdinoImmediato)
            cn.Open()


            Dim cmd As System.Data.SqlClient.SqlCommand = cn.CreateCommand
            cmd = cn.CreateCommand
            cmd.CommandText = "SP_SELECT_CLIENTI_BYCODARTICOLO"
            cmd.CommandType = CommandType.StoredProcedure
            ElriTor.OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Input, codiceArticolo, SqlDbType.NChar, 16)
            Dim da As New SqlClient.SqlDataAdapter(cmd)

            ' Clearing an existing CLIENTI table first stops rows left by an earlier call, such as
            ' one that skipped the reload because the text box was empty, from mixing with the new
            ' ones.
            If ds.Tables.Contains("CLIENTI") Then
                ds.Tables("CLIENTI").Clear()
            End If
            da.Fill(ds, "CLIENTI")
            ' And evaluates both operands. Whenever Fill returned a result set the table is
            ' present, so the length of cTxtDenArt is then the deciding condition.
            If (ds.Tables.Contains("CLIENTI")) And (cTxtDenArt.TextLength > 0) Then
                LoadCombo(cmb, ds.Tables("CLIENTI"))
                ds.Tables.Remove("CLIENTI")
            End If

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode) _
                                                                , True)
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the child controls of ContainerToClean, descending into group boxes and into each page
    ''' of a tab control. It resets text boxes and combo boxes and unchecks check boxes. Types are
    ''' matched on their exact full type name, so a class derived from TextBox, ComboBox, CheckBox,
    ''' GroupBox or TabControl is skipped, and other containers such as a Panel are not searched.
    ''' There is no Try here, so an exception from a control reaches the caller.
    ''' </summary>
    Public Shared Sub ClearInput(ByRef ContainerToClean As Windows.Forms.Control)
        Dim controllo As System.Windows.Forms.Control
        Dim singleControl As System.Windows.Forms.Control

        For Each controllo In ContainerToClean.Controls
            'Per gestire pannello con etichetta
            If controllo.GetType().ToString().Equals("System.Windows.Forms.GroupBox") Then
                LIBOrdini.MetodiVari.ClearInput(controllo)
            ElseIf controllo.GetType().ToString().Equals("System.Windows.Forms.TabControl") Then
                ' A TabControl's children are its tab pages. Each page is passed in as the
                ' container, so the controls on every page are cleared, not only those on the page
                ' being shown.
                For Each singleControl In controllo.Controls
                    LIBOrdini.MetodiVari.ClearInput(singleControl)
                Next
            Else
                If controllo.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or controllo.GetType().ToString().Equals("System.Windows.Forms.ComboBox") Then
                    ' The control named _txtInsertTotOrdine keeps its text through every clear,
                    ' while every other matched text box and combo box is reset.
                    If Not controllo.Name.Equals("_txtInsertTotOrdine") Then
                        ' ResetText returns Text to its default; for a ComboBox this affects the
                        ' displayed text but does not remove its items.
                        controllo.ResetText()
                    End If
                ElseIf controllo.GetType().ToString().Equals("System.Windows.Forms.CheckBox") Then
                    DirectCast(controllo, Windows.Forms.CheckBox).Checked = False
                End If
            End If
        Next
    End Sub


    Public Shared Sub ExtractArticoloByCodArtFornitore(ByRef userControlCaller As Windows.Forms.UserControl, ByRef codArtFornitore As String, ByRef denFornitore As String, ByRef codiceArticolo As String, ByRef nomeTabControllo As String)
        Dim cn As System.Data.SqlClient.SqlConnection = Nothing

        Try
            If IsNothing(cn) Then
                cn = New System.Data.SqlClient.SqlConnection
            End If
            cn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.OrdinoImmediato)
            cn.Open()

            Dim cmd As System.Data.SqlClient.SqlCommand = cn.CreateCommand
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "SP_SELECT_CODARTICOLO_BY_CODARTFORN_E_DENFORN"
            ElriTor.OLD_FUNCTION.AddParameter(cmd, "@codArtFornitore", ParameterDirection.Input, codArtFornitore, SqlDbType.NVarChar, 0)
            ElriTor.OLD_FUNCTION.AddParameter(cmd, "@denFornitore", ParameterDirection.Input, denFornitore, SqlDbType.NVarChar, 0)
            ' par is kept so its Value, which ExecuteNonQuery fills in, can be read after the
            ' call.
            Dim par As System.Data.SqlClient.SqlParameter = ElriTor.OLD_FUNCTION.AddParameter(cmd, "@codArticolo", ParameterDirection.Output, "", SqlDbType.NChar, 16)
            cmd.ExecuteNonQuery()
            'Se è stato trovato un articolo
            If par.Value.ToString <> Nothing Then
                ' Reached only when the output text is not empty. VB compares a String with
                ' Nothing as with an empty string, so a DBNull output (whose ToString is empty) or
                ' an empty code counts as not found, and codiceArticolo then keeps the value the
                ' caller passed.
                codiceArticolo = par.Value.ToString()
                ' The tab name decides which control type userControlCaller is cast to, and the
                ' control must really be that type or CType raises an InvalidCastException, which
                ' is caught and reported. A tab name matching none of the three branches still
                ' returns the code through codiceArticolo but loads nothing into the control.
                If nomeTabControllo.Equals(ElriTor.Libreria_Impostazioni.TAB_NAME_COMPILAZIONE) Then
                    ' The first two characters of the code decide the target. If they equal
                    ' CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO, Articolo is loaded from
                    ' GetArticoloFromCode; any other prefix loads Confezione from
                    ' GetFullConfezioneByCode. A code shorter than two characters makes Substring
                    ' throw, which reaches the Catch after codiceArticolo has already been set.
                    If codiceArticolo.Substring(0, 2).Equals(ElriTor.Libreria_Impostazioni.CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                        CType(userControlCaller, OrdiniCompilazione).Articolo = LIBOrdini.Funzioni.GetArticoloFromCode(codiceArticolo)
                    Else
                        CType(userControlCaller, OrdiniCompilazione).Confezione = LIBOrdini.Funzioni.GetFullConfezioneByCode(codiceArticolo)
                    End If
                ElseIf nomeTabControllo.Equals(ElriTor.Libreria_Impostazioni.TAB_NAME_RICEZIONE) Then
                    If codiceArticolo.Substring(0, 2).Equals(ElriTor.Libreria_Impostazioni.CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                        CType(userControlCaller, OrdiniRicezione).Articolo = LIBOrdini.Funzioni.GetArticoloFromCode(codiceArticolo)
                    Else
                        CType(userControlCaller, OrdiniRicezione).Confezione = LIBOrdini.Funzioni.GetFullConfezioneByCode(codiceArticolo)
                    End If
                ElseIf nomeTabControllo.Equals(ElriTor.Libreria_Impostazioni.TAB_NAME_DASALDARE) Then
                    If codiceArticolo.Substring(0, 2).Equals(ElriTor.Libreria_Impostazioni.CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                        CType(userControlCaller, OrdiniDaSaldare).Articolo = LIBOrdini.Funzioni.GetArticoloFromCode(codiceArticolo)
                    Else
                        CType(userControlCaller, OrdiniDaSaldare).Confezione = LIBOrdini.Funzioni.GetFullConfezioneByCode(codiceArticolo)
                    End If
                End If

            End If
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode) _
                , True)
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as ExtractArticoloByCodArtFornitore, except that the code is found by article name
    ''' and supplier name through SP_SELECT_CODARTICOLO_BY_DENOMINAZIONE_E_FORN. The same not-found,
    ''' tab and two-character prefix rules apply.
    ''' </summary>
    Public Shared Sub ExtractArticoloByDenominazione(ByRef userControlCaller As Windows.Forms.UserControl, ByRef denArticolo As String, ByRef denFornitore As String, ByRef codiceArticolo As String, ByVal nomeTabControllo As String)
        Dim cn As System.Data.SqlClient.SqlConnection = Nothing

        Try
            If IsNothing(cn) Then
                cn = New System.Data.SqlClient.SqlConnection
            End If
            cn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.OrdinoImmediato)
            cn.Open()

            Dim cmd As System.Data.SqlClient.SqlCommand = cn.CreateCommand
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "SP_SELECT_CODARTICOLO_BY_DENOMINAZIONE_E_FORN"
            ElriTor.OLD_FUNCTION.AddParameter(cmd, "@denArticolo", ParameterDirection.Input, denArticolo, SqlDbType.NVarChar, 0)
            ElriTor.OLD_FUNCTION.AddParameter(cmd, "@denFornitore", ParameterDirection.Input, denFornitore, SqlDbType.NVarChar, 0)
            Dim par As System.Data.SqlClient.SqlParameter = ElriTor.OLD_FUNCTION.AddParameter(cmd, "@codArticolo", ParameterDirection.Output, "", SqlDbType.NChar, 16)
            cmd.ExecuteNonQuery()
            'Se è stato trovato un articolo
            If par.Value.ToString <> Nothing Then
                codiceArticolo = par.Value.ToString()
                If nomeTabControllo.Equals(ElriTor.Libreria_Impostazioni.TAB_NAME_COMPILAZIONE) Then
                    If codiceArticolo.Substring(0, 2).Equals(ElriTor.Libreria_Impostazioni.CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                        CType(userControlCaller, OrdiniCompilazione).Articolo = LIBOrdini.Funzioni.GetArticoloFromCode(codiceArticolo)
                    Else
                        CType(userControlCaller, OrdiniCompilazione).Confezione = LIBOrdini.Funzioni.GetFullConfezioneByCode(codiceArticolo)
                    End If
                ElseIf nomeTabControllo.Equals(ElriTor.Libreria_Impostazioni.TAB_NAME_RICEZIONE) Then
                    If codiceArticolo.Substring(0, 2).Equals(ElriTor.Libreria_Impostazioni.CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                        CType(userControlCaller, OrdiniRicezione).Articolo = LIBOrdini.Funzioni.GetArticoloFromCode(codiceArticolo)
                    Else
                        CType(userControlCaller, OrdiniRicezione).Confezione = LIBOrdini.Funzioni.GetFullConfezioneByCode(codiceArticolo)
                    End If
                ElseIf nomeTabControllo.Equals(ElriTor.Libreria_Impostazioni.TAB_NAME_DASALDARE) Then
                    If codiceArticolo.Substring(0, 2).Equals(ElriTor.Libreria_Impostazioni.CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                        CType(userControlCaller, OrdiniDaSaldare).Articolo = LIBOrdini.Funzioni.GetArticoloFromCode(codiceArticolo)
                    Else
                        CType(userControlCaller, OrdiniDaSaldare).Confezione = LIBOrdini.Funzioni.GetFullConfezioneByCode(codiceArticolo)
                    End If
                End If

            End If
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode) _
                , True)
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(cn)
        End Try


    End Sub

    ''' <summary>
    ''' Same flow again, using the barcode and supplier name as the search keys through
    ''' SP_SELECT_CODARTICOLO_BY_BARCODES. Like the other two lookups, it loads only
    ''' OrdiniCompilazione, OrdiniRicezione and OrdiniDaSaldare controls.
    ''' </summary>
    Public Shared Sub ExtractArticoloByBarcode(ByRef userControlCaller As Windows.Forms.UserControl, ByRef barcode As String, ByRef denFornitore As String, ByRef codiceArticolo As String, ByRef nomeTabControllo As String)
        Dim cn As System.Data.SqlClient.SqlConnection = Nothing

        Try
            If IsNothing(cn) Then
                cn = New System.Data.SqlClient.SqlConnection
            End If
            cn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.OrdinoImmediato)
            cn.Open()

            Dim cmd As System.Data.SqlClient.SqlCommand = cn.CreateCommand
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "SP_SELECT_CODARTICOLO_BY_BARCODES"
            ElriTor.OLD_FUNCTION.AddParameter(cmd, "@codeBarcode", ParameterDirection.Input, barcode, SqlDbType.NVarChar, 0)
            ElriTor.OLD_FUNCTION.AddParameter(cmd, "@denFornitore", ParameterDirection.Input, denFornitore, SqlDbType.NVarChar, 0)
            Dim par As System.Data.SqlClient.SqlParameter = ElriTor.OLD_FUNCTION.AddParameter(cmd, "@codArticolo", ParameterDirection.Output, "", SqlDbType.NChar, 16)
            cmd.ExecuteNonQuery()
            'Se è stato trovato un articolo
            If par.Value.ToString <> Nothing Then
                codiceArticolo = par.Value.ToString()
                If nomeTabControllo.Equals(ElriTor.Libreria_Impostazioni.TAB_NAME_COMPILAZIONE) Then
                    If codiceArticolo.Substring(0, 2).Equals(ElriTor.Libreria_Impostazioni.CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                        CType(userControlCaller, OrdiniCompilazione).Articolo = LIBOrdini.Funzioni.GetArticoloFromCode(codiceArticolo)
                    Else
                        CType(userControlCaller, OrdiniCompilazione).Confezione = LIBOrdini.Funzioni.GetFullConfezioneByCode(codiceArticolo)
                    End If
                ElseIf nomeTabControllo.Equals(ElriTor.Libreria_Impostazioni.TAB_NAME_RICEZIONE) Then
                    If codiceArticolo.Substring(0, 2).Equals(ElriTor.Libreria_Impostazioni.CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                        CType(userControlCaller, OrdiniRicezione).Articolo = LIBOrdini.Funzioni.GetArticoloFromCode(codiceArticolo)
                    Else
                        CType(userControlCaller, OrdiniRicezione).Confezione = LIBOrdini.Funzioni.GetFullConfezioneByCode(codiceArticolo)
                    End If
                ElseIf nomeTabControllo.Equals(ElriTor.Libreria_Impostazioni.TAB_NAME_DASALDARE) Then
                    If codiceArticolo.Substring(0, 2).Equals(ElriTor.Libreria_Impostazioni.CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                        CType(userControlCaller, OrdiniDaSaldare).Articolo = LIBOrdini.Funzioni.GetArticoloFromCode(codiceArticolo)
                    Else
                        CType(userControlCaller, OrdiniDaSaldare).Confezione = LIBOrdini.Funzioni.GetFullConfezioneByCode(codiceArticolo)
                    End If
                End If

            End If
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode) _
                , True)
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Drives a suggestion list under a text field. On each key event it either moves focus into
    ''' the list or runs a prefix search and refills l. A search runs only when c has text and
    ''' comboOrdine has a selection; otherwise the list is hidden. The name of l selects the
    ''' procedure and the column shown, nomeTabControl selects the order table and the control type
    ''' for userControlCaller, and results are stored in ds under NOMETABELLA.
    ''' </summary>
    Public Shared Sub LoadListBox(ByRef l As Windows.Forms.ListBox, ByRef c As Windows.Forms.Control, ByRef comboOrdine As Windows.Forms.ComboBox, ByVal NOMETABELLA As String, ByVal e As System.Windows.Forms.KeyEventArgs, ByRef ds As DataSet, ByRef rowOrdini As Integer, ByVal nomeTabControl As String, ByRef userControlCaller As Windows.Forms.UserControl)
        Dim cn As System.Data.SqlClient.SqlConnection = Nothing

        Try
            If IsNothing(cn) Then
                cn = New System.Data.SqlClient.SqlConnection
            End If
            cn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.OrdinoImmediato)
            cn.Open()

            'Se vi è del testo nella text
            If (c.Text.Length > 0) And Not (c.Text.Equals("")) And Not (comboOrdine.SelectedIndex = -1) Then
                ' Pressing Down on a visible, non-empty list moves keyboard focus to the list with
                ' its first entry selected, and returns without querying; the Finally block still
                ' runs. Visible is checked because a hidden list can still hold items from an
                ' older search.
                If e.KeyCode = Windows.Forms.Keys.Down And l.Visible And l.Items.Count > 0 Then
                    l.Focus()
                    l.SelectedIndex = 0
                    Exit Sub
                End If

                Dim cmd As System.Data.SqlClient.SqlCommand = cn.CreateCommand
                cmd.CommandType = CommandType.StoredProcedure
                ' The list's Name is compared with the LISTBOX_ constants to pick the procedure. A
                ' list matching none of the three gets no CommandText, so Fill raises an exception
                ' that is reported.
                If l.Name.Equals(ElriTor.Libreria_Impostazioni.LISTBOX_CLIENTI) Then
                    cmd.CommandText = "SP_SELECT_CLIENTI_BYPREFISSO"
                ElseIf l.Name.Equals(ElriTor.Libreria_Impostazioni.LISTBOX_CODICE_ART_FORNITORE) Then
                    cmd.CommandText = "SP_SELECT_ART_FORN_BYPREFISSO"
                ElseIf l.Name.Equals(ElriTor.Libreria_Impostazioni.LISTBOX_DENOMINAZIONE_ARTICOLO) Then
                    cmd.CommandText = "SP_SELECT_DEN_ART_BYPREFISSO"
                End If
                ' For the two article lists, the supplier name comes from row rowOrdini of the
                ' current tab's order table, so rowOrdini must be a valid index there. The
                ' customer list sends only the prefix. Under any other tab name, no supplier
                ' parameter is added.
                If nomeTabControl.Equals(ElriTor.Libreria_Impostazioni.TAB_NAME_COMPILAZIONE) And Not (l.Name.Equals(ElriTor.Libreria_Impostazioni.LISTBOX_CLIENTI)) Then
                    ElriTor.OLD_FUNCTION.AddParameter(cmd, "@denFornitore", ParameterDirection.Input, ds.Tables("ORDINI").Rows.Item(rowOrdini)("DENOMINAZIONEFORNITORE"), SqlDbType.NVarChar, 0)
                ElseIf nomeTabControl.Equals(ElriTor.Libreria_Impostazioni.TAB_NAME_RICEZIONE) And Not (l.Name.Equals(ElriTor.Libreria_Impostazioni.LISTBOX_CLIENTI)) Then
                    ElriTor.OLD_FUNCTION.AddParameter(cmd, "@denFornitore", ParameterDirection.Input, ds.Tables("ORDINI_SPEDITI").Rows.Item(rowOrdini)("DENOMINAZIONEFORNITORE"), SqlDbType.NVarChar, 0)
                ElseIf nomeTabControl.Equals(ElriTor.Libreria_Impostazioni.TAB_NAME_DASALDARE) And Not (l.Name.Equals(ElriTor.Libreria_Impostazioni.LISTBOX_CLIENTI)) Then
                    ElriTor.OLD_FUNCTION.AddParameter(cmd, "@denFornitore", ParameterDirection.Input, ds.Tables("ORDINI_DA_SALDARE").Rows.Item(rowOrdini)("DENOMINAZIONEFORNITORE"), SqlDbType.NVarChar, 0)
                End If
                ' The current text of c is sent as the prefix on every call that reaches this
                ' point, so each key press runs a new query.
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@prefx", ParameterDirection.Input, c.Text, SqlDbType.NVarChar, 0)
                Dim da As New SqlClient.SqlDataAdapter(cmd)

                'Controllo se il dataset è già stato riempito , in quel caso prima lo svuoto
                If ds.Tables.Contains(NOMETABELLA) Then
                    ds.Tables(NOMETABELLA).Clear()
                Else
                    'Se no lo istanzio con la nuova tabella
                    ds.Tables.Add(New DataTable(NOMETABELLA))
                End If

                ' Because the table was emptied or created just above, Fill leaves only this
                ' search's rows in NOMETABELLA; without that step each call would add to the
                ' previous results.
                da.Fill(ds, NOMETABELLA)


                ' With zero rows the list is hidden but its items stay; only a non-empty result
                ' clears and refills it.
                If ds.Tables(NOMETABELLA).Rows.Count > 0 Then
                    l.Items.Clear()
                    Dim row As DataRow

                    If nomeTabControl.Equals(ElriTor.Libreria_Impostazioni.TAB_NAME_COMPILAZIONE) Then

                        If l.Name.Equals(ElriTor.Libreria_Impostazioni.LISTBOX_CLIENTI) Then
                            For Each row In ds.Tables(NOMETABELLA).Rows()
                                l.Items.Add(row("DENOMINAZIONE"))
                                ' Hiding the caller's other two suggestion lists keeps one list
                                ' open at a time. The assignments repeat for every row and have no
                                ' further effect after the first; the same pattern is used for
                                ' each tab below.
                                CType(userControlCaller, OrdiniCompilazione)._lstCodiceArtForn.Visible = False
                                CType(userControlCaller, OrdiniCompilazione)._lstDenominazioneArticolo.Visible = False
                            Next

                        ElseIf l.Name.Equals(ElriTor.Libreria_Impostazioni.LISTBOX_CODICE_ART_FORNITORE) Then
                            For Each row In ds.Tables(NOMETABELLA).Rows()
                                l.Items.Add(row("CODARTFORNITORE"))
                                CType(userControlCaller, OrdiniCompilazione)._lstClienti.Visible = False
                                CType(userControlCaller, OrdiniCompilazione)._lstDenominazioneArticolo.Visible = False
                            Next

                        ElseIf l.Name.Equals(ElriTor.Libreria_Impostazioni.LISTBOX_DENOMINAZIONE_ARTICOLO) Then
                            For Each row In ds.Tables(NOMETABELLA).Rows()
                                l.Items.Add(row("DENOMINAZIONE"))
                                CType(userControlCaller, OrdiniCompilazione)._lstClienti.Visible = False
                                CType(userControlCaller, OrdiniCompilazione)._lstCodiceArtForn.Visible = False
                            Next
                        End If

                    ElseIf nomeTabControl.Equals(ElriTor.Libreria_Impostazioni.TAB_NAME_RICEZIONE) Then

                        If l.Name.Equals(ElriTor.Libreria_Impostazioni.LISTBOX_CLIENTI) Then
                            For Each row In ds.Tables(NOMETABELLA).Rows()
                                l.Items.Add(row("DENOMINAZIONE"))

                                CType(userControlCaller, OrdiniRicezione)._lstCodiceArtForn.Visible = False
                                CType(userControlCaller, OrdiniRicezione)._lstDenominazioneArticolo.Visible = False
                            Next

                        ElseIf l.Name.Equals(ElriTor.Libreria_Impostazioni.LISTBOX_CODICE_ART_FORNITORE) Then
                            For Each row In ds.Tables(NOMETABELLA).Rows()
                                l.Items.Add(row("CODARTFORNITORE"))
                                CType(userControlCaller, OrdiniRicezione)._lstClienti.Visible = False
                                CType(userControlCaller, OrdiniRicezione)._lstDenominazioneArticolo.Visible = False
                            Next

                        ElseIf l.Name.Equals(ElriTor.Libreria_Impostazioni.LISTBOX_DENOMINAZIONE_ARTICOLO) Then
                            For Each row In ds.Tables(NOMETABELLA).Rows()
                                l.Items.Add(row("DENOMINAZIONE"))
                                CType(userControlCaller, OrdiniRicezione)._lstClienti.Visible = False
                                CType(userControlCaller, OrdiniRicezione)._lstCodiceArtForn.Visible = False
                            Next
                        End If

                    ElseIf nomeTabControl.Equals(ElriTor.Libreria_Impostazioni.TAB_NAME_DASALDARE) Then

                        If l.Name.Equals(ElriTor.Libreria_Impostazioni.LISTBOX_CLIENTI) Then
                            For Each row In ds.Tables(NOMETABELLA).Rows()
                                l.Items.Add(row("DENOMINAZIONE"))

                                CType(userControlCaller, OrdiniDaSaldare)._lstCodiceArtForn.Visible = False
                                CType(userControlCaller, OrdiniDaSaldare)._lstDenominazioneArticolo.Visible = False
                            Next

                        ElseIf l.Name.Equals(ElriTor.Libreria_Impostazioni.LISTBOX_CODICE_ART_FORNITORE) Then
                            For Each row In ds.Tables(NOMETABELLA).Rows()
                                l.Items.Add(row("CODARTFORNITORE"))
                                CType(userControlCaller, OrdiniDaSaldare)._lstClienti.Visible = False
                                CType(userControlCaller, OrdiniDaSaldare)._lstDenominazioneArticolo.Visible = False
                            Next

                        ElseIf l.Name.Equals(ElriTor.Libreria_Impostazioni.LISTBOX_DENOMINAZIONE_ARTICOLO) Then
                            For Each row In ds.Tables(NOMETABELLA).Rows()
                                l.Items.Add(row("DENOMINAZIONE"))
                                CType(userControlCaller, OrdiniDaSaldare)._lstClienti.Visible = False
                                CType(userControlCaller, OrdiniDaSaldare)._lstCodiceArtForn.Visible = False
                            Next
                        End If

                    End If
                    ' Showing the list here lets the Down-key branch above take focus into it on
                    ' the next key event.
                    l.Visible = True
                Else
                    l.Visible = False
                End If
            Else
                ' Hidden without clearing when c is empty or no order is chosen in comboOrdine, so
                ' the Visible check above keeps the stale items out of reach.
                l.Visible = False
            End If

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode) _
                                                                    , True)
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the totals of four VAT groups (Esente, Dieci, Quattro, Venti) into the text boxes of
    ''' the control chosen by tabName, plus totaleVendite and totaleQtaConf. It computes only sums:
    ''' each group total is imponibile plus iva, and the general totals add up the four groups. A
    ''' tabName matching none of the four constants writes nothing, and cUserControl must be the
    ''' type matching tabName or the cast fails and is reported.
    ''' </summary>
    Public Shared Sub VisualizzaTotaliAVideo(ByRef cUserControl As System.Windows.Forms.UserControl, ByVal tabName As String, ByVal impEsente As Double, ByVal ivaEsente As Double, ByVal impDieci As Double, ByVal ivaDieci As Double, ByVal impQuattro As Double, ByVal ivaQuattro As Double, ByVal impVenti As Double, ByVal ivaVenti As Double, ByVal totaleVendite As Double, ByVal totaleQtaConf As Double, Optional ByVal iva21 As Boolean = False)
        Dim totIva As Double
        Dim totImp As Double

        Try
            If tabName.Equals(ElriTor.Libreria_Impostazioni.TAB_NAME_COMPILAZIONE) Then
                'Visualizzo gli importi divisi per aliquote iva
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniCompilazione)._txtImponibileEsente, impEsente.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniCompilazione)._txtIvaEsente, ivaEsente.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniCompilazione)._txtTotaleEsente, (impEsente + ivaEsente).ToString())

                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniCompilazione)._txtImponibileDieci, impDieci.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniCompilazione)._txtIvaDieci, ivaDieci.ToString())
                ' Example: impDieci 100 and ivaDieci 10 write "100", "10" and "110" into the three
                ' Dieci boxes.
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniCompilazione)._txtTotaleDieci, (impDieci + ivaDieci).ToString())

                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniCompilazione)._txtImponibileQuattro, impQuattro.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniCompilazione)._txtIvaQuattro, ivaQuattro.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniCompilazione)._txtTotaleQuattro, (impQuattro + ivaQuattro).ToString())

                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniCompilazione)._txtImponibileVenti, impVenti.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniCompilazione)._txtIvaVenti, ivaVenti.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniCompilazione)._txtTotaleVenti, (impVenti + ivaVenti).ToString())


                'Totali Generali
                totIva = ivaEsente + ivaQuattro + ivaDieci + ivaVenti
                ' Example: with impDieci 100, ivaDieci 10, impVenti 200, ivaVenti 44 and the other
                ' groups at 0, totImp is 300, totIva is 54, and the gross box shows 354.
                totImp = impEsente + impQuattro + impDieci + impVenti
                ' Double.ToString follows the current culture, so under an Italian culture 354.5
                ' appears as "354,5"; no fixed number of decimals is applied.
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniCompilazione)._txtTotaleImponibile, totImp.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniCompilazione)._txtTotaleIva, totIva.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniCompilazione)._txtTotaleLordoOrdine, (totIva + totImp).ToString())


                ' totaleVendite and totaleQtaConf are written as passed and take no part in totImp
                ' or totIva.
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniCompilazione)._txtTotPrezzoVendite, totaleVendite.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniCompilazione)._txt_tot_conf, totaleQtaConf.ToString())

                ' iva21 only switches the captions of the Venti row between 21% and 22%. The
                ' amounts in that row are taken as passed.
                If iva21 Then
                    CType(cUserControl, OrdiniCompilazione)._lblTotaliImpVenti.Text = "IMPONIBILE IVA 21%"
                    CType(cUserControl, OrdiniCompilazione)._lblTotaliIvaVenti.Text = "IVA 21%"
                    CType(cUserControl, OrdiniCompilazione)._lblTotaliTotaleVenti.Text = "TOTALE IVA 21%"
                Else
                    CType(cUserControl, OrdiniCompilazione)._lblTotaliImpVenti.Text = "IMPONIBILE IVA 22%"
                    CType(cUserControl, OrdiniCompilazione)._lblTotaliIvaVenti.Text = "IVA 22%"
                    CType(cUserControl, OrdiniCompilazione)._lblTotaliTotaleVenti.Text = "TOTALE IVA 22%"
                End If

            ElseIf tabName.Equals(ElriTor.Libreria_Impostazioni.TAB_NAME_RICEZIONE) Then
                ' The Ricezione branch repeats the Compilazione one on OrdiniRicezione, but writes
                ' the sales total into _txtTotPrezzoVendite_ricezione.
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniRicezione)._txtImponibileEsente, impEsente.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniRicezione)._txtIvaEsente, ivaEsente.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniRicezione)._txtTotaleEsente, (impEsente + ivaEsente).ToString())

                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniRicezione)._txtImponibileDieci, impDieci.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniRicezione)._txtIvaDieci, ivaDieci.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniRicezione)._txtTotaleDieci, (impDieci + ivaDieci).ToString())

                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniRicezione)._txtImponibileQuattro, impQuattro.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniRicezione)._txtIvaQuattro, ivaQuattro.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniRicezione)._txtTotaleQuattro, (impQuattro + ivaQuattro).ToString())

                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniRicezione)._txtImponibileVenti, impVenti.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniRicezione)._txtIvaVenti, ivaVenti.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniRicezione)._txtTotaleVenti, (impVenti + ivaVenti).ToString())

                totIva = ivaEsente + ivaQuattro + ivaDieci + ivaVenti
                totImp = impEsente + impQuattro + impDieci + impVenti
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniRicezione)._txtTotaleImponibile, totImp.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniRicezione)._txtTotaleIva, totIva.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniRicezione)._txtTotaleLordoOrdine, (totIva + totImp).ToString())

                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniRicezione)._txtTotPrezzoVendite_ricezione, totaleVendite.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniRicezione)._txt_tot_conf, totaleQtaConf.ToString())

                If iva21 Then
                    CType(cUserControl, OrdiniRicezione)._lblTotaliImpVenti.Text = "IMPONIBILE IVA 21%"
                    CType(cUserControl, OrdiniRicezione)._lblTotaliIvaVenti.Text = "IVA 21%"
                    CType(cUserControl, OrdiniRicezione)._lblTotaliTotaleVenti.Text = "TOTALE IVA 21%"
                Else
                    CType(cUserControl, OrdiniRicezione)._lblTotaliImpVenti.Text = "IMPONIBILE IVA 22%"
                    CType(cUserControl, OrdiniRicezione)._lblTotaliIvaVenti.Text = "IVA 22%"
                    CType(cUserControl, OrdiniRicezione)._lblTotaliTotaleVenti.Text = "TOTALE IVA 22%"
                End If

            ElseIf tabName.Equals(ElriTor.Libreria_Impostazioni.TAB_NAME_EVASI) Then
                ' The OrdiniEvasi branch writes the same boxes, with the sales total going to
                ' _txtTotPrezzoVendite_evasi. It is the only tab served here that the lookup and
                ' suggestion methods above do not handle.
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniEvasi)._txtImponibileEsente, impEsente.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniEvasi)._txtIvaEsente, ivaEsente.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniEvasi)._txtTotaleEsente, (impEsente + ivaEsente).ToString())

                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniEvasi)._txtImponibileDieci, impDieci.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniEvasi)._txtIvaDieci, ivaDieci.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniEvasi)._txtTotaleDieci, (impDieci + ivaDieci).ToString())

                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniEvasi)._txtImponibileQuattro, impQuattro.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniEvasi)._txtIvaQuattro, ivaQuattro.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniEvasi)._txtTotaleQuattro, (impQuattro + ivaQuattro).ToString())

                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniEvasi)._txtImponibileVenti, impVenti.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniEvasi)._txtIvaVenti, ivaVenti.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniEvasi)._txtTotaleVenti, (impVenti + ivaVenti).ToString())

                totIva = ivaEsente + ivaQuattro + ivaDieci + ivaVenti
                totImp = impEsente + impQuattro + impDieci + impVenti
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniEvasi)._txtTotaleImponibile, totImp.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniEvasi)._txtTotaleIva, totIva.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniEvasi)._txtTotaleLordoOrdine, (totIva + totImp).ToString())

                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniEvasi)._txtTotPrezzoVendite_evasi, totaleVendite.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniEvasi)._txt_tot_conf, totaleQtaConf.ToString())
                If iva21 Then
                    CType(cUserControl, OrdiniEvasi)._lblTotaliImpVenti.Text = "IMPONIBILE IVA 21%"
                    CType(cUserControl, OrdiniEvasi)._lblTotaliIvaVenti.Text = "IVA 21%"
                    CType(cUserControl, OrdiniEvasi)._lblTotaliTotaleVenti.Text = "TOTALE IVA 21%"
                Else
                    CType(cUserControl, OrdiniEvasi)._lblTotaliImpVenti.Text = "IMPONIBILE IVA 22%"
                    CType(cUserControl, OrdiniEvasi)._lblTotaliIvaVenti.Text = "IVA 22%"
                    CType(cUserControl, OrdiniEvasi)._lblTotaliTotaleVenti.Text = "TOTALE IVA 22%"
                End If


            ElseIf tabName.Equals(ElriTor.Libreria_Impostazioni.TAB_NAME_DASALDARE) Then
                ' The OrdiniDaSaldare branch writes the same boxes, with the sales total going to
                ' _txtTotPrezzoVendite_saldare.
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniDaSaldare)._txtImponibileEsente, impEsente.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniDaSaldare)._txtIvaEsente, ivaEsente.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniDaSaldare)._txtTotaleEsente, (impEsente + ivaEsente).ToString())

                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniDaSaldare)._txtImponibileDieci, impDieci.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniDaSaldare)._txtIvaDieci, ivaDieci.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniDaSaldare)._txtTotaleDieci, (impDieci + ivaDieci).ToString())

                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniDaSaldare)._txtImponibileQuattro, impQuattro.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniDaSaldare)._txtIvaQuattro, ivaQuattro.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniDaSaldare)._txtTotaleQuattro, (impQuattro + ivaQuattro).ToString())

                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniDaSaldare)._txtImponibileVenti, impVenti.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniDaSaldare)._txtIvaVenti, ivaVenti.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniDaSaldare)._txtTotaleVenti, (impVenti + ivaVenti).ToString())

                totIva = ivaEsente + ivaQuattro + ivaDieci + ivaVenti
                totImp = impEsente + impQuattro + impDieci + impVenti
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniDaSaldare)._txtTotaleImponibile, totImp.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniDaSaldare)._txtTotaleIva, totIva.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniDaSaldare)._txtTotaleLordoOrdine, (totIva + totImp).ToString())

                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniDaSaldare)._txtTotPrezzoVendite_saldare, totaleVendite.ToString())
                ElriTor.OLD_FUNCTION.WriteTextValue(CType(cUserControl, OrdiniDaSaldare)._txt_tot_conf, totaleQtaConf.ToString())
                If iva21 Then
                    CType(cUserControl, OrdiniDaSaldare)._lblTotaliImpVenti.Text = "IMPONIBILE IVA 21%"
                    CType(cUserControl, OrdiniDaSaldare)._lblTotaliIvaVenti.Text = "IVA 21%"
                    CType(cUserControl, OrdiniDaSaldare)._lblTotaliTotaleVenti.Text = "TOTALE IVA 21%"
                Else
                    CType(cUserControl, OrdiniDaSaldare)._lblTotaliImpVenti.Text = "IMPONIBILE IVA 22%"
                    CType(cUserControl, OrdiniDaSaldare)._lblTotaliIvaVenti.Text = "IVA 22%"
                    CType(cUserControl, OrdiniDaSaldare)._lblTotaliTotaleVenti.Text = "TOTALE IVA 22%"
                End If


            End If
        Catch ex As Exception
            ' A failed cast or write stops the sequence where it happens: boxes already written
            ' keep their new values and the rest keep their old ones.
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode) _
                                                                , True)
        End Try

    End Sub

#End Region


End Class
