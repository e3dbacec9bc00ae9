' Runs the screen for orders to suppliers: four radio buttons switch between the Compilazione,
' Ricezione, Evasi and DaSaldare order controls, and one shared row of buttons acts on whichever
' control is shown. Each button handler first checks which radio button is checked and then
' forwards to the matching control. The captions of _bnInserisci, _bnCancella, _bnAnnulla and
' _bnSpostaOrdine also serve as state: later clicks compare them to choose between insert, modify,
' send, receive or settle. Report events raised by the controls become ReportViewer or
' NuovaReportViewer windows, with parameters taken from the control's data and from AppParameters.
' A few handlers call stored procedures directly on a new SqlConnection, and they share the fields
' _codiceOrdine, _tipo_ordine, _ds and _prezziAggiornati with the methods that read them.
Imports System.Data.SqlClient
Imports ElriTor
Imports LIBOrdini
Imports LIBOrdini.Funzioni
Imports System.IO

''' <summary>
''' No field stores the active mode. Every handler reads the Checked state of the four radio buttons
''' in the order Compilazione, Ricezione, Evasi, DaSaldare and acts on the first one that is
''' checked. Keep that order consistent when adding a mode, or a handler may route to a different
''' control than its siblings do.
''' </summary>
Public Class A110_Ordini

