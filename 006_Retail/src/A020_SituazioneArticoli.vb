' Shows a grid of article stock and prices, optionally filtered by category, and opens a modal
' per-article stock dialog from it. An article is reached by clicking a grid row, typing a
' barcode, or picking from prefix lists of supplier codes or article names; the last three first
' resolve the article code through stored procedures. Every path ends in OpenSituazioneArtSingolo,
' which finds the grid row for the code, copies its five stock and price cells into fields through
' write-only properties, and shows the dialog. UpdateCurrentRow can later write those fields back
' to the same row. All database work shares one connection field, opened per operation and handed
' to OLD_FUNCTION.CheckConnection in each Finally, and one DataSet holding the grid table and both
' prefix tables.
Imports ElriTor

''' <summary>
''' The form can run as an MDI child or as a top-level window. It loads its grid in the constructor,
''' so a database failure at that point is shown as a message while the form is still created.
''' </summary>
Public Class A020_SituazioneArticoli

#Region " MEMBRI PRIVATE"

    ''' <summary>
    ''' The rescale helper is built in the constructor only after size, font and MDI parent are set,
    ''' because it receives the form and its current size. It is disposed in Me_FormClosed.
    ''' </summary>
    Friend WithEvents _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A020_SituazioneArticoli"
    Private Const MSGPREFX As String = "0058"

    ''' <summary>
    ''' When the constructor gets no MDI container, the form opens as a top-level window and both
    ''' MDI offsets are forced to 0.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing

    ''' <summary>
    ''' These offsets are added to the title height and border width that are handed to the rescale
    ''' helper. A Decimal initialised with Nothing starts at 0.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    '*****************************************************************************

    Private Const NOMETABELLASITUAZIONEARTICOLI As String = "SITUAZIONE_ARTICOLI"
    ''' <summary>
    ''' These are the DataTables in _ds that LoadListBox refills for the supplier-code and
    ''' article-name prefix lists. They share the DataSet with the grid table, so their names must
    ''' differ from it, or a list refresh would clear the grid.
    ''' </summary>
    Private Const NOMETABELLAARTFORNBYPREFIX As String = "CODARTFORN_BYPREFIX"
    Private Const NOMETABELLADENARTBYPREFIX As String = "DENART_BYPREFIX"

    ''' <summary>
    ''' One DataSet holds the grid table and both prefix tables. Each load clears its own table
    ''' before Fill, because Fill into an existing table without a key adds rows instead of
    ''' replacing them.
    ''' </summary>
    Private _ds As DataSet = New DataSet
    ''' <summary>
    ''' A new adapter is built for each query and kept only until the next one.
    ''' </summary>
    Private _da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' One connection is shared by every database method. Each method creates it if missing, sets
    ''' the connection string, opens it and hands it to OLD_FUNCTION.CheckConnection in its Finally,
    ''' so no method may open it while another still holds it.
    ''' </summary>
    Private _conn As SqlClient.SqlConnection

    Private _codArticle As String = ""
    ''' <summary>
    ''' The article or the pack resolved for the code being opened is set just before the detail
    ''' dialog is shown. Which of the two is set depends on the code's first two characters.
    ''' </summary>
    Private _articoloCorrente As ElriTor.Values.Article
    Private _confezioneCorrente As ElriTor.Values.Confezione

    ''' <summary>
    ''' Holds the code read from hidden column 9 of the last grid row that was clicked.
    ''' </summary>
    Private _codeItemSelected As String

    ''' <summary>
    ''' Index of the grid row that SetPropertyWithCurrentRow, UpdateCurrentRow and
    ''' SelectCurrentRowOnGrid work on. SelectRowOnGridByCodArticolo finds it, and the constructor
    ''' sets it to 0 after the first load.
    ''' </summary>
    Private _currentRow As Integer

    ''' <summary>
    ''' These fields hold the values of cells 2 to 6 of the current row; SetPropertyWithCurrentRow
    ''' copies them in and UpdateCurrentRow writes them back. The loose stock is kept as text
    ''' because column 3 is read and written as a String.
    ''' </summary>
    Private _giacenzaArticolo As Double
    Private _giacenzaSfusoArticolo As String
    Private _giacenzaConfezioni As Double

    Private _prezzoAcquisto As Decimal
    Private _prezzoVendita As Decimal

    ''' <summary>
    ''' Mirrors the from-date check box. While it is True, the five date boxes must be filled and
    ''' numeric before a detail can open, and their combined value is passed to the dialog.
    ''' </summary>
    Private _fDate As Boolean

#End Region

#Region " MEMBRI PUBBLICI "

    ''' <summary>
    ''' Builds the grid style before anything is bound, then sizes and places the form and attaches
    ''' it to the MDI container when one is given. It then sets up rescaling, loads the texts,
    ''' disables the date filter and fills the grid. Any failure along the way is shown as a message
    ''' and the form is still returned, possibly without data.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        ' Inizializzazione variabili
        MyBase.New()

        Try
            'Determino lo stato del form procedo alla corretta inizializzazione delle variabili
            'private e pubbliche
            InitializeComponent()

            'Formattazione Griglia
            FormattaGriglia()

            '***********************************************************************************************
            'memorizzo il riferimento al parent
            _chiamante = chiamante
            ' The offsets are stored before the With block below, which may zero them, and before
            ' the rescale helper reads them.
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            '--- gestione dimensione form

            With Me
                ' imposto le dimensioni del form
                .Width = 778
                ' This fixed size is the same 778 by 628 passed as the last two values to the
                ' rescale helper below, so the two must be changed together.
                .Height = 628

                ' imposto la versione del font da utilizzare per tutto il form
                .Font = New Font(.Font.FontFamily, 8.25, .Font.Style)

                ' sposto la max a sinistra dello schermo
                .Location = New Point(123, 55)

                ' --- imposto la form come MDIChild (se previsto)
                If Not IsNothing(._contenitoreMDI) Then
                    ' With no container, the offsets are zeroed so that the rescale helper gets
                    ' only the shared title and border values.
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
                ' --- imposto la form come MDIChild (se previsto)
            End With

            ' The vertical offset is added to the title height and the horizontal offset to the
            ' border width. Every other value comes from the shared scaling settings in
            ' Libreria_Impostazioni.
            Me._CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, 1024, 768, _
                                                                             Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                                             Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                                                             778, 628)

            'Invoco le funzioni di caricamento immagini
            CaricaImmagini()

            'Invoco le funzioni di caricamento testi
            CaricaTesti()

            'Scelgo in base alla modalita di gestione degli errori il comportamento dell'applicazione
            If Libreria_Impostazioni._VG_errMode = 144 Then
            End If


            _ds = New DataSet

            ' Both prefix lists start hidden. LoadListBox shows one only when its query returns
            ' rows.
            _lstCodArtFornitore.Visible = False
            _lstDenominazioneArticolo.Visible = False

            'Disabilito i campi della data all'apertura della pagina
            With Me
                ' The check box and _fDate are both set explicitly, because CheckedChanged fires
                ' only on a real change: an already unchecked box would never run its handler.
                ChangeEnabledState(False)
                ._chkFromDate.Checked = False
                ._fDate = False
            End With

            ' The first load uses the category combo's current text. LoadSituazioneArticoli
            ' rethrows on failure, and the error then lands in this constructor's Catch.
            LoadSituazioneArticoli()

            ' The first row becomes the current one, so SelectCurrentRowOnGrid points at row 0
            ' until a lookup finds another row.
            _currentRow = 0

            'E' sufficiente fare la cancellazione di un textbox, gli effetti saranno visibili anche negli altri
            Clear(_txtDenominazioneArticolo, False)

            'Focus sul testo di ricerca
            _txtDenominazioneArticolo.Focus()

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Builds one table style with ten read-only columns and installs it on the grid. The order of
    ''' the GridColumnStyles.Add calls fixes the column indices that the rest of the form reads by
    ''' number: 2 to 6 are the stock and price cells, and 9 is the article code.
    ''' </summary>
    Private Sub FormattaGriglia()

        Try
            'Creo una nuova tabella che mi servira per formattare la griglia
            Dim StileTabella As New DataGridTableStyle

            'Inizializzo il nome della tabella che andra a formattare
            StileTabella.MappingName = NOMETABELLASITUAZIONEARTICOLI

            'Chiamo la routine per la colorazione della griglia
            GestioneColoriApplicativo.StileGrigliaGeneralizzato(StileTabella)

            Dim ColArtForn As DataGridTextBoxColumn = New DataGridTextBoxColumn
            With ColArtForn
                ' Each header caption is looked up by key through Libreria_Impostazioni._DG, so
                ' the headers follow the loaded texts.
                .MappingName = "CODARTFORNITORE"
                .HeaderText = Libreria_Impostazioni._DG("00580525")
                .Width = 40
                .ReadOnly = True
            End With

            Dim ColDenart As DataGridTextBoxColumn = New DataGridTextBoxColumn
            With ColDenart
                .MappingName = "DENOMINAZIONEARTICOLO"
                .HeaderText = Libreria_Impostazioni._DG("00580501")
                .Width = 250
                .ReadOnly = True
            End With

            Dim ColQtaTotSing As DataGridTextBoxColumn = New DataGridTextBoxColumn
            With ColQtaTotSing
                .MappingName = "QUANTITATOTALESINGOLO"
                .HeaderText = Libreria_Impostazioni._DG("00580502")
                .Width = 50
                .ReadOnly = True
                ' Quantity columns are centred and price columns are right-aligned.
                .Alignment = HorizontalAlignment.Center
            End With

            Dim ColGiaSfu As DataGridTextBoxColumn = New DataGridTextBoxColumn
            With ColGiaSfu
                .MappingName = "GIACENZASFUSO"
                .HeaderText = Libreria_Impostazioni._DG("00580503")
                .Width = 50
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Center
            End With

            Dim ColQtaSingInConf As DataGridTextBoxColumn = New DataGridTextBoxColumn
            With ColQtaSingInConf
                .MappingName = "QUANTITASINGOLIINCONFEZIONI"
                .HeaderText = Libreria_Impostazioni._DG("00580504")
                .Width = 50
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Center
            End With

            Dim ColPrezzoAcq As DataGridTextBoxColumn = New DataGridTextBoxColumn
            With ColPrezzoAcq
                .MappingName = "PREZZOACQUISTO"
                .HeaderText = Libreria_Impostazioni._DG("00580505")
                .Width = 50
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Right
            End With

            Dim ColPrezzoVend As DataGridTextBoxColumn = New DataGridTextBoxColumn
            With ColPrezzoVend
                .MappingName = "PREZZOVENDITA"
                .HeaderText = Libreria_Impostazioni._DG("00580506")
                .Width = 50
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Right
            End With

            Dim ColCATEGORIA As DataGridTextBoxColumn = New DataGridTextBoxColumn
            With ColCATEGORIA
                .MappingName = "CATEGORIA"
                .HeaderText = Libreria_Impostazioni._DG("00580507")
                .Width = 150
                .ReadOnly = True
            End With

            Dim ColGRUPPO As DataGridTextBoxColumn = New DataGridTextBoxColumn
            With ColGRUPPO
                .MappingName = "GRUPPO"
                .HeaderText = Libreria_Impostazioni._DG("00580508")
                .Width = 150
                .ReadOnly = True
            End With

            Dim ColCODART As DataGridTextBoxColumn = New DataGridTextBoxColumn
            With ColCODART
                .MappingName = "CODARTICOLO"
                .HeaderText = Libreria_Impostazioni._DG("00580509")
                ' Width 0 hides the article code, but the column stays at index 9, where
                ' SelectRowOnGridByCodArticolo and the mouse handler read the code.
                .Width = 0
                .ReadOnly = True
            End With

            'Aggiungo le colonne descritte alla tabella di stile
            With StileTabella
                ' The grid indexer counts columns in this order: 0 CODARTFORNITORE, 1
                ' DENOMINAZIONEARTICOLO, 2 QUANTITATOTALESINGOLO, 3 GIACENZASFUSO, 4
                ' QUANTITASINGOLIINCONFEZIONI, 5 PREZZOACQUISTO, 6 PREZZOVENDITA, 7 CATEGORIA, 8
                ' GRUPPO, 9 CODARTICOLO.
                .GridColumnStyles.Add(ColArtForn)
                .GridColumnStyles.Add(ColDenart)
                .GridColumnStyles.Add(ColQtaTotSing)
                .GridColumnStyles.Add(ColGiaSfu)
                .GridColumnStyles.Add(ColQtaSingInConf)
                .GridColumnStyles.Add(ColPrezzoAcq)
                .GridColumnStyles.Add(ColPrezzoVend)
                .GridColumnStyles.Add(ColCATEGORIA)
                .GridColumnStyles.Add(ColGRUPPO)
                .GridColumnStyles.Add(ColCODART)

            End With


            ' The collection rejects a second style with the same MappingName, so the old style is
            ' removed first and a rerun of this method does not fail. Only the first style is
            ' removed.
            If _gridSituazioneArticoli.TableStyles.Count > 0 Then

                _gridSituazioneArticoli.TableStyles.RemoveAt(0)

            End If

            'Associo la tabella di stile alla griglia
            _gridSituazioneArticoli.TableStyles.Add(StileTabella)

        Catch err As Exception

            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub
    Private Sub CaricaImmagini()

        Try

            With Me

            End With

        Catch err As Exception

            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub


    ''' <summary>
    ''' Sets the captions of the form and of each button, group box and label from text keys. The
    ''' window title is padded with three spaces on each side.
    ''' </summary>
    Private Sub CaricaTesti()

        Try

            With Me

                .Text = "   " + Libreria_Impostazioni._DG("00580001") + "   "
                ._bnStampaInventario.Text = Libreria_Impostazioni._DG("00580002")
                ._bnAnnulla.Text = Libreria_Impostazioni._DG("00580003")
                ._gbRicerca.Text = Libreria_Impostazioni._DG("00580004")
                ._gbDataModifica.Text = Libreria_Impostazioni._DG("00580005")
                ._gbFiltri.Text = Libreria_Impostazioni._DG("00580006")
                ._chkFromDate.Text = Libreria_Impostazioni._DG("00580007")
                ._lblmm.Text = Libreria_Impostazioni._DG("00580008")
                ._lblaa.Text = Libreria_Impostazioni._DG("00580009")
                ._lblmin.Text = Libreria_Impostazioni._DG("00580010")
                ._lblgg.Text = Libreria_Impostazioni._DG("00580011")
                ._lblhh.Text = Libreria_Impostazioni._DG("00580012")
                ._bnAzzeraGiacenza.Text = Libreria_Impostazioni._DG("00580013")
                ._lblCategoria.Text = Libreria_Impostazioni._DG("00580014")
                ._lblCodiceABarre.Text = Libreria_Impostazioni._DG("00580015")
                ._lblCodArtFornitore.Text = Libreria_Impostazioni._DG("00580016")
                ._lblDenominazioneArticolo.Text = Libreria_Impostazioni._DG("00580017")


            End With

        Catch err As Exception

            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' When the form closes, this releases the rescale helper and asks GestioneMemoria.Clean_GC to
    ''' free memory. A False result is turned into an exception so that it reaches the same error
    ''' display as any other failure.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                                   Handles Me.FormClosed
        Try

            'rilascio
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            If Not GestioneMemoria.Clean_GC Then
                Throw New Exception(Libreria_Impostazioni.ERROR_CLEAR_HM)
            End If

        Catch err As Exception

            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' When clean is True, every input of the form is cleared through OLD_FUNCTION.ClearInput;
    ''' focus then always moves to startObject, so callers passing False use this only to focus a
    ''' field. startObject is typed Object, so Focus is resolved at run time and the argument must
    ''' be a control.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then OLD_FUNCTION.ClearInput(Me)
        startObject.Focus()
    End Sub

