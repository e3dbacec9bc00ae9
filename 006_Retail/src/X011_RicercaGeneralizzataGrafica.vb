' Shows a search window that looks up one kind of record through a stored procedure chosen from
' two integer codes, and presents the matches as a scrollable grid of image tiles. Each change to
' the search box reruns the procedure with the typed text as filter and redraws the tiles. A
' single match is selected at once, and a text that yields no match is rolled back to the last
' accepted one. The confirmed row reaches the caller through the valoreConfermato event when the
' user presses Enter, clicks the check picture or clicks a tile. After any of these the form
' closes. Dragging on the tile panel scrolls the grid by whole rows, and the shared offset fields
' carry the scroll position from one drag to the next.
Option Explicit On

Imports LibreriaRegistratori
Imports ConsoleIxnedor
Imports System.Data.SqlClient

Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneDB
Imports ElriTor.GestioneMemoria
Imports ElriTor.GestioneRidimensionamentoForm
Imports ElriTor.GestioneControlli
Imports ElriTor.GestioneImmagini
Imports ElriTor.GestioneRisorse
Imports ElriTor.VisualizzazioneMessaggi

Public Class X011_RicercaGeneralizzataGrafica
#Region "Campi Gestione Form"
    ''' <summary>
    ''' Created at the end of the constructor's setup; FormClosed disposes it and sets it to
    ''' Nothing.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "X011_RicercaGeneralizzataGrafica"
    Private Const MSGPREFX As String = "????"
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Added to the title-height and border-width values passed to the scaling helper; both are
    ''' forced to 0 when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
#End Region

#Region "Property generali"
    Private _entitaDaCercare As Integer = Nothing
    Private _ricercaPer As Integer = Nothing
    ''' <summary>
    ''' Column read for tile text, for the confirmed name label and for the text written back into
    ''' the search box, so every procedure must return a column with this name.
    ''' </summary>
    Private _nomeCampoRicercaPer As String = ""
    Private _storedSelezione As String = ""
    ''' <summary>
    ''' Appended after the three fixed parameters on every search; Nothing means only the fixed
    ''' three are sent.
    ''' </summary>
    Private _parametriAggiuntivi As SqlParameter() = Nothing
    ''' <summary>
    ''' Carries the first row of the selection table; raised only when that table has at least one
    ''' row.
    ''' </summary>
    Public Event valoreConfermato(ByVal valore As DataRow)

#End Region

#Region "Strutture Dati"
    ''' <summary>
    ''' Cleared and refilled by each search. Tiles keep references to its rows, and its schema is
    ''' cloned to build the selection table.
    ''' </summary>
    Private _tabRISULTATI As New DataTable("RISULTATI")
    Private _tabSELEZIONATO As New DataTable("SELEZIONATO")
    ''' <summary>
    ''' The setter also updates the labels, the search box colour and the check picture, so
    ''' assigning through the property keeps the UI in step with the selection.
    ''' </summary>
    Private Property tabellaSelezionato() As DataTable
        Get
            Return _tabSELEZIONATO
        End Get
        Set(ByVal value As DataTable)
            Try

                _tabSELEZIONATO = value
                ' Nothing and a table with no rows are treated the same: no selection and nothing
                ' to confirm.
                If IsNothing(value) OrElse value.Rows.Count = 0 Then
                    _lblCODICE.Text = ""
                    _lblDENOMINAZIONE.Text = ""
                    _txtRicerca.BackColor = Color.White
                    _pcbCheck.Visible = False
                    Exit Property
                End If
                ' The first column of the returned rows is shown as the code; the search column is
                ' shown as the name.
                _lblCODICE.Text = CStr(_tabSELEZIONATO.Rows(0).Item(0))
                _lblDENOMINAZIONE.Text = CStr(_tabSELEZIONATO.Rows(0).Item(_nomeCampoRicercaPer))
                ' Light green background marks that the text corresponds to exactly one selected
                ' row.
                _txtRicerca.BackColor = Color.FromArgb(255, 128, 255, 128)
                _pcbCheck.Visible = True

            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Row count of the last search, left at 0 when the search fails, so TextChanged then takes the
    ''' no-match branch.
    ''' </summary>
    Private _numeroRisultatiProdotti As Long = 0
    Private _nomeCampoRisorsaImmagine As String = "IMG_ABS_PATH"

#End Region

