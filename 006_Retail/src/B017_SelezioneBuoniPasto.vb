Imports ElriTor
Imports System.Data.SqlClient

''' <summary>
''' Screen for paying part of a receipt with meal vouchers. Every add or remove is written to the
''' account at once, and the grid and totals are then reloaded from the database.
''' </summary>
Public Class B017_SelezioneBuoniPasto

#Region "Variabili Modulo Grafica"
    ' GESTIONE RIDIMENSIONAMENTO FORM
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
#End Region
#Region "Variabili Modulo Logica"
    Private Const NOMEFORM As String = "B017_SelezioneBuoniPasto"
    Private Const MSGPREFX As String = "0014"
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing

    'VARIABILI DEL MODULO PRESENTI A LIVELLO GLOBALE ALLA FORM (VAR/COSTANTI)
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    Private _ds As DataSet
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection
    Private _nConto As Integer

    Private _codEmittente As String
    Private _taglioSelezionato As Decimal
    Private _idContiScontrinoTagli As Integer
    Private _iCount As Integer
    Private _codAgenzia As String
    Private _isInsertSuccesfull As Boolean
    Private _fInfo As Boolean

    Private _comune As String
    Private _tipoPagamento As String
    Private _agenzia As String


#End Region

    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal testoTotale As String, ByVal idContoAttivo As Long)
        Try
            ' IN QUESTA REGION OBBLIGATORIAMENTE SOLO CHIAMATA AI METODI DI INIZIALIZZAZIONE
            'ED EVENTUALI ASSEGNAMENTI A VARIABILI DI MODULO
#Region "Codice strettamente collegato all'inizializzazione del form: NON TOCCARE"
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            ' istruzioni obbligatorie richiamate dalla New
            ' occorre formattare la griglia prima del ridimensionamento
            ' altrimentio si verificano errori
            FormattaGriglia()

            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
            ' salvataggio parametri in _VS (su variabile)
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                ' ripristino della Width/Height originale, prima di effettuare qualunque elaborazione
                .Width = 821
                .Height = 546
                .Font = New Drawing.Font(Font.FontFamily, System.Convert.ToSingle(8.25D), Me.Font.Style)
                .Location = New Point(101, 96)
                ' nel caso di specifica form, indico il padre, altrimenti se finestra stand-alone
                ' indico null (se voglio mettere il form in modo stand-alone, occorre cambiare la logica
                ' in quanto il form padre è Form1 e non null
                If Not (IsNothing(._contenitoreMDI)) Then

                    ' serve ad aprire la form all'interno dell'MDI
                    ' occorre controllare inoltre che il padre sia Form1,altrimenti stacca la connessione e si apre in una
                    ' nuova window, per cui occorre tenere conto di tale caso nella ricezione parametri
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Nothing is zero for a Decimal, so a stand-alone form is rescaled with no MDI
                    ' offset.
                    ._offsetMDIX = Nothing
                    ._offsetMDIY = Nothing
                End If

            End With

            ' Reference screen 1024x768 and base form size 821x546. These must match the Width and
            ' Height set above.
            Me._CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 821, 546)

            ' routine di inizializzazione che passa _CLSrescaleForm (da richiamare dopo l'istanziamento della classe di ridimensionamento)
            CaricaImmagini()
            CaricaTesti()
