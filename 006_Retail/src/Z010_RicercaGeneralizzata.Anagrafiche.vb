' Loads records by code from the Retail database for this form. Each function runs one stored
' procedure with a single @code parameter and copies the columns it reads into a new
' ElriTor.Values object. The Settore, TipologiaCliente and Marca loaders reuse the form-level
' _conn and let errors reach the caller. The Vettore, Operatore, Cliente, EmittenteBuoniPasto and
' Deposito loaders open their own connection, show any error through MSG_ERR and still return
' whatever was filled so far. GetBancaByCode and GetAgenziaByCode return a single string through
' an output parameter, and the Cliente and EmittenteBuoniPasto read loops call them for every row
' they read.
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni

Partial Public Class Z010_RicercaGeneralizzata
    Inherits System.Windows.Forms.Form

#Region " Variabili solo in lettura "

#End Region

#Region " Funzioni per re-load "

#Region " Settore "
    ''' <summary>
    ''' Returns a Settore holding Codice and Denominazione from SP_SELECT_SETTORE_FROM_CODICE. When
    ''' no row matches, the caller still gets a new Settore with neither field set. When several
    ''' rows match, the last one wins, because each pass of the loop overwrites both fields.
    ''' </summary>
    Private Function GetFullSettoreByCode(ByVal code As String) As ElriTor.Values.Settore
        ' _conn is shared with the TipologiaCliente and Marca loaders, so it is created on first
        ' use and reused by later calls.
        If IsNothing(_conn) Then
            _conn = New SqlConnection
        End If

        ' The connection string is reassigned on every call, which SqlConnection refuses while the
        ' connection is open, so these three loaders depend on _conn not being open on entry.
        _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
        ' Open throws InvalidOperationException if the shared _conn is already open. Exceptions
        ' after Open still go to the caller, but only after CheckConnection runs.
        _conn.Open()

        Dim com As SqlCommand
        Dim dataReader As SqlDataReader
        Dim tmp As ElriTor.Values.Settore

        ' This Try has no Catch, so an error from the procedure or the reader reaches the caller
        ' once the Finally has run, and tmp is never returned.
        Try

        com = _conn.CreateCommand
        With com
            .CommandText = "SP_SELECT_SETTORE_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure

            .Parameters.Add(New SqlParameter("@code", code))
        End With
        ' A connection carries one open reader at a time, so _conn stays busy until the Close
        ' below.
        dataReader = com.ExecuteReader

        tmp = New ElriTor.Values.Settore

        While dataReader.Read
            tmp.Codice = code
            tmp.Denominazione = dataReader("DENOMINAZIONE")
        End While

        dataReader.Close()
        Finally
            ' Because of the State test, CheckConnection only ever receives _conn while it is
            ' still open.
            If _conn.State = ConnectionState.Open Then ElriTor.OLD_FUNCTION.CheckConnection(_conn)
        End Try

        Return tmp
    End Function
#End Region

#Region " TipoInterv "
    ''' <summary>
    ''' Loads a customer type by code on the shared _conn. Same single-column, Try/Finally pattern as
    ''' GetFullSettoreByCode.
    ''' </summary>
    Private Function GetFulltipologiaclienteByCode(ByVal code As String) As ElriTor.Values.TipologiaCliente
        If IsNothing(_conn) Then
            _conn = New SqlConnection
        End If

        _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
        _conn.Open()

        Dim com As SqlCommand
        Dim dataReader As SqlDataReader
        Dim tmp As ElriTor.Values.TipologiaCliente

        Try

        com = _conn.CreateCommand
        With com
            .CommandText = "SP_SELECT_FULL_TIPOLOGIACLIENTE_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure

            .Parameters.Add(New SqlParameter("@code", code))
        End With
        dataReader = com.ExecuteReader

        tmp = New ElriTor.Values.TipologiaCliente

        While dataReader.Read
            tmp.codice = code
            tmp.denominazione = dataReader("DENOMINAZIONE")
        End While

        dataReader.Close()
        Finally
            If _conn.State = ConnectionState.Open Then ElriTor.OLD_FUNCTION.CheckConnection(_conn)
        End Try

        Return tmp
    End Function
#End Region

#Region " Marca "
    ''' <summary>
    ''' Same shape as GetFullSettoreByCode on the shared _conn, calling SP_SELECT_MARCA_BYCODE and
    ''' filling only Codice and Denominazione.
    ''' </summary>
    Private Function GetFullMarcaByCode(ByVal code As String) As ElriTor.Values.Marca
        If IsNothing(_conn) Then
            _conn = New SqlConnection
        End If

        _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
        _conn.Open()

        Dim com As SqlCommand
        Dim dataReader As SqlDataReader
        Dim tmp As ElriTor.Values.Marca

        Try

        com = _conn.CreateCommand
        With com
            .CommandText = "SP_SELECT_MARCA_BYCODE"
            .CommandType = CommandType.StoredProcedure

            .Parameters.Add(New SqlParameter("@code", code))
        End With
        dataReader = com.ExecuteReader

        tmp = New ElriTor.Values.Marca

        While dataReader.Read
            tmp.Codice = code
            tmp.Denominazione = dataReader("DENOMINAZIONE")
        End While

        dataReader.Close()
        Finally
            If _conn.State = ConnectionState.Open Then ElriTor.OLD_FUNCTION.CheckConnection(_conn)
        End Try

        Return tmp
    End Function
#End Region

#Region " Vettore "
    ''' <summary>
    ''' Loads a full Vettore on a connection local to this call. Unlike the three loaders above,
    ''' errors are caught here. The caller still receives tmp, holding only the fields assigned
    ''' before the failure, or none if the failure came before the first row.
    ''' </summary>
    Private Function GetFullVettoreByCode(ByVal code As String) As ElriTor.Values.Vettore
        Dim tmp As New ElriTor.Values.Vettore

        Dim strConnection As SqlConnection = Nothing
        Try
            ' strConnection was just set to Nothing, so this test always creates a new connection,
            ' and every call gets its own.
            If IsNothing(strConnection) Then
                strConnection = New SqlConnection
            End If

            strConnection.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            strConnection.Open()

            Dim com As SqlCommand
            Dim dataReader As SqlDataReader

            com = strConnection.CreateCommand
            With com
                .CommandText = "SP_SELECT_FULL_VETTORE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Add(New SqlParameter("@code", code))
            End With
            dataReader = com.ExecuteReader

            ' Codice comes from the argument, not the row; every other field is read by column
            ' name, so a renamed or missing column raises IndexOutOfRangeException and ends in the
            ' Catch.
            While dataReader.Read
                tmp.Codice = code
                tmp.Denominazione = dataReader("DENOMINAZIONE")
                tmp.cognome = dataReader("COGNOME")
                tmp.nome = dataReader("NOME")
                tmp.Via = dataReader("VIA")
                ' Comune is resolved by a separate GetComuneByCode call on the CODICECOMUNE value
                ' while this reader is still open on strConnection.
                tmp.Comune = GetComuneByCode(dataReader("CODICECOMUNE"))
                tmp.Telefono = dataReader("TELEFONO")
                tmp.Fax = dataReader("FAX")
                tmp.Cellulare = dataReader("NUMEROCELLULARE")
                tmp.Mail = dataReader("INDIRIZZOMAIL")
                tmp.CodiceFiscale = dataReader("CODICEFISCALE")
                tmp.PIVA = dataReader("PIVA")
                tmp.NomeBreve = dataReader("NOMEBREVE")
                tmp.tariffavettore = dataReader("TARIFFAVETTORE")
            End While

            dataReader.Close()
        Catch ex As Exception
            ' The error is traced with the form's _VG_errRoot and _VG_errMode and shown, but not
            ' rethrown, so the caller cannot tell a failed load from an empty one by the return
            ' value alone.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Runs on success and on failure alike, including when the connection string or Open
            ' threw before the connection ever opened.
            ElriTor.OLD_FUNCTION.CheckConnection(strConnection)
        End Try

        Return tmp
    End Function
