' Shows a read-only grid of bundles read from the central database and lets the user delete the
' selected bundle or open a modal dialog for it. The constructor builds the grid's table style,
' sizes the form, attaches it to an optional MDI container, creates the rescaling helper, sets the
' texts, creates the DataSet and then calls aggiornaForm for the first load. aggiornaForm opens
' its own connection and transaction and lets caricaBoundle fill the "Boundle" table bound to the
' grid. Selecting a cell copies the first column into _codBoundle and enables the buttons, which
' delete or edit that code and then reload through aggiornaForm. The two data helpers report
' failure through errCode -1 instead of throwing, and their caller chooses between commit and
' rollback.
Option Strict On

Public Class A051_EdicolaBundle

    'riferimenti alle form di lancio
#Region " Win  Form  Designer "

    ''' <summary>
    ''' Created in the constructor after the fixed sizing, and disposed and set to Nothing in
    ''' Me_FormClosed.
    ''' </summary>
    Dim _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing

#End Region     ' Win  Form  Designer

#Region " Codice Generato dal Designer "
    ''' <summary>
    ''' The order of steps matters: the DataSet is created before the closing call to aggiornaForm.
    ''' If that call ran earlier, caricaBoundle would fail on a Nothing _ds, set errCode -1 and
    ''' cause a rollback with the general error message.
    ''' </summary>
    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()

        ' Any exception during construction is shown to the user and not rethrown, so the caller
        ' still receives the form object.
        Try
            'Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()
            FormattaGriglia()
            '' dichiara il chiamante e il contenitore
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            'DIMENSIONAMENTO iniziale
            With Me
                ' These 674 x 528 values also appear as the last two arguments given to the
                ' rescaling helper, so keep both places in step if the design size changes.
                .Width = 674
                .Height = 528

                ' The font is rebuilt at 8.25 points with the current family and style unchanged.
                Dim vFont As Decimal = 8.25D
                .Font = New Font(.Font.FontFamily, System.Convert.ToSingle(vFont), .Font.Style)

                .Location = New Point(0, 0)
                ' With a container the form becomes an MDI child. Without one, both offsets are
                ' forced to zero so the rescaler gets plain title and border values: a call with
                ' no container and offsetMDIY 20 is treated as offset 0.
                If Not IsNothing(._contenitoreMDI) Then
                    ' la parentela vuole le coordinate del padre -.-
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0D
                    ._offsetMDIY = 0D
                End If

            End With
            'RIDIMENSIONAMENTO DINAMICO
            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, 1024D, 768D, ElriTor.Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, ElriTor.Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, ElriTor.Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, ElriTor.Libreria_Impostazioni._VG_SCALING_offsetFonts, ElriTor.Libreria_Impostazioni._VG_SCALING_antisbordo, 674D, 528D)
            'certamente questioni estetiche
            CaricaImmagini()
            ' The texts are set after InitializeComponent, so they replace whatever the designer
            ' assigned.
            CaricaTesti()
            'begin delle variabili modulo
            If ElriTor.Libreria_Impostazioni._VG_errMode = Values.ErrorMode.DEBUG Then
            End If
            '/////////////////////////////////////////////////////////////////////////////

            _ds = New DataSet()

            ' Runs the first load of the list and also resets _codBoundle to an empty string, so
            ' the button handlers never see it unset after a normal construction.
            aggiornaForm()

        Catch ex As Exception

            ' The same reporting call appears in every handler: the exception goes through
            ' TraceErr, and the result is shown by MSG_ERR.
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub
#End Region

#Region " COSTANTI "
    Private Const NOMEFORM As String = "A051_EdicolaBundle"
    Private Const MSGPREFX As String = "0004"
#End Region
#Region " DATI Contenitori "
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' In VB, assigning Nothing to a Decimal gives 0D, so both offsets start at zero until the
    ''' constructor sets them.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
#End Region

#Region "DICHIARAZIONI VARIABILI MODULO"
    ' relative alla gestione delle connessioni che potrebbero restare aperte
    Private _ds As DataSet
    Private _da As SqlClient.SqlDataAdapter
    Private _conn As SqlClient.SqlConnection
    ' contenitore dei dati visualizzati 
    Private _codBoundle As String

