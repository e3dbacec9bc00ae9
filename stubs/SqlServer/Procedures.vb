' Stand-in for SQL Server (not part of the product): what the front knows of MariaDB's procedures,
' read from information_schema and kept until a batch creates or drops a routine or a database.
Imports System.Collections.Concurrent
Imports MySqlConnector

Friend Class ProcParam
    Public Name As String
    Public Mode As String   ' IN, OUT, INOUT
End Class

Friend Class ProcInfo
    Public QuotedName As String
    Public NoCount As Boolean
    Public Params As New List(Of ProcParam)

    ''' <summary>Position of the code's @X: the procedure's p_X or X, case-insensitive.</summary>
    Public Function IndexOf(clientName As String) As Integer
        Dim n = clientName.TrimStart("@"c)
        For i = 0 To Params.Count - 1
            If String.Equals(Params(i).Name, "p_" & n, StringComparison.OrdinalIgnoreCase) OrElse
               String.Equals(Params(i).Name, n, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function
End Class

Friend Module Procedures
    Private ReadOnly Cache As New ConcurrentDictionary(Of String, ProcInfo)

    Public Sub Clear()
        Cache.Clear()
    End Sub

    ''' <summary>The procedure called by name ("dbo.X", "[X]", "db.dbo.X", "X;1"), or Nothing.</summary>
    Public Function Find(db As MySqlConnection, name As String) As ProcInfo
        Dim parts = name.Split(";"c)(0).Split("."c).Select(Function(p) p.Trim().Trim("["c, "]"c)).ToArray()
        Dim routine = parts(parts.Length - 1)
        ' MariaDB names hold at most 64 characters: a longer T-SQL name stands under its first 64.
        If routine.Length > 64 Then routine = routine.Substring(0, 64)
        Dim schema As String = If(parts.Length >= 3 AndAlso parts(0) <> "", parts(0), Nothing)
        If schema Is Nothing Then
            Using cmd As New MySqlCommand("SELECT DATABASE()", db)
                Dim cur = cmd.ExecuteScalar()
                If cur Is Nothing OrElse TypeOf cur Is DBNull Then Return Nothing
                schema = CStr(cur)
            End Using
        End If
        Dim key = (schema & "." & routine).ToLowerInvariant()
        Dim info As ProcInfo = Nothing
        If Cache.TryGetValue(key, info) Then Return info

        Using cmd As New MySqlCommand("SELECT ROUTINE_NAME, ROUTINE_COMMENT FROM information_schema.ROUTINES " &
                                      "WHERE ROUTINE_SCHEMA = @s AND ROUTINE_NAME = @n AND ROUTINE_TYPE = 'PROCEDURE'", db)
            cmd.Parameters.AddWithValue("@s", schema)
            cmd.Parameters.AddWithValue("@n", routine)
            Using r = cmd.ExecuteReader()
                If Not r.Read() Then Return Nothing
                info = New ProcInfo With {
                    .QuotedName = "`" & schema.Replace("`", "``") & "`.`" & r.GetString(0).Replace("`", "``") & "`",
                    .NoCount = If(r.IsDBNull(1), "", r.GetString(1)).ToUpperInvariant().Contains("NOCOUNT")}
            End Using
        End Using
        Using cmd As New MySqlCommand("SELECT PARAMETER_NAME, PARAMETER_MODE FROM information_schema.PARAMETERS " &
                                      "WHERE SPECIFIC_SCHEMA = @s AND SPECIFIC_NAME = @n AND ROUTINE_TYPE = 'PROCEDURE' " &
                                      "AND ORDINAL_POSITION > 0 ORDER BY ORDINAL_POSITION", db)
            cmd.Parameters.AddWithValue("@s", schema)
            cmd.Parameters.AddWithValue("@n", routine)
            Using r = cmd.ExecuteReader()
                While r.Read()
                    info.Params.Add(New ProcParam With {.Name = r.GetString(0), .Mode = r.GetString(1).ToUpperInvariant()})
                End While
            End Using
        End Using
        Cache(key) = info
        Return info
    End Function
End Module