#End Region

            ' Aggiungere il codice di inizializzazione del costruttore dopo la chiamata InitializeComponent
            Select Case _VG_errMode
                Case 144

                Case Else

            End Select

            ' This must be set before FillGridContiScontrinoTagli, which passes _nConto as
            ' @idconto.
            Me.ContoAttivo = idContoAttivo

            ' This runs after CaricaTesti, which loads a label text into _txtTotale. Setting the
            ' total first would leave that label in the box, and AmmontareResiduo would fail to
            ' parse it.
            Me.TxtTotale = testoTotale

            Dim fErrore As Integer = 0

            With Me
                ' _ds must exist before any fill, since every fill reads and replaces tables
                ' inside it.
                ._ds = New DataSet
                ._codEmittente = ""

                Me.InizializeLblEmittente()

                ' placed here to avoid error the first time that the gridTagli must be reading from DB
                Me.FillGridEmittentiBuoniPasto(fErrore)
                ' Load errors only show a generic message, and the form still opens.
                If fErrore <> 0 Then
                    MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                End If
                ' eseguo a fill di sgridTagli vuoti
                Me.FillGridContiScontrinoTagli(fErrore)
                If fErrore <> 0 Then
                    MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                End If

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub FormattaGriglia()
        ' procedura che permure di formattare la griglia righe figura co euna colonna 
        Try
            ' creazione stile griglia
            Dim stileTabellaArticoli As New DataGridTableStyle

            ' gestione dello stile generico dei colori per la tabella
            stileTabellaArticoli.MappingName = "EMITTENTIBUONIPASTO"
            GestioneColoriApplicativo.StileGrigliaGeneralizzato(stileTabellaArticoli)
            ' gestione dello stile per ogni colonna

            Dim colonnaCodice As New DataGridTextBoxColumn
            With colonnaCodice
                .Width = 90
                .HeaderText = _DG("00140502")
                .MappingName = "CODICE"
                .ReadOnly = True
            End With
            stileTabellaArticoli.GridColumnStyles.Add(colonnaCodice)


            Dim colonnaDenominazione As New DataGridTextBoxColumn
            With colonnaDenominazione
                .Width = 200
                .HeaderText = _DG("00140503")
                .MappingName = "DENOMINAZIONE"
                .ReadOnly = True
            End With
            stileTabellaArticoli.GridColumnStyles.Add(colonnaDenominazione)

            Dim colonnaNomebreve As New DataGridTextBoxColumn
            With colonnaNomebreve
                .Width = 100
                .HeaderText = _DG("00140504")
                .MappingName = "NOMEBREVE"
                .ReadOnly = True
            End With
            stileTabellaArticoli.GridColumnStyles.Add(colonnaNomebreve)

            ' gestione delle formattazioni della tabella
            Me._gridEmittenti.TableStyles.Clear()
            Me._gridEmittenti.TableStyles.Add(stileTabellaArticoli)
            ' Mono's DataGridView draws no text whose line does not fit the row: the denominations' and vouchers' rows as high as their 12-pt columns need (Font.Height + 9, as a default row)
            If Type.GetType("Mono.Runtime") IsNot Nothing Then _gridTagli.RowTemplate.Height = DENOMINAZIONE.DefaultCellStyle.Font.Height + 9 : _gridBuoni.RowTemplate.Height = EMITTENTE.DefaultCellStyle.Font.Height + 9

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#Region "Routine generiche di ridimensionamento componenti"
    ''' <summary>
    ''' Procedura di caricamento immagini che gestisce l'adattamento automatico delle immagini
    ''' alle dimensioni della form.
    ''' </summary>
    Private Sub CaricaImmagini()
        Try
            With Me

            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub
#End Region
#Region "Routine generiche di caricamento descrizioni da resource per stessa lingua commessa"
    ''' <summary>
    ''' Funzione che si occupa di caricare i testi nelle varie traduzioni
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            ' caricamento informazioni form
            With Me
                ' caricamento informazioni generiche della form
                .Text = "   " + _DG("00140001")
                ._lblEtichetta.Text = _DG("00140002")
                ._lblEmittente.Text = _DG("00140003")
                ._bnListaEmittenti.Text = _DG("00140004")
                ._txtTotale.Text = _DG("00140005")
                ._txtTotaleBuoni.Text = _DG("00140006")
                ._txtResiduo.Text = _DG("00140007")
                ._gbNuovo.Text = _DG("00140008")
                ._lblDescrizione.Text = _DG("00140009")
                ._bnNuovoEmittente.Text = _DG("00140010")
                ._bnNuovoTaglio.Text = _DG("00140011")
                ._bnAnnulla.Text = _DG("00140012")
                ._bnConferma.Text = _DG("00140013")

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

    ' ROUTINE GENERICHE DISPOSE