#End Region
#Region "PROCEDURE E FUNZIONI MODULO"

    'configurazione colonne griglia
    Private Sub FormattaGriglia()

        ' The grid shows columns only through this style. Its MappingName must equal the DataTable
        ' name "Boundle" used in caricaBoundle, and each column MappingName must equal a column
        ' name in the stored procedure's result.
        Try
            '''''''''''''''''''''''''''''''''
            '    DEFINIZIONE COLONNE        '
            '''''''''''''''''''''''''''''''''
            Dim myGridTableStyle As New DataGridTableStyle()
            With myGridTableStyle
                .MappingName = "Boundle"

                ' The shared style is applied before the columns are added.
                ElriTor.GestioneColoriApplicativo.StileGrigliaGeneralizzato(myGridTableStyle)

                ' string column 
                Dim colStCODICE As New DataGridTextBoxColumn()
                With colStCODICE
                    ' Widths are design-size pixels. All twelve columns add up to
                    ' 79+283+79+79+79+7×40 = 879.
                    .Width = 79
                    .HeaderText = ElriTor.Libreria_Impostazioni._DG("00040501")
                    .MappingName = "CODICE" 'nomi campo database
                    .Alignment = HorizontalAlignment.Center
                    ' Every column is read-only. The grid only displays data, and changes go
                    ' through the delete button or the dialog opened by the insert button.
                    .ReadOnly = True
                End With

                Dim colStDENOMINAZIONE As New DataGridTextBoxColumn()
                With colStDENOMINAZIONE
                    .Width = 283
                    .HeaderText = ElriTor.Libreria_Impostazioni._DG("00040502")
                    .MappingName = "DENOMINAZIONE" 'nomi campo database
                    .Alignment = HorizontalAlignment.Left
                    .ReadOnly = True
                End With

                Dim colStINIZIO As New DataGridTextBoxColumn()
                With colStINIZIO
                    .Width = 79
                    .HeaderText = ElriTor.Libreria_Impostazioni._DG("00040503")
                    .MappingName = "INIZIO" 'nomi campo database
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With

                Dim colStFINE As New DataGridTextBoxColumn()
                With colStFINE
                    .Width = 79
                    .HeaderText = ElriTor.Libreria_Impostazioni._DG("00040504")
                    .MappingName = "FINE" 'nomi campo database
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With

                ' BOOL 
                Dim ColStrPERPETUO As New DataGridBoolColumn()
                With ColStrPERPETUO
                    .Width = 79
                    .HeaderText = ElriTor.Libreria_Impostazioni._DG("00040505")
                    .MappingName = "PERPETUO" 'nomi campo database
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With
                'BOOL
                Dim ColStrLUN As New DataGridBoolColumn()
                With ColStrLUN
                    .Width = 40
                    .HeaderText = ElriTor.Libreria_Impostazioni._DG("00040506")
                    .MappingName = "LUN" 'nomi campo database
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With
                'BOOL
                Dim ColStrMAR As New DataGridBoolColumn()
                With ColStrMAR
                    .Width = 40
                    .HeaderText = ElriTor.Libreria_Impostazioni._DG("00040507")
                    .MappingName = "MAR" 'nomi campo database
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With
                'BOOL
                Dim ColStrMER As New DataGridBoolColumn()
                With ColStrMER
                    .Width = 40
                    .HeaderText = ElriTor.Libreria_Impostazioni._DG("00040508")
                    .MappingName = "MER" 'nomi campo database
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With
                'BOOL
                Dim ColStrGIO As New DataGridBoolColumn()
                With ColStrGIO
                    .Width = 40
                    .HeaderText = ElriTor.Libreria_Impostazioni._DG("00040509")
                    .MappingName = "GIO" 'nomi campo database
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With
                'BOOL
                Dim ColStrVEN As New DataGridBoolColumn()
                With ColStrVEN
                    .Width = 40
                    .HeaderText = ElriTor.Libreria_Impostazioni._DG("00040510")
                    .MappingName = "VEN" 'nomi campo database
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With
                'BOOL
                Dim ColStrSAB As New DataGridBoolColumn()
                With ColStrSAB
                    .Width = 40
                    .HeaderText = ElriTor.Libreria_Impostazioni._DG("00040511")
                    .MappingName = "SAB" 'nomi campo database
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With
                'BOOL
                Dim ColStrDOM As New DataGridBoolColumn()
                With ColStrDOM
                    .Width = 40
                    .HeaderText = ElriTor.Libreria_Impostazioni._DG("00040512")
                    .MappingName = "DOM" 'nomi campo database
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With

                ' The order of these Add calls sets the display order and the column index. The
                ' selection handler reads column 0, so CODICE must stay first.
                .GridColumnStyles.Add(colStCODICE)
                .GridColumnStyles.Add(colStDENOMINAZIONE)
                .GridColumnStyles.Add(colStINIZIO)
                .GridColumnStyles.Add(colStFINE)
                .GridColumnStyles.Add(ColStrPERPETUO)
                .GridColumnStyles.Add(ColStrLUN)
                .GridColumnStyles.Add(ColStrMAR)
                .GridColumnStyles.Add(ColStrMER)
                .GridColumnStyles.Add(ColStrGIO)
                .GridColumnStyles.Add(ColStrVEN)
                .GridColumnStyles.Add(ColStrSAB)
                .GridColumnStyles.Add(ColStrDOM)


            End With
            ' Existing styles are cleared before adding, because a second style with the same
            ' MappingName "Boundle" would make the Add call fail.
            If _gridBoundle.TableStyles.Count > 0 Then _gridBoundle.TableStyles.Clear()
            _gridBoundle.TableStyles.Add(myGridTableStyle)

        Catch ex As Exception

            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    'configurazioni immagine 
    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception

            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    'configurazioni testi 
    Private Sub CaricaTesti()
        ' The window caption is the looked-up text with three leading spaces.
        Try
            '''''''''''''''''''''''''''''''''
            '  TESTI PANNELLO PRINCIPALE    '
            '''''''''''''''''''''''''''''''''

            With Me

                ' membri gestione form

                .Text = "   " & ElriTor.Libreria_Impostazioni._DG("00040001") 'lista dei boundle a touch

                ' The label and the three buttons get their captions from the same lookup as the
                ' grid headers.
                ._lblListaRiepilogo.Text = ElriTor.Libreria_Impostazioni._DG("00040002") 'dettagli lista
                ' buttoni
                ._bnInserisce.Text = ElriTor.Libreria_Impostazioni._DG("00040003") ' inserisci
                ._bnElimina.Text = ElriTor.Libreria_Impostazioni._DG("00040004") ' elimina
                ._bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG("00040005") ' annulla


            End With
        Catch ex As Exception

            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub EdicolaBundle_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try


        Catch ex As Exception

            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    ' FINE DEL FORM
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Releases the rescaling helper, then asks Clean_GC for cleanup. A False result is turned
        ' into an exception so it is reported through the same message path.
        Try
            '
            ' distruzione delle risorse ottenute x il ridimensionamento dinamico
            '
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            ' clean up della sessione
            If Not ElriTor.GestioneMemoria.Clean_GC() Then Throw New Exception(ElriTor.Libreria_Impostazioni.ERROR_CLEAR_HM)

        Catch ex As Exception

            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


