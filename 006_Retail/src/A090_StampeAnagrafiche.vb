' Lets the user pick one of fourteen report radio buttons, optionally narrow it with one lookup
' filter, and open a ReportViewer for that report with the execute button. Each filter button
' checks its filter radio and opens Z010_RicercaGeneralizzata modally. When that dialog returns,
' it copies the shared _codiceTrovato/_descrizioneTrovata pair into that filter's code field and
' text box; BufferRicerca is the member that writes this pair. The report radio handlers enable or
' disable the filter rows, and a filter radio that loses its check empties both the shared pair
' and its own code. getCodiceStatisticaRichiesta turns the checked report radio into a numeric
' code, which _bnEsegui_Click maps to a Report value before handing the filter codes to the
' viewer. Every Try block in the class reports its exception through MSG_ERR and TraceErr instead
' of letting it escape.
Imports System.ComponentModel
Imports ElriTor
Imports System.IO
Imports ElriTor.Values
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.OLD_FUNCTION
Imports Retail.ReportViewer
Imports ElriTor.GestioneMemoria

Public Class A090_StampeAnagrafiche

#Region "Inizializzazione form"

    ''' <summary>
    ''' Built in the constructor and disposed in Me_FormClosed. It stays Nothing if the constructor
    ''' fails before reaching it, and then the Dispose call on closing throws; that exception is
    ''' reported like any other error.
    ''' </summary>
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A090_StampeAnagrafiche"
    Private Const MSGPREFX As String = "0063"

    ''' <summary>
    ''' Set from the constructor. A container that is not Nothing makes this form an MDI child of
    ''' it; with no container the MDI offsets below are forced to zero.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing

    ''' <summary>
    ''' Added to the title height and border width handed to the rescaler. Example: offsetMDIY 20
    ''' with a container adds 20 to _VG_SCALING_titoloHeightFTW; the same 20 without a container
    ''' becomes 0.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    Dim _ds As DataSet
    Dim _da As SqlClient.SqlDataAdapter
    Dim _conn As SqlClient.SqlConnection

    ''' <summary>
    ''' Replaced by a new viewer each time the execute button resolves a report code; only the
    ''' latest viewer stays referenced by this field.
    ''' </summary>
    Dim frmViewer As ReportViewer

