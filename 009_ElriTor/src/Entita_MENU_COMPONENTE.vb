' Keeps one MENU_COMPONENTE row in memory and moves it to and from the Retail database through
' stored procedures named "SP_MENU_COMPONENTI_" plus SELECT, INSERT, UPDATE or SELECT_FULL. The
' constructor decides whether the object is new, loaded by ID or a blank shell.
' InserisciEntitaNelDB then fills the ID of a new row, while AggiornaEntitaNelDB and
' EliminaEntitaNelDB need an ID to act. After an insert, or an update that does not delete, the
' row is read back, so server-set fields such as KAZI, UTENTE and the timestamps replace local
' values. Each write method either opens its own connection or, when given a transaction, runs on
' the caller's connection and leaves it open.
Imports ElriTor.GestioneDB
Imports ElriTor.AppParameters
Imports ElriTor.Libreria_Impostazioni

Public Class Entita_MENU_COMPONENTE
    Implements ICloneable
    ''' <summary>
    ''' Empty until the row is loaded or inserted; every write method checks it to tell a new row
    ''' from a saved one.
    ''' </summary>
    Private _ID As String = ""
    Private _KAZI As String = ""
    Private _UTENTE As String = ""
    ''' <summary>
    ''' Only a placeholder: a load from the database overwrites both timestamps with the server
    ''' values.
    ''' </summary>
    Private _CREATEDON As DateTime = Now
    Private _LASTMODIFIED As DateTime = Now
    Private _ELIMINATO As Boolean = False
    Private _IDMENU As String = ""
    Private _QTA As Integer
    Private _IDPORTATA As String = ""

    ''' <summary>
    ''' True when the fields match the last read from the database; the three editable setters clear
    ''' it, and each successful load sets it.
    ''' </summary>
    Private _SYNC As Boolean = False

    Private Const _ENTITYNAME As String = "MENU_COMPONENTE"
    ''' <summary>
    ''' Prefix for the stored procedure names, which differ from the entity name used in error
    ''' messages.
    ''' </summary>
    Private Const _SPNAME As String = "MENU_COMPONENTI"

