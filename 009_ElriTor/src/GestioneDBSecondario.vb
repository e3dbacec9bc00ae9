Imports System.Data.SqlClient
Imports System.Transactions
Imports System.Data.Common

''' <summary>
''' Each call opens its own connection from the Retail connection string. The state is read and
''' toggled only through the two stored procedures.
''' </summary>
Public Module GestioneDBSecondario

    ''' <summary>
    ''' Funzione che riporta lo stato del database intelligence secondario.
    ''' </summary>
    ''' <returns>True se il database è attachato, false se è detattachato</returns>
    ''' <remarks></remarks>
    Public Function getAttachState(ByVal postazione As String) As Boolean
        Try
            Dim returnValue As Boolean = False
            Dim SqlConnection As SqlClient.SqlConnection = Nothing
            Dim SqlCommand As SqlClient.SqlCommand

            'se non è stata inizializzata l'inizializzo (come nuovo)
            If IsNothing(SqlConnection) Then
                SqlConnection = New SqlClient.SqlConnection()
            End If
            'inserisco la stringa di connessione
            SqlConnection.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            'apro la connessione
            SqlConnection.Open()
            'creo il command
            SqlCommand = SqlConnection.CreateCommand()
            Try

            With SqlCommand
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_INFOSEC_GET_STATO"
                .Parameters.Add(New SqlParameter("@postazione", postazione))
                ' An output parameter is filled only after ExecuteNonQuery, so its value can be
                ' read only after the call below.
                Dim esitoParam As SqlParameter = AddParameter(SqlCommand, "@stato", ParameterDirection.Output, False, SqlDbType.Bit, 0)
                .ExecuteNonQuery()

                If Not IsNothing(esitoParam.Value) AndAlso Not IsDBNull(esitoParam.Value) Then
                    ' If Value is Nothing or a database null, returnValue stays False, which is reported as detached.
                    returnValue = esitoParam.Value
                End If

            End With
            Finally
                SqlConnection.Close()
            End Try

            Return returnValue
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Funzione che fa l'attach e detatch dell'database intelligence secondario in base a quello che era lo stato precedente.
    ''' </summary>
    ''' <returns>True se l'operazione è andata a buon fine, false se invece non è riuscita.</returns>
    ''' <remarks></remarks>
    Public Function setAttachDetach(ByVal postazione As String) As Boolean
        ' This toggles rather than sets: the state read first decides the direction. The result is
        ' the state read back afterwards, so True means the database is attached now and a
        ' completed detach returns False.
        Try
            Dim returnValue As Boolean = False
            'recupero lo stato attuale del database:
            Dim stato As Boolean = GestioneDBSecondario.getAttachState(postazione)

            Dim SqlConnection As SqlClient.SqlConnection = Nothing
            Dim SqlCommand As SqlClient.SqlCommand

            'se non è stata inizializzata l'inizializzo (come nuovo)
            If IsNothing(SqlConnection) Then
                SqlConnection = New SqlClient.SqlConnection()
            End If
            'inserisco la stringa di connessione
            SqlConnection.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            'apro la connessione
            SqlConnection.Open()
            'creo il command
            SqlCommand = SqlConnection.CreateCommand()
            Try

            ' @attach is the inverse of the state just read. Attached gives False, which detaches;
            ' detached gives True, which attaches.
            With SqlCommand
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_INFOSEC_ATTACH_DETACH"
                .Parameters.Add(New SqlParameter("@postazione", postazione))
                'se lo stato è già sul registro allora dovrà detatachare, se invece non ci sarà nulla sul registro darà false e quindi attaccherà il db.
                .Parameters.Add(New SqlParameter("@attach", Not stato))
                'metto il path del file
                .Parameters.Add(New SqlParameter("@path", AppParameters._infoSec_Path))
                ' The path, the data file name and the log file name are passed to the procedure
                ' as separate values from AppParameters.
                .Parameters.Add(New SqlParameter("@filemdf", AppParameters._infoSec_Mdf))
                .Parameters.Add(New SqlParameter("@fileldf", AppParameters._infoSec_Ldf))
                Dim esitoParam As SqlParameter = AddParameter(SqlCommand, "@esito", ParameterDirection.Output, 0, SqlDbType.TinyInt, 0)
                .ExecuteNonQuery()

            End With
            ' The value returned to the caller comes from a fresh getAttachState call, not from
            ' @esito.
            Finally
                SqlConnection.Close()
            End Try
            'recupero lo stato del db:
            returnValue = getAttachState(postazione)
            Return returnValue
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Module