#End Region

#Region "PROPRIETA"

    ''' <summary>
    ''' OpenSituazioneArtSingolo sets this for codes with the single-article prefix, just before the
    ''' dialog opens. A pack code leaves the previous article in place.
    ''' </summary>
    Public Property Articolo() As ElriTor.Values.Article
        Get
            Return Me._articoloCorrente
        End Get
        Set(ByVal value As ElriTor.Values.Article)
            Try
                Me._articoloCorrente = value

            Catch err As Exception
                'Visualizzo il messaggio di errore
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            End Try
        End Set

    End Property

    ''' <summary>
    ''' Filled by GetFullConfezioneByCode for codes without the single-article prefix. A
    ''' single-article code leaves the last pack in place.
    ''' </summary>
    Public Property Confezione() As ElriTor.Values.Confezione
        Get
            Return Me._confezioneCorrente
        End Get
        Set(ByVal value As ElriTor.Values.Confezione)
            Try
                Me._confezioneCorrente = value

            Catch err As Exception
                'Visualizzo il messaggio di errore
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            End Try
        End Set

    End Property

    ''' <summary>
    ''' The five write-only properties only fill the fields that UpdateCurrentRow writes back into
    ''' the grid. SetPropertyWithCurrentRow feeds them from the current row, and outside code may
    ''' set them before UpdateCurrentRow runs.
    ''' </summary>
    Public WriteOnly Property GiacenzaArticolo() As Double
        Set(ByVal value As Double)
            If Not IsNothing(value) Then
                Me._giacenzaArticolo = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The loose stock is a String, so the text of column 3 is stored unchanged; an empty cell
    ''' arrives as "0".
    ''' </summary>
    Public WriteOnly Property GiacenzaSfusoArticolo() As String
        Set(ByVal value As String)
            If Not IsNothing(value) Then
                Me._giacenzaSfusoArticolo = value
            End If
        End Set
    End Property

    Public WriteOnly Property GiacenzaConfezioni() As Double
        Set(ByVal value As Double)
            If Not IsNothing(value) Then
                Me._giacenzaConfezioni = value
            End If
        End Set
    End Property

    Public WriteOnly Property PrezzoAcquisto() As Decimal
        Set(ByVal value As Decimal)
            If Not IsNothing(value) Then
                Me._prezzoAcquisto = value
            End If
        End Set
    End Property

    Public WriteOnly Property PrezzoVendita() As Decimal
        Set(ByVal value As Decimal)
            If Not IsNothing(value) Then
                Me._prezzoVendita = value
            End If
        End Set
    End Property

#End Region

#Region "METODI"

    ''' <summary>
    ''' Enables or disables the day, month, year, hour and minute boxes together. It is called with
    ''' the check box state, and with False at start-up.
    ''' </summary>
    Private Sub ChangeEnabledState(ByVal fState As Boolean)

        With Me

            ._txtgg.Enabled = fState
            ._txtmm.Enabled = fState
            ._txtaa.Enabled = fState
            ._txthh.Enabled = fState
            ._txtmin.Enabled = fState
        End With

    End Sub

    ''' <summary>
    ''' Holds the detail dialog while it is open. It is declared WithEvents so that
    ''' CONNrichiestaAperturaRemotaAnagraficaProdotto can handle its event; setting it back to
    ''' Nothing after ShowDialog returns also detaches that handler.
    ''' </summary>
    Friend WithEvents frmGiaPrd As A037_GiacenzeProdotto = Nothing

    ''' <summary>
    ''' This is the common end of every lookup path. It checks the date boxes when the date filter
    ''' is on, finds the grid row for the code and copies its values, builds the optional date,
    ''' resolves the article or pack, and shows the stock dialog modally. A failed date check stops
    ''' after its own message; a failed row lookup shows a general error and opens nothing.
    ''' </summary>
    Private Sub OpenSituazioneArtSingolo(ByVal codeArticolo As String)

        Dim dataAgg As DateTime
        Dim codErr As Short

        Try

            If Me._fDate = True Then

                ' Empty boxes are checked before non-numeric ones, so an empty field gets the
                ' empty-field message rather than the not-a-number one, which IsNumeric of an
                ' empty text would also trigger.
                If Me.ControlloCampiDateEmpty = True Then
                    Exit Sub
                End If

                If Me.ControlloCampiDateIsNotNumeric = True Then
                    Exit Sub
                End If

            End If

            '// eseguo controlli di integrita'
            codErr = 0

            ' codErr is passed ByRef, and any step of the lookup chain may set it to -1. The chain
            ' takes the code ByVal, so a pack code translated there to its article code does not
            ' change codeArticolo here.
            ExtractCurrenRowFromGridByCode(codeArticolo, codErr)

            If codErr <> 0 Then
                'Se c'è un errore segnalo un messaggio e ritorno
                VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                Exit Sub
            End If

            ' Nothing for a DateTime is its default value, DateTime.MinValue, and that is what the
            ' dialog receives when the date filter is off.
            dataAgg = Nothing

            If Me._fDate = True Then '// gestione data 

                ' The boxes are joined as day/month/year hour:minute and read by DateTime.Parse
                ' with the current culture. A value such as 31 in the month box passes the numeric
                ' check and throws here; the Catch below shows it and no dialog opens.
                dataAgg = DateTime.Parse(Me._txtgg.Text & "/" & Me._txtmm.Text & "/" & Me._txtaa.Text & " " & _
                                         Me._txthh.Text & ":" & Me._txtmin.Text)

            End If

            ' The dialog gets this form as its caller, plus the filter flag and the date. Articolo
            ' or Confezione is then set on this form, and CodiceProdotto on the dialog, all before
            ' ShowDialog.
            frmGiaPrd = New A037_GiacenzeProdotto(Me, Nothing, Nothing, Nothing, Me._fDate, dataAgg)

            '// Determinazione della tipologia di codice passato
            If codeArticolo.Substring(0, 2).Equals(Libreria_Impostazioni.CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                '// Si tratta del codice articolo singolo
                Me.Articolo = GetArticoloFromCode(codeArticolo)

            Else
                '// Articolo sfuso
                Me.Confezione = GetFullConfezioneByCode(codeArticolo)

            End If

            ' The dialog receives the code exactly as passed in, so a pack code reaches it
            ' unchanged even though the grid row was found through its article code.
            frmGiaPrd.CodiceProdotto = codeArticolo
            ' ShowDialog blocks until the dialog closes, so callers such as the list handlers run
            ' their clean-up only after that.
            frmGiaPrd.ShowDialog(Me)
            frmGiaPrd = Nothing

        Catch err As Exception

            ' A code shorter than two characters makes the prefix Substring throw, and the error
            ' ends up here with nothing opened.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

#Region "Eventi Form"

    ''' <summary>
    ''' Keeps _fDate and the enabled state of the five date boxes in step with the check box.
    ''' </summary>
    Private Sub _chkFromDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkFromDate.CheckedChanged

        Try

            If Me._chkFromDate.Checked = True Then
                ChangeEnabledState(True)

                Me._fDate = True

            Else
                ChangeEnabledState(False)

                Me._fDate = False

            End If

        Catch err As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

#End Region

#Region "Gestione Griglia"

    ''' <summary>
    ''' Finds the grid row for a code and loads its values. A code that starts with the pack prefix
    ''' is first turned into its article code through a stored-procedure output parameter, because
    ''' the grid holds article codes in column 9. Exceptions are traced without a message and
    ''' reported only as errCode = -1.
    ''' </summary>
    Private Sub ExtractCurrenRowFromGridByCode(ByVal code As String, ByRef errCode As Short)
        Dim cmdSql As SqlClient.SqlCommand = Nothing
        Dim paramForReader As SqlClient.SqlParameter = Nothing

        Try

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection

            _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection

            _conn.Open()

            ' A code shorter than two characters makes Substring throw, which ends in the Catch
            ' with errCode -1.
            If code.Substring(0, 2).Equals(Libreria_Impostazioni.CARATTERE_INIZIALE_CODICE_CONFEZIONE) Then

                cmdSql = _conn.CreateCommand

                With cmdSql
                    .CommandText = "SP_SELECT_CODARTICOLO_BY_CODCONFEZIONE"
                    .CommandType = CommandType.StoredProcedure

                    OLD_FUNCTION.AddParameter(cmdSql, "@codConfezione", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                    paramForReader = OLD_FUNCTION.AddParameter(cmdSql, "@codArticolo", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                End With

                cmdSql.ExecuteNonQuery()
                ' The result replaces only this method's copy of code, because code is ByVal; the
                ' caller keeps the pack code.
                code = paramForReader.Value

            End If

            '// Selezione della riga attuale dalla griglia
            SelectRowOnGridByCodArticolo(code, errCode)

            '// Estrazione e settaggio delle proprieta con i valori estratti dalla riga attuale della griglia
            SetPropertyWithCurrentRow(errCode)

        Catch err As Exception
            ' Errors are traced but not shown here. OpenSituazioneArtSingolo shows one general
            ' message when errCode is non-zero.
            GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1

        Finally
            ' This runs on success and on failure alike, so the shared connection is handed back
            ' before OpenSituazioneArtSingolo continues.
            OLD_FUNCTION.CheckConnection(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Copies cells 2 to 6 of _currentRow into the fields through the write-only properties,
    ''' turning DBNull into 0, or "0" for the loose stock. The cells are converted with CType, so a
    ''' value that cannot convert throws and sets errCode to -1.
    ''' </summary>
    Private Sub SetPropertyWithCurrentRow(ByRef errCode As Short)

        Try

            If Not IsDBNull(Me._gridSituazioneArticoli(Me._currentRow, 2)) Then
                Me.GiacenzaArticolo = CType(Me._gridSituazioneArticoli(Me._currentRow, 2), Double)
            Else
                Me.GiacenzaArticolo = 0
            End If

            If Not IsDBNull(Me._gridSituazioneArticoli(Me._currentRow, 3)) Then
                Me.GiacenzaSfusoArticolo = CType(Me._gridSituazioneArticoli(Me._currentRow, 3), String)
            Else
                Me.GiacenzaSfusoArticolo = CType(0, String)
            End If

            If Not IsDBNull(Me._gridSituazioneArticoli(Me._currentRow, 4)) Then
                Me.GiacenzaConfezioni = CType(Me._gridSituazioneArticoli(Me._currentRow, 4), Double)
            Else
                Me.GiacenzaConfezioni = 0
            End If

            If Not IsDBNull(Me._gridSituazioneArticoli(Me._currentRow, 5)) Then
                Me.PrezzoAcquisto = CType(Me._gridSituazioneArticoli(Me._currentRow, 5), Decimal)
            Else
                Me.PrezzoAcquisto = 0
            End If

            If Not IsDBNull(Me._gridSituazioneArticoli(Me._currentRow, 6)) Then
                Me.PrezzoVendita = CType(Me._gridSituazioneArticoli(Me._currentRow, 6), Decimal)
            Else
                Me.PrezzoVendita = 0
            End If

        Catch err As Exception
            GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1

        End Try

    End Sub

    ''' <summary>
    ''' Scans the rows of the bound table for the first row whose column 9 equals the code as text.
    ''' With three rows and no match, the loop ends with i = 3, which equals numRighe and marks the
    ''' miss. On a hit, Exit For leaves i below numRighe.
    ''' </summary>
    Private Sub SelectRowOnGridByCodArticolo(ByVal codiceArticolo As String, ByRef errCode As Short)

        Dim numRighe As Integer
        Dim i As Integer

        Try

            ' The row count is taken from the DataTable behind the grid, so a DataSource of any
            ' other type throws here and sets errCode.
            numRighe = CType(Me._gridSituazioneArticoli.DataSource, DataTable).Rows.Count

            For i = 0 To numRighe - 1

                ' The comparison is exact and case-sensitive on the string form of the cell, so
                ' any difference in padding or case means no match.
                If Me._gridSituazioneArticoli(i, 9).ToString = codiceArticolo Then
                    ' Only the first matching row is taken. If no row matches, errCode is set
                    ' below, so no detail opens on the row of the previous lookup.
                    Me._currentRow = i
                    Exit For

                End If

            Next
            If i = numRighe Then errCode = -1

        Catch err As Exception
            GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1

        End Try

    End Sub

    ''' <summary>
    ''' Writes the five stored values back into cells 2 to 6 of _currentRow, the same cells
    ''' SetPropertyWithCurrentRow read. The change reaches the bound DataTable only; this method
    ''' sends nothing to the database.
    ''' </summary>
    Public Sub UpdateCurrentRow()

        Try

            Me._gridSituazioneArticoli(Me._currentRow, 2) = Me._giacenzaArticolo
            Me._gridSituazioneArticoli(Me._currentRow, 3) = Me._giacenzaSfusoArticolo
            Me._gridSituazioneArticoli(Me._currentRow, 4) = Me._giacenzaConfezioni
            Me._gridSituazioneArticoli(Me._currentRow, 5) = Me._prezzoAcquisto
            Me._gridSituazioneArticoli(Me._currentRow, 6) = Me._prezzoVendita

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the grid's current row to _currentRow, which is the row of the last successful lookup,
    ''' or 0.
    ''' </summary>
    Public Sub SelectCurrentRowOnGrid()
        Try

            If Not (IsNothing(Me._currentRow)) Then
                Me._gridSituazioneArticoli.CurrentRowIndex = Me._currentRow
            End If

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

#End Region

#End Region

#Region " EVENTI FORM "

#Region " GRIGLIA "

    ''' <summary>
    ''' Refills the grid table from SP_SELECT_SITUAZIONEARTICOLI for the category text in the combo.
    ''' The table is created once and cleared before each later Fill, so rows never pile up. Unlike
    ''' most methods here, it traces and rethrows, leaving the message to its caller.
    ''' </summary>
    Private Sub LoadSituazioneArticoli()

        Dim cmdSql As SqlClient.SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection

            _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection()

            _conn.Open()

            If Me._ds.Tables.Contains(NOMETABELLASITUAZIONEARTICOLI) Then
                '// Se la tabella articoli esiste allora verra pulita per inserirci i nuovi dati 
                '// altrimenti verra creata
                Me._ds.Tables(NOMETABELLASITUAZIONEARTICOLI).Rows.Clear()

            End If

            cmdSql = _conn.CreateCommand

            With cmdSql

                .CommandText = "SP_SELECT_SITUAZIONEARTICOLI"
                .CommandType = CommandType.StoredProcedure
                ' A CommandTimeout of 0 lets the query run without a time limit.
                .CommandTimeout = 0

                OLD_FUNCTION.AddParameter(cmdSql, "@denominazioneCategoria", ParameterDirection.Input, _cmbCategorie.Text, SqlDbType.VarChar, 50)

            End With

            Me._da = New SqlClient.SqlDataAdapter(cmdSql)

            If Not Me._ds.Tables.Contains(NOMETABELLASITUAZIONEARTICOLI) Then

                Me._ds.Tables.Add(New DataTable(NOMETABELLASITUAZIONEARTICOLI))
                ' The grid is read-only, so it never offers a new row; saying so keeps Mono's DataGrid
                ' from opening an editor on row 0 of an empty table when it gets focus as the form is shown.
                Me._ds.Tables(NOMETABELLASITUAZIONEARTICOLI).DefaultView.AllowNew = False

            End If

            ' Fill leaves the already open connection open and adds the procedure's rows to the
            ' table, which is either newly created or just cleared.
            Me._da.Fill(Me._ds, NOMETABELLASITUAZIONEARTICOLI)

            ' Unbound first, so that Mono's DataGrid lays out the rows of the refilled table anew (bound to the same table it keeps the old row count)
            Me._gridSituazioneArticoli.DataSource = Nothing
            Me._gridSituazioneArticoli.DataSource = Me._ds.Tables(NOMETABELLASITUAZIONEARTICOLI)

        Catch err As Exception

            GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            ' Throw without an argument keeps the original stack trace for the caller's handler;
            ' the Finally still runs before that handler does.
            Throw

        Finally
            OLD_FUNCTION.CheckConnection(_conn)

        End Try
    End Sub

#End Region

#Region " LISTBOX "

    ''' <summary>
    ''' Drives both prefix lists. On each key release in a search box, it queries the procedure
    ''' chosen by the list's name with the box text as prefix, refills the list, shows it and hides
    ''' the other list. The Down arrow instead moves into a list that is already visible, and an
    ''' empty box just hides the list.
    ''' </summary>
    Private Sub LoadListBox(ByVal l As ListBox, ByVal c As Control, ByVal NOMETABELLA As String, _
                           ByVal e As KeyEventArgs)

        Dim myRow As DataRow
        Dim cmdSql As SqlClient.SqlCommand = Nothing

        Try

            If c.Text.Length > 0 And Not c.Text.Equals("") Then

                ' Se l'utente vuole cambiare campo comincia cosi' il browse lungo le righe della
                ' compilation
                If e.KeyCode = Keys.Down And l.Visible And l.Items.Count > 0 Then
                    l.Focus()
                    l.SelectedIndex = 0     ' primo elemento
                    Exit Sub
                End If

                Try
                    '// Verra aggiornata la tabella della correlazione trovata
                    '// Si stabilisce se la connessione e' attiva o meno
                    If IsNothing(Me._conn) Then Me._conn = New SqlClient.SqlConnection

                    Me._conn.ConnectionString = ElriTor.GestioneDB.getStringConnection

                    Me._conn.Open()

                    '// Definizione della query che recupera i risultati relativi al "like" del prefisso inserito
                    cmdSql = Me._conn.CreateCommand

                    With cmdSql

                        .CommandType = CommandType.StoredProcedure

                        ' The list is identified by its Name, so renaming either list control
                        ' changes both the procedure chosen here and the column read below.
                        If l.Name.Equals("_lstCodArtFornitore") Then

                            .CommandText = "SP_SELECT_ART_FORN_BYPREFISSO"

                            '// Selezione codice articolo fornitore
                            OLD_FUNCTION.AddParameter(cmdSql, "@denFornitore", ParameterDirection.Input, "", SqlDbType.NVarChar)

                        ElseIf l.Name.Equals("_lstDenominazioneArticolo") Then

                            .CommandText = "SP_SELECT_DEN_ART_BYPREFISSO"

                            '// Selezione descrizione articolo
                            OLD_FUNCTION.AddParameter(cmdSql, "@denFornitore", ParameterDirection.Input, "", SqlDbType.NVarChar)

                        End If

                        ' The typed text is sent as the prefix, and @denFornitore is sent empty in
                        ' both branches. How the prefix is matched is up to the procedure.
                        OLD_FUNCTION.AddParameter(cmdSql, "@prefx", ParameterDirection.Input, c.Text, SqlDbType.NVarChar)

                    End With

                    '// Riempimento dataset con dati estratti dalla storeprocedure
                    _da = New SqlClient.SqlDataAdapter(cmdSql)

                    If Me._ds.Tables.Contains(NOMETABELLA) Then
                        '// Se la tabella articoli esiste allora verra pulita per inserirci i nuovi dati 
                        '// altrimenti verra creata
                        Me._ds.Tables(NOMETABELLA).Clear()

                    Else
                        Me._ds.Tables.Add(New DataTable(NOMETABELLA))

                    End If

                    _da.Fill(Me._ds, NOMETABELLA)

                    '// Caricamento delle liste con valori estratti dal dataset precedentemente popolato
                    If Me._ds.Tables(NOMETABELLA).Rows.Count > 0 Then

                        ' The list is cleared only when rows arrive. With no rows it is hidden,
                        ' and its old items are kept.
                        l.Items.Clear()

                        For Each myRow In Me._ds.Tables(NOMETABELLA).Rows

                            ' The column read from each row depends on the list: CODARTFORNITORE
                            ' for supplier codes and DENOMINAZIONE for article names.
                            If l.Name.Equals("_lstCodArtFornitore") Then
                                '// Il campo del dataset relativo e': CodArtFornitore
                                l.Items.Add(myRow("CODARTFORNITORE"))

                                '// Rende invisibile la lista che non si sta dilatando
                                Me._lstDenominazioneArticolo.Visible = False

                            ElseIf l.Name.Equals("_lstDenominazioneArticolo") Then
                                '// Il campo del dataset relativo e': Denominazione
                                l.Items.Add(myRow("DENOMINAZIONE"))

                                '// Rende invisibile la lista che non si sta dilatando
                                Me._lstCodArtFornitore.Visible = False

                            End If

                        Next

                        l.Visible = True

                    Else
                        l.Visible = False

                    End If

                Catch err As SqlClient.SqlException
                    'Visualizzo il messaggio di errore
                    VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

                Finally
                    ' Only SqlException is caught in the inner block. Other errors run this
                    ' Finally and then reach the outer Catch, so the connection is handed back
                    ' either way.
                    OLD_FUNCTION.CheckConnection(_conn)

                End Try

            Else

                l.Visible = False

            End If

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Hands the selected text to ExtractArticolo and tells it, by the list's name, whether the
    ''' text is a name or a supplier code; then it hides the list. With no selection (index -1),
    ''' nothing happens and the list stays visible.
    ''' </summary>
    Private Sub SelectItemFromListBox(ByVal l As ListBox, ByVal c As Control)

        Try

            If l.SelectedIndex > -1 Then

                If l.Name.Equals("_lstDenominazioneArticolo") Then

                    '// La funzione riceve come parametri il testo contenuto all'interno della
                    '// listbox e un identificatore del tipo di ricerca (denominazione o CodArticolo)
                    ExtractArticolo(l.Items.Item(l.SelectedIndex).ToString, True)

                ElseIf l.Name.Equals("_lstCodArtFornitore") Then

                    '// La funzione riceve come parametri il testo contenuto all'interno della
                    '// listbox e un identificatore del tipo di ricerca (denominazione o CodArticolo)
                    ExtractArticolo(l.Items.Item(l.SelectedIndex).ToString, False)

                End If

                ' This runs only after ExtractArticolo returns, which includes the whole time the
                ' detail dialog is open.
                l.Visible = False

            End If

        Catch err As Exception

            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Turns a chosen name or supplier code into an article code through one of two procedures with
    ''' an output parameter, then opens the detail for it. The detail opens only after the Finally,
    ''' once the shared connection has gone through CheckConnection, because the lookup chain it
    ''' starts opens the same connection again.
    ''' </summary>
    Private Sub ExtractArticolo(ByVal denArticoloOrCodArtForn As String, ByVal isDenominazione As Boolean)

        Dim cmdSql As SqlClient.SqlCommand = Nothing

        '// Parametro che servira per estrarre dalla storeprocedure il codice articolo
        Dim paramCodArticolo As New SqlClient.SqlParameter

        Try

            If IsNothing(Me._conn) Then Me._conn = New SqlClient.SqlConnection

            Me._conn.ConnectionString = ElriTor.GestioneDB.getStringConnection

            Me._conn.Open()
            '// Definizione della query che recupera i risultati relativi al parametro e' stato effettuato
            cmdSql = Me._conn.CreateCommand

            With cmdSql

                .CommandType = CommandType.StoredProcedure

                If isDenominazione Then
                    .CommandText = "SP_SELECT_CODARTICOLO_BY_DENOMINAZIONE_E_FORN"

                    '// Selezione denominazione articolo
                    OLD_FUNCTION.AddParameter(cmdSql, "@denArticolo", ParameterDirection.Input, denArticoloOrCodArtForn, SqlDbType.NVarChar)

                Else
                    .CommandText = "SP_SELECT_CODARTICOLO_BY_CODARTFORN_E_DENFORN"

                    '// Selezione codice articolo fornitore
                    OLD_FUNCTION.AddParameter(cmdSql, "@codArtFornitore", ParameterDirection.Input, denArticoloOrCodArtForn, SqlDbType.NVarChar)

                End If

                OLD_FUNCTION.AddParameter(cmdSql, "@denFornitore", ParameterDirection.Input, "", SqlDbType.NVarChar)
                ' The article code comes back in an NChar(16) output parameter that is read after
                ' the Finally.
                paramCodArticolo = OLD_FUNCTION.AddParameter(cmdSql, "@codArticolo", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                .ExecuteNonQuery()

            End With

        Catch err As Exception

            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        Finally
            OLD_FUNCTION.CheckConnection(_conn)

        End Try

        ' VB treats an empty string as equal to Nothing. An empty code, or a DBNull output whose
        ' ToString is empty, therefore skips the detail.
        If Not paramCodArticolo.Value.ToString = Nothing Then

            Me.OpenSituazioneArtSingolo(paramCodArticolo.Value.ToString)

        End If

    End Sub

    ''' <summary>
    ''' Reads the pack with the given code from SP_SELECT_CONFEZIONE_BYCODE into a new Confezione.
    ''' With no row, the object comes back holding only its defaults; with several rows, the last
    ''' one read wins. On error, the message is shown and whatever was filled so far is returned.
    ''' </summary>
    Private Function GetFullConfezioneByCode(ByVal code As String) As ElriTor.Values.Confezione
        Dim cmdSql As SqlClient.SqlCommand = Nothing
        Dim result As New ElriTor.Values.Confezione

        Try

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection

            _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection

            _conn.Open()
            'Load dei record che soddisfano i parametri di ricerca

            cmdSql = _conn.CreateCommand

            With cmdSql
                .CommandText = "SP_SELECT_CONFEZIONE_BYCODE"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(cmdSql, "@code", ParameterDirection.Input, code, SqlDbType.NChar)

            End With


            Dim myReader As SqlClient.SqlDataReader

            myReader = cmdSql.ExecuteReader()

            ' A column missing from the procedure's result makes the reader's indexer throw, and
            ' the Catch below shows that error.
            While myReader.Read()

                ' The code stored is the one passed in, not a value read back from the row.
                result.Codice = code
                result.Denominazione = myReader("DENOMINAZIONE")
                result.Scontoacq = myReader("SCONTO")
                result.Maggiorazioneacq = myReader("MAGGIORAZIONE")
                result.AliqScontoacq = myReader("ALIQSCONTO")
                result.AliqMaggiorazioneacq = myReader("ALIQMAGGIORAZIONE")
                result.PrezzoVen = myReader("PREZZOVENDITA")
                result.Prezzoacq = myReader("PREZZO")
                result.Scontoven = myReader("SCONTO")
                result.Maggiorazioneven = myReader("MAGGIORAZIONE")
                result.AliqScontoven = myReader("ALIQSCONTO")
                result.AliqMaggiorazioneven = myReader("ALIQMAGGIORAZIONE")
                result.Quantita = myReader("QUANTITA")
                result.CodiceBarre = myReader("CODICEABARRE")
                result.QuantitaConfezioni = myReader("CONFEZIONI")
                result.Valorescmagacq = myReader("VALORESCMAGG")
                result.Valorescmagven = myReader("VALORESCMAGGVEN")
                result.CodiceArtFornitore = myReader("CODARTFORNITORE")
                result.InPromozione = myReader("INPROMOZIONE")
                result.Agio = myReader("AGIO")
                result.ModeAcquisto = myReader("MODEACQUISTO")
                result.ModeVendita = myReader("MODEVENDITA")
                result.Peso = myReader("PESO")
                result.UdmRiordino = myReader("UDMRIORDINO")
                result.fornitore = myReader("CODFORNITORE")
                result.isdefault = myReader("ISDEFAULT")

            End While
            myReader.Close()

        Catch err As Exception

            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        Finally
            OLD_FUNCTION.CheckConnection(_conn)

        End Try

        Return result

    End Function

    ''' <summary>
    ''' Delegates to GetArticoloFromCode of a Z010_RicercaGeneralizzata instance built only for this
    ''' call and never shown here. The Article created at declaration is replaced by the one
    ''' returned.
    ''' </summary>
    Private Function GetArticoloFromCode(ByVal code As String) As ElriTor.Values.Article
        Dim popUpSearch As Z010_RicercaGeneralizzata
        Dim result As New ElriTor.Values.Article
        popUpSearch = New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "", Nothing, Nothing, "")
        result = popUpSearch.GetArticoloFromCode(code)
        popUpSearch = Nothing
        Return result
    End Function

    ''' <summary>
    ''' Returns True at the first non-empty text box found inside a group box placed directly on the
    ''' form. Controls are matched by full type name, so classes derived from TextBox or GroupBox
    ''' are not counted, and boxes nested deeper are not seen. If the scan throws, the error is
    ''' shown and the function returns the Boolean default, False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Dim ctrl1 As Control
        Dim ctrl2 As Control

        Try

            For Each ctrl1 In Me.Controls

                If ctrl1.GetType().ToString().Equals("System.Windows.Forms.GroupBox") Then

                    '//appartengono al gruppo dei parametri selezionabili
                    For Each ctrl2 In ctrl1.Controls

                        If ctrl2.GetType().ToString().Equals("System.Windows.Forms.TextBox") Then
                            If Not ctrl2.Text.Equals("") Then
                                Return True
                            End If
                        End If

                    Next

                End If

            Next


            Return False

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Function

#End Region

#End Region

#Region " TEXTBOX "

#Region " KEYUP "

    ''' <summary>
    ''' On Enter with text in the barcode box, this maps the barcode to an article code through an
    ''' output parameter and clears the box. After the connection has been handed back, it opens the
    ''' detail. The connection is opened before the key is tested, so every key press opens and
    ''' hands back the connection even when no query runs.
    ''' </summary>
    Private Sub _txtCodiceABarre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtCodiceABarre.KeyDown
        '// Query utilizzata in questa funzione
        Dim cmdSql As SqlClient.SqlCommand = Nothing
        Dim codArticolo As String = ""

        Try
            Dim paramCodArticolo As New SqlClient.SqlParameter

            '// Verra aggiornata la tabella della correlazione trovata
            '// Si stabilisce se la connessione e' attiva o meno
            If IsNothing(Me._conn) Then Me._conn = New SqlClient.SqlConnection

            Me._conn.ConnectionString = ElriTor.GestioneDB.getStringConnection

            Me._conn.Open()

            If e.KeyCode = Keys.Enter And Not _txtCodiceABarre.Text.Equals("") Then
                '// Alla pressione di Invio viene cercato l'articolo corrispondente al codice a barre

                cmdSql = Me._conn.CreateCommand

                With cmdSql

                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "SP_SELECT_CODARTICOLO_BY_BARCODES"

                    '// Selezione codice a barre
                    OLD_FUNCTION.AddParameter(cmdSql, "@codeBarcode", ParameterDirection.Input, _txtCodiceABarre.Text, SqlDbType.NVarChar)
                    OLD_FUNCTION.AddParameter(cmdSql, "@denFornitore", ParameterDirection.Input, "", SqlDbType.NVarChar)
                    paramCodArticolo = OLD_FUNCTION.AddParameter(cmdSql, "@codArticolo", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                    .ExecuteNonQuery()

                    ' DBNull is detected by type name. A null output leaves codArticolo as the
                    ' empty string it started with.
                    If Not paramCodArticolo.Value.GetType().ToString().Equals("System.DBNull") Then
                        codArticolo = paramCodArticolo.Value.ToString()
                    End If

                End With

                ' The box is cleared whether or not a code was found, ready for the next scan.
                _txtCodiceABarre.Clear()

            End If

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        Finally
            OLD_FUNCTION.CheckConnection(_conn)

        End Try

        ' An empty string equals Nothing in VB, so an unknown barcode opens nothing.
        If Not codArticolo = Nothing Then
            OpenSituazioneArtSingolo(codArticolo)
        End If

    End Sub

    ''' <summary>
    ''' Each key release in the supplier-code box refreshes its prefix list. KeyUp arrives after the
    ''' key has changed the text, so the query sees the new prefix.
    ''' </summary>
    Private Sub _txtCodArtFornitore_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtCodArtFornitore.KeyUp
        'Richiamo il metodo che carica la listbox della composizione
        Try

            LoadListBox(Me._lstCodArtFornitore, Me._txtCodArtFornitore, NOMETABELLAARTFORNBYPREFIX, e)

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

#End Region

#Region " LEAVE "

    ''' <summary>
    ''' A click picks the item under the pointer. The search box is emptied only after the detail
    ''' dialog has closed.
    ''' </summary>
    Private Sub _lstCodArtFornitore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lstCodArtFornitore.Click
        Try

            SelectItemFromListBox(Me._lstCodArtFornitore, Me._txtCodArtFornitore)

            Me._txtCodArtFornitore.Clear()

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Enter in the list does the same as a click; other keys keep the ListBox's own navigation.
    ''' </summary>
    Private Sub _lstCodArtFornitore_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _lstCodArtFornitore.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                SelectItemFromListBox(Me._lstCodArtFornitore, Me._txtCodArtFornitore)

                Me._txtCodArtFornitore.Clear()

            End If

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' The list stays open when focus has moved into it, as after Down in LoadListBox; the new
    ''' control gets focus before the old one's LostFocus runs.
    ''' </summary>
    Private Sub _txtCodArtFornitore_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtCodArtFornitore.LostFocus
        Try

            If Not Me._lstCodArtFornitore.ContainsFocus Then
                Me._lstCodArtFornitore.Visible = False
            End If

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Leaving the list always hides it, whether an item was picked or not.
    ''' </summary>
    Private Sub _lstCodArtFornitore_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstCodArtFornitore.LostFocus
        Try

            Me._lstCodArtFornitore.Visible = False

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Runs the same prefix search for the article name box, with its own list and DataSet table.
    ''' </summary>
    Private Sub _txtDenominazioneArticolo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtDenominazioneArticolo.KeyUp
        Try

            LoadListBox(Me._lstDenominazioneArticolo, Me._txtDenominazioneArticolo, NOMETABELLADENARTBYPREFIX, e)

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' A click on a name resolves it and opens the detail; the name box is emptied after the dialog
    ''' closes.
    ''' </summary>
    Private Sub _lstDenominazioneArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lstDenominazioneArticolo.Click
        Try

            SelectItemFromListBox(Me._lstDenominazioneArticolo, Me._txtDenominazioneArticolo)

            Me._txtDenominazioneArticolo.Clear()

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Enter in the name list does the same as a click.
    ''' </summary>
    Private Sub _lstDenominazioneArticolo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _lstDenominazioneArticolo.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then

                SelectItemFromListBox(Me._lstDenominazioneArticolo, Me._txtDenominazioneArticolo)

                Me._txtDenominazioneArticolo.Clear()

            End If

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Keeps the name list open while focus is inside it, as with the supplier-code list.
    ''' </summary>
    Private Sub _txtDenominazioneArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDenominazioneArticolo.LostFocus
        Try

            If Not Me._lstDenominazioneArticolo.ContainsFocus Then
                Me._lstDenominazioneArticolo.Visible = False
            End If

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Leaving the name list always hides it.
    ''' </summary>
    Private Sub _lstDenominazioneArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstDenominazioneArticolo.LostFocus
        Try

            Me._lstDenominazioneArticolo.Visible = False

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub

#End Region

#Region " MOUSEDOWN "
    ''' <summary>
    ''' Opens the detail for the row under the pointer, for any mouse button. HitTest gives Column
    ''' -1 outside the data columns and Row -1 on the column headers; both are ignored, as is a row
    ''' index at or past the table's row count.
    ''' </summary>
    Private Sub _gridSituazioneArticoli_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridSituazioneArticoli.MouseDown
        Dim info As DataGrid.HitTestInfo
        Dim numRighe As Integer

        Try

            info = Me._gridSituazioneArticoli.HitTest(e.X, e.Y)

            If info.Column = -1 Then Exit Sub

            'memorizzo la riga su cui si e' verificato l'evento
            Dim riga As Integer = info.Row

            ' The detail opens only while the grid is bound to a DataTable, which is the type
            ' LoadSituazioneArticoli binds.
            If Me._gridSituazioneArticoli.DataSource.GetType().ToString().Equals("System.Data.DataTable") Then

                numRighe = CType(Me._gridSituazioneArticoli.DataSource, DataTable).Rows.Count

                'apro il dettaglio solo per righe che non siano quella di intestazione
                If riga > -1 And riga < numRighe Then
                    ' The code comes from hidden column 9 of the clicked row.
                    ' OpenSituazioneArtSingolo then searches for that same code to set
                    ' _currentRow.
                    _codeItemSelected = Me._gridSituazioneArticoli(riga, 9).ToString()

                    OpenSituazioneArtSingolo(_codeItemSelected)

                End If

            End If

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub
#End Region

#End Region

#Region "Chiusura Pagina"
    ''' <summary>
    ''' If the user declines the question, the inputs and the form are left as they are. Only a form
    ''' with every grouped text box empty closes on this button.
    ''' </summary>
    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click

        Try

            'Verifica se esiste almeno un campo di testo selezionato

            If CheckSomeTextIsNotEmpty() Then

                'Esiste almeno un carattere di testo inserito chiedo se si intende abbandonare la modifica

                If VisualizzazioneMessaggi.MSG_QUESTION(Libreria_Impostazioni.WARNINGCANCELOPERATION, True) Then

                    'E' sufficiente fare la cancellazione di un textbox, gli effetti saranno visibili anche negli altri
                    Me.Clear(Me._txtDenominazioneArticolo, True)

                End If

            Else

                'Chiudo il form perché nessun campo di ricerca è stato popolato
                Me.Close()

            End If

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

#End Region

#Region "SALVATAGGIO"

#Region "CONTROLLI"

    ''' <summary>
    ''' Finds the first of the five date boxes, in control order, whose text IsNumeric rejects,
    ''' shows that box's message, focuses it and returns True. When none fails, the loop ends
    ''' without a Return and yields the Boolean default, False. IsNumeric accepts values such as 99
    ''' or -3, so ranges are left to DateTime.Parse in OpenSituazioneArtSingolo.
    ''' </summary>
    Private Function ControlloCampiDateIsNotNumeric() As Boolean

        Dim ctrl1 As Control
        Dim ctrl2 As Control

        For Each ctrl1 In Me.Controls

            If ctrl1.GetType().ToString().Equals("System.Windows.Forms.GroupBox") Then

                '//appartengono al gruppo dei parametri selezionabili
                For Each ctrl2 In ctrl1.Controls

                    If ctrl2.GetType().ToString().Equals("System.Windows.Forms.TextBox") Then

                        'se e' presente almeno un carattere
                        'non numerico visualizza un messaggio

                        If Not IsNumeric(ctrl2.Text) Then

                            ' Only the five date box names are handled; any other failing text box
                            ' in a group box is passed over. Clear with False only focuses the box
                            ' and leaves its text.
                            Select Case ctrl2.Name

                                Case "_txtgg"
                                    VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00580510"), True)
                                    Me.Clear(ctrl2, False)
                                    Return True

                                Case "_txtmm"
                                    VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00580511"), True)
                                    Me.Clear(ctrl2, False)
                                    Return True

                                Case "_txtaa"
                                    VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00580512"), True)
                                    Me.Clear(ctrl2, False)
                                    Return True

                                Case "_txthh"
                                    VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00580513"), True)
                                    Me.Clear(ctrl2, False)
                                    Return True

                                Case "_txtmin"
                                    VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00580514"), True)
                                    Me.Clear(ctrl2, False)
                                    Return True

                            End Select

                        End If

                    End If

                Next

            End If

        Next

    End Function


    ''' <summary>
    ''' Runs the same scan as ControlloCampiDateIsNotNumeric, but for empty text, and ends with an
    ''' explicit False.
    ''' </summary>
    Private Function ControlloCampiDateEmpty() As Boolean

        Dim ctrl1 As Control
        Dim ctrl2 As Control

        For Each ctrl1 In Me.Controls

            If ctrl1.GetType().ToString().Equals("System.Windows.Forms.GroupBox") Then

                '//appartengono al gruppo dei parametri selezionabili
                For Each ctrl2 In ctrl1.Controls

                    If ctrl2.GetType().ToString().Equals("System.Windows.Forms.TextBox") Then

                        'se il campo della data e' vuoto visualizza un messaggio

                        If ctrl2.Text = "" Then

                            ' The order of the controls in their group box, not the order of these
                            ' cases, decides which empty box is reported first.
                            Select Case ctrl2.Name

                                Case "_txtgg"
                                    VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00580515"), True)
                                    Me.Clear(ctrl2, False)
                                    Return True

                                Case "_txtmm"
                                    VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00580516"), True)
                                    Me.Clear(ctrl2, False)
                                    Return True

                                Case "_txtaa"
                                    VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00580517"), True)
                                    Me.Clear(ctrl2, False)
                                    Return True

                                Case "_txthh"
                                    VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00580518"), True)
                                    Me.Clear(ctrl2, False)
                                    Return True

                                Case "_txtmin"
                                    VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00580519"), True)
                                    Me.Clear(ctrl2, False)
                                    Return True

                            End Select

                        End If

                    End If

                Next

            End If

        Next

        Return False

    End Function


#End Region
    

#End Region

#Region "COMBO BOXES"

    ''' <summary>
    ''' Each opening of the drop-down reloads the categories from the database, so new categories
    ''' appear without reopening the form.
    ''' </summary>
    Private Sub _cmbCategorie_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbCategorie.DropDown
        Try
            PopolaComboBox(Me._cmbCategorie, "SP_SELECT_DENOMINAZIONE_CATEGORIE")

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub
    ''' <summary>
    ''' Fills a combo from a stored procedure with no parameters. It adds a blank first entry, then
    ''' the first column of each row through OLD_FUNCTION.WriteOnComboBox. The blank entry lets the
    ''' user choose an empty category text again.
    ''' </summary>
    Private Sub PopolaComboBox(ByVal Combo As ComboBox, ByVal Interrogazione As String)
        Dim cmdsql As SqlClient.SqlCommand = Nothing

        Try

            If IsNothing(Me._conn) Then Me._conn = New SqlClient.SqlConnection

            Me._conn.ConnectionString = ElriTor.GestioneDB.getStringConnection

            Me._conn.Open()

            Dim myReader As SqlClient.SqlDataReader

            cmdsql = Me._conn.CreateCommand

            With cmdsql

                .CommandText = Interrogazione
                .CommandType = CommandType.StoredProcedure

                myReader = .ExecuteReader()

                ' The items are cleared only after the query has run, so a failed query leaves the
                ' previous list in place.
                Combo.Items.Clear()

                '//Inserisce il valore in bianco
                Combo.Items.Add("")

                With myReader

                    '// Riempie le combo  con il codice che arriva dalla storeprocedure
                    While .Read()
                        OLD_FUNCTION.WriteOnComboBox(Combo, myReader.Item(0))
                    End While

                    .Close()

                End With

            End With

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        Finally
            OLD_FUNCTION.CheckConnection(_conn)

        End Try

    End Sub
    ''' <summary>
    ''' Every change of the category text reloads the full grid, including a change back to the
    ''' blank entry. The pick is heard too: Mono raises no TextChanged when an item of a drop-down
    ''' list is picked (Windows raises both, and the grid is then loaded twice with the same text).
    ''' </summary>
    Private Sub _cmbCategorie_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbCategorie.TextChanged, _cmbCategorie.SelectedIndexChanged
        LoadSituazioneArticoli()
    End Sub

    ''' <summary>
    ''' Resets stock for every article of the category in the combo, after a confirmation that names
    ''' the category. An empty category shows an information message and changes nothing.
    ''' </summary>
    Private Sub _bnAzzeraGiacenza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAzzeraGiacenza.Click
        Dim cmdSql As SqlClient.SqlCommand = Nothing

        If Not _cmbCategorie.Text = "" Then
            If Not VisualizzazioneMessaggi.MSG_QUESTION(Libreria_Impostazioni._DG("00580520") + vbNewLine + Libreria_Impostazioni._DG("00580521") + _cmbCategorie.Text + " ?", True) Then Exit Sub

            Try
                ' The wait cursor is restored in the Finally, after the grid reload.
                Windows.Forms.Cursor.Current = Cursors.WaitCursor

                If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection

                _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection

                _conn.Open()

                cmdSql = _conn.CreateCommand

                With cmdSql

                    .CommandText = "SP_AZZERA_GIACENZA_ARTICOLI_BY_CATEGORIA"
                    .CommandType = CommandType.StoredProcedure
                    .CommandTimeout = 0

                    OLD_FUNCTION.AddParameter(cmdSql, "@denominazioneCategoria", ParameterDirection.Input, _cmbCategorie.Text, SqlDbType.VarChar, 50)
                    ' The company key is upper-cased and sent as NChar(3), and the operator code
                    ' as NChar(16). SmallDateTime keeps the current time only to the minute.
                    OLD_FUNCTION.AddParameter(cmdSql, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                    OLD_FUNCTION.AddParameter(cmdSql, "@codiceOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                    OLD_FUNCTION.AddParameter(cmdSql, "@dataoperazione", ParameterDirection.Input, Now, SqlDbType.SmallDateTime)

                    .ExecuteNonQuery()

                End With

            Catch err As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            Finally
                OLD_FUNCTION.CheckConnection(_conn)
                ' This runs in the Finally, so the grid is reloaded whether or not the reset
                ' succeeded. A failed reload is shown here, as the constructor shows it, and the
                ' cursor is still restored.
                Try
                    LoadSituazioneArticoli()
                Catch err As Exception
                    VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
                End Try
                Windows.Forms.Cursor.Current = Cursors.Default
            End Try

        Else
            VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00580523"), True)
        End If

    End Sub

#End Region

#Region "EVENTI DI COMUNICAZIONE TRA FORM"

    ''' <summary>
    ''' Raised to ask the owner of this form to open the product record for a code. This form raises
    ''' it only when relaying the detail dialog's event of the same name.
    ''' </summary>
    Public Event richiestaAperturaRemotaAnagraficaProdotto(ByVal codiceProdotto As String)

    ''' <summary>
    ''' Passes the dialog's request on, then closes this form. RaiseEvent runs the handlers
    ''' synchronously, so they finish before Close.
    ''' </summary>
    Private Sub CONNrichiestaAperturaRemotaAnagraficaProdotto(ByVal codiceProdotto As String) Handles frmGiaPrd.richiestaAperturaRemotaAnagraficaProdotto
        Try

            RaiseEvent richiestaAperturaRemotaAnagraficaProdotto(codiceProdotto)

            Me.Close()

        Catch err As Exception
            'Visualizzo il messaggio di errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub
#End Region

End Class
