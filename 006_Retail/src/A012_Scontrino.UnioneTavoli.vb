' Adds to the receipt control a set of stored-procedure helpers for joining restaurant tables,
' moving bookings and seat occupancy, reading touch-button state, reassigning receipt rows to an
' account, and reading or incrementing the CNR counters, plus a SafePay cash-device payment
' routine and a click handler that shows the device totals. Each database helper opens its own
' connection from the Retail connection string and fills a parameter array matching the
' procedure's inputs. The GestioneDB-based helpers release the connection in Finally and show
' errors to the user without rethrowing, so callers get no failure signal. The three CNR helpers
' instead rethrow, leaving handling to the caller.
Imports LibreriaRegistratori
Imports ElriTor
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

    Public Delegate Sub RILEGGICONTOSPLITEventHandler()
    ''' <summary>
    ''' Groups the customer identity with the account amounts (change, cash, undiscounted total,
    ''' subtotal and customer variations, vouchers) and the payment code for one bill.
    ''' </summary>
    Private Structure datiConto
        Public codiceCliente As String
        Public denominazioneCliente As String
        Public restoConto As Decimal
        Public contanteConto As Decimal
        Public TOTALENonScontato As Decimal
        Public VARSUTOTAssoluta As Decimal
        Public VARCLIApplicata As Boolean
        Public VARCLIAssoluta As Decimal
        Public totaleBuoni As Decimal
        Public codicePagamento As String
    End Structure
    ''' <summary>
    ''' One receipt line; Giacenza is kept as text while Quantita, Euro and Var are Decimal, and
    ''' IDRiga is Int64 to match the BigInt row id used by WriteNewIDCONTO.
    ''' </summary>
    Private Structure ProdottoScontrino
        Public Codice As String
        Public Giacenza As String
        Public Descrizione As String
        Public Confezione As String
        Public Quantita As Decimal
        Public Euro As Decimal
        Public Var As Decimal
        Public IsRalretor As Boolean
        Public IDRiga As Int64
        Public CodiceListino As String
    End Structure

#Region "Funzioni, Variabili Private ...."

    ''' <summary>
    ''' Inserts a join record linking the source table to the destination table and its account
    ''' number. Errors are only displayed, so a failed insert leaves no join record and the caller
    ''' carries on as if it succeeded.
    ''' </summary>
    Private Sub MemorizzaUnioneTavoli(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroTavoloSorgente As String, ByVal numeroContoDestinazione As Int64, ByVal numeroTavoloDestinazione As String)
        Dim tmpConn As New SqlClient.SqlConnection
        Try

            tmpConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)

            tmpConn.Open()

            ' A VB array bound of 4 gives five slots, one per procedure parameter; adding a
            ' parameter means raising the bound too.
            Dim parout(4) As SqlClient.SqlParameter

            parout(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            parout(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            parout(2) = GestioneDB.GetPar__IN("@NUMEROTAVOLO_SORG", numeroTavoloSorgente, SqlDbType.NVarChar, 50)
            parout(3) = GestioneDB.GetPar__IN("@NUMEROCONTO_DEST", numeroContoDestinazione, SqlDbType.BigInt, 0)
            parout(4) = GestioneDB.GetPar__IN("@NUMEROTAVOLO_DEST", numeroTavoloDestinazione, SqlDbType.NVarChar, 50)

            GestioneDB.EseguiSPInTransazione(tmpConn, Nothing, "SP_MAP_TAVOLI_UNITI_INSERT", parout, 0)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.DestroyConnection(tmpConn)
        End Try
    End Sub

    Private Function GetDTContiUnitiSorgente(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroTavolo As String) As DataTable
        Dim dt As New DataTable("RESULT")

        Dim tmpConn As New SqlClient.SqlConnection
        Try

            tmpConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)

            tmpConn.Open()

            Dim parout(2) As SqlClient.SqlParameter

            parout(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            parout(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            parout(2) = GestioneDB.GetPar__IN("@NUMEROTAVOLO_DEST", numeroTavolo, SqlDbType.NVarChar, 50)

            GestioneDB.FillDataTableBySPInTransazione(tmpConn, Nothing, "SP_MAP_TAVOLI_UNITI_SELECT", parout, dt)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.DestroyConnection(tmpConn)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Sets the number of occupied seats on a table; Byte maps onto TinyInt, so counts range from 0
    ''' to 255.
    ''' </summary>
    Private Sub SettaPostiOccupazione(ByVal numeroTavolo As String, ByVal numeroPosti As Byte)
        Dim tmpConn As New SqlClient.SqlConnection
        Try

            tmpConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)

            tmpConn.Open()

            Dim parout(1) As SqlClient.SqlParameter

            parout(0) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            parout(1) = GestioneDB.GetPar__IN("@NUMEROPOSTI", numeroPosti, SqlDbType.TinyInt, 0)

            GestioneDB.EseguiSPInTransazione(tmpConn, Nothing, "SP_MAP_STATO_TAVOLI_SETTA_POSTI_OCCUPAZIONE", parout, 0)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.DestroyConnection(tmpConn)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the booking and the occupied state from one table to another, considering only
    ''' bookings from the start of the current service day onward.
    ''' </summary>
    Private Sub Sposta_Prenotazione_OccupazioneTODAY(ByVal sorgente As String, ByVal destinazione As String, ByVal occupato As Boolean)


        Dim DataLimiteBassaConsegnaOrdiniTODAY As DateTime = Now
        Dim DataLimiteAltaConsegnaOrdiniTODAY As DateTime = Now
        ' The service day runs from 06:00 to 06:00 next morning. At 14:00 the window is 06:00
        ' today to 06:00 tomorrow; at 03:00 it is 06:00 yesterday to 06:00 today, so late-night
        ' work stays in the previous day.
        If Now.Hour >= 6 Then
            DataLimiteBassaConsegnaOrdiniTODAY = New DateTime(Now.Year, Now.Month, Now.Day, 6, 0, 0)
            DataLimiteAltaConsegnaOrdiniTODAY = DateAdd(DateInterval.Day, 1, DataLimiteBassaConsegnaOrdiniTODAY)
        Else
            DataLimiteAltaConsegnaOrdiniTODAY = New DateTime(Now.Year, Now.Month, Now.Day, 6, 0, 0)
            DataLimiteBassaConsegnaOrdiniTODAY = DateAdd(DateInterval.Day, -1, DataLimiteAltaConsegnaOrdiniTODAY)
        End If

        Dim tmpConn As New SqlClient.SqlConnection

        Try

            tmpConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)

            tmpConn.Open()

            Dim parout(3) As SqlClient.SqlParameter

            parout(0) = GestioneDB.GetPar__IN("@SORGENTE", sorgente, SqlDbType.NVarChar, 50)
            parout(1) = GestioneDB.GetPar__IN("@DESTINAZIONE", destinazione, SqlDbType.NVarChar, 50)
            parout(2) = GestioneDB.GetPar__IN("@OCCUPATO", occupato, SqlDbType.Bit, 0)
            ' Only the lower bound is sent. SmallDateTime keeps minute precision, which holds the
            ' exact 06:00:00 bound unchanged.
            parout(3) = GestioneDB.GetPar__IN("@PRENOTAZIONI_DAL", DataLimiteBassaConsegnaOrdiniTODAY, SqlDbType.SmallDateTime, 0)


            GestioneDB.EseguiSPInTransazione(tmpConn, Nothing, "SP_MAP_STATO_TAVOLI_SPOSTA_PRENOTAZIONE_OCCUPAZIONE", parout, 0)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.DestroyConnection(tmpConn)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the touch-button properties for the customer and company, with bookings limited to the
    ''' same 06:00-to-06:00 service-day window, this time passing both bounds.
    ''' </summary>
    Private Function Get_DT_StatoPulsantiTouchTODAY(ByVal codiceCliente As String, ByVal codiceAzienda As String) As DataTable


        'NOTE: attenzione adesso PRENOTAZIONI_DAL limita le prenotazioni viste   alla NOTTE!!!!!!!

        Dim DataLimiteBassaConsegnaOrdiniTODAY As DateTime = Now
        Dim DataLimiteAltaConsegnaOrdiniTODAY As DateTime = Now
        If Now.Hour >= 6 Then
            DataLimiteBassaConsegnaOrdiniTODAY = New DateTime(Now.Year, Now.Month, Now.Day, 6, 0, 0)
            DataLimiteAltaConsegnaOrdiniTODAY = DateAdd(DateInterval.Day, 1, DataLimiteBassaConsegnaOrdiniTODAY)
        Else
            DataLimiteAltaConsegnaOrdiniTODAY = New DateTime(Now.Year, Now.Month, Now.Day, 6, 0, 0)
            DataLimiteBassaConsegnaOrdiniTODAY = DateAdd(DateInterval.Day, -1, DataLimiteAltaConsegnaOrdiniTODAY)
        End If

        ' The table is named PULSANTI_TOUCH; on error it comes back empty rather than Nothing.
        Dim dt As New DataTable("PULSANTI_TOUCH")

        Dim tmpConn As New SqlClient.SqlConnection

        Try

            tmpConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)

            tmpConn.Open()


            Dim parout(3) As SqlClient.SqlParameter

            parout(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            parout(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            parout(2) = GestioneDB.GetPar__IN("@PRENOTAZIONI_DAL", DataLimiteBassaConsegnaOrdiniTODAY, SqlDbType.SmallDateTime, 0)
            parout(3) = GestioneDB.GetPar__IN("@PRENOTAZIONI_AL", DataLimiteAltaConsegnaOrdiniTODAY, SqlDbType.SmallDateTime, 0)

            GestioneDB.FillDataTableBySPInTransazione(tmpConn, Nothing, "SP_MAP_TOUCH_P_SELECT_PROPRIETA_PULSANTI", parout, dt)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.DestroyConnection(tmpConn)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Moves one receipt row, identified by its row id, onto another account id.
    ''' </summary>
    Private Sub WriteNewIDCONTO(ByVal IDRiga As Int64, ByVal IDConto As Int64)

        Dim tmpConn As New SqlClient.SqlConnection

        Try

            tmpConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)

            tmpConn.Open()

            Dim parout(1) As SqlClient.SqlParameter

            parout(0) = GestioneDB.GetPar__IN("@IDRiga", IDRiga, SqlDbType.BigInt, 0)
            parout(1) = GestioneDB.GetPar__IN("@IDConto", IDConto, SqlDbType.BigInt, 0)

            GestioneDB.EseguiSPInTransazione(tmpConn, Nothing, "SP_UPDATE_IDCONTO_RIGA", parout, 0)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.DestroyConnection(tmpConn)
        End Try

    End Sub

    Private Function GetNumeroProxCNR() As Integer
        Dim cmd As SqlClient.SqlCommand
        Dim param As SqlClient.SqlParameter
        Dim id As Integer = 0
        Dim _Connection As SqlClient.SqlConnection = Nothing
        Try
            If IsNothing(_Connection) Then
                _Connection = New SqlClient.SqlConnection
            End If
            _Connection.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _Connection.Open()
            cmd = _Connection.CreateCommand
            param = Nothing
            With cmd
                .CommandText = "SP_SELECT_NEXT_ID_FOR_CORRISPETTIVINONRISCOSSI"
                .CommandType = CommandType.StoredProcedure
                ' The company code goes in as NChar(16), not the NChar(3) used for @KAZI elsewhere
                ' in this file.
                AddParameter(cmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
                param = AddParameter(cmd, "@nextId", ParameterDirection.Output, 0, SqlDbType.Int)
                .ExecuteNonQuery()
            End With
            ' The output value is read only after ExecuteNonQuery. If the procedure leaves it as
            ' DBNull, the conversion throws and the exception reaches the caller.
            id = CType(param.Value, Integer)
        Catch ex As Exception
            Throw ex
        Finally
            ' CheckConnection in Finally handles the connection whether the call succeeded or
            ' threw.
            CheckConnection(_Connection)
        End Try
        Return id
    End Function
    Private Function GetProgIdCNR() As Integer
        Dim cmd As SqlClient.SqlCommand
        Dim param As SqlClient.SqlParameter
        Dim id As Integer = 0
        Dim _Connection As SqlClient.SqlConnection = Nothing
        Try
            If IsNothing(_Connection) Then
                _Connection = New SqlClient.SqlConnection
            End If
            _Connection.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _Connection.Open()
            cmd = _Connection.CreateCommand
            param = New SqlClient.SqlParameter
            With cmd
                .CommandText = "SP_SELECT_PROGID_CORRISPETTIVINONRISCOSSI"
                .CommandType = CommandType.StoredProcedure
                param = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int)
                .ExecuteNonQuery()
            End With
            id = CType(param.Value, Integer)
        Catch ex As Exception
            Throw ex
        Finally
            CheckConnection(_Connection)
        End Try
        Return id
    End Function
    ''' <summary>
    ''' Adds count to the CNR counter table through the insert procedure; errors are rethrown to the
    ''' caller.
    ''' </summary>
    Private Sub IncrementaContatoreCNR(ByVal count As Integer)
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim _Connection As SqlClient.SqlConnection = Nothing
        Try
            If IsNothing(_Connection) Then
                _Connection = New SqlClient.SqlConnection
            End If
            _Connection.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _Connection.Open()
            cmd = _Connection.CreateCommand
            With cmd
                .Parameters.Clear()
                .CommandText = "SP_INSERT_CONTATORECORRISPETTIVINONRISCOSSI"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@count", ParameterDirection.Input, count, SqlDbType.Int)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw ex
        Finally
            CheckConnection(_Connection)
        End Try
    End Sub

    ''' <summary>
    ''' Takes payment on the SafePay device for totaleDaPagare and pays out any change. Returns 0 on
    ''' success, -1 if the deposit reading is negative, -3 if the deposit is too small, -20 or -21
    ''' if the user stops retrying the deposit or the payout, and -2 on any exception.
    ''' </summary>
    Private Function BYPASS_SafePay(ByVal totaleDaPagare As Decimal) As Integer

        BYPASS_SafePay = -1

        Try

            ' The device reports amounts in cents, so dividing by 100 gives currency units; for
            ' example 2500 becomes 25.00.
            Dim depositoSigep As Decimal = CDec(LibreriaRegistratori.DISPOSITIVO_SafePay.SafePay_DEPOSITO / 100)

            If (depositoSigep < 0) Then
                Exit Function
            End If

            ' With 25.00 deposited and 30.00 due, the user is told the deposit is insufficient and
            ' -3 is returned before anything reaches the device.
            If (depositoSigep < totaleDaPagare) Then

                VisualizzazioneMessaggi.MSG_INFO("Deposito insufficente.", True)
                Return -3
            End If

            ' With 25.00 deposited and 18.50 due, the change is 6.50.
            Dim stornoCassa As Decimal = depositoSigep - totaleDaPagare

            ' Repeats the deposit call until it returns 0, asking the user before each retry;
            ' declining ends with -20 and no change is paid out.
            While (LibreriaRegistratori.DISPOSITIVO_SafePay.SafePay_DEPOSITA(0) <> 0)
                If (Not VisualizzazioneMessaggi.MSG_QUESTION("Deposito non riuscito. Riprovare?", True)) Then
                    Return -20
                End If
            End While

            If (stornoCassa > 0) Then
                ' The change goes back to cents for the device, so 6.50 is emitted as 650. The
                ' value comes from cent amounts, so CInt does no real rounding.
                While (LibreriaRegistratori.DISPOSITIVO_SafePay.SafePay_EMETTI(CInt(stornoCassa * 100), 0) <> 0)
                    If (Not VisualizzazioneMessaggi.MSG_QUESTION("Emissione non riuscita. Riprovare?", True)) Then
                        Return -21
                    End If
                End While
            End If

            Return 0

        Catch ex As Exception
            Return -2
        End Try

    End Function

#End Region

#Region "Click, Change, List-Row, Leave, op, ..."


    ''' <summary>
    ''' When SafePay is active and the diagnostic value is 3, shows the device's running total and
    ''' deposit on the general display line.
    ''' </summary>
    Private Sub _txtArticoliNumber_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtArticoliNumber.Click
        Try

            If _VG_SafePay_state Then

                If _VG_SafePay_diagnostic = 3 Then
                    ' Totals come in cents; a negative reading from the device leaves the display
                    ' unchanged and exits quietly.
                    Dim Totale As Decimal = CDec(LibreriaRegistratori.DISPOSITIVO_SafePay.SafePay_TOTALE / 100)

                    If (Totale < 0) Then Exit Sub

                    Dim Deposito As Decimal = CDec(LibreriaRegistratori.DISPOSITIVO_SafePay.SafePay_DEPOSITO / 100)

                    If (Deposito < 0) Then Exit Sub

                    ' With 1234 and 500 cents the display reads "SafePay - Tot: 12.34 Dep: 5.00";
                    ' Format follows the current culture's decimal separator.
                    Dim stringa As String = "SafePay - Tot: " + Format(Totale, "0.00") + " Dep: " + Format(Deposito, "0.00")
                    stringaDisplayGeneral = stringa
                End If

            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


#End Region

End Class
