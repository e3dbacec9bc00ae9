#Region " Imports "

Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Data.SqlClient

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports ConsoleIxnedor

Imports ElriTor.OLD_FUNCTION

#End Region

Partial Public Class ReportViewer

    Inherits Form


#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Metodo per la configurazione dei parametri nel report.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ParametersConfigure()

        ' Fills the parameters of the report already loaded in _report, choosing the names and
        ' values from _reportToView. Each name passed to SetParameterValue must match a parameter
        ' defined in that report file, so a rename on either side needs the same change on the
        ' other. There is no Case Else, so a report type not listed here gets no parameters set at
        ' all. For the document types, the matching _dati object must be filled before this runs,
        ' because every value is read from it at this moment. If that object was left at Nothing,
        ' the first member access in its case throws.
        Select Case Me._reportToView
            ' The listing reports in this group take their four parameters from the form fields,
            ' not from a data object. The caller must set the dates, _ragioneSociale and _azienda
            ' before this runs, because whatever those fields hold is what the report prints.
            Case ElriTor.Values.Report.PARANCHINO
                ' PARANCHINO sends the four listing parameters straight from the form fields, with
                ' no addDoubleZero and no conversion, so each report parameter receives the
                ' field's value exactly as held. Select Case in VB runs only the first matching
                ' Case and never falls through. That is why PARANCHINO_ORDINI,
                ' STAMPACHIUSURAFONDOCASSA and the stock cases below repeat these same four lines
                ' instead of sharing them.
                Me._report.SetParameterValue("dataInizioVendita", Me._dataInizioVenditaArticoli)
                ' The end date is sent beside the start date without any comparison. If the caller
                ' sets an end earlier than the start, that inverted range reaches the report
                ' unchanged, and nothing in this method reacts to it.
                Me._report.SetParameterValue("dataFineVendita", Me._dataFineVenditaArticoli)
                ' The company name is passed as the field holds it, with no trimming or
                ' formatting. A caller that wants a particular spelling on the header has to put
                ' it into _ragioneSociale beforehand.
                Me._report.SetParameterValue("nomeRagioneSociale", Me._ragioneSociale)
                ' For PARANCHINO the deposit parameter carries the form's selected deposit from
                ' _azienda. PARANCHINO_ANNULL, just below, gives the same parameter name a
                ' different value, so the two reports can show different headers for the same form
                ' state.
                Me._report.SetParameterValue("depositoAzienda", Me._azienda)

            ' PARANCHINO_ANNULL reads the first three values from the same three fields as
            ' PARANCHINO and differs only in the fourth parameter. Changing the date or company
            ' lines here without changing PARANCHINO puts the two headers out of step.
            Case ElriTor.Values.Report.PARANCHINO_ANNULL
                Me._report.SetParameterValue("dataInizioVendita", Me._dataInizioVenditaArticoli)
                Me._report.SetParameterValue("dataFineVendita", Me._dataFineVenditaArticoli)
                Me._report.SetParameterValue("nomeRagioneSociale", Me._ragioneSociale)
                ' depositoAzienda gets the fixed text "Tutti i depositi" here, not _azienda. The
                ' header shows that label whichever deposit the form has selected.
                Me._report.SetParameterValue("depositoAzienda", "Tutti i depositi")

            ' PARANCHINO_ORDINI sends exactly the same four names and values as PARANCHINO,
            ' including _azienda as the deposit. The two cases are separate copies, so an edit to
            ' one has no effect on the other.
            Case ElriTor.Values.Report.PARANCHINO_ORDINI
                Me._report.SetParameterValue("dataInizioVendita", Me._dataInizioVenditaArticoli)
                Me._report.SetParameterValue("dataFineVendita", Me._dataFineVenditaArticoli)
                Me._report.SetParameterValue("nomeRagioneSociale", Me._ragioneSociale)
                Me._report.SetParameterValue("depositoAzienda", Me._azienda)

            ' STAMPACHIUSURAFONDOCASSA uses the same four listing parameters with the selected
            ' deposit. As in the other listing cases, the only date values sent are the two
            ' sales-period fields, so those are what the report receives as its range.
            Case ElriTor.Values.Report.STAMPACHIUSURAFONDOCASSA
                Me._report.SetParameterValue("dataInizioVendita", Me._dataInizioVenditaArticoli)
                Me._report.SetParameterValue("dataFineVendita", Me._dataFineVenditaArticoli)
                Me._report.SetParameterValue("nomeRagioneSociale", Me._ragioneSociale)
                Me._report.SetParameterValue("depositoAzienda", Me._azienda)

            ' STORICOCHIUSURE takes its dates and company name from the same form fields as the
            ' other listing cases. Only its deposit line differs from PARANCHINO.
            Case ElriTor.Values.Report.STORICOCHIUSURE
                Me._report.SetParameterValue("dataInizioVendita", Me._dataInizioVenditaArticoli)
                Me._report.SetParameterValue("dataFineVendita", Me._dataFineVenditaArticoli)
                Me._report.SetParameterValue("nomeRagioneSociale", Me._ragioneSociale)
                ' Like PARANCHINO_ANNULL, this case sends the fixed "Tutti i depositi" label
                ' instead of _azienda.
                Me._report.SetParameterValue("depositoAzienda", "Tutti i depositi")

            ' DOCUMENTO_GENERICO is the base of the shared document layout. It sets 69 parameters,
            ' and every one is read from _datiDocumentoGenerico. Comparing a later document case
            ' with this one line by line shows where that case adds a parameter or prepares a
            ' value differently.
            Case ElriTor.Values.Report.DOCUMENTO_GENERICO

                ' Company, recipient and account holder are each sent as four separate lines, R1
                ' to R4. A longer address has no parameter to go into unless the report and this
                ' code both gain one.
                Me._report.SetParameterValue("AziendaR1", Me._datiDocumentoGenerico.AziendaR1)
                ' The remaining company lines are sent one by one, including empty ones. Nothing
                ' here moves a later line up to fill a blank earlier one, so a company with only
                ' two address lines still sends R3 and R4 with whatever the data object holds for
                ' them.
                Me._report.SetParameterValue("AziendaR2", Me._datiDocumentoGenerico.AziendaR2)
                Me._report.SetParameterValue("AziendaR3", Me._datiDocumentoGenerico.AziendaR3)
                Me._report.SetParameterValue("AziendaR4", Me._datiDocumentoGenerico.AziendaR4)

                ' The recipient block reads its own four properties. Nothing copies the company or
                ' account holder lines into it when it is empty, so each block prints only what
                ' was put into its own properties.
                Me._report.SetParameterValue("DestinatarioR1", Me._datiDocumentoGenerico.DestinatarioR1)
                Me._report.SetParameterValue("DestinatarioR2", Me._datiDocumentoGenerico.DestinatarioR2)
                Me._report.SetParameterValue("DestinatarioR3", Me._datiDocumentoGenerico.DestinatarioR3)
                Me._report.SetParameterValue("DestinatarioR4", Me._datiDocumentoGenerico.DestinatarioR4)

                ' The account holder block is a third, independent set of four lines. It can
                ' differ from the recipient block above, and this code neither compares nor merges
                ' the two.
                Me._report.SetParameterValue("IntestatarioR1", Me._datiDocumentoGenerico.IntestatarioR1)
                Me._report.SetParameterValue("IntestatarioR2", Me._datiDocumentoGenerico.IntestatarioR2)
                Me._report.SetParameterValue("IntestatarioR3", Me._datiDocumentoGenerico.IntestatarioR3)
                Me._report.SetParameterValue("IntestatarioR4", Me._datiDocumentoGenerico.IntestatarioR4)

                ' The customer code, VAT number and tax code are passed as they are, with no
                ' formatting or validation here. Any check of length or format has to happen
                ' before the data object is filled.
                Me._report.SetParameterValue("CodiceCliente", Me._datiDocumentoGenerico.CodiceCliente)
                Me._report.SetParameterValue("PartitaIva", Me._datiDocumentoGenerico.PartitaIva)
                Me._report.SetParameterValue("CodiceFiscale", Me._datiDocumentoGenerico.CodiceFiscale)
                Me._report.SetParameterValue("Agente", Me._datiDocumentoGenerico.Agente)
                ' TipoDocumento is read from the data object, not derived from _reportToView. The
                ' case selected by _reportToView decides which data object and which names are
                ' used, but the type text printed is whatever this property holds. The two are not
                ' checked against each other.
                Me._report.SetParameterValue("TipoDocumento", Me._datiDocumentoGenerico.TipoDocumento)
                ' NumeroDocumento and DataDocumento are sent unchanged, so the report receives the
                ' number and the date in whatever type and form the data object stores them.
                Me._report.SetParameterValue("NumeroDocumento", Me._datiDocumentoGenerico.NumeroDocumento)
                Me._report.SetParameterValue("DataDocumento", Me._datiDocumentoGenerico.DataDocumento)
                Me._report.SetParameterValue("DescrizionePagamento", Me._datiDocumentoGenerico.DescrizionePagamento)
                Me._report.SetParameterValue("BancaAppoggio", Me._datiDocumentoGenerico.BancaAppoggio)

                ' Deposito comes from the data object here, not from the _azienda field that the
                ' listing cases use. A document can therefore show a deposit different from the
                ' one selected on the form.
                Me._report.SetParameterValue("Deposito", Me._datiDocumentoGenerico.Deposito)
                ' Amount fields are passed through addDoubleZero before reaching the report. In
                ' this case the text fields, the AliquotaIva values, Trasporto, Imballo and Peso
                ' are passed unchanged. Moving a field into or out of addDoubleZero changes what
                ' the report receives for that parameter.
                Me._report.SetParameterValue("TotaleMerce", addDoubleZero(Me._datiDocumentoGenerico.TotaleMerce))
                ' The two discounts go to separate parameters. Nothing here combines them or
                ' checks that TotaleNettoMerce equals TotaleMerce less the discounts, because each
                ' total arrives already computed before this method runs. For example, with
                ' TotaleMerce at 100 and each discount at 10, the report shows whatever
                ' TotaleNettoMerce holds, even if that is not 80.
                Me._report.SetParameterValue("ScontoSuTotale", addDoubleZero(Me._datiDocumentoGenerico.ScontoSuTotale))
                Me._report.SetParameterValue("ScontoSuCliente", addDoubleZero(Me._datiDocumentoGenerico.ScontoSuCliente))
                Me._report.SetParameterValue("TotaleNettoMerce", addDoubleZero(Me._datiDocumentoGenerico.TotaleNettoMerce))

                Me._report.SetParameterValue("Trasporto", Me._datiDocumentoGenerico.Trasporto)
                Me._report.SetParameterValue("Imballo", Me._datiDocumentoGenerico.Imballo)
                Me._report.SetParameterValue("SpeseBancarie", addDoubleZero(Me._datiDocumentoGenerico.SpeseBancarie))
                ' NumeroSpedizione is sent unchanged, while SpeseBancarie on the line above goes
                ' through addDoubleZero, even though both sit in the same block.
                Me._report.SetParameterValue("NumeroSpedizione", Me._datiDocumentoGenerico.NumeroSpedizione)

                ' The VAT summary has five rows, R1 to R5, each made of a description, a taxable
                ' amount, a rate and a tax amount across the four groups below. A sixth row needs
                ' a new parameter in the report and one more line in each group.
                Me._report.SetParameterValue("DescrizioneIvaR1", Me._datiDocumentoGenerico.DescrizioneIvaR1)
                ' All five VAT rows are always sent, even when a document uses fewer rates. For a
                ' document with two rates, rows R3 to R5 still reach the report with whatever the
                ' data object holds for them, so the object must be filled so that the unused rows
                ' print as intended.
                Me._report.SetParameterValue("DescrizioneIvaR2", Me._datiDocumentoGenerico.DescrizioneIvaR2)
                Me._report.SetParameterValue("DescrizioneIvaR3", Me._datiDocumentoGenerico.DescrizioneIvaR3)
                Me._report.SetParameterValue("DescrizioneIvaR4", Me._datiDocumentoGenerico.DescrizioneIvaR4)
                Me._report.SetParameterValue("DescrizioneIvaR5", Me._datiDocumentoGenerico.DescrizioneIvaR5)

                ' Each row's taxable amount goes through addDoubleZero, while the row's
                ' description above and its rate below do not. Within one VAT row, two of the four
                ' values are therefore prepared and two are passed as stored.
                Me._report.SetParameterValue("ImponibileIvaR1", addDoubleZero(Me._datiDocumentoGenerico.ImponibileIvaR1))
                Me._report.SetParameterValue("ImponibileIvaR2", addDoubleZero(Me._datiDocumentoGenerico.ImponibileIvaR2))
                Me._report.SetParameterValue("ImponibileIvaR3", addDoubleZero(Me._datiDocumentoGenerico.ImponibileIvaR3))
                Me._report.SetParameterValue("ImponibileIvaR4", addDoubleZero(Me._datiDocumentoGenerico.ImponibileIvaR4))
                Me._report.SetParameterValue("ImponibileIvaR5", addDoubleZero(Me._datiDocumentoGenerico.ImponibileIvaR5))

                ' The rates are sent unchanged. Nothing here computes a row's tax from its taxable
                ' amount and rate. For example, a row with taxable 100 and rate 22 prints whatever
                ' ImportoIvaR1 holds, whether or not that is 22.
                Me._report.SetParameterValue("AliquotaIvaR1", Me._datiDocumentoGenerico.AliquotaIvaR1)
                Me._report.SetParameterValue("AliquotaIvaR2", Me._datiDocumentoGenerico.AliquotaIvaR2)
                Me._report.SetParameterValue("AliquotaIvaR3", Me._datiDocumentoGenerico.AliquotaIvaR3)
                Me._report.SetParameterValue("AliquotaIvaR4", Me._datiDocumentoGenerico.AliquotaIvaR4)
                Me._report.SetParameterValue("AliquotaIvaR5", Me._datiDocumentoGenerico.AliquotaIvaR5)

                ' The tax amounts go through addDoubleZero like the taxable amounts. Each of rows
                ' R1 to R5 therefore sends two prepared values and two unchanged ones.
                Me._report.SetParameterValue("ImportoIvaR1", addDoubleZero(Me._datiDocumentoGenerico.ImportoIvaR1))
                Me._report.SetParameterValue("ImportoIvaR2", addDoubleZero(Me._datiDocumentoGenerico.ImportoIvaR2))
                Me._report.SetParameterValue("ImportoIvaR3", addDoubleZero(Me._datiDocumentoGenerico.ImportoIvaR3))
                Me._report.SetParameterValue("ImportoIvaR4", addDoubleZero(Me._datiDocumentoGenerico.ImportoIvaR4))
                Me._report.SetParameterValue("ImportoIvaR5", addDoubleZero(Me._datiDocumentoGenerico.ImportoIvaR5))

                ' The two summary totals are their own properties, not sums of the five rows
                ' computed here. If the rows and the totals disagree in the data object, the
                ' report receives both exactly as given.
                Me._report.SetParameterValue("TotaleImponibile", addDoubleZero(Me._datiDocumentoGenerico.TotaleImponibile))
                Me._report.SetParameterValue("TotaleIva", addDoubleZero(Me._datiDocumentoGenerico.TotaleIva))

                ' The two extra charges go through addDoubleZero, like the other amounts in this
                ' block.
                Me._report.SetParameterValue("SpeseArticolo15", addDoubleZero(Me._datiDocumentoGenerico.SpeseArticolo15))
                Me._report.SetParameterValue("SpeseBolli", addDoubleZero(Me._datiDocumentoGenerico.SpeseBolli))
                ' TotaleDocumento, AbbuonoAnticipo and TotaleDaPagare are three independent
                ' values, and no subtraction happens here. If TotaleDocumento is 122 and
                ' AbbuonoAnticipo is 22, the report shows TotaleDaPagare as the data object holds
                ' it, whether or not that is 100.
                Me._report.SetParameterValue("TotaleDocumento", addDoubleZero(Me._datiDocumentoGenerico.TotaleDocumento))
                Me._report.SetParameterValue("AbbuonoAnticipo", addDoubleZero(Me._datiDocumentoGenerico.AbbuonoAnticipo))
                Me._report.SetParameterValue("TotaleDaPagare", addDoubleZero(Me._datiDocumentoGenerico.TotaleDaPagare))

                ' All the due dates travel in this single parameter. The layout has no per-row
                ' due-date parameters, so the caller has to pack every instalment into
                ' ScadenzeEffetti.
                Me._report.SetParameterValue("ScadenzeEffetti", Me._datiDocumentoGenerico.ScadenzeEffetti)

                ' From here to Peso, every transport value in this case is passed unchanged, each
                ' read straight from the data object.
                Me._report.SetParameterValue("Vettori", Me._datiDocumentoGenerico.Vettori)
                Me._report.SetParameterValue("DataRitiroMerce", Me._datiDocumentoGenerico.DataRitiroMerce)
                Me._report.SetParameterValue("OraRitiro", Me._datiDocumentoGenerico.OraRitiro)
                Me._report.SetParameterValue("Porto", Me._datiDocumentoGenerico.Porto)
                Me._report.SetParameterValue("AspettoEsterioreDeiBeni", Me._datiDocumentoGenerico.AspettoEsterioreDeiBeni)
                ' The transport start date and start time are separate parameters, as are the
                ' pickup date and time above. This code never joins a date with its time.
                Me._report.SetParameterValue("DataInizioTrasporto", Me._datiDocumentoGenerico.DataInizioTrasporto)
                Me._report.SetParameterValue("OraInizio", Me._datiDocumentoGenerico.OraInizio)
                Me._report.SetParameterValue("TrasportoACura", Me._datiDocumentoGenerico.TrasportoACura)
                Me._report.SetParameterValue("CausaleDelTrasporto", Me._datiDocumentoGenerico.CausaleDelTrasporto)
                Me._report.SetParameterValue("NumeroColli", Me._datiDocumentoGenerico.NumeroColli)
                Me._report.SetParameterValue("Peso", Me._datiDocumentoGenerico.Peso)

            ' DDT uses its own set of parameter names, distinct from the one shared by
            ' DOCUMENTO_GENERICO and the issued documents. A report file built for one set cannot
            ' be loaded for the other.
            Case ElriTor.Values.Report.DDT
                ' Several DDT parameter names differ from the fields that feed them.
                ' ragSocMittenteVia is filled from indirizzoMittente, and intestazioneAzienda from
                ' intestazioneAziendaDest. The mapping is only visible here.
                Me._report.SetParameterValue("ragSocMittente", Me._datiDDT.ragSocMittente)
                ' The sender's address is split over street, postal code, city and province, which
                ' are four separate parameters. A caller that holds the address as one string has
                ' to split it before filling the object, because nothing here does so.
                Me._report.SetParameterValue("ragSocMittenteVia", Me._datiDDT.indirizzoMittente)
                Me._report.SetParameterValue("ragSocMittenteCAP", Me._datiDDT.CAPMittente)
                Me._report.SetParameterValue("ragSocMittenteCitta", Me._datiDDT.cittaMittente)
                Me._report.SetParameterValue("ragSocMittenteProvincia", Me._datiDDT.provinciaMittente)
                ' docTrasportoHeader is sent as stored, so the heading text of this document comes
                ' entirely from the data object.
                Me._report.SetParameterValue("docTrasportoHeader", Me._datiDDT.docTrasportoHeader)
                Me._report.SetParameterValue("intestazioneAzienda", Me._datiDDT.intestazioneAziendaDest)
                ' The company code and the company VAT number are separate parameters from the
                ' header text on the line above, each read from its own property.
                Me._report.SetParameterValue("codiceAzienda", Me._datiDDT.codiceAzienda)
                Me._report.SetParameterValue("partitaIvaAzienda", Me._datiDDT.partitaIvaAzienda)
                ' DDT sends the recipient as one parameter rather than the four lines of the
                ' document layout. A multi-line recipient therefore has to be prepared inside this
                ' single value.
                Me._report.SetParameterValue("destinatario", Me._datiDDT.destinatario)
                ' The quantity goes through addDoubleZero together with the three totals below it.
                ' It is the only value in this case that is not a total and is still prepared that
                ' way.
                Me._report.SetParameterValue("qtaEvasaInUdmRiord", addDoubleZero(Me._datiDDT.qtaEvasaInUdmRiord))
                ' The gross, net and discount totals are read independently, and nothing here
                ' checks that totNetto equals totLordo less totSconto. For example, totLordo 50
                ' and totSconto 5 print beside whatever totNetto holds, whether or not that is 45.
                Me._report.SetParameterValue("totLordo", addDoubleZero(Me._datiDDT.totLordo))
                Me._report.SetParameterValue("totNetto", addDoubleZero(Me._datiDDT.totNetto))
                Me._report.SetParameterValue("totSconto", addDoubleZero(Me._datiDDT.totSconto))

            ' DOCUMENTO_DI_TRASPORTO_EMESSO, FATTURA_EMESSA, RICEVUTEFISCALI and both
            ' FATTUREDIFFERITE cases send the same parameter names as DOCUMENTO_GENERICO, each
            ' from its own data object, plus a few extras. A parameter added to that shared layout
            ' has to be added in every one of these cases.
            Case ElriTor.Values.Report.DOCUMENTO_DI_TRASPORTO_EMESSO
                ' DOCUMENTO_DI_TRASPORTO_EMESSO reads every value from _datiDDTEMESSO and sets 71
                ' parameters: the 69 of DOCUMENTO_GENERICO plus destinazione and note. Despite the
                ' similar name, it shares no parameter name with the DDT case above.
                Me._report.SetParameterValue("AziendaR1", Me._datiDDTEMESSO.AziendaR1)
                Me._report.SetParameterValue("AziendaR2", Me._datiDDTEMESSO.AziendaR2)
                Me._report.SetParameterValue("AziendaR3", Me._datiDDTEMESSO.AziendaR3)
                Me._report.SetParameterValue("AziendaR4", Me._datiDDTEMESSO.AziendaR4)

                Me._report.SetParameterValue("DestinatarioR1", Me._datiDDTEMESSO.DestinatarioR1)
                Me._report.SetParameterValue("DestinatarioR2", Me._datiDDTEMESSO.DestinatarioR2)
                Me._report.SetParameterValue("DestinatarioR3", Me._datiDDTEMESSO.DestinatarioR3)
                Me._report.SetParameterValue("DestinatarioR4", Me._datiDDTEMESSO.DestinatarioR4)

                Me._report.SetParameterValue("IntestatarioR1", Me._datiDDTEMESSO.IntestatarioR1)
                Me._report.SetParameterValue("IntestatarioR2", Me._datiDDTEMESSO.IntestatarioR2)
                Me._report.SetParameterValue("IntestatarioR3", Me._datiDDTEMESSO.IntestatarioR3)
                Me._report.SetParameterValue("IntestatarioR4", Me._datiDDTEMESSO.IntestatarioR4)

                ' The customer identity fields and the document heading values are sent unchanged,
                ' the same way as in DOCUMENTO_GENERICO.
                Me._report.SetParameterValue("CodiceCliente", Me._datiDDTEMESSO.CodiceCliente)
                Me._report.SetParameterValue("PartitaIva", Me._datiDDTEMESSO.PartitaIva)
                Me._report.SetParameterValue("CodiceFiscale", Me._datiDDTEMESSO.CodiceFiscale)
                Me._report.SetParameterValue("Agente", Me._datiDDTEMESSO.Agente)
                Me._report.SetParameterValue("TipoDocumento", Me._datiDDTEMESSO.TipoDocumento)
                Me._report.SetParameterValue("NumeroDocumento", Me._datiDDTEMESSO.NumeroDocumento)
                Me._report.SetParameterValue("DataDocumento", Me._datiDDTEMESSO.DataDocumento)
                Me._report.SetParameterValue("DescrizionePagamento", Me._datiDDTEMESSO.DescrizionePagamento)
                Me._report.SetParameterValue("BancaAppoggio", Me._datiDDTEMESSO.BancaAppoggio)

                ' Deposito comes from the data object here as well, not from the form's _azienda
                ' field.
                Me._report.SetParameterValue("Deposito", Me._datiDDTEMESSO.Deposito)
                ' The four goods totals go through addDoubleZero, in the same pattern as the base
                ' case.
                Me._report.SetParameterValue("TotaleMerce", addDoubleZero(Me._datiDDTEMESSO.TotaleMerce))
                Me._report.SetParameterValue("ScontoSuTotale", addDoubleZero(Me._datiDDTEMESSO.ScontoSuTotale))
                Me._report.SetParameterValue("ScontoSuCliente", addDoubleZero(Me._datiDDTEMESSO.ScontoSuCliente))
                Me._report.SetParameterValue("TotaleNettoMerce", addDoubleZero(Me._datiDDTEMESSO.TotaleNettoMerce))

                Me._report.SetParameterValue("Trasporto", Me._datiDDTEMESSO.Trasporto)
                Me._report.SetParameterValue("Imballo", Me._datiDDTEMESSO.Imballo)
                Me._report.SetParameterValue("SpeseBancarie", addDoubleZero(Me._datiDDTEMESSO.SpeseBancarie))
                Me._report.SetParameterValue("NumeroSpedizione", Me._datiDDTEMESSO.NumeroSpedizione)

                ' The five VAT rows follow the same scheme as in DOCUMENTO_GENERICO. Descriptions
                ' and rates are passed unchanged, while taxable amounts and tax amounts go through
                ' addDoubleZero.
                Me._report.SetParameterValue("DescrizioneIvaR1", Me._datiDDTEMESSO.DescrizioneIvaR1)
                Me._report.SetParameterValue("DescrizioneIvaR2", Me._datiDDTEMESSO.DescrizioneIvaR2)
                Me._report.SetParameterValue("DescrizioneIvaR3", Me._datiDDTEMESSO.DescrizioneIvaR3)
                Me._report.SetParameterValue("DescrizioneIvaR4", Me._datiDDTEMESSO.DescrizioneIvaR4)
                Me._report.SetParameterValue("DescrizioneIvaR5", Me._datiDDTEMESSO.DescrizioneIvaR5)

                Me._report.SetParameterValue("ImponibileIvaR1", addDoubleZero(Me._datiDDTEMESSO.ImponibileIvaR1))
                Me._report.SetParameterValue("ImponibileIvaR2", addDoubleZero(Me._datiDDTEMESSO.ImponibileIvaR2))
                Me._report.SetParameterValue("ImponibileIvaR3", addDoubleZero(Me._datiDDTEMESSO.ImponibileIvaR3))
                Me._report.SetParameterValue("ImponibileIvaR4", addDoubleZero(Me._datiDDTEMESSO.ImponibileIvaR4))
                Me._report.SetParameterValue("ImponibileIvaR5", addDoubleZero(Me._datiDDTEMESSO.ImponibileIvaR5))

                Me._report.SetParameterValue("AliquotaIvaR1", Me._datiDDTEMESSO.AliquotaIvaR1)
                Me._report.SetParameterValue("AliquotaIvaR2", Me._datiDDTEMESSO.AliquotaIvaR2)
                Me._report.SetParameterValue("AliquotaIvaR3", Me._datiDDTEMESSO.AliquotaIvaR3)
                Me._report.SetParameterValue("AliquotaIvaR4", Me._datiDDTEMESSO.AliquotaIvaR4)
                Me._report.SetParameterValue("AliquotaIvaR5", Me._datiDDTEMESSO.AliquotaIvaR5)

                Me._report.SetParameterValue("ImportoIvaR1", addDoubleZero(Me._datiDDTEMESSO.ImportoIvaR1))
                Me._report.SetParameterValue("ImportoIvaR2", addDoubleZero(Me._datiDDTEMESSO.ImportoIvaR2))
                Me._report.SetParameterValue("ImportoIvaR3", addDoubleZero(Me._datiDDTEMESSO.ImportoIvaR3))
                Me._report.SetParameterValue("ImportoIvaR4", addDoubleZero(Me._datiDDTEMESSO.ImportoIvaR4))
                Me._report.SetParameterValue("ImportoIvaR5", addDoubleZero(Me._datiDDTEMESSO.ImportoIvaR5))

                ' The summary totals and the final amounts below are taken as stored in
                ' _datiDDTEMESSO, not computed from the VAT rows above.
                Me._report.SetParameterValue("TotaleImponibile", addDoubleZero(Me._datiDDTEMESSO.TotaleImponibile))
                Me._report.SetParameterValue("TotaleIva", addDoubleZero(Me._datiDDTEMESSO.TotaleIva))

                Me._report.SetParameterValue("SpeseArticolo15", addDoubleZero(Me._datiDDTEMESSO.SpeseArticolo15))
                Me._report.SetParameterValue("SpeseBolli", addDoubleZero(Me._datiDDTEMESSO.SpeseBolli))
                Me._report.SetParameterValue("TotaleDocumento", addDoubleZero(Me._datiDDTEMESSO.TotaleDocumento))
                Me._report.SetParameterValue("AbbuonoAnticipo", addDoubleZero(Me._datiDDTEMESSO.AbbuonoAnticipo))
                Me._report.SetParameterValue("TotaleDaPagare", addDoubleZero(Me._datiDDTEMESSO.TotaleDaPagare))

                ' The due dates again travel as one value, so the caller packs all instalments
                ' into this property.
                Me._report.SetParameterValue("ScadenzeEffetti", Me._datiDDTEMESSO.ScadenzeEffetti)

                ' The transport block is sent unchanged up to NumeroColli. Of this block, only
                ' Peso is prepared differently from the base case.
                Me._report.SetParameterValue("Vettori", Me._datiDDTEMESSO.Vettori)
                Me._report.SetParameterValue("DataRitiroMerce", Me._datiDDTEMESSO.DataRitiroMerce)
                Me._report.SetParameterValue("OraRitiro", Me._datiDDTEMESSO.OraRitiro)
                Me._report.SetParameterValue("Porto", Me._datiDDTEMESSO.Porto)
                Me._report.SetParameterValue("AspettoEsterioreDeiBeni", Me._datiDDTEMESSO.AspettoEsterioreDeiBeni)
                Me._report.SetParameterValue("DataInizioTrasporto", Me._datiDDTEMESSO.DataInizioTrasporto)
                Me._report.SetParameterValue("OraInizio", Me._datiDDTEMESSO.OraInizio)
                Me._report.SetParameterValue("TrasportoACura", Me._datiDDTEMESSO.TrasportoACura)
                Me._report.SetParameterValue("CausaleDelTrasporto", Me._datiDDTEMESSO.CausaleDelTrasporto)
                Me._report.SetParameterValue("NumeroColli", Me._datiDDTEMESSO.NumeroColli)
                ' In this case Peso goes through addDoubleZero, whereas DOCUMENTO_GENERICO passes
                ' it unchanged. The same parameter name therefore receives differently prepared
                ' values depending on the report type.
                Me._report.SetParameterValue("Peso", addDoubleZero(Me._datiDDTEMESSO.Peso))
                ' destinazione and note are sent only here, in FATTURA_EMESSA and in
                ' RICEVUTEFISCALI. The two FATTUREDIFFERITE cases and DOCUMENTO_GENERICO do not
                ' set them.
                Me._report.SetParameterValue("destinazione", Me._datiDDTEMESSO.Destinazione)
                ' The parameter names destinazione and note are written in lower case, while the
                ' properties that feed them are Destinazione and Note. The quoted string is what
                ' binds to the report, so renaming a property leaves the parameter name as it is.
                Me._report.SetParameterValue("note", Me._datiDDTEMESSO.Note)

            ' FATTURA_EMESSA sets the largest group of parameters in this method, 73 in all: the
            ' 69 shared ones, destinazione and note, and the two extra ones at its end. Every
            ' value is read from _datiFATTURAEMESSA.
            Case ElriTor.Values.Report.FATTURA_EMESSA
                Me._report.SetParameterValue("AziendaR1", Me._datiFATTURAEMESSA.AziendaR1)
                Me._report.SetParameterValue("AziendaR2", Me._datiFATTURAEMESSA.AziendaR2)
                Me._report.SetParameterValue("AziendaR3", Me._datiFATTURAEMESSA.AziendaR3)
                Me._report.SetParameterValue("AziendaR4", Me._datiFATTURAEMESSA.AziendaR4)

                Me._report.SetParameterValue("DestinatarioR1", Me._datiFATTURAEMESSA.DestinatarioR1)
                Me._report.SetParameterValue("DestinatarioR2", Me._datiFATTURAEMESSA.DestinatarioR2)
                Me._report.SetParameterValue("DestinatarioR3", Me._datiFATTURAEMESSA.DestinatarioR3)
                Me._report.SetParameterValue("DestinatarioR4", Me._datiFATTURAEMESSA.DestinatarioR4)

                Me._report.SetParameterValue("IntestatarioR1", Me._datiFATTURAEMESSA.IntestatarioR1)
                Me._report.SetParameterValue("IntestatarioR2", Me._datiFATTURAEMESSA.IntestatarioR2)
                Me._report.SetParameterValue("IntestatarioR3", Me._datiFATTURAEMESSA.IntestatarioR3)
                Me._report.SetParameterValue("IntestatarioR4", Me._datiFATTURAEMESSA.IntestatarioR4)

                Me._report.SetParameterValue("CodiceCliente", Me._datiFATTURAEMESSA.CodiceCliente)
                Me._report.SetParameterValue("PartitaIva", Me._datiFATTURAEMESSA.PartitaIva)
                Me._report.SetParameterValue("CodiceFiscale", Me._datiFATTURAEMESSA.CodiceFiscale)
                Me._report.SetParameterValue("Agente", Me._datiFATTURAEMESSA.Agente)
                Me._report.SetParameterValue("TipoDocumento", Me._datiFATTURAEMESSA.TipoDocumento)
                Me._report.SetParameterValue("NumeroDocumento", Me._datiFATTURAEMESSA.NumeroDocumento)
                Me._report.SetParameterValue("DataDocumento", Me._datiFATTURAEMESSA.DataDocumento)
                Me._report.SetParameterValue("DescrizionePagamento", Me._datiFATTURAEMESSA.DescrizionePagamento)
                Me._report.SetParameterValue("BancaAppoggio", Me._datiFATTURAEMESSA.BancaAppoggio)

                Me._report.SetParameterValue("Deposito", Me._datiFATTURAEMESSA.Deposito)
                ' The goods totals and discounts go through addDoubleZero, as in the other
                ' document cases.
                Me._report.SetParameterValue("TotaleMerce", addDoubleZero(Me._datiFATTURAEMESSA.TotaleMerce))
                Me._report.SetParameterValue("ScontoSuTotale", addDoubleZero(Me._datiFATTURAEMESSA.ScontoSuTotale))
                Me._report.SetParameterValue("ScontoSuCliente", addDoubleZero(Me._datiFATTURAEMESSA.ScontoSuCliente))
                Me._report.SetParameterValue("TotaleNettoMerce", addDoubleZero(Me._datiFATTURAEMESSA.TotaleNettoMerce))

                Me._report.SetParameterValue("Trasporto", Me._datiFATTURAEMESSA.Trasporto)
                Me._report.SetParameterValue("Imballo", Me._datiFATTURAEMESSA.Imballo)
                Me._report.SetParameterValue("SpeseBancarie", addDoubleZero(Me._datiFATTURAEMESSA.SpeseBancarie))
                Me._report.SetParameterValue("NumeroSpedizione", Me._datiFATTURAEMESSA.NumeroSpedizione)

                Me._report.SetParameterValue("DescrizioneIvaR1", Me._datiFATTURAEMESSA.DescrizioneIvaR1)
                Me._report.SetParameterValue("DescrizioneIvaR2", Me._datiFATTURAEMESSA.DescrizioneIvaR2)
                Me._report.SetParameterValue("DescrizioneIvaR3", Me._datiFATTURAEMESSA.DescrizioneIvaR3)
                Me._report.SetParameterValue("DescrizioneIvaR4", Me._datiFATTURAEMESSA.DescrizioneIvaR4)
                Me._report.SetParameterValue("DescrizioneIvaR5", Me._datiFATTURAEMESSA.DescrizioneIvaR5)

                Me._report.SetParameterValue("ImponibileIvaR1", addDoubleZero(Me._datiFATTURAEMESSA.ImponibileIvaR1))
                Me._report.SetParameterValue("ImponibileIvaR2", addDoubleZero(Me._datiFATTURAEMESSA.ImponibileIvaR2))
                Me._report.SetParameterValue("ImponibileIvaR3", addDoubleZero(Me._datiFATTURAEMESSA.ImponibileIvaR3))
                Me._report.SetParameterValue("ImponibileIvaR4", addDoubleZero(Me._datiFATTURAEMESSA.ImponibileIvaR4))
                Me._report.SetParameterValue("ImponibileIvaR5", addDoubleZero(Me._datiFATTURAEMESSA.ImponibileIvaR5))

                Me._report.SetParameterValue("AliquotaIvaR1", Me._datiFATTURAEMESSA.AliquotaIvaR1)
                Me._report.SetParameterValue("AliquotaIvaR2", Me._datiFATTURAEMESSA.AliquotaIvaR2)
                Me._report.SetParameterValue("AliquotaIvaR3", Me._datiFATTURAEMESSA.AliquotaIvaR3)
                Me._report.SetParameterValue("AliquotaIvaR4", Me._datiFATTURAEMESSA.AliquotaIvaR4)
                Me._report.SetParameterValue("AliquotaIvaR5", Me._datiFATTURAEMESSA.AliquotaIvaR5)

                Me._report.SetParameterValue("ImportoIvaR1", addDoubleZero(Me._datiFATTURAEMESSA.ImportoIvaR1))
                Me._report.SetParameterValue("ImportoIvaR2", addDoubleZero(Me._datiFATTURAEMESSA.ImportoIvaR2))
                Me._report.SetParameterValue("ImportoIvaR3", addDoubleZero(Me._datiFATTURAEMESSA.ImportoIvaR3))
                Me._report.SetParameterValue("ImportoIvaR4", addDoubleZero(Me._datiFATTURAEMESSA.ImportoIvaR4))
                Me._report.SetParameterValue("ImportoIvaR5", addDoubleZero(Me._datiFATTURAEMESSA.ImportoIvaR5))

                ' The taxable and tax totals are taken as stored, not summed from the five rows
                ' above.
                Me._report.SetParameterValue("TotaleImponibile", addDoubleZero(Me._datiFATTURAEMESSA.TotaleImponibile))
                Me._report.SetParameterValue("TotaleIva", addDoubleZero(Me._datiFATTURAEMESSA.TotaleIva))

                Me._report.SetParameterValue("SpeseArticolo15", addDoubleZero(Me._datiFATTURAEMESSA.SpeseArticolo15))
                Me._report.SetParameterValue("SpeseBolli", addDoubleZero(Me._datiFATTURAEMESSA.SpeseBolli))
                Me._report.SetParameterValue("TotaleDocumento", addDoubleZero(Me._datiFATTURAEMESSA.TotaleDocumento))
                Me._report.SetParameterValue("AbbuonoAnticipo", addDoubleZero(Me._datiFATTURAEMESSA.AbbuonoAnticipo))
                Me._report.SetParameterValue("TotaleDaPagare", addDoubleZero(Me._datiFATTURAEMESSA.TotaleDaPagare))

                ' As in the other document cases, all due dates are packed into this one
                ' parameter.
                Me._report.SetParameterValue("ScadenzeEffetti", Me._datiFATTURAEMESSA.ScadenzeEffetti)

                Me._report.SetParameterValue("Vettori", Me._datiFATTURAEMESSA.Vettori)
                Me._report.SetParameterValue("DataRitiroMerce", Me._datiFATTURAEMESSA.DataRitiroMerce)
                Me._report.SetParameterValue("OraRitiro", Me._datiFATTURAEMESSA.OraRitiro)
                Me._report.SetParameterValue("Porto", Me._datiFATTURAEMESSA.Porto)
                Me._report.SetParameterValue("AspettoEsterioreDeiBeni", Me._datiFATTURAEMESSA.AspettoEsterioreDeiBeni)
                Me._report.SetParameterValue("DataInizioTrasporto", Me._datiFATTURAEMESSA.DataInizioTrasporto)
                Me._report.SetParameterValue("OraInizio", Me._datiFATTURAEMESSA.OraInizio)
                Me._report.SetParameterValue("TrasportoACura", Me._datiFATTURAEMESSA.TrasportoACura)
                Me._report.SetParameterValue("CausaleDelTrasporto", Me._datiFATTURAEMESSA.CausaleDelTrasporto)
                Me._report.SetParameterValue("NumeroColli", Me._datiFATTURAEMESSA.NumeroColli)
                ' Peso goes through addDoubleZero here too. Of all the document cases, only
                ' DOCUMENTO_GENERICO sends Peso unchanged.
                Me._report.SetParameterValue("Peso", addDoubleZero(Me._datiFATTURAEMESSA.Peso))
                ' destinazione and note are filled from the same-named properties of this case's
                ' own data object, exactly as in DOCUMENTO_DI_TRASPORTO_EMESSO.
                Me._report.SetParameterValue("destinazione", Me._datiFATTURAEMESSA.Destinazione)
                Me._report.SetParameterValue("note", Me._datiFATTURAEMESSA.Note)
                ' note_sensibili and azienda_corrente are set only for FATTURA_EMESSA. A report
                ' file for another type that defines them will not get them from here.
                Me._report.SetParameterValue("note_sensibili", Me._datiFATTURAEMESSA.note_sensibili)
                ' azienda_corrente is read from the data object. It is separate from the form's
                ' _azienda field and from the AziendaR1 to AziendaR4 lines, and nothing here
                ' compares them.
                Me._report.SetParameterValue("azienda_corrente", Me._datiFATTURAEMESSA.azienda_corrente)

            ' CARTAVALORI_EMESSA sends only four identification values from
            ' _datiCARTAVALORIEMESSA, all unchanged. This case passes no amount as a parameter,
            ' and no value goes through addDoubleZero.
            Case ElriTor.Values.Report.CARTAVALORI_EMESSA
                Me._report.SetParameterValue("numeroCartaValori", Me._datiCARTAVALORIEMESSA.numeroCartaValori)
                Me._report.SetParameterValue("acquirente", Me._datiCARTAVALORIEMESSA.acquirente)
                Me._report.SetParameterValue("domicilioFiscale", Me._datiCARTAVALORIEMESSA.domicilioFiscale)
                ' codiceFiscaleOIva is a single parameter, so the caller has to place whichever
                ' code applies into that one property.
                Me._report.SetParameterValue("codiceFiscaleOIva", Me._datiCARTAVALORIEMESSA.codiceFiscaleOIva)

            ' For U88PATENTINO, the quantities, amounts and numeroU88 go through addDoubleZero.
            ' The place, address and name fields are sent unchanged.
            Case ElriTor.Values.Report.U88PATENTINO
                ' U88PATENTINO reads 14 values from _datiU88PATENTINO, with the quantity and
                ' amount lines first. Their order here has no effect on the report, because each
                ' call sets its parameter by name.
                Me._report.SetParameterValue("totaleQuantita", addDoubleZero(Me._datiU88PATENTINO.totaleQuantita))
                Me._report.SetParameterValue("totaleImportoLordo", addDoubleZero(Me._datiU88PATENTINO.totaleImportoLordo))
                ' aggi, importoNetto, daziDoganali and importoComplessivo are independent values.
                ' Nothing here derives importoNetto or importoComplessivo from the lines around
                ' them, so they reach the report as the data object computed them.
                Me._report.SetParameterValue("aggi", addDoubleZero(Me._datiU88PATENTINO.aggi))
                Me._report.SetParameterValue("importoNetto", addDoubleZero(Me._datiU88PATENTINO.importoNetto))
                Me._report.SetParameterValue("daziDoganali", addDoubleZero(Me._datiU88PATENTINO.daziDoganali))
                Me._report.SetParameterValue("importoComplessivo", addDoubleZero(Me._datiU88PATENTINO.importoComplessivo))
                Me._report.SetParameterValue("numeroU88", addDoubleZero(Me._datiU88PATENTINO.numeroU88))
                ' comune and via describe one place, while viarivendita, comuneRivendita and
                ' nrivendita describe another. They are distinct parameters, so if the properties
                ' were swapped in the data object, the places would be swapped on the printout
                ' without any error here.
                Me._report.SetParameterValue("comune", Me._datiU88PATENTINO.comune)
                Me._report.SetParameterValue("via", Me._datiU88PATENTINO.via)
                Me._report.SetParameterValue("cliente", Me._datiU88PATENTINO.cliente)
                Me._report.SetParameterValue("viarivendita", Me._datiU88PATENTINO.viarivendita)
                Me._report.SetParameterValue("comuneRivendita", Me._datiU88PATENTINO.comuneRivendita)
                Me._report.SetParameterValue("nrivendita", Me._datiU88PATENTINO.nrivendita)
                ' cliente and cognome are separate parameters filled from separate properties.
                ' Nothing here builds one from the other.
                Me._report.SetParameterValue("cognome", Me._datiU88PATENTINO.cognome)

            ' RICEVUTEFISCALI reads _datiRICEVUTEFISCALI and sets the same 71 parameters as
            ' DOCUMENTO_DI_TRASPORTO_EMESSO, prepared the same way, including destinazione and
            ' note. It does not set the two extras of FATTURA_EMESSA.
            Case ElriTor.Values.Report.RICEVUTEFISCALI
                Me._report.SetParameterValue("AziendaR1", Me._datiRICEVUTEFISCALI.AziendaR1)
                Me._report.SetParameterValue("AziendaR2", Me._datiRICEVUTEFISCALI.AziendaR2)
                Me._report.SetParameterValue("AziendaR3", Me._datiRICEVUTEFISCALI.AziendaR3)
                Me._report.SetParameterValue("AziendaR4", Me._datiRICEVUTEFISCALI.AziendaR4)

                Me._report.SetParameterValue("DestinatarioR1", Me._datiRICEVUTEFISCALI.DestinatarioR1)
                Me._report.SetParameterValue("DestinatarioR2", Me._datiRICEVUTEFISCALI.DestinatarioR2)
                Me._report.SetParameterValue("DestinatarioR3", Me._datiRICEVUTEFISCALI.DestinatarioR3)
                Me._report.SetParameterValue("DestinatarioR4", Me._datiRICEVUTEFISCALI.DestinatarioR4)

                Me._report.SetParameterValue("IntestatarioR1", Me._datiRICEVUTEFISCALI.IntestatarioR1)
                Me._report.SetParameterValue("IntestatarioR2", Me._datiRICEVUTEFISCALI.IntestatarioR2)
                Me._report.SetParameterValue("IntestatarioR3", Me._datiRICEVUTEFISCALI.IntestatarioR3)
                Me._report.SetParameterValue("IntestatarioR4", Me._datiRICEVUTEFISCALI.IntestatarioR4)

                Me._report.SetParameterValue("CodiceCliente", Me._datiRICEVUTEFISCALI.CodiceCliente)
                Me._report.SetParameterValue("PartitaIva", Me._datiRICEVUTEFISCALI.PartitaIva)
                Me._report.SetParameterValue("CodiceFiscale", Me._datiRICEVUTEFISCALI.CodiceFiscale)
                Me._report.SetParameterValue("Agente", Me._datiRICEVUTEFISCALI.Agente)
                Me._report.SetParameterValue("TipoDocumento", Me._datiRICEVUTEFISCALI.TipoDocumento)
                Me._report.SetParameterValue("NumeroDocumento", Me._datiRICEVUTEFISCALI.NumeroDocumento)
                Me._report.SetParameterValue("DataDocumento", Me._datiRICEVUTEFISCALI.DataDocumento)
                Me._report.SetParameterValue("DescrizionePagamento", Me._datiRICEVUTEFISCALI.DescrizionePagamento)
                Me._report.SetParameterValue("BancaAppoggio", Me._datiRICEVUTEFISCALI.BancaAppoggio)

                Me._report.SetParameterValue("Deposito", Me._datiRICEVUTEFISCALI.Deposito)
                ' The goods totals are prepared with addDoubleZero, in the same pattern as the
                ' other document cases.
                Me._report.SetParameterValue("TotaleMerce", addDoubleZero(Me._datiRICEVUTEFISCALI.TotaleMerce))
                Me._report.SetParameterValue("ScontoSuTotale", addDoubleZero(Me._datiRICEVUTEFISCALI.ScontoSuTotale))
                Me._report.SetParameterValue("ScontoSuCliente", addDoubleZero(Me._datiRICEVUTEFISCALI.ScontoSuCliente))
                Me._report.SetParameterValue("TotaleNettoMerce", addDoubleZero(Me._datiRICEVUTEFISCALI.TotaleNettoMerce))

                Me._report.SetParameterValue("Trasporto", Me._datiRICEVUTEFISCALI.Trasporto)
                Me._report.SetParameterValue("Imballo", Me._datiRICEVUTEFISCALI.Imballo)
                Me._report.SetParameterValue("SpeseBancarie", addDoubleZero(Me._datiRICEVUTEFISCALI.SpeseBancarie))
                Me._report.SetParameterValue("NumeroSpedizione", Me._datiRICEVUTEFISCALI.NumeroSpedizione)

                Me._report.SetParameterValue("DescrizioneIvaR1", Me._datiRICEVUTEFISCALI.DescrizioneIvaR1)
                Me._report.SetParameterValue("DescrizioneIvaR2", Me._datiRICEVUTEFISCALI.DescrizioneIvaR2)
                Me._report.SetParameterValue("DescrizioneIvaR3", Me._datiRICEVUTEFISCALI.DescrizioneIvaR3)
                Me._report.SetParameterValue("DescrizioneIvaR4", Me._datiRICEVUTEFISCALI.DescrizioneIvaR4)
                Me._report.SetParameterValue("DescrizioneIvaR5", Me._datiRICEVUTEFISCALI.DescrizioneIvaR5)

                Me._report.SetParameterValue("ImponibileIvaR1", addDoubleZero(Me._datiRICEVUTEFISCALI.ImponibileIvaR1))
                Me._report.SetParameterValue("ImponibileIvaR2", addDoubleZero(Me._datiRICEVUTEFISCALI.ImponibileIvaR2))
                Me._report.SetParameterValue("ImponibileIvaR3", addDoubleZero(Me._datiRICEVUTEFISCALI.ImponibileIvaR3))
                Me._report.SetParameterValue("ImponibileIvaR4", addDoubleZero(Me._datiRICEVUTEFISCALI.ImponibileIvaR4))
                Me._report.SetParameterValue("ImponibileIvaR5", addDoubleZero(Me._datiRICEVUTEFISCALI.ImponibileIvaR5))

                Me._report.SetParameterValue("AliquotaIvaR1", Me._datiRICEVUTEFISCALI.AliquotaIvaR1)
                Me._report.SetParameterValue("AliquotaIvaR2", Me._datiRICEVUTEFISCALI.AliquotaIvaR2)
                Me._report.SetParameterValue("AliquotaIvaR3", Me._datiRICEVUTEFISCALI.AliquotaIvaR3)
                Me._report.SetParameterValue("AliquotaIvaR4", Me._datiRICEVUTEFISCALI.AliquotaIvaR4)
                Me._report.SetParameterValue("AliquotaIvaR5", Me._datiRICEVUTEFISCALI.AliquotaIvaR5)


                Me._report.SetParameterValue("ImportoIvaR1", addDoubleZero(Me._datiRICEVUTEFISCALI.ImportoIvaR1))
                Me._report.SetParameterValue("ImportoIvaR2", addDoubleZero(Me._datiRICEVUTEFISCALI.ImportoIvaR2))
                Me._report.SetParameterValue("ImportoIvaR3", addDoubleZero(Me._datiRICEVUTEFISCALI.ImportoIvaR3))
                Me._report.SetParameterValue("ImportoIvaR4", addDoubleZero(Me._datiRICEVUTEFISCALI.ImportoIvaR4))
                Me._report.SetParameterValue("ImportoIvaR5", addDoubleZero(Me._datiRICEVUTEFISCALI.ImportoIvaR5))

                Me._report.SetParameterValue("TotaleImponibile", addDoubleZero(Me._datiRICEVUTEFISCALI.TotaleImponibile))
                Me._report.SetParameterValue("TotaleIva", addDoubleZero(Me._datiRICEVUTEFISCALI.TotaleIva))

                Me._report.SetParameterValue("SpeseArticolo15", addDoubleZero(Me._datiRICEVUTEFISCALI.SpeseArticolo15))
                Me._report.SetParameterValue("SpeseBolli", addDoubleZero(Me._datiRICEVUTEFISCALI.SpeseBolli))
                Me._report.SetParameterValue("TotaleDocumento", addDoubleZero(Me._datiRICEVUTEFISCALI.TotaleDocumento))
                Me._report.SetParameterValue("AbbuonoAnticipo", addDoubleZero(Me._datiRICEVUTEFISCALI.AbbuonoAnticipo))
                Me._report.SetParameterValue("TotaleDaPagare", addDoubleZero(Me._datiRICEVUTEFISCALI.TotaleDaPagare))

                Me._report.SetParameterValue("ScadenzeEffetti", Me._datiRICEVUTEFISCALI.ScadenzeEffetti)

                Me._report.SetParameterValue("Vettori", Me._datiRICEVUTEFISCALI.Vettori)
                Me._report.SetParameterValue("DataRitiroMerce", Me._datiRICEVUTEFISCALI.DataRitiroMerce)
                Me._report.SetParameterValue("OraRitiro", Me._datiRICEVUTEFISCALI.OraRitiro)
                Me._report.SetParameterValue("Porto", Me._datiRICEVUTEFISCALI.Porto)
                Me._report.SetParameterValue("AspettoEsterioreDeiBeni", Me._datiRICEVUTEFISCALI.AspettoEsterioreDeiBeni)
                Me._report.SetParameterValue("DataInizioTrasporto", Me._datiRICEVUTEFISCALI.DataInizioTrasporto)
                Me._report.SetParameterValue("OraInizio", Me._datiRICEVUTEFISCALI.OraInizio)
                Me._report.SetParameterValue("TrasportoACura", Me._datiRICEVUTEFISCALI.TrasportoACura)
                Me._report.SetParameterValue("CausaleDelTrasporto", Me._datiRICEVUTEFISCALI.CausaleDelTrasporto)
                Me._report.SetParameterValue("NumeroColli", Me._datiRICEVUTEFISCALI.NumeroColli)
                Me._report.SetParameterValue("Peso", addDoubleZero(Me._datiRICEVUTEFISCALI.Peso))
                ' destinazione and note close this case, as in the other two cases that send them.
                Me._report.SetParameterValue("destinazione", Me._datiRICEVUTEFISCALI.Destinazione)
                Me._report.SetParameterValue("note", Me._datiRICEVUTEFISCALI.Note)

            ' FATTUREDIFFERITESEMPLIFICATE reads _datiFATTUREDIFFERITESEMPLIFICATE and sets the
            ' same 69 parameters as DOCUMENTO_GENERICO. Its only difference in preparation is Peso
            ' at the end, which goes through addDoubleZero here.
            Case ElriTor.Values.Report.FATTUREDIFFERITESEMPLIFICATE
                Me._report.SetParameterValue("AziendaR1", Me._datiFATTUREDIFFERITESEMPLIFICATE.AziendaR1)
                Me._report.SetParameterValue("AziendaR2", Me._datiFATTUREDIFFERITESEMPLIFICATE.AziendaR2)
                Me._report.SetParameterValue("AziendaR3", Me._datiFATTUREDIFFERITESEMPLIFICATE.AziendaR3)
                Me._report.SetParameterValue("AziendaR4", Me._datiFATTUREDIFFERITESEMPLIFICATE.AziendaR4)

                Me._report.SetParameterValue("DestinatarioR1", Me._datiFATTUREDIFFERITESEMPLIFICATE.DestinatarioR1)
                Me._report.SetParameterValue("DestinatarioR2", Me._datiFATTUREDIFFERITESEMPLIFICATE.DestinatarioR2)
                Me._report.SetParameterValue("DestinatarioR3", Me._datiFATTUREDIFFERITESEMPLIFICATE.DestinatarioR3)
                Me._report.SetParameterValue("DestinatarioR4", Me._datiFATTUREDIFFERITESEMPLIFICATE.DestinatarioR4)

                Me._report.SetParameterValue("IntestatarioR1", Me._datiFATTUREDIFFERITESEMPLIFICATE.IntestatarioR1)
                Me._report.SetParameterValue("IntestatarioR2", Me._datiFATTUREDIFFERITESEMPLIFICATE.IntestatarioR2)
                Me._report.SetParameterValue("IntestatarioR3", Me._datiFATTUREDIFFERITESEMPLIFICATE.IntestatarioR3)
                Me._report.SetParameterValue("IntestatarioR4", Me._datiFATTUREDIFFERITESEMPLIFICATE.IntestatarioR4)

                Me._report.SetParameterValue("CodiceCliente", Me._datiFATTUREDIFFERITESEMPLIFICATE.CodiceCliente)
                Me._report.SetParameterValue("PartitaIva", Me._datiFATTUREDIFFERITESEMPLIFICATE.PartitaIva)
                Me._report.SetParameterValue("CodiceFiscale", Me._datiFATTUREDIFFERITESEMPLIFICATE.CodiceFiscale)
                Me._report.SetParameterValue("Agente", Me._datiFATTUREDIFFERITESEMPLIFICATE.Agente)
                Me._report.SetParameterValue("TipoDocumento", Me._datiFATTUREDIFFERITESEMPLIFICATE.TipoDocumento)
                Me._report.SetParameterValue("NumeroDocumento", Me._datiFATTUREDIFFERITESEMPLIFICATE.NumeroDocumento)
                Me._report.SetParameterValue("DataDocumento", Me._datiFATTUREDIFFERITESEMPLIFICATE.DataDocumento)
                Me._report.SetParameterValue("DescrizionePagamento", Me._datiFATTUREDIFFERITESEMPLIFICATE.DescrizionePagamento)
                Me._report.SetParameterValue("BancaAppoggio", Me._datiFATTUREDIFFERITESEMPLIFICATE.BancaAppoggio)

                Me._report.SetParameterValue("Deposito", Me._datiFATTUREDIFFERITESEMPLIFICATE.Deposito)
                Me._report.SetParameterValue("TotaleMerce", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.TotaleMerce))
                Me._report.SetParameterValue("ScontoSuTotale", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.ScontoSuTotale))
                Me._report.SetParameterValue("ScontoSuCliente", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.ScontoSuCliente))
                Me._report.SetParameterValue("TotaleNettoMerce", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.TotaleNettoMerce))

                Me._report.SetParameterValue("Trasporto", Me._datiFATTUREDIFFERITESEMPLIFICATE.Trasporto)
                Me._report.SetParameterValue("Imballo", Me._datiFATTUREDIFFERITESEMPLIFICATE.Imballo)
                Me._report.SetParameterValue("SpeseBancarie", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.SpeseBancarie))
                Me._report.SetParameterValue("NumeroSpedizione", Me._datiFATTUREDIFFERITESEMPLIFICATE.NumeroSpedizione)

                Me._report.SetParameterValue("DescrizioneIvaR1", Me._datiFATTUREDIFFERITESEMPLIFICATE.DescrizioneIvaR1)
                Me._report.SetParameterValue("DescrizioneIvaR2", Me._datiFATTUREDIFFERITESEMPLIFICATE.DescrizioneIvaR2)
                Me._report.SetParameterValue("DescrizioneIvaR3", Me._datiFATTUREDIFFERITESEMPLIFICATE.DescrizioneIvaR3)
                Me._report.SetParameterValue("DescrizioneIvaR4", Me._datiFATTUREDIFFERITESEMPLIFICATE.DescrizioneIvaR4)
                Me._report.SetParameterValue("DescrizioneIvaR5", Me._datiFATTUREDIFFERITESEMPLIFICATE.DescrizioneIvaR5)

                Me._report.SetParameterValue("ImponibileIvaR1", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.ImponibileIvaR1))
                Me._report.SetParameterValue("ImponibileIvaR2", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.ImponibileIvaR2))
                Me._report.SetParameterValue("ImponibileIvaR3", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.ImponibileIvaR3))
                Me._report.SetParameterValue("ImponibileIvaR4", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.ImponibileIvaR4))
                Me._report.SetParameterValue("ImponibileIvaR5", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.ImponibileIvaR5))

                Me._report.SetParameterValue("AliquotaIvaR1", Me._datiFATTUREDIFFERITESEMPLIFICATE.AliquotaIvaR1)
                Me._report.SetParameterValue("AliquotaIvaR2", Me._datiFATTUREDIFFERITESEMPLIFICATE.AliquotaIvaR2)
                Me._report.SetParameterValue("AliquotaIvaR3", Me._datiFATTUREDIFFERITESEMPLIFICATE.AliquotaIvaR3)
                Me._report.SetParameterValue("AliquotaIvaR4", Me._datiFATTUREDIFFERITESEMPLIFICATE.AliquotaIvaR4)
                Me._report.SetParameterValue("AliquotaIvaR5", Me._datiFATTUREDIFFERITESEMPLIFICATE.AliquotaIvaR5)

                Me._report.SetParameterValue("ImportoIvaR1", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.ImportoIvaR1))
                Me._report.SetParameterValue("ImportoIvaR2", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.ImportoIvaR2))
                Me._report.SetParameterValue("ImportoIvaR3", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.ImportoIvaR3))
                Me._report.SetParameterValue("ImportoIvaR4", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.ImportoIvaR4))
                Me._report.SetParameterValue("ImportoIvaR5", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.ImportoIvaR5))

                Me._report.SetParameterValue("TotaleImponibile", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.TotaleImponibile))
                Me._report.SetParameterValue("TotaleIva", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.TotaleIva))

                Me._report.SetParameterValue("SpeseArticolo15", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.SpeseArticolo15))
                Me._report.SetParameterValue("SpeseBolli", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.SpeseBolli))
                Me._report.SetParameterValue("TotaleDocumento", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.TotaleDocumento))
                Me._report.SetParameterValue("AbbuonoAnticipo", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.AbbuonoAnticipo))
                Me._report.SetParameterValue("TotaleDaPagare", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.TotaleDaPagare))

                ' The due dates travel as one value here too.
                Me._report.SetParameterValue("ScadenzeEffetti", Me._datiFATTUREDIFFERITESEMPLIFICATE.ScadenzeEffetti)

                Me._report.SetParameterValue("Vettori", Me._datiFATTUREDIFFERITESEMPLIFICATE.Vettori)
                Me._report.SetParameterValue("DataRitiroMerce", Me._datiFATTUREDIFFERITESEMPLIFICATE.DataRitiroMerce)
                Me._report.SetParameterValue("OraRitiro", Me._datiFATTUREDIFFERITESEMPLIFICATE.OraRitiro)
                Me._report.SetParameterValue("Porto", Me._datiFATTUREDIFFERITESEMPLIFICATE.Porto)
                Me._report.SetParameterValue("AspettoEsterioreDeiBeni", Me._datiFATTUREDIFFERITESEMPLIFICATE.AspettoEsterioreDeiBeni)
                Me._report.SetParameterValue("DataInizioTrasporto", Me._datiFATTUREDIFFERITESEMPLIFICATE.DataInizioTrasporto)
                Me._report.SetParameterValue("OraInizio", Me._datiFATTUREDIFFERITESEMPLIFICATE.OraInizio)
                Me._report.SetParameterValue("TrasportoACura", Me._datiFATTUREDIFFERITESEMPLIFICATE.TrasportoACura)
                Me._report.SetParameterValue("CausaleDelTrasporto", Me._datiFATTUREDIFFERITESEMPLIFICATE.CausaleDelTrasporto)
                Me._report.SetParameterValue("NumeroColli", Me._datiFATTUREDIFFERITESEMPLIFICATE.NumeroColli)
                Me._report.SetParameterValue("Peso", addDoubleZero(Me._datiFATTUREDIFFERITESEMPLIFICATE.Peso))

            ' FATTUREDIFFERITEDETTAGLIATE sets the same 69 names as the simplified variant but
            ' reads its own object, _datiFATTUREDIFFERITEDETTAGLIATE. Filling the simplified
            ' object has no effect on this case, even when both objects describe the same invoice.
            Case ElriTor.Values.Report.FATTUREDIFFERITEDETTAGLIATE
                Me._report.SetParameterValue("AziendaR1", Me._datiFATTUREDIFFERITEDETTAGLIATE.AziendaR1)
                Me._report.SetParameterValue("AziendaR2", Me._datiFATTUREDIFFERITEDETTAGLIATE.AziendaR2)
                Me._report.SetParameterValue("AziendaR3", Me._datiFATTUREDIFFERITEDETTAGLIATE.AziendaR3)
                Me._report.SetParameterValue("AziendaR4", Me._datiFATTUREDIFFERITEDETTAGLIATE.AziendaR4)

                Me._report.SetParameterValue("DestinatarioR1", Me._datiFATTUREDIFFERITEDETTAGLIATE.DestinatarioR1)
                Me._report.SetParameterValue("DestinatarioR2", Me._datiFATTUREDIFFERITEDETTAGLIATE.DestinatarioR2)
                Me._report.SetParameterValue("DestinatarioR3", Me._datiFATTUREDIFFERITEDETTAGLIATE.DestinatarioR3)
                Me._report.SetParameterValue("DestinatarioR4", Me._datiFATTUREDIFFERITEDETTAGLIATE.DestinatarioR4)

                Me._report.SetParameterValue("IntestatarioR1", Me._datiFATTUREDIFFERITEDETTAGLIATE.IntestatarioR1)
                Me._report.SetParameterValue("IntestatarioR2", Me._datiFATTUREDIFFERITEDETTAGLIATE.IntestatarioR2)
                Me._report.SetParameterValue("IntestatarioR3", Me._datiFATTUREDIFFERITEDETTAGLIATE.IntestatarioR3)
                Me._report.SetParameterValue("IntestatarioR4", Me._datiFATTUREDIFFERITEDETTAGLIATE.IntestatarioR4)

                Me._report.SetParameterValue("CodiceCliente", Me._datiFATTUREDIFFERITEDETTAGLIATE.CodiceCliente)
                Me._report.SetParameterValue("PartitaIva", Me._datiFATTUREDIFFERITEDETTAGLIATE.PartitaIva)
                Me._report.SetParameterValue("CodiceFiscale", Me._datiFATTUREDIFFERITEDETTAGLIATE.CodiceFiscale)
                Me._report.SetParameterValue("Agente", Me._datiFATTUREDIFFERITEDETTAGLIATE.Agente)
                Me._report.SetParameterValue("TipoDocumento", Me._datiFATTUREDIFFERITEDETTAGLIATE.TipoDocumento)
                Me._report.SetParameterValue("NumeroDocumento", Me._datiFATTUREDIFFERITEDETTAGLIATE.NumeroDocumento)
                Me._report.SetParameterValue("DataDocumento", Me._datiFATTUREDIFFERITEDETTAGLIATE.DataDocumento)
                Me._report.SetParameterValue("DescrizionePagamento", Me._datiFATTUREDIFFERITEDETTAGLIATE.DescrizionePagamento)
                Me._report.SetParameterValue("BancaAppoggio", Me._datiFATTUREDIFFERITEDETTAGLIATE.BancaAppoggio)

                Me._report.SetParameterValue("Deposito", Me._datiFATTUREDIFFERITEDETTAGLIATE.Deposito)
                Me._report.SetParameterValue("TotaleMerce", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.TotaleMerce))
                Me._report.SetParameterValue("ScontoSuTotale", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.ScontoSuTotale))
                Me._report.SetParameterValue("ScontoSuCliente", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.ScontoSuCliente))
                Me._report.SetParameterValue("TotaleNettoMerce", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.TotaleNettoMerce))

                ' Only this case passes Trasporto and Imballo through addDoubleZero. Every other
                ' document case sends them unchanged.
                Me._report.SetParameterValue("Trasporto", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.Trasporto))
                Me._report.SetParameterValue("Imballo", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.Imballo))
                ' SpeseBancarie goes through addDoubleZero, as in every document case. In this
                ' case that makes the whole run from TotaleMerce to SpeseBancarie prepared, and
                ' NumeroSpedizione is the first unchanged value after it.
                Me._report.SetParameterValue("SpeseBancarie", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.SpeseBancarie))
                Me._report.SetParameterValue("NumeroSpedizione", Me._datiFATTUREDIFFERITEDETTAGLIATE.NumeroSpedizione)

                Me._report.SetParameterValue("DescrizioneIvaR1", Me._datiFATTUREDIFFERITEDETTAGLIATE.DescrizioneIvaR1)
                Me._report.SetParameterValue("DescrizioneIvaR2", Me._datiFATTUREDIFFERITEDETTAGLIATE.DescrizioneIvaR2)
                Me._report.SetParameterValue("DescrizioneIvaR3", Me._datiFATTUREDIFFERITEDETTAGLIATE.DescrizioneIvaR3)
                Me._report.SetParameterValue("DescrizioneIvaR4", Me._datiFATTUREDIFFERITEDETTAGLIATE.DescrizioneIvaR4)
                Me._report.SetParameterValue("DescrizioneIvaR5", Me._datiFATTUREDIFFERITEDETTAGLIATE.DescrizioneIvaR5)

                Me._report.SetParameterValue("ImponibileIvaR1", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.ImponibileIvaR1))
                Me._report.SetParameterValue("ImponibileIvaR2", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.ImponibileIvaR2))
                Me._report.SetParameterValue("ImponibileIvaR3", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.ImponibileIvaR3))
                Me._report.SetParameterValue("ImponibileIvaR4", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.ImponibileIvaR4))
                Me._report.SetParameterValue("ImponibileIvaR5", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.ImponibileIvaR5))

                Me._report.SetParameterValue("AliquotaIvaR1", Me._datiFATTUREDIFFERITEDETTAGLIATE.AliquotaIvaR1)
                Me._report.SetParameterValue("AliquotaIvaR2", Me._datiFATTUREDIFFERITEDETTAGLIATE.AliquotaIvaR2)
                Me._report.SetParameterValue("AliquotaIvaR3", Me._datiFATTUREDIFFERITEDETTAGLIATE.AliquotaIvaR3)
                Me._report.SetParameterValue("AliquotaIvaR4", Me._datiFATTUREDIFFERITEDETTAGLIATE.AliquotaIvaR4)
                Me._report.SetParameterValue("AliquotaIvaR5", Me._datiFATTUREDIFFERITEDETTAGLIATE.AliquotaIvaR5)

                Me._report.SetParameterValue("ImportoIvaR1", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.ImportoIvaR1))
                Me._report.SetParameterValue("ImportoIvaR2", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.ImportoIvaR2))
                Me._report.SetParameterValue("ImportoIvaR3", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.ImportoIvaR3))
                Me._report.SetParameterValue("ImportoIvaR4", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.ImportoIvaR4))
                Me._report.SetParameterValue("ImportoIvaR5", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.ImportoIvaR5))

                Me._report.SetParameterValue("TotaleImponibile", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.TotaleImponibile))
                Me._report.SetParameterValue("TotaleIva", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.TotaleIva))

                Me._report.SetParameterValue("SpeseArticolo15", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.SpeseArticolo15))
                Me._report.SetParameterValue("SpeseBolli", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.SpeseBolli))
                Me._report.SetParameterValue("TotaleDocumento", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.TotaleDocumento))
                Me._report.SetParameterValue("AbbuonoAnticipo", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.AbbuonoAnticipo))
                Me._report.SetParameterValue("TotaleDaPagare", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.TotaleDaPagare))

                ' All due dates are packed into ScadenzeEffetti, as in every document case.
                Me._report.SetParameterValue("ScadenzeEffetti", Me._datiFATTUREDIFFERITEDETTAGLIATE.ScadenzeEffetti)

                Me._report.SetParameterValue("Vettori", Me._datiFATTUREDIFFERITEDETTAGLIATE.Vettori)
                Me._report.SetParameterValue("DataRitiroMerce", Me._datiFATTUREDIFFERITEDETTAGLIATE.DataRitiroMerce)
                Me._report.SetParameterValue("OraRitiro", Me._datiFATTUREDIFFERITEDETTAGLIATE.OraRitiro)
                Me._report.SetParameterValue("Porto", Me._datiFATTUREDIFFERITEDETTAGLIATE.Porto)
                Me._report.SetParameterValue("AspettoEsterioreDeiBeni", Me._datiFATTUREDIFFERITEDETTAGLIATE.AspettoEsterioreDeiBeni)
                Me._report.SetParameterValue("DataInizioTrasporto", Me._datiFATTUREDIFFERITEDETTAGLIATE.DataInizioTrasporto)
                Me._report.SetParameterValue("OraInizio", Me._datiFATTUREDIFFERITEDETTAGLIATE.OraInizio)
                Me._report.SetParameterValue("TrasportoACura", Me._datiFATTUREDIFFERITEDETTAGLIATE.TrasportoACura)
                Me._report.SetParameterValue("CausaleDelTrasporto", Me._datiFATTUREDIFFERITEDETTAGLIATE.CausaleDelTrasporto)
                Me._report.SetParameterValue("NumeroColli", Me._datiFATTUREDIFFERITEDETTAGLIATE.NumeroColli)
                ' Peso goes through addDoubleZero, matching the simplified variant.
                Me._report.SetParameterValue("Peso", addDoubleZero(Me._datiFATTUREDIFFERITEDETTAGLIATE.Peso))

            ' Every U88DATAFAX value is passed unchanged. None goes through addDoubleZero, so the
            ' data object must already hold the values in the form the report expects.
            Case ElriTor.Values.Report.U88DATAFAX
                ' U88DATAFAX sets 26 parameters from _datiU88DATAFAX. Several names here are short
                ' codes, and the text of each, including the leading zeros in the numbered ones,
                ' must match the report exactly.
                Me._report.SetParameterValue("DepFisc", Me._datiU88DATAFAX.DepFisc)
                Me._report.SetParameterValue("NumRiv", Me._datiU88DATAFAX.NumRiv)
                Me._report.SetParameterValue("Comune", Me._datiU88DATAFAX.Comune)
                Me._report.SetParameterValue("Titolare", Me._datiU88DATAFAX.Titolare)
                ' codice_cliente is spelled with an underscore here, while the document cases use
                ' CodiceCliente. They are different parameter names, so a report built for one
                ' spelling does not receive a value sent under the other.
                Me._report.SetParameterValue("codice_cliente", Me._datiU88DATAFAX.codice_cliente)
                ' cognome and nome are sent separately, and tel on its own. Nothing here joins
                ' them into one name.
                Me._report.SetParameterValue("cognome", Me._datiU88DATAFAX.cognome)
                Me._report.SetParameterValue("nome", Me._datiU88DATAFAX.nome)
                Me._report.SetParameterValue("tel", Me._datiU88DATAFAX.tel)
                ' The four RichNum values are numbered 01 to 04 and sent one by one. A fifth would
                ' need both a new line here and a new parameter in the report.
                Me._report.SetParameterValue("RichNum01", Me._datiU88DATAFAX.RichNum01)
                Me._report.SetParameterValue("RichNum02", Me._datiU88DATAFAX.RichNum02)
                Me._report.SetParameterValue("RichNum03", Me._datiU88DATAFAX.RichNum03)
                Me._report.SetParameterValue("RichNum04", Me._datiU88DATAFAX.RichNum04)
                ' Tipo is passed as stored, like every other value in this case.
                Me._report.SetParameterValue("Tipo", Me._datiU88DATAFAX.Tipo)
                ' The groups that follow come in fixed sizes: two G values, two M, two A and seven
                ' T. Each is a separate parameter, so the counts here have to match the parameters
                ' defined in the report.
                Me._report.SetParameterValue("G01", Me._datiU88DATAFAX.G01)
                Me._report.SetParameterValue("G02", Me._datiU88DATAFAX.G02)
                Me._report.SetParameterValue("M01", Me._datiU88DATAFAX.M01)
                Me._report.SetParameterValue("M02", Me._datiU88DATAFAX.M02)
                Me._report.SetParameterValue("A01", Me._datiU88DATAFAX.A01)
                Me._report.SetParameterValue("A02", Me._datiU88DATAFAX.A02)
                ' The T values run from T01 to T07, each on its own line. An eighth would need an
                ' added line here and a matching parameter in the report.
                Me._report.SetParameterValue("T01", Me._datiU88DATAFAX.T01)
                Me._report.SetParameterValue("T02", Me._datiU88DATAFAX.T02)
                Me._report.SetParameterValue("T03", Me._datiU88DATAFAX.T03)
                Me._report.SetParameterValue("T04", Me._datiU88DATAFAX.T04)
                Me._report.SetParameterValue("T05", Me._datiU88DATAFAX.T05)
                Me._report.SetParameterValue("T06", Me._datiU88DATAFAX.T06)
                Me._report.SetParameterValue("T07", Me._datiU88DATAFAX.T07)

            ' The stock and manual load movement cases send the same four parameters as
            ' PARANCHINO, with _azienda as the deposit. A change to that shared set must be
            ' repeated in each of these cases.
            Case ElriTor.Values.Report.GIACENZE_ALLA_DATA
                ' GIACENZE_ALLA_DATA sends both the start date and the end date, like the sales
                ' listings. No case in this method sends a single date, so any choice between the
                ' two is left to the report file.
                Me._report.SetParameterValue("dataInizioVendita", Me._dataInizioVenditaArticoli)
                Me._report.SetParameterValue("dataFineVendita", Me._dataFineVenditaArticoli)
                Me._report.SetParameterValue("nomeRagioneSociale", Me._ragioneSociale)
                Me._report.SetParameterValue("depositoAzienda", Me._azienda)

            ' The detailed variant receives exactly the same four values as the plain one. This
            ' method treats the two identically.
            Case ElriTor.Values.Report.GIACENZE_ALLA_DATA_DETTAGLIATE
                Me._report.SetParameterValue("dataInizioVendita", Me._dataInizioVenditaArticoli)
                Me._report.SetParameterValue("dataFineVendita", Me._dataFineVenditaArticoli)
                Me._report.SetParameterValue("nomeRagioneSociale", Me._ragioneSociale)
                Me._report.SetParameterValue("depositoAzienda", Me._azienda)

            ' The filtered variants send no filter value as a parameter. They receive the same
            ' four values as the unfiltered ones, so any filtering is not passed through this
            ' method.
            Case ElriTor.Values.Report.GIACENZE_ALLA_DATA_DETTAGLIATE_FILTRATO
                Me._report.SetParameterValue("dataInizioVendita", Me._dataInizioVenditaArticoli)
                Me._report.SetParameterValue("dataFineVendita", Me._dataFineVenditaArticoli)
                Me._report.SetParameterValue("nomeRagioneSociale", Me._ragioneSociale)
                Me._report.SetParameterValue("depositoAzienda", Me._azienda)

            ' GIACENZE_ALLA_DATA_FILTRATO likewise gets only the four listing values, with the
            ' form's selected deposit.
            Case ElriTor.Values.Report.GIACENZE_ALLA_DATA_FILTRATO
                Me._report.SetParameterValue("dataInizioVendita", Me._dataInizioVenditaArticoli)
                Me._report.SetParameterValue("dataFineVendita", Me._dataFineVenditaArticoli)
                Me._report.SetParameterValue("nomeRagioneSociale", Me._ragioneSociale)
                Me._report.SetParameterValue("depositoAzienda", Me._azienda)

            ' The manual load movement cases start here. They also take their date range from the
            ' sales-period fields.
            Case ElriTor.Values.Report.MOVIMENTI_DI_CARICO_MANUALI
                Me._report.SetParameterValue("dataInizioVendita", Me._dataInizioVenditaArticoli)
                Me._report.SetParameterValue("dataFineVendita", Me._dataFineVenditaArticoli)
                Me._report.SetParameterValue("nomeRagioneSociale", Me._ragioneSociale)
                Me._report.SetParameterValue("depositoAzienda", Me._azienda)

            ' The detailed movement variant sends the same four values as the plain one.
            Case ElriTor.Values.Report.MOVIMENTI_DI_CARICO_MANUALI_DETTAGLIATI
                Me._report.SetParameterValue("dataInizioVendita", Me._dataInizioVenditaArticoli)
                Me._report.SetParameterValue("dataFineVendita", Me._dataFineVenditaArticoli)
                Me._report.SetParameterValue("nomeRagioneSociale", Me._ragioneSociale)
                Me._report.SetParameterValue("depositoAzienda", Me._azienda)

            ' The detailed and filtered movement variant adds no parameter of its own. It sends
            ' the same four values.
            Case ElriTor.Values.Report.MOVIMENTI_DI_CARICO_MANUALI_DETTAGLIATI_FILTRATO
                Me._report.SetParameterValue("dataInizioVendita", Me._dataInizioVenditaArticoli)
                Me._report.SetParameterValue("dataFineVendita", Me._dataFineVenditaArticoli)
                Me._report.SetParameterValue("nomeRagioneSociale", Me._ragioneSociale)
                Me._report.SetParameterValue("depositoAzienda", Me._azienda)

            ' The filtered movement variant sends the same four values, with no filter parameter.
            Case ElriTor.Values.Report.MOVIMENTI_DI_CARICO_MANUALI_FILTRATO
                Me._report.SetParameterValue("dataInizioVendita", Me._dataInizioVenditaArticoli)
                Me._report.SetParameterValue("dataFineVendita", Me._dataFineVenditaArticoli)
                Me._report.SetParameterValue("nomeRagioneSociale", Me._ragioneSociale)
                Me._report.SetParameterValue("depositoAzienda", Me._azienda)

            ' The PREVENTIVO variant is identical in its parameters to the other movement cases.
            Case ElriTor.Values.Report.MOVIMENTI_DI_CARICO_MANUALI_PREVENTIVO
                Me._report.SetParameterValue("dataInizioVendita", Me._dataInizioVenditaArticoli)
                Me._report.SetParameterValue("dataFineVendita", Me._dataFineVenditaArticoli)
                Me._report.SetParameterValue("nomeRagioneSociale", Me._ragioneSociale)
                Me._report.SetParameterValue("depositoAzienda", Me._azienda)

            ' The meal voucher statement has its own names: four issuer lines, four recipient
            ' lines, the invoice reference and the tax codes. Only the percentage and the amounts
            ' go through addDoubleZero.
            Case ElriTor.Values.Report.STAMPA_BUONI_PASTO
                ' STAMPA_BUONI_PASTO reads 19 values from _datiREPORTBUONIPASTO. The issuer lines
                ' are sent individually, including empty ones, and none is moved up to fill a gap.
                Me._report.SetParameterValue("SocietaEmittenteR1", Me._datiREPORTBUONIPASTO.SocietaEmittenteR1)
                Me._report.SetParameterValue("SocietaEmittenteR2", Me._datiREPORTBUONIPASTO.SocietaEmittenteR2)
                Me._report.SetParameterValue("SocietaEmittenteR3", Me._datiREPORTBUONIPASTO.SocietaEmittenteR3)
                Me._report.SetParameterValue("SocietaEmittenteR4", Me._datiREPORTBUONIPASTO.SocietaEmittenteR4)

                ' CodiceAffiliato is sent unchanged, as a parameter of its own.
                Me._report.SetParameterValue("CodiceAffiliato", Me._datiREPORTBUONIPASTO.CodiceAffiliato)

                ' The invoice number and date use their own names, NumeroFattura and DataFattura,
                ' not the NumeroDocumento and DataDocumento names of the document layout.
                Me._report.SetParameterValue("NumeroFattura", Me._datiREPORTBUONIPASTO.NumeroFattura)
                Me._report.SetParameterValue("DataFattura", Me._datiREPORTBUONIPASTO.DataFattura)

                ' These two codes have names of their own, distinct from CodiceFiscale and
                ' PartitaIva in the document cases, so a report built for either layout does not
                ' receive the other's values.
                Me._report.SetParameterValue("CodiceFiscaleSE", Me._datiREPORTBUONIPASTO.CodiceFiscaleSE)
                Me._report.SetParameterValue("PartitaIVASE", Me._datiREPORTBUONIPASTO.PartitaIVASE)

                ' The recipient lines reuse the names DestinatarioR1 to R4 from the document
                ' layout, but here they are filled from the voucher object.
                Me._report.SetParameterValue("DestinatarioR1", Me._datiREPORTBUONIPASTO.DestinatarioR1)
                Me._report.SetParameterValue("DestinatarioR2", Me._datiREPORTBUONIPASTO.DestinatarioR2)
                Me._report.SetParameterValue("DestinatarioR3", Me._datiREPORTBUONIPASTO.DestinatarioR3)
                Me._report.SetParameterValue("DestinatarioR4", Me._datiREPORTBUONIPASTO.DestinatarioR4)

                ' The discount percentage goes through addDoubleZero just like the amounts, so any
                ' change to how addDoubleZero works also affects this percentage.
                Me._report.SetParameterValue("PercentualeSconto", addDoubleZero(Me._datiREPORTBUONIPASTO.PercentualeSconto))
                Me._report.SetParameterValue("ImportoScontato", addDoubleZero(Me._datiREPORTBUONIPASTO.ImportoScontato))

                ' Scorporo is read from the data object. Nothing here computes it from the
                ' discounted amount above.
                Me._report.SetParameterValue("Scorporo", addDoubleZero(Me._datiREPORTBUONIPASTO.Scorporo))

                ' Imponibile, Iva10 and Totale are three independent values. For example,
                ' Imponibile 100 and Iva10 10 print beside whatever Totale holds, even if that is
                ' not 110.
                Me._report.SetParameterValue("Imponibile", addDoubleZero(Me._datiREPORTBUONIPASTO.Imponibile))
                Me._report.SetParameterValue("Iva10", addDoubleZero(Me._datiREPORTBUONIPASTO.Iva10))
                Me._report.SetParameterValue("Totale", addDoubleZero(Me._datiREPORTBUONIPASTO.Totale))



            ' No parameters are set for GIACENZE_PEZZI_MANCANTI or GIACENZE_PEZZI_MANCANTI_FILTRO.
            ' Listing them changes nothing at run time, since an unlisted type also sets nothing.
            ' Anything those reports need must be added here.
            Case ElriTor.Values.Report.GIACENZE_PEZZI_MANCANTI

            Case ElriTor.Values.Report.GIACENZE_PEZZI_MANCANTI_FILTRO

            ' VENDITE_IN_CODA starts with the four listing parameters from the form fields and
            ' then adds two texts built from _suddivisePer.
            Case ElriTor.Values.Report.VENDITE_IN_CODA
                Me._report.SetParameterValue("dataInizioVendita", Me._dataInizioVenditaArticoli)
                Me._report.SetParameterValue("dataFineVendita", Me._dataFineVenditaArticoli)
                Me._report.SetParameterValue("nomeRagioneSociale", Me._ragioneSociale)
                Me._report.SetParameterValue("depositoAzienda", Me._azienda)
                ' Both texts are built from _suddivisePer. For example, "Reparto" gives "suddivise
                ' per Reparto" and "Reparto:". With & in VB a Nothing value counts as an empty
                ' string, so the report then receives "suddivise per " and ":" rather than
                ' failing.
                Me._report.SetParameterValue("suddivisePer", "suddivise per " & Me._suddivisePer)
                Me._report.SetParameterValue("nomeSuddivisore", Me._suddivisePer & ":")

            ' VENDITE_IN_CODA_DATA sets nothing. In particular it does not get the suddivisePer
            ' and nomeSuddivisore values that VENDITE_IN_CODA sets just above.
            Case ElriTor.Values.Report.VENDITE_IN_CODA_DATA

            ' STAMPA_FATTURATO and STAMPA_FATTURATO_DETTAGLIATO send only the company name and the
            ' date range, with no depositoAzienda. A deposit field added to these reports would
            ' need its own line here.
            Case ElriTor.Values.Report.STAMPA_FATTURATO
                ' These three lines are in a different order from the listing cases. Each call
                ' sets its parameter by name, so the order has no effect.
                Me._report.SetParameterValue("nomeRagioneSociale", Me._ragioneSociale)
                Me._report.SetParameterValue("dataInizioVendita", Me._dataInizioVenditaArticoli)
                Me._report.SetParameterValue("dataFineVendita", Me._dataFineVenditaArticoli)

            ' The detailed variant sends the same three values as STAMPA_FATTURATO, again with no
            ' deposit.
            Case ElriTor.Values.Report.STAMPA_FATTURATO_DETTAGLIATO
                Me._report.SetParameterValue("nomeRagioneSociale", Me._ragioneSociale)
                Me._report.SetParameterValue("dataInizioVendita", Me._dataInizioVenditaArticoli)
                Me._report.SetParameterValue("dataFineVendita", Me._dataFineVenditaArticoli)

            ' ATTESTATO_VENDITA_EMESSO sets 14 parameters, nine from _datiAttestatoVenditaEmesso
            ' and five from form fields. No value in this case goes through addDoubleZero.
            Case ElriTor.Values.Report.ATTESTATO_VENDITA_EMESSO

                ' The company lines are sent one by one, as in the document cases, each read from
                ' the attestato data object.
                Me._report.SetParameterValue("AziendaR1", Me._datiAttestatoVenditaEmesso.AziendaR1)
                Me._report.SetParameterValue("AziendaR2", Me._datiAttestatoVenditaEmesso.AziendaR2)
                Me._report.SetParameterValue("AziendaR3", Me._datiAttestatoVenditaEmesso.AziendaR3)
                Me._report.SetParameterValue("AziendaR4", Me._datiAttestatoVenditaEmesso.AziendaR4)

                ' This case sends four recipient lines. If the shared object also holds
                ' DestinatarioR5 and DestinatarioR6, this variant does not send them.
                Me._report.SetParameterValue("DestinatarioR1", Me._datiAttestatoVenditaEmesso.DestinatarioR1)
                Me._report.SetParameterValue("DestinatarioR2", Me._datiAttestatoVenditaEmesso.DestinatarioR2)
                Me._report.SetParameterValue("DestinatarioR3", Me._datiAttestatoVenditaEmesso.DestinatarioR3)
                Me._report.SetParameterValue("DestinatarioR4", Me._datiAttestatoVenditaEmesso.DestinatarioR4)

                ' The report parameter is called "Numero" but is filled from NumeroDocumento.
                ' Searching the report for the field name will not find this link.
                Me._report.SetParameterValue("Numero", Me._datiAttestatoVenditaEmesso.NumeroDocumento)

                ' In the attestato cases the dates, company name, deposit and customer come from
                ' the form's own fields, not from the data object. Both sources have to be set
                ' before printing.
                Me._report.SetParameterValue("dataInizioVendita", Me._dataInizioVenditaArticoli)
                ' The date range comes from the same sales-period fields as the listing reports.
                Me._report.SetParameterValue("dataFineVendita", Me._dataFineVenditaArticoli)
                Me._report.SetParameterValue("nomeRagioneSociale", Me._ragioneSociale)
                ' depositoAzienda receives the form's selected deposit, as in PARANCHINO, not the
                ' fixed label used by PARANCHINO_ANNULL.
                Me._report.SetParameterValue("depositoAzienda", Me._azienda)
                ' cliente comes from the _cliente field, while the recipient lines come from the
                ' data object. Nothing here checks that the two name the same customer.
                Me._report.SetParameterValue("cliente", Me._cliente)

            ' This case reads the same _datiAttestatoVenditaEmesso object as
            ' ATTESTATO_VENDITA_EMESSO. It differs only in also sending DestinatarioR5 and
            ' DestinatarioR6, so that object must carry six recipient lines when this variant is
            ' printed.
            Case ElriTor.Values.Report.ATTESTATO_VENDITA_EMESSO_NORD

                ' ATTESTATO_VENDITA_EMESSO_NORD sets 16 parameters. Its company lines are
                ' identical to those of the variant above.
                Me._report.SetParameterValue("AziendaR1", Me._datiAttestatoVenditaEmesso.AziendaR1)
                Me._report.SetParameterValue("AziendaR2", Me._datiAttestatoVenditaEmesso.AziendaR2)
                Me._report.SetParameterValue("AziendaR3", Me._datiAttestatoVenditaEmesso.AziendaR3)
                Me._report.SetParameterValue("AziendaR4", Me._datiAttestatoVenditaEmesso.AziendaR4)

                Me._report.SetParameterValue("DestinatarioR1", Me._datiAttestatoVenditaEmesso.DestinatarioR1)
                Me._report.SetParameterValue("DestinatarioR2", Me._datiAttestatoVenditaEmesso.DestinatarioR2)
                Me._report.SetParameterValue("DestinatarioR3", Me._datiAttestatoVenditaEmesso.DestinatarioR3)
                Me._report.SetParameterValue("DestinatarioR4", Me._datiAttestatoVenditaEmesso.DestinatarioR4)
                Me._report.SetParameterValue("DestinatarioR5", Me._datiAttestatoVenditaEmesso.DestinatarioR5)
                Me._report.SetParameterValue("DestinatarioR6", Me._datiAttestatoVenditaEmesso.DestinatarioR6)

                Me._report.SetParameterValue("Numero", Me._datiAttestatoVenditaEmesso.NumeroDocumento)

                ' The five form-field values are the same as in the other attestato variant, read
                ' from the same fields.
                Me._report.SetParameterValue("dataInizioVendita", Me._dataInizioVenditaArticoli)
                Me._report.SetParameterValue("dataFineVendita", Me._dataFineVenditaArticoli)
                Me._report.SetParameterValue("nomeRagioneSociale", Me._ragioneSociale)
                Me._report.SetParameterValue("depositoAzienda", Me._azienda)
                ' cliente again comes from the _cliente field, separate from the six recipient
                ' lines taken from the data object.
                Me._report.SetParameterValue("cliente", Me._cliente)

        End Select

    End Sub

#End Region

End Class
