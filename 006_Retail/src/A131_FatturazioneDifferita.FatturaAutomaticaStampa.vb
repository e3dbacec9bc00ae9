' Prints the summary deferred invoice for one customer in two layouts, simplified and detailed,
' and builds the HTML body of the mail that accompanies it. Each print method first loads the
' customer into the form-level strutturaCliente. It then fills a fixed array of 69 named report
' parameters from the owner settings, the customer and totals the form already holds (_newFatt,
' _structTotali, _totaleMerce and the Get... helpers). Next it runs a preparation stored procedure
' followed by a read procedure, and hands parameters and rows to NuovaReportViewer with a PDF
' target path. The preparation call must come before the read, since only it receives the company,
' date range and client. Results go back through the ByRef perrCode: 0 lets the report run, -1
' marks an exception and -2 a missing data table.
Imports System.Data.SqlClient


Partial Public Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "



    ''' <summary>
    ''' Returns an HTML fragment of &lt;text&gt; elements separated by &lt;BR&gt; breaks. It
    ''' addresses the customer held in strutturaCliente, says the summary invoice is attached, signs
    ''' with the owner's name, address, VAT and tax codes from AppParameters, and closes with a
    ''' privacy notice. strutturaCliente must already be loaded, as the print methods below do,
    ''' otherwise the customer lines show whatever was loaded before. On any error the exception is
    ''' traced and rethrown, so the caller never gets partial text.
    ''' </summary>
    Private Function ritorna_corpo_mail() As String

        Dim message As String = ""
        Try
            message = message & "<BR>"

            message = message & "<text>Spett.     </text>" & strutturaCliente.denominazione
            message = message & "<BR>"

            message = message & "<text>Indirizzo: </text>" & strutturaCliente.via
            message = message & "<BR>"
            message = message & "<text>Comune:    </text>" & strutturaCliente.nomecomune

            message = message & "<BR>"
            message = message & "<text>PIVA.:     </text>" & strutturaCliente.piva
            message = message & "<BR>"
            message = message & "<text>CFISC.:    </text>" & strutturaCliente.codfisc
            message = message & "<BR>"
            message = message & "<BR>"

            message = message & "<text>Rimettiamo in allegato Fattura Riepilogativa</text>"

            message = message & "<BR><BR>"
            message = message & "<text>Cordiali Saluti. </text>"

            message = message & "<BR><BR><BR>"
            ' The signature block uses the same owner settings as the report's AziendaR rows, so
            ' both show identical owner data.
            message = message & (ElriTor.AppParameters.Proprietario.ToString())

            message = message & "<BR>"
            message = message & "<text>Indirizzo:  </text>" & ElriTor.AppParameters.ProprietarioIndirizzo

            message = message & "<BR>"
            ' One line with postcode, two spaces, city and the province in parentheses, mirroring
            ' AziendaR3 in the report.
            message = message & ElriTor.AppParameters.ProprietarioCAP & "<text>  </text>" & ElriTor.AppParameters.ProprietarioCitta & "<text> (</text>" & ElriTor.AppParameters.ProprietarioProvincia & "<text>)</text>"
            message = message & "<BR>"

            message = message & "<text>PIVA.:  </text>" & ElriTor.AppParameters.ProprietarioPIVA

            message = message & "<BR>"
            message = message & "<text>CFISC.: </text>" & ElriTor.AppParameters.ProprietarioCFIS

            message = message & "<BR><BR><BR><BR>"

            message = message & "<text><strong>Informativa ai sensi del D. Lgs. 196-30/06/2003</strong> - Questo messaggio è stato inviato da </text>" & ElriTor.AppParameters.Proprietario.ToString() & "<text> e può contenere </text>"
            message = message & "<BR>"

            message = message & "<text>informazioni di carattere estremamente riservato e confidenziale. Qualora non fosse il destinatario, la preghiamo di informarci</text>"
            message = message & "<BR>"

            message = message & "<text>immediatamente con lo stesso mezzo ed eliminare il messaggio, con gli eventuali allegati, senza trattenerne copia. Qualsiasi </text>"
            message = message & "<BR>"

            message = message & "<text>utilizzo non autorizzato del contenuto di questo messaggio costituisce violazione dell'obbligo di non prendere cognizione della </text>"
            message = message & "<BR>"

            message = message & "<text>corrispondenza tra altri soggetti, salvo più grave illecito, ed espone il responsabile alle relative conseguenze civili e penali.</text>"
            message = message & "<BR>"

            message = message & "<BR>"

            message = message & "<text>Prima di stampare questa comunicazione consideratene, per favore, l'impatto ambientale.</text>"
            message = message & "<BR>"
            message = message & "<text>Please consider the enviroment before printing this mail</text>"

        Catch ex As Exception
            ElriTor.GestioneErrori.TraceErr(ex, "", "", "", 0)
            Throw ex

        Finally

        End Try

        Return message
    End Function

