' Stand-in for SQL Server (not part of the product): the few T-SQL forms of the suite's inline SQL
' that MariaDB (sql_mode MSSQL) does not take, rewritten before the text is handed on. Procedures
' are written for MariaDB and pass through unchanged.
Imports System.Text.RegularExpressions

Friend Module TSql
    Private ReadOnly Opt As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.CultureInvariant

    ' IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[T]') AND type in (N'U')) DROP TABLE T
    Private ReadOnly DropIfExists As New Regex("\bIF\s+EXISTS\s*\(\s*SELECT\s+\*\s+FROM\s+sys\.objects\b.*?\bDROP\s+TABLE\s+", Opt)
    ' DELETE T WHERE ...  (T-SQL lets FROM out)
    Private ReadOnly DeleteNoFrom As New Regex("\bDELETE\s+(?!FROM\b)([\w\[\]\.""`]+)\s+WHERE\b", Opt)
    ' dbo.T, [dbo].[T]: MariaDB would take dbo for a database
    Private ReadOnly DboSchema As New Regex("(\[dbo\]|\bdbo)\s*\.\s*(?=[\[\w""`])", Opt)
    Private ReadOnly NoCountSet As New Regex("\bSET\s+NOCOUNT\s+(ON|OFF)\s*;?", Opt)
    ' a text that is only a procedure name (CommandType.Text with "SP_...")
    Private ReadOnly BareName As New Regex("^\s*((?:\[?\w+\]?\.){0,2}\[?\w+\]?)\s*;?\s*$", Opt)
    Private ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "COMMIT", "ROLLBACK", "BEGIN", "END", "START", "SHOW", "HELP", "DO", "CHECKPOINT", "UNLOCK", "FLUSH"}
    Private ReadOnly Comments As New Regex("--[^\n]*|/\*.*?\*/", Opt)
    Private ReadOnly RoutineDdl As New Regex("\b(CREATE|DROP|ALTER)\s+(OR\s+REPLACE\s+)?(DEFINER\s*=\s*\S+\s+)?(PROCEDURE|FUNCTION|DATABASE|SCHEMA)\b", Opt)

    ''' <summary>The text MariaDB takes; noCount is set when the text switches SET NOCOUNT.</summary>
    Public Function Rewrite(sql As String, ByRef noCount As Boolean?) As String
        Dim m = NoCountSet.Match(sql)
        If m.Success Then
            noCount = m.Groups(1).Value.Equals("ON", StringComparison.OrdinalIgnoreCase)
            sql = NoCountSet.Replace(sql, "")
        End If
        Dim bare = BareName.Match(sql)
        If bare.Success AndAlso Not Keywords.Contains(bare.Groups(1).Value) Then
            Return "CALL " & DboSchema.Replace(bare.Groups(1).Value, "").Replace("[", "`").Replace("]", "`") & "()"
        End If
        sql = DropIfExists.Replace(sql, "DROP TABLE IF EXISTS ")
        sql = DeleteNoFrom.Replace(sql, "DELETE FROM $1 WHERE")
        sql = DboSchema.Replace(sql, "")
        Return sql
    End Function

    Public Function IsEmpty(sql As String) As Boolean
        Return Comments.Replace(sql, "").Trim().Trim(";"c).Trim() = ""
    End Function

    Public Function DefinesRoutines(sql As String) As Boolean
        Return RoutineDdl.IsMatch(sql)
    End Function
End Module
