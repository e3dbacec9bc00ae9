' Drives a column of fourteen picture-box buttons on the main form whose code, images, visibility
' and enabled state change with the dynamic panel currently shown. SET___PBP and RESET_PBP fill or
' clear one button, and the default property statoPulsante keeps per-panel, per-button enable
' flags in _statoPulsanti, stored inverted. Every write through that property reapplies the flags
' to all fourteen buttons for the panel in _statoPannelloDinamico. All button clicks reach one
' handler, which chooses the action from the clicked button's CODE, so what a position does
' depends on the code last assigned to it.
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor

Partial Public Class A010_Principale
	Inherits System.Windows.Forms.Form

#Region " Gestioni dei pannelli dinamici "

	''' <summary>
	''' Each image path is the image root followed by "A010_Principale\" and the given file name,
	''' e.g. "btn.png" becomes root &amp; "A010_Principale\btn.png". Properties are set in order, so
	''' if loading the hover image throws, CODE and the background are already changed while the
	''' remaining images and Visible keep their old values; the error is only reported.
	''' </summary>
	Private Sub SET___PBP(ByRef PBP As PictureBoxPlus, ByVal codice As String, BackgroundIMG As String, MouseHoverIMG As String, MouseClickIMG As String, DisableIMG As String, visibile As Boolean)
		Try
			With PBP
				.CODE = codice
				.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A010_Principale\" + BackgroundIMG)
				.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A010_Principale\" + MouseHoverIMG)
				.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A010_Principale\" + MouseClickIMG)
				.DisableImage = ElriTor.GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A010_Principale\" + DisableIMG)
				.Visible = visibile
			End With
		Catch ex As Exception
			MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
		End Try
	End Sub
	''' <summary>
	''' Clears every image and hides the button; with the default empty code the button matches no
	''' case in the click handler.
	''' </summary>
	Private Sub RESET_PBP(ByRef PBP As PictureBoxPlus, Optional ByVal codice As String = "")
		Try
			With PBP
				.CODE = codice
				.BackgroundImage = Nothing
				.MouseHoverImage = Nothing
				.MouseClickImage = Nothing
				.DisableImage = Nothing
				.Visible = False
			End With
		Catch ex As Exception
			MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
		End Try
	End Sub

	'PROPRIETA' PUBBLICA PER SETTARE LO STATO DEI PULSANTI DEL PANNELLO DINAMICO
	Default Public Property statoPulsante(ByVal pannello As StatiPanDin, ByVal pulsante As PulsantiPanDin) As Boolean
		Get
			Try
				' The flag is stored inverted, so a stored False reads back as True, meaning
				' enabled.
				Return Not _statoPulsanti(pannello, pulsante)
			Catch ex As Exception
				Throw ex
			End Try
		End Get
		Set(ByVal value As Boolean)
			Try
				' Stores the inverse and immediately reapplies enable flags, but only for the
				' panel in _statoPannelloDinamico; setting a flag for another panel is just kept
				' in the array.
				_statoPulsanti(pannello, pulsante) = Not value
				StatoPulsantiPannelloDinamico()
			Catch ex As Exception
				Throw ex
			End Try
		End Set
	End Property
	'STATO DEL PULSANTE NEL PANNELLO DINAMICO VISUALIZZATO (True = ABILITATO)
	Public Function GetPulsanteAttivo(ByVal pulsante As PulsantiPanDin) As Boolean
		' Reads the flag of one button in the panel currently shown.
		Return Me.statoPulsante(_statoPannelloDinamico, pulsante)
	End Function
	''' <summary>
	''' With allON, all fourteen buttons are enabled without touching _statoPulsanti, so a later
	''' call without the argument restores the stored flags.
	''' </summary>
	Public Sub StatoPulsantiPannelloDinamico(Optional ByVal allON As Boolean = False)
		Try
			With Me
				If allON Then
					._pbp_S01.Enabled = True
					._pbp_S02.Enabled = True
					._pbp_S03.Enabled = True
					._pbp_S04.Enabled = True
					._pbp_S05.Enabled = True
					._pbp_S06.Enabled = True
					._pbp_S07.Enabled = True
					._pbp_S08.Enabled = True
					._pbp_S09.Enabled = True
					._pbp_S10.Enabled = True
					._pbp_S11.Enabled = True
					._pbp_S12.Enabled = True
					._pbp_S13.Enabled = True
					._pbp_S14.Enabled = True
				Else
					' Button position n takes the flag of Pulsante_n for the current panel; the
					' positions are fixed, only the panel index changes.
					._pbp_S01.Enabled = Me.statoPulsante(._statoPannelloDinamico, PulsantiPanDin.Pulsante_01)
					._pbp_S02.Enabled = Me.statoPulsante(._statoPannelloDinamico, PulsantiPanDin.Pulsante_02)
					._pbp_S03.Enabled = Me.statoPulsante(._statoPannelloDinamico, PulsantiPanDin.Pulsante_03)
					._pbp_S04.Enabled = Me.statoPulsante(._statoPannelloDinamico, PulsantiPanDin.Pulsante_04)
					._pbp_S05.Enabled = Me.statoPulsante(._statoPannelloDinamico, PulsantiPanDin.Pulsante_05)
					._pbp_S06.Enabled = Me.statoPulsante(._statoPannelloDinamico, PulsantiPanDin.Pulsante_06)
					._pbp_S07.Enabled = Me.statoPulsante(._statoPannelloDinamico, PulsantiPanDin.Pulsante_07)
					._pbp_S08.Enabled = Me.statoPulsante(._statoPannelloDinamico, PulsantiPanDin.Pulsante_08)
					._pbp_S09.Enabled = Me.statoPulsante(._statoPannelloDinamico, PulsantiPanDin.Pulsante_09)
					._pbp_S10.Enabled = Me.statoPulsante(._statoPannelloDinamico, PulsantiPanDin.Pulsante_10)
					._pbp_S11.Enabled = Me.statoPulsante(._statoPannelloDinamico, PulsantiPanDin.Pulsante_11)
					._pbp_S12.Enabled = Me.statoPulsante(._statoPannelloDinamico, PulsantiPanDin.Pulsante_12)
					._pbp_S13.Enabled = Me.statoPulsante(._statoPannelloDinamico, PulsantiPanDin.Pulsante_13)
					._pbp_S14.Enabled = Me.statoPulsante(._statoPannelloDinamico, PulsantiPanDin.Pulsante_14)
				End If
			End With
		Catch ex As Exception
			MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
		End Try
	End Sub
	Private Sub GestioneClickPannelloDinamico(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_S01.Click, _pbp_S02.Click, _pbp_S03.Click, _
	 _pbp_S04.Click, _pbp_S05.Click, _pbp_S06.Click, _pbp_S07.Click, _pbp_S08.Click, _pbp_S09.Click, _pbp_S10.Click, _pbp_S11.Click, _pbp_S12.Click, _pbp_S13.Click, _
	 _pbp_S14.Click
		Try
			Dim pulsante As ElriTor.PictureBoxPlus = DirectCast(sender, ElriTor.PictureBoxPlus)
					Select Case (pulsante.CODE)
						Case "A01" : OPEN_SituazioneArticoli()
						Case "A02" : ImpostaPannelloDinamico(StatiPanDin.ARTICOLI)
						Case "A03" : ImpostaPannelloDinamico(StatiPanDin.PERSONE)
						Case "A04" : OPEN_SettoriGruppiCategorie()
						Case "A05" : OPEN_Listini()
						Case "A06" : OPEN_Operatori()
						Case "A07" : ImpostaPannelloDinamico(StatiPanDin.EDICOLA)
						Case "A08" : OPEN_TipologieOperatori()
						Case "A09" : OPEN_AnagraficheVarianti()
						Case "A10" : ImpostaPannelloDinamico(StatiPanDin.ANAGRAFICHESECONDARIE)
						Case "A14" : ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)
						Case "B01" : OPEN_ArticoliAnagrafica()
						Case "B02" : OPEN_Multifornitori()
						Case "B03" : OPEN_ArticoliComposti()
						Case "B04" : OPEN_GestioneBarcodes()
						Case "B05" : OPEN_Marche()
						Case "B14" : ImpostaPannelloDinamico(StatiPanDin.ANAGRAFICHE)
						Case "C01" : OPEN_Fornitori()
						Case "C02" : OPEN_Clienti()
						Case "C03" : OPEN_TipologieClienti()
						Case "C04" : OPEN_Vettori()
						Case "C05" : OPEN_EmittentiBuoniPasto()
						Case "C14" : ImpostaPannelloDinamico(StatiPanDin.ANAGRAFICHE)
						Case "D01" : OPEN_Banche()
						Case "D02" : OPEN_Pagamenti()
						Case "D03" : OPEN_Valute()
						Case "D04" : OPEN_Turni()
						Case "D05" : OPEN_Comuni()
						Case "D14" : ImpostaPannelloDinamico(StatiPanDin.ANAGRAFICHE)
						Case "E01" : OPEN_AnagraficaEdicola()
						Case "E02" : OPEN_EdicolaBundle()
						Case "E03" : OPEN_EdicolaDistribuzione()
						Case "E04" : OPEN_EdicolaImportazioneRalretor()
						Case "E14" : ImpostaPannelloDinamico(StatiPanDin.ANAGRAFICHE)
						' F01 is matched but runs nothing, so the click has no effect; G08 and P13
						' behave the same way.
						Case "F01"
						Case "F02" : ImpostaPannelloDinamico(StatiPanDin.SPIAGGIA)
						Case "F14" : ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)
						Case "G01" : OPEN_DispositiviStampa()
						Case "G03" : OPEN_ImpostazioniTouch()
						Case "G04" : OPEN_ImpronteBiometriche()
						Case "G05" : OPEN_StampaCards()
						Case "G06" : OPEN_AggiornamentoTabacchi()
						Case "G07" : OPEN_Impostazioni()
						Case "G08" ' : NIENTE
						Case "G14" : ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)
						Case "H01" : OPEN_Documentistica()
						Case "H02" : OPEN_Ordini()
						Case "H03" : OPEN_FatturaDifferita()
						Case "H04" : OPEN_OrdiniRicevuti()
						Case "H05" : OPEN_FatturazioneBuoniPasto()
						Case "H06" : OPEN_OrdiniCreazioneInterni()
						' H08 comes before H07, which changes nothing because each code matches
						' only its own case.
						Case "H08" : OPEN_OrdiniFast()
						Case "H07" : OPEN_FatturazioneAutomatica()
						Case "H14" : ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)
						Case "I01" : OPEN_StampeAnagrafiche()
						Case "I02" : OPEN_StampeStatistiche()
						Case "I14" : ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)
						Case "P01" : OPEN_SPIAGGIA_Clienti()
						' P02 runs the same routine as the console's "today" key instead of
						' opening a form.
						Case "P02" : _consoleIxnedor_tastoOggiPressed()
						Case "P03" : OPEN_SPIAGGIA_Stampe()
						Case "P04" : OPEN_SPIAGGIA_Prenotazioni()
						Case "P05" : OPEN_SPIAGGIA_ConfiguraMappa()
						Case "P06" : OPEN_SPIAGGIA_Ingressi()
						Case "P07" : OPEN_SPIAGGIA_Listini()
						Case "P08" : OPEN_SPIAGGIA_Stagioni()
						Case "P09" : OPEN_SPIAGGIA_Oggetti()
						Case "P10" : OPEN_SPIAGGIA_Accessori()
						Case "P11" : OPEN_SPIAGGIA_Convenzioni()
						' P12 leaves the beach panels for the VENDITA panel.
						Case "P12" : ImpostaPannelloDinamico(StatiPanDin.VENDITA)
						Case "P13" ' : NIENTE
						Case "P14" : ImpostaPannelloDinamico(StatiPanDin.SPIAGGIA_DISATTIVO)
					End Select
		Catch ex As Exception
			' Exceptions raised by any opened form or panel change are reported here and the main
			' form stays open.
			MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
		End Try
	End Sub

#End Region

#Region " Chiamate dai Pulsanti al MDI "

#Region "RETAIL"


#End Region

#End Region

End Class
