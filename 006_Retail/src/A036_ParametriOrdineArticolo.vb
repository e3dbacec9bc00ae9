' Edits the reorder parameters of one article held in an Entita_StrutturaRiordinoArticolo passed
' in by the caller. The constructor keeps the entity, takes a copy of it for restoring, and calls
' VisualizzaDatiEntita. That method picks the radio button matching _tipoCalcolo, shows only the
' value labels that mode uses, and writes every field into its label. Clicking a value label opens
' a modal numeric keypad whose events fill two buffer fields; unless cancelled, the value is
' written straight into the entity and the display is redrawn. Radio changes rewrite _tipoCalcolo,
' guarded by _nonGestireEvento; Annulla restores from the copy and Conferma can save to the
' database before closing.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori

' ********************************************************************************************************
'   A036_ParametriOrdineArticolo
'   Creazione: 21/08/2008
'   Ultima modifica: 13/01/2009
' ********************************************************************************************************


Public Class A036_ParametriOrdineArticolo
    ' Form di STANDARD OBJECT
    '
    ' 1. Finestre di dialogo

#Region " Variabili Globali "

    ''' <summary>
    ''' Created in the constructor for a 610x450 design size and disposed and cleared in
    ''' Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A036_ParametriOrdineArticolo"
    ''' <summary>
    ''' Matches the first four digits of every text key read through _DG in this form, e.g.
    ''' "00480001".
    ''' </summary>
    Private Const MSGPREFX As String = "0048"
    ''' <summary>
    ''' When set, it becomes the MdiParent; when Nothing, the constructor forces both offsets to
    ''' zero.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing ' Form chiamante.
    ''' <summary>
    ''' The offsets are added to the title height and border width passed to the rescaler, so they
    ''' only take effect through _CLSrescaleForm.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0 ' Scostamento in X rispetto al contenitore.
    Private _offsetMDIY As Decimal = 0 ' Scostamento in Y rispetto al contenitore.

    ''' <summary>
    ''' The object being edited; every click handler writes into it directly, so changes exist in it
    ''' before any confirmation.
    ''' </summary>
    Private _entitaStrutturaRiordinoArticolo As Entita_StrutturaRiordinoArticolo = Nothing
    ''' <summary>
    ''' Snapshot taken in the constructor before any edit, so Annulla returns to the values the form
    ''' opened with, not to an intermediate state.
    ''' </summary>
    Private _clonePerRipristino As Entita_StrutturaRiordinoArticolo = Nothing

    ''' <summary>
    ''' Starts True so CheckedChanged events raised while the designer builds the radios are ignored
    ''' before the entity is assigned; VisualizzaDatiEntita also raises it while it sets Checked
    ''' itself.
    ''' </summary>
    Private _nonGestireEvento As Boolean = True
    ''' <summary>
    ''' Decides whether Conferma calls InserisciEntitaNelDB or only closes, leaving persistence to
    ''' the caller.
    ''' </summary>
    Private _salvaInDBAllaConferma As Boolean = True

#End Region

#Region " Codice Form "

#Region " Codice di Inizializzazione Form e Controlli "

