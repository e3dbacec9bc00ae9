' Builds and prints the bill summary and the order tickets for an account, and sends free-text
' messages to the order printers of a category. Each print method opens its own SQL Server
' connection, fills a DataTable from a stored procedure keyed by account id, operator and
' workstation, and builds header and footer text. It then hands the table to
' LibreriaRegistratori.Plancia for the physical print. The account id range picks the printed
' label: 1, 2, 3–5000, 5001–7000 and 7001–8499 each get their own wording. Footer numbers come
' from a per-workstation counter procedure, read with mode 1 for summaries and mode 2 for order
' tickets. Every method catches its own exceptions and reports them through MSG_ERR, so callers
' carry on after a failed print.
Imports System.Data.SqlClient

Imports ElriTor.OLD_FUNCTION
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows

Imports ElriTor

Imports ExcelEngine


Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl


#Region "Prospetto Conto su Stampante"
    ''' <summary>
    ''' Before anything is read from the database, the quantity check runs only when accrocchioPALM
    ''' is blank. Any total variation (VARSUTOTAssoluta + VARCLIAssoluta, e.g. -5 and +2 giving -3)
    ''' is then spread over the account rows, so the summary prints amounts that already include it.
    ''' </summary>
    Public Sub InviaStampaProspetto(ByVal IDconto As Int64, ByVal accrocchioPALM As String) Handles _formSelezioneContoDinamica.stampaProspetto

        'ESCO SE CI SONO PRODOTTI CON INDICAZIONE DEL PREZZO PARZIALE --> LA STAMPA DEL PROSPETTO E'VIETATA
        If accrocchioPALM.Trim = "" Then ControlloPresenzaArticoliConRichiestaQuantita()

        'VENTILO IL VALORE DELLA VARIAZIONE SUL TOTALE (SE PRESENTE ) TRA ARTICOLI NON ESENTI
        If _matriceConti(IDconto).VARSUTOTAssoluta + _matriceConti(IDconto).VARCLIAssoluta <> 0 Then
            'DISTRIBUISCO LE LE VARIAZIONI A SCONTO / MAGGIORAZIONE DEL TOTALE  (SOLO PER GLI ARTICOLI NON ESENTI (IVA/MAGG):
            VentilazioneVariazioneSuTotale(_matriceConti(IDconto).VARSUTOTAssoluta + _matriceConti(IDconto).VARCLIAssoluta, _VG_vendita_variazioneArticoliEsenti)

        End If

        Dim Conn As SqlConnection = Nothing
        Dim Cmd As SqlCommand = Nothing
        Dim rParam As SqlParameter = Nothing

        Dim StampatoAccompagnatorio As Boolean = False

        Dim dati As New DataTable("PROSPETTI")
        Dim rigaStampa As Integer = 0
        Dim save As Integer = 0
        Try
            ' Conn is Nothing at this point, so every call builds and opens a fresh connection and
            ' closes it in the Finally block.
            If IsNothing(Conn) Then
                Conn = New SqlConnection
            End If

            Conn.ConnectionString = GestioneDB.getStringConnection
            Conn.Open()
            Cmd = Conn.CreateCommand

            ' The adapter keeps a reference to Cmd, so the procedure name and parameters set below
            ' are the ones used when Fill runs.
            Dim da As New SqlDataAdapter(Cmd)
            'Carico i dati di testata
            With Cmd
                .Parameters.Clear()

                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_STAMPA_PRECONTI"

                ' This parameter set matches the one in InviaStampaComande, with @cnr 0 and both
                ' change amounts 0; the two procedures are called the same way.
                AddParameter(Cmd, "@idConto", ParameterDirection.Input, IDconto, SqlDbType.BigInt, 0)
                AddParameter(Cmd, "@codOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(Cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                AddParameter(Cmd, "@cnr", ParameterDirection.Input, 0, SqlDbType.Bit, 0)

                Cmd.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoTicket", 0D, 18, 9, 0))
                Cmd.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoConto", 0D, 18, 9, 0))

                ' The connection is already open, so Fill runs the procedure and leaves the
                ' connection open for the counter and table lookups that follow.
                da.Fill(dati)

            End With

            ' An account with no rows prints nothing and shows no message.
            If dati.Rows.Count > 0 Then

                'LOGO
                Dim logoPrima As String = Replace(GestioneXml.GetValoreXML(_VG_mainRoot & "Configs\Impostazioni.xml", "//intestazioneProspetto/text()"), "\n", vbNewLine)

                'NOME CONTO
                Dim Nominativo As String = ""

                ' Worked cases: id 7 gives the table-label string followed by 5, and id 7005 gives
                ' "ASP: 5". In "ASP: " & IDconto - 7000 the subtraction binds tighter than &, so
                ' the number is computed first. Ids outside 1–8499 leave the label empty.
                Select Case IDconto
                    Case 1 'TAKE AWAY
                        Nominativo = _DG("09050620")
                    Case 2 'BANCONE
                        Nominativo = _DG("09050621")
                    Case 3 To 5000 'TAVOLIN
                        Nominativo = _DG("09050622") & (IDconto - 2)

                    Case 5001 To 7000 'TAVOLI
                        Nominativo = "Tavolo: " & Get_NumeroNomeTavoloByConto(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, IDconto)

                    Case 7001 To 8499
                        Nominativo = "ASP: " & IDconto - 7000

                End Select

                'INFO PER CODA
                Dim progressivoStorico As Long = 0
                Dim progressivoGiornaliero As Long = 0
                ' Mode 1 reads the summary counter, which is separate from the mode 2 counter used
                ' for order tickets. Only the daily value is printed here. If the lookup fails,
                ' both stay 0.
                RitornaProgressivoRegistratore(1, progressivoStorico, progressivoGiornaliero)

                Dim coda As String

                ' This test has no Trim, unlike the check at the top, so a value made only of
                ' spaces runs the quantity check and still replaces the operator name in the
                ' footer.
                If accrocchioPALM <> "" Then
                    ' The footer is the configured tail text with literal "\n" sequences turned
                    ' into line breaks, a blank line, the account label, the caller's text, the
                    ' daily number and the current time.
                    coda = Replace(GestioneXml.GetValoreXML(_VG_mainRoot & "Configs\Impostazioni.xml", "//codaProspetto/text()"), "\n", vbNewLine) _
                                        & vbNewLine & vbNewLine _
                                        & Nominativo & vbNewLine _
                                        & accrocchioPALM & vbNewLine _
                                        & _DG("09050619") & progressivoGiornaliero & vbNewLine _
                                        & Now.ToString
                Else
                    coda = Replace(GestioneXml.GetValoreXML(_VG_mainRoot & "Configs\Impostazioni.xml", "//codaProspetto/text()"), "\n", vbNewLine) _
                                        & vbNewLine & vbNewLine _
                                        & Nominativo & vbNewLine _
                                        & _VG_UTENTE_nome & vbNewLine _
                                        & _DG("09050619") & progressivoGiornaliero & vbNewLine _
                                        & Now.ToString
                End If


                'ECCEZIONE PER STAMPA PRIMO ARTICOLO ORDINE: COPERTI
                LibreriaRegistratori.Plancia._Prospetto(dati, logoPrima, coda, _VG_GESTIONE_COPERTI_CodiceArticolo)

            End If

            dati.Dispose()

        Catch ex As Exception
            MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Conn is assigned before anything else can fail, so the state check here is reached
            ' with a live object whether or not printing succeeded.
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

    End Sub

#End Region


#Region "Stampa comande"
    'LA STAMPA DELLE COMANDE VIENE GESTITA SU tUTTE LE POSTAZIONI MA IN UN SOLO MOMENTO -> PER QUELLO SONOMINIMIZZATI I PROBLEMI
    '(PER ESMPIO SE ALL STESSO TEMPO DUE POSTI FANNO UNA CHIUSURA DI UN CONTO PROVVISORIO CON LO STESSO ARTICOLO SCARICANO LA COMANDA UNA SOLA VOLTA)
    '////////////////////////////////////////////////////////////////////////////////
    Private Sub _btnStampaComande_Timer_ClickPlus(sender As Object, e As EventArgs, longClick As Boolean) Handles _btnStampaComande_Timer.ClickPlus
        ' A short click prints the account held in _idCA. A long click asks for confirmation,
        ' resets the print state of that account for this workstation, and prints again.
        Try

            'Cancello da tabelle di appoggio le stampe alle comande periferiche di un conto; 
            'questo evento e parte dell'evento del ciclo
            'e verificaCondizioniExSuoni

            ' _idCA è il selectedIDconto inizializzato quelle funzioni, infatti il timer non può essere fatto partire con una ASincr (EXSuoni ecc...)


            If longClick = False Then

                InviaStampaComande(_idCA, _VG_UTENTE_nome)

            Else

                'RESET SUL CONTO COMPLETO
                If VisualizzazioneMessaggi.MSG_QUESTION("Ristampare l'intera comanda?", True) = False Then
                    Exit Sub
                End If

                ' The reset must finish before InviaStampaComande queries the account, because
                ' both work on the same account id and workstation code.
                RESET_STAMPA_COMANDE(_idCA, AppParameters.Postazione)
                InviaStampaComande(_idCA, _VG_UTENTE_nome)

            End If

        Catch ex As Exception
            MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the reset procedure for one account and workstation with no outer transaction. Errors
    ''' are reported and the connection is destroyed in every case.
    ''' </summary>
    Private Sub RESET_STAMPA_COMANDE(ByVal idConto As Int64, ByVal codicePostazione As String)

        Dim Conn As New SqlConnection

        Try

            Conn.ConnectionString = GestioneDB.getStringConnection
            Conn.Open()


            Dim par(1) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@idConto", idConto, SqlDbType.BigInt, 0)
            par(1) = GestioneDB.GetPar__IN("@codPostazione", codicePostazione, SqlDbType.NChar, 10)

            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_REGISTRATORI_RESET_STAMPA_COMANDE", par, 0)

        Catch ex As Exception
            MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(Conn)
        End Try

    End Sub


    ''' <summary>
    ''' On each tick, takeaway accounts selected by the procedure using
    ''' _VG_ASPORTO_TempoStampaComanda are printed one by one, under the current user's name.
    ''' </summary>
    Private Sub _timerAsporto_Tick(sender As Object, e As EventArgs) Handles _timerAsporto.Tick

        Try

            Dim Tab_Comande As DataTable = Get_DT_StampaComandeAsporto(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper,
                                                                    _VG_ASPORTO_TempoStampaComanda)

            ' Get_DT_StampaComandeAsporto creates its table before connecting, so it returns a
            ' table even when the lookup fails, and the loop then simply runs over the rows it
            ' holds.
            If Not IsNothing(Tab_Comande) Then

                ' InviaStampaComande catches its own exceptions, so a failure on one account does
                ' not stop the accounts after it.
                For Each r As DataRow In Tab_Comande.Rows

                    'STAMPO PER O CONTI DI ASPORTO SCADUTI
                    InviaStampaComande(r("NUMEROCONTO"), _VG_UTENTE_nome)

                Next

            End If

        Catch ex As Exception
            MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub


    ''' <summary>
    ''' The client and company codes are sent as 3-character NChar and the time threshold as an
    ''' integer. The result table is created first, so callers never get Nothing back.
    ''' </summary>
    Private Function Get_DT_StampaComandeAsporto(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal tempoDallaConsegna As Integer) As DataTable

        Get_DT_StampaComandeAsporto = New DataTable("STAMPACOMANDAASPORTO")

        Dim Conn As New SqlConnection
        Try

            Conn.ConnectionString = GestioneDB.getStringConnection
            Conn.Open()

            Dim par(2) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            par(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            par(2) = GestioneDB.GetPar__IN("@TEMPO", tempoDallaConsegna, SqlDbType.Int, 0)

            GestioneDB.FillDataTableBySPInTransazione(Conn, Nothing, "SP_MAP_ASPORTO_SELECT_STAMPA_COMANDE", par, Get_DT_StampaComandeAsporto)


        Catch ex As Exception
            MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(Conn)
        End Try

    End Function


    ''' <summary>
    ''' Reads the customer name and pickup date of a takeaway account through output parameters. If
    ''' the call fails, the ByRef arguments keep whatever the caller passed in.
    ''' </summary>
    Private Sub Get_NominativoDataAsportoByConto(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal idConto As Long, ByRef nominativo As String, ByRef dataRitiro As Date)

        Dim Conn As New SqlConnection
        Try

            Conn.ConnectionString = GestioneDB.getStringConnection
            Conn.Open()

            Dim par(4) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            par(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            par(2) = GestioneDB.GetPar__IN("@NUMEROCONTO", idConto, SqlDbType.BigInt, 0)
            par(3) = GestioneDB.GetPar_OUT("@NOMINATIVO", "", SqlDbType.VarChar, 100)
            par(4) = GestioneDB.GetPar_OUT("@DATA", Now, SqlDbType.SmallDateTime, 0)

            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_MAP_ASPORTO_GET_NOMINATIVO_DATA_BYIDCONTO", par, 0)

            ' Output values are read only after the procedure has run; the name is converted with
            ' ToString, while the date is assigned directly.
            nominativo = par(3).Value.ToString
            dataRitiro = par(4).Value

        Catch ex As Exception
            MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(Conn)
        End Try

    End Sub

    ''' <summary>
    ''' Works like the summary print but with the order-ticket procedure, no variation step, and a
    ''' takeaway label that includes pickup time and customer.
    ''' </summary>
    Private Sub InviaStampaComande(ByVal IDconto As Int64, ByVal nomeUtente As String)
        Dim Conn As SqlConnection = Nothing
        Dim Cmd As SqlCommand = Nothing

        Dim dati As New DataTable("COMANDE")

        Try
            If IsNothing(Conn) Then
                Conn = New SqlConnection
            End If

            Conn.ConnectionString = GestioneDB.getStringConnection
            Conn.Open()
            Cmd = Conn.CreateCommand

            Dim da As New SqlDataAdapter(Cmd)

            'Carico i dati di testata
            With Cmd
                .Parameters.Clear()

                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_STAMPA_COMANDE"

                AddParameter(Cmd, "@idConto", ParameterDirection.Input, IDconto, SqlDbType.BigInt, 0)
                AddParameter(Cmd, "@codOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(Cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                AddParameter(Cmd, "@cnr", ParameterDirection.Input, 0, SqlDbType.Bit, 0)

                Cmd.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoTicket", 0D, 18, 9, 0))
                Cmd.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoConto", 0D, 18, 9, 0))

                da.Fill(dati)

            End With

            If dati.Rows.Count > 0 Then

                Dim buffer As String = ""

                Select Case IDconto
                    Case 1 'TAKE AWAY
                        buffer = _DG("09050620")
                    Case 2 'BANCONE
                        buffer = _DG("09050621")
                    Case 3 To 5000 'TAVOLIN
                        buffer = _DG("09050622") & (IDconto - 2)

                    Case 5001 To 7000 'TAVOLI
                        buffer = "Tavolo: " & Get_NumeroNomeTavoloByConto(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, IDconto)

                    Case 7001 To 8499 'ASPORTO

                        Dim Cliente As String = ""
                        ' Now stays as the printed time when the pickup lookup fails, because
                        ' Get_NominativoDataAsportoByConto leaves its ByRef arguments unchanged on
                        ' error.
                        Dim dataConsegna As Date = Now

                        Get_NominativoDataAsportoByConto(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, IDconto, Cliente, dataConsegna)

                        ' Example: id 7012, pickup at 9:05 and customer "abc" print "9:05 ABC", a
                        ' line break, then "PREN. ASPORTO 12". "H:mm" gives 24-hour time with no
                        ' leading zero on the hour.
                        buffer = Format(dataConsegna, "H:mm") & " " & Cliente.ToUpper & vbNewLine & "PREN. ASPORTO " & (IDconto - 7000).ToString
                End Select

                Dim coda As String = buffer & vbNewLine & vbNewLine & "Cameriere: " & nomeUtente

                'INFO PER CODA
                Dim progressivoStorico As Long = 0
                Dim progressivoGiornaliero As Long = 0
                ' Mode 2 reads the order-ticket counter. Unlike the summary, both the daily and
                ' the historical value are printed.
                RitornaProgressivoRegistratore(2, progressivoStorico, progressivoGiornaliero)

                Dim infoCoda As String = "Numero comande: " & progressivoGiornaliero & vbNewLine & Now.ToString & vbNewLine & "Comanda: " & progressivoStorico


                'STAMPA
                LibreriaRegistratori.Plancia._Comanda(dati, coda, infoCoda)

            End If

            dati.Dispose()

        Catch ex As Exception
            MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

#End Region

#Region "Messaggi per cambio cameriere o inizio giornata (Stampa su comande specifiche"
    ''' <summary>
    ''' Prints a multi-line message on the printers the procedure returns for a category at this
    ''' workstation. An empty message returns before any connection is opened.
    ''' </summary>
    Private Sub InviaMessaggioComande(ByVal codiceCategoria As String, ByVal stringaMessaggio As String)
        Dim minRullo As Integer = 80
        Dim dsRegistratori As New DataSet
        Dim Conn As SqlConnection = Nothing
        Dim Cmd As SqlCommand = Nothing
        Try
            If stringaMessaggio = "" Then Exit Sub

            If IsNothing(Conn) Then Conn = New SqlConnection

            Conn.ConnectionString = GestioneDB.getStringConnection
            Conn.Open()
            Dim par As System.Data.SqlClient.SqlParameter = Nothing
            Cmd = Conn.CreateCommand
            Cmd.CommandType = CommandType.StoredProcedure

            Cmd.CommandText = "SP_REGISTRATORI_MISCONF_CATEGORIA_COMANDA"
            AddParameter(Cmd, "@CODPOSTAZIONE", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            AddParameter(Cmd, "@CODCATEGORIA", ParameterDirection.Input, codiceCategoria, SqlDbType.NChar, 16)
            ' @MINRULLO is an output parameter, so its value is only available once the adapter
            ' has finished reading the result set.
            par = AddParameter(Cmd, "@MINRULLO", ParameterDirection.Output, 0, SqlDbType.Int, 0)

            Dim daRegistratori As New SqlDataAdapter(Cmd)

            If dsRegistratori.Tables.Contains("TabellaRegistratori") Then
                dsRegistratori.Tables("TabellaRegistratori").Clear()
            End If
            daRegistratori.Fill(dsRegistratori, "TabellaRegistratori")

            ' Read after Fill, when the reader is closed and output values have been filled in.
            ' The default of 80 is replaced by whatever the procedure returns.
            minRullo = Integer.Parse(par.Value)


            Dim tabMessaggibyCat As New DataTable("TabellaMessaggio")
            Dim idRegistratoreCol As New DataColumn
            With idRegistratoreCol
                .DataType = System.Type.GetType("System.Int32")
                .ColumnName = "NUMRIGA"
                ' ReadOnly only blocks edits to rows already in the table, so Rows.Add below can
                ' still fill both columns.
                .ReadOnly = True
            End With
            tabMessaggibyCat.Columns.Add(idRegistratoreCol)
            Dim nomeRegistratoreCol As New DataColumn
            With nomeRegistratoreCol
                .DataType = System.Type.GetType("System.String")
                .ColumnName = "RIGA"
                .ReadOnly = True
            End With
            tabMessaggibyCat.Columns.Add(nomeRegistratoreCol)
            ' Lines are split on CR and then any LF is removed. For "A" & vbCrLf & "B" this gives
            ' rows (1,"A") and (1,"B"). A message joined only by LF stays one row, so "A" & vbLf &
            ' "B" gives (1,"AB"). Every row gets NUMRIGA 1.
            Dim righeMessaggio() As String = stringaMessaggio.Split(vbCr)
            For i As Integer = 0 To UBound(righeMessaggio)
                tabMessaggibyCat.Rows.Add(1, Replace(righeMessaggio(i), vbLf, ""))
            Next
            LibreriaRegistratori.Plancia._StampaLibera(dsRegistratori.Tables("TabellaRegistratori"), tabMessaggibyCat)

        Catch ex As Exception
            MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' The Nothing test is needed because the early exit on an empty message reaches
            ' Finally before any connection exists.
            If Not IsNothing(Conn) AndAlso Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
#End Region

#Region "Stampa comande"
    ''' <summary>
    ''' Reads, through output parameters, the quantity already sent to order tickets for one account
    ''' row, with its category, description and account id. If the call fails, the ByRef arguments
    ''' keep the caller's values.
    ''' </summary>
    Private Sub GetQuantitaComanda_byRiga(ByVal IDRiga As Long, ByRef quantitaComanda As Decimal, ByRef codiceCategoria As String, ByRef descrizione As String, ByRef univocoConto As Long)
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = GestioneDB.getStringConnection
            Conn.Open()

            '// ritorna tutte le quantita stampata per un dato articolo estrapolato dallo storico di comande

            Dim par(4) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@IDRiga", IDRiga, SqlDbType.BigInt, 0)
            par(1) = GestioneDB.GetParDecimal_OUT("@QUANTITACOMANDA", 0D, 18, 9, 0)
            par(2) = GestioneDB.GetPar_OUT("@CODICECATEGORIA", "", SqlDbType.NChar, 16)
            par(3) = GestioneDB.GetPar_OUT("@DESCRIZIONE", "", SqlDbType.VarChar, 1000)
            ' The account id output starts at -1, so a -1 coming back marks a row the procedure
            ' did not set.
            par(4) = GestioneDB.GetPar_OUT("@IDCONTO", -1, SqlDbType.BigInt, 0)

            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_CONTISCONTRINO_GET_QTA_COMANDA", par, 0)

            quantitaComanda = par(1).Value
            codiceCategoria = par(2).Value
            descrizione = par(3).Value
            univocoConto = par(4).Value

        Catch ex As Exception
            MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(Conn)
        End Try
    End Sub

