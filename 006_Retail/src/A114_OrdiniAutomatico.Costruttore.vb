' Sets up a Windows Forms dialog that sits inside an MDI container when one is given, sizes and
' positions it, hands it to a rescaling helper and fills its captions with text looked up through
' _DG by fixed codes. The constructor picks one of two setup paths from its optional flag: one
' reads the current order number, supplier and order code from the caller's order control and
' marks that control, the other reads company and depot from the caller. Fields hold order data,
' day counters with their limits, and drawing settings shared with the rest of the partial class.
' On close the rescaling helper is released and a memory cleanup runs, with any failure sent to
' the shared error display.
Option Explicit On

Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.ConstOrdiniRetail
Imports ElriTor.Constants

Partial Public Class A114_OrdiniAutomatico
    Inherits System.Windows.Forms.Form

#Region "Variabili"
    'rescale

    Dim _offsetMDIX As Decimal = 0
    ''' <summary>
    ''' Both offsets stay zero when no MDI container is passed, so the rescaling helper then adds
    ''' nothing to the title height or border width.
    ''' </summary>
    Dim _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Shared data set for the rest of the partial class; it is created empty with the form and
    ''' nothing here fills it.
    ''' </summary>
    Dim _ds As New DataSet

    ''' <summary>
    ''' Order number, order code and supplier name are set only on the order-form path; on the
    ''' internal-orders path they keep 0 and empty text.
    ''' </summary>
    Dim _numeroOrdine As Integer = 0
    Dim _codOrdine As String = ""

    Dim _denominazioneFornitore As String = ""

    ''' <summary>
    ''' Holds the constructor's flag so later code can tell which caller opened the form.
    ''' </summary>
    Dim _aperturaDaFormCreazioneOrdiniInterni As Boolean = False

    ''' <summary>
    ''' The thread object is created with the form and bound to ElaboraOrdine, but the constructor
    ''' does not start it.
    ''' </summary>
    Dim _ElaboraThread As New Threading.Thread(AddressOf ElaboraOrdine)
    Dim _giorniChiusuraPeriodoConsiderato As Integer = 0
    ''' <summary>
    ''' Closure days for the considered period, paired with an upper limit that starts at zero.
    ''' </summary>
    Dim _numMaxGiorniChiusuraPossibili As Integer = 0

    ''' <summary>
    ''' Days used for the average of sales start at 1, with 365 as the paired upper limit.
    ''' </summary>
    Dim _giorniPerMediaVenduto As Integer = 1
    Dim _numMaxGiorniPerMediaVenduto As Integer = 365

    Dim _modalitaInserimentoGiorni As Boolean = False
    ''' <summary>
    ''' Calculation type starts at 1; the coverage, delivery and expected-closure counters start at
    ''' 0.
    ''' </summary>
    Dim _tipoCalcolo As Integer = 1
    Dim _giorniCoperturaOrdine As Integer = 0
    Dim _giorniConsegnatoIl As Integer = 0
    Dim _giorniChiusuraPrevista As Integer = 0
    ''' <summary>
    ''' Upper limit for expected closure days starts at 1.
    ''' </summary>
    Dim _maxGiorniChiusuraPrevista As Integer = 1

    'per disegnare
    Dim _RaggioI As Integer = 100
    Dim _DimCer As Integer = 5
    Dim _IncG As Integer = 6
    Dim _IncR As Integer = 12
    Dim _RaggioE As Integer = 60
    Dim _Modo As Integer = 2
    ''' <summary>
    ''' The drawing colours are fully opaque ARGB values: black for the first, green for the second
    ''' and black for the third.
    ''' </summary>
    Dim _InColor As Color = Color.FromArgb(255, 0, 0, 0)
    Dim _MeColor As Color = Color.FromArgb(255, 0, 255, 0)
    Dim _FiColor As Color = Color.FromArgb(255, 0, 0, 0)