#Region " Costruttori "

    ''' <summary>
    ''' Errors anywhere in this constructor are reported through MSG_ERR and not thrown, so the
    ''' caller still gets a form, possibly with only part of the setup done.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, _
                   ByRef entitaParametriArticolo As Entita_StrutturaRiordinoArticolo, Optional ByVal salvaInDBAllaConferma As Boolean = True)

        MyBase.New()

        Try
            InitializeComponent()

            ' Settaggi
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                .Width = 610
                .Height = 450
                ' Keeps the font family and style and fixes the size at 8.25 points before the
                ' rescaler is built, so scaling starts from a known base.
                .Font = New Font(.Font.FontFamily, CType(8.25D, System.Single), .Font.Style)
                .Location = New Point(207, 144)
                ' CHECKED PER ELIMINARE BUG SCHERMATE DOPPIE
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
                ' END CHECKED PER ELIMINARE BUG SCHERMATE DOPPIE
            End With

            ' Caricamento dinamico del ridimendionamento schermo
            Me._CLSrescaleForm = New GestioneRidimensionamentoForm( _
                            DirectCast(Me, System.Windows.Forms.Control), _
            1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, _
            610, 450) ' <<<--------------------- CONFIGURE HERE THE STATIC FORM SIZE

            Call CaricaImmagini()
            Call CaricaTesti()

            ' The raw _tipoCalcolo number stays hidden unless _VG_errMode equals 144.
            If _VG_errMode = 144 Then _lblTipoRiordino.Visible = True

            ' The entity must be assigned before the copy is built and before the first display,
            ' because both read it.
            _entitaStrutturaRiordinoArticolo = entitaParametriArticolo
            _clonePerRipristino = New Entita_StrutturaRiordinoArticolo(_entitaStrutturaRiordinoArticolo)

            ' From here on, a radio change by the user writes a new _tipoCalcolo into the entity.
            _nonGestireEvento = False

            _salvaInDBAllaConferma = salvaInDBAllaConferma

            ' First display; it also checks the radio for the stored mode, which is ignored by the
            ' guard that VisualizzaDatiEntita raises itself.
            Call VisualizzaDatiEntita()

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

#End Region

#Region " Funzioni private di inizializzazione form "

    '-------------------------------------------------------------------
    '   CaricaImmagini
    '-------------------------------------------------------------------

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    '-------------------------------------------------------------------
    '   CaricaTesti
    '-------------------------------------------------------------------

    Private Sub CaricaTesti()
        ' Every caption comes from _DG with a key of MSGPREFX plus a four-digit index; the window
        ' title is padded with three leading spaces.
        Try
            With Me
                ' CONTENITORE
                .Text = "   " + _DG("00480001")
                ' CONTROLLI PRINCIPALI
                ._btnChiudi.Text = _DG("00480002")
                ' CONTROLLO INTERNO 
                ._grbSelezioneParametri.Text = _DG("00480003")
                ._grbInformazioniArticolo.Text = _DG("00480004")
                ._btnConferma.Text = _DG("00480005")
                ._btnAnnulla.Text = _DG("00480006")
                ' CONTROLLO INTERNO
                ._lblDescDenominazione.Text = _DG("00480007")
                ._lblDescCodice.Text = _DG("00480008")
                ._lblScortaSicurezzaGiorni.Text = _DG("00480009")
                ._lblDescLottoMinimoFornitore.Text = _DG("00480010")
                ._lblScortaSicurezzaUnita.Text = _DG("00480011")
                ' The six radio buttons share one CheckedChanged handler that maps each of them to
                ' a _tipoCalcolo code.
                ._rdbNessunRiordino.Text = _DG("00480012")
                ._rdbRiordinaSoloVenduto.Text = _DG("00480013")
                ._rdbRiordinaSottoSoglia.Text = _DG("00480014")
                ._lblDescRiordinaDi.Text = _DG("00480015")
                ._rdbRiordinoOttimizzato.Text = _DG("00480016")
                ._rdbMantieniGiacenza.Text = _DG("00480017")
                ._rdbRiordinaSempre.Text = _DG("00480018")
            End With
        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

#End Region

#End Region

#Region " Codice di Ridimensionamento e Chiusura Form "

#Region " Private Sub Me_Closing "

    ''' <summary>
    ''' Does not set e.Cancel, so closing always goes ahead from here.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

#End Region

#Region " Private Sub Me_FormClosed "

    ''' <summary>
    ''' Disposes the rescaler and then runs GestioneMemoria.Clean_GC; a False result is turned into
    ''' an exception and reported through MSG_ERR.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

        Try
            ' Chiusura form

            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' Pulizia Oggetti
            If Not GestioneMemoria.Clean_GC() Then Throw New Exception(ERROR_CLEAR_HM)

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

#End Region

#End Region

#Region " Codice di Visualizzazione e Gestione Dati "

