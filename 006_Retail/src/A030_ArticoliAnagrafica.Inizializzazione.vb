' Partial form for viewing, inserting and updating article master data. The constructor sizes the
' form, attaches it to an MDI container and sets up a rescale helper, then loads captions, applies
' user permissions to the price and unit-of-measure controls and resets the panel. Setting
' Articolo fills every control from an article and switches the form to update mode. The cancel
' button and the closing handler undo that: they delete temporary packages, clear the inputs and
' return to insert mode. These paths share _codArticolo, _entParRiordino, _qtaArtSingolo and the
' _ds data set.
Imports ElriTor
Imports System.IO
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel
Imports System.IO.File


Partial Public Class A030_ArticoliAnagrafica
    Inherits System.Windows.Forms.Form

#Region " Membri "

    ' Controlli

    ' Diagrammi

    ' Contratto col form MDI
    Private _offsetMDIX As Decimal = 0
    ''' <summary>
    ''' These offsets are added to the rescale helper's title height and border width. Both are
    ''' forced to 0 when no MDI container is passed.
    ''' </summary>
    Private _offsetMDIY As Decimal = 0

    'deleteModeConfezione
    Private _isDeleteModeConfezione As Boolean = False

    'prezzo articolo da impostare su tutto singolo
    Private _qtaArtSingolo As Double = 0


    'Punti di comando

    ' UPDATE //////////////////////////////////////////
    Private _modalitaAggiornamento As Boolean = False

    ' parametri riordino articolo
    Private _entParRiordino As Entita_StrutturaRiordinoArticolo = New Entita_StrutturaRiordinoArticolo("", "", True)

    ' datasource

    ' temporary id Confezioni
#End Region

#Region " New "
    ''' <summary>
    ''' InitializeComponent must run first because every later step reads or sets controls. Any
    ''' exception is only reported through MSG_ERR, so a partly initialised form can still be
    ''' returned to the caller.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            ' Inizializzazione componenti del form 
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 676
                .Height = 585
                .Font = New Font(.Font.FontFamily, CType(8.25, Single), Me.Font.Style)
                .Location = New Point(0, 0)
                ' With no MDI container the form stays top-level, and the offsets are zeroed so
                ' the rescale helper doesn't allow for a parent frame that isn't there.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            '' Definizione del gestore di ridimensionamento col valore 100 (per il ridimensionamento automatico dei controlli)
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 676, 585)

            ' Carica le immagini da visualizzare (Bottoni, Icone e Immagini)
            CaricaImmagini()

            ' Carica i testi 
            CaricaTesti()

            ' Completa la creazione del form
            If _VG_errMode = Values.ErrorMode.ProductionMode Then

            End If

            ' Starts empty. The cancel handler checks for a CONFEZIONI_TEMPORANEE table before
            ' clearing it, so its absence is expected.
            _ds = New DataSet()

            ' The temporary package id starts at 0 and can later be replaced through
            ' CodiceIdTemporaneoConfezioni.
            _codeIdTemporaneoConfezioni = 0

            ' Missing price permissions hide the label and box together. Missing unit-of-measure
            ' permission below only disables the combos and the weight box, so their values stay
            ' visible.
            _lblPrzAcquisto.Visible = _VG_UTENTE_permessi.ARTICOLI_PREZZOACQUISTO
            _txtPrezzoAcquisto.Visible = _VG_UTENTE_permessi.ARTICOLI_PREZZOACQUISTO

            _lblPrzVendita.Visible = _VG_UTENTE_permessi.ARTICOLI_PREZZOVENDITA
            _txtPrezzoVendita.Visible = _VG_UTENTE_permessi.ARTICOLI_PREZZOVENDITA

            _cmbUdmAcquisto.Enabled = _VG_UTENTE_permessi.ARTICOLI_UNITAMISURE
            _cmbUdmVendita.Enabled = _VG_UTENTE_permessi.ARTICOLI_UNITAMISURE

            _cmbUdmRiordino.Enabled = _VG_UTENTE_permessi.ARTICOLI_UNITAMISURE
            _txtPeso.Enabled = _VG_UTENTE_permessi.ARTICOLI_UNITAMISURE

            ' Loads the global package-discard thresholds before any article exists. The cancel
            ' handler calls this again to restore the same defaults.
            setImpostazioniDefaultScartaConfezioni()

            ' Clear with its default clean=True resets all inputs to their defaults and leaves
            ' focus on the barcode box.
            Clear(_txtCodiceABarre)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