#Region "Routine generiche di dispose e gestione eventi agganciati ai pulsanti di chiusura form"
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' dispose delle risorse 

            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A failed cleanup is raised as ERROR_CLEAR_HM and shown by the catch below.
            If Not (GestioneMemoria.Clean_GC) Then
                Throw New Exception(Libreria_Impostazioni.ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region
#Region "Gestione pulsantiera principale"
#Region "Gestione barra pulsanti"

    Private Sub _bnConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnConferma.Click
        Try
            ' Each voucher is saved as soon as it is clicked, so closing keeps them. Residuo and
            ' Buoni show the values from the last fill.
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region
#End Region

    Private Sub InizializeLblEmittente()
        _lblEmittente.Text = _DG("00140501")
    End Sub

    ''' <summary>
    ''' errCode is only ever set to -1 here. Callers start it at 0 and test it after the call.
    ''' </summary>
    Private Sub FillGridEmittentiBuoniPasto(ByRef errCode As Short)
        ' fill della griglia degli emittenti buoni pasto
        Dim cmd As SqlCommand = Nothing
        Dim cConn As SqlConnection = Nothing

        Try

            If IsNothing(cConn) Then
                cConn = New SqlConnection
            End If
            cConn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            cConn.Open()
            '============================================
            '= SELECT 
            '============================================
            cmd = cConn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_EMITTENTIBUONIPASTO"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@prefx", ParameterDirection.Input, "", SqlDbType.NVarChar, 100)

            End With

            _da = New SqlDataAdapter(cmd)
            ' Fill into an existing table appends or merges rows, so the old table is dropped
            ' first. Without this a refresh would pile up duplicates.
            If _ds.Tables.Contains("EMITTENTIBUONIPASTO") Then
                _ds.Tables.Remove("EMITTENTIBUONIPASTO")
            End If
            _da.Fill(_ds, "EMITTENTIBUONIPASTO")

            ' The grid is read-only: its table offers no new row (Mono's DataGrid, with no issuer, throws when it takes or leaves the focus)
            If Type.GetType("Mono.Runtime") IsNot Nothing Then _ds.Tables("EMITTENTIBUONIPASTO").DefaultView.AllowNew = False
            ' rendo visibile la lista emittenti
            _gridEmittenti.DataSource = _ds.Tables("EMITTENTIBUONIPASTO")
            ' _gridEmittenti and _gridTagli share the same location and size, so exactly one of
            ' them is made visible at a time.
            _gridEmittenti.Visible = True
            _gridTagli.Visible = False
            ' Mono's DataGrid opens the tapped issuer's cell for editing after the tap that hid the grid (the pick) and, the grid hidden, cannot close that edit box: shown again, it would cover the cell and take the next tap
            If Type.GetType("Mono.Runtime") IsNot Nothing Then _gridEmittenti.Controls.OfType(Of DataGridTextBox)().ToList().ForEach(Sub(c) c.Hide())

        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            ' se la connessione è aperta, tenute conto eventuali transazioni parallele, evito di chiuderla
            ' (pervenendo da una funzione di reperimento valori posso non chiudere la connessione
            '  in modo tale da farlo poi al termine della funzione inglobante x aumentare le prestazioni).
            CheckConnection(cConn)
        End Try
    End Sub

    Private Sub _bnListaEmittenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnListaEmittenti.Click
        Try
            Dim fErrore As Short = 0

            FillGridEmittentiBuoniPasto(fErrore)
            If fErrore <> 0 Then
                MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                Exit Sub
            End If

            Me.InizializeLblEmittente()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub FillGridTagliBuoniPasto(ByRef errCode As Short)
        ' fill della griglia dei tagli dell'emittente selezionato
        Dim cmd As SqlCommand = Nothing
        Dim cConn As SqlConnection = Nothing

        Try
            If IsNothing(cConn) Then
                cConn = New SqlConnection
            End If
            cConn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            cConn.Open()
            '============================================
            '= SELECT 
            '============================================
            cmd = cConn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_TAGLIBUONIPASTO_BY_EMITTENTE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@codEmittente", ParameterDirection.Input, _codEmittente, SqlDbType.NChar, 16)

            End With

            _da = New SqlDataAdapter(cmd)
            If _ds.Tables.Contains("TAGLIBUONIPASTO") Then
                _ds.Tables.Remove("TAGLIBUONIPASTO")
            End If
            _da.Fill(_ds, "TAGLIBUONIPASTO")

            ' rendo visibile la lista tagli
            _gridTagli.DataSource = _ds.Tables("TAGLIBUONIPASTO")
            _gridTagli.Visible = True
            _gridEmittenti.Visible = False

        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            ' se la connessione è aperta, tenute conto eventuali transazioni parallele, evito di chiuderla
            ' (pervenendo da una funzione di reperimento valori posso non chiudere la connessione
            '  in modo tale da farlo poi al termine della funzione inglobante x aumentare le prestazioni).
            CheckConnection(cConn)
        End Try
    End Sub

    Private Sub FillGridContiScontrinoTagli(ByRef errCode As Short)
        ' fill della griglia dei buoni pasto in 
        ' conto economico
        Dim cmd As SqlCommand = Nothing
        Dim cConn As SqlConnection = Nothing

        Try
            If IsNothing(cConn) Then
                cConn = New SqlConnection
            End If
            cConn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            cConn.Open()
            '============================================
            '= SELECT
            '============================================
            cmd = cConn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_CONTISCONTRINO_BUONI"
                .CommandType = CommandType.StoredProcedure
                ' The account, operator and station identify the voucher rows.
                ' SP_INSERT_TAGLIO_ON_CONTO and SP_ERASE_BUONIPASTO receive the same three values,
                ' so all of them must stay consistent.
                AddParameter(cmd, "@idconto", ParameterDirection.Input, Me._nConto, SqlDbType.BigInt, 0)

                AddParameter(cmd, "@codOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            End With

            _da = New SqlDataAdapter(cmd)
            If _ds.Tables.Contains("CONTISCONTRINO_BUONIPASTO") Then
                _ds.Tables.Remove("CONTISCONTRINO_BUONIPASTO")
            End If
            _da.Fill(_ds, "CONTISCONTRINO_BUONIPASTO")
            ' rendo visibile la lista buoni inseriti
            _gridBuoni.DataSource = _ds.Tables("CONTISCONTRINO_BUONIPASTO")

            ' in fase di fill della griglia, avvio anche il calcolo del totale buoni pasto
            Me.AmmontareBuoniPasto(errCode)

            ' in fase di fill della griglia, avvio anche il calcolo del residui
            Me.AmmontareResiduo(errCode)

        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            ' se la connessione è aperta, tenute conto eventuali transazioni parallele, evito di chiuderla
            ' (pervenendo da una funzione di reperimento valori posso non chiudere la connessione
            '  in modo tale da farlo poi al termine della funzione inglobante x aumentare le prestazioni).
            CheckConnection(cConn)
        End Try
    End Sub

    Private Sub AmmontareBuoniPasto(ByRef errCode As Short)
        Dim row As DataRow
        Dim ammontare As Decimal
        Try
            _txtTotaleBuoni.Text = "0,00"
            If _ds.Tables("CONTISCONTRINO_BUONIPASTO").Rows.Count > 0 Then
                ammontare = 0
                For Each row In _ds.Tables("CONTISCONTRINO_BUONIPASTO").Rows
                    ammontare = ammontare + Decimal.Parse(row.Item("TAGLIO").ToString)
                Next
                ' The box was just set to "0,00", so this shows the sum of the TAGLIO column, e.g.
                ' 5,29 + 7,00 = 12,29. An empty table leaves "0,00".
                _txtTotaleBuoni.Text = (Decimal.Parse(_txtTotaleBuoni.Text) + ammontare).ToString
            End If
        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    Private Sub AmmontareResiduo(ByRef errCode As Short)
        Try
            ' Residuo is the total minus the voucher sum, e.g. 20,00 - 12,29 = 7,71. It goes
            ' negative when the cashier accepts a voucher larger than the amount due.
            _txtResiduo.Text = (Decimal.Parse(_txtTotale.Text) - Decimal.Parse(_txtTotaleBuoni.Text)).ToString
            ' A zero result is rewritten as "0,00" so it shows two decimals like the other boxes.
            If Decimal.Parse(_txtResiduo.Text) = Decimal.Zero Then
                _txtResiduo.Text = "0,00"
            End If
        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    Private Sub _gridTagli_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridTagli.MouseDown
        Dim _dt As DataTable
        Dim hti As DataGridView.HitTestInfo
        Dim fErrore As Short
        Dim rowIndex As Integer

        ' gestione del click sulla griglia dei tagli
        Try
            ' Until the voucher grid has been filled, _txtResiduo still holds the label loaded by
            ' CaricaTesti, and clicks on the denominations are ignored.
            If Not IsNumeric(_txtResiduo.Text) Then
                Exit Sub
            End If
            ' il residuo non può essere negativo 
            If Not CheckResiduo() Then
                Exit Sub
            End If

            fErrore = 0
            hti = _gridTagli.HitTest(e.X, e.Y)
            rowIndex = hti.RowIndex
            _dt = New DataTable

            ' gestione casistica in cui il click è sull'intestazione (segno + oppure -)
            If hti.ColumnX = -1 Then
                Exit Sub
            End If

            ' codice attivo solo se è possibile accedere al datatable del grid
            If _gridTagli.DataSource.GetType.ToString.Equals("System.Data.DataTable") Then
                _dt = CType(_gridTagli.DataSource, DataTable)

                ' gestione del click in area successiva all'eventuale ultimo elemento della griglia
                If Not (rowIndex > -1 And rowIndex < _dt.Rows.Count) Then
                    Exit Sub
                End If

                ' In the denominations table DENOMINAZIONE holds the face value. A non-numeric
                ' value throws here and reaches the outer catch.
                Me._taglioSelezionato = Decimal.Parse(CType(_gridTagli.Rows(rowIndex).DataBoundItem, DataRowView).Row.Item("DENOMINAZIONE").ToString)

                ' controllo che il bilancio sia OK rispetto all'inserimento proposto
                If Not (Me.CheckIsOkTaglioSelected()) Then
                    Exit Sub
                End If

                ' Insert and refetch share fErrore. The grid and totals are reloaded from the
                ' database even when the insert failed, and the error is reported once at the end.
                Me.InsertTaglioOnBuffer(fErrore)
                Me.FillGridContiScontrinoTagli(fErrore)
            End If

            If fErrore <> 0 Then
                MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Function CheckIsOkTaglioSelected() As Boolean
        Select Case _Versione
            ' In this version an info message is shown and True is returned, so the voucher is
            ' still inserted without the coverage check.
            Case GUARDIAN.Versioni.MULTI_TENANT
                MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
                Return True
            Case Else
                ' gestione necessità di sufficenza di copertura residua per inserimento tagliobuonipasto
                If (Decimal.Parse(_txtResiduo.Text) - _taglioSelezionato < 0) Then
                    If Not (MSG_QUESTION(_DG("00140510"), True)) Then
                        Return False
                    End If
                End If
                Return True
        End Select
    End Function

    Private Function CheckResiduo() As Boolean
        If Double.Parse(_txtResiduo.Text) > 0 Then
            Return True
        End If
        Return False
    End Function

    Private Sub _gridEmittenti_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridEmittenti.MouseDown

        Dim _dt As DataTable
        Dim hti As DataGrid.HitTestInfo
        Dim fErrore As Short
        Dim rowIndex As Integer

        ' gestione del click sulla griglia degli emittenti
        Try
            fErrore = 0
            hti = _gridEmittenti.HitTest(e.X, e.Y)
            ' DataGrid.HitTestInfo.Row is -1 when the click is not on a data row.
            rowIndex = hti.Row
            _dt = New DataTable

            ' codice attivo solo se è possibile accedere al datatable del grid
            If _gridEmittenti.DataSource.GetType.ToString.Equals("System.Data.DataTable") Then
                _dt = CType(_gridEmittenti.DataSource, DataTable)

                ' gestione del click in area successiva all'eventuale ultimo elemento della griglia
                If Not (rowIndex > -1 And rowIndex < _dt.Rows.Count) Then
                    Exit Sub
                End If

                ' _codEmittente must be set before FillGridTagliBuoniPasto. The same code is later
                ' used by InsertTaglioOnBuffer and InsertEmittentiTagli.
                Me._codEmittente = _dt.Rows(rowIndex).Item("CODICE").ToString
                _lblEmittente.Text = _dt.Rows(rowIndex).Item("DENOMINAZIONE").ToString
                Me.FillGridTagliBuoniPasto(fErrore)

            End If

            If fErrore <> 0 Then
                MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub InsertTaglioOnBuffer(ByRef errCode As Short)
        Dim cmd As SqlCommand = Nothing
        Dim cConn As SqlConnection = Nothing

        Try

            If IsNothing(cConn) Then
                cConn = New SqlConnection
            End If
            cConn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            cConn.Open()
            '============================================
            '= insert del taglio sul conto
            '============================================
            cmd = cConn.CreateCommand
            With cmd
                .CommandText = "SP_INSERT_TAGLIO_ON_CONTO"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@idconto", ParameterDirection.Input, _nConto, SqlDbType.Int, 0)
                AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                AddParameter(cmd, "@codOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codEmittente", ParameterDirection.Input, Me._codEmittente, SqlDbType.NChar, 16)
                AddParameter(cmd, "@taglio", ParameterDirection.Input, Me._taglioSelezionato, SqlDbType.Float, 0)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            ' se la connessione è aperta, tenute conto eventuali transazioni parallele, evito di chiuderla
            ' (pervenendo da una funzione di reperimento valori posso non chiudere la connessione
            '  in modo tale da farlo poi al termine della funzione inglobante x aumentare le prestazioni).
            CheckConnection(cConn)
        End Try
    End Sub

    Private Sub _gridBuoni_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridBuoni.MouseDown
        Dim _dt As DataTable
        Dim hti As DataGridView.HitTestInfo
        Dim fErrore As Short
        Dim rowIndex As Integer

        ' gestione del click sulla griglia dei buoni inseriti
        Try
            fErrore = 0
            hti = _gridBuoni.HitTest(e.X, e.Y)
            rowIndex = hti.RowIndex
            _dt = New DataTable

            ' codice attivo solo se è possibile accedere al datatable del grid
            If _gridBuoni.DataSource.GetType.ToString.Equals("System.Data.DataTable") Then
                _dt = CType(_gridBuoni.DataSource, DataTable)

                ' gestione del click in area successiva all'eventuale ultimo elemento della griglia
                If Not (rowIndex > -1 And rowIndex < _dt.Rows.Count) Then
                    Exit Sub
                End If

                ' CODICE in the vouchers table is the id of the account row. It is hidden in the
                ' grid, but SP_DELETE_TAGLIO_ON_CONTO needs it. A single mouse-down deletes with
                ' no confirmation.
                Me._idContiScontrinoTagli = Integer.Parse(CType(_gridBuoni.Rows(rowIndex).DataBoundItem, DataRowView).Row.Item("CODICE").ToString)
                Me.DeleteTaglioOnBuffer(fErrore)
                Me.FillGridContiScontrinoTagli(fErrore)
            End If

            If fErrore <> 0 Then
                MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub DeleteTaglioOnBuffer(ByRef errCode As Short)

        Dim cmd As SqlCommand = Nothing
        Dim cConn As SqlConnection = Nothing

        Try

            If IsNothing(cConn) Then
                cConn = New SqlConnection
            End If
            cConn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            cConn.Open()
            '============================================
            '= delete del taglio dal conto
            '============================================
            cmd = cConn.CreateCommand
            With cmd
                .CommandText = "SP_DELETE_TAGLIO_ON_CONTO"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@id", ParameterDirection.Input, Me._idContiScontrinoTagli, SqlDbType.Int, 0)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            ' se la connessione è aperta, tenute conto eventuali transazioni parallele, evito di chiuderla
            ' (pervenendo da una funzione di reperimento valori posso non chiudere la connessione
            '  in modo tale da farlo poi al termine della funzione inglobante x aumentare le prestazioni).
            CheckConnection(cConn)
        End Try
    End Sub

#Region "Ricezione events Tastierino Numerico"
    ''' <summary>
    ''' _tastNum
    ''' evento generico che viene scatenato dalla form collegata in modalità modale restituendo il codice
    ''' operazione con l'enumerativo.
    ''' </summary>
    Friend WithEvents _tastNum As TastierinoNumericoNEW

    ''' <summary>
    ''' The value is only stored here. _bnNuovoTaglio_Click reads it after ShowDialog returns.
    ''' </summary>
    Public Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try

            ' generico valore decimale senza formattazioni
            _bufferTastierino = valore

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Gestione generica della modifica del valore dal tastierino
    ''' </summary>
    Public Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Gestione dell'annullamento da tastierino numerico
    ''' </summary>
    Public Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try

            _bufferAnnulloTastierino = True

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private _bufferTastierino As Decimal
    Private _bufferAnnulloTastierino As Boolean
#End Region

    Private Sub _bnNuovoTaglio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnNuovoTaglio.Click
        Try
            ' default di inserimento per evitare casistiche incomprensibili
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False

            ' avvio modale tastierino numerico
            _tastNum = New TastierinoNumericoNEW(Me.ParentForm, _DG("00140511"), 1, False, True, False, 2, True)
            _tastNum.ShowDialog()
            ' Assigning Nothing to a WithEvents field detaches its Handles subscriptions from the
            ' closed keypad.
            _tastNum = Nothing

            ' gestione attribuzione valori
            If Not _bufferAnnulloTastierino Then
                _txtDescrizione.Text = _bufferTastierino
            End If

            Dim errCode As Short = 0
            InsertEmittentiTagli(errCode)
            If errCode <> 0 Then
                MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub InsertEmittentiTagli(ByRef errCode As Short)
        Dim cConn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing

        Try
            If IsNothing(cConn) Then
                ' preferabile la condizione "peritura" in quanto nel momento in cui
                ' viene passata da una funzione un istanza prensistente, allora
                ' si perdono i riferimenti, per cui corre creare una ulteriore istanza
                ' e lavorare su essa (l'operatore "is" restituisce infatti un puntatore)
                cConn = New SqlConnection
            End If
            cConn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            cConn.Open()

            '==================================================
            ' INSERT di un taglio per l'emittente selezionato
            '==================================================
            If Not _txtDescrizione.Text.Equals("") Then
                If IsNumeric(_txtDescrizione.Text) Then
                    cmd = cConn.CreateCommand
                    With cmd
                        .CommandText = "SP_INSERT_EMITTENTI_TAGLIBUONIPASTO"
                        .CommandType = CommandType.StoredProcedure

                        ' The root and company keys are passed upper-cased, three characters each.
                        AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                        AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                        AddParameter(cmd, "@codEmittente", ParameterDirection.Input, _codEmittente, SqlDbType.NChar, 16)
                        AddParameter(cmd, "@taglio", ParameterDirection.Input, Double.Parse(_txtDescrizione.Text), SqlDbType.Float, 0)
                        AddParameter(cmd, "@barcode", ParameterDirection.Input, "", SqlDbType.NChar, 20)
                        AddParameter(cmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 0)

                        ' ExecuteNonQuery returns the affected rows. Zero, or -1 when the
                        ' procedure sets NOCOUNT ON, is treated as a failed insert.
                        If .ExecuteNonQuery() > 0 Then
                            Me.Clear(_bnNuovoTaglio)
                            ' This reloads the denominations of the current issuer so the new
                            ' value shows up at once.
                            Me.FillGridTagliBuoniPasto(errCode)
                        Else
                            MSG_ERR(Libreria_Impostazioni.ERRORINSERTONTABLE + " TAGLIBUONIPASTO", True)
                        End If
                    End With
                Else
                    MSG_ERR(_DG("00140512"), True)
                    Me.Clear(_bnNuovoTaglio)
                End If
            Else
                MSG_ERR(_DG("00140513"), True)
                Me.Clear(_bnNuovoTaglio)
            End If
        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            ' se la connessione è aperta, tenute conto eventuali transazioni parallele, evito di chiuderla
            ' (pervenendo da una funzione di reperimento valori posso non chiudere la connessione
            '  in modo tale da farlo poi al termine della funzione inglobante x aumentare le prestazioni).
            CheckConnection(cConn)
        End Try
    End Sub

    ''' <summary>
    ''' startObject is late-bound, so it must expose Focus. The description is cleared unless clean
    ''' is False.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        ' gestione del parametro clean
        If (clean = True) Then		' aggiunta controllo su parametro

            Me._txtDescrizione.ResetText()

        End If
        ' focusout applicato sull'oggetto passato in input alla
        ' funzione
        startObject.Focus()
    End Sub

    Private Sub _bnNuovoEmittente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnNuovoEmittente.Click
        Dim myKeybordForm As V014_CommonKeyboard
        Try
            Dim errCode As Short = 0

            ' The issuer name is read from _txtDescrizione after the keyboard closes.
            myKeybordForm = New V014_CommonKeyboard(_chiamante, Nothing, Decimal.Zero, Decimal.Zero, _txtDescrizione.Text, "", _txtDescrizione, 0)
            With myKeybordForm
                .ShowDialog()
                .Dispose()
            End With
            myKeybordForm = Nothing

            Me.AddEmittenteBuoniPasto(errCode)
            ' eseguo reset della griglia se tutto OK
            If (CheckIsInsertSuccessfull()) Then
                Me._bnNuovoTaglio_Click(Me._bnNuovoTaglio, New EventArgs)
                ' This is reset so that the next issuer attempt starts from False.
                _isInsertSuccesfull = False
            Else
                ' altrimenti pulisco la descrizione così da non fornire un'informazione errata
                Me._txtDescrizione.Text = ""
            End If

            If errCode <> 0 Then
                MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Function CheckIsInsertSuccessfull() As Boolean
        Return _isInsertSuccesfull
    End Function

    Private Sub AddEmittenteBuoniPasto(ByRef errCode As Short)
        Dim cmd As SqlCommand = Nothing
        Dim cConn As SqlConnection = Nothing
        Dim trans As SqlTransaction

        ' inizio della logica di inserimento emittente
        Try
            If IsNothing(cConn) Then
                cConn = New SqlConnection
            End If
            cConn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            cConn.Open()

            If Not _txtDescrizione.Text.Equals("") Then
                Me.LoadInfoNuovoEmittente(errCode)
                ' _fInfo is written only through the fInfo property and is not reset in this
                ' class. The issuer is inserted only when it is True after B018 closes.
                If Me.CheckForInfoIsNotEmpty() Then
                    ' Nothing runs in the transaction before this point. Any nonzero errCode from
                    ' InsertEmittente undoes the progressive, the issuer and the counter together.
                    trans = cConn.BeginTransaction(IsolationLevel.ReadUncommitted)
                    ' prima dell'inserimento dell'emittente devo verificare il valori di progid attivo nel db
                    'e incrementare di 1
                    cmd = cConn.CreateCommand
                    Dim codEmittentePrecedente As String = Me._codEmittente
                    Me.InsertEmittente(cConn, cmd, trans, errCode)
                    If errCode <> 0 Then
                        trans.Rollback()
                        Me._isInsertSuccesfull = False
                        Me._codEmittente = codEmittentePrecedente
                        ' Exit Sub inside Try still runs the Finally, so CheckConnection is
                        ' reached.
                        Exit Sub
                    End If
                    trans.Commit()
                End If
            Else
                MSG_ERR(_DG("00140514"), True)
                Me.Clear(_bnNuovoEmittente)
            End If
        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            ' se la connessione è aperta, tenute conto eventuali transazioni parallele, evito di chiuderla
            ' (pervenendo da una funzione di reperimento valori posso non chiudere la connessione
            '  in modo tale da farlo poi al termine della funzione inglobante x aumentare le prestazioni).
            CheckConnection(cConn)
        End Try
    End Sub

    Private Function CheckForInfoIsNotEmpty() As Boolean
        Return _fInfo
    End Function

    Private Sub LoadInfoNuovoEmittente(ByRef errCode As Short)
        Dim formInfoEmittente As B018_SelezioneBuoniPastoEmittenti
        Try
            formInfoEmittente = New B018_SelezioneBuoniPastoEmittenti(Me, Nothing, 0, 0)
            formInfoEmittente.ShowDialog(Me)
            formInfoEmittente.Dispose()
        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    Private Sub InsertEmittente(ByVal cConn As SqlConnection, ByVal cmd As SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Short)
        ' necessario effettuare codice 16 per codice sintetico su emittente
        Dim cPout As SqlParameter

        Try
            ' preparazione dello script di inserimento
            With cmd
                .CommandText = "SP_INSERT_EMITTENTIBUONIPASTO"
                .CommandType = CommandType.StoredProcedure
                ' Enlisting here keeps the progressive read, the issuer insert and the counter
                ' update in one transaction, which the caller commits or rolls back as a unit.
                .Transaction = trans

                AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                ' GetProgIdForCode runs here, while the parameters are built, and also sets
                ' _iCount. InsertContatore uses that value after the insert, so this call must
                ' come before it.
                AddParameter(cmd, "@progid", ParameterDirection.Input, Me.GetProgIdForCode(cConn, trans, errCode), SqlDbType.NChar, 8)
                AddParameter(cmd, "@cognome", ParameterDirection.Input, "", SqlDbType.NChar, 0)
                AddParameter(cmd, "@nome", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                AddParameter(cmd, "@via", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                AddParameter(cmd, "@nomecomune", ParameterDirection.Input, _comune, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@telefono", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                AddParameter(cmd, "@tipologiapagamento", ParameterDirection.Input, _tipoPagamento, SqlDbType.NVarChar, 0)
                AddParameter(cmd, "@fax", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                AddParameter(cmd, "@numerocellulare", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                AddParameter(cmd, "@mail", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                AddParameter(cmd, "@codfisc", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                AddParameter(cmd, "@piva", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, _txtDescrizione.Text, SqlDbType.NChar, 0)
                AddParameter(cmd, "@nomebreve", ParameterDirection.Input, _txtDescrizione.Text, SqlDbType.VarChar, 0)

                ' The agency name held in _agenzia is turned into its code inside the same
                ' transaction.
                Me._codAgenzia = GetCodAgenzia(cConn, trans, _agenzia, errCode)
                AddParameter(cmd, "@codagenzia", ParameterDirection.Input, _codAgenzia, SqlDbType.NChar, 0)

                AddParameter(cmd, "@contocorrente", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                AddParameter(cmd, "@cin", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                AddParameter(cmd, "@bban", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                AddParameter(cmd, "@iban", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                AddParameter(cmd, "@web", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                AddParameter(cmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 0)
                AddParameter(cmd, "@sconto", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                AddParameter(cmd, "@maggiorazione", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                AddParameter(cmd, "@aliqsconto", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                AddParameter(cmd, "@aliqmaggiorazione", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                ' The code generated for the new issuer comes back in this output parameter. It
                ' becomes _codEmittente after the insert.
                cPout = AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                ' inserimento emittente
                If .ExecuteNonQuery > 0 Then
                    ' inserimento avvenuto con successo
                    Me.InsertContatore(cmd)
                    _lblEmittente.Text = _txtDescrizione.Text
                    Me.Clear(_bnNuovoTaglio)
                    Me._codEmittente = cPout.Value.ToString
                    Me.FillGridTagliBuoniPasto(errCode)
                    Me._isInsertSuccesfull = True
                Else
                    MSG_ERR(Libreria_Impostazioni.ERRORINSERTONTABLE + " EMITTENTIBUONIPASTO", True)
                End If
            End With
        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' This has no Try of its own. An exception reaches InsertEmittente's catch, which sets errCode
    ''' to -1 so the caller rolls back.
    ''' </summary>
    Private Sub InsertContatore(ByVal cmd As SqlCommand)
        With cmd
            .Parameters.Clear()
            .CommandText = "SP_INSERT_CONTATOREEMITTENTIBUONIPASTO"
            AddParameter(cmd, "@count", ParameterDirection.Input, _iCount.ToString, SqlDbType.Int, 0)
            .ExecuteNonQuery()
        End With
    End Sub

    Private Function GetProgIdForCode(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction, ByRef errCode As Short) As String
        ' funzione di ritorno del progressivo per il codice dell'emittente
        Dim pout As SqlParameter

        Dim cmd As SqlCommand = pConn.CreateCommand
        pout = New SqlParameter

        Try
            With cmd
                .CommandText = "SP_SELECT_PROGID_EMITTENTIBUONIPASTO"
                .CommandType = CommandType.StoredProcedure
                ' A command on a connection with a pending local transaction must be enlisted in
                ' that transaction, or SqlClient refuses to execute it.
                .Transaction = trans

                pout = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
        ' _iCount keeps the progressive for InsertContatore.
        _iCount = CInt(pout.Value)
        Return pout.Value.ToString
    End Function

    Private Function GetCodAgenzia(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction, ByVal Agenzia As String, ByRef errCode As Short) As String
        ' funzione di ritorno della chiave univoca in base all'input passato in ingresso
        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim pOut As SqlParameter = New SqlParameter

        Try
            With cmd
                .CommandText = "SP_SELECT_CODICE_FROM_AGENZIA"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans
                pOut = AddParameter(cmd, "@value", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, Agenzia, SqlDbType.VarChar, 0)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
        Return pOut.Value.ToString
    End Function

    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Dim cmd As SqlCommand = Nothing

        Try

            ' Unlike the other database routines, this one keeps its connection in the _conn
            ' field.
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            _conn.Open()
            '============================================
            '= delete di tutti i buoni pasto inseriti
            '============================================
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_ERASE_BUONIPASTO"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@idconto", ParameterDirection.Input, _nConto, SqlDbType.Int, 0)
                AddParameter(cmd, "@codOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                .ExecuteNonQuery()
            End With
            ' Totals are reset before closing so that Buoni reads "0,00" and Residuo the full
            ' total afterwards.
            Me.InizializeTotali()
            ' If the erase throws, Close is skipped and the form stays open with the vouchers
            ' still on the account.
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' se la connessione è aperta, tenute conto eventuali transazioni parallele, evito di chiuderla
            ' (pervenendo da una funzione di reperimento valori posso non chiudere la connessione
            '  in modo tale da farlo poi al termine della funzione inglobante x aumentare le prestazioni).
            CheckConnection(_conn)
        End Try
    End Sub

    Private Sub InizializeTotali()
        _txtTotaleBuoni.Text = "0,00"
        ' With no vouchers the amount due equals the total, as text.
        _txtResiduo.Text = _txtTotale.Text
    End Sub

    ''' <summary>
    ''' This is the only way _fInfo is set, and CheckForInfoIsNotEmpty reads it.
    ''' </summary>
    Public WriteOnly Property fInfo() As Boolean
        Set(ByVal value As Boolean)
            _fInfo = value
        End Set
    End Property

    Public WriteOnly Property TxtTotale() As String
        Set(ByVal value As String)
            _txtTotale.Text = value
        End Set
    End Property

    Public WriteOnly Property ContoAttivo() As Integer
        Set(ByVal value As Integer)
            _nConto = value
        End Set
    End Property

    Public WriteOnly Property Comune() As String
        Set(ByVal value As String)
            Me._comune = value
        End Set
    End Property

    Public WriteOnly Property Pagamento() As String
        Set(ByVal value As String)
            Me._tipoPagamento = value
        End Set
    End Property

    Public WriteOnly Property Agenzia() As String
        Set(ByVal value As String)
            Me._agenzia = value
        End Set
    End Property

    ''' <summary>
    ''' This returns the displayed text, not a number. It is the CaricaTesti label if no voucher
    ''' fill ever succeeded.
    ''' </summary>
    Public ReadOnly Property Residuo() As String
        Get
            Return Me._txtResiduo.Text
        End Get
    End Property

    Public ReadOnly Property Buoni() As String
        Get
            Return Me._txtTotaleBuoni.Text
        End Get
    End Property

End Class