#Region "Funzioni Form"

    ''' <summary>
    ''' InitializeComponent must run first, because the size, font and caption steps that follow
    ''' write to controls it creates. The rest of the order is: store the arguments, fix the
    ''' geometry, build the rescaler, then assign captions.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try
            ' This call is required by the Windows Form Designer.
            InitializeComponent()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' The fixed 834x581 size is the same pair given as the last two rescaler arguments.
            ' The font keeps its family and style but is forced to 8.25 points.
            With Me
                .Width = 834
                .Height = 581
                .Font = New System.Drawing.Font(.Font.FontFamily, CSng(8.25D), .Font.Style)
                .Location = New Point(0, 0)
                ' IsNothing tests the stored container. When it is Nothing, both offsets are
                ' zeroed before the rescaler is built, so a standalone form is scaled with the
                ' plain _VG_SCALING_ values only.
                If (IsNothing(._contenitoreMDI) = False) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' The rescaler receives this form, a 1024x768 reference size, the title height plus
            ' the Y offset, the border width plus the X offset, the other _VG_SCALING_ globals,
            ' and the form's own 834x581 size. It is created after the geometry above has been
            ' set.
            _CLSrescaleForm = New GestioneRidimensionamentoForm( _
                                      CType(Me, Control), _
                                      1024, _
                                      768, _
                                      (_VG_SCALING_titoloHeightFTW + _offsetMDIY), _
                                      (_VG_SCALING_bordoWidthFTW + _offsetMDIX), _
                                      _VG_SCALING_bordoHeightFTW, _
                                      _VG_SCALING_offsetFonts, _
                                      _VG_SCALING_antisbordo, _
                                     834, _
                                     581)

            'IMPOSTAZIONI GENERALI FORM

            'CARICAMENTO IMMAGINI
            CaricaImmagini()

            'CARICAMENTO TITOLI - TESTI - MESSAGGI - STRINGHE
            CaricaTesti()

            'CARICAMENTO DEI TOOLTIPS
            If _VG_errMode = 144 Then
            End If

            ' The DataSet is created last, so it stays Nothing if any earlier step throws.
            _ds = New DataSet
        Catch ex As Exception
            ' A failure at any step of construction is reported and swallowed. The caller still
            ' gets a form object, possibly with captions or the rescaler missing.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub CaricaImmagini()

        Try
            With Me
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Assigns every caption from _DG using the keys 00630001 to 00630038, in the order the
    ''' controls are written here. The window title gets three leading spaces.
    ''' </summary>
    Private Sub CaricaTesti()

        Try
            'TITOLO FINESTRA
            With Me
                'RADIO BUTTON STAMPE
                .Text = "   " + _DG("00630001")
                Me._rbGruppi.Text = _DG("00630002")

                'GRUPPO STATISTICA
                Me._gbStatistiche.Text = _DG("00630003")
                Me._rbArticoli.Text = _DG("00630004")
                Me._rbConfezioni.Text = _DG("00630005")
                Me._rbMarche.Text = _DG("00630006")
                Me._rbFornitori.Text = _DG("00630007")
                Me._rbCategorie.Text = _DG("00630008")
                Me._rbSettori.Text = _DG("00630009")
                Me._rbClienti.Text = _DG("00630010")
                Me._rbVettori.Text = _DG("00630011")
                Me._rbEmittentiBP.Text = _DG("00630012")
                Me._rbBanche.Text = _DG("00630013")
                Me._rbTurni.Text = _DG("00630014")
                Me._rbOperatori.Text = _DG("00630015")
                Me._rbAnaEdicola.Text = _DG("00630016")

                'GRUPPO FILTRI
                Me._gbFiltri.Text = _DG("00630017")
                Me._rbSettore.Text = _DG("00630018")
                Me._bnSettore.Text = _DG("00630019")
                Me._rbGruppo.Text = _DG("00630020")
                Me._bnGruppo.Text = _DG("00630021")
                Me._rbCategoria.Text = _DG("00630022")
                Me._bnCategoria.Text = _DG("00630023")
                Me._rbProdotti.Text = _DG("00630024")
                Me._bnProdotti.Text = _DG("00630025")
                Me._rbFornitore.Text = _DG("00630026")
                Me._bnFornitore.Text = _DG("00630027")
                Me._rbReparti.Text = _DG("00630028")
                Me._bnReparti.Text = _DG("00630029")
                Me._rbAliquoteIva.Text = _DG("00630030")
                Me._bnAliquoteIva.Text = _DG("00630031")
                Me._rbMarca.Text = _DG("00630032")
                Me._bnMarche.Text = _DG("00630033")
                Me._rbEdicola.Text = _DG("00630034")
                Me._bnEdicola.Text = _DG("00630035")
                Me._bnEsegui.Text = _DG("00630036")

                'BUTTONS
                Me._lblOutOperazione.Text = _DG("00630037")
                ' The cancel button's caption is later replaced with key 00630501 after a
                ' confirmed reset, and it is set back here only when CaricaTesti runs again.
                Me._bnAnnulla.Text = _DG("00630038")

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Runs for every close, including the direct Close from the cancel button. The question is
    ''' asked only when CheckSomeTextIsNotEmpty finds a text or combo box with text. Setting
    ''' e.Cancel when MSG_QUESTION returns False keeps the form open with its inputs untouched.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try

            If (CheckSomeTextIsNotEmpty() = True) Then

                If (MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True) = False) Then
                    e.Cancel = True
                End If

            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Releases the rescaler first, then calls Clean_GC. A False result from Clean_GC is turned
    ''' into an exception, so it reaches the same MSG_ERR report as a failed Dispose.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try

            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not Clean_GC() Then Throw New Exception(ERROR_CLEAR_HM)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' With clean True, the default, the whole form goes through ClearInput before focus moves.
    ''' startObject is typed Object, so Focus is bound late at run time, and an object without that
    ''' method raises an exception here.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)

        If clean Then
            ClearInput(Me)
        End If
        startObject.Focus()

    End Sub

    ''' <summary>
    ''' Refills a combo box from a table. The result is one empty entry followed by what
    ''' WriteOnComboBox adds for the first column of each row, converted with ToString.
    ''' </summary>
    Private Sub LoadCombo(ByVal c As ComboBox, ByVal tb As DataTable)

        Dim dr As DataRow

        Try

            ' Items are cleared before the table is read. A Nothing table therefore throws on
            ' tb.Rows after the blank entry is added, leaving the combo with exactly that one
            ' empty item.
            c.Items.Clear()

            ' The empty item goes in ahead of the rows, so a blank choice sits at index 0.
            c.Items.Add("")
            For Each dr In tb.Rows
                WriteOnComboBox(c, dr(0).ToString)
            Next

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True as soon as one inspected TextBox or ComboBox has a Text other than the empty
    ''' string. The cancel button and the closing handler use it to decide between asking and acting
    ''' directly.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean

        Try

            For Each c As Control In Me.Controls
                ' Types are compared by their full name as a string, so only the exact GroupBox,
                ' TextBox and ComboBox classes match, and derived classes are skipped. For a
                ' GroupBox, only its direct children are examined; boxes inside a further
                ' container within it are not reached.
                If c.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each cChild As Control In c.Controls
                        If cChild.GetType.ToString.Equals("System.Windows.Forms.TextBox") _
                        Or cChild.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not cChild.Text = "" Then
                                Return True
                            End If
                        End If
                    Next
                Else
                    ' For a top-level control that is not a GroupBox, the loop scans every
                    ' top-level control again. A text or combo box placed directly on the form is
                    ' therefore caught as soon as the outer loop meets any non-GroupBox control.
                    For Each cForm As Control In Me.Controls
                        If cForm.GetType.ToString.Equals("System.Windows.Forms.TextBox") _
                                           Or cForm.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not cForm.Text = "" Then
                                Return True
                            End If
                        End If
                    Next
                End If
            Next
            Return False

        Catch ex As Exception
            ' After the report, execution reaches End Function without a Return, so the caller
            ' gets False, the Boolean default. Closing or cancelling then goes ahead without a
            ' question.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Function

    ''' <summary>
    ''' Blanks the nine filter code fields. It does not touch the shared lookup pair or the text
    ''' boxes; in bnAnnulla_Click the Clear call made just before it handles the inputs.
    ''' </summary>
    Private Sub ResetFilters()

        _codSettore = ""
        _codGruppo = ""
        _codCategoria = ""
        _codProdotto = ""
        _codFornitore = ""
        _codAliquotaIva = ""
        _codReparto = ""
        _codMarca = ""
        _codEdicola = ""

    End Sub

#End Region

#Region "Gestione Result Ricerca Avanzata"

    ''' <summary>
    ''' Shared result of the last lookup, used by all nine filter buttons. In this class only
    ''' BufferRicerca fills it and the filter radios' CheckedChanged handlers reset it to empty
    ''' strings. It is Nothing until one of those runs.
    ''' </summary>
    Private _codiceTrovato As String
    Private _descrizioneTrovata As String

    ''' <summary>
    ''' Write-only entry point that copies Codice and Descrizione into the shared pair. A Nothing
    ''' value throws on the first read; that exception is reported and the pair keeps its previous
    ''' contents.
    ''' </summary>
    Public WriteOnly Property BufferRicerca() As RisultatiRicercaGenerica
        Set(ByVal value As RisultatiRicercaGenerica)
            Try

                _codiceTrovato = value.Codice
                _descrizioneTrovata = value.Descrizione

            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property

#End Region

#End Region

#Region "Bottoni Form"

    ''' <summary>
    ''' Works as reset or close. If some input has text and the question is confirmed, it clears the
    ''' form, puts focus on _rbArticoli, blanks the filter codes and switches its own caption to key
    ''' 00630501. If the question is declined, nothing changes. If nothing is typed, it closes at
    ''' once, and Me_Closing then finds nothing to ask about.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click

        Try

            If CheckSomeTextIsNotEmpty() Then
                If MSG_QUESTION(WARNINGCANCELOPERATION, True) Then
                    Clear(_rbArticoli)
                    ResetFilters()
                    Me._bnAnnulla.Text = _DG("00630501")
                End If
            Else
                Close()
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

