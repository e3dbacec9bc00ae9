' Provides the lookups, calculations and form checks used by the order screens. The database
' methods each build a SqlCommand for one named stored procedure, add parameters through
' OLD_FUNCTION.AddParameter, and read either an output parameter or the rows of a SqlDataReader.
' The validation methods look at the selected page of a TabControl, pick the rules by screen name
' and page index, and stop at the first GroupBox child that matches. FindRow, CalculateTotArticolo
' and CalculateTotOrdine make no database calls and work only on the in-memory ULTIMI_ARTICOLI
' table. Apart from constants and the global error settings _VG_errRoot and _VG_errMode, the
' methods share no state, so they can be called in any order.
Imports ElriTor
Imports System.Data.SqlClient
Imports System.Windows.Forms

''' <summary>
''' Shared helpers for the order screens. Each database method opens its own connection to
''' SHARED_RETAIL, runs one stored procedure, and passes the connection to
''' OLD_FUNCTION.CheckConnection in Finally. Only the two GetProgId methods work on a connection and
''' transaction supplied by the caller. Except for MettiVirgola, the two GetProgId methods and
''' CheckIsFornitoreInternoByCodOrdine, failures are shown through MSG_ERR and replaced by a
''' fallback result (0, an empty string or a default object) instead of being thrown. The two
''' GetProgId methods show the error through MSG_ERR and then throw it to the caller. Callers
''' therefore cannot tell a failure from a real zero or an empty answer.
''' </summary>
Public Class Funzioni

