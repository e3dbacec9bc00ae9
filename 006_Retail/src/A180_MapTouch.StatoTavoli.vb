' Wraps the stored procedures behind the touch table map. It reads the buttons of a group, reads
' button and group state for a booking window, inserts, moves and deletes buttons, and adjusts
' table occupancy and the seats of a table's first booking. Every method follows one pattern: open
' a new SqlConnection from GestioneDB.getStringConnection, fill an SqlParameter array, run one
' procedure through GestioneDB with Nothing as the transaction, report any exception with
' VisualizzazioneMessaggi.MSG_ERR, and release the connection in Finally. No method rethrows, so
' callers get the local default or partial result after a failure. Three methods read the class
' field _prenotazioniDAL, so it must be set before they run.
Imports System.Data.SqlClient
Imports ElriTor

Partial Public Class A180_MapTouch
    Inherits System.Windows.Forms.UserControl

#Region "Gestione Pulsanti Touch"

    ''' <summary>
    ''' Returns the buttons of one group as a DataTable named PULSANTI_TOUCH, filled by
    ''' SP_MAP_TOUCH_P_SELECT_PULSANTI with the two codes and the group number.
    ''' </summary>
    Private Function Get_DT_PulsantiTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte) As DataTable
        ' The table is created before the Try, so the caller always receives an instance; after a
        ' failure it holds whatever rows were loaded before the error, often none.
        Dim Dt_Result As New DataTable("PULSANTI_TOUCH")
        Dim Conn As New SqlConnection

        Try
            Conn.ConnectionString = GestioneDB.getStringConnection

            Conn.Open()

            ' In VB the array bound is the last index, so ArPar(2) holds three parameters; adding
            ' a parameter means raising the bound too, or the extra assignment goes out of range.
            Dim ArPar(2) As SqlParameter
            ' The codes are sent as NChar of length 3, the same width every method here uses for
            ' @KCLI and @KAZI.
            ArPar(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            ArPar(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            ArPar(2) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt)

            ' Nothing is passed as the transaction argument, so the fill runs on this freshly
            ' opened connection with no caller-owned transaction.
            GestioneDB.FillDataTableBySPInTransazione(Conn, Nothing, "SP_MAP_TOUCH_P_SELECT_PULSANTI", ArPar, Dt_Result)


        Catch ex As Exception
            ' The exception is shown and traced here and then swallowed. Execution continues to
            ' Finally and the return, so callers cannot tell a failed read from an empty result.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            ' Runs on success and on failure, including when Open itself threw, so every path
            ' releases the connection created above.
            GestioneDB.DestroyConnection(Conn)
        End Try

        Return Dt_Result
    End Function

    ''' <summary>
    ''' Returns per-button state for the booking window between prenotazioniDal and prenotazioniAl.
    ''' It reuses the table name PULSANTI_TOUCH from the layout query, but the columns come from a
    ''' different procedure.
    ''' </summary>
    Private Function Get_DT_StatoPulsantiTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal prenotazioniDal As DateTime, ByVal prenotazioniAl As DateTime) As DataTable
        Dim Dt_Result As New DataTable("PULSANTI_TOUCH")
        Dim Conn As New SqlConnection

        Try
            Conn.ConnectionString = GestioneDB.getStringConnection

            Conn.Open()

            Dim ArPar(3) As SqlParameter
            ArPar(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            ArPar(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            ' SmallDateTime keeps only minutes and covers 1900-01-01 to 2079-06-06. Seconds in the
            ' bounds are not kept, and a DateTime outside that range raises an error that the
            ' Catch below reports.
            ArPar(2) = GestioneDB.GetPar__IN("@PRENOTAZIONI_DAL", prenotazioniDal, SqlDbType.SmallDateTime)
            ArPar(3) = GestioneDB.GetPar__IN("@PRENOTAZIONI_AL", prenotazioniAl, SqlDbType.SmallDateTime)


            GestioneDB.FillDataTableBySPInTransazione(Conn, Nothing, "SP_MAP_TOUCH_P_SELECT_PROPRIETA_PULSANTI", ArPar, Dt_Result)


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.DestroyConnection(Conn)
        End Try

        Return Dt_Result
    End Function

    ''' <summary>
    ''' Returns the active groups for the same booking window in a table named GRUPPI_TOUCH. Its
    ''' parameters match Get_DT_StatoPulsantiTouch, so both can be called with one pair of bounds.
    ''' </summary>
    Private Function Get_DT_StatoGruppiTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal prenotazioniDal As DateTime, ByVal prenotazioniAl As DateTime) As DataTable
        Dim Dt_Result As New DataTable("GRUPPI_TOUCH")
        Dim Conn As New SqlConnection

        Try
            Conn.ConnectionString = GestioneDB.getStringConnection

            Conn.Open()

            Dim ArPar(3) As SqlParameter
            ArPar(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            ArPar(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            ArPar(2) = GestioneDB.GetPar__IN("@PRENOTAZIONI_DAL", prenotazioniDal, SqlDbType.SmallDateTime)
            ArPar(3) = GestioneDB.GetPar__IN("@PRENOTAZIONI_AL", prenotazioniAl, SqlDbType.SmallDateTime)


            GestioneDB.FillDataTableBySPInTransazione(Conn, Nothing, "SP_MAP_TOUCH_G_SELECT_GRUPPI_ATTIVI", ArPar, Dt_Result)


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.DestroyConnection(Conn)
        End Try

        Return Dt_Result
    End Function

    ''' <summary>
    ''' Sends both the old and the new coordinates of a button, along with its shape, occupied
    ''' seats, account number and table name, to SP_MAP_TOUCH_P_UPDATE_PULSANTE in a single call.
    ''' </summary>
    Private Sub Update_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal oldX As Byte, ByVal oldY As Byte _
        , ByVal forma As Byte, ByVal postiOccupati As Byte, ByVal numeroConto As Long, ByVal numeroTavolo As String, ByVal newX As Byte, ByVal newY As Byte)
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = GestioneDB.getStringConnection
            Conn.Open()

            ' Eleven parameters (indices 0 to 10). Each Byte argument maps to TinyInt, whose range
            ' 0–255 matches Byte exactly, so these values cannot overflow on the way to the
            ' server.
            Dim ArPar(10) As SqlParameter
            ArPar(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            ArPar(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            ArPar(2) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt)
            ArPar(3) = GestioneDB.GetPar__IN("@OLDX", oldX, SqlDbType.TinyInt)
            ArPar(4) = GestioneDB.GetPar__IN("@OLDY", oldY, SqlDbType.TinyInt)
            ArPar(5) = GestioneDB.GetPar__IN("@FORMA", forma, SqlDbType.TinyInt)
            ArPar(6) = GestioneDB.GetPar__IN("@POSTIOCCUPATI", postiOccupati, SqlDbType.TinyInt)
            ' numeroConto is a VB Long (64-bit) and maps to BigInt of the same width.
            ArPar(7) = GestioneDB.GetPar__IN("@NUMEROCONTO", numeroConto, SqlDbType.BigInt)
            ArPar(8) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            ArPar(9) = GestioneDB.GetPar__IN("@NEWX", newX, SqlDbType.TinyInt)
            ArPar(10) = GestioneDB.GetPar__IN("@NEWY", newY, SqlDbType.TinyInt)

            ' EseguiSPInTransazione is used here instead of the fill call, because the procedure
            ' returns no rows to load.
            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_MAP_TOUCH_P_UPDATE_PULSANTE", ArPar)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.DestroyConnection(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Creates a button at cell X, Y of a group with the same descriptive fields that the update
    ''' sends, through SP_MAP_TOUCH_P_INSERT_PULSANTE.
    ''' </summary>
    Private Sub Insert_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal X As Byte, ByVal Y As Byte, ByVal forma As Byte, ByVal postiOccupati As Byte, ByVal numeroConto As Long, ByVal numeroTavolo As String)
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = GestioneDB.getStringConnection
            Conn.Open()

            ' Nine parameters (indices 0 to 8): the update's list without the old/new coordinate
            ' split.
            Dim ArPar(8) As SqlParameter
            ArPar(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            ArPar(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            ArPar(2) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt)
            ArPar(3) = GestioneDB.GetPar__IN("@X", X, SqlDbType.TinyInt)
            ArPar(4) = GestioneDB.GetPar__IN("@Y", Y, SqlDbType.TinyInt)
            ArPar(5) = GestioneDB.GetPar__IN("@FORMA", forma, SqlDbType.TinyInt)
            ArPar(6) = GestioneDB.GetPar__IN("@POSTIOCCUPATI", postiOccupati, SqlDbType.TinyInt)
            ArPar(7) = GestioneDB.GetPar__IN("@NUMEROCONTO", numeroConto, SqlDbType.BigInt)
            ArPar(8) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)

            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_MAP_TOUCH_P_INSERT_PULSANTE", ArPar)


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.DestroyConnection(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Removes a button identified only by the two codes, the group number and its X, Y cell. No
    ''' shape, seat or account data is sent.
    ''' </summary>
    Private Sub Delete_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal X As Byte, ByVal Y As Byte)
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = GestioneDB.getStringConnection
            Conn.Open()

            Dim ArPar(4) As SqlParameter
            ArPar(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            ArPar(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            ArPar(2) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt)
            ArPar(3) = GestioneDB.GetPar__IN("@X", X, SqlDbType.TinyInt)
            ArPar(4) = GestioneDB.GetPar__IN("@Y", Y, SqlDbType.TinyInt)

            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_MAP_TOUCH_P_DELETE_PULSANTE", ArPar)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.DestroyConnection(Conn)
        End Try
    End Sub

#End Region

#Region "Gestione Stato Tavoli"

    ''' <summary>
    ''' Looks up the account number tied to a table name through an output parameter. It returns 0
    ''' when the call fails or when the output cannot be read.
    ''' </summary>
    Private Function Get_NumeroContoByNomeTavolo(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroTavolo As String) As Long
        ' Starts at 0, and this value is returned whenever the assignment after the procedure call
        ' is never reached.
        Dim numeroConto As Long = 0

        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.getStringConnection
            conn.Open()

            Dim ArPar() As SqlParameter = New SqlParameter(3) {}
            ArPar(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            ArPar(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            ArPar(2) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            ' The output parameter is seeded with 0, and the procedure's value replaces it after
            ' execution.
            ArPar(3) = GestioneDB.GetPar_OUT("@NUMEROCONTO", 0, SqlDbType.BigInt)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MAP_TOUCH_P_GET_CONTO_BY_TAVOLO", ArPar)
            ' If the procedure leaves the output NULL, Value is DBNull and CLng throws
            ' InvalidCastException. The Catch reports it, and the method still returns the initial
            ' 0.
            numeroConto = CLng(ArPar(3).Value)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
        Return numeroConto
    End Function

    ''' <summary>
    ''' Asks SP_MAP_STATO_TAVOLI_OCCUPA_CON_PRIMA_PRENOTAZIONE to act on the table's first booking
    ''' from _prenotazioniDAL onward and returns the customer code the procedure reports, or ""
    ''' after a failure.
    ''' </summary>
    Private Function OccupaConPrimaPrenotazione(ByVal numeroTavolo As String) As String
        Dim codCliente As String = ""

        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.getStringConnection
            conn.Open()

            Dim ArPar() As SqlParameter = New SqlParameter(2) {}
            ArPar(0) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            ' The start date comes from the class field rather than a parameter, so the window
            ' must be set on the control before this call. Only the start bound is sent.
            ArPar(1) = GestioneDB.GetPar__IN("@PRENOTAZIONI_DAL", _prenotazioniDAL, SqlDbType.SmallDateTime)
            ' The output is NChar(16). SQL Server pads nchar values with trailing spaces, so a
            ' 5-character code comes back as 16 characters, and comparisons should trim it first.
            ArPar(2) = GestioneDB.GetPar_OUT("@CODCLIENTE", "", SqlDbType.NChar, 16)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MAP_STATO_TAVOLI_OCCUPA_CON_PRIMA_PRENOTAZIONE", ArPar)
            ' DBNull.Value.ToString yields an empty string, so a NULL output gives "" here without
            ' raising an error.
            codCliente = ArPar(2).Value.ToString
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
        Return codCliente
    End Function

    ''' <summary>
    ''' Increments the seat count of the table's first booking from _prenotazioniDAL onward. It
    ''' pairs with DecrementaPostiPrimaPrenotazione below, which sends the same two parameters to
    ''' the opposite procedure.
    ''' </summary>
    Private Sub IncrementaPostiPrimaPrenotazione(ByVal numeroTavolo As String)
        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.getStringConnection
            conn.Open()

            ' Two parameters (indices 0 and 1): the table name and the window start read from the
            ' field.
            Dim ArPar() As SqlParameter = New SqlParameter(1) {}
            ArPar(0) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            ArPar(1) = GestioneDB.GetPar__IN("@PRENOTAZIONI_DAL", _prenotazioniDAL, SqlDbType.SmallDateTime)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MAP_STATO_TAVOLI_INCREMENTA_POSTI_PRIMA_PRENOTAZIONE", ArPar)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
    End Sub


    ''' <summary>
    ''' Mirror of IncrementaPostiPrimaPrenotazione. It differs only in the procedure name, so both
    ''' must keep the same parameter list.
    ''' </summary>
    Private Sub DecrementaPostiPrimaPrenotazione(ByVal numeroTavolo As String)
        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.getStringConnection
            conn.Open()

            Dim ArPar() As SqlParameter = New SqlParameter(1) {}
            ArPar(0) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            ArPar(1) = GestioneDB.GetPar__IN("@PRENOTAZIONI_DAL", _prenotazioniDAL, SqlDbType.SmallDateTime)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MAP_STATO_TAVOLI_DECREMENTA_POSTI_PRIMA_PRENOTAZIONE", ArPar)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Increments the occupied seats of a table by name alone, with no client, company or date
    ''' parameter, unlike the booking methods above.
    ''' </summary>
    Private Sub IncrementaPostiOccupazione(ByVal numeroTavolo As String)
        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.getStringConnection
            conn.Open()

            ' New SqlParameter(0) {} creates a one-element array, because the bound is the last
            ' index.
            Dim ArPar() As SqlParameter = New SqlParameter(0) {}
            ArPar(0) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)


            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MAP_STATO_TAVOLI_INCREMENTA_POSTI_OCCUPAZIONE", ArPar)


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
    End Sub


    ''' <summary>
    ''' Counterpart of IncrementaPostiOccupazione, with the same single table-name parameter.
    ''' </summary>
    Private Sub DecrementaPostiOccupazione(ByVal numeroTavolo As String)
        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.getStringConnection
            conn.Open()

            Dim ArPar() As SqlParameter = New SqlParameter(0) {}
            ArPar(0) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MAP_STATO_TAVOLI_DECREMENTA_POSTI_OCCUPAZIONE", ArPar)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the occupied seats to an absolute count rather than stepping it. The Byte argument
    ''' limits the count to 0–255, matching the TinyInt parameter.
    ''' </summary>
    Private Sub SettaPostiOccupazione(ByVal numeroTavolo As String, numeroPosti As Byte)
        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.getStringConnection
            conn.Open()

            Dim ArPar() As SqlParameter = New SqlParameter(1) {}
            ArPar(0) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            ArPar(1) = GestioneDB.GetPar__IN("@NUMEROPOSTI", numeroPosti, SqlDbType.TinyInt)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MAP_STATO_TAVOLI_SETTA_POSTI_OCCUPAZIONE", ArPar)


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Asks SP_MAP_STATO_TAVOLI_CHECK_TAVOLO_LIBERO whether the named table is free and returns the
    ''' result from its Bit output parameter.
    ''' </summary>
    Private Function Check_Tavolo_Libero(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroTavolo As String) As Boolean
        ' Starts False, so any failure before the check below makes the method report the table as
        ' not free.
        Dim ok As Boolean = False

        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.getStringConnection
            conn.Open()

            Dim ArPar() As SqlParameter = New SqlParameter(3) {}
            ArPar(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            ArPar(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            ArPar(2) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            ArPar(3) = GestioneDB.GetPar_OUT("@OK", False, SqlDbType.Bit)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MAP_STATO_TAVOLI_CHECK_TAVOLO_LIBERO", ArPar)
            ' CBool on a NULL output (DBNull) throws InvalidCastException. The Catch reports it
            ' and ok stays False, so a NULL answer and an error both read as "not free".
            If CBool(ArPar(3).Value) = True Then ok = True
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
        Return ok
    End Function

#End Region

End Class
