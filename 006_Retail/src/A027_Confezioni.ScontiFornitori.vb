' Partial code of a Windows Forms form that edits supplier data for a pack: it turns a change of
' purchase or sale price into a discount or markup value and percentage, and checks through stored
' procedures whether a barcode or supplier article code is already present. It also resolves a
' supplier name to its code, and opens the supplier search, supplier-pack search and label print
' dialogs. The price logic compares against old prices and an old quantity held in form fields.
' The lookup methods run on the connection and transaction the caller passes in.
Imports ElriTor
Imports ElriTor.Values
Imports ElriTor.OLD_FUNCTION
Imports System.Data.SqlClient
Imports ElriTor.GestioneMatematica

Partial Public Class A027_Confezioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The sender must be a TextBox: its Name picks the purchase or sale branch, and its parsed
    ''' text is compared with the matching old price. A price equal to the old one writes and clears
    ''' nothing.
    ''' </summary>
    Private Sub UpdateScontoOrMaggiorazione(ByVal sender As Object)
        Try
            Dim _qta As Double
            Dim _val As Double
            _val = 0

            ' Double.Parse follows the current culture, so empty or non-numeric text throws and
            ' the catch below shows the error.
            _qta = Double.Parse(CType(sender, TextBox).Text)

            Select Case CType(sender, TextBox).Name
                Case "_txtPrezzoAcquisto"
                    If _qta > _prezzoOldAcquisto Then
                        ' The difference and rate are written only while the pack quantity still
                        ' equals the loaded quantity and the old price is not 0, which has no rate.
                        ' The clearing below runs either way.
                        If Double.Parse(Me._txtQtaInConfezione.Text) = _qtaOld AndAlso _prezzoOldAcquisto <> 0 Then
                            WriteTextValue(_txtValScontoMaggAcquisto, (_qta - _prezzoOldAcquisto).ToString)
                            ' `/` keeps the fractional part of both operands and of the
                            ' quotient before stdRND. Example: old price 10,
                            ' new price 12.5 gives 1250 / 10 - 100 = 25.
                            _val = CType(stdRND(CType((_qta * 100) / _prezzoOldAcquisto - 100, Decimal)), Double)
                            WriteTextValue(_txtAliqMaggAcquisto, _val.ToString)
                        End If

                        ClearOtherTextBoxExcept(_txtAliqMaggAcquisto.Text)
                    ElseIf _qta < _prezzoOldAcquisto Then
                        If Double.Parse(Me._txtQtaInConfezione.Text) = _qtaOld AndAlso _prezzoOldAcquisto <> 0 Then
                            WriteTextValue(_txtValScontoMaggAcquisto, (_prezzoOldAcquisto - _qta).ToString)
                            ' This mirrors the markup formula. Example: old price 10, new price 8
                            ' gives 100 - 800 / 10 = 20.
                            _val = CType(stdRND(CType(100 - (_qta * 100) / _prezzoOldAcquisto, Decimal)), Double)
                            WriteTextValue(_txtAliqScontoAcquisto, _val.ToString)
                        End If

                        ClearOtherTextBoxExcept(_txtAliqScontoAcquisto.Text)
                    End If
                ' The sale branch uses the sale old price and the sale boxes. The absolute
                ' difference goes into the same value box whether it is a markup or a discount.
                Case "_txtPrezzoVendita"
                    If _qta > _prezzoOldVendita Then
                        If Double.Parse(Me._txtQtaInConfezione.Text) = _qtaOld AndAlso _prezzoOldVendita <> 0 Then
                            WriteTextValue(_txtValScontoMaggVendita, (_qta - _prezzoOldVendita).ToString)
                            ' Example: old sale price 4, new 5 gives 500 / 4 - 100 = 25.
                            _val = CType(stdRND(CType((_qta * 100) / _prezzoOldVendita - 100, Decimal)), Double)
                            WriteTextValue(_txtAliqMaggVendita, _val.ToString)
                        End If

                        ClearOtherTextBoxExcept(_txtAliqMaggVendita.Text)
                    ElseIf _qta < _prezzoOldVendita Then
                        If Double.Parse(Me._txtQtaInConfezione.Text) = _qtaOld AndAlso _prezzoOldVendita <> 0 Then
                            WriteTextValue(_txtValScontoMaggVendita, (_prezzoOldVendita - _qta).ToString)
                            ' Example: old sale price 4, new 3 gives 100 - 300 / 4 = 25.
                            _val = CType(stdRND(CType(100 - (_qta * 100) / _prezzoOldVendita, Decimal)), Double)
                            WriteTextValue(_txtAliqScontoVendita, _val.ToString)
                        End If

                        ClearOtherTextBoxExcept(_txtAliqScontoVendita.Text)
                    End If
            End Select
        Catch ex As Exception
            ' Any failure, including a sender that is not a TextBox, is traced and shown, and the
            ' boxes keep whatever was already written.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Function GetIsAlreadyPresent(ByVal cConn As SqlConnection, ByVal trans As SqlTransaction _
                                         , ByVal codArticolo As String, ByVal item As String, ByVal codFornitore As String _
                                         , ByVal modality As ModalityIsPresent, ByRef errCode As Short) As Boolean
        Dim _ris As Boolean = False
        Dim cmd As SqlCommand = Nothing
        Try
            Dim paramOUT As SqlParameter = Nothing
            cmd = cConn.CreateCommand()
            With cmd
                .Transaction = trans
                .CommandType = CommandType.StoredProcedure
                ' For a modality outside these two cases no CommandText is set. ExecuteNonQuery
                ' then throws, which ends as False with errCode -1.
                Select Case modality
                    Case ModalityIsPresent.ByBarCode
                        .CommandText = "SP_SELECT_IS_PRESENT_CODEBARCODE"
                        AddParameter(cmd, "@codArticolo", ParameterDirection.Input, codArticolo, SqlDbType.NChar, 16)
                        AddParameter(cmd, "@barcode", ParameterDirection.Input, item, SqlDbType.NChar, 20)
                        AddParameter(cmd, "@VENDITA_A_PESO_ON", ParameterDirection.Input, ElriTor.Libreria_Impostazioni._VG_leggi_bilance, SqlDbType.Bit, 0)
                    Case ModalityIsPresent.ByArticoloFornitore
                        .CommandText = "SP_SELECT_IS_PRESENT_CODARTFORNITORE_FOR_ANAGRAFICA"
                        AddParameter(cmd, "@codProdotto", ParameterDirection.Input, codArticolo, SqlDbType.NChar, 16)
                        AddParameter(cmd, "@codartfornitore", ParameterDirection.Input, item, SqlDbType.NChar, 16)
                        ' The pack description comes from the form field _denTemp, not from a
                        ' parameter, so it must be set before calling in this mode.
                        AddParameter(cmd, "@denConfezione", ParameterDirection.Input, _denTemp, SqlDbType.NVarChar, 200)
                        AddParameter(cmd, "@codFornitore", ParameterDirection.Input, codFornitore, SqlDbType.NChar, 16)
                End Select
                ' The output parameter is added after the inputs of either branch and read only
                ' after execution.
                paramOUT = AddParameter(cmd, "@isPresent", ParameterDirection.Output, False, SqlDbType.Bit, 1)
                cmd.ExecuteNonQuery()
                ' A NULL output arrives as DBNull, and the cast then throws, so it is reported as
                ' a failure rather than as False.
                _ris = CType(paramOUT.Value, Boolean)
            End With
        Catch ex As Exception
            ' Unlike the click handlers, this only traces the error and shows no message.
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return _ris
    End Function

    Private Sub _bnFornitore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnFornitore.Click
        Try
            ' ShowDialog does not dispose a form when it closes, so Dispose is called once the
            ' dialog returns.
            Dim form As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "FORNITORI", ValueCallerToReturned.Fornitori, ModalityQuery.Confezioni, "", Applicativo.Retail)
            form.ShowDialog(Me)
            form.Dispose()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the supplier text box to the trimmed value. A Nothing value makes Trim throw, and the
    ''' error is shown rather than raised.
    ''' </summary>
    Public WriteOnly Property Fornitore() As String
        Set(ByVal value As String)
            Try
                WriteTextValue(Me._txtFornitore, value.Trim)
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            End Try
        End Set
    End Property

    Private Sub _bnArtFornitore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnArtFornitore.Click
        Try
            ' The search is scoped to the current pack code and the company from AppParameters.
            Dim form As New A026_ConfezioniRicercaConfezioniFornitori(Me, Nothing, 0, 0, _codeConfezione, AppParameters.Azienda)
            form.ShowDialog(Me)
            form.Dispose()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnStampaBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnStampaBarcode.Click
        Try
            Dim form As New A035_StampaEtichette(Me, Nothing, 0, 0, _codeConfezione)
            ' Errors while showing or disposing the label dialog are swallowed here, so only a
            ' failure in the constructor reaches the outer handler.
            Try
                form.ShowDialog(Me)
                form.Dispose()
            Catch ex As Exception 'Non faccio niente
            End Try
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Errors are shown to the user and then passed on to the caller.
    ''' </summary>
    Private Function GetCodFornitore(ByVal pConn As SqlConnection, ByVal fornitore As String, ByVal trans As SqlTransaction) As String
        Dim command As SqlCommand = pConn.CreateCommand()
        Dim paramOUT As New SqlParameter
        Try
            With command
                .Transaction = trans

                .CommandText = "SP_SELECT_CODICE_FROM_FORNITORE"
                .CommandType = CommandType.StoredProcedure

                ' @value is fixed-length NChar(16), so a shorter code comes back padded with
                ' trailing spaces.
                paramOUT = AddParameter(command, "@value", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                AddParameter(command, "@denominazione", ParameterDirection.Input, fornitore, SqlDbType.NVarChar, 0)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            Throw
        End Try
        ' A NULL code arrives as DBNull, whose ToString gives an empty string, so an unknown
        ' supplier yields "" rather than an error.
        Return paramOUT.Value.ToString()
    End Function
End Class
