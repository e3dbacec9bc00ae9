' Keeps a voucher issuer's record and its list of voucher denominations in the Retail database
' through stored procedures, and drives the form controls that edit them. The save helpers take a
' command and transaction owned by the caller and report through a ByRef errCode instead of
' throwing: 0 means success, -1 means an exception was traced, and -2 means an unexpected row
' count was already shown to the user. Denominations move from the master list box (_lstAnaTagli),
' whose entries are written to the database when first added, into the issuer's own list box
' (_lstTagli), which is then written row by row. Shared state such as _codEmittente, _conn and
' _iCount connects these steps.
#Region "Imports"

Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.SystemIcons
Imports System.Drawing.Color

Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars

Imports ElriTor
Imports ElriTor.GestioneStringhe
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.Libreria_Impostazioni

#End Region

Partial Public Class A043_EmittentiBuoniPasto
    Inherits System.Windows.Forms.Form


#Region "Methods"

    ''' <summary>
    ''' Fills the issuer update procedure from the form fields on the caller's command and
    ''' transaction. The caller must check errCode before committing, because failures are recorded
    ''' there and never rethrown.
    ''' </summary>
    Private Sub UpdateEmittente(ByVal cmd As SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Int16)

        Try

            'Imposto il commandText della SP
            With cmd
                .CommandText = "SP_UPDATE_EMITTENTIBUONIPASTO"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans

                AddParameter(cmd, "@code", ParameterDirection.Input, _txtCodCliente.Text, SqlDbType.NChar, 0)
                AddParameter(cmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.NChar, 0)
                AddParameter(cmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@nomecomune", ParameterDirection.Input, _cmbComune.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@tipologiapagamento", ParameterDirection.Input, _cmbPagamenti.Text, SqlDbType.NVarChar, 0)
                AddParameter(cmd, "@fax", ParameterDirection.Input, _txtFax.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@numerocellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@mail", ParameterDirection.Input, _txtMail.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@codfisc", ParameterDirection.Input, _txtCodFiscale.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@piva", ParameterDirection.Input, _txtIva.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.NChar, 0)
                AddParameter(cmd, "@nomebreve", ParameterDirection.Input, _txtNomeBreve.Text, SqlDbType.VarChar, 0)

                ' The agency name typed by the user is turned into its code inside the same
                ' transaction. If that lookup fails it sets errCode to -1, but the update still
                ' runs with whatever code was returned.
                _codAgenzia = GetCodAgenzia(_conn, trans, _txtAgenzia.Text, errCode)

                AddParameter(cmd, "@codagenzia", ParameterDirection.Input, _codAgenzia, SqlDbType.NChar, 0)

                AddParameter(cmd, "@contocorrente", ParameterDirection.Input, _txtConto.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@cin", ParameterDirection.Input, _txtCin.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@bban", ParameterDirection.Input, _txtBBan.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@iban", ParameterDirection.Input, _txtIBan.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@web", ParameterDirection.Input, _txtWeb.Text, SqlDbType.VarChar, 0)
                ' Each of the four discount and surcharge fields sends 0 when empty. Otherwise the
                ' text passes through SPCV and Double.Parse, so text that does not parse throws,
                ' is caught below, and gives errCode -1.
                If (_txtSconto.Text.Equals("")) Then
                    AddParameter(cmd, "@sconto", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    AddParameter(cmd, "@sconto", ParameterDirection.Input, Double.Parse(SPCV(_txtSconto.Text)), SqlDbType.Float, 0)
                End If
                If (_txtMaggiorazione.Text.Equals("")) Then
                    AddParameter(cmd, "@maggiorazione", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    AddParameter(cmd, "@maggiorazione", ParameterDirection.Input, Double.Parse(SPCV(_txtMaggiorazione.Text)), SqlDbType.Float, 0)
                End If
                If (_txtAliqSconto.Text.Equals("")) Then
                    AddParameter(cmd, "@aliqsconto", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    AddParameter(cmd, "@aliqsconto", ParameterDirection.Input, Double.Parse(SPCV(_txtAliqSconto.Text)), SqlDbType.Float, 0)
                End If
                If (_txtAliqMaggiorazione.Text.Equals("")) Then
                    AddParameter(cmd, "@aliqmaggiorazione", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    AddParameter(cmd, "@aliqmaggiorazione", ParameterDirection.Input, Double.Parse(SPCV(_txtAliqMaggiorazione.Text)), SqlDbType.Float, 0)
                End If

                ' The update is counted as successful only when exactly two rows are affected. Any
                ' other count, including 0 for an unknown code, shows the insert error and sets
                ' errCode to -2.
                If .ExecuteNonQuery <> 2 Then
                    VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERRORINSERTONTABLE & " EMITTENTIBUONIPASTO", True)
                    errCode = -2
                End If
            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try

    End Sub

    ''' <summary>
    ''' Runs the issuer ProgId procedure on a new command in the caller's transaction and reads the
    ''' integer output parameter. The value is also stored in _iCount and returned as a string.
    ''' </summary>
    Private Function GetProgIdForCode(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction, ByRef errCode As Int16) As String

        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim param As New SqlParameter

        Try

            'Imposto il commandText della SP
            With cmd
                .CommandText = "SP_SELECT_PROGID_EMITTENTIBUONIPASTO"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans

                param = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try

        ' These lines run even when the Try block failed, so the result is whatever the output
        ' parameter holds at that point.
        _iCount = param.Value

        Return param.Value.ToString()

    End Function

    ''' <summary>
    ''' Works the same way as GetProgIdForCode but uses the denominations procedure. It also
    ''' overwrites the shared _iCount, so the last of the two to run decides that value.
    ''' </summary>
    Private Function GetProgIdTagliForCode(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction, ByRef errCode As Int16) As String

        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim param As New SqlParameter

        Try

            'Imposto il commandText della SP
            With cmd
                .CommandText = "SP_SELECT_PROGID_TAGLIBUONIPASTO"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans

                param = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try

        _iCount = param.Value

        Return param.Value.ToString()

    End Function

    ''' <summary>
    ''' Looks up an agency code from its name through a 16-character NChar output parameter. The
    ''' input name goes in as the denomination parameter, and the result is returned as a string
    ''' even when an exception was traced.
    ''' </summary>
    Private Function GetCodAgenzia(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction, ByVal Agenzia As String, ByRef errCode As Int16) As String

        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim param As New SqlParameter

        Try

            'Imposto il commandText della SP
            With cmd
                .CommandText = "SP_SELECT_CODICE_FROM_AGENZIA"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans

                param = AddParameter(cmd, "@value", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, Agenzia, SqlDbType.VarChar, 0)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try

        Return param.Value.ToString()

    End Function

    ''' <summary>
    ''' The delete runs only after the user confirms and only when CheckIsEmptyForDelete returns
    ''' False. It uses no transaction, and the Finally block always passes the shared connection to
    ''' CheckConnection.
    ''' </summary>
    Private Sub bnElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        If VisualizzazioneMessaggi.MSG_QUESTION(Libreria_Impostazioni.CANCEL_CONFIRM_REQUEST, True) Then

            Dim cmd As SqlCommand = Nothing
            Try

                ' The shared _conn is created only once, but its connection string is set again
                ' and it is reopened on every delete.
                If IsNothing(_conn) Then _conn = New SqlConnection

                _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
                _conn.Open()

                If Not CheckIsEmptyForDelete() Then

                    cmd = _conn.CreateCommand

                    'Imposto il commandText della SP
                    With cmd
                        .CommandText = "SP_DELETE_EMITTENTIBUONIPASTO"
                        .CommandType = CommandType.StoredProcedure
                        AddParameter(cmd, "@code", ParameterDirection.Input, _codEmittente, SqlDbType.NChar, 0)

                        'Eseguo la stored
                        .ExecuteNonQuery()

                    End With

                    ' After a successful delete the button captions go back to their resource
                    ' texts, and the fields, the issuer's denominations and the current code are
                    ' cleared. A fresh EmittenteBuoniPasto replaces the cached issuer, so the next
                    ' save does not use the deleted record.
                    _bnInserisce.Text = Libreria_Impostazioni._DG("00250527")
                    _bnAnnulla.Text = Libreria_Impostazioni._DG("00250528")

                    Clear(_txtDenominazione, True)
                    _lstTagli.Items.Clear()
                    _codEmittente = ""

                    _structEmittente = New Values.EmittenteBuoniPasto

                End If

            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Finally
                CheckConnection(_conn)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Opens the general search dialog modally for voucher issuers, passing this form as its
    ''' caller. Any error while building or showing it is traced and displayed.
    ''' </summary>
    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try
            Dim WinForm As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "EMITTENTIBUONIPASTO", Values.ValueCallerToReturned.EmittentiBuoniPasto, Values.ModalityQuery.VENDITA_BUONO_PASTO, "", Values.Applicativo.Retail)
            WinForm.ShowDialog(Me)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Works in two stages. A value missing from the master list must be numeric and is first saved
    ''' to the database, then the value is added to the issuer's list if it is not already there.
    ''' For example, "7.5" is new and numeric, so it is saved and then listed. "abc" shows an error
    ''' and clears the box. A value already in the master list skips the database step entirely.
    ''' </summary>
    Private Sub _bnAggiungiTaglio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAggiungiTaglio.Click
        Try
            Dim errCode As Int16 = 0

            If (CheckInsertForLstAnaTagli(_txtNuovoTaglio.Text)) Then
                If IsNumeric(_txtNuovoTaglio.Text) Then
                    InsertIntoLstAnaTagli(_txtNuovoTaglio.Text, errCode)
                    ' errCode is Int16, so any nonzero value converts to True here and stops the
                    ' add before the issuer's list is touched.
                    If errCode Then
                        Exit Sub
                    End If
                Else
                    VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni._DG("00250529"), True)
                    Clear(_txtNuovoTaglio, False)
                    Exit Sub
                End If
            End If

            If (CheckInsertForLstTagli(_txtNuovoTaglio.Text)) Then
                InsertIntoLstTagli(_txtNuovoTaglio.Text)
            Else
                VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_ON_INSERT_TAGLIO_IN_EMITTENTIBUONIPASTOFORM, True)
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' List box Contains uses Equals on the stored objects, which here are strings, so "5" and
    ''' "5.0" count as different denominations.
    ''' </summary>
    Private Function CheckInsertForLstAnaTagli(ByVal obj As Object) As Boolean

        If Not _lstAnaTagli.Items.Contains(obj) Then
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Opens its own connection and a ReadUncommitted transaction, separate from _conn. It adds the
    ''' value to the master list only after the commit succeeds.
    ''' </summary>
    Public Sub InsertIntoLstAnaTagli(ByVal obj As Object, ByRef errCode As Int16)

        Dim cmd As SqlCommand = Nothing
        Dim cConn As SqlConnection = Nothing
        Dim trans As SqlTransaction = Nothing

        Try

            If IsNothing(cConn) Then cConn = New SqlConnection
            cConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            cConn.Open()
            trans = cConn.BeginTransaction(IsolationLevel.ReadUncommitted)

            cmd = cConn.CreateCommand

            InsertIntoNometabellaTagli(cConn, cmd, trans, errCode)

            ' With -2 the error message has already been shown by InsertIntoNometabellaTagli, so
            ' the method leaves without committing or rolling back. With any other nonzero code it
            ' rolls back and shows a general error. The Finally block still runs in every case.
            Select Case errCode
                Case 0
                    trans.Commit()
                    _lstAnaTagli.SuspendLayout()
                    _lstAnaTagli.Items.Add(obj)
                    _lstAnaTagli.ResumeLayout()
                Case -2
                    Exit Sub
                Case Else
                    trans.Rollback()
                    VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                    Exit Sub
            End Select

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        Finally
            CheckConnection(cConn)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts one denomination row using the root and company keys, a ProgId fetched in the same
    ''' transaction, and the amount from _txtNuovoTaglio. The amount is read from the textbox, not
    ''' from the value passed to the caller.
    ''' </summary>
    Private Sub InsertIntoNometabellaTagli(ByVal cConn As SqlConnection, ByVal cmd As SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Int16)

        Dim retVal As SqlParameter
        Try

            'Imposto il commandText della SP
            With cmd
                .CommandText = "SP_INSERT_TAGLIBUONIPASTO"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans

                'Imposto i parametri della stored
                AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                ' The ProgId lookup runs while the parameters are being built, before this insert
                ' executes. If it fails it sets errCode to -1, and the caller then rolls back.
                AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdTagliForCode(cConn, trans, errCode), SqlDbType.NChar, 8)

                AddParameter(cmd, "@importoTaglio", ParameterDirection.Input, _txtNuovoTaglio.Text, SqlDbType.Float, 0)

                retVal = AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                ' Exactly one inserted row counts as success and leads to InsertContatoreTagli on
                ' the same command. Any other count shows the table error and sets -2.
                If .ExecuteNonQuery = 1 Then
                    InsertContatoreTagli(cmd)
                Else
                    VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERRORINSERTONTABLE & " TAGLIBUONIPASTO", True)
                    errCode = -2
                End If

            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try


    End Sub

    Private Function CheckInsertForLstTagli(ByVal obj As Object) As Boolean

        If Not _lstTagli.Items.Contains(obj) Then
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Adding a value also empties _txtNuovoTaglio, ready for the next entry. SuspendLayout and
    ''' ResumeLayout wrap the change.
    ''' </summary>
    Public Sub InsertIntoLstTagli(ByVal obj As Object)

        _lstTagli.SuspendLayout()
        _lstTagli.Items.Add(obj)
        _txtNuovoTaglio.Text = ""
        _lstTagli.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Copies the selected master value into the new-value box so the add button can reuse it.
    ''' SelectedIndex -1 means nothing is selected.
    ''' </summary>
    Private Sub _lstAnaTagli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstAnaTagli.Click

        Try
            If Not _lstAnaTagli.SelectedIndex = -1 Then
                _txtNuovoTaglio.Text = _lstAnaTagli.Items(_lstAnaTagli.SelectedIndex).ToString
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Puts the selected issuer denomination into _txtImportoTaglio, which is the text the remove
    ''' button matches against.
    ''' </summary>
    Private Sub _lstTagli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstTagli.Click

        Try
            If Not _lstTagli.SelectedIndex = -1 Then
                _txtImportoTaglio.Text = _lstTagli.Items(_lstTagli.SelectedIndex).ToString
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Remove deletes the first item equal to the text in _txtImportoTaglio and does nothing if no
    ''' item matches. The textbox is then emptied.
    ''' </summary>
    Private Sub _bnRimuoviTaglio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRimuoviTaglio.Click

        Try
            _lstTagli.Items.Remove(_txtImportoTaglio.Text)
            _txtImportoTaglio.Text = ""
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Writes one issuer-denomination row per item in _lstTagli on the caller's transaction, with
    ''' an empty barcode and the deleted flag off. An item that does not parse stops the loop and
    ''' sets -1, and rows already written stay in the transaction for the caller to commit or roll
    ''' back.
    ''' </summary>
    Private Sub InsertEmittentiTagli(ByVal cmd As SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Int16)

        Try

            Dim itmLstTagli As Object
            For Each itmLstTagli In _lstTagli.Items

                'Imposto il commandText della SP
                With cmd
                    ' The same command is reused for every item, so its parameters are cleared
                    ' first and each pass sends only its own set.
                    .Parameters.Clear()
                    .CommandText = "SP_INSERT_EMITTENTI_TAGLIBUONIPASTO"
                    .CommandType = CommandType.StoredProcedure
                    .Transaction = trans
                    'Imposto i parametri della stored
                    AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@codEmittente", ParameterDirection.Input, _codEmittente, SqlDbType.NChar, 16)
                    AddParameter(cmd, "@taglio", ParameterDirection.Input, Double.Parse(itmLstTagli.ToString()), SqlDbType.Float, 0)
                    AddParameter(cmd, "@barcode", ParameterDirection.Input, "", SqlDbType.NChar, 20)
                    AddParameter(cmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 0)

                    .ExecuteNonQuery()

                End With

            Next

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try

    End Sub

    ''' <summary>
    ''' Works the same way as InsertEmittentiTagli, but calls the update procedure and also passes
    ''' each item's position in the list. For example, items 5, 7 and 10 go out with index 0, 1 and
    ''' 2.
    ''' </summary>
    Private Sub UpdateEmittentiTagli(ByVal cmd As SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Int16)

        Try

            Dim index As Integer = 0

            Dim itmLstTagli As Object
            For Each itmLstTagli In _lstTagli.Items

                'Imposto il commandText della SP
                With cmd
                    .Parameters.Clear()
                    .CommandText = "SP_UPDATE_EMITTENTI_TAGLIBUONIPASTO"
                    .CommandType = CommandType.StoredProcedure
                    .Transaction = trans
                    'Imposto i parametri della stored
                    AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@codEmittente", ParameterDirection.Input, _codEmittente, SqlDbType.NChar, 16)
                    AddParameter(cmd, "@taglio", ParameterDirection.Input, Double.Parse(itmLstTagli.ToString()), SqlDbType.Float, 0)
                    AddParameter(cmd, "@barcode", ParameterDirection.Input, "", SqlDbType.NChar, 20)
                    AddParameter(cmd, "@index", ParameterDirection.Input, index, SqlDbType.Int, 0)

                    .ExecuteNonQuery()

                End With
                ' The index grows only after a successful execute, so it always matches the item's
                ' position in _lstTagli.
                index += 1

            Next

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try

    End Sub

#End Region



    ''' <summary>
    ''' Typing any text in the discount field clears the other text boxes in the discounts group, so
    ''' the field just edited is the only one that keeps a value.
    ''' </summary>
    Private Sub _txtSconto_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtSconto.KeyUp

        Try
            If _txtSconto.Text.Length > 0 Then ResetTextOnScontoTextBox(_txtSconto.Name)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Compares the exact runtime type name, so only plain TextBox controls directly inside
    ''' _gbSconti are reset. A subclass of TextBox or a nested control is left as it is, and so is
    ''' the control named in except.
    ''' </summary>
    Private Sub ResetTextOnScontoTextBox(ByVal except As String)

        Dim ctrl As Control
        For Each ctrl In _gbSconti.Controls
            If ctrl.GetType().ToString.Equals("System.Windows.Forms.TextBox") Then
                If Not ctrl.Name.Equals(except) Then
                    ctrl.ResetText()
                End If
            End If
        Next

    End Sub

End Class