#End Region

#Region "Filtri"

    ''' <summary>
    ''' Filter codes handed to the viewer. Each starts as an empty string, which is what the viewer
    ''' receives for a filter that was never chosen or has since been cleared.
    ''' </summary>
    Private _tipoStatistica As Integer
    Private _codSettore As String = ""
    Private _codGruppo As String = ""
    Private _codCategoria As String = ""
    Private _codProdotto As String = ""
    Private _codFornitore As String = ""
    Private _codReparto As String = ""
    Private _codAliquotaIva As String = ""
    Private _codMarca As String = ""
    Private _codEdicola As String = ""

#Region "Select comboBox"


    ''' <summary>
    ''' Checks the matching filter radio first. If that unchecks another filter radio in the same
    ''' container, that radio's handler empties the shared pair and its own code, so the earlier
    ''' filter is dropped before the lookup. The dialog then opens modally with this form as owner,
    ''' mode SETTORI, and the same ModalityQuery value that every filter button uses.
    ''' </summary>
    Private Sub _bnSettore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnSettore.Click
        Try

            _rbSettore.Checked = True

            Dim frm As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "SETTORI", _
                                     ValueCallerToReturned.Settori, ModalityQuery.STAMPECUSTOMER_LISTINO_ARTICOLI_DA_PRENDERE_ORDINI, "", Applicativo.Retail)
            frm.ShowDialog(Me)

            ' The code is copied only when the shared pair is not Nothing, but the description
            ' goes to the text box either way. If this radio was already checked and the dialog
            ' wrote nothing, the previous pair is applied again; on a first-ever lookup with
            ' nothing written, the code keeps its value and the text box shows empty.
            If Not IsNothing(_codiceTrovato) Then _codSettore = _codiceTrovato
            _txtSettore.Text = _descrizioneTrovata

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow for the group filter, with search mode GRUPPI and the result stored in _codGruppo
    ''' and _txtGruppo.
    ''' </summary>
    Private Sub _bnGruppo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnGruppo.Click
        Try

            _rbGruppo.Checked = True

            Dim frm As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "GRUPPI", _
                                     ValueCallerToReturned.Gruppi, ModalityQuery.STAMPECUSTOMER_LISTINO_ARTICOLI_DA_PRENDERE_ORDINI, "", Applicativo.Retail)
            frm.ShowDialog(Me)

            If Not IsNothing(_codiceTrovato) Then _codGruppo = _codiceTrovato
            _txtGruppo.Text = _descrizioneTrovata

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Category lookup, mode CATEGORIE. Because the radio is checked before ShowDialog, the code of
    ''' a previously active filter is already gone when the dialog opens.
    ''' </summary>
    Private Sub _bnCategoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnCategoria.Click
        Try

            _rbCategoria.Checked = True

            Dim frm As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "CATEGORIE", _
                                     ValueCallerToReturned.Categorie, ModalityQuery.STAMPECUSTOMER_LISTINO_ARTICOLI_DA_PRENDERE_ORDINI, "", Applicativo.Retail)
            frm.ShowDialog(Me)

            If Not IsNothing(_codiceTrovato) Then _codCategoria = _codiceTrovato
            _txtCategoria.Text = _descrizioneTrovata

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Product lookup, mode ARTICOLIFORNITORI. Besides _codProdotto, the text written to
    ''' _txtProdotti is later sent to the viewer as descProdotto.
    ''' </summary>
    Private Sub _bnProdotti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnProdotti.Click
        Try

            _rbProdotti.Checked = True

            Dim frm As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ARTICOLIFORNITORI", _
                                     ValueCallerToReturned.Articoli, ModalityQuery.STAMPECUSTOMER_LISTINO_ARTICOLI_DA_PRENDERE_ORDINI, "", Applicativo.Retail)
            frm.ShowDialog(Me)

            If Not IsNothing(_codiceTrovato) Then _codProdotto = _codiceTrovato
            _txtProdotti.Text = _descrizioneTrovata

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Supplier lookup, mode FORNITORI. The result fills _codFornitore only when the shared code is
    ''' not Nothing.
    ''' </summary>
    Private Sub _bnFornitore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnFornitore.Click
        Try

            _rbFornitore.Checked = True

            Dim frm As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "FORNITORI", _
                                     ValueCallerToReturned.Fornitori, ModalityQuery.STAMPECUSTOMER_LISTINO_ARTICOLI_DA_PRENDERE_ORDINI, "", Applicativo.Retail)
            frm.ShowDialog(Me)

            If Not IsNothing(_codiceTrovato) Then _codFornitore = _codiceTrovato
            _txtFornitore.Text = _descrizioneTrovata

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Department lookup, mode REPARTI, stored in _codReparto and shown in _txtReparti.
    ''' </summary>
    Private Sub _bnReparti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnReparti.Click
        Try

            _rbReparti.Checked = True

            Dim frm As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "REPARTI", _
                                     ValueCallerToReturned.Reparti, ModalityQuery.STAMPECUSTOMER_LISTINO_ARTICOLI_DA_PRENDERE_ORDINI, "", Applicativo.Retail)
            frm.ShowDialog(Me)

            If Not IsNothing(_codiceTrovato) Then _codReparto = _codiceTrovato
            _txtReparti.Text = _descrizioneTrovata

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' VAT-rate lookup, mode ALIQUOTE. The chosen code reaches the viewer through its
    ''' codAliquotaiva property.
    ''' </summary>
    Private Sub _bnAliquoteIva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAliquoteIva.Click
        Try

            _rbAliquoteIva.Checked = True

            Dim frm As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ALIQUOTE", _
                                     ValueCallerToReturned.Aliquote, ModalityQuery.STAMPECUSTOMER_LISTINO_ARTICOLI_DA_PRENDERE_ORDINI, "", Applicativo.Retail)
            frm.ShowDialog(Me)

            If Not IsNothing(_codiceTrovato) Then _codAliquotaIva = _codiceTrovato
            _txtAliquoteIva.Text = _descrizioneTrovata

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Brand lookup, mode MARCHE, stored in _codMarca and shown in _txtMarche.
    ''' </summary>
    Private Sub _bnMarche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnMarche.Click
        Try

            _rbMarca.Checked = True

            Dim frm As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "MARCHE", _
                                     ValueCallerToReturned.Marche, ModalityQuery.STAMPECUSTOMER_LISTINO_ARTICOLI_DA_PRENDERE_ORDINI, "", Applicativo.Retail)
            frm.ShowDialog(Me)

            If Not IsNothing(_codiceTrovato) Then _codMarca = _codiceTrovato
            _txtMarche.Text = _descrizioneTrovata

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Lookup with mode TESTATE. Its description is shown in _txtEdicola; the radio, text box and
    ''' button of this row are enabled by none of the report radio handlers.
    ''' </summary>
    Private Sub _bnEdicola_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEdicola.Click
        Try

            _rbEdicola.Checked = True

            Dim frm As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "TESTATE", _
                                     ValueCallerToReturned.Testate, ModalityQuery.STAMPECUSTOMER_LISTINO_ARTICOLI_DA_PRENDERE_ORDINI, "", Applicativo.Retail)
            frm.ShowDialog(Me)

            If Not IsNothing(_codiceTrovato) Then _codMarca = _codiceTrovato
            _txtEdicola.Text = _descrizioneTrovata

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "RadioButton Checked changed"

    ''' <summary>
    ''' Acts only when the radio loses its check; checking it does nothing here. Clearing the shared
    ''' pair as well as this row's text and code means a later lookup on another row cannot pick up
    ''' this row's result.
    ''' </summary>
    Private Sub _rbSettore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbSettore.CheckedChanged

        If _rbSettore.Checked = False Then

            _codiceTrovato = ""
            _descrizioneTrovata = ""
            _txtSettore.Text = ""
            _codSettore = ""

        End If

    End Sub

    ''' <summary>
    ''' Same clearing rule for the group row. It also fires when a report radio checks _rbSettore
    ''' while this radio was the checked one.
    ''' </summary>
    Private Sub _rbGruppo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbGruppo.CheckedChanged

        If _rbGruppo.Checked = False Then

            _codiceTrovato = ""
            _descrizioneTrovata = ""
            _txtGruppo.Text = ""
            _codGruppo = ""

        End If

    End Sub

    ''' <summary>
    ''' Example, assuming both radios share a container: a category is chosen, then the supplier
    ''' button is pressed. Checking _rbFornitore unchecks this radio, so this handler empties
    ''' _codCategoria and _txtCategoria, and only the supplier code reaches the viewer.
    ''' </summary>
    Private Sub _rbCategoria_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbCategoria.CheckedChanged

        If _rbCategoria.Checked = False Then

            _codiceTrovato = ""
            _descrizioneTrovata = ""
            _txtCategoria.Text = ""
            _codCategoria = ""

        End If

    End Sub

    ''' <summary>
    ''' Clearing _txtProdotti here also blanks the descProdotto value that the execute button reads
    ''' from it.
    ''' </summary>
    Private Sub _rbProdotti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbProdotti.CheckedChanged

        If _rbProdotti.Checked = False Then

            _codiceTrovato = ""
            _descrizioneTrovata = ""
            _txtProdotti.Text = ""
            _codProdotto = ""

        End If

    End Sub

    ''' <summary>
    ''' Supplier row: empties _codFornitore and its text box along with the shared pair.
    ''' </summary>
    Private Sub _rbFornitore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbFornitore.CheckedChanged

        If _rbFornitore.Checked = False Then

            _codiceTrovato = ""
            _descrizioneTrovata = ""
            _txtFornitore.Text = ""
            _codFornitore = ""

        End If

    End Sub

    ''' <summary>
    ''' Department row: empties _codReparto and its text box along with the shared pair.
    ''' </summary>
    Private Sub _rbReparti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbReparti.CheckedChanged

        If _rbReparti.Checked = False Then

            _codiceTrovato = ""
            _descrizioneTrovata = ""
            _txtReparti.Text = ""
            _codReparto = ""

        End If

    End Sub

    ''' <summary>
    ''' VAT-rate row: empties _codAliquotaIva and its text box along with the shared pair.
    ''' </summary>
    Private Sub _rbAliquoteIva_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbAliquoteIva.CheckedChanged

        If _rbAliquoteIva.Checked = False Then

            _codiceTrovato = ""
            _descrizioneTrovata = ""
            _txtAliquoteIva.Text = ""
            _codAliquotaIva = ""

        End If

    End Sub

    ''' <summary>
    ''' Brand row: empties _codMarca and its text box along with the shared pair.
    ''' </summary>
    Private Sub _rbMarca_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbMarca.CheckedChanged

        If _rbMarca.Checked = False Then

            _codiceTrovato = ""
            _descrizioneTrovata = ""
            _txtMarche.Text = ""
            _codMarca = ""

        End If

    End Sub

    ''' <summary>
    ''' Last row of the group: empties _codEdicola, its text box and the shared pair.
    ''' </summary>
    Private Sub _rbEdicola_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbEdicola.CheckedChanged

        If _rbEdicola.Checked = False Then

            _codiceTrovato = ""
            _descrizioneTrovata = ""
            _txtEdicola.Text = ""
            _codEdicola = ""

        End If

    End Sub

#End Region

#Region "RadioButton Stampe change"

    ''' <summary>
    ''' Checked is not tested, so this runs both when the radio is checked and when it is unchecked.
    ''' Checking _rbSettore first unchecks whichever filter radio was active and clears its code.
    ''' The eight rows from Settore to Marca are then enabled, and the Edicola row is disabled.
    ''' </summary>
    Private Sub _rbArticoli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbArticoli.CheckedChanged

        With Me
            ._rbSettore.Checked = True
            ._rbSettore.Enabled = True
            ._txtSettore.Enabled = True
            ._bnSettore.Enabled = True

            ._rbGruppo.Enabled = True
            ._txtGruppo.Enabled = True
            ._bnGruppo.Enabled = True

            ._rbCategoria.Enabled = True
            ._txtCategoria.Enabled = True
            ._bnCategoria.Enabled = True

            ._rbProdotti.Enabled = True
            ._txtProdotti.Enabled = True
            ._bnProdotti.Enabled = True

            ._rbFornitore.Enabled = True
            ._txtFornitore.Enabled = True
            ._bnFornitore.Enabled = True

            ._rbReparti.Enabled = True
            ._txtReparti.Enabled = True
            ._bnReparti.Enabled = True

            ._rbAliquoteIva.Enabled = True
            ._txtAliquoteIva.Enabled = True
            ._bnAliquoteIva.Enabled = True

            ._rbMarca.Enabled = True
            ._txtMarche.Enabled = True
            ._bnMarche.Enabled = True

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False

        End With

    End Sub

    ''' <summary>
    ''' Same layout as _rbArticoli_CheckedChanged: the eight rows from Settore to Marca are enabled
    ''' and the Edicola row is disabled. This radio maps to code 20 in getCodiceStatisticaRichiesta.
    ''' </summary>
    Private Sub _rbConfezioni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbConfezioni.CheckedChanged

        With Me
            ._rbSettore.Checked = True
            ._rbSettore.Enabled = True
            ._txtSettore.Enabled = True
            ._bnSettore.Enabled = True

            ._rbGruppo.Enabled = True
            ._txtGruppo.Enabled = True
            ._bnGruppo.Enabled = True

            ._rbCategoria.Enabled = True
            ._txtCategoria.Enabled = True
            ._bnCategoria.Enabled = True

            ._rbProdotti.Enabled = True
            ._txtProdotti.Enabled = True
            ._bnProdotti.Enabled = True

            ._rbFornitore.Enabled = True
            ._txtFornitore.Enabled = True
            ._bnFornitore.Enabled = True

            ._rbReparti.Enabled = True
            ._txtReparti.Enabled = True
            ._bnReparti.Enabled = True

            ._rbAliquoteIva.Enabled = True
            ._txtAliquoteIva.Enabled = True
            ._bnAliquoteIva.Enabled = True

            ._rbMarca.Enabled = True
            ._txtMarche.Enabled = True
            ._bnMarche.Enabled = True

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With

    End Sub

    ''' <summary>
    ''' Checks _rbSettore and then disables all nine filter rows, leaving that radio checked but
    ''' greyed out. This radio maps to code 30.
    ''' </summary>
    Private Sub _rbMarche_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbMarche.CheckedChanged

        With Me
            ._rbSettore.Checked = True
            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With

    End Sub

    ''' <summary>
    ''' Same all-rows-disabled layout as _rbMarche_CheckedChanged. This radio maps to code 40 and
    ''' Report.ANAGRAFICA_FORNITORI.
    ''' </summary>
    Private Sub _rbFornitori_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbFornitori.CheckedChanged

        With Me
            ._rbSettore.Checked = True
            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With

    End Sub

    ''' <summary>
    ''' All nine filter rows disabled. Maps to code 50 and Report.ANAGRAFICA_CATEGORIE.
    ''' </summary>
    Private Sub _rbCategorie_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbCategorie.CheckedChanged

        With Me
            ._rbSettore.Checked = True
            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With

    End Sub

    ''' <summary>
    ''' All nine filter rows disabled. Maps to code 60 and Report.ANAGRAFICA_GRUPPI.
    ''' </summary>
    Private Sub _rbGruppi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbGruppi.CheckedChanged

        With Me
            ._rbSettore.Checked = True
            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With

    End Sub

    ''' <summary>
    ''' All nine filter rows disabled. Maps to code 70 and Report.ANAGRAFICA_SETTORI.
    ''' </summary>
    Private Sub _rbSettori_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbSettori.CheckedChanged

        With Me
            ._rbSettore.Checked = True
            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With

    End Sub

    ''' <summary>
    ''' All nine filter rows disabled. Maps to code 80 and Report.ANAGRAFICA_CLIENTI.
    ''' </summary>
    Private Sub _rbClienti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbClienti.CheckedChanged

        With Me
            ._rbSettore.Checked = True
            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With

    End Sub

    ''' <summary>
    ''' All nine filter rows disabled. Maps to code 90 and Report.ANAGRAFICA_VETTORI.
    ''' </summary>
    Private Sub _rbVettori_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbVettori.CheckedChanged

        With Me
            ._rbSettore.Checked = True
            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With

    End Sub

    ''' <summary>
    ''' All nine filter rows disabled. Maps to code 100 and Report.ANAGRAFICA_EMITTENTIBP.
    ''' </summary>
    Private Sub _rbEmittentiBP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbEmittentiBP.CheckedChanged

        With Me
            ._rbSettore.Checked = True
            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With

    End Sub

    ''' <summary>
    ''' All nine filter rows disabled. Maps to code 110 and Report.ANAGRAFICA_BANCHEAGENZIE.
    ''' </summary>
    Private Sub _rbBanche_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbBanche.CheckedChanged

        With Me
            ._rbSettore.Checked = True
            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With

    End Sub

    ''' <summary>
    ''' All nine filter rows disabled. Maps to code 120 and Report.ANAGRAFICA_TURNI.
    ''' </summary>
    Private Sub _rbTurni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbTurni.CheckedChanged

        With Me
            ._rbSettore.Checked = True
            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With

    End Sub

    ''' <summary>
    ''' All nine filter rows disabled. Maps to code 130 and Report.ANAGRAFICA_OPERATORI.
    ''' </summary>
    Private Sub _rbOperatori_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbOperatori.CheckedChanged

        With Me
            ._rbSettore.Checked = True
            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With

    End Sub

    ''' <summary>
    ''' The Edicola filter row is disabled here too, as in every other report handler. This radio
    ''' maps to code 140 and Report.ANAGRAFICA_EDICOLA.
    ''' </summary>
    Private Sub _rbAnaEdicola_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbAnaEdicola.CheckedChanged

        With Me
            ._rbSettore.Checked = True
            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With

    End Sub

#End Region

#End Region

#Region "Esecuzione Stampa"

    ''' <summary>
    ''' Maps the code from getCodiceStatisticaRichiesta to a Report value through an If chain that
    ''' must stay in step with that function. Example: with _rbTurni checked the code is 120, so the
    ''' viewer is built for Report.ANAGRAFICA_TURNI.
    ''' </summary>
    <MTAThread()> _
    Private Sub _bnEsegui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsegui.Click

        Try

            Dim codiceReport As Integer = getCodiceStatisticaRichiesta()

            If codiceReport = 10 Then
                frmViewer = New ReportViewer(Report.ANAGRAFICA_ARTICOLI, Applicativo.Retail)
            ElseIf codiceReport = 20 Then
                frmViewer = New ReportViewer(Report.ANAGRAFICA_CONFEZIONI, Applicativo.Retail)
            ElseIf codiceReport = 30 Then
                frmViewer = New ReportViewer(Report.ANAGRAFICA_MARCHE, Applicativo.Retail)
            ElseIf codiceReport = 40 Then
                frmViewer = New ReportViewer(Report.ANAGRAFICA_FORNITORI, Applicativo.Retail)
            ElseIf codiceReport = 50 Then
                frmViewer = New ReportViewer(Report.ANAGRAFICA_CATEGORIE, Applicativo.Retail)
            ElseIf codiceReport = 60 Then
                frmViewer = New ReportViewer(Report.ANAGRAFICA_GRUPPI, Applicativo.Retail)
            ElseIf codiceReport = 70 Then
                frmViewer = New ReportViewer(Report.ANAGRAFICA_SETTORI, Applicativo.Retail)
            ElseIf codiceReport = 80 Then
                frmViewer = New ReportViewer(Report.ANAGRAFICA_CLIENTI, Applicativo.Retail)
            ElseIf codiceReport = 90 Then
                frmViewer = New ReportViewer(Report.ANAGRAFICA_VETTORI, Applicativo.Retail)
            ElseIf codiceReport = 100 Then
                frmViewer = New ReportViewer(Report.ANAGRAFICA_EMITTENTIBP, Applicativo.Retail)
            ElseIf codiceReport = 110 Then
                frmViewer = New ReportViewer(Report.ANAGRAFICA_BANCHEAGENZIE, Applicativo.Retail)
            ElseIf codiceReport = 120 Then
                frmViewer = New ReportViewer(Report.ANAGRAFICA_TURNI, Applicativo.Retail)
            ElseIf codiceReport = 130 Then
                frmViewer = New ReportViewer(Report.ANAGRAFICA_OPERATORI, Applicativo.Retail)
            ElseIf codiceReport = 140 Then
                frmViewer = New ReportViewer(Report.ANAGRAFICA_EDICOLA, Applicativo.Retail)
            Else
                ' Reached when the code is 0, meaning no report radio is checked. The message uses
                ' key 00630503, and the handler leaves before frmViewer is replaced or any cursor
                ' changes.
                MSG_ERR(_DG("00630503"), True)
                Exit Sub
            End If

            ' The eight filter codes are copied as they stand, so a filter that was never set
            ' passes an empty string. The product text box content goes along as descProdotto.
            frmViewer.codSettore = _codSettore
            frmViewer.codGruppo = _codGruppo
            frmViewer.codCategoria = _codCategoria
            frmViewer.codProdotto = _codProdotto
            frmViewer.codFornitore = _codFornitore
            frmViewer.codAliquotaiva = _codAliquotaIva
            frmViewer.codReparto = _codReparto
            frmViewer.codMarca = _codMarca
            frmViewer.descProdotto = _txtProdotti.Text

            ' The wait cursor and the label are shown only while the viewer is being made visible;
            ' both are switched back right after.
            Cursor.Current = Cursors.WaitCursor

            _lblOutOperazione.Visible = True
            ' The working directory is read before the viewer is shown and set back afterwards, so
            ' a change to it made while the viewer becomes visible does not outlast this call.
            Dim pathReport As String
            pathReport = Directory.GetCurrentDirectory
            frmViewer.Visible = True
            Directory.SetCurrentDirectory(pathReport)
            _lblOutOperazione.Visible = False

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

