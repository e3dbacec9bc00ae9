Imports System.IO
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports Xunit

''' <summary>
''' SetupTutor run as a program from a run folder laid out as 003_SetupTutor/start lays it out: it
''' creates the database from create_dbgestionale.sql through the SQL Server stand-in, then stops
''' at the Windows service step (no host under Mono).
''' </summary>
Public Class SetupTutorTests
    Private Const DB As String = "SERVER=127.0.0.1;DATABASE=dbgestionale;UID=sa;PWD=sa;"

    <DllImport("libc")>
    Private Shared Function symlink(ByVal target As String, ByVal linkpath As String) As Integer
    End Function

    Private Shared Function Valore(ByVal sql As String) As Object
        Using cn As New SqlConnection(DB)
            cn.Open()
            Dim cmd = cn.CreateCommand()
            cmd.CommandText = sql
            Return cmd.ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub CreatesTheDatabaseFromTheScript()
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not Directory.Exists(Path.Combine(d.FullName, "003_SetupTutor"))
            d = d.Parent
        End While
        Dim script = Path.Combine(d.FullName, "003_SetupTutor", "db_base", "create_dbgestionale.sql")
        Dim run = Path.Combine(Path.GetTempPath(), "setuptutor-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(run, "c:", "progetti_retail", "Componenti_Setup", "db_base", "mdf_ldf"))
        symlink(script, Path.Combine(run, "c:", "progetti_retail", "Componenti_Setup", "db_base", "create_dbgestionale.sql"))
        symlink(script, Path.Combine(run, "c:\progetti_retail\Componenti_Setup\db_base\create_dbgestionale.sql"))

        ' a table the script does not make: gone once the database is made again
        Valore("CREATE TABLE SETUPTUTOR_PROVA (ID INT)")

        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SetupTutor.exe") & """")
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.WorkingDirectory = run
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim uscita As String
        Using p = Process.Start(psi)
            uscita = p.StandardOutput.ReadToEnd()
            If Not p.WaitForExit(120000) Then p.Kill()
        End Using

        Assert.Null(Valore("SELECT TABLE_NAME FROM information_schema.TABLES WHERE TABLE_SCHEMA = 'dbgestionale' AND TABLE_NAME = 'setuptutor_prova'"))
        Assert.Equal("ADMIN", CStr(Valore("SELECT UTENTE FROM OPERATORI WHERE UTENTE = 'ADMIN'")))
        Assert.Contains(Directory.GetDirectories(run), Function(c) c.EndsWith("/c:\dbgestionale\"))
        ' the program ends at the service step, after the database
        Assert.Contains("ServiceController.get_CanStop", uscita)
    End Sub
End Class