#End Region

#Region " Operatore "
    ''' <summary>
    ''' Loads a full Operatore, including the fondocassa columns and the login fields, with the same
    ''' caught-error pattern as GetFullVettoreByCode.
    ''' </summary>
    Private Function GetFullOperatoreByCode(ByVal code As String) As ElriTor.Values.Operatore
        Dim tmp As New ElriTor.Values.Operatore

        Dim strConnection As SqlConnection = Nothing
        Try
            If IsNothing(strConnection) Then
                strConnection = New SqlConnection
            End If

            strConnection.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            strConnection.Open()

            Dim com As SqlCommand
            Dim dataReader As SqlDataReader

            com = strConnection.CreateCommand
            With com
                .CommandText = "SP_SELECT_FULL_OPERATORE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Add(New SqlParameter("@code", code))
            End With
            dataReader = com.ExecuteReader

            While dataReader.Read
                tmp.codice = code
                tmp.denominazione = dataReader("DENOMINAZIONE")
                tmp.cognome = dataReader("COGNOME")
                tmp.nome = dataReader("NOME")
                tmp.via = dataReader("VIA")
                ' Unlike Vettore, comune is copied straight from a COMUNE column rather than
                ' looked up from a code.
                tmp.comune = dataReader("COMUNE")
                tmp.telefono = dataReader("TELEFONO")
                tmp.fax = dataReader("FAX")
                tmp.cellulare = dataReader("NUMEROCELLULARE")
                tmp.mail = dataReader("INDIRIZZOMAIL")
                tmp.web = dataReader("INDIRIZZOWEB")
                tmp.codiceFiscale = dataReader("CODICEFISCALE")
                tmp.iva = dataReader("PIVA")
                tmp.barcode = dataReader("BARCODE")
                tmp.codiceAzienda = dataReader("CODAZIENDA")
                tmp.tipologiaoperatore = dataReader("TIPOLOGIEOPERATORI")
                ' Valori Default Fondocassa
                tmp.fc500e = ConvertiOggettoinSingle(dataReader("E500"))
                ' Each fondocassa column goes through ConvertiOggettoinSingle, so a NULL or
                ' non-numeric value becomes 0 instead of failing the whole load.
                tmp.fc200e = ConvertiOggettoinSingle(dataReader("E200"))
                tmp.fc100e = ConvertiOggettoinSingle(dataReader("E100"))
                tmp.fc50e = ConvertiOggettoinSingle(dataReader("E50"))
                tmp.fc20e = ConvertiOggettoinSingle(dataReader("E20"))
                tmp.fc10e = ConvertiOggettoinSingle(dataReader("E10"))
                tmp.fc5e = ConvertiOggettoinSingle(dataReader("E5"))
                tmp.fc2e = ConvertiOggettoinSingle(dataReader("E2"))
                tmp.fc1e = ConvertiOggettoinSingle(dataReader("E1"))
                tmp.fc50c = ConvertiOggettoinSingle(dataReader("C50"))
                tmp.fc20c = ConvertiOggettoinSingle(dataReader("C20"))
                tmp.fc10c = ConvertiOggettoinSingle(dataReader("C10"))
                tmp.fc5c = ConvertiOggettoinSingle(dataReader("C5"))
                tmp.fc2c = ConvertiOggettoinSingle(dataReader("C2"))
                tmp.fc1c = ConvertiOggettoinSingle(dataReader("C1"))
                ' Valori Default Fondocassa
                tmp.utente = dataReader("UTENTE")
                tmp.password = dataReader("PASSWORD")
                ' These conversions have no such fallback: CDate or CBool on a NULL in
                ' DATAINIZIOPWD, DATAFINEPWD or NOSCADENZAPWD throws, and the load drops into the
                ' Catch with the remaining fields unset.
                tmp.dataInizioPwd = CDate(dataReader("DATAINIZIOPWD"))
                tmp.dataFinePwd = CDate(dataReader("DATAFINEPWD"))
                tmp.noScadenzaPwd = CBool(dataReader("NOSCADENZAPWD"))
                tmp.improntaBiometrica = dataReader("CODEFORLETTORE")  ' Gestione facciale
            End While

            dataReader.Close()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(strConnection)
        End Try

        Return tmp
    End Function
    ''' <summary>
    ''' Converts a column value to Single with 0 as the fallback. For example, an Int32 50 gives
    ''' 50.0. DBNull.Value is not Nothing and IsNumeric rejects it, so it gives 0, and so does a
    ''' string such as "abc".
    ''' </summary>
    Private Function ConvertiOggettoinSingle(ByVal Campo As Object) As Single
        If IsNothing(Campo) Then
            Return 0
        End If
        If IsNumeric(Campo) Then
            Return CType(Campo, Single)
        Else
            Return 0
        End If
    End Function
#End Region

#Region " Cliente "
    ''' <summary>
    ''' Public loader for a full Cliente, following the Vettore pattern. Several of its fields come
    ''' from further lookups made while this row's reader is still open on strConnection.
    ''' </summary>
    Public Function getfullclientebycode(ByVal code As String) As ElriTor.Values.Cliente
        Dim tmp As New ElriTor.Values.Cliente

        Dim strConnection As SqlConnection = Nothing
        Try
            If IsNothing(strConnection) Then
                strConnection = New SqlConnection
            End If

            strConnection.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            strConnection.Open()

            Dim com As SqlCommand
            Dim dataReader As SqlDataReader

            com = strConnection.CreateCommand
            With com
                .CommandText = "SP_SELECT_FULL_CLIENTE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Add(New SqlParameter("@code", code))
            End With
            dataReader = com.ExecuteReader

            While dataReader.Read
                tmp.codice = code
                tmp.denominazione = dataReader("DENOMINAZIONE")
                tmp.cognome = dataReader("COGNOME")
                tmp.nome = dataReader("NOME")
                tmp.nomebreve = dataReader("NOMEBREVE")
                tmp.cellulare = dataReader("NUMEROCELLULARE")
                tmp.codfisc = dataReader("CODICEFISCALE")
                tmp.fax = dataReader("FAX")
                tmp.mail = dataReader("INDIRIZZOMAIL")
                ' The same CODICECOMUNE value is used three times: once for the name, then through
                ' GetComune_Dati_ByCode with selector 2 for cap and selector 1 for prov.
                tmp.nomecomune = GetComuneByCode(dataReader("CODICECOMUNE"))
                tmp.cap = GetComune_Dati_ByCode(dataReader("CODICECOMUNE"), 2)
                tmp.prov = GetComune_Dati_ByCode(dataReader("CODICECOMUNE"), 1)
                tmp.piva = dataReader("PIVA")
                tmp.telefono = dataReader("TELEFONO")
                tmp.TipologiaPagamento = GetTipologiaPagamentoByCode(dataReader("CODICEPAGAMENTO"))
                tmp.via = dataReader("VIA")
                tmp.contocorrente = dataReader("CONTOCORRENTE")
                ' GetBancaByCode and GetAgenziaByCode each open a connection of their own, so
                ' their commands never meet the reader still open on strConnection, at the cost of
                ' one extra connection and round trip each per row.
                tmp.banca = GetBancaByCode(dataReader("CODBANCA"))
                tmp.agenzia = GetAgenziaByCode(dataReader("CODAGENZIA"))
                tmp.abi = dataReader("ABI")
                tmp.cab = dataReader("CAB")
                tmp.cin = dataReader("CIN")
                tmp.frazione = dataReader("FRAZIONE")
                tmp.bban = dataReader("BBAN")
                tmp.iban = dataReader("IBAN")
                tmp.web = dataReader("WEB")
                tmp.Sconto = dataReader("SCONTO")
                tmp.Maggiorazione = dataReader("MAGGIORAZIONE")
                tmp.AliqSconto = dataReader("ALIQSCONTO")
                tmp.AliqMaggiorazione = dataReader("ALIQMAGGIORAZIONE")
                tmp.tipologiacliente = dataReader("TIPOLOGIECLIENTI")
                tmp.inordine = dataReader("INORDINE")
                tmp.nonInAutomatico = dataReader("NONINAUTOMATICO")
                tmp.note = dataReader("NOTE")
                tmp.dataDiNascita = dataReader("DATADINASCITA")
            End While

            dataReader.Close()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(strConnection)
        End Try

        Return tmp
    End Function
#End Region

#Region " EmittenteBuoniPasto "

    ''' <summary>
    ''' Fills an EmittenteBuoniPasto from SP_SELECT_FULL_EMITTENTE_FROM_CODICE. The mapping matches
    ''' getfullclientebycode up to the AliqMaggiorazione column, but leaves out cap, prov,
    ''' tipologiacliente, inordine, nonInAutomatico, note and dataDiNascita.
    ''' </summary>
    Private Function getEmittenteBuoniPastobycode(ByVal code As String) As ElriTor.Values.EmittenteBuoniPasto
        Dim tmp As New ElriTor.Values.EmittenteBuoniPasto

        Dim strConnection As SqlConnection = Nothing
        Try
            If IsNothing(strConnection) Then
                strConnection = New SqlConnection
            End If

            strConnection.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            strConnection.Open()

            Dim com As SqlCommand
            Dim dataReader As SqlDataReader

            com = strConnection.CreateCommand
            With com
                .CommandText = "SP_SELECT_FULL_EMITTENTE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Add(New SqlParameter("@code", code))
            End With
            dataReader = com.ExecuteReader

            While dataReader.Read
                tmp.codice = code
                tmp.denominazione = dataReader("DENOMINAZIONE")
                tmp.cognome = dataReader("COGNOME")
                tmp.nome = dataReader("NOME")
                tmp.nomebreve = dataReader("NOMEBREVE")
                tmp.cellulare = dataReader("NUMEROCELLULARE")
                tmp.codfisc = dataReader("CODICEFISCALE")
                tmp.fax = dataReader("FAX")
                tmp.mail = dataReader("INDIRIZZOMAIL")
                tmp.nomecomune = GetComuneByCode(dataReader("CODICECOMUNE"))
                tmp.piva = dataReader("PIVA")
                tmp.telefono = dataReader("TELEFONO")
                tmp.TipologiaPagamento = GetTipologiaPagamentoByCode(dataReader("CODICEPAGAMENTO"))
                tmp.via = dataReader("VIA")
                tmp.contocorrente = dataReader("CONTOCORRENTE")
                tmp.banca = GetBancaByCode(dataReader("CODBANCA"))
                tmp.agenzia = GetAgenziaByCode(dataReader("CODAGENZIA"))
                tmp.abi = dataReader("ABI")
                tmp.cab = dataReader("CAB")
                tmp.cin = dataReader("CIN")
                tmp.frazione = dataReader("FRAZIONE")
                tmp.bban = dataReader("BBAN")
                tmp.iban = dataReader("IBAN")
                tmp.web = dataReader("WEB")
                tmp.Sconto = dataReader("SCONTO")
                tmp.Maggiorazione = dataReader("MAGGIORAZIONE")
                tmp.AliqSconto = dataReader("ALIQSCONTO")
                tmp.AliqMaggiorazione = dataReader("ALIQMAGGIORAZIONE")
            End While

            dataReader.Close()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(strConnection)
        End Try

        Return tmp
    End Function

