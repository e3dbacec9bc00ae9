Imports System.ComponentModel
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.GestioneErrori
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneDB
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneMemoria

Public Class X010_RicercaGeneralizzata
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "X010_RicercaGeneralizzata"
    Private Const MSGPREFX As String = "????"

    ' Variabili di lavoro
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0


    ' Entity codes passed by the callers (A010, B026), the same as in X011.
    Private Enum GetEnum_EntitaDaCercare
        ent_PORTATE = 1
        ent_MENU = 2
        ent_ARTICOLO = 100
        ent_FIDELITY = 150
    End Enum
    Private Enum GetEnum_RicercheEntita
        ricPerDenominazione = 1
    End Enum
    Private Enum GetEnum_Applicativo
        ENUM_ctrlStudio = Values.Applicativo.Retail
    End Enum

    Private _entitaDaCercare As Int32 = 0
    Private _ricercaPer As Int32 = 0                                                 ' Specifica se effettuare la ricerca per denominazione o per codice o altro
    Private _nomeCampoRicercaPer As String = ""                                      ' Nome della colonna su cui effettuare la ricerca
    Private _storedSelezione As String = ""                                          ' Nome della stored procedure da utilizzare per la ricerca
    Private _parametriAggiuntivi() As SqlParameter = Nothing

    ''' <summary>
    ''' The row comes from a one-row table copied out of the results. It carries every column the
    ''' stored procedure returned, not only the visible ones.
    ''' </summary>
    Public Event valoreConfermato(ByVal valore As DataRow)

    Private _tabRISULTATI As DataTable = New DataTable("RISULTATI")
    ''' <summary>
    ''' The setter also drives the UI. A table with rows turns the text box green and shows the
    ''' check mark. Nothing or an empty table clears both.
    ''' </summary>
    Private Property tabellaSelezionato() As DataTable                                  ' Memorizza il record corrente della query da lavorare come array
        Get
            Return _tabSELEZIONATO
        End Get
        Set(value As DataTable)
            Try
                _tabSELEZIONATO = value                                                 ' La query selezionata
                If IsNothing(value) OrElse value.Rows.Count = 0 Then                    ' In base alla query selezionata decidere se poi è possibile effettuare una ricerca sui prodotti gestiti sulla tabella (Insert, Update, ...)

                    _lblCODICE.Text = ""
                    _lblDENOMINAZIONE.Text = ""
                    _txtRicerca.BackColor = Color.White
                    _pcbCheck.Visible = False
                Else
                    ' Column 0 of the returned row fills the code label, and the search column
                    ' fills the name label.
                    _lblCODICE.Text = _tabSELEZIONATO.Rows(0)(0)
                    _lblDENOMINAZIONE.Text = _tabSELEZIONATO.Rows(0)(_nomeCampoRicercaPer)
                    _txtRicerca.BackColor = Color.FromArgb(255, 128, 255, 128)
                    _pcbCheck.Visible = True
                End If
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property
    Private _tabSELEZIONATO As DataTable = New DataTable("SELEZIONATO")

    Private _numeroRisultatiProdotti As Int64 = 0
    Private _noTextChange As Boolean = False

    ' Full Constructor
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, _
                   ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, _
                   ByVal entitaDaCercare As Int32, ByVal ricercaPer As Int32, _
                   Optional ByVal parametriAggiuntivi() As SqlParameter = Nothing)


        Try
            ' Inizializza il form
            InitializeComponent()
            ' These must be set before ConfiguraRicerca, which reads them to choose the stored
            ' procedure and columns.
            _entitaDaCercare = entitaDaCercare
            _ricercaPer = ricercaPer
            _parametriAggiuntivi = parametriAggiuntivi

            '------------------------------------------------------------------------------------
            ' Crea la ricerca 
            '------------------------------------------------------------------------------------
            ConfiguraRicerca()

            ' Inizializza le variabili globali inizializate al valore dei parametri ricevuti
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' Imposta dimensioni, font e posizione del form
            With Me
                .Width = 874                                                            ' N.B. Valori presi dall'immagine
                .Height = 550                                                           '------------------------------
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(75, 109)

                ' Controlla se l'oggetto contenitore del form è stato passato. 
                ' Se nulla (MDI undefined) allora esegui settaggi normali.
                If Not IsNothing(._contenitoreMDI) Then
                    ' Setta il form contenitore e tutte le proprietà collegate al MultiDocument Interface
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without an MDI parent the offsets are zeroed, so they add nothing to the
                    ' rescaling below.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' 1024×768 is the reference screen and 874×550 the design size, matching Width and
            ' Height set above.
            _CLSrescaleForm = New GestioneRidimensionamentoForm( _
                     Me, _
                     1024, _
                     768, _
                     _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                     _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                     _VG_SCALING_bordoHeightFTW, _
                     _VG_SCALING_offsetFonts, _
                     _VG_SCALING_antisbordo, _
                     874, _
                     550 _
            )

            '------------------------------------------------------------------------------------
            Call CaricaImmagini()                                                       ' Carica tutte le immagini
            Call CaricaTesti()                                                          ' Carica tutte le label

            ' Termina l'inizializzazione
            Refresh()

            '------------------------------------------------------------------------------------
            ' Popola la query sulla base dell'entità da cercare
            '------------------------------------------------------------------------------------
            PopolaListaRicerca("")

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Selection is cleared again on Load, so no row starts highlighted.
            _dgvRicerca.ClearSelection()
        Catch ex As Exception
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
    Private Sub CaricaTesti()
        Try
            With Me
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' -----------------------------------------------------------------------------
            'Clean up codes: cancella tutte le risorse utilizzate nelle ReDraw
            _CLSrescaleForm.Dispose()                                               ' Rilascia l'oggetto che ridimensiona il form
            _CLSrescaleForm = Nothing                                               ' -----------------------------------------------------------------------------

            ' Clean up Garbage Collector
            If Not Clean_GC() Then Throw New Exception(ERROR_CLEAR_HM)              ' Gestione Memoria per Garbage Collector
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnChiudi_Click(sender As System.Object, e As System.EventArgs) Handles _btnChiudi.Click
        Try
            Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Any loss of activation closes the window without raising valoreConfermato. Clicking
    ''' elsewhere therefore cancels the search.
    ''' </summary>
    Private Sub Ricerca_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate
        Try
            Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnEsci_Click(sender As System.Object, e As System.EventArgs)
        Close()
    End Sub

    '========================================================================================================================
    '   Gestioni specifiche della maschera
    '========================================================================================================================

    ' Configura la ricerca sulla base degli elementi ricevuti
    Private Sub ConfiguraRicerca()
        Try
            With _dgvRicerca
                .Columns.Clear()
                .DefaultCellStyle.ForeColor = Color.Black
                .DefaultCellStyle.BackColor = Color.FromArgb(255, 224, 224, 224)
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightSteelBlue
                .RowHeadersVisible = False
                ' Only columns added by AddColonnaDGV are shown. The other columns stay in
                ' _tabRISULTATI.
                .AutoGenerateColumns = False
            End With

            ' Only ricPerDenominazione is handled for each entity. Any other combination leaves
            ' _storedSelezione and _nomeCampoRicercaPer empty and adds no columns.
            Select Case _entitaDaCercare
                Case GetEnum_EntitaDaCercare.ent_PORTATE                                    ' ---------------- RICERCA PORTATE ----------------

                    Select Case _ricercaPer

                        Case GetEnum_RicercheEntita.ricPerDenominazione
                            _lblTitolo.Text = "RICERCA PORTATA PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            ' This must be a column returned by the stored procedure. It is read
                            ' to fill the text box and the name label.
                            _nomeCampoRicercaPer = "DENOMINAZIONE"                          ' Nome della colonna nella tabella, quindi deve essere eseguito il Mapping tra colonna (nome qui definito) di database
                            _storedSelezione = "SP_PORTATE_SELECT_FULL"

                            AddColonnaDGV(_dgvRicerca, "Denominazione", "DENOMINAZIONE", 600, DataGridViewContentAlignment.MiddleLeft, "")
                    End Select

                Case GetEnum_EntitaDaCercare.ent_MENU                                       ' ---------------- RICERCA MENÙ ----------------
                    Select Case _ricercaPer

                        Case GetEnum_RicercheEntita.ricPerDenominazione
                            _lblTitolo.Text = "RICERCA MENÙ PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"

                            _nomeCampoRicercaPer = "DENOMINAZIONE"                          ' Nome della colonna nella tabella, quindi deve essere eseguito il Mapping tra colonna (nome qui definito) di database
                            _storedSelezione = "SP_MENU_SELECT_FULL"

                            AddColonnaDGV(_dgvRicerca, "Denominazione", "DENOMINAZIONE", 600, DataGridViewContentAlignment.MiddleLeft, "")
                    End Select

                    ' ---------------- RICERCA Articolo ----------------
                Case GetEnum_EntitaDaCercare.ent_ARTICOLO
                    Select Case _ricercaPer
                        Case GetEnum_RicercheEntita.ricPerDenominazione
                            _lblTitolo.Text = "RICERCA ARTICOLO PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"

                            _nomeCampoRicercaPer = "DENOMINAZIONE"                          ' Nome della colonna nella tabella, quindi deve essere eseguito il Mapping tra colonna (nome qui definito) di database
                            _storedSelezione = "SP_ARTICOLI_SELECT_FULL"

                            AddColonnaDGV(_dgvRicerca, "Denominazione", "DENOMINAZIONE", 600, DataGridViewContentAlignment.MiddleLeft, "")
                    End Select

                    ' ---------------- RICERCA FIDELITY ----------------
                Case GetEnum_EntitaDaCercare.ent_FIDELITY
                    Select Case _ricercaPer
                        Case GetEnum_RicercheEntita.ricPerDenominazione
                            _lblTitolo.Text = "RICERCA FIDELITY PER CLIENTE"
                            _lblRicercaPer.Text = "Cliente"

                            _nomeCampoRicercaPer = "DENCLIENTE"                          ' Nome della colonna nella tabella, quindi deve essere eseguito il Mapping tra colonna (nome qui definito) di database
                            _storedSelezione = "SP_FIDELITY_SELECT_FULL"

                            AddColonnaDGV(_dgvRicerca, "Cliente", "DENCLIENTE", 400, DataGridViewContentAlignment.MiddleLeft, "")
                            AddColonnaDGV(_dgvRicerca, "Card", "CODFIDELITY", 200, DataGridViewContentAlignment.MiddleLeft, "")
                    End Select

            End Select

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    Private Sub AddColonnaDGV(ByRef dgv As DataGridView, ByVal intestazione As String, ByVal aliasDB As String, _
         ByVal larghezza As Integer, Optional ByVal allineamento As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft, _
         Optional ByVal format As String = "")

        Dim clmn As DataGridViewTextBoxColumn

        Try
            clmn = New DataGridViewTextBoxColumn()
            With clmn
                .HeaderText = intestazione
                .DataPropertyName = aliasDB                                     ' Mapping di colonne
                .Name = aliasDB
                .Width = larghezza
                .HeaderCell.Style.Alignment = allineamento
                .CellTemplate.Style.Alignment = allineamento
                .CellTemplate.Style.Format = format
                ' The handlers read _tabRISULTATI.Rows(Row.Index). Grid order must stay equal to
                ' table order, so sorting by header is disabled.
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                ' E'possibile settare altre proprietà delle colonne

            End With

            dgv.Columns.Add(clmn)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Private Sub _txtRicerca_TextChanged(sender As System.Object, e As System.EventArgs) Handles _txtRicerca.TextChanged
        ' GestioneFocus sets this before restoring the text. The change is then consumed here and
        ' does not start a new search.
        If _noTextChange Then
            _noTextChange = False
            Exit Sub
        End If
        ' Holds the last text that returned at least one row. When a search returns no rows, the
        ' text reverts to it.
        Static selectionTempDaCorreggere As String = ""

        Try
            ' Identifica il test da ricercare come filtro
            PopolaListaRicerca(_txtRicerca.Text)
            ' Setting the text below raises TextChanged again before this handler returns. This
            ' flag stops that nested call from reselecting the single match. It is reset once the
            ' text has been set, or when a search returns several rows.
            Static noSelectionChange As Boolean = False

            If _numeroRisultatiProdotti = 1 Then
                If Not noSelectionChange Then
                    noSelectionChange = True
                    ' This is a copy because _tabRISULTATI is cleared by the next search, which
                    ' starts as soon as the text is set below.
                    tabellaSelezionato = _tabRISULTATI.Copy
                    _txtRicerca.Text = tabellaSelezionato.Rows(0)(_nomeCampoRicercaPer)
                    noSelectionChange = False
                    ' This moves the caret to the end after the text is replaced in code.
                    SendKeys.Send("{END}")
                End If
            Else
                ' Reassigning the text raises TextChanged again with the previous filter.
                If _numeroRisultatiProdotti = 0 Then
                    _txtRicerca.Text = selectionTempDaCorreggere
                    SendKeys.Send("{END}")
                Else
                    ' After a click in the grid the text becomes the chosen name. If that search
                    ' returns several rows, the selection made from the list is kept instead of
                    ' being cleared.
                    If Not _selezioneDaLista Then tabellaSelezionato = Nothing
                    noSelectionChange = False
                End If
            End If
            ' This is saved after any rewrite above, so it holds the text actually shown.
            selectionTempDaCorreggere = _txtRicerca.Text
            ' This is cleared after every change, so it affects only the change that follows a
            ' list selection.
            _selezioneDaLista = False 'usato per impedire la 'selezione del testo quando è stato scelto da lista
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _txtRicerca_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _txtRicerca.KeyDown
        Try
            If e.KeyCode = Keys.Down Then
                If _dgvRicerca.RowCount > 0 Then
                    _dgvRicerca.Focus()
                    ' Down moves into the grid only when there is at least one row.
                    _dgvRicerca.Rows(0).Selected = True
                    Exit Sub
                End If
            End If
            If e.KeyCode = Keys.Enter Then
                ' Enter confirms only when a row is already selected. Otherwise it does nothing.
                If Not IsNothing(tabellaSelezionato) AndAlso tabellaSelezionato.Rows.Count > 0 Then
                    RaiseEvent valoreConfermato(tabellaSelezionato.Rows(0))
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    '----------------------------------------------------------
    'DATASOURCE SEMPRE ASSOCIATA AD UN FILTER CHE CONSENTE, MEDIANTE UN APPOSITO
    'PARAMETRIZZATO CHIAMANTE UN FORM DI INTERROGAZIONE SQL, DI EFFETTUARE LE
    'RICERCHE GENERICHE
    '----------------------------------------------------------

    Private _idKp As Integer = 0
    Private _selezioneDaLista As Boolean = False

    Private Sub GestioneFocus(sender As Object, e As System.EventArgs) Handles _txtRicerca.LostFocus, _txtRicerca.GotFocus
        Try

            ' This runs on both GotFocus and LostFocus. The text is reset only when focus is on
            ' neither the box nor the grid. It is restored to the confirmed name, or emptied if
            ' nothing is selected.
            If _txtRicerca.Focused Or _dgvRicerca.Focused Then Exit Sub
            _noTextChange = (_txtRicerca.Text <> _lblDENOMINAZIONE.Text)
            _txtRicerca.Text = _lblDENOMINAZIONE.Text
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub PopolaListaRicerca(ByVal filtro As String)
        Dim oConn As SqlConnection = New SqlConnection()
    
        ' The grid is detached before the table is emptied. The count is reset too, so a failed
        ' query leaves 0 and the text reverts.
        _dgvRicerca.DataSource = Nothing
        _numeroRisultatiProdotti = 0
        _tabRISULTATI.Clear()
        
        Try
            oConn.ConnectionString = GetStringConnection(GetEnum_Applicativo.ENUM_ctrlStudio)
            oConn.Open()
            Dim pp_num As Integer = 0                   ' Conta il numero di parametri aggiuntivi ricevuti della SP chiamante 
            Dim par_chiamante() As SqlParameter = Nothing ' Array dei valori dei parametri da passare alla SP

            If Not IsNothing(_parametriAggiuntivi) Then
                ' UBound is the last index, so adding 1 gives the count. For example, UBound 1
                ' means 2 parameters.
                pp_num = UBound(_parametriAggiuntivi) + 1   ' Se nn è vuoto allora redimensionalo in base al numero dei parametri aggiuntivi nel ricevitore
            End If


            ' ReDim takes the upper bound, so this gives 3 + pp_num slots. For example, two extra
            ' parameters give indices 0 to 4.
            ReDim par_chiamante(2 + pp_num)                                       ' Aggiunge le posizioni per azienda, filtro e tipo di ricerca prima degli elementi aggiuntivi

            ' posizione 0 <- codice azienda
            ' posizione 1 <- filtro fisso per ricerche a partire dal 1 carattere
            ' posizione 2 <- tipo di ricerca
            par_chiamante(0) = GetPar__IN("@KAZI", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)       ' Primo parametro sempre l' azienda corrente da passare alla query di ricerca dato che il DB è separato con anagrafiche condivise
            ' The initial load from the constructor passes an empty string here.
            par_chiamante(1) = GetPar__IN("@filtro", filtro, SqlDbType.NVarChar, 200)   ' Secondo parametro è il filtro di ricerca
            par_chiamante(2) = GetPar__IN("@ricercaPer", _ricercaPer, SqlDbType.Int, 0) ' Terzo parametro è il tipo di ricerca

            If pp_num > 0 Then
                For i As Integer = 0 To UBound(_parametriAggiuntivi)
                    ' Extra parameters always follow the three fixed ones, in the order the caller
                    ' passed them.
                    par_chiamante(i + 3) = _parametriAggiuntivi(i)                 ' Riempi con i parametri ricevuti dopo il terzo
                Next
            End If

            Dim tr As SqlTransaction = Nothing
            Call FillDataTableBySPInTransazione(oConn, tr, _storedSelezione, _
                                                par_chiamante, _
                                                _tabRISULTATI)

            '----------------------------------------------------------------
            ' Carica i risultati nella griglia
            '----------------------------------------------------------------
            _dgvRicerca.DataSource = _tabRISULTATI
            _dgvRicerca.ClearSelection()

            ' AllowUserToAddRows is False, so the grid has no new-row placeholder and this equals
            ' the number of returned rows.
            _numeroRisultatiProdotti = _dgvRicerca.Rows.Count

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' The connection is released even when the query fails.
            DestroyConnection(oConn)
        End Try
    End Sub

    Private Sub _dgvRicerca_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _dgvRicerca.KeyDown
        Dim Row As DataGridViewRow

        Try
            ' The index is taken before the grid moves. KeyUp can then tell whether Up was pressed
            ' while already on row 0.
            _idKp = -1
            For Each Row In _dgvRicerca.SelectedRows
                _idKp = Row.Index
            Next
            If e.KeyCode = Keys.Enter Then
                ' This stops the grid from acting on Enter, so KeyUp reads the row that was
                ' selected when Enter was pressed.
                e.SuppressKeyPress = True
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _dgvRicerca_Click(sender As Object, e As System.EventArgs) Handles _dgvRicerca.Click
        Dim Row As DataGridViewRow
        Dim selTEMP As String

        Try
            For Each Row In _dgvRicerca.SelectedRows
                _lblTEST.Text = Row.Index

                selTEMP = _tabRISULTATI.Rows(Row.Index)(_nomeCampoRicercaPer)
                ' This must be set before the text is assigned below, because that assignment runs
                ' TextChanged at once.
                _selezioneDaLista = (_txtRicerca.Text <> selTEMP)

                ' Clone copies only the schema, so the table holds just the imported row. The
                ' selection then survives the Clear in the next PopolaListaRicerca. The property
                ' is then reassigned so its setter refreshes the labels and the check mark.
                _tabSELEZIONATO = _tabRISULTATI.Clone
                _tabSELEZIONATO.ImportRow(_tabRISULTATI.Rows(Row.Index))
                tabellaSelezionato = _tabSELEZIONATO

                _txtRicerca.Text = selTEMP
                _txtRicerca.Focus()
                SendKeys.Send("{END}")

                _dgvRicerca.ClearSelection()
                ' A mouse click confirms at once, unlike Enter in the grid.
                _pcbCheck_Click(Nothing, Nothing)
            Next
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _dgvRicerca_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _dgvRicerca.KeyUp
        Dim Row As DataGridViewRow
        Dim selTEMP As String

        Dim RowKS As DataGridViewRow

        Try
            If e.KeyCode = Keys.Enter Then
                For Each Row In _dgvRicerca.SelectedRows
                    _lblTEST.Text = Row.Index

                    selTEMP = _tabRISULTATI.Rows(Row.Index)(_nomeCampoRicercaPer)
                    _selezioneDaLista = (_txtRicerca.Text <> selTEMP)

                    _tabSELEZIONATO = _tabRISULTATI.Clone
                    _tabSELEZIONATO.ImportRow(_tabRISULTATI.Rows(Row.Index))
                    tabellaSelezionato = _tabSELEZIONATO

                    _txtRicerca.Text = selTEMP
                    _txtRicerca.Focus()
                    SendKeys.Send("{END}")

                    _dgvRicerca.ClearSelection()
                Next
                ' Enter only selects the row and returns focus to the text box. A second Enter
                ' there raises valoreConfermato.
                Exit Sub
            End If

            If e.KeyCode = Keys.Up Then
                For Each RowKS In _dgvRicerca.SelectedRows
                    ' With focus on row 1, Up moves to row 0 but _idKp is 1, so focus stays in the
                    ' grid. A second Up on row 0 returns focus to the text box.
                    If _idKp = 0 Then
                        _txtRicerca.Focus()
                        SendKeys.Send("{END}")
                    End If
                Next
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub _dgvProdotti_LostFocus(sender As Object, e As EventArgs) Handles _dgvRicerca.LostFocus
        Try
            ' This resets the index so the next Up in the grid is judged afresh.
            _idKp = -1

            _dgvRicerca.ClearSelection()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _pcbCheck_Click(sender As System.Object, e As System.EventArgs) Handles _pcbCheck.Click
        Try
            If Not IsNothing(tabellaSelezionato) AndAlso tabellaSelezionato.Rows.Count > 0 Then
                ' The form is hidden before the caller handles the row. It closes only after the
                ' event returns.
                Me.Visible = False

                RaiseEvent valoreConfermato(tabellaSelezionato.Rows(0))         ' Chiama il chiamante ricevuto
                Me.Close()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
End Class
