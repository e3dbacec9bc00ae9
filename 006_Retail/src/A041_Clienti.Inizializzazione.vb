' Sets up and tears down the customer form. The constructor sizes and places the window, attaches
' it to an optional MDI container, and builds the rescaling helper from the resulting offsets. It
' then loads the localized captions, prepares the data set, the fidelity keypad and the fidelity
' combos, and resets every field. The closing handlers ask for confirmation while unsaved input
' exists, then dispose the rescaler and run memory cleanup. Every method except Clear traps its
' own exceptions and sends them through TraceErr to MSG_ERR instead of rethrowing.
#Region "IMPORT"
Imports System.ComponentModel
Imports ElriTor
#End Region
Partial Public Class A041_Clienti
    Inherits System.Windows.Forms.Form

#Region "Variabili membro relative allo schermo"
    '< classe do utilizzare per ridimensionare le form >
#End Region
#Region "variabili membro comuni"
    '< indica il parent di tipo mid della form o null se la form è un parent >
    '< indica la form chiamante, se restituisce nothing, allora la form è lanciata dal bottone di sistema >
    Private _offsetMDIX As Decimal = 0
    '< indica l'offset da considerare sulla X nel caso in cui ci sia il padre >
    Private _offsetMDIY As Decimal = 0
    '< indica l'offset da considerare sulla Y nel caso in cui ci sia il padre >
#End Region
#Region "Tab FIDELITY CARD"
    Private _modeCaricaTastierinoFidelity As Boolean = True
    '<indica se il tastierino deve venir caricato attraverso la tastiera normale oppure da altri punti principali del sistema >
    Private _codFidelity As String = ""  '<indica il codice del cliente selezionato> 
    Private _modalitaInserimentoCard As Boolean = True
    '< indica la modalita di inserimento, se True allora bisogna inserire le carta di fedelta, se false allora tutto il resto >
    Private _indexElementOnUpdate As Integer = -1
    '< indiche l'indice della contesto a cui è agganciato il numero della carta, -1 se nessuna card o NEW estratta >
    Private _valoreDopoRicarica As Decimal = 0
    '< indica il valore dopo la ricarica del tastierino >
#End Region
#Region "Utilita TAB PREFERENZE"
    Private _ds_CategorieEscluse As New DataSet
    ''' <summary>
    ''' Declared WithEvents so that any handler with a Handles clause on this field follows
    ''' whichever control is assigned to it; it stays Nothing until something sets it.
    ''' </summary>
    Private WithEvents _lastActiveCTRL As System.Windows.Forms.Control = Nothing
