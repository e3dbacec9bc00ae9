Imports System.ComponentModel
Imports ElriTor
Imports System.IO
Imports ElriTor.Values
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneMemoria

''' <summary>
''' Screen for the statistic prints (main-form tile I02). The user picks one statistic, a date
''' range and any of the lookup filters; the filter codes come back from the generalized search,
''' opened in mode StampeStatistiche, through BufferRicerca. The codes and dates are then handed
''' to the report viewer.
''' </summary>
Public Class A091_StampeStatistiche

    ''' <summary>
    ''' Built in the constructor and disposed in Me_FormClosed; it stays Nothing if the constructor
    ''' fails before building it.
    ''' </summary>
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A091_StampeStatistiche"

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' In pixels, added to the title height and border width of the rescale. Both are set to 0 when
    ''' no MDI container is given.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Each run of a statistic assigns a new viewer here, so the field refers only to the most
    ''' recent one.
    ''' </summary>
    Dim frmViewer As ReportViewer

    ''' <summary>
    ''' One entry per filter button: table searched, value asked of the search dialog, code found.
    ''' </summary>
    Private _filtri As New Dictionary(Of String, String)

    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try
            InitializeComponent()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 834
                .Height = 581
                .Font = New System.Drawing.Font(.Font.FontFamily, CSng(8.25D), .Font.Style)
                .Location = New Point(0, 0)
                ' The offsets must be final before the rescale object below is built, because it
                ' reads them.
                If (IsNothing(._contenitoreMDI) = False) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' The reference resolution is 1024x768 and the base size is 834x581. The base size
            ' must match the Width and Height set above, or controls are scaled from the wrong
            ' size.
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

            ' Defaults the range to the first day of the current month. For example, on the 17th,
            ' AddDays(1 - 17) moves back 16 days to the 1st.
            _dtpDal.Value = Today.AddDays(1 - Today.Day)
            _dtpAl.Value = Today
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

#Region "Gestione Result Ricerca Avanzata"

    ''' <summary>
    ''' Stays Nothing unless BufferRicerca is set while the search dialog is open. _bnFiltro_Click
    ''' uses this to tell a pick from a search closed without one.
    ''' </summary>
    Private _codiceTrovato As String
    Private _descrizioneTrovata As String

    ''' <summary>
    ''' Receives the code and description picked in the search dialog.
    ''' </summary>
    Public WriteOnly Property BufferRicerca() As RisultatiRicercaGenerica
        Set(ByVal value As RisultatiRicercaGenerica)
            Try
                ' A Nothing value throws here, and the Catch shows it, so a failed hand-back
                ' leaves the previous code in place.
                _codiceTrovato = value.Codice
                _descrizioneTrovata = value.Descrizione
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property

#End Region

#Region "Filtri"

    ''' <summary>
    ''' Opens the generalized search for the filter of the pressed button. A search closed without
    ''' a pick leaves the filter as it was.
    ''' </summary>
    Private Sub _bnFiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnSettore.Click, _bnGruppo.Click, _bnCategoria.Click, _bnProdotto.Click, _bnFornitore.Click, _bnMarca.Click
        Try
            ' The button's Tag is the table name and is also the key under which the code is
            ' stored in _filtri.
            Dim tabella As String = CStr(CType(sender, Button).Tag)
            Dim valore As ValueCallerToReturned
            Dim testo As TextBox
            Select Case tabella
                Case "SETTORI" : valore = ValueCallerToReturned.Settori : testo = _txtSettore
                Case "GRUPPI" : valore = ValueCallerToReturned.Gruppi : testo = _txtGruppo
                Case "CATEGORIE" : valore = ValueCallerToReturned.Categorie : testo = _txtCategoria
                Case "ARTICOLIFORNITORI" : valore = ValueCallerToReturned.Articoli : testo = _txtProdotto
                Case "FORNITORI" : valore = ValueCallerToReturned.Fornitori : testo = _txtFornitore
                ' Any Tag not matched above goes to the brand filter. _bnEsegui_Click reads that
                ' filter under the key "MARCHE", so the brand button's Tag must be exactly that.
                Case Else : valore = ValueCallerToReturned.Marche : testo = _txtMarca
            End Select

            ' Cleared before the dialog opens, so a code left over from an earlier search cannot
            ' be taken as a new pick.
            _codiceTrovato = Nothing
            Dim frm As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, tabella, valore, ModalityQuery.StampeStatistiche, "", Applicativo.Retail)
            frm.ShowDialog(Me)

            If Not IsNothing(_codiceTrovato) Then
                ' The indexer adds the key or overwrites it, so a second pick for the same table
                ' replaces the earlier code.
                _filtri(tabella) = _codiceTrovato
                testo.Text = _descrizioneTrovata
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns "" for a filter that was never picked or that Pulisci has cleared.
    ''' </summary>
    Private Function Filtro(ByVal tabella As String) As String
        If _filtri.ContainsKey(tabella) Then Return _filtri(tabella)
        Return ""
    End Function

    Private Sub _bnPulisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnPulisci.Click
        ' The codes and the texts are cleared together, so no code remains without the text that
        ' shows it.
        _filtri.Clear()
        For Each t As TextBox In New TextBox() {_txtSettore, _txtGruppo, _txtCategoria, _txtProdotto, _txtFornitore, _txtMarca}
            t.Text = ""
        Next
    End Sub

