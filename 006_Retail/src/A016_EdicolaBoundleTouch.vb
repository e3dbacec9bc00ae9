' Keeps a temporary bundle record in the Retail database for the time the control is shown, lists
' the articles linked to it in a read-only grid, and lets callers add articles through Add and
' remove them by tapping a row. Visibility drives the life cycle: on show, InsertBoundle creates
' the bundle and stores its code in _codboundle, then FillGrid binds its rows; on hide, the bundle
' is deleted only if the grid is empty. _codboundle is the shared state that scopes every
' per-bundle stored procedure call. Most database methods open their own connection, report
' failure by setting a ByRef errCode to -1, and close the connection through CheckConnection in
' Finally.
Imports ElriTor
Imports System.Data.SqlClient

''' <summary>
''' Classe di grestione edicola
''' </summary>
''' <remarks></remarks>
Public Class A016_EdicolaBoundleTouch

#Region "Dichiarazioni"

#Region "Proprietà"

#End Region

#Region "Costanti"
    Private Const NOMEFORM As String = "A016_EdicolaBoundleTouch"
    Private Const MSGPREFX As String = "0504"

#End Region


    Private _conn As SqlConnection
    Private _da As SqlDataAdapter
    ''' <summary>
    ''' Used both as the DataSet table name in FillGrid and as the MappingName of the grid style, so
    ''' the style only applies while the two strings match.
    ''' </summary>
    Private Const NOMETABELLABOUNDED As String = "BOUNDED"
    ''' <summary>
    ''' Holds the progid read by GetProgIdForCode so that IncrementaContatore can send it back; the
    ''' two must run in that order within the same insert.
    ''' </summary>
    Private _iCount As Integer = 0
    ''' <summary>
    ''' An empty string means no bundle exists. InsertBoundle sets it after a successful commit, and
    ''' it is cleared on each show and after a delete on hide.
    ''' </summary>
    Private _codboundle As String = ""
#End Region

#Region "Costruttore"

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Builds the table style once; it binds to whatever table FillGrid later assigns, as long
        ' as that table is named NOMETABELLABOUNDED.
        FormattaGriglia(NOMETABELLABOUNDED)

    End Sub

#End Region

