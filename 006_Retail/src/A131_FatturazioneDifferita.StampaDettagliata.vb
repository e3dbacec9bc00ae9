' Prints the documents for a deferred invoice and keeps the data behind automatic invoicing. The
' detailed invoice path fills a table of named report parameters. It takes them from the owner
' settings, the selected customer, the new invoice and the running totals held in form fields. It
' then runs a preparation stored procedure and a parameterless read procedure into a DataSet, and
' hands both to a viewer that also saves a PDF. The total helpers share an error code passed by
' reference and add the bank charges to the top VAT band. The remaining members print sale
' attestations, adjust a date to its month, and list or update customers for automatic invoicing
' through stored procedures.
Imports ElriTor

Partial Public Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the detailed deferred invoice. When controlloIVA2021 is 1, the fourth VAT row gets
    ''' the 21% label, rate and tax. Any other value gives 22%. Any exception, including the one
    ''' rethrown by the preparation step, ends in an error message, and the viewer is not shown.
    ''' </summary>
    Private Sub StampaReportFatturaDifferitaDettagliata(ByVal controlloIVA2021 As Integer)
        Try
            Dim frmViewer As NuovaReportViewer
            ' The bound 68 gives 69 slots, indices 0 to 68, and each is filled once below. A new
            ' report field needs a larger bound and its own slot. A slot left unfilled keeps the
            ' default values of the element type.
            Dim fd(68) As Values.ParametroReport
            ' Passed by reference to the total helpers. Each one sets it to -1 when its parse
            ' fails and then returns zero as its value, so the print goes on with that zero.
            Dim errCode As Short = 0

            fd(0).NomeCampo = "AziendaR1"
            fd(0).Valore = AppParameters.Proprietario.ToString()
            fd(1).NomeCampo = "AziendaR2"
            fd(1).Valore = AppParameters.ProprietarioIndirizzo
            fd(2).NomeCampo = "AziendaR3"
            fd(2).Valore = AppParameters.ProprietarioCAP & " " & AppParameters.ProprietarioCitta & "(" & AppParameters.ProprietarioProvincia & ")"
            Dim _elencoIdent1 As String = ""
            ' The identifier line holds the labelled VAT number, then the labelled tax code, each
            ' followed by a space. If both are empty, the field is empty. The first step assigns
            ' and the second appends, so they must stay in this order.
            If AppParameters.ProprietarioPIVA <> "" Then _elencoIdent1 = _DG("00270518") + AppParameters.ProprietarioPIVA & " "
            If AppParameters.ProprietarioCFIS <> "" Then _elencoIdent1 += _DG("00270519") + AppParameters.ProprietarioCFIS & " "
            fd(3).NomeCampo = "AziendaR4"
            fd(3).Valore = _elencoIdent1
            ' The recipient rows and the holder rows get the same four customer fields. The VAT
            ' number and tax code go to separate fields further down.
            fd(4).NomeCampo = "DestinatarioR1"
            fd(4).Valore = _Cliente.denominazione
            fd(5).NomeCampo = "DestinatarioR2"
            fd(5).Valore = _Cliente.via
            fd(6).NomeCampo = "DestinatarioR3"
            fd(6).Valore = _Cliente.nomecomune
            fd(7).NomeCampo = "DestinatarioR4"
            fd(7).Valore = _Cliente.nomebreve
            fd(8).NomeCampo = "IntestatarioR1"
            fd(8).Valore = _Cliente.denominazione
            fd(9).NomeCampo = "IntestatarioR2"
            fd(9).Valore = _Cliente.via
            fd(10).NomeCampo = "IntestatarioR3"
            fd(10).Valore = _Cliente.nomecomune
            fd(11).NomeCampo = "IntestatarioR4"
            fd(11).Valore = _Cliente.nomebreve
            fd(12).NomeCampo = "CodiceCliente"
            fd(12).Valore = _Cliente.codice
            fd(13).NomeCampo = "PartitaIva"
            fd(13).Valore = _Cliente.piva
            fd(14).NomeCampo = "CodiceFiscale"
            fd(14).Valore = _Cliente.codfisc
            fd(15).NomeCampo = "Agente"
            fd(15).Valore = _VG_UTENTE_nome
            fd(16).NomeCampo = "TipoDocumento"
            fd(16).Valore = "FATTURA DIFFERITA DETTAGLIATA"
            fd(17).NomeCampo = "NumeroDocumento"
            fd(17).Valore = _newFatt.Numero
            fd(18).NomeCampo = "DataDocumento"
            fd(18).Valore = _newFatt.Data
            fd(19).NomeCampo = "DescrizionePagamento"
            fd(19).Valore = ""
            fd(20).NomeCampo = "BancaAppoggio"
            fd(20).Valore = ""
            fd(21).NomeCampo = "Deposito"
            fd(21).Valore = ""
            fd(22).NomeCampo = "TotaleMerce"
            fd(22).Valore = _totaleMerce
            fd(23).NomeCampo = "ScontoSuTotale"
            fd(23).Valore = ""
            fd(24).NomeCampo = "ScontoSuCliente"
            ' Four decimals when price precision is on, two otherwise. The same switch picks the
            ' report file and the decimals sent to the preparation procedure, so the three stay in
            ' step.
            Dim formatoPrezzo As String = IIf(_VG_PRECISIONEPREZZI_Attivo, "0.0000", "0.00")
            fd(24).Valore = Format(_totaleVariazioneSuFattura, formatoPrezzo)
            fd(25).NomeCampo = "TotaleNettoMerce"
            fd(25).Valore = Format(GetNettoMerce(errCode), formatoPrezzo)
            fd(26).NomeCampo = "Trasporto"
            fd(26).Valore = ""
            fd(27).NomeCampo = "Imballo"
            fd(27).Valore = ""
            fd(28).NomeCampo = "SpeseBancarie"
            fd(28).Valore = ""
            fd(29).NomeCampo = "NumeroSpedizione"
            fd(29).Valore = ""

            ' Five VAT rows: fixed rows for 0, 4 and 10 percent, the top band chosen by
            ' controlloIVA2021, and an empty fifth row. Labels and rate texts are literal strings
            ' with comma decimals.
            fd(30).NomeCampo = "DescrizioneIvaR1"
            fd(30).Valore = "IVA 0%"
            fd(31).NomeCampo = "DescrizioneIvaR2"
            fd(31).Valore = "IVA 4%"
            fd(32).NomeCampo = "DescrizioneIvaR3"
            fd(32).Valore = "IVA 10%"
            fd(33).NomeCampo = "DescrizioneIvaR4"
            fd(33).Valore = IIf(controlloIVA2021 = 1, "IVA 21%", "IVA 22%")
            fd(34).NomeCampo = "DescrizioneIvaR5"
            fd(34).Valore = ""
            fd(35).NomeCampo = "ImponibileIvaR1"
            fd(35).Valore = _structTotali.ImpEsente
            fd(36).NomeCampo = "ImponibileIvaR2"
            fd(36).Valore = _structTotali.ImpQuattro
            fd(37).NomeCampo = "ImponibileIvaR3"
            fd(37).Valore = _structTotali.ImpDieci
            fd(38).NomeCampo = "ImponibileIvaR4"
            ' The top band taxable amount includes the bank charges, which matches the tax added
            ' to the same band by GetTotIvaVenti.
            fd(38).Valore = GetTotImpVenti(errCode)
            fd(39).NomeCampo = "ImponibileIvaR5"
            fd(39).Valore = ""

            fd(40).NomeCampo = "AliquotaIvaR1"
            fd(40).Valore = "0,00"
            fd(41).NomeCampo = "AliquotaIvaR2"
            fd(41).Valore = "4,00"
            fd(42).NomeCampo = "AliquotaIvaR3"
            fd(42).Valore = "10,00"
            fd(43).NomeCampo = "AliquotaIvaR4"
            fd(43).Valore = IIf(controlloIVA2021 = 1, "21,00", "22,00")
            fd(44).NomeCampo = "AliquotaIvaR5"
            fd(44).Valore = ""
            fd(45).NomeCampo = "ImportoIvaR1"
            fd(45).Valore = _structTotali.IvaEsente
            fd(46).NomeCampo = "ImportoIvaR2"
            fd(46).Valore = _structTotali.IvaQuattro
            fd(47).NomeCampo = "ImportoIvaR3"
            fd(47).Valore = _structTotali.IvaDieci
            fd(48).NomeCampo = "ImportoIvaR4"
            fd(48).Valore = GetTotIvaVenti(errCode, controlloIVA2021)
            fd(49).NomeCampo = "ImportoIvaR5"
            fd(49).Valore = ""

            fd(50).NomeCampo = "TotaleImponibile"
            ' These totals come from other helpers that take the same errCode by reference.
            fd(50).Valore = GetNettoConSpeseBancarie(errCode)
            fd(51).NomeCampo = "TotaleIva"
            fd(51).Valore = GetTotaleIva(errCode)
            fd(52).NomeCampo = "SpeseArticolo15"
            fd(52).Valore = ""
            fd(53).NomeCampo = "SpeseBolli"
            fd(53).Valore = ""
            fd(54).NomeCampo = "TotaleDocumento"
            fd(54).Valore = GetTotaleDocumento(errCode)
            fd(55).NomeCampo = "AbbuonoAnticipo"
            ' The advance allowance is printed through ToString with no price format, unlike the
            ' discount and net goods fields.
            fd(55).Valore = _abbuonoAnticipo.ToString
            fd(56).NomeCampo = "TotaleDaPagare"
            fd(56).Valore = GetTotDaPagare(errCode)
            fd(57).NomeCampo = "ScadenzeEffetti"
            fd(57).Valore = ""
            fd(58).NomeCampo = "Vettori"
            fd(58).Valore = ""
            fd(59).NomeCampo = "DataRitiroMerce"
            fd(59).Valore = ""
            fd(60).NomeCampo = "OraRitiro"
            fd(60).Valore = ""
            fd(61).NomeCampo = "Porto"
            fd(61).Valore = ""
            fd(62).NomeCampo = "AspettoEsterioreDeiBeni"
            fd(62).Valore = ""
            fd(63).NomeCampo = "DataInizioTrasporto"
            fd(63).Valore = ""
            fd(64).NomeCampo = "OraInizio"
            fd(64).Valore = ""
            fd(65).NomeCampo = "TrasportoACura"
            fd(65).Valore = ""
            fd(66).NomeCampo = "CausaleDelTrasporto"
            fd(66).Valore = ""
            fd(67).NomeCampo = "NumeroColli"
            fd(67).Valore = ""
            fd(68).NomeCampo = "Peso"
            fd(68).Valore = ""

            ' The DataSet gets exactly one table, named RPT_FATTURADETTAGLIATA by
            ' GetDatiForFatturaDettagliata.
            Dim dataset As New DataSet("SETDATI")

            ' The period comes from the two date pickers and the customer from the selected
            ' customer code.
            ExecSpPreGetFatturaDettagliata(AppParameters.Azienda, _dtpDalladata.Value, _dtpAlladata.Value, _Cliente.codice)
            ' SP_READ_FATTURA_DIFFERITA gets no parameters, so it must run after the preparation
            ' procedure. Only that call receives company, period, customer and decimals. A failure
            ' in the preparation step is rethrown, so the read does not run.
            dataset.Tables.Add(GetDatiForFatturaDettagliata(AppParameters.Azienda, _dtpDalladata.Value, _dtpAlladata.Value, _Cliente.codice))

            frmViewer = New NuovaReportViewer()
            Dim reportFatturaDifferitaDettagliata As String = ""
            ' Both branches read the same folder from Impostazioni.xml. Four-decimal printing uses
            ' the file whose name ends in 0000.
            If _VG_PRECISIONEPREZZI_Attivo Then
                reportFatturaDifferitaDettagliata = AppParameters.Path + GestioneXml.GetValoreXML("..\..\Configs\Impostazioni.xml", "//pathReports/fatturedifferitedettagliate/@path") + "\" + "FATTURE_DIFFERITE_DETTAGLIATE0000.rpt"
            Else
                reportFatturaDifferitaDettagliata = AppParameters.Path + GestioneXml.GetValoreXML("..\..\Configs\Impostazioni.xml", "//pathReports/fatturedifferitedettagliate/@path") + "\" + "FATTURE_DIFFERITE_DETTAGLIATE.rpt"

            End If
            ' The PDF name is the invoice number, an underscore, then day and month padded to two
            ' digits, then the year. For example, day 5 and month 9 give 0509 right after the
            ' underscore, followed by the full year. The path is kept in a form field, which the
            ' attestation methods also set.
            _reportPathSave = AppParameters.Path & "\Reports\Effettivi\FATTURE_DIFFERITE_DETTAGLIATE\" & _newFatt.Numero & "_" & Format(_newFatt.Data.Day, "00") & Format(_newFatt.Data.Month, "00") & _newFatt.Data.Year.ToString() + ".pdf"
            ' The report file, parameters, data and save path are all handed over before the modal
            ' display, which blocks until the viewer closes.
            frmViewer.VisualizzaReport(reportFatturaDifferitaDettagliata, fd, dataset, _reportPathSave)

            frmViewer.ShowDialog(Me)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), 1)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the preparation procedure and reads no result. It opens its own connection, and a
    ''' CommandTimeout of 0 lets the call wait with no time limit.
    ''' </summary>
    Private Sub ExecSpPreGetFatturaDettagliata(ByVal codazienda As String, ByVal dataInizioRicerca As Date, ByVal dataFineRicerca As Date, ByVal codcliente As String)
        Dim dbConn As New SqlClient.SqlConnection
        Dim sqlDbCmd As SqlClient.SqlCommand = Nothing
        Try
            If IsNothing(dbConn) Then
                dbConn = New SqlClient.SqlConnection
            End If
            dbConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            dbConn.Open()
            sqlDbCmd = dbConn.CreateCommand
            With sqlDbCmd
                .CommandTimeout = 0
                .CommandText = "SP_PRE_GET_STAMPA_FATTURA_DIFFERITA_DETTAGLIATA"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(sqlDbCmd, "@codazienda", ParameterDirection.Input, codazienda, SqlDbType.NChar, 3)
                ' The SmallDateTime parameters are stored to the minute, so seconds in the picker
                ' values are not kept exactly.
                OLD_FUNCTION.AddParameter(sqlDbCmd, "@dataInizioRicerca", ParameterDirection.Input, dataInizioRicerca, SqlDbType.SmallDateTime, 0)
                OLD_FUNCTION.AddParameter(sqlDbCmd, "@dataFineRicerca", ParameterDirection.Input, dataFineRicerca, SqlDbType.SmallDateTime, 0)
                OLD_FUNCTION.AddParameter(sqlDbCmd, "@codcliente", ParameterDirection.Input, codcliente, SqlDbType.NChar, 16)
                Dim dp As Integer
                ' 4 or 2 decimals, from the same precision switch that chose formatoPrezzo and the
                ' report file.
                dp = IIf(_VG_PRECISIONEPREZZI_Attivo, 4, 2)
                OLD_FUNCTION.AddParameter(sqlDbCmd, "@decimali", ParameterDirection.Input, dp, SqlDbType.TinyInt, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ' Logs the error and then rethrows it, so the caller's handler shows the message.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw
        Finally
            ' Runs on success and on failure, so the connection is released even when the
            ' procedure throws.
            If dbConn.State <> ConnectionState.Closed Then dbConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the rows left by the preparation step, through a read procedure that takes no
    ''' parameters. On error it shows a message instead of throwing. It then returns the table as it
    ''' stands, empty if nothing was loaded, and the report still opens.
    ''' </summary>
    Private Function GetDatiForFatturaDettagliata(ByVal codazienda As String, ByVal dataInizioRicerca As Date, ByVal dataFineRicerca As Date, ByVal codcliente As String) As DataTable
        Dim dbConn As New SqlClient.SqlConnection
        Dim sqlDbCmd As SqlClient.SqlCommand = Nothing
        Dim dt As New DataTable("RPT_FATTURADETTAGLIATA")
        Dim da As SqlClient.SqlDataAdapter = Nothing
        Try
            If IsNothing(dbConn) Then
                dbConn = New SqlClient.SqlConnection
            End If
            dbConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            dbConn.Open()
            sqlDbCmd = dbConn.CreateCommand
            With sqlDbCmd
                .CommandTimeout = 0
                .CommandText = "SP_READ_FATTURA_DIFFERITA"
                .CommandType = CommandType.StoredProcedure
            End With
            da = New SqlClient.SqlDataAdapter(sqlDbCmd)
            da.Fill(dt)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), 1)
        Finally
            If dbConn.State <> ConnectionState.Closed Then dbConn.Close()
        End Try
        Return dt
    End Function

    Private Function GetTotIvaVenti(ByRef errCode As Short, ByVal controlloIVA2021 As Integer) As String
        Dim _ivaventi As Decimal = 0.0
        Try
            ' Adds the VAT on the bank charges, at the rate printed for the top band (21% when
            ' controlloIVA2021 is 1, otherwise 22%), to the stored VAT of that band. Bank charges
            ' of 10 add 2,2 at 22%. A string that fails to parse yields "0" and sets errCode to -1.
            ' Success never resets errCode, so one failure stays visible to later calls.
            _ivaventi = Decimal.Parse(_structTotali.IvaVenti) + (_speseBancarie * IIf(controlloIVA2021 = 1, 0.21D, 0.22D))
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
        ' Returned as unformatted text. The report receives the number of decimals that the
        ' decimal value carries.
        Return _ivaventi.ToString
    End Function

    ''' <summary>
    ''' The top band taxable amount is the stored band amount parsed from text plus the bank
    ''' charges. For example, 100 and 10 give "110". A text that fails to parse returns "0" and sets
    ''' errCode to -1.
    ''' </summary>
    Private Function GetTotImpVenti(ByRef errCode As Short) As String
        Dim _totimpventi As Decimal = 0.0
        Try
            _totimpventi = Decimal.Parse(_structTotali.ImpVenti) + _speseBancarie
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
        Return _totimpventi.ToString
    End Function

    ' A number, not a text: its callers pass it to Format, which gives back the style itself for a text.
    Private Function GetNettoMerce(ByRef errCode As Short) As Decimal
        Dim _ivaventi As Decimal = 0.0
        Try
            ' Net goods is the goods total parsed from text plus the invoice variation, so a
            ' negative variation works as a discount. For example, 200 and -20 give 180. A parse
            ' failure returns 0 and sets errCode to -1.
            _ivaventi = Decimal.Parse(_totaleMerce) + _totaleVariazioneSuFattura
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
        Return _ivaventi
    End Function

    ''' <summary>
    ''' Prints the detailed sale attestation. The structure d carries the header texts and search
    ''' values. The viewer also receives the company, period, customer and document as separate
    ''' properties. Recipient rows 5 and 6 stay empty here, while the simplified version fills them.
    ''' </summary>
    Private Sub StampaReportAttestatoVenditaDettagliato()
        Try
            Dim errCode As Short = 0
            Dim d As Values.DatiReportATTESTATOVENDITAEMESSO

            _frmViewer = New ReportViewer(Values.Report.AttestatoVenditaDettagliato, Values.Applicativo.Retail)
            d.AziendaR1 = AppParameters.Proprietario
            d.AziendaR2 = AppParameters.ProprietarioIndirizzo
            d.AziendaR3 = AppParameters.ProprietarioCAP & " " & AppParameters.ProprietarioCitta & "(" & AppParameters.ProprietarioProvincia & ")"
            Dim _elencoIdent2 As String = ""
            If AppParameters.ProprietarioPIVA <> "" Then _elencoIdent2 = _DG("00270520") + AppParameters.ProprietarioPIVA & " "
            If AppParameters.ProprietarioCFIS <> "" Then _elencoIdent2 += _DG("00270521") + AppParameters.ProprietarioCFIS & " "
            d.AziendaR4 = _elencoIdent2
            d.DestinatarioR1 = _Cliente.denominazione
            d.DestinatarioR2 = _Cliente.via
            d.DestinatarioR3 = _Cliente.nomecomune
            Dim _elencoIdent As String = ""
            ' Unlike the invoice, the customer's VAT number and tax code share one labelled line,
            ' with each part present only when it is not empty.
            If _Cliente.piva <> "" Then _elencoIdent = _DG("00270522") + _Cliente.piva & " "
            If _Cliente.codfisc <> "" Then _elencoIdent += _DG("00270523") + _Cliente.codfisc & " "
            d.DestinatarioR4 = _elencoIdent
            d.DestinatarioR5 = ""
            d.DestinatarioR6 = ""
            d.codiceAzienda = AppParameters.Azienda
            d.dataInizioRicerca = _dtpDalladata.Value
            d.dataFineRicerca = _dtpAlladata.Value
            d.NumeroDocumento = _newFatt.Numero

            With _frmViewer
                .DatiAttestatoVenditaEmesso = d
                .Azienda = AppParameters.Azienda
                .DataInizioVendita = _dtpDalladata.Value
                .DataFineVendita = _dtpAlladata.Value
                .Cliente = _Cliente.denominazione
                .codCliente = _Cliente.codice
                .NumeroDocumento = _newFatt.Numero
                .DataDocumento = _newFatt.Data
            End With
            ' The save path is asked from the viewer before it is shown and stored with a .pdf
            ' extension in the shared form field.
            _reportPathSave = _frmViewer.GetDiskFileName() + ".pdf"
            _frmViewer.ShowDialog(Me)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), 1)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the detailed attestation, but with the simplified report kind. Recipient rows 5
    ''' and 6 get the customer's province and postal code.
    ''' </summary>
    Private Sub StampaReportAttestatoVenditaSemplificato()
        Try
            Dim errCode As Short = 0
            Dim d As Values.DatiReportATTESTATOVENDITAEMESSO

            _frmViewer = New ReportViewer(Values.Report.AttestatoVenditaSemplificato, Values.Applicativo.Retail)
            d.AziendaR1 = AppParameters.Proprietario
            d.AziendaR2 = AppParameters.ProprietarioIndirizzo
            d.AziendaR3 = AppParameters.ProprietarioCAP & " " & AppParameters.ProprietarioCitta & "(" & AppParameters.ProprietarioProvincia & ")"
            Dim _elencoIdent2 As String = ""
            If AppParameters.ProprietarioPIVA <> "" Then _elencoIdent2 = _DG("00270524") + AppParameters.ProprietarioPIVA & " "
            If AppParameters.ProprietarioCFIS <> "" Then _elencoIdent2 += _DG("00270525") + AppParameters.ProprietarioCFIS & " "
            d.AziendaR4 = _elencoIdent2
            d.DestinatarioR1 = _Cliente.denominazione
            d.DestinatarioR2 = _Cliente.via
            d.DestinatarioR3 = _Cliente.nomecomune
            Dim _elencoIdent As String = ""
            If _Cliente.piva <> "" Then _elencoIdent = _DG("00270526") + _Cliente.piva & " "
            If _Cliente.codfisc <> "" Then _elencoIdent += _DG("00270527") + _Cliente.codfisc & " "
            d.DestinatarioR4 = _elencoIdent
            d.DestinatarioR5 = _Cliente.prov
            d.DestinatarioR6 = _Cliente.cap
            d.codiceAzienda = AppParameters.Azienda
            d.dataInizioRicerca = _dtpDalladata.Value
            d.dataFineRicerca = _dtpAlladata.Value
            d.NumeroDocumento = _newFatt.Numero

            With _frmViewer
                .DatiAttestatoVenditaEmesso = d
                .Azienda = AppParameters.Azienda
                .DataInizioVendita = _dtpDalladata.Value
                .DataFineVendita = _dtpAlladata.Value
                .Cliente = _Cliente.denominazione
                .codCliente = _Cliente.codice
                .NumeroDocumento = _newFatt.Numero
                .DataDocumento = _newFatt.Data
            End With
            _reportPathSave = _frmViewer.GetDiskFileName() + ".pdf"
            _frmViewer.ShowDialog(Me)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), 1)
        End Try
    End Sub

    ''' <summary>
    ''' A date rebuilt in one of the capped branches keeps hour, minute and second but loses
    ''' milliseconds. In every other case the input comes back unchanged.
    ''' </summary>
    Public Function controlloMese(ByVal data As Date) As Date
        Dim data1 As Date = data
        Try
            Dim giorniMese As Integer = Date.DaysInMonth(data.Year, data.Month)
            If giorniMese = 28 Then
                If data.Day > 28 Then
                    Return (New Date(data.Year, data.Month, 28, data.Hour, data.Minute, data.Second))
                End If
            ElseIf giorniMese = 29 Then
                If data.Day > 29 Then
                    Return (New Date(data.Year, data.Month, 29, data.Hour, data.Minute, data.Second))
                End If
            ElseIf giorniMese = 30 Then
                If data.Day > 30 Then
                    Return (New Date(data.Year, data.Month, 30, data.Hour, data.Minute, data.Second))
                End If
            ElseIf giorniMese > 30 Then
                data1 = data
            ElseIf giorniMese < 28 Then
                data1 = data
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return data1
    End Function

    ''' <summary>
    ''' Returns the customers for automatic invoicing from a procedure with no parameters. Errors go
    ''' to the caller instead of being shown here. In every case the connection is handed to
    ''' OLD_FUNCTION.CheckConnection.
    ''' </summary>
    Public Function ListaClientiFatturazioneAutomatica() As DataTable
        Dim listaClienti As New DataTable("TabellaFatturazioneAtuomatica")

        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim dbConn As New SqlClient.SqlConnection

        Try
            dbConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            dbConn.Open()


            cmd = dbConn.CreateCommand

            With cmd
                .CommandText = "SP_FATTURAZIONE_AUTOMATICA_SELECT"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
            End With

            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(listaClienti)

        Catch ex As Exception
            Throw ex
        Finally
            OLD_FUNCTION.CheckConnection(dbConn)
        End Try

        Return listaClienti
    End Function

    Public Function aggiornaClientiFatturazioneAutomatica(ByVal cliente As String, ByVal datafatturazione As Date) As Boolean
        Dim listaClienti As Boolean = False

        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim dbConn As New SqlClient.SqlConnection

        Try
            dbConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            dbConn.Open()

            Dim esito As SqlClient.SqlParameter = Nothing
            cmd = dbConn.CreateCommand

            With cmd
                .CommandText = "SP_FATTURAZIONE_AUTOMATICA_UPDATE_DATA_FATTURAZIONE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()

                OLD_FUNCTION.AddParameter(cmd, "@cliente", ParameterDirection.Input, cliente, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@data", ParameterDirection.Input, datafatturazione, SqlDbType.SmallDateTime, 0)
                ' The output parameter is kept so its value can be read once the procedure has
                ' run.
                esito = OLD_FUNCTION.AddParameter(cmd, "@esito", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                .ExecuteNonQuery()

                If (esito.Value = 0) Then
                    listaClienti = True
                End If

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), 1)
        Finally
            OLD_FUNCTION.CheckConnection(dbConn)
        End Try

        Return listaClienti
    End Function

    End Class