#End Region

    ''' <summary>
    ''' inizializza componenti e carca parametri in textbox
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, Optional ByVal aperturaDaFormCreazioneOrdiniInterni As Boolean = False)
        ' Any exception in construction, including a failed cast of the caller in the setup paths,
        ' ends here and goes to MSG_ERR instead of leaving the constructor.
        Try

            InitializeComponent()

            ' The caller is stored before the setup paths run, because both of them read it back
            ' from _chiamante.
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            'setta classe per ridimensionamento
            Me.Width = 576
            ' The form is fixed at 576 by 633 before the rescaling helper is built, and the same
            ' numbers go to it as the base size.
            Me.Height = 633
            Me.Font = New Font(Me.Font.FontFamily, CType(8.25D, Single), Me.Font.Style)
            Me.Location = New Point(224, 52)
            ' With a container the form becomes an MDI child; without one the offsets are reset so
            ' a stand-alone window is not shifted by values meant for the container.
            If Not IsNothing(Me._contenitoreMDI) Then
                Me.MdiParent = Me._contenitoreMDI
            Else
                Me._offsetMDIX = 0
                Me._offsetMDIY = 0
            End If

            ' The helper gets a 1024 by 768 reference size, the title height plus the Y offset,
            ' the border width plus the X offset, and the form's 576 by 633 base size.
            Me._CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, _
                                                                            1024, _
                                                                            768, _
                                                                            _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                                             _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                                             _VG_SCALING_bordoHeightFTW, _
                                                                             _VG_SCALING_offsetFonts, _
                                                                              _VG_SCALING_antisbordo, _
                                                                             576, _
                                                                             633)
            ' Captions are loaded after InitializeComponent, since the controls they write to must
            ' already exist.
            CaricaImmagini()
            CaricaTesti()

            ' In DEBUG mode the width grows from 576 to 980 after the helper has already been
            ' given 576 as the base width.
            If (_VG_errMode = Values.ErrorMode.DEBUG) Then
                Me.Width = 980
            End If

            ' The flag chooses which caller's data is read: company and depot on one path, order
            ' number, supplier and order code on the other.
            If aperturaDaFormCreazioneOrdiniInterni Then
                SetOnOpenByCreazioneOrdiniInterniForm()
            Else
                SetOnOpenByOrdiniForm()
            End If
            ' The flag is stored only after the setup path has run.
            _aperturaDaFormCreazioneOrdiniInterni = aperturaDaFormCreazioneOrdiniInterni


            ' Runs last, after the caller's data has been copied into the fields.
            VisualizzaParametriAttuali()

        Catch ex As Exception
            ' The error is traced with the global error root and mode and then shown by MSG_ERR.
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#Region "grafica"
    ''' <summary>
    ''' carica immagini
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaImmagini()
        ' The With block is empty, so the only work here is the shared error handling.
        Try
            With Me
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try


    End Sub

    ''' <summary>
    ''' carica etichette
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()
        Try

            With Me
                ' Three spaces are put in front of the window title text.
                .Text = "   " & _DG("00450001")

                ' Each control's Text comes from _DG with a code in sequence from 00450002 to
                ' 00450070, one code per control.
                ._grbDebug.Text = _DG("00450002")
                ._gbLimitazioni.Text = _DG("00450003")
                ._bnAnnulla.Text = _DG("00450004")
                ._bnEsegui.Text = _DG("00450005")
                ._gbTipoCalcolo.Text = _DG("00450006")
                ._gbFabbisogno.Text = _DG("00450007")
                ._gbPeriodoAnalisiVendite.Text = _DG("00450008")
                ._lblGiorniVendite.Text = _DG("00450009")
                ._bnPiu.Text = _DG("00450010")
                ._bnMeno.Text = _DG("00450011")
                ._txtGiorniChiusuraPeriodoConsiderato.Text = _DG("00450012")
                ._lblGiorniChiusuraAttivita.Text = _DG("00450013")
                ._lblFinePeriodo.Text = _DG("00450014")
                ._lblInizioPeriodo.Text = _DG("00450015")
                ._bnPiuGiorniVenduto.Text = _DG("00450016")
                ._bnMenoGiorniVenduto.Text = _DG("00450017")
                ._txtGiorniVenduto.Text = _DG("00450018")
                ._lblDescrizioneCalcolo.Text = _DG("00450019")
                ._rdbVendutoMedio.Text = _DG("00450020")
                ._rdbOttimizzato.Text = _DG("00450021")
                ._rdbVenduto.Text = _DG("00450022")
                ._chkByPassScortaSicurezza.Text = _DG("00450023")
                ._bnPiuChiusuraPrevista.Text = _DG("00450024")
                ._bnMenoChiusuraPrevista.Text = _DG("00450025")
                ._txtChiusuraPrevista.Text = _DG("00450026")
                ._lblChiusuraPrevista.Text = _DG("00450027")
                ._lblGiorniConsegna.Text = _DG("00450028")
                ._lblGiorniCopertura.Text = _DG("00450029")
                ._chkSwitchModeGiorni.Text = _DG("00450030")
                ._bnPiuConsegnatoIl.Text = _DG("00450031")
                ._bnMenoConsegnatoIl.Text = _DG("00450032")
                ._txtGiorniConsegnatoIl.Text = _DG("00450033")
                ._bnPiuCoperturaOrdine.Text = _DG("00450034")
                ._bnMenoCoperturaOrdine.Text = _DG("00450035")
                ._txtGiorniCoperturaOrdine.Text = _DG("00450036")
                ._lblDescDataConsegnaOrdine.Text = _DG("00450037")
                ._lblDataConsegnaOrdine.Text = _DG("00450038")
                ._lblDescOrdinatoFinoa.Text = _DG("00450039")
                ._lblDataOrdinatoFinoa.Text = _DG("00450040")
                ._TxtFido.Text = _DG("00450041")
                ._lblAdeguaImporto.Text = _DG("00450042")
                ._lblgiorniPerVenduto.Text = _DG("00450043")
                ._txtPar_giorniPerVenduto.Text = _DG("00450044")
                ._lblPar_noScortaSicurezza.Text = _DG("00450045")
                ._txtPar_noScortaSicurezza.Text = _DG("00450046")
                ._lblPar_giornichiusuraperiodo.Text = _DG("00450047")
                ._txtPar_giornichiusuraperiodo.Text = _DG("00450048")
                ._lblPar_codiceOperatore.Text = _DG("00450049")
                ._txtPar_codiceOperatore.Text = _DG("00450050")
                ._lblPar_ERR_DESC.Text = _DG("00450051")
                ._lblPar_spesaMassima.Text = _DG("00450052")
                ._txtPar_spesaMassima.Text = _DG("00450053")
                ._lblPar_ggApprovigionamento.Text = _DG("00450054")
                ._txtPar_ggApprovigionamento.Text = _DG("00450055")
                ._lblPar_ggFabbisogno.Text = _DG("00450056")
                ._txtPar_ggFabbisogno.Text = _DG("00450057")
                ._lblPar_soloVenduto.Text = _DG("00450058")
                ._txtPar_soloVenduto.Text = _DG("00450059")
                ._lblPar_dataF.Text = _DG("00450060")
                ._txtPar_dataF.Text = _DG("00450061")
                ._lblPar_dataI.Text = _DG("00450062")
                ._txtPar_dataI.Text = _DG("00450063")
                ._lblPar_denominazioneFornitore.Text = _DG("00450064")
                ._lblPar_numeroOrdine.Text = _DG("00450065")
                ._txtPar_numeroOrdine.Text = _DG("00450066")
                ._lblPar_keyaz.Text = _DG("00450067")
                ._txtPar_keyaz.Text = _DG("00450068")
                ._lblPar_key.Text = _DG("00450069")
                ._txtPar_key.Text = _DG("00450070")

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

