' Lets the user pick a fidelity card type, a from-customer and to-customer range and a copy count,
' then opens a report viewer with those values. The two search buttons set _dalClientePress before
' opening a modal customer search, and the write-only Cliente property puts a customer's name into
' the box that flag selects. The plus and minus buttons and the count box's LostFocus handler keep
' _etichetteDaStampare at one or more and show it in the box. Layout scaling is handled by a
' helper that the constructor creates and the FormClosed handler disposes.
Imports System.IO
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneMemoria
Public Class A084_StampaCards
    Inherits System.Windows.Forms.Form

#Region " Variabili Private "
    ''' <summary>
    ''' Created in the constructor and disposed in Me_FormClosed, which also clears the field, so
    ''' the form must be closed only once after construction.
    ''' </summary>
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A084_StampaCards"
    Private Const MSGPREFX As String = "0062"

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    Private _ds As DataSet
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection
    ''' <summary>
    ''' Number of labels to print; every handler that changes it keeps it at 1 or more and rewrites
    ''' _txtNumFidelity to match.
    ''' </summary>
    Private _etichetteDaStampare As Integer = 1
    ''' <summary>
    ''' True routes a value assigned to Cliente into the from-customer box, False into the
    ''' to-customer box; each search button sets it just before opening the search dialog.
    ''' </summary>
    Private _dalClientePress As Boolean = True

#End Region

#Region " Variabili Public "
    ''' <summary>
    ''' Only the customer's denominazione is kept, so the report later receives customer names
    ''' rather than codes; a Nothing value throws inside the Try and is reported, not raised.
    ''' </summary>
    Public WriteOnly Property Cliente() As ElriTor.Values.Cliente
        Set(ByVal value As ElriTor.Values.Cliente)
            Try
                If _dalClientePress Then
                    ElriTor.OLD_FUNCTION.WriteTextValue(_txtDalCliente, value.denominazione)
                Else
                    ElriTor.OLD_FUNCTION.WriteTextValue(_txtAlCliente, value.denominazione)
                End If

            Catch ex As Exception
                ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property

#End Region