#Region "Metodi"
    ''' <summary>
    ''' Defines three read-only text columns over a shared application style and installs them as
    ''' the grid's only table style.
    ''' </summary>
    Private Sub FormattaGriglia(ByVal mappingName As String)
        Try

            Dim globStyle As New DataGridTableStyle()
            With globStyle
                .MappingName = mappingName
            End With
            ' The shared styling is applied before any column is added, so the column settings
            ' below are the ones that hold.
            GestioneColoriApplicativo.StileGrigliaGeneralizzato(globStyle)

            'PRIMA COLONNA: CODICE
            Dim txtcol1 As New DataGridTextBoxColumn()
            With txtcol1
                ' Width 0 keeps the code out of sight; the tap handler reads CODICE from the bound
                ' DataTable row, not from this column.
                .Width = 0
                .HeaderText = _DG("05040501")
                .MappingName = "CODICE"
                .ReadOnly = True
            End With

            globStyle.GridColumnStyles.Add(txtcol1)

            'SECONDA COLONNA: TITOLO
            Dim TITOLO As New DataGridTextBoxColumn()
            With TITOLO
                .Width = 260
                .HeaderText = _DG("05040502")
                .MappingName = "TITOLO"
                .ReadOnly = True
            End With
            globStyle.GridColumnStyles.Add(TITOLO)


            'TERZA COLONNA: SOTTOTITOLO
            Dim ANNONTAZIONI As New DataGridTextBoxColumn()
            With ANNONTAZIONI
                .Width = 200
                .HeaderText = _DG("05040503")
                ' The column bound here is SOTTOTITOLO, whatever the variable is called.
                .MappingName = "SOTTOTITOLO"
                .ReadOnly = True
            End With
            globStyle.GridColumnStyles.Add(ANNONTAZIONI)

            ' Clearing first leaves exactly one style, so a second call would not stack duplicate
            ' styles.
            _mainGrid.TableStyles.Clear()
            _mainGrid.TableStyles.Add(globStyle)


        Catch ex As Exception
            ' Errors are traced and shown to the user rather than thrown, so construction always
            ' finishes.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Evento utilizzato per popolare la griglia con le righe dei boundle
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub GrigliaEdicola_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Showing the control creates a fresh bundle and loads its (empty) article list; hiding it
        ' removes the bundle only when no article was linked to it.
        Try
            'Se sono su FrmDettaglioDropAgg all'interno di FrmListinoAgg , esco
            If _VG_inizializzazioneAvvenuta = False Then
                ' Until the global initialization flag is set, neither a bundle insert nor a
                ' delete happens on a visibility change.
                Exit Sub
            End If

            Dim errCode As Int16 = 0
            If Me.Visible Then
                ' Reset before inserting so that, if the insert fails, no older code remains in
                ' use and the grid is not loaded.
                _codboundle = ""
                ' The insert must succeed first because FillGrid filters by the code it produces.
                InsertBoundle(errCode)
                If errCode <> 0 Then
                    VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                    Exit Sub
                End If
                FillGrid(errCode)
                If errCode <> 0 Then
                    VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                    Exit Sub
                End If
            Else

                ' Example: shown, bundle X created, two articles added, hidden: the grid has rows,
                ' so X stays in the database and the next show creates a new bundle Y. With no
                ' articles added, X is deleted on hide.
                If CheckForDeleteBounde() AndAlso Not _codboundle.Equals("") Then
                    DeleteBounded(errCode)
                    ' Cleared before errCode is checked, so a failed delete is not attempted again
                    ' on the next hide.
                    _codboundle = ""
                    If errCode <> 0 Then
                        VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                        Exit Sub
                    End If
                End If

            End If
        Catch exc As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub
    ''' <summary>
    '''  cancella il boundle inserito durante lo scorrere della griglia
    ''' </summary>
    ''' <param name="errCode"></param>
    ''' <remarks></remarks>
    Private Sub DeleteBounded(ByRef errCode As Int16)
        ' Deletes the bundle whose code is in _codboundle through its own connection.
        Dim cmd As SqlCommand = Nothing
        Dim conn As SqlConnection = Nothing
        Try
            If IsNothing(conn) Then
                conn = New SqlConnection()
            End If
            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()
            cmd = conn.CreateCommand

            With cmd

                .CommandText = "SP_DELETE_BOUNDED"
                .CommandType = CommandType.StoredProcedure

                ' Sent with the same NChar(16) size as the @codbounded output that produced the
                ' code.
                AddParameter(cmd, "@code", ParameterDirection.Input, _codboundle, SqlDbType.NChar, 16)

                ' Zero affected rows is reported as a failure, the same as an exception.
                If .ExecuteNonQuery = 0 Then
                    errCode = -1
                End If
            End With
        Catch exc As Exception
            GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(conn)
        End Try
    End Sub
    ''' <summary>
    ''' Returns False only when the grid is bound to a DataTable holding at least one row; no data
    ''' source, a source of another type, or an empty table all give True.
    ''' </summary>
    Private Function CheckForDeleteBounde() As Boolean
        Dim dt As New DataTable
        If Not IsNothing(_mainGrid.DataSource) Then
            ' The comparison uses the exact type name, so a source of any other type, for example
            ' a DataView, counts as empty.
            If _mainGrid.DataSource.GetType().ToString.Equals("System.Data.DataTable") Then
                dt = DirectCast(_mainGrid.DataSource, DataTable)
                If (dt.Rows.Count > 0) Then
                    Return False
                End If
            End If
        End If
        Return True
    End Function
    ''' <summary>
    '''  Settaggio griglia dei boundle appartenenti a "_codboundle"
    ''' </summary>
    ''' <param name="errCode"></param>
    ''' <remarks></remarks>
    Private Sub FillGrid(ByRef errCode As Int16)

        ' Reloads the grid with the articles linked to the current bundle for this workstation.
        Dim cmd As SqlCommand = Nothing
        Dim conn As SqlConnection = Nothing
        Try

            If IsNothing(conn) Then
                conn = New SqlConnection()
            End If
            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()

            cmd = conn.CreateCommand

            With cmd
                .CommandText = "SP_SELECT_ANAARTICOLI_BOUNDED_BYCODE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@codbounded", ParameterDirection.Input, _codboundle, SqlDbType.NChar, 16)
                ' The workstation code limits the rows to this station's links, matching the key
                ' used when rows are inserted and deleted.
                AddParameter(cmd, "@codpostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            End With

            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            ' The table name must match the style's MappingName, or the grid falls back to its
            ' default columns.
            da.Fill(ds, NOMETABELLABOUNDED)

            ' The grid is read-only: its table offers no new row (Mono's DataGrid, with an empty bundle, throws when it takes or leaves the focus)
            If Type.GetType("Mono.Runtime") IsNot Nothing Then ds.Tables(NOMETABELLABOUNDED).DefaultView.AllowNew = False
            ' Each call binds a new table, replacing the previous one; it runs after the bundle is
            ' created and after every article insert or delete.
            _mainGrid.DataSource = (ds.Tables(NOMETABELLABOUNDED))

        Catch exc As Exception
            GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(conn)
        End Try

    End Sub

    ''' <summary>
    '''  Inserisce il Boundle nella tabella BOUNDED
    ''' </summary>
    ''' <param name="errCode"></param>
    ''' <remarks></remarks>
    Private Sub InsertBoundle(ByRef errCode As Int16)
        ' Creates the bundle row and bumps its counter in one transaction, then publishes the
        ' generated code in _codboundle only after commit.
        Dim conn As SqlConnection = Nothing
        Dim trans As SqlTransaction = Nothing
        Dim cmd As SqlCommand
        Try
            If IsNothing(conn) Then
                conn = New SqlConnection()
            End If

            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()

            ' The progid read, the insert and the counter update all share this transaction, so a
            ' failure at either check rolls back the whole set.
            trans = conn.BeginTransaction(IsolationLevel.ReadUncommitted)

            cmd = conn.CreateCommand

            Dim CODBOUNDED As SqlParameter

            With cmd
                .Transaction = trans
                .CommandText = "SP_INSERT_BOUNDED"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper(), SqlDbType.NChar, 3)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 3)
                ' GetProgIdForCode runs here while the parameters are built, inside the
                ' transaction and before the insert, and it also fills _iCount for
                ' IncrementaContatore.
                AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCode(conn, trans), SqlDbType.NChar, 8)
                ' Start and end are both today's date, sent as separate day, month and year
                ' values.
                AddParameter(cmd, "@gginizio", ParameterDirection.Input, Date.Now.Day, SqlDbType.TinyInt, 0)
                AddParameter(cmd, "@mminizio", ParameterDirection.Input, Date.Now.Month, SqlDbType.TinyInt, 0)
                AddParameter(cmd, "@yyinizio", ParameterDirection.Input, Date.Now.Year, SqlDbType.SmallInt, 0)
                AddParameter(cmd, "@ggfine", ParameterDirection.Input, Date.Now.Day, SqlDbType.TinyInt, 0)
                AddParameter(cmd, "@mmfine", ParameterDirection.Input, Date.Now.Month, SqlDbType.TinyInt, 0)
                AddParameter(cmd, "@yyfine", ParameterDirection.Input, Date.Now.Year, SqlDbType.SmallInt, 0)

                'inserisco il bit per le giornate di disponibilità e la cancellazione logica
                AddParameter(cmd, "@perpetua", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(cmd, "@lun", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(cmd, "@mar", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(cmd, "@mer", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(cmd, "@gio", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(cmd, "@ven", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(cmd, "@sab", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(cmd, "@dom", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(cmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)

                ' The procedure returns the new bundle code through this output parameter.
                CODBOUNDED = AddParameter(cmd, "@codbounded", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                If .ExecuteNonQuery > 0 Then

                    ' The same command object, with its transaction, is reused for the counter
                    ' update.
                    If IncrementaContatore(cmd) > 0 Then
                        trans.Commit()
                        ' The code is read only after commit, so _codboundle never points to a
                        ' rolled-back bundle.
                        _codboundle = CODBOUNDED.Value
                    Else
                        trans.Rollback()
                        errCode = -1
                    End If
                Else
                    trans.Rollback()
                    errCode = -1
                End If
            End With

        Catch exc As Exception
            GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(conn)
        End Try
    End Sub
    ''' <summary>
    ''' Funzione che ritorna il progid univoco
    ''' </summary>
    ''' <param name="pConn"></param>
    ''' <param name="trans"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetProgIdForCode(ByVal pConn As SqlClient.SqlConnection, ByVal trans As SqlClient.SqlTransaction) As String
        ' Runs on the caller's connection and transaction, so the progid read is part of the
        ' insert's transaction.
        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim PARAM_CODICEVALUTA As New SqlParameter()
        With cmd
            .Transaction = trans
            .CommandText = "SP_SELECT_PROGID_BOUNDED"
            .CommandType = CommandType.StoredProcedure
            ' The procedure fills this Int output; the return value of ExecuteNonQuery is ignored.
            PARAM_CODICEVALUTA = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
            .ExecuteNonQuery()

        End With

        ' Example: an output of 42 sets _iCount to 42 and is returned as "42", which InsertBoundle
        ' sends as @progid.
        _iCount = PARAM_CODICEVALUTA.Value
        Return PARAM_CODICEVALUTA.Value.ToString()
    End Function
    ''' <summary>
    ''' incrementa il contatore appena inserito il boundle in tabella dei codici appena inserisce il boundle
    ''' </summary>
    ''' <param name="pCmd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IncrementaContatore(ByVal pCmd As SqlCommand) As Integer
        With pCmd
            ' Drops the insert parameters so only @count is sent; the command type and transaction
            ' set by InsertBoundle stay in place.
            .Parameters.Clear()
            .CommandText = "SP_INSERT_CONTATOREBOUNDED"
            AddParameter(pCmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int, 0)
            ' The affected row count decides commit or rollback in InsertBoundle.
            Return .ExecuteNonQuery()
        End With
    End Function

    ''' <summary>
    ''' Funzione assegnata all'evento MouseDown della griglia in oggetto che richiama la rimozione dell'articolo
    ''' selezionato dalla tabella di collegamento di boundle con l'articolo in oggetto
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _mainGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _mainGrid.MouseDown
        ' A tap on any data cell unlinks that row's article from the bundle at once, with no
        ' confirmation.
        Dim errCode As Int16 = 0
        Try
            Dim myHitTest As System.Windows.Forms.DataGrid.HitTestInfo
            myHitTest = CType(_mainGrid.HitTest(e.X, e.Y), DataGrid.HitTestInfo)

            Dim Righe As Integer = myHitTest.Row
            ' Column -1 means the tap hit no cell, such as a header or the empty area, so nothing
            ' is deleted.
            If myHitTest.Column = -1 Then
                Exit Sub
            End If
            Dim dt As New DataTable
            If _mainGrid.DataSource.GetType().ToString.Equals("System.Data.DataTable") Then
                dt = DirectCast(_mainGrid.DataSource, DataTable)
                ' Rows outside 0 to Count-1, for example -1 for the header row, end the handler.
                If Not (Righe > -1 And Righe < dt.Rows.Count) Then
                    Exit Sub
                End If

                ' The row index from the hit test is used directly as an index into the bound
                ' table.
                Dim Codice As String = dt.Rows(Righe)("CODICE").ToString

                ' On success this also refills the grid through FillGrid.
                DeleteArticoliBounded(Codice, errCode)
                ' Mono's DataGrid handles the tap after this event, on the rows just refilled: it opens for editing the cell now under the finger, whose edit box would take the next tap; bound again once the tap is handled, the grid closes it
                If Type.GetType("Mono.Runtime") IsNot Nothing Then BeginInvoke(New MethodInvoker(Sub() _mainGrid.DataSource = _mainGrid.DataSource))

                If errCode <> 0 Then
                    VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                End If

            End If
            dt.Dispose()

        Catch exc As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Elimina boundle dalla griglia visualizzatio al momento nella pagina
    ''' </summary>
    ''' <param name="codarticolo"></param>
    ''' <param name="errCode"></param>
    ''' <remarks></remarks>
    Private Sub DeleteArticoliBounded(ByVal codarticolo As String, ByRef errCode As Int16)
        ' Unlinks one article from the current bundle for this workstation, then reloads the grid.
        Dim conn As SqlConnection = Nothing
        Dim cmd As SqlCommand
        Try


            If IsNothing(conn) Then
                conn = New SqlConnection()
            End If

            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()

            cmd = conn.CreateCommand
            With cmd

                .CommandText = "SP_DELETE_ANAARTICOLI_BOUNDED"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@codarticolo", ParameterDirection.Input, codarticolo, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codbounded", ParameterDirection.Input, _codboundle, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codpostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

                ' Only an effective delete refreshes the grid, and FillGrid may itself set
                ' errCode; zero affected rows gives -1 with no refresh.
                If .ExecuteNonQuery > 0 Then
                    FillGrid(errCode)
                Else

                    errCode = -1

                End If
            End With
        Catch exc As Exception
            GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(conn)
        End Try
    End Sub
    ''' <summary>
    ''' inserisce un le righe dell'articolo noto il boundle in cui si trova
    ''' </summary>
    ''' <param name="codarticolo"></param>
    ''' <param name="errCode"></param>
    ''' <remarks></remarks>
    Private Sub InsertArticoliBounded(ByVal codarticolo As String, ByRef errCode As Int16)
        ' Links one article to the current bundle for this workstation, then reloads the grid.
        Dim conn As SqlConnection = Nothing
        Dim cmd As SqlCommand

        Try

            If IsNothing(conn) Then
                conn = New SqlConnection()
            End If

            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()

            cmd = conn.CreateCommand

            With cmd

                .CommandText = "SP_INSERT_ANAARTICOLI_BOUNDED"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@codarticolo", ParameterDirection.Input, codarticolo, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codbounded", ParameterDirection.Input, _codboundle, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codpostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

                ' FillGrid opens its own connection while this one is still open; its errCode, if
                ' any, reaches Add.
                If .ExecuteNonQuery > 0 Then
                    FillGrid(errCode)
                Else

                    errCode = -1

                End If
            End With
        Catch exc As Exception
            GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(conn)
        End Try
    End Sub
    ''' <summary>
    ''' Funzione che determina la presenza di un codice articolo in un gruppo
    ''' </summary>
    ''' <param name="codarticolo">code articolo</param>
    ''' <param name="errCode">errore</param>
    ''' <returns>true o false</returns>
    ''' <remarks></remarks>
    Private Function CheckIsPresent(ByVal codarticolo As String, ByRef errCode As Int16) As Boolean
        ' Asks the database whether the article is already linked to the current bundle, so Add
        ' can skip duplicates.
        Dim conn As SqlConnection = Nothing
        Dim cmd As SqlCommand

        Try
            If IsNothing(conn) Then
                conn = New SqlConnection()
            End If

            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()

            cmd = conn.CreateCommand

            With cmd
                .CommandText = "SP_CHECK_ARTICOLO_BOUNDED_ISPRESENT"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@codarticolo", ParameterDirection.Input, codarticolo, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codbound", ParameterDirection.Input, _codboundle, SqlDbType.NChar, 16)
                Dim ISPRESENT As SqlParameter = AddParameter(cmd, "@ispresent", ParameterDirection.Output, False, SqlDbType.Bit, 1)
                .ExecuteNonQuery()
                ' The Bit output comes back as a Boolean, and its text form ("True" or "False") is
                ' what gets parsed.
                Return Boolean.Parse(ISPRESENT.Value.ToString)
            End With

        Catch exc As Exception
            ' On failure the function returns False with errCode -1; Add then also shows its
            ' general error.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
            errCode = -1
        Finally
            CheckConnection(conn)
        End Try
    End Function

    ''' <summary>
    ''' Loads an article's newsstand data by article code into a Values.Articolo_Edicola; errors
    ''' leave errCode at -1 and return the object as filled so far.
    ''' </summary>
    Private Function GetArticolo_EdicolaFromCode(ByVal code As String, ByRef errCode As Int16) As Values.Articolo_Edicola
        Dim value As New Values.Articolo_Edicola
        value = New Values.Articolo_Edicola
        Dim conn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Try

            If IsNothing(conn) Then
                conn = New SqlConnection()
            End If

            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()

            cmd = conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_ARTICOLI_EDICOLA_BYCODEARTICOLO"
                .CommandType = CommandType.StoredProcedure
                ' The parameter type is inferred from the string value.
                .Parameters.Add(New SqlParameter("@code", code))
            End With

            Dim Reader As SqlDataReader = cmd.ExecuteReader
            ' Each row overwrites the fields, so with several rows the last one wins; with none,
            ' every field keeps its default and CodiceArticolo stays Nothing.
            While Reader.Read

                value.PrezzoVendita = Reader("PREZZOVENDITA")
                value.Titolo = Reader("TITOLO")
                value.Sottotitolo = Reader("SOTTOTITOLO")
                value.Ubicazione = Reader("UBICAZIONE")
                value.Permanenza = Reader("PERMANENZA")

                value.Barcode = Reader("BARCODE")
                value.BarcodeUscita = Reader("BARCODEUSCITA")
                value.CodiceInforete = Reader("CODICEINFORETE")
                value.ImmagineArticolo = Reader("IMMAGINE")

                'DATI PER L'EDICOLA
                value.IdFormato = Reader("IDFORMATO")
                value.CodiceTestata = Reader("CODICETESTATA")
                value.PrezzoVendita = Reader("PREZZOVENDITA")
                value.DataPubblicazione = Reader("DATAPUBBLICAZIONE")
                value.GiacenzaIniziale = Reader("GIACENZAINIZIALE")
                value.GiacenzaAttuale = Reader("GIACENZAATTUALE")
                value.Annotazione = Reader("ANNOTAZIONI")

                'DATI UTILI
                value.CodiceArticolo = Reader("CODICEARTICOLO")

            End While
            ' The reader is closed here on success; the connection is closed in Finally either
            ' way.
            Reader.Close()
        Catch exc As Exception
            GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(conn)
        End Try

        Return value
    End Function
 
    ''' <summary>
    ''' Exposes the bundle code only while the grid holds rows, matching the rule that an empty
    ''' bundle is deleted on hide.
    ''' </summary>
    Public ReadOnly Property CodiceBoundle() As String
        Get
            ' An empty grid yields "" even when a bundle code is held in _codboundle.
            If CheckForDeleteBounde() Then
                Return ""
            End If
            Return _codboundle
        End Get
    End Property
    ''' <summary>
    ''' Aggiunge all'articolo Edicola 
    ''' </summary>
    ''' <param name="codArticolo"></param>
    ''' <remarks></remarks>
    Public Sub Add(ByVal codArticolo As String)
        ' Links an article to the current bundle by code; it relies on _codboundle set when the
        ' control was last shown.
        Try

            Dim errCode As Int16 = 0
            Dim pArticolo As Values.Articolo_Edicola = GetArticolo_EdicolaFromCode(codArticolo, errCode)
            If errCode <> 0 Then
                VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                Exit Sub
            End If
            ' An unknown code leaves CodiceArticolo as Nothing and the call ends silently.
            If pArticolo.CodiceArticolo = Nothing Then Exit Sub
            Dim isPresent As Boolean = CheckIsPresent(pArticolo.CodiceArticolo, errCode)
            If errCode <> 0 Then
                VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                Exit Sub
            End If
            ' An article that is already linked is skipped silently, and the grid is not reloaded
            ' in that case.
            If Not isPresent Then
                InsertArticoliBounded(pArticolo.CodiceArticolo, errCode)
                If errCode <> 0 Then
                    VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

End Class
