' Manages a customer form's fidelity card movements, printouts, sensitive notes, treatment history
' and on-screen keyboard. movimentoFidelity calls a stored procedure that records a card movement
' and returns its outcome code, and codificaErroreMovimentoFidelity turns that code into a
' localized message. The treatment history is read from a stored procedure into
' _lswCronologiaTrattamenti, and _bnStampaCronologia_Click then prints from that list to the
' printer chosen in _cmbStampantiDiSistema. For the keyboard, AggancioEventiLostFocus hooks
' CommonLostFocus so that _lastActiveCTRL always holds the last control left, which
' _btnKeyboard_Click then edits.
#Region " Imports "

Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.GestioneStringhe
Imports ElriTor.GestioneMatrici
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneDB
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.Azienda
Imports ElriTor.Valuta
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.GUARDIAN
Imports ElriTor.Values
Imports System.Drawing.Printing

#End Region

Partial Public Class A041_Clienti
    Inherits System.Windows.Forms.Form

#Region " System & Form Code "
    Private Function movimentoFidelity(ByVal codiceFidelity As String, _
                                       ByVal variazione As Decimal, _
                                       ByVal variazioneInEuro As Boolean, _
                               ByVal tipoOperazione As Integer, _
                               ByVal codiceScontrino As String, _
                               ByVal mode As Boolean) As Integer
        Dim _esito As Integer = -1
        Dim objCommand As SqlCommand = Nothing
        Dim _par_esito As New SqlParameter()
        Dim _par_nuovovaloreCorrente As New SqlParameter()
        Dim _par_residuo As New SqlParameter()
        Dim _par_scattiBonus As New SqlParameter()

        Try
            ' The form-level _conn is reused across calls. Assigning ConnectionString throws if
            ' that connection is still open, so it must be closed when this runs.
            If IsNothing(_conn) Then _conn = New SqlConnection()

            '**** APERTURA CONNESSIONE
            _conn.ConnectionString = GestioneDB.getStringConnection(Applicativo.Archimede)
            _conn.Open()

            objCommand = _conn.CreateCommand()

            With objCommand
                .CommandText = "SP_INSERT_MOVIMENTI_FIDELITY"
                .CommandType = CommandType.StoredProcedure

                AddParameter(objCommand, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(objCommand, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                AddParameter(objCommand, "@code", ParameterDirection.Input, codiceFidelity, SqlDbType.NChar, 16)
                ' The Decimal variazione travels as a SQL float. The @variazioneInEuro bit is sent
                ' alongside it.
                AddParameter(objCommand, "@variazione", ParameterDirection.Input, variazione, SqlDbType.Float, 0)
                AddParameter(objCommand, "@variazioneInEuro", ParameterDirection.Input, variazioneInEuro, SqlDbType.Bit, 0)
                AddParameter(objCommand, "@tipoOperazione", ParameterDirection.Input, tipoOperazione, SqlDbType.TinyInt, 0)
                AddParameter(objCommand, "@codScontrino", ParameterDirection.Input, codiceScontrino, SqlDbType.NChar, 16)
                AddParameter(objCommand, "@mode", ParameterDirection.Input, mode, SqlDbType.Bit, 0)
                AddParameter(objCommand, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 16)

                ' The Output parameters are kept in locals so their values can be read back after
                ' ExecuteNonQuery. Stored procedure parameters bind by name, so their position
                ' among the inputs does not matter.
                _par_esito = AddParameter(objCommand, "@esito", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                _par_nuovovaloreCorrente = AddParameter(objCommand, "@nuovoValoreCorrente", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                _par_residuo = AddParameter(objCommand, "@residuo", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                _par_scattiBonus = AddParameter(objCommand, "@scattiBonus", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                AddParameter(objCommand, "@utente", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(objCommand, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            End With

            objCommand.ExecuteNonQuery()

            ' Output parameters are available
            ' ** ESITO
            If Not IsDBNull(_par_esito.Value) Then
                _esito = _par_esito.Value
            End If
            ' ** NUOVO VALORE CORRENTE
            If Not IsDBNull(_par_nuovovaloreCorrente.Value) Then
                ' A DBNull new value is stored as 0, so _valoreDopoRicarica is always overwritten
                ' by a successful call.
                _valoreDopoRicarica = _par_nuovovaloreCorrente.Value
            Else
                _valoreDopoRicarica = 0
            End If
            ' ** BONUS
            If Not IsDBNull(_par_scattiBonus.Value) AndAlso _par_scattiBonus.Value > 0 Then
                ' ** MI REGOLO SUL VALORE
                If _par_scattiBonus.Value = 1 Then
                    MSG_INFO("1 Bonus ottenuto!!!", True)
                Else
                    MSG_INFO(_par_scattiBonus.Value.ToString() & _DG("00150607"), True)
                End If
            End If

        Catch ex As Exception
            ' The error is shown and _esito stays -1. Callers can then pass it to
            ' codificaErroreMovimentoFidelity, which falls back to the default message.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' *** CLOSE CONNECTION
            If Not IsNothing(_conn) Then CheckConnection(_conn)
        End Try

        Return _esito
    End Function

    ''' <summary>
    ''' Maps an outcome code from movimentoFidelity to a localized message. Codes 2, 5, 10, 20, 40,
    ''' 50, 100, 110, 120, 200 and 250 each have their own text, so 20 gives _DG("00150613"). Any
    ''' other value, including -1, keeps the default _DG("00150609").
    ''' </summary>
    Private Function codificaErroreMovimentoFidelity(ByVal codiceErrore As Integer) As String
        Dim msg As String = _DG("00150609")

        Select Case codiceErrore
            Case 2
                msg = _DG("00150610")
            Case 5
                msg = _DG("00150611")
            Case 10
                msg = _DG("00150612")
            Case 20
                msg = _DG("00150613")
            Case 40
                msg = _DG("00150614")
            Case 50
                msg = _DG("00150615")
            Case 100
                msg = _DG("00150616")
            Case 110
                msg = _DG("00150617")
            Case 120
                msg = _DG("00150618")
            Case 200
                msg = _DG("00150619")
            Case 250
                msg = _DG("00150620")
        End Select

        Return msg
    End Function

    ''' <summary>
    ''' _bnCarica and _bnScarica swap each other's visibility, so only one of the two is shown at a
    ''' time. Clicking either one sets _modeCaricaTastierinoFidelity to the opposite value: False
    ''' here, True for Scarica.
    ''' </summary>
    Private Sub _bnCarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _bnCarica.Click
        _modeCaricaTastierinoFidelity = False

        _bnCarica.Visible = False
        _bnScarica.Visible = True
    End Sub
    Private Sub _bnScarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _bnScarica.Click
        _modeCaricaTastierinoFidelity = True

        _bnCarica.Visible = True
        _bnScarica.Visible = False
    End Sub
    Private Sub _bnStampaFidelity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _bnStampaFidelity.Click

        ' Printing is skipped while _bnInserisce shows the caption _DG("00150621").
        If _bnInserisce.Text <> _DG("00150621") Then stampaCard()

    End Sub
    ''' <summary>
    ''' Opens the fidelity card report for the customer currently on the form.
    ''' </summary>
    Private Sub stampaCard()

        Try

            Dim FRM_StampaCard As New ReportViewer(Report.STAMPAFIDELITYCARDS, Applicativo.Archimede)

            ' The from and to customer are both the current denomination, so the range covers one
            ' name. It asks for one card with tipologia 0.
            FRM_StampaCard.stampaFidelityDalCliente = _txtDenominazione.Text
            FRM_StampaCard.stampaFidelityAlCliente = _txtDenominazione.Text
            FRM_StampaCard.stampaFidelityNumero = 1
            FRM_StampaCard.stampaFidelityTipologia = 0

            Cursor.Current = Cursors.WaitCursor

            ' The working directory is saved before the viewer is shown and restored afterwards,
            ' so any change made while the report loads does not persist.
            Dim dirCorrente As String = System.IO.Directory.GetCurrentDirectory

            ' Setting Visible shows the viewer modelessly, so the code continues straight away and
            ' resets the cursor.
            FRM_StampaCard.Visible = True

            System.IO.Directory.SetCurrentDirectory(dirCorrente)

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub
    Private Sub _tabClienti_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _tabClienti.SelectedIndexChanged
        ' In the Guardian_Elettronica_di_Gestione version, tab index 2 cannot be opened and the
        ' user is sent back to tab 0. Setting the index raises this event again, but index 0 fails
        ' the test, so it does not loop.
        If _Versione = Versioni.Guardian_Elettronica_di_Gestione And _tabClienti.SelectedIndex = 2 Then
            MSG_INFO(FUNZIONALITA_NON_PRESENTE, True)
            _tabClienti.SelectedIndex = 0
        End If

    End Sub
    Private Sub _bnAggiungiSeparatore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _bnAggiungiSeparatore.Click
        Try
            ' Appends a dashed separator on its own line to the sensitive notes.
            _txtNoteSensibili.Text &= vbNewLine & "-------------------------------------------------------------------------" & vbNewLine
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub _bnAggiungiData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _bnAggiungiData.Click
        Try
            ' Appends the current local time as day/month/year and 24-hour hours:minutes on its
            ' own line.
            _txtNoteSensibili.Text &= vbNewLine & Format(Now, "dd/MM/yyyy HH:mm") & vbNewLine
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub _bnOperatore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _bnOperatore.Click
        Try
            ' Appends the logged-in user's name on its own line.
            _txtNoteSensibili.Text &= vbNewLine & _VG_UTENTE_nome & vbNewLine
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub _bnCancellaTutto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _bnCancellaTutto.Click
        Try
            ' The notes are wiped only after the user confirms the question.
            If MSG_QUESTION(_DG("00150623"), True) Then
                _txtNoteSensibili.Text = String.Empty
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the treatment history list for one customer code. The list is cleared before the
    ''' Try, so a failed read leaves it empty rather than stale.
    ''' </summary>
    Private Sub AggiornaCronologiaTrattamenti(ByVal codiceCliente As String)
        Dim objConn As New SqlClient.SqlConnection

        Dim objDataReader As SqlClient.SqlDataReader = Nothing

        _lswCronologiaTrattamenti.Items.Clear()

        Try
            objConn.ConnectionString = getStringConnection(Applicativo.Archimede)
            objConn.Open()

            Dim Pars(0) As SqlClient.SqlParameter
            Pars(0) = GetPar__IN("@codiceCliente", codiceCliente, SqlDbType.NChar, 16)

            FillReaderBySPInTransazione(objConn, Nothing, "SP_TRATTAMENTI_SELECT_CRONOLOGIA_BYCLIENTE", Pars, objDataReader)

            While objDataReader.Read()
                Dim itm As New ListViewItem()
                ' Reader column 2 becomes the first column, then columns 0 and 1. Column 3 is
                ' parsed as a date and shown as a short date in the current culture.
                ' _bnStampaCronologia_Click relies on this subitem order.
                itm.SubItems(0).Text = objDataReader.Item(2).ToString
                itm.SubItems.Add(objDataReader.Item(0).ToString)
                itm.SubItems.Add(objDataReader.Item(1).ToString)
                itm.SubItems.Add(DateTime.Parse(CStr(objDataReader.Item(3))).ToShortDateString)

                _lswCronologiaTrattamenti.Items.Add(itm)
            End While
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' *** CLOSE CONNECTION 
            DestroyConnection(objConn)
        End Try
    End Sub
    ''' <summary>
    ''' The printer list is rebuilt every time the combo opens, so printers added meanwhile appear.
    ''' The leading empty entry lets the user pick no printer.
    ''' </summary>
    Private Sub _cmbStampantiDiSistema_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbStampantiDiSistema.DropDown
        Try

            'Array dei nomi delle stampanti di sistema istallate nel PC in uso
            _cmbStampantiDiSistema.Text = ""
            _cmbStampantiDiSistema.Items.Clear()
            _cmbStampantiDiSistema.Items.Add("")

            Dim j As Integer

            For j = 0 To PrinterSettings.InstalledPrinters.Count - 1
                _cmbStampantiDiSistema.Items.Add(PrinterSettings.InstalledPrinters.Item(j).ToString)
            Next

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the history as lines of monospaced text and sends them to the selected system
    ''' printer.
    ''' </summary>
    Private Sub _bnStampaCronologia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _bnStampaCronologia.Click

        Try

            'ESEGUO DIRETTAMENTE IL COMANDO DI STAMPA PURO E SEMPLICE
            Dim rga() As String = Nothing

            ' aggiungiElementoMatriceStringhe grows rga by one slot, and UBound then addresses
            ' that new last slot. The grow-then-fill pair repeats for every line.
            aggiungiElementoMatriceStringhe(rga)
            rga(UBound(rga)) = UniformaStringa("-------------------------------------------------------", 36, True)

            aggiungiElementoMatriceStringhe(rga)
            rga(UBound(rga)) = UniformaStringa(_txtDenominazione.Text, 36, True)

            aggiungiElementoMatriceStringhe(rga)
            rga(UBound(rga)) = UniformaStringa("-------------------------------------------------------", 36, True)

            For Each itm As ListViewItem In _lswCronologiaTrattamenti.Items
                aggiungiElementoMatriceStringhe(rga)
                ' Fields of 8, 1, 16, 1 and 10 characters add up to 36, the width of the header
                ' lines. The first field is the first column prefixed with "x", followed by
                ' subitem 1 and the date in subitem 3.
                rga(UBound(rga)) = UniformaStringa("x" & itm.Text, 8, True) & "|" _
                                & UniformaStringa(itm.SubItems(1).Text, 16, True) & "|" _
                                & UniformaStringa(itm.SubItems(3).Text, 10, True)
                ' Subitem 2 is printed on a second line only when it is not empty. An 8-character
                ' blank field and a 26-character text keep that line at 36.
                If itm.SubItems(2).Text <> String.Empty Then
                    aggiungiElementoMatriceStringhe(rga)
                    rga(UBound(rga)) = UniformaStringa("", 8, True) & "|" & UniformaStringa(itm.SubItems(2).Text, 26, True)
                End If
            Next

            aggiungiElementoMatriceStringhe(rga)
            rga(UBound(rga)) = UniformaStringa("-------------------------------------------------------", 36, True)

            ' With no printer chosen, nothing is printed and an information message is shown; the
            ' lines built above are discarded.
            If _cmbStampantiDiSistema.Text <> String.Empty Then
                ' Courier New is monospaced, so the fixed-width fields line up in columns. The
                ' Using block disposes the printer helper after printing.
                Using StampaSistema As New ElriTor.GestioneStampantiSistema(_cmbStampantiDiSistema.Text, "Courier New", 8.0F, FontStyle.Regular, rga)
                    Call StampaSistema.Stampa()
                End Using
            Else
                MSG_INFO(_DG("00150625"), True)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' After confirmation, runs the reset procedure for the current root and company keys. It then
    ''' reassigns Cliente from _artCliente when a non-blank _codCliente is loaded, so the form is
    ''' populated again.
    ''' </summary>
    Private Sub _btnAzzeraFidelity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _btnAzzeraFidelity.Click

        If Not MSG_QUESTION("Resettare tutte le fidelity di tipo SCALARE PLUS?", True) Then Exit Sub

        Dim objConn As New SqlClient.SqlConnection()

        Try

            objConn.ConnectionString = getStringConnection(Applicativo.Archimede)
            objConn.Open()

            Dim pars(1) As SqlParameter
            pars(0) = GetPar__IN("@key", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            pars(1) = GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

            ' The procedure runs on objConn with Nothing passed as the transaction.
            EseguiSPInTransazione(objConn, Nothing, "SP_FIDELITY_RESET_SCALARIPLUS", pars, 0)

            ' *** RECUPERO I DATI DEL NUOVO CLIENTE E LO POPOLO
            If Not IsNothing(_codCliente) AndAlso _codCliente.Trim <> "" Then
                Cliente = _artCliente
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally

            ' The connection is destroyed whether the reset succeeded or not.
            DestroyConnection(objConn)

        End Try

    End Sub

    '' **** CODICE PER GESTIONE TASTIERINO
    ''' <summary>
    ''' Hooks LostFocus on every control and recurses only into controls whose exact type name is
    ''' TabControl, Panel, GroupBox or TabPage. Controls nested in any other kind of container are
    ''' not tracked.
    ''' </summary>
    Private Sub AggancioEventiLostFocus(ByVal controlloPadre As Control)
        Try
            ' Each call adds another handler, so hooking the same parent twice makes
            ' CommonLostFocus run twice per event. It only stores the sender, so the result is the
            ' same.
            For Each ctrl As Control In controlloPadre.Controls
                ' ** AGGANCIO EVENTO LOSTFOCUS. In questo modo mi tengo traccia dell'ultimo controllo attivo
                AddHandler ctrl.LostFocus, AddressOf CommonLostFocus

                Select Case ctrl.GetType.Name
                    Case "TabControl", "Panel", "GroupBox", "TabPage"
                        AggancioEventiLostFocus(ctrl)
                End Select
            Next
        Catch ex As Exception
            ' Errors go to the caller instead of being shown here.
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Remembers the control that most recently lost focus. Clicking _btnKeyboard moves focus to
    ''' the button, so this holds the field the user was in just before.
    ''' </summary>
    Private Sub CommonLostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            _lastActiveCTRL = CType(sender, Control)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnKeyboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _btnKeyboard.Click
        Try
            If Not IsNothing(_lastActiveCTRL) Then
                ' Only controls whose type name is exactly TextBox or ComboBox are served, and
                ' only while enabled. Any other last control makes the click do nothing.
                Select Case _lastActiveCTRL.GetType.Name
                    Case "TextBox"
                        ' *** FOCUS ATTUALE
                        If CType(_lastActiveCTRL, TextBox).Enabled = True Then
                            ' The keyboard dialog gets the control's current text and the control
                            ' itself, and is shown modally. After it closes it is disposed and
                            ' focus returns to the control so typing can continue.
                            Dim TastierinoNumerico As New V014_CommonKeyboard(_chiamante, Nothing, 0, 0, CType(_lastActiveCTRL, TextBox).Text, "", _lastActiveCTRL, 0)
                            TastierinoNumerico.ShowDialog()
                            TastierinoNumerico.Dispose()
                            TastierinoNumerico = Nothing

                            _lastActiveCTRL.Focus()
                        End If

                        Exit Select
                    Case "ComboBox"
                        ' *** FOCUS ATTUALE
                        If CType(_lastActiveCTRL, ComboBox).Enabled = True Then
                            Dim TastierinoNumerico As New V014_CommonKeyboard(_chiamante, Nothing, 0, 0, CType(_lastActiveCTRL, ComboBox).Text, "", _lastActiveCTRL, 0)
                            TastierinoNumerico.ShowDialog()
                            TastierinoNumerico.Dispose()
                            TastierinoNumerico = Nothing

                            _lastActiveCTRL.Focus()
                        End If
                        Exit Select
                End Select
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

End Class
