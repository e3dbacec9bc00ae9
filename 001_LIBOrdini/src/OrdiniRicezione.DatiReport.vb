' Feeds the order-receipt control: it loads the ORDINI_SPEDITI table into the header grid, enables
' or disables the unit combo depending on whether the selected order's supplier is internal, and
' builds the print data for that order. It also turns clicks on the print, fax, tobacco-report and
' simplified-control buttons into events that this control raises. Every routine reads the
' selected order through _rowOrdini, a row index into _ds.Tables("ORDINI_SPEDITI"), where -1 means
' no order is selected. The report property also uses the shared _conn connection and the totals
' shown in the form's text boxes, so those boxes must be filled before the property is read.
Imports System.Data.SqlClient
Imports ElriTor
Imports System.ComponentModel


Partial Public Class OrdiniRicezione
    Inherits System.Windows.Forms.UserControl

#Region "DeclVariables"
#End Region

#Region "Controlli"
#End Region

    Public Sub CallPopolaGridIntestazioneOrdini()
        Try
            ' Passes the shared dataset and the _TablesAlreadyAdded state, so the grid is filled
            ' from _ds and not from a separate query here; any exception goes to TraceErr instead
            ' of reaching the caller.
            PopolaGridFromDataTable("ORDINI_SPEDITI", _gridIntestazioni, _ds, _TablesAlreadyAdded)
        Catch ex As Exception
            Call TraceErr(ex, _VG_errRoot, , , _VG_errMode)
        End Try
    End Sub

    ''' <summary>
    ''' Controlla se l'ordine attuale arriva dal fornitore interno
    ''' e aggiorna di conseguenza lo stato della combo delle unità
    ''' </summary>
    Private Sub CheckIsFornitoreInterno(ByRef errCode As Int16)
        Try
            ' With no selected order (-1), both _isFornitoreInterno and the combo state stay as
            ' they were, and errCode is not touched.
            If Not _rowOrdini = -1 Then
                ' The Object cell is converted implicitly to String; a failed conversion lands in
                ' the Catch, which sets errCode to -1.
                Dim codOrdine As String = _ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini).Item("CODORDINE")
                ' The flag must be set before the next call, because ChangeIsFornitoreInterno
                ' reads only _isFornitoreInterno and never the order itself.
                _isFornitoreInterno = CheckIsFornitoreInternoByCodOrdine(codOrdine, errCode)
                ' errCode is passed on so a failure in either step leaves it at -1; on success
                ' this call does not reset the value set by the lookup.
                ChangeIsFornitoreInterno(errCode)
            End If
        Catch ex As Exception
            Call TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try
    End Sub

    Private Sub ChangeIsFornitoreInterno(ByRef errCode As Int16)
        Try
            ' The combo is locked for internal-supplier orders and editable otherwise.
            If _isFornitoreInterno Then
                _cmbUnita.Enabled = False
                ' The background is set to white only when the combo is disabled; re-enabling it
                ' does not restore any earlier colour.
                _cmbUnita.BackColor = Color.White
            Else
                _cmbUnita.Enabled = True
            End If
        Catch ex As Exception
            Call TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try
    End Sub