#Region " Inizializzzazione Delle Variabili "

    ''' <summary>
    ''' Sets the fixed 491x186 size and font before building the rescale helper, because the helper
    ''' receives that same size as its design size against a 1024x768 reference.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()

        Try
            InitializeComponent()
            _chiamante = chiamante
            '
            ' contenitoreMDI e offsetMDIX/Y sono utilizzati per la gestione 
            ' ottimale dell'aspetto della form se aperta in modalità diretta,
            ' ovvero senza contenitore MDI
            '
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' non manualizzabile via codice
            With Me
                ' setto il form
                .Width = 491
                .Height = 186

                Dim newFontSize As Decimal = 8.25
                .Font = New Font(.Font.FontFamily, CType(newFontSize, Single), .Font.Style)

                .Location = New System.Drawing.Point(0, 0)

                ' gestione del contenitore MDI, se presente
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' il form è aperto in modalità diretta: riposiziono
                    ._offsetMDIX = 0
                    ' Without an MDI container the offsets are zeroed, so the rescale helper uses
                    ' only the global title and border values; with a container and offsetMDIY 20,
                    ' the title height passed is the global value plus 20.
                    ._offsetMDIY = 0
                End If

            End With

            ' CI VUOLE!!
            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me _
            , 1024, 768 _
            , _VG_SCALING_titoloHeightFTW + _offsetMDIY _
            , _VG_SCALING_bordoWidthFTW + _offsetMDIX _
            , _VG_SCALING_bordoHeightFTW _
            , _VG_SCALING_offsetFonts _
            , _VG_SCALING_antisbordo _
            , 491, 186)
            ' Texts are loaded after the rescale helper is created, so labels and captions are set
            ' on the already scaled form.
            CaricaImmagini()
            CaricaTesti()

            _ds = New DataSet

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub CaricaImmagini()
        Try
            With Me
            End With

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me

                ' The caption is padded with three leading spaces before the looked-up text.
                .Text = "   " & _DG("00620001")

                ._bnPiu.Text = _DG("00620002")
                ._bnMeno.Text = _DG("00620003")
                ' The count box starts with a looked-up text, not the counter; it shows the number
                ' only after the first plus, minus or LostFocus.
                ._txtNumFidelity.Text = _DG("00620004")
                ._lblNumFidelity.Text = _DG("00620005")
                ._bnAnnulla.Text = _DG("00620006")
                ._bnEsegui.Text = _DG("00620007")
                ._cmbTipoFidelity.Text = _DG("00620008")
                ._lblTipoFidelity.Text = _DG("00620009")
                ._lblAlCliente.Text = _DG("00620010")
                ._bnRicercaAlCliente.Text = _DG("00620011")
                ._lblDalCliente.Text = _DG("00620012")
                ._bnRicercaDalCliente.Text = _DG("00620013")

            End With

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region


    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' Cancello dalla memoria eventuali variabili rimaste appese
            If Not Clean_GC() Then
                ' A failed memory cleanup becomes an exception so it is reported through the same
                ' error message path as other failures.
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            'se lo ho aperto in manuale lo chiudo tramite il bottone annulla
            Me.Close()


        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    Private Sub _bnMeno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnMeno.Click
        ' Counter floor is 1: at 1 the click does nothing, so the box keeps its current text.
        If _etichetteDaStampare > 1 Then
            _etichetteDaStampare = _etichetteDaStampare - 1
            _txtNumFidelity.Text = _etichetteDaStampare.ToString
        End If
    End Sub

    Private Sub _bnPiu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnPiu.Click
        ' No upper limit is applied here, unlike the lower limit in _bnMeno_Click.
        _etichetteDaStampare = _etichetteDaStampare + 1
        _txtNumFidelity.Text = _etichetteDaStampare.ToString
    End Sub

    Private Sub _txtNumFidelity_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtNumFidelity.LostFocus
        Dim temp As Integer
        Try
            ' Non-numeric, empty or out-of-range text throws and is swallowed, and values of zero
            ' or less are ignored; in both cases the previous count stays, so typing "abc" or "0"
            ' with a count of 3 leaves 3.
            temp = Integer.Parse(_txtNumFidelity.Text)
            If temp > 0 Then
                _etichetteDaStampare = temp
            End If
        Catch ex As Exception
        Finally
            ' Runs on every path, so the box always ends up showing the accepted count, discarding
            ' any rejected input.
            _txtNumFidelity.Text = _etichetteDaStampare.ToString
        End Try
    End Sub

    Private Sub _bnRicercaDalCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicercaDalCliente.Click
        Try
            ' The flag must be set before the dialog opens, because the Cliente setter reads it to
            ' choose the target box.
            _dalClientePress = True
            Dim frm As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, _
                                                           "CLIENTI", _
                                                           ElriTor.Values.ValueCallerToReturned.Clienti, _
                                                           ElriTor.Values.ModalityQuery.StampaCards, _
                                                           "", _
                                                           ElriTor.Values.Applicativo.RETAIL)
            ' lancio come dialog per accentrare tutto il lavoro
            ' nella form in secondo piano
            frm.ShowDialog(Me)

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnRicercaAlCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicercaAlCliente.Click
        Try
            ' False makes the Cliente setter fill the to-customer box instead of the from-customer
            ' one.
            _dalClientePress = False
            Dim frm As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, _
                                                           "CLIENTI", _
                                                           ElriTor.Values.ValueCallerToReturned.Clienti, _
                                                           ElriTor.Values.ModalityQuery.StampaCards, _
                                                           "", _
                                                           ElriTor.Values.Applicativo.RETAIL)
            ' lancio come dialog per accentrare tutto il lavoro
            ' nella form in secondo piano
            frm.ShowDialog(Me)

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnEsegui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsegui.Click
        Try
            Dim frmReport As New ReportViewer(ElriTor.Values.Report.STAMPAFIDELITYCARDS, ElriTor.Values.Applicativo.RETAIL)
            Dim dirCurrente As String

            ' Accepts only indexes 0 to 5; no selection gives -1 and fails the check, as does any
            ' seventh entry, so the user gets an info message and no report opens.
            If _cmbTipoFidelity.SelectedIndex <> 0 And _
                _cmbTipoFidelity.SelectedIndex <> 1 And _
                _cmbTipoFidelity.SelectedIndex <> 2 And _
                _cmbTipoFidelity.SelectedIndex <> 3 And _
                _cmbTipoFidelity.SelectedIndex <> 4 And _
                _cmbTipoFidelity.SelectedIndex <> 5 Then

                ' TIPO FIDELITY NON SELEZIONATO
                ElriTor.VisualizzazioneMessaggi.MSG_INFO(_DG("00620502"), True)
                Exit Sub

            End If

            ' Both ends of the customer range are required; Or evaluates both comparisons, which
            ' is harmless here since neither has side effects.
            If _txtDalCliente.Text = "" Or _txtAlCliente.Text = "" Then


                'CLIENTE NON SELEZIONATO
                ElriTor.VisualizzazioneMessaggi.MSG_INFO(_DG("00620504"), True)
                Exit Sub
            End If

            ' The viewer receives the customer names as typed in the boxes, the current label
            ' count and the combo index as the type code.
            frmReport.stampaFidelityDalCliente = _txtDalCliente.Text
            frmReport.stampaFidelityAlCliente = _txtAlCliente.Text
            frmReport.stampaFidelityNumero = _etichetteDaStampare
            frmReport.stampaFidelityTipologia = _cmbTipoFidelity.SelectedIndex

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' The working directory is captured before the viewer is shown and restored right
            ' after, so any change to it while the viewer becomes visible does not persist for the
            ' rest of the program.
            dirCurrente = Directory.GetCurrentDirectory
            frmReport.Visible = True
            Directory.SetCurrentDirectory(dirCurrente)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

End Class
