' Turns the order currently selected in the "orders to settle" control into a filled report bean,
' and relays the control's button clicks to whoever hosts it. Most members depend on shared state:
' `_rowOrdini` is the selected row of the ORDINI_DA_SALDARE table in `_ds`, and -1 means no
' selection. The report property reads that row, looks up the supplier through a stored procedure
' on `_conn`, and takes the amounts from the totals text boxes. `CheckIsFornitoreInterno` uses the
' same row to decide whether the unit combo can be edited.
Imports System.Data.SqlClient
Imports ElriTor.GestioneDB
Imports ElriTor.ClasseDTO_New
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.Values
Imports ElriTor.AppParameters
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.OLD_FUNCTION
Imports ElriTor
Partial Public Class OrdiniDaSaldare
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Signatures for the events raised by the click handlers at the end of the class; they match a
    ''' standard Click handler.
    ''' </summary>
    Public Delegate Sub onClickBnStampaEventHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Public Delegate Sub onClickBnU88DataFaxEventHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Public Delegate Sub onClickBnReportTabacchiEventHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)




    ''' <summary>
    ''' Input is cleared only when `bool` is True, but the deposit combo is always reset to "1".
    ''' `Focus` is called on a plain Object, so it is bound at run time and fails there if the
    ''' object has no `Focus` method.
    ''' </summary>
    Public Overloads Sub Clear(ByVal startObject As Object, Optional ByVal bool As Boolean = True)
        If bool Then MetodiVari.ClearInput(Me)
        Me._cmbDeposito.Text = "1"
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' A failure here is only traced and is never shown to the user, unlike in the report property
    ''' and the click handlers.
    ''' </summary>
    Public Sub CallPopolaGridIntestazioneOrdini()
        Try
            PopolaGridFromDataTable("ORDINI_DA_SALDARE", Me._gridIntestazioni, Me._ds, Me._TablesAlreadyAdded)
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot)
        End Try
    End Sub

    ''' <summary>
    ''' With no selection (-1) nothing changes and `errCode` keeps its value. Otherwise the order
    ''' code of the selected row decides `_isFornitoreInterno`, and the combo is then updated. A
    ''' DBNull code makes `CStr` throw, which sets `errCode` to -1.
    ''' </summary>
    Private Sub CheckIsFornitoreInterno(ByRef errCode As Short)
        Try
            If (_rowOrdini <> -1) Then
                Dim codordine As String = CStr(_ds.Tables("ORDINI_DA_SALDARE").Rows(Me._rowOrdini).Item("CODORDINE"))
                _isFornitoreInterno = CheckIsFornitoreInternoByCodOrdine(codordine, errCode)
                ChangeIsFornitoreInterno(errCode)
            End If
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot)
            errCode = -1
        End Try
    End Sub
    ''' <summary>
    ''' The combo is locked when the supplier is internal. Its background is forced to white so the
    ''' locked combo does not look greyed out. `errCode` is only touched on an exception.
    ''' </summary>
    Private Sub ChangeIsFornitoreInterno(ByRef errCode As Short)
        Try
            If _isFornitoreInterno = True Then
                Me._cmbUnita.Enabled = False
                Me._cmbUnita.BackColor = Color.White
            Else
                Me._cmbUnita.Enabled = True
            End If
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot)
            errCode = -1
        End Try
    End Sub

    'definisco le proprietà del Bean del report
    Public ReadOnly Property DatiOrdineDaSaldare() As DatiReportDocumentoGenerico
        Get
            ' The bean is always returned, even when initialisation has not happened or an
            ' exception was caught; in those cases it holds whatever was assigned before that
            ' point.
            Dim report As New DatiReportDocumentoGenerico
            Try
                ' `Exit Try` jumps past every assignment, so the caller gets a report with all
                ' default field values.
                If Not _VG_inizializzazioneAvvenuta Then Exit Try

                Dim codiceOrdine As String = ""
                Dim numeroOrdine As String = ""
                Dim cm As SqlCommand = Nothing
                Dim crs As SqlDataReader

                report.AziendaR1 = Proprietario
                report.AziendaR2 = ProprietarioIndirizzo
                ' For example, CAP 20100, city Milano and province MI give "20100 Milano(MI)",
                ' with no space before the bracket.
                report.AziendaR3 = ProprietarioCAP + " " + ProprietarioCitta + "(" + ProprietarioProvincia + ")"
                report.AziendaR4 = ""
                report.DestinatarioR1 = ""
                report.DestinatarioR2 = ""
                report.DestinatarioR3 = ""
                report.DestinatarioR4 = ""
                report.IntestatarioR1 = ""
                report.IntestatarioR2 = ""
                report.IntestatarioR3 = ""
                report.IntestatarioR4 = ""
                report.PartitaIva = ""
                report.CodiceFiscale = ""

                ' With no selection the supplier blocks stay empty, and the order code and number
                ' stay empty strings. The totals are still copied below.
                If (_rowOrdini <> -1) Then

                    codiceOrdine = _ds.Tables("ORDINI_DA_SALDARE").Rows(Me._rowOrdini).Item("CODORDINE").ToString()
                    numeroOrdine = _ds.Tables("ORDINI_DA_SALDARE").Rows(Me._rowOrdini).Item("NUMEROORDINE").ToString()

                    If IsNothing(_conn) Then _conn = New SqlConnection()
                    ' The connection string is reassigned on every read before `Open`. This works
                    ' only if `CheckConnection` left the connection closed after the previous
                    ' read.
                    _conn.ConnectionString = getStringConnection()
                    _conn.Open()

                    cm = _conn.CreateCommand()

                    With cm
                        .CommandText = "SP_SELECT_FORNITORI_BYCODORDINE"
                        .CommandType = CommandType.StoredProcedure
                        ' The order code is sent as a fixed-length NChar of 16 characters.
                        AddParameter(cm, "@CODORDINE", ParameterDirection.Input, codiceOrdine, SqlDbType.NChar, 16)

                        crs = .ExecuteReader()
                        With crs
                            ' If the procedure returns several rows, the last one overwrites the
                            ' earlier ones. If it returns none, the pre-cleared empty fields
                            ' remain.
                            While .Read()
                                report.DestinatarioR1 = crs("DENOMINAZIONE").ToString
                                report.DestinatarioR2 = crs("INDIRIZZO").ToString
                                report.DestinatarioR3 = CStr(crs("CAP") & " " & crs("COMUNE") & " (" & crs("PROVINCIA") & ")")
                                report.DestinatarioR4 = crs("MAIL").ToString
                                report.PartitaIva = crs("PIVA").ToString
                                report.CodiceFiscale = crs("CFISC").ToString

                                ' The holder block repeats the recipient block, so both show the
                                ' same supplier.
                                report.IntestatarioR1 = crs("DENOMINAZIONE").ToString
                                report.IntestatarioR2 = crs("INDIRIZZO").ToString
                                report.IntestatarioR3 = CStr(crs("CAP") & " " & crs("COMUNE") & " (" & crs("PROVINCIA") & ")")
                                report.IntestatarioR4 = crs("MAIL").ToString
                            End While
                            .Close()
                        End With
                    End With


                    ' The connection is handed to `CheckConnection` after the reader is closed; on
                    ' the normal path it is not touched again.
                    CheckConnection(_conn)

                End If

                report.CodiceOrdine = codiceOrdine
                report.CodiceAzienda = Azienda.ToUpper
                report.CodiceCliente = ""
                report.Agente = ""
                report.TipoDocumento = "ORDINE"
                report.NumeroDocumento = numeroOrdine
                report.DataDocumento = Date.Now().ToString
                report.DescrizionePagamento = _txtTipoPagamentoOrdine.Text
                report.BancaAppoggio = ""
                report.Deposito = ""
                report.TotaleMerce = _txtTotaleImponibile.Text
                report.ScontoSuTotale = ""
                report.ScontoSuCliente = ""
                report.TotaleNettoMerce = _txtTotaleImponibile.Text
                report.Trasporto = ""
                report.Imballo = ""
                report.SpeseBancarie = ""
                report.NumeroSpedizione = ""
                report.DescrizioneIvaR1 = "IVA ESENTE"
                report.DescrizioneIvaR2 = "IVA 4%"
                report.DescrizioneIvaR3 = "IVA 10%"
                ' The same `_IVAVENTI` flag drives both the fourth band's description and its rate
                ' (21 or 22). The taxable and tax amounts still come from the same two text boxes
                ' either way.
                report.DescrizioneIvaR4 = CStr(IIf(_IVAVENTI, "IVA 21%", "IVA 22%"))
                report.DescrizioneIvaR5 = ""
                report.ImponibileIvaR1 = _txtImponibileEsente.Text
                report.ImponibileIvaR2 = _txtImponibileQuattro.Text
                report.ImponibileIvaR3 = _txtImponibileDieci.Text
                report.ImponibileIvaR4 = _txtImponibileVenti.Text
                report.ImponibileIvaR5 = ""
                ' Rates are fixed text with a comma as the decimal separator, as the report
                ' displays them.
                report.AliquotaIvaR1 = "0,00"
                report.AliquotaIvaR2 = "4,00"
                report.AliquotaIvaR3 = "10,00"
                report.AliquotaIvaR4 = CStr(IIf(_IVAVENTI, "21,00", "22,00"))
                report.AliquotaIvaR5 = ""
                report.ImportoIvaR1 = _txtIvaEsente.Text
                report.ImportoIvaR2 = _txtIvaQuattro.Text
                report.ImportoIvaR3 = _txtIvaDieci.Text
                report.ImportoIvaR4 = _txtIvaVenti.Text
                report.ImportoIvaR5 = ""
                report.TotaleImponibile = _txtTotaleImponibile.Text
                report.TotaleIva = _txtTotaleIva.Text
                report.SpeseArticolo15 = ""
                report.SpeseBolli = ""
                report.TotaleDocumento = _txtTotaleLordoOrdine.Text
                report.AbbuonoAnticipo = ""
                report.TotaleDaPagare = _txtTotaleLordoOrdine.Text
                report.ScadenzeEffetti = ""
                report.Vettori = ""
                report.DataRitiroMerce = ""
                report.OraRitiro = ""
                report.Porto = ""
                report.AspettoEsterioreDeiBeni = ""
                report.DataInizioTrasporto = ""
                report.OraInizio = ""
                report.TrasportoACura = ""
                report.CausaleDelTrasporto = ""
                report.NumeroColli = ""
                report.Peso = ""
                ' Marks the bean as a supplier settlement order, in contrast to the generic
                ' "ORDINE" document type set above.
                report.TipoOrdine = TypeOrdine.SaldoFornitore


            Catch ex As Exception
                ' Only an open connection is passed to `CheckConnection` here. The traced error is
                ' then shown to the user.
                If Not IsNothing(_conn) AndAlso _conn.State = ConnectionState.Open Then CheckConnection(_conn)
                MSG_ERR(TraceErr(ex, _VG_errRoot))
            End Try
            Return report
        End Get
    End Property

    ''' <summary>
    ''' The click is re-raised with `Me` as sender, so subscribers receive this control rather than
    ''' the button. A handler that throws is reported here instead of propagating.
    ''' </summary>
    Private Sub onClickBnStampaHandles(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnStampaReport.Click
        Try
            RaiseEvent onClickBnStampa(Me, e)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

    Private Sub onClickBnU88DataFaxHandles(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnU88DataFax.Click
        Try
            RaiseEvent onClickBnU88DataFax(Me, e)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot))
        End Try
    End Sub


    ''' <summary>
    ''' Same relay pattern, used for the separate report button.
    ''' </summary>
    Private Sub _bnStampaReportTabacchi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnStampaReportTabacchi.Click
        Try
            RaiseEvent onClickBnReportTabacchi(Me, e)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot))
        End Try
    End Sub
End Class
