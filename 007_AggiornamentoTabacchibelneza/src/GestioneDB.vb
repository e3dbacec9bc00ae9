Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
''' <summary>
''' Helpers that run text scripts and stored procedures on a connection the caller opens and
''' owns. They return 0 on success. Any failure is rethrown, so callers receive an exception
''' rather than the -2 code.
''' </summary>
Public Module GestioneDB

    ' /********************************************************************************/
    ' /* Nome:		EseguiScriptInTransazione										*/
    ' /*																				*/
    ' /* Descrizione: Esegue materialmente una riga di comando testuale (Select o 	*/
    ' /*              execute o insert o quel che sia)								*/
    ' /* Parametri:	 connessione: connessione con il database						*/
    ' /*				 transazione: è la transazione utilizzata per eseguire il 		*/
    ' /*                            comando											*/
    ' /*				 stringaComando: riga da eseguire								*/
    ' /*              righeInteressate: n. di righe su cui va ad operare					*/
    ' /* Versione:	 1.0  															*/
    ' /********************************************************************************/
    Public Function EseguiScriptInTransazione(ByRef connessione As SqlConnection, ByRef transazione As SqlTransaction, ByVal stringaComando As String, Optional ByRef righeInteressate As Integer = 0) As Integer
        ' -1 marks that nothing has run yet. It is replaced by 0 only after every batch has
        ' executed.
        EseguiScriptInTransazione = -1
        Dim command As SqlCommand = Nothing
        Try
            Dim vettorePerSplit As String()
            Dim i As Integer

            'creo il command per la connessione
            command = connessione.CreateCommand
            With command
                ' A timeout of 0 means no limit, so a long script waits as long as the server
                ' needs.
                .CommandTimeout = 0
                ' When the connection has a pending local transaction, SqlClient refuses
                ' commands that do not carry it. The transaction passed in must belong to this
                ' same connection.
                If Not IsNothing(transazione) Then .Transaction = transazione
                .CommandType = CommandType.Text
            End With
            ' GO is not T-SQL, so batches are separated here on a line feed followed by "GO"
            ' and then whitespace or the end of the script.
            ' The match is case-sensitive. For example, "A" & vbLf & "GO" & vbLf & "B" becomes
            ' two batches: "A" and vbLf & "B".
            vettorePerSplit = Regex.Split(stringaComando, "\nGO(?=\s|$)")
            ' Batches run in order on one command, so they all share the transaction. The
            ' first failing batch stops the loop, and rolling back the earlier ones is left to
            ' the caller.
            For i = 0 To vettorePerSplit.Length - 1
                If vettorePerSplit(i) <> "" Then
                With command
                    .CommandText = vettorePerSplit(i)
                    ' The count is added to the caller's variable rather than assigned, so the
                    ' caller must pass it in at 0. ExecuteNonQuery gives -1 for batches that
                    ' report no rows, so batches returning 3, -1 and 2 sum to 4.
                    righeInteressate += .ExecuteNonQuery
                End With
                End If
            Next
            EseguiScriptInTransazione = 0
        Catch ex As Exception
            EseguiScriptInTransazione = -2
            Throw ex
        Finally
            If Not IsNothing(command) Then command.Dispose()
        End Try
    End Function


    ' /********************************************************************************/
    ' /* Nome:		EseguiSPInTransazione											*/
    ' /*																				*/
    ' /* Descrizione: Esegue una Stored Procedure (update, insert, delete...)	    	*/
    ' /* Parametri:	 connessione: la connessione col database						*/
    ' /*				 transazione : la transazione utilizzata per eseguire il comando*/
    ' /*				 stringaProcedura : il nome della procedura da eseguire			*/
    ' /*				 matriceParametri : l'array contenente l'insieme dei parametri	*/
    ' /*                                  della procedura								*/
    ' /*              righeInteressate:  numero di righe interessate					*/
    ' /*																				*/
    ' /* Versione	: 1.0 																*/
    ' /********************************************************************************/
    Public Function EseguiSPInTransazione(ByRef connessione As SqlConnection, ByRef transazione As SqlTransaction, ByVal stringaProcedura As String, ByRef matriceParametri() As SqlParameter, Optional ByRef righeInteressate As Integer = 0) As Integer
        EseguiSPInTransazione = -1
        Try
            Dim command As SqlCommand
            Dim i As Integer

            'creo il command per la connessione
            command = connessione.CreateCommand
            With command
                .CommandTimeout = 0
                If Not IsNothing(transazione) Then .Transaction = transazione
                .CommandType = CommandType.StoredProcedure
                .CommandText = stringaProcedura
                If Not IsNothing(matriceParametri) Then
                    ' An array of length 0 has UBound -1, so no parameters are added. Each
                    ' SqlParameter can sit in only one command's collection, so the caller
                    ' must build fresh parameters for every call.
                    For i = 0 To UBound(matriceParametri)
                        .Parameters.Add(matriceParametri(i))
                    Next
                End If
                ' Here the count is overwritten, unlike the script helper, which adds to it.
                ' Output parameter values can be read from matriceParametri once this returns.
                righeInteressate = .ExecuteNonQuery()
                .Dispose()
            End With
            EseguiSPInTransazione = 0
        Catch ex As Exception
            EseguiSPInTransazione = -2
            Throw ex
        End Try
    End Function


    ' /********************************************************************************/
    ' /* Nome:		FillDataTableBySPInTransazione									*/
    ' /*																				*/
    ' /* Descrizione: Esegue una query come Stored Procedure e ne riempe una tabella	*/
    ' /* Parametri:	 connessione: la connessione col database						*/
    ' /*				 transazione : la transazione utilizzata per eseguire il comando*/
    ' /*				 stringaProcedura : il nome della procedura da eseguire			*/
    ' /*				 matriceParametri : l'array contenente l'insieme dei parametri	*/
    ' /*                                  della procedura								*/
    ' /*              tabellaToFill : la tabella da riempire							*/
    ' /*																				*/
    ' /* Versione: 1.0 																*/
    ' /********************************************************************************/
    Public Function FillDataTableBySPInTransazione(ByRef connessione As SqlConnection, ByRef transazione As SqlTransaction, ByVal stringaProcedura As String, ByRef matriceParametri() As SqlParameter, ByRef tabellaToFill As DataTable) As Integer
        FillDataTableBySPInTransazione = -1
        Try
            Dim command As SqlCommand
            Dim da As SqlDataAdapter
            Dim i As Integer

            'creo il command per la connessione
            command = connessione.CreateCommand
            ' The adapter holds this same command object, so the settings made below still
            ' apply to its Fill.
            da = New SqlDataAdapter(command)
            With command
                .CommandTimeout = 0
                If Not IsNothing(transazione) Then .Transaction = transazione
                .CommandType = CommandType.StoredProcedure
                .CommandText = stringaProcedura
                If Not IsNothing(matriceParametri) Then
                    For i = 0 To UBound(matriceParametri)
                        .Parameters.Add(matriceParametri(i))
                    Next
                End If
                ' Fill opens a closed connection and closes it again, and leaves an open one
                ' open. Rows are appended to tabellaToFill, or merged by primary key if the
                ' table has one, so it must not be Nothing.
                da.Fill(tabellaToFill)
                .Dispose()
                da.Dispose()
            End With
            FillDataTableBySPInTransazione = 0
        Catch ex As Exception
            FillDataTableBySPInTransazione = -2
            Throw ex
        End Try
    End Function


    ' /********************************************************************************/
    ' /* Nome:		FillReaderBySPInTransazione										*/
    ' /*																				*/
    ' /* Descrizione: Esegue una query come Stored Procedure e ne restituisce il reader*/
    ' /* Parametri:	 connessione: la connessione col database						*/
    ' /*				 transazione : la transazione utilizzata per eseguire il comando*/
    ' /*				 stringaProcedura : il nome della procedura da eseguire			*/
    ' /*				 matriceParametri : l'array contenente l'insieme dei parametri	*/
    ' /*                                  della procedura								*/
    ' /*              readerToFill : il reader da riempire							*/
    ' /*																				*/
    ' /* Versione: 1.0 																*/
    ' /********************************************************************************/
    Public Function FillReaderBySPInTransazione(ByRef connessione As SqlConnection, ByRef transazione As SqlTransaction, ByVal stringaProcedura As String, ByRef matriceParametri() As SqlParameter, ByRef readerToFill As SqlDataReader) As Integer
        FillReaderBySPInTransazione = -1
        Try
            Dim command As SqlCommand
            Dim i As Integer

            'creo il command per la connessione
            command = connessione.CreateCommand
            With command
                .CommandTimeout = 0
                If Not IsNothing(transazione) Then .Transaction = transazione
                .CommandType = CommandType.StoredProcedure
                .CommandText = stringaProcedura
                If Not IsNothing(matriceParametri) Then
                    For i = 0 To UBound(matriceParametri)
                        .Parameters.Add(matriceParametri(i))
                    Next
                End If
                ' The reader keeps the connection busy. Unless MARS is enabled, no other
                ' command can run on this connection until the caller closes the reader.
                readerToFill = .ExecuteReader()
                ' Disposing the command does not close the returned reader. Output parameters
                ' of the procedure are filled only after the caller closes the reader.
                .Dispose()
            End With
            FillReaderBySPInTransazione = 0
        Catch ex As Exception
            FillReaderBySPInTransazione = -2
            Throw ex
        End Try
    End Function


    ' /********************************************************************************/
    ' /* Nome:		GetPar__IN														*/
    ' /*																				*/
    ' /* Descrizione: Restituisce un parametro di una stored procedure				*/
    ' /* Parametri:	 in: nome del parametro											*/
    ' /*               in: valore del parametro										*/
    ' /*				 in: tipo del parametro											*/
    ' /*				 in: <opzionale default = 0> lunghezza del parametro			*/
    ' /*																				*/
    ' /* Versione: 1.0 																*/
    ' /********************************************************************************/
    Public Function GetPar__IN(ByVal nome As String, ByVal valore As Object, ByVal tipo As SqlDbType, Optional ByVal lunghezza As Integer = 0) As SqlParameter
        ' With Size 0, SqlClient infers the size of an input value from the value itself.
        Dim par As New SqlParameter
        With par
            .ParameterName = nome
            .Direction = ParameterDirection.Input
            .Value = valore
            ' SqlDbType is set after Value, so this explicit type replaces the one inferred
            ' from the value.
            .SqlDbType = tipo
            .Size = lunghezza
        End With
        GetPar__IN = par
    End Function


    ' /********************************************************************************/
    ' /* Nome:		GetPar_OUT								 						    */
    ' /*																				*/
    ' /* Descrizione: Restituisce un parametro di una stored procedure				*/
    ' /* Parametri:	 in: nome del parametro											*/
    ' /*               in: valore del parametro										*/
    ' /*				 in: tipo del parametro											*/
    ' /*				 in: <opzionale default = 0> lunghezza del parametro			*/
    ' /*																				*/
    ' /* Versione: 1.0 																*/
    ' /********************************************************************************/
    Public Function GetPar_OUT(ByVal nome As String, ByVal valore As Object, ByVal tipo As SqlDbType, Optional ByVal lunghezza As Integer = 0) As SqlParameter
        Dim par As New SqlParameter
        With par
            .ParameterName = nome
            ' For variable-length types such as NVarChar, an output parameter needs a nonzero
            ' lunghezza, or the command is rejected at execution.
            .Direction = ParameterDirection.Output
            .Value = valore
            .SqlDbType = tipo
            .Size = lunghezza
        End With
        GetPar_OUT = par
    End Function


    ' /********************************************************************************/
    ' /* Nome:		GetParDecimal__IN												*/
    ' /*																				*/
    ' /* Descrizione: Restituisce un parametro di una stored procedure				*/
    ' /* Parametri:	 in: nome del parametro											*/
    ' /*               in: valore del parametro										*/
    ' /*				 in: precisione del numero decimale								*/
    ' /*				 in: scala del numero decimale									*/
    ' /*				 in: <opzionale default = 0> lunghezza del parametro			*/
    ' /*																				*/
    ' /* Versione: 1.0 																*/
    ' /********************************************************************************/
    Public Function GetParDecimal__IN(ByVal nome As String, ByVal valore As Decimal, ByVal precisione As Integer, ByVal scala As Integer, Optional ByVal lunghezza As Integer = 0) As SqlParameter
        Dim par As New SqlParameter
        With par
            .ParameterName = nome
            .Direction = ParameterDirection.Input
            .Value = valore
            .SqlDbType = SqlDbType.Decimal
            ' CByte throws OverflowException outside 0 to 255. SQL Server accepts precision 1
            ' to 38, with scale no larger than precision. For example, precision 10 with scale
            ' 2 holds up to 99999999.99.
            .Precision = CByte(precisione)
            .Scale = CByte(scala)
            .Size = lunghezza
        End With
        GetParDecimal__IN = par
    End Function


    ' /********************************************************************************/
    ' /* Nome:		GetParDecimal_OUT												*/
    ' /*																				*/
    ' /* Descrizione: Restituisce un parametro di una stored procedure				*/
    ' /* Parametri:	 in: nome del parametro											*/
    ' /*               in: valore del parametro										*/
    ' /*				 in: precisione del numero decimale								*/
    ' /*				 in: scala del numero decimale									*/
    ' /*				 in: <opzionale default = 0> lunghezza del parametro			*/
    ' /*																				*/
    ' /* Versione: 1.0 																*/
    ' /********************************************************************************/
    Public Function GetParDecimal_OUT(ByVal nome As String, ByVal valore As Decimal, ByVal precisione As Integer, ByVal scala As Integer, Optional ByVal lunghezza As Integer = 0) As SqlParameter
        Dim par As New SqlParameter
        With par
            .ParameterName = nome
            .Direction = ParameterDirection.Output
            .Value = valore
            .SqlDbType = SqlDbType.Decimal
            .Precision = CByte(precisione)
            .Scale = CByte(scala)
            .Size = lunghezza
        End With
        GetParDecimal_OUT = par
    End Function


    ' /********************************************************************************/
    ' /* Nome:		DestroyConnection												*/
    ' /*																				*/
    ' /* Descrizione: Chiude la connessione, chiude le transazioni asspciate ed il 	*/
    ' /*				command associato agli oggetti data reader				 		*/
    ' /* Parametri:	&connessione: la connessione														*/
    ' /*																				*/
    ' /* Versione: 1.0 																*/
    ' /********************************************************************************/
    Public Sub DestroyConnection(ByRef connessione As SqlConnection)
        ' Nothing is accepted and ignored. Closing rolls back any uncommitted transaction on
        ' this connection. The caller's variable still refers to the disposed object
        ' afterwards.
        If Not IsNothing(connessione) Then
            If connessione.State = ConnectionState.Open Then connessione.Close()
            connessione.Dispose()
        End If
    End Sub


End Module
