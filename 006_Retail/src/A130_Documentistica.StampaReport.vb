' Builds and shows printed reports for documents issued from the retail form, choosing the layout
' by the form-level _documentType. The search button uses that same field to open a modal generic
' search dialog, and StampaReport uses it to pick one print routine per type. Each print routine
' creates a new ReportViewer in _frmViewer and fills a report data object. It takes the company
' data from AppParameters, the party from _clienteCorrente, number and date from
' _documentoCorrente, and amounts from _structTotali, the discount fields and the Get... helpers
' with Index 0. It then hands the object to the viewer, so those fields must be loaded first. Any
' exception inside a routine is passed through TraceErr to MSG_ERR and the routine returns.
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.Logiche.GestioneArticolo
Imports ElriTor.Values
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.Utility
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.Logiche.GestioneCliente
Imports ElriTor.Logiche.GestioneFidelityCard
Partial Public Class A130_Documentistica
    Inherits System.Windows.Forms.Form

#Region "Va Cercata Puntini Sospensivi (...) Per Inserire Parti di Codice Vecchie"

#Region "Dichiarazione Variabili"

    'Anagrafiche

    'Resto

    'Totale Merce

    'Struct x Report

#End Region

#Region "Report"

#End Region

#Region "Ricerca Generica"
    ''' <summary>
    ''' Opens the generic search dialog that matches the current _documentType. The form passes
    ''' itself as the owner argument, and ShowDialog(Me) blocks until the dialog closes.
    ''' </summary>
    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try

            ' Each case differs only in the key string and the ValueCallerToReturned value passed
            ' to Z010_RicercaGeneralizzata. Every case passes Nothing, 0, 0 and an empty string in
            ' the same positions, and Applicativo.Retail last.
            Select Case _documentType
                Case ValueDocumentType.DDT_EMESSI
                    Dim Ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "DDT_EMESSI", ValueCallerToReturned.ddtemessi, ModalityQuery.Documentistica, "", Applicativo.Retail)
                    Ricerca.ShowDialog(Me)
                Case ValueDocumentType.FATTURE_EMESSE
                    Dim Ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "FATTURE_EMESSE", ValueCallerToReturned.fattureemesse, ModalityQuery.Documentistica, "", Applicativo.Retail)
                    Ricerca.ShowDialog(Me)
                Case ValueDocumentType.RICEVUTE_EMESSE
                    Dim Ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "RICEVUTE", ValueCallerToReturned.ricevute, ModalityQuery.Documentistica, "", Applicativo.Retail)
                    Ricerca.ShowDialog(Me)
                Case ValueDocumentType.SCONTRINI_PARLANTI_EMESSI
                    ' This is the only case that passes ModalityQuery.DataDocumentoNumeroDocumento
                    ' instead of ModalityQuery.Documentistica. The SCONTRINOPARLANTE key therefore
                    ' gets a different query mode from the other document types.
                    Dim Ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "SCONTRINOPARLANTE", ValueCallerToReturned.SCONTRINOPARLANTE, ModalityQuery.DataDocumentoNumeroDocumento, "", Applicativo.Retail)
                    Ricerca.ShowDialog(Me)
                Case ValueDocumentType.U88_PATENTINO
                    Dim Ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "U88_PATENTINO", ValueCallerToReturned.u88pat, ModalityQuery.Documentistica, "", Applicativo.Retail)
                    Ricerca.ShowDialog(Me)
                Case ValueDocumentType.VENDITE_CARTE_VALORI_EMESSE
                    Dim Ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "VENDITECARTEVALORI", ValueCallerToReturned.Cartevalori, ModalityQuery.Documentistica, "", Applicativo.Retail)
                    Ricerca.ShowDialog(Me)
                Case ValueDocumentType.ATTESTATI_EMESSI
                    Dim Ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ATTESTATI EMESSI", ValueCallerToReturned.AttestatiEmessi, ModalityQuery.Documentistica, "", Applicativo.Retail)
                    Ricerca.ShowDialog(Me)
                Case ValueDocumentType.CorrNonRisc

            End Select
        Catch ex As Exception
            ' Any failure while building or showing the dialog is reported through MSG_ERR rather
            ' than propagated, so the click handler never throws back to the form.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region



    ''' <summary>
    ''' Dispatches printing on _documentType. A type not listed here, or one whose case has no
    ''' statements, leaves the method without opening any viewer. FATTURA_IMMEDIATA has a print
    ''' route here but no branch in the search handler above.
    ''' </summary>
    Private Sub StampaReport()
        ' CorrNonRisc reuses the DDT_EMESSI report layout (see StampaReportCorrNonRisc), so its
        ' printout has the same fields as an issued DDT.
        Select Case _documentType
            Case ValueDocumentType.CorrNonRisc
                StampaReportCorrNonRisc()
            Case ValueDocumentType.DDT_EMESSI
                StampaReportDDTEMESSO()
            Case ValueDocumentType.FATTURE_EMESSE
                StampaReportFatturaEmessa()
            Case ValueDocumentType.RICEVUTE_EMESSE
                StampaReportRicevutaFiscale()
            Case ValueDocumentType.SCONTRINI_PARLANTI_EMESSI

            Case ValueDocumentType.U88_PATENTINO
                StampaReportU88PATENTINO()
            Case ValueDocumentType.VENDITE_CARTE_VALORI_EMESSE
                StampaReportCartaValoriEmessa()
            Case ValueDocumentType.FATTURA_IMMEDIATA
                StampaReportFatturaImmediata()
        End Select
    End Sub

    ''' <summary>
    ''' Prints an issued value-card sale. It copies number, date and buyer name, builds a two-line
    ''' fiscal domicile and a tax-identifier string, adds conto, station and operator, and shows the
    ''' CARTE_VALORI_EMESSE report modally.
    ''' </summary>
    Private Sub StampaReportCartaValoriEmessa()
        Try
            ' Index is declared here, but nothing in this method reads it.
            Dim Index As Short = 0

            ' A new viewer is assigned to the shared _frmViewer on every print, so the previous
            ' viewer instance is no longer referenced by this field.
            _frmViewer = New ReportViewer(Report.CARTE_VALORI_EMESSE, Applicativo.Retail)
            Dim DatiDaPassare As New DatiReportCARTE_VALORI_EMESSE

            DatiDaPassare.numeroCartaValori = _documentoCorrente.Numero
            DatiDaPassare.dataCartaValori = _documentoCorrente.Data
            DatiDaPassare.acquirente = _clienteCorrente.denominazione
            ' The domicile has two lines joined by vbCrLf. With via V, Cap C, comune N and
            ' Provincia P, the result is "V" on the first line and "C N (P)" on the second.
            DatiDaPassare.domicilioFiscale = _clienteCorrente.via & vbCrLf & _clienteCorrente.Cap & " " & _clienteCorrente.nomecomune & " (" & _clienteCorrente.Provincia & ")"

            ' Chooses which identifiers appear. If piva is empty, codfisc is used, even when it is
            ' also empty. If piva is set and codfisc is empty, piva is used alone. If both are
            ' set, the result is "piva - codfisc", for example P and C give "P - C". Equals("")
            ' throws if either field is Nothing, and that error ends in the Catch below.
            If _clienteCorrente.piva.Equals("") Then
                DatiDaPassare.codiceFiscaleOIva = _clienteCorrente.codfisc
            Else
                If _clienteCorrente.codfisc.Equals("") Then
                    DatiDaPassare.codiceFiscaleOIva = _clienteCorrente.piva
                Else
                    If Not _clienteCorrente.codfisc.Equals("") Then
                        DatiDaPassare.codiceFiscaleOIva = _clienteCorrente.piva & " - " & _clienteCorrente.codfisc
                    End If
                End If
            End If

            ' These three fields (_contoAttivo, AppParameters.Postazione and _VG_UTENTE_codice)
            ' are set the same way by every print routine in this file.
            DatiDaPassare.contoAttivo = _contoAttivo
            DatiDaPassare.codicePostazione = AppParameters.Postazione
            DatiDaPassare.codiceOperatore = _VG_UTENTE_codice

            ' The data must be assigned before ShowDialog, because the viewer is shown modally and
            ' this method does no further work once the dialog closes.
            _frmViewer.DatiCARTAVALORIEmessa = DatiDaPassare
            _frmViewer.ShowDialog(Me)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the U88 document. It takes number and date from _documentoCorrente, the customer's
    ''' name, surname, town and street, and the retailer's number, town and address from
    ''' AppParameters.
    ''' </summary>
    Private Sub StampaReportU88PATENTINO()
        Try
            Dim Index As Short = 0

            _frmViewer = New ReportViewer(Report.U88_PATENTINO, Applicativo.Retail)
            Dim DatiDaPassare As New DatiReportU88_PATENTINO

            DatiDaPassare.numeroU88 = _documentoCorrente.Numero
            DatiDaPassare.dataU88 = _documentoCorrente.Data

            ' Quantity, gross amount, net amount, total amount and customs duties are sent as
            ' empty strings. Only aggi carries a computed value among the amount fields.
            DatiDaPassare.totaleQuantita = ""
            DatiDaPassare.totaleImportoLordo = ""
            ' aggi is the result of _variazionePrec + _variazione converted with ToString. This
            ' uses the same two values that the DDT routines print separately as ScontoSuTotale
            ' and ScontoSuCliente.
            DatiDaPassare.aggi = (_variazionePrec + _variazione).ToString

            DatiDaPassare.importoNetto = ""
            DatiDaPassare.importoComplessivo = ""

            DatiDaPassare.daziDoganali = ""

            ' cliente takes denominazione, and cognome is passed as a separate field, so both
            ' appear as distinct values in the report data.
            DatiDaPassare.cliente = _clienteCorrente.denominazione
            DatiDaPassare.cognome = _clienteCorrente.cognome
            DatiDaPassare.comune = _clienteCorrente.nomecomune
            DatiDaPassare.via = _clienteCorrente.via

            ' The retailer block comes from application settings rather than from the customer.
            ' viarivendita is filled from ProprietarioIndirizzo.
            DatiDaPassare.nrivendita = AppParameters.Nrivendita
            DatiDaPassare.comuneRivendita = AppParameters.Comune
            DatiDaPassare.viarivendita = AppParameters.ProprietarioIndirizzo

            DatiDaPassare.contoAttivo = _contoAttivo
            DatiDaPassare.codicePostazione = AppParameters.Postazione
            DatiDaPassare.codiceOperatore = _VG_UTENTE_codice

            ' The U88 data goes into its own viewer property, DatiU88PATENTINO, which is separate
            ' from the ones used by the other routines.
            _frmViewer.DatiU88PATENTINO = DatiDaPassare
            _frmViewer.ShowDialog(Me)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Prints an uncollected-fee document using the DDT_EMESSI layout. When
    ''' _VG_RICEVUTA_SU_TM86FII_Attiva is set, it also fills the form-level _structFattImm with the
    ''' same totals in the immediate-invoice shape. After loading the DDT data, it calls caricaForm
    ''' on the viewer rather than ShowDialog.
    ''' </summary>
    Private Sub StampaReportCorrNonRisc()

        Dim Index As Short = 0
        ' These declarations sit outside the Try, so only the statements from the Try onward are
        ' covered by the error handler.
        Dim _Dati_DDT_EMESSI As DatiReportDDT_EMESSI

        Try

            ' The CorrNonRisc document type has no Report value of its own here and is laid out
            ' with Report.DDT_EMESSI.
            _frmViewer = New ReportViewer(Report.DDT_EMESSI, Applicativo.Retail)

            'OK
            _Dati_DDT_EMESSI.AziendaR1 = AppParameters.Proprietario
            _Dati_DDT_EMESSI.AziendaR2 = AppParameters.ProprietarioIndirizzo
            ' The company town line has no space before the parenthesis: CAP C, city N and
            ' province P give "C N(P)". The customer lines in the _structFattImm block below add a
            ' space before "(".
            _Dati_DDT_EMESSI.AziendaR3 = AppParameters.ProprietarioCAP + " " + AppParameters.ProprietarioCitta + "(" + AppParameters.ProprietarioProvincia + ")"

            ' Each identifier is appended only when it is non-empty, together with the _DG text
            ' for its key and a trailing space. If both are set, PIVA comes first. If neither is
            ' set, AziendaR4 is an empty string.
            Dim PIVAeCFISAzienda As String = ""
            If Not AppParameters.ProprietarioPIVA = "" Then
                PIVAeCFISAzienda = _DG("00230506") + AppParameters.ProprietarioPIVA + " "
            End If
            If Not AppParameters.ProprietarioCFIS = "" Then
                PIVAeCFISAzienda = PIVAeCFISAzienda + _DG("00230507") + AppParameters.ProprietarioCFIS + " "
            End If
            _Dati_DDT_EMESSI.AziendaR4 = PIVAeCFISAzienda




            'OK
            _Dati_DDT_EMESSI.DestinatarioR1 = _clienteCorrente.denominazione
            _Dati_DDT_EMESSI.DestinatarioR2 = _clienteCorrente.via
            ' For this document the destinatario and intestatario blocks are identical, and their
            ' fourth line is empty. StampaReportDDTEMESSO puts nomebreve there instead.
            _Dati_DDT_EMESSI.DestinatarioR3 = _clienteCorrente.Cap + " " + _clienteCorrente.nomecomune
            _Dati_DDT_EMESSI.DestinatarioR4 = ""


            ' The intestatario lines repeat the destinatario lines exactly, so any change to the
            ' customer address format has to be made in both blocks.
            _Dati_DDT_EMESSI.IntestatarioR1 = _clienteCorrente.denominazione
            _Dati_DDT_EMESSI.IntestatarioR2 = _clienteCorrente.via
            _Dati_DDT_EMESSI.IntestatarioR3 = _clienteCorrente.Cap + " " + _clienteCorrente.nomecomune
            _Dati_DDT_EMESSI.IntestatarioR4 = ""

            'OK
            _Dati_DDT_EMESSI.CodiceCliente = _clienteCorrente.codice
            _Dati_DDT_EMESSI.PartitaIva = _clienteCorrente.piva
            _Dati_DDT_EMESSI.CodiceFiscale = _clienteCorrente.codfisc

            ' Agente is the logged-in user's name (_VG_UTENTE_nome), not a customer field.
            ' codiceOperatore below uses the user's code instead.
            _Dati_DDT_EMESSI.Agente = _VG_UTENTE_nome

            'OK
            _Dati_DDT_EMESSI.TipoDocumento = "DDT"

            'OK
            If _prossimoNumeroScontrino = "" Then
                ' When _prossimoNumeroScontrino is empty, only the document number is printed.
                ' Otherwise the receipt reference is appended: number 15 with receipt 42 gives "15
                ' (Rif.S.F. 42)".
                _Dati_DDT_EMESSI.NumeroDocumento = _documentoCorrente.Numero
            Else
                ' The suffix is built with +, so both operands are treated as strings here.
                ' StampaReportDDTEMESSO never appends this reference.
                _Dati_DDT_EMESSI.NumeroDocumento = _documentoCorrente.Numero + " (Rif.S.F. " + _prossimoNumeroScontrino + ")"
            End If
            _Dati_DDT_EMESSI.DataDocumento = _documentoCorrente.Data

            'OK
            _Dati_DDT_EMESSI.Destinazione = _txt_destinazione.Text.Trim

            'OK
            _Dati_DDT_EMESSI.Note = _txt_note.Text.Trim

            'OK
            _Dati_DDT_EMESSI.DescrizionePagamento = _cmbDenPagamento.Text

            'Cliente Corrente
            _Dati_DDT_EMESSI.BancaAppoggio = _banca.Denominazione

            'Qui Deposito Lo tengo Vuoto
            _Dati_DDT_EMESSI.Deposito = ""

            'TOTALE MERCE
            _Dati_DDT_EMESSI.TotaleMerce = _totaleMerce

            'SCONTO SU CLIENTE (Quello piccolo nel cliente corrente)
            _Dati_DDT_EMESSI.ScontoSuCliente = _variazione

            'SCONTO SU TOTALE (grosso file 1)
            _Dati_DDT_EMESSI.ScontoSuTotale = _variazionePrec

            'TOTALE NETTO MERCE
            _Dati_DDT_EMESSI.TotaleNettoMerce = GetNettoMerce(Index)

            'QUESTI QUI AL MOMENTO NON LI COMPILO E METTO I CAMPI VUOTI
            _Dati_DDT_EMESSI.Trasporto = ""
            ' Packing, bank charges and shipment number are sent as empty strings along with
            ' Trasporto.
            _Dati_DDT_EMESSI.Imballo = ""
            _Dati_DDT_EMESSI.SpeseBancarie = ""
            _Dati_DDT_EMESSI.NumeroSpedizione = ""

            'OK TUTTO
            _Dati_DDT_EMESSI.DescrizioneIvaR1 = _DG("00230508")
            ' The four VAT description rows use the text returned by _DG for fixed keys. The fifth
            ' row is left blank because only four rates are filled.
            _Dati_DDT_EMESSI.DescrizioneIvaR2 = _DG("00230509")
            _Dati_DDT_EMESSI.DescrizioneIvaR3 = _DG("00230510")
            _Dati_DDT_EMESSI.DescrizioneIvaR4 = _DG("00230511")
            _Dati_DDT_EMESSI.DescrizioneIvaR5 = ""

            ' Rows 1 to 3 take the exempt, 4 and 10 taxable bases directly from _structTotali. Row
            ' 4 is computed by GetTotImpVenti, so _structTotali and the helpers must reflect the
            ' same document.
            _Dati_DDT_EMESSI.ImponibileIvaR1 = _structTotali.ImpEsente
            _Dati_DDT_EMESSI.ImponibileIvaR2 = _structTotali.ImpQuattro
            _Dati_DDT_EMESSI.ImponibileIvaR3 = _structTotali.ImpDieci
            ' The helpers are called with Index, which is 0 throughout this method.
            _Dati_DDT_EMESSI.ImponibileIvaR4 = GetTotImpVenti(Index)
            _Dati_DDT_EMESSI.ImponibileIvaR5 = ""

            ' Rates are fixed strings with a comma as the decimal separator. They pair with the
            ' rows by position: R1 is 0, R2 is 4, R3 is 10 and R4 is 22.
            _Dati_DDT_EMESSI.AliquotaIvaR1 = "0,00"
            _Dati_DDT_EMESSI.AliquotaIvaR2 = "4,00"
            _Dati_DDT_EMESSI.AliquotaIvaR3 = "10,00"
            _Dati_DDT_EMESSI.AliquotaIvaR4 = "22,00"
            _Dati_DDT_EMESSI.AliquotaIvaR5 = ""

            _Dati_DDT_EMESSI.ImportoIvaR1 = _structTotali.IvaEsente
            _Dati_DDT_EMESSI.ImportoIvaR2 = _structTotali.IvaQuattro
            _Dati_DDT_EMESSI.ImportoIvaR3 = _structTotali.IvaDieci
            _Dati_DDT_EMESSI.ImportoIvaR4 = GetTotIvaVenti(Index)
            _Dati_DDT_EMESSI.ImportoIvaR5 = ""

            ' TotaleImponibile comes from GetNettoConSpeseBancarie, while SpeseBancarie above is
            ' empty. The taxable total is therefore whatever that helper computes, not a sum of
            ' the fields shown here.
            _Dati_DDT_EMESSI.TotaleImponibile = GetNettoConSpeseBancarie(Index)
            _Dati_DDT_EMESSI.TotaleIva = GetTotaleIva(Index)

            _Dati_DDT_EMESSI.SpeseArticolo15 = ""
            _Dati_DDT_EMESSI.SpeseBolli = ""
            ' The document total, VAT total and amount to pay each come from their own Get...
            ' helper rather than being added up in this method.
            _Dati_DDT_EMESSI.TotaleDocumento = GetTotaleDocumento(Index)

            _Dati_DDT_EMESSI.AbbuonoAnticipo = ""

            _Dati_DDT_EMESSI.TotaleDaPagare = GetTotDaPagare(Index)

            _Dati_DDT_EMESSI.ScadenzeEffetti = ""

            ' The carrier block has four parts separated by Chr(13) alone (carriage return, no
            ' line feed). The last part is the _DG text followed by the carrier's PIVA.
            _Dati_DDT_EMESSI.Vettori = _vettoreCorrente.Denominazione & Chr(13) & _vettoreCorrente.Via & Chr(13) & _vettoreCorrente.Comune & Chr(13) & _DG("00230512") & _vettoreCorrente.PIVA

            _Dati_DDT_EMESSI.DataRitiroMerce = ""
            _Dati_DDT_EMESSI.OraRitiro = ""
            _Dati_DDT_EMESSI.Porto = ""
            _Dati_DDT_EMESSI.AspettoEsterioreDeiBeni = ""
            _Dati_DDT_EMESSI.DataInizioTrasporto = ""
            _Dati_DDT_EMESSI.OraInizio = ""
            _Dati_DDT_EMESSI.TrasportoACura = ""
            _Dati_DDT_EMESSI.CausaleDelTrasporto = ""
            _Dati_DDT_EMESSI.NumeroColli = ""
            _Dati_DDT_EMESSI.Peso = ""

            ' The viewer data gets the same conto, station and operator values that the other
            ' routines set.
            _Dati_DDT_EMESSI.contoAttivo = _contoAttivo
            _Dati_DDT_EMESSI.codicePostazione = AppParameters.Postazione
            _Dati_DDT_EMESSI.codiceOperatore = _VG_UTENTE_codice

            ' The DDT data is handed to the viewer before caricaForm, so the viewer has its data
            ' when it loads.
            _frmViewer.DatiDDTEmesso = _Dati_DDT_EMESSI

            ' This routine calls caricaForm on the viewer rather than ShowDialog, so it does not
            ' open the viewer as a modal dialog here.
            _frmViewer.caricaForm()

            ' The block below runs only when this flag is set. It writes into _structFattImm,
            ' which is a form-level field, so the values remain after the method returns. Nothing
            ' in this method passes that structure to the viewer.
            If _VG_RICEVUTA_SU_TM86FII_Attiva Then

                ' The company lines repeat the DDT block above, but the VAT-identifier prefixes
                ' use different _DG keys.
                _structFattImm.AziendaR1 = AppParameters.Proprietario
                _structFattImm.AziendaR2 = AppParameters.ProprietarioIndirizzo
                _structFattImm.AziendaR3 = AppParameters.ProprietarioCAP + " " + AppParameters.ProprietarioCitta + "(" + AppParameters.ProprietarioProvincia + ")"

                PIVAeCFISAzienda = ""
                If Not AppParameters.ProprietarioPIVA = "" Then
                    PIVAeCFISAzienda = _DG("00230519") + AppParameters.ProprietarioPIVA + " "
                End If
                If Not AppParameters.ProprietarioCFIS = "" Then
                    PIVAeCFISAzienda = PIVAeCFISAzienda + _DG("00230520") + AppParameters.ProprietarioCFIS + " "
                End If
                _structFattImm.AziendaR4 = PIVAeCFISAzienda

                _structFattImm.DestinatarioR1 = _clienteCorrente.denominazione
                _structFattImm.DestinatarioR2 = _clienteCorrente.via
                ' Unlike the DDT copy, the customer town line here includes the province in
                ' parentheses, for example "C N (P)".
                _structFattImm.DestinatarioR3 = _clienteCorrente.Cap + " " + _clienteCorrente.nomecomune + " (" + _clienteCorrente.Provincia + ")"

                _structFattImm.DestinatarioR4 = ""


                _structFattImm.IntestatarioR1 = _clienteCorrente.denominazione
                _structFattImm.IntestatarioR2 = _clienteCorrente.via
                _structFattImm.IntestatarioR3 = _clienteCorrente.Cap + " " + _clienteCorrente.nomecomune + " (" + _clienteCorrente.Provincia + ")"
                _structFattImm.IntestatarioR4 = ""

                'OK
                _structFattImm.CodiceCliente = _clienteCorrente.codice
                _structFattImm.PartitaIva = _clienteCorrente.piva
                _structFattImm.CodiceFiscale = _clienteCorrente.codfisc

                _structFattImm.Agente = _VG_UTENTE_nome

                'OK
                _structFattImm.TipoDocumento = _DG("00230521")

                'OK
                _structFattImm.NumeroDocumento = _documentoCorrente.Numero

                _structFattImm.DataDocumento = _documentoCorrente.Data

                ' The payment description is a fixed text here. The DDT data above copies
                ' _cmbDenPagamento.Text instead.
                _structFattImm.DescrizionePagamento = "CORRISPETTIVO NON RISCOSSO"

                _structFattImm.BancaAppoggio = _banca.Denominazione

                _structFattImm.Deposito = ""

                'TOTALE MERCE
                _structFattImm.TotaleMerce = _totaleMerce

                'SCONTO SU CLIENTE (Quello piccolo nel cliente corrente)
                _structFattImm.ScontoSuCliente = _variazione

                'SCONTO SU TOTALE (grosso file 1)
                _structFattImm.ScontoSuTotale = _variazionePrec

                'TOTALE NETTO MERCE
                _structFattImm.TotaleNettoMerce = GetNettoMerce(Index)

                'QUESTI QUI AL MOMENTO NON LI COMPILO E METTO I CAMPI VUOTI
                _structFattImm.Trasporto = ""
                _structFattImm.Imballo = ""
                _structFattImm.SpeseBancarie = ""
                _structFattImm.NumeroSpedizione = ""

                'OK TUTTO
                _structFattImm.DescrizioneIvaR1 = _DG("00230522")
                _structFattImm.DescrizioneIvaR2 = _DG("00230523")
                _structFattImm.DescrizioneIvaR3 = _DG("00230524")
                _structFattImm.DescrizioneIvaR4 = _DG("00230525")
                _structFattImm.DescrizioneIvaR5 = ""

                _structFattImm.ImponibileIvaR1 = _structTotali.ImpEsente
                _structFattImm.ImponibileIvaR2 = _structTotali.ImpQuattro
                _structFattImm.ImponibileIvaR3 = _structTotali.ImpDieci
                _structFattImm.ImponibileIvaR4 = GetTotImpVenti(Index)
                _structFattImm.ImponibileIvaR5 = ""

                _structFattImm.AliquotaIvaR1 = "0,00"
                _structFattImm.AliquotaIvaR2 = "4,00"
                _structFattImm.AliquotaIvaR3 = "10,00"
                _structFattImm.AliquotaIvaR4 = "22,00"
                _structFattImm.AliquotaIvaR5 = ""

                _structFattImm.ImportoIvaR1 = _structTotali.IvaEsente
                _structFattImm.ImportoIvaR2 = _structTotali.IvaQuattro
                _structFattImm.ImportoIvaR3 = _structTotali.IvaDieci
                _structFattImm.ImportoIvaR4 = GetTotIvaVenti(Index)
                _structFattImm.ImportoIvaR5 = ""

                _structFattImm.TotaleImponibile = GetNettoConSpeseBancarie(Index)
                _structFattImm.TotaleIva = GetTotaleIva(Index)

                _structFattImm.SpeseArticolo15 = ""
                _structFattImm.SpeseBolli = ""
                _structFattImm.TotaleDocumento = GetTotaleDocumento(Index)

                ' AbbuonoAnticipo gets _abbuonoAnticipo.ToString here, while both DDT data objects
                ' leave it empty.
                _structFattImm.AbbuonoAnticipo = _abbuonoAnticipo.ToString

                _structFattImm.TotaleDaPagare = GetTotDaPagare(Index)

                _structFattImm.ScadenzeEffetti = ""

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

                'QUESTE SONO LE ANNOTAZIONI PER IL NETCOP
                _structFattImm.note_sensibili = _clienteCorrente.Annotazioni

                ' The structure also records the customer's Annotazioni in note_sensibili and the
                ' current company code from AppParameters.Azienda.
                _structFattImm.azienda_corrente = AppParameters.Azienda

            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Prints an issued DDT. It builds the same DDT_EMESSI data as StampaReportCorrNonRisc, with
    ''' three differences: it puts nomebreve on the fourth address line, prints the plain document
    ''' number and opens the viewer with ShowDialog.
    ''' </summary>
    Private Sub StampaReportDDTEMESSO()
        Try
            Dim Index As Short = 0
            Dim _Dati_DDT_EMESSI As DatiReportDDT_EMESSI

            ' A fresh viewer for the DDT_EMESSI layout replaces any earlier _frmViewer instance.
            _frmViewer = New ReportViewer(Report.DDT_EMESSI, Applicativo.Retail)

            _Dati_DDT_EMESSI.AziendaR1 = AppParameters.Proprietario
            _Dati_DDT_EMESSI.AziendaR2 = AppParameters.ProprietarioIndirizzo
            _Dati_DDT_EMESSI.AziendaR3 = AppParameters.ProprietarioCAP + " " + AppParameters.ProprietarioCitta + "(" + AppParameters.ProprietarioProvincia + ")"

            Dim PIVAeCFISAzienda As String = ""
            If Not AppParameters.ProprietarioPIVA = "" Then
                PIVAeCFISAzienda = _DG("00230513") + AppParameters.ProprietarioPIVA + " "
            End If
            If Not AppParameters.ProprietarioCFIS = "" Then
                PIVAeCFISAzienda = PIVAeCFISAzienda + _DG("00230514") + AppParameters.ProprietarioCFIS + " "
            End If
            _Dati_DDT_EMESSI.AziendaR4 = PIVAeCFISAzienda

            _Dati_DDT_EMESSI.DestinatarioR1 = _clienteCorrente.denominazione
            _Dati_DDT_EMESSI.DestinatarioR2 = _clienteCorrente.via
            _Dati_DDT_EMESSI.DestinatarioR3 = _clienteCorrente.Cap + " " + _clienteCorrente.nomecomune
            ' The fourth destinatario and intestatario lines carry the customer's nomebreve
            ' instead of being blank.
            _Dati_DDT_EMESSI.DestinatarioR4 = _clienteCorrente.nomebreve


            _Dati_DDT_EMESSI.IntestatarioR1 = _clienteCorrente.denominazione
            _Dati_DDT_EMESSI.IntestatarioR2 = _clienteCorrente.via
            _Dati_DDT_EMESSI.IntestatarioR3 = _clienteCorrente.Cap + " " + _clienteCorrente.nomecomune
            _Dati_DDT_EMESSI.IntestatarioR4 = _clienteCorrente.nomebreve

            _Dati_DDT_EMESSI.CodiceCliente = _clienteCorrente.codice
            _Dati_DDT_EMESSI.PartitaIva = _clienteCorrente.piva
            _Dati_DDT_EMESSI.CodiceFiscale = _clienteCorrente.codfisc

            _Dati_DDT_EMESSI.Agente = _VG_UTENTE_nome

            _Dati_DDT_EMESSI.TipoDocumento = "DDT"

            ' The number is copied as is, with no receipt-reference suffix.
            _Dati_DDT_EMESSI.NumeroDocumento = _documentoCorrente.Numero
            _Dati_DDT_EMESSI.DataDocumento = _documentoCorrente.Data

            _Dati_DDT_EMESSI.Destinazione = _txt_destinazione.Text.Trim

            _Dati_DDT_EMESSI.Note = _txt_note.Text.Trim

            _Dati_DDT_EMESSI.DescrizionePagamento = _cmbDenPagamento.Text

            'Cliente Corrente
            _Dati_DDT_EMESSI.BancaAppoggio = _banca.Denominazione

            'Qui Deposito Lo tengo Vuoto
            _Dati_DDT_EMESSI.Deposito = ""

            'TOTALE MERCE
            _Dati_DDT_EMESSI.TotaleMerce = _totaleMerce

            'SCONTO SU CLIENTE (Quello piccolo nel cliente corrente)
            _Dati_DDT_EMESSI.ScontoSuCliente = _variazione

            'SCONTO SU TOTALE (grosso file 1)
            _Dati_DDT_EMESSI.ScontoSuTotale = _variazionePrec

            'TOTALE NETTO MERCE
            _Dati_DDT_EMESSI.TotaleNettoMerce = GetNettoMerce(Index)

            'QUESTI QUI AL MOMENTO NON LI COMPILO E METTO I CAMPI VUOTI
            _Dati_DDT_EMESSI.Trasporto = ""
            _Dati_DDT_EMESSI.Imballo = ""
            _Dati_DDT_EMESSI.SpeseBancarie = ""
            _Dati_DDT_EMESSI.NumeroSpedizione = ""

            'OK TUTTO
            _Dati_DDT_EMESSI.DescrizioneIvaR1 = _DG("00230543")
            ' The first VAT description uses a different _DG key from the following three, whose
            ' keys are consecutive.
            _Dati_DDT_EMESSI.DescrizioneIvaR2 = _DG("00230515")
            _Dati_DDT_EMESSI.DescrizioneIvaR3 = _DG("00230516")
            _Dati_DDT_EMESSI.DescrizioneIvaR4 = _DG("00230517")
            _Dati_DDT_EMESSI.DescrizioneIvaR5 = ""

            _Dati_DDT_EMESSI.ImponibileIvaR1 = _structTotali.ImpEsente
            _Dati_DDT_EMESSI.ImponibileIvaR2 = _structTotali.ImpQuattro
            _Dati_DDT_EMESSI.ImponibileIvaR3 = _structTotali.ImpDieci
            _Dati_DDT_EMESSI.ImponibileIvaR4 = GetTotImpVenti(Index)
            _Dati_DDT_EMESSI.ImponibileIvaR5 = ""

            _Dati_DDT_EMESSI.AliquotaIvaR1 = "0,00"
            _Dati_DDT_EMESSI.AliquotaIvaR2 = "4,00"
            _Dati_DDT_EMESSI.AliquotaIvaR3 = "10,00"
            _Dati_DDT_EMESSI.AliquotaIvaR4 = "22,00"
            _Dati_DDT_EMESSI.AliquotaIvaR5 = ""

            _Dati_DDT_EMESSI.ImportoIvaR1 = _structTotali.IvaEsente
            _Dati_DDT_EMESSI.ImportoIvaR2 = _structTotali.IvaQuattro
            _Dati_DDT_EMESSI.ImportoIvaR3 = _structTotali.IvaDieci
            _Dati_DDT_EMESSI.ImportoIvaR4 = GetTotIvaVenti(Index)
            _Dati_DDT_EMESSI.ImportoIvaR5 = ""


            _Dati_DDT_EMESSI.TotaleImponibile = GetNettoConSpeseBancarie(Index)
            _Dati_DDT_EMESSI.TotaleIva = GetTotaleIva(Index)

            _Dati_DDT_EMESSI.SpeseArticolo15 = ""
            _Dati_DDT_EMESSI.SpeseBolli = ""
            _Dati_DDT_EMESSI.TotaleDocumento = GetTotaleDocumento(Index)

            _Dati_DDT_EMESSI.AbbuonoAnticipo = ""

            _Dati_DDT_EMESSI.TotaleDaPagare = GetTotDaPagare(Index)

            _Dati_DDT_EMESSI.ScadenzeEffetti = ""

            ' The carrier lines are joined with Chr(13), as in the routine above, and the PIVA is
            ' prefixed by _DG text.
            _Dati_DDT_EMESSI.Vettori = _vettoreCorrente.Denominazione & Chr(13) & _vettoreCorrente.Via & Chr(13) & _vettoreCorrente.Comune & Chr(13) & _DG("00230518") & _vettoreCorrente.PIVA

            _Dati_DDT_EMESSI.DataRitiroMerce = ""
            _Dati_DDT_EMESSI.OraRitiro = ""
            _Dati_DDT_EMESSI.Porto = ""
            _Dati_DDT_EMESSI.AspettoEsterioreDeiBeni = ""
            _Dati_DDT_EMESSI.DataInizioTrasporto = ""
            _Dati_DDT_EMESSI.OraInizio = ""
            _Dati_DDT_EMESSI.TrasportoACura = ""
            _Dati_DDT_EMESSI.CausaleDelTrasporto = ""
            _Dati_DDT_EMESSI.NumeroColli = ""
            _Dati_DDT_EMESSI.Peso = ""

            _Dati_DDT_EMESSI.contoAttivo = _contoAttivo
            _Dati_DDT_EMESSI.codicePostazione = AppParameters.Postazione
            _Dati_DDT_EMESSI.codiceOperatore = _VG_UTENTE_codice

            _frmViewer.DatiDDTEmesso = _Dati_DDT_EMESSI

            ' The viewer is modal with this form as owner, so control returns only after the user
            ' closes the report.
            _frmViewer.ShowDialog(Me)

        Catch ex As Exception
            ' Exceptions from field access, such as a Nothing customer or carrier, or from the
            ' helpers end here and are shown through MSG_ERR, so no viewer appears.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region
End Class
