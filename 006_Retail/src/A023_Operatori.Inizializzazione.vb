' Partial form for managing operators (records with contact, fiscal, authentication, cash-float
' and compensation fields). The constructor sizes the form and attaches it to an optional MDI
' container. It then builds a rescaling helper and fills every caption from the translation lookup
' _DG. Closing and Cancel both use CheckSomeTextIsNotEmpty to decide whether to ask for
' confirmation before discarding input. Validation helpers move focus to the offending control
' through Clear. GetProgIdForCode reads the next progressive id inside the caller's transaction
' and also stores it in _iCount.
#Region ".OPTIONS & IMPORTS."
Option Explicit On

Imports System.Data.SqlClient
Imports ElriTor.Alias_Gestione

#End Region

Partial Public Class A023_Operatori
    Inherits System.Windows.Forms.Form

#Region ".PRIVATE MEMBERS."
    ''' <summary>
    ''' Horizontal and vertical MDI offsets, added to the library border width and title height
    ''' passed to the rescaler; both are forced to 0 when the form has no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    Private _filtro As Integer = 0
#End Region

#Region ".CONTROLS."
#End Region

#Region ".NEW OBJECTS."

    ''' <summary>
    ''' InitializeComponent must run first so the designer controls exist before CaricaTesti assigns
    ''' their captions and the rescaler is attached to the form.
    ''' </summary>
    Sub New(chiamante As Form, contenitoreMDI As Form, offsetMDIX As Decimal, offsetMDIY As Decimal)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _chiamante = chiamante
        _contenitoreMDI = contenitoreMDI
        _offsetMDIX = offsetMDIX
        _offsetMDIY = offsetMDIY
        Try
            '.SIZE & DIMENSIONE & POSIZIONE.
            With Me
                ' 587 x 651 is the design size, also passed as the last two arguments of
                ' GestioneRidimensionamentoForm, so the rescaler starts from the same dimensions
                ' the form is given here.
                .Width = 587
                .Height = 651
                ' Rebuilds the font at 8.25 pt while keeping the current family and style, so
                ' rescaling always starts from the same base font size.
                .Font = New System.Drawing.Font(Me.Font.FontFamily, CSng(8.25D), Me.Font.Style)
                .Location = New Point(0, 0)
            End With

            ' With a container the form becomes an MDI child. Without one, the offsets are zeroed,
            ' so the rescaler receives only the library's own title and border values (for
            ' example, offsetMDIY = 20 with no container contributes 0, not 20).
            If Not IsNothing(_contenitoreMDI) Then
                Me.MdiParent = _contenitoreMDI
            Else
                _offsetMDIX = 0
                _offsetMDIY = 0
            End If


            '---------------------------------------------------------------
            '.LIBRERIA GESTIONE RIDIMENSIONAMENTO DEI CONTROLLI.


            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(CType(Me, Control), 1024, 768,
                                                                            ElriTor.Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY,
                                                                            ElriTor.Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX,
                                                                            ElriTor.Libreria_Impostazioni._VG_SCALING_bordoHeightFTW,
                                                                            ElriTor.Libreria_Impostazioni._VG_SCALING_offsetFonts,
                                                                            ElriTor.Libreria_Impostazioni._VG_SCALING_antisbordo,
                                                                            587, 651)

            ' Runs after the rescaler has been created, so images and captions are set up on a
            ' form that is already registered for rescaling.
            CaricaImmagini()

            ' Caricamento dei testi tradotti del form
            CaricaTesti()

            '---------------------------------------------------------------
            '.SPECIFICHE DI VISUALIZZAZIONE.
            If ElriTor.Libreria_Impostazioni._VG_errMode = 144 Then

            End If
            '.DATASET.
            _ds = New DataSet

        Catch ex As Exception
            ' Any failure in construction is shown rather than rethrown, so the caller still gets
            ' a form. The steps after the failing one in the Try (captions, the DataSet) are then
            ' skipped.
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot), True)
        End Try
    End Sub
#End Region

#Region ".LOAD IMAGES."
    ''' <summary>
    ''' Metodo che carica le immagini a seconda delle dimensioni.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot), True)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Fills the window title and every group, label, checkbox and button caption from _DG using
    ''' the 00440xxx keys listed below. Keys 00440031 and 00440032 are listed but not assigned to
    ''' any control here.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            'CODICE TRADUZIONE 00440X -->     
            ' 00440001	Operatori
            ' 00440002	General
            ' 00440003	Monetaria
            ' 00440004	GENERALE
            ' 00440005	Codice
            ' 00440006	Denominazione
            ' 00440007	Cognome
            ' 00440008	Nome
            ' 00440009	RECAPITI
            ' 00440010	Via
            ' 00440011	Comune
            ' 00440012	Telefono
            ' 00440013	Fax
            ' 00440014	Cellulare
            ' 00440015	Email
            ' 00440016	Web
            ' 00440017	DATI FISCALI
            ' 00440018	Iva
            ' 00440019	Cod Fiscale
            ' 00440020	TIPO OPERATORE
            ' 00440021	Tipologia Operatore
            ' 00440022	AUTENTICAZIONE
            ' 00440023	Utente
            ' 00440024	Password
            ' 00440025	Conferma password
            ' 00440026	Codice A Barre
            ' 00440027	Genera Barcode
            ' 00440028	SCADENZA PASSWORD
            ' 00440029	Inizio
            ' 00440030	Fine
            ' 00440031	PwdNoScad
            ' 00440032	ProssEleCambio
            ' 00440033	Password senza scadenza
            ' 00440034	FONDO CASSA
            ' 00440035	500 Cent
            ' 00440036	200 Cent
            ' 00440037	100 Cent
            ' 00440038	50 Cent
            ' 00440039	20 Cent
            ' 00440040	10 Cent
            ' 00440041	5 Cent
            ' 00440042	2 Cent
            ' 00440043	1 Cent
            ' 00440044	0.05 Cent
            ' 00440045	0.02 Cent
            ' 00440046	0.01 Cent
            ' 00440047	0.005 Cent
            ' 00440048	0.002 Cent
            ' 00440049	0.001 Cent
            ' 00440050	Totale Banconote
            ' 00440051	Totale Monete
            ' 00440052	Totale Fondo Cassa
            ' 00440053	ABILITAZIONI COMPENSO
            ' 00440054	Articolo
            ' 00440055	Ricerca
            ' 00440056	Categoria
            ' 00440057	% Compenso
            ' 00440058	Cmp Fisso
            ' 00440059	Aggiungi
            ' 00440060	Inserisci
            ' 00440061	Elimina
            ' 00440062	Ricerca
            ' 00440063	Annulla
            ' 00440064	Impronte Biometriche
            With Me
                ' The title is prefixed with three spaces before the translated text.
                Me.Text = "   " & ElriTor.Libreria_Impostazioni._DG("00440001")
                ._pgGeneral.Text = ElriTor.Libreria_Impostazioni._DG("00440002")
                ._pgMonetaria.Text = ElriTor.Libreria_Impostazioni._DG("00440003")
                ._gbGeneral.Text = ElriTor.Libreria_Impostazioni._DG("00440004")
                ._lblCodice.Text = ElriTor.Libreria_Impostazioni._DG("00440005")
                ._lblDenominazione.Text = ElriTor.Libreria_Impostazioni._DG("00440006")
                ._lblCognome.Text = ElriTor.Libreria_Impostazioni._DG("00440007")
                ._lblNome.Text = ElriTor.Libreria_Impostazioni._DG("00440008")
                ._gbRecapiti.Text = ElriTor.Libreria_Impostazioni._DG("00440009")
                ._lblVia.Text = ElriTor.Libreria_Impostazioni._DG("00440010")
                ._lblComune.Text = ElriTor.Libreria_Impostazioni._DG("00440011")
                ._lblTelefono.Text = ElriTor.Libreria_Impostazioni._DG("00440012")
                ._lblFax.Text = ElriTor.Libreria_Impostazioni._DG("00440013")
                ._lblCellulare.Text = ElriTor.Libreria_Impostazioni._DG("00440014")
                ._lblMail.Text = ElriTor.Libreria_Impostazioni._DG("00440015")
                ._lblWeb.Text = ElriTor.Libreria_Impostazioni._DG("00440016")
                ._gbDatiFisc.Text = ElriTor.Libreria_Impostazioni._DG("00440017")
                ._lblIva.Text = ElriTor.Libreria_Impostazioni._DG("00440018")
                ._lblCodFiscale.Text = ElriTor.Libreria_Impostazioni._DG("00440019")
                ._gbTipoUtente.Text = ElriTor.Libreria_Impostazioni._DG("00440020")
                ._lblTipologiaOperatore.Text = ElriTor.Libreria_Impostazioni._DG("00440021")
                ._gbAutenticazione.Text = ElriTor.Libreria_Impostazioni._DG("00440022")
                ._lblUtente.Text = ElriTor.Libreria_Impostazioni._DG("00440023")
                ._lblPwd.Text = ElriTor.Libreria_Impostazioni._DG("00440024")
                ._lblConfermaPwd.Text = ElriTor.Libreria_Impostazioni._DG("00440025")
                ._lblBarcode.Text = ElriTor.Libreria_Impostazioni._DG("00440026")
                ._bnGeneraBc.Text = ElriTor.Libreria_Impostazioni._DG("00440027")
                ._gbScadenzaPwd.Text = ElriTor.Libreria_Impostazioni._DG("00440028")
                ._lblInizioPwd.Text = ElriTor.Libreria_Impostazioni._DG("00440029")
                ._lblFinePwd.Text = ElriTor.Libreria_Impostazioni._DG("00440030")
                ' The password-expiry checkbox uses key 00440033, so the assignments jump from
                ' 00440030 to 00440033.
                ._chkPwdNoScad.Text = ElriTor.Libreria_Impostazioni._DG("00440033")
                ._gbFondoCassa.Text = ElriTor.Libreria_Impostazioni._DG("00440034")
                ._lbl500E.Text = ElriTor.Libreria_Impostazioni._DG("00440035")
                ._lbl200E.Text = ElriTor.Libreria_Impostazioni._DG("00440036")
                ._lbl100E.Text = ElriTor.Libreria_Impostazioni._DG("00440037")
                ._lbl50E.Text = ElriTor.Libreria_Impostazioni._DG("00440038")
                ._lbl20E.Text = ElriTor.Libreria_Impostazioni._DG("00440039")
                ._lbl10E.Text = ElriTor.Libreria_Impostazioni._DG("00440040")
                ._lbl5E.Text = ElriTor.Libreria_Impostazioni._DG("00440041")
                ._lbl2E.Text = ElriTor.Libreria_Impostazioni._DG("00440042")
                ._lbl1E.Text = ElriTor.Libreria_Impostazioni._DG("00440043")
                ._lbl05E.Text = ElriTor.Libreria_Impostazioni._DG("00440044")
                ._lbl02E.Text = ElriTor.Libreria_Impostazioni._DG("00440045")
                ._lbl01E.Text = ElriTor.Libreria_Impostazioni._DG("00440046")
                ._lbl005E.Text = ElriTor.Libreria_Impostazioni._DG("00440047")
                ._lbl002E.Text = ElriTor.Libreria_Impostazioni._DG("00440048")
                ._lbl001E.Text = ElriTor.Libreria_Impostazioni._DG("00440049")
                ._lblTotBanconote.Text = ElriTor.Libreria_Impostazioni._DG("00440050")
                ._lblTotMonete.Text = ElriTor.Libreria_Impostazioni._DG("00440051")
                ._lblTotFondo.Text = ElriTor.Libreria_Impostazioni._DG("00440052")
                ._gbCompensi.Text = ElriTor.Libreria_Impostazioni._DG("00440053")
                ._lblArticolo.Text = ElriTor.Libreria_Impostazioni._DG("00440054")
                ._bnArticolo.Text = ElriTor.Libreria_Impostazioni._DG("00440055")
                ._lblCategoria.Text = ElriTor.Libreria_Impostazioni._DG("00440056")
                ._lblCompensoPercentuale.Text = ElriTor.Libreria_Impostazioni._DG("00440057")
                ._lblCompensoFisso.Text = ElriTor.Libreria_Impostazioni._DG("00440058")
                ._bnAggiungi.Text = ElriTor.Libreria_Impostazioni._DG("00440059")
                ._bnInserisce.Text = ElriTor.Libreria_Impostazioni._DG("00440060")
                ._bnElimina.Text = ElriTor.Libreria_Impostazioni._DG("00440061")
                ._bnRicerca.Text = ElriTor.Libreria_Impostazioni._DG("00440062")
                ._bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG("00440063")
                ._lblImpronteBiometriche.Text = ElriTor.Libreria_Impostazioni._DG("00440064")
            End With
        Catch ex As Exception
            ' One failing lookup stops the remaining assignments, leaving the later controls with
            ' their designer captions.
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot), True)
        End Try
    End Sub

#Region ".CLOSING (form di CHIUSURA)."

#Region "eventi"

#End Region

#Region "gestione"
    ''' <summary>
    ''' Cancels closing only when all three conditions hold: the insert button shows the text for
    ''' key 00440521, some input holds text, and the user declines the question. In every other case
    ''' the form closes without a prompt.
    ''' </summary>
    Private Sub Operatori_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' And, not AndAlso, is used here, so CheckSomeTextIsNotEmpty is evaluated even when
            ' the button text does not match.
            If _bnInserisce.Text = ElriTor.Libreria_Impostazioni._DG("00440521") And CheckSomeTextIsNotEmpty() = True Then
                If ElriTor.VisualizzazioneMessaggi.MSG_QUESTION(ElriTor.Libreria_Impostazioni.WARNINGCANCELOPERATIONONCLOSING, True) = False Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot), True)
        End Try
    End Sub
    ''' <summary>
    ''' Runs once the form has closed: releases the rescaler, then asks the library to clean memory.
    ''' </summary>
    Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Try

            ' The rescaler is disposed before its reference is set to Nothing; if construction
            ' failed before it was created, this call throws and the error is shown through
            ' MSG_ERR.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            '.CLEAR MEMORY.
            If ElriTor.GestioneMemoria.Clean_GC() = False Then Throw New Exception(ElriTor.Libreria_Impostazioni.ERROR_CLEAR_HM)
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot), True)
        End Try

    End Sub
#End Region

#End Region

#Region ".USER INTERFACE."
    ''' <summary>
    ''' Cliccando su ANNULLA, se è inserita almeno una delle textbox richiede una conferma dell'annullamento.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' -chiama direttamente CheckSomeTextIsNotEmpty()
    ''' </remarks>
    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            If CheckSomeTextIsNotEmpty() = True Then
                If ElriTor.VisualizzazioneMessaggi.MSG_QUESTION(ElriTor.Libreria_Impostazioni.WARNINGCANCELOPERATION, True) = True Then
                    ' Clear with True empties all inputs through ClearInput(Me), then puts focus
                    ' on the operator code box. Ripulisci and the compensation list clear complete
                    ' the reset.
                    Clear(_txtCodOperatore, True)
                    Ripulisci(Me)
                    _lstCompensi.Items.Clear()
                    ' Both button captions go back to their default translated texts, keys
                    ' 00440519 and 00440520.
                    _bnInserisce.Text = ElriTor.Libreria_Impostazioni._DG("00440519") 'INSERISCI
                    _bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG("00440520") 'ANNULLA
                Else
                    ' The user declined, so the input is left exactly as it was.
                    Exit Sub
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot), True)
        End Try
    End Sub
