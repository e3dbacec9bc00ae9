' Stand-in for SQL Server: (re)creates the database the way SetupTutor does. It reads the script
' with SetupTutor's GestioneFiles.LeggiFile and runs it against master with GestioneDB's
' EseguiScriptInTransazione, which splits it on lines GO into batches.
'   mono Loader.exe <folder ending in /> create_dbgestionale.sql [connection string]
Module Loader
    Function Main(args As String()) As Integer
        If Not IO.File.Exists(args(0) & args(1)) Then
            Console.Error.WriteLine("script not found: " & args(0) & args(1))
            Return 1
        End If
        Dim connessione As New SqlClient.SqlConnection(If(args.Length > 2, args(2), "SERVER=127.0.0.1;DATABASE=master;UID=sa;PWD=sa;"))
        Try
            connessione.Open()
            Dim righe As Integer = 0
            EseguiScriptInTransazione(connessione, Nothing, LeggiFile(args(0), args(1)), righe)
            Console.WriteLine("database script loaded: " & args(1))
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine("database script failed: " & ex.Message)
            Return 1
        Finally
            connessione.Close()
        End Try
    End Function
End Module
