' Loads beach records (accessories, seasons, umbrellas, cabins, sites, agreements and bookings)
' from the Spiaggia database by code. Each loader calls a stored procedure on a connection it
' opens itself and copies the columns of the rows read into a new object. If an exception occurs,
' it is shown through VisualizzazioneMessaggi and the object is still returned, so callers can get
' a partly filled or default object instead of an error. GetFullPrenotazioneSpiaggiaByCode is the
' aggregating entry point: it reuses one command for several procedures and calls the client and
' accessory loaders. It grows its arrays one slot at a time with the aggiungiElementoMatrice
' helpers.
Imports ElriTor
Partial Public Class Z010_RicercaGeneralizzata
    Inherits System.Windows.Forms.Form


#Region "Funzioni Private Spiaggia"

    Private Function GetFullAccessorioSpiaggiaByCode(ByVal code As String) As CostantiSpiaggia.Accessorio_Spiaggia
        '#############################################################
        ' Funzione che ritorna le informazioni di un Accessorio Spiaggia 
        '#############################################################

        Dim objConnection As SqlClient.SqlConnection = Nothing
        Dim objCommand As SqlClient.SqlCommand
        Dim objReader As SqlClient.SqlDataReader
        Dim objAccSpi As New CostantiSpiaggia.Accessorio_Spiaggia

        Try

            ' objConnection was just declared as Nothing, so this branch always runs and creates
            ' the connection.
            If IsNothing(objConnection) Then
                objConnection = New SqlClient.SqlConnection
            End If

            ' The connection string is chosen by the Spiaggia application value, so every query in
            ' this region targets the same database.
            objConnection.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Spiaggia)
            objConnection.Open()

            objCommand = objConnection.CreateCommand

            With objCommand
                .CommandText = "SP_SELECT_FULL_ACCESSORIO_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))

            End With

            objReader = objCommand.ExecuteReader()

            ' If the procedure returns no row the loop never runs, and the caller gets a default
            ' object whose Codice is not set. With several rows each overwrites the previous one,
            ' so the last row wins.
            While objReader.Read()
                objAccSpi.Codice = code
                objAccSpi.Descrizione = objReader("DESCRIZIONE")
                objAccSpi.Sottodescrizione = objReader("SOTTODESCRIZIONE")
                objAccSpi.campoCodice = objReader("CODICE")
                objAccSpi.Immagine = objReader("IMAGE")
            End While

            objReader.Close()

        Catch ex As Exception
            ' The error is shown to the user rather than rethrown, so execution reaches Return
            ' with whatever fields were filled before the failure.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' Runs on success and on failure, so the connection reaches CheckConnection even when
            ' Open or ExecuteReader threw.
            OLD_FUNCTION.CheckConnection(objConnection)
        End Try
        Return objAccSpi
    End Function

    ''' <summary>
    ''' Same pattern as GetFullAccessorioSpiaggiaByCode using SP_SELECT_FULL_STAGIONE_FROM_CODICE.
    ''' It fills the description, the start and end dates and the notes; with no matching row Codice
    ''' stays unset.
    ''' </summary>
    Private Function GetFullStagioneSpiaggiaByCode(ByVal code As String) As CostantiSpiaggia.Stagione_Spiaggia
        '#############################################################
        ' Funzione che ritorna le informazioni di una Stagione Spiaggia 
        '#############################################################

        Dim objConnection As SqlClient.SqlConnection = Nothing
        Dim objCommand As SqlClient.SqlCommand
        Dim objReader As SqlClient.SqlDataReader
        Dim objStag As New CostantiSpiaggia.Stagione_Spiaggia

        Try

            If IsNothing(objConnection) Then
                objConnection = New SqlClient.SqlConnection
            End If

            objConnection.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Spiaggia)
            objConnection.Open()

            objCommand = objConnection.CreateCommand

            With objCommand
                .CommandText = "SP_SELECT_FULL_STAGIONE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))

            End With

            objReader = objCommand.ExecuteReader()

            While objReader.Read()
                objStag.Codice = code
                objStag.Descrizione = objReader("DESCRIZIONE")
                objStag.Datainizio = objReader("DATAINIZIO")
                objStag.Datafine = objReader("DATAFINE")
                objStag.Note = objReader("NOTE")
            End While

            objReader.Close()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(objConnection)
        End Try
        Return objStag
    End Function

    ''' <summary>
    ''' Same pattern using SP_SELECT_FULL_OMBRELLONE_FROM_CODICE, filling description, number and
    ''' notes from the last row returned.
    ''' </summary>
    Private Function GetFullOmbrelloneSpiaggiaByCode(ByVal code As String) As CostantiSpiaggia.Ombrellone_Spiaggia
        '#############################################################
        ' Funzione che ritorna le informazioni di un Ombrellone Spiaggia 
        '#############################################################

        Dim objConnection As SqlClient.SqlConnection = Nothing
        Dim objCommand As SqlClient.SqlCommand
        Dim objReader As SqlClient.SqlDataReader
        Dim objOmb As New CostantiSpiaggia.Ombrellone_Spiaggia

        Try

            If IsNothing(objConnection) Then
                objConnection = New SqlClient.SqlConnection
            End If

            objConnection.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Spiaggia)
            objConnection.Open()

            objCommand = objConnection.CreateCommand

            With objCommand
                .CommandText = "SP_SELECT_FULL_OMBRELLONE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))

            End With

            objReader = objCommand.ExecuteReader()

            While objReader.Read()
                objOmb.Codice = code
                objOmb.Descrizione = objReader("DESCRIZIONE")
                objOmb.Numero = objReader("NUMERO")
                objOmb.Note = objReader("NOTE")
            End While

            objReader.Close()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(objConnection)
        End Try
        Return objOmb
    End Function

    ''' <summary>
    ''' Same pattern using SP_SELECT_FULL_CABINA_FROM_CODICE, filling description, number and notes
    ''' from the last row returned.
    ''' </summary>
    Private Function GetFullCabinaSpiaggiaByCode(ByVal code As String) As CostantiSpiaggia.Cabina_Spiaggia
        '#############################################################
        ' Funzione che ritorna le informazioni di una Cabina Spiaggia 
        '#############################################################

        Dim objConnection As SqlClient.SqlConnection = Nothing
        Dim objCommand As SqlClient.SqlCommand
        Dim objReader As SqlClient.SqlDataReader
        Dim objCab As New CostantiSpiaggia.Cabina_Spiaggia

        Try

            If IsNothing(objConnection) Then
                objConnection = New SqlClient.SqlConnection
            End If

            objConnection.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Spiaggia)
            objConnection.Open()

            objCommand = objConnection.CreateCommand

            With objCommand
                .CommandText = "SP_SELECT_FULL_CABINA_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))

            End With

            objReader = objCommand.ExecuteReader()

            While objReader.Read()
                objCab.Codice = code
                objCab.Descrizione = objReader("DESCRIZIONE")
                objCab.Numero = objReader("NUMERO")
                objCab.Note = objReader("NOTE")
            End While

            objReader.Close()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(objConnection)
        End Try
        Return objCab
    End Function

    ''' <summary>
    ''' Same pattern using SP_SELECT_FULL_SITO_FROM_CODICE, filling description, number and notes
    ''' from the last row returned.
    ''' </summary>
    Private Function GetFullSitoSpiaggiaByCode(ByVal code As String) As CostantiSpiaggia.Sito_Spiaggia
        '############################################################
        ' Funzione che ritorna informazioni sul sito di una spiaggia 
        '############################################################

        Dim objConnection As SqlClient.SqlConnection = Nothing
        Dim objCommand As SqlClient.SqlCommand
        Dim objReader As SqlClient.SqlDataReader
        Dim objSitoSpi As New CostantiSpiaggia.Sito_Spiaggia

        Try

            If IsNothing(objConnection) Then
                objConnection = New SqlClient.SqlConnection
            End If

            objConnection.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Spiaggia)
            objConnection.Open()

            objCommand = objConnection.CreateCommand

            With objCommand
                .CommandText = "SP_SELECT_FULL_SITO_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))

            End With

            objReader = objCommand.ExecuteReader()

            While objReader.Read()
                objSitoSpi.Codice = code
                objSitoSpi.Descrizione = objReader("DESCRIZIONE")
                objSitoSpi.Numero = objReader("NUMERO")
                objSitoSpi.Note = objReader("NOTE")
            End While

            objReader.Close()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(objConnection)
        End Try

        Return objSitoSpi
    End Function

    Private Function GetFullConvenzioneSpiaggiaByCode(ByVal code As String) As CostantiSpiaggia.Convenzione_Spiaggia
        '############################################################
        ' Funzione che ritorna le informazioni di una convenzione spiaggia 
        '############################################################
        Dim objConnection As SqlClient.SqlConnection = Nothing
        Dim objCommand As SqlClient.SqlCommand
        Dim objReader As SqlClient.SqlDataReader
        Dim objConv As New CostantiSpiaggia.Convenzione_Spiaggia

        Try

            If IsNothing(objConnection) Then
                objConnection = New SqlClient.SqlConnection
            End If

            objConnection.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Spiaggia)
            objConnection.Open()

            objCommand = objConnection.CreateCommand

            With objCommand

                .CommandText = "SP_SELECT_FULL_CONVENZIONE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))

            End With

            objReader = objCommand.ExecuteReader()

            While objReader.Read()
                objConv.Codice = code
                objConv.Descrizione = objReader("DESCRIZIONE")
                objConv.Note = objReader("NOTE")
                objConv.Sconto = objReader("SCONTO")
                objConv.AliquotaSconto = objReader("ALIQSCONTO")
                objConv.Maggiorazione = objReader("MAGGIORAZIONE")
                objConv.AliquotaMaggiorazione = objReader("ALIQMAGGIORAZIONE")
                objConv.Pacchetto = objReader("PACCHETTO")
            End While

            objReader.Close()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(objConnection)
        End Try

        Return objConv
    End Function

    ''' <summary>
    ''' Assembles a whole booking in a fixed order: first the header from
    ''' SP_SELECT_FULL_IMPEGNO_FROM_CODICE, then the client, then the umbrella, cabin and site
    ''' codes, then the full accessory reservations. The code and accessory steps reuse one command
    ''' on one open connection.
    ''' </summary>
    Public Function GetFullPrenotazioneSpiaggiaByCode(ByVal code As String) As CostantiSpiaggia.Prenotazione_Spiaggia
        '#####################################################################################################
        ' Funzione che ritorna tutte le informazioni di una prenotazione mediante il codice della prenotazione
        '#####################################################################################################
        Dim objConnection As SqlClient.SqlConnection = Nothing
        Dim objCommand As SqlClient.SqlCommand
        Dim strCliente As String
        Dim objReader As SqlClient.SqlDataReader
        Dim objPren As New CostantiSpiaggia.Prenotazione_Spiaggia

        Try

            If IsNothing(objConnection) Then
                objConnection = New SqlClient.SqlConnection
            End If

            objConnection.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Spiaggia)
            objConnection.Open()

            objCommand = objConnection.CreateCommand

            With objCommand

                .CommandText = "SP_SELECT_FULL_IMPEGNO_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))

            End With

            objReader = objCommand.ExecuteReader()

            While objReader.Read()
                objPren.Codice = code
                objPren.Descrizione = objReader("DESCRIZIONE")
                objPren.InizioPrenotazione = objReader("DATAINIZIO")
                objPren.FinePrenotazione = objReader("DATAFINE")
                objPren.Arrivato = objReader("ARRIVATO")
            End While

            ' Must be closed before the next ExecuteReader on this connection, since SqlClient
            ' allows only one open reader per connection unless multiple active result sets are
            ' enabled.
            objReader.Close()


            'recupera il cliente dell'impegno 
            strCliente = GetCodiceClienteByCodiceImpegno(code)

            'recupera le informazioni del cliente che ha effettuato la comanda 
            If strCliente <> "" Then
                ' Loaded only when a client code came back. GetCodiceClienteByCodiceImpegno
                ' returns "" for a NULL output or after a caught error, and in that case Cliente
                ' is left unset.
                objPren.Cliente = GetFullClienteSpiaggiaByCode(strCliente)
            End If

            'recupera tutti gli ombrelloni occupati dall'impegno 
            With objCommand
                ' Reuses the same command object; only CommandText and parameters change, and
                ' these procedures take @codiceImpegno instead of @code.
                .CommandText = "SP_SELECT_CODOMBRELLONI_BY_CODIMPEGNO"
                .CommandType = CommandType.StoredProcedure
                ' Clearing is required because the command is reused; otherwise the earlier
                ' parameters would be sent again alongside the new one.
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@codiceImpegno", code))
            End With

            objReader = objCommand.ExecuteReader()

            While objReader.Read()

                ' Rows whose CODICE is empty or NULL are skipped, because DBNull.ToString gives an
                ' empty string. Ombrelloni stays Nothing when no code is found.
                If objReader("CODICE").ToString <> "" Then
                    ' Grows the array by one slot, then writes the code into that new last slot.
                    ' For example, after two codes UBound is 1, so the third code goes to index 2.
                    aggiungiElementoMatriceStringhe(objPren.Ombrelloni)
                    objPren.Ombrelloni(UBound(objPren.Ombrelloni)) = objReader("CODICE").ToString
                End If

            End While
            objReader.Close()

            'recupera tutti le cabine occupate dall'impegno 
            With objCommand
                ' Same reuse of the command as for umbrellas, collecting non-empty cabin codes
                ' into Cabine.
                .CommandText = "SP_SELECT_CODCABINE_BY_CODIMPEGNO"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@codiceImpegno", code))
            End With

            objReader = objCommand.ExecuteReader()

            While objReader.Read()

                If objReader("CODICE").ToString <> "" Then
                    aggiungiElementoMatriceStringhe(objPren.Cabine)
                    objPren.Cabine(UBound(objPren.Cabine)) = objReader("CODICE").ToString
                End If

            End While
            objReader.Close()


            'recupera tutti il sito riservato
            With objCommand
                ' Same reuse of the command, collecting non-empty site codes into Siti.
                .CommandText = "SP_SELECT_CODSITI_BY_CODIMPEGNO"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@codiceImpegno", code))
            End With

            objReader = objCommand.ExecuteReader()

            While objReader.Read()

                If objReader("CODICE").ToString <> "" Then
                    aggiungiElementoMatriceStringhe(objPren.Siti)
                    objPren.Siti(UBound(objPren.Siti)) = objReader("CODICE").ToString
                End If

            End While
            objReader.Close()

            'recupera tutti gli accessori associati al codice impegno 
            With objCommand
                .CommandText = "SP_SELECT_CODACCESSORI_BY_CODIMPEGNO"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@codiceImpegno", code))
            End With

            Dim objPrenAccSpi As CostantiSpiaggia.PrenotazioneAccessorio_Spiaggia

            objReader = objCommand.ExecuteReader()

            While objReader.Read()
                If objReader("CODICE").ToString <> "" Then
                    ' Uses the object-array helper because Accessori holds full reservation
                    ' records rather than codes.
                    aggiungiElementoMatricePrenotazioniAccessorio(objPren.Accessori)
                    ' GetFullPrenotazioneAccessorioSpiaggiaByCode opens its own connection, so
                    ' this reader stays open on the first connection while the nested queries run.
                    ' It receives both the booking code and the accessory code.
                    objPrenAccSpi = GetFullPrenotazioneAccessorioSpiaggiaByCode(code, objReader("CODICE").ToString)
                    objPren.Accessori(UBound(objPren.Accessori)) = objPrenAccSpi
                End If
            End While
            objReader.Close()
        Catch ex As Exception
            ' A failure in any step skips all later steps, so the returned booking may have its
            ' header but no client, umbrellas, cabins, sites or accessories.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(objConnection)
        End Try

        Return objPren
    End Function

    Private Function GetCodiceClienteByCodiceImpegno(ByVal codiceImpegno As String) As String
        '####################################################################################
        ' Funzione che recupera il codice cliente <<codiceCliente>> di un codice impegno dato
        '####################################################################################

        Dim objConnection As SqlClient.SqlConnection = Nothing
        Dim objCommand As SqlClient.SqlCommand = Nothing
        Dim objParam As New SqlClient.SqlParameter
        Dim result As String = ""

        Try

            If IsNothing(objConnection) Then
                objConnection = New SqlClient.SqlConnection
            End If

            objConnection.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Spiaggia)
            objConnection.Open()

            objCommand = objConnection.CreateCommand

            With objCommand

                .CommandText = "SP_GET_CODCLIENTE_BY_CODIMPEGNO"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(objCommand, "@codiceImpegno", ParameterDirection.Input, codiceImpegno, SqlDbType.NChar, 16)
                ' Both parameters are declared as NChar of length 16. The output parameter object
                ' is kept so that its Value can be read after execution.
                objParam = OLD_FUNCTION.AddParameter(objCommand, "@codiceCliente", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                ' ExecuteNonQuery is enough because only the output parameter is read, and its
                ' Value is filled once the call completes.
                .ExecuteNonQuery()

                ' A NULL client code becomes "", which is the value
                ' GetFullPrenotazioneSpiaggiaByCode tests before loading the client.
                If IsDBNull(objParam.Value) Then
                    result = ""
                Else
                    result = objParam.Value
                End If

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(objConnection)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Loads one accessory reservation of a booking with two queries keyed by both codes. The first
    ''' sets the header fields and the total quantity; the second appends one PeriodoImpegno per row
    ''' with its quantity, date and from/to hours and minutes.
    ''' </summary>
    Private Function GetFullPrenotazioneAccessorioSpiaggiaByCode(ByVal codiceImpegno As String, ByVal codiceAccessorio As String) As CostantiSpiaggia.PrenotazioneAccessorio_Spiaggia
        '##########################################################################################
        ' Funzione che ritorna tutte le informazioni di una prenotazione accessorio spiaggia stabilmente
        '##########################################################################################
        Dim objConnection As SqlClient.SqlConnection = Nothing
        Dim objCommand As SqlClient.SqlCommand
        Dim objReader As SqlClient.SqlDataReader
        Dim objPrenAcc As New CostantiSpiaggia.PrenotazioneAccessorio_Spiaggia
        Dim objPeriodo As CostantiSpiaggia.PeriodoImpegno

        Try

            If IsNothing(objConnection) Then
                objConnection = New SqlClient.SqlConnection
            End If

            objConnection.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Spiaggia)
            objConnection.Open()

            objCommand = objConnection.CreateCommand

            With objCommand

                .CommandText = "SP_SELECT_FULL_PRENOTAZIONE_ACCESSORIO_BY_CODEACCESSORIO_CODEIMPEGNO"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@codiceImpegno", codiceImpegno))
                .Parameters.Add(New SqlClient.SqlParameter("@codiceAccessorio", codiceAccessorio))

            End With

            objReader = objCommand.ExecuteReader()

            ' As in the other loaders, with several rows the last one overwrites the header
            ' fields.
            While objReader.Read()
                objPrenAcc.CodiceAccessorio = objReader("ACCESSORIO").ToString
                objPrenAcc.Immagine = objReader("IMAGE").ToString
                objPrenAcc.CodiceCliente = objReader("CLIENTE")
                objPrenAcc.GiornoPrenotazione = objReader("GIORNOPRENOTAZIONE")
                ' Total quantity across the whole reservation; the per-period amounts are read
                ' separately into QuantitaPerIlPeriodo.
                objPrenAcc.Quantita = objReader("QUANTITATOTALEPRENOTATA")
            End While
            objReader.Close()

            'adesso recupera tutte le quantità per ciscun periodo 
            With objCommand
                .CommandText = "SP_SELECT_FULL_PERIODI_PRENOTAZIONE_ACCESSORIO_BY_CODEACCESSORIO_CODEIMPEGNO"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@codiceImpegno", codiceImpegno))
                .Parameters.Add(New SqlClient.SqlParameter("@codiceAccessorio", codiceAccessorio))
            End With
            objReader = objCommand.ExecuteReader()

            While objReader.Read()

                ' PeriodiImpegno is grown first, then objPeriodo is filled and written into that
                ' new last slot after the With block.
                aggiungiElementoMatricePeriodi(objPrenAcc.PeriodiImpegno)
                With objPeriodo
                    .QuantitaPerIlPeriodo = objReader("QUANTITA")
                    .Anno = objReader("ANNO")
                    .Mese = objReader("MESE")
                    .Giorno = objReader("GIORNO")
                    .DalleOre = objReader("DALLEORE")
                    .DalleMinuti = objReader("DALLEMINUTI")
                    .AlleOre = objReader("ALLEORE")
                    .AlleMinuti = objReader("ALLEMINUTI")
                End With

                objPrenAcc.PeriodiImpegno(UBound(objPrenAcc.PeriodiImpegno)) = objPeriodo


            End While

            objReader.Close()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(objConnection)
        End Try

        Return objPrenAcc
    End Function

    ''' <summary>
    ''' Adds one empty slot at the end of the array passed ByRef. A Nothing array becomes a
    ''' one-element array (UBound 0), and an array with UBound 2 is resized to UBound 3, keeping its
    ''' three items. The caller fills the new slot through UBound.
    ''' </summary>
    Private Sub aggiungiElementoMatricePrenotazioniAccessorio(ByRef matriceOggetti() As CostantiSpiaggia.PrenotazioneAccessorio_Spiaggia)
        Dim count As Integer = 0
        If Not IsNothing(matriceOggetti) Then count = UBound(matriceOggetti) + 1
        ReDim Preserve matriceOggetti(count)
    End Sub
    ''' <summary>
    ''' Same growth rule as aggiungiElementoMatricePrenotazioniAccessorio, for the PeriodoImpegno
    ''' arrays of an accessory reservation.
    ''' </summary>
    Private Sub aggiungiElementoMatricePeriodi(ByRef matriceOggetti() As CostantiSpiaggia.PeriodoImpegno)
        Dim count As Integer = 0
        If Not IsNothing(matriceOggetti) Then count = UBound(matriceOggetti) + 1
        ReDim Preserve matriceOggetti(count)
    End Sub
    ''' <summary>
    ''' Same growth rule for string arrays, used for the umbrella, cabin and site code lists of a
    ''' booking.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        Dim count As Integer = 0
        If Not IsNothing(matriceStringhe) Then count = UBound(matriceStringhe) + 1
        ReDim Preserve matriceStringhe(count)
    End Sub

#End Region

End Class