#Region "Dati Report Ordine"

    ''' <summary>
    ''' Restituisce tutti i dati necessari per la compilazione del modulo importato 
    ''' ad esclusione dei codici a barre che vengono generati 
    ''' dalla funzione che effettua la stampa
    ''' </summary>
    Public ReadOnly Property DatiOrdineRicezione() As Values.DatiReportDocumentoGenerico
        Get
            ' A fresh object is built on every read of the property, so callers get a snapshot of
            ' the current selection and text boxes.
            Dim myDatiReportDocumentoGenerico As New Values.DatiReportDocumentoGenerico
            Try
                ' Before initialisation the property returns the new object with none of the
                ' fields below assigned.
                If Not _VG_inizializzazioneAvvenuta Then Exit Try
                Dim codOrdine As String = ""
                Dim numOrdine As String = ""
                Dim sql_cmd As SqlCommand = Nothing
                myDatiReportDocumentoGenerico.AziendaR1 = AppParameters.Proprietario
                myDatiReportDocumentoGenerico.AziendaR2 = AppParameters.ProprietarioIndirizzo
                ' For example, CAP 20100, city Milano and province MI give "20100 Milano(MI)",
                ' with no space before the parenthesis, unlike the recipient lines below.
                myDatiReportDocumentoGenerico.AziendaR3 = AppParameters.ProprietarioCAP & " " & AppParameters.ProprietarioCitta & "(" & _
                    AppParameters.ProprietarioProvincia & ")"
                myDatiReportDocumentoGenerico.AziendaR4 = ""
                myDatiReportDocumentoGenerico.DestinatarioR1 = ""
                myDatiReportDocumentoGenerico.DestinatarioR2 = ""
                myDatiReportDocumentoGenerico.DestinatarioR3 = ""
                myDatiReportDocumentoGenerico.DestinatarioR4 = ""
                myDatiReportDocumentoGenerico.PartitaIva = ""
                myDatiReportDocumentoGenerico.CodiceFiscale = ""
                myDatiReportDocumentoGenerico.IntestatarioR1 = ""
                myDatiReportDocumentoGenerico.IntestatarioR2 = ""
                myDatiReportDocumentoGenerico.IntestatarioR3 = ""
                myDatiReportDocumentoGenerico.IntestatarioR4 = ""
                ' With no selected order, all recipient and holder lines, VAT number and tax code
                ' stay empty, and CodiceOrdine and NumeroDocumento become "".
                If Not _rowOrdini = -1 Then
                    codOrdine = _ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini).Item("CODORDINE").ToString
                    numOrdine = _ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini).Item("NUMEROORDINE").ToString
                    ' The connection object is kept in the _conn field and created only once; its
                    ' connection string is reassigned on every read.
                    If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
                    _conn.ConnectionString = getStringConnection(Values.Applicativo.Web)
                    ' Opening an ADO.NET connection that is already open throws, so _conn has to
                    ' be closed between reads of this property.
                    _conn.Open()
                    sql_cmd = _conn.CreateCommand
                    With sql_cmd
                        .CommandText = "SP_SELECT_FORNITORI_BYCODORDINE"
                        .CommandType = CommandType.StoredProcedure
                        ' The order code is sent as a 16-character NChar input parameter.
                        AddParameter(sql_cmd, "@CODORDINE", ParameterDirection.Input, codOrdine, SqlDbType.NChar, 16)
                        Dim dr As SqlDataReader = .ExecuteReader
                        With dr
                            ' Each row overwrites the same fields, so the last row returned wins;
                            ' with no rows, the empty values set above remain.
                            Do While .Read
                                myDatiReportDocumentoGenerico.DestinatarioR1 = dr.Item("DENOMINAZIONE").ToString
                                myDatiReportDocumentoGenerico.DestinatarioR2 = dr.Item("INDIRIZZO").ToString
                                ' The holder block on the following lines repeats the supplier
                                ' data, so recipient and holder print the same.
                                myDatiReportDocumentoGenerico.DestinatarioR3 = dr.Item("CAP") & " " & dr.Item("COMUNE") & " (" & dr.Item("PROVINCIA") & ")"
                                myDatiReportDocumentoGenerico.DestinatarioR4 = dr.Item("MAIL").ToString
                                myDatiReportDocumentoGenerico.PartitaIva = dr.Item("PIVA").ToString
                                myDatiReportDocumentoGenerico.CodiceFiscale = dr.Item("CFISC").ToString
                                myDatiReportDocumentoGenerico.IntestatarioR1 = dr.Item("DENOMINAZIONE").ToString
                                myDatiReportDocumentoGenerico.IntestatarioR2 = dr.Item("INDIRIZZO").ToString
                                myDatiReportDocumentoGenerico.IntestatarioR3 = dr.Item("CAP") & " " & dr.Item("COMUNE") & " (" & dr.Item("PROVINCIA") & ")"
                                myDatiReportDocumentoGenerico.IntestatarioR4 = dr.Item("MAIL").ToString
                            Loop
                            .Close()
                        End With
                    End With
                    ' The open connection is passed to CheckConnection after the reader has been
                    ' closed.
                    CheckConnection(_conn)
                End If
                myDatiReportDocumentoGenerico.CodiceOrdine = codOrdine
                myDatiReportDocumentoGenerico.CodiceAzienda = AppParameters.Azienda.ToUpper
                myDatiReportDocumentoGenerico.CodiceCliente = ""
                myDatiReportDocumentoGenerico.Agente = ""
                myDatiReportDocumentoGenerico.TipoDocumento = "ORDINE"
                myDatiReportDocumentoGenerico.NumeroDocumento = numOrdine
                ' The document date is the time of this read, formatted with the current culture,
                ' not a date stored with the order.
                myDatiReportDocumentoGenerico.DataDocumento = DateTime.Now.ToString
                myDatiReportDocumentoGenerico.DescrizionePagamento = _txtTipoPagamentoOrdine.Text
                myDatiReportDocumentoGenerico.BancaAppoggio = ""
                myDatiReportDocumentoGenerico.Deposito = ""
                ' Goods total and net goods total both take the taxable total, because no
                ' discounts are filled in.
                myDatiReportDocumentoGenerico.TotaleMerce = _txtTotaleImponibile.Text
                myDatiReportDocumentoGenerico.ScontoSuTotale = ""
                myDatiReportDocumentoGenerico.ScontoSuCliente = ""
                myDatiReportDocumentoGenerico.TotaleNettoMerce = _txtTotaleImponibile.Text
                myDatiReportDocumentoGenerico.Trasporto = ""
                myDatiReportDocumentoGenerico.Imballo = ""
                myDatiReportDocumentoGenerico.SpeseBancarie = ""
                myDatiReportDocumentoGenerico.NumeroSpedizione = ""
                myDatiReportDocumentoGenerico.DescrizioneIvaR1 = "IVA ESENTE"
                myDatiReportDocumentoGenerico.DescrizioneIvaR2 = "IVA 4%"
                myDatiReportDocumentoGenerico.DescrizioneIvaR3 = "IVA 10%"
                ' The same _IVAVENTI flag picks both this label and AliquotaIvaR4, e.g. True gives
                ' "IVA 21%" and "21,00", so the two stay in step. The amounts still come from the
                ' _txt...Venti boxes.
                myDatiReportDocumentoGenerico.DescrizioneIvaR4 = IIf(_IVAVENTI = True, "IVA 21%", "IVA 22%")
                myDatiReportDocumentoGenerico.DescrizioneIvaR5 = ""
                myDatiReportDocumentoGenerico.ImponibileIvaR1 = _txtImponibileEsente.Text
                myDatiReportDocumentoGenerico.ImponibileIvaR2 = _txtImponibileQuattro.Text
                myDatiReportDocumentoGenerico.ImponibileIvaR3 = _txtImponibileDieci.Text
                myDatiReportDocumentoGenerico.ImponibileIvaR4 = _txtImponibileVenti.Text
                myDatiReportDocumentoGenerico.ImponibileIvaR5 = ""
                ' Rates are fixed strings with a comma decimal separator and do not depend on the
                ' current culture.
                myDatiReportDocumentoGenerico.AliquotaIvaR1 = "0,00"
                myDatiReportDocumentoGenerico.AliquotaIvaR2 = "4,00"
                myDatiReportDocumentoGenerico.AliquotaIvaR3 = "10,00"
                myDatiReportDocumentoGenerico.AliquotaIvaR4 = IIf(_IVAVENTI = True, "21,00", "22,00")
                myDatiReportDocumentoGenerico.AliquotaIvaR5 = ""
                myDatiReportDocumentoGenerico.ImportoIvaR1 = _txtIvaEsente.Text
                myDatiReportDocumentoGenerico.ImportoIvaR2 = _txtIvaQuattro.Text
                myDatiReportDocumentoGenerico.ImportoIvaR3 = _txtIvaDieci.Text
                myDatiReportDocumentoGenerico.ImportoIvaR4 = _txtIvaVenti.Text
                myDatiReportDocumentoGenerico.ImportoIvaR5 = ""
                myDatiReportDocumentoGenerico.TotaleImponibile = _txtTotaleImponibile.Text
                myDatiReportDocumentoGenerico.TotaleIva = _txtTotaleIva.Text
                myDatiReportDocumentoGenerico.SpeseArticolo15 = ""
                myDatiReportDocumentoGenerico.SpeseBolli = ""
                ' Document total and amount due are both the gross order total, since no advances
                ' or stamp costs are added.
                myDatiReportDocumentoGenerico.TotaleDocumento = _txtTotaleLordoOrdine.Text
                myDatiReportDocumentoGenerico.AbbuonoAnticipo = ""
                myDatiReportDocumentoGenerico.TotaleDaPagare = _txtTotaleLordoOrdine.Text
                myDatiReportDocumentoGenerico.ScadenzeEffetti = ""
                myDatiReportDocumentoGenerico.Vettori = ""
                myDatiReportDocumentoGenerico.DataRitiroMerce = ""
                myDatiReportDocumentoGenerico.OraRitiro = ""
                myDatiReportDocumentoGenerico.Porto = ""
                myDatiReportDocumentoGenerico.AspettoEsterioreDeiBeni = ""
                myDatiReportDocumentoGenerico.DataInizioTrasporto = ""
                myDatiReportDocumentoGenerico.OraInizio = ""
                myDatiReportDocumentoGenerico.TrasportoACura = ""
                myDatiReportDocumentoGenerico.CausaleDelTrasporto = ""
                myDatiReportDocumentoGenerico.NumeroColli = ""
                myDatiReportDocumentoGenerico.Peso = ""
                myDatiReportDocumentoGenerico.TipoOrdine = Values.TypeOrdine.NONE
            Catch ex As Exception
                ' CheckConnection is called on _conn only if it is still open, for example when
                ' the reader or the query fails after Open.
                If Not IsNothing(_conn) AndAlso _conn.State = ConnectionState.Open Then CheckConnection(_conn)
                Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            End Try
            ' The object is returned even after an error, with whatever fields were assigned
            ' before the exception.
            Return myDatiReportDocumentoGenerico
        End Get
    End Property
#End Region

#Region "Gestione Report"
    ''' <summary>
    ''' Evento scaturito al click di uno dei pulsanti di stampa
    ''' </summary>
    Public Delegate Sub onClickBnStampaEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Sub onClickBnStampaHandles(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles _bnStampaReport.Click
        Try
            ' The click is re-raised with Me as sender, so subscribers see this control rather
            ' than the button; the original EventArgs are passed through.
            RaiseEvent onClickBnStampa(Me, e)
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "Gestione Fax"
    Public Delegate Sub onClickBnU88DataFaxEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Forwards the fax button click with the same pattern as the print button: Me as sender,
    ''' original EventArgs, and errors shown through MSG_ERR.
    ''' </summary>
    Private Sub onClickBnU88DataFaxHandles(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles _bnU88DataFax.Click
        Try
            RaiseEvent onClickBnU88DataFax(Me, e)
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Evento scaturito al click del pulsante di stampa del report tabacchi
    ''' </summary>
    Public Delegate Sub onClickBnReportTabacchiEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Forwards the tobacco-report button click as onClickBnReportTabacchi, with Me as sender.
    ''' </summary>
    Private Sub _bnStampaReportTabacchi_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles _bnStampaReportTabacchi.Click
        Try
            RaiseEvent onClickBnReportTabacchi(Me, e)
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "Easy Control"
    ''' <summary>
    ''' Handlers get only the trimmed order code, not a sender or EventArgs.
    ''' </summary>
    Public Delegate Sub openFormEasyControlEventHandler(ByVal codOrdine As String)
    Private Sub _bn_controllo_semplificato_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles _bn_controllo_semplificato.Click
        Try
            ' There is no -1 check here, unlike the other routines. With no selection the row
            ' lookup throws, the Catch shows the error through MSG_ERR, and openFormEasyControl is
            ' not raised.
            Dim codOrdine As String = _ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini).Item("CODORDINE").ToString.Trim
            RaiseEvent openFormEasyControl(codOrdine)
        Catch ex As Exception
            Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region

End Class