#Region "Gestione Form"
    ''' <summary>
    ''' The order matters: the codes must be stored before ConfiguraRicerca reads them, and
    ''' VISION_INIZIALIZZA must build the tiles before the final PopolaListaRicerca syncs them. The
    ''' tile grid is sized from the panel's dimensions at that moment, before the size and scaling
    ''' below are applied.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal entitaDaCercare As Integer, ByVal ricercaPer As Integer, Optional ByVal parametriAggiuntivi As SqlParameter() = Nothing)
        ' Chiamata richiesta da Progettazione Windows Form.
        Try
            InitializeComponent()

            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
            _entitaDaCercare = entitaDaCercare
            _ricercaPer = ricercaPer
            _parametriAggiuntivi = parametriAggiuntivi

            ' Inizializza VISION
            VISION_INIZIALIZZA()

            ' Configura la form di ricerca.
            ConfiguraRicerca()

            ' Inizializza il chiamante e gli offset.
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 874
                .Height = 550
                ' Keeps the current family and style and only fixes the size to 8.25 points.
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25@), .Font.Style)
                .Location = New Point(75, 109)

                ' Verifica se utilizzare le form ridimensionabili.
                If Not IsNothing(._contenitoreMDI) Then
                    ' Form ridimensionabile.
                    .MdiParent = ._contenitoreMDI
                Else
                    ' MdiParent = Nothing, Form classica
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' Inizializza lo Scaling e lo Skinning.
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 874, 550)

            ' Caricamento delle immagini.
            CaricaImmagini()
            ' Caricamento dei testi.
            CaricaTesti()



            ' Mostra OSD.
            If _VG_errMode = 144 Then

            End If

            Refresh()
            ' The initial search uses an empty filter, so the grid is filled with whatever the
            ' procedure returns for no filter text.
            Me.PopolaListaRicerca("")
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
                ' Settaggio immagini a controlli e ad altro ...
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                ' Settaggio testi a controlli e ad altro ...
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the scaling helper and then asks for a memory clean-up, turning a failed clean-up
    ''' into a reported error.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Rilascia la gestione del ridimensionamento.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' Libera la memoria.
            If Not Clean_GC() Then Throw New Exception(ERROR_CLEAR_HM)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            ' Chiudi la form.
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Any switch away from the window closes it without raising valoreConfermato.
    ''' </summary>
    Private Sub Ricerca_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Try
            ' Chiudi la form.
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Chiudi la form.
        Me.Close()
    End Sub
#End Region

#Region "Configurazione Form"
    ''' <summary>
    ''' Maps entity code (1, 2, 100, 150, 500) with search code 1 to the window texts, the search
    ''' column and the stored procedure. Any other combination leaves the title, labels, column and
    ''' procedure unchanged.
    ''' </summary>
    Private Sub ConfiguraRicerca()

        Try
            Select Case _entitaDaCercare
                Case 1
                    Select Case _ricercaPer
                        Case 1
                            ' Configura la form per la ricerca delle PORTATE PER DENOMINAZIONE
                            _lblTitolo.Text = "RICERCA PORTATA PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "DENOMINAZIONE"
                            _storedSelezione = "SP_PORTATE_SELECT_FULL"

                    End Select


                Case 2
                    Select Case _ricercaPer
                        Case 1
                            ' Configura la form per la ricerca del MENU PER DENOMINAZIONE
                            _lblTitolo.Text = "RICERCA MENÙ PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "DENOMINAZIONE"
                            _storedSelezione = "SP_MENU_SELECT_FULL"

                    End Select

                Case 100
                    Select Case _ricercaPer
                        Case 1
                            ' Configura la form per la ricerca degli ARTICOLI PER DENOMINAZIONE
                            _lblTitolo.Text = "RICERCA ARTICOLO PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "DENOMINAZIONE"
                            _storedSelezione = "SP_ARTICOLI_SELECT_FULL"

                    End Select

                Case 150
                    Select Case _ricercaPer
                        Case 1
                            ' Configura la form per la ricerca delle Fidelity Card PER CLIENTE
                            _lblTitolo.Text = "RICERCA FIDELITY PER CLIENTE"
                            _lblRicercaPer.Text = "Cliente"
                            _nomeCampoRicercaPer = "DENCLIENTE"
                            _storedSelezione = "SP_FIDELITY_SELECT_FULL"

                    End Select


                ' Uses the same search column as entity 100 but a separate touch procedure.
                Case 500
                    Select Case _ricercaPer
                        Case 1
                            ' Configura la form per la ricerca degli ARTICOLI PER DENOMINAZIONE
                            _lblTitolo.Text = "RICERCA ARTICOLO TOUCH"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "DENOMINAZIONE"
                            _storedSelezione = "SP_ARTICOLI_SELECT_FULL_TOUCH"

                    End Select

            End Select


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region " Gestione LookUp "
    ''' <summary>
    ''' Set by GestioneFocus just before it rewrites the text, so that the one TextChanged caused by
    ''' the rewrite is skipped and does not trigger a new search.
    ''' </summary>
    Private _noTextChange As Boolean = False
    ''' <summary>
    ''' True while a tile click writes the chosen name into the box, so the nested TextChanged keeps
    ''' that selection even when the name matches several rows.
    ''' </summary>
    Private _selezioneDaLista As Boolean = False
    ''' <summary>
    ''' Each edit reruns the search. One match becomes the selection and its full name replaces the
    ''' text. No match restores the previous text. Several matches drop the selection unless it came
    ''' from a tile. Writing to Text inside this handler raises TextChanged again, so every branch
    ''' must tolerate being re-entered.
    ''' </summary>
    Private Sub _txtRicerca_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtRicerca.TextChanged
        If _noTextChange Then
            _noTextChange = False
            Exit Sub
        End If

        ' Static, so it keeps the last accepted text between calls. For example, it holds "PAN"
        ' when the user types "PANX" and nothing matches.
        Static VECCHIO_NOME As String = ""


        Try
            PopolaListaRicerca(_txtRicerca.Text)
            ' Static guard so that the nested TextChanged raised by writing the full name does not
            ' copy the results again. It is cleared only when a search returns several rows.
            Static selezioneCorretta As Boolean = False
            ' Copy detaches the selection from _tabRISULTATI, which the next search clears.
            If _numeroRisultatiProdotti = 1 Then
                If Not selezioneCorretta Then
                    selezioneCorretta = True
                    Me.tabellaSelezionato = _tabRISULTATI.Copy
                    ' Writing the full name re-enters this handler. There selezioneCorretta is
                    ' already True, so the copy is not repeated; {END} then moves the caret after
                    ' the completed name.
                    Me._txtRicerca.Text = CStr(Me.tabellaSelezionato.Rows(0).Item(_nomeCampoRicercaPer))
                    SendKeys.Send("{END}")
                End If
            ElseIf _numeroRisultatiProdotti = 0 Then
                ' Rolls back the keystroke that left no match. The rollback itself re-enters the
                ' handler and reruns the search with the old text.
                Me._txtRicerca.Text = VECCHIO_NOME
                SendKeys.Send("{END}")
            Else
                ' A typed text that matches several rows invalidates any earlier selection; the
                ' exception is a tile click, which sets _selezioneDaLista.
                If Not _selezioneDaLista Then Me.tabellaSelezionato = Nothing
                selezioneCorretta = False
            End If
            VECCHIO_NOME = Me._txtRicerca.Text

            ' Reset after every pass, including the nested ones, so the tile-click exemption lasts
            ' for a single text change.
            _selezioneDaLista = False

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Down is swallowed. Enter confirms and closes only when a selection exists; otherwise the key
    ''' is ignored.
    ''' </summary>
    Private Sub _txtRicerca_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtRicerca.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Down
                    Exit Sub
                Case Keys.Enter
                    If Not IsNothing(Me.tabellaSelezionato) AndAlso Me.tabellaSelezionato.Rows.Count > 0 Then
                        RaiseEvent valoreConfermato(Me.tabellaSelezionato.Rows(0))
                        Me.Close()
                        Exit Sub
                    End If
            End Select

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on focus changes of the box and the checkbox. When neither holds focus, the box text is
    ''' reset to the confirmed name (empty when nothing is selected), so unconfirmed typing is
    ''' discarded.
    ''' </summary>
    Private Sub GestioneFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtRicerca.GotFocus, _ckbHideText.GotFocus, _txtRicerca.LostFocus
        Try
            ' Moving focus between the box and the checkbox counts as staying in the search.
            If _txtRicerca.Focused Or _ckbHideText.Focused Then Exit Sub
            ' FOCUS perso.

            If _txtRicerca.Text <> _lblDENOMINAZIONE.Text Then _noTextChange = True

            ' The flag is set only when the text differs, because assigning an identical Text
            ' raises no TextChanged and the flag would otherwise stay set and swallow the user's
            ' next real edit.
            _txtRicerca.Text = _lblDENOMINAZIONE.Text


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "Connessione e popolamento DataTable"
    ''' <summary>
    ''' Opens a connection, runs _storedSelezione with company, filter, search code and any extra
    ''' parameters into _tabRISULTATI, then resets the tile scroll to the top and redraws. The
    ''' connection is destroyed in Finally whether or not the call succeeds.
    ''' </summary>
    Private Sub PopolaListaRicerca(ByVal filtro As String)
        Dim cn As New SqlConnection

        ' Reset before the Try, so a failed call leaves a count of 0 and an empty results table.
        _numeroRisultatiProdotti = 0
        _tabRISULTATI.Clear()

        Try
            cn.ConnectionString = GetStringConnection
            cn.Open()

            Dim lunghezzaParAgg As Integer = 0
            If Not IsNothing(_parametriAggiuntivi) Then
                lunghezzaParAgg = UBound(_parametriAggiuntivi) + 1
            End If

            ' The upper bound is 2 + extras, which gives three fixed slots plus one per extra.
            ' With 2 extra parameters: MyPar(4), five slots, extras at indexes 3 and 4.
            Dim MyPar(1 + 1 + lunghezzaParAgg) As SqlParameter
            MyPar(0) = GetPar__IN("@KAZI", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            MyPar(1) = GetPar__IN("@filtro", filtro, SqlDbType.NVarChar, 200)
            MyPar(2) = GetPar__IN("@ricercaPer", _ricercaPer, SqlDbType.Int)
            If lunghezzaParAgg > 0 Then
                For i As Integer = 0 To UBound(_parametriAggiuntivi)
                    ' Extras keep their order and follow @KAZI, @filtro and @ricercaPer.
                    MyPar(i + 1 + 1 + 1) = _parametriAggiuntivi(i)
                Next

            End If
            ' No transaction object is passed, only the open connection.
            FillDataTableBySPInTransazione(cn, Nothing, _storedSelezione, MyPar, _tabRISULTATI)

            ' Every new search starts scrolling from the first row and clears the remembered drag
            ' position.
            _VISION_OFFSET = 0
            _VISION_PREC_DELTA = 0
            VISION_SYNC(_tabRISULTATI, _VISION_OFFSET, _ckbHideText.Checked)

            ' Read after the fill, so the value reflects the rows just loaded.
            _numeroRisultatiProdotti = _tabRISULTATI.Rows.Count

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(cn)
        End Try
    End Sub

    Private Sub _dgvRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Non usato la selezione dalla griglia
            Exit Sub

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Also called directly from VISION_CLICK with Nothing arguments, which this method does not
    ''' use. The form is hidden before the event is raised, so it is no longer visible while
    ''' subscribers handle the row, and is then closed.
    ''' </summary>
    Private Sub _pcbCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pcbCheck.Click
        Try
            If Not IsNothing(Me.tabellaSelezionato) AndAlso Me.tabellaSelezionato.Rows.Count > 0 Then
                Me.Visible = False
                RaiseEvent valoreConfermato(Me.tabellaSelezionato.Rows(0))
                Me.Close()
                Exit Sub
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "Mini Layer di Emulazione di VISION"

#Region "Variabili Private e Inizializzazione"
    ''' <summary>
    ''' PictureBox that remembers a data row and a caption, paints the caption over its image, and
    ''' turns press-and-drag into MousePressMove and MousePressMoveEnd events.
    ''' </summary>
    Private Class PictureEXT
        Inherits PictureBox
        ''' <summary>
        ''' MousePressMove passes the press position so handlers can measure the drag distance;
        ''' MousePressMoveEnd fires on release only if at least one MousePressMove was raised.
        ''' </summary>
        Public Delegate Sub MousePressMoveEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal startX As Integer, ByVal startY As Integer)
        Public Event MousePressMove As MousePressMoveEventHandler
        Public Delegate Sub MousePressMoveEndEventHandler(ByVal e As System.Windows.Forms.MouseEventArgs)
        Public Event MousePressMoveEnd As MousePressMoveEndEventHandler
        Private _bufferDataRow As DataRow = Nothing
        Public Property bufferDataRow() As DataRow
            Get
                Return Me._bufferDataRow
            End Get
            Set(ByVal value As DataRow)
                Me._bufferDataRow = value
            End Set
        End Property

        Private _bufferID As String = ""
        Public Property bufferID() As String
            Get
                Return Me._bufferID
            End Get
            Set(ByVal value As String)
                Me._bufferID = value
            End Set
        End Property

        Private _bufferTesto As String = ""
        Public Property bufferTesto() As String
            Get
                Return Me._bufferTesto
            End Get
            Set(ByVal value As String)
                Me._bufferTesto = value
                ' Only the caption setter repaints immediately; border and noText changes show on
                ' the next paint, so callers set bufferTesto last.
                Me.Refresh()
            End Set
        End Property

        Private _withBorder As Boolean = False
        Public Property withBorder() As Boolean
            Get
                Return Me._withBorder
            End Get
            Set(ByVal value As Boolean)
                Me._withBorder = value
            End Set
        End Property

        Private _noText As Boolean = False
        Public Property noText() As Boolean
            Get
                Return Me._noText
            End Get
            Set(ByVal value As Boolean)
                Me._noText = value
            End Set
        End Property

        ''' <summary>
        ''' Records the press point and arms the inhibitor, which keeps the first movement from
        ''' counting as a drag step.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
            Try
                Me._mouseISDOWN = True
                Me._INIBITORE_SPOSTAMENTO = True
                Me._POS_INIZIALE_X = e.X
                Me._POS_INIZIALE_Y = e.Y

                MyBase.OnMouseDown(e)

            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Drag end is reported before the base MouseUp handling runs, and only when a drag step
        ''' actually happened.
        ''' </summary>
        Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
            Try
                Me._mouseISDOWN = False

                If Me._SPOSTAMENTO_EFFETTUATO Then
                    Me._SPOSTAMENTO_EFFETTUATO = False
                    RaiseEvent MousePressMoveEnd(e)

                End If

                MyBase.OnMouseUp(e)

            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' While pressed, the first move beyond the tolerance only disarms the inhibitor; each
        ''' later move raises MousePressMove with the original press point.
        ''' </summary>
        Private Sub RichiestaSpostamento(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
            Try
                If Not Me._mouseISDOWN Then Exit Sub
                If Me._INIBITORE_SPOSTAMENTO Then
                    If Math.Abs(e.X - Me._POS_INIZIALE_X) > _DELTA_TOLLERANZA Or Math.Abs(e.Y - Me._POS_INIZIALE_Y) > _DELTA_TOLLERANZA Then
                        Me._INIBITORE_SPOSTAMENTO = False
                    End If
                Else
                    Me._SPOSTAMENTO_EFFETTUATO = True
                    RaiseEvent MousePressMove(sender, e, Me._POS_INIZIALE_X, Me._POS_INIZIALE_Y)

                End If

            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Private _mouseISDOWN As Boolean = False
        Private _INIBITORE_SPOSTAMENTO As Boolean = True
        Private _POS_INIZIALE_X As Integer = 0
        Private _POS_INIZIALE_Y As Integer = 0
        ''' <summary>
        ''' With tolerance 0, any move of at least one pixel from the press point disarms the
        ''' inhibitor.
        ''' </summary>
        Private Const _DELTA_TOLLERANZA As Integer = 0
        Private _SPOSTAMENTO_EFFETTUATO As Boolean = False

        Public Sub New()
            MyBase.New()
            Try


            Catch ex As Exception

                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Draws an optional one-pixel black frame, then the caption centred in Arial 14, shrunk as
        ''' needed, in black with a white outline. The caption is skipped only when noText is set
        ''' and an image is present, so tiles without an image always show their text.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
            Try

                ' Calcola le dimensioni del controllo e dei vari componenti grafici.
                Dim RectanglePanel As New RectangleF(0, 0, Me.Width, Me.Height)

                ' Disegna il riquadro.
                If Me.withBorder Then
                    ' Width and height are reduced by 1 so the right and bottom edges fall inside
                    ' the control.
                    pe.Graphics.DrawRectangle(Pens.Black, RectanglePanel.X, RectanglePanel.Y, RectanglePanel.Width - 1, RectanglePanel.Height - 1)

                End If

                If Me._noText And Not IsNothing(Me.BackgroundImage) Then
                    Exit Sub

                End If

                ' Costruisci il formato testo.
                Dim stringaFormat As New StringFormat(StringFormatFlags.LineLimit)
                stringaFormat.Alignment = StringAlignment.Center
                stringaFormat.LineAlignment = StringAlignment.Center

                ' Costruisci il font della stringa testo da emulare.
                Dim stringaFont As New Font("Arial", 14, FontStyle.Regular)

                ' Calcola il fontSize della stringa.
                Dim diminuzioneFonts As Integer = 0
                ' The font is passed ByRef and may be replaced by a smaller one; the reduced font
                ' is the one used for drawing and disposed below.
                diminuzioneFonts = PaintAutoAdattamentoFont(pe, Me._bufferTesto, stringaFont, RectanglePanel, stringaFormat)

                ' Scrive la stringa.
                PaintScriviStringa(pe, Me._bufferTesto, stringaFont, Brushes.Black, RectanglePanel, stringaFormat, True, Brushes.White)
                stringaFont.Dispose()
                stringaFormat.Dispose()

            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ' Funzione che dimostra una delle strategie di auto-adattamento di un font, in questo prestischoso caso viene impiegata una
        ' riduzione delle dimensioni del font iniziale per ridurre la sua occupazione verticale in linea coi bounding dell'etichetta.
        Private Function PaintAutoAdattamentoFont(ByRef e As PaintEventArgs, ByVal stringa As String, ByRef fontStringa As Font, ByVal layoutRettangoloF As RectangleF, ByVal formatoTesto As StringFormat) As Integer
            ' Counts how many times the font was reduced.
            Dim tagliaFont As Integer = 0
            Try
                ' Auto adattamento corretto per avere una visualizzazione ottimizzata all'interno del buttone.
                Dim LayoutSize As New SizeF(layoutRettangoloF.Width, Me.Height * 2)
                ' The measuring box is twice the control height, so text taller than the control
                ' can be detected. Each pass multiplies the size by 0.75 while the size is above
                ' 10. From 14 that gives 10.5 and then 7.875, so there are at most two reductions.
                While e.Graphics.MeasureString(stringa, fontStringa, LayoutSize, formatoTesto).Height > layoutRettangoloF.Height AndAlso fontStringa.Size > 10
                    Dim tagliaMe As Single = CSng(fontStringa.Size * 0.75)
                    ' The replaced font is disposed here because the caller now holds only the new
                    ' one.
                    Dim fontPrecedente As Font = fontStringa
                    fontStringa = New Font(fontStringa.FontFamily, tagliaMe, fontStringa.Style)
                    fontPrecedente.Dispose()
                    tagliaFont = tagliaFont + 1

                End While

            Catch ex As Exception
                Throw ex
            End Try
            Return tagliaFont
        End Function

        ' Funzione composita ad unico lancio per la scrittura di un messaggio complesso testuale eventualmente con bordo.
        Private Sub PaintScriviStringa(ByVal e As PaintEventArgs, ByVal stringa As String, ByVal fontStringa As Font, ByVal coloreTesto As Brush, _
        ByVal layoutRettangoloF As RectangleF, ByVal formatoTesto As StringFormat, ByVal withBordo As Boolean, ByVal coloreBordo As Brush)
            Try
                ' Draws the text in the outline brush shifted one pixel in each of the eight
                ' directions; the final black draw on top then leaves a one-pixel halo around the
                ' letters.
                If withBordo Then
                    ' auto-completamento a otto punti attorno al layout allocato.
                    ' inserimento centrato automatico nelle 4 direzioni speculari e 4 diagonali.
                    Dim nuovoLayoutDestraF1 As New RectangleF(layoutRettangoloF.X + 1, layoutRettangoloF.Y, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, nuovoLayoutDestraF1, formatoTesto)
                    Dim nuovoLayoutSottoF2 As New RectangleF(layoutRettangoloF.X, layoutRettangoloF.Y + 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, nuovoLayoutSottoF2, formatoTesto)
                    Dim nuovoLayoutSinistraF3 As New RectangleF(layoutRettangoloF.X - 1, layoutRettangoloF.Y, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, nuovoLayoutSinistraF3, formatoTesto)
                    Dim nuovoLayoutSopraF4 As New RectangleF(layoutRettangoloF.X, layoutRettangoloF.Y - 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, nuovoLayoutSopraF4, formatoTesto)
                    Dim nuovoLayoutDiagonaleUno As New RectangleF(layoutRettangoloF.X + 1, layoutRettangoloF.Y + 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, nuovoLayoutDiagonaleUno, formatoTesto)
                    Dim nuovoLayoutDiagonaleDue As New RectangleF(layoutRettangoloF.X + 1, layoutRettangoloF.Y - 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, nuovoLayoutDiagonaleDue, formatoTesto)
                    Dim nuovoLayoutDiagonaleTre As New RectangleF(layoutRettangoloF.X - 1, layoutRettangoloF.Y + 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, nuovoLayoutDiagonaleTre, formatoTesto)
                    Dim nuovoLayoutDiagonaleQuattro As New RectangleF(layoutRettangoloF.X - 1, layoutRettangoloF.Y - 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, nuovoLayoutDiagonaleQuattro, formatoTesto)
                Else
                    ' Without the outline, the background brush fills the rectangle inset by 5
                    ' pixels on every side before the text is drawn.
                    Dim deltaOrizontale As Single = 5
                    Dim deltaVerticale As Single = 5
                    Dim layoutDiversificato As New RectangleF(layoutRettangoloF.X + deltaOrizontale, layoutRettangoloF.Y + deltaVerticale, layoutRettangoloF.Width - 2 * deltaOrizontale, layoutRettangoloF.Height - 2 * deltaVerticale)
                    e.Graphics.FillRectangle(coloreBordo, layoutDiversificato)
                End If
                e.Graphics.DrawString(stringa, fontStringa, coloreTesto, layoutRettangoloF, formatoTesto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

    End Class

    ''' <summary>
    ''' Panel-sized tile placed behind the grid, so drags that start in the gaps between tiles also
    ''' scroll. It has no Click handler.
    ''' </summary>
    Private _PicExtSfondo As PictureEXT
    ''' <summary>
    ''' Tiles in row-major order; tile i shows results row i + _VISION_OFFSET.
    ''' </summary>
    Private _MatPic() As PictureEXT
    ''' <summary>
    ''' Index of the first shown row. It is always a multiple of _VISION_NCX, so scrolling moves by
    ''' whole tile rows.
    ''' </summary>
    Private _VISION_OFFSET As Integer = 0
    Private _VISION_NCX As Integer = 0
    Private _VISION_NCY As Integer = 0
    ''' <summary>
    ''' Tile-row scroll reached at the end of the last drag; a new drag adds its own distance to it.
    ''' </summary>
    Private _VISION_PREC_DELTA As Integer = 0
    ''' <summary>
    ''' True during a drag, so VISION_CLICK ignores clicks while the user is scrolling.
    ''' </summary>
    Private _VISION_NOCLICK As Boolean = False
    ''' <summary>
    ''' Sizes the tile grid from the panel: 71x64 tiles on a 76x69 pitch with a 4-pixel margin. It
    ''' creates the tiles and the background catcher and wires their click and drag handlers. It
    ''' exits early, with no tiles, when the panel cannot fit a single tile.
    ''' </summary>
    Private Sub VISION_INIZIALIZZA()
        Dim wH As Integer
        Dim nX As Integer
        Dim nY As Integer
        Dim nEle As Integer
        Try
            ' Inizializza la matrice. Uso il pannello VISION che è già allocato
            wH = _panVISION.Width - 7
            ' (INCOMPATIBILITA' DI VISUALIZZAZIONE MATRICE)
            If wH < 71 Then
                Exit Sub ' 4+72, 4+72+70, 4+72+140, 4+72+210 < width (8)
            End If
            ' 1 viste
            nX = Int((wH + 5) / 76)
            ' (INCOMPATIBILITA' DI VISUALIZZAZIONE MATRICE)
            If nX < 1 Then
                Exit Sub
            End If

            ' Inizializza la matrice. Uso il pannello VISION che è già allocato
            wH = _panVISION.Height - 7
            ' (INCOMPATIBILITA' DI VISUALIZZAZIONE MATRICE)
            If wH < 64 Then
                Exit Sub ' 4+65, 4+65+65, 4+65+130, < height (7)
            End If
            ' 1 più di cui le viste completamente visibili
            nY = Int((wH + 5) / 69)
            ' (INCOMPATIBILITA' DI VISUALIZZAZIONE MATRICE)
            If nY < 1 Then
                Exit Sub
            End If

            ' Example: a 700x300 panel gives wH 693, so nX = Int(698/76) = 9. Then wH 293, so nY =
            ' Int(298/69) = 4, for 36 tiles.
            _VISION_NCX = nX
            _VISION_NCY = nY
            nEle = nX * nY

            ReDim _MatPic(nEle - 1)
            For I As Integer = 0 To nEle - 1
                ' Alloca il pictureBox da aggiungere al pannello
                _MatPic(I) = New PictureEXT
                With _MatPic(I)
                    .BackgroundImageLayout = ImageLayout.Stretch
                    .BorderStyle = BorderStyle.None
                    .BackColor = _panVISION.BackColor

                    ' Column I Mod nX and row Int(I/nX). For example, I = 10 with nX = 9 gives
                    ' column 1 and row 1, so the tile sits at (80, 73).
                    Dim x As Integer = 4 + (72 + 4) * (I Mod nX)
                    Dim y As Integer = 4 + (65 + 4) * Int(I / nX)
                    .Location = New Point(x, y)
                    .Name = "_pcbVISION_" & I
                    .Size = New Size(71, 64)
                    .TabStop = False
                    .Visible = True
                    ' Aggiunge al pannello la immagine
                    _panVISION.Controls.Add(_MatPic(I))
                    ' All tiles share the same handlers; the sender tells which tile was clicked
                    ' or dragged.
                    AddHandler _MatPic(I).Click, AddressOf VISION_CLICK
                    AddHandler _MatPic(I).MousePressMove, AddressOf VISION_MOUSEPRESSMOVE
                    AddHandler _MatPic(I).MousePressMoveEnd, AddressOf VISION_MOUSEPRESSMOVEEND
                End With
            Next

            ' l'immagine di sfondo è associata ad un controllo speciale PictureExt che permette di
            ' di fare il caching delle dataRow relative all'immagine e alla riga visibile
            ' successivamente da tipo di riga è possibile avere sia il campo testo che il campo immagine (non visibili)
            ' cosa fondamentale il campo primary key è anch'esso disponibile col campo immagine e testo per future estensioni
            ' del controllo senza alcuna rimodulazione del livello grafico. basta riselezionare nello stored.
            _PicExtSfondo = New PictureEXT
            ' Added after the tiles, so it lies below them in the panel's z-order and is visible
            ' only through the gaps.
            With _PicExtSfondo
                .BackgroundImage = Nothing
                .BackgroundImageLayout = ImageLayout.None
                .BorderStyle = BorderStyle.None
                .BackColor = _panVISION.BackColor

                .Location = New Point(0, 0)
                .Name = "_pcbVISION_SFONDO"
                ' Covers the whole panel so every point of it can start a drag.
                .Size = New Size(_panVISION.Width, _panVISION.Height)
                .TabStop = False
                .Visible = True

                ' spazziolamento del campo che contiene il testo da visualizzare.
                .bufferTesto = ""

                ' Aggiunge al pannello la immagine
                _panVISION.Controls.Add(_PicExtSfondo)
                ' add del mouse move etc...
                AddHandler _PicExtSfondo.MousePressMove, AddressOf VISION_MOUSEPRESSMOVE
                AddHandler _PicExtSfondo.MousePressMoveEnd, AddressOf VISION_MOUSEPRESSMOVEEND
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Fills each tile from the row at tile index + offset, with image, frame, white background,
    ''' row reference and caption. Tiles past the last row are blanked to the panel colour with no
    ''' row, so clicks on them are ignored.
    ''' </summary>
    Private Sub VISION_SYNC(ByRef DT As DataTable, ByVal offset As Integer, ByVal noText As Boolean)
        Dim nRow As Integer
        Dim i As Integer
        Dim Path As String
        Try
            nRow = DT.Rows.Count
            For i = 0 To UBound(_MatPic)
                With _MatPic(i)
                    ' SE NON PUO' METTERE UN GESTIONALE CONTENUTO IN UNA RIGA ALLORA VA' A NOTHING.
                    If i + offset < nRow Then
                        ' Reperimento del path dal dataRow...
                        Path = CStr(DT.Rows(i + offset).Item(_nomeCampoRisorsaImmagine))
                        ' A blank path shows no image, and the caption then paints even when
                        ' noText is set.
                        If Path.Trim = "" Then
                            .BackgroundImage = Nothing
                        Else
                            .BackgroundImage = GetImmagine(Path)
                        End If

                        .withBorder = True
                        .BackColor = Color.White
                        .noText = noText

                        .bufferDataRow = DT.Rows(i + offset)

                        ' Set last because this setter refreshes the tile, so the repaint already
                        ' includes the image, frame and noText set above.
                        .bufferTesto = CStr(DT.Rows(i + offset).Item(_nomeCampoRicercaPer))
                    Else
                        .BackgroundImage = Nothing

                        .withBorder = False
                        .BackColor = _panVISION.BackColor
                        .noText = noText

                        .bufferDataRow = Nothing

                        .bufferTesto = ""
                    End If
                End With
            Next
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the tile's row into a fresh selection table with the results schema, shows it, writes
    ''' its name into the box and confirms at once through _pcbCheck_Click. Clicks during a drag and
    ''' clicks on empty tiles do nothing.
    ''' </summary>
    Private Sub VISION_CLICK(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim nomeSelezionato As String
        Try
            ' Anti Rebound Inizio   
            If _VISION_NOCLICK Then Exit Sub
            _lblTEST.Text = CType(sender, PictureEXT).bufferTesto
            ' Anti Rebound Fine

            ' --------------------------------------------------------------------

            ' GESTIONE DELLA RICERCA

            ' --------------------------------------------------------------------

            If IsNothing(CType(sender, PictureEXT).bufferDataRow) Then Exit Sub
            ' _selezioneDaLista is set before the text is written. When the name differs, the
            ' TextChanged that follows then keeps this selection even if the name matches several
            ' rows.
            nomeSelezionato = CStr(CType(sender, PictureEXT).bufferDataRow(_nomeCampoRicercaPer))
            _selezioneDaLista = (_txtRicerca.Text <> nomeSelezionato)

            ' Inserisci nel DataTable l'elemento selezionato
            ' in modo da imitare il legame che la lookup faceva con
            ' il data table di contenitura dei dati
            Me._tabSELEZIONATO = Me._tabRISULTATI.Clone
            ' Clone copies only the schema, so the new table holds just this imported row.
            Me._tabSELEZIONATO.ImportRow(CType(sender, PictureEXT).bufferDataRow)

            ' Gestisci la conferma dell'elemento selezionato.
            Me.tabellaSelezionato = Me._tabSELEZIONATO

            Me._txtRicerca.Text = nomeSelezionato

            Me._txtRicerca.Focus()
            SendKeys.Send("{END}")
            ' Raises valoreConfermato with the tile's row and closes the form.
            _pcbCheck_Click(Nothing, Nothing)


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ' gestione touchpad-gesture

    Private Sub VISION_MOUSEPRESSMOVE(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal startX As Integer, ByVal startY As Integer)
        ' Turns vertical drag distance into whole tile rows (25 pixels per row), adds the rows
        ' from earlier drags, clamps the result to the scrollable range and redraws only when the
        ' first shown row changes.
        Dim delta As Integer

        Dim offsetMax As Integer
        Try
            ' mouse pump
            _VISION_NOCLICK = True

            ' transdaziona solo la delta Y grossolanamente
            delta = CInt((e.Y - startY) / 25)

            ' applica il delta al pre-effettuato presso il mouseUP
            delta = delta + _VISION_PREC_DELTA


            ' effettua un ricalcolo on the fly del massimo delta disponibile
            offsetMax = CInt(Math.Ceiling((_tabRISULTATI.Rows.Count - _VISION_NCX * _VISION_NCY) / _VISION_NCX))
            ' offsetMax is how many tile rows can be scrolled. Example: 50 results with a 9x4 grid
            ' gives Ceiling(14/9) = 2, so offsets 0, 9 or 18. At 18 the tiles show rows 18 to 49
            ' and the rest are blanked. With 36 or fewer results the value is 0 or less and is
            ' clamped to 0.
            If offsetMax < 0 Then
                offsetMax = 0
            End If

            ' tronca il risultato compreso tra 0 e come il suo massimo 
            If delta < 0 Then delta = 0
            If delta > offsetMax Then delta = offsetMax

            ' l'offset di visualizzazione è ncx*delta dove delta corrisponde alla riga
            ' che si colloca in cima a vista.

            ' se il delta effettuato non risulta uguale a quello precedentemente effettuato
            ' (non sono mossi di almeno una riga) accoda la sync
            If delta * _VISION_NCX <> _VISION_OFFSET Then
                ' Dragging downward (positive Y) raises the offset, moving the view further into
                ' the list.
                _VISION_OFFSET = delta * _VISION_NCX
                VISION_SYNC(_tabRISULTATI, _VISION_OFFSET, _ckbHideText.Checked)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Re-enables tile clicks and stores the current top row, e.g. offset 18 with 9 columns gives
    ''' 2, as the starting point for the next drag.
    ''' </summary>
    Private Sub VISION_MOUSEPRESSMOVEEND(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            ' mouse pump
            _VISION_NOCLICK = False

            ' salva per il prossimo giro la differenza intercorsa
            _VISION_PREC_DELTA = CInt(_VISION_OFFSET / _VISION_NCX)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Redraws at the current scroll with the new noText setting, returns focus to the search box
    ''' with the caret at the end, and flips the checkbox caption between hiding and showing text.
    ''' </summary>
    Private Sub _ckbHideText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckbHideText.CheckedChanged
        Try

            VISION_SYNC(_tabRISULTATI, _VISION_OFFSET, _ckbHideText.Checked)
            ' Moving focus back to the box keeps GestioneFocus from resetting the text, since that
            ' happens only when neither the box nor the checkbox holds focus.
            _txtRicerca.Focus()
            SendKeys.Send("{END}")

            If _ckbHideText.Checked Then
                _ckbHideText.Text = "VISUALIZZA TESTO"
            Else
                _ckbHideText.Text = "NASCONDI TESTO"

            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#End Region
End Class
