' Validates the article form's input fields and runs the stored-procedure lookups used when saving
' an article. The check functions walk the form's top-level GroupBox controls and pick out TextBox
' and ComboBox children by exact type name. They stop at the first offending field, show an info
' message and return True so the caller can stop. The lookup functions each run one stored
' procedure on the caller's connection and transaction and return its output parameter as text; on
' any error they show it and rethrow it. GetProgIdForCode also stores its number in _iCount, which
' IncrementaContatoreArticoli later sends back, so the two must run in that order.
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.OLD_FUNCTION

Partial Public Class A030_ArticoliAnagrafica
    Inherits System.Windows.Forms.Form

#Region "Fuctions & Sub"

    ''' <summary>
    ''' Controlla se tutti i campi obbligatori all'inserimento sono valorizzati
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean

        ' Returns True as soon as one listed field is blank, after showing that field's message
        ' and passing the control to Clear. False means no listed field was blank or an exception
        ' was caught, since the Catch also returns False. Only direct children of a GroupBox on
        ' the form are inspected, so a control nested deeper or placed straight on the form is
        ' never checked here.
        Try

            For Each oCont As Control In Me.Controls

                ' Types are compared by full name string, so a control derived from GroupBox,
                ' TextBox or ComboBox does not match and is skipped.
                If oCont.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then

                    For Each oTxtBox As Control In oCont.Controls

                        If oTxtBox.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                        oTxtBox.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then

                            If oTxtBox.Text = "" Then

                                ' Fields are visited in the order of the Controls collections, so
                                ' with several blanks only the first one found is reported. A
                                ' blank control whose name is not listed below is accepted.
                                Select Case oTxtBox.Name

                                    Case "_txtMarca"

                                        Call VisualizzazioneMessaggi.MSG_INFO(_DG("00050505"), True)
                                        Clear(oTxtBox, False)
                                        Return True

                                    Case "_txtDenominazione"

                                        Call VisualizzazioneMessaggi.MSG_INFO(_DG("00050507"), True)
                                        Clear(oTxtBox, False)
                                        Return True

                                    ' Select Case does not fall through in Visual Basic, so this
                                    ' empty branch takes no action for a blank _txtGruppo and the
                                    ' loop carries on.
                                    Case "_txtGruppo"

                                    Case "_txtCategoria"

                                        Call VisualizzazioneMessaggi.MSG_INFO(_DG("00050511"), True)
                                        Clear(oTxtBox, False)
                                        Return True

                                    Case "_txtFornitore"

                                        Call VisualizzazioneMessaggi.MSG_INFO(_DG("00050513"), True)
                                        Clear(oTxtBox, False)
                                        Return True

                                    Case "_txtPrezzoVendita"

                                        Call VisualizzazioneMessaggi.MSG_INFO(_DG("00050517"), True)
                                        Clear(oTxtBox, False)
                                        Return True

                                    Case "_txtPrezzoAcquisto"

                                        Call VisualizzazioneMessaggi.MSG_INFO(_DG("00050519"), True)
                                        Clear(oTxtBox, False)
                                        Return True

                                    Case "_cmbUdmVendita"

                                        Call VisualizzazioneMessaggi.MSG_INFO(_DG("00050521"), True)
                                        Clear(oTxtBox, False)
                                        Return True

                                    Case "_cmbUdmAcquisto"

                                        Call VisualizzazioneMessaggi.MSG_INFO(_DG("00050523"), True)
                                        Clear(oTxtBox, False)
                                        Return True

                                    Case "_txtPeso"

                                        Call VisualizzazioneMessaggi.MSG_INFO(_DG("00050525"), True)
                                        Clear(oTxtBox, False)
                                        Return True

                                    Case "_cmbUdmRiordino"

                                        Call VisualizzazioneMessaggi.MSG_INFO(_DG("00050527"), True)
                                        Clear(oTxtBox, False)
                                        Return True

                                    Case "_lstConfezione"

                                        ' The package field is reported only when _txtQta already
                                        ' holds a quantity; with _txtQta empty, a blank
                                        ' _lstConfezione passes.
                                        If Not _txtQta.Text = "" Then

                                            'Non sono valorizzati i campi della confezione

                                            Call VisualizzazioneMessaggi.MSG_INFO(_DG("00050529"), True)
                                            Clear(oTxtBox, False)
                                            Return True

                                        End If

                                End Select

                            End If

                        End If

                    Next

                End If

            Next

            Return False

        Catch ex As Exception

            ' The error is traced and shown, then the function returns False, the same value as
            ' when no listed field is blank.
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

            Return False

        End Try

    End Function