#End Region

#Region " Metodi Aggiuntivi "

#Region " Caricamento Immagini & Testi "

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Sub CaricaTesti()
        Try
            With Me
                ' Every caption is looked up by key through _DG. The insert and cancel button
                ' captions set here stay until switchAggiornaInserisci replaces them with its own
                ' keys.
                .Text = "   " + _DG("00050001")
                ._chkGiacenzaImpostabileComposto.Text = _DG("00050002")
                'label  
                ._gbBarcode.Text = _DG("00050003")

                'optional button   
                ._chkArticoloComposto.Text = _DG("00050004")
                ._bnCopiaDa.Text = _DG("00050005")

                ._gbConfezioni.Text = _DG("00050006")
                ._gbUnita.Text = _DG("00050007")
                ._gbGestione.Text = _DG("00050008")


                'simple buton
                ._bnAnnulla.Text = _DG("00050009")
                ._bnRicerca.Text = _DG("00050010")
                ._bnElimina.Text = _DG("00050011")
                ._bnInserisci.Text = _DG("00050012")

                'label  
                ._gbDetails.Text = _DG("00050013")
                ._gbParametri.Text = _DG("00050014")
                ._gbGeneral.Text = _DG("00050015")

                ._bnMarca.Text = _DG("00050016")
                ._lblDescrTouch.Text = _DG("00050017")

                'optional button
                ._bnFornitore.Text = _DG("00050018")
                ._lblGruppo.Text = _DG("00050019")
                ._lblCategoria.Text = _DG("00050020")
                ._lblMarca.Text = _DG("00050021")
                ._lblDenominazione.Text = _DG("00050022")
                ._lblFornitore.Text = _DG("00050023")

                ._bnCategoria.Text = _DG("00050024")
                ._bnGruppo.Text = _DG("00050025")

                ._chkVenditaLibera.Text = _DG("00050026")
                ._bnArtFornitore.Text = _DG("00050027")

                'label 
                ._lblPrzAcquisto.Text = _DG("00050028")
                ._lblAgio.Text = _DG("00050029")
                ._lblPrzVendita.Text = _DG("00050030")
                ._lblCodFornitore.Text = _DG("00050031")
                'optional button
                ._bnStampaBarcode.Text = _DG("00050032")

                'label
                ._lblUdmVendita.Text = _DG("00050033")
                ._lblUdmAcquisto.Text = _DG("00050034")
                ._lblUdmRiordino.Text = _DG("00050035")
                ._lblPeso.Text = _DG("00050036")

                ._lblQta.Text = _DG("00050037")
                'optional button
                ._bnConfezione.Text = _DG("00050038")
                ._lblNotes.Text = _DG("00050039")
                ._lblImmagine.Text = _DG("00050040")
                ._bnImmagine.Text = _DG("00050041")

                ._chkInPromozione.Text = _DG("00050042")
                ._bnScartaConfezioni.Text = _DG("00050043")
                ._bnQta.Text = _DG("00050044")
                ._bnParametriRiordino.Text = _DG("00050045")
                ._chkVisualizzazaSuStatistica.Text = _DG("00050046")

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#End Region

#End Region

