' Manages a workstation's print devices and the categories routed to them, inside the partial form
' class. checkValiditaDati screens the device fields. The insert and update routines read the same
' form controls into the matching stored procedure, using a command and transaction supplied by
' the caller. The delete click opens its own connection, wraps EliminaRegistratorePostazione in a
' transaction and resets the form. The category handlers work on the workstation in
' _codicePostazione and the port of the register selected in _lsvRegCassa, then reload the summary
' lists so the screen matches the database. Several actions change data only while
' _inAggiornamento is True.
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni

Partial Public Class A080_DispositiviStampa
    Inherits System.Windows.Forms.Form

#Region "Private Function"

    ''' <summary>
    ''' Returns True when a check fails, after showing the message for the first failing field, and
    ''' False when every field passes, so callers go ahead on False. The checks run in order: meter
    ''' type, port, system printer name (only for type "STAMPANTE DI SISTEMA"), then the two display
    ''' numbers. If an exception is caught, the error is shown and the function ends without a
    ''' Return, which gives False.
    ''' </summary>
    Private Function checkValiditaDati() As Boolean
        Dim valoreIntero As Integer
        Try
            If _cmbTipoMisuratore.Text = "" Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00500505"), True)
                Return True
            End If
            If _CmbPorta.Text = "" Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00500507"), True)
                Return True
            End If
            ' And evaluates both sides. Only the exact type "STAMPANTE DI SISTEMA" requires a
            ' printer name here; the "CM" variant is not tested.
            If _cmbTipoMisuratore.Text = "STAMPANTE DI SISTEMA" And _cmbStampantiDiSistema.Text = "" Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00500509"), True)
                Return True
            End If
            ' TryParse accepts any Int32 text, negatives included, and valoreIntero only receives
            ' the parsed value. These are the same two fields that the insert and update routines
            ' later read with Integer.Parse.
            If Not Integer.TryParse(_txtDisplaySize.Text, valoreIntero) Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00500511"), True)
                Return True
            End If
            If Not Integer.TryParse(_txtDisplayRighe.Text, valoreIntero) Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00500513"), True)
                Return True
            End If
            Return False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Fills and runs the insert procedure on the caller's command and transaction. Parameters are
    ''' cleared first so one command can be reused across calls. Exceptions are shown here and not
    ''' rethrown, so the caller's code after the call still runs.
    ''' </summary>
    Private Sub InserisciRegistratorePostazione(ByVal postazione As String, ByVal cmd As SqlCommand, ByVal trans As SqlTransaction)
        Dim FlussoTescritt As String
        Dim percorso As String
        Dim velocita As String
        Try
            With cmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_REGISTRATORI_DATI_MISURATORE_INSERT"
                .CommandType = CommandType.StoredProcedure
            End With

            OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, postazione, SqlDbType.NChar, 10)
            OLD_FUNCTION.AddParameter(cmd, "@nomemisuratore", ParameterDirection.Input, _cmbTipoMisuratore.Text, SqlDbType.NVarChar, 100)
            ' For EPSON FPMATE the speed text is ignored and @velocita carries the chosen register
            ' number: 2, 3 or 4 from their radio buttons, otherwise 1. Every other type sends the
            ' speed text as typed.
            velocita = _TxtVelocita.Text
            If _cmbTipoMisuratore.Text = "EPSON FPMATE" Then
                If _rdbNumReg2.Checked Then
                    velocita = "2"
                ElseIf _rdbNumReg3.Checked Then
                    velocita = "3"
                ElseIf _rdbNumReg4.Checked Then
                    velocita = "4"
                Else
                    velocita = "1"
                End If
            End If

            OLD_FUNCTION.AddParameter(cmd, "@velocita", ParameterDirection.Input, velocita, SqlDbType.Int, 0)
            OLD_FUNCTION.AddParameter(cmd, "@parita", ParameterDirection.Input, _TxtParita.Text, SqlDbType.NChar, 1)
            ' Data bits, stop bits and speed are passed as the raw text typed in their boxes, with
            ' SqlDbType.Int as the declared type.
            OLD_FUNCTION.AddParameter(cmd, "@dato", ParameterDirection.Input, _TxtDato.Text, SqlDbType.Int, 0)
            OLD_FUNCTION.AddParameter(cmd, "@stop", ParameterDirection.Input, _TxtStop.Text, SqlDbType.Int, 0)
            OLD_FUNCTION.AddParameter(cmd, "@nomeporta", ParameterDirection.Input, _CmbPorta.Text, SqlDbType.NVarChar, 50)
            ' Applicazione della scelta della tipologia di controllo del flusso (se necessario).
            FlussoTescritt = "NESSUNO"
            ' Flow control starts as "NESSUNO"; option 02 gives "HARDWARE" and option 03 gives
            ' "XON/OFF", with 02 tested first.
            If _rdbFlusso02.Checked Then
                FlussoTescritt = "HARDWARE"
            ElseIf _rdbFlusso03.Checked Then
                FlussoTescritt = "XON/OFF"
            End If
            OLD_FUNCTION.AddParameter(cmd, "@flusso", ParameterDirection.Input, FlussoTescritt, SqlDbType.NVarChar, 50)
            OLD_FUNCTION.AddParameter(cmd, "@scnofisc", ParameterDirection.Input, _ChkScNoFisc.Checked, SqlDbType.Bit, 0)

            ' Path choice: both system printer types send the selected system printer name,
            ' "XONXOFF" sends the subtype combo text, and all other types send the path text box.
            percorso = _TxtPercorso.Text
            'VMSP2-274
            If _cmbTipoMisuratore.Text = "STAMPANTE DI SISTEMA" Or _cmbTipoMisuratore.Text = "STAMPANTE DI SISTEMA CM" Then
                percorso = _cmbStampantiDiSistema.Text
            ElseIf _cmbTipoMisuratore.Text = "XONXOFF" Then
                percorso = _cmbSottotipoMisuratore.Text
            End If
            OLD_FUNCTION.AddParameter(cmd, "@percorso", ParameterDirection.Input, percorso, SqlDbType.NVarChar, 255)

            ' Roll width is sent as 80 when the 80 mm option is checked, otherwise as 56.
            If _rdb80mm.Checked Then
                OLD_FUNCTION.AddParameter(cmd, "@rullo", ParameterDirection.Input, 80, SqlDbType.Int, 0)
            Else
                OLD_FUNCTION.AddParameter(cmd, "@rullo", ParameterDirection.Input, 56, SqlDbType.Int, 0)
            End If
            ' Integer.Parse throws on text that checkValiditaDati would reject. The exception is
            ' caught below, so ExecuteNonQuery is not reached.
            OLD_FUNCTION.AddParameter(cmd, "@displaysize", ParameterDirection.Input, Integer.Parse(_txtDisplaySize.Text), SqlDbType.Int, 0)
            OLD_FUNCTION.AddParameter(cmd, "@displayrighe", ParameterDirection.Input, Integer.Parse(_txtDisplayRighe.Text), SqlDbType.TinyInt, 0)
            ' Runs inside the caller's transaction, so the row is kept only if the caller commits.
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The body is identical to InserisciRegistratorePostazione except for the procedure name and
    ''' the extra previous-port parameter. Errors are likewise shown here and not rethrown.
    ''' </summary>
    Private Sub AggiornaRegistratorePostazione(ByVal postazione As String, ByVal cmd As SqlCommand, ByVal trans As SqlTransaction)
        Dim FlussoTescritt As String
        Dim percorso As String
        Dim velocita As String
        Try
            With cmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_REGISTRATORI_DATI_MISURATORE_UPDATE"
                .CommandType = CommandType.StoredProcedure
            End With

            OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, postazione, SqlDbType.NChar, 10)
            OLD_FUNCTION.AddParameter(cmd, "@nomemisuratore", ParameterDirection.Input, _cmbTipoMisuratore.Text, SqlDbType.NVarChar, 100)

            velocita = _TxtVelocita.Text
            If _cmbTipoMisuratore.Text = "EPSON FPMATE" Then
                If _rdbNumReg2.Checked Then
                    velocita = "2"
                ElseIf _rdbNumReg3.Checked Then
                    velocita = "3"
                ElseIf _rdbNumReg4.Checked Then
                    velocita = "4"
                Else
                    velocita = "1"
                End If
            End If

            OLD_FUNCTION.AddParameter(cmd, "@velocita", ParameterDirection.Input, velocita, SqlDbType.Int, 0)
            OLD_FUNCTION.AddParameter(cmd, "@parita", ParameterDirection.Input, _TxtParita.Text, SqlDbType.NChar, 1)
            OLD_FUNCTION.AddParameter(cmd, "@dato", ParameterDirection.Input, _TxtDato.Text, SqlDbType.Int, 0)
            OLD_FUNCTION.AddParameter(cmd, "@stop", ParameterDirection.Input, _TxtStop.Text, SqlDbType.Int, 0)
            OLD_FUNCTION.AddParameter(cmd, "@nomeporta", ParameterDirection.Input, _CmbPorta.Text, SqlDbType.NVarChar, 50)

            ' Applicazione della scelta della tipologia di controllo del flusso (se necessario).
            FlussoTescritt = "NESSUNO"
            If _rdbFlusso02.Checked Then
                FlussoTescritt = "HARDWARE"
            ElseIf _rdbFlusso03.Checked Then
                FlussoTescritt = "XON/OFF"
            End If
            OLD_FUNCTION.AddParameter(cmd, "@flusso", ParameterDirection.Input, FlussoTescritt, SqlDbType.NVarChar, 50)
            OLD_FUNCTION.AddParameter(cmd, "@scnofisc", ParameterDirection.Input, _ChkScNoFisc.Checked, SqlDbType.Bit, 0)

            percorso = _TxtPercorso.Text
            'VMSP2-274
            If _cmbTipoMisuratore.Text = "STAMPANTE DI SISTEMA" Or _cmbTipoMisuratore.Text = "STAMPANTE DI SISTEMA CM" Then
                percorso = _cmbStampantiDiSistema.Text
            ElseIf _cmbTipoMisuratore.Text = "XONXOFF" Then
                percorso = _cmbSottotipoMisuratore.Text
            End If
            OLD_FUNCTION.AddParameter(cmd, "@percorso", ParameterDirection.Input, percorso, SqlDbType.NVarChar, 255)

            If _rdb80mm.Checked Then
                OLD_FUNCTION.AddParameter(cmd, "@rullo", ParameterDirection.Input, 80, SqlDbType.Int, 0)
            Else
                OLD_FUNCTION.AddParameter(cmd, "@rullo", ParameterDirection.Input, 56, SqlDbType.Int, 0)
            End If
            OLD_FUNCTION.AddParameter(cmd, "@displaysize", ParameterDirection.Input, Integer.Parse(_txtDisplaySize.Text), SqlDbType.Int, 0)
            OLD_FUNCTION.AddParameter(cmd, "@displayrighe", ParameterDirection.Input, Integer.Parse(_txtDisplayRighe.Text), SqlDbType.TinyInt, 0)
            ' The procedure receives both the port now chosen in the combo and the port text of
            ' the item selected in _lsvRegCassa. With no selection, SelectedItems(0) throws and
            ' the error is shown instead.
            OLD_FUNCTION.AddParameter(cmd, "@nomeportaprecedente", ParameterDirection.Input, _lsvRegCassa.SelectedItems(0).Text, SqlDbType.NVarChar, 50)

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected register of the workstation inside a transaction, but only when
    ''' _inAggiornamento is True. Otherwise the connection is opened and then handed to
    ''' CheckConnection with nothing done.
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim cmd As SqlCommand = Nothing
        Dim cnAss As New SqlConnection
        Try
            If IsNothing(cnAss) Then cnAss = New SqlConnection
            cnAss.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ModuloCassa)
            cnAss.Open()
            If _inAggiornamento Then
                ' The transaction is ReadUncommitted. Commit is reached only if the delete does
                ' not throw, because EliminaRegistratorePostazione passes its errors up to the
                ' catch below.
                Dim trans As SqlTransaction = cnAss.BeginTransaction(IsolationLevel.ReadUncommitted)
                cmd = cnAss.CreateCommand
                EliminaRegistratorePostazione(_codicePostazione, cmd, trans)
                trans.Commit()
                ' After the commit the form is reset in this order: clear the register fields,
                ' leave edit mode via setModalita(False), adjust the visible controls, reload the
                ' summary for the code in _txtCodicePostazione, then disable the default button
                ' and every add-free-categories button.
                RipulisciDatiRegistratori()
                setModalita(False)
                VisualizzaOggettiNecessari()
                CaricaListaRiepilogo(_txtCodicePostazione.Text)
                _btnDefault.Enabled = False
                _btnAggiungiATutteCategorieLibere.Enabled = False
                _btnAggiungiATutteCategorieLiberePreconto.Enabled = False
                _btnAggiungiATutteCategorieLibereProspetto.Enabled = False
                _btnAggiungiATutteCategorieLibereInfoSec.Enabled = False
                _btnAggiungiATutteCategorieLibereComande.Enabled = False
                _btnAggiungiATutteCategorieLibereComandeRisto.Enabled = False
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Finally runs on both success and failure, so the connection opened above always
            ' reaches CheckConnection.
            OLD_FUNCTION.CheckConnection(cnAss)
        End Try
    End Sub

    ''' <summary>
    ''' The row is keyed by the workstation code plus the port name of the selected register item,
    ''' which must exist. A failure goes to the caller, which shows it and commits nothing.
    ''' </summary>
    Private Sub EliminaRegistratorePostazione(ByVal postazione As String, ByVal cmd As SqlCommand, ByVal trans As SqlTransaction)
        Try
            With cmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_REGISTRATORI_DATI_MISURATORE_DELETE"
                .CommandType = CommandType.StoredProcedure
            End With

            OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, postazione, SqlDbType.NChar, 10)
            OLD_FUNCTION.AddParameter(cmd, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems(0).Text, SqlDbType.NVarChar, 50)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' Throw without an argument rethrows the same exception with its original stack trace,
            ' for the caller's TraceErr.
            Throw
        End Try
    End Sub