#Region "Constant"
    ''' <summary>
    ''' Every message key passed to _DG in this class begins with these four characters.
    ''' </summary>
    Private Const MSGPREFX As String = "0801"
    Private Const NESSUN_ERRORE As Integer = 0
    Private Const NOMECLASSE As String = "Funzioni"
    ''' <summary>
    ''' Name of the DataTable that CalculateTotArticolo and CalculateTotOrdine look for in the
    ''' DataSet they receive; when the DataSet has no table with this name, both return 0.
    ''' </summary>
    Private Const GRIGLIAULTIMIARTICOLI As String = "ULTIMI_ARTICOLI"
#End Region

    ''' <summary>
    ''' metodo che permette di ottenere un double dal database
    ''' </summary>
    ''' <param name="var"></param>
    Public Shared Function MettiVirgola(ByVal var As String) As Double
        ' This assignment is overwritten on the next line at once. Because this method has no Try,
        ' a parse failure or a Nothing argument throws to the caller.
        MettiVirgola = 0
        ' Dots are turned into commas and the text is then parsed with the current culture. Under
        ' a culture whose decimal separator is a comma, "12.5" becomes "12,5" and gives 12.5.
        MettiVirgola = Double.Parse(var.Replace(".", ","))
    End Function


    ''' <summary>
    ''' metodo che permette di ottenere il tipo di pagamento in base al fornitore
    ''' </summary>
    ''' <param name="denFornitore"></param>
    Public Shared Function FindTipoPagamentoByFornitore(ByVal denFornitore As String) As String
        ' Looks up the payment type for a supplier, using the supplier description rather than a
        ' code as the key. Unlike FindNumeroOrdinePrecedente, it sends no company key.
        Dim command As SqlCommand
        Dim p As SqlParameter
        ' Declared outside the Try so the Finally block can still reach the connection when
        ' construction or opening fails.
        Dim pConn As SqlConnection

        ' The empty string is the fallback result, because the Catch block assigns nothing.
        FindTipoPagamentoByFornitore = ""
        pConn = Nothing
        Try
            ' pConn was set to Nothing just above, so this test is always true and each call works
            ' on a new connection. The same pattern appears in every database method below.
            If (IsNothing(pConn)) Then
                pConn = New SqlConnection
            End If
            pConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SHARED_RETAIL)
            pConn.Open()
            'creazione del command
            command = pConn.CreateCommand()
            command = pConn.CreateCommand()
            ' The answer comes back in an output parameter, so ExecuteNonQuery is enough and no
            ' result set is read.
            command.CommandText = "SP_SELECT_PAGAMENTO_BYFORNITORE"
            command.CommandType = CommandType.StoredProcedure
            'aggiunta parametri
            Call OLD_FUNCTION.AddParameter(command, "@denFornitore", ParameterDirection.Input, denFornitore, SqlDbType.NVarChar, 100)
            ' NVarChar(100) output parameter. The "" is only its initial value and is replaced by
            ' whatever the procedure writes.
            p = OLD_FUNCTION.AddParameter(command, "@denPagamento", ParameterDirection.Output, "", SqlDbType.NVarChar, 100)
            'esecuzione comando select
            command.ExecuteNonQuery()
            ' Calling ToString on a DBNull output gives an empty string, so a supplier with no
            ' payment type also returns "".
            FindTipoPagamentoByFornitore = p.Value.ToString()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Runs after success and after failure alike. pConn may not be open at this point if
            ' the connection string or Open step threw.
            Call OLD_FUNCTION.CheckConnection(pConn)
        End Try
    End Function

    ''' <summary>
    ''' Metodo che setta il valore del numero ordine precedente dato il campo fornitore
    ''' </summary>
    ''' <param name="denFornitore"></param>
    Public Overloads Shared Function FindNumeroOrdinePrecedente(ByVal denFornitore As String) As Integer
        ' Returns the last order number recorded for a supplier within the current company. Zero
        ' comes back both when the procedure reports zero and when any step fails.
        Dim command As SqlCommand
        Dim p As SqlParameter
        Dim pConn As SqlConnection
        Dim numOrd As Integer = 0

        pConn = Nothing
        Try
            'connessione al database
            If (IsNothing(pConn)) Then
                pConn = New SqlConnection
            End If
            pConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SHARED_RETAIL)
            pConn.Open()

            'creazione del command
            command = pConn.CreateCommand()
            'aggiunta della sp
            command.CommandText = "SP_SELECT_NUMERO_ORDINE_ULTIMO_BYFORNITORE"
            command.CommandType = CommandType.StoredProcedure

            'aggiunta parametri
            Call OLD_FUNCTION.AddParameter(command, "@denFornitore", ParameterDirection.Input, denFornitore, SqlDbType.NVarChar, 100)
            ' Int output parameter with an initial value of 0, replaced by the procedure's value
            ' once ExecuteNonQuery has run.
            p = OLD_FUNCTION.AddParameter(command, "@numOrdine", ParameterDirection.Output, 0, SqlDbType.Int, 0)
            ' The company key is upper-cased and sent as NChar(3), which limits the lookup to the
            ' company in AppParameters.Azienda.
            Call OLD_FUNCTION.AddParameter(command, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

            'esecuzione comando select
            command.ExecuteNonQuery()
            ' The value is read through its text form. A DBNull output becomes "", Integer.Parse
            ' then throws, and the Catch shows the error and returns 0.
            numOrd = Integer.Parse(p.Value.ToString())
            Return numOrd
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            ' A Return inside Try/Catch still runs Finally, so the connection is passed to
            ' CheckConnection before the caller gets 0.
            Return 0
        Finally
            Call OLD_FUNCTION.CheckConnection(pConn)
        End Try
    End Function


    ''' <summary>
    ''' metodo che calcola quanto spazio lasciare tra i vari articoli in griglia
    ''' </summary>
    ''' <param name="rowArt"></param>
    Public Shared Function FindRow(ByVal rowArt As Integer, ByVal datatableUltimiArticoli As DataTable) As Integer

        ' Chooses a grid row from the BTNVEDI markers of the ULTIMI_ARTICOLI rows. Example with 5
        ' rows: rowArt 1 with row 1 "+" and row 3 "" gives -1. With row 3 "-" instead, it gives 2.
        ' rowArt 3 with row 3 "+" fails the test 5 > 3 + 2, so it takes the other branch and gives
        ' 4.
        Try
            ' With one or two rows, no row two ahead can exist, so the look-ahead branch is
            ' skipped.
            If (datatableUltimiArticoli.Rows.Count > 2) Then
                'controllo sempre avanti di 2 righe perchè non voglio che mi compaiano 2 righe contigue
                If (Not datatableUltimiArticoli.Rows(rowArt).Item("BTNVEDI").ToString.Equals("") And rowArt + 2 < datatableUltimiArticoli.Rows.Count) Then
                    If (datatableUltimiArticoli.Rows(rowArt + 2).Item("BTNVEDI").ToString.Equals("")) Then
                        ' -1 can never be a row index, so it serves as a "no row" answer the
                        ' caller must test for before indexing.
                        rowArt = -1
                    Else
                        ' The row two ahead is also marked, so the next row is chosen: rowArt 1
                        ' gives 2.
                        rowArt = rowArt + 1
                    End If
                Else
                    ' Reached when the marker at rowArt is empty or the look-ahead would pass the
                    ' end. Only a non-empty marker moves to the next row; an empty one returns
                    ' rowArt unchanged.
                    If (Not datatableUltimiArticoli.Rows(rowArt).Item("BTNVEDI").ToString.Equals("")) Then
                        rowArt = rowArt + 1
                    End If
                End If
            Else
                'siamo alla prima riga o alla prima riga
                If (Not datatableUltimiArticoli.Rows(rowArt).Item("BTNVEDI").ToString.Equals("")) Then
                    rowArt = rowArt + 1
                End If
            End If
        Catch ex As Exception
            ' Every assignment to rowArt comes after the reads that can fail, so after an error
            ' the caller gets back the rowArt it passed in.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

        Return rowArt
    End Function


    ''' <summary>
    ''' Metodo che calcola il prezzo totale di un articolo in udm di riordino
    ''' </summary>
    ''' <param name="codArticolo"></param>
    ''' <param name="denFornitore"></param>
    ''' <param name="udm"></param>
    ''' <param name="qta"></param>
    Public Overloads Shared Function FindPrezzoTotaleInUdmRiordino(ByVal codArticolo As String, ByVal denFornitore As String, ByVal udm As String, ByVal preUni As Double, ByVal qta As Double) As Double
        ' Has the database compute the total price for a quantity of an article bought from a
        ' supplier in a given reorder unit. The unit price and quantity go in as Float, and 0 is
        ' the result on failure.
        Dim command As SqlCommand
        Dim p As SqlParameter
        Dim pConn As SqlConnection
        Dim prezzoTotale As Double = 0

        pConn = Nothing
        Try
            'connessione al database
            If (IsNothing(pConn)) Then
                pConn = New SqlConnection
            End If
            pConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SHARED_RETAIL)
            pConn.Open()
            'creazione del command
            command = pConn.CreateCommand()
            command.CommandText = "SP_FIND_PREZZOTOTALE_IN_UDMRIORDINO_BYCODARTICOLO"
            command.CommandType = CommandType.StoredProcedure
            'aggiunta parametri
            Call OLD_FUNCTION.AddParameter(command, "@codeArticolo", ParameterDirection.Input, codArticolo, SqlDbType.NChar, 16)
            Call OLD_FUNCTION.AddParameter(command, "@denominazioneFornitore", ParameterDirection.Input, denFornitore, SqlDbType.NVarChar, 100)
            ' The reorder unit is sent as NVarChar(5); the supplier description on the line above
            ' uses the same 100 size as the other supplier lookups.
            Call OLD_FUNCTION.AddParameter(command, "@udmRiordino", ParameterDirection.Input, udm, SqlDbType.NVarChar, 5)
            Call OLD_FUNCTION.AddParameter(command, "@prezzoDiAcquisto", ParameterDirection.Input, preUni, SqlDbType.Float, 0)
            Call OLD_FUNCTION.AddParameter(command, "@qtaAcquisto", ParameterDirection.Input, qta, SqlDbType.Float, 0)
            ' Float output parameter with an initial value of 0.0, replaced by the procedure's
            ' result.
            p = OLD_FUNCTION.AddParameter(command, "@prezzoTotArt", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
            'esecuzione comando select
            command.ExecuteNonQuery()
            ' The value makes a round trip through text. Double.ToString and Double.Parse both use
            ' the current culture, so a number survives it. A DBNull output becomes "", throws,
            ' and ends in 0.
            prezzoTotale = Double.Parse(p.Value.ToString())
            Return prezzoTotale
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Return 0
        Finally
            Call OLD_FUNCTION.CheckConnection(pConn)
        End Try
    End Function

    ''' <summary>
    ''' metodo che mi permette di ottenere il progid di una nuova tupla sulla tabella ordini a partire dal
    ''' codice pianogc
    ''' </summary>
    ''' <param name="pConn"></param>
    ''' <returns>progid nuova tupla</returns>
    ''' <remarks>stringa di ritorno deve contenere almeno il valore del progid!!!</remarks>
    Public Overloads Shared Function GetProgIdForCode(ByVal pConn As SqlConnection, ByRef trans As SqlTransaction) As String
        ' Gets the next ORDINI progid through a connection and transaction the caller has already
        ' opened, so the number is drawn inside the same transaction as the inserts that use it.
        ' The caller keeps ownership and must commit or roll back and close both.
        Dim command As SqlCommand
        ' Starts as a new parameter so p is never Nothing. AddParameter then replaces it with the
        ' parameter actually attached to the command.
        Dim p As SqlParameter = New SqlParameter

        ' CreateCommand sits outside the Try, so a Nothing pConn throws NullReferenceException to
        ' the caller without the MSG_ERR display.
        command = pConn.CreateCommand()
        Try

            'creazione sp 
            With command
                .CommandText = "SP_SELECT_PROGID_ORDINI"
                .CommandType = CommandType.StoredProcedure
                ' SqlClient refuses to run a command on a connection with a pending local
                ' transaction unless that transaction is set here. trans is declared ByRef but is
                ' only read.
                .Transaction = trans
                p = OLD_FUNCTION.AddParameter(command, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                'eseguiamo la sp
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            ' A bare Throw keeps the original exception and stack trace, so after the user has
            ' seen the message the caller can still roll back and react to the real error.
            Throw
        End Try
        ' The Int output is returned as text; for example, 42 becomes "42". A DBNull output gives
        ' an empty string.
        Return p.Value.ToString
    End Function

    ''' <summary>
    ''' metodo che mi permette di ottenere il progid di una nuova tupla sulla tabella voci ordini a partire dal
    ''' codice pianogc
    ''' </summary>
    ''' <param name="pConn"></param>
    ''' <returns>progid nuova tupla</returns>
    ''' <remarks>stringa di ritorno deve contenere almeno il valore del progid!!!</remarks>
    Public Overloads Shared Function GetProgIdVociInOrdineForCode(ByVal pConn As SqlConnection, ByRef trans As SqlTransaction) As String
        ' Same contract as GetProgIdForCode, but it draws the progid for order lines. A caller
        ' inserting an order and its lines can call both on one connection and transaction.
        Dim command As SqlCommand
        Dim p As SqlParameter = New SqlParameter

        command = pConn.CreateCommand()
        Try

            'creazione sp 
            With command
                .CommandText = "SP_SELECT_PROGID_VOCIINORDINE"
                .CommandType = CommandType.StoredProcedure
                ' Must be the transaction pending on pConn, for the same reason as in
                ' GetProgIdForCode.
                .Transaction = trans
                p = OLD_FUNCTION.AddParameter(command, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                'eseguiamo la sp
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            ' The exception is shown and then rethrown unchanged, so the caller's transaction
            ' handling still runs.
            Throw
        End Try
        Return p.Value.ToString
    End Function

    ''' <summary>
    ''' Metodo che verifica che le text box siano valorizzate
    ''' </summary>
    ''' <param name="tabName"></param>
    ''' <param name="tabControl"></param>
    ''' <param name="controlloUtente"></param>
    Public Shared Function CheckIsEmpty(ByVal tabName As String, ByRef tabControl As System.Windows.Forms.TabControl, ByRef controlloUtente As Object) As Boolean
        ' Returns True at the first required TextBox or ComboBox found empty on the selected page,
        ' after showing that field's message and calling Clear(ctrl, False) on the user control.
        ' It returns False when every listed field is filled, when tabName or the page index
        ' matches no branch, or after an error.
        Try
            ' tabName selects the message keys and the type controlloUtente is cast to. A user
            ' control of the wrong type makes CType throw, which ends in False.
            If (tabName = Libreria_Impostazioni.TAB_NAME_COMPILAZIONE) Then
                ' Only pages 0 and 1 are checked; any other SelectedIndex falls through to False.
                Select Case tabControl.SelectedIndex

                    Case 0
                        ' Only direct children of the selected TabPage are scanned, and of those
                        ' only GroupBoxes. Fields placed directly on the page, or nested deeper,
                        ' are never checked.
                        For Each ctrlGroup As Control In tabControl.SelectedTab.Controls
                            ' Comparing the full type name matches GroupBox exactly, not classes
                            ' derived from it.
                            If (ctrlGroup.GetType().ToString().Equals("System.Windows.Forms.GroupBox")) Then
                                For Each ctrl As Control In ctrlGroup.Controls
                                    ' The exact type-name test also skips classes derived from
                                    ' TextBox or ComboBox.
                                    If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) Then
                                        ' Text made only of spaces is not equal to "", so it
                                        ' counts as filled.
                                        If (ctrl.Text = "") Then
                                            ' Fields are visited in Controls collection order, not
                                            ' in the order of these Case labels. The message shown
                                            ' is for the first empty required field in that order.
                                            Select Case ctrl.Name
                                                Case "_txtNOrd"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010501"), True)
                                                    CType(controlloUtente, OrdiniCompilazione).Clear(ctrl, False)
                                                    Return True
                                                Case "_txtDenFornitore"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010503"), True)
                                                    CType(controlloUtente, OrdiniCompilazione).Clear(ctrl, False)
                                                    Return True
                                                Case "_cmbPagamenti"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010505"), True)
                                                    CType(controlloUtente, OrdiniCompilazione).Clear(ctrl, False)
                                                    Return True
                                            End Select
                                        End If
                                    End If
                                Next
                            End If
                        Next
                    ' Page 1 requires seven line fields, including _cmbClienti. Other empty fields
                    ' on the page are ignored.
                    Case 1
                        For Each ctrlGroup As Control In tabControl.SelectedTab.Controls
                            If (ctrlGroup.GetType().ToString().Equals("System.Windows.Forms.GroupBox")) Then
                                For Each ctrl As Control In ctrlGroup.Controls
                                    If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) Then
                                        If (ctrl.Text = "") Then
                                            Select Case ctrl.Name
                                                Case "_cmbInsertOrdineSelezionato"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010507"), True)
                                                    CType(controlloUtente, OrdiniCompilazione).Clear(ctrl, False)
                                                    Return True
                                                Case "_txtCodArtForn"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010509"), True)
                                                    CType(controlloUtente, OrdiniCompilazione).Clear(ctrl, False)
                                                    Return True
                                                Case "_txtDenArticolo"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010511"), True)
                                                    CType(controlloUtente, OrdiniCompilazione).Clear(ctrl, False)
                                                    Return True
                                                Case "_txtQta"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010515"), True)
                                                    CType(controlloUtente, OrdiniCompilazione).Clear(ctrl, False)
                                                    Return True
                                                Case "_cmbUnita"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010517"), True)
                                                    CType(controlloUtente, OrdiniCompilazione).Clear(ctrl, False)
                                                    Return True
                                                Case "_txtPrzAcq"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010519"), True)
                                                    CType(controlloUtente, OrdiniCompilazione).Clear(ctrl, False)
                                                    Return True
                                                Case "_cmbClienti"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010521"), True)
                                                    CType(controlloUtente, OrdiniCompilazione).Clear(ctrl, False)
                                                    Return True
                                            End Select
                                        End If
                                    End If
                                Next
                            End If
                        Next
                End Select
            ElseIf (tabName = Libreria_Impostazioni.TAB_NAME_RICEZIONE) Then
                ' Same field names as the compilation branch, with their own message keys and
                ' OrdiniRicezione as the target of Clear.
                Select Case tabControl.SelectedIndex
                    Case 0
                        For Each ctrlGroup As Control In tabControl.SelectedTab.Controls
                            If (ctrlGroup.GetType().ToString().Equals("System.Windows.Forms.GroupBox")) Then
                                For Each ctrl As Control In ctrlGroup.Controls
                                    If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) Then
                                        If (ctrl.Text = "") Then
                                            Select Case ctrl.Name
                                                Case "_txtNOrd"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010523"), True)
                                                    CType(controlloUtente, OrdiniRicezione).Clear(ctrl, False)
                                                    Return True
                                                Case "_txtDenFornitore"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010525"), True)
                                                    CType(controlloUtente, OrdiniRicezione).Clear(ctrl, False)
                                                    Return True
                                                Case "_cmbPagamenti"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010527"), True)
                                                    CType(controlloUtente, OrdiniRicezione).Clear(ctrl, False)
                                                    Return True
                                            End Select
                                        End If
                                    End If
                                Next
                            End If
                        Next
                    ' Page 1 of the receiving screen requires the same seven line fields as the
                    ' compilation screen.
                    Case 1
                        For Each ctrlGroup As Control In tabControl.SelectedTab.Controls
                            If (ctrlGroup.GetType().ToString().Equals("System.Windows.Forms.GroupBox")) Then
                                For Each ctrl As Control In ctrlGroup.Controls
                                    If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) Then
                                        If (ctrl.Text = "") Then
                                            Select Case ctrl.Name
                                                Case "_cmbInsertOrdineSelezionato"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010529"), True)
                                                    CType(controlloUtente, OrdiniRicezione).Clear(ctrl, False)
                                                    Return True
                                                Case "_txtCodArtForn"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010531"), True)
                                                    CType(controlloUtente, OrdiniRicezione).Clear(ctrl, False)
                                                    Return True
                                                Case "_txtDenArticolo"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010533"), True)
                                                    CType(controlloUtente, OrdiniRicezione).Clear(ctrl, False)
                                                    Return True
                                                Case "_txtQta"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010537"), True)
                                                    CType(controlloUtente, OrdiniRicezione).Clear(ctrl, False)
                                                    Return True
                                                Case "_cmbUnita"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010539"), True)
                                                    CType(controlloUtente, OrdiniRicezione).Clear(ctrl, False)
                                                    Return True
                                                Case "_txtPrzAcq"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010541"), True)
                                                    CType(controlloUtente, OrdiniRicezione).Clear(ctrl, False)
                                                    Return True
                                                Case "_cmbClienti"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010543"), True)
                                                    CType(controlloUtente, OrdiniRicezione).Clear(ctrl, False)
                                                    Return True

                                            End Select
                                        End If
                                    End If
                                Next
                            End If
                        Next
                End Select
            ElseIf (tabName = Libreria_Impostazioni.TAB_NAME_DASALDARE) Then
                ' The settlement screen repeats the same fields again, with OrdiniDaSaldare as the
                ' cast target.
                Select Case tabControl.SelectedIndex
                    Case 0
                        For Each ctrlGroup As Control In tabControl.SelectedTab.Controls
                            If (ctrlGroup.GetType().ToString().Equals("System.Windows.Forms.GroupBox")) Then
                                For Each ctrl As Control In ctrlGroup.Controls
                                    If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) Then
                                        If (ctrl.Text = "") Then
                                            Select Case ctrl.Name
                                                Case "_txtNOrd"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010545"), True)
                                                    CType(controlloUtente, OrdiniDaSaldare).Clear(ctrl, False)
                                                    Return True
                                                Case "_txtDenFornitore"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010547"), True)
                                                    CType(controlloUtente, OrdiniDaSaldare).Clear(ctrl, False)
                                                    Return True
                                                Case "_cmbPagamenti"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010549"), True)
                                                    CType(controlloUtente, OrdiniDaSaldare).Clear(ctrl, False)
                                                    Return True
                                            End Select
                                        End If
                                    End If
                                Next
                            End If
                        Next
                    ' Page 1 of the settlement screen requires the same seven line fields.
                    Case 1
                        For Each ctrlGroup As Control In tabControl.SelectedTab.Controls
                            If (ctrlGroup.GetType().ToString().Equals("System.Windows.Forms.GroupBox")) Then
                                For Each ctrl As Control In ctrlGroup.Controls
                                    If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) Then
                                        If (ctrl.Text = "") Then
                                            Select Case ctrl.Name
                                                Case "_cmbInsertOrdineSelezionato"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010551"), True)
                                                    CType(controlloUtente, OrdiniDaSaldare).Clear(ctrl, False)
                                                    Return True
                                                Case "_txtCodArtForn"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010553"), True)
                                                    CType(controlloUtente, OrdiniDaSaldare).Clear(ctrl, False)
                                                    Return True
                                                Case "_txtDenArticolo"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010555"), True)
                                                    CType(controlloUtente, OrdiniDaSaldare).Clear(ctrl, False)
                                                    Return True
                                                Case "_txtQta"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010559"), True)
                                                    CType(controlloUtente, OrdiniDaSaldare).Clear(ctrl, False)
                                                    Return True
                                                Case "_cmbUnita"
                                                    ' For _cmbUnita on this screen the field is cleared
                                                    ' before the message appears, the reverse of the
                                                    ' order used in every other case.
                                                    CType(controlloUtente, OrdiniDaSaldare).Clear(ctrl, False)
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010561"), True)
                                                    Return True
                                                Case "_txtPrzAcq"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010563"), True)
                                                    CType(controlloUtente, OrdiniDaSaldare).Clear(ctrl, False)
                                                    Return True
                                                Case "_cmbClienti"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010565"), True)
                                                    CType(controlloUtente, OrdiniDaSaldare).Clear(ctrl, False)
                                                    Return True

                                            End Select
                                        End If
                                    End If
                                Next
                            End If
                        Next
                End Select
            End If
        Catch ex As Exception
            ' Any exception, including a failed cast, is shown, and the method then reports False,
            ' the same answer as "nothing empty".
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Metodo che verifica che nelle text box vi siano solo valori numerici
    ''' </summary>
    ''' <param name="tabControl"></param>
    Public Shared Function CheckIsNotNumeric(ByVal tabName As String, ByVal tabControl As System.Windows.Forms.TabControl, ByRef controlloUtente As Object) As Boolean
        ' Returns True at the first field that must be numeric but is not. On each screen only
        ' _txtNOrd on page 0 and _txtQta on page 1 are tested. VB IsNumeric parses with the
        ' current culture and rejects an empty string, so an empty order number or quantity is
        ' reported here too.
        Try
            If (tabName = Libreria_Impostazioni.TAB_NAME_COMPILAZIONE) Then
                Select Case tabControl.SelectedIndex
                    Case 0
                        For Each ctrlGroup As Control In tabControl.SelectedTab.Controls
                            If (ctrlGroup.GetType().ToString().Equals("System.Windows.Forms.GroupBox")) Then
                                For Each ctrl As Control In ctrlGroup.Controls
                                    If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) Then
                                        ' Every non-numeric TextBox or ComboBox reaches the
                                        ' Select, but only the named field produces a message.
                                        ' Text fields such as the supplier name pass silently.
                                        If (Not IsNumeric(ctrl.Text)) Then
                                            Select Case ctrl.Name
                                                Case "_txtNOrd"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010567"), True)
                                                    CType(controlloUtente, OrdiniCompilazione).Clear(ctrl, False)
                                                    ' The first failing field ends the scan, so at most
                                                    ' one message is shown per call.
                                                    Return True
                                            End Select
                                        End If
                                    End If
                                Next
                            End If
                        Next
                    Case 1
                        For Each ctrlGroup As Control In tabControl.SelectedTab.Controls
                            If (ctrlGroup.GetType().ToString().Equals("System.Windows.Forms.GroupBox")) Then
                                For Each ctrl As Control In ctrlGroup.Controls
                                    If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) Then
                                        If (Not IsNumeric(ctrl.Text)) Then
                                            Select Case ctrl.Name
                                                ' _txtQta is the only numeric field on page 1. Text
                                                ' such as "abc" stops here, while decimals are
                                                ' accepted if they match the current culture.
                                                Case "_txtQta"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010569"), True)
                                                    CType(controlloUtente, OrdiniCompilazione).Clear(ctrl, False)
                                                    Return True
                                            End Select
                                        End If
                                    End If
                                Next
                            End If
                        Next
                End Select
            ElseIf (tabName = Libreria_Impostazioni.TAB_NAME_RICEZIONE) Then
                ' The receiving screen applies the same two numeric checks, with its own message
                ' keys and OrdiniRicezione.
                Select Case tabControl.SelectedIndex
                    Case 0
                        For Each ctrlGroup As Control In tabControl.SelectedTab.Controls
                            If (ctrlGroup.GetType().ToString().Equals("System.Windows.Forms.GroupBox")) Then
                                For Each ctrl As Control In ctrlGroup.Controls
                                    If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) Then
                                        If (Not IsNumeric(ctrl.Text)) Then
                                            Select Case ctrl.Name
                                                Case "_txtNOrd"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010571"), True)
                                                    CType(controlloUtente, OrdiniRicezione).Clear(ctrl, False)
                                                    Return True

                                            End Select
                                        End If
                                    End If
                                Next
                            End If
                        Next
                    Case 1
                        For Each ctrlGroup As Control In tabControl.SelectedTab.Controls
                            If (ctrlGroup.GetType().ToString().Equals("System.Windows.Forms.GroupBox")) Then
                                For Each ctrl As Control In ctrlGroup.Controls
                                    If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) Then
                                        If (Not IsNumeric(ctrl.Text)) Then
                                            Select Case ctrl.Name
                                                Case "_txtQta"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010573"), True)
                                                    CType(controlloUtente, OrdiniRicezione).Clear(ctrl, False)
                                                    Return True
                                            End Select
                                        End If
                                    End If
                                Next
                            End If
                        Next
                End Select
            ElseIf (tabName = Libreria_Impostazioni.TAB_NAME_DASALDARE) Then
                ' The settlement screen applies the same two numeric checks, with OrdiniDaSaldare.
                Select Case tabControl.SelectedIndex
                    Case 0
                        For Each ctrlGroup As Control In tabControl.SelectedTab.Controls
                            If (ctrlGroup.GetType().ToString().Equals("System.Windows.Forms.GroupBox")) Then
                                For Each ctrl As Control In ctrlGroup.Controls
                                    If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) Then
                                        If (Not IsNumeric(ctrl.Text)) Then
                                            Select Case ctrl.Name
                                                Case "_txtNOrd"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010575"), True)
                                                    CType(controlloUtente, OrdiniDaSaldare).Clear(ctrl, False)
                                                    Return True
                                            End Select
                                        End If
                                    End If
                                Next
                            End If
                        Next
                    Case 1
                        For Each ctrlGroup As Control In tabControl.SelectedTab.Controls
                            If (ctrlGroup.GetType().ToString().Equals("System.Windows.Forms.GroupBox")) Then
                                For Each ctrl As Control In ctrlGroup.Controls
                                    If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) Then
                                        If (Not IsNumeric(ctrl.Text)) Then
                                            Select Case ctrl.Name
                                                Case "_txtQta"
                                                    VisualizzazioneMessaggi.MSG_INFO(_DG("08010577"), True)
                                                    CType(controlloUtente, OrdiniDaSaldare).Clear(ctrl, False)
                                                    Return True
                                            End Select
                                        End If
                                    End If
                                Next
                            End If
                        Next
                End Select
            End If
        Catch ex As Exception
            ' An error is shown and reported as False, indistinguishable from "all numeric".
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Metodo che controlla che nelle text box che abbiamo in parametro quelle allowedTextBoxs vi sia almeno un valore valorizzato
    ''' </summary>
    ''' <param name="tabControl"></param>
    Public Shared Function CheckSomeTextIsNotEmpty(ByVal tabName As String, ByVal tabControl As System.Windows.Forms.TabControl) As Boolean
        ' Returns True as soon as any TextBox or ComboBox inside a GroupBox of the selected page
        ' has text, ignoring a fixed set of names. False means the page is blank apart from those
        ' names. The excluded names are hard-coded per page and are the same on all three screens,
        ' so controlloUtente is not needed here.
        Try
            If (tabName = Libreria_Impostazioni.TAB_NAME_COMPILAZIONE) Then
                Select Case tabControl.SelectedIndex
                    Case 0
                        For Each ctrlGroup As Control In tabControl.SelectedTab.Controls
                            If (ctrlGroup.GetType().ToString().Equals("System.Windows.Forms.GroupBox")) Then
                                For Each ctrl As Control In ctrlGroup.Controls
                                    If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) Then
                                        ' On page 0, _txtNOrdPrec and _txtNOrd never count, so a
                                        ' page holding only an order number is still reported as
                                        ' blank.
                                        If (Not ctrl.Text.Equals("") And Not ctrl.Name.Equals("_txtNOrdPrec") And Not ctrl.Name.Equals("_txtNOrd")) Then
                                            Return True
                                        End If
                                    End If
                                Next
                            End If
                        Next
                    Case 1
                        For Each ctrlGroup As Control In tabControl.SelectedTab.Controls
                            If (ctrlGroup.GetType().ToString().Equals("System.Windows.Forms.GroupBox")) Then
                                For Each ctrl As Control In ctrlGroup.Controls
                                    If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) Then
                                        ' On page 1, _txtTotArticolo and _cmbClienti never count.
                                        ' AndAlso here skips the name tests for empty text, while
                                        ' page 0 uses And; the result is the same.
                                        If (Not ctrl.Text.Equals("") AndAlso (Not ctrl.Name.Equals("_txtTotArticolo") And Not ctrl.Name.Equals("_cmbClienti"))) Then
                                            Return True
                                        End If
                                    End If
                                Next
                            End If
                        Next
                End Select
            ElseIf (tabName = Libreria_Impostazioni.TAB_NAME_RICEZIONE) Then
                Select Case tabControl.SelectedIndex
                    Case 0
                        For Each ctrlGroup As Control In tabControl.SelectedTab.Controls
                            If (ctrlGroup.GetType().ToString().Equals("System.Windows.Forms.GroupBox")) Then
                                For Each ctrl As Control In ctrlGroup.Controls
                                    If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) Then
                                        ' Same exclusions as the compilation screen's page 0.
                                        If (Not ctrl.Text.Equals("") And Not ctrl.Name.Equals("_txtNOrdPrec") And Not ctrl.Name.Equals("_txtNOrd")) Then
                                            Return True
                                        End If
                                    End If
                                Next
                            End If
                        Next
                    Case 1
                        For Each ctrlGroup As Control In tabControl.SelectedTab.Controls
                            If (ctrlGroup.GetType().ToString().Equals("System.Windows.Forms.GroupBox")) Then
                                For Each ctrl As Control In ctrlGroup.Controls
                                    If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) Then
                                        ' Same exclusions as the compilation screen's page 1.
                                        If (Not ctrl.Text.Equals("") AndAlso (Not ctrl.Name.Equals("_txtTotArticolo") And Not ctrl.Name.Equals("_cmbClienti"))) Then
                                            Return True
                                        End If
                                    End If
                                Next
                            End If
                        Next
                End Select
            ElseIf (tabName = Libreria_Impostazioni.TAB_NAME_DASALDARE) Then
                Select Case tabControl.SelectedIndex
                    Case 0
                        For Each ctrlGroup As Control In tabControl.SelectedTab.Controls
                            If (ctrlGroup.GetType().ToString().Equals("System.Windows.Forms.GroupBox")) Then
                                For Each ctrl As Control In ctrlGroup.Controls
                                    If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) Then
                                        If (Not ctrl.Text.Equals("") And Not ctrl.Name.Equals("_txtNOrdPrec") And Not ctrl.Name.Equals("_txtNOrd")) Then
                                            Return True
                                        End If
                                    End If
                                Next
                            End If
                        Next
                    Case 1
                        For Each ctrlGroup As Control In tabControl.SelectedTab.Controls
                            If (ctrlGroup.GetType().ToString().Equals("System.Windows.Forms.GroupBox")) Then
                                For Each ctrl As Control In ctrlGroup.Controls
                                    If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) Then
                                        If (Not ctrl.Text.Equals("") AndAlso (Not ctrl.Name.Equals("_txtTotArticolo") And Not ctrl.Name.Equals("_cmbClienti"))) Then
                                            Return True
                                        End If
                                    End If
                                Next
                            End If
                        Next
                End Select
            End If
        Catch ex As Exception
            ' An error is shown and reported as False, the same answer as a blank page.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Metodo che verifica che la quantità arrivata e il campo a è saldare dopo correzione quantità siano uguali
    ''' e quindi verifica se un ordine è completamento saldato
    ''' </summary>
    ''' <param name="codeVoceRicevuta"></param>
    ''' <param name="qtaArrivata"></param>
    Public Shared Function FindQuantitaDaSaldare(ByVal codeVoceRicevuta As String, ByVal qtaArrivata As Double, ByVal tableNameOrdini As String) As Double
        ' Sends a received line code and the arrived quantity to one of two procedures and returns
        ' the quantity to settle that the procedure reports. The result is a Double despite the
        ' local name isComplete. It returns 0 on failure.
        Dim command As SqlCommand
        Dim p As SqlParameter
        Dim pConn As SqlConnection
        Dim isComplete As Double = 0
        pConn = Nothing
        Try
            'connessione al database
            If (IsNothing(pConn)) Then
                pConn = New SqlConnection
            End If
            pConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SHARED_RETAIL)
            pConn.Open()
            'creazione del command
            command = pConn.CreateCommand()
            ' Exact, case-sensitive match, so only "ORDINI_SPEDITI" selects the first procedure
            ' and every other name selects the INDASALDARE variant. A Nothing table name throws
            ' here and ends in 0.
            If (tableNameOrdini.Equals("ORDINI_SPEDITI")) Then
                command.CommandText = "SP_FIND_QUANTITA_DA_SALDARE"
            Else
                command.CommandText = "SP_FIND_QUANTITA_DA_SALDARE_INDASALDARE"
            End If
            command.CommandType = CommandType.StoredProcedure
            'aggiunta parametri
            Call OLD_FUNCTION.AddParameter(command, "@codeVoceRicevuta", ParameterDirection.Input, codeVoceRicevuta, SqlDbType.NChar, 16)
            ' The arrived quantity goes in as Float, so fractional quantities such as 2.5 are sent
            ' as they are.
            Call OLD_FUNCTION.AddParameter(command, "@qtaArrivata", ParameterDirection.Input, qtaArrivata, SqlDbType.Float, 0)
            p = OLD_FUNCTION.AddParameter(command, "@qtaDaSaldare", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
            ' The company key limits the lookup, as in FindNumeroOrdinePrecedente.
            Call OLD_FUNCTION.AddParameter(command, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

            'esecuzione comando 
            command.ExecuteNonQuery()
            ' Late-bound conversion from Object to Double. A DBNull output throws
            ' InvalidCastException, which is caught and turned into 0.
            isComplete = p.Value
            Return isComplete
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Return 0
        Finally
            Call OLD_FUNCTION.CheckConnection(pConn)
        End Try
    End Function

    ''' <summary>
    ''' metodo che permette di ottenere un oggetto confezione completo di dati
    ''' </summary>
    ''' <param name="code"></param>
    Public Shared Function GetFullConfezioneByCode(ByVal code As String) As Values.Confezione
        ' Reads a package record by code into a new Values.Confezione. The object is created
        ' before the Try, so one is always returned. With no rows it keeps its defaults; with
        ' several rows the last row read overwrites the earlier ones; after an error it holds
        ' whatever fields were set before the failure.
        Dim command As SqlCommand
        Dim pConn As SqlConnection
        Dim reader As SqlDataReader
        Dim confEsistente As New Values.Confezione

        pConn = Nothing
        Try
            'verifichiamo se la connessione è già stata creata
            If (IsNothing(pConn)) Then
                pConn = New SqlConnection
            End If
            pConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SHARED_RETAIL)

            'apertura connessione
            pConn.Open()
            'dichiarazione del command
            command = pConn.CreateCommand()

            'creazione sp        
            With command
                .CommandText = "SP_SELECT_CONFEZIONE_BYCODE"
                .CommandType = CommandType.StoredProcedure
                'aggiungo i parametri della sp
                Call OLD_FUNCTION.AddParameter(command, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                'eseguiamo la sp
                reader = command.ExecuteReader
                While reader.Read

                    'popolo la struttura 
                    confEsistente.Codice = code
                    confEsistente.Denominazione = reader.Item("DENOMINAZIONE")
                    ' The purchase and sale discount fields are filled from the same SCONTO,
                    ' MAGGIORAZIONE, ALIQSCONTO and ALIQMAGGIORAZIONE columns, so they start
                    ' equal. Only the discount/markup value has separate columns for purchase and
                    ' sale, VALORESCMAGG and VALORESCMAGGVEN.
                    confEsistente.Scontoacq = reader.Item("SCONTO")
                    confEsistente.Maggiorazioneacq = reader.Item("MAGGIORAZIONE")
                    confEsistente.AliqScontoacq = reader.Item("ALIQSCONTO")
                    confEsistente.AliqMaggiorazioneacq = reader.Item("ALIQMAGGIORAZIONE")
                    confEsistente.PrezzoVen = reader.Item("PREZZOVENDITA")
                    confEsistente.Prezzoacq = reader.Item("PREZZO")
                    confEsistente.Scontoven = reader.Item("SCONTO")
                    confEsistente.Maggiorazioneven = reader.Item("MAGGIORAZIONE")
                    confEsistente.AliqScontoven = reader.Item("ALIQSCONTO")
                    confEsistente.AliqMaggiorazioneven = reader.Item("ALIQMAGGIORAZIONE")
                    ' QUANTITA and CONFEZIONI are separate columns feeding Quantita and
                    ' QuantitaConfezioni respectively.
                    confEsistente.Quantita = reader.Item("QUANTITA")
                    confEsistente.CodiceBarre = reader.Item("CODICEABARRE")
                    confEsistente.QuantitaConfezioni = reader.Item("CONFEZIONI")
                    confEsistente.Valorescmagacq = reader.Item("VALORESCMAGG")
                    confEsistente.Valorescmagven = reader.Item("VALORESCMAGGVEN")
                    confEsistente.CodiceArtFornitore = reader.Item("CODARTFORNITORE")
                    confEsistente.InPromozione = reader.Item("INPROMOZIONE")
                    confEsistente.Agio = reader.Item("AGIO")
                    ' MODEACQUISTO, MODEVENDITA and UDMRIORDINO supply the purchase, sale and
                    ' reorder units used by the price and stock procedures elsewhere in this
                    ' class.
                    confEsistente.ModeAcquisto = reader.Item("MODEACQUISTO")
                    confEsistente.ModeVendita = reader.Item("MODEVENDITA")
                    confEsistente.Peso = reader.Item("PESO")
                    confEsistente.UdmRiordino = reader.Item("UDMRIORDINO")

                End While
                'chiudiamo il reader
                reader.Close()
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Call OLD_FUNCTION.CheckConnection(pConn)
        End Try
        ' Returned whether a row was found, not found, or an error occurred.
        Return confEsistente
    End Function

    ''' <summary>
    ''' metodo che permette di ottenere un articolo completo di dati
    ''' </summary>
    ''' <param name="code"></param>
    Public Overloads Shared Function GetArticoloFromCode(ByVal code As String) As Values.Article
        ' Fills a new Values.Article using the same pattern as GetFullConfezioneByCode. Codice
        ' comes from the argument and is set only if a row is read, the last row wins, and a
        ' partly filled object comes back after an error.
        Dim command As SqlCommand
        Dim pConn As SqlConnection
        Dim reader As SqlDataReader
        Dim articolo As New Values.Article

        pConn = Nothing
        Try
            'verifichiamo se la connessione è già stata creata
            If (IsNothing(pConn)) Then
                pConn = New SqlConnection
            End If
            pConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SHARED_RETAIL)

            'apertura connessione
            pConn.Open()
            'dichiarazione del command
            command = pConn.CreateCommand()
            'creazione sp        
            With command
                ' Unlike the package lookup, this one uses the article table and reads the
                ' CODEBARCODE column rather than CODICEABARRE.
                .CommandText = "SP_SELECT_ARTICOLI_BYCODE"
                .CommandType = CommandType.StoredProcedure
                'aggiungo i parametri della sp
                Call OLD_FUNCTION.AddParameter(command, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                'eseguiamo la sp
                reader = command.ExecuteReader
                While reader.Read

                    'popolo la struttura 
                    articolo.Codice = code
                    articolo.Denominazione = reader.Item("DENOMINAZIONE")
                    articolo.InPromozione = reader.Item("INPROMOZIONE")
                    articolo.Barcode = reader.Item("CODEBARCODE")
                    articolo.InConfezione = reader.Item("INCONFEZIONE")
                    articolo.DescrizioneTouchScreen = reader.Item("DESCRIZIONETUCH")
                    articolo.Image = reader.Item("IMAGE")
                    articolo.Notes = reader.Item("ANNOTAZIONI")
                    articolo.CodeArtFornitore = reader.Item("CODARTFORNITORE")
                    articolo.PrezzoVendita = reader.Item("PREZZOVENDITA")
                    articolo.PrezzoAcquisto = reader.Item("PREZZO")
                    articolo.Agio = reader.Item("AGIO")
                    ' The three unit columns map to the UnitiesIn properties: MODEVENDITA for
                    ' sale, MODEACQUISTO for purchase and UDMRIORDINO for reorder.
                    articolo.UnitiesInVendita = reader.Item("MODEVENDITA")
                    articolo.UnitiesInAcquisto = reader.Item("MODEACQUISTO")
                    articolo.UnitiesInRiordino = reader.Item("UDMRIORDINO")
                    articolo.Peso = reader.Item("PESO")
                End While
                'chiudiamo il reader
                reader.Close()
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Call OLD_FUNCTION.CheckConnection(pConn)
        End Try
        ' Returned even after an error; the caller cannot tell a blank article from a failed read.
        Return articolo
    End Function

    ''' <summary>
    ''' metodo che permette di calcolare il prezzo in udm riordino
    ''' parametri :
    '''            - codice articolo
    '''            - datatable dataTableOrdini
    '''            - integer che indica la riga selezionata
    '''            - combobox che contiene le udm di riordino per il determinato articolo
    ''' </summary>
    ''' <param name="codiceArticolo"></param>
    Public Shared Function CalcolaPrezzoUnitarioInUdmRiordino(ByVal codiceArticolo As String, ByVal dataTableOrdini As DataTable, ByVal rowOrdini As Integer, ByVal cmbUdm As System.Windows.Forms.ComboBox) As Double
        ' Asks the database for the unit price of an article in the reorder unit shown in cmbUdm,
        ' for the supplier of row rowOrdini of dataTableOrdini. It returns 0 when anything fails,
        ' including a rowOrdini outside the table or a missing DENOMINAZIONEFORNITORE column.
        Dim command As SqlCommand
        Dim p As SqlParameter
        Dim pConn As SqlConnection
        Dim prezzoInUdmRio As Double = 0

        pConn = Nothing
        Try
            'connessione al database
            If (IsNothing(pConn)) Then
                pConn = New SqlConnection
            End If
            pConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SHARED_RETAIL)
            pConn.Open()
            'creazione del command
            command = pConn.CreateCommand()
            ' Here CommandType is set before CommandText; the order makes no difference because
            ' nothing runs until ExecuteNonQuery.
            command.CommandType = CommandType.StoredProcedure
            command.CommandText = "SP_FIND_PREZZOUNITARIO_IN_UDMRIORDINO_BYCODARTICOLO"
            'aggiunta parametri
            Call OLD_FUNCTION.AddParameter(command, "@codeArticolo", ParameterDirection.Input, codiceArticolo, SqlDbType.NChar, 16)
            ' The supplier is taken from the grid row as an Object, and its size is given as 0
            ' rather than the 100 used for the same value elsewhere.
            Call OLD_FUNCTION.AddParameter(command, "@denominazioneFornitore", ParameterDirection.Input, dataTableOrdini.Rows(rowOrdini).Item("DENOMINAZIONEFORNITORE"), SqlDbType.NVarChar, 0)
            ' Uses the ComboBox's visible Text, not SelectedItem, so the unit sent is whatever the
            ' box currently displays.
            Call OLD_FUNCTION.AddParameter(command, "@udmRiordino", ParameterDirection.Input, cmbUdm.Text, SqlDbType.NVarChar, 5)
            p = OLD_FUNCTION.AddParameter(command, "@prezzoDiRiordino", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
            'esecuzione comando select
            command.ExecuteNonQuery()
            ' Late-bound conversion to Double. A DBNull output throws, and the result stays at its
            ' initial 0.
            prezzoInUdmRio = p.Value
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Call OLD_FUNCTION.CheckConnection(pConn)
        End Try

        Return prezzoInUdmRio
    End Function

    ''' <summary>
    ''' metodo che effettua il calcolo del numero di articoli in una confezione, dato il codice della confezione
    ''' parametri :
    '''         - codice confezione
    ''' </summary>
    ''' <param name="code">codice confezione</param>
    ''' <returns>numero articoli in confezione</returns>
    Public Overloads Shared Function GetTotaleArticoliInConfezioni(ByVal code As String) As Double
        ' Returns the @qta output for a code as a Double. The Catch has no Return, so after an
        ' error the function runs on to End Function, and VB then returns the Double default, 0.
        Dim command As SqlCommand
        Dim pConn As SqlConnection
        Dim p As SqlParameter
        Dim qta As Double

        pConn = Nothing
        Try
            'creazione connessione
            If (IsNothing(pConn)) Then
                pConn = New SqlConnection
            End If
            pConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SHARED_RETAIL)
            pConn.Open()

            'creazione del command
            command = pConn.CreateCommand()

            ' With...End With only shortens the property settings. AddParameter still receives the
            ' command explicitly.
            With command
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_GET_TOTARTICOLI_INCONFEZIONI_BYCODEARTICOLO"
                'aggiungo i parametri della sp
                Call OLD_FUNCTION.AddParameter(command, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                ' Float output parameter with an initial value of 0.0. A DBNull result makes the
                ' later late-bound assignment to qta throw, which ends in 0.
                p = OLD_FUNCTION.AddParameter(command, "@qta", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
                'eseguiamo la sp
                .ExecuteNonQuery()
            End With

            'prendiamo l'output
            qta = p.Value

            'ritorniamo la qta
            Return qta

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Call OLD_FUNCTION.CheckConnection(pConn)
        End Try
    End Function

    ''' <summary>
    ''' Metodo che recupera la giacenza dell'articolo dato il codice articolo in input
    ''' </summary>
    ''' <param name="code"></param>
    Public Shared Function GetGiacenzaArticolo(ByVal code As String) As Double
        ' Reads the stock quantity of an article. It has the same structure and the same implicit
        ' 0 after an error as GetTotaleArticoliInConfezioni; only the procedure differs.
        Dim command As SqlCommand
        Dim pConn As SqlConnection
        Dim p As SqlParameter
        Dim qta As Double

        pConn = Nothing
        Try
            'creazione connessione
            If (IsNothing(pConn)) Then
                pConn = New SqlConnection
            End If
            pConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SHARED_RETAIL)
            pConn.Open()

            'creazione del command
            command = pConn.CreateCommand()

            With command
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_GETQUANTITAINGIACENZA_BYCODEARTICOLO"
                'aggiungo i parametri della sp
                Call OLD_FUNCTION.AddParameter(command, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                ' Output parameter read after execution. DBNull is not checked here, so an article
                ' with no stock record goes through the Catch.
                p = OLD_FUNCTION.AddParameter(command, "@qta", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
                'eseguiamo la sp
                .ExecuteNonQuery()
            End With

            'prendiamo l'output
            qta = p.Value

            'ritorniamo la qta
            Return qta

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Call OLD_FUNCTION.CheckConnection(pConn)
        End Try
    End Function

    ''' <summary>
    ''' Calcolo della giacenza in udm di riordino
    ''' </summary>
    ''' <param name="code"></param>
    Shared Function CalculateGiagenzaInUdmRiordino(ByVal code As String) As Double

        ' Returns an article's stock converted to its reorder unit by the database. giacenza
        ' starts at 0 and keeps that value when the output is DBNull or any step fails, so both
        ' cases return 0.
        Dim giacenza As Double
        Dim command As SqlCommand
        Dim p As SqlParameter
        Dim pConn As SqlConnection

        pConn = Nothing
        Try
            'connessione al database
            If (IsNothing(pConn)) Then
                pConn = New SqlConnection
            End If
            pConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SHARED_RETAIL)
            pConn.Open()

            'creazione del command
            command = pConn.CreateCommand()
            command.CommandText = "SP_FINDGIACENZA_IN_UDMRIORDINO_BYCODARTICOLO"
            command.CommandType = CommandType.StoredProcedure

            'aggiunta parametri
            Call OLD_FUNCTION.AddParameter(command, "@codeArticolo", ParameterDirection.Input, code, SqlDbType.NChar, 16)
            p = OLD_FUNCTION.AddParameter(command, "@giacenzaInUdmRiordino", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)

            'esecuzione comando select
            command.ExecuteNonQuery()
            ' Compares the runtime type name instead of converting directly, so a DBNull stock
            ' quietly gives 0 with no error message. The other output readers in this class make
            ' no such check.
            If (Not p.Value.GetType().ToString().Equals("System.DBNull")) Then
                ' A non-null output is converted with CType from Object to Double.
                giacenza = CType(p.Value, Double)
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Call OLD_FUNCTION.CheckConnection(pConn)
        End Try

        Return giacenza
    End Function

    ''' <summary>
    ''' Metodo che permette di calcolare la quantità di un articolo di un ordine
    ''' </summary>
    ''' <param name="codeOrdine"></param>
    ''' <param name="codeArtFornitore"></param>
    ''' <param name="denominazione"></param>
    ''' <param name="ds"></param>
    Shared Function CalculateTotArticolo(ByVal codeOrdine As String, ByVal codeArtFornitore As String, ByVal denominazione As String, ByVal ds As DataSet) As Double
        ' Finds, in the in-memory ULTIMI_ARTICOLI table, the row matching the order code, the
        ' supplier article code and the article-or-customer name, and returns its quantity. It
        ' returns 0 when the table is missing, nothing matches or parsing fails; no database call
        ' is made.
        Dim result As Double = 0

        Try
            ' Checking Contains first means a DataSet without the grid table gives 0 instead of an
            ' exception.
            If (ds.Tables.Contains(GRIGLIAULTIMIARTICOLI)) Then
                Dim dr As DataRow()
                ' Single quotes are doubled for the DataTable.Select filter, so an order code O'12
                ' becomes 'O''12' and stays one literal instead of ending the string early.
                dr = ds.Tables(GRIGLIAULTIMIARTICOLI).Select("CODICEORDINE = '" + Replace(codeOrdine, "'", "''") + "' AND  CODICEARTFORNITORE = '" + Replace(codeArtFornitore, "'", "''") + "' AND DENOMINAZIONEARTICOLO_OR_CLIENTE='" + Replace(denominazione, "'", "''") + "'")
                If (dr.Length > 0) Then
                    ' Only the first matching row is used, even when several match. The value goes
                    ' through text and is parsed with the current culture.
                    result = Double.Parse(dr(0).Item("QUANTITAARTICOLO_OR_CLIENTE").ToString())
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Metodo che calcola il totale di un ordine
    ''' </summary>
    ''' <param name="codOrdine"></param>
    ''' <param name="ds"></param>
    Shared Function CalculateTotOrdine(ByVal codOrdine As String, ByVal ds As DataSet) As Double
        ' Adds up PREZZOTOTALE over one order's ULTIMI_ARTICOLI rows whose BTNVEDI is '+' or '-'.
        ' Rows with any other marker, including an empty one, are left out. Example: rows priced
        ' 10.5 ('+') and 4 ('-') plus a row priced 7 with an empty marker give 14.5.
        Dim result As Double = 0

        Try
            If (ds.Tables.Contains(GRIGLIAULTIMIARTICOLI)) Then
                ' The order code is escaped the same way as in CalculateTotArticolo before it goes
                ' into the filter.
                Dim dr As DataRow() = ds.Tables(GRIGLIAULTIMIARTICOLI).Select("CODICEORDINE = '" + Replace(codOrdine, "'", "''") + "' AND (BTNVEDI = '+' OR BTNVEDI = '-')")
                If (dr.Length > 0) Then
                    Dim i As Integer = 0
                    For i = 0 To dr.Length - 1
                        ' Each value is parsed before it is added. If the third row fails, the
                        ' error is shown and the sum of the first two rows is returned.
                        result += Double.Parse(dr(i).Item("PREZZOTOTALE").ToString())
                    Next
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' metodo che mi permette di ritornare il nome del cliente fittizio a partire dal file di impostazioni
    ''' </summary>
    Public Shared Function FindClienteFittizio() As String
        ' This method has no Try, so a failure building the handler or reading the value reaches
        ' the caller, unlike the database methods.
        Dim sosXmlImp As New SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")
        ' The XPath //flags/@clientefittizio selects the clientefittizio attribute of a flags
        ' element anywhere in the document.
        Return sosXmlImp.GetValue("//flags/@clientefittizio")
    End Function

    ''' <summary>
    ''' Asks the database whether the supplier of an order is internal. With no As clause the
    ''' function returns an Object holding a Boolean. On failure it sets errCode to -1 and returns
    ''' False. On success errCode is left as the caller passed it, so the caller should set it to 0
    ''' beforehand and test it afterwards.
    ''' </summary>
    Public Shared Function CheckIsFornitoreInternoByCodOrdine(ByVal codOrdine As String, ByRef errCode As Short)
        Dim pConn As SqlConnection = Nothing
        Dim pComm As SqlCommand = Nothing
        Dim isFornitoreInterno As Boolean = False
        Dim p As SqlParameter
        Try

            If (IsNothing(pConn)) Then
                pConn = New SqlConnection()
            End If
            pConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SHARED_RETAIL)
            pConn.Open()

            pComm = pConn.CreateCommand()
            p = Nothing

            With pComm
                .CommandText = "SP_SELECT_ISFORNITOREINTERNO_BY_CODORDINE"
                .CommandType = CommandType.StoredProcedure

                Call OLD_FUNCTION.AddParameter(pComm, "@codiceOrdine", ParameterDirection.Input, codOrdine, SqlDbType.NChar, 16)
                ' Bit output parameter of size 1 with an initial value of False.
                p = OLD_FUNCTION.AddParameter(pComm, "@isFornitoreInterno", ParameterDirection.Output, False, SqlDbType.Bit, 1)
            End With
            pComm.ExecuteNonQuery()
            ' Late-bound conversion to Boolean. A DBNull result throws and reaches the Catch,
            ' giving False with errCode -1.
            isFornitoreInterno = p.Value

        Catch ex As Exception
            ' Only the trace is made, with its result discarded, so the user sees nothing and
            ' errCode is the caller's only failure signal.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            Call OLD_FUNCTION.CheckConnection(pConn)
        End Try

        Return isFornitoreInterno
    End Function


End Class