#End Region

    ''' <summary>
    ''' The caller form and the MDI container may be Nothing; the offsets only count when a
    ''' container is given. The order matters: controls must exist before the grid is formatted,
    ''' offsets must be final before the rescaler is built, and captions are loaded before fields
    ''' are cleared.
    ''' </summary>
    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        ' Holds the font size as a Decimal only so that it can be converted to Single for the Font
        ' constructor.
        Dim c As Decimal
        Try
            InitializeComponent()
            ' Runs right after InitializeComponent because it works on the grid controls that call
            ' creates.
            formattaGriglia()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                ' The 774 x 620 design size set here is also the base size passed to the rescaler
                ' below; change both together.
                .Width = 774
                .Height = 620
                c = 8.25D
                ' Keeps the current font family and style and changes only the size to 8.25
                ' points.
                .Font = New System.Drawing.Font(.Font.FontFamily, CSng(c), .Font.Style)
                ' Inside an MDI container the form sits at the container's client origin; as a
                ' standalone window it opens at the fixed point (125, 82).
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New System.Drawing.Point(0, 0)
                Else
                    .Location = New System.Drawing.Point(125, 82)
                End If
                ' With no container the offsets are zeroed, so the rescaler sees only the
                ' library's title and border values. For example, a Y offset of 30 passed without
                ' a container adds nothing to the title height.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            ' Built after the offsets are settled, with a 1024 x 768 reference resolution and the
            ' 774 x 620 design size. With a container and a Y offset of 30, the title height
            ' passed is _VG_SCALING_titoloHeightFTW + 30. FormClosed disposes this object.
            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, 1024D, 768D, ElriTor.Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, ElriTor.Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, ElriTor.Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, ElriTor.Libreria_Impostazioni._VG_SCALING_offsetFonts, ElriTor.Libreria_Impostazioni._VG_SCALING_antisbordo, 774D, 620D)
            CaricaImmagini()
            CaricaTesti()
            ' Creates a fresh, empty data set for this form instance before any field reset runs.
            _ds = New System.Data.DataSet()
            ' Links the fidelity keypad to the recharge text box through its Valore property, so
            ' the two stay tied for the life of the form.
            _ctrlTastierinoFidelity.Valore = _txtRicaricaFidelity
            clearFidelityField()
            ' The combo and the parallel code collection are passed together so the combo and its
            ' codes are filled in one step.
            caricaComboTipologie(_cmbTipologiaFidelity, _codiciTipologieFidelity)
            caricaComboUnita(_cmbUnitaMisuraFidelity, _codiciUnitaFidelity)
            ' Resets the customer fields to their defaults and leaves the focus on the
            ' denomination box, ready for typing.
            Clear(_txtDenominazione, True)
            ' Starts from the form itself, so lost-focus handlers are attached across its control
            ' tree.
            AggancioEventiLostFocus(Me)
        Catch e As System.Exception
            ' A failure at any step skips the remaining setup steps; the error is reported here
            ' and the half-initialized form is still returned to the caller.
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(e, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch c As System.Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(c, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Each caption is fetched from _DG with a fixed key of the 0015xxxx series; to change a label,
    ''' change its key or the text stored under it.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                ' The three leading spaces are kept in front of the looked-up window title.
                .Text = "   " & ElriTor.Libreria_Impostazioni._DG("00150001")
                ._bnRicerca.Text = ElriTor.Libreria_Impostazioni._DG("00150002")
                ._bnInserisce.Text = ElriTor.Libreria_Impostazioni._DG("00150003")
                ._bnElimina.Text = ElriTor.Libreria_Impostazioni._DG("00150004")
                ._bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG("00150005")
                ._gbOrdine.Text = ElriTor.Libreria_Impostazioni._DG("00150006")
                ._chkNonInAutomatico.Text = ElriTor.Libreria_Impostazioni._DG("00150007")
                ._chkInRiordino.Text = ElriTor.Libreria_Impostazioni._DG("00150008")
                ._gbPagamenti.Text = ElriTor.Libreria_Impostazioni._DG("00150009")
                ._lblTipologie.Text = ElriTor.Libreria_Impostazioni._DG("00150010")
                ._gbDatiBanca.Text = ElriTor.Libreria_Impostazioni._DG("00150011")
                ._lblIBan.Text = ElriTor.Libreria_Impostazioni._DG("00150012")
                ._lblBanca.Text = ElriTor.Libreria_Impostazioni._DG("00150013")
                ._bnAgenzia.Text = ElriTor.Libreria_Impostazioni._DG("00150014")
                ._bnBanca.Text = ElriTor.Libreria_Impostazioni._DG("00150015")
                ._lblAbi.Text = ElriTor.Libreria_Impostazioni._DG("00150016")
                ._lblFrazione.Text = ElriTor.Libreria_Impostazioni._DG("00150017")
                ._lblCab.Text = ElriTor.Libreria_Impostazioni._DG("00150018")
                ._lblAgenzia.Text = ElriTor.Libreria_Impostazioni._DG("00150019")
                ._lblBBan.Text = ElriTor.Libreria_Impostazioni._DG("00150020")
                ._lblConto.Text = ElriTor.Libreria_Impostazioni._DG("00150021")
                ._lblCin.Text = ElriTor.Libreria_Impostazioni._DG("00150022")
                ._gbSconti.Text = ElriTor.Libreria_Impostazioni._DG("00150023")
                ._lblAliqMaggiorazione.Text = ElriTor.Libreria_Impostazioni._DG("00150024")
                ._lblAliqSconto.Text = ElriTor.Libreria_Impostazioni._DG("00150025")
                ._lblMaggiorazione.Text = ElriTor.Libreria_Impostazioni._DG("00150026")
                ._lblSconto.Text = ElriTor.Libreria_Impostazioni._DG("00150027")
                ._gbDatiFisc.Text = ElriTor.Libreria_Impostazioni._DG("00150028")
                ._lblCodFiscale.Text = ElriTor.Libreria_Impostazioni._DG("00150029")
                ._lblIva.Text = ElriTor.Libreria_Impostazioni._DG("00150030")
                ._gbRecapiti.Text = ElriTor.Libreria_Impostazioni._DG("00150031")
                ._lblTelefono.Text = ElriTor.Libreria_Impostazioni._DG("00150032")
                ._lblVia.Text = ElriTor.Libreria_Impostazioni._DG("00150033")
                ._lblComune.Text = ElriTor.Libreria_Impostazioni._DG("00150034")
                ._lblFax.Text = ElriTor.Libreria_Impostazioni._DG("00150035")
                ._lblCellulare.Text = ElriTor.Libreria_Impostazioni._DG("00150036")
                ._lblMail.Text = ElriTor.Libreria_Impostazioni._DG("00150037")
                ._lblWeb.Text = ElriTor.Libreria_Impostazioni._DG("00150038")
                ._gbGeneral.Text = ElriTor.Libreria_Impostazioni._DG("00150039")
                ._lblTipologiaCliente.Text = ElriTor.Libreria_Impostazioni._DG("00150040")
                ._lblNomeBreve.Text = ElriTor.Libreria_Impostazioni._DG("00150041")
                ._lblCodice.Text = ElriTor.Libreria_Impostazioni._DG("00150042")
                ._lblDenominazione.Text = ElriTor.Libreria_Impostazioni._DG("00150043")
                ._lblCognome.Text = ElriTor.Libreria_Impostazioni._DG("00150044")
                ._lblNome.Text = ElriTor.Libreria_Impostazioni._DG("00150045")
                ._grbPeriodoValiditaFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150046")
                ._lblInizioValidita.Text = ElriTor.Libreria_Impostazioni._DG("00150047")
                ._lblDataScadenzaFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150048")
                ._chkValiditaPeriodicaFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150049")
                ._bnStampaFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150050")
                ._grbPremi.Text = ElriTor.Libreria_Impostazioni._DG("00150051")
                ._chkBonusRipetitivoFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150052")
                ' Some text boxes also get their starting text from the lookup; clearFidelityField
                ' runs after this in the constructor, so its values win for any field it resets.
                ._txtBonusApplicatoFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150053")
                ._lblBonusApplicato.Text = ElriTor.Libreria_Impostazioni._DG("00150054")
                ._txtSogliaBonusFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150055")
                ._lblSogliaBonus.Text = ElriTor.Libreria_Impostazioni._DG("00150056")
                ._bnInserisciFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150057")
                ._bnAnnullaFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150058")
                ._grbCodici.Text = ElriTor.Libreria_Impostazioni._DG("00150059")
                ._lblImprontaBiometrica.Text = ElriTor.Libreria_Impostazioni._DG("00150060")
                ._lblarcode2DFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150061")
                ._lblBarcodeFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150062")
                ._grbFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150063")
                ._chkStampaTagliandoFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150064")
                ._txtResiduoRossaFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150065")
                ._txtFidoFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150066")
                ._bnImmagineFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150067")
                ._lblImmagineFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150068")
                ._txtPuntiFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150069")
                ._lblUguale.Text = ElriTor.Libreria_Impostazioni._DG("00150070")
                ._lblPuntiFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150071")
                ._txtImportoCorrenteFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150072")
                ._lblImportoCorrenteFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150073")
                ._lblTipologiaFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150074")
                ._txtEuroFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150075")
                ._lblEuroFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150076")
                ._lblUnitaMisuraFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150077")
                ._lblFidoMassimoFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150078")
                ._lblResiduoRossaFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150079")
                ._grbMovimenti.Text = ElriTor.Libreria_Impostazioni._DG("00150080")
                ._txtRicaricaFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150081")
                ._bnScarica.Text = ElriTor.Libreria_Impostazioni._DG("00150082")
                ._bnCarica.Text = ElriTor.Libreria_Impostazioni._DG("00150083")
                ._lblDataDiNascita.Text = ElriTor.Libreria_Impostazioni._DG("00150084")
                ._grbNote.Text = ElriTor.Libreria_Impostazioni._DG("00150086")
                ._bnStampaCronologia.Text = ElriTor.Libreria_Impostazioni._DG("00150087")
                ._lblCronologiaTrattamenti.Text = ElriTor.Libreria_Impostazioni._DG("00150088")
                ._bnCancellaTutto.Text = ElriTor.Libreria_Impostazioni._DG("00150089")
                ._bnOperatore.Text = ElriTor.Libreria_Impostazioni._DG("00150090")
                ._bnAggiungiSeparatore.Text = ElriTor.Libreria_Impostazioni._DG("00150091")
                ._bnAggiungiData.Text = ElriTor.Libreria_Impostazioni._DG("00150092")
                ._lblNoteSensibili.Text = ElriTor.Libreria_Impostazioni._DG("00150093")
                ._tbpAnnotazioni.Text = ElriTor.Libreria_Impostazioni._DG("00150094")
                ._tbpFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00150095")
                ._tbpAnagrafica.Text = ElriTor.Libreria_Impostazioni._DG("00150096")
                ._col00.Text = ElriTor.Libreria_Impostazioni._DG("00150097")
                ._col01.Text = ElriTor.Libreria_Impostazioni._DG("00150098")
                ._col02.Text = ElriTor.Libreria_Impostazioni._DG("00150099")
                ._col03.Text = ElriTor.Libreria_Impostazioni._DG("00150100")
                ' These three column headers are reached without the underscore prefix used by the
                ' other members.
                .ColumnHeader1.Text = ElriTor.Libreria_Impostazioni._DG("00150101")
                .ColumnHeader2.Text = ElriTor.Libreria_Impostazioni._DG("00150102")
                .ColumnHeader3.Text = ElriTor.Libreria_Impostazioni._DG("00150103")
            End With
        Catch c As System.Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(c, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' "And" has the same precedence as "AndAlso", so the test groups left to right: the
    ''' button-caption check and CheckSomeTextIsNotEmpty are both evaluated. The question is shown
    ''' only when both are true. For example, if the insert button shows the 00150503 caption, a
    ''' field holds text and the user declines, Cancel is set and the form stays open.
    ''' </summary>
    Private Sub Fornitori_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            If _bnInserisce.Text = ElriTor.Libreria_Impostazioni._DG("00150503") And CheckSomeTextIsNotEmpty() AndAlso Not ElriTor.VisualizzazioneMessaggi.MSG_QUESTION(ElriTor.Libreria_Impostazioni.WARNINGCANCELOPERATIONONCLOSING, True) Then
                e.Cancel = True
            End If
        Catch c As System.Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(c, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after closing can no longer be cancelled, so the rescaler is released here rather than
    ''' in the Closing handler.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            ' The field is set to Nothing after Dispose so the disposed helper cannot be reached
            ' through this form again.
            _CLSrescaleForm = Nothing
            ' A False result from the memory cleanup is turned into an exception so that it is
            ' reported through the same error path as other failures.
            If Not ElriTor.GestioneMemoria.Clean_GC() Then
                Throw New System.Exception(ElriTor.Libreria_Impostazioni.ERROR_CLEAR_HM)
            End If
        Catch c As System.Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(c, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' With unsaved text the button asks for confirmation, then resets the fields and restores both
    ''' button captions. With nothing typed it closes the form.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            If CheckSomeTextIsNotEmpty() Then
                If ElriTor.VisualizzazioneMessaggi.MSG_QUESTION(ElriTor.Libreria_Impostazioni.WARNINGCANCELOPERATION, True) Then
                    Clear(_txtDenominazione, True)
                    ' Restores the insert button's caption to the 00150504 text; the Closing
                    ' handler prompts only while this button shows the 00150503 text.
                    _bnInserisce.Text = ElriTor.Libreria_Impostazioni._DG("00150504")
                    _bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG("00150505")
                End If
            Else
                ' Close raises the Closing handler; since no field holds text at this point, its
                ' confirmation is not asked.
                Close()
            End If
        Catch c As System.Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(c, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' With clean left True, the customer fields, the comune combo, the type and payment combos and
    ''' the bank/agency data are reset. With False, only the focus moves. Focus is called on an
    ''' Object, so whatever is passed must expose that method at run time.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then
            clearClientiField()
            _cmbComune.Text = ""
            ' The default customer type and payment are chosen by their displayed text, so these
            ' strings must match entries already loaded in the combos.
            ElriTor.OLD_FUNCTION.WriteOnComboBoxValue(_cmbTipologiaCliente, "TIPOLOGIA CLIENTE INIZIALE")
            ElriTor.OLD_FUNCTION.WriteOnComboBoxValue(_cmbPagamenti, "CONTANTE")
            CaricaBancaAgenziaIniziale()
        End If
        ' No Try block here: an error while clearing or focusing goes to the caller's handler, as
        ' in the constructor and in bnAnnulla_Click.
        startObject.Focus()
    End Sub
End Class
