' Stand-in for SQL Server (not part of the product): one client connection. It answers PRELOGIN and
' LOGIN7, then hands every SQL batch, sp_executesql and procedure call (RPC) on to its own MariaDB
' connection through MySqlConnector, and turns MariaDB's results, output parameters, row counts and
' errors into TDS tokens. Transactions (TM requests) map to START TRANSACTION / COMMIT / ROLLBACK.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports MySqlConnector

''' <summary>
''' Each session handles one TDS message at a time on its own thread, answering it in full before it
''' reads the next. A client therefore cannot interrupt a running request the way it can with SQL
''' Server. Any login is accepted: the only way a login fails is when the MariaDB connection cannot
''' be opened.
''' </summary>
Friend Class RpcParam
    Public Name As String
    Public IsOutput As Boolean
    Public Type As TdsType
    Public Value As Object
End Class

Friend Class Session
    Private ReadOnly _client As TcpClient
    Private ReadOnly _mysqlBase As String
    Private _stream As Stream
    Private _out As TdsWriter
    Private _db As MySqlConnection
    Private _database As String = ""
    Private _user As String = ""
    Private _inTran As Boolean
    Private _tranId As Long
    Private _noCount As Boolean

    Public Sub New(client As TcpClient, mysqlBase As String)
        _client = client
        _mysqlBase = mysqlBase
    End Sub

    Public Sub Run()
        Try
            _client.NoDelay = True
            _stream = _client.GetStream()
            _out = New TdsWriter(_stream)
            Do
                Dim type As Byte, status As Byte
                Dim msg = ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                If (status And &H8) <> 0 AndAlso type <> PKT_LOGIN7 Then ResetConnection()
                Select Case type
                    Case PKT_PRELOGIN : PreLogin()
                    Case PKT_LOGIN7 : If Not Login(msg) Then Exit Do
                    Case PKT_BATCH : Batch(msg)
                    Case PKT_RPC : Rpc(msg)
                    Case PKT_TM : TransactionRequest(msg)
                    Case PKT_ATTENTION
                        ' An attention is read only after the request it was meant to cancel has
                        ' finished, so here it is just acknowledged, whereas SQL Server stops the
                        ' running request.
                        _out.Begin(PKT_REPLY) : _out.Done(TOK_DONE, DONE_ATTN, 0, 0) : _out.Finish()
                    Case Else
                        Exit Do
                End Select
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As Exception
            Console.Error.WriteLine("session: " & ex.ToString())
        Finally
            Try
                _db?.Dispose()
            Catch
            End Try
            _client.Close()
        End Try
    End Sub

    ' ---------------------------------------------------------------- framing

    Private Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim body As New MemoryStream
        Dim first = True
        Do
            Dim h(7) As Byte
            If Not ReadFull(h, 8) Then Return Nothing
            Dim len = (CInt(h(2)) << 8) Or h(3)
            If first Then type = h(0) : status = h(1) : first = False
            Dim data(len - 9) As Byte
            If len > 8 AndAlso Not ReadFull(data, len - 8) Then Return Nothing
            body.Write(data, 0, len - 8)
            If (h(1) And 1) <> 0 Then Exit Do
        Loop
        Return body.ToArray()
    End Function

    Private Function ReadFull(buf As Byte(), n As Integer) As Boolean
        Dim got = 0
        While got < n
            Dim r = _stream.Read(buf, got, n - got)
            If r <= 0 Then Return False
            got += r
        End While
        Return True
    End Function

    ' ---------------------------------------------------------------- login

    Private Sub PreLogin()
        ' VERSION, ENCRYPTION = NOT_SUP (no TLS at all), INSTOPT, THREADID, MARS = off
        Dim opts = {
            (Token:=CByte(0), Data:=New Byte() {&HF, &H0, &H7, &HD0, &H0, &H0}),
            (Token:=CByte(1), Data:=New Byte() {2}),
            (Token:=CByte(2), Data:=New Byte() {0}),
            (Token:=CByte(3), Data:=New Byte() {}),
            (Token:=CByte(4), Data:=New Byte() {0})}
        Dim offset = opts.Length * 5 + 1
        _out.Begin(PKT_REPLY)
        For Each o In opts
            _out.U8(o.Token)
            _out.U8(offset >> 8) : _out.U8(offset And &HFF)
            _out.U8(o.Data.Length >> 8) : _out.U8(o.Data.Length And &HFF)
            offset += o.Data.Length
        Next
        _out.U8(&HFF)
        For Each o In opts
            _out.Raw(o.Data)
        Next
        _out.Finish()
    End Sub

    Private Function Login(msg As Byte()) As Boolean
        Dim field = Function(at As Integer) As String
                        Dim ib = BitConverter.ToUInt16(msg, at), cch = BitConverter.ToUInt16(msg, at + 2)
                        Return Encoding.Unicode.GetString(msg, ib, cch * 2)
                    End Function
        ' The password in LOGIN7 is never read, so any credentials get in, unlike SQL Server,
        ' which authenticates the login and refuses bad ones.
        _user = field(40)
        _database = field(68)
        ' master becomes "no default MariaDB database", while the ENVCHANGE below still names
        ' master; SQL Server would place the session in its real master database.
        If _database.Equals("master", StringComparison.OrdinalIgnoreCase) Then _database = ""
        _out.Begin(PKT_REPLY)
        Try
            OpenDatabase()
        Catch ex As MySqlException
            Dim name = field(68)
            _out.ErrorToken(4060, 1, 11, "Cannot open database """ & name & """ requested by the login. The login failed.", "", 1)
            _out.ErrorToken(18456, 1, 14, "Login failed for user '" & _user & "'. (" & ex.Message & ")", "", 1)
            _out.Done(TOK_DONE, DONE_ERROR, 0, 0)
            _out.Finish()
            Return False
        End Try
        _out.EnvChange(1, Encoding.Unicode.GetBytes(If(_database = "", "master", _database)), Encoding.Unicode.GetBytes("master"), True)
        _out.EnvChange(7, COLLATION, Array.Empty(Of Byte)())
        ' Only the database and collation ENVCHANGEs are sent, with no language or packet-size
        ' change as SQL Server's login reply carries.
        _out.LoginAck()
        _out.Done(TOK_DONE, 0, 0, 0)
        _out.Finish()
        Return True
    End Function

    Private Sub OpenDatabase()
        Dim csb As New MySqlConnectionStringBuilder(_mysqlBase)
        csb.Database = _database
        _db = New MySqlConnection(csb.ConnectionString)
        _db.Open()
        Exec("SET SESSION sql_mode='MSSQL,STRICT_TRANS_TABLES', SESSION tx_isolation='READ-COMMITTED'")
        _inTran = False
        _noCount = False
    End Sub

    ''' <summary>A pooled connection handed out again: back to the state right after login.</summary>
    Private Sub ResetConnection()
        Try
            If _inTran Then Exec("ROLLBACK")
        Catch
        End Try
        _db?.Dispose()
        OpenDatabase()
    End Sub

    Private Sub Exec(sql As String)
        Using cmd As New MySqlCommand(sql, _db)
            cmd.CommandTimeout = 0
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' ---------------------------------------------------------------- requests

    Private Sub Batch(msg As Byte())
        Dim r As New TdsReader(msg)
        r.SkipAllHeaders()
        Dim sql = r.Ucs2(r.Remaining \ 2)
        _out.Begin(PKT_REPLY)
        Try
            Dim count = RunText(sql, Nothing, TOK_DONE)
            ' Statements that return no rows get no DONE of their own; the batch ends with one
            ' DONE carrying a single count, whereas SQL Server sends a DONE for each statement.
            _out.Done(TOK_DONE, If(count >= 0, DONE_COUNT, 0), If(count >= 0, CMD_DML, 0), Math.Max(count, 0))
        Catch ex As Exception
            WriteError(ex, "")
            _out.Done(TOK_DONE, DONE_ERROR, 0, 0)
        End Try
        _out.Finish()
    End Sub

    Private Sub Rpc(msg As Byte())
        Dim r As New TdsReader(msg)
        r.SkipAllHeaders()
        _out.Begin(PKT_REPLY)
        Do
            Dim nameLen = r.U16()
            Dim procName As String = Nothing, procId = 0
            If nameLen = &HFFFF Then procId = r.U16() Else procName = r.Ucs2(nameLen)
            r.U16() ' option flags
            Dim pars As New List(Of RpcParam)
            While r.Remaining > 0
                Dim b = r.U8()
                If b = &HFF OrElse b = &H80 Then Exit While
                r.Pos -= 1
                Dim p As New RpcParam With {.Name = r.BVarChar()}
                p.IsOutput = (r.U8() And 1) <> 0
                p.Type = r.TypeInfo()
                p.Value = r.Value(p.Type)
                pars.Add(p)
            End While
            Dim more = r.Remaining > 0
            Try
                If procName Is Nothing Then
                    ' Only procedure id 10 (sp_executesql) is served; SQL Server also accepts the
                    ' other well-known ids, such as sp_prepare.
                    If procId <> 10 Then Throw New StandInException(2812, "Procedure id " & procId & " is not supported by the stand-in.")
                    ExecuteSql(pars)
                Else
                    CallProcedure(procName, pars)
                End If
                _out.Done(TOK_DONEPROC, If(more, DONE_MORE, 0), CMD_PROC, 0)
            Catch ex As Exception
                WriteError(ex, If(procName, "sp_executesql"))
                _out.Done(TOK_DONEPROC, DONE_ERROR Or If(more, DONE_MORE, 0), CMD_PROC, 0)
            End Try
            _out.FlushFull()
            If Not more Then Exit Do
        Loop
        _out.Finish()
    End Sub

    ''' <summary>sp_executesql: statement, declarations, then the named parameters.</summary>
    Private Sub ExecuteSql(pars As List(Of RpcParam))
        Dim sql = CStr(pars(0).Value)
        Dim named = pars.Skip(2).ToList()
        Dim count = RunText(sql, named, TOK_DONEINPROC)
        If count >= 0 Then _out.Done(TOK_DONEINPROC, DONE_MORE Or DONE_COUNT, CMD_DML, count)
        ' The return status is always 0 here and at CallProcedure, whereas SQL Server sends the
        ' value the procedure returned.
        _out.ReturnStatus(0)
        For i = 0 To named.Count - 1
            If named(i).IsOutput Then _out.ReturnValue(i + 2, named(i).Name, named(i).Type, named(i).Value)
        Next
    End Sub

    ''' <summary>
    ''' Runs T-SQL text (rewritten where MariaDB needs it) and writes its result sets. Returns the
    ''' rows changed, or -1 when nothing was counted (no DML, or SET NOCOUNT ON).
    ''' </summary>
    Private Function RunText(sql As String, pars As List(Of RpcParam), doneToken As Byte) As Integer
        Dim noCount As Boolean? = Nothing
        sql = TSql.Rewrite(sql, noCount)
        If noCount.HasValue Then _noCount = noCount.Value
        If TSql.IsEmpty(sql) Then Return -1
        Dim ddl = TSql.DefinesRoutines(sql)
        Using cmd As New MySqlCommand(sql, _db)
            cmd.CommandTimeout = 0
            If pars IsNot Nothing Then
                For Each p In pars
                    cmd.Parameters.AddWithValue(p.Name, If(p.Value, DBNull.Value))
                Next
            End If
            Dim affected As Integer
            Try
                Using reader = cmd.ExecuteReader()
                    WriteResults(reader, doneToken)
                    affected = reader.RecordsAffected
                End Using
            Finally
                ' a routine or database made or dropped: what the front knew of procedures is stale
                If ddl Then Procedures.Clear()
            End Try
            If _noCount OrElse affected < 0 Then Return -1
            Return affected
        End Using
    End Function

    Private Sub WriteResults(reader As MySqlDataReader, doneToken As Byte)
        Do
            If reader.FieldCount > 0 Then
                Dim schema = reader.GetColumnSchema()
                Dim types = schema.Select(Function(c) ColumnType(c)).ToList()
                Dim start = _out.Mark
                Try
                    _out.ColMetadata(types, schema.Select(Function(c) c.ColumnName).ToList())
                Catch
                    _out.RollbackTo(start)
                    Throw
                End Try
                Dim rows = 0L
                Dim values(types.Count - 1) As Object
                While reader.Read()
                    Dim mark = _out.Mark
                    Try
                        _out.U8(TOK_ROW)
                        For i = 0 To types.Count - 1
                            _out.Value(types(i), reader.GetValue(i))
                        Next
                    Catch
                        _out.RollbackTo(mark)
                        Throw
                    End Try
                    rows += 1
                    _out.FlushFull()
                End While
                _out.Done(doneToken, DONE_MORE Or If(_noCount, 0, DONE_COUNT), CMD_SELECT, rows)
            End If
        Loop While reader.NextResult()
    End Sub

    ''' <summary>The TDS type of a MariaDB result column.</summary>
    Private Shared Function ColumnType(c As Common.DbColumn) As TdsType
        Dim t = c.DataType
        Dim size = If(c.ColumnSize, 0)
        If t Is GetType(Boolean) Then Return New TdsType(T_BITN, 1)
        If t Is GetType(Byte) Then Return New TdsType(T_INTN, 1)
        If t Is GetType(SByte) OrElse t Is GetType(Short) Then Return New TdsType(T_INTN, 2)
        If t Is GetType(UShort) OrElse t Is GetType(Integer) Then Return New TdsType(T_INTN, 4)
        If t Is GetType(UInteger) OrElse t Is GetType(Long) Then Return New TdsType(T_INTN, 8)
        If t Is GetType(ULong) Then Return New TdsType(T_DECIMALN, 17, 20, 0)
        If t Is GetType(Decimal) Then
            Dim p = Math.Min(38, Math.Max(1, If(c.NumericPrecision, 38)))
            Dim s = Math.Min(p, Math.Max(0, If(c.NumericScale, 0)))
            Return New TdsType(T_DECIMALN, 17, CByte(p), CByte(s))
        End If
        If t Is GetType(Double) Then Return New TdsType(T_FLTN, 8)
        If t Is GetType(Single) Then Return New TdsType(T_FLTN, 4)
        If t Is GetType(DateTime) OrElse t Is GetType(DateTimeOffset) OrElse t Is GetType(DateOnly) Then Return New TdsType(T_DATETIMN, 8)
        If t Is GetType(TimeSpan) Then Return New TdsType(T_TIMEN, 0, 0, 7)
        If t Is GetType(Guid) Then Return New TdsType(T_GUID, 16)
        If t Is GetType(Byte()) Then Return New TdsType(T_BIGVARBINARY, If(size > 0 AndAlso size <= 8000, size, MAXLEN))
        Return TdsType.NVarChar(size)
    End Function

    ' ---------------------------------------------------------------- procedures

    ''' <summary>
    ''' CALL of a MariaDB procedure. The code's @X matches the procedure's p_X (or X), whatever the
    ''' case; parameters not passed arrive NULL. OUT/INOUT go through user variables, read back after
    ''' the CALL and returned in the type the client declared.
    ''' </summary>
    Private Sub CallProcedure(name As String, pars As List(Of RpcParam))
        Dim proc = Procedures.Find(_db, name)
        If proc Is Nothing Then Throw New StandInException(2812, "Could not find stored procedure '" & name & "'.")

        Dim match(pars.Count - 1) As Integer
        For i = 0 To pars.Count - 1
            match(i) = proc.IndexOf(pars(i).Name)
            If match(i) < 0 Then Throw New StandInException(8145, pars(i).Name & " is not a parameter for procedure " & name & ".")
        Next

        Dim args As New List(Of String), sets As New List(Of String)
        Using cmd As New MySqlCommand() With {.Connection = _db, .CommandTimeout = 0},
              setCmd As New MySqlCommand() With {.Connection = _db, .CommandTimeout = 0}
            For j = 0 To proc.Params.Count - 1
                Dim k = Array.IndexOf(match, j)
                Dim value = If(k >= 0, pars(k).Value, Nothing)
                If proc.Params(j).Mode = "IN" Then
                    args.Add("@in" & j)
                    cmd.Parameters.AddWithValue("@in" & j, If(value, DBNull.Value))
                Else
                    ' an Output parameter arrives NULL, an InputOutput one with its value
                    args.Add("@__o" & j)
                    sets.Add("@__o" & j & " = @in" & j)
                    setCmd.Parameters.AddWithValue("@in" & j, If(value, DBNull.Value))
                End If
            Next
            If sets.Count > 0 Then
                setCmd.CommandText = "SET " & String.Join(", ", sets)
                setCmd.ExecuteNonQuery()
            End If
            cmd.CommandText = "CALL " & proc.QuotedName & "(" & String.Join(", ", args) & ")"
            Dim affected As Integer
            Using reader = cmd.ExecuteReader()
                WriteResults(reader, TOK_DONEINPROC)
                affected = reader.RecordsAffected
            End Using
            If Not (proc.NoCount OrElse _noCount) Then _out.Done(TOK_DONEINPROC, DONE_MORE Or DONE_COUNT, CMD_DML, Math.Max(0, affected))
        End Using

        ' output parameters, read back from the user variables
        Dim outs = Enumerable.Range(0, pars.Count).Where(Function(i) pars(i).IsOutput).ToList()
        Dim values As New Dictionary(Of Integer, Object)
        Dim fromVars = outs.Where(Function(i) proc.Params(match(i)).Mode <> "IN").ToList()
        If fromVars.Count > 0 Then
            Using cmd As New MySqlCommand("SELECT " & String.Join(", ", fromVars.Select(Function(i) "@__o" & match(i))), _db)
                Using reader = cmd.ExecuteReader()
                    reader.Read()
                    For n = 0 To fromVars.Count - 1
                        values(fromVars(n)) = reader.GetValue(n)
                    Next
                End Using
            End Using
        End If
        _out.ReturnStatus(0)
        For Each i In outs
            Dim v As Object = Nothing
            If Not values.TryGetValue(i, v) Then v = pars(i).Value
            _out.ReturnValue(i, pars(i).Name, pars(i).Type, v)
        Next
    End Sub

    ' ---------------------------------------------------------------- transactions

    Private Sub TransactionRequest(msg As Byte())
        Dim r As New TdsReader(msg)
        r.SkipAllHeaders()
        Dim request = r.U16()
        _out.Begin(PKT_REPLY)
        Try
            Dim oldId = BitConverter.GetBytes(_tranId)
            Select Case request
                Case 5 ' TM_BEGIN_XACT
                    Dim iso = r.U8()
                    Dim level = IsolationName(iso)
                    If level IsNot Nothing Then Exec("SET TRANSACTION ISOLATION LEVEL " & level)
                    Exec("START TRANSACTION")
                    _inTran = True
                    _tranId += 1
                    ' The descriptor is a per-session counter, and the descriptor clients send in
                    ' ALL_HEADERS is skipped rather than checked.
                    _out.EnvChange(8, BitConverter.GetBytes(_tranId), Array.Empty(Of Byte)())
                Case 7 ' TM_COMMIT_XACT
                    ' A commit or rollback request can ask to begin a new transaction at once, but
                    ' that part of the request is not read here, so no new transaction starts as
                    ' it would in SQL Server.
                    Exec("COMMIT")
                    _inTran = False
                    _out.EnvChange(9, Array.Empty(Of Byte)(), oldId)
                Case 8 ' TM_ROLLBACK_XACT
                    Exec("ROLLBACK")
                    _inTran = False
                    _out.EnvChange(10, Array.Empty(Of Byte)(), oldId)
                Case Else
                    Throw New StandInException(8509, "Transaction request " & request & " is not supported by the stand-in.")
            End Select
            _out.Done(TOK_DONE, 0, 0, 0)
        Catch ex As Exception
            WriteError(ex, "")
            _out.Done(TOK_DONE, DONE_ERROR, 0, 0)
        End Try
        _out.Finish()
    End Sub

    Private Shared Function IsolationName(iso As Integer) As String
        Select Case iso
            Case 1 : Return "READ UNCOMMITTED"
            Case 2 : Return "READ COMMITTED"
            Case 3, 5 : Return "REPEATABLE READ"
            Case 4 : Return "SERIALIZABLE"
        End Select
        Return Nothing
    End Function

    ' ---------------------------------------------------------------- errors

    ''' <summary>An ERROR token, class 16, with MariaDB's message and a SQL Server number.</summary>
    Private Sub WriteError(ex As Exception, procName As String)
        Dim number = 50000, message = ex.Message
        If TypeOf ex Is StandInException Then
            number = DirectCast(ex, StandInException).Number
        ElseIf TypeOf ex Is MySqlException Then
            Select Case DirectCast(ex, MySqlException).Number
                Case 1644 : number = 50000   ' SIGNAL ... SET MESSAGE_TEXT: like RAISERROR
                Case 1048 : number = 515
                Case 1062 : number = 2627
                Case 1451, 1452 : number = 547
                Case 1213 : number = 1205
                Case 1205 : number = 1222
                Case 1146 : number = 208
                Case 1054 : number = 207
                Case 1064 : number = 102
                Case 1305 : number = 2812
                Case Else : number = 50000
            End Select
        Else
            Console.Error.WriteLine("request failed: " & ex.ToString())
        End If
        _out.ErrorToken(number, 1, 16, message, procName, 1)
        If TypeOf ex Is MySqlException AndAlso Not _db.State = ConnectionState.Open Then
            Try
                OpenDatabase()
            Catch
            End Try
        End If
    End Sub
End Class

Friend Class StandInException
    Inherits Exception
    Public ReadOnly Number As Integer
    Public Sub New(number As Integer, message As String)
        MyBase.New(message)
        Me.Number = number
    End Sub
End Class
