''' <summary>
''' Runs SQL against a SqlConnection the caller supplies and keeps open, enlisting each command in
''' the caller's transaction when one is passed. Every helper follows the same path: it creates a
''' command from the connection, removes the client timeout, attaches the transaction, runs a text
''' statement, a multi-batch script or a stored procedure, and returns 0. Errors are rethrown, so
''' callers see exceptions rather than the -2 code. AddParameter builds the SqlParameter objects
''' that callers collect into the arrays passed to the stored-procedure variants, and
''' FillReaderBySPInTransazione returns an open reader that the caller must close before using the
''' connection again.
''' </summary>
Module GestioneDB

    ''' <summary>
    ''' Runs a script made of batches separated by GO lines, each batch sent as its own command text
    ''' in order. Rows affected are added to the caller's righeInteressate rather than replacing it.
    ''' ExecuteNonQuery returns -1 for statements such as CREATE, so a script of two DDL batches
    ''' adds -2.
    ''' </summary>
    Public Function EseguiScriptInTransazione(ByRef connessione As Data.SqlClient.SqlConnection, _
                               ByRef transazione As Data.SqlClient.SqlTransaction, _
                               ByVal stringaComando As String, _
                               Optional ByRef righeInteressate As Integer = 0) As Integer
        Dim returnValue As Integer = -1
        Dim comando As SqlClient.SqlCommand
        Try
            comando = connessione.CreateCommand
            With comando
                ' A timeout of 0 makes SqlClient wait without limit, so long setup scripts are not
                ' cut off by the client.
                .CommandTimeout = 0
                ' When the connection has a pending transaction, SqlClient refuses to run a
                ' command whose Transaction is unset. Passing Nothing runs the command in
                ' autocommit mode.
                If Not (IsNothing(transazione)) Then
                    .Transaction = transazione
                End If
                .CommandType = CommandType.Text
            End With

            ' Example: "CREATE TABLE T(...)" & vbCrLf & "GO" & vbCrLf & "INSERT ..." splits into
            ' "CREATE TABLE T(...)" & vbCr and vbCrLf & "INSERT ...". CRLF text still splits
            ' because the LF comes before GO. The match is case-sensitive and needs GO at the
            ' start of a line.
            Dim arraycommandText() As String = Split(stringaComando, vbLf & "GO")
            Dim i As Integer
            For i = 0 To arraycommandText.Length - 1
                ' A script ending with a GO line leaves an empty last batch, which is skipped.
                If arraycommandText(i).Trim().Length > 0 Then
                    With comando
                        .CommandText = arraycommandText(i)
                        righeInteressate += .ExecuteNonQuery
                    End With
                End If
            Next i
            ' This is reached only after every batch has run. A failing batch stops the loop, and
            ' earlier batches stay applied unless the caller rolls back its transaction.
            returnValue = 0
        Catch ex As Exception
            returnValue = -2
            Throw ex
        Finally
            ' Runs on both success and failure, so the single command reused for all batches is
            ' disposed once.
            If comando IsNot Nothing Then comando.Dispose()
        End Try

        Return returnValue
    End Function


    ''' <summary>
    ''' Runs one text statement with no GO splitting. Unlike the script variant, righeInteressate is
    ''' overwritten with this statement's count.
    ''' </summary>
    Public Function EseguiComandoInTransazione(ByRef connessione As Data.SqlClient.SqlConnection, _
                               ByRef transazione As Data.SqlClient.SqlTransaction, _
                               ByVal stringaComando As String, _
                               Optional ByRef righeInteressate As Integer = 0) As Integer
        Dim returnValue As Integer = -1
        Dim comando As SqlClient.SqlCommand
        Try
            comando = connessione.CreateCommand
            With comando
                .CommandTimeout = 0
                If Not (IsNothing(transazione)) Then
                    .Transaction = transazione
                End If
                .CommandType = CommandType.Text
                .CommandText = stringaComando
                righeInteressate = .ExecuteNonQuery
                .Dispose()
            End With

            returnValue = 0
        Catch ex As Exception
            returnValue = -2
            Throw ex
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Calls the stored procedure named by stringaProcedura. Because the caller keeps references to
    ''' the SqlParameter objects, values of Output and ReturnValue parameters can be read from the
    ''' array after the call.
    ''' </summary>
    Public Function EseguiSPInTransazione(ByRef connessione As Data.SqlClient.SqlConnection, _
                               ByRef transazione As Data.SqlClient.SqlTransaction, _
                               ByVal stringaProcedura As String, _
                               ByRef matriceParametri() As Data.SqlClient.SqlParameter, _
                                Optional ByRef righeInteressate As Integer = 0) As Integer
        Dim returnValue As Integer = -1
        Dim comando As SqlClient.SqlCommand
        Try
            comando = connessione.CreateCommand
            With comando
                .CommandTimeout = 0
                If Not (IsNothing(transazione)) Then
                    .Transaction = transazione
                End If
                .CommandType = CommandType.StoredProcedure
                .CommandText = stringaProcedura
                ' Nothing means the procedure takes no parameters. An empty array has UBound -1,
                ' so the loop does not run.
                If Not (IsNothing(matriceParametri)) Then
                    Dim i As Integer = 0
                    For i = 0 To UBound(matriceParametri)
                        .Parameters.Add(matriceParametri(i))
                    Next
                End If
                righeInteressate = .ExecuteNonQuery
                .Dispose()
            End With

            returnValue = 0
        Catch ex As Exception
            returnValue = -2
            Throw ex
        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Appends the query's rows to the caller's table. If the table has no columns yet, the adapter
    ''' creates them from the result set.
    ''' </summary>
    Public Function FillDataTableByComandoInTransazione(ByRef connessione As Data.SqlClient.SqlConnection, _
                               ByRef transazione As Data.SqlClient.SqlTransaction, _
                               ByVal stringaComando As String, _
                               ByRef tabellaToFill As DataTable) As Integer
        Dim returnValue As Integer = -1
        Dim comando As SqlClient.SqlCommand
        Dim adattatore As SqlClient.SqlDataAdapter
        Try
            comando = connessione.CreateCommand
            ' The adapter is built before CommandText is set. This works because it uses this same
            ' command object as its SelectCommand, not a copy.
            adattatore = New SqlClient.SqlDataAdapter(comando)
            With comando
                .CommandTimeout = 0
                If Not (IsNothing(transazione)) Then
                    .Transaction = transazione
                End If
                .CommandType = CommandType.Text
                .CommandText = stringaComando
                adattatore.Fill(tabellaToFill)
                .Dispose()
                adattatore.Dispose()
            End With

            returnValue = 0
        Catch ex As Exception
            returnValue = -2
            Throw ex
        End Try
        Return returnValue
    End Function

    ''' <summary>
    ''' Same as the text variant, but runs a stored procedure with the given parameters.
    ''' </summary>
    Public Function FillDataTableBySPInTransazione(ByRef connessione As Data.SqlClient.SqlConnection, _
                               ByRef transazione As Data.SqlClient.SqlTransaction, _
                               ByVal stringaProcedura As String, _
                               ByRef matriceParametri() As Data.SqlClient.SqlParameter, _
                               ByRef tabellaToFill As DataTable) As Integer
        Dim returnValue As Integer = -1
        Dim comando As SqlClient.SqlCommand
        Dim adattatore As SqlClient.SqlDataAdapter
        Try
            comando = connessione.CreateCommand
            adattatore = New SqlClient.SqlDataAdapter(comando)
            With comando
                .CommandTimeout = 0
                If Not (IsNothing(transazione)) Then
                    .Transaction = transazione
                End If
                .CommandType = CommandType.StoredProcedure
                .CommandText = stringaProcedura
                If Not (IsNothing(matriceParametri)) Then
                    Dim i As Integer = 0
                    For i = 0 To UBound(matriceParametri)
                        .Parameters.Add(matriceParametri(i))
                    Next
                End If
                adattatore.Fill(tabellaToFill)
                .Dispose()
                adattatore.Dispose()
            End With

            returnValue = 0
        Catch ex As Exception
            returnValue = -2
            Throw ex
        End Try
        Return returnValue
    End Function

    ''' <summary>
    ''' Hands back an open SqlDataReader through readerToFill. Until the caller closes it, the
    ''' connection cannot run another command unless MARS is enabled, and transaction commit or
    ''' rollback also has to wait.
    ''' </summary>
    Public Function FillReaderBySPInTransazione(ByRef connessione As Data.SqlClient.SqlConnection, _
                                ByRef transazione As Data.SqlClient.SqlTransaction, _
                                ByVal stringaProcedura As String, _
                                ByRef matriceParametri() As Data.SqlClient.SqlParameter, _
                                ByRef readerToFill As SqlClient.SqlDataReader) As Integer
        Dim returnValue As Integer = -1
        Dim comando As SqlClient.SqlCommand
        Try
            comando = connessione.CreateCommand
            With comando
                .CommandTimeout = 0
                If Not (IsNothing(transazione)) Then
                    .Transaction = transazione
                End If
                .CommandType = CommandType.StoredProcedure
                .CommandText = stringaProcedura
                If Not (IsNothing(matriceParametri)) Then
                    Dim i As Integer = 0
                    For i = 0 To UBound(matriceParametri)
                        .Parameters.Add(matriceParametri(i))
                    Next
                End If
                ' With the default CommandBehavior, closing the reader leaves the connection open
                ' for the caller's later commands.
                readerToFill = .ExecuteReader
                .Dispose()
            End With

            returnValue = 0
        Catch ex As Exception
            returnValue = -2
            Throw ex
        End Try
        Return returnValue
    End Function

    ''' <summary>
    ''' Builds one parameter for the arrays above. Passing DBNull.Value sends SQL NULL.
    ''' </summary>
    Public Function AddParameter(ByVal nome As String, _
                                 ByVal direzione As System.Data.ParameterDirection, _
                                 ByVal valore As Object, _
                                 ByVal tipo As System.Data.SqlDbType, _
                                 Optional ByVal lunghezza As Integer = 0) As Data.SqlClient.SqlParameter
        Dim returnValue As New Data.SqlClient.SqlParameter
        With returnValue
            .ParameterName = nome
            .Direction = direzione
            .Value = valore
            ' SqlDbType is set after Value, so the explicit type overrides the type SqlClient
            ' would infer from the value.
            .SqlDbType = tipo
            ' With Size 0, an input parameter takes its size from the value. Output parameters of
            ' variable-length types such as NVarChar need an explicit lunghezza.
            .Size = lunghezza
        End With
        Return returnValue
    End Function


End Module
