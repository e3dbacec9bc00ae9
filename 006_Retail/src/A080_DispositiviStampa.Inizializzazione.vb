' Sets up a device and print settings form, shown as an MDI child when a container is passed, and
' loads its captions, current device ports, installed printers and receipt header/footer text. The
' constructor sizes the form to its 674x577 design, builds the rescale handler against a 1024x768
' reference, loads the texts, stores the station code and then calls Inizializzazione, which fills
' every control. The shared Imp settings object is loaded in Inizializzazione and written back
' each time a display checkbox changes. Header and footer text go to Impostazioni.xml with line
' breaks stored as a literal backslash-n pair. When the form closes, the rescale handler is
' disposed and memory cleanup runs.
Imports System.Xml
Imports System.Drawing.Printing
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.DefinizioniTipi
Imports ElriTor.GestioneDLog
Imports ElriTor.GestioneErrori
Imports ElriTor.VisualizzazioneMessaggi
Imports System.ComponentModel


Partial Public Class A080_DispositiviStampa
    Inherits System.Windows.Forms.Form

#Region "Varibili Private Della Classe"

    ''' <summary>
    ''' Pixel offsets of the MDI container. They are added to the title height and border width
    ''' given to the rescale handler, and are forced to 0 when the form has no container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Written only by setModalita, which also switches the caption of _bnInserisce so the caption
    ''' and this flag stay in step.
    ''' </summary>
    Private _inAggiornamento As Boolean = False
    Private _numeroCategoriePresenti As Integer = 0

    ''' <summary>
    ''' Port names shown in the two reader combos. An empty string means no port was resolved, and
    ''' the combo is then left without a selection.
    ''' </summary>
    Private _portaPhotoEuro As String = ""
    Private _portaAzzurra As String = ""

#End Region

#Region "Definizione della funzione che visualizza il form '10 - Dispositivi' sulla corretta finestra MDI child"

    ''' <summary>
    ''' Definisce il costruttore della classe.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal codicePostazione As String)

        ' Any exception in the body below is shown through MSG_ERR and not rethrown, so the form
        ' object still exists even if initialization stopped partway.
        MyBase.New()


        Try

            'Chiama la procedura di inizializzazione del designer
            InitializeComponent()

            'Setta i parametri passati come input
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            'definisco le dimensioni "standard" della FORM (ovvero come mi apparirebbe su di una risoluzione 1024*768)
            With Me
                ' Design size at a 1024x768 resolution. These are the same 674 and 577 passed as
                ' the last two arguments to the rescale handler, so both must change together.
                .Width = 674
                .Height = 577
                .Font = New Drawing.Font(.Font.FontFamily, 8.25, .Font.Style)
                .Location = New System.Drawing.Point(0, 0)

                'Setta il Form chiamante e contenitore MDI
                If Not (IsNothing(._contenitoreMDI)) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' With no container the form is top-level, so the offsets are zeroed before
                    ' the rescale handler adds them to the title and border sizes.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            'creazione del gestore (passando come parametri del costruttore [Form, larghezzaDisegnoOriginale, altezzaDisegnoOriginale])
            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 674, 577)

            'Carica le immagini dei pulsanti / form etc...
            CaricaImmagini()
            'Carica i testi della Form
            CaricaTesti()


            'Gestione della multilingua
            If _VG_errMode = Values.ErrorMode.ProductionMode Then
            End If '_VG_errMode = enErrMode.LAN

            ' Must be set before Inizializzazione, which passes it to CaricaListaRiepilogo and
            ' shows it in _txtCodicePostazione.
            _codicePostazione = codicePostazione

            'effettuo l'inizializzazione
            Inizializzazione()

        Catch ex As Exception
            ' Exceptions from Inizializzazione and its helpers are rethrown there and end up here,
            ' where they are traced and shown.
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

#End Region

#Region "Funzioni Specifiche"

    ''' <summary>
    ''' Carica le immagini della FORM / controlli del FORM.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaImmagini()

        Try

            With Me
            End With

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try


    End Sub

    ''' <summary>
    ''' Carica i testi della FORM
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()

        Try

            'Definizione dei testi delle FORM
            With Me
                ' Each caption comes from _DG by a text code. The title gets three leading spaces
                ' before the translated text.
                .Text = "   " & _DG("00500001")
                ._chkVisualizzaArticoliDisplay.Text = _DG("00500002")
                ._btnDefault.Text = _DG("00500003")
                ._btnChiudi.Text = _DG("00500004")
                ._lblCodice.Text = _DG("00500005")
                ._lblDisplayRighe.Text = _DG("00500006")
                ._lblDisplaySize.Text = _DG("00500007")
                ._rdbMin80mm.Text = _DG("00500008")
                ._rdb80mm.Text = _DG("00500009")
                ._bnElimina.Text = _DG("00500010")
                ._lblRulloCarta.Text = _DG("00500011")
                ._lblPercorsoChiaveRegistro.Text = _DG("00500012")
                ._bnInserisce.Text = _DG("00500013")
                ._btnPath.Text = _DG("00500014")
                ._grbComunicazioneSeriale.Text = _DG("00500015")
                ._grbNumReg.Text = _DG("00500016")
                ._ChkScNoFisc.Text = _DG("00500017")
                ._lblTipoMisuratore.Text = _DG("00500018")
                ._lblCom.Text = _DG("00500019")
                ._lblNomeStampante.Text = _DG("00500020")
                ._lblPercorso.Text = _DG("00500021")
                ._btnAggiungiATutteCategorieLibereComande.Text = _DG("00500022")
                ._btnRimuoviTutteCategorieComande.Text = _DG("00500023")
                ._rdbComande.Text = _DG("00500024")
                ._btnRimuoviTutteCategorieInfoSec.Text = _DG("00500025")
                ._btnRimuoviTutteCategorieProspetto.Text = _DG("00500026")
                ._btnRimuoviTutteCategoriePreconto.Text = _DG("00500027")
                ._btnAggiungiATutteCategorieLibereInfoSec.Text = _DG("00500028")
                ._rdbInfoSecondarie.Text = _DG("00500029")
                ._btnAggiungiATutteCategorieLibereProspetto.Text = _DG("00500030")
                ._rdbProspetti.Text = _DG("00500031")
                ._btnAggiungiATutteCategorieLiberePreconto.Text = _DG("00500032")
                ._rdbPreconti.Text = _DG("00500033")
                ._rdbScontrini.Text = _DG("00500034")
                ._btnRimuoviTutteCategorie.Text = _DG("00500035")
                ._btnAggiungiATutteCategorieLibere.Text = _DG("00500036")
                ._btnResetSuddivisione.Text = _DG("00500037")
                ._lblCodaProspetto.Text = _DG("00500038")
                ._btnSalvaImpostazioniProspetto.Text = _DG("00500039")
                ._lblIntestazioneProspetto.Text = _DG("00500040")
                ._lblFlusso.Text = _DG("00500041")
                ._rdbFlusso03.Text = _DG("00500042")
                ._rdbFlusso02.Text = _DG("00500043")
                ._rdbFlusso01.Text = _DG("00500044")
                ._lblVelocita.Text = _DG("00500045")
                ._lblStato.Text = _DG("00500046")
                ._lblParita.Text = _DG("00500047")
                ._lblDato.Text = _DG("00500048")
                ._rdbNumReg4.Text = _DG("00500049")
                ._rdbNumReg3.Text = _DG("00500050")
                ._rdbNumReg2.Text = _DG("00500051")
                ._rdbNumReg1.Text = _DG("00500052")
                ._chkVisualizzaSubtotaleDisplay.Text = _DG("00500053")
                ._lblSottotipoMisuratore.Text = _DG("00500054")

                ' Tab captions use codes 00500061 to 00500064, after the control codes that end at
                ' 00500054.
                ._tbpDispositivi.Text = _DG("00500061")
                ._tbpAssociazioneCategorie.Text = _DG("00500062")
                ._tbpSuddivisioneComande.Text = _DG("00500063")
                ._tbpImpostazioni.Text = _DG("00500064")

                ' Column headers are grouped by list. The codes run contiguously from 00500065 to
                ' 00500090, even though the header numbers jump between groups.
                .ColumnHeader1.Text = _DG("00500065")
                .ColumnHeader2.Text = _DG("00500066")
                .ColumnHeader3.Text = _DG("00500067")

                .ColumnHeader20.Text = _DG("00500068")
                .ColumnHeader21.Text = _DG("00500069")
                .ColumnHeader22.Text = _DG("00500070")
                .ColumnHeader23.Text = _DG("00500071")

                .ColumnHeader12.Text = _DG("00500072")
                .ColumnHeader13.Text = _DG("00500073")
                .ColumnHeader14.Text = _DG("00500074")
                .ColumnHeader15.Text = _DG("00500075")

                .ColumnHeader8.Text = _DG("00500076")
                .ColumnHeader9.Text = _DG("00500077")
                .ColumnHeader10.Text = _DG("00500078")
                .ColumnHeader11.Text = _DG("00500079")

                .ColumnHeader16.Text = _DG("00500080")
                .ColumnHeader17.Text = _DG("00500081")
                .ColumnHeader18.Text = _DG("00500082")
                .ColumnHeader19.Text = _DG("00500083")

                .ColumnHeader7.Text = _DG("00500084")
                .ColumnHeader4.Text = _DG("00500085")
                .ColumnHeader5.Text = _DG("00500086")
                .ColumnHeader6.Text = _DG("00500087")

                .ColumnHeader26.Text = _DG("00500088")
                .ColumnHeader27.Text = _DG("00500089")
                .ColumnHeader28.Text = _DG("00500090")


            End With

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

#End Region

#Region "Gestione Funzioni Standard Form"

    ''' <summary>
    ''' Gestisce la funzione della chiusura della FORM (Closing).
    ''' </summary>
    ''' <param name="sender">Oggetto chiamante.</param>
    ''' <param name="e">Parametri di Input.</param>
    ''' <remarks></remarks>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Gestisce la funzione della chiusura della FORM dopo che è stata cancellata dalla memoria (FormClosed).
    ''' </summary>
    ''' <param name="sender">Oggetto chiamante.</param>
    ''' <param name="e">Parametri di Input.</param>
    ''' <remarks></remarks>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Runs after the form has closed. The rescale handler is disposed here, so it must not be
        ' used by any later event.
        Try

            'Setta a Nothing la classe
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            'Esegue il Clear delle HM
            If Not (GestioneMemoria.Clean_GC()) Then
                ' A false result from Clean_GC is turned into an exception so that the catch below
                ' reports it like any other error.
                Throw New Exception(Libreria_Impostazioni.ERROR_CLEAR_HM)
            End If


        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

#End Region

#Region "Funzioni generiche"

    Private Sub _btnChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click

        Try
            ' Close raises Closing and then FormClosed, which releases the rescale handler.
            Me.Close()
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub setModalita(ByVal aggiornamento As Boolean)

        Try
            ' IIf evaluates both _DG lookups and returns Object. It picks code 00500502 in update
            ' mode and 00500503 otherwise.
            Me._bnInserisce.Text = IIf(aggiornamento, _DG("00500502"), _DG("00500503"))
            Me._inAggiornamento = aggiornamento
        Catch ex As Exception
            ' Helper methods trace the error and rethrow it, leaving the message display to the
            ' caller.
            Call TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Fills the form from stored state. It hides the reader controls the user may not use,
    ''' preselects the reader ports, loads Imp, lists the printers, loads the receipt header and
    ''' footer, and loads the station summary.
    ''' </summary>
    Private Sub Inizializzazione()

        Try

            ' aggancio i dispositivi Universal Reader (initImposta() gestisce l'aggancio di PhotoEuro).
            If _VG_UTENTE_permessi.TASTO_PHOTOEURO3 = False Then
                Me._lblPhotoEuro.Visible = False
                Me._lblPhotoEuroBack.Visible = False
                Me._cmbPortaPhotoEuro.Visible = False
            End If

            ' aggiorno la scritta della porta di PHOTOEURO
            Me._portaPhotoEuro = getDenominazioneFromIDPorta(getIfDispositivoIsPresent(0))
            If Me._portaPhotoEuro <> "" Then
                Me._cmbPortaDispositivo_DropDown(Me._cmbPortaPhotoEuro, Nothing)
                Me._cmbPortaPhotoEuro.SelectedItem = Me._portaPhotoEuro
            End If

            ' Azzurra visibility depends on a global flag, while PhotoEuro visibility depends on a
            ' user permission.
            If _VG_AZZURRAREADER_ATTIVO = False Then
                Me._pcbAzzurra.Visible = False
                Me._lblAzzurraBack.Visible = False
                Me._cmbPortaAzzurra.Visible = False
            End If

            ' aggiorno la scritta della porta di AZZURRA
            Me._portaAzzurra = getDenominazioneFromIDPorta(getIfDispositivoIsPresent(1))
            If Me._portaAzzurra <> "" Then
                Me._cmbPortaDispositivo_DropDown(Me._cmbPortaAzzurra, Nothing)
                Me._cmbPortaAzzurra.SelectedItem = Me._portaAzzurra
            End If


            Libreria_Impostazioni.GETImpostazioniUtentePostazione(Imp)
            caricaListaStampantiInstallate()
            caricaImpostazioniProspetto()

            CaricaListaRiepilogo(_codicePostazione)

            Me._txtCodicePostazione.Text = _codicePostazione
            ' Setting Checked raises _chkForDisplay_CheckedChanged when the value changes, which
            ' saves Imp again. If both flags were stored as True, the second assignment unchecks
            ' the first box, so the form ends with only the subtotal flag set and saves that.
            Me._chkVisualizzaArticoliDisplay.Checked = Imp.VISUALIZZA_ARTICOLI_DISPLAY
            Me._chkVisualizzaSubtotaleDisplay.Checked = Imp.VISUALIZZA_SUBTOTALE_DISPLAY

        Catch ex As Exception
            Call TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Throw ex
        End Try

    End Sub

    Private Sub caricaListaStampantiInstallate()
        Try

            ' The blank first item lets the user choose no system printer. The printer names
            ' follow in the order InstalledPrinters returns them.
            Me._cmbStampantiDiSistema.Text = ""
            Me._cmbStampantiDiSistema.Items.Clear()
            Me._cmbStampantiDiSistema.Items.Add("")
            For i As Integer = 0 To PrinterSettings.InstalledPrinters.Count - 1
                Me._cmbStampantiDiSistema.Items.Add(PrinterSettings.InstalledPrinters.Item(i).ToString)
            Next

        Catch ex As Exception
            Call TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Throw ex
        End Try
    End Sub