#Region " PROPRIETA'"
    ''' <summary>
    ''' Read-only because it is set only from the database, either on load or from the output
    ''' parameter of the insert.
    ''' </summary>
    Public ReadOnly Property ID As String
        Get
            Return _ID
        End Get
    End Property

    Public ReadOnly Property KAZI As String
        Get
            Return _KAZI
        End Get
    End Property

    Public Property IDMENU As String
        Get
            Return _IDMENU
        End Get
        Set(value As String)
            _IDMENU = value
            _SYNC = False
        End Set
    End Property

    Public Property QTA As Integer
        Get
            Return _QTA
        End Get
        Set(value As Integer)
            _QTA = value
            _SYNC = False
        End Set
    End Property

    Public Property IDPORTATA As String
        Get
            Return _IDPORTATA
        End Get
        Set(value As String)
            _IDPORTATA = value
            _SYNC = False
        End Set
    End Property


    Public ReadOnly Property SYNC As Boolean
        Get
            Return (_SYNC)
        End Get
    End Property

    Public ReadOnly Property ENTITYNAME As String
        Get
            Return _ENTITYNAME
        End Get
    End Property

    ''' <summary>
    ''' Not read or written by any database method here; deletion goes through _ELIMINATO instead.
    ''' </summary>
    Private _LOGICALDELETED As Boolean = False
    Public Property LOGICALDELETED As Boolean
        Get
            Return _LOGICALDELETED
        End Get
        Set(value As Boolean)
            _LOGICALDELETED = value
        End Set
    End Property
#End Region

    Public Sub New(ByVal ID As String)
        MyBase.New()

        Try

            ' "#" builds an empty shell marked as synchronized with no database access, as
            ' GetMatriceEntita does before filling fields directly; "" builds a new unsaved row;
            ' any other value is taken as an ID and loaded at once, throwing if no row is found.
            Select Case ID
                Case "#"
                    _SYNC = True
                    Exit Sub
                Case ""
                    _SYNC = False
                    Exit Sub
                Case Else
                    _ID = ID
            End Select

            Me.ValorizzaEntitaDaDB()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub ValorizzaEntitaDaDB()
        ' No ID means nothing to load, so a new entity returns quietly.
        If _ID.Trim = "" Then Exit Sub
        Dim ccConn As Data.SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim cmdRead As SqlClient.SqlDataReader = Nothing
        Try
            ccConn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            ccConn.Open()

            Dim par(0) As SqlClient.SqlParameter
            par(0) = GetPar__IN("@ID", _ID, SqlDbType.NChar, 16)

            ' The reader comes back through the last argument, already open on ccConn.
            FillReaderBySPInTransazione(ccConn, Nothing, "SP_" & _SPNAME & "_SELECT", par, cmdRead)


            If cmdRead.HasRows Then
                ' Each row read overwrites the fields, so if the procedure returned more than one
                ' row the last one wins.
                While cmdRead.Read()
                    With Me
                        ._KAZI = cmdRead.Item("KAZI")
                        ._IDMENU = cmdRead.Item("IDMENU")
                        ._QTA = cmdRead.Item("QTA")
                        ._IDPORTATA = cmdRead.Item("IDPORTATA")
                        ._UTENTE = cmdRead.Item("UTENTE")
                        ._CREATEDON = cmdRead.Item("CREATEDON")
                        ._LASTMODIFIED = cmdRead.Item("LASTMODIFIED")
                        ._ELIMINATO = cmdRead.Item("ELIMINATO")
                    End With
                End While
            Else
                ' The ID is cleared before throwing, so the object now counts as new and a later
                ' InserisciEntitaNelDB would insert it instead of updating the missing row.
                Dim idNonTrovato As String = _ID
                Me._ID = ""
                Throw New SystemException("Recupero " + _ENTITYNAME + " con codice (" + idNonTrovato + ") da DB non riuscito")
            End If
            cmdRead.Close()
            cmdRead.Dispose()
            ' Reached only after a successful read, since the no-row branch throws first.
            _SYNC = True
        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on success and on failure, so the connection opened here is always released.
            DestroyConnection(ccConn)
        End Try

    End Sub

    ''' <summary>
    ''' Same read as ValorizzaEntitaDaDB but on the caller's open connection and transaction, so an
    ''' insert or update not yet committed is visible; it never opens or closes the connection.
    ''' </summary>
    Private Sub ValorizzaEntitaDaDBInTransazione(ByVal conn As SqlClient.SqlConnection, ByVal tran As SqlClient.SqlTransaction)
        Dim cmdRead As SqlClient.SqlDataReader = Nothing
        Try
            Dim par(0) As SqlClient.SqlParameter
            par(0) = GetPar__IN("@ID", _ID, SqlDbType.NChar, 16)
            FillReaderBySPInTransazione(conn, tran, "SP_" & _SPNAME & "_SELECT", par, cmdRead)
            If Not cmdRead.HasRows Then
                Dim idNonTrovato As String = _ID
                Me._ID = ""
                Throw New SystemException("Recupero " + _ENTITYNAME + " con codice (" + idNonTrovato + ") da DB non riuscito")
            End If
            While cmdRead.Read()
                _KAZI = cmdRead.Item("KAZI")
                _IDMENU = cmdRead.Item("IDMENU")
                _QTA = cmdRead.Item("QTA")
                _IDPORTATA = cmdRead.Item("IDPORTATA")
                _UTENTE = cmdRead.Item("UTENTE")
                _CREATEDON = cmdRead.Item("CREATEDON")
                _LASTMODIFIED = cmdRead.Item("LASTMODIFIED")
                _ELIMINATO = cmdRead.Item("ELIMINATO")
            End While
            _SYNC = True
        Finally
            ' The reader must be closed before the caller sends another command on the same
            ' connection.
            If Not IsNothing(cmdRead) Then cmdRead.Close()
        End Try
    End Sub

    Public Sub InserisciEntitaNelDB(Optional ByVal conn As SqlClient.SqlConnection = Nothing, Optional ByVal tran As SqlClient.SqlTransaction = Nothing)
        ' Insert applies only to a new object; one that already has an ID returns without error.
        If Not _ID.Trim = "" Then Exit Sub
        ' With no transaction any passed connection is replaced by a new one; with a transaction
        ' the caller's conn is used as given and must already be open.
        If IsNothing(tran) Then conn = New SqlClient.SqlConnection
        Try

            'Connessione e apertura
            If IsNothing(tran) Then
                conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
                conn.Open()
            End If

            'Applico la connessione al command    
            Dim par(6) As SqlClient.SqlParameter
            ' Output parameter: the procedure generates the 16-character ID, read back after the
            ' call.
            par(0) = GetPar_OUT("@ID", "", SqlDbType.NChar, 16)
            ' Tenant codes come from the shared settings and are upper-cased; KAZI is sent here
            ' but stored locally only by the reload.
            par(1) = GetPar__IN("@KCLI", Radice.ToUpper, SqlDbType.NChar, 3)
            par(2) = GetPar__IN("@KAZI", Azienda.ToUpper, SqlDbType.NChar, 3)
            par(3) = GetPar__IN("@UTENTE", Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            par(4) = GetPar__IN("@IDMENU", _IDMENU, SqlDbType.NChar, 16)
            par(5) = GetPar__IN("@QTA", _QTA, SqlDbType.Int, 0)
            par(6) = GetPar__IN("@IDPORTATA", _IDPORTATA, SqlDbType.NChar, 16)

            EseguiSPInTransazione(conn, tran, "SP_" & _SPNAME & "_INSERT", par, 0)

            ' From here the object has an ID, so a failure in the reload still leaves it counting
            ' as saved.
            _ID = par(0).Value
            ' This reload reads KAZI, UTENTE and the timestamps set on the server. Without a
            ' transaction it opens its own connection; with one it reads inside the caller's transaction.
            If IsNothing(tran) Then Me.ValorizzaEntitaDaDB() Else Me.ValorizzaEntitaDaDBInTransazione(conn, tran)
        Catch ex As Exception
            Throw ex
        Finally
            ' Only the connection created here is closed; a caller's connection used in a
            ' transaction stays open.
            If IsNothing(tran) Then DestroyConnection(conn)
        End Try
    End Sub

    Public Sub AggiornaEntitaNelDB(Optional ByVal conn As SqlClient.SqlConnection = Nothing, Optional ByVal tran As SqlClient.SqlTransaction = Nothing)

        ' An object never inserted has nothing to update and is skipped silently.
        If _ID.Trim = "" Then Exit Sub

        If IsNothing(tran) Then conn = New SqlClient.SqlConnection

        Try

            'Connessione e apertura
            If IsNothing(tran) Then
                conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
                conn.Open()
            End If

            'Applico la connessione al command    
            Dim par(5) As SqlClient.SqlParameter
            par(0) = GetPar__IN("@ID", _ID, SqlDbType.NChar, 16)
            par(1) = GetPar__IN("@UTENTE", Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            ' Sending _ELIMINATO with every update is how EliminaEntitaNelDB reaches the row:
            ' deletion is this flag set to 1.
            par(2) = GetPar__IN("@ELIMINATO", Me._ELIMINATO, SqlDbType.Bit, 0)
            par(3) = GetPar__IN("@IDMENU", _IDMENU, SqlDbType.NChar, 16)
            par(4) = GetPar__IN("@QTA", _QTA, SqlDbType.Int, 0)
            par(5) = GetPar__IN("@IDPORTATA", _IDPORTATA, SqlDbType.NChar, 16)

            EseguiSPInTransazione(conn, tran, "SP_" & _SPNAME & "_UPDATE", par, 0)

            ' A deleted row is not read back, so _SYNC keeps whatever value it had before the
            ' call.
            If Not _ELIMINATO Then
                If IsNothing(tran) Then ValorizzaEntitaDaDB() Else ValorizzaEntitaDaDBInTransazione(conn, tran)
            End If

        Catch ex As Exception

            Throw ex
        Finally
            If IsNothing(tran) Then DestroyConnection(conn)
        End Try


    End Sub

    Public Sub EliminaEntitaNelDB(Optional ByVal conn As SqlClient.SqlConnection = Nothing, Optional ByVal tran As SqlClient.SqlTransaction = Nothing)
        If _ID.Trim = "" Then Exit Sub
        Try

            ' The flag stays set even if the update throws, so a later AggiornaEntitaNelDB would
            ' also send the deletion.
            _ELIMINATO = True
            Me.AggiornaEntitaNelDB(conn, tran)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing, not an empty array, when the menu has no components, so callers must test
    ''' for Nothing.
    ''' </summary>
    Public Shared Function GetMatriceEntita(parIDMENU As String) As Entita_MENU_COMPONENTE()

        GetMatriceEntita = Nothing
        Try

            ' Search mode 1 with an empty filter, passed with the menu ID; what mode 1 selects is
            ' decided by the stored procedure.
            Dim righe() As DataRow = GetDataTableEntita("", 1, parIDMENU).Select()

            If righe.Length = 0 Then Exit Function

            ' Sizes the result to the row count, e.g. 3 rows give indexes 0 to 2.
            ReDim GetMatriceEntita(righe.Length - 1)
            Dim rw As DataRow = Nothing
            Dim I As Integer = 0
            For Each rw In righe
                ' The "#" constructor skips the database, and the fields are then set directly
                ' rather than through properties, so each element stays marked synchronized with
                ' no extra query per row.
                CType(GetMatriceEntita, Entita_MENU_COMPONENTE())(I) = New Entita_MENU_COMPONENTE("#")
                With CType(GetMatriceEntita, Entita_MENU_COMPONENTE())(I)
                    ._ID = rw.Item("ID")
                    ._KAZI = rw.Item("KAZI")
                    ._IDMENU = rw.Item("IDMENU")
                    ._QTA = rw.Item("QTA")
                    ._IDPORTATA = rw.Item("IDPORTATA")
                    ._UTENTE = rw.Item("UTENTE")
                    ._CREATEDON = rw.Item("CREATEDON")
                    ._LASTMODIFIED = rw.Item("LASTMODIFIED")
                    ._ELIMINATO = rw.Item("ELIMINATO")
                End With
                I += 1
            Next
        Catch ex As Exception
            Throw ex
        End Try


    End Function

    ''' <summary>
    ''' Opens its own connection on each call, always filters by the current company code, and
    ''' returns an empty table named RISULTATI rather than Nothing when no rows match.
    ''' </summary>
    Public Shared Function GetDataTableEntita(ByVal filtro As String, ByVal ricercaPer As Integer, parIDMENU As String) As DataTable
        Dim dtRis As New DataTable("RISULTATI")
        Dim ccConn As SqlClient.SqlConnection = New SqlClient.SqlConnection

        dtRis.Clear()

        Try

            ccConn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            ccConn.Open()

            Dim par(3) As SqlClient.SqlParameter

            par(0) = GetPar__IN("@KAZI", Azienda.ToUpper, SqlDbType.NChar, 3)
            par(1) = GetPar__IN("@filtro", filtro, SqlDbType.NVarChar, 200)
            par(2) = GetPar__IN("@ricercaPer", ricercaPer, SqlDbType.Int, 0)
            par(3) = GetPar__IN("@IDMENU", parIDMENU, SqlDbType.NChar, 16)


            FillDataTableBySPInTransazione(ccConn, Nothing, "SP_" & _SPNAME & "_SELECT_FULL", par, dtRis)

        Catch ex As Exception
            Throw ex
        Finally
            DestroyConnection(ccConn)
        End Try

        Return dtRis

    End Function


    Public Function Clone() As Object Implements ICloneable.Clone
        Try
            ' MemberwiseClone gives a shallow copy: every field, including the ID and the sync
            ' flag, is copied, so saving the copy writes to the same database row.
            Return MyBase.MemberwiseClone()
        Catch ex As Exception
            Throw ex

        End Try
    End Function

End Class
