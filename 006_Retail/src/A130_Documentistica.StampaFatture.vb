' Builds the print data for the document open on this form and hands it to a ReportViewer.
' StampaReportFatturaImmediata fills the form-level _structFattImm and loads the viewer with
' caricaForm. StampaReportFatturaEmessa fills a local invoice structure and shows the viewer
' modally. StampaReportRicevutaFiscale fills a receipt structure; when
' _VG_RICEVUTA_SU_TM86FII_Attiva is True it also refills _structFattImm. All three read the same
' form state: owner data from AppParameters, _clienteCorrente, _documentoCorrente, _structTotali,
' _vettoreCorrente, _banca and the payment and note controls, so these must be loaded and the
' totals computed before any of them runs.
Imports ElriTor
Imports ElriTor.Values
Imports ElriTor.GestioneErrori
Imports ElriTor.Libreria_Impostazioni

Partial Public Class A130_Documentistica
    Inherits System.Windows.Forms.Form

    'se _fattRic = 1 allora stampo la fattura presentatami, se _fattRic = 2 allora stampo la ricevuta presentatami

    Private Sub StampaReportFatturaImmediata()
        ' Fills the shared _structFattImm field rather than a local copy, so the values stay on
        ' the form after the call. errCode starts at zero and is passed by reference to every
        ' total helper. GetTotIvaVenti sets it to -1 on failure. The routine never stops early on
        ' that code, so a failed total still goes into the structure as that helper returned it.
        Dim errCode As Short = 0

        Try
            ' A new viewer is created on each call and replaces whatever _frmViewer held, using
            ' the issued-invoice report layout with 0 as its second argument.
            _frmViewer = New ReportViewer(Report.FATTURE_EMESSE, 0)


            _structFattImm.AziendaR1 = AppParameters.Proprietario
            _structFattImm.AziendaR2 = AppParameters.ProprietarioIndirizzo
            ' City line of the owner. There is no space before the parenthesis, so CAP 12345, city
            ' X and province YY give "12345 X(YY)". The customer lines below put a space there.
            _structFattImm.AziendaR3 = AppParameters.ProprietarioCAP & " " & AppParameters.ProprietarioCitta & "(" & AppParameters.ProprietarioProvincia & ")"
            ' The tax-code line is assembled piece by piece. Each part is added only when its
            ' value is not empty and always ends with a trailing space. With both values empty,
            ' AziendaR4 is an empty string.
            Dim daStampare As String = ""
            If AppParameters.ProprietarioPIVA <> "" Then
                daStampare = _DG("00230519") & AppParameters.ProprietarioPIVA & " "
            End If
            If AppParameters.ProprietarioCFIS <> "" Then
                ' Appends to daStampare and does not replace it, so when both values are set the
                ' VAT number comes first and the fiscal code second on the same line.
                daStampare = daStampare & _DG("00230520") & AppParameters.ProprietarioCFIS & " "
            End If
            _structFattImm.AziendaR4 = daStampare


            ' Recipient and account holder both come from the same current customer, so the two
            ' blocks print identical address data and their fourth rows stay blank.
            _structFattImm.DestinatarioR1 = _clienteCorrente.denominazione
            _structFattImm.DestinatarioR2 = _clienteCorrente.via
            ' Here the province gets a leading space: CAP 12345, town X and province YY give
            ' "12345 X (YY)".
            _structFattImm.DestinatarioR3 = _clienteCorrente.Cap & " " & _clienteCorrente.nomecomune & " (" & _clienteCorrente.Provincia & ")"
            _structFattImm.DestinatarioR4 = ""

            _structFattImm.IntestatarioR1 = _clienteCorrente.denominazione
            _structFattImm.IntestatarioR2 = _clienteCorrente.via
            _structFattImm.IntestatarioR3 = _clienteCorrente.Cap & " " & _clienteCorrente.nomecomune & " (" & _clienteCorrente.Provincia & ")"
            _structFattImm.IntestatarioR4 = ""

            _structFattImm.CodiceCliente = _clienteCorrente.codice
            _structFattImm.PartitaIva = _clienteCorrente.piva
            _structFattImm.CodiceFiscale = _clienteCorrente.codfisc
            ' The agent printed is the name of the logged-in user, not a value taken from the
            ' customer or the document.
            _structFattImm.Agente = _VG_UTENTE_nome
            _structFattImm.TipoDocumento = _DG("00230521")
            _structFattImm.NumeroDocumento = _documentoCorrente.Numero
            _structFattImm.DataDocumento = _documentoCorrente.Data
            ' The payment description is the combo box's displayed text, so whatever is currently
            ' shown on the form is what prints.
            _structFattImm.DescrizionePagamento = _cmbDenPagamento.Text
            _structFattImm.BancaAppoggio = _banca.Denominazione
            _structFattImm.Deposito = ""

            ' Goods total, customer variation and previous variation are copied from the form
            ' fields as they stand. Only the net goods figure is computed again through
            ' GetNettoMerce.
            _structFattImm.TotaleMerce = _totaleMerce
            _structFattImm.ScontoSuCliente = _variazione
            _structFattImm.ScontoSuTotale = _variazionePrec
            _structFattImm.TotaleNettoMerce = GetNettoMerce(errCode)

            _structFattImm.Trasporto = ""
            _structFattImm.Imballo = ""
            _structFattImm.SpeseBancarie = ""
            _structFattImm.NumeroSpedizione = ""

            ' The VAT summary has five rows. Rows 1 to 4 pair with the fixed rates 0, 4, 10 and 22
            ' set below, and row 5 is left blank in every column.
            _structFattImm.DescrizioneIvaR1 = _DG("00230522")
            _structFattImm.DescrizioneIvaR2 = _DG("00230523")
            _structFattImm.DescrizioneIvaR3 = _DG("00230524")
            _structFattImm.DescrizioneIvaR4 = _DG("00230525")
            _structFattImm.DescrizioneIvaR5 = ""

            ' The first three bands come straight from _structTotali. The fourth band goes through
            ' helpers so that bank-charge amounts can be folded in.
            _structFattImm.ImponibileIvaR1 = _structTotali.ImpEsente
            _structFattImm.ImponibileIvaR2 = _structTotali.ImpQuattro
            _structFattImm.ImponibileIvaR3 = _structTotali.ImpDieci
            ' The 22% taxable amount uses GetTotImpVenti instead of the stored field, keeping row
            ' 4 consistent with the VAT amount computed by GetTotIvaVenti.
            _structFattImm.ImponibileIvaR4 = GetTotImpVenti(errCode)
            _structFattImm.ImponibileIvaR5 = ""

            ' Rates are literal text with a comma as decimal separator; they are not formatted
            ' from numbers, so the report prints them exactly as written.
            _structFattImm.AliquotaIvaR1 = "0,00"
            _structFattImm.AliquotaIvaR2 = "4,00"
            _structFattImm.AliquotaIvaR3 = "10,00"
            _structFattImm.AliquotaIvaR4 = "22,00"
            _structFattImm.AliquotaIvaR5 = ""

            _structFattImm.ImportoIvaR1 = _structTotali.IvaEsente
            _structFattImm.ImportoIvaR2 = _structTotali.IvaQuattro
            _structFattImm.ImportoIvaR3 = _structTotali.IvaDieci
            ' GetTotIvaVenti adds 22% of _speseBancarie to the stored band amount. If its parse
            ' fails, it returns "0" and sets errCode to -1.
            _structFattImm.ImportoIvaR4 = GetTotIvaVenti(errCode)
            _structFattImm.ImportoIvaR5 = ""

            ' The taxable total, VAT total, document total and amount due are each fetched from
            ' their own helper. They all share the same errCode.
            _structFattImm.TotaleImponibile = GetNettoConSpeseBancarie(errCode)
            _structFattImm.TotaleIva = GetTotaleIva(errCode)
            _structFattImm.SpeseArticolo15 = ""
            _structFattImm.SpeseBolli = ""
            _structFattImm.TotaleDocumento = GetTotaleDocumento(errCode)
            ' The discount or advance is converted with ToString and no format, so its separator
            ' follows the current culture.
            _structFattImm.AbbuonoAnticipo = _abbuonoAnticipo.ToString
            _structFattImm.TotaleDaPagare = GetTotDaPagare(errCode)
            _structFattImm.ScadenzeEffetti = ""

            ' The four carrier parts are joined with Chr(13), a carriage return with no line feed,
            ' so the report field must treat that character as a line break. The last part has a
            ' label prefixed to the carrier's VAT number.
            _structFattImm.Vettori = _vettoreCorrente.Denominazione & Chr(13) & _vettoreCorrente.Via & Chr(13) & _vettoreCorrente.Comune & Chr(13) & _DG("00230526") & _vettoreCorrente.PIVA
            _structFattImm.DataRitiroMerce = ""
            _structFattImm.OraRitiro = ""
            _structFattImm.Porto = ""
            _structFattImm.AspettoEsterioreDeiBeni = ""
            _structFattImm.DataInizioTrasporto = ""
            _structFattImm.OraInizio = ""
            _structFattImm.TrasportoACura = ""
            _structFattImm.CausaleDelTrasporto = ""
            _structFattImm.NumeroColli = ""
            _structFattImm.Peso = ""
            ' Account, workstation and operator codes go on the printed data alongside the visible
            ' fields, taken from this form, the application settings and the logged-in user.
            _structFattImm.contoAttivo = _contoAttivo
            _structFattImm.codicePostazione = AppParameters.Postazione
            _structFattImm.codiceOperatore = _VG_UTENTE_codice

            ' Destination and notes are trimmed, so text that is only spaces prints as empty.
            _structFattImm.Destinazione = _txt_destinazione.Text.Trim
            _structFattImm.Note = _txt_note.Text.Trim

            ' The customer's annotations go into note_sensibili, a field kept separate from the
            ' visible notes above.
            _structFattImm.note_sensibili = _clienteCorrente.Annotazioni

            _structFattImm.azienda_corrente = AppParameters.Azienda

            'invio alla stampante
            _frmViewer.DatiFATTURAEmessa = _structFattImm

            ' caricaForm is used here instead of ShowDialog, so this routine does not open the
            ' viewer as a modal dialog owned by this form.
            _frmViewer.caricaForm()


        Catch ex As Exception
            ' Any exception is traced with TraceErr and shown through MSG_ERR. It is not rethrown,
            ' so the caller cannot tell that printing failed, and _structFattImm may be left
            ' partly filled.
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a fresh DatiReportFATTURE_EMESSE on each call, so nothing carries over between
    ''' prints. Unlike the immediate invoice, the city lines omit the province, row 4 of each
    ''' address block holds the customer's short name, and the viewer is shown modally.
    ''' </summary>
    Private Sub StampaReportFatturaEmessa()
        Dim errCode As Short = 0

        Try
            ' A new local instance, so this print never touches _structFattImm and leaves it as it
            ' was.
            Dim struct As New DatiReportFATTURE_EMESSE
            _frmViewer = New ReportViewer(Report.FATTURE_EMESSE, 0)


            struct.AziendaR1 = AppParameters.Proprietario
            struct.AziendaR2 = AppParameters.ProprietarioIndirizzo
            struct.AziendaR3 = AppParameters.ProprietarioCAP & " " & AppParameters.ProprietarioCitta & "(" & AppParameters.ProprietarioProvincia & ")"
            Dim daStampare As String = ""
            If AppParameters.ProprietarioPIVA <> "" Then
                daStampare = _DG("00230527") & AppParameters.ProprietarioPIVA & " "
            End If
            If AppParameters.ProprietarioCFIS <> "" Then
                daStampare = daStampare & _DG("00230528") & AppParameters.ProprietarioCFIS & " "
            End If
            struct.AziendaR4 = daStampare

            struct.DestinatarioR1 = _clienteCorrente.denominazione
            struct.DestinatarioR2 = _clienteCorrente.via
            ' No province is added here, so CAP 12345 and town X give "12345 X"; the short name
            ' follows on row 4.
            struct.DestinatarioR3 = _clienteCorrente.Cap & " " & _clienteCorrente.nomecomune
            struct.DestinatarioR4 = _clienteCorrente.nomebreve

            struct.IntestatarioR1 = _clienteCorrente.denominazione
            struct.IntestatarioR2 = _clienteCorrente.via
            struct.IntestatarioR3 = _clienteCorrente.Cap & " " & _clienteCorrente.nomecomune
            struct.IntestatarioR4 = _clienteCorrente.nomebreve

            struct.CodiceCliente = _clienteCorrente.codice
            struct.PartitaIva = _clienteCorrente.piva
            struct.CodiceFiscale = _clienteCorrente.codfisc
            struct.Agente = _VG_UTENTE_nome
            struct.TipoDocumento = _DG("00230529")
            struct.NumeroDocumento = _documentoCorrente.Numero
            struct.DataDocumento = _documentoCorrente.Data
            ' Destination and notes are set early here and trimmed as in the other routines; their
            ' position in the sequence has no effect on the result.
            struct.Destinazione = _txt_destinazione.Text.Trim
            struct.Note = _txt_note.Text.Trim
            struct.DescrizionePagamento = _cmbDenPagamento.Text
            struct.BancaAppoggio = _banca.Denominazione
            struct.Deposito = ""


            struct.TotaleMerce = _totaleMerce
            struct.ScontoSuCliente = _variazione
            struct.ScontoSuTotale = _variazionePrec
            struct.TotaleNettoMerce = GetNettoMerce(errCode)
            struct.Trasporto = ""
            struct.Imballo = ""
            struct.SpeseBancarie = ""
            struct.NumeroSpedizione = ""
            struct.DescrizioneIvaR1 = _DG("00230530")
            struct.DescrizioneIvaR2 = _DG("00230531")
            struct.DescrizioneIvaR3 = _DG("00230532")
            struct.DescrizioneIvaR4 = _DG("00230533")
            struct.DescrizioneIvaR5 = ""
            struct.ImponibileIvaR1 = _structTotali.ImpEsente
            struct.ImponibileIvaR2 = _structTotali.ImpQuattro
            struct.ImponibileIvaR3 = _structTotali.ImpDieci
            struct.ImponibileIvaR4 = GetTotImpVenti(errCode)
            struct.ImponibileIvaR5 = ""
            struct.AliquotaIvaR1 = "0,00"
            struct.AliquotaIvaR2 = "4,00"
            struct.AliquotaIvaR3 = "10,00"
            struct.AliquotaIvaR4 = "22,00"
            struct.AliquotaIvaR5 = ""
            struct.ImportoIvaR1 = _structTotali.IvaEsente
            struct.ImportoIvaR2 = _structTotali.IvaQuattro
            struct.ImportoIvaR3 = _structTotali.IvaDieci
            struct.ImportoIvaR4 = GetTotIvaVenti(errCode)
            struct.ImportoIvaR5 = ""
            struct.TotaleImponibile = GetNettoConSpeseBancarie(errCode)
            struct.TotaleIva = GetTotaleIva(errCode)
            struct.SpeseArticolo15 = ""
            struct.SpeseBolli = ""
            struct.TotaleDocumento = GetTotaleDocumento(errCode)
            struct.AbbuonoAnticipo = _abbuonoAnticipo.ToString
            struct.TotaleDaPagare = GetTotDaPagare(errCode)
            struct.ScadenzeEffetti = ""


            struct.Vettori = _vettoreCorrente.Denominazione & Chr(13) & _vettoreCorrente.Via & Chr(13) & _vettoreCorrente.Comune & Chr(13) & _DG("00230534") & _vettoreCorrente.PIVA
            struct.DataRitiroMerce = ""
            struct.OraRitiro = ""
            struct.Porto = ""
            struct.AspettoEsterioreDeiBeni = ""
            struct.DataInizioTrasporto = ""
            struct.OraInizio = ""
            struct.TrasportoACura = ""
            struct.CausaleDelTrasporto = ""
            struct.NumeroColli = ""
            struct.Peso = ""

            struct.note_sensibili = _clienteCorrente.Annotazioni

            struct.azienda_corrente = AppParameters.Azienda
            struct.contoAttivo = _contoAttivo
            struct.codicePostazione = AppParameters.Postazione
            struct.codiceOperatore = _VG_UTENTE_codice



            ' fattura2 is set only when _fattRic is 1. For any other value it keeps whatever the
            ' new instance started with.
            If _fattRic = 1 Then
                struct.fattura2 = True
            End If

            ''STAMPA
            _frmViewer.DatiFATTURAEmessa = struct
            ' ShowDialog(Me) makes this form the owner and blocks here until the viewer is closed.
            _frmViewer.ShowDialog(Me)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Prints a receipt with the receipt report layout. The body mirrors StampaReportFatturaEmessa.
    ''' After that, if _VG_RICEVUTA_SU_TM86FII_Attiva is True, it also fills the shared
    ''' _structFattImm with the same values the immediate invoice uses.
    ''' </summary>
    Private Sub StampaReportRicevutaFiscale()
        Dim errCode As Short = 0
        ' Declared without New and assigned member by member below, so every field not set in this
        ' routine keeps its default value.
        Dim struct As DatiReportRICEVUTEFISCALI
        Dim strDaStampare As String
        Dim strDaStampare2 As String

        Try

            ' The receipt report layout is used, with 0 as the second argument, the same as in the
            ' invoice routines.
            _frmViewer = New ReportViewer(Report.RICEVUTE_FISCALI, 0)



            struct.AziendaR1 = AppParameters.Proprietario
            struct.AziendaR2 = AppParameters.ProprietarioIndirizzo
            struct.AziendaR3 = AppParameters.ProprietarioCAP & " " & AppParameters.ProprietarioCitta & "(" & AppParameters.ProprietarioProvincia & ")"
            strDaStampare = ""
            If AppParameters.ProprietarioPIVA <> "" Then
                strDaStampare = _DG("00230535") & AppParameters.ProprietarioPIVA & " "
            End If
            If AppParameters.ProprietarioCFIS <> "" Then
                strDaStampare = strDaStampare & _DG("00230536") & AppParameters.ProprietarioCFIS & " "
            End If
            struct.AziendaR4 = strDaStampare

            struct.DestinatarioR1 = _clienteCorrente.denominazione
            struct.DestinatarioR2 = _clienteCorrente.via
            ' Like the issued invoice, the city line has no province and row 4 carries the short
            ' name.
            struct.DestinatarioR3 = _clienteCorrente.Cap & " " & _clienteCorrente.nomecomune
            struct.DestinatarioR4 = _clienteCorrente.nomebreve

            struct.IntestatarioR1 = _clienteCorrente.denominazione
            struct.IntestatarioR2 = _clienteCorrente.via
            struct.IntestatarioR3 = _clienteCorrente.Cap & " " & _clienteCorrente.nomecomune
            struct.IntestatarioR4 = _clienteCorrente.nomebreve

            struct.CodiceCliente = _clienteCorrente.codice
            struct.PartitaIva = _clienteCorrente.piva
            struct.CodiceFiscale = _clienteCorrente.codfisc
            struct.Agente = _VG_UTENTE_nome
            struct.TipoDocumento = _DG("00230537")
            struct.NumeroDocumento = _documentoCorrente.Numero
            struct.DataDocumento = _documentoCorrente.Data
            struct.DescrizionePagamento = _cmbDenPagamento.Text
            struct.BancaAppoggio = _banca.Denominazione
            struct.Deposito = ""


            struct.TotaleMerce = _totaleMerce
            struct.ScontoSuCliente = _variazione
            struct.ScontoSuTotale = _variazionePrec
            struct.TotaleNettoMerce = GetNettoMerce(errCode)
            struct.Trasporto = ""
            struct.Imballo = ""
            struct.SpeseBancarie = ""
            struct.NumeroSpedizione = ""
            struct.DescrizioneIvaR1 = _DG("00230538")
            struct.DescrizioneIvaR2 = _DG("00230539")
            struct.DescrizioneIvaR3 = _DG("00230540")
            struct.DescrizioneIvaR4 = _DG("00230541")
            struct.DescrizioneIvaR5 = ""
            struct.ImponibileIvaR1 = _structTotali.ImpEsente
            struct.ImponibileIvaR2 = _structTotali.ImpQuattro
            struct.ImponibileIvaR3 = _structTotali.ImpDieci
            struct.ImponibileIvaR4 = GetTotImpVenti(errCode)
            struct.ImponibileIvaR5 = ""
            struct.AliquotaIvaR1 = "0,00"
            struct.AliquotaIvaR2 = "4,00"
            struct.AliquotaIvaR3 = "10,00"
            struct.AliquotaIvaR4 = "22,00"
            struct.AliquotaIvaR5 = ""
            struct.ImportoIvaR1 = _structTotali.IvaEsente
            struct.ImportoIvaR2 = _structTotali.IvaQuattro
            struct.ImportoIvaR3 = _structTotali.IvaDieci
            struct.ImportoIvaR4 = GetTotIvaVenti(errCode)
            struct.ImportoIvaR5 = ""
            struct.TotaleImponibile = GetNettoConSpeseBancarie(errCode)
            struct.TotaleIva = GetTotaleIva(errCode)
            struct.SpeseArticolo15 = ""
            struct.SpeseBolli = ""
            struct.TotaleDocumento = GetTotaleDocumento(errCode)
            struct.AbbuonoAnticipo = _abbuonoAnticipo.ToString
            struct.TotaleDaPagare = GetTotDaPagare(errCode)
            struct.ScadenzeEffetti = ""


            ' The carrier block uses the same Chr(13)-separated layout as the invoices, with its
            ' own labelled VAT-number prefix.
            struct.Vettori = _vettoreCorrente.Denominazione & Chr(13) & _vettoreCorrente.Via & Chr(13) & _vettoreCorrente.Comune & Chr(13) & _DG("00230542") & _vettoreCorrente.PIVA
            struct.DataRitiroMerce = ""
            struct.OraRitiro = ""
            struct.Porto = ""
            struct.AspettoEsterioreDeiBeni = ""
            struct.DataInizioTrasporto = ""
            struct.OraInizio = ""
            struct.TrasportoACura = ""
            struct.CausaleDelTrasporto = ""
            struct.NumeroColli = ""
            struct.Peso = ""
            struct.Destinazione = _txt_destinazione.Text.Trim
            struct.Note = _txt_note.Text.Trim

            ' Unlike both invoice routines, this structure gets no note_sensibili or
            ' azienda_corrente value.
            struct.contoAttivo = _contoAttivo
            struct.codicePostazione = AppParameters.Postazione
            struct.codiceOperatore = _VG_UTENTE_codice

            ' ricevuta2 is set only when _fattRic is 2; otherwise it keeps its default.
            If _fattRic = 2 Then
                struct.ricevuta2 = True
            End If

            ''STAMPA
            _frmViewer.DatiRICEVUTAFISCALE = struct
            ' The flag picks how the viewer opens. When False, it is shown modally and owned by
            ' this form; when True, caricaForm is called instead.
            If _VG_RICEVUTA_SU_TM86FII_Attiva = False Then
                _frmViewer.ShowDialog(Me)
            Else
                _frmViewer.caricaForm()
            End If


            ' Runs only when the flag is True, and after the viewer has already received the
            ' receipt data. This block writes _structFattImm for other code of the class; this
            ' routine does not hand it to _frmViewer.
            If _VG_RICEVUTA_SU_TM86FII_Attiva = True Then
                _structFattImm.AziendaR1 = AppParameters.Proprietario
                _structFattImm.AziendaR2 = AppParameters.ProprietarioIndirizzo
                _structFattImm.AziendaR3 = AppParameters.ProprietarioCAP & " " & AppParameters.ProprietarioCitta & "(" & AppParameters.ProprietarioProvincia & ")"
                ' A separate string holds the owner tax line. It uses the same label codes as
                ' StampaReportFatturaImmediata, so the text matches that routine's output.
                strDaStampare2 = ""
                If AppParameters.ProprietarioPIVA <> "" Then
                    strDaStampare2 = _DG("00230519") & AppParameters.ProprietarioPIVA & " "
                End If
                If AppParameters.ProprietarioCFIS <> "" Then
                    strDaStampare2 = strDaStampare2 & _DG("00230520") & AppParameters.ProprietarioCFIS & " "
                End If
                _structFattImm.AziendaR4 = strDaStampare2


                _structFattImm.DestinatarioR1 = _clienteCorrente.denominazione
                _structFattImm.DestinatarioR2 = _clienteCorrente.via
                ' As in the immediate invoice, the province is included with a leading space, and
                ' row 4 of each address block is cleared.
                _structFattImm.DestinatarioR3 = _clienteCorrente.Cap & " " & _clienteCorrente.nomecomune & " (" & _clienteCorrente.Provincia & ")"
                _structFattImm.DestinatarioR4 = ""

                _structFattImm.IntestatarioR1 = _clienteCorrente.denominazione
                _structFattImm.IntestatarioR2 = _clienteCorrente.via
                _structFattImm.IntestatarioR3 = _clienteCorrente.Cap & " " & _clienteCorrente.nomecomune & " (" & _clienteCorrente.Provincia & ")"
                _structFattImm.IntestatarioR4 = ""

                _structFattImm.CodiceCliente = _clienteCorrente.codice
                _structFattImm.PartitaIva = _clienteCorrente.piva
                _structFattImm.CodiceFiscale = _clienteCorrente.codfisc
                _structFattImm.Agente = _VG_UTENTE_nome
                _structFattImm.TipoDocumento = _DG("00230521")
                _structFattImm.NumeroDocumento = _documentoCorrente.Numero
                _structFattImm.DataDocumento = _documentoCorrente.Data
                _structFattImm.DescrizionePagamento = _cmbDenPagamento.Text
                _structFattImm.BancaAppoggio = _banca.Denominazione
                _structFattImm.Deposito = ""

                _structFattImm.TotaleMerce = _totaleMerce
                _structFattImm.ScontoSuCliente = _variazione
                _structFattImm.ScontoSuTotale = _variazionePrec
                _structFattImm.TotaleNettoMerce = GetNettoMerce(errCode)

                _structFattImm.Trasporto = ""
                _structFattImm.Imballo = ""
                _structFattImm.SpeseBancarie = ""
                _structFattImm.NumeroSpedizione = ""

                ' Same label codes as the immediate invoice, so the two routines fill
                ' _structFattImm with the same VAT descriptions.
                _structFattImm.DescrizioneIvaR1 = _DG("00230522")
                _structFattImm.DescrizioneIvaR2 = _DG("00230523")
                _structFattImm.DescrizioneIvaR3 = _DG("00230524")
                _structFattImm.DescrizioneIvaR4 = _DG("00230525")
                _structFattImm.DescrizioneIvaR5 = ""

                _structFattImm.ImponibileIvaR1 = _structTotali.ImpEsente
                _structFattImm.ImponibileIvaR2 = _structTotali.ImpQuattro
                _structFattImm.ImponibileIvaR3 = _structTotali.ImpDieci
                ' The helpers are called a second time here. With unchanged form state they return
                ' the same values the receipt got above, and errCode may be set again.
                _structFattImm.ImponibileIvaR4 = GetTotImpVenti(errCode)
                _structFattImm.ImponibileIvaR5 = ""

                _structFattImm.AliquotaIvaR1 = "0,00"
                _structFattImm.AliquotaIvaR2 = "4,00"
                _structFattImm.AliquotaIvaR3 = "10,00"
                _structFattImm.AliquotaIvaR4 = "22,00"
                _structFattImm.AliquotaIvaR5 = ""

                _structFattImm.ImportoIvaR1 = _structTotali.IvaEsente
                _structFattImm.ImportoIvaR2 = _structTotali.IvaQuattro
                _structFattImm.ImportoIvaR3 = _structTotali.IvaDieci
                _structFattImm.ImportoIvaR4 = GetTotIvaVenti(errCode)
                _structFattImm.ImportoIvaR5 = ""

                _structFattImm.TotaleImponibile = GetNettoConSpeseBancarie(errCode)
                _structFattImm.TotaleIva = GetTotaleIva(errCode)
                _structFattImm.SpeseArticolo15 = ""
                _structFattImm.SpeseBolli = ""
                _structFattImm.TotaleDocumento = GetTotaleDocumento(errCode)
                _structFattImm.AbbuonoAnticipo = _abbuonoAnticipo.ToString
                _structFattImm.TotaleDaPagare = GetTotDaPagare(errCode)
                _structFattImm.ScadenzeEffetti = ""

                ' Same carrier layout and label code as the immediate invoice, so the field is
                ' identical to what that routine writes.
                _structFattImm.Vettori = _vettoreCorrente.Denominazione & Chr(13) & _vettoreCorrente.Via & Chr(13) & _vettoreCorrente.Comune & Chr(13) & _DG("00230526") & _vettoreCorrente.PIVA
                _structFattImm.DataRitiroMerce = ""
                _structFattImm.OraRitiro = ""
                _structFattImm.Porto = ""
                _structFattImm.AspettoEsterioreDeiBeni = ""
                _structFattImm.DataInizioTrasporto = ""
                _structFattImm.OraInizio = ""
                _structFattImm.TrasportoACura = ""
                _structFattImm.CausaleDelTrasporto = ""
                _structFattImm.NumeroColli = ""
                _structFattImm.Peso = ""
                _structFattImm.contoAttivo = _contoAttivo
                _structFattImm.codicePostazione = AppParameters.Postazione
                _structFattImm.codiceOperatore = _VG_UTENTE_codice

                _structFattImm.Destinazione = _txt_destinazione.Text.Trim
                _structFattImm.Note = _txt_note.Text.Trim

                _structFattImm.note_sensibili = _clienteCorrente.Annotazioni

                _structFattImm.azienda_corrente = AppParameters.Azienda

            End If

        Catch ex As Exception
            ' Exceptions are handled as in the other routines. An error in the second block comes
            ' after the viewer has been opened or loaded, so the receipt data has already been
            ' passed on.
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the fourth-band VAT as text, adding 22% of the bank charges to the stored band
    ''' amount. Example: IvaVenti "44,00" parsed under a comma-decimal culture gives 44, and bank
    ''' charges of 10 add 2,2, so the result is "46,2". On any failure it sets errCode to -1 and returns
    ''' "0", because valore starts at zero.
    ''' </summary>
    Private Function GetTotIvaVenti(ByRef errCode As Short) As String
        ' Starting at zero makes the catch path return "0" without any further assignment.
        Dim valore As Decimal = 0

        Try

            ' Decimal.Parse follows the current culture, so the separator in IvaVenti must match
            ' it. In Visual Basic a Decimal times the literal 0.22 is a Double, so the sum is a
            ' Double and is converted back to Decimal on assignment.
            valore = Decimal.Parse(_structTotali.IvaVenti) + _speseBancarie * 0.22

        Catch ex As Exception
            ' The trace result is discarded and no message is shown. The caller only learns of the
            ' failure through errCode.
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            ' errCode is ByRef, so -1 reaches the calling routine's variable and stays there for
            ' the helpers called after this one.
            errCode = -1

        End Try

        ' ToString without a format string follows the current culture, and the number of decimal
        ' places depends on the computed value rather than being fixed at two.
        Return valore.ToString
    End Function


End Class
