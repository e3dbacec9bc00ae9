' These lookups load one master-data record (shift, article, bank, currency, bank branch,
' workstation, tax rate, municipality, composite article, beach customer) by its code through
' stored procedures, mostly on the Retail database. Each function fills a new object from the
' reader. When several rows come back the last one wins, and when none come back the caller gets
' the new object with only its default values. Most functions open their own local connection and
' catch errors, reporting them through MSG_ERR and then returning the object as far as it was
' filled. Four functions share the form's _conn field and have no Catch, so their errors reach the
' caller. The document-header builder reads only form fields and touches no database.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports ElriTor.Values
Imports ElriTor.Registratori
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.GestioneDB
Imports ElriTor.GestioneErrori
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.CostantiSpiaggia

Partial Public Class Z010_RicercaGeneralizzata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the shift for code. codice is set from the argument only inside the loop, so it
    ''' stays at its default when the procedure returns no row.
    ''' </summary>
    Private Function getfullturnobycode(ByVal code As String) As Turno
        getfullturnobycode = New Turno
        Dim cn As SqlConnection = Nothing
        Try
            ' cn was just declared as Nothing, so this test always passes and every call builds
            ' and opens its own connection, separate from the shared _conn.
            If IsNothing(cn) Then cn = New SqlConnection
            cn.ConnectionString = getStringConnection(Applicativo.Retail)
            cn.Open()
            Dim cmd As SqlClient.SqlCommand = cn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_FULL_TURNO_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With
            Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
            ' Each row overwrites every field, so with several rows only the last one survives.
            While rd.Read()
                getfullturnobycode.codice = code
                getfullturnobycode.denominazione = rd("DENOMINAZIONE")
                getfullturnobycode.orainizio = rd("ORAINIZIO")
                getfullturnobycode.orafine = rd("ORAFINE")
                getfullturnobycode.predefinito = rd("PREDEFINITO")
            End While
            rd.Close()
        Catch ex As Exception
            ' The exception is shown and then swallowed, so the caller still receives the object
            ' with whatever fields were set before the failure and cannot tell it from a normal
            ' result.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try
    End Function
    ''' <summary>
    ''' Public lookup for multi-price-list use. It copies the base sale price plus the five list
    ''' prices, with column PRZL1 to PRZL5 going to PrezzoL1 to PrezzoL5 in the same order.
    ''' </summary>
    Public Function GetArticoloForMultilistinoByCode(ByVal code As String) As Article
        GetArticoloForMultilistinoByCode = New Article
        Dim cn As SqlConnection = Nothing
        Try
            If IsNothing(cn) Then cn = New SqlConnection
            cn.ConnectionString = getStringConnection(Applicativo.Retail)
            cn.Open()
            Dim cmd As SqlClient.SqlCommand = cn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_ARTICOLO_FOR_MULTILISTINO"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With
            Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
            While rd.Read()
                ' Codice comes from the argument and is set only when a row exists, so a caller
                ' can tell a missing article by its default Codice.
                GetArticoloForMultilistinoByCode.Codice = code
                GetArticoloForMultilistinoByCode.Denominazione = rd("DENOMINAZIONE")
                GetArticoloForMultilistinoByCode.PrezzoVendita = rd("PREZZOVENDITA")

                GetArticoloForMultilistinoByCode.PrezzoL1 = rd("PRZL1")
                GetArticoloForMultilistinoByCode.PrezzoL2 = rd("PRZL2")
                GetArticoloForMultilistinoByCode.PrezzoL3 = rd("PRZL3")
                GetArticoloForMultilistinoByCode.PrezzoL4 = rd("PRZL4")
                GetArticoloForMultilistinoByCode.PrezzoL5 = rd("PRZL5")
            End While
            rd.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try
    End Function
    ''' <summary>
    ''' This method has no Catch block, so a failed open, query or read goes to the caller as an
    ''' exception rather than to MSG_ERR.
    ''' </summary>
    Private Function GetbancaFromCode(ByVal code As String) As Banca
        ' _conn is a form-level field reused across calls, and it is created only on first use.
        ' SqlConnection lets ConnectionString be set only while closed, so this call depends on
        ' _conn not still being open from an earlier call.
        If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
        _conn.ConnectionString = getStringConnection(Applicativo.Retail)
        ' Open sits before the Try, so if it throws, the Finally below does not run and the
        ' exception goes straight to the caller.
        _conn.Open()
        Try
        Dim cmd As SqlClient.SqlCommand = _conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_BANCHE_BYCODE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
        End With
        Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
        ' The result object is created only after the reader is open, so any failure before this
        ' point leaves no partly built Banca.
        GetbancaFromCode = New Banca
        While rd.Read()
            GetbancaFromCode.codice = code
            GetbancaFromCode.denominazione = rd("DENOMINAZIONE")
            GetbancaFromCode.abi = rd("ABI")
            GetbancaFromCode.withagenzia = rd("WITHAGENZIA")
            ' GetComuneByCode runs once per row while this reader is still open on _conn, and
            ' nomecomune stores whatever it returns for the row's CODICECOMUNE.
            GetbancaFromCode.nomecomune = Me.GetComuneByCode(rd("CODICECOMUNE"))
        End While
        rd.Close()
        Finally
        ' CheckConnection is reached only while _conn reports Open, so a connection already closed
        ' or broken is left as it is.
        If _conn.State = ConnectionState.Open Then CheckConnection(_conn)
        End Try
    End Function

    ''' <summary>
    ''' Unlike the shared-connection GetbancaFromCode, this public variant reports errors itself and
    ''' omits WITHAGENZIA.
    ''' </summary>
    Public Function getfullbancabycode(ByVal code As String, Optional ByVal denominazione As String = "") As Banca
        getfullbancabycode = New Banca
        Dim cn As SqlConnection = Nothing
        Try
            If IsNothing(cn) Then cn = New SqlConnection
            cn.ConnectionString = getStringConnection(Applicativo.Retail)
            cn.Open()
            Dim cmd As SqlClient.SqlCommand = cn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_FULL_BANCA_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
                ' @denominazione is sent only for a non-empty value, so a call with the default ""
                ' passes @code alone and the procedure uses its own default for the other
                ' parameter.
                If Not denominazione.Equals(String.Empty) Then
                    .Parameters.Add(New SqlClient.SqlParameter("@denominazione", denominazione))
                End If
            End With
            Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
            While rd.Read()
                ' CODICE is taken from the row's CODBANCA column, not from the argument, so it can
                ' differ from code and is left at its default when no row is found.
                getfullbancabycode.CODICE = rd("CODBANCA")
                getfullbancabycode.denominazione = rd("DENOMINAZIONE")
                getfullbancabycode.abi = rd("ABI")
                getfullbancabycode.nomecomune = GetComuneByCode(rd("CODICECOMUNE"))
            End While
            rd.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try
    End Function
    ''' <summary>
    ''' Currency lookup. DENOMINAZIONE fills divisa, and IMAGE is assigned as the reader returns it,
    ''' with no conversion here.
    ''' </summary>
    Private Function GetfullValutabycode(ByVal code As String) As Valute
        Dim cn As SqlConnection = Nothing
        GetfullValutabycode = New Valute
        Try
            If IsNothing(cn) Then cn = New SqlConnection
            cn.ConnectionString = getStringConnection(Applicativo.Retail)
            cn.Open()
            Dim cmd As SqlClient.SqlCommand = cn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_DIVISA_BYCODE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With
            Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
            While rd.Read()

                GetfullValutabycode.codice = code
                GetfullValutabycode.divisa = rd("DENOMINAZIONE")
                GetfullValutabycode.cambio = rd("CAMBIO")
                GetfullValutabycode.divisariferimento = rd("DIVISARIFERIMENTO")
                GetfullValutabycode.image = rd("IMAGE")
            End While
            rd.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try
    End Function
    Public Function getfullagenziabycode(ByVal code As String, Optional ByVal codiceBanca As String = "", Optional ByVal denominazione As String = "") As Agenzia
        getfullagenziabycode = New Agenzia
        Dim cn As SqlConnection = Nothing
        Try
            If IsNothing(cn) Then cn = New SqlConnection
            cn.ConnectionString = getStringConnection(Applicativo.Retail)
            cn.Open()
            Dim cmd As SqlClient.SqlCommand = cn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_FULL_AGENZIABANCARIA_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
                ' Both optional parameters are added together when at least one is non-empty. With
                ' codiceBanca "X" and denominazione "", both are sent and @denominazione carries
                ' "". With both empty, only @code is sent. And evaluates both sides.
                If Not (codiceBanca.Equals(String.Empty) And denominazione.Equals(String.Empty)) Then
                    .Parameters.Add(New SqlClient.SqlParameter("@codiceBanca", codiceBanca))
                    .Parameters.Add(New SqlClient.SqlParameter("@denominazione", denominazione))
                End If
            End With
            Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
            While rd.Read()
                ' The branch code comes from CODAGENZIA in the row rather than from the argument.
                getfullagenziabycode.CODICE = rd("CODAGENZIA")
                getfullagenziabycode.denominazione = rd("DENOMINAZIONE")
                getfullagenziabycode.cab = rd("CAB")
                getfullagenziabycode.cap = rd("CAP")
                getfullagenziabycode.via = rd("VIA")
                getfullagenziabycode.citta = rd("CITTA")
                getfullagenziabycode.frazione = rd("FRAZIONE")
                getfullagenziabycode.provincia = rd("PROVINCIA")
            End While
            rd.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try
    End Function
    ''' <summary>
    ''' Workstation lookup on the shared _conn. It follows the same open, read and guarded close
    ''' steps as GetbancaFromCode, with no Catch, so errors reach the caller.
    ''' </summary>
    Private Function GetFullPostazioneByCode(ByVal code As String) As Postazione
        If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
        _conn.ConnectionString = getStringConnection(Applicativo.Retail)
        _conn.Open()
        Try
        Dim cmd As SqlClient.SqlCommand = _conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_POSTAZIONE_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
        End With
        Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
        GetFullPostazioneByCode = New Postazione
        While rd.Read()
            GetFullPostazioneByCode.codice = code
            GetFullPostazioneByCode.denominazione = rd("DENOMINAZIONE")
        End While
        rd.Close()
        Finally
        If _conn.State = ConnectionState.Open Then CheckConnection(_conn)
        End Try
    End Function
    ''' <summary>
    ''' Tax-rate lookup with the same shared-connection pattern: only the code and DENOMINAZIONE are
    ''' copied, and failures propagate to the caller.
    ''' </summary>
    Private Function GetFullAliquotaByCode(ByVal code As String) As Aliquota
        If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
        _conn.ConnectionString = getStringConnection(Applicativo.Retail)
        _conn.Open()
        Try
        Dim cmd As SqlClient.SqlCommand = _conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_ALIQUOTA_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
        End With
        Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
        GetFullAliquotaByCode = New Aliquota
        While rd.Read()
            GetFullAliquotaByCode.codice = code
            GetFullAliquotaByCode.denominazione = rd("DENOMINAZIONE")
        End While
        rd.Close()
        Finally
        If _conn.State = ConnectionState.Open Then CheckConnection(_conn)
        End Try
    End Function
    ''' <summary>
    ''' Municipality lookup on the shared _conn. PROV fills Provincia and PREF fills Prefisso, and
    ''' the remaining fields map by matching names.
    ''' </summary>
    Private Function GetFullComuneByCode(ByVal code As String) As Comune
        If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
        _conn.ConnectionString = getStringConnection(Applicativo.Retail)
        _conn.Open()
        Try
        Dim cmd As SqlClient.SqlCommand = _conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_FULL_COMUNE_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
        End With
        Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
        GetFullComuneByCode = New Comune
        While rd.Read()
            GetFullComuneByCode.Codice = code
            GetFullComuneByCode.Descrizione = rd("DESCRIZIONE")
            GetFullComuneByCode.CAP = rd("CAP")
            GetFullComuneByCode.Provincia = rd("PROV")
            GetFullComuneByCode.Prefisso = rd("PREF")
        End While
        rd.Close()
        Finally
        If _conn.State = ConnectionState.Open Then CheckConnection(_conn)
        End Try
    End Function

    ''' <summary>
    ''' Builds the search header of the current document from the form fields _numeroDoc, _tipoDoc
    ''' and _dataDoc, with no query.
    ''' </summary>
    Private Function GetIntestazioneDocumentoForResearch() As DocumentoForRicerca
        GetIntestazioneDocumentoForResearch = New DocumentoForRicerca
        With GetIntestazioneDocumentoForResearch
            .NUMERO = _numeroDoc.ToString
            .tipo = _tipoDoc
            Dim gg As String = ""
            Dim mm As String = ""
            ' Date.Parse reads _dataDoc with the current culture. Nothing here catches a
            ' FormatException, so an unparsable date stops the method and reaches the caller.
            Dim data As Date = Date.Parse(_dataDoc)
            ' Day and month are left-padded to two digits. Day 5 and month 3 give "05" and "03",
            ' while day 12 stays "12".
            If data.Day.ToString.Length = 1 Then gg = "0"
            gg = gg & data.Day.ToString
            If data.Month.ToString.Length = 1 Then mm = "0"
            mm = mm & data.Month.ToString
            ' The result is day, month and year concatenated with no separators: for day 5 and
            ' month 3 it is "0503" followed by the year as Year.ToString writes it.
            .data = gg & mm & data.Year.ToString
        End With
    End Function
    ''' <summary>
    ''' Loads a composite article in two steps on one connection and one command: first the parent's
    ''' description, then its child articles into articoliFigli.
    ''' </summary>
    Public Function GetFullArticoloCompostoPadreByCode(ByVal code As String) As ArticoloCompostoPadre
        GetFullArticoloCompostoPadreByCode = New ArticoloCompostoPadre
        Dim cn As SqlConnection = Nothing
        Try
            If IsNothing(cn) Then cn = New SqlConnection
            cn.ConnectionString = getStringConnection(Applicativo.Retail)
            cn.Open()
            Dim cmd As SqlClient.SqlCommand = cn.CreateCommand

            ''''Lettura articolo padre
            With cmd
                .CommandText = "SP_SELECT_ARTICOLI_COMPOSTI_BYCODE"
                .CommandType = CommandType.StoredProcedure
                ' The command is reused for both procedures, so its parameters are cleared before
                ' each call to avoid sending @code twice.
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With
            Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
            While rd.Read()
                GetFullArticoloCompostoPadreByCode.codice = code
                GetFullArticoloCompostoPadreByCode.descrizione = rd("DESCRIZIONE")
            End While
            ' The first reader must be closed before the same connection can run the second
            ' ExecuteReader.
            rd.Close()
            ''''Lettura articoli composti figli
            With cmd
                .CommandText = "SP_SELECT_ARTICOLI_COMPOSTI_FIGLI_BYCODECOMPOSTO"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With
            rd = cmd.ExecuteReader
            While rd.Read()
                ' Child rows with an empty CODICE are skipped. If none remain, articoliFigli keeps
                ' whatever value the new object gave it.
                If rd("CODICE").ToString <> "" Then
                    ' The array grows by one slot, and the row is then written into that last
                    ' slot, located with UBound.
                    aggiungiElementoMatriceArticoliFigli(GetFullArticoloCompostoPadreByCode.articoliFigli)
                    GetFullArticoloCompostoPadreByCode.articoliFigli(UBound(GetFullArticoloCompostoPadreByCode.articoliFigli)).codice = rd("CODICE")
                    GetFullArticoloCompostoPadreByCode.articoliFigli(UBound(GetFullArticoloCompostoPadreByCode.articoliFigli)).descrizione = rd("DESCRIZIONE")
                    GetFullArticoloCompostoPadreByCode.articoliFigli(UBound(GetFullArticoloCompostoPadreByCode.articoliFigli)).udmAcquisto = rd("UNITA")
                    GetFullArticoloCompostoPadreByCode.articoliFigli(UBound(GetFullArticoloCompostoPadreByCode.articoliFigli)).composto = rd("ARTICOLOCOMPOSTO")
                    GetFullArticoloCompostoPadreByCode.articoliFigli(UBound(GetFullArticoloCompostoPadreByCode.articoliFigli)).quantitaInUDMA = rd("QUANTITAINUDMA")
                    GetFullArticoloCompostoPadreByCode.articoliFigli(UBound(GetFullArticoloCompostoPadreByCode.articoliFigli)).scartoInUDMA = rd("SCARTOINUDMA")
                End If
            End While
            rd.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try
    End Function
    ''' <summary>
    ''' Grows the array by one element. A Nothing array becomes one element (index 0). An array with
    ''' UBound 2 is resized to UBound 3, which gives four elements. ByRef is needed so the caller's
    ''' variable receives the resized array.
    ''' </summary>
    Private Sub aggiungiElementoMatriceArticoliFigli(ByRef matriceOggetti() As ArticoloCompostoFiglio)
        Dim indice As Integer = 0
        If Not IsNothing(matriceOggetti) Then
            indice = UBound(matriceOggetti) + 1
        End If
        ' Preserve keeps the existing elements. The new last element holds the element type's
        ' default value until the caller fills it.
        ReDim Preserve matriceOggetti(indice)
    End Sub
    ''' <summary>
    ''' Loads a single child article. Rows with an empty CODICE are ignored, and the last matching
    ''' row wins.
    ''' </summary>
    Public Function GetFullArticoloCompostoFiglioByCode(ByVal code As String) As ArticoloCompostoFiglio
        GetFullArticoloCompostoFiglioByCode = New ArticoloCompostoFiglio
        Dim cn As SqlConnection = Nothing
        Try
            If IsNothing(cn) Then cn = New SqlConnection
            cn.ConnectionString = getStringConnection(Applicativo.Retail)
            cn.Open()
            Dim cmd As SqlClient.SqlCommand = cn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_ARTICOLI_COMPOSTI_FIGLI_BYCODE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With
            Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
            While rd.Read()
                If rd("CODICE").ToString <> "" Then
                    GetFullArticoloCompostoFiglioByCode.codice = rd("CODICE")
                    GetFullArticoloCompostoFiglioByCode.descrizione = rd("DESCRIZIONE")
                    GetFullArticoloCompostoFiglioByCode.udmAcquisto = rd("UNITA")
                    GetFullArticoloCompostoFiglioByCode.composto = rd("ARTICOLOCOMPOSTO")
                    GetFullArticoloCompostoFiglioByCode.quantitaInUDMA = rd("QUANTITAINUDMA")
                    GetFullArticoloCompostoFiglioByCode.scartoInUDMA = rd("SCARTOINUDMA")
                    ' codice is overwritten with the argument right after being read from the row,
                    ' so the returned code always equals the input whenever a row matched.
                    ' descrizione is assigned the same column again.
                    GetFullArticoloCompostoFiglioByCode.codice = code
                    GetFullArticoloCompostoFiglioByCode.descrizione = rd("DESCRIZIONE")
                End If
            End While
            rd.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try
    End Function
    ''' <summary>
    ''' Beach-customer lookup. It copies every column named below straight from the row, with Codice
    ''' taken from the argument.
    ''' </summary>
    Private Function GetFullClienteSpiaggiaByCode(ByVal code As String) As Cliente_Spiaggia
        Dim cn As SqlConnection = Nothing
        GetFullClienteSpiaggiaByCode = New Cliente_Spiaggia
        Try
            If IsNothing(cn) Then cn = New SqlConnection
            ' Unlike the other lookups, this one connects with the Spiaggia connection string, so
            ' the procedure runs against that database instead of Retail.
            cn.ConnectionString = getStringConnection(Applicativo.Spiaggia)
            cn.Open()
            Dim cmd As SqlClient.SqlCommand = cn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_FULL_CLIENTE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With

            Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
            While rd.Read()

                GetFullClienteSpiaggiaByCode.Codice = code
                GetFullClienteSpiaggiaByCode.Nome = rd("NOME")
                GetFullClienteSpiaggiaByCode.Cognome = rd("COGNOME")
                GetFullClienteSpiaggiaByCode.Ragsoc = rd("RAGSOC")
                GetFullClienteSpiaggiaByCode.Codfisc = rd("CODFISC")
                GetFullClienteSpiaggiaByCode.Piva = rd("PIVA")
                GetFullClienteSpiaggiaByCode.Via = rd("VIA")
                GetFullClienteSpiaggiaByCode.Numero = rd("NUMERO")
                GetFullClienteSpiaggiaByCode.Comune = rd("COMUNE")
                GetFullClienteSpiaggiaByCode.Telefono = rd("TELEFONO")
                GetFullClienteSpiaggiaByCode.Convenzione = rd("CONVENZIONE")
                GetFullClienteSpiaggiaByCode.Note = rd("NOTE")
                GetFullClienteSpiaggiaByCode.Cellulare = rd("CELLULARE")
                GetFullClienteSpiaggiaByCode.Cellulare2 = rd("CELLULARE2")
                GetFullClienteSpiaggiaByCode.Documento = rd("DOCUMENTO")

            End While
            rd.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try
    End Function
End Class
