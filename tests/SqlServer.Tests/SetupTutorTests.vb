Imports System.Data.SqlClient
Imports Xunit

''' <summary>SetupTutor's job: its script runner creates the database from create_dbgestionale.sql.</summary>
Public Class SetupTutorTests

    ''' <summary>
    ''' The repository root sits four folders above the test assembly's folder, and the script path
    ''' is built from it.
    ''' </summary>
    Friend Shared ReadOnly Radice As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))

    <Fact>
    Public Sub ScriptCreatesDatabaseThroughNamedInstance()
        ' the connection SetupTutor's Principale builds: named instance, master, SQL login
        Dim master As New SqlConnection("SERVER=.\NEGOZIO_SQLEXP;DATABASE=master;UID=sa;PWD=sa;")
        master.Open()
        ' The folder is passed with a trailing separator and the file name separately.
        Dim script = LeggiFile(IO.Path.Combine(Radice, "003_SetupTutor", "db_base") & IO.Path.DirectorySeparatorChar, "create_dbgestionale.sql")
        ' The script runs on master because it creates dbgestionale itself, and 0 is expected.
        Assert.Equal(0, EseguiScriptInTransazione(master, Nothing, script))
        master.Close()

        ' The new database is then reached by address instead of by the named instance.
        Dim db As New SqlConnection("SERVER=127.0.0.1;DATABASE=dbgestionale;UID=sa;PWD=sa;")
        Dim utenti As New DataTable
        FillDataTableBySPInTransazione(db, Nothing, "SP_SELECT_NOME_UTENTE", Nothing, utenti)
        Assert.Contains("ADMIN", utenti.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
    End Sub

End Class
