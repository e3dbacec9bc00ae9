Imports System.Data.SqlClient

''' <summary>
''' Helpers for stored procedures and connections. They never open or close the caller's connection;
''' the caller owns both the connection and the transaction.
''' </summary>
Public Module GestioneDB

    ''' <summary>
    ''' Error codes the callers' checks return (0: no error, 1: the check itself failed).
    ''' </summary>
    Public Enum ErrorCode As Short
        NO_ERR = 0
        GENERALERROR = 1
    End Enum

    ''' <summary>
    ''' Lengths of stored-procedure parameters shared by the callers: customer/company code (NChar 3),
    ''' station code (NChar 10), tinyint indexes and the search filter of the stores.
    ''' </summary>
    Public Const LEN_codiceClienteAzienda As Integer = 3
    Public Const LEN_codicePostazione As Integer = 10
    Public Const LEN_indiceTinyInt As Integer = 1
    Public Const LEN_storeFILTRO As Integer = 50

#Region "== STORED =="

    ''' <summary>
    ''' Esecuzione di una SP normale che ha come OUT un valore INT e il cui output è righe interessate
    ''' </summary>
    ''' <param name="connessione"></param>
    ''' <param name="transazione"></param>
    ''' <param name="stringaProcedura"></param>
    ''' <param name="matriceParametri"></param>
    ''' <param name="righeInteressate"></param>
    ''' <returns>0 se tutto OK, in caso di errore rilancia l'eccezione</returns>
    ''' <remarks></remarks>
    Public Function EseguiSPInTransazione(ByRef connessione As SqlConnection, _
                                             ByRef transazione As SqlTransaction, _
                                             ByVal stringaProcedura As String, _
                                             ByRef matriceParametri() As SqlParameter, _
                                             Optional ByRef righeInteressate As Integer = 0) As Integer
        'CLASS gen.

        'Esecuzione di una SP normale che ha come OUT un valore INT o comunque un intero e il cui output è righe interessate
        '*******************
        'INPUT:
        '-connessione
        '-transazione
        '-stringa procedura
        '-matrice parametri
        '-righeInteressate: è il parametro PER REFERENCE --> se la SP è ben fatta dovrebbe essere l'output della stessa
        '*******************
        'OUTPUT: 0 se OK;
        '        se ERRORE manda comunque la throw
        '        così nel chiamante non serve gestirla perchè saranno già state gestite
        '*******************

        'Dichiaro
        Dim valRitorno As Integer = -1
        Dim myCmd As SqlCommand
        Dim indice As Integer

        ' The caller never sees -2. The catch rethrows, so the function either returns 0 or
        ' throws.
        Try
            'Setto le informazioni di base
            myCmd = connessione.CreateCommand()
            With myCmd

                'Aggiunge
                .CommandTimeout = 0

                'MOD DEL 10/02/2011
                If (Not IsNothing(transazione)) Then
                    ' Setting Transaction is required when the connection has a pending
                    ' transaction; without it, execution fails. The connection must already be
                    ' open, and the transaction must belong to this same connection.
                    .Transaction = transazione
                End If

                .CommandType = CommandType.StoredProcedure
                .CommandText = stringaProcedura

                'SE ci sono dei parametri da passare allora gestici --> altrimenti non fare *** SE C'E' QUALCOSA SE NO OMETTI
                If Not IsNothing(matriceParametri) Then
                    'Recupera i parametri
                    For indice = 0 To UBound(matriceParametri)
                        ' The caller's SqlParameter objects are added themselves, so output values
                        ' are read from the same objects after the call. They stay attached to
                        ' this command's collection, so they cannot be added to another command in
                        ' a later call.
                        .Parameters.Add(matriceParametri(indice))
                    Next
                End If

                'Esegue la stored e prende le RisorgeInteressate
                righeInteressate = .ExecuteNonQuery()

                ' Only the command is disposed. The connection and the transaction stay with the
                ' caller, who commits and closes them.
                .Dispose()
            End With

            'Restituisce tutto OK
            valRitorno = 0

        Catch ex As Exception
            'In caso di errore imposta -2 e comunque rilancia senza mangiare l'eccezione
            valRitorno = -2
            Throw ex
        End Try

        'Restituisce il valore
        Return valRitorno
    End Function

    ''' <summary>
    ''' Esegue una stored passandogli una matrice SqlParameter e riempie una tabella che per reference gli passa
    ''' </summary>
    ''' <param name="connessione"></param>
    ''' <param name="transazione"></param>
    ''' <param name="stringaProcedura"></param>
    ''' <param name="matriceParametri"></param>
    ''' <param name="tabellaToFill"></param>
    ''' <returns>0 se eseguita OK, in caso di errore rilancia l'eccezione</returns>
    ''' <remarks></remarks>
    Public Function FillDataTableBySPInTransazione(ByRef connessione As SqlConnection, _
                                                    ByRef transazione As SqlTransaction, _
                                                    ByVal stringaProcedura As String, _
                                                    ByRef matriceParametri() As SqlParameter, _
                                                    ByRef tabellaToFill As DataTable) As Integer

        'CLASS gen.

        '********************
        'PARAMETRI che gli arrivano dal chiamante
        'Connessione Valida
        'La stringa della stored procedure
        'Array come da SqlParameter
        'DataTable come Riferimento (così dalla Class ovedo che me la riempi)

        '********************
        'Restituisce
        ' 0 se tutto ok
        ' in caso di errore rilancia l'eccezione
        ' NB anche qui tutto va create dal chiamante e mandato qua, quindi non si gestiscono chisure di nulla all'interno

        '********************
        'Dichiara
        Dim valRitorno As Integer = -1
        Dim myCmd As SqlCommand
        Dim myAdapter As SqlDataAdapter
        Dim i As Integer

        Try
            'Setta le informazioni di base
            myCmd = connessione.CreateCommand()
            ' The adapter wraps this same command, so the settings made below still apply when
            ' Fill runs.
            myAdapter = New SqlDataAdapter(myCmd)

            With myCmd

                'Aggiunge
                .CommandTimeout = 0

                'MOD DEL 10/02/2011
                If (Not IsNothing(transazione)) Then
                    .Transaction = transazione
                End If

                .CommandType = CommandType.StoredProcedure
                .CommandText = stringaProcedura

                'SE ci sono dei parametri da passare allora gestici --> altrimenti non fare *** SE C'E' QUALCOSA SE NO OMETTI
                If Not IsNothing(matriceParametri) Then
                    'Recupera i parametri
                    For i = 0 To UBound(matriceParametri)
                        .Parameters.Add(matriceParametri(i))
                    Next
                End If

                'Riempie la tabella
                myAdapter.Fill(tabellaToFill)

                'Pulisce lIberamente
                .Parameters.Clear()
                ' Clearing detaches the parameters from this command, so the caller can reuse the
                ' same array in another call.
                .Dispose()

                myAdapter.Dispose()
            End With

            'Restituisce tutto Ok
            valRitorno = 0

        Catch ex As Exception
            'In caso di errore imposta -2 e cmq rilancia
            valRitorno = -2
            Throw ex
        End Try

        'Restituisce il valore
        Return valRitorno
    End Function

    ''' <summary>
    ''' Torna un SqlDataReader che si può mandare a schermo...se il chiamante nn lo chiude sputtana tutto
    ''' </summary>
    ''' <param name="connessione"></param>
    ''' <param name="transazione"></param>
    ''' <param name="stringaProcedura"></param>
    ''' <param name="matriceParametri"></param>
    ''' <param name="readerToFill"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FillReaderBySPInTransazione(ByRef connessione As SqlConnection, _
                                                 ByRef transazione As SqlTransaction, _
                                                 ByVal stringaProcedura As String, _
                                                 ByRef matriceParametri() As SqlParameter, _
                                                 ByRef readerToFill As SqlDataReader) As Integer


        'Dichiaro
        Dim valRitorno As Integer = -1
        Dim myCmd As SqlCommand
        Dim i As Integer

        Try
            'Setta le informazioni di base
            myCmd = connessione.CreateCommand()

            With myCmd

                'Aggiunge
                .CommandTimeout = 0

                'MOD DEL 10/02/2011
                If (Not IsNothing(transazione)) Then
                    .Transaction = transazione
                End If

                .CommandType = CommandType.StoredProcedure
                .CommandText = stringaProcedura

                'SE ci sono dei parametri da passare allora gestici --> altrimenti non fare *** SE C'E' QUALCOSA SE NO OMETTI
                If Not IsNothing(matriceParametri) Then
                    'Recupera i parametri
                    For i = 0 To UBound(matriceParametri)
                        .Parameters.Add(matriceParametri(i))
                    Next
                End If

                ' The reader is returned open and holds the connection until the caller closes it.
                ' Closing the reader does not close the connection.
                readerToFill = .ExecuteReader()

                .Dispose()
            End With

            'Restituisce tutto Ok
            valRitorno = 0

        Catch ex As Exception
            'In caso di errore imposta -2 e cmq rilancia
            valRitorno = -2
            Throw ex
        End Try

        'Restituisce il valore
        Return valRitorno
    End Function

#End Region

    ''' -------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Torna un oggetto SqlParameter con Direzione Input coi parametri passati
    ''' </summary>
    ''' <param name="nome"></param>
    ''' <param name="valore"></param>
    ''' <param name="tipo"></param>
    ''' <returns>SqlParameter Input</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------------------------
    Public Function GetPar__IN(nome As String, valore As Object, Optional tipo As SqlDbType? = Nothing, Optional lunghezza As Integer = 0) As SqlParameter

        'Setta
        Dim valRitorno As New SqlParameter

        With valRitorno
            .ParameterName = nome
            .Direction = ParameterDirection.Input
            ' Nothing as a value leaves the parameter unsent; DBNull.Value sends SQL NULL.
            .Value = valore
            ' Without tipo the type is inferred from the value.
            If tipo.HasValue Then .SqlDbType = tipo.Value
            ' With Size 0, an input parameter's length is taken from its value. Variable-length
            ' output parameters need a real lunghezza, or execution fails.
            .Size = lunghezza
        End With

        'Restituisce il valore
        Return valRitorno

    End Function

    ''' -------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Torna un oggetto SqlParameter con Direzione OUT coi parametri passati
    ''' </summary>
    ''' <param name="nome"></param>
    ''' <param name="valore"></param>
    ''' <param name="tipo"></param>
    ''' <returns>SqlParameter OUT</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------------------------
    Public Function GetPar_OUT(nome As String, valore As Object, Optional tipo As SqlDbType? = Nothing, Optional lunghezza As Integer = 0) As SqlParameter

        'Setta
        Dim valRitorno As New SqlParameter

        With valRitorno
            .ParameterName = nome
            ' Output only: the value passed in is not sent to the procedure, and the result is
            ' read from Value after execution.
            .Direction = ParameterDirection.Output
            .Value = valore
            ' Without tipo the type is inferred from the value.
            If tipo.HasValue Then .SqlDbType = tipo.Value
            .Size = lunghezza
        End With

        'Restituisce il valore
        Return valRitorno

    End Function

    ''' -------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Torna un SqlParameter di tipo Decimal/Numeric (e quindi COMPLICATO) Input 
    ''' </summary>
    ''' <param name="nome"></param>
    ''' <param name="valore"></param>
    ''' <param name="precisione"></param>
    ''' <param name="scala"></param>
    ''' <returns>SqlParameter Decimal INPUT coi parametro passati</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------------------------
    Public Function GetParDecimal__IN(nome As String, Optional valore As Decimal = 0, Optional precisione As Integer = 0, Optional scala As Integer = 0, Optional lunghezza As Integer = 0) As SqlParameter

        'Setta
        Dim valRitorno As New SqlParameter

        With valRitorno
            .ParameterName = nome
            .Direction = ParameterDirection.Input
            .Value = valore
            .SqlDbType = SqlDbType.Decimal
            ' CByte throws OverflowException outside 0..255. Precision 10 with scale 2 holds
            ' values up to 99,999,999.99; precision and scale 0 take them from the value.
            .Precision = CByte(precisione)
            .Scale = CByte(scala)
            .Size = lunghezza
        End With

        'Restituisce il valore
        Return valRitorno

    End Function

    ''' -------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Torna un SqlParameter di tipo Decimal/Numeric (e quindi COMPLICATO) OUT 
    ''' </summary>
    ''' <param name="nome"></param>
    ''' <param name="valore"></param>
    ''' <param name="precisione"></param>
    ''' <param name="scala"></param>
    ''' <returns>SqlParameter Decimal OUT coi parametro passati</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------------------------
    Public Function GetParDecimal_OUT(nome As String, Optional valore As Decimal = 0, Optional precisione As Integer = 0, Optional scala As Integer = 0, Optional lunghezza As Integer = 0) As SqlParameter

        'Setta
        Dim valRitorno As New SqlParameter

        With valRitorno
            .ParameterName = nome
            .Direction = ParameterDirection.Output
            .Value = valore
            .SqlDbType = SqlDbType.Decimal
            .Precision = CByte(precisione)
            .Scale = CByte(scala)
            .Size = lunghezza
        End With

        'Restituisce il valore
        Return valRitorno

    End Function

    ''' <summary>
    ''' Torna la stringa completa della connessione per il DB Retail
    ''' </summary>
    ''' <param name="applicativo"></param>
    ''' <returns>La stringa di connessione</returns>
    ''' <remarks></remarks>
    Public Function getStringConnection(Optional ByVal applicativo As Values.Applicativo = Values.Applicativo.Retail) As String

        'Dichiara
        Dim valRitorno As String = ""

        ' The beach-console applications use IxnedorDb, every other one the database of the settings.
        Select Case applicativo
            Case Values.Applicativo.Ixnedor, Values.Applicativo.ResVenIxnedor, Values.Applicativo.ConsoleIxnedor, Values.Applicativo.MagentoBE
                ' Same server and credentials as Retail; only the database name is fixed.
                valRitorno = "SERVER=" + AppParameters.Server + ";DATABASE=IxnedorDb;UID=" + AppParameters.Utente + ";PWD=" + AppParameters.Password + ";"
            Case Else
                valRitorno = "SERVER=" + AppParameters.Server + ";DATABASE=" + AppParameters.Database + ";UID=" + AppParameters.Utente + ";PWD=" + AppParameters.Password + ";"
        End Select

        'Restituisce
        Return valRitorno

    End Function

    ''' <summary>
    ''' Chiude una connessione gestendo in modo automatico gli stati
    ''' </summary>
    ''' <param name="connessione"></param>
    ''' <remarks>Cosi non compli cazzi inutili</remarks>
    Public Sub DestroyConnection(ByRef connessione As SqlConnection)

        ' A Nothing connection is accepted and ignored. The caller's variable is left pointing at
        ' the disposed object.
        If Not IsNothing(connessione) Then
            If connessione.State = ConnectionState.Open Then
                ' Closing rolls back any transaction still pending on this connection. Other
                ' states skip Close and go straight to Dispose.
                connessione.Close()
            End If
            connessione.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' This function determines if two data datatables are exactly equal.
    ''' </summary>
    ''' <param name="dtbl_a">Compare this table with dtbl_b</param>
    ''' <param name="dtbl_b">Compare this table with dtbl_a</param>
    ''' <returns>True if tables are equal, otherwise false</returns>
    Public Function dataTablesAreEqual(ByRef dtbl_a As DataTable, ByRef dtbl_b As DataTable) As Boolean

        ' Two-element arrays: index 0 refers to dtbl_a and index 1 to dtbl_b.
        Dim myNumberOfRows(1) As Int32
        Dim myNumberOfCols(1) As Int32
        Dim myContentCheckInIndex(1) As Int32
        Dim myHashtable(1) As DataTable
        Dim myIndex As Int32
        Dim myRowIndex As Int32
        Dim myFlag As Boolean
        Dim myReason As String
        Dim myColumnName As String
        Dim myColumnExists As Boolean
        Dim myExtensiveContentCheck As Boolean = False 'false = 0 higher chance for flag (not accurate by default); true = 1 longer running (very accurate). '
        Dim sb As New System.Text.StringBuilder

        Try

            If myExtensiveContentCheck Then
                sb.AppendLine("checking:  priliminary (and easy to see) tests being done...")
                sb.AppendLine("checking:  what is nothing and what is not nothing.")
            End If

            ' Two Nothing tables are equal; exactly one Nothing is unequal.
            If dtbl_a Is Nothing And dtbl_b Is Nothing Then

                myFlag = True

                If myExtensiveContentCheck Then
                    sb.AppendLine("decision:  " & myFlag.ToString & "!")
                    sb.AppendLine("  reason:  dtbl_a Is Nothing And dtbl_b Is Nothing.")
                End If

                Return myFlag
            End If

            If dtbl_a Is Nothing And Not dtbl_b Is Nothing Then

                myFlag = False

                If myExtensiveContentCheck Then
                    sb.AppendLine("decision:  " & myFlag.ToString & "!")
                    sb.AppendLine("  reason:  dtbl_a Is Nothing And dtbl_b IsNot Nothing.")
                End If

                Return myFlag
            End If

            If Not dtbl_a Is Nothing And dtbl_b Is Nothing Then

                myFlag = False

                If myExtensiveContentCheck Then
                    sb.AppendLine("decision:  " & myFlag.ToString & "!")
                    sb.AppendLine("  reason:  dtbl_a IsNot Nothing And dtbl_b Is Nothing.")
                End If

                Return myFlag
            End If

            If myExtensiveContentCheck Then sb.AppendLine("checking:  differences in row and column counts.")

            myNumberOfRows(0) = dtbl_a.Rows.Count
            myNumberOfCols(0) = dtbl_a.Columns.Count
            myNumberOfRows(1) = dtbl_b.Rows.Count
            myNumberOfCols(1) = dtbl_b.Columns.Count

            ' From here on both tables have the same row count, which the dtbl_b loop relies on
            ' when it reuses myContentCheckInIndex(0).
            If Not myNumberOfRows(0) = myNumberOfRows(1) Then

                myFlag = False

                If myExtensiveContentCheck Then
                    sb.AppendLine("decision:  " & myFlag.ToString & "!")
                    sb.AppendLine("  reason:  the # of rows are different.")
                    sb.AppendLine("  reason:  dtbl_a has " & myNumberOfRows(0) & " record(s) and dtbl_b has " & myNumberOfRows(1) & " record(s).")
                End If

                Return myFlag
            End If

            If Not myNumberOfCols(0) = myNumberOfCols(1) Then

                myFlag = False

                If myExtensiveContentCheck Then
                    sb.AppendLine("decision:  " & myFlag.ToString & "!")
                    sb.AppendLine("  reason:  the # of columns are different.")
                    sb.AppendLine("  reason:  dtbl_a has " & myNumberOfCols(0) & " column(s) and dtbl_b has " & myNumberOfCols(1) & " column(s).")
                End If

                Return myFlag
            End If

            'check columns

            myRowIndex = 0
            myIndex = 0
            myContentCheckInIndex(0) = myNumberOfRows(0) - 1
            myContentCheckInIndex(1) = myNumberOfCols(0) - 1

            If myExtensiveContentCheck Then sb.AppendLine("checking:  columns exist in both tables (can be in different order).")

            ' Only dtbl_a's names are looked up in dtbl_b. Because the column counts are equal and
            ' names in a DataTable are unique, this covers both sets.
            For myIndex = 0 To myContentCheckInIndex(1)

                myColumnName = dtbl_a.Columns(myIndex).ColumnName
                myColumnExists = dtbl_b.Columns.Contains(myColumnName)

                If Not myColumnExists Then

                    myFlag = False

                    If myExtensiveContentCheck Then
                        sb.AppendLine("decision:  " & myFlag.ToString & "!")
                        sb.AppendLine("  reason:  the column [" & myColumnName & "] in dtbl_a does NOT EXIST in dtbl_b.")
                    End If

                    Return myFlag
                End If
            Next myIndex

            ' Per-row bookkeeping: the source row index, the hash of the row text, and "checked",
            ' which stays null until a row of dtbl_b claims it.
            myHashtable(0) = New DataTable
            myHashtable(0).Columns.Add("index", GetType(Int32))
            myHashtable(0).Columns.Add("hashCode", GetType(Int32))
            myHashtable(0).Columns.Add("checked", GetType(DateTime))

            If myExtensiveContentCheck Then myHashtable(0).Columns.Add("dataRow", GetType(String))

            myHashtable(0).PrimaryKey = New DataColumn() {myHashtable(0).Columns("index"), myHashtable(0).Columns("hashCode")}
            myHashtable(1) = myHashtable(0).Copy()

            If myExtensiveContentCheck Then
                sb.AppendLine("checking:  going for the extensive data content check (rows can be in different order).")
                sb.AppendLine("checking:  getting hashcodes from dtbl_a started:  " & DateTime.Now.ToString("MM/dd/yyyy hh:mm:ss.ffff"))
            End If

            For myRowIndex = 0 To myContentCheckInIndex(0)

                Dim mySBForHC As New System.Text.StringBuilder
                Dim myDR As DataRow

                mySBForHC.Append("<dataRow>")

                For myIndex = 0 To myContentCheckInIndex(1)
                    Dim myThisColumnName As String = dtbl_a.Columns(myIndex).ColumnName
                    Dim myThisColumnIsNull As Boolean = Convert.IsDBNull(dtbl_a.Rows(myRowIndex)(myThisColumnName))
                    Dim myThisValue As String

                    If Not myThisColumnIsNull Then
                        myThisValue = dtbl_a.Rows(myRowIndex)(myThisColumnName).ToString
                    Else
                        myThisValue = "[null]"
                    End If

                    ' Each row becomes text in dtbl_a's column order, with DBNull written as
                    ' "[null]". Example: Id=5, Name=DBNull gives
                    ' "<dataRow><Id>5</Id><Name>[null]</Name></dataRow>". Values are compared
                    ' through ToString, so column types are not compared: Int32 1 and String "1"
                    ' produce the same text.
                    mySBForHC.Append("<" & myThisColumnName & ">" & myThisValue & "</" & myThisColumnName & ">")
                Next

                mySBForHC.Append("</dataRow>")

                myDR = myHashtable(0).NewRow()
                myDR.BeginEdit()
                myDR("index") = myRowIndex
                ' Rows are matched on this 32-bit code alone; the row text is never compared again
                ' after hashing.
                myDR("hashCode") = mySBForHC.ToString.GetHashCode()
                myDR("checked") = DBNull.Value

                If myExtensiveContentCheck Then myDR("dataRow") = mySBForHC.ToString
                myDR.EndEdit()
                myHashtable(0).Rows.Add(myDR)

                mySBForHC = Nothing
            Next

            If myExtensiveContentCheck Then
                sb.AppendLine("checking:  finished hashcodes for dtbl_a ended:  " & DateTime.Now.ToString("MM/dd/yyyy hh:mm:ss.ffff"))
                sb.AppendLine("checking:  getting hashcodes from dtbl_b and cross checking using dtbl_a started:  " & DateTime.Now.ToString("MM/dd/yyyy hh:mm:ss.ffff"))
            End If

            For myRowIndex = 0 To myContentCheckInIndex(0)

                Dim mySBForHC As New System.Text.StringBuilder
                Dim myHashCodeA As Int32
                Dim myHashFilterForDTBL_A As String
                Dim myDRs() As DataRow
                Dim myRightNow As DateTime

                myRightNow = DateTime.Now
                mySBForHC.Append("<dataRow>")

                For myIndex = 0 To myContentCheckInIndex(1)
                    ' dtbl_b is read by dtbl_a's column names, so its columns may be in a
                    ' different order without changing the text.
                    Dim myThisColumnName As String = dtbl_a.Columns(myIndex).ColumnName
                    Dim myThisColumnIsNull As Boolean
                    Dim myThisValue As String

                    Try
                        ' Any failure reading dtbl_b counts as "not equal" rather than an error.
                        myThisColumnIsNull = Convert.IsDBNull(dtbl_b.Rows(myRowIndex)(myThisColumnName))
                    Catch ex As Exception
                        myFlag = False
                        Return myFlag
                    End Try

                    If Not myThisColumnIsNull Then
                        myThisValue = dtbl_b.Rows(myRowIndex)(myThisColumnName).ToString
                    Else
                        myThisValue = "[null]"
                    End If

                    mySBForHC.Append("<" & myThisColumnName & ">" & myThisValue & "</" & myThisColumnName & ">")
                Next

                mySBForHC.Append("</dataRow>")

                myHashCodeA = mySBForHC.ToString.GetHashCode()
                ' The "checked is null" filter lets each row of dtbl_a pair with at most one row
                ' of dtbl_b, so duplicate rows must occur equally often in both. Example: a =
                ' X,X,Y and b = X,X,X; the third X finds no unchecked match and the result is
                ' False.
                myHashFilterForDTBL_A = "[hashCode] = " & myHashCodeA.ToString & " and [checked] is null "

                myDRs = myHashtable(0).[Select](myHashFilterForDTBL_A)

                If myDRs.Length > 0 Then
                    Dim myDR As DataRow
                    ' update it's "checked" = datetime.now

                    myDRs(0).BeginEdit()
                    ' Any non-null value marks the row as used; the time itself plays no part in
                    ' matching.
                    myDRs(0)("checked") = myRightNow
                    myDRs(0).EndEdit()

                    myDR = myHashtable(1).NewRow()
                    myDR.BeginEdit()
                    myDR("index") = myDRs(0)("index")
                    myDR("hashCode") = myDRs(0)("hashCode")
                    myDR("checked") = myRightNow

                    If myExtensiveContentCheck Then myDR("dataRow") = mySBForHC.ToString
                    myDR.EndEdit()

                    myHashtable(1).Rows.Add(myDR)
                Else

                    myFlag = False

                    If myExtensiveContentCheck Then
                        sb.AppendLine("checking:  finished hashcodes for dtbl_b ended:  " & DateTime.Now.ToString("MM/dd/yyyy hh:mm:ss.ffff"))
                        sb.AppendLine("decision:  " & myFlag.ToString & "!")
                        sb.AppendLine("  reason:  a row in dtbl_b doesn't match up in dtbl_a (either due to changes or didn't exist).")
                        sb.AppendLine(" dataRow:  " & mySBForHC.ToString)
                    End If

                    mySBForHC = Nothing
                    Return myFlag
                End If

                myDRs = Nothing
                mySBForHC = Nothing
            Next

            ' Every row of dtbl_b has claimed a distinct row of dtbl_a, and the counts are equal,
            ' so the pairing is one-to-one.
            myFlag = True

            If myExtensiveContentCheck Then
                sb.AppendLine("checking:  finished hashcodes for dtbl_b ended:  " & DateTime.Now.ToString("MM/dd/yyyy hh:mm:ss.ffff"))
                sb.AppendLine("decision:  " & myFlag.ToString & "!")
                sb.AppendLine("  reason:  all " & myNumberOfRows(0) & " record(s) match up between both tables.")
            End If

        Catch ex As Exception
            ' Unlike the procedure helpers, an exception here is swallowed, and the result is
            ' False.
            myReason = ex.Message
            myFlag = False

            If myExtensiveContentCheck Then
                sb.AppendLine("exception in dataTablesAreEqual!")
                sb.AppendLine("decision:  " & myFlag.ToString & "!")
                sb.AppendLine(" message:  " & myReason)
            End If

        Finally
            ' Finally also runs on the early Returns; the value already chosen for myFlag is kept.
            If myHashtable(1) IsNot Nothing Then
                myHashtable(1).Clear()
                myHashtable(1) = Nothing
            End If
            If myHashtable(0) IsNot Nothing Then
                myHashtable(0).Clear()
                myHashtable(0) = Nothing
            End If
            sb = Nothing
        End Try
        Return myFlag
    End Function

End Module