#End Region

#Region " Deposito "
    ''' <summary>
    ''' Loads a Deposito with a short column set, using the same caught-error pattern as the other
    ''' full loaders.
    ''' </summary>
    Private Function getdepositobycode(ByVal code As String) As ElriTor.Values.Deposito
        Dim tmp As New ElriTor.Values.Deposito

        Dim strConnection As SqlConnection = Nothing
        Try
            If IsNothing(strConnection) Then
                strConnection = New SqlConnection
            End If

            strConnection.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            strConnection.Open()

            Dim com As SqlCommand
            Dim dataReader As SqlDataReader

            com = strConnection.CreateCommand
            With com
                .CommandText = "SP_SELECT_FULL_DEPOSITO_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Add(New SqlParameter("@code", code))
            End With
            dataReader = com.ExecuteReader

            While dataReader.Read
                tmp.codice = code
                tmp.denominazione = dataReader("DENOMINAZIONE")
                tmp.fax = dataReader("FAX")
                ' The email column here is MAIL, whereas the Vettore, Operatore, Cliente and
                ' EmittenteBuoniPasto loaders read INDIRIZZOMAIL.
                tmp.mail = dataReader("MAIL")
                tmp.nomecomune = GetComuneByCode(dataReader("CODICECOMUNE"))
                tmp.telefono = dataReader("TELEFONO")
                tmp.via = dataReader("VIA")
            End While

            dataReader.Close()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(strConnection)
        End Try

        Return tmp
    End Function
