' Switches the main form's left area between operating modes given by a StatiPanDin value.
' ImpostaPannelloDinamico first hides the controls that belong to other modes. The Select Case
' then shows the controls for the requested mode: the sale controls, the restaurant touch map, the
' beach console and map, or the fourteen-slot tile panel filled through SET___PBP and RESET_PBP.
' Once the switch is done, it stores the mode in _statoPannelloDinamico and calls
' StatoPulsantiPannelloDinamico(False). Any exception stops the sequence and is shown through
' VisualizzazioneMessaggi.MSG_ERR.
Imports System.Drawing.Drawing2D
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni

Imports ConsoleIxnedor.frmConsoleIxnedor
Imports ConsoleIxnedor.ctlChoiceNumero
Imports ConsoleIxnedor.frmElencoPlayer
Imports ConsoleIxnedor.ControlloConfigurazioneMappa
Imports ConsoleIxnedor.Libreria_Ixnedor

Partial Public Class A010_Principale
    Inherits Form

#Region "GESTIONE PANNELLO DINAMICO SINISTRO"

    ''' <summary>
    ''' Called with the target mode every time the left area changes. It never compares the new mode
    ''' with the current one, so a repeated call redoes the whole setup, including AGGIORNA and the
    ''' settings read in VENDITA. A value not listed in the Select gets only the hiding steps and
    ''' the final state saving.
    ''' </summary>
    Public Sub ImpostaPannelloDinamico(ByVal stato As StatiPanDin)
        Try

            ' Hiding runs before the Select so that each case only has to turn on its own
            ' controls. In VENDITA this is skipped, so the sale controls that the case does not
            ' touch keep whatever visibility they already had: A016_EdicolaBoundleTouch1,
            ' A018_SplitScontrino1 and, when the flag is off, A017_VenditaLibera1.
            If stato <> StatiPanDin.VENDITA Then
                _panComandiVendita.Visible = False
                A012_Scontrino1.Visible = False
                A013_Touch1.Visible = False
                A017_VenditaLibera1.Visible = False
                A016_EdicolaBoundleTouch1.Visible = False
                A018_SplitScontrino1.Visible = False
            End If

            ' Both beach modes are excluded here. Switching from SPIAGGIA to SPIAGGIA_DISATTIVO
            ' therefore keeps the background, console and map as they are, while any other mode
            ' removes the background and hides both.
            If Not (stato = StatiPanDin.SPIAGGIA) And Not (stato = StatiPanDin.SPIAGGIA_DISATTIVO) Then
                'se non sono in spiaggia devo rimuovere tutti gli elementi grafici dalla form
                If Not IsNothing(Me.BackgroundImage) = True Then
                    Me.BackgroundImage = Nothing
                End If
                _consoleIxnedor.Visible = False
                _mappaIxnedor.Visible = False
            End If

            ' Only RISTORANTE shows A180_MapTouch1, so every other mode hides it here and that
            ' case turns it back on.
            If stato <> StatiPanDin.RISTORANTE Then
                A180_MapTouch1.Visible = False
            End If

            '*************************************************
            'IMPOSTO IL PANNELLO PULSANTI
            '(A - ..)	(..  - 01)	(..  - 02)	(..  - 03)	(..  - 04)	(..  - 05)	(..  - 06)	(..  - 07)	(..  - 08)	(..  - 09)	(..  - 10)	(..  - 11)	(..  - 12)	(..  - 13)	 (..  - 14)
            '*************************************************

            Select Case stato

                ' In sale mode the tile panel is hidden and the command panel, receipt and touch
                ' pad are shown.
                Case StatiPanDin.VENDITA

                    ' _panSinistro, the tile panel, is hidden in VENDITA, DISATTIVO,
                    ' SPIAGGIA_DISATTIVO and RISTORANTE and shown in every tile mode.
                    _panSinistro.Visible = False
                    _panComandiVendita.Visible = True
                    A012_Scontrino1.Visible = True
                    ' AGGIORNA runs after the receipt is made visible, and it runs on every entry
                    ' into sale mode, not only the first.
                    A012_Scontrino1.AGGIORNA()
                    A013_Touch1.Visible = True

                    ' A new settings object is filled from GETImpostazioniUtentePostazione on each
                    ' call, so a change in the operator/station settings takes effect the next
                    ' time sale mode is entered.
                    Dim _sg_impostazioniPostazione As New _SG_impostazioniOperatorePostazione
                    ElriTor.Libreria_Impostazioni.GETImpostazioniUtentePostazione(_sg_impostazioniPostazione)
                    ' When the flag is False nothing is set here. A017_VenditaLibera1 then stays
                    ' hidden if the previous mode was not VENDITA, because the hiding step turned
                    ' it off, and otherwise keeps its current visibility.
                    If _sg_impostazioniPostazione.VENDITALIBERAREPARTI_BLOCCATA = True Then
                        A017_VenditaLibera1.Visible = True
                        ' BringToFront puts it on top of sibling controls in the form's z-order
                        ' wherever they overlap.
                        A017_VenditaLibera1.BringToFront()
                    End If

                ' Only the tile panel is hidden here. Together with the hiding steps above, this
                ' leaves none of the mode controls showing.
                Case StatiPanDin.DISATTIVO

                    _panSinistro.Visible = False

                ' Each tile mode addresses all fourteen slots, either with SET___PBP or RESET_PBP,
                ' so no tile from the previously shown mode survives the switch. In this mode S01
                ' to S10 are set, S11 to S13 are reset and S14 is set.
                Case StatiPanDin.ANAGRAFICHE

                    _panSinistro.Visible = True


                    ' SET___PBP receives the slot, a code made of the mode letter and the slot
                    ' number, four image file names (plain and with the _MHR, _CLK and _DIS
                    ' suffixes) and True. The file names need not share the code's prefix, as A09
                    ' with the A045 images shows.
                    SET___PBP(_pbp_S01, "A01", "A01_Situazione_Articoli.png", "A01_Situazione_Articoli_MHR.png", "A01_Situazione_Articoli_CLK.png", "A01_Situazione_Articoli_DIS.png", True)
                    SET___PBP(_pbp_S02, "A02", "A02_Articoli.png", "A02_Articoli_MHR.png", "A02_Articoli_CLK.png", "A02_Articoli_DIS.png", True)
                    SET___PBP(_pbp_S03, "A03", "A03_Persone.png", "A03_Persone_MHR.png", "A03_Persone_CLK.png", "A03_Persone_DIS.png", True)


                    SET___PBP(_pbp_S04, "A04", "A04_SetGruCat.png", "A04_SetGruCat_MHR.png", "A04_SetGruCat_CLK.png", "A04_SetGruCat_DIS.png", True)
                    SET___PBP(_pbp_S05, "A05", "A05_Listini.png", "A05_Listini_MHR.png", "A05_Listini_CLK.png", "A05_Listini_DIS.png", True)
                    SET___PBP(_pbp_S06, "A06", "A06_Operatori.png", "A06_Operatori_MHR.png", "A06_Operatori_CLK.png", "A06_Operatori_DIS.png", True)
                    SET___PBP(_pbp_S07, "A07", "A07_Edicola.png", "A07_Edicola_MHR.png", "A07_Edicola_CLK.png", "A07_Edicola_DIS.png", True)
                    SET___PBP(_pbp_S08, "A08", "A08_Tipologie_Operatori.png", "A08_Tipologie_Operatori_MHR.png", "A08_Tipologie_Operatori_CLK.png", "A08_Tipologie_Operatori_DIS.png", True)
                    SET___PBP(_pbp_S09, "A09", "A045_ana_varianti.png", "A045_ana_varianti_MHR.png", "A045_ana_varianti_CLK.png", "A045_ana_varianti_DIS.png", True)
                    SET___PBP(_pbp_S10, "A10", "A10_Anagrafiche_Sec.png", "A10_Anagrafiche_Sec_MHR.png", "A10_Anagrafiche_Sec_CLK.png", "A10_Anagrafiche_Sec_DIS.png", True)


                    ' RESET_PBP gets only the slot and its code, so unused slots still carry a
                    ' code with this mode's letter.
                    RESET_PBP(_pbp_S11, "A11")
                    RESET_PBP(_pbp_S12, "A12")
                    RESET_PBP(_pbp_S13, "A13")

                    ' Slot S14 gets the A14_Chiudi image set in every tile mode. Only the code
                    ' follows the mode letter: A14 here, B14 in ARTICOLI, and so on.
                    SET___PBP(_pbp_S14, "A14", "A14_Chiudi.png", "A14_Chiudi_MHR.png", "A14_Chiudi_CLK.png", "A14_Chiudi_DIS.png", True)


                ' Articoli mode uses letter B: five tiles set, S06 to S13 reset, and the close
                ' tile on S14.
                Case StatiPanDin.ARTICOLI

                    _panSinistro.Visible = True

                    SET___PBP(_pbp_S01, "B01", "B01_AnagraficaArt.png", "B01_AnagraficaArt_MHR.png", "B01_AnagraficaArt_CLK.png", "B01_AnagraficaArt_DIS.png", True)
                    SET___PBP(_pbp_S02, "B02", "B02_Multifornitori.png", "B02_Multifornitori_MHR.png", "B02_Multifornitori_CLK.png", "B02_Multifornitori_DIS.png", True)
                    SET___PBP(_pbp_S03, "B03", "B03_Articoli_Composti.png", "B03_Articoli_Composti_MHR.png", "B03_Articoli_Composti_CLK.png", "B03_Articoli_Composti_DIS.png", True)
                    SET___PBP(_pbp_S04, "B04", "B04_Gestione_Barcodes.png", "B04_Gestione_Barcodes_MHR.png", "B04_Gestione_Barcodes_CLK.png", "B04_Gestione_Barcodes_DIS.png", True)
                    SET___PBP(_pbp_S05, "B05", "B05_Marche.png", "B05_Marche_MHR.png", "B05_Marche_CLK.png", "B05_Marche_DIS.png", True)


                    RESET_PBP(_pbp_S06, "B06")
                    RESET_PBP(_pbp_S07, "B07")
                    RESET_PBP(_pbp_S08, "B08")
                    RESET_PBP(_pbp_S09, "B09")
                    RESET_PBP(_pbp_S10, "B10")
                    RESET_PBP(_pbp_S11, "B11")
                    RESET_PBP(_pbp_S12, "B12")
                    RESET_PBP(_pbp_S13, "B13")

                    SET___PBP(_pbp_S14, "B14", "A14_Chiudi.png", "A14_Chiudi_MHR.png", "A14_Chiudi_CLK.png", "A14_Chiudi_DIS.png", True)

                ' Persone mode uses letter C with the same layout as ARTICOLI: S01 to S05 set and
                ' S06 to S13 reset.
                Case StatiPanDin.PERSONE

                    _panSinistro.Visible = True


                    SET___PBP(_pbp_S01, "C01", "C01_Fornitori.png", "C01_Fornitori_MHR.png", "C01_Fornitori_CLK.png", "C01_Fornitori_DIS.png", True)
                    SET___PBP(_pbp_S02, "C02", "C02_Clienti.png", "C02_Clienti_MHR.png", "C02_Clienti_CLK.png", "C02_Clienti_DIS.png", True)
                    SET___PBP(_pbp_S03, "C03", "C03_Tipologie_Clienti.png", "C03_Tipologie_Clienti_MHR.png", "C03_Tipologie_Clienti_CLK.png", "C03_Tipologie_Clienti_DIS.png", True)
                    SET___PBP(_pbp_S04, "C04", "C04_Vettori.png", "C04_Vettori_MHR.png", "C04_Vettori_CLK.png", "C04_Vettori_DIS.png", True)
                    SET___PBP(_pbp_S05, "C05", "C05_EmittentiBP.png", "C05_EmittentiBP_MHR.png", "C05_EmittentiBP_CLK.png", "C05_EmittentiBP_DIS.png", True)

                    RESET_PBP(_pbp_S06, "C06 ")
                    RESET_PBP(_pbp_S07, "C07")
                    RESET_PBP(_pbp_S08, "C08")
                    RESET_PBP(_pbp_S09, "C09")
                    RESET_PBP(_pbp_S10, "C10")
                    RESET_PBP(_pbp_S11, "C11")
                    RESET_PBP(_pbp_S12, "C12")
                    RESET_PBP(_pbp_S13, "C13")
                    SET___PBP(_pbp_S14, "C14", "A14_Chiudi.png", "A14_Chiudi_MHR.png", "A14_Chiudi_CLK.png", "A14_Chiudi_DIS.png", True)




                ' The secondary records mode uses letter D with the same layout of five tiles,
                ' eight reset slots and the close tile.
                Case StatiPanDin.ANAGRAFICHESECONDARIE

                    _panSinistro.Visible = True

                    SET___PBP(_pbp_S01, "D01", "D01_Banche.png", "D01_Banche_MHR.png", "D01_Banche_CLK.png", "D01_Banche_DIS.png", True)
                    SET___PBP(_pbp_S02, "D02", "D02_TipologiePag.png", "D02_TipologiePag_MHR.png", "D02_TipologiePag_CLK.png", "D02_TipologiePag_DIS.png", True)
                    SET___PBP(_pbp_S03, "D03", "D03_Cambio.png", "D03_Cambio_MHR.png", "D03_Cambio_CLK.png", "D03_Cambio_DIS.png", True)
                    SET___PBP(_pbp_S04, "D04", "D04_Turni.png", "D04_Turni_MHR.png", "D04_Turni_CLK.png", "D04_Turni_DIS.png", True)
                    SET___PBP(_pbp_S05, "D05", "D05_Comuni.png", "D05_Comuni_MHR.png", "D05_Comuni_CLK.png", "D05_Comuni_DIS.png", True)

                    RESET_PBP(_pbp_S06, "D06")
                    RESET_PBP(_pbp_S07, "D07")
                    RESET_PBP(_pbp_S08, "D08")
                    RESET_PBP(_pbp_S09, "D09")
                    RESET_PBP(_pbp_S10, "D10")
                    RESET_PBP(_pbp_S11, "D11")
                    RESET_PBP(_pbp_S12, "D12")
                    RESET_PBP(_pbp_S13, "D13")

                    SET___PBP(_pbp_S14, "D14", "A14_Chiudi.png", "A14_Chiudi_MHR.png", "A14_Chiudi_CLK.png", "A14_Chiudi_DIS.png", True)

                ' Edicola mode uses letter E: four tiles, nine reset slots from S05 to S13, and
                ' the close tile.
                Case StatiPanDin.EDICOLA

                    _panSinistro.Visible = True

                    SET___PBP(_pbp_S01, "E01", "E01_Anagrafica.png", "E01_Anagrafica_MHR.png", "E01_Anagrafica_CLK.png", "E01_Anagrafica_DIS.png", True)
                    SET___PBP(_pbp_S02, "E02", "E02_Bundle.png", "E02_Bundle_MHR.png", "E02_Bundle_CLK.png", "E02_Bundle_DIS.png", True)
                    SET___PBP(_pbp_S03, "E03", "E03_Distribuzione.png", "E03_Distribuzione_MHR.png", "E03_Distribuzione_CLK.png", "E03_Distribuzione_DIS.png", True)
                    SET___PBP(_pbp_S04, "E04", "E04_Lista_Ralretor.png", "E04_Lista_Ralretor_MHR.png", "E04_Lista_Ralretor_CLK.png", "E04_Lista_Ralretor_DIS.png", True)

                    RESET_PBP(_pbp_S05, "E05")
                    RESET_PBP(_pbp_S06, "E06")
                    RESET_PBP(_pbp_S07, "E07")
                    RESET_PBP(_pbp_S08, "E08")
                    RESET_PBP(_pbp_S09, "E09")
                    RESET_PBP(_pbp_S10, "E10")
                    RESET_PBP(_pbp_S11, "E11")
                    RESET_PBP(_pbp_S12, "E12")
                    RESET_PBP(_pbp_S13, "E13")

                    SET___PBP(_pbp_S14, "E14", "A14_Chiudi.png", "A14_Chiudi_MHR.png", "A14_Chiudi_CLK.png", "A14_Chiudi_DIS.png", True)

                ' Maps mode uses letter F: only two tiles, with eleven slots reset.
                Case StatiPanDin.MAPPE

                    _panSinistro.Visible = True

                    SET___PBP(_pbp_S01, "F01", "F01_Ristorante.png", "F01_Ristorante_MHR.png", "F01_Ristorante_CLK.png", "F01_Ristorante_DIS.png", True)
                    SET___PBP(_pbp_S02, "F02", "F02_Spiaggia.png", "F02_Spiaggia_MHR.png", "F02_Spiaggia_CLK.png", "F02_Spiaggia_DIS.png", True)


                    RESET_PBP(_pbp_S03, "F03")
                    RESET_PBP(_pbp_S04, "F04")
                    RESET_PBP(_pbp_S05, "F05")
                    RESET_PBP(_pbp_S06, "F06")
                    RESET_PBP(_pbp_S07, "F07")
                    RESET_PBP(_pbp_S08, "F08")
                    RESET_PBP(_pbp_S09, "F09")
                    RESET_PBP(_pbp_S10, "F10")
                    RESET_PBP(_pbp_S11, "F11")
                    RESET_PBP(_pbp_S12, "F12")
                    RESET_PBP(_pbp_S13, "F13")

                    SET___PBP(_pbp_S14, "F14", "A14_Chiudi.png", "A14_Chiudi_MHR.png", "A14_Chiudi_CLK.png", "A14_Chiudi_DIS.png", True)

                ' Settings mode uses letter G, and its set and reset slots are interleaved. Seven
                ' slots are set (S01, S03 to S07, S14) and seven are reset (S02, S08 to S13). A
                ' new tile in S02 means replacing its RESET_PBP line, not adding one.
                Case StatiPanDin.SETTAGGI

                    _panSinistro.Visible = True


                    SET___PBP(_pbp_S01, "G01", "G01_Dispositivi_Stampa.png", "G01_Dispositivi_Stampa_MHR.png", "G01_Dispositivi_Stampa_CLK.png", "G01_Dispositivi_Stampa_DIS.png", True)
                    RESET_PBP(_pbp_S02, "G02")
                    SET___PBP(_pbp_S03, "G03", "G03_Duplica_Touch.png", "G03_Duplica_Touch_MHR.png", "G03_Duplica_Touch_CLK.png", "G03_Duplica_Touch_DIS.png", True)
                    SET___PBP(_pbp_S04, "G04", "G04_Lettore_Impronte.png", "G04_Lettore_Impronte_MHR.png", "G04_Lettore_Impronte_CLK.png", "G04_Lettore_Impronte_DIS.png", True)
                    SET___PBP(_pbp_S05, "G05", "G05_Cards.png", "G05_Cards_MHR.png", "G05_Cards_CLK.png", "G05_Cards_DIS.png", True)

                    SET___PBP(_pbp_S06, "G06", "G06_AggTabacchi.png", "G06_AggTabacchi_MHR.png", "G06_AggTabacchi_CLK.png", "G06_AggTabacchi_DIS.png", True)
                    SET___PBP(_pbp_S07, "G07", "A140_impostazioni_globali.png", "A140_impostazioni_globali_MHR.png", "A140_impostazioni_globali_CLK.png", "A140_impostazioni_globali_DIS.png", True)

                    RESET_PBP(_pbp_S08, "G08")
                    RESET_PBP(_pbp_S09, "G09")
                    RESET_PBP(_pbp_S10, "G10")
                    RESET_PBP(_pbp_S11, "G11")
                    RESET_PBP(_pbp_S12, "G12")
                    RESET_PBP(_pbp_S13, "G13")

                    SET___PBP(_pbp_S14, "G14", "A14_Chiudi.png", "A14_Chiudi_MHR.png", "A14_Chiudi_CLK.png", "A14_Chiudi_DIS.png", True)

                ' Documents mode uses letter H: eight tiles, S09 to S13 reset, and the close tile.
                Case StatiPanDin.DOCUMENTI

                    _panSinistro.Visible = True

                    'APPLICO COLORI PIASTRELLE
                    'APPLICO DESCRIZIONI INTERNE ALLE PASTRELLE
                    'PER OGNI PIASTRELLA SETTO Dei GLI STATI
                    '(NORMALE, MOUSE HOVER, CLICK E DISABILITATO) 
                    '*****************************************

                    SET___PBP(_pbp_S01, "H01", "H01_Documenti_Fiscali.png", "H01_Documenti_Fiscali_MHR.png", "H01_Documenti_Fiscali_CLK.png", "H01_Documenti_Fiscali_DIS.png", True)
                    SET___PBP(_pbp_S02, "H02", "H02_Ordini.png", "H02_Ordini_MHR.png", "H02_Ordini_CLK.png", "H02_Ordini_DIS.png", True)
                    SET___PBP(_pbp_S03, "H03", "H03_Fatture_Fine_Mese.png", "H03_Fatture_Fine_Mese_MHR.png", "H03_Fatture_Fine_Mese_CLK.png", "H03_Fatture_Fine_Mese_DIS.png", True)
                    SET___PBP(_pbp_S04, "H04", "H04_Ordini_Ricevuti.png", "H04_Ordini_Ricevuti_MHR.png", "H04_Ordini_Ricevuti_CLK.png", "H04_Ordini_Ricevuti_DIS.png", True)
                    SET___PBP(_pbp_S05, "H05", "H05_FatturazioneBP.png", "H05_FatturazioneBP_MHR.png", "H05_FatturazioneBP_CLK.png", "H05_FatturazioneBP_DIS.png", True)
                    SET___PBP(_pbp_S06, "H06", "H06_Ordini_Interni.png", "H06_Ordini_Interni_MHR.png", "H06_Ordini_Interni_CLK.png", "H06_Ordini_Interni_DIS.png", True)
                    SET___PBP(_pbp_S07, "H07", "H07_fatturazione_automatica.png", "H07_fatturazione_automatica_MHR.png", "H07_fatturazione_automatica_CLK.png", "H07_fatturazione_automatica_DIS.png", True)


                    SET___PBP(_pbp_S08, "H08", "H08_OrdiniFast.png", "H08_OrdiniFast_MHR.png", "H08_OrdiniFast_CLK.png", "H08_OrdiniFast_DIS.png", True)


                    RESET_PBP(_pbp_S09, "H09")
                    RESET_PBP(_pbp_S10, "H10")
                    RESET_PBP(_pbp_S11, "H11")
                    RESET_PBP(_pbp_S12, "H12")
                    RESET_PBP(_pbp_S13, "H13")

                    SET___PBP(_pbp_S14, "H14", "A14_Chiudi.png", "A14_Chiudi_MHR.png", "A14_Chiudi_CLK.png", "A14_Chiudi_DIS.png", True)

                ' Prints mode uses letter I: two tiles, with eleven slots reset.
                Case StatiPanDin.STAMPE

                    _panSinistro.Visible = True

                    SET___PBP(_pbp_S01, "I01", "I01_Anagrafiche.png", "I01_Anagrafiche_MHR.png", "I01_Anagrafiche_CLK.png", "I01_Anagrafiche_DIS.png", True)
                    SET___PBP(_pbp_S02, "I02", "I02_Statistiche.png", "I02_Statistiche_MHR.png", "I02_Statistiche_CLK.png", "I02_Statistiche_DIS.png", True)
                    RESET_PBP(_pbp_S03, "I03")
                    RESET_PBP(_pbp_S04, "I04")
                    RESET_PBP(_pbp_S05, "I05")
                    RESET_PBP(_pbp_S06, "I06")
                    RESET_PBP(_pbp_S07, "I07")
                    RESET_PBP(_pbp_S08, "I08")
                    RESET_PBP(_pbp_S09, "I09")
                    RESET_PBP(_pbp_S10, "I10")
                    RESET_PBP(_pbp_S11, "I11")
                    RESET_PBP(_pbp_S12, "I12")
                    RESET_PBP(_pbp_S13, "I13")

                    SET___PBP(_pbp_S14, "I14", "A14_Chiudi.png", "A14_Chiudi_MHR.png", "A14_Chiudi_CLK.png", "A14_Chiudi_DIS.png", True)

                ' Beach mode uses letter P and has the fullest panel: twelve tiles, with only S13
                ' reset. It also keeps the form background, console and map, which the hiding step
                ' skips for this mode.
                Case StatiPanDin.SPIAGGIA

                    _panSinistro.Visible = True

                    SET___PBP(_pbp_S01, "P01", "P01_Clienti.png", "P01_Clienti_MHR.png", "P01_Clienti_CLK.png", "P01_Clienti_DIS.png", True)
                    SET___PBP(_pbp_S02, "P02", "P02_Oggi.png", "P02_Oggi_MHR.png", "P02_Oggi_CLK.png", "P02_Oggi_DIS.png", True)
                    SET___PBP(_pbp_S03, "P03", "P03_Statistiche.png", "P03_Statistiche_MHR.png", "P03_Statistiche_CLK.png", "P03_Statistiche_DIS.png", True)
                    SET___PBP(_pbp_S04, "P04", "P04_Prenotazioni.png", "P04_Prenotazioni_MHR.png", "P04_Prenotazioni_CLK.png", "P04_Prenotazioni_DIS.png", True)
                    SET___PBP(_pbp_S05, "P05", "P05_Configura.png", "P05_Configura_MHR.png", "P05_Configura_CLK.png", "P05_Configura_DIS.png", True)

                    SET___PBP(_pbp_S06, "P06", "P06_Ingressi.png", "P06_Ingressi_MHR.png", "P06_Ingressi_CLK.png", "P06_Ingressi_DIS.png", True)
                    SET___PBP(_pbp_S07, "P07", "P07_Listini.png", "P07_Listini_MHR.png", "P07_Listini_CLK.png", "P07_Listini_DIS.png", True)
                    SET___PBP(_pbp_S08, "P08", "P08_Stagioni.png", "P08_Stagioni_MHR.png", "P08_Stagioni_CLK.png", "P08_Stagioni_DIS.png", True)
                    SET___PBP(_pbp_S09, "P09", "P09_Oggetti.png", "P09_Oggetti_MHR.png", "P09_Oggetti_CLK.png", "P09_Oggetti_DIS.png", True)
                    SET___PBP(_pbp_S10, "P10", "P10_Accessori.png", "P10_Accessori_MHR.png", "P10_Accessori_CLK.png", "P10_Accessori_DIS.png", True)
                    SET___PBP(_pbp_S11, "P11", "P11_Convenzioni.png", "P11_Convenzioni_MHR.png", "P11_Convenzioni_CLK.png", "P11_Convenzioni_DIS.png", True)
                    SET___PBP(_pbp_S12, "P12", "P12_Bar.png", "P12_Bar_MHR.png", "P12_Bar_CLK.png", "P12_Bar_DIS.png", True)

                    RESET_PBP(_pbp_S13, "P13")

                    SET___PBP(_pbp_S14, "P14", "A14_Chiudi.png", "A14_Chiudi_MHR.png", "A14_Chiudi_CLK.png", "A14_Chiudi_DIS.png", True)

                    'STAMPO ELEMENTI BACKGROUND SPIAGGIA IXNEDOR
                    If Not IsNothing(_sfondoIxnedor) = True Then
                        Me.BackgroundImage = _sfondoIxnedor
                    End If

                    ' The console and map are added before the map is placed. Setting Location on
                    ' _mappaIxnedor relies on it existing here. It is also used without a check in
                    ' the hiding block above.
                    Call aggiungiRimuoviConsoleIxnedor(True)
                    Call aggiungiRimuoviMappaIxnedor(True)
                    ' Location is set after both helper calls. With the tile panel visible, the
                    ' map sits at x 172, y 246.
                    _mappaIxnedor.Location = New Point(172, 246)

                ' Only the tile panel is hidden and the map is moved; console, map and background
                ' stay as an earlier SPIAGGIA call left them. The map goes from (172, 246) to (50,
                ' 246), which is 122 pixels further left on the same row.
                Case StatiPanDin.SPIAGGIA_DISATTIVO
                    _panSinistro.Visible = False

                    ' Nothing in this case creates the map, so it expects _mappaIxnedor to exist
                    ' already. If it does not, the exception goes to the Catch and the mode is not
                    ' stored.
                    _mappaIxnedor.Location = New Point(50, 246)
                ' Restaurant mode hides the tile panel and shows the touch map. This is the only
                ' case that turns A180_MapTouch1 on.
                Case StatiPanDin.RISTORANTE

                    _panSinistro.Visible = False

                    A180_MapTouch1.Visible = True

            End Select

            'registro lo stato anbche nella classe di giustione altrimenti va in conflitto lo stato corrente
            'perchè analizza quello da registro 
            _statoPannelloDinamico = stato

            'per ogni button appartiene al pannello dinamico eguale lo mando in stato normal senza far vedere snellisce il codice
            Call StatoPulsantiPannelloDinamico(False)


        Catch ex As System.Exception
            ' Any exception in the body, including one from the helpers called above, skips the
            ' assignment of _statoPannelloDinamico and the call to StatoPulsantiPannelloDinamico,
            ' so the stored mode keeps its previous value. The error is traced with _VG_errRoot
            ' and _VG_errMode and shown by MSG_ERR with True.
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


#End Region

End Class
