Imports System.Data.SqlClient
Imports Xunit

''' <summary>ElriTor's GestioneDB helpers, as every part uses them, over the SQL Server stand-in.</summary>
Public Class ElriTorDbTests

    ''' <summary>
    ''' Each test builds its own connection from this string, against the dbgestionale database with
    ''' the sa login.
    ''' </summary>
    Private Const Connessione As String = "SERVER=127.0.0.1;DATABASE=dbgestionale;UID=sa;PWD=sa;"

    ''' <summary>
    ''' Runs SP_LOGIN_UTENTE for user ADMIN with the given password inside the caller's transaction.
    ''' It returns the parameter array so the caller reads the outputs by position: index 2 is the
    ''' operator code, 3 the operator type and 5 the logged-in flag.
    ''' </summary>
    Private Shared Function Login(conn As SqlConnection, tr As SqlTransaction, password As String) As SqlParameter()
        Dim par() As SqlParameter = {
            ElriTor.GestioneDB.GetPar__IN("@UTENTE", "ADMIN", SqlDbType.VarChar, 100),
            ElriTor.GestioneDB.GetPar__IN("@PASSWORD", password, SqlDbType.VarChar, 20),
            ElriTor.GestioneDB.GetPar_OUT("@CODOPERATORE", "", SqlDbType.NChar, 16),
            ElriTor.GestioneDB.GetPar_OUT("@CODTIPOLOGIAOPERATORE", "", SqlDbType.NChar, 16),
            ElriTor.GestioneDB.GetPar_OUT("@CODAZIENDA", "", SqlDbType.NChar, 16),
            ElriTor.GestioneDB.GetPar_OUT("@LOGGATO", 0, SqlDbType.Bit, 0)}
        ' The helper must return 0 for a refused password too, so a failed login shows only in the
        ' @LOGGATO output and not as an error or a non-zero result.
        Assert.Equal(0, ElriTor.GestioneDB.EseguiSPInTransazione(conn, tr, "SP_LOGIN_UTENTE", par, 0))
        Return par
    End Function

    <Fact>
    Public Sub ProcedureInTransactionReturnsOutputParameters()
        Using conn As New SqlConnection(Connessione)
            conn.Open()
            ' Both logins share one transaction, and the outputs are read after the commit because
            ' the values already sit in the returned parameter objects.
            Dim tr = conn.BeginTransaction(IsolationLevel.ReadUncommitted)
            Dim ok = Login(conn, tr, "1234")
            Dim refused = Login(conn, tr, "0000")
            tr.Commit()
            Assert.Equal(True, ok(5).Value)
            Assert.Equal("OPE0000000000001", ok(2).Value)
            Assert.Equal("TOP0000000000001", ok(3).Value)
            Assert.Equal(False, refused(5).Value)
        End Using
    End Sub

    <Fact>
    Public Sub FillDataTableBySPFillsTable()
        Using conn As New SqlConnection(Connessione)
            Dim tabella As New DataTable
            ' This connection is never opened and no transaction is given, so the test expects the
            ' helper to fill the table from a closed connection.
            Dim par() As SqlParameter = {ElriTor.GestioneDB.GetPar__IN("@code", "TOP0000000000001", SqlDbType.NChar, 16)}
            ElriTor.GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_SELECT_FULL_TIPOLOGIAOPERATORE_FROM_CODICE", par, tabella)
            Assert.Equal(1, tabella.Rows.Count)
            Assert.Equal("AMMINISTRATORE", tabella.Rows(0)("DENOMINAZIONE"))
            Assert.Equal(True, tabella.Rows(0)("TASTO_ARTICOLI"))
        End Using
    End Sub

    ''' <summary>
    ''' Builds the inputs for SP_IMPOSTAZIONI_UPDATE. The workstation code also keys the rows
    ''' RigheImpostazioni counts, so each test uses its own code (ROLLBACK, ERRORE, NESSUNA) and
    ''' does not see another test's rows.
    ''' </summary>
    Private Shared Function Impostazioni(operatore As String, postazione As String) As SqlParameter()
        Return {ElriTor.GestioneDB.GetPar__IN("@codOperatore", operatore, SqlDbType.NChar, 16),
                ElriTor.GestioneDB.GetPar__IN("@codPostazione", postazione, SqlDbType.NChar, 10),
                ElriTor.GestioneDB.GetPar__IN("@sezioneInAggiornamento", 2, SqlDbType.Int, 0),
                ElriTor.GestioneDB.GetPar__IN("@VENDITALIBERAREPARTI_BLOCCATA", True, SqlDbType.Bit, 0)}
    End Function

    ''' <summary>
    ''' Counts the settings rows for operator OPE0000000000001 at one workstation. Passing the open
    ''' transaction shows its uncommitted writes, and passing Nothing shows only committed data.
    ''' </summary>
    Private Shared Function RigheImpostazioni(conn As SqlConnection, tr As SqlTransaction, postazione As String) As Integer
        Dim tabella As New DataTable
        Dim par() As SqlParameter = {ElriTor.GestioneDB.GetPar__IN("@CODOPERATORE", "OPE0000000000001", SqlDbType.NChar, 16),
                                     ElriTor.GestioneDB.GetPar__IN("@CODPOSTAZIONE", postazione, SqlDbType.NChar, 10)}
        ElriTor.GestioneDB.FillDataTableBySPInTransazione(conn, tr, "SP_IMPOSTAZIONI_SELECT", par, tabella)
        Return tabella.Rows.Count
    End Function

    <Fact>
    Public Sub RolledBackTransactionLeavesNoRow()
        Using conn As New SqlConnection(Connessione)
            conn.Open()
            Dim tr = conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Dim righe As Integer = 0
            ' The assertion below expects righe to come back as 1, the number of rows the
            ' procedure wrote.
            ElriTor.GestioneDB.EseguiSPInTransazione(conn, tr, "SP_IMPOSTAZIONI_UPDATE", Impostazioni("OPE0000000000001", "ROLLBACK"), righe)
            Assert.Equal(1, righe)
            Assert.Equal(1, RigheImpostazioni(conn, tr, "ROLLBACK"))
            tr.Rollback()
            ' After the rollback, a read outside any transaction must find no row, so the update
            ' was undone.
            Assert.Equal(0, RigheImpostazioni(conn, Nothing, "ROLLBACK"))
        End Using
    End Sub

    <Fact>
    Public Sub ProcedureErrorReachesCatchWithMessage()
        Using conn As New SqlConnection(Connessione)
            conn.Open()
            Dim caught As SqlException = Nothing
            Try
                ' no operator code (nobody logged in yet): the procedure's INSERT fails
                ElriTor.GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_IMPOSTAZIONI_UPDATE", Impostazioni(Nothing, "ERRORE"), 0)
            Catch ex As SqlException
                caught = ex
            End Try
            Assert.NotNull(caught)
            ' The null-column failure is expected at severity class 16 with the server's own
            ' message text.
            Assert.Equal(16, caught.Class)
            Assert.Equal("Column 'CODOPERATORE' cannot be null", caught.Errors(0).Message)
            ' the connection stays usable after a class-16 error
            Assert.Equal(0, RigheImpostazioni(conn, Nothing, "NESSUNA"))
        End Using
    End Sub

End Class