#End Region

#Region "Imposta checkstati"

    ''' <summary>
    ''' Keeps the two display options mutually exclusive: checking one clears the other, while both
    ''' may be unchecked. After every change both flags are copied into Imp and saved at once.
    ''' </summary>
    Private Sub _chkForDisplay_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkVisualizzaSubtotaleDisplay.CheckedChanged, _chkVisualizzaArticoliDisplay.CheckedChanged

        Try

            ' The branch is chosen by the control's Name string, so renaming either checkbox in
            ' the designer changes which branch runs.
            If CType(sender, Control).Name = "_chkVisualizzaArticoliDisplay" Then
                If _chkVisualizzaArticoliDisplay.Checked Then
                    ' This assignment raises the handler again for the other box. That nested call
                    ' takes the Else path, finds the box unchecked, and saves the same values.
                    _chkVisualizzaSubtotaleDisplay.Checked = False
                End If
            Else
                If _chkVisualizzaSubtotaleDisplay.Checked Then
                    _chkVisualizzaArticoliDisplay.Checked = False
                End If
            End If

            Imp.VISUALIZZA_ARTICOLI_DISPLAY = _chkVisualizzaArticoliDisplay.Checked
            Imp.VISUALIZZA_SUBTOTALE_DISPLAY = _chkVisualizzaSubtotaleDisplay.Checked
            SETImpostazioniUtentePostazione(Imp, 1)

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

