' Maintains one client's automatic invoicing settings and history. The settings are a billing mode
' (a fixed day of the month, an every-N-days rule, or a from/to window with its own day), a mail
' address, a PDF path and a detailed/simplified flag, all stored and removed through stored
' procedures. The client combo is rebuilt on every DropDown. The parallel array cliente holds the
' client codes at the same indexes as the combo items, and selecting an item copies the matching
' code into _codice. The load, save, delete and history queries all read _codice. The three
' billing modes are kept apart by KeyUp and CheckedChanged handlers that zero the other modes, and
' controllodati checks the numbers before a save. Double-clicking a history row re-sends its PDF
' by mail and, once the mail is sent, records the send inside a transaction.
Imports ElriTor.FileIni
Imports ElriTor
Imports System.Data.SqlClient
Public Class A186_FatturazioneAutomatica
    ''' <summary>
    ''' Created in the constructor with a 1024x768 reference size and the form's own 559x542, and
    ''' disposed in FormClosed; no other method here touches it.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A186_FatturazioneAutomatica"
    Private Const MSGPREFX As String = "XXXX"
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' Added to the title-bar height and border width handed to the rescaler. The constructor
    ''' forces both to 0 when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    Private _chiudi As Boolean = False
    ''' <summary>
    ''' Client codes, where entry i belongs to combo item i because both are appended in the same
    ''' loop. Nothing until the first DropDown, and reset on each DropDown.
    ''' </summary>
    Private cliente As String() = Nothing
    ''' <summary>
    ''' Code of the selected client. When it is empty, insert and delete return at once, so every
    ''' action needs a selection made after the last save or delete.
    ''' </summary>
    Private _codice As String = ""


    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try
            InitializeComponent() 'SE PORTO UN FORM GIA' FATTO DI CHIAMANTE, DEVO VERIFICARE SE INITIALIZECOMPONENT() VIENE PRIMA O DOPO
            ' Builds the fixed grid columns right after the designer controls exist. The method
            ' clears the columns first, so it is safe to call again after each rebinding in
            ' riempi_griglia_riepilogo.
            formattaGriglia()

            'contenitore per gestione MDI
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' Size and font are set before the rescaler is built, and the rescaler receives the
            ' same 559x542 as its design size.
            With Me
                .Width = 559
                .Height = 542
                Dim difX As Decimal = 8.25D
                .Font = New System.Drawing.Font(Font.FontFamily, Convert.ToSingle(difX), Me.Font.Style)
                .Location = New Point(0, 0)
                ' A stand-alone window gets zero offsets, so the rescaler adds only the global
                ' title and border values.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 559, 542)

            CaricaImmagini()

            CaricaTesti()

            If _VG_errMode = Values.ErrorMode.ProductionMode Then
            End If
            ' The grid stays unbound until a client is selected and its history is queried.
            _dgv_riepilogo.DataSource = Nothing
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub


    Private Sub CaricaImmagini()

        Try
            With Me
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub CaricaTesti()
        Try
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Any user close not started by ESCI is cancelled, title-bar X included, because only
    ''' _bnAnnulla_Click sets _chiudi.
    ''' </summary>
    Private Sub FatturazioneAutomatica_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'blocco la chiusura del form dalla "x"
        If Not _chiudi AndAlso e.CloseReason = CloseReason.UserClosing Then e.Cancel = True

    End Sub

    ''' <summary>
    ''' Disposes the rescaler, then asks for a memory clean-up. A False result is turned into an
    ''' exception so that it is reported through the same error message path as any other failure.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            'deallocazione variabili
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            'pulizia memoria
            If Not GestioneMemoria.Clean_GC Then Throw New Exception(ERROR_CLEAR_HM)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        ' Must be set before Close, otherwise FormClosing cancels the user close.
        _chiudi = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads the whole client list each time the list opens, so clients saved elsewhere appear
    ''' without reopening the form.
    ''' </summary>
    Private Sub _cmbDenominazioneCliente_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbDenominazioneCliente.DropDown

        'gestione DB
        Dim cn As New SqlConnection


        'lettura tabella
        Dim rsClienti As SqlDataReader = Nothing

        'inizializzo
        cliente = Nothing
        ' The array and the items are emptied together so that their indexes cannot drift apart.
        _cmbDenominazioneCliente.Items.Clear()

        Try

            'apro connessione
            cn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.A186_FatturazioneAutomatica)
            cn.Open()

            Dim tr As SqlTransaction = Nothing

            ' The reader's column 0 is the client code, column 1 the name and column 2 the VAT
            ' number. For example, a row ("C01", "Alfa  ", "123") adds cliente(0) = "C01" and the
            ' item "Alfa -- Piva.  123".
            GestioneDB.FillReaderBySPInTransazione(cn, tr, "SP_FATTURAZIONE_SELECT_CLIENTI", Nothing, rsClienti)

            'carico combo clienti
            While rsClienti.Read
                'ridimensiono matrice clienti e aggiungo elemento
                aggiungiElementoMatriceStringhe(cliente)

                'carico item nella matrice e nella combo
                cliente(UBound(cliente)) = CType(rsClienti(0), String)
                ' The item text does not contain the code, so the item's index is the only link
                ' back to cliente when a selection is made.
                _cmbDenominazioneCliente.Items.Add(Trim(rsClienti(1)) & " -- Piva.  " & rsClienti(2))
            End While

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Runs on success and on failure, so the connection is released even when the reader
            ' loop throws.
            GestioneDB.DestroyConnection(cn)
        End Try


    End Sub

    ''' <summary>
    ''' Loads the stored settings of the chosen client into the fields, then refreshes the history
    ''' grid.
    ''' </summary>
    Private Sub _cmbDenominazioneCliente_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbDenominazioneCliente.SelectedIndexChanged

        'gestione DB
        Dim cn As New SqlConnection

        'inizializzo
        Try
            ' With SelectedIndex -1 the previous _codice is kept and the lookup below still runs
            ' for it.
            If _cmbDenominazioneCliente.SelectedIndex > -1 Then _codice = cliente(_cmbDenominazioneCliente.SelectedIndex)

            'apro connessione
            cn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.A186_FatturazioneAutomatica)
            cn.Open()

            ' Thirteen parameters: index 0 is the input code, and indexes 1 to 12 are outputs that
            ' the procedure fills.
            Dim par(12) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codice", _codice, SqlDbType.NChar, 16)

            par(1) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.Int, Nothing)
            par(2) = GestioneDB.GetPar_OUT("@dayFatturazione", 0, SqlDbType.Int, Nothing)
            par(3) = GestioneDB.GetPar_OUT("@dayFatturazioneCompreso", False, SqlDbType.Bit, Nothing)
            par(4) = GestioneDB.GetPar_OUT("@nGgdaFatturare", 0, SqlDbType.Int, Nothing)
            par(5) = GestioneDB.GetPar_OUT("@dal_DiOgniMese", 0, SqlDbType.Int, Nothing)
            par(6) = GestioneDB.GetPar_OUT("@al_DiOgniMese", 0, SqlDbType.Int, Nothing)
            par(7) = GestioneDB.GetPar_OUT("@tipoFatturazione", False, SqlDbType.Bit, Nothing)
            par(8) = GestioneDB.GetPar_OUT("@mail", "", SqlDbType.VarChar, 250)
            par(9) = GestioneDB.GetPar_OUT("@pdf", "", SqlDbType.VarChar, 250)
            par(10) = GestioneDB.GetPar_OUT("@dayNgFatturazioneCompreso", False, SqlDbType.Bit, Nothing)
            par(11) = GestioneDB.GetPar_OUT("@NgdayFatturazione", 0, SqlDbType.Int, Nothing)
            par(12) = GestioneDB.GetPar_OUT("@DalAldayFatturazione", 0, SqlDbType.Int, Nothing)

            Dim tr As SqlTransaction = Nothing

            GestioneDB.EseguiSPInTransazione(cn, tr, "SP_FATTURAZIONE_AUTOMATICA_CHECK_CLIENTI", par, Nothing)


            ' @esito = 1 means the client already has settings. The fields are filled from the
            ' outputs and the button reads AGGIORNA. Any other value zeroes the fields and shows
            ' INSERISCI.
            If par(1).Value = 1 Then
                _txtDayFatturazione.Text = CType(par(2).Value, String)
                ' Ticking a box from code runs its CheckedChanged resets, so the order of these
                ' assignments matters. Fields set after a box overwrite what that box zeroed. A
                ' True in par(10) zeroes the day just written from par(2) and unticks
                ' _chkDayCompreso.
                _chkDayCompreso.Checked = CType(par(3).Value, Boolean)
                _chkDayNGgCompreso.Checked = CType(par(10).Value, Boolean)
                _txtNGiorniFatturazione.Text = CType(par(4).Value, String)
                _txt_DayFatturazioneNGg.Text = CType(par(11).Value, String)
                _txtDal.Text = CType(par(5).Value, String)
                _txtAl.Text = CType(par(6).Value, String)
                _txt_mail.Text = CType(par(8).Value, String)
                _txt_PDF.Text = CType(par(9).Value, String)
                ' The bit maps True to the detailed option and False to the simplified one, the
                ' same mapping the save uses.
                If par(7).Value = True Then
                    _rb_dettagliata.Checked = True
                Else
                    _rb_Semplificata.Checked = True
                End If
                _txtDayFatturazioneDalAl.Text = CType(par(12).Value, String)

                ' Only the label changes; the click handler calls the same insert procedure for
                ' both new and existing settings.
                _bn_inserisci.Text = "AGGIORNA"
            Else
                _txtDayFatturazione.Text = CType(0, String)
                _chkDayCompreso.Checked = False
                _chkDayNGgCompreso.Checked = False
                _txtNGiorniFatturazione.Text = CType(0, String)
                _txt_DayFatturazioneNGg.Text = CType(0, String)
                _txtDal.Text = CType(0, String)
                _txtAl.Text = CType(0, String)
                _txt_mail.Text = ""
                _txt_PDF.Text = ""
                _rb_Semplificata.Checked = True
                _txtDayFatturazioneDalAl.Text = CType(0, String)

                _dgv_riepilogo.DataSource = Nothing

                _bn_inserisci.Text = "INSERISCI"

            End If

            ' Runs in both branches, so a client without stored settings can still show history
            ' rows.
            riempi_griglia_riepilogo()


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(cn)
        End Try


    End Sub


    ''' <summary>
    ''' Queries the history procedure for _codice into a fresh DataSet table named Lista and binds
    ''' it to the grid. It opens its own connection and does not use a transaction.
    ''' </summary>
    Private Sub riempi_griglia_riepilogo()
        'gestione DB
        Dim cm As SqlCommand = Nothing
        Dim cn As New SqlConnection
        Dim da As SqlDataAdapter

        Dim ds As New DataSet

        Try
            cn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.A186_FatturazioneAutomatica)
            cn.Open()

            cm = cn.CreateCommand
            With cm
                .CommandText = "SP_FATTURAZIONE_AUTOMATICA_SELECT_STORICO"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                'PARAMETRI
                AddParameter(cm, "@codcliente", ParameterDirection.Input, _codice, SqlDbType.NChar, 16)
            End With

            'puliamo la datagrid
            If ds.Tables.Contains("Lista") Then ds.Tables("Lista").Rows.Clear()

            da = New SqlDataAdapter(cm)

            If Not ds.Tables.Contains("Lista") Then ds.Tables.Add(New DataTable("Lista"))
            da.Fill(ds, "Lista")

            ' The history result must contain id and codCliente fields. The two lines below hide
            ' those columns by name, and formattaGriglia then rebuilds the column set with the
            ' fixed headers and widths.
            _dgv_riepilogo.DataSource = ds.Tables("Lista")
            _dgv_riepilogo.Columns("id").Visible = False
            _dgv_riepilogo.Columns("codCliente").Visible = False
            formattaGriglia()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Releases the connection here with CheckConnection, where the other methods use
            ' DestroyConnection.
            CheckConnection(cn)
        End Try

    End Sub

    Private Sub _bn_inserisci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bn_inserisci.Click
        ' Nothing happens without a selected client. The PDF path is required, but the mail
        ' address may be empty.
        If _codice = "" Then Exit Sub

        If _txt_PDF.Text = "" Then
            VisualizzazioneMessaggi.MSG_INFO("Inserire un Percorso per il PDF validi", True)
            Exit Sub
        End If

        Dim cn As New SqlConnection

        'inizializzo
        Try
            'apro connessione
            cn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.A186_FatturazioneAutomatica)
            cn.Open()

            ' Twelve input parameters in the procedure's order. Every numeric box goes through
            ' Integer.Parse here, before controllodati runs, so empty or non-numeric text throws,
            ' is reported by Catch, and nothing is saved.
            Dim par(11) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codice", _codice, SqlDbType.NChar, 16)

            par(1) = GestioneDB.GetPar__IN("@dayFatturazione", Integer.Parse(_txtDayFatturazione.Text), SqlDbType.Int, Nothing)
            par(2) = GestioneDB.GetPar__IN("@dayFatturazioneCompreso", _chkDayCompreso.Checked, SqlDbType.Bit, Nothing)
            par(3) = GestioneDB.GetPar__IN("@nGgdaFatturare", Integer.Parse(_txtNGiorniFatturazione.Text), SqlDbType.Int, Nothing)
            par(4) = GestioneDB.GetPar__IN("@dal_DiOgniMese", Integer.Parse(_txtDal.Text), SqlDbType.Int, Nothing)
            par(5) = GestioneDB.GetPar__IN("@al_DiOgniMese", Integer.Parse(_txtAl.Text), SqlDbType.Int, Nothing)
            ' The detailed radio button sends True and anything else sends False, matching how the
            ' load reads @tipoFatturazione.
            If _rb_dettagliata.Checked Then
                par(6) = GestioneDB.GetPar__IN("@tipoFatturazione", True, SqlDbType.Bit, Nothing)
            Else
                par(6) = GestioneDB.GetPar__IN("@tipoFatturazione", False, SqlDbType.Bit, Nothing)
            End If
            par(7) = GestioneDB.GetPar__IN("@mail", _txt_mail.Text, SqlDbType.VarChar, 250)
            par(8) = GestioneDB.GetPar__IN("@pdf", _txt_PDF.Text, SqlDbType.VarChar, 250)
            par(9) = GestioneDB.GetPar__IN("@dayNgFatturazioneCompreso", _chkDayNGgCompreso.Checked, SqlDbType.Bit, Nothing)
            par(10) = GestioneDB.GetPar__IN("@NgdayFatturazione", Integer.Parse(_txt_DayFatturazioneNGg.Text), SqlDbType.Int, Nothing)
            par(11) = GestioneDB.GetPar__IN("@DalAldayFatturazione", Integer.Parse(_txtDayFatturazioneDalAl.Text), SqlDbType.Int, Nothing)

            ' On a False result controllodati has already shown its own message, so this method
            ' just leaves the form as it is.
            If controllodati() Then
                Dim tr As SqlTransaction = Nothing

                GestioneDB.EseguiSPInTransazione(cn, tr, "SP_FATTURAZIONE_AUTOMATICA_INSERT", par, Nothing)


                ' After a save the whole form returns to its empty state. The combo is emptied and
                ' _codice is cleared, so the user must reopen the list to work on any client
                ' again.
                _bn_inserisci.Text = "INSERISCI"

                _txtDayFatturazione.Text = CType(0, String)
                _chkDayCompreso.Checked = False
                _chkDayNGgCompreso.Checked = False
                _txtNGiorniFatturazione.Text = CType(0, String)
                _txt_DayFatturazioneNGg.Text = CType(0, String)
                _txtDal.Text = CType(0, String)
                _txtAl.Text = CType(0, String)
                _txt_mail.Text = ""
                _txt_PDF.Text = ""
                _txtDayFatturazioneDalAl.Text = CType(0, String)
                _rb_Semplificata.Checked = True
                _codice = ""
                _cmbDenominazioneCliente.Items.Clear()
                _dgv_riepilogo.DataSource = Nothing
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected client's settings and resets the form the same way a successful save
    ''' does.
    ''' </summary>
    Private Sub _bn_elimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bn_elimina.Click
        If _codice = "" Then Exit Sub

        Dim cn As New SqlConnection

        Try
            'apro connessione
            cn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.A186_FatturazioneAutomatica)
            cn.Open()

            Dim par(1) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codice", _codice, SqlDbType.NChar, 16)

            par(1) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.Int, Nothing)
            Dim tr As SqlTransaction = Nothing

            GestioneDB.EseguiSPInTransazione(cn, tr, "SP_FATTURAZIONE_AUTOMATICA_DELETE", par, Nothing)


            ' Unlike the load procedure, here @esito = 1 signals a failed delete. Any other value
            ' counts as success.
            If par(1).Value = 1 Then
                VisualizzazioneMessaggi.MSG_ERR("Errore nell'eliminazione del Cliente", True)
            Else

                _bn_inserisci.Text = "INSERISCI"
                _txtDayFatturazione.Text = CType(0, String)
                _chkDayCompreso.Checked = False
                _chkDayNGgCompreso.Checked = False
                _txtNGiorniFatturazione.Text = CType(0, String)
                _txt_DayFatturazioneNGg.Text = CType(0, String)
                _txtDal.Text = CType(0, String)
                _txtAl.Text = CType(0, String)
                _txt_mail.Text = ""
                _txt_PDF.Text = ""
                _rb_Semplificata.Checked = True
                _txtDayFatturazioneDalAl.Text = CType(0, String)
                _codice = ""
                _cmbDenominazioneCliente.Items.Clear()
                _dgv_riepilogo.DataSource = Nothing
            End If


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when no rule below sets controllo to 1, and shows a message box otherwise.
    ''' It checks three modes: the fixed day in 0..31; N days with its day, both 1..31 once either
    ''' is non-zero; and the window with Dal, Al and its day, all 1..31 once any of them is
    ''' non-zero. Mixing modes is not rejected here; the KeyUp and CheckedChanged handlers at the
    ''' end keep the modes apart.
    ''' </summary>
    Private Function controllodati() As Boolean
        Dim appoggio As Boolean = False
        Dim controllo As Integer = 0
        Try
            ' At least one mode must carry a day. When the fixed day, the N-days day and the
            ' window day are all 0 the data is rejected. The texts are compared with 0 through
            ' VB's implicit conversion.
            If _txtDayFatturazione.Text = 0 And _txt_DayFatturazioneNGg.Text = 0 And _txtDayFatturazioneDalAl.Text = 0 Then
                controllo = 1
            End If

            If Integer.Parse(_txtDayFatturazione.Text) < 0 Or Integer.Parse(_txtDayFatturazione.Text) > 31 Then
                controllo = 1
            End If

            ' Example: N days = 10 with its day 0 passes the range test, then fails the ElseIf
            ' because the day is 0. With 10 and 15 the data passes.
            If Integer.Parse(_txtNGiorniFatturazione.Text) <> 0 Then
                If Integer.Parse(_txtNGiorniFatturazione.Text) < 0 Or Integer.Parse(_txtNGiorniFatturazione.Text) > 31 Then
                    controllo = 1
                ElseIf Integer.Parse(_txt_DayFatturazioneNGg.Text) = 0 Or Integer.Parse(_txt_DayFatturazioneNGg.Text) < 0 Or Integer.Parse(_txt_DayFatturazioneNGg.Text) > 31 Then
                    controllo = 1
                End If
            End If
            If Integer.Parse(_txt_DayFatturazioneNGg.Text) <> 0 Then
                If Integer.Parse(_txt_DayFatturazioneNGg.Text) < 0 Or Integer.Parse(_txt_DayFatturazioneNGg.Text) > 31 Then
                    controllo = 1
                ElseIf Integer.Parse(_txtNGiorniFatturazione.Text) = 0 Or Integer.Parse(_txtNGiorniFatturazione.Text) < 0 Or Integer.Parse(_txtNGiorniFatturazione.Text) > 31 Then
                    controllo = 1
                End If
            End If

            ' Example: Dal = 5, Al = 20, window day = 0 fails here. With Dal = 5, Al = 20, day = 3
            ' this block and the next two both pass.
            If Integer.Parse(_txtDal.Text) <> 0 Then
                If Integer.Parse(_txtDal.Text) < 0 Or Integer.Parse(_txtDal.Text) > 31 Then
                    controllo = 1
                Else
                    If Integer.Parse(_txtAl.Text) < 0 Or Integer.Parse(_txtAl.Text) = 0 Or Integer.Parse(_txtDayFatturazioneDalAl.Text) = 0 Or Integer.Parse(_txtDayFatturazioneDalAl.Text) < 0 Or Integer.Parse(_txtAl.Text) > 31 Or Integer.Parse(_txtDayFatturazioneDalAl.Text) > 31 Then
                        controllo = 1
                    End If
                End If
            End If

            ' Mirrors the Dal block from the Al side, so a window with Al set but Dal 0 is
            ' rejected too.
            If Integer.Parse(_txtAl.Text) <> 0 Then
                If Integer.Parse(_txtAl.Text) < 0 Or Integer.Parse(_txtAl.Text) > 31 Then
                    controllo = 1
                Else
                    If Integer.Parse(_txtDal.Text) < 0 Or Integer.Parse(_txtDal.Text) = 0 Or Integer.Parse(_txtDal.Text) > 31 Or Integer.Parse(_txtDayFatturazioneDalAl.Text) = 0 Or Integer.Parse(_txtDayFatturazioneDalAl.Text) < 0 Or Integer.Parse(_txtDayFatturazioneDalAl.Text) > 31 Then
                        controllo = 1
                    End If
                End If
            End If
            ' The window day alone is not enough: Dal and Al must both be in 1..31 as well.
            If Integer.Parse(_txtDayFatturazioneDalAl.Text) <> 0 Then
                If Integer.Parse(_txtDayFatturazioneDalAl.Text) < 0 Or Integer.Parse(_txtDayFatturazioneDalAl.Text) > 31 Then
                    controllo = 1
                Else
                    If Integer.Parse(_txtDal.Text) < 0 Or Integer.Parse(_txtDal.Text) = 0 Or Integer.Parse(_txtDal.Text) > 31 Or Integer.Parse(_txtAl.Text) = 0 Or Integer.Parse(_txtAl.Text) < 0 Or Integer.Parse(_txtAl.Text) > 31 Then
                        controllo = 1
                    End If
                End If
            End If
            ' Exit Function returns appoggio, which is still False here.
            If controllo = 1 Then
                MessageBox.Show("Controllare i dati immessi")
                Exit Function
            End If
            appoggio = True
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        Return appoggio
    End Function
    ''' <summary>
    ''' Clears all columns and adds eight read-only text columns in a fixed order, each bound by
    ''' DataPropertyName. The id and codCliente columns are hidden but kept, because the grid code
    ''' reads them by name.
    ''' </summary>
    Private Sub formattaGriglia()
        Try
            With _dgv_riepilogo
                'resetto le formattazioni
                .Columns.Clear()
                ' Every cell gets a dark grey background, and the row header column is hidden.
                .DefaultCellStyle.BackColor = Color.DarkGray

                .RowHeadersVisible = False

            End With
            Dim colID As New DataGridViewTextBoxColumn
            With colID
                .Visible = False
                .HeaderText = "id"
                .DataPropertyName = "id"
                .Name = "id"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Dim colCodCliente As New DataGridViewTextBoxColumn
            With colCodCliente
                .Visible = False
                .HeaderText = "codCliente"
                .DataPropertyName = "codCliente"
                .Name = "codCliente"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With
            Dim colDayFatturazione As New DataGridViewTextBoxColumn
            With colDayFatturazione
                .HeaderText = "Giorno Fatturazione"
                .DataPropertyName = "dayFatturazione"
                .Name = "dayFatturazione"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Dim colDataCreazioneFile As New DataGridViewTextBoxColumn
            With colDataCreazioneFile
                .HeaderText = "Data Creazione File"
                .DataPropertyName = "dataCreazione"
                .Name = "dataCreazione"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Dim colDataInvioFile As New DataGridViewTextBoxColumn
            With colDataInvioFile
                .HeaderText = "Data Invio File"
                .DataPropertyName = "dataInvio"
                .Name = "dataInvio"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With
            Dim colTipoFatturazione As New DataGridViewTextBoxColumn
            With colTipoFatturazione
                ' Bound to the tipoFatturazione field. The double-click handler treats the cell
                ' value "SI" as detailed and any other value as simplified.
                .HeaderText = "Dettagliata"
                .DataPropertyName = "tipoFatturazione"
                .Name = "tipoFatturazione"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With
            Dim colMail As New DataGridViewTextBoxColumn
            With colMail
                .HeaderText = "E mail Destinatario"
                .DataPropertyName = "mail"
                .Name = "mail"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Dim colPdf As New DataGridViewTextBoxColumn
            With colPdf
                .HeaderText = "Percorso File"
                .DataPropertyName = "pdf"
                .Name = "pdf"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True

            End With

            _dgv_riepilogo.Columns.Add(colID)
            _dgv_riepilogo.Columns.Add(colCodCliente)
            _dgv_riepilogo.Columns.Add(colDayFatturazione)
            _dgv_riepilogo.Columns.Add(colDataCreazioneFile)
            _dgv_riepilogo.Columns.Add(colDataInvioFile)
            _dgv_riepilogo.Columns.Add(colTipoFatturazione)
            _dgv_riepilogo.Columns.Add(colMail)
            _dgv_riepilogo.Columns.Add(colPdf)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' After the user confirms, the handler reads the clicked row, sends its PDF to its mail
    ''' address, and only after a successful send writes a history record in a transaction. The
    ''' helper form instance is created before the Try and disposed in Finally on every path.
    ''' </summary>
    Private Sub _dgv_riepilogo_Mouse_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _dgv_riepilogo.MouseDoubleClick
        If Not VisualizzazioneMessaggi.MSG_QUESTION("Si Desidera reinviare tramite Mail la fattura Riepilogativa?", True) Then Exit Sub
        Dim CLSFatturazioneDiffreita As New A131_FatturazioneDifferita(Me, Nothing, 0, 0)

        Dim cm As SqlCommand = Nothing
        Dim cn As SqlConnection = New SqlConnection
        Dim tr As SqlTransaction = Nothing

        Dim cellMail As DataGridViewCell = Nothing
        Dim cellPdf As DataGridViewCell = Nothing
        Dim cellCodcliente As DataGridViewCell = Nothing
        Dim cellDayfatturazione As DataGridViewCell = Nothing
        Dim cellTipofatturazione As DataGridViewCell = Nothing
        Dim cellDatacreazione As DataGridViewCell = Nothing

        ' Only a hit on a data cell fills the cell variables. A header or empty area leaves them
        ' Nothing, and the message below is shown.
        Dim coordinate As DataGridView.HitTestInfo = _dgv_riepilogo.HitTest(e.X, e.Y)

        Try

            If coordinate.Type = DataGridViewHitTestType.Cell Then
                cellMail = _dgv_riepilogo.Rows(coordinate.RowIndex).Cells("mail")
                cellPdf = _dgv_riepilogo.Rows(coordinate.RowIndex).Cells("pdf")
                cellCodcliente = _dgv_riepilogo.Rows(coordinate.RowIndex).Cells("codcliente")
                cellDayfatturazione = _dgv_riepilogo.Rows(coordinate.RowIndex).Cells("dayFatturazione")
                cellTipofatturazione = _dgv_riepilogo.Rows(coordinate.RowIndex).Cells("tipoFatturazione")
                cellDatacreazione = _dgv_riepilogo.Rows(coordinate.RowIndex).Cells("dataCreazione")
            End If

            If IsNothing(cellCodcliente) Then
                VisualizzazioneMessaggi.MSG_INFO("Impossibile Inviare la Mail", True)
                Exit Sub
            End If

            ' The row needs both a mail address and a PDF path, and the four sender settings must
            ' all be non-empty. If any of them is missing the handler ends without a message.
            If cellMail.Value <> "" And cellPdf.Value <> "" And Not (Libreria_Impostazioni._VG_MAIL_MITTENTE_FATTURAZIONE_AUTOMATICA = "") And Not (Libreria_Impostazioni._VG_SMTP_FATTURAZIONE_AUTOMATICA = "") And Not (Libreria_Impostazioni._VG_CRED_USER_FATTURAZIONE_AUTOMATICA = "") And Not (Libreria_Impostazioni._VG_CRED_PWD_FATTURAZIONE_AUTOMATICA = "") Then
                Dim errEmail As Short = Short.Parse("0")
                ' If the PDF file is not on disk, nothing is sent and no message appears.
                If IO.File.Exists(cellPdf.Value) Then
                    ' The connection and the transaction are opened only after SpedisciEmail
                    ' returns True, so a failed send never touches the database.
                    If CLSFatturazioneDiffreita.SpedisciEmail(Libreria_Impostazioni._VG_MAIL_MITTENTE_FATTURAZIONE_AUTOMATICA, CType(cellMail.Value, String), cellPdf.Value, Libreria_Impostazioni._VG_SMTP_FATTURAZIONE_AUTOMATICA, Libreria_Impostazioni._VG_CRED_USER_FATTURAZIONE_AUTOMATICA, Libreria_Impostazioni._VG_CRED_PWD_FATTURAZIONE_AUTOMATICA, 1) Then
                        cn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.A186_FatturazioneAutomatica)
                        cn.Open()

                        tr = cn.BeginTransaction(IsolationLevel.ReadUncommitted)
                        cm = cn.CreateCommand
                        ' In ADO.NET a CommandTimeout of 0 means the command waits without a time
                        ' limit.
                        cm.CommandTimeout = 0

                        ' Rebuilding the date from its parts drops the fractions of a second from
                        ' the send time.
                        Dim datalnvio As DateTime = New DateTime(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)

                        ' The two calls differ only in the detailed flag, which is True when the
                        ' cell reads "SI".
                        If cellTipofatturazione.Value = "SI" Then
                            CLSFatturazioneDiffreita.fatturaAutomatica_InsertFatturaStorico(CType(cellCodcliente.Value, String), CType(cellDayfatturazione.Value, Integer), CType(cellDatacreazione.Value, Date), datalnvio, CType(cellPdf.Value, String), CType(cellMail.Value, String), True, cm, tr, errEmail)
                        Else
                            CLSFatturazioneDiffreita.fatturaAutomatica_InsertFatturaStorico(CType(cellCodcliente.Value, String), CType(cellDayfatturazione.Value, Integer), CType(cellDatacreazione.Value, Date), datalnvio, CType(cellPdf.Value, String), CType(cellMail.Value, String), False, cm, tr, errEmail)
                        End If

                        ' errEmail starts at 0 and is read after the history call. At 0 the insert
                        ' is committed, the grid reloaded and the user informed. Any other value
                        ' rolls back without a message.
                        Select Case errEmail
                            Case 0
                                tr.Commit()
                                riempi_griglia_riepilogo()
                                VisualizzazioneMessaggi.MSG_INFO("Fattura Riepilogativa Reinviata", True)

                            Case Else
                                tr.Rollback()
                        End Select

                    End If
                End If
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(cn)
            CLSFatturazioneDiffreita.Dispose()
            CLSFatturazioneDiffreita = Nothing
        End Try
    End Sub

    'funzione che aggiunge una nuova riga alla griglia e ridimensiona la matrice contenente i codici cliente
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        ' Grows the array by one empty slot for the caller to fill at UBound. Nothing becomes one
        ' element (index 0), and an array with UBound 2 becomes one with UBound 3, keeping its
        ' contents.
        Dim lenMatrice As Integer = 0

        'calcolo lunghezza matrice (se vuota la matrice deve contenere un solo elemento)
        If Not IsNothing(matriceStringhe) Then
            lenMatrice = UBound(matriceStringhe) + 1
        End If

        'ridimensiono la matrice
        ReDim Preserve matriceStringhe(lenMatrice)
    End Sub

    'funzione che rimuove una riga dalla griglia e ridimensiona la matrice contenente i codici cliente
    Private Sub rimuoviElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal indiceElemento As Integer)
        ' A Nothing array or an index outside 0..UBound leaves the array unchanged.
        If IsNothing(matriceStringhe) Then Exit Sub

        'se passo un indice fuori range allora esco
        If indiceElemento < 0 Or indiceElemento > UBound(matriceStringhe) Then Exit Sub

        ' Shifts the later entries left and drops the last slot. For example, {"A","B","C"} with
        ' index 1 becomes {"A","C"}. A one-element array becomes Nothing instead of an empty
        ' array.
        If UBound(matriceStringhe) > 0 Then
            'ciclo gli elementi e faccio scorrere l'elenco
            For i As Integer = indiceElemento To UBound(matriceStringhe) - 1
                matriceStringhe(i) = matriceStringhe(i + 1)
            Next

            'ridimensiono l'array
            ReDim Preserve matriceStringhe(UBound(matriceStringhe) - 1)
        Else
            matriceStringhe = Nothing
        End If
    End Sub

    'funzione che cerca un elemento e ne restituisce l'indice
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer
        ' Linear search that returns the first matching index. A Nothing array or no match gives
        ' -1, and duplicates resolve to the lowest index.
        Dim idx As Integer = -1

        'se l'array è vuotom esco...
        If IsNothing(matriceStringhe) Then Return -1

        'cerco elemento
        For i As Integer = 0 To UBound(matriceStringhe)
            If matriceStringhe(i) = elementoDaCercare Then
                idx = i
                Exit For
            End If
        Next

        Return idx
    End Function

    ''' <summary>
    ''' Any key released in the fixed-day box, even one that leaves its text unchanged, zeroes the
    ''' N-days and window modes and unticks their box.
    ''' </summary>
    Private Sub _txtDayFatturazione_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtDayFatturazione.KeyUp
        _txtNGiorniFatturazione.Text = "0"
        _txt_DayFatturazioneNGg.Text = "0"
        _chkDayNGgCompreso.Checked = False
        _txtDal.Text = "0"
        _txtAl.Text = "0"
        _txtDayFatturazioneDalAl.Text = "0"
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when code sets Checked, as the client load and the resets do, so
    ''' these resets run then too whenever a box becomes ticked. Setting Text from code never raises KeyUp.
    ''' </summary>
    Private Sub _chkDayCompreso_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkDayCompreso.CheckedChanged
        ' Unticking does nothing, so clearing this box from code or by hand never wipes the other
        ' modes.
        If Not _chkDayCompreso.Checked Then Exit Sub
        _txtNGiorniFatturazione.Text = "0"
        _txt_DayFatturazioneNGg.Text = "0"
        _chkDayNGgCompreso.Checked = False
        _txtDal.Text = "0"
        _txtAl.Text = "0"
        _txtDayFatturazioneDalAl.Text = "0"
    End Sub

    ''' <summary>
    ''' Shared by both N-days boxes. Unticking _chkDayCompreso raises its CheckedChanged, which
    ''' exits at once because the box is no longer ticked.
    ''' </summary>
    Private Sub _txtNGiorniFatturazione_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtNGiorniFatturazione.KeyUp, _txt_DayFatturazioneNGg.KeyUp
        _txtDayFatturazione.Text = "0"
        _chkDayCompreso.Checked = False
        _txtDal.Text = "0"
        _txtAl.Text = "0"
        _txtDayFatturazioneDalAl.Text = "0"
    End Sub

    ''' <summary>
    ''' Same pattern for the N-days box: only a tick zeroes the fixed-day and window modes.
    ''' </summary>
    Private Sub _chkDayNGgCompreso_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkDayNGgCompreso.CheckedChanged
        If Not _chkDayNGgCompreso.Checked Then Exit Sub
        _txtDayFatturazione.Text = "0"
        _chkDayCompreso.Checked = False
        _txtDal.Text = "0"
        _txtAl.Text = "0"
        _txtDayFatturazioneDalAl.Text = "0"
    End Sub
    ''' <summary>
    ''' Shared by the three window boxes. It zeroes both other modes and unticks both boxes, and
    ''' their handlers return early on an untick.
    ''' </summary>
    Private Sub _txtDal_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtDal.KeyUp, _txtAl.KeyUp, _txtDayFatturazioneDalAl.KeyUp
        _txtDayFatturazione.Text = "0"
        _chkDayCompreso.Checked = False
        _txtNGiorniFatturazione.Text = "0"
        _txt_DayFatturazioneNGg.Text = "0"
        _chkDayNGgCompreso.Checked = False
    End Sub
End Class