#End Region

#Region ".GESTIONE INPUT."

    ''' <summary>
    ''' Optionally wipes every input on the form, then focuses startObject. Callers pass False when
    ''' they only want to move focus to a field that failed validation.
    ''' </summary>
    Private Sub Clear(startObject As Object, Optional clean As Boolean = True)
        If clean Then
            ElriTor.OLD_FUNCTION.ClearInput(Me)
        End If
        ' startObject is typed Object, so Focus is resolved by late binding at run time.
        startObject.Focus()
    End Sub
#End Region

#Region ".CheckSomeTextIsNotEmpty."
    ''' <summary>
    ''' Verifica se gli oggetti di tipo textbox nella tab General o negli Groupbox (come nella form di anagrafica articoli)
    ''' sono vuoti.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try


            ' Only direct children of _tabOperatori are visited. A GroupBox child has its own
            ' children scanned; any other child causes a scan of the form's top-level controls
            ' instead. For example, a tab control holding two non-GroupBox pages triggers two
            ' identical scans of Me.Controls.
            For Each ctrl As Control In _tabOperatori.Controls
                ' Types are matched by exact full type name, so classes derived from GroupBox,
                ' TextBox or ComboBox do not match.
                If ctrl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each gbctrl As Control In ctrl.Controls
                        If gbctrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or
                            gbctrl.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not gbctrl.Text = "" Then
                                Return True
                            End If
                        End If
                    Next
                Else
                    For Each ctrl2 As Control In Me.Controls
                        If ctrl2.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or
                            ctrl2.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not ctrl2.Text = "" Then
                                Return True
                            End If
                        End If
                    Next
                End If
            Next
            ' Reached only when every scanned TextBox and ComboBox has an empty Text.
            Return False


        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot), True)
        End Try
    End Function
#End Region

#Region ".GESTIONE DATABASE."

    '---------------------------------------------------------------
    '.ONGETPROGID.
    Private Function GetProgIdForCode(ByVal pConn As SqlConnection, ByVal trans As SqlClient.SqlTransaction) As String

        Dim SQLcmd As SqlCommand = pConn.CreateCommand
        Dim pprogId As SqlClient.SqlParameter = New SqlClient.SqlParameter

        Try
            With SQLcmd
                .Transaction = trans
                .CommandText = "SP_SELECT_PROGID_OPERATORI"
                .CommandType = CommandType.StoredProcedure
                ' @progid is an Int output parameter; its value becomes available only after
                ' ExecuteNonQuery returns.
                pprogId = ElriTor.OLD_FUNCTION.AddParameter(SQLcmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot), True)
            ' After the message, the exception is rethrown so the caller's transaction handling
            ' also sees the failure.
            Throw
        End Try

        ' The id is kept in _iCount and returned as text, for example 42 gives _iCount = 42 and
        ' "42". A NULL output makes CInt fail here, outside the Try.
        _iCount = CInt(pprogId.Value)
        Return pprogId.Value.ToString

    End Function
#End Region

#Region ".Specifics."
    ''' <summary>
    ''' verifica che la textbox con il codice delll'utente sia vuota 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckIsEmptyForDelete() As Boolean
        Try
            If _txtUtente.Text.Equals("") Then

                ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00440501") + vbCrLf + ElriTor.Libreria_Impostazioni._DG("00440502"), True)
                Clear(_txtDenominazione, False)
                Return True
            End If
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot), True)
        End Try
    End Function
    ''' <summary>
    ''' Verifica se è tutto compilato nella scheda generale
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckIsEmpty() As Boolean
        Try
            If _txtDenominazione.Text = "" Then
                ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00440504"), True)
                Clear(_txtDenominazione, False)
                Return True
            End If
            If _txtUtente.Text = "" Then
                ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00440506"), True)
                Clear(_txtUtente, False)
                Return True
            End If
            If _cmbComune.Text = "" Then
                ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00440508"), True)
                Clear(_cmbComune, False)
                Return True
            End If
            If _cmbTipologiaOperatore.Text = "" Then
                ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00440510"), True)
                Clear(_cmbTipologiaOperatore, False)
                Return True
            End If
            Return False
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot), True)
        End Try
    End Function
    ''' <summary>
    ''' Compares the password and its confirmation with String.Equals, which is exact and
    ''' case-sensitive; two empty boxes count as a match. On a mismatch both boxes are emptied, an
    ''' error is shown, focus returns to _txtPwd and the result is False.
    ''' </summary>
    Private Function CheckPassword() As Boolean
        Dim Esito As Boolean = False
        Try
            If _txtPwd.Text.Equals(_txtConfermaPwd.Text) Then
                Esito = True
            Else
                _txtPwd.ResetText()
                _txtConfermaPwd.ResetText()
                ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.PASSWORD_UTENTE_NON_CORRETTA, True)
                Clear(_txtPwd, False)
            End If
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot), True)
        End Try
        Return Esito
    End Function
#End Region

End Class