#Region " Eventi Form "
    ''' <summary>
    ''' Closing with any input filled asks for confirmation. A refusal keeps the form open;
    ''' acceptance clears the panel and resets the single-item quantity. In both the accepted case
    ''' and the empty-input case, temporary packages are deleted so none outlive the form.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

            If CheckSomeTextIsNotEmpty() Then
                If MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING) = False Then
                    ' Cancelling here stops the close, so FormClosed and its cleanup don't run.
                    e.Cancel = True
                    Exit Sub
                Else
                    Clear(Me._txtCodiceABarre)
                    DeleteConfezioniTemporanee()
                    _qtaArtSingolo = 0
                End If
            Else
                DeleteConfezioniTemporanee()
            End If


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Runs only after a close that wasn't cancelled, so the rescale helper is disposed exactly
    ''' once per form.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            'DIspose rescale form 
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A false result from Clean_GC is turned into an exception so it reaches the user
            ' through the same MSG_ERR path as other failures.
            If Not Clean_GC() Then Throw New Exception(ERROR_CLEAR_HM)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
#End Region

#Region " Eventi Bottoni "

    ''' <summary>
    ''' The button has two roles. With data in the panel, it confirms and then resets the form to
    ''' insert mode without closing it. With an empty panel, it deletes temporary packages and
    ''' closes the form.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            If CheckSomeTextIsNotEmpty() Then
                If MSG_QUESTION(WARNINGCANCELOPERATION) = True Then
                    DeleteConfezioniTemporanee()
                    _lstConfezione.Items.Clear()

                    ' The table exists only if something created it, and
                    ' Tables("CONFEZIONI_TEMPORANEE") yields Nothing otherwise, so clearing its
                    ' rows without this check would throw.
                    If _ds.Tables.Contains("CONFEZIONI_TEMPORANEE") = True Then
                        _ds.Tables("CONFEZIONI_TEMPORANEE").Rows.Clear()
                    End If

                    'ripulisce pannello
                    Clear(Me._txtCodiceABarre)

                    If Not IsNothing(_entParRiordino) Then
                        _entParRiordino = Nothing
                    End If


                    ' Rebuilt with an empty code and name, matching the field initializer, so
                    ' reordering parameters no longer refer to the discarded article.
                    _entParRiordino = New Entita_StrutturaRiordinoArticolo("", "", True)
                    switchAggiornaInserisci(False)
                    ' Emptying the codes matters for the Articolo setter, which ignores an article
                    ' whose code equals _codArticolo. For example, after cancelling article "A1",
                    ' setting "A1" again compares it with "" and reloads it.
                    _artArticolo.Codice = ""

                    ' Supplier codes are tied to a loaded article, so the button stays disabled
                    ' until Articolo sets it again.
                    Me._bnArtFornitore.Enabled = False
                    _codArticolo = ""
                    _codArticoloFornitore = ""
                    _qtaArtSingolo = 0

                    setImpostazioniDefaultScartaConfezioni()
                End If
            Else
                DeleteConfezioniTemporanee()
                Me.Close()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub
    ''' <summary>
    ''' Keeps _modalitaAggiornamento and the button captions in step. In update mode the composite
    ''' checkbox is locked, so an existing article's composite status can't be changed from here.
    ''' </summary>
    Private Sub switchAggiornaInserisci(ByVal aggiorna As Boolean)
        If aggiorna Then
            Me._modalitaAggiornamento = True
            _bnInserisci.Text = _DG("00050501")
            _bnAnnulla.Text = _DG("00050502")
            _chkArticoloComposto.Enabled = False
        Else
            Me._modalitaAggiornamento = False
            _bnInserisci.Text = _DG("00050503")
            _bnAnnulla.Text = _DG("00050504")
            _chkArticoloComposto.Enabled = True
        End If
    End Sub

#End Region

#Region " Funzioni Generali "

    '///////////////////////////////////////////////////////////////////////////////////////////////////////////////
    '
    '                            SEZIONE DI FUNZIONI GENERICHE 
    '
    '///////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        ' With clean=False nothing is reset and only the focus moves to startObject.
        If clean Then
            ClearInput(Me)

            ' After ClearInput, the defaults are applied: "pezzi" for all three units, weight "1",
            ' statistics visibility checked.
            WriteOnComboBoxValue(Me._cmbUdmAcquisto, "pezzi")
            WriteOnComboBoxValue(Me._cmbUdmVendita, "pezzi")
            WriteOnComboBoxValue(Me._cmbUdmRiordino, "pezzi")
            WriteTextValue(Me._txtPeso, "1")

            Me._lblDataUltimoAggiornamento.Text = ""

            ' Re-enabled because the Articolo setter disables copying once an article is loaded.
            Me._bnCopiaDa.Enabled = True

            Me._lstConfezione.Items.Clear()

            Me._chkVisualizzazaSuStatistica.Checked = True

        End If

        startObject.Focus()
    End Sub
    ''' <summary>
    ''' The blank first item lets the user select no value. Only the first column of each row is
    ''' added. On an error the combo keeps whatever items were added before the failure.
    ''' </summary>
    Private Sub LoadCombo(ByVal c As ComboBox, ByVal tb As DataTable)
        Try
            c.Items.Clear()

            c.Items.Add("")

            For Each r As DataRow In tb.Rows
                WriteOnComboBox(c, r(0).ToString)
            Next

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub setImpostazioniDefaultScartaConfezioni()
        Try
            ' CDbl throws on a non-numeric setting; the error is reported and both fields keep
            ' their previous values.
            _scartaConfezioni.LivelloGiacenza = CDbl(_VG_scartaConfezioni_livelloGiacenzaPerScarto)
            _scartaConfezioni.nConf = CDbl(_VG_scartaConfezioni_confezioniDaScartare)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Splits the path on backslashes and stops at the first segment that exactly matches one of
    ''' four folder names, case-sensitively. For example, "C:\img\GRANDE\a.jpg" gives the segments
    ''' "C:", "img", "GRANDE", "a.jpg" and sets _iFormato to 4. A path with no matching segment
    ''' leaves _iFormato unchanged.
    ''' </summary>
    Private Sub SetFormatoImmagine(ByVal path As String)
        Try
            Dim splitted() As String = path.Split("\"c)
            For i As Integer = 0 To splitted.GetUpperBound(0)
                If splitted(i).Equals("PICCOLA") Then
                    Me._iFormato = CInt("1")
                    Exit For
                ElseIf splitted(i).Equals("MEDIAORIZZONTALE") Then
                    Me._iFormato = CInt("2")
                    Exit For
                ElseIf splitted(i).Equals("MEDIAVERTICALE") Then
                    Me._iFormato = CInt("3")
                    Exit For
                ElseIf splitted(i).Equals("GRANDE") Then
                    Me._iFormato = CInt("4")
                    Exit For
                End If
            Next

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub


#End Region

#Region " Proprieta "

    Public WriteOnly Property PrezzoAcquistoIsInModifica() As Boolean
        Set(ByVal value As Boolean)
            Try
                Me._bPrezzoInModifica = value
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            End Try
        End Set
    End Property

    Public ReadOnly Property CodiceArticolo() As String
        Get
            Return _codArticolo
        End Get
    End Property
    Public WriteOnly Property CodiceIdTemporaneoConfezioni() As Integer
        Set(ByVal value As Integer)
            Try
                _codeIdTemporaneoConfezioni = value
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Loading an article replaces everything shown in the form. A Nothing value throws on
    ''' value.Codice, and the error is reported by the Catch below.
    ''' </summary>
    Public WriteOnly Property Articolo() As Values.Article
        Set(ByVal value As Values.Article)
            Try
                ' Setting the same code that is already loaded does nothing, so unsaved edits to
                ' the current article are not overwritten.
                If Not IsNothing(value.Codice) AndAlso Not value.Codice.Equals(_codArticolo) Then
                    Me._bnCopiaDa.Enabled = False
                    ' the supplier codes (A039) list the loaded article's codes
                    Me._bnArtFornitore.Enabled = True

                    'deleteConfezioniTemporanee 
                    Dim temp1 As Int16 = 0
                    ' Temporary packages of the previous article are deleted and the list emptied
                    ' before the new article's packages are loaded.
                    DeleteConfezioniTemporanee()

                    'cancella la listbox
                    Me._lstConfezione.Items.Clear()

                    _artArticolo = value
                    _codArticolo = value.Codice
                    _codArticoloFornitore = value.CodeArtFornitore


                    WriteTextValue(Me._txtDenominazione, value.Denominazione)

                    Me._chkInPromozione.Checked = value.InPromozione

                    WriteTextValue(Me._txtMarca, value.Marca)
                    WriteTextValue(Me._txtGruppo, value.Gruppo)
                    WriteTextValue(Me._txtCategoria, value.Categoria)
                    WriteTextValue(Me._txtFornitore, value.Fornitore)
                    WriteTextValue(Me._txtCodiceABarre, value.Barcode)

                    ' Only an article marked as in packages fills the package list; _bInConf
                    ' records which case applied.
                    If value.InConfezione.Equals(True) Then
                        FillConfezioniList(value.Codice)
                        _bInConf = True
                    Else
                        _bInConf = False
                    End If


                    WriteTextValue(Me._txtDesTouchScreen, value.DescrizioneTouchScreen)
                    WriteTextValue(Me._txtImmagine, value.Image)
                    WriteTextValue(Me._txtNotes, value.Notes)
                    WriteTextValue(Me._txtCodFornitore, value.CodeArtFornitore)

                    WriteTextValue(Me._txtPrezzoVendita, value.PrezzoVendita)
                    WriteTextValue(Me._txtAgio, value.Agio)
                    WriteTextValue(Me._txtPrezzoAcquisto, value.PrezzoAcquisto)


                    WriteOnComboBoxValue(Me._cmbUdmAcquisto, value.UnitiesInAcquisto)
                    WriteOnComboBoxValue(Me._cmbUdmVendita, value.UnitiesInVendita)
                    WriteOnComboBoxValue(Me._cmbUdmRiordino, value.UnitiesInRiordino)

                    WriteTextValue(Me._txtPeso, value.Peso)

                    Me._chkVenditaLibera.Checked = value.VenditaLibera

                    ' temp1 is the status checked after the call. 0 means success; any other value
                    ' shows ERROR_GENERAL, but the rest of the article still loads.
                    _scartaConfezioni = GetParametriScartaConfezioni(_codArticolo, temp1)
                    Select Case temp1
                        Case 0
                            ' nn fare nulla tt ok

                        Case Else
                            MSG_ERR(ERROR_GENERAL)
                    End Select



                    '-----------------------------------------------------------------------------
                    ''''''''''''''''''''''''''Articolo composto ''''''''''''''''''''''''''''''''
                    '-----------------------------------------------------------------------------
                    Me._chkArticoloComposto.Checked = value.ArticoloComposto
                    Me._chkGiacenzaImpostabileComposto.Checked = value.GiacenzaImpostabileComposto

                    Me._lblDataUltimoAggiornamento.Text = value.DataUltimoAggiornamento.ToString()
                    Me._chkVisualizzazaSuStatistica.Checked = value.VisualizzazaSuStatistica

                    If Not IsNothing(_entParRiordino) Then

                        _entParRiordino = Nothing

                    End If

                    ' The reordering parameters are rebuilt with the loaded article's code and
                    ' name.
                    _entParRiordino = New Entita_StrutturaRiordinoArticolo(_artArticolo.Codice, _artArticolo.Denominazione, True)

                    ' Switching to update mode last means the captions change only once the
                    ' controls are filled.
                    switchAggiornaInserisci(True)
                End If

            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            End Try
        End Set
    End Property

#End Region


End Class
