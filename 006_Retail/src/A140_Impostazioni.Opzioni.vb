' A settings form for a retail program. Most methods open the shared _conn field, call one stored
' procedure, and move a value between that procedure and a combo box. The checkbox handlers copy
' each box's state into a matching _VG_ global as soon as it changes. The rest manages a grid of
' preset orders (at most 20 for new inserts): a click on a grid cell stores that row's id in
' _rigaSelezionata, and _bn_inserisci_Click then inserts, or updates that id when its caption
' reads "Modifica". Each database method hands its connection to CheckConnection in Finally, so
' the call is made whether the procedure succeeds or fails.
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.OLD_FUNCTION
Imports System.Data

Partial Public Class A140_Impostazioni
    Inherits System.Windows.Forms.Form

    Private Sub inizializza_combo_lingua()

        Dim cmd As SqlClient.SqlCommand = Nothing

        Try
            ' _conn is reused across calls and created only the first time. Its connection string
            ' is set again before every Open, and a SqlConnection refuses a new connection string
            ' while it is open, so each method relies on _conn being closed when it starts.
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.getStringConnection()
            _conn.Open()

            'MODIFICA DELLA MASCHERA CON LA LINGUA DI DEFAULT
            Dim _descrizione As SqlClient.SqlParameter = Nothing

            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_LINGUA_ATTUALE"
                .CommandType = CommandType.StoredProcedure
                ' The output parameter must exist before ExecuteNonQuery; its Value is filled only
                ' after the call and is read on the next step.
                _descrizione = AddParameter(cmd, "@descrizione", ParameterDirection.Output, "", SqlDbType.VarChar, 200)

                .ExecuteNonQuery()

                ' Assigns the Object value returned by the procedure straight to Text. Any failure
                ' here is shown to the user by the Catch below.
                _cmb_lingua.Text = _descrizione.Value

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            CheckConnection(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the description of the default document, whose code is read from the settings file.
    ''' The code is also kept in _COD_documento for update_documento to replace later.
    ''' </summary>
    Private Sub inizializza_combo_documento()

        Dim cmd As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.getStringConnection()
            _conn.Open()

            ' The default document code comes from the settings file, not from the database.
            ' The procedure below turns that code into the description shown in the combo.
            _COD_documento = GestioneXml.GetValoreXML("..\..\Configs\Impostazioni.xml", "//documentoDefault/text()")

            Dim _descrizione As SqlClient.SqlParameter = Nothing

            cmd = _conn.CreateCommand
            With cmd

                .CommandText = "SP_SELECT_DOCUMENTO_ATTUALE"
                .CommandType = CommandType.StoredProcedure

                ' The code is passed as a fixed-length NChar(16) input; the matching description
                ' comes back in the NVarChar(100) output.
                AddParameter(cmd, "@codDocumento", ParameterDirection.Input, _COD_documento, SqlDbType.NChar, 16)
                _descrizione = AddParameter(cmd, "@descrizione", ParameterDirection.Output, "", SqlDbType.NVarChar, 100)

                .ExecuteNonQuery()

                _cmb_documento.Text = _descrizione.Value

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the preset-order grid from SP_SELECT_ORDINI_FAST. It uses its own local connection,
    ''' not _conn, and a new DataSet on each call, so the grid is rebound to fresh data every time.
    ''' </summary>
    Private Sub inizializza_griglia_fornitori()
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim conn As New SqlClient.SqlConnection
        Dim da As SqlClient.SqlDataAdapter
        Dim ds As New DataSet

        Try
            conn.ConnectionString = GestioneDB.getStringConnection()
            conn.Open()

            cmd = conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_ORDINI_FAST"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
            End With

            ' ds is created empty just above, so "Lista" is not present on this check; the table
            ' is added below and filled by the adapter.
            If ds.Tables.Contains("Lista") Then
                ds.Tables("Lista").Rows.Clear()
            End If

            da = New SqlClient.SqlDataAdapter(cmd)

            If Not ds.Tables.Contains("Lista") Then
                ds.Tables.Add(New DataTable("Lista"))
            End If

            ' The SqlDataAdapter takes the command and its connection; Fill loads every row the
            ' procedure returns into "Lista".
            da.Fill(ds, "Lista")

            _dgv_ordini_fast.DataSource = ds.Tables("Lista")

            ' The result set must contain an "id" column, or Columns("id") gives Nothing and the
            ' exception goes to Catch. The column is hidden but still read by the grid click
            ' handler to find the row's key.
            _dgv_ordini_fast.Columns("id").Visible = False


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            CheckConnection(conn)
        End Try
    End Sub

    Private Sub Update_skin()

        Dim cmd As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.getStringConnection()
            _conn.Open()

            cmd = _conn.CreateCommand
            With cmd

                .CommandText = "SP_UPDATE_SKIN_ATTUALE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@descrizione", ParameterDirection.Input, _cmb_skin.Text, SqlDbType.VarChar, 20)

                .ExecuteNonQuery()

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    Private Sub update_lingua()

        Dim cmd As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.getStringConnection()
            _conn.Open()

            'MODIFICA DELLA MASCHERA CON LA LINGUA DI DEFAULT

            cmd = _conn.CreateCommand
            With cmd

                .CommandText = "SP_UPDATE_LINGUA_ATTUALE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@descrizione", ParameterDirection.Input, _cmb_lingua.Text, SqlDbType.VarChar, 200)
                ' _LINGUA_path keeps the SqlParameter object itself, not a string. Its Value holds
                ' the path only once ExecuteNonQuery below has run.
                _LINGUA_path = AddParameter(cmd, "@path", ParameterDirection.Output, "", SqlDbType.VarChar, 200)

                .ExecuteNonQuery()

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the description chosen in the document combo back into its code and stores it in
    ''' _COD_documento. Nothing is written to the database or to the settings file here.
    ''' </summary>
    Private Sub update_documento()

        Dim cmd As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.getStringConnection()
            _conn.Open()

            'Dichiarazione variabili
            Dim _par_cod_documento As SqlClient.SqlParameter = Nothing

            'SELEZIONO I dati
            cmd = _conn.CreateCommand
            With cmd

                .CommandText = "SP_SELECT_COD_DOCUMENTO_FROM_DESCRIZIONE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@descrizione", ParameterDirection.Input, _cmb_documento.Text, SqlDbType.NVarChar, 100)
                _par_cod_documento = AddParameter(cmd, "@coddocumento", ParameterDirection.Output, "", SqlDbType.NChar, 16)


                .ExecuteNonQuery()

                ' The NChar(16) output comes back padded to 16 characters when the code is
                ' shorter.
                _COD_documento = _par_cod_documento.Value

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the selected shift description through SP_UPDATE_TURNO_ATTUALE. Like the other update
    ''' methods, it only sends the combo text.
    ''' </summary>
    Private Sub update_turno()

        Dim cmd As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.getStringConnection()
            _conn.Open()

            cmd = _conn.CreateCommand
            With cmd

                .CommandText = "SP_UPDATE_TURNO_ATTUALE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@descrizione", ParameterDirection.Input, _cmb_turno.Text, SqlDbType.VarChar, 100)

                .ExecuteNonQuery()

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Each CheckedChanged handler below mirrors its box into a global flag at once, with no Save
    ''' step, so the flag always matches the box's last state.
    ''' </summary>
    Private Sub _chk_decimali_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chk_decimali.CheckedChanged
        Try
            If _chk_decimali.Checked Then
                _VG_PRECISIONEPREZZI_Attivo = True
            Else
                _VG_PRECISIONEPREZZI_Attivo = False
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub _chk_comande_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chk_comande.CheckedChanged
        Try

            If _chk_comande.Checked Then
                _VG_invio_comande = True
            Else
                _VG_invio_comande = False
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' A checked box stores a single space as both user id and password. An unchecked box stores a
    ''' fixed default user id and password.
    ''' </summary>
    Private Sub _chk_login_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chk_login.CheckedChanged
        Try

            If _chk_login.Checked Then
                _VG_accesso_defaultPWD = " "
                _VG_accesso_defaultUID = " "
            Else
                _VG_accesso_defaultPWD = "1"
                _VG_accesso_defaultUID = "AMMINISTRATORE"
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub _chk_sconto_esenti_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chk_sconto_esenti.CheckedChanged
        Try

            If _chk_sconto_esenti.Checked Then
                _VG_vendita_variazioneArticoliEsenti = True
            Else
                _VG_vendita_variazioneArticoliEsenti = False
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub _chk_log_assenti_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chk_log_assenti.CheckedChanged
        Try

            If _chk_log_assenti.Checked Then
                _VG_vendita_traceArticoliNonPresenti = True
            Else
                _VG_vendita_traceArticoliNonPresenti = False
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub _chk_esporta_su_excel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chk_esporta_su_excel.CheckedChanged
        Try

            If _chk_esporta_su_excel.Checked Then
                _VG_esporta_ordine_logista_su_excel = True
            Else
                _VG_esporta_ordine_logista_su_excel = False
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub _chk_leggi_bilance_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chk_leggi_bilance.CheckedChanged
        Try

            If _chk_leggi_bilance.Checked Then
                _VG_leggi_bilance = True
            Else
                _VG_leggi_bilance = False
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub _chk_conteggio_cassa_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chk_conteggio_cassa.CheckedChanged
        Try
            If _chk_conteggio_cassa.Checked Then
                _VG_conteggio_cassa = True
            Else
                _VG_conteggio_cassa = False
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a new preset order, or updates the selected one when the caption is "Modifica". The
    ''' limit test counts the row about to be added: with 19 rows, 19+1=20 passes, while with 20
    ''' rows, 21&gt;20 blocks it. An update skips the limit.
    ''' </summary>
    Private Sub _bn_inserisci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bn_inserisci.Click
        If _dgv_ordini_fast.RowCount + 1 > 20 And Me._bn_inserisci.Text <> "Modifica" Then
            VisualizzazioneMessaggi.MSG_INFO("Raggiunto numero Massimo Ordini PreImpostati")
            Exit Sub
        End If

        ' Supplier and reorder type are required for both insert and update. Nothing is sent if
        ' either is empty.
        If Me._cmb_tiporiordino.Text = "" Or Me._cmb_fornitore.Text = "" Then
            VisualizzazioneMessaggi.MSG_INFO("Dati mancanti")
            Exit Sub
        End If

        Dim cmd As SqlClient.SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.getStringConnection()
            _conn.Open()

            Dim _ritorno As SqlClient.SqlParameter = Nothing

            cmd = _conn.CreateCommand

            With cmd

                ' The update branch passes _rigaSelezionata, the id taken from the last grid
                ' click, as @ID. The insert branch sends no id.
                If Me._bn_inserisci.Text = "Modifica" Then
                    .CommandText = "SP_UPDATE_ORDINI_FAST"
                    .CommandType = CommandType.StoredProcedure
                    .Parameters.Clear()
                    AddParameter(cmd, "@ID", ParameterDirection.Input, _rigaSelezionata, SqlDbType.BigInt, Nothing)

                Else
                    .CommandText = "SP_INSERT_ORDINI_FAST"
                    .CommandType = CommandType.StoredProcedure
                    .Parameters.Clear()
                End If

                AddParameter(cmd, "@fornitore", ParameterDirection.Input, _cmb_fornitore.Text, SqlDbType.VarChar, 200)
                AddParameter(cmd, "@tipoRiordino", ParameterDirection.Input, _cmb_tiporiordino.Text, SqlDbType.VarChar, 100)
                ' A blank print-document choice is sent as the text "VUOTO" instead of an empty
                ' string.
                If Me._cmb_documenti.Text.Trim = "" Then
                    AddParameter(cmd, "@tipodocumentoStampa", ParameterDirection.Input, "VUOTO", SqlDbType.VarChar, 100)
                Else
                    AddParameter(cmd, "@tipodocumentoStampa", ParameterDirection.Input, _cmb_documenti.Text, SqlDbType.VarChar, 100)
                End If

                ' Integer.Parse throws on empty or non-numeric text. The four day and amount
                ' fields must therefore hold whole numbers, or the Catch shows the error and the
                ' procedure is not run.
                AddParameter(cmd, "@ggstat", ParameterDirection.Input, Integer.Parse(_txt_ggStatistica.Text), SqlDbType.Int, Nothing)
                AddParameter(cmd, "@ggfabb", ParameterDirection.Input, Integer.Parse(_txt_ggFabbisogno.Text), SqlDbType.Int, Nothing)
                AddParameter(cmd, "@ggArrivo", ParameterDirection.Input, Integer.Parse(_txt_ggArrivo.Text), SqlDbType.Int, Nothing)
                ' This parameter is built by GestioneDB.GetPar__IN and added directly, where the
                ' other parameters go through AddParameter.
                .Parameters.Add(GestioneDB.GetPar__IN("@castelletto", Integer.Parse(_txt_castelletto.Text), SqlDbType.Int, Nothing))
                AddParameter(cmd, "@noReintegro", ParameterDirection.Input, _chk_reintegro.Checked, SqlDbType.Bit, Nothing)

                ' An image path takes precedence over a button name. For example, image "a.png"
                ' with name "Ordine" sends @pulsante " " and @immagine "a.png". With no image and
                ' no name, "vuoto" and " " are sent.
                If Me._txt_immagine.Text.Trim <> "" Then
                    AddParameter(cmd, "@pulsante", ParameterDirection.Input, " ", SqlDbType.VarChar, 30)
                    AddParameter(cmd, "@immagine", ParameterDirection.Input, _txt_immagine.Text.Trim, SqlDbType.VarChar, 200)
                Else
                    If Me._txt_nomePulsante.Text.Trim = "" Then
                        AddParameter(cmd, "@pulsante", ParameterDirection.Input, "vuoto", SqlDbType.VarChar, 30)
                        AddParameter(cmd, "@immagine", ParameterDirection.Input, " ", SqlDbType.VarChar, 200)
                    Else
                        AddParameter(cmd, "@pulsante", ParameterDirection.Input, _txt_nomePulsante.Text.Trim, SqlDbType.VarChar, 30)
                        AddParameter(cmd, "@immagine", ParameterDirection.Input, " ", SqlDbType.VarChar, 200)
                    End If
                End If

                ' The procedure reports its result in @esito, which is read by the Select Case
                ' after ExecuteNonQuery.
                _ritorno = AddParameter(cmd, "@esito", ParameterDirection.Output, 0, SqlDbType.Int, Nothing)

                .ExecuteNonQuery()

                ' A 0 result reloads the grid, clears the inputs and restores the "Inserisci"
                ' caption. A 1 result shows an error and keeps the inputs for retry. Any other
                ' value takes neither branch and changes nothing.
                Select Case _ritorno.Value

                    Case 0   'INSERITO CORRETTAMENTE

                        inizializza_griglia_fornitori()
                        _txt_nomePulsante.Text = ""
                        _txt_immagine.Text = ""
                        _cmb_fornitore.Text = ""
                        _cmb_tiporiordino.Text = ""

                        _cmb_documenti.Text = ""

                        ' Resetting the numeric boxes to 0 (shown as "0") keeps the next
                        ' Integer.Parse from failing on empty text.
                        _txt_ggStatistica.Text = 0
                        _txt_ggFabbisogno.Text = 0
                        _txt_ggArrivo.Text = 0
                        _txt_castelletto.Text = 0

                        _chk_reintegro.Checked = False
                        _bn_inserisci.Text = "Inserisci"

                    Case 1   'ERRORE SCRITTURA RECORD 

                        VisualizzazioneMessaggi.MSG_ERR("INSERIMENTO NELLA TABELLA ORDINI FAST ERRATO")

                End Select

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Handles both single and double clicks on the grid. In WinForms a double-click also raises
    ''' MouseClick for its first click, so select_riga runs before delete_riga for the same row.
    ''' </summary>
    Private Sub _dgv_ordini_fast_Mouse_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _dgv_ordini_fast.MouseClick, _dgv_ordini_fast.MouseDoubleClick
        Dim cell As DataGridViewCell = Nothing
        Dim hti As DataGridView.HitTestInfo = _dgv_ordini_fast.HitTest(e.X, e.Y)
        Try
            ' Only clicks that land on a cell are used; clicks on headers or empty space do
            ' nothing.
            If hti.Type = DataGridViewHitTestType.Cell Then

                'Imposto nelle variabili i dati ricavati

                cell = _dgv_ordini_fast.Rows(hti.RowIndex).Cells("id")
                ' Stores the row key for the update branch of _bn_inserisci_Click and for the
                ' delete.
                _rigaSelezionata = CInt(cell.Value)


                If e.Clicks = 1 Then
                    select_riga()
                Else
                    ' After a delete the grid is reloaded and the editor is cleared and set back
                    ' to "Inserisci", the same reset used after a successful insert.
                    delete_riga()
                    inizializza_griglia_fornitori()
                    _txt_nomePulsante.Text = ""
                    _txt_immagine.Text = ""
                    _cmb_fornitore.Text = ""
                    _cmb_tiporiordino.Text = ""


                    _cmb_documenti.Text = ""

                    _txt_ggStatistica.Text = 0
                    _txt_ggFabbisogno.Text = 0
                    _txt_ggArrivo.Text = 0
                    _txt_castelletto.Text = 0

                    _chk_reintegro.Checked = False

                    _bn_inserisci.Text = "Inserisci"


                End If



            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

End Class