#Region "Chech values"

    ''' <summary>
    ''' Deletion needs the supplier code. When it is blank, the two messages are shown on separate
    ''' lines joined by vbCrLf, and Clear is applied to _txtCodiceABarre rather than to the supplier
    ''' field. When the code is present, or an exception is caught, no Return runs and the function
    ''' yields the Boolean default, False.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean

        Try

            If (_txtCodFornitore.Text.Equals("")) Then

                Call VisualizzazioneMessaggi.MSG_INFO(_DG("00050531") + vbCrLf + _DG("00050532"), True)
                Clear(_txtCodiceABarre, False)
                Return True

            End If

        Catch ex As Exception

            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Function

    ''' <summary>
    ''' Returns True when any field holds text. Inside group boxes the three unit-of-measure combos
    ''' and _txtPeso are ignored. False comes either from the final Return or, after a caught
    ''' exception, from the Boolean default.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean

        Try

            For Each oCont As Control In Me.Controls

                If oCont.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then

                    For Each oTxtBox As Control In oCont.Controls

                        If oTxtBox.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                        oTxtBox.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then

                            ' Not applies to the first comparison before And joins the terms: text
                            ' not empty and name not one of the four excluded fields. For example,
                            ' a GroupBox whose only filled field is _txtPeso = "2" gives False,
                            ' while _txtMarca = "X" gives True.
                            If Not oTxtBox.Text = "" And oTxtBox.Name <> "_cmbUdmAcquisto" And oTxtBox.Name <> "_cmbUdmVendita" And _
                            oTxtBox.Name <> "_cmbUdmRiordino" And oTxtBox.Name <> "_txtPeso" Then

                                Return True

                            End If

                        End If

                    Next

                Else

                    ' Each top-level control that is not a GroupBox starts a rescan of every
                    ' top-level control, with no names excluded. A filled TextBox or ComboBox
                    ' lying directly on the form therefore returns True, even if it has one of the
                    ' four names skipped above.
                    For Each oCtrl As Control In Me.Controls

                        If oCtrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                        oCtrl.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then

                            If Not oCtrl.Text = "" Then

                                Return True

                            End If

                        End If

                    Next

                End If

            Next

            Return False

        Catch ex As Exception

            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Function

    ''' <summary>
    ''' Returns True at the first price or weight field whose text IsNumeric rejects, after showing
    ''' the message and calling Clear. An empty string is not numeric, so a blank price or weight
    ''' also stops here. Every other field is ignored, whatever it contains.
    ''' </summary>
    Private Function CheckIsNotNumeric() As Boolean

        Try

            For Each oCont As Control In Me.Controls

                If oCont.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then

                    For Each oTxtBox As Control In oCont.Controls

                        If oTxtBox.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                        oTxtBox.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then

                            ' IsNumeric is evaluated for every TextBox and ComboBox found, but
                            ' only the three names below act on the result.
                            If Not IsNumeric(oTxtBox.Text) Then

                                Select Case oTxtBox.Name

                                    Case "_txtPrezzoVendita"

                                        Call VisualizzazioneMessaggi.MSG_INFO(_DG("00050534"), True)
                                        Clear(oTxtBox, False)
                                        Return True

                                    Case "_txtPrezzoAcquisto"

                                        Call VisualizzazioneMessaggi.MSG_INFO(_DG("00050536"), True)
                                        Clear(oTxtBox, False)
                                        Return True

                                    Case "_txtPeso"

                                        Call VisualizzazioneMessaggi.MSG_INFO(_DG("00050538"), True)
                                        Clear(oTxtBox, False)
                                        Return True

                                End Select

                            End If

                        End If

                    Next

                End If

            Next

            Return False

        Catch ex As Exception

            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Function