#End Region

    '****************************  PROCEDURE EVENTI  *********************************

    ' ANNULLA
    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' Close raises Closing and then FormClosed, where the rescaling helper is released.
            Close()
        Catch ex As Exception

            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Public, so it can be called from outside to reload the list. It resets the selected code to
    ''' an empty string before anything else, so no earlier selection survives a reload.
    ''' </summary>
    Public Sub aggiornaForm()
        Dim trans As SqlClient.SqlTransaction
        Dim pComm As SqlClient.SqlCommand
        ' errCD starts at 0 and is changed only by caricaBoundle. Any nonzero value means
        ' rollback.
        Dim errCD As Short = 0
        ' variabile associata al codice abbinato al boundle selezionato dall'utente - va inizializzata !!!
        _codBoundle = ""
        Dim cConn As SqlClient.SqlConnection = Nothing
        pComm = Nothing

        Try

            ' cConn was just set to Nothing, so each call creates and opens a new connection.
            If IsNothing(cConn) Then cConn = New SqlClient.SqlConnection
            cConn.ConnectionString = ElriTor.GestioneDB.getStringConnection(Values.Applicativo.Centrale)
            ' The transaction opened next uses ReadUncommitted, so the list can include rows that
            ' other sessions have not yet committed.
            cConn.Open()
            ' inizio transazione 
            trans = cConn.BeginTransaction(IsolationLevel.ReadUncommitted)
            ' The command comes from this connection. caricaBoundle attaches the transaction to
            ' it, which SqlClient requires while a local transaction is pending on the connection.
            pComm = cConn.CreateCommand
            '''''''''''''''
            ' RICERCA   //   RISULTATO: lista di boundle (touch)
            '''''''''''''''
            'VISUALIZZA boundle
            Call caricaBoundle(cConn, pComm, trans, errCD)
            ' On errCD 0 the transaction is committed. Otherwise the general error message is
            ' shown and the transaction is rolled back, and the grid keeps whatever caricaBoundle
            ' managed to bind.
            If errCD = 0 Then
                'commit
                trans.Commit()
            Else
                'rollback 
                ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERROR_GENERAL, True)
                trans.Rollback()
            End If

            ' After either commit or rollback both buttons are disabled, so the user must select a
            ' row again. An exception before this point leaves the buttons as they were, and the
            ' Finally block still hands the connection to CheckConnection.
            _bnInserisce.Enabled = False
            _bnElimina.Enabled = False
        Catch ex As Exception
            ' notifica il problema all'utente
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' senza questa chiamata non si rilascia la connessione
            ElriTor.OLD_FUNCTION.CheckConnection(cConn)
        End Try

    End Sub

    ''' <summary>
    ''' Uses the open connection, command and transaction it receives. Errors are traced but not
    ''' shown here: only errCode -1 goes back, and the caller shows the general message.
    ''' </summary>
    Private Sub caricaBoundle(ByRef cConn As SqlClient.SqlConnection, ByVal pCmd As SqlClient.SqlCommand, ByVal trans As SqlClient.SqlTransaction, ByRef errCode As Short)
        ' utilizza la connessione, il comando e la transazione passate
        ' legge la lista dei boundle e la mostra nella griglia
        Dim da As SqlClient.SqlDataAdapter
        Try
            With pCmd

                ' Parameters are cleared so that none left over from another use of the command
                ' are sent. SP_SELECT_BOUNDED is called without parameters.
                .Parameters.Clear()
                ' lego il comando alla transazione 
                .Transaction = trans
                ' preparo il comando 
                .CommandText = "SP_SELECT_BOUNDED"
                ' tipo del comando 
                .CommandType = CommandType.StoredProcedure
                'crea la tabella se non esiste
                If _ds.Tables.Contains("Boundle") Then
                    ' The existing table is emptied rather than replaced, because Fill appends
                    ' rows. Without this, a second reload of 5 rows would show 10, and the grid
                    ' stays bound to the same DataTable object.
                    _ds.Tables("Boundle").Clear()
                Else
                    ' On the first load an empty table named "Boundle" is created. Fill then adds
                    ' its columns from the result set, and the name matches the grid style's
                    ' MappingName.
                    _ds.Tables.Add("Boundle")
                End If
                ' crea l'adapter
                da = New SqlClient.SqlDataAdapter(pCmd)
                'riempie il dataset col comando 
                da.Fill(_ds, "Boundle")
                'riempie la griglia
                _gridBoundle.DataSource = _ds.Tables("Boundle")
            End With
        Catch ex As Exception
            ' l'errore viene propagato 
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            ' Only this flag tells the caller that the load failed.
            errCode = -1
        End Try

    End Sub

    'ELIMINA
    Private Sub _bnElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        ' Uses the same pattern as aggiornaForm: a new connection, a ReadUncommitted transaction,
        ' and a helper that reports through errCD.
        Dim trans As SqlClient.SqlTransaction
        Dim cConn As SqlClient.SqlConnection = Nothing
        Dim pComm As SqlClient.SqlCommand = Nothing
        Dim errCD As Short = 0

        Try
            ' apre connessione ed inizia transazione 
            If IsNothing(cConn) Then cConn = New SqlClient.SqlConnection
            ' The delete targets the same central database that the list is read from.
            cConn.ConnectionString = ElriTor.GestioneDB.getStringConnection(Values.Applicativo.Centrale)
            cConn.Open()
            ' inizio transazione 
            trans = cConn.BeginTransaction(IsolationLevel.ReadUncommitted)
            pComm = cConn.CreateCommand

            ''''''''''''''''''''''''''''''''''''
            ' esegue la query - ELIMINA      '
            ''''''''''''''''''''''''''''''''''''
            Call cancellaBoundle(cConn, pComm, trans, errCD)

            ' errCD is nonzero either after an exception in cancellaBoundle or when the procedure
            ' affected no rows. Both cases roll back with the general message. Whatever the
            ' outcome, the Finally block releases the connection and then reloads through
            ' aggiornaForm, which also clears the selected code.
            If errCD = 0 Then
                'commit
                trans.Commit()
            Else
                'rollback 
                ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERROR_GENERAL, True)
                trans.Rollback()
            End If

        Catch ex As Exception
            ' notifica il problema all'utente
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        Finally
            'chiusura della connessione
            ElriTor.OLD_FUNCTION.CheckConnection(cConn)
            'rilegge e mostra la lista aggiornata
            aggiornaForm()
        End Try
    End Sub

    Private Sub cancellaBoundle(ByRef cConn As SqlClient.SqlConnection, ByVal pCmd As SqlClient.SqlCommand, ByVal trans As SqlClient.SqlTransaction, ByRef errCode As Short)
        ' utilizza la connessione, il comando e la transazione passate
        ' elimina il boundle selezionato
        Try
            With pCmd

                ' Parameters are cleared before @code is added, so the command carries exactly one
                ' parameter.
                .Parameters.Clear()
                ' lego il comando alla transazione 
                pCmd.Transaction = trans
                ' preparo il comando 
                .CommandText = "SP_DELETE_BOUNDED"
                ' tipo del comando 
                .CommandType = CommandType.StoredProcedure
                'aggiungo il codice del boundle
                ElriTor.OLD_FUNCTION.AddParameter(pCmd, "@code", ParameterDirection.Input, _codBoundle, SqlDbType.NChar, 16)

                ' esegue eliminazione lista 
                If .ExecuteNonQuery = 0 Then errCode = -1

            End With
        Catch ex As Exception
            ' l'errore viene propagato 
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            ' The failure value is -1 here as well. Only ExecuteNonQuery returning exactly 0 sets
            ' it without an exception. For example, 1 affected row leaves errCode at 0 and the
            ' caller commits.
            errCode = -1
        End Try

    End Sub

    'INSERISCI
    Private Sub _bnInserisce_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        ' The dialog is opened only for a non-empty code. It gets this form as caller, no MDI
        ' container and zero offsets, and ShowDialog blocks until it closes. The list is reloaded
        ' afterwards even when no dialog was shown.
        Try
            'lancia la form di inserimento parametrata
            Dim singoloCodice As String = _codBoundle
            ' The code is copied to a local variable before the dialog opens. The comparison is
            ' against the empty string that aggiornaForm and the selection handler use for "no
            ' selection".
            If Not singoloCodice.Equals("") Then
                Dim formGestioneEbundleDati As New A055_EdicolaBundleDati(Me, Nothing, 0D, 0D, singoloCodice)
                formGestioneEbundleDati.ShowDialog(Me)
            End If
            'rilegge e mostra la lista aggiornata
            aggiornaForm()
        Catch ex As Exception

            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Fires on any move of the current cell, including a move between columns of the same row, and
    ''' always rereads column 0 of the current row.
    ''' </summary>
    Private Sub _gridBoundle_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _gridBoundle.CurrentCellChanged
        'con il cambio di riga della griglia viene aggiornato il codice del boundle selezionato
        If _gridBoundle.CurrentRowIndex > -1 Then
            ' CODICE is read through ToString, so a DBNull code becomes an empty string. The
            ' buttons are still enabled, but the insert button then only reloads the list.
            _codBoundle = _gridBoundle.Item(_gridBoundle.CurrentRowIndex, 0).ToString()
            _bnInserisce.Enabled = True
            _bnElimina.Enabled = True
        Else
            ' CurrentRowIndex is -1 when the grid has no current row, for example after an empty
            ' load. The code is cleared and both buttons are disabled.
            _codBoundle = ""
            _bnInserisce.Enabled = False
            _bnElimina.Enabled = False
        End If

    End Sub
End Class