#Region " Private Sub VisualizzaDatiEntita "

    ''' <summary>
    ''' Redraws the whole form from the entity; every editing handler calls it after changing a
    ''' field, so the labels always show the entity's state.
    ''' </summary>
    Private Sub VisualizzaDatiEntita()
        Try
            ' Raised so that setting Checked below does not run _rdbPrincipale_CheckedChanged,
            ' which would write the mode back and call this method again.
            _nonGestireEvento = True

            ' With no entity nothing is shown, and the guard is simply lowered again.
            If Not IsNothing(_entitaStrutturaRiordinoArticolo) Then

                With _entitaStrutturaRiordinoArticolo

                    ' Codes: 0 no reorder, 1 sold only, 2 always (fixed quantity), 3 under
                    ' threshold (threshold and amount), 4 optimised (safety stock in units and
                    ' days), 5 keep stock level; each branch shows only the labels that mode uses.
                    Select Case ._tipoCalcolo

                        Case 0

                            _rdbNessunRiordino.Checked = True
                            _lblValoreRiordinaSempre.Visible = False
                            _lblValoreMantieniGiacenza.Visible = False
                            _lblValoreSogliaRiordino.Visible = False
                            _lblDescRiordinaDi.Visible = False
                            _lblValoreRiordinaDi.Visible = False
                            _lblScortaSicurezzaUnita.Visible = False
                            _lblValoreScortaSicurezzaUnita.Visible = False
                            _lblScortaSicurezzaGiorni.Visible = False
                            _lblValoreScortaSicurezzaGiorni.Visible = False

                        Case 1

                            _rdbRiordinaSoloVenduto.Checked = True
                            _lblValoreRiordinaSempre.Visible = False
                            _lblValoreMantieniGiacenza.Visible = False
                            _lblValoreSogliaRiordino.Visible = False
                            _lblDescRiordinaDi.Visible = False
                            _lblValoreRiordinaDi.Visible = False
                            _lblScortaSicurezzaUnita.Visible = False
                            _lblValoreScortaSicurezzaUnita.Visible = False
                            _lblScortaSicurezzaGiorni.Visible = False
                            _lblValoreScortaSicurezzaGiorni.Visible = False

                        Case 2

                            _rdbRiordinaSempre.Checked = True
                            _lblValoreRiordinaSempre.Visible = True
                            _lblValoreMantieniGiacenza.Visible = False
                            _lblValoreSogliaRiordino.Visible = False
                            _lblDescRiordinaDi.Visible = False
                            _lblValoreRiordinaDi.Visible = False
                            _lblScortaSicurezzaUnita.Visible = False
                            _lblValoreScortaSicurezzaUnita.Visible = False
                            _lblScortaSicurezzaGiorni.Visible = False
                            _lblValoreScortaSicurezzaGiorni.Visible = False

                        Case 3

                            _rdbRiordinaSottoSoglia.Checked = True
                            _lblValoreRiordinaSempre.Visible = False
                            _lblValoreMantieniGiacenza.Visible = False
                            _lblValoreSogliaRiordino.Visible = True
                            _lblDescRiordinaDi.Visible = True
                            _lblValoreRiordinaDi.Visible = True
                            _lblScortaSicurezzaUnita.Visible = False
                            _lblValoreScortaSicurezzaUnita.Visible = False
                            _lblScortaSicurezzaGiorni.Visible = False
                            _lblValoreScortaSicurezzaGiorni.Visible = False

                        Case 4

                            _rdbRiordinoOttimizzato.Checked = True
                            _lblValoreRiordinaSempre.Visible = False
                            _lblValoreMantieniGiacenza.Visible = False
                            _lblValoreSogliaRiordino.Visible = False
                            _lblDescRiordinaDi.Visible = False
                            _lblValoreRiordinaDi.Visible = False
                            _lblScortaSicurezzaUnita.Visible = True
                            _lblValoreScortaSicurezzaUnita.Visible = True
                            _lblScortaSicurezzaGiorni.Visible = True
                            _lblValoreScortaSicurezzaGiorni.Visible = True

                        Case 5

                            _rdbMantieniGiacenza.Checked = True
                            _lblValoreRiordinaSempre.Visible = False
                            _lblValoreMantieniGiacenza.Visible = True
                            _lblValoreSogliaRiordino.Visible = False
                            _lblDescRiordinaDi.Visible = False
                            _lblValoreRiordinaDi.Visible = False
                            _lblScortaSicurezzaUnita.Visible = False
                            _lblValoreScortaSicurezzaUnita.Visible = False
                            _lblScortaSicurezzaGiorni.Visible = False
                            _lblValoreScortaSicurezzaGiorni.Visible = False

                        ' An unknown code, e.g. 7, is shown as no reorder but stays 7 in the
                        ' entity until the user picks a radio.
                        Case Else

                            _rdbNessunRiordino.Checked = True
                            _lblValoreRiordinaSempre.Visible = False
                            _lblValoreMantieniGiacenza.Visible = False
                            _lblValoreSogliaRiordino.Visible = False
                            _lblDescRiordinaDi.Visible = False
                            _lblValoreRiordinaDi.Visible = False
                            _lblScortaSicurezzaUnita.Visible = False
                            _lblValoreScortaSicurezzaUnita.Visible = False
                            _lblScortaSicurezzaGiorni.Visible = False
                            _lblValoreScortaSicurezzaGiorni.Visible = False

                    End Select

                    ' Units and days of safety stock are kept exclusive in the entity itself: with
                    ' _scorta = 5 and _giorniScorta = 3, days become 0 here and the label shows 0.
                    If ._scorta <> 0 Then ._giorniScorta = 0
                    _lblCodice.Text = ._codice
                    _lblDenominazione.Text = ._denominazione
                    _lblLottoMinimoFornitore.Text = CType(._lottoMinimo, String)
                    ' Texts are written for every label, visible or not, so switching mode only
                    ' changes visibility and never needs fresh values.
                    _lblTipoRiordino.Text = CType(._tipoCalcolo, String)
                    _lblValoreRiordinaSempre.Text = CType(._quantitaFissa, String)
                    ' Modes 3 and 5 both read _livelloGiacenza, so a level typed in one mode shows
                    ' up in the other.
                    _lblValoreMantieniGiacenza.Text = CType(._livelloGiacenza, String)
                    _lblValoreSogliaRiordino.Text = CType(._livelloGiacenza, String)
                    _lblValoreRiordinaDi.Text = CType(._quantitaFissaLivello, String)
                    _lblValoreScortaSicurezzaUnita.Text = CType(._scorta, String)
                    _lblValoreScortaSicurezzaGiorni.Text = CType(._giorniScorta, String)

                End With

            End If

            ' Lowered only on the normal path; from here on radio clicks by the user are handled
            ' again.
            _nonGestireEvento = False

        Catch ex As Exception

            ' Rethrown rather than reported, so the calling handler's Catch shows the error.
            Throw ex

        End Try

    End Sub