#End Region
    Private Function GetProgIdForCode(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction) As String

        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim pParam As New SqlParameter

        Try

            With cmd

                .Transaction = trans

                .CommandText = "SP_SELECT_PROGID_ARTICOLI"
                .CommandType = CommandType.StoredProcedure

                ' @progid è l'OUTPUT della S.P.
                pParam = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                .ExecuteNonQuery()

            End With

        Catch ex As Exception

            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            ' Rethrowing means the lines after the Try run only when the procedure succeeded.
            Throw

        End Try

        ' Saved in _iCount for IncrementaContatoreArticoli, which sends it back. CInt runs outside
        ' the Try, so a null output value raises an exception that reaches the caller without a
        ' message.
        _iCount = CInt(pParam.Value)

        ' The same number is also returned as text, e.g. 42 becomes "42".
        Return pParam.Value.ToString

    End Function

    Private Function GetCodMarca(ByVal pConn As SqlConnection, ByVal marca As String, ByVal trans As SqlTransaction) As String

        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim pParam As New SqlParameter

        Try
            With cmd

                .Transaction = trans

                .CommandText = "SP_SELECT_CODICE_FROM_MARCA"
                .CommandType = CommandType.StoredProcedure

                ' @value è l'OUTPUT della S.P.
                pParam = AddParameter(cmd, "@value", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, marca, SqlDbType.NVarChar, 0)

                ' If the procedure leaves @value null, ToString on DBNull gives an empty string,
                ' so the caller receives "" rather than an exception.
                .ExecuteNonQuery()

            End With

        Catch ex As Exception

            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Throw

        End Try

        ' Reached only after a successful call; a failed call is shown and then passed on to the
        ' caller.
        Return pParam.Value.ToString

    End Function

    Private Function GetCodCategoria(ByVal pConn As SqlConnection, ByVal categoria As String, ByVal trans As SqlTransaction) As String

        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim pParam As New SqlParameter

        Try
            With cmd

                .Transaction = trans

                .CommandText = "SP_SELECT_CODICE_FROM_CATEGORIA"
                .CommandType = CommandType.StoredProcedure

                ' @value è l'OUTPUT della S.P.
                pParam = AddParameter(cmd, "@value", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, categoria, SqlDbType.NVarChar, 0)

                .ExecuteNonQuery()

            End With

        Catch ex As Exception

            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Throw

        End Try

        Return pParam.Value.ToString

    End Function

    ''' <summary>
    ''' Same pattern as GetCodMarca, resolving a group name through SP_SELECT_CODICE_FROM_GRUPPO.
    ''' </summary>
    Private Function GetCodGruppo(ByVal pConn As SqlConnection, ByVal gruppo As String, ByVal trans As SqlTransaction) As String

        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim pParam As New SqlParameter

        Try
            With cmd

                .Transaction = trans

                .CommandText = "SP_SELECT_CODICE_FROM_GRUPPO"
                .CommandType = CommandType.StoredProcedure

                ' @value è l'OUTPUT della S.P.
                pParam = AddParameter(cmd, "@value", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, gruppo, SqlDbType.NVarChar, 0)

                .ExecuteNonQuery()

            End With

        Catch ex As Exception

            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Throw

        End Try

        Return pParam.Value.ToString

    End Function

    ''' <summary>
    ''' Same pattern as GetCodMarca, resolving a supplier name through
    ''' SP_SELECT_CODICE_FROM_FORNITORE.
    ''' </summary>
    Private Function GetCodFornitore(ByVal pConn As SqlConnection, ByVal fornitore As String, ByVal trans As SqlTransaction) As String

        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim pParam As New SqlParameter

        Try
            With cmd

                .Transaction = trans

                .CommandText = "SP_SELECT_CODICE_FROM_FORNITORE"
                .CommandType = CommandType.StoredProcedure

                ' @value è l'OUTPUT della S.P.
                pParam = AddParameter(cmd, "@value", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, fornitore, SqlDbType.NVarChar, 0)

                .ExecuteNonQuery()

            End With

        Catch ex As Exception

            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Throw

        End Try

        Return pParam.Value.ToString

    End Function

    ''' <summary>
    ''' Reuses the caller's command instead of creating one. Only the parameters and CommandText are
    ''' reset, so pCmd must already have its connection, transaction and CommandType StoredProcedure
    ''' set, and any parameters the caller added are discarded.
    ''' </summary>
    Private Sub IncrementaContatoreArticoli(ByVal pCmd As SqlCommand)

        Try
            With pCmd

                .Parameters.Clear()
                .CommandText = "SP_INSERT_CONTATOREARTICOLI"

                ' _iCount must have been filled by GetProgIdForCode earlier in the same save;
                ' otherwise whatever value the field last held is sent.
                AddParameter(pCmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int, 0)

                pCmd.ExecuteNonQuery()

            End With

        Catch ex As Exception

            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            ' The error is shown and then rethrown, so the caller's own exception handling still
            ' runs.
            Throw

        End Try

    End Sub

#End Region

End Class