#End Region

#Region "Controllo stampa selezionata"

    ''' <summary>
    ''' Tests the report radios in a fixed order and returns 10 for the first, rising in steps of 10
    ''' to 140 for the last. If several were checked, the first in this order wins.
    ''' </summary>
    Private Function getCodiceStatisticaRichiesta() As Integer

        ' Assigning to the function name sets the return value, so 0 is what the caller gets when
        ' no radio matches; _bnEsegui_Click treats 0 as no selection.
        getCodiceStatisticaRichiesta = 0

        With Me
            If ._rbArticoli.Checked Then
                getCodiceStatisticaRichiesta = 10
            ElseIf ._rbConfezioni.Checked Then
                getCodiceStatisticaRichiesta = 20
            ElseIf ._rbMarche.Checked Then
                getCodiceStatisticaRichiesta = 30
            ElseIf ._rbFornitori.Checked Then
                getCodiceStatisticaRichiesta = 40
            ElseIf _rbCategorie.Checked Then
                getCodiceStatisticaRichiesta = 50
            ElseIf _rbGruppi.Checked Then
                getCodiceStatisticaRichiesta = 60
            ElseIf _rbSettori.Checked Then
                getCodiceStatisticaRichiesta = 70
            ElseIf _rbClienti.Checked Then
                getCodiceStatisticaRichiesta = 80
            ElseIf _rbVettori.Checked Then
                getCodiceStatisticaRichiesta = 90
            ElseIf _rbEmittentiBP.Checked Then
                getCodiceStatisticaRichiesta = 100
            ElseIf _rbBanche.Checked Then
                getCodiceStatisticaRichiesta = 110
            ElseIf _rbTurni.Checked Then
                getCodiceStatisticaRichiesta = 120
            ElseIf _rbOperatori.Checked Then
                getCodiceStatisticaRichiesta = 130
            ElseIf _rbAnaEdicola.Checked Then
                getCodiceStatisticaRichiesta = 140
            End If
        End With

    End Function

#End Region

End Class