#End Region

#End Region

#Region " Codice Gestione Tastierino e Eventi Click "

#Region " Controllo _tastNum "
    ''' <summary>
    ''' Declared WithEvents so the keypad's three events reach the handlers below while it is open;
    ''' each label click creates a new instance and sets the field back to Nothing afterwards.
    ''' </summary>
    Friend WithEvents _tastNum As TastierinoNumericoNEW

    ''' <summary>
    ''' Keeps only the confirmed value; the percentage and single-item flags are not used by this
    ''' form.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            _bufferTastierino = valore
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Intermediate values are ignored; only the confirmed one is used.
    ''' </summary>
    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the entry as cancelled so the label handler leaves the entity unchanged.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Both buffers are reset at the start of each label click and read once ShowDialog returns,
    ''' after the keypad events have filled them.
    ''' </summary>
    Private _bufferTastierino As Decimal
    Private _bufferAnnulloTastierino As Boolean
    
    ''' <summary>
    ''' The six label handlers share one pattern: reset buffers, show the keypad modally with a _DG
    ''' caption and an initial 0, then, unless cancelled, store the value in one field and redraw.
    ''' </summary>
    Private Sub _lblValoreRiordinaSempre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblValoreRiordinaSempre.Click
        Try
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False

            _tastNum = New TastierinoNumericoNEW(Me.ParentForm, _DG("00480502"), 0D, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            ' If the keypad closes without raising either event, the buffer is still 0 and not
            ' cancelled, so 0 is stored.
            If Not _bufferAnnulloTastierino Then
                _entitaStrutturaRiordinoArticolo._quantitaFissa = _bufferTastierino
                VisualizzaDatiEntita()
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _lblValoreMantieniGiacenza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblValoreMantieniGiacenza.Click
        Try
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False

            _tastNum = New TastierinoNumericoNEW(Me.ParentForm, _DG("00480503"), 0D, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If Not _bufferAnnulloTastierino Then
                ' Writes the same _livelloGiacenza field as the threshold label, since both modes
                ' share it.
                _entitaStrutturaRiordinoArticolo._livelloGiacenza = _bufferTastierino
                VisualizzaDatiEntita()
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _lblValoreSogliaRiordino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblValoreSogliaRiordino.Click
        Try
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False

            _tastNum = New TastierinoNumericoNEW(Me.ParentForm, _DG("00480504"), 0D, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If Not _bufferAnnulloTastierino Then
                ' Same field as the keep-stock label, so editing the threshold also changes the
                ' level shown in mode 5.
                _entitaStrutturaRiordinoArticolo._livelloGiacenza = _bufferTastierino
                VisualizzaDatiEntita()
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _lblValoreRiordinaDi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblValoreRiordinaDi.Click
        Try
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False

            _tastNum = New TastierinoNumericoNEW(Me.ParentForm, _DG("00480505"), 0D, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If Not _bufferAnnulloTastierino Then
                _entitaStrutturaRiordinoArticolo._quantitaFissaLivello = _bufferTastierino
                VisualizzaDatiEntita()
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _lblValoreScortaSicurezzaUnita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblValoreScortaSicurezzaUnita.Click
        Try
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False

            _tastNum = New TastierinoNumericoNEW(Me.ParentForm, _DG("00480506"), 0D, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If Not _bufferAnnulloTastierino Then
                ' Setting units clears days, so only one of the two safety-stock inputs is ever
                ' nonzero after an edit.
                _entitaStrutturaRiordinoArticolo._scorta = _bufferTastierino
                _entitaStrutturaRiordinoArticolo._giorniScorta = 0
                VisualizzaDatiEntita()
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _lblValoreScortaSicurezzaGiorni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblValoreScortaSicurezzaGiorni.Click
        Try
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False

            _tastNum = New TastierinoNumericoNEW(Me.ParentForm, _DG("00480507"), 0D, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If Not _bufferAnnulloTastierino Then
                ' The mirror of the units handler: entering days clears the units.
                _entitaStrutturaRiordinoArticolo._giorniScorta = _bufferTastierino
                _entitaStrutturaRiordinoArticolo._scorta = 0
                VisualizzaDatiEntita()
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the radio losing the check and the one gaining it, so this
    ''' runs twice per user change; both runs read whichever radio is now checked and set the same
    ''' code.
    ''' </summary>
    Private Sub _rdbPrincipale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbNessunRiordino.CheckedChanged, _rdbRiordinaSempre.CheckedChanged, _rdbRiordinaSoloVenduto.CheckedChanged, _rdbRiordinaSottoSoglia.CheckedChanged, _rdbMantieniGiacenza.CheckedChanged, _rdbRiordinoOttimizzato.CheckedChanged
        Try
            ' Skips changes made by code, during construction and inside VisualizzaDatiEntita, so
            ' the stored mode is only rewritten by user clicks.
            If _nonGestireEvento Then Return

            If _rdbNessunRiordino.Checked Then
                _entitaStrutturaRiordinoArticolo._tipoCalcolo = 0
            ElseIf _rdbRiordinaSoloVenduto.Checked Then
                _entitaStrutturaRiordinoArticolo._tipoCalcolo = 1
            ElseIf _rdbRiordinaSempre.Checked Then
                _entitaStrutturaRiordinoArticolo._tipoCalcolo = 2
            ElseIf _rdbMantieniGiacenza.Checked Then
                ' The chain is not in numeric order, but each radio maps to the same code that
                ' VisualizzaDatiEntita uses to select it, e.g. _rdbMantieniGiacenza is 5.
                _entitaStrutturaRiordinoArticolo._tipoCalcolo = 5
            ElseIf _rdbRiordinaSottoSoglia.Checked Then
                _entitaStrutturaRiordinoArticolo._tipoCalcolo = 3
            ElseIf _rdbRiordinoOttimizzato.Checked Then
                _entitaStrutturaRiordinoArticolo._tipoCalcolo = 4
            End If

            ' Redraws so that the label set for the new mode becomes visible.
            VisualizzaDatiEntita()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Calls CopiaOggetto on the edited entity with the snapshot from the constructor and redraws;
    ''' the form stays open.
    ''' </summary>
    Private Sub _btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnulla.Click
        Try
            _entitaStrutturaRiordinoArticolo.CopiaOggetto(_clonePerRipristino)
            VisualizzaDatiEntita()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' If InserisciEntitaNelDB throws, the Catch runs before Close, so the form stays open and the
    ''' error is shown.
    ''' </summary>
    Private Sub _btnConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnConferma.Click
        Try
            If _salvaInDBAllaConferma Then _entitaStrutturaRiordinoArticolo.InserisciEntitaNelDB()
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without restoring the snapshot or saving, so any edits already written into the
    ''' entity remain in it.
    ''' </summary>
    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#End Region

End Class