#End Region

#Region " Banca "
    Private Function GetBancaByCode(ByVal code As String) As String
        Dim strConnection As SqlConnection = Nothing
        If IsNothing(strConnection) Then
            strConnection = New SqlConnection
        End If

        strConnection.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
        strConnection.Open()

        Dim com As SqlCommand
        Dim dataReader As New SqlParameter
        Dim sp_param_out As SqlParameter

        Try
        com = strConnection.CreateCommand
        With com
            .CommandText = "SP_SELECT_BANCA_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure

            .Parameters.Add(New SqlParameter("@code", code))

            ' Despite its name, dataReader is the output SqlParameter and sp_param_out points to
            ' that same object, so the settings below configure the parameter that is added to the
            ' command just after.
            sp_param_out = dataReader
            With sp_param_out
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                ' A variable-length output parameter needs a Size, and 50 caps how many characters
                ' the procedure can hand back.
                .Size = 50
                .Value = ""
            End With
            .Parameters.Add(dataReader)
        End With
        ' ExecuteNonQuery reads no rows; the output parameter is filled once the procedure
        ' completes.
        com.ExecuteNonQuery()
        Finally
            If strConnection.State = ConnectionState.Open Then ElriTor.OLD_FUNCTION.CheckConnection(strConnection)
        End Try

        ' The name is read from the output parameter after ExecuteNonQuery. There is no Catch here,
        ' so a connection or procedure error reaches the caller; from the customer and issuer
        ' loaders it lands in their Catch.
        Return dataReader.Value
    End Function