#End Region

#Region "Esecuzione Stampa"

    Private Sub _bnEsegui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsegui.Click

        Try
            ' Only the dates are compared, so a range that starts and ends on the same day is
            ' accepted.
            If _dtpDal.Value.Date > _dtpAl.Value.Date Then
                MSG_INFO("La data iniziale segue la data finale.")
                Exit Sub
            End If

            ' Sales selects the articles-in-date report. Any other choice gets the stock-in-date
            ' report.
            If _rbVendite.Checked Then
                frmViewer = New ReportViewer(Report.LISTAARTICOLICONFEZIONIINDATA, Applicativo.Retail)
            Else
                frmViewer = New ReportViewer(Report.LISTAGIACENZEINDATA, Applicativo.Retail)
            End If

            frmViewer.DataInizioVendita = _dtpDal.Value.Date
            ' Extends the end to the last minute of the chosen day. For example, an end date of 10
            ' March becomes 10 March 23:59.
            frmViewer.DataFineVendita = _dtpAl.Value.Date.AddDays(1).AddMinutes(-1)
            frmViewer.codSettore = Filtro("SETTORI")
            frmViewer.codGruppo = Filtro("GRUPPI")
            frmViewer.codCategoria = Filtro("CATEGORIE")
            frmViewer.codProdotto = Filtro("ARTICOLIFORNITORI")
            frmViewer.codFornitore = Filtro("FORNITORI")
            frmViewer.codMarca = Filtro("MARCHE")
            ' The product description is passed as the text shown in the box, which is "" after
            ' Pulisci.
            frmViewer.descProdotto = _txtProdotto.Text

            Cursor.Current = Cursors.WaitCursor
            ' The viewer changes the working directory; it is set back once the viewer is up.
            Dim pathReport As String = Directory.GetCurrentDirectory
            frmViewer.Visible = True
            ' Runs after the viewer is made visible, so the directory saved above is the one
            ' restored.
            Directory.SetCurrentDirectory(pathReport)
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Close()
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Guards against the case where the constructor failed before the rescale object was
            ' built.
            If Not IsNothing(_CLSrescaleForm) Then _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            ' A False result is turned into an exception with ERROR_CLEAR_HM, so it is reported
            ' the same way as any other closing error.
            If Not Clean_GC() Then
                Throw New System.Exception(Libreria_Impostazioni.ERROR_CLEAR_HM)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

End Class
