' Maps one row of the PORTATE_CONFIGURAZIONI stored procedures to an object, loading, inserting,
' updating and logically deleting it on the Retail connection string. A constructor given a real
' ID loads the row at once. "#" gives an empty shell that GetMatriceEntita fills from a DataTable,
' and "" gives a blank object meant for InserisciEntitaNelDB. The editable setters clear SYNC, and
' each load from a reader sets it again. The write methods take an optional connection and
' transaction: with no transaction they open and destroy their own connection, otherwise they run
' on the caller's and leave it open.
Imports System.Data.SqlClient

Public Class Entita_PORTATA_CONFIGURAZIONE
    Implements ICloneable

#Region "Membri"
    ''' <summary>
    ''' A blank ID means the object is not stored yet: InserisciEntitaNelDB runs only while it is
    ''' blank, and the public select, update and delete paths exit while it is blank. A failed
    ''' lookup resets it to blank.
    ''' </summary>
    Private _ID As String = ""
    Private _KAZI As String = ""
    Private _UTENTE As String = ""
    ''' <summary>
    ''' These two hold the construction time until a load overwrites them with the stored values.
    ''' </summary>
    Private _CREATEDON As Date = Now
    Private _LASTMODIFIED As Date = Now
    ''' <summary>
    ''' This deletion flag is sent with every update. Only EliminaEntitaNelDB and the loads set it,
    ''' since no property exposes it.
    ''' </summary>
    Private _ELIMINATO As Boolean = False
    Private _MODE As Byte = 0
    Private _NELGIORNO As Byte = 0
    ''' <summary>
    ''' Without an initializer this starts at Date's default value, 1/1/0001. It must be set to a
    ''' date inside the SmallDateTime range (1900-01-01 to 2079-06-06) before an insert or update
    ''' sends it.
    ''' </summary>
    Private _INDATA As Date
    ''' <summary>
    ''' Unlike the other strings this starts as Nothing until it is set or loaded.
    ''' </summary>
    Private _IDPORTATA As String
    Private _CODARTICOLO As String = ""
    ''' <summary>
    ''' True means the fields match the last read from the database or DataTable.
    ''' </summary>
    Private _SYNC As Boolean = False

    Private Const _ENTITYNAME As String = "PORTATA_CONFIGURAZIONE"

    Private Const _SPNAME As String = "PORTATE_CONFIGURAZIONI"
#End Region

#Region "Proprietà"
    Public ReadOnly Property [ID]() As String
        Get
            Return _ID
        End Get
    End Property
    Public ReadOnly Property [KAZI]() As String
        Get
            Return _KAZI
        End Get
    End Property
    ''' <summary>
    ''' Each editable setter clears SYNC, even when the new value equals the old one.
    ''' </summary>
    Public Property [MODE]() As Byte
        Get
            Return _MODE
        End Get
        Set(ByVal value As Byte)
            _MODE = value
            _SYNC = False
        End Set
    End Property
    Public Property [NELGIORNO]() As Byte
        Get
            Return _NELGIORNO
        End Get
        Set(ByVal value As Byte)
            _NELGIORNO = value
            _SYNC = False
        End Set
    End Property
    Public Property [INDATA]() As Date
        Get
            Return _INDATA
        End Get
        Set(ByVal value As Date)
            _INDATA = value
            _SYNC = False
        End Set
    End Property
    Public Property [IDPORTATA]() As String
        Get
            Return _IDPORTATA
        End Get
        Set(ByVal value As String)
            _IDPORTATA = value
            _SYNC = False
        End Set
    End Property
    Public Property [CODARTICOLO]() As String
        Get
            Return _CODARTICOLO
        End Get
        Set(ByVal value As String)
            _CODARTICOLO = value
            _SYNC = False
        End Set
    End Property
    ''' <summary>
    ''' Read-only, so only the constructor and the load paths can set it back to True.
    ''' </summary>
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

    Dim _LOGICALDELETED As Boolean = False
    Public Property LOGICALDELETED() As Boolean
        Get
            Return _LOGICALDELETED
        End Get
        Set(ByVal value As Boolean)
            _LOGICALDELETED = value
        End Set
    End Property
#End Region

#Region "Costruttori"
    ''' <summary>
    ''' Istanzia un'oggetto della classe Entita_PORTATA_CONFIGURAZIONE
    ''' </summary>
    Sub New(ByVal ID As String)
        Try
            ' "#" returns a synced shell without querying. "" returns an unsynced blank object.
            ' Any other value is stored as the ID and loaded, and the load throws if no row
            ' matches.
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
            ValorizzaEntitaDaDB()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "Funzioni Entità/DB"
    ''' <summary>
    ''' Effettua la SELECT per caricare l'entità dal DB
    ''' </summary>
    Public Sub ValorizzaEntitaDaDB()
        ' With a blank ID it returns without querying and leaves every field as it is.
        If _ID.Trim = "" Then Exit Sub

        Dim Conn As New SqlConnection
        Dim Rec As SqlDataReader = Nothing
        Try
            Conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            Conn.Open()

            Dim Pars(0) As SqlParameter
            Pars(0) = GestioneDB.GetPar__IN("@ID", _ID, SqlDbType.NChar, 16)

            GestioneDB.FillReaderBySPInTransazione(Conn, Nothing, "SP_PORTATE_CONFIGURAZIONI_SELECT", Pars, Rec)
            ' Every returned row is read, so if several rows match, the values of the last one
            ' remain.
            If Rec.HasRows Then
                While Rec.Read
                    With Me
                        ._KAZI = Rec("KAZI")
                        ._MODE = Rec("MODE")
                        ._NELGIORNO = Rec("NELGIORNO")
                        ._INDATA = Rec("INDATA")
                        ._IDPORTATA = Rec("IDPORTATA")
                        ._CODARTICOLO = Rec("CODARTICOLO")
                        ._UTENTE = Rec("UTENTE")
                        ._CREATEDON = Rec("CREATEDON")
                        ._LASTMODIFIED = Rec("LASTMODIFIED")
                        ._ELIMINATO = Rec("ELIMINATO")
                    End With
                End While
            Else
                ' The ID is cleared before throwing so the object reads as unstored afterwards.
                ' The message still carries the requested code.
                Dim codice As String = _ID
                _ID = ""
                Throw New SystemException("Recupero PORTATA_CONFIGURAZIONE con codice (" & codice & ") da DB non riuscito")
            End If
            Rec.Close()
            Rec.Dispose()
            ' Reached only after every row has been read, so a failed lookup leaves SYNC
            ' unchanged.
            _SYNC = True
        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on success and on failure, since this method always owns its connection.
            GestioneDB.DestroyConnection(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Reads on the caller's connection and transaction, so it sees rows written earlier in the
    ''' same transaction. It neither opens nor closes the connection, and unlike the public overload
    ''' it does not skip a blank ID.
    ''' </summary>
    Private Sub ValorizzaEntitaDaDB(ByVal conn As SqlConnection, ByVal tran As SqlTransaction)
        Dim Rec As SqlDataReader = Nothing
        Try
            Dim Pars(0) As SqlParameter
            Pars(0) = GestioneDB.GetPar__IN("@ID", _ID, SqlDbType.NChar, 16)

            GestioneDB.FillReaderBySPInTransazione(conn, tran, "SP_PORTATE_CONFIGURAZIONI_SELECT", Pars, Rec)
            ' The missing-row check comes before reading, so the fields stay untouched when it
            ' throws.
            If Not Rec.HasRows Then
                Dim codice As String = _ID
                _ID = ""
                Throw New SystemException("Recupero PORTATA_CONFIGURAZIONE con codice (" & codice & ") da DB non riuscito")
            End If
            While Rec.Read
                _KAZI = Rec("KAZI")
                _MODE = Rec("MODE")
                _NELGIORNO = Rec("NELGIORNO")
                _INDATA = Rec("INDATA")
                _IDPORTATA = Rec("IDPORTATA")
                _CODARTICOLO = Rec("CODARTICOLO")
                _UTENTE = Rec("UTENTE")
                _CREATEDON = Rec("CREATEDON")
                _LASTMODIFIED = Rec("LASTMODIFIED")
                _ELIMINATO = Rec("ELIMINATO")
            End While
            _SYNC = True
        Finally
            If Rec IsNot Nothing Then Rec.Close()
        End Try
    End Sub

    Public Sub InserisciEntitaNelDB(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal tran As SqlTransaction = Nothing)
        ' Exits while an ID is present, so calling this on a loaded or already inserted object
        ' sends nothing.
        If _ID.Trim <> "" Then Exit Sub

        ' Without a transaction, any connection passed in is replaced. For example, calling with a
        ' connection and no transaction still opens a fresh connection and ignores the one given.
        If IsNothing(tran) Then conn = New SqlConnection

        Try
            If IsNothing(tran) Then
                conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
                conn.Open()
            End If

            Dim Pars(8) As SqlParameter
            ' @ID is an output parameter. Its value is read back into _ID once the procedure has
            ' run.
            Pars(0) = GestioneDB.GetPar_OUT("@ID", "", SqlDbType.NChar, 16)
            ' KCLI and KAZI come from the application settings in upper case and UTENTE from the
            ' current user code. The object's own _KAZI is not sent, and no deletion flag is sent
            ' on insert.
            Pars(1) = GestioneDB.GetPar__IN("@KCLI", AppParameters.Radice.ToUpper(), SqlDbType.NChar, 3)
            Pars(2) = GestioneDB.GetPar__IN("@KAZI", AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 3)
            Pars(3) = GestioneDB.GetPar__IN("@UTENTE", _VG_UTENTE_codice, SqlDbType.NChar, 16)
            Pars(4) = GestioneDB.GetPar__IN("@MODE", _MODE, SqlDbType.TinyInt, 0)
            Pars(5) = GestioneDB.GetPar__IN("@NELGIORNO", _NELGIORNO, SqlDbType.TinyInt, 0)
            Pars(6) = GestioneDB.GetPar__IN("@INDATA", _INDATA, SqlDbType.SmallDateTime, 0)
            Pars(7) = GestioneDB.GetPar__IN("@IDPORTATA", _IDPORTATA, SqlDbType.NChar, 16)
            Pars(8) = GestioneDB.GetPar__IN("@CODARTICOLO", _CODARTICOLO, SqlDbType.NChar, 16)

            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_PORTATE_CONFIGURAZIONI_INSERT", Pars, 0)
            ' The reload below queries by this value, so it must be set first.
            _ID = Pars(0).Value

            ' Reloads the row to pick up KAZI, UTENTE and the timestamps set by the database. This
            ' runs on conn, inside tran when one is given.
            ValorizzaEntitaDaDB(conn, tran)

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is destroyed only when this method created it. A caller's connection
            ' inside a transaction stays open.
            If IsNothing(tran) Then GestioneDB.DestroyConnection(conn)
        End Try

    End Sub


    Public Sub AggiornaEntitaNelDB(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal tran As SqlTransaction = Nothing)
        ' The update sends ELIMINATO as well, so the same call performs the logical delete for
        ' EliminaEntitaNelDB.
        If _ID.Trim = "" Then Exit Sub

        If IsNothing(tran) Then conn = New SqlConnection

        Try
            If IsNothing(tran) Then
                conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
                conn.Open()
            End If

            Dim Pars(7) As SqlParameter
            Pars(0) = GestioneDB.GetPar__IN("@ID", _ID, SqlDbType.NChar, 16)
            Pars(1) = GestioneDB.GetPar__IN("@UTENTE", _VG_UTENTE_codice, SqlDbType.NChar, 16)
            Pars(2) = GestioneDB.GetPar__IN("@ELIMINATO", _ELIMINATO, SqlDbType.Bit, 0)
            Pars(3) = GestioneDB.GetPar__IN("@MODE", _MODE, SqlDbType.TinyInt, 0)
            Pars(4) = GestioneDB.GetPar__IN("@NELGIORNO", _NELGIORNO, SqlDbType.TinyInt, 0)
            Pars(5) = GestioneDB.GetPar__IN("@INDATA", _INDATA, SqlDbType.SmallDateTime, 0)
            Pars(6) = GestioneDB.GetPar__IN("@IDPORTATA", _IDPORTATA, SqlDbType.NChar, 16)
            Pars(7) = GestioneDB.GetPar__IN("@CODARTICOLO", _CODARTICOLO, SqlDbType.NChar, 16)

            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_PORTATE_CONFIGURAZIONI_UPDATE", Pars, 0)

            ' After a delete no reload happens, so SYNC keeps whatever value it had before the
            ' call. Otherwise the fields are refreshed from the stored row.
            If Not _ELIMINATO Then ValorizzaEntitaDaDB(conn, tran)

        Catch ex As Exception
            Throw ex
        Finally
            If IsNothing(tran) Then GestioneDB.DestroyConnection(conn)
        End Try

    End Sub


    Public Sub EliminaEntitaNelDB(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal tran As SqlTransaction = Nothing)
        If _ID.Trim = "" Then Exit Sub

        Try
            ' The flag is set before the update, so it stays True even if AggiornaEntitaNelDB
            ' throws.
            _ELIMINATO = True
            AggiornaEntitaNelDB(conn, tran)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub


    ''' <summary>
    ''' Returns Nothing rather than an empty array when no row matches. The search uses a blank text
    ''' filter with ricercaPer 1.
    ''' </summary>
    Public Shared Function GetMatriceEntita(ByVal parMODE As Byte, ByVal parNELGIORNO As Byte, ByVal parINDATA As Date, ByVal parIDPORTATA As String) As Entita_PORTATA_CONFIGURAZIONE()
        Dim Entita() As Entita_PORTATA_CONFIGURAZIONE = Nothing
        Try
            Dim row As DataRow, x As Integer
            Dim rows() As DataRow = GetDataTableEntita("", 1, parMODE, parNELGIORNO, parINDATA, parIDPORTATA).Select()
            If rows.Length > 0 Then
                ' The array is sized to the row count, and x walks it in step with the rows. For
                ' example, 3 rows give indexes 0 to 2.
                ReDim Entita(rows.Length - 1)
                row = Nothing
                x = 0
                For Each row In rows
                    ' The "#" shell skips a per-row query. Because fields are then assigned
                    ' directly and not through the setters, each element stays SYNC True.
                    Entita(x) = New Entita_PORTATA_CONFIGURAZIONE("#")
                    With Entita(x)
                        ._ID = row("ID")
                        ._KAZI = row("KAZI")
                        ._MODE = row("MODE")
                        ._NELGIORNO = row("NELGIORNO")
                        ._INDATA = row("INDATA")
                        ._IDPORTATA = row("IDPORTATA")
                        ._CODARTICOLO = row("CODARTICOLO")
                        ._UTENTE = row("UTENTE")
                        ._CREATEDON = row("CREATEDON")
                        ._LASTMODIFIED = row("LASTMODIFIED")
                        ._ELIMINATO = row("ELIMINATO")
                    End With
                    x += 1
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return Entita
    End Function


    Public Shared Function GetDataTableEntita(ByVal filtro As String, ByVal ricercaPer As Integer, ByVal parMODE As Byte, ByVal parNELGIORNO As Byte, ByVal parINDATA As Date, ByVal parIDPORTATA As String) As DataTable
        Dim Dati As New DataTable("RISULTATI")
        Dim Conn As New SqlConnection
        Dim Pars() As SqlParameter

        Dati.Clear()
        Try
            Conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            Conn.Open()

            ReDim Pars(6)
            Pars(0) = GestioneDB.GetPar__IN("@KAZI", AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 3)
            Pars(1) = GestioneDB.GetPar__IN("@filtro", filtro, SqlDbType.NVarChar, 200)
            Pars(2) = GestioneDB.GetPar__IN("@ricercaPer", ricercaPer, SqlDbType.Int, 0)
            Pars(3) = GestioneDB.GetPar__IN("@MODE", parMODE, SqlDbType.TinyInt, 0)
            Pars(4) = GestioneDB.GetPar__IN("@NELGIORNO", parNELGIORNO, SqlDbType.TinyInt, 0)
            Pars(5) = GestioneDB.GetPar__IN("@INDATA", parINDATA, SqlDbType.SmallDateTime, 0)
            Pars(6) = GestioneDB.GetPar__IN("@IDPORTATA", parIDPORTATA, SqlDbType.NChar, 16)

            ' The connection is opened here and destroyed in Finally, so the returned table is
            ' already detached from the database.
            GestioneDB.FillDataTableBySPInTransazione(Conn, Nothing, "SP_PORTATE_CONFIGURAZIONI_SELECT_FULL", Pars, Dati)
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.DestroyConnection(Conn)
        End Try
        Return Dati
    End Function


#End Region

#Region "ICloneable"

    ''' <summary>
    ''' MemberwiseClone copies every field, including ID. Because every field is a value type or an
    ''' immutable string, changing the copy does not change the original, but saving the copy writes
    ''' to the same row.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Try
            Return Me.MemberwiseClone
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

End Class