#Region "- Dichiarazioni -"

    'Rescaling
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    'Costante identificativa per proprietà form
    Private Const NOMEFORM As String = "A110_Ordini"
    Private Const MSGPREFX As String = "0046"

    'Proprietà form
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' Both offsets are added to the title-bar height and border width given to the rescaling
    ''' helper. The constructor forces them to 0 when the form has no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Holds the latest ReportViewer. Each print handler replaces it with a new instance and shows
    ''' it without blocking, so only the most recent viewer stays referenced from this field.
    ''' </summary>
    Private _frmViewer As ReportViewer

    ''' <summary>
    ''' Tells SP_READ_REPORTTABACCHI which mode asked for the report. The StampaReportTabacchi
    ''' handlers set 1 for Compilazione, 2 for DaSaldare, 3 for Ricezione and 4 for Evasi, and
    ''' StampaReportFatturaDifferitaDettagliata puts it back to 0 once the data has been read.
    ''' </summary>
    Private _tipo_ordine As Integer = 0
    Private _codiceOrdine As String = ""
    ''' <summary>
    ''' aggiornaPrezziOrdine resets this to False at entry and sets it to True only after
    ''' ExecuteNonQuery returns. _bnRivalorizzaPrezzi_Click reads it to decide whether to show the
    ''' success message.
    ''' </summary>
    Private _prezziAggiornati As Boolean = False


    ''' <summary>
    ''' Name of the DataTable in _ds that holds the rows of the order being exported. It also
    ''' becomes the worksheet name of the saved file.
    ''' </summary>
    Private Const RIGHEORDINEXLSX As String = "RIGHE_ORDINE_XLSX"
    ''' <summary>
    ''' _da and _ds keep the last export query and its result between calls. RecuperaDatiFileXlsx
    ''' refills the same named table instead of building a new DataSet each time.
    ''' </summary>
    Private _da As SqlDataAdapter
    Private _ds As New DataSet
    Private _dt As DataTable

    ''' <summary>
    ''' Raised with no arguments by _bnAnagraficaArticoli_Click. The form does nothing else on that
    ''' click, so the handler of this event decides what opens.
    ''' </summary>
    Public Event ORDINI_APRI_ANAGRAFICA_ARTICOLI()
#End Region

#Region "- Costruttore -"
    Public Sub New(ByVal chiamante As Form, _
                   ByVal contenitoreMDI As Form, _
                   ByVal offsetMDIX As Decimal, _
                   ByVal offsetMDIY As Decimal)
        ' Order matters here. InitializeComponent must run first because every later step touches
        ' designer controls. The offsets must be settled before the rescaling helper is built,
        ' since they go into its arguments. Any exception is traced and shown instead of thrown,
        ' so the caller still gets a form even if setup stopped halfway.
        Try

            ' Inizializzazioni...
            Call InitializeComponent()

            'Dichiarazione oggetti associati al form
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            'impostazione grandezza form
            With Me
                ' Fixed design size. The same 780 and 655 are passed again as the last two
                ' arguments of GestioneRidimensionamentoForm, so both places must change together.
                .Width = 780
                .Height = 655
                ' Keeps the inherited font family and style and forces only the size, to 8.25
                ' points.
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(0, 0)
                ' Without an MDI container the form stands alone, and the offsets meant for an MDI
                ' client area are dropped. For example, an offsetMDIY of 20 with no container adds
                ' 0, not 20, to the title height passed to the rescaling helper.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' Personalizzazioni iniziali...
            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, _
                                                                     1024, _
                                                                     768, _
                                                                     _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                                     _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                                     _VG_SCALING_bordoHeightFTW, _
                                                                     _VG_SCALING_offsetFonts, _
                                                                     _VG_SCALING_antisbordo, _
                                                                     780, _
                                                                     655)

            'Carica immagini form
            Call CaricaImmagini()

            'Carica testi form
            Call CaricaTesti()

            ' With GUARDIAN._Mod_SHOP on, the _bnLogista button is hidden. Its click handler
            ' separately returns early unless GUARDIAN._Mod_TABACCHI is on.
            If ElriTor.GUARDIAN._Mod_SHOP Then
                Me._bnLogista.Visible = False
            End If

            'Setto il focus
            Me._bnRicerca.Focus()
            ' Only the Compilazione control stays visible at start. The radio handlers later use
            ' these Visible flags to tell whether their control is already the active one.
            Me._ordiniRicezioneControl.Visible = False
            Me._ordiniEvasiControl.Visible = False
            Me._ordiniDaSaldareControl.Visible = False

            ' The grid is filled only when AppParameters.Inizializzato is True. A form built
            ' earlier shows an empty Compilazione list until the user switches to another mode and
            ' back, because the Compilazione radio handler skips its work while its control is
            ' visible.
            If AppParameters.Inizializzato Then
                'Popolo la griglia degli ordini
                Me._ordiniCompilazioneControl.CallPopolaGridIntestazioneOrdini()
            End If

        Catch ex As Exception

            ' Construction errors go through TraceErr and are shown by MSG_ERR. Nothing is
            ' rethrown to the caller.
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

#End Region

#Region "- Metodi -"

    ''' <summary>
    ''' Nome:       CaricaImmagini
    ''' Funzione:   carica immagini nel form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Nome:       CaricaTesti
    ''' Funzione:   carica i testi nel form (controlli form)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()
        Try
            ' Button captions are more than labels. Several handlers compare _bnInserisci.Text and
            ' _bnSpostaOrdine.Text with _DG results to pick an action, so the text set here
            ' decides which branch the first click takes, if any.
            With Me
                .Text = "   " & _DG("00460001")

                'Setto i testi per i button
                ._bnAnagraficaArticoli.Text = _DG("00460002")
                ._bnRivalorizzaPrezzi.Text = _DG("00460003")
                ._bnAddOrdInt.Text = _DG("00460004")
                ._bnLogista.Text = _DG("00460005")
                ._rbDaSaldare.Text = _DG("00460006")
                ._rbEvasi.Text = _DG("00460007")
                ._rbRicezione.Text = _DG("00460008")
                ._rbCompilazione.Text = _DG("00460009")

                ._bnGenera.Text = _DG("00460010")
                ._bnSpostaOrdine.Text = _DG("00460011")
                ._bnAnnulla.Text = _DG("00460012")
                ._bnRicerca.Text = _DG("00460013")
                ._bnInserisci.Text = _DG("00460014")
                ._bnCancella.Text = _DG("00460015")
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Fires on the Closing event. It asks for confirmation only when two things hold: the
        ' checked mode's control has text in its inputs, and _bnInserisci shows that mode's
        ' specific caption. Answering no sets e.Cancel and keeps the form open.
        Try

            ' Each branch compares against its own _DG key, so the prompt appears only if the
            ' caption was last set to exactly that text. Changing a caption key elsewhere can
            ' silently turn the prompt off.
            If Me._rbCompilazione.Checked Then
                'Se l'utente è in processo di inserimento, chiedo conferma
                If (Me._bnInserisci.Text = _DG("00460546")) And (CheckSomeTextIsNotEmpty(TAB_NAME_COMPILAZIONE, _ordiniCompilazioneControl.TabControl)) Then
                    'Se l'utente conferma, la form viene chiusa
                    If Not (VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True)) Then
                        ' Cancelling stops the close. Me_FormClosed then does not run, so the
                        ' rescaling helper stays alive for the still-open form.
                        e.Cancel = True
                    End If
                End If
            ElseIf Me._rbRicezione.Checked Then
                'Se l'utente è in processo di inserimento, chiedo conferma
                If (Me._bnInserisci.Text = _DG("00460547")) And (CheckSomeTextIsNotEmpty(TAB_NAME_RICEZIONE, _ordiniRicezioneControl.TabControl)) Then
                    'Se l'utente conferma, la form viene chiusa
                    If Not (VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True)) Then
                        e.Cancel = True
                    End If
                End If
            ElseIf Me._rbEvasi.Checked Then
                'Se l'utente è in processo di inserimento, chiedo conferma
                If (Me._bnInserisci.Text = _DG("00460548")) And (CheckSomeTextIsNotEmpty(TAB_NAME_EVASI, _ordiniEvasiControl.TabControl)) Then
                    'Se l'utente conferma, la form viene chiusa
                    If Not (VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True)) Then
                        e.Cancel = True
                    End If
                End If
            ElseIf Me._rbDaSaldare.Checked Then
                'Se l'utente è in processo di inserimento, chiedo conferma
                If (Me._bnInserisci.Text = _DG("00460549")) And (CheckSomeTextIsNotEmpty(TAB_NAME_DASALDARE, _ordiniDaSaldareControl.TabControl)) Then
                    'Se l'utente conferma, la form viene chiusa
                    If Not (VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True)) Then
                        e.Cancel = True
                    End If
                End If
            End If
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Runs only after the close has gone through. It disposes the rescaling helper and sets it
        ' to Nothing, then calls Clean_GC. A False result from Clean_GC is turned into an
        ' exception so it reaches the same trace-and-show path as other errors.
        Try
            'termino gestione ridimensionamento
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            'Tenta il recupero delle risorse di memoria
            If Not Clean_GC() Then Throw New Exception(ERROR_CLEAR_HM)
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Me.Close()
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#Region "Proprietà pubbliche"

    Public WriteOnly Property Articolo() As Values.Article
        Set(ByVal value As Values.Article)
            ' Routes the value to the control of the checked mode. Only Compilazione, Ricezione
            ' and DaSaldare are handled; with Evasi checked, the value is not stored anywhere.
            Try
                If Me._rbCompilazione.Checked Then
                    Me._ordiniCompilazioneControl.Articolo = value
                ElseIf Me._rbRicezione.Checked Then
                    Me._ordiniRicezioneControl.Articolo = value
                ElseIf Me._rbDaSaldare.Checked Then
                    Me._ordiniDaSaldareControl.Articolo = value
                End If
            Catch ex As Exception
                Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property

    Public WriteOnly Property Confezione() As Values.Confezione
        Set(ByVal value As Values.Confezione)
            ' Same routing as Articolo, covering the same three modes and leaving Evasi out.
            Try
                If Me._rbCompilazione.Checked Then
                    Me._ordiniCompilazioneControl.Confezione = value
                ElseIf Me._rbRicezione.Checked Then
                    Me._ordiniRicezioneControl.Confezione = value
                ElseIf Me._rbDaSaldare.Checked Then
                    Me._ordiniDaSaldareControl.Confezione = value
                End If
            Catch ex As Exception
                Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property

    Public WriteOnly Property Fornitore() As String
        Set(ByVal value As String)
            ' Unlike Articolo and Confezione, this setter also reaches the Evasi control, so a
            ' supplier can be handed to any of the four modes.
            Try
                If Me._rbCompilazione.Checked Then
                    Me._ordiniCompilazioneControl.Fornitore = value
                ElseIf Me._rbRicezione.Checked Then
                    Me._ordiniRicezioneControl.Fornitore = value
                ElseIf Me._rbEvasi.Checked Then
                    Me._ordiniEvasiControl.Fornitore = value
                ElseIf Me._rbDaSaldare.Checked Then
                    Me._ordiniDaSaldareControl.Fornitore = value
                End If
            Catch ex As Exception
                Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property

#End Region

#Region "Metodi privati"
#Region "Gestione dei radioButton"
    Private Sub _rbCompilazione_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbCompilazione.CheckedChanged
        ' CheckedChanged fires both for the radio button gaining the check and for the one losing
        ' it. The Visible guard makes the handler skip when its control is already shown, so an
        ' event on a button whose control is still displayed leaves the layout and data alone.
        Try
            If Not (Me._ordiniCompilazioneControl.Visible) Then

                ' Member variables are reset before the control becomes visible, so data from an
                ' earlier visit to this mode is not carried over.
                Me._ordiniCompilazioneControl.InizializzaVariabiliMembro()
                Me._ordiniCompilazioneControl.Visible = True
                Me._ordiniRicezioneControl.Visible = False
                Me._ordiniEvasiControl.Visible = False
                Me._ordiniDaSaldareControl.Visible = False

                'Setto il controllo e visualizzo il primo tab
                Me._ordiniCompilazioneControl.TabControl.SelectedIndex = 0
                ' _bnSpostaOrdine gets this mode's caption, which _bnSpostaOrdine_Click compares
                ' to pick its branch. _bnCancella and _bnInserisci are enabled again because an
                ' earlier action in any mode may have disabled them.
                Me._bnSpostaOrdine.Enabled = True
                Me._bnSpostaOrdine.Text = _DG("00460501")
                Me._bnCancella.Enabled = True
                Me._bnInserisci.Enabled = True

                'Popolo la griglia degli ordini
                Me._ordiniCompilazioneControl.CallPopolaGridIntestazioneOrdini()

            End If
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _rbRicezione_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbRicezione.CheckedChanged
        Try
            ' Same sequence as the Compilazione handler: reset, show, hide the other three
            ' controls, go to tab 0, set the buttons, then fill the grid. Only the caption key for
            ' _bnSpostaOrdine differs.
            If Not Me._ordiniRicezioneControl.Visible Then
                Me._ordiniRicezioneControl.InizializzaVariabiliMembro()
                Me._ordiniRicezioneControl.Visible = True
                Me._ordiniCompilazioneControl.Visible = False
                Me._ordiniEvasiControl.Visible = False
                Me._ordiniDaSaldareControl.Visible = False

                'Setto il controllo e visualizzo il primo tab
                Me._ordiniRicezioneControl.TabControl.SelectedIndex = 0
                Me._bnSpostaOrdine.Enabled = True
                Me._bnSpostaOrdine.Text = _DG("00460502")

                Me._bnInserisci.Enabled = True
                Me._bnCancella.Enabled = True

                'Popolo la griglia degli ordini
                Me._ordiniRicezioneControl.CallPopolaGridIntestazioneOrdini()

            End If
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _rbEvasi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbEvasi.CheckedChanged
        Try
            ' For Evasi, _bnSpostaOrdine is disabled and its caption is a single space, so no
            ' branch of _bnSpostaOrdine_Click can match. _bnCancella is also disabled, and
            ' _bnInserisci keeps whatever Enabled state the previous mode left.
            If Not Me._ordiniEvasiControl.Visible Then
                Me._ordiniEvasiControl.InizializzaVariabiliMembro()
                Me._ordiniEvasiControl.Visible = True
                Me._ordiniRicezioneControl.Visible = False
                Me._ordiniCompilazioneControl.Visible = False
                Me._ordiniDaSaldareControl.Visible = False

                'Setto il controllo e visualizzo il primo tab
                Me._ordiniEvasiControl.TabControl.SelectedIndex = 0
                Me._bnSpostaOrdine.Text = " "
                Me._bnSpostaOrdine.Enabled = False
                Me._bnCancella.Enabled = False

                'Popolo la griglia degli ordini
                Me._ordiniEvasiControl.CallPopolaGridIntestazioneOrdini()

            End If
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _rbDaSaldare_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbDaSaldare.CheckedChanged
        Try
            ' DaSaldare sets the move caption from a literal instead of a _DG key, and enables all
            ' three action buttons again.
            If Not Me._ordiniDaSaldareControl.Visible Then
                Me._ordiniDaSaldareControl.InizializzaVariabiliMembro()
                Me._ordiniDaSaldareControl.Visible = True
                Me._ordiniRicezioneControl.Visible = False
                Me._ordiniEvasiControl.Visible = False
                Me._ordiniCompilazioneControl.Visible = False

                'Setto il controllo e visualizzo il primo tab
                Me._ordiniDaSaldareControl.TabControl.SelectedIndex = 0
                Me._bnSpostaOrdine.Text = "Salda"
                Me._bnSpostaOrdine.Enabled = True
                Me._bnInserisci.Enabled = True
                Me._bnCancella.Enabled = True

                'Popolo la griglia degli ordini
                Me._ordiniDaSaldareControl.CallPopolaGridIntestazioneOrdini()

            End If
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


#End Region

#Region "Gestione delle funzionalità sulla maschera di caricamento ordini"
    Private Sub _bnInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisci.Click
        ' In each mode the control's tab must pass CheckIsEmpty and then CheckIsNotNumeric, both
        ' returning False. The current _bnInserisci caption then selects insert or modify. After
        ' success, the new captions and a disabled _bnCancella record the new state. Evasi has no
        ' branch, so a click in that mode does nothing.
        Try
            If Me._rbCompilazione.Checked Then
                'Valido il control
                If Not (CheckIsEmpty(TAB_NAME_COMPILAZIONE, _ordiniCompilazioneControl.TabControl, _ordiniCompilazioneControl)) Then

                    If Not (CheckIsNotNumeric(TAB_NAME_COMPILAZIONE, _ordiniCompilazioneControl.TabControl, _ordiniCompilazioneControl)) Then

                        ' Compilazione acts from whichever tab is selected. Ricezione and
                        ' DaSaldare below also require the second tab.
                        If Me._bnInserisci.Text.Equals(_DG("00460504")) Then
                            If Me._ordiniCompilazioneControl.Inserisci Then
                                Me._bnInserisci.Text = _DG("00460505")
                                Me._bnCancella.Enabled = False
                                Me._bnAnnulla.Text = _DG("00460506")
                            End If
                        ElseIf Me._bnInserisci.Text.Equals(_DG("00460507")) Then
                            ' Reached only when the caption shows the modify state. If Modifica
                            ' returns False, the buttons stay as they were so the user can correct
                            ' the input and retry.
                            If Me._ordiniCompilazioneControl.Modifica() Then
                                Me._bnInserisci.Text = _DG("00460508")
                                Me._bnCancella.Enabled = False
                                Me._bnAnnulla.Text = _DG("00460509")
                            End If
                        End If
                    End If
                End If
            ElseIf Me._rbRicezione.Checked Then
                'Valido il control
                If Not (CheckIsEmpty(TAB_NAME_RICEZIONE, _ordiniRicezioneControl.TabControl, _ordiniRicezioneControl)) Then
                    If Not (CheckIsNotNumeric(TAB_NAME_RICEZIONE, _ordiniRicezioneControl.TabControl, _ordiniRicezioneControl)) Then
                        If Me._bnInserisci.Text.Equals(_DG("00460510")) Then
                            'Salvo la parte 1 dell'ordine
                            If Me._ordiniRicezioneControl.SelectedIndexOnTabControl = 1 Then
                                If Me._ordiniRicezioneControl.Inserisci Then
                                    ' On a False result from Inserisci, nothing changes, so the
                                    ' same caption lets the user try the insert again.
                                    Me._bnInserisci.Text = _DG("00460544")
                                    Me._bnCancella.Enabled = False
                                    Me._bnAnnulla.Text = _DG("00460566")
                                End If
                            End If
                        ElseIf Me._bnInserisci.Text.Equals(_DG("00460512")) Then
                            If Me._ordiniRicezioneControl.SelectedIndexOnTabControl = 1 Then
                                If Me._ordiniRicezioneControl.Modifica() Then
                                    Me._bnInserisci.Text = _DG("00460513")
                                    Me._bnCancella.Enabled = False
                                    Me._bnAnnulla.Text = _DG("00460514")
                                End If
                            End If
                        End If
                    End If
                End If
            ElseIf Me._rbDaSaldare.Checked Then
                'Validazione dei parametri di inserimento
                If Not (CheckIsEmpty(TAB_NAME_DASALDARE, _ordiniDaSaldareControl.TabControl, _ordiniDaSaldareControl)) Then
                    If Not (CheckIsNotNumeric(TAB_NAME_DASALDARE, _ordiniDaSaldareControl.TabControl, _ordiniDaSaldareControl)) Then
                        If Me._bnInserisci.Text.Equals(_DG("00460515")) Then
                            ' Same index-1 rule as Ricezione, applied to the DaSaldare control.
                            If Me._ordiniDaSaldareControl.SelectedIndexOnTabControl = 1 Then
                                If Me._ordiniDaSaldareControl.Inserisci() Then
                                    Me._bnInserisci.Text = _DG("00460516")
                                    Me._bnCancella.Enabled = False
                                    Me._bnAnnulla.Text = _DG("00460517")
                                End If
                            End If
                        ElseIf Me._bnInserisci.Text.Equals(_DG("00460518")) Then
                            If Me._ordiniDaSaldareControl.SelectedIndexOnTabControl = 1 Then
                                If Me._ordiniDaSaldareControl.Modifica() Then
                                    Me._bnInserisci.Text = _DG("00460519")
                                    Me._bnCancella.Enabled = False
                                    Me._bnAnnulla.Text = _DG("00460520")
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub _bnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnCancella.Click
        Try
            ' Deletion is delegated to the active control's Cancella. Only a True result disables
            ' _bnCancella and switches the captions, so a refused or failed delete leaves the
            ' buttons as they were. Evasi has no branch; its radio handler already disables this
            ' button.
            Dim canDeleteAll As Boolean = False

            If Me._rbCompilazione.Checked Then
                If Me._ordiniCompilazioneControl.Cancella() Then
                    Me._bnCancella.Enabled = False
                    Me._bnInserisci.Text = _DG("00460521")
                    Me._bnAnnulla.Text = _DG("00460522")
                End If
            ElseIf Me._rbRicezione.Checked Then
                If Me._ordiniRicezioneControl.Cancella() Then
                    Me._bnCancella.Enabled = False
                    Me._bnInserisci.Text = _DG("00460523")
                    ' Ricezione and DaSaldare also enable _bnInserisci again after a delete.
                    ' Compilazione leaves its Enabled state unchanged.
                    Me._bnInserisci.Enabled = True
                    Me._bnAnnulla.Text = _DG("00460524")
                End If
            ElseIf Me._rbDaSaldare.Checked Then
                If Me._ordiniDaSaldareControl.Cancella() Then
                    Me._bnCancella.Enabled = False
                    Me._bnInserisci.Text = _DG("00460525")
                    Me._bnInserisci.Enabled = True
                    Me._bnAnnulla.Text = _DG("00460526")
                End If
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnSpostaOrdine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnSpostaOrdine.Click
        Try
            ' The caption decides the action. One _DG caption sends the Compilazione order,
            ' another receives through the Ricezione control, and a third settles through the
            ' DaSaldare control. Any other caption, such as the single space set for Evasi, makes
            ' the click do nothing.
            If Me._bnSpostaOrdine.Text.Equals(_DG("00460527")) Then
                ' Declining the confirmation leaves the order and all buttons unchanged.
                If Not VisualizzazioneMessaggi.MSG_QUESTION(_DG("00460528"), True) Then
                    Exit Sub
                End If
                ' Spedisci must return True before the order is sent through InviaOrdine, using
                ' the code the control exposes as CodiceOrdineForSend.
                If Me._ordiniCompilazioneControl.Spedisci() Then
                    Cursor.Current = Cursors.WaitCursor
                    Dim invioOrdine As InviaOrdine
                    Dim errCode As Short = 0
                    Dim ret As Boolean = False

                    invioOrdine = New InviaOrdine(Me, _contenitoreMDI)

                    ' SpedisciOrdine reports failure through its result and through errCode.
                    ' errCode 1 does nothing here, 0 only restores the cursor, and any other value
                    ' starts the retry loop.
                    If invioOrdine.SpedisciOrdine(Me._ordiniCompilazioneControl.CodiceOrdineForSend, errCode, False) = False Then
                        Select Case errCode
                            Case 1
                            Case 0
                                Cursor.Current = Cursors.Default
                            Case Else
                                ' Each pass asks whether to retry. Yes resets errCode and sends
                                ' again; the loop ends only when a send returns True with errCode
                                ' 0, or when the user answers no. Example: errCode 3, the user
                                ' says yes, the resend gives True and 0, the success message
                                ' appears and ret becomes True.
                                While ret = False
                                    Cursor.Current = Cursors.Default
                                    If VisualizzazioneMessaggi.MSG_QUESTION(ERROR_ON_INVIOMAIL_FORNITORE, True) Then
                                        Cursor.Current = Cursors.WaitCursor
                                        errCode = 0
                                        If invioOrdine.SpedisciOrdine(Me._ordiniCompilazioneControl.CodiceOrdineForSend, errCode, False) = True And errCode = 0 Then
                                            Cursor.Current = Cursors.Default
                                            VisualizzazioneMessaggi.MSG_INFO(ORDINE_SPEDITO_CORRETTAMENTE, True)
                                            ret = True
                                        End If
                                    Else
                                        ret = True
                                    End If
                                End While
                                Cursor.Current = Cursors.Default
                        End Select
                    Else
                        Cursor.Current = Cursors.Default
                    End If
                    invioOrdine = Nothing
                    ' These changes run whenever Spedisci returned True, whatever the sending
                    ' outcome. The move button stays disabled until a radio handler enables it
                    ' again, so the same order cannot be resent without switching modes.
                    Me._bnSpostaOrdine.Enabled = False
                    Me._bnCancella.Enabled = False
                    Me._bnInserisci.Text = _DG("00460530")
                    Me._bnAnnulla.Text = _DG("00460531")
                End If
            ElseIf Me._bnSpostaOrdine.Text.Equals(_DG("00460532")) Then
                ' Receiving updates stock, so Ricevi runs only after this confirmation. On True,
                ' the move and delete buttons are disabled and the captions move to the received
                ' state.
                If VisualizzazioneMessaggi.MSG_QUESTION("La ricezione dell'ordine aggiornerà le giacenze, Continuare?", True) Then
                    If Me._ordiniRicezioneControl.Ricevi() Then
                        Me._bnSpostaOrdine.Enabled = False
                        Me._bnCancella.Enabled = False
                        Me._bnInserisci.Text = _DG("00460533")
                        Me._bnAnnulla.Text = _DG("00460534")
                    End If
                End If
            ElseIf Me._bnSpostaOrdine.Text.Equals(_DG("00460535")) Then
                ' Same pattern for settling: confirmation first, then Salda, then buttons disabled
                ' only if Salda returns True.
                If VisualizzazioneMessaggi.MSG_QUESTION("Il saldo dell'ordine aggiornerà le giacenze, Continuare?", True) Then
                    If Me._ordiniDaSaldareControl.Salda() Then
                        Me._bnSpostaOrdine.Enabled = False
                        Me._bnCancella.Enabled = False
                        Me._bnInserisci.Text = _DG("00460536")
                        Me._bnAnnulla.Text = _DG("00460537")
                    End If
                End If
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Dim fr As Z010_RicercaGeneralizzata
        ' The search that opens depends on mode and tab. Tab 0 searches suppliers with an empty
        ' filter; tab 1 searches supplier articles filtered by the supplier name in the control's
        ' combo. Evasi has no branch. The search form gets Me as its first argument, and this
        ' form's Articolo, Confezione and Fornitore setters route incoming values to the active
        ' control.
        Try
            If Me._rbCompilazione.Checked Then
                Select Case Me._ordiniCompilazioneControl.SelectedIndexOnTabControl
                    Case 0
                        'Apro la form di ricerca generalizzata per prendere il fornitore
                        fr = New Z010_RicercaGeneralizzata(Me, _
                                                           Nothing, _
                                                           0, _
                                                           0, _
                                                           "FORNITORI", _
                                                           Values.ValueCallerToReturned.Fornitori, _
                                                           Values.ModalityQuery.GestioneOrdini, _
                                                           "", _
                                                           ElriTor.Values.Applicativo.ORDINI)
                        fr.ShowDialog(Me)
                    Case 1
                        ' SelectedIndex -1 means no supplier is chosen in InsertOrdineSelezionato.
                        ' The article search is skipped then, because its filter needs that
                        ' supplier's name.
                        If Me._ordiniCompilazioneControl.InsertOrdineSelezionato.SelectedIndex <> -1 Then
                            'Apro la form di ricerca generalizzata per prendere l'articolo fornitore
                            fr = New Z010_RicercaGeneralizzata(Me, _
                                                               Nothing, _
                                                               0, _
                                                               0, _
                                                               "ARTICOLIFORNITORI", _
                                                               Values.ValueCallerToReturned.Articoli, _
                                                               Values.ModalityQuery.GestioneOrdini, _
                                                               Me._ordiniCompilazioneControl.DenominazioneFornitoreOnCombo, _
                                                               ElriTor.Values.Applicativo.ORDINI)
                            fr.ShowDialog(Me)
                            ' Runs only after the modal search has closed, moving the cursor to
                            ' the quantity box for the article just picked.
                            Me._ordiniCompilazioneControl.SetFocusOnTxtQta()
                        End If
                End Select
            ElseIf Me._rbRicezione.Checked Then
                Select Case Me._ordiniRicezioneControl.SelectedIndexOnTabControl
                    Case 0
                        'Apro la form di ricerca generalizzata per prendere il fornitore
                        fr = New Z010_RicercaGeneralizzata(Me, _
                                                        Nothing, _
                                                        0, _
                                                        0, _
                                                        "FORNITORI", _
                                                        Values.ValueCallerToReturned.Fornitori, _
                                                        Values.ModalityQuery.GestioneOrdini, _
                                                        "", _
                                                        ElriTor.Values.Applicativo.ORDINI)
                        fr.ShowDialog(Me)
                    Case 1
                        If Me._ordiniRicezioneControl.InsertOrdineSelezionato.SelectedIndex <> -1 Then
                            'Apro la form di ricerca generalizzata per prendere l'articolo fornitore
                            fr = New Z010_RicercaGeneralizzata(Me, _
                                                                Nothing, _
                                                                0, _
                                                                0, _
                                                                "ARTICOLIFORNITORI", _
                                                                Values.ValueCallerToReturned.Articoli, _
                                                                Values.ModalityQuery.GestioneOrdini, _
                                                                Me._ordiniRicezioneControl.DenominazioneFornitoreOnCombo, _
                                                                ElriTor.Values.Applicativo.ORDINI)
                            fr.ShowDialog(Me)
                            Me._ordiniRicezioneControl.SetFocusOnTxtQta()
                        End If
                End Select
            ElseIf Me._rbDaSaldare.Checked Then
                Select Case Me._ordiniDaSaldareControl.SelectedIndexOnTabControl
                    Case 0
                        'Apro la form di ricerca generalizzata per prendere il fornitore
                        fr = New Z010_RicercaGeneralizzata(Me, _
                                                        Nothing, _
                                                        0, _
                                                        0, _
                                                        "FORNITORI", _
                                                        Values.ValueCallerToReturned.Fornitori, _
                                                        Values.ModalityQuery.GestioneOrdini, _
                                                        "", _
                                                        ElriTor.Values.Applicativo.ORDINI)
                        fr.ShowDialog(Me)
                    Case 1
                        If Me._ordiniDaSaldareControl.InsertOrdineSelezionato.SelectedIndex <> -1 Then
                            'Apro la form di ricerca generalizzata per prendere l'articolo fornitore
                            fr = New Z010_RicercaGeneralizzata(Me, _
                                                                Nothing, _
                                                                0, _
                                                                0, _
                                                                "ARTICOLIFORNITORI", _
                                                                Values.ValueCallerToReturned.Articoli, _
                                                                Values.ModalityQuery.GestioneOrdini, _
                                                                Me._ordiniDaSaldareControl.DenominazioneFornitoreOnCombo, _
                                                                ElriTor.Values.Applicativo.ORDINI)
                            fr.ShowDialog(Me)
                            Me._ordiniDaSaldareControl.SetFocusOnTxtQta()
                        End If
                End Select
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        ' If the active control has text in its inputs, the user is asked WARNINGCANCELOPERATION;
        ' yes clears the inputs and resets the captions, no changes nothing. If all inputs are
        ' empty, the button closes the form, and Me_Closing lets it close without a prompt because
        ' its check also needs some text.
        Try
            If Me._rbCompilazione.Checked Then
                If CheckSomeTextIsNotEmpty(TAB_NAME_COMPILAZIONE, _ordiniCompilazioneControl.TabControl) Then
                    If (VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATION, True)) Then
                        ' Compilazione clears through its own Clear, passing its supplier name box
                        ' and True. The other three modes use LIBOrdini.MetodiVari.ClearInput on
                        ' the whole control.
                        Me._ordiniCompilazioneControl.Clear(Me._ordiniCompilazioneControl.TxtDenFornitore, True)
                        Me._bnInserisci.Text = _DG("00460538")
                        ' Only Compilazione enables _bnInserisci again here. In the other modes it
                        ' keeps its current state.
                        Me._bnInserisci.Enabled = True
                        Me._bnCancella.Enabled = False
                        Me._bnAnnulla.Text = _DG("00460539")
                    End If
                Else
                    Me.Close()
                End If
            ElseIf Me._rbRicezione.Checked Then
                If CheckSomeTextIsNotEmpty(TAB_NAME_RICEZIONE, _ordiniRicezioneControl.TabControl) Then
                    If (VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATION, True)) Then
                        LIBOrdini.MetodiVari.ClearInput(Me._ordiniRicezioneControl)
                        Me._bnInserisci.Text = _DG("00460540")
                        Me._bnCancella.Enabled = False
                        Me._bnAnnulla.Text = _DG("00460541")
                    End If
                Else
                    Me.Close()
                End If
            ElseIf Me._rbEvasi.Checked Then
                If CheckSomeTextIsNotEmpty(TAB_NAME_EVASI, _ordiniEvasiControl.TabControl) Then
                    If (VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATION, True)) Then
                        LIBOrdini.MetodiVari.ClearInput(Me._ordiniEvasiControl)
                        Me._bnInserisci.Text = _DG("00460542")
                        Me._bnCancella.Enabled = False
                        Me._bnAnnulla.Text = _DG("00460543")
                    End If
                Else
                    Me.Close()
                End If
            ElseIf Me._rbDaSaldare.Checked Then
                If CheckSomeTextIsNotEmpty(TAB_NAME_DASALDARE, _ordiniDaSaldareControl.TabControl) Then
                    If (VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATION, True)) Then
                        LIBOrdini.MetodiVari.ClearInput(Me._ordiniDaSaldareControl)
                        Me._bnInserisci.Text = _DG("00460544")
                        Me._bnCancella.Enabled = False
                        Me._bnAnnulla.Text = _DG("00460545")
                    End If
                Else
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            ' Errors in this handler are only traced, not shown to the user, unlike most handlers
            ' in this form.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try
    End Sub

    Private Sub _bnGenera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnGenera.Click
        ' Requires Compilazione to be checked and a non-empty current order code.
        ' EliminaArticoliOrdine decides the rest: 0 shows the delete error and stops, 1 opens
        ' A114_OrdiniAutomatico modally, and any other value does nothing.
        Try
            If Me._rbCompilazione.Checked AndAlso Not Me._ordiniCompilazioneControl.CodiceOrdineCorrente.Equals("") Then
                Select Case Me._ordiniCompilazioneControl.EliminaArticoliOrdine()
                    Case 0
                        VisualizzazioneMessaggi.MSG_ERR(ERROR_ON_DELETE_ARTICOLI_ORD_AUTOMATICO, True)
                    Case 1
                        'Elimino con successo gli articoli collegati all'ordine
                        'In questo caso rilancio la generazione automatica
                        Dim frmOrdAutomatico As New A114_OrdiniAutomatico(Me, _
                                                                    Nothing, _
                                                                    0, _
                                                                    0, _
                                                                    False)
                        'Dopo l'inizializzazione mostro la form come dialog
                        frmOrdAutomatico.ShowDialog(Me)
                End Select
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Nome:       CallLoadArticoliInseritiByCodOrdine
    ''' Descrizione: Metodo pubblico che restituisce tutti gli articoli presenti in tabella articoliInseriti
    '''              associati al codice ordine, resituito nel controllo _ordiniCompilazioneControl           
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CallLoadArticoliInseritiByCodOrdine(ByRef errCode As Short)
        ' Forwards to the Compilazione control whatever mode is checked. errCode is passed by
        ' reference so the control's code reaches the caller. Exceptions are traced but neither
        ' shown nor rethrown, and then errCode keeps the value it had.
        Try
            Me._ordiniCompilazioneControl.CallLoadArticoliInseritiByCodOrdine(errCode)
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try
    End Sub

    ''' <summary>
    ''' Nome:       CallVisualizzaArticoliNellaGriglia
    ''' Descrizione: Metodo che popola la grid con gli articoli presenti in tabella articoli_inseriti
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CallVisualizzaArticoliNellaGriglia(ByRef errCode As Short)
        ' Same forwarding as CallLoadArticoliInseritiByCodOrdine: the call goes to the
        ' Compilazione control, errCode is passed through, and exceptions are only traced.
        Try
            Me._ordiniCompilazioneControl.CallVisualizzaArticoliNellaGriglia(errCode)
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try
    End Sub

    Private Sub _ordiniCompilazioneControl_onClickBnStampa(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ordiniCompilazioneControl.onClickBnStampa
        ' Each of the four print handlers casts sender to the concrete control type, so the event
        ' must be raised with the control itself as sender. A new ReportViewer for
        ' Report.DOCUMENTOGENERICO gets that control's data and is shown without blocking.
        Try
            Dim ordCont As LIBOrdini.OrdiniCompilazione = sender
            Me._frmViewer = New ReportViewer(Values.Report.DOCUMENTOGENERICO, ElriTor.Values.Applicativo.ORDINI)
            Me._frmViewer.DatiDocumentoGenerico = ordCont.DatiOrdineCompilazione
            Me._frmViewer.Visible = True
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _ordiniDaSaldareControl_onClickBnStampa(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ordiniDaSaldareControl.onClickBnStampa
        ' Same as the Compilazione print handler, using DatiOrdineDaSaldare from the DaSaldare
        ' control.
        Try
            Dim ordCont As LIBOrdini.OrdiniDaSaldare = sender
            Me._frmViewer = New ReportViewer(Values.Report.DOCUMENTOGENERICO, ElriTor.Values.Applicativo.ORDINI)
            Me._frmViewer.DatiDocumentoGenerico = ordCont.DatiOrdineDaSaldare
            Me._frmViewer.Visible = True
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _ordiniRicezioneControl_onClickBnStampa(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ordiniRicezioneControl.onClickBnStampa
        ' Same as the Compilazione print handler, using DatiOrdineRicezione.
        Try
            Dim ordCont As LIBOrdini.OrdiniRicezione = sender
            Me._frmViewer = New ReportViewer(Values.Report.DOCUMENTOGENERICO, ElriTor.Values.Applicativo.ORDINI)
            Me._frmViewer.DatiDocumentoGenerico = ordCont.DatiOrdineRicezione
            Me._frmViewer.Visible = True
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _ordiniEvasiControl_onClickBnStampa(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ordiniEvasiControl.onClickBnStampa
        ' Same as the Compilazione print handler, using DatiOrdineEvasi.
        Try
            Dim ordCont As LIBOrdini.OrdiniEvasi = sender
            Me._frmViewer = New ReportViewer(Values.Report.DOCUMENTOGENERICO, ElriTor.Values.Applicativo.ORDINI)
            Me._frmViewer.DatiDocumentoGenerico = ordCont.DatiOrdineEvasi
            Me._frmViewer.Visible = True
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _ordiniCompilazioneControl_onClickBnU88DataFax(ByVal sender As Object, ByVal e As System.EventArgs, ByVal dataricezione As Date, ByVal urgente As Boolean) Handles _ordiniCompilazioneControl.onClickBnU88DataFax
        ' Returns at once with FUNZIONALITA_NON_PRESENTE when GUARDIAN._Mod_TABACCHI is False;
        ' this check sits outside the Try. Otherwise a DatiReportU88DataFax is filled: header
        ' fields from AppParameters.Deposito, Nrivendita, Comune and Titolare, the reception date
        ' from the event argument, and order and company codes from the control.
        If GUARDIAN._Mod_TABACCHI = False Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub
        Try
            Dim ordCont As LIBOrdini.OrdiniCompilazione = sender
            Me._frmViewer = New ReportViewer(Values.Report.DUTY_FREE_MOD_U88_DATA_FAX, ElriTor.Values.Applicativo.ORDINI)

            Dim datiDF As New Values.DatiReportU88DataFax

            datiDF.DepFisc = AppParameters.Deposito
            datiDF.NumRiv = AppParameters.Nrivendita
            datiDF.Comune = AppParameters.Comune
            datiDF.Titolare = AppParameters.Titolare

            datiDF.nome = AppParameters.nome_u88datafax
            datiDF.cognome = AppParameters.Cognome_u88datafax
            datiDF.tel = AppParameters.tel_u88datafax
            datiDF.codice_cliente = AppParameters.codice_cliente_u88datafax

            ' Boxes that stay blank on the printed form are set to a single space, here and for
            ' T01 to T07 below.
            datiDF.RichNum01 = " "
            datiDF.RichNum02 = " "
            datiDF.RichNum03 = " "
            datiDF.RichNum04 = " "

            datiDF.Tipo = " "

            'ottengo la data ricezione 
            Dim dataCS As DateTime = dataricezione
            ' The date is split into single digits. Day 25 gives "25", so G01 is Mid("25",1,1) =
            ' "2" and G02 is "5". Day 7 gives "7", whose length is 1, so G01 falls back to "0" and
            ' G02 is "7". The month follows the same steps.
            If Len(dataCS.Day.ToString) > 1 Then datiDF.G01 = Mid(dataCS.Day.ToString, Len(dataCS.Day.ToString) - 1, 1) Else datiDF.G01 = "0"
            If Len(dataCS.Day.ToString) > 0 Then datiDF.G02 = Mid(dataCS.Day.ToString, Len(dataCS.Day.ToString), 1) Else datiDF.G02 = "0"
            If Len(dataCS.Month.ToString) > 1 Then datiDF.M01 = Mid(dataCS.Month.ToString, Len(dataCS.Month.ToString) - 1, 1) Else datiDF.M01 = "0"
            If Len(dataCS.Month.ToString) > 0 Then datiDF.M02 = Mid(dataCS.Month.ToString, Len(dataCS.Month.ToString), 1) Else datiDF.M02 = "0"
            ' A01 and A02 are the third and fourth characters of the four-digit year, which are
            ' its last two digits.
            datiDF.A01 = Mid(dataCS.Year.ToString, 3, 1)
            datiDF.A02 = Mid(dataCS.Year.ToString, 4, 1)

            datiDF.T01 = " "
            datiDF.T02 = " "
            datiDF.T03 = " "
            datiDF.T04 = " "
            datiDF.T05 = " "
            datiDF.T06 = " "
            datiDF.T07 = " "

            datiDF.codiceOrdine = ordCont.DatiOrdineCompilazione.CodiceOrdine
            datiDF.codiceAzienda = ordCont.DatiOrdineCompilazione.CodiceAzienda

            ' urgente is only ever set to True. When the argument is False, the field keeps the
            ' default of a new DatiReportU88DataFax.
            If urgente Then datiDF.urgente = True

            Me._frmViewer.DatiU88DataFax = datiDF

            Me._frmViewer.Visible = True
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    Private Sub _ordiniDaSaldareControl_onClickBnU88DataFax(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ordiniDaSaldareControl.onClickBnU88DataFax
        ' Differs from the Compilazione version in three ways. DepFisc and Comune both hold the
        ' city followed by the province in parentheses, NumRiv is the document number, and the
        ' digits come from the document date instead of an event argument.
        If GUARDIAN._Mod_TABACCHI = False Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub
        Try

            Dim ordCont As LIBOrdini.OrdiniDaSaldare = sender
            Me._frmViewer = New ReportViewer(Values.Report.DUTY_FREE_MOD_U88_DATA_FAX, ElriTor.Values.Applicativo.ORDINI)

            Dim datiDF As New Values.DatiReportU88DataFax

            datiDF.DepFisc = AppParameters.ProprietarioCitta & "(" & AppParameters.ProprietarioProvincia & ")"
            datiDF.NumRiv = ordCont.DatiOrdineDaSaldare.NumeroDocumento
            datiDF.Comune = AppParameters.ProprietarioCitta & "(" & AppParameters.ProprietarioProvincia & ")"
            datiDF.Titolare = AppParameters.Proprietario

            datiDF.RichNum01 = " "
            datiDF.RichNum02 = " "
            datiDF.RichNum03 = " "
            datiDF.RichNum04 = " "

            datiDF.Tipo = " "

            'ottengo la data del documento 
            Dim dataDoc As Date = Now()
            ' DataDocumento is used only if IsDate accepts it. Otherwise the digits come from Now,
            ' the current date.
            If IsDate(ordCont.DatiOrdineDaSaldare.DataDocumento) Then dataDoc = CDate(ordCont.DatiOrdineDaSaldare.DataDocumento)
            If Len(dataDoc.Day.ToString) > 1 Then datiDF.G01 = Mid(dataDoc.Day.ToString, Len(dataDoc.Day.ToString) - 1, 1) Else datiDF.G01 = "0"
            If Len(dataDoc.Day.ToString) > 0 Then datiDF.G02 = Mid(dataDoc.Day.ToString, Len(dataDoc.Day.ToString), 1) Else datiDF.G02 = "0"
            If Len(dataDoc.Month.ToString) > 1 Then datiDF.M01 = Mid(dataDoc.Month.ToString, Len(dataDoc.Month.ToString) - 1, 1) Else datiDF.M01 = "0"
            If Len(dataDoc.Month.ToString) > 0 Then datiDF.M02 = Mid(dataDoc.Month.ToString, Len(dataDoc.Month.ToString), 1) Else datiDF.M02 = "0"
            datiDF.A01 = Mid(dataDoc.Year.ToString, 3, 1)
            datiDF.A02 = Mid(dataDoc.Year.ToString, 4, 1)

            datiDF.T01 = " "
            datiDF.T02 = " "
            datiDF.T03 = " "
            datiDF.T04 = " "
            datiDF.T05 = " "
            datiDF.T06 = " "
            datiDF.T07 = " "

            datiDF.codiceOrdine = ordCont.DatiOrdineDaSaldare.CodiceOrdine
            datiDF.codiceAzienda = ordCont.DatiOrdineDaSaldare.CodiceAzienda
            datiDF.nome = AppParameters.nome_u88datafax
            datiDF.cognome = AppParameters.Cognome_u88datafax
            datiDF.tel = AppParameters.tel_u88datafax
            datiDF.codice_cliente = AppParameters.codice_cliente_u88datafax

            Me._frmViewer.DatiU88DataFax = datiDF

            Me._frmViewer.Visible = True
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _ordiniRicezioneControl_onClickBnU88DataFax(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ordiniRicezioneControl.onClickBnU88DataFax
        ' Same layout as the DaSaldare handler, reading every order field from
        ' DatiOrdineRicezione.
        If GUARDIAN._Mod_TABACCHI = False Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub
        Try

            Dim ordCont As LIBOrdini.OrdiniRicezione = sender
            Me._frmViewer = New ReportViewer(Values.Report.DUTY_FREE_MOD_U88_DATA_FAX, ElriTor.Values.Applicativo.ORDINI)

            Dim datiDF As New Values.DatiReportU88DataFax

            datiDF.DepFisc = AppParameters.ProprietarioCitta & "(" & AppParameters.ProprietarioProvincia & ")"
            datiDF.NumRiv = ordCont.DatiOrdineRicezione.NumeroDocumento
            datiDF.Comune = AppParameters.ProprietarioCitta & "(" & AppParameters.ProprietarioProvincia & ")"
            datiDF.Titolare = AppParameters.Proprietario

            datiDF.RichNum01 = " "
            datiDF.RichNum02 = " "
            datiDF.RichNum03 = " "
            datiDF.RichNum04 = " "

            datiDF.Tipo = " "

            'ottengo la data del documento
            Dim dataDoc As Date = Now()
            If IsDate(ordCont.DatiOrdineRicezione.DataDocumento) Then dataDoc = CDate(ordCont.DatiOrdineRicezione.DataDocumento)
            If Len(dataDoc.Day.ToString) > 1 Then datiDF.G01 = Mid(dataDoc.Day.ToString, Len(dataDoc.Day.ToString) - 1, 1) Else datiDF.G01 = "0"
            If Len(dataDoc.Day.ToString) > 0 Then datiDF.G02 = Mid(dataDoc.Day.ToString, Len(dataDoc.Day.ToString), 1) Else datiDF.G02 = "0"
            If Len(dataDoc.Month.ToString) > 1 Then datiDF.M01 = Mid(dataDoc.Month.ToString, Len(dataDoc.Month.ToString) - 1, 1) Else datiDF.M01 = "0"
            If Len(dataDoc.Month.ToString) > 0 Then datiDF.M02 = Mid(dataDoc.Month.ToString, Len(dataDoc.Month.ToString), 1) Else datiDF.M02 = "0"
            datiDF.A01 = Mid(dataDoc.Year.ToString, 3, 1)
            datiDF.A02 = Mid(dataDoc.Year.ToString, 4, 1)

            datiDF.T01 = " "
            datiDF.T02 = " "
            datiDF.T03 = " "
            datiDF.T04 = " "
            datiDF.T05 = " "
            datiDF.T06 = " "
            datiDF.T07 = " "

            datiDF.codiceOrdine = ordCont.DatiOrdineRicezione.CodiceOrdine
            datiDF.codiceAzienda = ordCont.DatiOrdineRicezione.CodiceAzienda
            datiDF.nome = AppParameters.nome_u88datafax
            datiDF.cognome = AppParameters.Cognome_u88datafax
            datiDF.tel = AppParameters.tel_u88datafax
            datiDF.codice_cliente = AppParameters.codice_cliente_u88datafax

            Me._frmViewer.DatiU88DataFax = datiDF

            Me._frmViewer.Visible = True
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _ordiniEvasiControl_onClickBnU88DataFax(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ordiniEvasiControl.onClickBnU88DataFax
        ' Same layout as the DaSaldare handler, reading every order field from DatiOrdineEvasi.
        If GUARDIAN._Mod_TABACCHI = False Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub
        Try

            Dim ordCont As LIBOrdini.OrdiniEvasi = sender
            Me._frmViewer = New ReportViewer(Values.Report.DUTY_FREE_MOD_U88_DATA_FAX, ElriTor.Values.Applicativo.ORDINI)

            Dim datiDF As New Values.DatiReportU88DataFax

            datiDF.DepFisc = AppParameters.ProprietarioCitta & "(" & AppParameters.ProprietarioProvincia & ")"
            datiDF.NumRiv = ordCont.DatiOrdineEvasi.NumeroDocumento
            datiDF.Comune = AppParameters.ProprietarioCitta & "(" & AppParameters.ProprietarioProvincia & ")"
            datiDF.Titolare = AppParameters.Proprietario

            datiDF.RichNum01 = " "
            datiDF.RichNum02 = " "
            datiDF.RichNum03 = " "
            datiDF.RichNum04 = " "

            datiDF.Tipo = " "

            'ottengo la data del documento
            Dim dataDoc As Date = Now()
            If IsDate(ordCont.DatiOrdineEvasi.DataDocumento) Then dataDoc = CDate(ordCont.DatiOrdineEvasi.DataDocumento)
            If Len(dataDoc.Day.ToString) > 1 Then datiDF.G01 = Mid(dataDoc.Day.ToString, Len(dataDoc.Day.ToString) - 1, 1) Else datiDF.G01 = "0"
            If Len(dataDoc.Day.ToString) > 0 Then datiDF.G02 = Mid(dataDoc.Day.ToString, Len(dataDoc.Day.ToString), 1) Else datiDF.G02 = "0"
            If Len(dataDoc.Month.ToString) > 1 Then datiDF.M01 = Mid(dataDoc.Month.ToString, Len(dataDoc.Month.ToString) - 1, 1) Else datiDF.M01 = "0"
            If Len(dataDoc.Month.ToString) > 0 Then datiDF.M02 = Mid(dataDoc.Month.ToString, Len(dataDoc.Month.ToString), 1) Else datiDF.M02 = "0"
            datiDF.A01 = Mid(dataDoc.Year.ToString, 3, 1)
            datiDF.A02 = Mid(dataDoc.Year.ToString, 4, 1)

            datiDF.T01 = " "
            datiDF.T02 = " "
            datiDF.T03 = " "
            datiDF.T04 = " "
            datiDF.T05 = " "
            datiDF.T06 = " "
            datiDF.T07 = " "
            datiDF.codiceOrdine = ordCont.DatiOrdineEvasi.CodiceOrdine
            datiDF.codiceAzienda = ordCont.DatiOrdineEvasi.CodiceAzienda
            datiDF.nome = AppParameters.nome_u88datafax
            datiDF.cognome = AppParameters.Cognome_u88datafax
            datiDF.tel = AppParameters.tel_u88datafax
            datiDF.codice_cliente = AppParameters.codice_cliente_u88datafax

            Me._frmViewer.DatiU88DataFax = datiDF

            Me._frmViewer.Visible = True
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnAddOrdInt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAddOrdInt.Click
        ' The click does nothing unless GUARDIAN._Mod_MULTIAZIENDA is on, Compilazione is checked
        ' and the control has a current order code. If the flag is off, FUNZIONALITA_NON_PRESENTE
        ' is shown.
        If ElriTor.GUARDIAN._Mod_MULTIAZIENDA = False Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub
        Try
            If Me._rbCompilazione.Checked AndAlso Not Me._ordiniCompilazioneControl.CodiceOrdineCorrente.Equals("") Then

                Dim frmOrdAutomaticoInterni As New A118_OrdiniAutomaticoInterni(Me, _
                                                            Nothing, _
                                                            0, _
                                                            0)

                frmOrdAutomaticoInterni.ShowDialog(Me)

            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Public Sub EsportaOrdine()
        Dim row As Integer = 0
        Dim colore As String = ""
        Dim di_azienda As String = ""

        Dim ds As New DataSet
        ds.Tables.Add(New DataTable("XLS"))

        ds.Tables("XLS").Columns.Add("Quantita", Type.GetType("System.String"))
        ds.Tables("XLS").Columns.Add("AAMS", Type.GetType("System.String"))
        ds.Tables("XLS").Rows.Add("1", "009")

        Dim workBook As New GemBox.Spreadsheet.ExcelFile

        Dim dt As DataTable
        For Each dt In ds.Tables
            Dim workSh1 As GemBox.Spreadsheet.ExcelWorksheet = workBook.Worksheets.Add(dt.TableName)
            workSh1.InsertDataTable(dt, "A1", True)
        Next

        If Not System.IO.Directory.Exists("C:\") Then
            System.IO.Directory.CreateDirectory("C:\")
        End If

        workBook.SaveXls("C:\1.xls")

    End Sub

    Private Sub _bnLogista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnLogista.Click
        ' Takes the order code from the Compilazione control whatever mode is checked, and stores
        ' it in _codiceOrdine for RecuperaDatiFileXlsx. A non-zero errCode shows an error; an
        ' empty code ends the click silently. _VG_esporta_ordine_logista_su_excel chooses between
        ' writing an Excel file and opening a ReportViewer.
        If ElriTor.GUARDIAN._Mod_TABACCHI = False Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub
        Try
            Dim errCode As Short = 0

            Me._codiceOrdine = Me._ordiniCompilazioneControl.RecuperaCodiceOrdinePerXls(errCode)
            If errCode <> 0 Then
                VisualizzazioneMessaggi.MSG_ERR(_DG("00460558"), True)
                Exit Sub
            End If
            If Not Me._codiceOrdine = "" Then
                If _VG_esporta_ordine_logista_su_excel Then
                    ' A result of 0 adds nothing here, because CreateFileXlsxOrdByCodOrdine or
                    ' RecuperaDatiFileXlsx has already shown the error.
                    Dim ris As Short = CreateFileXlsxOrdByCodOrdine()
                    ' CreateFileXlsxOrdByCodOrdine returns 2 only when the query returned no rows.
                    ' Only a saved file reaches the file-created message.
                    If ris = 1 Then
                        VisualizzazioneMessaggi.MSG_INFO("Il nome del File Excel creato è: " & _VG_file_excel & vbCrLf & vbCrLf & _
                                                            "E' stato creato nella directory:  " & _VG_percorso_file_excel, True)
                    ElseIf ris = 2 Then
                        VisualizzazioneMessaggi.MSG_ERR("Nessuna Riga nell'ordine presente!", True)
                    End If
                Else
                    ' The viewer receives only the order code through CodiceOrdinePerXLS, and
                    ' builds Report.ORDINE_LOGISTA from it.
                    Me._frmViewer = New ReportViewer(Values.Report.ORDINE_LOGISTA, ElriTor.Values.Applicativo.ORDINI)
                    Me._frmViewer.CodiceOrdinePerXLS = Me._codiceOrdine
                    Me._frmViewer.Visible = True
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns 1 when the file is saved, 2 when the data was read and the order has no rows, and
    ''' 0 when the query reported an error or an exception was raised.
    ''' </summary>
    Public Function CreateFileXlsxOrdByCodOrdine() As Short
        ' Steps: refresh _ds through RecuperaDatiFileXlsx, check that the table has rows, write
        ' one worksheet with column headers in row 1 starting at A1, then save it as .xls under
        ' AppParameters.PercorsoLogista, creating the folder first if needed.
        Dim percorso As String = ""
        ' Starts at 1 so the success path needs no assignment. Every other path overwrites it with
        ' 2 or 0.
        Dim CreateFileXlsOrdByCodOrdine As Short = 1
        Try
            If RecuperaDatiFileXlsx() = 1 Then
                ' Select with no filter returns all rows. It is used here only to count them
                ' before any file is created.
                Dim rows As DataRow() = _ds.Tables(RIGHEORDINEXLSX).Select()
                If rows.Length > 0 Then
                    'Creazione delle directory di salvataggio del file EXCEL
                    Dim percorsoFullXLS As String = AppParameters.PercorsoLogista

                    ' Definizione delle variabili
                    Dim NOMEFILE As String = AppParameters.NomeFileLogista
                    Dim ESTENSIONE As String = ".xls"

                    Dim objExcel As GemBox.Spreadsheet.ExcelFile
                    Dim objSheet As GemBox.Spreadsheet.ExcelWorksheet

                    objExcel = New GemBox.Spreadsheet.ExcelFile()

                    objSheet = objExcel.Worksheets.Add(_ds.Tables(RIGHEORDINEXLSX).TableName)
                    objSheet.InsertDataTable(_ds.Tables(RIGHEORDINEXLSX), "A1", True)
                    ' The file path is built by plain concatenation, so PercorsoLogista must end
                    ' with a path separator; otherwise the file name is joined onto the last
                    ' folder name.
                    If Not (System.IO.Directory.Exists(percorsoFullXLS)) Then
                        System.IO.Directory.CreateDirectory(percorsoFullXLS)
                    End If

                    ' Finds the first unused number so earlier exports are not overwritten. With
                    ' NOMEFILE1.xls and NOMEFILE2.xls already present, x stops at 3 and
                    ' NOMEFILE3.xls is written.
                    Dim x As Integer = 1
                    While (System.IO.File.Exists(percorsoFullXLS & NOMEFILE & x.ToString & ESTENSIONE))
                        x = x + 1
                    End While
                    objExcel.SaveXls(percorsoFullXLS & NOMEFILE & x.ToString & ESTENSIONE)
                    ' Updated only after the save succeeds, so _bnLogista_Click shows the name of
                    ' the file just written.
                    _VG_file_excel = NOMEFILE & x.ToString & ESTENSIONE
                Else
                    CreateFileXlsOrdByCodOrdine = 2
                End If
            Else
                CreateFileXlsOrdByCodOrdine = 0
            End If
        Catch ex As Exception
            CreateFileXlsOrdByCodOrdine = 0
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        Return CreateFileXlsOrdByCodOrdine
    End Function

    Private Function RecuperaDatiFileXlsx() As Short
        ' Returns 1 when SP_SELECT_ORDINE_LOGISTA_BY_CODORDINE ran and set @ERR_DESC to "OK!".
        ' Returns 2 when it reported anything else or raised a SqlException, and shows the message
        ' in both cases. It reads _codiceOrdine, so the caller must set that field first.
        Dim go As Short = 1
        Dim cmd As SqlCommand = Nothing
        Dim connection As SqlConnection = Nothing
        Try
            Dim paramErrDesc As SqlParameter
            If IsNothing(connection) Then connection = New SqlConnection
            With connection
                .ConnectionString = getStringConnection(ElriTor.Values.Applicativo.ORDINI)
                .Open()
                cmd = connection.CreateCommand()
                With cmd
                    .CommandText = "SP_SELECT_ORDINE_LOGISTA_BY_CODORDINE"
                    .CommandType = System.Data.CommandType.StoredProcedure

                    ' Order code is sent as NChar(16) and the company key as NChar(3), the same
                    ' sizes used by the other procedures in this form.
                    AddParameter(cmd, "@codOrdine", Data.ParameterDirection.Input, _codiceOrdine, System.Data.SqlDbType.NChar, 16)
                    AddParameter(cmd, "@keyaz", Data.ParameterDirection.Input, AppParameters.Azienda, System.Data.SqlDbType.NChar, 3)
                    ' @ERR_DESC is an output VarChar of up to 200 characters. Its value can be
                    ' read only after Fill has run the procedure.
                    paramErrDesc = AddParameter(cmd, "@ERR_DESC", Data.ParameterDirection.Output, "", System.Data.SqlDbType.VarChar, 200)

                End With
                _da = New SqlDataAdapter(cmd)
                ' Reusing the table keeps its columns and drops only the old rows, so a second
                ' export for another order does not mix in rows from the first.
                If _ds.Tables.Contains(RIGHEORDINEXLSX) Then
                    _ds.Tables(RIGHEORDINEXLSX).Clear()
                Else
                    _ds.Tables.Add(New DataTable(RIGHEORDINEXLSX))
                End If

                _da.Fill(_ds, RIGHEORDINEXLSX)
                ' The comparison is exact and case-sensitive. Any other text, including an empty
                ' one, counts as an error and is shown as it came back.
                If Not cmd.Parameters.Item("@ERR_DESC").Value.ToString = "OK!" Then
                    VisualizzazioneMessaggi.MSG_ERR(CStr(paramErrDesc.Value), True)
                    go = 2
                End If
            End With

        Catch exSQL As System.Data.SqlClient.SqlException
            ' Only SqlException is caught here. Other exceptions go up to
            ' CreateFileXlsxOrdByCodOrdine, which traces and shows them.
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(exSQL, _VG_errRoot, "", "", _VG_errMode), True)
            go = 2
        Finally
            ' Runs on every path, including an uncaught non-SQL exception, so the connection
            ' reaches CheckConnection before the error leaves the method.
            ElriTor.OLD_FUNCTION.CheckConnection(connection)
        End Try
        Return go
    End Function

    Private Sub StampaReportTabacchiDaOrdiniCompilazione(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ordiniCompilazioneControl.onClickBnReportTabacchi
        ' The Compilazione variant takes the order code from RecuperaCodiceOrdinePerXls and stops
        ' with an error if err is non-zero. The other three take CodiceOrdine from their control's
        ' data. Each sets _tipo_ordine to its own number before calling
        ' StampaReportFatturaDifferitaDettagliata.
        Try
            Dim dati As Values.DatiReportDocumentoGenerico = CType(sender, LIBOrdini.OrdiniCompilazione).DatiOrdineCompilazione
            Dim err As Short = 0
            Dim codiceOrdine As String = Me._ordiniCompilazioneControl.RecuperaCodiceOrdinePerXls(err)
            If err <> 0 Then
                VisualizzazioneMessaggi.MSG_ERR(_DG("00460561"), True)
                Exit Sub
            End If
            _tipo_ordine = 1
            ' stampo il report
            StampaReportFatturaDifferitaDettagliata(dati, codiceOrdine)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub StampaReportTabacchiDaOrdiniDaSaldare(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ordiniDaSaldareControl.onClickBnReportTabacchi
        ' _tipo_ordine 2 marks a request from DaSaldare.
        Try
            Dim dati As Values.DatiReportDocumentoGenerico = CType(sender, LIBOrdini.OrdiniDaSaldare).DatiOrdineDaSaldare
            Dim codiceOrdine As String = CType(sender, LIBOrdini.OrdiniDaSaldare).DatiOrdineDaSaldare.CodiceOrdine
            _tipo_ordine = 2
            ' stampo il report
            StampaReportFatturaDifferitaDettagliata(dati, codiceOrdine)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub StampaReportTabacchiDaOrdiniRicezione(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ordiniRicezioneControl.onClickBnReportTabacchi
        ' _tipo_ordine 3 marks a request from Ricezione.
        Try
            Dim dati As Values.DatiReportDocumentoGenerico = CType(sender, LIBOrdini.OrdiniRicezione).DatiOrdineRicezione
            Dim codiceOrdine As String = CType(sender, LIBOrdini.OrdiniRicezione).DatiOrdineRicezione.CodiceOrdine
            _tipo_ordine = 3
            ' stampo il report
            StampaReportFatturaDifferitaDettagliata(dati, codiceOrdine)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub StampaReportTabacchiDaOrdiniEvasi(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ordiniEvasiControl.onClickBnReportTabacchi
        ' _tipo_ordine 4 marks a request from Evasi.
        Try
            Dim dati As Values.DatiReportDocumentoGenerico = CType(sender, LIBOrdini.OrdiniEvasi).DatiOrdineEvasi
            Dim codiceOrdine As String = CType(sender, LIBOrdini.OrdiniEvasi).DatiOrdineEvasi.CodiceOrdine
            _tipo_ordine = 4
            ' stampo il report
            StampaReportFatturaDifferitaDettagliata(dati, codiceOrdine)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub StampaReportFatturaDifferitaDettagliata(ByVal dati As Values.DatiReportDocumentoGenerico, _
                                                        ByVal codiceOrdine As String)
        'Parametri report
        Try
            ' Upper bound 68 gives indexes 0 to 68, which is 69 named parameters, one per field of
            ' DatiReportDocumentoGenerico. Adding a field means raising this bound as well, or the
            ' new assignment fails with an index error.
            Dim parametriRPT(68) As Values.ParametroReport
            parametriRPT(0).NomeCampo = "AziendaR1"
            parametriRPT(0).Valore = dati.AziendaR1
            parametriRPT(1).NomeCampo = "AziendaR2"
            parametriRPT(1).Valore = dati.AziendaR2
            parametriRPT(2).NomeCampo = "AziendaR3"
            parametriRPT(2).Valore = dati.AziendaR3
            parametriRPT(3).NomeCampo = "AziendaR4"
            parametriRPT(3).Valore = dati.AziendaR4
            parametriRPT(4).NomeCampo = "DestinatarioR1"
            parametriRPT(4).Valore = dati.DestinatarioR1
            parametriRPT(5).NomeCampo = "DestinatarioR2"
            parametriRPT(5).Valore = dati.DestinatarioR2
            parametriRPT(6).NomeCampo = "DestinatarioR3"
            parametriRPT(6).Valore = dati.DestinatarioR3
            parametriRPT(7).NomeCampo = "DestinatarioR4"
            parametriRPT(7).Valore = dati.DestinatarioR4
            parametriRPT(8).NomeCampo = "IntestatarioR1"
            parametriRPT(8).Valore = dati.IntestatarioR1
            parametriRPT(9).NomeCampo = "IntestatarioR2"
            parametriRPT(9).Valore = dati.IntestatarioR2
            parametriRPT(10).NomeCampo = "IntestatarioR3"
            parametriRPT(10).Valore = dati.IntestatarioR3
            parametriRPT(11).NomeCampo = "IntestatarioR4"
            parametriRPT(11).Valore = dati.IntestatarioR4
            parametriRPT(12).NomeCampo = "CodiceCliente"
            parametriRPT(12).Valore = dati.CodiceCliente
            parametriRPT(13).NomeCampo = "PartitaIva"
            parametriRPT(13).Valore = dati.PartitaIva
            parametriRPT(14).NomeCampo = "CodiceFiscale"
            parametriRPT(14).Valore = dati.CodiceFiscale
            parametriRPT(15).NomeCampo = "Agente"
            parametriRPT(15).Valore = dati.Agente
            parametriRPT(16).NomeCampo = "TipoDocumento"
            parametriRPT(16).Valore = dati.TipoDocumento
            parametriRPT(17).NomeCampo = "NumeroDocumento"
            parametriRPT(17).Valore = dati.NumeroDocumento
            parametriRPT(18).NomeCampo = "DataDocumento"
            parametriRPT(18).Valore = dati.DataDocumento
            parametriRPT(19).NomeCampo = "DescrizionePagamento"
            parametriRPT(19).Valore = dati.DescrizionePagamento
            parametriRPT(20).NomeCampo = "BancaAppoggio"
            parametriRPT(20).Valore = dati.BancaAppoggio
            parametriRPT(21).NomeCampo = "Deposito"
            parametriRPT(21).Valore = dati.Deposito
            parametriRPT(22).NomeCampo = "TotaleMerce"
            parametriRPT(22).Valore = dati.TotaleMerce
            parametriRPT(23).NomeCampo = "ScontoSuTotale"
            parametriRPT(23).Valore = dati.ScontoSuTotale
            parametriRPT(24).NomeCampo = "ScontoSuCliente"
            parametriRPT(24).Valore = dati.ScontoSuCliente
            parametriRPT(25).NomeCampo = "TotaleNettoMerce"
            parametriRPT(25).Valore = dati.TotaleNettoMerce
            parametriRPT(26).NomeCampo = "Trasporto"
            parametriRPT(26).Valore = dati.Trasporto
            parametriRPT(27).NomeCampo = "Imballo"
            parametriRPT(27).Valore = dati.Imballo
            parametriRPT(28).NomeCampo = "SpeseBancarie"
            parametriRPT(28).Valore = dati.SpeseBancarie
            parametriRPT(29).NomeCampo = "NumeroSpedizione"
            parametriRPT(29).Valore = dati.NumeroSpedizione
            parametriRPT(30).NomeCampo = "DescrizioneIvaR1"
            parametriRPT(30).Valore = dati.DescrizioneIvaR1
            parametriRPT(31).NomeCampo = "DescrizioneIvaR2"
            parametriRPT(31).Valore = dati.DescrizioneIvaR2
            parametriRPT(32).NomeCampo = "DescrizioneIvaR3"
            parametriRPT(32).Valore = dati.DescrizioneIvaR3
            parametriRPT(33).NomeCampo = "DescrizioneIvaR4"
            parametriRPT(33).Valore = dati.DescrizioneIvaR4
            parametriRPT(34).NomeCampo = "DescrizioneIvaR5"
            parametriRPT(34).Valore = dati.DescrizioneIvaR5
            parametriRPT(35).NomeCampo = "ImponibileIvaR1"
            parametriRPT(35).Valore = dati.ImponibileIvaR1
            parametriRPT(36).NomeCampo = "ImponibileIvaR2"
            parametriRPT(36).Valore = dati.ImponibileIvaR2
            parametriRPT(37).NomeCampo = "ImponibileIvaR3"
            parametriRPT(37).Valore = dati.ImponibileIvaR3
            parametriRPT(38).NomeCampo = "ImponibileIvaR4"
            parametriRPT(38).Valore = dati.ImponibileIvaR4
            parametriRPT(39).NomeCampo = "ImponibileIvaR5"
            parametriRPT(39).Valore = dati.ImponibileIvaR5
            parametriRPT(40).NomeCampo = "AliquotaIvaR1"
            parametriRPT(40).Valore = dati.AliquotaIvaR1
            parametriRPT(41).NomeCampo = "AliquotaIvaR2"
            parametriRPT(41).Valore = dati.AliquotaIvaR2
            parametriRPT(42).NomeCampo = "AliquotaIvaR3"
            parametriRPT(42).Valore = dati.AliquotaIvaR3
            parametriRPT(43).NomeCampo = "AliquotaIvaR4"
            parametriRPT(43).Valore = dati.AliquotaIvaR4
            parametriRPT(44).NomeCampo = "AliquotaIvaR5"
            parametriRPT(44).Valore = dati.AliquotaIvaR5
            parametriRPT(45).NomeCampo = "ImportoIvaR1"
            parametriRPT(45).Valore = dati.ImportoIvaR1
            parametriRPT(46).NomeCampo = "ImportoIvaR2"
            parametriRPT(46).Valore = dati.ImportoIvaR2
            parametriRPT(47).NomeCampo = "ImportoIvaR3"
            parametriRPT(47).Valore = dati.ImportoIvaR3
            parametriRPT(48).NomeCampo = "ImportoIvaR4"
            parametriRPT(48).Valore = dati.ImportoIvaR4
            parametriRPT(49).NomeCampo = "ImportoIvaR5"
            parametriRPT(49).Valore = dati.ImportoIvaR5
            parametriRPT(50).NomeCampo = "TotaleImponibile"
            parametriRPT(50).Valore = dati.TotaleImponibile
            parametriRPT(51).NomeCampo = "TotaleIva"
            parametriRPT(51).Valore = dati.TotaleIva
            parametriRPT(52).NomeCampo = "SpeseArticolo15"
            parametriRPT(52).Valore = dati.SpeseArticolo15
            parametriRPT(53).NomeCampo = "SpeseBolli"
            parametriRPT(53).Valore = dati.SpeseBolli
            parametriRPT(54).NomeCampo = "TotaleDocumento"
            parametriRPT(54).Valore = dati.TotaleDocumento
            parametriRPT(55).NomeCampo = "AbbuonoAnticipo"
            parametriRPT(55).Valore = dati.AbbuonoAnticipo
            parametriRPT(56).NomeCampo = "TotaleDaPagare"
            parametriRPT(56).Valore = dati.TotaleDaPagare
            parametriRPT(57).NomeCampo = "ScadenzeEffetti"
            parametriRPT(57).Valore = dati.ScadenzeEffetti
            parametriRPT(58).NomeCampo = "Vettori"
            parametriRPT(58).Valore = dati.Vettori
            parametriRPT(59).NomeCampo = "DataRitiroMerce"
            parametriRPT(59).Valore = dati.DataRitiroMerce
            parametriRPT(60).NomeCampo = "OraRitiro"
            parametriRPT(60).Valore = dati.OraRitiro
            parametriRPT(61).NomeCampo = "Porto"
            parametriRPT(61).Valore = dati.Porto
            parametriRPT(62).NomeCampo = "AspettoEsterioreDeiBeni"
            parametriRPT(62).Valore = dati.AspettoEsterioreDeiBeni
            parametriRPT(63).NomeCampo = "DataInizioTrasporto"
            parametriRPT(63).Valore = dati.DataInizioTrasporto
            parametriRPT(64).NomeCampo = "OraInizio"
            parametriRPT(64).Valore = dati.OraInizio
            parametriRPT(65).NomeCampo = "TrasportoACura"
            parametriRPT(65).Valore = dati.TrasportoACura
            parametriRPT(66).NomeCampo = "CausaleDelTrasporto"
            parametriRPT(66).Valore = dati.CausaleDelTrasporto
            parametriRPT(67).NomeCampo = "NumeroColli"
            parametriRPT(67).Valore = dati.NumeroColli
            parametriRPT(68).NomeCampo = "Peso"
            parametriRPT(68).Valore = dati.Peso

            Dim myDs As New DataSet("SETDATI")
            ' GetDatiForReportTabacchi reads _tipo_ordine, so the data must be fetched before the
            ' reset on the next line.
            myDs.Tables.Add(GetDatiForReportTabacchi(codiceOrdine))
            ' Reset after the fetch, so a later fetch whose caller did not set a mode sends 0.
            _tipo_ordine = 0
            Dim myFrmViewer As New NuovaReportViewer
            Dim nomeRPT As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\ReportTABACCHI.rpt"
            Dim pathFileDaSalvare As String = String.Empty
            ' An empty pathFileDaSalvare is passed. The valori bollati and U88 reports below pass
            ' a save folder instead.
            myFrmViewer.VisualizzaReport(nomeRPT, parametriRPT, myDs, pathFileDaSalvare)
            ' Shown modally, so this handler returns only after the viewer is closed.
            myFrmViewer.ShowDialog(Me)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Function GetDatiForReportTabacchi(ByVal codiceOrdine As String) As DataTable
        ' Runs SP_READ_REPORTTABACCHI with the order code, AppParameters.Azienda and _tipo_ordine,
        ' and fills a table named RPT_REPORTTABACCHI. On an exception the message is shown and the
        ' table is returned as it stands, possibly empty, so the report still opens with no rows.
        Dim connection As New SqlConnection, _
            cmd As SqlCommand = Nothing, _
            da As SqlDataAdapter = Nothing, _
            dt As New DataTable("RPT_REPORTTABACCHI")
        Try
            If IsNothing(connection) Then connection = New SqlConnection

            With connection
                .ConnectionString = getStringConnection(ElriTor.Values.Applicativo.ORDINI)
                .Open()
                cmd = connection.CreateCommand
                With cmd
                    ' A CommandTimeout of 0 makes ADO.NET wait with no limit for the procedure.
                    .CommandTimeout = 0
                    .CommandText = "SP_READ_REPORTTABACCHI"
                    .CommandType = CommandType.StoredProcedure
                End With
                Call AddParameter(cmd, "@codOrdine", ParameterDirection.Input, codiceOrdine, SqlDbType.NChar, 16)
                Call AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                Call AddParameter(cmd, "@tipo_ordine", ParameterDirection.Input, _tipo_ordine, SqlDbType.Int, 0)

                da = New SqlDataAdapter(cmd)
                da.Fill(dt)
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            'Distruggo la connessione
            GestioneDB.DestroyConnection(connection)
        End Try


        Return dt
    End Function


    Private Sub _bnRivalorizzaPrezzi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRivalorizzaPrezzi.Click
        ' The order code comes from the data of the checked mode's control. With no mode checked,
        ' or an empty code, only an info message is shown. in_ricezione is True only in Ricezione
        ' mode.
        Dim errCode As Short = 0
        Dim codiceOrdine As String = ""
        If Me._rbCompilazione.Checked Then
            codiceOrdine = _ordiniCompilazioneControl.DatiOrdineCompilazione.CodiceOrdine
        ElseIf Me._rbRicezione.Checked Then
            codiceOrdine = _ordiniRicezioneControl.DatiOrdineRicezione.CodiceOrdine
        ElseIf Me._rbEvasi.Checked Then
            codiceOrdine = _ordiniEvasiControl.DatiOrdineEvasi.CodiceOrdine
        ElseIf Me._rbDaSaldare.Checked Then
            codiceOrdine = _ordiniDaSaldareControl.DatiOrdineDaSaldare.CodiceOrdine
        End If

        If Not codiceOrdine = "" Then
            If _rbRicezione.Checked Then
                aggiornaPrezziOrdine(codiceOrdine, True)
            Else
                aggiornaPrezziOrdine(codiceOrdine, False)
            End If
            ' Every branch reloads through CallLoadArticoliInseritiByCodOrdine, and the errCode it
            ' returns is not checked before the info message.
            If Me._rbCompilazione.Checked Then
                CallLoadArticoliInseritiByCodOrdine(errCode)
            ElseIf Me._rbRicezione.Checked Then
                CallLoadArticoliInseritiByCodOrdine(errCode)
            ElseIf Me._rbEvasi.Checked Then
                CallLoadArticoliInseritiByCodOrdine(errCode)
            ElseIf Me._rbDaSaldare.Checked Then
                CallLoadArticoliInseritiByCodOrdine(errCode)
            End If
            ' Shown only when the update succeeded; aggiornaPrezziOrdine shows its own
            ' error message otherwise.
            If _prezziAggiornati Then VisualizzazioneMessaggi.MSG_INFO(_DG("00460562"), True)
        Else
            VisualizzazioneMessaggi.MSG_INFO(_DG("00460564"), True)
        End If
    End Sub
    Private Sub aggiornaPrezziOrdine(ByVal codiceOrdine As String, ByVal in_ricezione As Boolean)
        ' Calls SP_UPDATE_RIVALORIZZA_PREZZI_ORDINE with the company key upper-cased, unlike the
        ' other calls in this form, which pass AppParameters.Azienda as it is.
        _prezziAggiornati = False
        Dim cmd As SqlCommand = Nothing
        Dim connection As SqlConnection = Nothing
        Try
            If IsNothing(connection) Then connection = New SqlConnection

            With connection
                .ConnectionString = getStringConnection(ElriTor.Values.Applicativo.ORDINI)
                .Open()
                cmd = connection.CreateCommand

                With cmd
                    .CommandText = "SP_UPDATE_RIVALORIZZA_PREZZI_ORDINE"
                    .CommandType = CommandType.StoredProcedure
                    AddParameter(cmd, "@codiceordine", ParameterDirection.Input, codiceOrdine, SqlDbType.NChar, 16)
                    AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                    ' The Boolean is sent as a SQL bit, so True arrives as 1 and False as 0.
                    AddParameter(cmd, "@in_ricezione", ParameterDirection.Input, in_ricezione, SqlDbType.Bit, 0)

                    .ExecuteNonQuery()
                    ' Set only after ExecuteNonQuery returns. An exception skips this line, so
                    ' _prezziAggiornati stays False and the caller shows no success message.
                    _prezziAggiornati = True
                End With

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            'Distruggo la connessione
            OLD_FUNCTION.CheckConnection(connection)
        End Try
    End Sub

    Private Sub _bnAnagraficaArticoli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnagraficaArticoli.Click
        Try
            RaiseEvent ORDINI_APRI_ANAGRAFICA_ARTICOLI()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _ordiniRicezioneControl_openFormEasyControl(ByVal codOrdine As String) Handles _ordiniRicezioneControl.openFormEasyControl
        ' Shows A122_OrdiniControlloSemplificato modally for the order code carried by the event,
        ' then closes this form whatever happened in the dialog. The close still goes through
        ' Me_Closing and can be cancelled there.
        Dim frmControlloSemplificato As New A122_OrdiniControlloSemplificato(Me, _
                                                           Nothing, _
                                                           0, _
                                                           0, codOrdine)

        frmControlloSemplificato.ShowDialog(Me)

        Me.Close()
    End Sub

    Private Sub StampaReportValoriBollatiDaOrdiniCompilazione(ByVal sender As Object, ByVal e As System.EventArgs, ByVal data As Date) Handles _ordiniCompilazioneControl.onClickBnReportValoriBollati
        ' Only the Compilazione control's event is handled here. The date argument is passed
        ' unchanged to StampaReportValoriBollati.
        Try
            Dim dati As Values.DatiReportDocumentoGenerico = CType(sender, LIBOrdini.OrdiniCompilazione).DatiOrdineCompilazione

            ' stampo il report
            StampaReportValoriBollati(dati, data)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub StampaReportValoriBollati(ByVal dati As Values.DatiReportDocumentoGenerico, _
                                          ByVal data As Date)
        'Parametri report
        Try
            'Stampa report valoribollati
            Dim myDs As New DataSet("SETDATI")
            ' Rows are loaded before any parameter is built. With no rows the method exits without
            ' a message of its own, although GetDatiForReportValoriBollati may already have shown
            ' one.
            myDs.Tables.Add(GetDatiForReportValoriBollati(dati.CodiceOrdine))

            If myDs.Tables("RPT_REPORTVALORIBOLLATI").Rows.Count = 0 Then
                Exit Sub
            End If

            ' Bound 15 gives 16 named parameters, mostly from AppParameters and the _VG_poste_
            ' globals. The names must match the fields of the report template.
            Dim parametriRPT(15) As Values.ParametroReport
            parametriRPT(0).NomeCampo = "cognome"
            parametriRPT(0).Valore = AppParameters.Cognome_u88datafax
            parametriRPT(1).NomeCampo = "nome"
            parametriRPT(1).Valore = AppParameters.nome_u88datafax
            parametriRPT(2).NomeCampo = "nrivendita"
            parametriRPT(2).Valore = AppParameters.Nrivendita
            parametriRPT(3).NomeCampo = "ragsoc"
            parametriRPT(3).Valore = AppParameters.Proprietario
            parametriRPT(4).NomeCampo = "via"
            parametriRPT(4).Valore = AppParameters._proprietarioIndirizzo
            parametriRPT(5).NomeCampo = "cap"
            parametriRPT(5).Valore = AppParameters.ProprietarioCAP
            parametriRPT(6).NomeCampo = "cfis"
            parametriRPT(6).Valore = AppParameters.ProprietarioCFIS
            parametriRPT(7).NomeCampo = "piva"
            parametriRPT(7).Valore = AppParameters.ProprietarioPIVA
            parametriRPT(8).NomeCampo = "tel"
            parametriRPT(8).Valore = AppParameters.tel_u88datafax
            parametriRPT(9).NomeCampo = "fax"
            parametriRPT(9).Valore = _VG_poste_fax
            parametriRPT(10).NomeCampo = "cell"
            parametriRPT(10).Valore = _VG_poste_cell
            parametriRPT(11).NomeCampo = "codice"
            parametriRPT(11).Valore = _VG_poste_codiceCliente
            parametriRPT(12).NomeCampo = "mail"
            parametriRPT(12).Valore = _VG_poste_mail
            parametriRPT(13).NomeCampo = "citta"
            parametriRPT(13).Valore = AppParameters.ProprietarioCitta
            parametriRPT(14).NomeCampo = "prov"
            parametriRPT(14).Valore = AppParameters.ProprietarioProvincia
            parametriRPT(15).NomeCampo = "data"
            ' CStr formats the date with the current culture settings.
            parametriRPT(15).Valore = CStr(data)

            Dim myFrmViewer As New NuovaReportViewer
            Dim nomeRPT As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\POSTE_templates\report_Valori_bollati.rpt"
            ' Unlike the ReportTABACCHI call, a save folder is passed here. The info message after
            ' the modal viewer names that same folder.
            myFrmViewer.VisualizzaReport(nomeRPT, parametriRPT, myDs, "C:\PROGETTI_RETAIL\MASTER\Reports\Effettivi\POSTE")
            myFrmViewer.ShowDialog(Me)
            VisualizzazioneMessaggi.MSG_INFO("La stampa è stata salvata in: C:\PROGETTI_RETAIL\MASTER\Reports\Effettivi\POSTE", True)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Function GetDatiForReportValoriBollati(ByVal codiceOrdine As String) As DataTable
        ' Runs SP_READ_VALORIBOLLATI for the order and company key. Besides the rows it returns
        ' @esito as an output value. A value over the amount quoted in the info message only adds
        ' that message; the rows are returned either way.
        Dim connection As New SqlConnection, _
            cmd As SqlCommand = Nothing, _
            da As SqlDataAdapter = Nothing, _
            dt As New DataTable("RPT_REPORTVALORIBOLLATI")
        Try
            Dim param As SqlParameter = Nothing

            If IsNothing(connection) Then connection = New SqlConnection

            With connection
                .ConnectionString = getStringConnection(ElriTor.Values.Applicativo.ORDINI)
                .Open()
                cmd = connection.CreateCommand

                With cmd
                    .CommandTimeout = 0
                    .CommandText = "SP_READ_VALORIBOLLATI"
                    .CommandType = CommandType.StoredProcedure
                    .Parameters.Clear()
                End With
                Call AddParameter(cmd, "@codOrdine", ParameterDirection.Input, codiceOrdine, SqlDbType.NChar, 16)
                Call AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)

                ' Output parameter created with value 0. The procedure sets its final value, which
                ' is readable only after Fill.
                param = AddParameter(cmd, "@esito", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                da = New SqlDataAdapter(cmd)
                da.Fill(dt)

                ' Read after Fill, once the procedure has finished and set its output. Example: an
                ' @esito of 300 is above 258.23, so the message appears; 258.23 exactly does not
                ' trigger it.
                If param.Value > 258.23 Then
                    VisualizzazioneMessaggi.MSG_INFO("La merce ordinata sarà ricevuta in più plichi in quanto supera il valore di € 258,23", True)
                End If
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            'Distruggo la connessione
            GestioneDB.DestroyConnection(connection)
        End Try


        Return dt
    End Function

    Private Sub StampaReportU88Patentino(ByVal sender As Object, ByVal e As System.EventArgs, ByVal data As Date) Handles _ordiniCompilazioneControl.onClickBnReportU88Pat
        ' Compilazione-only report event. dati and data are handed to stampaReportU88Pat.
        Try
            Dim dati As Values.DatiReportDocumentoGenerico = CType(sender, LIBOrdini.OrdiniCompilazione).DatiOrdineCompilazione

            ' stampo il report
            stampaReportU88Pat(dati, data)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub stampaReportU88Pat(ByVal dati As Values.DatiReportDocumentoGenerico, _
                                   ByVal data As Date)
        'Parametri report
        Try
            ' Bound 13 gives 14 named parameters, filled only after the row check passes.
            Dim parametriRPT(13) As Values.ParametroReport
            Dim myDs As New DataSet("SETDATI")
            Dim qtaTotKg As SqlParameter = Nothing
            Dim impTot As SqlParameter = Nothing
            Dim agio As SqlParameter = Nothing
            Dim impNetto As SqlParameter = Nothing
            ' GetDatiForU88Pat fills the four ByRef SqlParameter variables with the procedure's
            ' output totals. The zero-row check must come before any read of their Value: after a
            ' failed fetch the table is empty and the parameters may still be Nothing, and the
            ' early exit is what keeps those reads from failing.
            myDs.Tables.Add(GetDatiForU88Pat(dati.CodiceOrdine, qtaTotKg, impTot, agio, impNetto))

            If myDs.Tables("RPT_REPORTU88PATENTINO_FOR_ORDINI").Rows.Count = 0 Then
                Exit Sub
            End If

            ' The quantity total goes in as its plain string. The money values below pass through
            ' OLD_FUNCTION.addDoubleZero.
            parametriRPT(0).NomeCampo = "totaleQuantita"
            parametriRPT(0).Valore = qtaTotKg.Value.ToString
            parametriRPT(1).NomeCampo = "totaleImportoLordo"
            parametriRPT(1).Valore = OLD_FUNCTION.addDoubleZero(impTot.Value.ToString)
            parametriRPT(2).NomeCampo = "aggi"
            parametriRPT(2).Valore = OLD_FUNCTION.addDoubleZero(agio.Value.ToString)       'aggi
            parametriRPT(3).NomeCampo = "importoNetto"
            parametriRPT(3).Valore = OLD_FUNCTION.addDoubleZero(impNetto.Value.ToString)
            ' daziDoganali is always built from "0", and importoComplessivo repeats impTot, the
            ' same value as totaleImportoLordo.
            parametriRPT(4).NomeCampo = "daziDoganali"
            parametriRPT(4).Valore = OLD_FUNCTION.addDoubleZero("0")
            parametriRPT(5).NomeCampo = "importoComplessivo"
            parametriRPT(5).Valore = OLD_FUNCTION.addDoubleZero(impTot.Value.ToString)
            parametriRPT(6).NomeCampo = "numeroU88"
            ' The parameters from here on come from the document data: recipient lines for the
            ' address, company lines for the shop.
            parametriRPT(6).Valore = dati.NumeroDocumento.ToString
            parametriRPT(7).NomeCampo = "comune"
            parametriRPT(7).Valore = dati.DestinatarioR3.ToString
            parametriRPT(8).NomeCampo = "via"
            parametriRPT(8).Valore = dati.DestinatarioR2.ToString
            parametriRPT(9).NomeCampo = "cliente"
            parametriRPT(9).Valore = dati.AziendaR1
            parametriRPT(10).NomeCampo = "viarivendita"
            parametriRPT(10).Valore = dati.AziendaR2
            parametriRPT(11).NomeCampo = "comuneRivendita"
            parametriRPT(11).Valore = dati.AziendaR3
            parametriRPT(12).NomeCampo = "nrivendita"
            ' nrivendita is always the fixed text "_".
            parametriRPT(12).Valore = "_"
            parametriRPT(13).NomeCampo = "cognome"
            parametriRPT(13).Valore = dati.DestinatarioR1.ToString

            Dim myFrmViewer As New NuovaReportViewer
            Dim nomeRPT As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\U88_PATENTINO Templates\U88_PATENTINO_FOR_ORDINI.rpt"
            myFrmViewer.VisualizzaReport(nomeRPT, parametriRPT, myDs, "C:\PROGETTI_RETAIL\MASTER\Reports\Effettivi\U88_PATENTINO")
            myFrmViewer.ShowDialog(Me)
            VisualizzazioneMessaggi.MSG_INFO("La stampa è stata salvata in: C:\PROGETTI_RETAIL\MASTER\Reports\Effettivi\U88_PATENTINO", True)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Function GetDatiForU88Pat(ByVal codice As String, ByRef qtaTotKg As SqlParameter, _
                                      ByRef impTot As SqlParameter, ByRef agio As SqlParameter, _
                                      ByRef impNetto As SqlParameter) As DataTable
        Dim connection As New SqlConnection, _
            cmd As SqlCommand = Nothing, _
            da As SqlDataAdapter = Nothing, _
            dt As New DataTable("RPT_REPORTU88PATENTINO_FOR_ORDINI")
        Try
            Dim param As SqlParameter = Nothing

            If IsNothing(connection) Then connection = New SqlConnection

            With connection
                .ConnectionString = getStringConnection(ElriTor.Values.Applicativo.ORDINI)
                .Open()
                cmd = connection.CreateCommand

                With cmd
                    .CommandTimeout = 0
                    .CommandText = "SP_U88_PATENTINO_IN_ORDINI"
                    .CommandType = CommandType.StoredProcedure
                    .Parameters.Clear()
                End With
                Call AddParameter(cmd, "@codOrdine", ParameterDirection.Input, codice, SqlDbType.NChar, 16)
                ' The output parameters are assigned straight into the caller's variables, so the
                ' caller holds the same objects whose Value the procedure sets.
                qtaTotKg = AddParameter(cmd, "@qTotKg", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                impTot = AddParameter(cmd, "@impTot", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                agio = AddParameter(cmd, "@agio", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                impNetto = AddParameter(cmd, "@impNetto", ParameterDirection.Output, 0, SqlDbType.Float, 0)

                da = New SqlDataAdapter(cmd)
                ' Fill opens a reader and closes it when it finishes, and the output values become
                ' readable after that point.
                da.Fill(dt)
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        Finally
            'Distruggo la connessione
            OLD_FUNCTION.CheckConnection(connection)
        End Try


        Return dt
    End Function
#End Region

#End Region
#End Region
End Class