#End Region

#Region " Agenzia "
    ''' <summary>
    ''' Same output-parameter lookup as GetBancaByCode, calling
    ''' SP_SELECT_AGENZIABANCARIA_FROM_CODICE with its own connection. It has no Catch either, so
    ''' its errors surface in the calling loader's Catch.
    ''' </summary>
    Private Function GetAgenziaByCode(ByVal code As String) As String
        Dim strConnection As SqlConnection = Nothing
        If IsNothing(strConnection) Then
            strConnection = New SqlConnection
        End If

        strConnection.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
        strConnection.Open()

        Dim com As SqlCommand
        Dim dataReader As New SqlParameter
        Dim sp_param_out As SqlParameter

        Try
        com = strConnection.CreateCommand
        With com
            .CommandText = "SP_SELECT_AGENZIABANCARIA_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure

            .Parameters.Add(New SqlParameter("@code", code))

            sp_param_out = dataReader
            With sp_param_out
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 50
                .Value = ""
            End With
            .Parameters.Add(dataReader)
        End With
        com.ExecuteNonQuery()
        Finally
            If strConnection.State = ConnectionState.Open Then ElriTor.OLD_FUNCTION.CheckConnection(strConnection)
        End Try

        ' Value is an Object, and returning it from a String function relies on implicit
        ' conversion after the procedure has set @value.
        Return dataReader.Value
    End Function
#End Region

#End Region

End Class