#End Region

#Region "Gestione form"
    ''' <summary>
    ''' esegue impostazioni sulla chiusura
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' pulizia memoria e resize eredità
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' The helper is disposed and set to Nothing when the form closes; it was created in
            ' the constructor, so the constructor must have reached that line.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A False result from Clean_GC becomes an exception with ERROR_CLEAR_HM, so the
            ' failure is shown through the same error display as the other handlers.
            If Not GestioneMemoria.Clean_GC() Then Throw New Exception(ERROR_CLEAR_HM)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


#End Region

#Region "Gestione controlli"
    ''' <summary>
    ''' chisura form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' Closing here raises Closing and then FormClosed, so the helper cleanup also runs
            ' when the user cancels.
            Me.Close()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' imposta valori quando la maschera è aperta dal form ordini
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetOnOpenByOrdiniForm()

        'recupera classe chiamante
        _classeOrdini = _chiamante

        ' These reads take place while the form is being built, so they hold the caller's state at
        ' the moment the form opens.
        _numeroOrdine = _classeOrdini._ordiniCompilazioneControl.NumeroOrdineCorrente
        _denominazioneFornitore = _classeOrdini._ordiniCompilazioneControl.DenominazioneFornitoreCorrente
        _codOrdine = _classeOrdini._ordiniCompilazioneControl.CodiceOrdineCorrente
        ' The caller's control is marked as coming from this form before any order is processed.
        _classeOrdini._ordiniCompilazioneControl.ProvenienzaDaOrdAutomatico = True

    End Sub


    ''' <summary>
    ''' imposta valori quando la maschera è aperta dal form creazione ordini interni
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetOnOpenByCreazioneOrdiniInterniForm()

        'recupera classe chiamante
        _cCreazOrdInt = _chiamante

        ' Company and depot are copied from the caller; the order fields keep their defaults on
        ' this path.
        _denominazioneAzienda = _cCreazOrdInt.Azienda
        _denominazioneDeposito = _cCreazOrdInt.Deposito

    End Sub


End Class