#End Region

    ''' <summary>
    ''' Prints the simplified deferred invoice for cliente over initdate..enddate and saves it as a
    ''' PDF under the pdf prefix. Besides printing, it sets the form fields strutturaCliente and
    ''' _reportPathSave and returns the customer IBAN through iban. perrCode must come in as 0 for
    ''' the report to be shown. It is also handed to the totals helpers, and ends as -1 on any
    ''' exception or -2 when no data table is found. Exceptions are shown to the user and not
    ''' rethrown, so callers must check perrCode.
    ''' </summary>
    Public Sub fatturaAutomatica_StampaReportFatturaDifferitaSemplificata(ByRef iban As String, ByVal cliente As String, ByVal initdate As DateTime, ByVal enddate As DateTime, ByVal controlloIVA2021 As Integer, ByVal pdf As String, ByRef perrCode As Short)
        Try
            ' The lookup object is built only to call getfullclientebycode. The inner Finally
            ' disposes it even when the lookup throws, and the exception still reaches the outer
            ' Catch.
            Dim objRicerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0D, 0D, "", ElriTor.Values.ValueCallerToReturned.Report, ElriTor.Values.ModalityQuery.Load, "", ElriTor.Values.Applicativo.Retail)

            Try
            'prelevo dati cliente 
            strutturaCliente = objRicerca.getfullclientebycode(cliente)
            ' iban is filled before any report work, so the caller receives it even if the print
            ' fails later.
            iban = strutturaCliente.iban

            Finally
            objRicerca.Dispose()
            objRicerca = Nothing
            End Try

            ' Dim param(68) gives 69 elements, indexes 0 to 68. Each element is filled in place
            ' without New, which relies on ParametroReport being a value type. Adding a field
            ' means raising the bound, or the new index throws.
            Dim param(68) As ElriTor.Values.ParametroReport

            param(0).NomeCampo = "AziendaR1"
            param(0).Valore = ElriTor.AppParameters.Proprietario.ToString()
            param(1).NomeCampo = "AziendaR2"
            param(1).Valore = ElriTor.AppParameters.ProprietarioIndirizzo
            param(2).NomeCampo = "AziendaR3"
            param(2).Valore = ElriTor.AppParameters.ProprietarioCAP & " " & ElriTor.AppParameters.ProprietarioCitta & "(" & ElriTor.AppParameters.ProprietarioProvincia & ")"


            ' Joins a label plus the owner VAT number, then a label plus the owner tax code, each
            ' followed by a space and each skipped when empty. With both empty the row is an empty
            ' string. The labels come from _DG with codes specific to this layout.
            Dim contenutoAziendaR4 As String = ""
            If ElriTor.AppParameters.ProprietarioPIVA <> "" Then
                contenutoAziendaR4 = ElriTor.Libreria_Impostazioni._DG("00270516") & ElriTor.AppParameters.ProprietarioPIVA & " "
            End If
            If ElriTor.AppParameters.ProprietarioCFIS <> "" Then
                contenutoAziendaR4 &= ElriTor.Libreria_Impostazioni._DG("00270517") & ElriTor.AppParameters.ProprietarioCFIS & " "
            End If

            param(3).NomeCampo = "AziendaR4"
            param(3).Valore = contenutoAziendaR4

            ' The delivery and holder blocks repeat the same customer data. The fourth row is
            ' empty here, whereas the detailed layout puts nomebreve there.
            param(4).NomeCampo = "DestinatarioR1"
            param(4).Valore = strutturaCliente.denominazione
            param(5).NomeCampo = "DestinatarioR2"
            param(5).Valore = strutturaCliente.via
            param(6).NomeCampo = "DestinatarioR3"
            param(6).Valore = strutturaCliente.nomecomune
            param(7).NomeCampo = "DestinatarioR4"
            param(7).Valore = ""

            param(8).NomeCampo = "IntestatarioR1"
            param(8).Valore = strutturaCliente.denominazione
            param(9).NomeCampo = "IntestatarioR2"
            param(9).Valore = strutturaCliente.via
            param(10).NomeCampo = "IntestatarioR3"
            param(10).Valore = strutturaCliente.nomecomune
            param(11).NomeCampo = "IntestatarioR4"
            param(11).Valore = ""

            param(12).NomeCampo = "CodiceCliente"
            param(12).Valore = strutturaCliente.codice
            param(13).NomeCampo = "PartitaIva"
            param(13).Valore = strutturaCliente.piva

            param(14).NomeCampo = "CodiceFiscale"
            param(14).Valore = strutturaCliente.codfisc
            param(15).NomeCampo = "Agente"
            param(15).Valore = ElriTor.Libreria_Impostazioni._VG_UTENTE_nome

            param(16).NomeCampo = "TipoDocumento"
            param(16).Valore = "FATTURA DIFFERITA SEMPLIFICATA"

            param(17).NomeCampo = "NumeroDocumento"
            param(17).Valore = _newFatt.Numero

            param(18).NomeCampo = "DataDocumento"
            ' CStr renders the date in the current culture's format, so the printed date follows
            ' the machine settings.
            param(18).Valore = CStr(_newFatt.Data)

            param(19).NomeCampo = "DescrizionePagamento"
            param(19).Valore = ""

            param(20).NomeCampo = "BancaAppoggio"
            param(20).Valore = ""

            param(21).NomeCampo = "Deposito"
            param(21).Valore = ""

            param(22).NomeCampo = "TotaleMerce"
            ' Assigned without formatting, unlike the discount and net amounts below, which use
            ' the chosen precision.
            param(22).Valore = _totaleMerce


            param(23).NomeCampo = "ScontoSuTotale"
            param(23).Valore = ""


            ' Four decimals when price precision is active, two otherwise; for example 12.5
            ' becomes 12.5000 or 12.50. The same switch picks @decimali in the preparation
            ' procedure and the 0000 report file, so the three stay in step.
            Dim format As String = CStr(IIf(ElriTor.Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo = True, "0.0000", "0.00"))
            param(24).NomeCampo = "ScontoSuCliente"
            param(24).Valore = Microsoft.VisualBasic.Format(_totaleVariazioneSuFattura, format)

            param(25).NomeCampo = "TotaleNettoMerce"
            ' GetNettoMerce receives perrCode like the other total helpers; its result is then
            ' formatted with the chosen precision.
            param(25).Valore = Microsoft.VisualBasic.Format(GetNettoMerce(perrCode), format)
            param(26).NomeCampo = "Trasporto"
            param(26).Valore = ""
            param(27).NomeCampo = "Imballo"
            param(27).Valore = ""
            param(28).NomeCampo = "SpeseBancarie"
            param(28).Valore = ""
            param(29).NomeCampo = "NumeroSpedizione"
            param(29).Valore = ""


            'iva1
            param(30).NomeCampo = "DescrizioneIvaR1"
            ' The VAT summary has fixed rows for 0, 4 and 10 percent, a fourth row whose rate
            ' depends on controlloIVA2021, and an empty fifth row. Descriptions, taxable amounts,
            ' rates and tax amounts share the same row suffixes R1..R5.
            param(30).Valore = "IVA 0%"
            'iva2
            param(31).NomeCampo = "DescrizioneIvaR2"
            param(31).Valore = "IVA 4%"
            'iva3
            param(32).NomeCampo = "DescrizioneIvaR3"
            param(32).Valore = "IVA 10%"
            'iva4
            param(33).NomeCampo = "DescrizioneIvaR4"
            ' controlloIVA2021 = 1 selects 21%; any other value, including 0, selects 22%.
            ' AliquotaIvaR4 and the tax from GetTotIvaVenti follow the same flag.
            param(33).Valore = CStr(IIf(controlloIVA2021 = 1, "IVA 21%", "IVA 22%"))
            'iva5
            param(34).NomeCampo = "DescrizioneIvaR5"
            param(34).Valore = ""

            'impo1
            param(35).NomeCampo = "ImponibileIvaR1"
            ' Taxable amounts for the first three rows come straight from _structTotali; the
            ' fourth is computed by GetTotImpVenti.
            param(35).Valore = _structTotali.ImpEsente
            'impo2
            param(36).NomeCampo = "ImponibileIvaR2"
            param(36).Valore = _structTotali.ImpQuattro
            'impo3
            param(37).NomeCampo = "ImponibileIvaR3"
            param(37).Valore = _structTotali.ImpDieci
            'impo4 
            param(38).NomeCampo = "ImponibileIvaR4"
            param(38).Valore = GetTotImpVenti(perrCode)
            'impo5
            param(39).NomeCampo = "ImponibileIvaR5"
            param(39).Valore = ""
            'aliqu1
            param(40).NomeCampo = "AliquotaIvaR1"
            ' Rates are fixed strings with a comma as decimal separator, independent of the
            ' machine culture.
            param(40).Valore = "0,00"
            'aliqu2
            param(41).NomeCampo = "AliquotaIvaR2"
            param(41).Valore = "4,00"
            'aliqu3
            param(42).NomeCampo = "AliquotaIvaR3"
            param(42).Valore = "10,00"
            'aliqu4
            param(43).NomeCampo = "AliquotaIvaR4"
            param(43).Valore = CStr(IIf(controlloIVA2021 = 1, "21,00", "22,00"))
            'aliqu5
            param(44).NomeCampo = "AliquotaIvaR5"
            param(44).Valore = ""
            'import1
            param(45).NomeCampo = "ImportoIvaR1"
            param(45).Valore = _structTotali.IvaEsente
            'import2
            param(46).NomeCampo = "ImportoIvaR2"
            param(46).Valore = _structTotali.IvaQuattro
            'import3
            param(47).NomeCampo = "ImportoIvaR3"
            param(47).Valore = _structTotali.IvaDieci
            'import4
            param(48).NomeCampo = "ImportoIvaR4"
            ' GetTotIvaVenti takes the flag so the fourth row's tax matches the printed 21 or 22
            ' rate.
            param(48).Valore = GetTotIvaVenti(perrCode, controlloIVA2021)
            'import5
            param(49).NomeCampo = "ImportoIvaR5"
            param(49).Valore = ""

            param(50).NomeCampo = "TotaleImponibile"
            ' These totals are computed by the helpers at print time rather than read from
            ' _structTotali, and each helper receives perrCode.
            param(50).Valore = GetNettoConSpeseBancarie(perrCode)
            param(51).NomeCampo = "TotaleIva"
            param(51).Valore = GetTotaleIva(perrCode)
            param(52).NomeCampo = "SpeseArticolo15"
            param(52).Valore = ""
            param(53).NomeCampo = "SpeseBolli"
            param(53).Valore = ""
            param(54).NomeCampo = "TotaleDocumento"
            param(54).Valore = GetTotaleDocumento(perrCode)

            param(55).NomeCampo = "AbbuonoAnticipo"
            ' ToString uses the current culture and applies no precision format, unlike
            ' ScontoSuCliente.
            param(55).Valore = _abbuonoAnticipo.ToString()
            param(56).NomeCampo = "TotaleDaPagare"
            param(56).Valore = GetTotDaPagare(perrCode)

            param(57).NomeCampo = "ScadenzeEffetti"
            param(57).Valore = ""

            ' Transport and shipping fields stay in the array but are all sent empty for this
            ' invoice type.
            param(58).NomeCampo = "Vettori"
            param(58).Valore = ""
            param(59).NomeCampo = "DataRitiroMerce"
            param(59).Valore = ""
            param(60).NomeCampo = "OraRitiro"
            param(60).Valore = ""
            param(61).NomeCampo = "Porto"
            param(61).Valore = ""
            param(62).NomeCampo = "AspettoEsterioreDeiBeni"
            param(62).Valore = ""
            param(63).NomeCampo = "DataInizioTrasporto"
            param(63).Valore = ""
            param(64).NomeCampo = "OraInizio"
            param(64).Valore = ""
            param(65).NomeCampo = "TrasportoACura"
            param(65).Valore = ""
            param(66).NomeCampo = "CausaleDelTrasporto"
            param(66).Valore = ""
            param(67).NomeCampo = "NumeroColli"
            param(67).Valore = ""
            param(68).NomeCampo = "Peso"
            param(68).Valore = ""

            ' INIZIO
            Dim dataReport As New DataSet("SETDATI")
            ' Order matters here. The preparation procedure runs first with company, dates and
            ' client, then the read procedure returns the rows. Both use the company from
            ' AppParameters.Azienda.
            fatturaAutomatica_ExecSpPreGetFatturaSemplificata(ElriTor.AppParameters.Azienda, initdate, enddate, cliente)
            dataReport.Tables.Add(fatturaAutomatica_GetDatiForFatturaSemplificata(ElriTor.AppParameters.Azienda, initdate, enddate, cliente))
            ' The read method always names its table RPT_FATTURASEMPLIFICATA, so this lookup finds
            ' it whenever that method returns. The two names must stay equal, or every print ends
            ' with -2. An empty table still passes and prints a report without rows.
            If IsNothing(dataReport.Tables("RPT_FATTURASEMPLIFICATA")) Then
                perrCode = -2
                Exit Sub
            End If
            ' perrCode is still the caller's value, possibly changed by the totals helpers. Any
            ' value other than 0 skips the print silently and leaves perrCode as it is.
            If perrCode = 0 Then

                Dim obj As NuovaReportViewer = New NuovaReportViewer()

                Dim s_report As String = ""

                ' The 0000 file is the four-decimal variant, chosen by the same precision switch
                ' as the number format. Its folder is read from
                ' pathReports/fatturedifferitesemplificate/@path in Impostazioni.xml and joined to
                ' AppParameters.Path as plain text.
                If ElriTor.Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo = True Then
                    s_report = ElriTor.AppParameters.Path + ElriTor.GestioneXml.GetValoreXML("..\..\Configs\Impostazioni.xml", "//pathReports" & "/" & "fatturedifferitesemplificate" & "/" & "@path") & "\FATTURE_DIFFERITE_SEMPLIFICATE0000.rpt"
                Else
                    s_report = ElriTor.AppParameters.Path + ElriTor.GestioneXml.GetValoreXML("..\..\Configs\Impostazioni.xml", "//pathReports" & "/" & "fatturedifferitesemplificate" & "/" & "@path") & "\FATTURE_DIFFERITE_SEMPLIFICATE.rpt"
                End If
                ' The file name is the pdf prefix, the invoice number, an underscore, then the
                ' date as two-digit day, two-digit month and four-digit year. For example, invoice
                ' 125 dated day 3 of month 2 gives prefix + 125_0302 + year + .pdf. The prefix is
                ' used as is, so a folder prefix must end with a separator.
                _reportPathSave = pdf & _newFatt.Numero & "_" & Microsoft.VisualBasic.Format(_newFatt.Data.Day, "00") & Microsoft.VisualBasic.Format(_newFatt.Data.Month, "00") & _newFatt.Data.Year.ToString() & ".pdf"

                ' The report file, parameters, data set and target path are handed over;
                ' _reportPathSave keeps the path on the form after the call.
                obj.VisualizzaReport(s_report, param, dataReport, _reportPathSave)

            End If

        Catch ex As Exception
            ' Exceptions from any step, including the database calls that rethrow, end here.
            ' perrCode becomes -1 and the traced error is shown to the user, so nothing propagates
            ' to the caller.
            perrCode = -1
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try





    End Sub


    ''' <summary>
    ''' Runs SP_PRE_GET_STAMPA_FATTURA_DIFFERITA_SEMPLIFICATA on its own connection with company,
    ''' date range, client and decimal count. It returns nothing, so its effect is whatever the
    ''' procedure leaves in the database for the read that follows. Errors are rethrown to the print
    ''' method, and the connection is handed to CheckConnection in Finally on both success and
    ''' failure.
    ''' </summary>
    Private Sub fatturaAutomatica_ExecSpPreGetFatturaSemplificata(ByVal codazienda As String, _
                                                            ByVal dataInizioRicerca As Date, _
                                                            ByVal dataFineRicerca As Date, _
                                                            ByVal codcliente As String)
        Dim conAZI As New SqlConnection
        Dim cmdAZI As SqlCommand = Nothing
        Try
            conAZI.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            conAZI.Open()

            cmdAZI = conAZI.CreateCommand

            With cmdAZI
                ' A timeout of 0 means no limit, so a slow procedure keeps the form waiting until
                ' it finishes.
                .CommandTimeout = 0
                .CommandText = "SP_PRE_GET_STAMPA_FATTURA_DIFFERITA_SEMPLIFICATA"
                .CommandType = CommandType.StoredProcedure

                ' Sizes are 3 characters for the company and 16 for the client; SmallDateTime
                ' keeps dates only to the minute.
                ElriTor.OLD_FUNCTION.AddParameter(cmdAZI, "@codazienda", System.Data.ParameterDirection.Input, codazienda, SqlDbType.NChar, 3)
                ElriTor.OLD_FUNCTION.AddParameter(cmdAZI, "@dataInizioRicerca", System.Data.ParameterDirection.Input, dataInizioRicerca, SqlDbType.SmallDateTime, 0)
                ElriTor.OLD_FUNCTION.AddParameter(cmdAZI, "@dataFineRicerca", System.Data.ParameterDirection.Input, dataFineRicerca, SqlDbType.SmallDateTime, 0)
                ElriTor.OLD_FUNCTION.AddParameter(cmdAZI, "@codcliente", System.Data.ParameterDirection.Input, codcliente, SqlDbType.NChar, 16)

                ' 4 or 2 decimals, from the same switch as the report number format and file
                ' choice.
                Dim format As Integer = CInt(IIf(ElriTor.Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo = True, 4, 2))
                ElriTor.OLD_FUNCTION.AddParameter(cmdAZI, "@decimali", System.Data.ParameterDirection.Input, format, SqlDbType.TinyInt, 0)


                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw ex

        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(conAZI)

        End Try
    End Sub

    ''' <summary>
    ''' Runs SP_READ_FATTURA_DIFFERITA and fills a table named RPT_FATTURASEMPLIFICATA, the name the
    ''' print method looks up. The command carries no parameters, so the rows depend on the
    ''' preparation call made just before. A query returning no rows yields an empty table, not
    ''' Nothing. On error the exception is rethrown and no table is returned.
    ''' </summary>
    Private Function fatturaAutomatica_GetDatiForFatturaSemplificata(ByVal codazienda As String, _
                                                      ByVal dataInizioRicerca As Date, _
                                                      ByVal dataFineRicerca As Date, _
                                                      ByVal codcliente As String) As DataTable
        Dim conAZI As New SqlConnection
        Dim cmdAZI As SqlCommand = Nothing
        Dim dtAZI As New DataTable("RPT_FATTURASEMPLIFICATA")
        Dim daAZI As SqlDataAdapter = Nothing
        Try
            conAZI.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            conAZI.Open()

            cmdAZI = conAZI.CreateCommand

            With cmdAZI
                .CommandTimeout = 0
                .CommandText = "SP_READ_FATTURA_DIFFERITA"
                .CommandType = CommandType.StoredProcedure
            End With

            ' Fill finds the connection already open and leaves it open, so closing is left to
            ' CheckConnection in Finally.
            daAZI = New SqlDataAdapter(cmdAZI)
            daAZI.Fill(dtAZI)

        Catch ex As Exception
            Throw ex

        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(conAZI)

        End Try
        Return dtAZI
    End Function


    ' FATTURA DIFFERITA DETTAGLIATA
    Private Sub fatturaAutomatica_StampaReportFatturaDifferitaDettagliata(ByRef iban As String, ByVal cliente As String, ByVal initdate As DateTime, ByVal enddate As DateTime, ByVal controlloIVA2021 As Integer, ByVal pdf As String, ByRef perrCode As Short)
        ' Detailed-layout twin of the simplified print, with the same ByRef iban and perrCode
        ' contract and the same parameter slots and totals. It differs in its _DG label codes,
        ' nomebreve as the fourth address row, the document title, and its own preparation and
        ' read calls. It also uses the table name RPT_FATTURADETTAGLIATA and the DETTAGLIATE
        ' report files. Being private, it is reachable only from within this class.
        Try
            Dim objRicerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0D, 0D, "", ElriTor.Values.ValueCallerToReturned.Report, ElriTor.Values.ModalityQuery.Load, "", ElriTor.Values.Applicativo.Retail)

            Try
            'prelevo dati cliente 
            strutturaCliente = objRicerca.getfullclientebycode(cliente)
            iban = strutturaCliente.iban

            Finally
            objRicerca.Dispose()
            objRicerca = Nothing
            End Try

            Dim param(68) As ElriTor.Values.ParametroReport

            param(0).NomeCampo = "AziendaR1"
            param(0).Valore = ElriTor.AppParameters.Proprietario.ToString()
            param(1).NomeCampo = "AziendaR2"
            param(1).Valore = ElriTor.AppParameters.ProprietarioIndirizzo
            param(2).NomeCampo = "AziendaR3"
            param(2).Valore = ElriTor.AppParameters.ProprietarioCAP & " " & ElriTor.AppParameters.ProprietarioCitta & "(" & ElriTor.AppParameters.ProprietarioProvincia & ")"


            Dim contenutoAziendaR4 As String = ""
            If ElriTor.AppParameters.ProprietarioPIVA <> "" Then
                contenutoAziendaR4 = ElriTor.Libreria_Impostazioni._DG("00270518") & ElriTor.AppParameters.ProprietarioPIVA & " "
            End If
            If ElriTor.AppParameters.ProprietarioCFIS <> "" Then
                contenutoAziendaR4 &= ElriTor.Libreria_Impostazioni._DG("00270519") & ElriTor.AppParameters.ProprietarioCFIS & " "
            End If

            param(3).NomeCampo = "AziendaR4"
            param(3).Valore = contenutoAziendaR4

            param(4).NomeCampo = "DestinatarioR1"
            param(4).Valore = strutturaCliente.denominazione
            param(5).NomeCampo = "DestinatarioR2"
            param(5).Valore = strutturaCliente.via
            param(6).NomeCampo = "DestinatarioR3"
            param(6).Valore = strutturaCliente.nomecomune
            param(7).NomeCampo = "DestinatarioR4"
            ' Here the fourth address row carries nomebreve, while the simplified layout leaves it
            ' empty.
            param(7).Valore = strutturaCliente.nomebreve

            param(8).NomeCampo = "IntestatarioR1"
            param(8).Valore = strutturaCliente.denominazione
            param(9).NomeCampo = "IntestatarioR2"
            param(9).Valore = strutturaCliente.via
            param(10).NomeCampo = "IntestatarioR3"
            param(10).Valore = strutturaCliente.nomecomune
            param(11).NomeCampo = "IntestatarioR4"
            param(11).Valore = strutturaCliente.nomebreve

            param(12).NomeCampo = "CodiceCliente"
            param(12).Valore = strutturaCliente.codice
            param(13).NomeCampo = "PartitaIva"
            param(13).Valore = strutturaCliente.piva

            param(14).NomeCampo = "CodiceFiscale"
            param(14).Valore = strutturaCliente.codfisc
            param(15).NomeCampo = "Agente"
            param(15).Valore = ElriTor.Libreria_Impostazioni._VG_UTENTE_nome

            param(16).NomeCampo = "TipoDocumento"
            ' This title is the only parameter value that names the layout; the totals rows match
            ' the simplified print slot for slot.
            param(16).Valore = "FATTURA DIFFERITA DETTAGLIATA"

            param(17).NomeCampo = "NumeroDocumento"
            param(17).Valore = _newFatt.Numero

            param(18).NomeCampo = "DataDocumento"
            param(18).Valore = CStr(_newFatt.Data)

            param(19).NomeCampo = "DescrizionePagamento"
            param(19).Valore = ""

            param(20).NomeCampo = "BancaAppoggio"
            param(20).Valore = ""

            param(21).NomeCampo = "Deposito"
            param(21).Valore = ""

            param(22).NomeCampo = "TotaleMerce"
            param(22).Valore = _totaleMerce


            param(23).NomeCampo = "ScontoSuTotale"
            param(23).Valore = ""

            Dim format As String = CStr(IIf(ElriTor.Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo = True, "0.0000", "0.00"))
            param(24).NomeCampo = "ScontoSuCliente"
            param(24).Valore = Microsoft.VisualBasic.Format(_totaleVariazioneSuFattura, format)

            param(25).NomeCampo = "TotaleNettoMerce"
            param(25).Valore = Microsoft.VisualBasic.Format(GetNettoMerce(perrCode), format)

            param(26).NomeCampo = "Trasporto"
            param(26).Valore = ""
            param(27).NomeCampo = "Imballo"
            param(27).Valore = ""
            param(28).NomeCampo = "SpeseBancarie"
            param(28).Valore = ""
            param(29).NomeCampo = "NumeroSpedizione"
            param(29).Valore = ""


            'iva1
            param(30).NomeCampo = "DescrizioneIvaR1"
            param(30).Valore = "IVA 0%"
            'iva2
            param(31).NomeCampo = "DescrizioneIvaR2"
            param(31).Valore = "IVA 4%"
            'iva3
            param(32).NomeCampo = "DescrizioneIvaR3"
            param(32).Valore = "IVA 10%"
            'iva4
            param(33).NomeCampo = "DescrizioneIvaR4"
            param(33).Valore = CStr(IIf(controlloIVA2021 = 1, "IVA 21%", "IVA 22%"))
            'iva5
            param(34).NomeCampo = "DescrizioneIvaR5"
            param(34).Valore = ""

            'impo1
            param(35).NomeCampo = "ImponibileIvaR1"
            param(35).Valore = _structTotali.ImpEsente
            'impo2
            param(36).NomeCampo = "ImponibileIvaR2"
            param(36).Valore = _structTotali.ImpQuattro
            'impo3
            param(37).NomeCampo = "ImponibileIvaR3"
            param(37).Valore = _structTotali.ImpDieci
            'impo4 
            param(38).NomeCampo = "ImponibileIvaR4"
            param(38).Valore = GetTotImpVenti(perrCode)
            'impo5
            param(39).NomeCampo = "ImponibileIvaR5"
            param(39).Valore = ""
            'aliqu1
            param(40).NomeCampo = "AliquotaIvaR1"
            param(40).Valore = "0,00"
            'aliqu2
            param(41).NomeCampo = "AliquotaIvaR2"
            param(41).Valore = "4,00"
            'aliqu3
            param(42).NomeCampo = "AliquotaIvaR3"
            param(42).Valore = "10,00"
            'aliqu4
            param(43).NomeCampo = "AliquotaIvaR4"
            param(43).Valore = CStr(IIf(controlloIVA2021 = 1, "21,00", "22,00"))
            'aliqu5
            param(44).NomeCampo = "AliquotaIvaR5"
            param(44).Valore = ""
            'import1
            param(45).NomeCampo = "ImportoIvaR1"
            param(45).Valore = _structTotali.IvaEsente
            'import2
            param(46).NomeCampo = "ImportoIvaR2"
            param(46).Valore = _structTotali.IvaQuattro
            'import3
            param(47).NomeCampo = "ImportoIvaR3"
            param(47).Valore = _structTotali.IvaDieci
            'import4
            param(48).NomeCampo = "ImportoIvaR4"
            param(48).Valore = GetTotIvaVenti(perrCode, controlloIVA2021)
            'import5
            param(49).NomeCampo = "ImportoIvaR5"
            param(49).Valore = ""

            param(50).NomeCampo = "TotaleImponibile"
            param(50).Valore = GetNettoConSpeseBancarie(perrCode)
            param(51).NomeCampo = "TotaleIva"
            param(51).Valore = GetTotaleIva(perrCode)
            param(52).NomeCampo = "SpeseArticolo15"
            param(52).Valore = ""
            param(53).NomeCampo = "SpeseBolli"
            param(53).Valore = ""
            param(54).NomeCampo = "TotaleDocumento"
            param(54).Valore = GetTotaleDocumento(perrCode)

            param(55).NomeCampo = "AbbuonoAnticipo"
            param(55).Valore = _abbuonoAnticipo.ToString()
            param(56).NomeCampo = "TotaleDaPagare"
            param(56).Valore = GetTotDaPagare(perrCode)

            param(57).NomeCampo = "ScadenzeEffetti"
            param(57).Valore = ""


            param(58).NomeCampo = "Vettori"
            param(58).Valore = ""
            param(59).NomeCampo = "DataRitiroMerce"
            param(59).Valore = ""
            param(60).NomeCampo = "OraRitiro"
            param(60).Valore = ""
            param(61).NomeCampo = "Porto"
            param(61).Valore = ""
            param(62).NomeCampo = "AspettoEsterioreDeiBeni"
            param(62).Valore = ""
            param(63).NomeCampo = "DataInizioTrasporto"
            param(63).Valore = ""
            param(64).NomeCampo = "OraInizio"
            param(64).Valore = ""
            param(65).NomeCampo = "TrasportoACura"
            param(65).Valore = ""
            param(66).NomeCampo = "CausaleDelTrasporto"
            param(66).Valore = ""
            param(67).NomeCampo = "NumeroColli"
            param(67).Valore = ""
            param(68).NomeCampo = "Peso"
            param(68).Valore = ""


            Dim dataReport As New DataSet("SETDATI")
            ' Same ordering rule: preparation first with the filters, then the read that produces
            ' the table checked below.
            fatturaAutomatica_ExecSpPreGetFatturaDettagliata(ElriTor.AppParameters.Azienda, initdate, enddate, cliente)

            dataReport.Tables.Add(fatturaAutomatica_GetDatiForFatturaDettagliata(ElriTor.AppParameters.Azienda, initdate, enddate, cliente))
            ' This name must match the one the detailed read method gives its table; otherwise
            ' perrCode becomes -2 and nothing prints.
            If IsNothing(dataReport.Tables("RPT_FATTURADETTAGLIATA")) Then
                perrCode = -2
                Exit Sub
            End If
            If perrCode = 0 Then

                Dim obj As NuovaReportViewer = New NuovaReportViewer()

                Dim s_report As String = ""

                ' The same precision switch picks the four-decimal 0000 file, under the
                ' fatturedifferitedettagliate path key.
                If ElriTor.Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo = True Then
                    s_report = ElriTor.AppParameters.Path + ElriTor.GestioneXml.GetValoreXML("..\..\Configs\Impostazioni.xml", "//pathReports" & "/" & "fatturedifferitedettagliate" & "/" & "@path") & "\FATTURE_DIFFERITE_DETTAGLIATE0000.rpt"
                Else
                    s_report = ElriTor.AppParameters.Path + ElriTor.GestioneXml.GetValoreXML("..\..\Configs\Impostazioni.xml", "//pathReports" & "/" & "fatturedifferitedettagliate" & "/" & "@path") & "\FATTURE_DIFFERITE_DETTAGLIATE.rpt"
                End If
                ' Same naming rule as the simplified PDF, so a simplified and a detailed invoice
                ' with the same number and date get the same file name under the same prefix.
                _reportPathSave = pdf & _newFatt.Numero & "_" & Microsoft.VisualBasic.Format(_newFatt.Data.Day, "00") & Microsoft.VisualBasic.Format(_newFatt.Data.Month, "00") & _newFatt.Data.Year.ToString() & ".pdf"

                obj.VisualizzaReport(s_report, param, dataReport, _reportPathSave)

            End If


        Catch ex As Exception
            ' As in the simplified print, errors are shown to the user and reported to the caller
            ' only through perrCode = -1.
            perrCode = -1
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try


    End Sub

End Class
