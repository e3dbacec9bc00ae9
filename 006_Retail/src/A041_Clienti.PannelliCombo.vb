' Part of the client form that fills its combo boxes from stored procedures, deletes the current
' client, opens the generalized client search and runs the fidelity card panel. Every database
' handler shares the form's single `_conn` field. Each one resets its connection string, opens it,
' runs one stored procedure and passes the connection to `CheckConnection` in `Finally`. The
' fidelity type and unit combos each keep a parallel array of codes, so a combo's `SelectedIndex`
' picks the matching code. New cards are built from the panel's fields and appended to the
' in-memory `_matriceFidelity`; nothing here writes them to the database.
Imports System.Data.SqlClient

Imports ElriTor
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.GestioneDB
Imports ElriTor.GestioneErrori
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi

Partial Public Class A041_Clienti
    Inherits System.Windows.Forms.Form

#Region "Functions"

    Private Function GetCodBanca(ByVal pConn As SqlConnection, ByVal Banca As String) As String
        Dim oCmd As SqlCommand = pConn.CreateCommand
        Dim oPar As New SqlParameter
        Try
            With oCmd
                .CommandText = "SP_SELECT_CODICE_FROM_BANCA"
                .CommandType = CommandType.StoredProcedure

                ' The output parameter returned by `AddParameter` is kept in `oPar` so that its
                ' value can be read after the command has executed.
                oPar = AddParameter(oCmd, "@value", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                AddParameter(oCmd, "@denominazione", ParameterDirection.Input, Banca, SqlDbType.VarChar, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
        ' Sits outside the `Try`, so it also runs after an error has been reported, returning
        ' whatever the output parameter holds at that point.
        Return oPar.Value.ToString
    End Function

#End Region

#Region "Buttons"


    ''-- Cancellazione Cliente, invia al DB una richiesta di 
    ''---- cancellazione effettiva del record.
    Private Sub bnElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim oCmd As SqlCommand = Nothing
        ' The delete goes ahead only when `CheckIsEmptyForDelete` returns False and the user then
        ' confirms the question.
        If CheckIsEmptyForDelete() Then Exit Sub

        ''--- Richiesta conferma cancellazione
        If Not MSG_QUESTION(CANCEL_CONFIRM_REQUEST) Then Exit Sub

        Try
            ' ADO.NET lets `ConnectionString` be set only while a connection is closed, so this
            ' open-and-reassign pattern, repeated in every handler, depends on `_conn` being
            ' closed when the handler starts.
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection()
            _conn.Open()
            oCmd = _conn.CreateCommand

            With oCmd
                .CommandText = "SP_DELETE_CLIENTI"
                .CommandType = CommandType.StoredProcedure

                ' The row to delete is identified only by the code held in `_artCliente`, not by
                ' anything typed on screen.
                AddParameter(oCmd, "@code", ParameterDirection.Input, _artCliente.codice, SqlDbType.NChar)
                .ExecuteNonQuery()
            End With

            ''-- Il messaggio è solo un messaggio "visivo". 
            _bnInserisce.Text = _DG("00150537")
            _bnAnnulla.Text = _DG("00150538")

            Call Clear(_txtDenominazione, True)
            deleteCategorieForFidelity()  ''-- Svuotamento dgv categorie escluse dal bonus di fidelizzazione.
            ' Unbinds the excluded-categories grid so that rows from the deleted client do not
            ' stay visible.
            _dgv_categorieEscluse.DataSource = Nothing
            _cmb_categorie.Text = ""

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            Call CheckConnection(_conn)
        End Try
    End Sub

    ''-- Apertura della ricerca generalizzata dei Clienti
    Private Sub bnRicercaCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try
            ' The search form is given this form as its caller, along with the `Clienti` return
            ' target and the client-management query mode; `ShowDialog` blocks until the search is
            ' closed.
            Dim frm As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, _
                                                     "CLIENTI", Values.ValueCallerToReturned.Clienti, Values.ModalityQuery.GestioneClienti)
            frm.ShowDialog(Me)
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Pannello Fisso"

#Region "Funcionts"

    ''-- Ritorno 0 nel caso la stringa sia vuota 
    Private Function StrToInt(ByVal Stringa As String) As Integer
        ' Empty text gives 0. Any other text goes through `CInt`, so non-numeric text raises an
        ' exception instead of returning a value.
        If Stringa = "" Then Return 0 Else Return CInt(Stringa)
    End Function

#End Region

#Region "TextBox"

    ''' <summary>
    ''' The four focus handlers act in pairs. Entering a fixed discount or surcharge field zeroes
    ''' its percentage counterpart, and the reverse, so only one value of each pair can be non-zero
    ''' once the user starts editing.
    ''' </summary>
    Private Sub _txtSconto_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _txtAliqSconto.Text = 0
    End Sub

    Private Sub _txtAliqSconto_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _txtSconto.Text = 0
    End Sub

    Private Sub _txtMaggiorazione_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _txtAliqMaggiorazione.Text = 0
    End Sub

    Private Sub _txtAliqMaggiorazione_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _txtMaggiorazione.Text = 0
    End Sub

#End Region

#Region "Combo Box"

    ''' <summary>
    ''' Reloads the list every time it opens, so it shows the current database rows. The blank first
    ''' item lets the user clear the selection.
    ''' </summary>
    Private Sub _cmbTipologiaCliente_dropdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbTipologiaCliente.DropDown
        Dim oCmd As SqlCommand = Nothing
        Dim dtr As SqlDataReader

        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection()
            _conn.Open()
            oCmd = _conn.CreateCommand

            With oCmd
                .CommandText = "SP_SELECT_DENOMINAZIONI_TIPOLOGIECLIENTI"
                .CommandType = CommandType.StoredProcedure

                dtr = .ExecuteReader
                _cmbTipologiaCliente.Items.Clear()
                _cmbTipologiaCliente.Items.Add("")
                With dtr
                    While .Read
                        ' Only the first column of each row is shown.
                        WriteOnComboBox(_cmbTipologiaCliente, dtr.Item(0))
                    End While
                    .Close()
                End With
            End With

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            Call CheckConnection(_conn)
        End Try
    End Sub

    Private Sub _cmbTipologiaCliente_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbTipologiaCliente.SelectedValueChanged
        ' Picks button captions from the combo text, the client code and the name. Combo "X" with
        ' code "123" takes the first branch. Combo "X" with an empty code takes the second. An
        ' empty combo with an empty name takes the third. An empty combo with a filled-in name
        ' matches no branch, and the captions stay unchanged.
        If Not (_cmbTipologiaCliente.Text.Equals("") Or _txtCodCliente.Text.Equals("")) Then
            _bnInserisce.Text = _DG("00150539")
            _bnAnnulla.Text = _DG("00150540")
        ElseIf Not (_cmbTipologiaCliente.Text.Equals("")) And (_txtCodCliente.Text.Equals("")) Then
            _bnInserisce.Text = _DG("00150541")
            _bnAnnulla.Text = _DG("00150542")
        ElseIf _cmbTipologiaCliente.Text.Equals("") And _txtDenominazione.Text.Equals("") Then
            _bnInserisce.Text = _DG("00150543")
            _bnAnnulla.Text = _DG("00150544")
        End If
    End Sub

    ''' <summary>
    ''' Same reload-on-open pattern as the client type list, with a blank first item followed by the
    ''' first column of each payment row.
    ''' </summary>
    Private Sub _cmbPagamenti_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbPagamenti.DropDown
        Dim oCmd As SqlCommand = Nothing
        Dim dtr As SqlDataReader
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection()
            _conn.Open()
            oCmd = _conn.CreateCommand

            With oCmd
                .CommandText = "SP_SELECT_TIPOLOGIEPAGAMENTI_FROM_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure

                dtr = .ExecuteReader
                _cmbPagamenti.Items.Clear()
                _cmbPagamenti.Items.Add("")
                With dtr
                    While .Read
                        WriteOnComboBox(_cmbPagamenti, dtr.Item(0))
                    End While
                    .Close()
                End With
            End With

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ' CheckConnection runs whether the load succeeds or fails.
            Call CheckConnection(_conn)
        End Try
    End Sub

    Private Sub _cmbPagamenti_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbPagamenti.SelectedValueChanged
        ' Uses the same three-way caption choice as the client type combo, driven here by the
        ' payment text.
        If Not (_cmbPagamenti.Text.Equals("") Or _txtCodCliente.Text.Equals("")) Then
            _bnInserisce.Text = _DG("00150545")
            _bnAnnulla.Text = _DG("00150546")
        ElseIf Not (_cmbPagamenti.Text.Equals("")) And (_txtCodCliente.Text.Equals("")) Then
            _bnInserisce.Text = _DG("00150547")
            _bnAnnulla.Text = _DG("00150548")
        ElseIf _cmbPagamenti.Text.Equals("") And _txtDenominazione.Text.Equals("") Then
            _bnInserisce.Text = _DG("00150549")
            _bnAnnulla.Text = _DG("00150550")
        End If
    End Sub

    Private Sub _cmbComune_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Uses the same three-way caption choice again, driven by the municipality text.
        If Not (_cmbComune.Text.Equals("") Or _txtCodCliente.Text.Equals("")) Then
            _bnInserisce.Text = _DG("00150551")
            _bnAnnulla.Text = _DG("00150552")
        ElseIf Not (_cmbComune.Text.Equals("")) And (_txtCodCliente.Text.Equals("")) Then
            _bnInserisce.Text = _DG("00150553")
            _bnAnnulla.Text = _DG("00150554")
        ElseIf _cmbComune.Text.Equals("") And _txtDenominazione.Text.Equals("") Then
            _bnInserisce.Text = _DG("00150555")
            _bnAnnulla.Text = _DG("00150556")
        End If
    End Sub

    Private Sub _cmbComune_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbComune.DropDown
        Call CaricaListaComuni(_cmbComune)

    End Sub

    ''' <summary>
    ''' On leaving the field, the typed text becomes a prefix search. If the text was "Mil" and
    ''' matches exist, the text is replaced by `Items(1)`, the first real match, because index 0 is
    ''' always the blank entry. With no match the list holds only the blank item, its count is 1,
    ''' and the text is cleared.
    ''' </summary>
    Private Sub _cmbComune_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbComune.LostFocus
        If _cmbComune.Text <> "" Then
            Call CaricaListaComuni(_cmbComune)
            If _cmbComune.Items.Count > 1 Then
                _cmbComune.Text = _cmbComune.Items(1)
            Else
                _cmbComune.Text = ""
            End If
        End If
    End Sub

    ''-- Caricamento della lista dei comuni che iniziano con il testo digitato
    Private Sub CaricaListaComuni(ByRef cmbLista As ComboBox)
        Dim oCmd As SqlCommand = Nothing
        Dim dtr As SqlDataReader

        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection()
            _conn.Open()
            oCmd = _conn.CreateCommand

            With oCmd
                .CommandText = "SP_SELECT_COMUNE"
                .CommandType = CommandType.StoredProcedure
                ' The prefix is taken from the combo text here, before the item list is cleared,
                ' and it is sent as NVarChar(100).
                AddParameter(oCmd, "@prefx", ParameterDirection.Input, cmbLista.Text, SqlDbType.NVarChar, 100)

                dtr = .ExecuteReader
                cmbLista.Items.Clear()
                cmbLista.Items.Add("")
                While dtr.Read
                    WriteOnComboBox(cmbLista, dtr.Item(0))
                End While
                dtr.Close()
            End With

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            Call CheckConnection(_conn)
        End Try
    End Sub

#End Region

#End Region

#Region "Pannello Fidelity"

#Region "ComboBox"

    ''-- Caricamento della combobox Tipologia
    Private Sub _cmbTipologiaFidelity_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbTipologiaFidelity.DropDown
        Call caricaComboTipologie(_cmbTipologiaFidelity, _codiciTipologieFidelity)
    End Sub
    ''' <summary>
    ''' Builds two parallel lists. The combo gets each row's `DENOMINAZIONE`, and `matriceCodici`
    ''' gets the row's `CODICE` at the same position. For two rows A and B, the combo holds "", A, B
    ''' and the array holds "", codeA, codeB, so `SelectedIndex` can index the array directly.
    ''' </summary>
    Private Sub caricaComboTipologie(ByRef cmbToLoad As ComboBox, ByRef matriceCodici() As String)
        Dim cmd As SqlCommand = Nothing
        ' Discards the previous codes. The code that follows relies on
        ' `aggiungiElementoMatriceStringhe` growing the array by one element, which first creates
        ' slot 0 for the blank item.
        matriceCodici = Nothing

        Call aggiungiElementoMatriceStringhe(matriceCodici)
        matriceCodici(0) = ""
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection()
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_TIPOLOGIA_FIDELITY"
                .CommandType = System.Data.CommandType.StoredProcedure
                AddParameter(cmd, "@prefx", ParameterDirection.Input, "", SqlDbType.NVarChar, 100)
                cmbToLoad.Items.Clear()
                cmbToLoad.Items.Add("")
            End With
            Dim dtr As SqlDataReader = cmd.ExecuteReader
            While dtr.Read
                WriteOnComboBox(cmbToLoad, dtr.Item("DENOMINAZIONE"))
                Call aggiungiElementoMatriceStringhe(matriceCodici)
                ' `UBound` points at the slot just added, so each code lines up with the combo
                ' item written just before it.
                matriceCodici(UBound(matriceCodici)) = dtr.Item("CODICE")
            End While
            dtr.Close()
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            Call CheckConnection(_conn)
        End Try
    End Sub

    ''-- Caricamento della combobox Unità di misura
    Private Sub _cmbUnitaMisuraFidelity_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbUnitaMisuraFidelity.DropDown
        Call caricaComboUnita(_cmbUnitaMisuraFidelity, _codiciUnitaFidelity)
    End Sub
    ''' <summary>
    ''' Fills the unit combo and its code array in the same parallel way as the type combo, reading
    ''' the same `DENOMINAZIONE` and `CODICE` columns.
    ''' </summary>
    Private Sub caricaComboUnita(ByRef cmbToLoad As ComboBox, ByRef matriceCodici() As String)
        Dim cmd As SqlCommand = Nothing
        matriceCodici = Nothing

        Call aggiungiElementoMatriceStringhe(matriceCodici)
        matriceCodici(0) = ""

        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection()
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_UNITA_MISURA_FIDELITY"
                .CommandType = System.Data.CommandType.StoredProcedure
                AddParameter(cmd, "@prefx", ParameterDirection.Input, "", SqlDbType.NVarChar, 100)
                cmbToLoad.Items.Clear()
                cmbToLoad.Items.Add("")
            End With
            Dim dtr As SqlDataReader = cmd.ExecuteReader
            While dtr.Read
                WriteOnComboBox(cmbToLoad, dtr.Item("DENOMINAZIONE"))
                Call aggiungiElementoMatriceStringhe(matriceCodici)
                matriceCodici(UBound(matriceCodici)) = dtr.Item("CODICE")
            End While
            dtr.Close()
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            Call CheckConnection(_conn)
        End Try
    End Sub

    Private Sub _cmbTipologiaFidelity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbTipologiaFidelity.SelectedIndexChanged
        ' Each branch compares the combo text with a text fetched through `_DG`, so the match
        ' depends on those texts being the same ones loaded into the combo. Text that matches no
        ' branch gets the same layout as the first branch.
        If _cmbTipologiaFidelity.Text = _DG("00150557") Then
            _pcbLogoCard.Visible = False

            ''-- Controlli di convenienza.
            _lblFidoMassimoFidelity.Text = ""
            _lblFidoMassimoFidelity.Visible = False
            _txtFidoFidelity.Visible = False

            _lblResiduoRossaFidelity.Visible = False
            _txtResiduoRossaFidelity.Visible = False

            _txtImportoCorrenteFidelity.ReadOnly = False
            _txtImportoCorrenteFidelity.BackColor = System.Drawing.SystemColors.Window

            _grbMovimenti.Enabled = True

        ElseIf _cmbTipologiaFidelity.Text = _DG("00150558") Then  ''-- Tipologia Deposito
            ' The deposit type is the only one that also shows the remaining-balance field, next
            ' to the credit limit field.
            _pcbLogoCard.Visible = False

            ''-- Controlli di convenienza.
            _lblFidoMassimoFidelity.Text = _DG("00150559")
            _lblFidoMassimoFidelity.Visible = True
            _txtFidoFidelity.Visible = True

            _lblResiduoRossaFidelity.Visible = True
            _txtResiduoRossaFidelity.Visible = True

            _txtImportoCorrenteFidelity.ReadOnly = False
            _txtImportoCorrenteFidelity.BackColor = System.Drawing.SystemColors.Window

            _grbMovimenti.Enabled = True

        ElseIf _cmbTipologiaFidelity.Text = _DG("00150560") Then  ''-- Tipologia Credito
            _pcbLogoCard.Visible = False

            ''-- Controlli di convenienza.
            _lblFidoMassimoFidelity.Text = ""
            _lblFidoMassimoFidelity.Visible = False
            _txtFidoFidelity.Visible = False

            _lblResiduoRossaFidelity.Visible = False
            _txtResiduoRossaFidelity.Visible = False

            _txtImportoCorrenteFidelity.ReadOnly = False
            _txtImportoCorrenteFidelity.BackColor = System.Drawing.SystemColors.Window

            _grbMovimenti.Enabled = True

        ElseIf _cmbTipologiaFidelity.Text = _DG("00150561") Then  ''-- Tipologia a scalare
            ' For both "a scalare" types, the card logo and the limit field are shown. The current
            ' amount is forced to 0 and made read-only, and the movements group is disabled.
            _pcbLogoCard.Visible = True

            ''-- Controlli di convenienza.
            _lblFidoMassimoFidelity.Text = _DG("00150562")
            _lblFidoMassimoFidelity.Visible = True
            _txtFidoFidelity.Visible = True

            _lblResiduoRossaFidelity.Visible = False
            _txtResiduoRossaFidelity.Visible = False

            _txtImportoCorrenteFidelity.Text = 0
            _txtImportoCorrenteFidelity.ReadOnly = True
            _txtImportoCorrenteFidelity.BackColor = System.Drawing.SystemColors.Control

            _grbMovimenti.Enabled = False

        ElseIf _cmbTipologiaFidelity.Text = _DG("00150563") Then  ''-- Tipologia a scalare + tesoretto
            _pcbLogoCard.Visible = True

            ''-- Controlli di convenienza.
            _lblFidoMassimoFidelity.Text = _DG("00150564")
            _lblFidoMassimoFidelity.Visible = True
            _txtFidoFidelity.Visible = True

            _lblResiduoRossaFidelity.Visible = False
            _txtResiduoRossaFidelity.Visible = False

            _txtImportoCorrenteFidelity.Text = 0
            _txtImportoCorrenteFidelity.ReadOnly = True
            _txtImportoCorrenteFidelity.BackColor = System.Drawing.SystemColors.Control

            _grbMovimenti.Enabled = False
        Else
            _pcbLogoCard.Visible = False

            ''-- Controlli di convenienza.
            _lblFidoMassimoFidelity.Text = ""
            _lblFidoMassimoFidelity.Visible = False
            _txtFidoFidelity.Visible = False

            _lblResiduoRossaFidelity.Visible = False
            _txtResiduoRossaFidelity.Visible = False

            _txtImportoCorrenteFidelity.ReadOnly = False
            _txtImportoCorrenteFidelity.BackColor = System.Drawing.SystemColors.Window

            _grbMovimenti.Enabled = True
        End If
        ' The barcode prefix depends on the type, so in insert mode a new free barcode is
        ' generated whenever the type changes.
        If _modalitaInserimentoCard Then
            _txtBarcodeFidelity.Text = getFirstFreeBarcodeFidelity()
        End If

    End Sub

#End Region

#Region "Funzioni"

    ''-- Routine che cancella tutti i campi del pannello fidelity
    Private Sub clearFidelityField()
        ' Resets the panel to its insert defaults: 1 euro per 1 point, zero amounts, dates set to
        ' today, slip printing on. The type combo is cleared first, so the barcode generated below
        ' takes its prefix from the cleared type.
        _cmbTipologiaFidelity.Text = ""
        _cmbUnitaMisuraFidelity.Text = ""
        _txtEuroFidelity.Text = "1"
        _txtPuntiFidelity.Text = "1"
        _txtImportoCorrenteFidelity.Text = "0"
        _txtFidoFidelity.Text = "0"
        _txtImmagineFidelity.Text = ""
        aggiornaModalitaInserimento(True)
        aggiornaVisualizzazioneListaCards()
        _txtBarcodeFidelity.Text = getFirstFreeBarcodeFidelity()
        _txtBarcode2DFidelity.Text = ""
        _txtImprontaBiometricaFidelity.Text = ""
        _dtpDataInizioValiditaFidelity.Value = Now.Date
        _dtpDataScadenzaFidelity.Value = Now.Date
        _chkValiditaPeriodicaFidelity.Checked = False
        _txtBonusApplicatoFidelity.Text = "0"
        _txtSogliaBonusFidelity.Text = "0"
        _chkBonusRipetitivoFidelity.Checked = False
        _chkStampaTagliandoFidelity.Checked = True
        _txtResiduoRossaFidelity.Text = "0"
    End Sub

    ''-- Routine che restituisce il primo barcode libero
    Private Function getFirstFreeBarcodeFidelity() As String
        ' Tries numbers from 1 upward until `controlloUnivocitaBarcode` accepts one. The number is
        ' left-padded to five digits and a trailing "0" is appended. With prefix PAY, 1 gives
        ' "PAY000010" and 12 gives "PAY000120". Past 99999 the length passed to `Mid` goes
        ' negative, and `Mid` raises an error.
        Dim prog As Integer = 1
        Dim strbarcode As String = ""
        While controlloUnivocitaBarcode(getPrefxByTipoFidelity() & Mid("00000", 1, 5 - Len(prog.ToString)) & prog.ToString & "0") = False
            prog = prog + 1
        End While
        ' Rebuilds the same string as the last candidate tested in the loop.
        strbarcode = getPrefxByTipoFidelity() & Mid("00000", 1, 5 - Len(prog.ToString)) & prog.ToString & "0"
        Return strbarcode
    End Function

    ''-- Routine che restituisce il prefisso in accordo alla tipologia selezionata.
    Private Function getPrefxByTipoFidelity() As String
        Dim strPrefx As String = ""
        ' Two specific types map to their own prefixes, and every other type, including no
        ' selection, falls back to "PAY".
        If _cmbTipologiaFidelity.Text = _DG("00150565") Then
            strPrefx = "DPY"
        ElseIf _cmbTipologiaFidelity.Text = _DG("00150566") Then
            strPrefx = "MPY"
        Else
            strPrefx = "PAY"
        End If
        Return strPrefx
    End Function

#End Region

#Region "Inserimento e aggiornamento dati di fidelity"

    ''-- Evento di click sul pulsante che permette di inserire i dati di fidelizzazione nella matrice
    Private Sub _bnInserisciFidelity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisciFidelity.Click
        ' The same button either adds a new card or updates the selected one, depending on the
        ' panel's insert mode.
        If _modalitaInserimentoCard = True Then
            Call inserimentoFidelity()
        Else
            Call aggiornamentoFidelity()
        End If

    End Sub

    ''-- Permette l'inserimento di una nuova card nella matrice fidelity
    Private Sub inserimentoFidelity()
        ' The `Decimal.Parse` calls below throw on text that is not numeric, so they depend on
        ' `controlloIntegritaDatiFidelity` having returned True. The code is left empty because
        ' the card is not saved yet.
        If controlloIntegritaDatiFidelity() Then
            Dim fid As Values.Fidelity
            fid.codice = ""
            fid.euro = Decimal.Parse(_txtEuroFidelity.Text)
            fid.punti = Decimal.Parse(_txtPuntiFidelity.Text)
            ' The type code is looked up through the combo index in the parallel array. For code
            ' 6, the current value comes from `_VG_SCALAREPLUSTESORETTO` instead of the read-only
            ' amount field. Both combos need a selection, because an index of -1 would fall
            ' outside the arrays.
            If _codiciTipologieFidelity(_cmbTipologiaFidelity.SelectedIndex) = 6 Then
                fid.valoreCorrente = _VG_SCALAREPLUSTESORETTO
            Else
                fid.valoreCorrente = Decimal.Parse(_txtImportoCorrenteFidelity.Text)
            End If
            fid.fidoMassimo = Decimal.Parse(_txtFidoFidelity.Text)
            fid.validitaPeriodica = _chkValiditaPeriodicaFidelity.Checked
            fid.inizioValidita = _dtpDataInizioValiditaFidelity.Value
            fid.fineValidita = _dtpDataScadenzaFidelity.Value
            fid.idTipologia = _codiciTipologieFidelity(_cmbTipologiaFidelity.SelectedIndex)
            fid.idUnita = _codiciUnitaFidelity(_cmbUnitaMisuraFidelity.SelectedIndex)
            fid.immagine = _txtImmagineFidelity.Text
            fid.bonus = Decimal.Parse(_txtBonusApplicatoFidelity.Text)
            fid.sogliaBonus = Decimal.Parse(_txtSogliaBonusFidelity.Text)
            fid.ripetitivo = _chkBonusRipetitivoFidelity.Checked
            fid.stampaTagliando = _chkStampaTagliandoFidelity.Checked
            ' The barcode is stored in upper case whatever case was typed.
            fid.barcode = _txtBarcodeFidelity.Text.ToUpper
            fid.barcode2D = _txtBarcode2DFidelity.Text
            fid.improntaBiometrica = _txtImprontaBiometricaFidelity.Text
            ' Grows the array by one and writes the new card into the last slot.
            Call aggiungiElementoMatriceFidelity(_matriceFidelity)
            _matriceFidelity(UBound(_matriceFidelity)) = fid
            aggiornaVisualizzazioneListaCards()
            ' Clearing runs after the list has been refreshed. It also puts the panel back in
            ' insert mode and proposes the next free barcode.
            clearFidelityField()
        End If
    End Sub

#End Region

#End Region

End Class