#End Region

#Region "Personalizzi Sviluppatore"

    ''' <summary>
    ''' One handler serves six radio buttons. Each group has a category list, an add-free button, a
    ''' remove-all button and a colour label, and the group is visible only while its radio button
    ''' is checked. CheckedChanged fires on both the button losing the check and the one gaining it,
    ''' and every group is recomputed each time.
    ''' </summary>
    Private Sub ShifterPerAssociazioneCategorie(ByVal sender As Object, ByVal e As EventArgs) Handles _rdbComande.CheckedChanged, _rdbInfoSecondarie.CheckedChanged, _rdbProspetti.CheckedChanged, _rdbPreconti.CheckedChanged, _rdbScontrini.CheckedChanged, _rdbComandeRisto.CheckedChanged

        With Me
            'scontrino
            ._lsvCategorieRegistratori.Visible = ._rdbScontrini.Checked
            ._btnAggiungiATutteCategorieLibere.Visible = ._rdbScontrini.Checked
            ._btnRimuoviTutteCategorie.Visible = ._rdbScontrini.Checked
            ._lblGiallo.Visible = ._rdbScontrini.Checked

            'preconto
            ._lsvCategoriePreconti.Visible = ._rdbPreconti.Checked
            ._btnAggiungiATutteCategorieLiberePreconto.Visible = ._rdbPreconti.Checked
            ._btnRimuoviTutteCategoriePreconto.Visible = ._rdbPreconti.Checked
            ._lblRosso.Visible = ._rdbPreconti.Checked

            'prospetto
            ._lsvCategorieProspetti.Visible = ._rdbProspetti.Checked
            ._btnAggiungiATutteCategorieLibereProspetto.Visible = ._rdbProspetti.Checked
            ._btnRimuoviTutteCategorieProspetto.Visible = ._rdbProspetti.Checked
            ._lblVerde.Visible = ._rdbProspetti.Checked

            'info secondarie
            ._lsvCategorieInfoSec.Visible = ._rdbInfoSecondarie.Checked
            ._btnAggiungiATutteCategorieLibereInfoSec.Visible = ._rdbInfoSecondarie.Checked
            ._btnRimuoviTutteCategorieInfoSec.Visible = ._rdbInfoSecondarie.Checked
            ._lblCeleste.Visible = ._rdbInfoSecondarie.Checked

            'comande
            ._lsvCategorieComande.Visible = ._rdbComande.Checked
            ._btnAggiungiATutteCategorieLibereComande.Visible = ._rdbComande.Checked
            ._btnRimuoviTutteCategorieComande.Visible = ._rdbComande.Checked
            ._lblViola.Visible = ._rdbComande.Checked

            'comande risto
            ._lsvCategorieComandeRisto.Visible = ._rdbComandeRisto.Checked
            ._btnAggiungiATutteCategorieLibereComandeRisto.Visible = ._rdbComandeRisto.Checked
            ._btnRimuoviTutteCategorieComandeRisto.Visible = ._rdbComandeRisto.Checked
            ._lblBianca.Visible = ._rdbComandeRisto.Checked
        End With
    End Sub

