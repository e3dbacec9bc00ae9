' Handles the article form's save, delete and lookup events, and keeps a temporary set of packages
' for the article being edited. Saving and deleting share the lazily created _conn: each handler
' sets the Retail connection string, opens it, does its database work, resets the edit state
' (_entParRiordino, _codArticolo, _codArticoloFornitore, package defaults, barcode box) and calls
' OLD_FUNCTION.CheckConnection in its Finally. Temporary packages are keyed by
' _codeIdTemporaneoConfezioni and go through one stored procedure: InsertConfezioniTemporanee
' sends @modeInsert 1 inside a caller's transaction, and DeleteConfezioniTemporanee sends False on
' its own connection. Most actions are gated by flags in
' Libreria_Impostazioni._VG_UTENTE_permessi, and errors are shown to the user rather than
' rethrown.
Imports System.Data.SqlClient
Imports ElriTor

Partial Public Class A030_ArticoliAnagrafica
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni"

#End Region

#Region "Routines"
    ''' <summary>
    ''' Saves the form's article: when _modalitaAggiornamento is False it calls InsertArticolo,
    ''' otherwise UpdateArticolo, both given the command and transaction built here. codResult
    ''' starts at 0 and is read after the call; any non-zero value leaves the handler before the
    ''' form reset, so the typed fields stay as they are. Without ARTICOLI_INSERISCI nothing runs,
    ''' not even the connection open.
    ''' </summary>
    Private Sub _bnInserisci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnInserisci.Click
        Dim _sqlComm As SqlCommand = Nothing
        Dim _sqlTrans As SqlTransaction
        If Libreria_Impostazioni._VG_UTENTE_permessi.ARTICOLI_INSERISCI = True Then
            Try
                ' _conn is shared by every handler in this class, so it is created only once and
                ' must be closed between handlers; SqlConnection.Open throws on an already open
                ' connection.
                If IsNothing(_conn) = True Then
                    _conn = New SqlConnection
                End If

                _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
                _conn.Open()

                ' Validation runs only after the connection is open; if either check fails the
                ' code falls through to Exit Sub with nothing written, and the Finally still
                ' closes the connection.
                If Not CheckIsEmpty() Then
                    If Not CheckIsNotNumeric() Then

                        ' The transaction and command are created here and handed to
                        ' InsertArticolo/UpdateArticolo; this handler itself issues no Commit or
                        ' Rollback.
                        _sqlTrans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
                        _sqlComm = _conn.CreateCommand
                        If _modalitaAggiornamento = False Then
                            Try
                                Dim codResult As Integer = 0

                                InsertArticolo(_sqlComm, _sqlTrans, codResult)

                                If Not codResult = 0 Then
                                    Exit Sub
                                End If

                                If Not IsNothing(_entParRiordino) Then
                                    _entParRiordino = Nothing
                                End If
                                ' A fresh reorder-parameter entity means the next article starts
                                ' with empty reorder settings in btnParametriRiordino_Click.
                                _entParRiordino = New Entita_StrutturaRiordinoArticolo("", "", True)
                                ' The stock and supplier-article buttons become usable after an
                                ' insert. _bInConf records whether the package list had entries at
                                ' save time, and _bnQta_Click later passes it to A038_Giacenze.
                                _bnQta.Enabled = True
                                _bnArtFornitore.Enabled = True
                                If getIsInConfezione() Then
                                    _bInConf = True
                                Else
                                    _bInConf = False
                                End If
                                ' An empty _codArticolo makes _bnQta_Click open the stock form in
                                ' insert mode, because "" = Nothing is True for VB strings.
                                _codArticolo = ""

                                _codArticoloFornitore = ""
                                ' _qtaArtSingolo is reset only on the insert path; the update path
                                ' below leaves it unchanged.
                                _qtaArtSingolo = 0
                                setImpostazioniDefaultScartaConfezioni()
                                Clear(_txtCodiceABarre, True)

                            Catch ex As SqlClient.SqlException
                                ' SQL errors and other errors during the insert show the same
                                ' message. Exit Sub still runs the outer Finally, so the
                                ' connection is closed.
                                VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERRORINSERTARTICOLO)
                                Exit Sub
                            Catch ex As Exception
                                VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERRORINSERTARTICOLO)
                                Exit Sub
                            End Try

                        ElseIf _modalitaAggiornamento = True Then
                            Try
                                Dim codResult As Integer = 0
                                ' Unlike the insert path, this path disables the supplier-article
                                ' button, forces _bInConf to False and does not touch _bnQta.
                                UpdateArticolo(_sqlComm, _sqlTrans, codResult)

                                If Not codResult = 0 Then
                                    Exit Sub
                                End If

                                If Not IsNothing(_entParRiordino) Then
                                    _entParRiordino = Nothing
                                End If
                                _entParRiordino = New Entita_StrutturaRiordinoArticolo("", "", True)
                                _bnArtFornitore.Enabled = False
                                _bInConf = False
                                _codArticolo = ""

                                _codArticoloFornitore = ""
                                setImpostazioniDefaultScartaConfezioni()
                                Clear(_txtCodiceABarre, True)
                            Catch exc As SqlClient.SqlException
                                VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERRORUPDATEARTICOLO)
                                Exit Sub
                            Catch exc As Exception
                                VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERRORUPDATEARTICOLO)
                                Exit Sub
                            End Try
                        End If
                    End If


                End If


                Exit Sub

            Catch ex As Exception
                ' The outer Catch covers failures in opening the connection and in validation;
                ' GestioneErrori.TraceErr builds the text that is shown.
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode))
            Finally
                OLD_FUNCTION.CheckConnection(_conn)
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Returns True when the package list box holds at least one entry, e.g. 2 items gives True and
    ''' an empty list gives False.
    ''' </summary>
    Private Function getIsInConfezione() As Boolean
        If _lstConfezione.Items.Count > 0 Then
            getIsInConfezione = True
        Else
            getIsInConfezione = False
        End If
    End Function

    ''' <summary>
    ''' Opens the generic search dialog on "MARCHE" as a modal child of this form; nothing is read
    ''' back here after ShowDialog returns.
    ''' </summary>
    Private Sub _bnMarca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnMarca.Click
        Dim dlgMarca As Z010_RicercaGeneralizzata

        Try
            ' apre form in memoria
            dlgMarca = New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "MARCHE", Values.ValueCallerToReturned.Marche, Values.ModalityQuery.IncrementoQuantita, "", Values.Applicativo.Retail)
            ' lo visualizza
            dlgMarca.ShowDialog(Me)
            ' stoppa l'esecuzione della procedura finchè non ritorno dal metodo precedete

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' CheckIsEmptyForDelete runs before the permission check and the confirmation question. A
    ''' confirmed delete calls SP_DELETE_ARTICOLI with _artArticolo.Codice (NChar 16), with no
    ''' transaction, and then returns the form to insert mode through
    ''' switchAggiornaInserisci(False).
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim _sqlComm As SqlCommand = Nothing
        If CheckIsEmptyForDelete() = True Then
            Return
        End If

        If Libreria_Impostazioni._VG_UTENTE_permessi.ARTICOLI_ELIMINA Then
            If VisualizzazioneMessaggi.MSG_QUESTION(Libreria_Impostazioni.CANCEL_CONFIRM_REQUEST) Then
                Try
                    If IsNothing(_conn) = True Then
                        _conn = New SqlConnection
                    End If

                    _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
                    _conn.Open()

                    ' An empty article code shows ARTICLEREQUIREDFORDELETE after the connection
                    ' has already been opened; the Finally closes it.
                    If Not _artArticolo.Codice = "" Then

                        _sqlComm = _conn.CreateCommand

                        With _sqlComm
                            .CommandText = "SP_DELETE_ARTICOLI"
                            .CommandType = CommandType.StoredProcedure
                            ' Codice aziendale dell'articolo selezionato
                            OLD_FUNCTION.AddParameter(_sqlComm, "@code", ParameterDirection.Input, _artArticolo.Codice, SqlDbType.NChar, 16)
                            .ExecuteNonQuery()
                        End With

                        If Not IsNothing(_entParRiordino) Then
                            _entParRiordino = Nothing
                        End If
                        _entParRiordino = New Entita_StrutturaRiordinoArticolo("", "", True)
                        switchAggiornaInserisci(False)
                        _codArticolo = ""
                        _codArticoloFornitore = ""
                        setImpostazioniDefaultScartaConfezioni()
                        Clear(_txtCodiceABarre, True)
                        ' The code is cleared last, so a repeat click cannot send the same code to
                        ' SP_DELETE_ARTICOLI again.
                        _artArticolo.Codice = ""
                    Else
                        VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ARTICLEREQUIREDFORDELETE)
                    End If

                Catch ex As Exception
                    VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode))
                Finally
                    OLD_FUNCTION.CheckConnection(_conn)
                End Try

            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the package form in standard insert mode on the temporary set
    ''' _codeIdTemporaneoConfezioni. AndAlso short-circuits, so the two field checks run only when
    ''' the user has TASTO_CONFEZIONI.
    ''' </summary>
    Private Sub _bnConfezione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnConfezione.Click
        Dim win As A027_Confezioni
        Try
            If Libreria_Impostazioni._VG_UTENTE_permessi.TASTO_CONFEZIONI AndAlso Not CheckIsEmpty() AndAlso Not CheckIsNotNumeric() Then

                ' GetInfoArtSingolo is called here, so the dialog receives a snapshot of the text
                ' boxes taken when the dialog opens.
                win = New A027_Confezioni(Me, Nothing, 0, 0, Values.Modality.InserisciStd, Values.ModalityConfezioni.temporanea, _codeIdTemporaneoConfezioni, "", GetInfoArtSingolo)
                win.ShowDialog(Me)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode))
        End Try


    End Sub

    Private Sub _lstConfezione_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstConfezione.DoubleClick
        Dim win As A027_Confezioni
        Dim iRow As Integer

        Try
            ' SelectedIndex doubles as a row index into CONFEZIONI_TEMPORANEE, so the list order
            ' must match the table's row order; e.g. the third list entry (index 2) reads Rows(2).
            If Libreria_Impostazioni._VG_UTENTE_permessi.TASTO_CONFEZIONI AndAlso _lstConfezione.SelectedIndex <> -1 Then
                iRow = _lstConfezione.SelectedIndex
                _codConfezione = _ds.Tables("CONFEZIONI_TEMPORANEE").Rows(iRow).Item("CODICE")
                ' ISCONFEZIONETEMPORANEA is a string column (see MakeTableConfezioni).
                ' Boolean.Parse accepts only "True" or "False" (any case); other text throws and
                ' reaches the Catch. The parsed value chooses the temporary or the effective
                ' package mode.
                If Boolean.Parse(_ds.Tables("CONFEZIONI_TEMPORANEE").Rows(iRow).Item("ISCONFEZIONETEMPORANEA").ToString()) Then
                    win = New A027_Confezioni(Me, Nothing, 0, 0, Values.Modality.ModificaStd, Values.ModalityConfezioni.temporanea, _codeIdTemporaneoConfezioni, _codConfezione, GetInfoArtSingolo)
                Else
                    win = New A027_Confezioni(Me, Nothing, 0, 0, Values.Modality.ModificaStd, Values.ModalityConfezioni.effettiva, _codeIdTemporaneoConfezioni, _codConfezione, GetInfoArtSingolo)
                End If
                win.ShowDialog(Me)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' When the selection changes, SP_SELECT_QUANTITA_FOR_CONFEZIONE looks up the quantity of the
    ''' package whose description is the selected text, and _txtQta shows the result. While
    ''' _isDeleteModeConfezione is set, one change skips the lookup and clears the flag; the
    ''' connection is still opened and closed.
    ''' </summary>
    Private Sub _lstConfezione_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstConfezione.SelectedIndexChanged
        Dim _sqlComm As SqlCommand = Nothing
        If _lstConfezione.SelectedIndex <> -1 Then
            Try
                If IsNothing(_conn) = True Then
                    _conn = New SqlConnection
                End If

                _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
                _conn.Open()

                If Not _isDeleteModeConfezione Then
                    _sqlComm = _conn.CreateCommand
                    Dim param As SqlParameter = New SqlParameter
                    With _sqlComm
                        .CommandText = "SP_SELECT_QUANTITA_FOR_CONFEZIONE"
                        .CommandType = CommandType.StoredProcedure
                        ' Oggetto della descrizione della confezione
                        OLD_FUNCTION.AddParameter(_sqlComm, "@descrizione", ParameterDirection.Input, _lstConfezione.Items.Item(_lstConfezione.SelectedIndex), SqlDbType.NVarChar, 0)
                        ' Parametro in output per recuperare la quantita' della confezione selezionata
                        param = OLD_FUNCTION.AddParameter(_sqlComm, "@qta", ParameterDirection.Output, 0, SqlDbType.Float)
                    End With
                    ' The output parameter has a value only after ExecuteNonQuery; a DBNull output
                    ' becomes empty text through ToString.
                    _sqlComm.ExecuteNonQuery()
                    OLD_FUNCTION.WriteTextValue(_txtQta, param.Value.ToString)
                Else
                    _isDeleteModeConfezione = False
                    Exit Sub
                End If

            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode))
            Finally
                OLD_FUNCTION.CheckConnection(_conn)
            End Try
        End If

    End Sub

    Private Sub _bnQta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnQta.Click
        Dim win As A038_Giacenze

        ' Not combined with the non-short-circuit And evaluates all six module flags; the "not
        ' available" message appears only when every one of them is False.
        If Not GUARDIAN._Mod_TABACCHI And Not GUARDIAN._Mod_BAR And Not GUARDIAN._Mod_RISTORANTE And Not GUARDIAN._Mod_BEAUTY And Not GUARDIAN._Mod_IXNEDOR And Not GUARDIAN._Mod_MULTIAZIENDA Then
            VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE)
            Exit Sub
        End If


        Try
            If Libreria_Impostazioni._VG_UTENTE_permessi.TASTO_GIACENZE Then
                ' Nothing or "" selects insert mode and also passes _qtaArtSingolo; any other code
                ' opens the stock form in edit mode for that article.
                If _codArticolo = Nothing Then
                    win = New A038_Giacenze(Me, Nothing, 0, 0, _codArticolo, _bInConf, Values.ModalityGiacenze.inserisciART)
                    win.QuantitaArticolo = _qtaArtSingolo
                    win.CodeIdConfezioniTemporanee = _codeIdTemporaneoConfezioni
                    win.ShowDialog(Me)
                Else
                    win = New A038_Giacenze(Me, Nothing, 0, 0, _codArticolo, _bInConf, Values.ModalityGiacenze.modificaART)
                    win.CodeIdConfezioniTemporanee = _codeIdTemporaneoConfezioni
                    win.ShowDialog(Me)
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Builds the CONFEZIONI_TEMPORANEE table with four columns, all strings, including the
    ''' quantity and the temporary flag. Adding a second table with the same name to _ds throws
    ''' DuplicateNameException, so the method is meant to run once per DataSet; the error is only
    ''' shown.
    ''' </summary>
    Private Sub MakeTableConfezioni()
        Try
            Dim _tblConfezioni As DataTable
            Dim _col As DataColumn

            _tblConfezioni = New DataTable("CONFEZIONI_TEMPORANEE")

            _col = New DataColumn()
            _col.DataType = System.Type.GetType("System.String")
            _col.ColumnName = "CODICE"
            _tblConfezioni.Columns.Add(_col)

            _col = New DataColumn()
            _col.DataType = System.Type.GetType("System.String")
            _col.ColumnName = "DESCRIZIONE"
            _tblConfezioni.Columns.Add(_col)

            _col = New DataColumn()
            _col.DataType = System.Type.GetType("System.String")
            _col.ColumnName = "QUANTITA"
            _tblConfezioni.Columns.Add(_col)

            _col = New DataColumn()
            _col.DataType = System.Type.GetType("System.String")
            _col.ColumnName = "ISCONFEZIONETEMPORANEA"
            _tblConfezioni.Columns.Add(_col)

            _ds.Tables.Add(_tblConfezioni)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Saves the session's temporary packages against the given article, and only when
    ''' _codeIdTemporaneoConfezioni is above 0. Errors are shown here and not rethrown, so the
    ''' caller carries on.
    ''' </summary>
    Private Sub InsertConfezioniTemporanee(ByVal codeArticle As String, ByVal qtaArtSingolo As Double, ByVal trans As SqlTransaction)
        Dim comm As SqlCommand = Nothing
        Try
            If _codeIdTemporaneoConfezioni > 0 Then
                comm = _conn.CreateCommand
                ' A command on a connection with a pending local transaction must be enlisted in
                ' it, otherwise ExecuteNonQuery throws InvalidOperationException; this also makes
                ' the package write commit or roll back with the article write.
                comm.Transaction = trans
                comm.CommandText = "SP_LOAD_OR_CLEAR_CONFEZIONITEMPORANEE_BYCODID"
                comm.CommandType = CommandType.StoredProcedure
                comm.Parameters.Clear()
                OLD_FUNCTION.AddParameter(comm, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(comm, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(comm, "@codeArticle", ParameterDirection.Input, codeArticle, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(comm, "@qtaArtSingolo", ParameterDirection.Input, qtaArtSingolo, SqlDbType.Float)
                OLD_FUNCTION.AddParameter(comm, "@codeIdTemporaneoSessione", ParameterDirection.Input, _codeIdTemporaneoConfezioni, SqlDbType.Int)
                OLD_FUNCTION.AddParameter(comm, "@modeInsert", ParameterDirection.Input, 1, SqlDbType.Bit, 1)
                OLD_FUNCTION.AddParameter(comm, "@codiceOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                comm.ExecuteNonQuery()
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    Private Sub DeleteConfezioniTemporanee()
        Dim comm As SqlCommand = Nothing
        Try
            If IsNothing(_conn) = True Then
                _conn = New SqlConnection
            End If

            _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _conn.Open()

            If _codeIdTemporaneoConfezioni > 0 Then
                comm = _conn.CreateCommand
                comm.CommandText = "SP_LOAD_OR_CLEAR_CONFEZIONITEMPORANEE_BYCODID"
                comm.CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(comm, "@key", ParameterDirection.Input, "", SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(comm, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(comm, "@codeArticle", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(comm, "@qtaArtSingolo", ParameterDirection.Input, 0, SqlDbType.Float)
                OLD_FUNCTION.AddParameter(comm, "@codeIdTemporaneoSessione", ParameterDirection.Input, _codeIdTemporaneoConfezioni, SqlDbType.Int)
                OLD_FUNCTION.AddParameter(comm, "@modeInsert", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                OLD_FUNCTION.AddParameter(comm, "@codiceOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                comm.ExecuteNonQuery()
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode))
        Finally
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Copies five text boxes into a new ArticoloInFormConfezione. If any assignment throws, the
    ''' error is shown and the partly filled object is still returned.
    ''' </summary>
    Private Function GetInfoArtSingolo() As Values.ArticoloInFormConfezione
        Dim art As Values.ArticoloInFormConfezione
        art = New Values.ArticoloInFormConfezione
        Try
            art.Denominazione = _txtDenominazione.Text
            art.Fornitore = _txtFornitore.Text
            art.PrezzoAcquisto = _txtPrezzoAcquisto.Text
            art.PrezzoVendita = _txtPrezzoVendita.Text
            art.CodArtFornitore = _txtCodFornitore.Text
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode))
        End Try


        Return art

    End Function

#End Region

    ''' <summary>
    ''' Derives the purchase price from the sale price minus the agio percentage: sale price 10 and
    ''' agio 5 gives 10 - 5*10/100 = 9.5. A blank agio, a True _bPrezzoInModifica or an agio of 0 or
    ''' less leaves the purchase price unchanged.
    ''' </summary>
    Private Sub _txtPrezzoVendita_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtPrezzoVendita.LostFocus
        ' The Static flag blocks re-entry, because the message boxes and Focus calls below can
        ' raise LostFocus again while this handler is running.
        Static isInEvent As Boolean = False

        If isInEvent Then Exit Sub
        isInEvent = True

        Try
            ' Exit Try jumps past End Try, so isInEvent is still reset at the end.
            If _txtAgio.Text.Equals("") Then Exit Try
            If Not _bPrezzoInModifica Then
                If IsNumeric(_txtAgio.Text) Then
                    If Not _txtPrezzoVendita.Text.Equals("") Then
                        If IsNumeric(_txtPrezzoVendita.Text) Then
                            If Double.Parse(_txtAgio.Text) > 0 Then
                                ' Only the sale price passes through GestioneStringhe.SPCV before
                                ' parsing; the agio is parsed as typed, and the Double result is
                                ' converted implicitly to text.
                                _txtPrezzoAcquisto.Text = Double.Parse(GestioneStringhe.SPCV(_txtPrezzoVendita.Text)) - Double.Parse(_txtAgio.Text) * Double.Parse(GestioneStringhe.SPCV(_txtPrezzoVendita.Text)) / 100
                            End If
                        Else
                            VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.WARNING_ON_PREZZO_VENDITA_IS_NUMERICO)
                            _txtPrezzoVendita.Focus()
                        End If
                    Else
                        VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.WARNING_ON_PREZZO_VENDITA_IS_VALORIZZATO)
                        _txtPrezzoVendita.Focus()
                    End If
                Else
                    VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.WARNING_ON_AGIO_IS_NUMERICO)
                    _txtAgio.Focus()
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode))
        End Try

        isInEvent = False
    End Sub

    ''' <summary>
    ''' Opens the supplier-article search for _codArticolo; the save handler enables this button
    ''' after an insert and disables it after an update.
    ''' </summary>
    Private Sub _bnArtFornitore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnArtFornitore.Click
        Dim win As A039_ArticoliRicercaArticoliFornitori
        Try
            win = New A039_ArticoliRicercaArticoliFornitori(Me, Nothing, 0, 0, _codArticolo)
            win.ShowDialog(Me)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    Private Sub btnParametriRiordino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnParametriRiordino.Click
        Dim win As A036_ParametriOrdineArticolo

        ' The reorder dialog is refused when GUARDIAN._Versione equals Versioni.Ok, and also when
        ' none of the six module flags is set.
        If GUARDIAN._Versione = GUARDIAN.Versioni.Ok Then
            VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE)
            Exit Sub
        End If

        If Not GUARDIAN._Mod_TABACCHI And Not GUARDIAN._Mod_BAR And Not GUARDIAN._Mod_RISTORANTE And Not GUARDIAN._Mod_BEAUTY And Not GUARDIAN._Mod_IXNEDOR And Not GUARDIAN._Mod_MULTIAZIENDA Then
            VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE)
            Exit Sub
        End If

        Try
            If Libreria_Impostazioni._VG_UTENTE_permessi.ARTICOLI_PARAMETRIRIORDINO Then
                ' The dialog receives the current _entParRiordino instance, and it is shown
                ' without an owner, unlike the other dialogs in this class.
                win = New A036_ParametriOrdineArticolo(Me, Nothing, 0, 0, _entParRiordino, False)
                win.ShowDialog()
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode))
        End Try

    End Sub

End Class
