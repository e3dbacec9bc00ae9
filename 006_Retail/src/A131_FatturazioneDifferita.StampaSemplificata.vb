' Prints the deferred invoice and sales certificate reports for one customer and date range, and
' runs the database steps around invoicing. StampaReport picks one of four report methods from two
' pairs of radio buttons. The simplified invoice path first gathers header and total values into a
' report parameter array. It then runs a preparation procedure and a read procedure, each on its
' own connection, and shows the result in a viewer that also saves a PDF. The other methods run on
' a connection and transaction supplied by the caller. They rely on form state set beforehand,
' such as _Cliente, _codFattura, _newFatt, _structTotali and the two date pickers.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.GestioneDB
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneXml
Imports ElriTor.AppParameters
Imports ElriTor.Values
Imports ElriTor.GestioneDB.TIPO_CONNESSIONE_AL_DB
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.GestioneErrori
Partial Public Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Marks the customer's sales certificates in the chosen date range as invoiced under
    ''' _codFattura. It runs on the caller's command and transaction, and _codFattura and _Cliente
    ''' must be set before the call. errCode is set to -1 when an exception is caught or no row
    ''' is updated.
    ''' </summary>
    Private Sub UpdateAttestatiVendite(ByVal pCmd As SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Short)
        Try
            With pCmd
                ' The caller supplies this command, so any parameters left from an earlier use are
                ' removed before this call's parameters are added.
                .Parameters.Clear()
                ' ADO.NET requires a command on a connection with an open transaction to carry
                ' that transaction, so the update commits or rolls back with the rest of the
                ' caller's work.
                .Transaction = trans
                .CommandText = "SP_UPDATE_ATTESTATIVENDITA_FROM_CODATTESTATOEMESSO"
                .CommandType = CommandType.StoredProcedure

                ' The date range comes straight from the form's pickers, so it matches the range
                ' the report methods use for the same customer.
                AddParameter(pCmd, "@codazienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@codOpertore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@dataInizioRicerca", ParameterDirection.Input, _dtpDalladata.Value, SqlDbType.SmallDateTime, 0)
                AddParameter(pCmd, "@dataFineRicerca", ParameterDirection.Input, _dtpAlladata.Value, SqlDbType.SmallDateTime, 0)
                ' The three flags are fixed. Excluded and deleted are always False, and invoiced
                ' is always True.
                AddParameter(pCmd, "@escluso", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(pCmd, "@fatturato", ParameterDirection.Input, True, SqlDbType.Bit, 1)
                AddParameter(pCmd, "@codFattura", ParameterDirection.Input, _codFattura, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(pCmd, "@codcliente", ParameterDirection.Input, _Cliente.codice, SqlDbType.NChar, 16)
                ' ExecuteNonQuery returns the rows affected. Zero shows a message and sets errCode,
                ' so no certificate is stored without its sales. A procedure running with SET
                ' NOCOUNT ON returns -1 and never reaches this message.
                If .ExecuteNonQuery() = 0 Then errCode = -1 : MSG_ERR(ERRORUPDATEONTABLE + " DDT_EMESSI", True)
            End With
        Catch ex As Exception
            ' The exception is traced and shown instead of propagated, so the caller learns of the
            ' failure only through errCode being -1.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try
    End Sub


    Private Function GetProgIdForCodeAttestatiEmessi(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction) As String
        Dim pCmd As SqlCommand = pConn.CreateCommand
        Dim myIdpID As New SqlParameter
        Try
            With pCmd
                .Transaction = trans
                .CommandText = "SP_SELECT_PROGID_ATTESTATIVENDITA_EMESSI"
                .CommandType = CommandType.StoredProcedure
                ' The output parameter starts at 0 and is read only after ExecuteNonQuery has run
                ' the procedure.
                myIdpID = AddParameter(pCmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        End Try
        ' _iCount and the returned string come from the same output value, so they always agree.
        _iCount = CInt(myIdpID.Value)
        Return myIdpID.Value.ToString
    End Function


    ''' <summary>
    ''' The invoice branch wins when _rbFatture is checked. If neither _rbFatture nor _rbAttestati
    ''' is checked, nothing prints. controlloIVA2021 reaches only the two invoice variants.
    ''' </summary>
    Private Sub StampaReport(ByVal controlloIVA2021 As Integer)
        If _rbFatture.Checked Then
            If _rbDettagliata.Checked Then
                StampaReportFatturaDifferitaDettagliata(controlloIVA2021)
            Else
                StampaReportFatturaDifferitaSemplificata(controlloIVA2021)
            End If
        ElseIf _rbAttestati.Checked Then
            If _rbDettagliata.Checked Then
                StampaReportAttestatoVenditaDettagliato()
            Else
                StampaReportAttestatoVenditaSemplificato()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Fills a fixed list of named report fields from the company, the customer, the new invoice
    ''' and the computed totals. It then loads the detail table, chooses the template by price
    ''' precision and shows the report modally.
    ''' </summary>
    Private Sub StampaReportFatturaDifferitaSemplificata(ByVal controlloIVA2021 As Integer)
        Try
            ' Declaring the array with bound 68 gives 69 elements, indexes 0 to 68. A new field
            ' needs the bound raised along with a new index.
            Dim parameterList(68) As ParametroReport
            ' rowIndex stays 0 throughout and is passed to every Get* total helper below.
            Dim rowIndex As Int16 = 0
            parameterList(0).NomeCampo = "AziendaR1"
            parameterList(0).Valore = Proprietario.ToString
            parameterList(1).NomeCampo = "AziendaR2"
            parameterList(1).Valore = ProprietarioIndirizzo
            parameterList(2).NomeCampo = "AziendaR3"
            parameterList(2).Valore = ProprietarioCAP & " " & ProprietarioCitta & "(" & ProprietarioProvincia & ")"
            ' Each part is added only when non-empty and ends with a space. With both values
            ' present the line reads label, VAT number, space, label, tax code, space. With
            ' neither present it is an empty string.
            Dim strPiva As String = ""
            If ProprietarioPIVA <> "" Then strPiva = _DG("00270516") & ProprietarioPIVA & " "
            If ProprietarioCFIS <> "" Then strPiva = strPiva & _DG("00270517") & ProprietarioCFIS & " "
            parameterList(3).NomeCampo = "AziendaR4"
            parameterList(3).Valore = strPiva
            parameterList(4).NomeCampo = "DestinatarioR1"
            parameterList(4).Valore = _Cliente.denominazione
            parameterList(5).NomeCampo = "DestinatarioR2"
            parameterList(5).Valore = _Cliente.via
            parameterList(6).NomeCampo = "DestinatarioR3"
            parameterList(6).Valore = _Cliente.nomecomune
            parameterList(7).NomeCampo = "DestinatarioR4"
            ' Recipient and holder blocks repeat the same three customer values, and the fourth
            ' line of each is left blank.
            parameterList(7).Valore = ""
            parameterList(8).NomeCampo = "IntestatarioR1"
            parameterList(8).Valore = _Cliente.denominazione
            parameterList(9).NomeCampo = "IntestatarioR2"
            parameterList(9).Valore = _Cliente.via
            parameterList(10).NomeCampo = "IntestatarioR3"
            parameterList(10).Valore = _Cliente.nomecomune
            parameterList(11).NomeCampo = "IntestatarioR4"
            parameterList(11).Valore = ""
            parameterList(12).NomeCampo = "CodiceCliente"
            parameterList(12).Valore = _Cliente.codice
            parameterList(13).NomeCampo = "PartitaIva"
            parameterList(13).Valore = _Cliente.piva
            parameterList(14).NomeCampo = "CodiceFiscale"
            parameterList(14).Valore = _Cliente.codfisc
            parameterList(15).NomeCampo = "Agente"
            parameterList(15).Valore = _VG_UTENTE_nome
            parameterList(16).NomeCampo = "TipoDocumento"
            parameterList(16).Valore = "FATTURA DIFFERITA SEMPLIFICATA"
            parameterList(17).NomeCampo = "NumeroDocumento"
            parameterList(17).Valore = _newFatt.Numero
            parameterList(18).NomeCampo = "DataDocumento"
            parameterList(18).Valore = CStr(_newFatt.Data)
            parameterList(19).NomeCampo = "DescrizionePagamento"
            parameterList(19).Valore = ""
            parameterList(20).NomeCampo = "BancaAppoggio"
            parameterList(20).Valore = ""
            parameterList(21).NomeCampo = "Deposito"
            parameterList(21).Valore = ""
            parameterList(22).NomeCampo = "TotaleMerce"
            parameterList(22).Valore = _totaleMerce
            parameterList(23).NomeCampo = "ScontoSuTotale"
            parameterList(23).Valore = ""
            parameterList(24).NomeCampo = "ScontoSuCliente"
            ' The pattern gives four decimals when price precision is active and two otherwise.
            ' For example, 12.5 becomes 12.5000 or 12.50, with the current culture's decimal
            ' separator.
            Dim sDecSepMerce As String = CStr(IIf(_VG_PRECISIONEPREZZI_Attivo, "0.0000", "0.00"))
            parameterList(24).Valore = Format(_totaleVariazioneSuFattura, sDecSepMerce)
            parameterList(25).NomeCampo = "TotaleNettoMerce"
            parameterList(25).Valore = Format(GetNettoMerce(rowIndex), sDecSepMerce)
            parameterList(26).NomeCampo = "Trasporto"
            parameterList(26).Valore = ""
            parameterList(27).NomeCampo = "Imballo"
            parameterList(27).Valore = ""
            parameterList(28).NomeCampo = "SpeseBancarie"
            parameterList(28).Valore = ""
            parameterList(29).NomeCampo = "NumeroSpedizione"
            parameterList(29).Valore = ""
            parameterList(30).NomeCampo = "DescrizioneIvaR1"
            parameterList(30).Valore = "IVA 0%"
            parameterList(31).NomeCampo = "DescrizioneIvaR2"
            parameterList(31).Valore = "IVA 4%"
            parameterList(32).NomeCampo = "DescrizioneIvaR3"
            parameterList(32).Valore = "IVA 10%"
            parameterList(33).NomeCampo = "DescrizioneIvaR4"
            ' The fourth VAT band is the only one that changes. A controlloIVA2021 of 1 gives 21
            ' percent, and any other value gives 22 percent, both in the label and in the rate
            ' text below.
            parameterList(33).Valore = CStr(IIf(controlloIVA2021 = 1, "IVA 21%", "IVA 22%"))
            parameterList(34).NomeCampo = "DescrizioneIvaR5"
            parameterList(34).Valore = ""
            parameterList(35).NomeCampo = "ImponibileIvaR1"
            ' The first three bands read prepared totals from _structTotali. The fourth band's
            ' taxable amount and tax are computed by helper methods.
            parameterList(35).Valore = _structTotali.ImpEsente
            parameterList(36).NomeCampo = "ImponibileIvaR2"
            parameterList(36).Valore = _structTotali.ImpQuattro
            parameterList(37).NomeCampo = "ImponibileIvaR3"
            parameterList(37).Valore = _structTotali.ImpDieci
            parameterList(38).NomeCampo = "ImponibileIvaR4"
            parameterList(38).Valore = GetTotImpVenti(rowIndex)
            parameterList(39).NomeCampo = "ImponibileIvaR5"
            parameterList(39).Valore = ""
            parameterList(40).NomeCampo = "AliquotaIvaR1"
            parameterList(40).Valore = "0,00"
            parameterList(41).NomeCampo = "AliquotaIvaR2"
            parameterList(41).Valore = "4,00"
            parameterList(42).NomeCampo = "AliquotaIvaR3"
            parameterList(42).Valore = "10,00"
            parameterList(43).NomeCampo = "AliquotaIvaR4"
            parameterList(43).Valore = CStr(IIf(controlloIVA2021 = 1, "21,00", "22,00"))
            parameterList(44).NomeCampo = "AliquotaIvaR5"
            parameterList(44).Valore = ""
            parameterList(45).NomeCampo = "ImportoIvaR1"
            parameterList(45).Valore = _structTotali.IvaEsente
            parameterList(46).NomeCampo = "ImportoIvaR2"
            parameterList(46).Valore = _structTotali.IvaQuattro
            parameterList(47).NomeCampo = "ImportoIvaR3"
            parameterList(47).Valore = _structTotali.IvaDieci
            parameterList(48).NomeCampo = "ImportoIvaR4"
            ' The band-four tax helper also receives controlloIVA2021, so its amount follows the
            ' same 21 or 22 choice as the label.
            parameterList(48).Valore = GetTotIvaVenti(rowIndex, controlloIVA2021)
            parameterList(49).NomeCampo = "ImportoIvaR5"
            parameterList(49).Valore = ""
            parameterList(50).NomeCampo = "TotaleImponibile"
            ' The closing totals come from helpers that all receive the same rowIndex of 0. Only
            ' the advance discount is read directly from a field.
            parameterList(50).Valore = GetNettoConSpeseBancarie(rowIndex)
            parameterList(51).NomeCampo = "TotaleIva"
            parameterList(51).Valore = GetTotaleIva(rowIndex)
            parameterList(52).NomeCampo = "SpeseArticolo15"
            parameterList(52).Valore = ""
            parameterList(53).NomeCampo = "SpeseBolli"
            parameterList(53).Valore = ""
            parameterList(54).NomeCampo = "TotaleDocumento"
            parameterList(54).Valore = GetTotaleDocumento(rowIndex)
            parameterList(55).NomeCampo = "AbbuonoAnticipo"
            parameterList(55).Valore = _abbuonoAnticipo.ToString
            parameterList(56).NomeCampo = "TotaleDaPagare"
            parameterList(56).Valore = GetTotDaPagare(rowIndex)
            parameterList(57).NomeCampo = "ScadenzeEffetti"
            parameterList(57).Valore = ""
            parameterList(58).NomeCampo = "Vettori"
            parameterList(58).Valore = ""
            parameterList(59).NomeCampo = "DataRitiroMerce"
            parameterList(59).Valore = ""
            parameterList(60).NomeCampo = "OraRitiro"
            parameterList(60).Valore = ""
            parameterList(61).NomeCampo = "Porto"
            parameterList(61).Valore = ""
            parameterList(62).NomeCampo = "AspettoEsterioreDeiBeni"
            parameterList(62).Valore = ""
            parameterList(63).NomeCampo = "DataInizioTrasporto"
            parameterList(63).Valore = ""
            parameterList(64).NomeCampo = "OraInizio"
            parameterList(64).Valore = ""
            parameterList(65).NomeCampo = "TrasportoACura"
            parameterList(65).Valore = ""
            parameterList(66).NomeCampo = "CausaleDelTrasporto"
            parameterList(66).Valore = ""
            parameterList(67).NomeCampo = "NumeroColli"
            parameterList(67).Valore = ""
            parameterList(68).NomeCampo = "Peso"
            parameterList(68).Valore = ""

            ' The table returned by GetDatiForFatturaSemplificata is added to this data set, which
            ' is passed to the viewer.
            Dim setDataSet As New DataSet("SETDATI")
            ' The pre procedure must run before the read. Each call opens its own connection, so
            ' the read sees only what the pre step left in persisted tables. A failure there is
            ' rethrown, so the read does not run.
            ExecSpPreGetFatturaSemplificata(Azienda, _dtpDalladata.Value, _dtpAlladata.Value, _Cliente.codice)
            setDataSet.Tables.Add(GetDatiForFatturaSemplificata(Azienda, _dtpDalladata.Value, _dtpAlladata.Value, _Cliente.codice))

            Dim myReportViewer As New NuovaReportViewer
            Dim reportPath As String = ""

            ' Both templates sit in the folder named by the path attribute in Impostazioni.xml.
            ' The file ending in 0000 is used for four-decimal precision.
            If _VG_PRECISIONEPREZZI_Attivo Then
                reportPath = AppParameters.Path & GetValoreXML("..\..\Configs\Impostazioni.xml", "//pathReports/fatturedifferitesemplificate/@path") & "\" & "FATTURE_DIFFERITE_SEMPLIFICATE0000.rpt"
            Else
                reportPath = AppParameters.Path & GetValoreXML("..\..\Configs\Impostazioni.xml", "//pathReports/fatturedifferitesemplificate/@path") & "\" & "FATTURE_DIFFERITE_SEMPLIFICATE.rpt"
            End If
            ' The PDF name is the invoice number, an underscore, then day, month and year. Day and
            ' month are padded to two digits, so day 3 and month 7 give 0307 before the year.
            _reportPathSave = AppParameters.Path & "\Reports\Effettivi\FATTURE_DIFFERITE_SEMPLIFICATE\" & _newFatt.Numero & "_" & Format(_newFatt.Data.Day, "00") & Format(_newFatt.Data.Month, "00") & _newFatt.Data.Year.ToString & ".pdf"
            ' The viewer receives the template, the field list, the data and the save path, and is
            ' then shown modally with this form as owner.
            myReportViewer.VisualizzaReport(reportPath, parameterList, setDataSet, _reportPathSave)
            myReportViewer.ShowDialog(Me)
        Catch ex As Exception
            ' Any failure while building or showing the report is traced and shown but not
            ' rethrown, so StampaReport returns normally.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Prepares the data read by SP_READ_FATTURA_DIFFERITA. Errors are traced and rethrown.
    ''' </summary>
    Private Sub ExecSpPreGetFatturaSemplificata(ByVal codazienda As String, ByVal dataInizioRicerca As Date, ByVal dataFineRicerca As Date, ByVal codcliente As String)
        ' Opens its own connection built from the PalmareConsole connection string, separate from
        ' any connection or transaction the caller holds.
        Dim myCnxViaggiante As New SqlConnection
        Dim pCmd As SqlCommand = Nothing
        Try
            If IsNothing(myCnxViaggiante) Then myCnxViaggiante = New SqlConnection
            myCnxViaggiante.ConnectionString = getStringConnection(Applicativo.PalmareConsole)
            myCnxViaggiante.Open()

            pCmd = myCnxViaggiante.CreateCommand()
            With pCmd
                ' A CommandTimeout of zero removes the time limit, so a long preparation over a
                ' wide date range is not cut off.
                .CommandTimeout = 0
                .CommandText = "SP_PRE_GET_STAMPA_FATTURA_DIFFERITA_SEMPLIFICATA"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@codazienda", ParameterDirection.Input, codazienda, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@dataInizioRicerca", ParameterDirection.Input, dataInizioRicerca, SqlDbType.SmallDateTime, 0)
                AddParameter(pCmd, "@dataFineRicerca", ParameterDirection.Input, dataFineRicerca, SqlDbType.SmallDateTime, 0)
                AddParameter(pCmd, "@codcliente", ParameterDirection.Input, codcliente, SqlDbType.NChar, 16)
                ' Passes 4 or 2 decimals under the same precision flag that selects the number
                ' format and the report template.
                Dim nDecimali As Integer = CInt(IIf(_VG_PRECISIONEPREZZI_Attivo, 4, 2))
                AddParameter(pCmd, "@decimali", ParameterDirection.Input, nDecimali, SqlDbType.TinyInt, 0)

                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            ' A bare Throw keeps the original stack trace and lets
            ' StampaReportFatturaDifferitaSemplificata skip the read.
            Throw
        Finally
            ' Runs on both success and failure, so the connection opened here is always closed
            ' before the method exits.
            If myCnxViaggiante.State <> ConnectionState.Closed Then myCnxViaggiante.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs SP_READ_FATTURA_DIFFERITA on a fresh connection with no parameters and fills a table
    ''' named RPT_FATTURASEMPLIFICATA. On error it shows a message and still returns the table, so
    ''' the report opens with whatever rows were loaded, possibly none.
    ''' </summary>
    Private Function GetDatiForFatturaSemplificata(ByVal codazienda As String, ByVal dataInizioRicerca As Date, ByVal dataFineRicerca As Date, ByVal codcliente As String) As DataTable
        Dim myCnxViaggiante As New SqlConnection
        Dim pCmd As SqlCommand = Nothing
        Dim pAdt As SqlDataAdapter = Nothing
        Dim pDTb As New DataTable("RPT_FATTURASEMPLIFICATA")
        Try
            If IsNothing(myCnxViaggiante) Then myCnxViaggiante = New SqlConnection
            myCnxViaggiante.ConnectionString = getStringConnection(Applicativo.PalmareConsole)
            myCnxViaggiante.Open()

            pCmd = myCnxViaggiante.CreateCommand()
            With pCmd
                ' No time limit, matching the preparation step.
                .CommandTimeout = 0
                .CommandText = "SP_READ_FATTURA_DIFFERITA"
                .CommandType = CommandType.StoredProcedure
            End With
            pAdt = New SqlDataAdapter(pCmd)
            ' Fill uses the connection already opened above and leaves it open, so the Finally
            ' block is what closes it.
            pAdt.Fill(pDTb)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            If myCnxViaggiante.State <> ConnectionState.Closed Then myCnxViaggiante.Close()
        End Try
        Return pDTb
    End Function
End Class