#Region "Associazione Categorie - Postazioni registratori"

    ''' <summary>
    ''' Reloads _lsvCategorieRegistratori for the workstation on its own connection. Column 0 of
    ''' each row becomes the item text, and columns 1, 2 and 3 become subitems. Subitem 3 holds the
    ''' port name that the click handler compares with the selected register.
    ''' </summary>
    Private Sub CaricaListaRiepilogoCategorieRegistratori(ByVal codpostazione As String)
        Dim cmd As SqlCommand = Nothing
        Dim rd As SqlDataReader
        Dim cnAss As New SqlConnection
        Dim RiepilogoItem As ListViewItem
        Dim DicitureBuoniCorrente As String
        Try
            If IsNothing(cnAss) Then cnAss = New SqlConnection
            cnAss.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ModuloCassa)
            cnAss.Open()
            cmd = cnAss.CreateCommand
            With cmd
                .CommandText = "SP_REGISTRATORI_SELECT_CATEGORIE_REGISTRATORI"
                .CommandType = CommandType.StoredProcedure
            End With
            OLD_FUNCTION.AddParameter(cmd, "@CODPOSTAZIONE", ParameterDirection.Input, codpostazione, SqlDbType.NChar, 10)
            rd = cmd.ExecuteReader
            Me._lsvCategorieRegistratori.Items.Clear()
            ' Column 1 is written only when column 0 differs from the previous row. With column 0
            ' values A, A, B, the rows show column 1, then blank, then column 1. Only the previous
            ' value is remembered, so a later non-adjacent A shows column 1 again.
            DicitureBuoniCorrente = ""
            While rd.Read
                RiepilogoItem = New ListViewItem
                RiepilogoItem.SubItems(0).Text = rd.Item(0).ToString
                If DicitureBuoniCorrente = rd.Item(0).ToString Then
                    RiepilogoItem.SubItems.Add("")
                Else
                    DicitureBuoniCorrente = rd.Item(0).ToString
                    RiepilogoItem.SubItems.Add(rd.Item(1).ToString)
                End If
                RiepilogoItem.SubItems.Add(rd.Item(2).ToString)
                RiepilogoItem.SubItems.Add(rd.Item(3).ToString)
                Me._lsvCategorieRegistratori.Items.Add(RiepilogoItem)
            End While
            rd.Close()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(cnAss)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only in update mode. Runs the all-free insert for the selected register's port, then
    ''' reloads five category summary lists.
    ''' </summary>
    Private Sub _btnAggiungiATutteCategorieLibere_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiungiATutteCategorieLibere.Click
        Dim cmd As SqlCommand = Nothing
        Dim cnAss As New SqlConnection
        Try
            If IsNothing(cnAss) Then cnAss = New SqlConnection
            cnAss.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ModuloCassa)
            cnAss.Open()
            If _inAggiornamento Then
                'in pratica aggiungo solo le categorie che non sono associate a nessuna stampante
                cmd = cnAss.CreateCommand
                With cmd
                    .CommandText = "SP_REGISTRATORI_INSERT_CATEGORIE_REGISTRATORI_ALL_FREE"
                    .CommandType = CommandType.StoredProcedure
                End With
                OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                ' The port sent is the text of the item selected in _lsvRegCassa, the same key the
                ' delete uses. With no selection, SelectedItems(0) throws and nothing is inserted.
                OLD_FUNCTION.AddParameter(cmd, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems(0).Text, SqlDbType.NVarChar, 50)
                cmd.ExecuteNonQuery()
                CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
                CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
                CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
                CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
                CaricaListaRiepilogoCategorieComande(_codicePostazione)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(cnAss)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the add button, this checks neither _inAggiornamento nor the selected register. Only
    ''' the workstation code is sent, then the same five lists are reloaded.
    ''' </summary>
    Private Sub _btnRimuoviTutteCategorie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnRimuoviTutteCategorie.Click
        Dim cmd As SqlCommand = Nothing
        Dim cnAss As New SqlConnection
        Try
            If IsNothing(cnAss) Then cnAss = New SqlConnection
            cnAss.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ModuloCassa)
            cnAss.Open()
            cmd = cnAss.CreateCommand
            With cmd
                .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_REGISTRATORI_ALL"
                .CommandType = CommandType.StoredProcedure
            End With
            OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
            cmd.ExecuteNonQuery()
            CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
            CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
            CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
            CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
            CaricaListaRiepilogoCategorieComande(_codicePostazione)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(cnAss)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking a category row toggles its link to the register selected in _lsvRegCassa. In update
    ''' mode, a row whose port differs from that register's port is added to it, and a row already
    ''' on that port is removed. Outside update mode the row is always removed from the port it
    ''' shows. Example: selected register on COM1, row on COM2 gives an insert with COM1; row on
    ''' COM1 gives a delete with COM1.
    ''' </summary>
    Private Sub _lsvCategorieRegistratori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lsvCategorieRegistratori.Click
        Dim cmd As SqlCommand = Nothing
        Dim cnAss As New SqlConnection
        Dim codCategoria As String
        Dim nomeporta As String
        Try
            ' Nothing, including the connection, is opened unless a row is selected; a click on
            ' empty space does nothing.
            If Me._lsvCategorieRegistratori.SelectedIndices.Count > 0 Then
                codCategoria = _lsvCategorieRegistratori.SelectedItems(0).Text
                nomeporta = _lsvCategorieRegistratori.SelectedItems(0).SubItems(3).Text
                If IsNothing(cnAss) Then cnAss = New SqlConnection
                cnAss.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ModuloCassa)
                cnAss.Open()
                cmd = cnAss.CreateCommand
                If _inAggiornamento Then
                    ' With no item selected in _lsvRegCassa, SelectedItems(0) throws and the catch
                    ' shows the error.
                    If nomeporta <> Me._lsvRegCassa.SelectedItems(0).Text Then
                        'qui vado ad aggiungere la categoria al registratore
                        If Me._lsvRegCassa.SelectedItems(0).SubItems(1).Text = "STAMPANTE DI SISTEMA" Then
                            VisualizzazioneMessaggi.MSG_INFO(_DG("00500515") & vbCrLf & _DG("00500516"), True)
                        Else
                            With cmd
                                .CommandText = "SP_REGISTRATORI_INSERT_CATEGORIE_REGISTRATORI"
                                .CommandType = CommandType.StoredProcedure
                            End With
                            OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                            OLD_FUNCTION.AddParameter(cmd, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems(0).Text, SqlDbType.NVarChar, 50)
                            OLD_FUNCTION.AddParameter(cmd, "@codcategoria", ParameterDirection.Input, codCategoria, SqlDbType.NChar, 16)
                            cmd.ExecuteNonQuery()
                        End If
                    Else
                        'qui vado a togliere una categoria in quanto l'utente vuole associare al misuratore i prodotti che non hanno
                        With cmd
                            .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_REGISTRATORI"
                            .CommandType = CommandType.StoredProcedure
                        End With
                        ' The delete uses the row's own port, which in this branch equals the
                        ' selected register's port.
                        OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                        OLD_FUNCTION.AddParameter(cmd, "@nomeporta", ParameterDirection.Input, nomeporta, SqlDbType.NVarChar, 50)
                        OLD_FUNCTION.AddParameter(cmd, "@codcategoria", ParameterDirection.Input, codCategoria, SqlDbType.NChar, 16)
                        cmd.ExecuteNonQuery()
                    End If
                Else
                    With cmd
                        .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_REGISTRATORI"
                        .CommandType = CommandType.StoredProcedure
                    End With
                    ' Outside update mode the port comes only from the clicked row, so no register
                    ' needs to be selected in _lsvRegCassa.
                    OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                    OLD_FUNCTION.AddParameter(cmd, "@nomeporta", ParameterDirection.Input, nomeporta, SqlDbType.NVarChar, 50)
                    OLD_FUNCTION.AddParameter(cmd, "@codcategoria", ParameterDirection.Input, codCategoria, SqlDbType.NChar, 16)
                    cmd.ExecuteNonQuery()
                End If
                CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
                CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
                CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
                CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
                CaricaListaRiepilogoCategorieComande(_codicePostazione)
                ' After the reloads the connection goes to CheckConnection. It then goes to
                ' DestroyConnection in Finally on every path, including when no row was selected.
                OLD_FUNCTION.CheckConnection(cnAss)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(cnAss)
        End Try
    End Sub

#End Region

#End Region

End Class
