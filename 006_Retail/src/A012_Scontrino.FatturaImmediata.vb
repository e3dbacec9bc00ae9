' Decides how a finished account's document is produced: either through NuovaInviaScontrino, or
' through NuovaInviaFatturaRegistratoreDefault fed with text blocks built here from the
' _fattImmediata fields. The method reads document data already stored in _fattImmediata, so that
' object must be filled before the call. On one path it also writes NumeroDocumento and advances
' the CNR counter. The printed text is built as four strings: a company header, a customer header,
' a body of up to four VAT rows, and a footer with number and date. After the Select, a further
' NuovaInviaScontrino call with its last argument True runs for every document type outside the
' five handled as receipts or immediate invoices.
Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region "Fatt.immediata"

    ''' <summary>
    ''' Arguments pass unchanged to the two send methods, except that some paths blank PIVA and CFIS
    ''' or replace them with _fattImmediata.PartitaIva and CodiceFiscale. IDConto is narrowed with
    ''' CInt, which raises OverflowException outside the Int32 range. Nothing here catches
    ''' exceptions, so errors from the send methods propagate to the caller.
    ''' </summary>
    Private Sub CheckDocTypeForRegistratori(ByVal docType As ElriTor.Values.ValueDocumentType, ByVal IDConto As Long, ByVal CodOperatore As String, ByVal CodPostazione As String, ByVal residuoTicket As Decimal, ByVal descrizioneResiduoBuoniPasto As String, ByVal restoConto As Decimal, ByVal PIVA As String, ByVal CFIS As String, ByVal nonFiscaleOnDemand As Boolean, ByVal duplicaScontrino_inibisciStampaInfoSecondarie As Boolean)
        Select Case docType
            ' Plain receipt types go straight to NuovaInviaScontrino with the caller's PIVA and
            ' CFIS and both boolean flags False. They are also excluded from the trailing call
            ' after the Select.
            Case ElriTor.Values.ValueDocumentType.Scontrino, ElriTor.Values.ValueDocumentType.ValDC, ElriTor.Values.ValueDocumentType.ValSC
                Me.NuovaInviaScontrino(IDConto, CodOperatore, CodPostazione, False, residuoTicket, descrizioneResiduoBuoniPasto, restoConto, PIVA, CFIS, nonFiscaleOnDemand, duplicaScontrino_inibisciStampaInfoSecondarie, False)

            Case ElriTor.Values.ValueDocumentType.Fattura
                ' With the option off, the invoice goes to NuovaInviaScontrino with the fourth
                ' argument True and empty PIVA/CFIS. No text blocks are built and the CNR counter
                ' is not touched.
                If ElriTor.Libreria_Impostazioni._VG_RICEVUTA_SU_TM86FII_Attiva = False Then
                    Me.NuovaInviaScontrino(IDConto, CodOperatore, CodPostazione, True, residuoTicket, descrizioneResiduoBuoniPasto, restoConto, "", "", nonFiscaleOnDemand, duplicaScontrino_inibisciStampaInfoSecondarie, False)
                Else
                    ' CNR vecchio
                    Me._fattImmediata.NumeroDocumento = CStr(Me.GetNumeroProxCNR() - 1)


                    Dim intestazioneStampaScontrino As String
                    ' Company header: three address rows, each ended by Chr(13), then owner VAT
                    ' and tax-code lines only when AppParameters holds a non-empty value. The same
                    ' block is repeated in the Fattura_Differita and NotaDiCredito branches, so a
                    ' layout change must be made in all three copies.
                    Dim intestazione2StampaScontrino As String = Me._fattImmediata.AziendaR1 & Chr(13) &
                                                                Me._fattImmediata.AziendaR2 & Chr(13) &
                                                                Me._fattImmediata.AziendaR3 & Chr(13)

                    If ElriTor.AppParameters.ProprietarioPIVA <> "" Then
                        intestazione2StampaScontrino = intestazione2StampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050648") & ElriTor.AppParameters.ProprietarioPIVA & Chr(13)
                    End If

                    If ElriTor.AppParameters.ProprietarioCFIS <> "" Then
                        intestazione2StampaScontrino = intestazione2StampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050586") & ElriTor.AppParameters.ProprietarioCFIS & Chr(13)
                    End If

                    ' Customer header: three rows plus a labelled VAT number. Unlike the company
                    ' block it has no trailing Chr(13), and the label is added even when
                    ' PartitaIva is empty.
                    intestazioneStampaScontrino = Me._fattImmediata.IntestatarioR1 & Chr(13) &
                                                    Me._fattImmediata.IntestatarioR2 & Chr(13) &
                                                    Me._fattImmediata.IntestatarioR3 & Chr(13) &
                                                    ElriTor.Libreria_Impostazioni._DG("09050587") & Me._fattImmediata.PartitaIva


                    ' The body starts with a single Chr(13). Each of the four VAT rows adds three
                    ' lines (a heading label, the taxable amount, the tax amount). A row is
                    ' skipped only when its taxable field is exactly the string "0"; any other
                    ' text, including an empty string, prints the row. Example: R1 = "100" with R2
                    ' to R4 = "0" gives the leading CR plus three lines.
                    Dim corpoStampaScontrino As String = Chr(13)
                    If Me._fattImmediata.ImponibileIvaR1 <> "0" Then
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050588") & Chr(13)
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050589") & Me._fattImmediata.ImponibileIvaR1 & Chr(13)
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050590") & Me._fattImmediata.ImportoIvaR1 & Chr(13)
                    End If

                    ' Rows R2 to R4 repeat the R1 pattern with their own label codes. Each row is
                    ' tested independently, so R1 can be skipped while R3 prints.
                    If Me._fattImmediata.ImponibileIvaR2 <> "0" Then
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050591") & Chr(13)
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050592") & Me._fattImmediata.ImponibileIvaR2 & Chr(13)
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050593") & Me._fattImmediata.ImportoIvaR2 & Chr(13)
                    End If

                    If Me._fattImmediata.ImponibileIvaR3 <> "0" Then
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050594") & Chr(13)
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050595") & Me._fattImmediata.ImponibileIvaR3 & Chr(13)
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050596") & Me._fattImmediata.ImportoIvaR3 & Chr(13)
                    End If

                    If Me._fattImmediata.ImponibileIvaR4 <> "0" Then
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050597") & Chr(13)
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050598") & Me._fattImmediata.ImponibileIvaR4 & Chr(13)
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050599") & Me._fattImmediata.ImportoIvaR4 & Chr(13)
                    End If

                    ' Footer: a label, the document number, a second label, then the first ten
                    ' characters of DataDocumento via Mid. Anything after the tenth character is
                    ' dropped, and a shorter value is kept whole.
                    Dim pieditastampaScontrino As String = ElriTor.Libreria_Impostazioni._DG("09050645") & Me._fattImmediata.NumeroDocumento & ElriTor.Libreria_Impostazioni._DG("09050600") & Mid(Me._fattImmediata.DataDocumento, 1, 10)

                    ' The fourth argument is True, as on the option-off Fattura path. The document
                    ' id is the number negated: CDbl("41"), then negation and CInt, gives -41. A
                    ' non-numeric NumeroDocumento makes CDbl throw before anything is sent.
                    Call Me.NuovaInviaFatturaRegistratoreDefault(CInt(IDConto), CodOperatore, CodPostazione, True, residuoTicket, descrizioneResiduoBuoniPasto, restoConto, Me._fattImmediata.PartitaIva, Me._fattImmediata.CodiceFiscale, nonFiscaleOnDemand, duplicaScontrino_inibisciStampaInfoSecondarie, intestazione2StampaScontrino, intestazioneStampaScontrino, corpoStampaScontrino, pieditastampaScontrino, Me._fattImmediata.TotaleDaPagare, CInt(-CDbl(Me._fattImmediata.NumeroDocumento)), Me._fattImmediata.DestinatarioR1, Me._fattImmediata.DestinatarioR2, Me._fattImmediata.DestinatarioR3)

                    ' Runs only after the send returns, so if NuovaInviaFatturaRegistratoreDefault
                    ' throws, the counter is not advanced.
                    Me.IncrementaContatoreCNR(Me.GetProgIdCNR)

                End If

            Case ElriTor.Values.ValueDocumentType.Fattura_Istantanea
                ' Handled exactly like Scontrino, ValDC and ValSC, including exclusion from the
                ' trailing call after the Select.
                Call Me.NuovaInviaScontrino(IDConto, CodOperatore, CodPostazione, False, residuoTicket, descrizioneResiduoBuoniPasto, restoConto, PIVA, CFIS, nonFiscaleOnDemand, duplicaScontrino_inibisciStampaInfoSecondarie, False)

            Case ElriTor.Values.ValueDocumentType.Fattura_Differita
                ' Deferred invoices use NumeroDocumento as already set in _fattImmediata, without
                ' reading or advancing the CNR counter. They build the same four text blocks as
                ' the Fattura branch.
                Dim intestazioneStampaScontrino As String
                Dim intestazione2StampaScontrino As String = Me._fattImmediata.AziendaR1 & Chr(13) &
                                                            Me._fattImmediata.AziendaR2 & Chr(13) &
                                                            Me._fattImmediata.AziendaR3 & Chr(13)

                If ElriTor.AppParameters.ProprietarioPIVA <> "" Then
                    intestazione2StampaScontrino = intestazione2StampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050648") & ElriTor.AppParameters.ProprietarioPIVA & Chr(13)
                End If

                If ElriTor.AppParameters.ProprietarioCFIS <> "" Then
                    intestazione2StampaScontrino = intestazione2StampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050586") & ElriTor.AppParameters.ProprietarioCFIS & Chr(13)
                End If

                intestazioneStampaScontrino = Me._fattImmediata.IntestatarioR1 & Chr(13) &
                                                Me._fattImmediata.IntestatarioR2 & Chr(13) &
                                                Me._fattImmediata.IntestatarioR3 & Chr(13) &
                                                ElriTor.Libreria_Impostazioni._DG("09050587") & Me._fattImmediata.PartitaIva


                Dim corpoStampaScontrino As String = Chr(13)
                If Me._fattImmediata.ImponibileIvaR1 <> "0" Then
                    corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050588") & Chr(13)
                    corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050589") & Me._fattImmediata.ImponibileIvaR1 & Chr(13)
                    corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050590") & Me._fattImmediata.ImportoIvaR1 & Chr(13)
                End If

                If Me._fattImmediata.ImponibileIvaR2 <> "0" Then
                    corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050591") & Chr(13)
                    corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050592") & Me._fattImmediata.ImponibileIvaR2 & Chr(13)
                    corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050593") & Me._fattImmediata.ImportoIvaR2 & Chr(13)
                End If

                If Me._fattImmediata.ImponibileIvaR3 <> "0" Then
                    corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050594") & Chr(13)
                    corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050595") & Me._fattImmediata.ImponibileIvaR3 & Chr(13)
                    corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050596") & Me._fattImmediata.ImportoIvaR3 & Chr(13)
                End If

                If Me._fattImmediata.ImponibileIvaR4 <> "0" Then
                    corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050597") & Chr(13)
                    corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050598") & Me._fattImmediata.ImponibileIvaR4 & Chr(13)
                    corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050599") & Me._fattImmediata.ImportoIvaR4 & Chr(13)
                End If

                Dim pieditastampaScontrino As String = ElriTor.Libreria_Impostazioni._DG("09050645") & Me._fattImmediata.NumeroDocumento & ElriTor.Libreria_Impostazioni._DG("09050600") & Mid(Me._fattImmediata.DataDocumento, 1, 10)

                ' Differs from the Fattura call in two arguments: the fourth is False, and the id
                ' is CInt(NumeroDocumento) kept positive ("41" gives 41). Fattura_Differita is not
                ' in the exclusion list below, so NuovaInviaScontrino is also called afterwards
                ' with its last argument True.
                Call Me.NuovaInviaFatturaRegistratoreDefault(CInt(IDConto), CodOperatore, CodPostazione, False, residuoTicket, descrizioneResiduoBuoniPasto, restoConto, Me._fattImmediata.PartitaIva, Me._fattImmediata.CodiceFiscale, nonFiscaleOnDemand, duplicaScontrino_inibisciStampaInfoSecondarie, intestazione2StampaScontrino, intestazioneStampaScontrino, corpoStampaScontrino, pieditastampaScontrino, Me._fattImmediata.TotaleDaPagare, CInt(Me._fattImmediata.NumeroDocumento), Me._fattImmediata.DestinatarioR1, Me._fattImmediata.DestinatarioR2, Me._fattImmediata.DestinatarioR3)

            ' DDT has no action in the Select; its only output is the trailing NuovaInviaScontrino
            ' call.
            Case ElriTor.Values.ValueDocumentType.DDT

            Case ElriTor.Values.ValueDocumentType.NotaDiCredito
                ' Credit notes build and send text blocks only with the option on; with it off
                ' this branch does nothing and only the trailing call runs. Unlike Fattura, the
                ' number is taken from _fattImmediata as the caller left it, and the CNR counter
                ' is not advanced.
                If ElriTor.Libreria_Impostazioni._VG_RICEVUTA_SU_TM86FII_Attiva = True Then
                    Dim intestazioneStampaScontrino As String
                    Dim intestazione2StampaScontrino As String = Me._fattImmediata.AziendaR1 & Chr(13) &
                                                                Me._fattImmediata.AziendaR2 & Chr(13) &
                                                                Me._fattImmediata.AziendaR3 & Chr(13)

                    If ElriTor.AppParameters.ProprietarioPIVA <> "" Then
                        intestazione2StampaScontrino = intestazione2StampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050648") & ElriTor.AppParameters.ProprietarioPIVA & Chr(13)
                    End If

                    If ElriTor.AppParameters.ProprietarioCFIS <> "" Then
                        intestazione2StampaScontrino = intestazione2StampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050586") & ElriTor.AppParameters.ProprietarioCFIS & Chr(13)
                    End If

                    intestazioneStampaScontrino = Me._fattImmediata.IntestatarioR1 & Chr(13) &
                                                    Me._fattImmediata.IntestatarioR2 & Chr(13) &
                                                    Me._fattImmediata.IntestatarioR3 & Chr(13) &
                                                    ElriTor.Libreria_Impostazioni._DG("09050587") & Me._fattImmediata.PartitaIva


                    Dim corpoStampaScontrino As String = Chr(13)
                    If Me._fattImmediata.ImponibileIvaR1 <> "0" Then
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050588") & Chr(13)
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050589") & Me._fattImmediata.ImponibileIvaR1 & Chr(13)
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050590") & Me._fattImmediata.ImportoIvaR1 & Chr(13)
                    End If

                    If Me._fattImmediata.ImponibileIvaR2 <> "0" Then
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050591") & Chr(13)
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050592") & Me._fattImmediata.ImponibileIvaR2 & Chr(13)
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050593") & Me._fattImmediata.ImportoIvaR2 & Chr(13)
                    End If

                    If Me._fattImmediata.ImponibileIvaR3 <> "0" Then
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050594") & Chr(13)
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050595") & Me._fattImmediata.ImponibileIvaR3 & Chr(13)
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050596") & Me._fattImmediata.ImportoIvaR3 & Chr(13)
                    End If

                    If Me._fattImmediata.ImponibileIvaR4 <> "0" Then
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050597") & Chr(13)
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050598") & Me._fattImmediata.ImponibileIvaR4 & Chr(13)
                        corpoStampaScontrino = corpoStampaScontrino & ElriTor.Libreria_Impostazioni._DG("09050599") & Me._fattImmediata.ImportoIvaR4 & Chr(13)
                    End If

                    Dim pieditastampaScontrino As String = ElriTor.Libreria_Impostazioni._DG("09050645") & Me._fattImmediata.NumeroDocumento & ElriTor.Libreria_Impostazioni._DG("09050600") & Mid(Me._fattImmediata.DataDocumento, 1, 10)

                    ' Same negated id as the Fattura path ("41" gives -41), but with the fourth
                    ' argument False, as for deferred invoices.
                    Call Me.NuovaInviaFatturaRegistratoreDefault(CInt(IDConto), CodOperatore, CodPostazione, False, residuoTicket, descrizioneResiduoBuoniPasto, restoConto, Me._fattImmediata.PartitaIva, Me._fattImmediata.CodiceFiscale, nonFiscaleOnDemand, duplicaScontrino_inibisciStampaInfoSecondarie, intestazione2StampaScontrino, intestazioneStampaScontrino, corpoStampaScontrino, pieditastampaScontrino, Me._fattImmediata.TotaleDaPagare, CInt(-CDbl(Me._fattImmediata.NumeroDocumento)), Me._fattImmediata.DestinatarioR1, Me._fattImmediata.DestinatarioR2, Me._fattImmediata.DestinatarioR3)

                End If

        End Select

        ' True for every type not among the five receipt-like ones: DDT, Fattura_Differita,
        ' NotaDiCredito with either option value, and any enum value with no Case above. And is
        ' the non-short-circuit operator, so all five comparisons are evaluated; they have no side
        ' effects.
        If docType <> ElriTor.Values.ValueDocumentType.Scontrino And docType <> ElriTor.Values.ValueDocumentType.ValDC And docType <> ElriTor.Values.ValueDocumentType.ValSC And docType <> ElriTor.Values.ValueDocumentType.Fattura_Istantanea And docType <> ElriTor.Values.ValueDocumentType.Fattura Then
            ' Only this call passes True as the last argument. PIVA and CFIS are sent as empty
            ' strings whatever the caller supplied.
            Call Me.NuovaInviaScontrino(IDConto, CodOperatore, CodPostazione, False, residuoTicket, descrizioneResiduoBuoniPasto, restoConto, "", "", nonFiscaleOnDemand, duplicaScontrino_inibisciStampaInfoSecondarie, True)
        End If


    End Sub
#End Region


End Class