#End Region

#Region "Progressivo registratore per comande e scontrini (0009)"
    ''' <summary>
    ''' Reads the historical (CS) and daily (CG) counters for this workstation. In this file mode 1
    ''' is used for summaries and mode 2 for order tickets. On failure both keep the caller's
    ''' values, which are 0 at every call here, so the footer prints 0.
    ''' </summary>
    Private Sub RitornaProgressivoRegistratore(ByVal mode As Integer, ByRef CS As Long, ByRef CG As Long)
        Dim Conn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing

        Try

            If IsNothing(Conn) Then
                Conn = New SqlConnection
            End If

            Conn.ConnectionString = GestioneDB.getStringConnection
            Conn.Open()
            cmd = Conn.CreateCommand
            cmd.CommandType = CommandType.StoredProcedure

            cmd.CommandText = "SP_REGISTRATORI_GET_INC_PROGRESSIVO"
            Dim par As New SqlParameter
            Dim par1 As New SqlParameter

            AddParameter(cmd, "@codpostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

            AddParameter(cmd, "@modalita", ParameterDirection.Input, mode, SqlDbType.Int, 0)
            par = AddParameter(cmd, "@contatoreStorico", ParameterDirection.Output, 0, SqlDbType.BigInt, 0)
            par1 = AddParameter(cmd, "@contatoreGiornaliero", ParameterDirection.Output, 0, SqlDbType.BigInt, 0)
            ' The procedure returns no rows; both counters are read from the output parameters
            ' once it has run.
            cmd.ExecuteNonQuery()

            CS = par.Value
            CG = par1.Value

        Catch ex As Exception
            MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(Conn)
        End Try
    End Sub

#End Region


End Class
