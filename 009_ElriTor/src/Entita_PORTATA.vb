''' <summary>
''' Represents one PORTATA record and keeps it in step with the Retail database through the PORTATE
''' stored procedures. The constructor sets the starting state from the ID: "" gives an unsaved
''' object, "#" gives an empty object flagged as synced, and any other value loads the row at once.
''' Insert, update and delete all end by calling the private reload, so after a successful write the
''' fields mirror what the database stored. _SYNC tracks this and is cleared by the two editable
''' setters. Insert, update and delete either join a caller's transaction or open and destroy their
''' own connection when tran is Nothing, while shared helpers build lists and single-value lookups.
''' </summary>
Public Class Entita_PORTATA
    Implements ICloneable

    '-------------------------- ATTRIBUTI cablati sulla logica della TABELLA --------------------------
    Private _ID As String = ""
    ''' <summary>
    ''' Company code read back from the row; insert sends AppParameters.Azienda uppercased, and list
    ''' queries filter on the same value.
    ''' </summary>
    Private _KAZI As String = ""
    Private _UTENTE As String = ""
    ''' <summary>
    ''' The Now defaults only hold until a load replaces them with the stored CREATEDON and
    ''' LASTMODIFIED, so an unsaved object shows its construction time.
    ''' </summary>
    Private _CREATEDON As Date = Now
    Private _LASTMODIFIED As Date = Now
    ''' <summary>
    ''' Soft-delete flag; it is sent to SP_PORTATE_UPDATE, so EliminaEntitaNelDB marks the row
    ''' rather than removing it.
    ''' </summary>
    Private _ELIMINATO As Boolean = False
    '-------------------------- ATTRIBUTI legati all'entità --------------------------
    Private _DENOMINAZIONE As String = ""
    ''' <summary>
    ''' Position in the list ordering; insert receives it as an output parameter, and the ORDINE_UP
    ''' and ORDINE_DOWN procedures change it.
    ''' </summary>
    Private _ORDINE As Integer = 0
    '-------------------------- ATTRIBUTI di servizio --------------------------
    Private _SYNC As Boolean = False
    Private Const _ENTITYNAME As String = "PORTATA"
    Private Const _SPNAME As String = "PORTATE"
    ''' <summary>
    ''' Kept only in memory: no method in this class reads it or sends it to the database, unlike
    ''' _ELIMINATO.
    ''' </summary>
    Private _LOGICALDELETED As Boolean = False

    '-------------------------- PROPRIETA cablate sulla logica della TABELLA --------------------------
    Public ReadOnly Property ID() As String
        Get
            Return _ID
        End Get
    End Property
    Public ReadOnly Property KAZI() As String
        Get
            Return _KAZI
        End Get
    End Property
    '-------------------------- PROPRIETA legate all'entità --------------------------
    Public Property DENOMINAZIONE() As String
        Get
            Return _DENOMINAZIONE
        End Get
        Set(ByVal Value As String)
            _DENOMINAZIONE = Value
            ' Any change marks the object out of step until the next write reloads it.
            _SYNC = False
        End Set
    End Property
    Public Property ORDINE() As Integer
        Get
            Return _ORDINE
        End Get
        Set(ByVal Value As Integer)
            ' ORDINE is not among the update parameters, so a value set here is replaced by the
            ' stored one when AggiornaEntitaNelDB reloads; AumentaOrdine and DiminuisciOrdine are
            ' the methods that move it in the database.
            _ORDINE = Value
            _SYNC = False
        End Set
    End Property
    '-------------------------- PROPRIETA di servizio --------------------------
    Public ReadOnly Property SYNC() As Boolean
        Get
            Return _SYNC
        End Get
    End Property
    Public ReadOnly Property ENTITYNAME() As String
        Get
            Return _ENTITYNAME
        End Get
    End Property
    Public Property LOGICALDELETED() As Boolean
        Get
            Return _LOGICALDELETED
        End Get
        Set(ByVal Value As Boolean)
            _LOGICALDELETED = Value
        End Set
    End Property


    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    Public Sub New(ByVal ID As String)
        Try
            ' "#" skips the database and reports SYNC True, which GetMatriceEntita relies on
            ' before filling fields from its own rows; "" leaves _ID empty, the state
            ' InserisciEntitaNelDB requires.
            Select Case ID
                Case "#"
                    _SYNC = True
                    Exit Sub
                Case ""
                    _SYNC = False
                    Exit Sub
            End Select
            _ID = ID
            ' Throws if no row matches, with _ID reset to "" by the load.
            ValorizzaEntitaDaDB()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    Public Sub ValorizzaEntitaDaDB()
        ' Passing Nothing for the transaction makes the private overload open and close its own
        ' connection.
        ValorizzaEntitaDaDB(Nothing, Nothing)
    End Sub
    Private Sub ValorizzaEntitaDaDB(ByVal connTran As SqlClient.SqlConnection, ByVal tran As SqlClient.SqlTransaction)
        ' Nothing to load for an unsaved object; an ID made only of spaces counts as empty.
        If _ID.Trim = "" Then
            Exit Sub
        End If
        Dim conn As SqlClient.SqlConnection = connTran
        ' Without a transaction connTran is ignored and a new connection is built; with one, the
        ' caller's connection is used and must already be open.
        If IsNothing(tran) Then
            conn = New SqlClient.SqlConnection
        End If
        Dim dr As SqlClient.SqlDataReader = Nothing
        Try
            If IsNothing(tran) Then
                conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
                conn.Open()
            End If
            Dim myPar(0) As SqlClient.SqlParameter
            myPar(0) = GestioneDB.GetPar__IN("@ID", _ID, SqlDbType.NChar, 16)
            GestioneDB.FillReaderBySPInTransazione(conn, tran, "SP_PORTATE_SELECT", myPar, dr)
            ' Every returned row overwrites the same fields, so if the procedure returned several
            ' rows the last one would win.
            If dr.HasRows Then
                While dr.Read
                    With Me
                        ._KAZI = dr("KAZI")
                        ._DENOMINAZIONE = dr("DENOMINAZIONE")
                        ._ORDINE = dr("ORDINE")
                        ._UTENTE = dr("UTENTE")
                        ._CREATEDON = dr("CREATEDON")
                        ._LASTMODIFIED = dr("LASTMODIFIED")
                        ._ELIMINATO = dr("ELIMINATO")
                    End With
                End While
            Else
                ' The ID is cleared before throwing so the object falls back to the unsaved state,
                ' where updates, deletes and reorders exit at once and an insert would be allowed.
                Dim codiceNonTrovato As String = _ID
                _ID = ""
                Throw New SystemException("Recupero PORTATA con codice (" & codiceNonTrovato & ") da DB non riuscito")
            End If
            dr.Close()
            dr.Dispose()
            ' Reached only when a row was read, so SYNC becomes True solely after a successful
            ' load.
            _SYNC = True
        Catch ex As Exception
            Throw ex
        Finally
            ' An owned connection is destroyed; on a shared connection only the reader is closed
            ' so the caller's transaction can keep issuing commands.
            If IsNothing(tran) Then
                GestioneDB.DestroyConnection(conn)
            ElseIf Not IsNothing(dr) AndAlso Not dr.IsClosed Then
                dr.Close()
            End If
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    Public Sub InserisciEntitaNelDB(Optional ByVal conn As SqlClient.SqlConnection = Nothing, Optional ByVal tran As SqlClient.SqlTransaction = Nothing)
        ' Insert only runs for an object that has no ID yet; a loaded object returns without
        ' writing.
        If _ID.Trim <> "" Then
            Exit Sub
        End If
        ' As in the update method, a conn passed without tran is replaced by a fresh connection.
        If IsNothing(tran) Then
            conn = New SqlClient.SqlConnection
        End If
        Try
            If IsNothing(tran) Then
                conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
                conn.Open()
            End If
            Dim myPar(5) As SqlClient.SqlParameter
            ' The procedure generates the ID and the ORDINE position; both come back as output
            ' parameters read right after execution.
            myPar(0) = GestioneDB.GetPar_OUT("@ID", "", SqlDbType.NChar, 16)
            myPar(1) = GestioneDB.GetPar__IN("@KCLI", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            myPar(2) = GestioneDB.GetPar__IN("@KAZI", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            ' The current user code is recorded with the row, on insert and again on every update.
            myPar(3) = GestioneDB.GetPar__IN("@UTENTE", Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            myPar(4) = GestioneDB.GetPar__IN("@DENOMINAZIONE", _DENOMINAZIONE, SqlDbType.NVarChar, 200)
            myPar(5) = GestioneDB.GetPar_OUT("@ORDINE", 0, SqlDbType.Int, 0)

            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_PORTATE_INSERT", myPar, 0)
            _ID = myPar(0).Value
            _ORDINE = myPar(5).Value
            ' The reload fills KAZI, UTENTE and the dates from the database. It runs inside tran
            ' when one is given.
            ValorizzaEntitaDaDB(conn, tran)
        Catch ex As Exception
            Throw ex
        Finally
            If IsNothing(tran) Then
                GestioneDB.DestroyConnection(conn)
            End If
        End Try
    End Sub

    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    Public Sub AggiornaEntitaNelDB(Optional ByVal conn As SqlClient.SqlConnection = Nothing, Optional ByVal tran As SqlClient.SqlTransaction = Nothing)
        ' Only rows already in the database can be updated.
        If _ID.Trim = "" Then
            Exit Sub
        End If
        If IsNothing(tran) Then
            conn = New SqlClient.SqlConnection
        End If
        Try
            If IsNothing(tran) Then
                conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
                conn.Open()
            End If
            Dim myPar(3) As SqlClient.SqlParameter
            myPar(0) = GestioneDB.GetPar__IN("@ID", _ID, SqlDbType.NChar, 16)
            myPar(1) = GestioneDB.GetPar__IN("@UTENTE", Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            ' Sending the current flag means a plain update keeps the deleted state, and
            ' EliminaEntitaNelDB reuses this method to set it.
            myPar(2) = GestioneDB.GetPar__IN("@ELIMINATO", _ELIMINATO, SqlDbType.Bit, 0)
            myPar(3) = GestioneDB.GetPar__IN("@DENOMINAZIONE", _DENOMINAZIONE, SqlDbType.NVarChar, 200)

            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_PORTATE_UPDATE", myPar, 0)
            ' The reload uses the same connection and transaction, picking up LASTMODIFIED and
            ' UTENTE as the procedure wrote them.
            ValorizzaEntitaDaDB(conn, tran)
        Catch ex As Exception
            Throw ex
        Finally
            If IsNothing(tran) Then
                GestioneDB.DestroyConnection(conn)
            End If
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    Public Sub EliminaEntitaNelDB(Optional ByVal conn As SqlClient.SqlConnection = Nothing, Optional ByVal tran As SqlClient.SqlTransaction = Nothing)
        If _ID.Trim = "" Then
            Exit Sub
        End If
        Try
            ' The flag is set before the write; if the update throws, the in-memory object stays
            ' marked deleted while the row is unchanged.
            _ELIMINATO = True

            AggiornaEntitaNelDB(conn, tran)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    Public Shared Function GetMatriceEntita() As Entita_PORTATA()
        Dim matrice() As Entita_PORTATA = Nothing
        Try
            ' An empty filter with ricercaPer 1 is passed to the procedure for the current
            ' company; Select() with no arguments returns all rows of the resulting table.
            Dim myRows() As DataRow = GetDataTableEntita("", 1).Select()

            ' With no rows matrice stays Nothing, so callers receive Nothing rather than an empty
            ' array.
            If myRows.Length > 0 Then
                ReDim matrice(myRows.Length - 1)
                Dim myRow As DataRow = Nothing
                Dim i As Integer = 0
                For Each myRow In myRows
                    ' "#" avoids one database query per row; fields are copied from the list row,
                    ' and the object reports SYNC True.
                    matrice(i) = New Entita_PORTATA("#")
                    With matrice(i)
                        ._ID = myRow("ID")
                        ._KAZI = myRow("KAZI")
                        ._DENOMINAZIONE = myRow("DENOMINAZIONE")
                        ._ORDINE = myRow("ORDINE")
                        ._UTENTE = myRow("UTENTE")
                        ._CREATEDON = myRow("CREATEDON")
                        ._LASTMODIFIED = myRow("LASTMODIFIED")
                        ._ELIMINATO = myRow("ELIMINATO")
                    End With
                    ' i tracks the array slot, so with 3 rows the objects land at indexes 0, 1 and
                    ' 2 of the array sized by ReDim matrice(2).
                    i = i + 1
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return matrice
    End Function
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    Public Shared Function GetDataTableEntita(ByVal filtro As String, ByVal ricercaPer As Integer) As DataTable
        ' The connection is opened here and destroyed in Finally whatever the outcome; the table
        ' is returned even when empty.
        Dim tabella As New DataTable("RISULTATI")
        Dim connection As SqlClient.SqlConnection = New SqlClient.SqlConnection
        tabella.Clear()
        Try
            connection.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            connection.Open()
            Dim myPar(2) As SqlClient.SqlParameter
            ' Results are restricted to the current company; filtro and ricercaPer are passed
            ' through unchanged for the procedure to interpret.
            myPar(0) = GestioneDB.GetPar__IN("@KAZI", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            myPar(1) = GestioneDB.GetPar__IN("@filtro", filtro, SqlDbType.NVarChar, 200)
            myPar(2) = GestioneDB.GetPar__IN("@ricercaPer", ricercaPer, SqlDbType.Int, 0)
            GestioneDB.FillDataTableBySPInTransazione(connection, Nothing, "SP_PORTATE_SELECT_FULL", myPar, tabella)
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.DestroyConnection(connection)
        End Try
        Return tabella
    End Function
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Try
            ' MemberwiseClone copies fields; as every field is a String, Date, Boolean or Integer,
            ' the copy can be edited without affecting the source, though both share the same ID
            ' and write to the same row.
            Return Me.MemberwiseClone()
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    Public Sub AumentaOrdine()
        ' Reordering requires a stored row.
        If _ID.Trim = "" Then
            Exit Sub
        End If
        Dim conn As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Try
            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()
            Dim myPar(0) As SqlClient.SqlParameter
            myPar(0) = GestioneDB.GetPar__IN("@ID", _ID, SqlDbType.NChar, 16)

            ' Runs outside any transaction, on this method's own connection.
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_PORTATE_ORDINE_UP", myPar, 0)
            ' The reload opens a second connection of its own while conn is still open, then
            ' refreshes ORDINE with the value the procedure wrote.
            ValorizzaEntitaDaDB()
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    Public Sub DiminuisciOrdine()
        If _ID.Trim = "" Then
            Exit Sub
        End If
        Dim conn As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Try
            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()
            Dim myPar(0) As SqlClient.SqlParameter
            myPar(0) = GestioneDB.GetPar__IN("@ID", _ID, SqlDbType.NChar, 16)

            ' Same steps as AumentaOrdine, with the procedure that moves the row the other way.
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_PORTATE_ORDINE_DOWN", myPar, 0)
            ValorizzaEntitaDaDB()
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    Public Shared Function GetDENOMINAZIONE(ByVal ID As String) As String
        Dim myEntita As String = ""
        Try
            ' Builds a full instance, so "#" or "" yield "" without a query and an unknown ID
            ' throws instead of returning a default.
            Dim myClasse As New Entita_PORTATA(ID)
            myEntita = myClasse.DENOMINAZIONE
            myClasse = Nothing
        Catch ex As Exception
            Throw ex
        End Try
        Return myEntita
    End Function
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    Public Shared Function GetORDINE(ByVal ID As String) As Integer
        Dim myEntita As Integer = 0
        Try
            ' Same rules as GetDENOMINAZIONE: "#" and "" give 0, and an unknown ID raises the load
            ' exception.
            Dim myClasse As New Entita_PORTATA(ID)
            myEntita = myClasse.ORDINE
            myClasse = Nothing
        Catch ex As Exception
            Throw ex
        End Try
        Return myEntita
    End Function
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------
End Class