#End Region


#Region "Impostazioni prospetto"

    ''' <summary>
    ''' Reads the text nodes of intestazioneProspetto and codaProspetto. Each literal two-character
    ''' backslash-n sequence in the file becomes CR+LF for the multiline textboxes, so "A\nB" shows
    ''' as two lines, A and B.
    ''' </summary>
    Private Sub caricaImpostazioniProspetto()

        Dim intestazioneProspetto As String
        Dim codaProspetto As String

        Try
            ' The file path is built from _VG_mainRoot without adding a separator, so _VG_mainRoot
            ' must already end with one.
            intestazioneProspetto = Replace(GestioneXml.GetValoreXML(_VG_mainRoot + "Configs\Impostazioni.xml", "//intestazioneProspetto/text()"), "\n", Chr(13) & Chr(10))
            codaProspetto = Replace(GestioneXml.GetValoreXML(_VG_mainRoot + "Configs\Impostazioni.xml", "//codaProspetto/text()"), "\n", Chr(13) & Chr(10))

            _txtIntestazioneProspetto.Text = intestazioneProspetto
            _txtCodaProspetto.Text = codaProspetto

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Reverses the conversion in caricaImpostazioniProspetto by storing each CR+LF as backslash-n.
    ''' A bare CR or LF is written unchanged.
    ''' </summary>
    Private Sub _btnSalvaImpostazioniProspetto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnSalvaImpostazioniProspetto.Click

        Dim intestazioneProspetto As String
        Dim codaProspetto As String

        Try

            intestazioneProspetto = Replace(_txtIntestazioneProspetto.Text, Chr(13) & Chr(10), "\n")
            codaProspetto = Replace(_txtCodaProspetto.Text, Chr(13) & Chr(10), "\n")

            GestioneXml.SetValoreXML(_VG_mainRoot + "Configs\Impostazioni.xml", "//intestazioneProspetto/text()", intestazioneProspetto)
            GestioneXml.SetValoreXML(_VG_mainRoot + "Configs\Impostazioni.xml", "//codaProspetto/text()", codaProspetto)

        Catch ex As Exception
            ' Unlike the loading helpers, a failed save is shown to the user here and not
            ' rethrown, so the form stays open.
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

#End Region

End Class
