' Sends a bill to the cash registers and printers. Each routine opens a SQL Server connection,
' reuses one command and one data adapter to fill DataTables from several stored procedures keyed
' by bill, operator and station, and passes those tables to the printing routines.
' NuovaInviaScontrino sends the non-fiscal part, the fiscal receipt, the summary sheets and the
' orders, in that order. NuovaInviaInfoSecondarie sends only a summary sheet, and
' NuovaInviaFatturaRegistratoreDefault sends an invoice. Before a device print, _Controllo is
' repeated until it returns zero. The shared fields _duplicazioneScontrino and
' _inverterNumeroOrdineSuScontrino are reset to False once the sending is done.
Imports System.Data.SqlClient
Imports Retail.Stampa

Imports LibreriaRegistratori.Plancia
Imports ElriTor
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.Libreria_Impostazioni

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region " Codice generato da Progettazione Windows Form "

    ''' <summary>
    ''' Fills the tables for the fiscal receipt, the non-fiscal part, the summary sheets, the
    ''' optional orders and, when a VAT number or tax code is given, the talking-receipt detail, all
    ''' over one open connection. It then sends them in that order. With SPECIALMODE = True both the
    ''' non-fiscal and the fiscal print are skipped, so only the sheets and the orders go out.
    ''' Exceptions are traced and shown to the user instead of reaching the caller.
    ''' </summary>
    Private Sub NuovaInviaScontrino(ByVal IDConto As Long, ByVal CodOperatore As String, ByVal CodPostazione As String, ByVal CNR As Boolean, ByVal residuoTicket As Decimal, ByVal descrizioneResiduoBuoniPasto As String, ByVal restoConto As Decimal, ByVal PIVA As String, ByVal CFIS As String, ByVal nonFiscaleOnDemand As Boolean, ByVal duplicaScontrino_inibisciStampaInfoSecondarie As Boolean, Optional ByVal SPECIALMODE As Boolean = False)

        Dim _VG_numeroOrdineSuScontrino_MOD As Boolean = _VG_numeroOrdineSuScontrino
        ' Duplicating a receipt forces the order number onto every print below, whatever
        ' _VG_numeroOrdineSuScontrino says; the global itself is not changed.
        If duplicaScontrino_inibisciStampaInfoSecondarie Then _VG_numeroOrdineSuScontrino_MOD = True

        'Questa routine è appositamente separata dalla successiva
        Dim _PROGRESSIVO_REGISTRATORE_FATTURA As Long = 0
        Dim _PROGRESSIVO_REGISTRATORE_SCONTRINO As Long = 0
        ' The counters are read once, before any printing. That is why the same
        ' _PROGRESSIVO_REGISTRATORE_SCONTRINO value appears on the non-fiscal part, on the fiscal
        ' receipt, on the duplicate, and after "ORDINAZIONE :" on the sheets and orders.
        RitornaProgressivoRegistratore(3, _PROGRESSIVO_REGISTRATORE_FATTURA, _PROGRESSIVO_REGISTRATORE_SCONTRINO)

        Dim InviaProgressivoScontrino As Boolean = _VG_numeroOrdineSuScontrino


        Dim sqlConnection1 As SqlConnection = Nothing
        Dim SqlAdapter As SqlDataAdapter
        Dim sqlCommand As SqlCommand = Nothing
        Dim CampCONTO As SqlClient.SqlParameter = Nothing

        'IMPOSTO UN CONTROLLO PER LA VISUALIZZAZIONE DELL'ELENCO DELLE STAMPE
        Dim UltimoScontrinoSet As Boolean = False

        ' There is one table per print stage. A table stays empty unless its query runs, and an
        ' empty table makes the matching print block below do nothing.
        Dim DtSCONTRINO As New DataTable("SCONTRINO")
        Dim DtSCONTRINONONFISC As New DataTable("SCONTRINONONFISC")
        Dim DtPROSPETTI As New DataTable("PROSPETTI")
        Dim DtCOMANDE As New DataTable("COMANDE")
        Dim DtSCONTRINOPARLANTE As New DataTable("SCONTRINOPARLANTE")

        Dim ErrNonFiscale As Integer = 0
        Dim ErrFiscale As Integer = 0

        Try

            If IsNothing(sqlConnection1) Then sqlConnection1 = New SqlClient.SqlConnection()
            sqlConnection1.ConnectionString = GestioneDB.getStringConnection(0)
            sqlConnection1.Open()
            ' 
            sqlCommand = sqlConnection1.CreateCommand()
            ' The adapter wraps this single command, so each block below only swaps CommandText
            ' and parameters before calling Fill. Parameters.Clear at the start of each block
            ' keeps the previous procedure's parameters from being sent to the next one.
            SqlAdapter = New SqlClient.SqlDataAdapter(sqlCommand)

            With sqlCommand
                .Parameters.Clear()
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO"

                ' These four key parameters plus the two remainders are sent to every query in
                ' this method except the talking-receipt one, which gets only the first three.
                AddParameter(sqlCommand, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt, 0)
                AddParameter(sqlCommand, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)
                AddParameter(sqlCommand, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
                AddParameter(sqlCommand, "@cnr", ParameterDirection.Input, CNR, SqlDbType.Bit, 0)

                sqlCommand.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoTicket", residuoTicket, 18, 9, 0))
                sqlCommand.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoConto", restoConto, 18, 9, 0))

                ' This output flag is read back after Fill. It is the only value carried from the
                ' fiscal query into the non-fiscal one, so this procedure has to run first.
                CampCONTO = AddParameter(sqlCommand, "@ultimoScontrinoSet", ParameterDirection.Output, 0, SqlDbType.Bit, 0)
            End With
            ' 
            SqlAdapter.Fill(DtSCONTRINO)

            'Controllo conto non chiuso per visualizzazione elenco
            If Not IsDBNull(CampCONTO.Value) Then
                ' Value arrives as an Object and Boolean.Parse gets its string form. A DBNull is
                ' filtered out above, in which case UltimoScontrinoSet stays False.
                UltimoScontrinoSet = Boolean.Parse(CampCONTO.Value)
            End If

            With sqlCommand
                .Parameters.Clear()
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO_NON_FISCALE"

                AddParameter(sqlCommand, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt, 0)
                AddParameter(sqlCommand, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)
                AddParameter(sqlCommand, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
                AddParameter(sqlCommand, "@cnr", ParameterDirection.Input, CNR, SqlDbType.Bit, 0)

                sqlCommand.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoTicket", residuoTicket, 18, 9, 0))
                sqlCommand.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoConto", restoConto, 18, 9, 0))

                ' The fiscal procedure's output flag comes back in here as an input, alongside
                ' nonFiscaleOnDemand; these are the only two parameters this call adds to the
                ' common set.
                AddParameter(sqlCommand, "@ultimoScontrinoSet", ParameterDirection.Input, UltimoScontrinoSet, SqlDbType.Bit, 0)
                AddParameter(sqlCommand, "@nonFiscaleOnDemand", ParameterDirection.Input, nonFiscaleOnDemand, SqlDbType.Bit, 0)


            End With
            ' 
            SqlAdapter.Fill(DtSCONTRINONONFISC)


            With sqlCommand
                .Parameters.Clear()
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_STAMPA_PROSPETTI"

                AddParameter(sqlCommand, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt, 0)
                AddParameter(sqlCommand, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)
                AddParameter(sqlCommand, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
                AddParameter(sqlCommand, "@cnr", ParameterDirection.Input, CNR, SqlDbType.Bit, 0)

                sqlCommand.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoTicket", residuoTicket, 18, 9, 0))
                sqlCommand.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoConto", restoConto, 18, 9, 0))

            End With
            ' 
            SqlAdapter.Fill(DtPROSPETTI)

7035:       If _VG_invio_comande Then
                ' Order rows are fetched only when sending orders is enabled. Otherwise DtCOMANDE
                ' stays empty, and the order block further down is skipped by the same flag.
                With sqlCommand
                    .Parameters.Clear()
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_STAMPA_COMANDE"

                    AddParameter(sqlCommand, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt, 0)
                    AddParameter(sqlCommand, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)
                    AddParameter(sqlCommand, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
                    AddParameter(sqlCommand, "@cnr", ParameterDirection.Input, CNR, SqlDbType.Bit, 0)

                    sqlCommand.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoTicket", residuoTicket, 18, 9, 0))
                    sqlCommand.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoConto", restoConto, 18, 9, 0))

                End With
                '  
                SqlAdapter.Fill(DtCOMANDE)
            End If

            ' The talking-receipt detail is fetched only when PIVA or CFIS is non-empty. Otherwise
            ' DtSCONTRINOPARLANTE reaches _Scontrino as an empty table with no columns.
            If PIVA <> "" Or CFIS <> "" Then
                ' Only the number of fiscal rows with RULLO below 80 matters here. One or more
                ' such rows select the _RED procedure, and none selects the plain one; the PORTA
                ' DESC ordering does not affect that choice.
                Dim rowsSCONTRINOteiere() As DataRow = DtSCONTRINO.Select("RULLO < 80", "PORTA DESC")
                With sqlCommand
                    .Parameters.Clear()
                    .CommandType = CommandType.StoredProcedure
                    If rowsSCONTRINOteiere.Length > 0 Then
                        .CommandText = "SP_REGISTRATORI_RAPPORTO_SCONTRINO_PARLANTE_RED"
                    Else
                        .CommandText = "SP_REGISTRATORI_RAPPORTO_SCONTRINO_PARLANTE"
                    End If

                    AddParameter(sqlCommand, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt, 0)
                    AddParameter(sqlCommand, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)
                    AddParameter(sqlCommand, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)

                End With
                '  
                SqlAdapter.Fill(DtSCONTRINOPARLANTE)
            End If

            ' In SPECIALMODE neither device check runs, and the flag resets at the end of the
            ' fiscal block are skipped too.
            If Not SPECIALMODE Then

                ' The non-fiscal part is checked and sent before the fiscal receipt.
                If DtSCONTRINONONFISC.Rows.Count > 0 Then
                    'Per ogni registratore associato al modello fiscale corrente provveo all'operazione proposta dall'utente
7053:               Do
                        ' Blocks until _Controllo returns 0 for the non-fiscal rows. Each positive
                        ' code is decoded and shown as an information message, then the check runs
                        ' again, so a device that keeps reporting errors keeps the user inside
                        ' this loop.
                        ErrFiscale = _Controllo(DtSCONTRINONONFISC, True)
                        If ErrFiscale > 0 Then
                            Dim risultato2 As String = LibreriaRegistratori.Plancia._DecodeERR(ErrFiscale)
                            Call VisualizzazioneMessaggi.MSG_INFO(risultato2, True)
                        End If
                    Loop Until ErrFiscale = 0

8088:               'Esecuzione della stampa non fiscale
                    ' In order-number mode the counter read at the start goes to the non-fiscal
                    ' print; otherwise 0 is passed in its place.
                    If _VG_numeroOrdineSuScontrino_MOD Then
7008:                   ErrNonFiscale = _NonFiscale(DtSCONTRINONONFISC, False, _PROGRESSIVO_REGISTRATORE_SCONTRINO)
                    Else
                        ErrNonFiscale = _NonFiscale(DtSCONTRINONONFISC, False, 0)
                    End If

                End If

                'provvedo a stampare lo scontrino fiscale
                If DtSCONTRINO.Rows.Count > 0 Then

                    'Per ogni registratore associato al modello fiscale corrente provveo all'operazione proposta dall'utente
                    Dim risultato As String
7049:               Do
                        ' This is the same check loop as for the non-fiscal rows, but here each
                        ' decoded code is shown as an error message rather than as information.
                        ErrFiscale = _Controllo(DtSCONTRINO, True)
                        If ErrFiscale > 0 Then
                            risultato = LibreriaRegistratori.Plancia._DecodeERR(ErrFiscale)
                            Call VisualizzazioneMessaggi.MSG_ERR(risultato, True)
                        End If
                    Loop Until ErrFiscale = 0

6117:               'Esecuzione della stampa fiscale
                    ' The fiscal receipt gets the tax identifiers, the talking-receipt table and
                    ' the meal-voucher description. The receipt counter is passed only in
                    ' order-number mode, and 0 otherwise.
                    If _VG_numeroOrdineSuScontrino_MOD Then
7009:                   ErrNonFiscale = _Scontrino(DtSCONTRINO, PIVA, CFIS, DtSCONTRINOPARLANTE, descrizioneResiduoBuoniPasto, _PROGRESSIVO_REGISTRATORE_SCONTRINO)
                    Else
                        ErrNonFiscale = _Scontrino(DtSCONTRINO, PIVA, CFIS, DtSCONTRINOPARLANTE, descrizioneResiduoBuoniPasto, 0)
                    End If

                    ' A duplicate sends the same fiscal rows again through _NonFiscale with its
                    ' second argument True. It then clears _duplicazioneScontrino, the field that
                    ' NuovaInviaInfoSecondarie tests before sending its sheet.
                    If duplicaScontrino_inibisciStampaInfoSecondarie Then
7040:                   If _VG_numeroOrdineSuScontrino_MOD Then
7041:                       ErrNonFiscale = _NonFiscale(DtSCONTRINO, True, _PROGRESSIVO_REGISTRATORE_SCONTRINO)
                        Else
                            ErrNonFiscale = _NonFiscale(DtSCONTRINO, True, 0)
                        End If
                        _duplicazioneScontrino = False
                    End If
                    ' This is cleared whenever fiscal rows were sent, whether or not a duplicate
                    ' was made.
                    _inverterNumeroOrdineSuScontrino = False

                End If

            End If


            'STAMPO I PROSPETTI
            If DtPROSPETTI.Rows.Count > 0 Then

                'testata fiscale
                Dim StrTestoProspetto As String = Replace(GestioneXml.GetValoreXML(_VG_mainRoot & "Configs\Impostazioni.xml", "//intestazioneProspetto/text()"), "\n", vbNewLine)

                'INTESTAZIONE PROSPETTO
                Dim strTestoRiferimento As String = ""
                ' Builds the reference line from the bill id ranges. For example, IDConto 10 falls
                ' in 3 To 5000 and gets the table text followed by 8, while 7015 gives "ASP: 15".
                ' Ids from 5001 To 7000 get the table number or name looked up for that bill. An
                ' id outside every range, such as 0 or 8500, leaves the line empty.
                Select Case IDConto
                    Case 1
                        strTestoRiferimento = _DG("09050620") 'APPORTO 
                    Case 2
                        strTestoRiferimento = _DG("09050621") 'ASPORTO 
                    Case 3 To 5000
                        strTestoRiferimento = _DG("09050622") & (IDConto - 2) 'TAVOLO 
                    Case 5001 To 7000
                        strTestoRiferimento = "Tavolo: " & Get_NumeroNomeTavoloByConto(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, IDConto)
                    Case 7001 To 8499
                        strTestoRiferimento = "ASP: " & (IDConto - 7000)
                End Select


                ' STAMPA DELL'ORDINAZIONE COME PRIMO PROSPETTO
                Dim _Ordinazione As Long = 0
                Dim _PROGRESSIVO_REGISTRATORE_COMANDE As Long = 0
                ' The value placed in _PROGRESSIVO_REGISTRATORE_COMANDE is the one printed in the
                ' footer after the _DG text.
                RitornaProgressivoRegistratore(1, _Ordinazione, _PROGRESSIVO_REGISTRATORE_COMANDE)

                Dim StrCodaProspetto As String = ""
                If _VG_numeroOrdineSuScontrino_MOD Then
                    ' The footer is built from the configured codaProspetto text (with each
                    ' literal \n turned into a line break), a blank line, the reference line, the
                    ' user name, the counter and the current time. In order-number mode it also
                    ' adds a blank line and "ORDINAZIONE :" with the receipt counter read at the
                    ' start.
                    StrCodaProspetto = Replace(GestioneXml.GetValoreXML(_VG_mainRoot & "Configs\Impostazioni.xml", "//codaProspetto/text()"), "\n", vbNewLine) & vbNewLine & vbNewLine & _
                                            strTestoRiferimento & vbNewLine & _
                                            _VG_UTENTE_nome & vbNewLine & _
                                            _DG("09050603") & _PROGRESSIVO_REGISTRATORE_COMANDE & vbNewLine & _
                                            Now.ToString() & vbNewLine & vbNewLine & _
                                            "ORDINAZIONE : " & _PROGRESSIVO_REGISTRATORE_SCONTRINO
                Else
                    ' This is the same footer without the order-number line.
                    StrCodaProspetto = Replace(GestioneXml.GetValoreXML(_VG_mainRoot & "Configs\Impostazioni.xml", "//codaProspetto/text()"), "\n", vbNewLine) & vbNewLine & vbNewLine & _
                                            strTestoRiferimento & vbNewLine & _
                                            _VG_UTENTE_nome & vbNewLine & _
                                            _DG("09050603") & _PROGRESSIVO_REGISTRATORE_COMANDE & vbNewLine & _
                                            Now.ToString()
                End If

                ' STAMPO IL PROSPETTO DELL'ORDINAZIONE SINO AL RAGGIUNGIMENTO DEL NUMERO DI ELEMENTI STABILITO 
                _Prospetto(DtPROSPETTI, StrTestoProspetto, StrCodaProspetto, _VG_GESTIONE_COPERTI_CodiceArticolo)

            End If


            'STAMPO LE COMANDE
            If _VG_invio_comande Then

                ' The header and footer are built only when order rows actually came back.
                If DtCOMANDE.Rows.Count > 0 Then

                    'intestazione per comande
                    Dim StrTestoProspettoComanda As String = ""
                    ' Same ranges as the sheet header, except that 7001 To 8499 prints "PREN.
                    ' ASPORTO " plus the offset, so 7003 gives "PREN. ASPORTO 3". The waiter's
                    ' name is appended after a blank line.
                    Select Case IDConto
                        Case 1
                            StrTestoProspettoComanda = _DG("09050620") 'APPORTO 
                        Case 2
                            StrTestoProspettoComanda = _DG("09050621") 'ASPORTO 
                        Case 3 To 5000
                            StrTestoProspettoComanda = _DG("09050622") & (IDConto - 2) 'TAVOLO 
                        Case 5001 To 7000
                            StrTestoProspettoComanda = "Tavolo: " & Get_NumeroNomeTavoloByConto(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, IDConto)
                        Case 7001 To 8499
                            StrTestoProspettoComanda = "PREN. ASPORTO " & (IDConto - 7000).ToString
                    End Select
                    StrTestoProspettoComanda = StrTestoProspettoComanda & vbNewLine & vbNewLine & _
                    "Cameriere: " & _VG_UTENTE_nome

                    Dim _Comanda As Long = 0
                    Dim _PROGRESSIVO_REGISTRATORE_COMANDE As Long = 0
                    ' This is a separate counter read with selector 2. Both _Comanda and
                    ' _PROGRESSIVO_REGISTRATORE_COMANDE are printed in the order footer.
                    RitornaProgressivoRegistratore(2, _Comanda, _PROGRESSIVO_REGISTRATORE_COMANDE)

                    Dim StrCodaProspettoComanda As String = ""
                    If _VG_numeroOrdineSuScontrino_MOD Then
                        ' The footer lists the order count, the time and the order number, plus
                        ' the receipt counter from the start when in order-number mode.
                        StrCodaProspettoComanda = "Numero comande: " & _PROGRESSIVO_REGISTRATORE_COMANDE & vbNewLine & Now.ToString() & _
                                                    vbNewLine & "Comanda: " & _Comanda & vbNewLine & vbNewLine & _
                                                    "ORDINAZIONE : " & _PROGRESSIVO_REGISTRATORE_SCONTRINO
                    Else
                        StrCodaProspettoComanda = "Numero comande: " & _PROGRESSIVO_REGISTRATORE_COMANDE & vbNewLine & Now.ToString() & _
                                                    vbNewLine & "Comanda: " & _Comanda
                    End If

                    'STAMPO IL PROSPETTO PER LE COMANDE
                    LibreriaRegistratori.Plancia._Comanda(DtCOMANDE, StrTestoProspettoComanda, StrCodaProspettoComanda)

                End If

            End If

            DtSCONTRINO.Dispose()
            DtSCONTRINONONFISC.Dispose()
            DtPROSPETTI.Dispose()
            DtCOMANDE.Dispose()
            DtSCONTRINOPARLANTE.Dispose()

        Catch ex As Exception
            ' Any failure in a query or a print is traced through GestioneErrori and shown. The
            ' Sub does not rethrow, so the caller gets no sign of the failure.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally

            ' Checking the state lets a failure that happens before Open succeeds still pass
            ' through Finally without trying to close.
            If sqlConnection1.State = ConnectionState.Open Then
                sqlConnection1.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Sends only the summary sheet for a bill, using its own INFOSEC procedure, and then resets
    ''' the duplicate and order-number flags. IDConto is an Int32 here, but it still reaches the
    ''' procedure as a BigInt.
    ''' </summary>
    Private Sub NuovaInviaInfoSecondarie(ByVal IDConto As Int32, ByVal CodOperatore As String, ByVal CodPostazione As String, ByVal CNR As Boolean, ByVal residuoTicket As Decimal, ByVal descrizioneResiduoBuoniPasto As String, ByVal restoConto As Decimal, ByVal PIVA As String, ByVal CFIS As String, ByVal nonFiscaleOnDemand As Boolean, ByVal duplicaScontrino_inibisciStampaInfoSecondarie As Boolean)

        Dim sqlConnection1 As SqlConnection = Nothing
        Dim SqlAdapter As SqlDataAdapter
        Dim sqlCommand As SqlCommand = Nothing

        Dim DtPROSPETTI As New DataTable("PROSPETTI")
        Try

            If IsNothing(sqlConnection1) Then sqlConnection1 = New SqlClient.SqlConnection()
            sqlConnection1.ConnectionString = GestioneDB.getStringConnection(0)
            sqlConnection1.Open()
            '
            sqlCommand = sqlConnection1.CreateCommand()
            SqlAdapter = New SqlClient.SqlDataAdapter(sqlCommand)

            With sqlCommand
                .Parameters.Clear()
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_STAMPA_INFOSEC"

                ' The INFOSEC query receives the same six parameters as the sheet query in
                ' NuovaInviaScontrino.
                AddParameter(sqlCommand, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt, 0)
                AddParameter(sqlCommand, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)
                AddParameter(sqlCommand, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
                AddParameter(sqlCommand, "@cnr", ParameterDirection.Input, CNR, SqlDbType.Bit, 0)

                sqlCommand.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoTicket", residuoTicket, 18, 9, 0))
                sqlCommand.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoConto", restoConto, 18, 9, 0))

            End With
            '
            SqlAdapter.Fill(DtPROSPETTI)

            ' While _duplicazioneScontrino is True nothing is sent, even though the rows were
            ' already fetched. Both flags are cleared below either way.
            If _duplicazioneScontrino = False Then
                If DtPROSPETTI.Rows.Count > 0 Then

                    'testata fiscale
                    Dim StrTestoProspetto As String = Replace(GestioneXml.GetValoreXML(_VG_mainRoot & "Configs\Impostazioni.xml", "//intestazioneProspetto/text()"), "\n", vbNewLine)

                    'INTESTAZIONE PROSPETTO
                    Dim strTestoRiferimento As String = ""
                    ' These are the same id ranges as in NuovaInviaScontrino: for example, 4 gives
                    ' the table text followed by 2, and 7100 gives "ASP: 100".
                    Select Case IDConto
                        Case 1
                            strTestoRiferimento = _DG("09050620") 'APPORTO 
                        Case 2
                            strTestoRiferimento = _DG("09050621") 'ASPORTO 
                        Case 3 To 5000
                            strTestoRiferimento = _DG("09050622") & (IDConto - 2) 'TAVOLO 
                        Case 5001 To 7000
                            strTestoRiferimento = "Tavolo: " & Get_NumeroNomeTavoloByConto(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, IDConto)
                        Case 7001 To 8499
                            strTestoRiferimento = "ASP: " & (IDConto - 7000)
                    End Select


                    ' STAMPA DELL'ORDINAZIONE COME PRIMO PROSPETTO
                    Dim _Ordinazione As Long = 0
                    Dim _PROGRESSIVO_REGISTRATORE_COMANDE As Long = 0
                    RitornaProgressivoRegistratore(1, _Ordinazione, _PROGRESSIVO_REGISTRATORE_COMANDE)

                    ' This footer matches the plain footer of NuovaInviaScontrino, but it uses the
                    ' _DG text 09050611 before the counter and has no order-number line.
                    Dim StrCodaProspetto As String = Replace(GestioneXml.GetValoreXML(_VG_mainRoot & "Configs\Impostazioni.xml", "//codaProspetto/text()"), "\n", vbNewLine) & vbNewLine & vbNewLine & _
                                        strTestoRiferimento & vbNewLine & _
                                        _VG_UTENTE_nome & vbNewLine & _
                                        _DG("09050611") & _PROGRESSIVO_REGISTRATORE_COMANDE & vbNewLine & _
                                        Now.ToString()

                    ' STAMPO IL PROSPETTO DELL'ORDINAZIONE SINO AL RAGGIUNGIMENTO DEL NUMERO DI ELEMENTI STABILITO 
                    _Prospetto(DtPROSPETTI, StrTestoProspetto, StrCodaProspetto, _VG_GESTIONE_COPERTI_CodiceArticolo)

                End If
            End If

            ' Both flags are reset after every fetch that did not throw, whether or not a sheet
            ' was sent, so a later call starts with both of them False.
            _duplicazioneScontrino = False
            _inverterNumeroOrdineSuScontrino = False

            DtPROSPETTI.Dispose()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally

            If sqlConnection1.State = ConnectionState.Open Then
                sqlConnection1.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Fetches the bill's invoice rows and their talking-receipt detail, repeats the device check
    ''' until it passes, then calls _Fattura. _Fattura receives the customer denominazione,
    ''' indirizzo and cap, the invoice numero, the tax identifiers and a reference line built from
    ''' the bill id.
    ''' </summary>
    Private Sub NuovaInviaFatturaRegistratoreDefault(ByVal IDConto As Int32, ByVal CodOperatore As String, ByVal CodPostazione As String, ByVal CNR As Boolean, ByVal residuoTicket As Decimal, ByVal descrizioneResiduoBuoniPasto As String, ByVal restoConto As Decimal, ByVal PIVA As String, ByVal CFIS As String, ByVal nonFiscaleOnDemand As Boolean, ByVal duplicaScontrino_inibisciStampaInfoSecondarie As Boolean, ByVal fatturaIntestazione As String, ByVal fatturaCliente As String, ByVal fatturaImponibileImposta As String, ByVal fatturaNumeroData As String, ByVal fatturaImportoTotale As String, ByVal numero As Integer, ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String)

        Dim sqlConnection1 As SqlConnection = Nothing
        Dim SqlAdapter As SqlDataAdapter
        Dim sqlCommand As SqlCommand = Nothing

        Dim DtSCONTRINONONFISC As New DataTable("SCONTRINONONFISC")
        Dim DtSCONTRINOPARLANTE As New DataTable("SCONTRINOPARLANTE")

        Dim ErrNonFiscale As Integer = 0
        Dim ErrFiscale As Integer = 0

        Try

            If IsNothing(sqlConnection1) Then sqlConnection1 = New SqlClient.SqlConnection()
            sqlConnection1.ConnectionString = GestioneDB.getStringConnection(0)
            sqlConnection1.Open()
            '
            sqlCommand = sqlConnection1.CreateCommand()
            SqlAdapter = New SqlClient.SqlDataAdapter(sqlCommand)

            With sqlCommand
                .Parameters.Clear()
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_FATTURA"

                ' The invoice query fills DtSCONTRINONONFISC, so in this method that table holds
                ' the invoice rows.
                AddParameter(sqlCommand, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt, 0)
                AddParameter(sqlCommand, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)
                AddParameter(sqlCommand, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
                AddParameter(sqlCommand, "@cnr", ParameterDirection.Input, CNR, SqlDbType.Bit, 0)

                sqlCommand.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoTicket", residuoTicket, 18, 9, 0))
                sqlCommand.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoConto", restoConto, 18, 9, 0))

            End With
            '
            SqlAdapter.Fill(DtSCONTRINONONFISC)


            ' Here the talking-receipt detail depends only on invoice rows being present, not on
            ' PIVA or CFIS. The RULLO < 80 test is also made on the invoice rows.
            If DtSCONTRINONONFISC.Rows.Count > 0 Then
                Dim rowsSCONTRINOteiere() As DataRow = DtSCONTRINONONFISC.Select("RULLO < 80", "PORTA DESC")
                With sqlCommand
                    .Parameters.Clear()
                    .CommandType = CommandType.StoredProcedure
                    If rowsSCONTRINOteiere.Length > 0 Then
                        .CommandText = "SP_REGISTRATORI_RAPPORTO_SCONTRINO_PARLANTE_RED"
                    Else
                        .CommandText = "SP_REGISTRATORI_RAPPORTO_SCONTRINO_PARLANTE"
                    End If

                    AddParameter(sqlCommand, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt, 0)
                    AddParameter(sqlCommand, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)
                    AddParameter(sqlCommand, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)

                End With
                '
                SqlAdapter.Fill(DtSCONTRINOPARLANTE)
            End If

67:         If DtSCONTRINONONFISC.Rows.Count > 0 Then
                'Per ogni registratore associato al modello fiscale corrente provveo all'operazione proposta dal'utente
                Do
                    ' Repeats the device check until it returns 0, showing each positive code as
                    ' an error message.
                    ErrFiscale = _Controllo(DtSCONTRINONONFISC, True)
                    If ErrFiscale > 0 Then
                        Dim risultato2 As String = LibreriaRegistratori.Plancia._DecodeERR(ErrFiscale)
                        Call VisualizzazioneMessaggi.MSG_ERR(risultato2, True)
                    End If
                Loop Until ErrFiscale = 0

                Dim StrIDContoStampa As String = ""
                ' For ids 1 To 5000 the reference stays blank. Ids from 5001 To 7000 use the
                ' looked-up table name, and 7001 To 8499 use "Asporto: " plus the offset, so 7042
                ' gives "Asporto: 42". Ids outside every range also stay blank.
                Select Case IDConto
                    Case 1
                        StrIDContoStampa = "" 'APPORTO 
                    Case 2
                        StrIDContoStampa = "" 'ASPORTO 
                    Case 3 To 5000
                        StrIDContoStampa = "" 'TAVOLO 
                    Case 5001 To 7000
                        StrIDContoStampa = "Tavolo: " & Get_NumeroNomeTavoloByConto(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, IDConto)
                    Case 7001 To 8499
                        StrIDContoStampa = "Asporto: " & (IDConto - 7000)
                End Select
                ' The invoice rows and the talking table are handed to _Fattura together with the
                ' customer identity, the address, the invoice number and the reference line.
                _Fattura(DtSCONTRINONONFISC, DtSCONTRINOPARLANTE, PIVA, CFIS, denominazione, indirizzo, cap, numero, StrIDContoStampa)
            End If

            DtSCONTRINONONFISC.Dispose()
            DtSCONTRINOPARLANTE.Dispose()

        Catch ex As Exception
            ' Errors are traced and shown as in the other two routines, and the Finally block
            ' below closes the connection.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally

            If sqlConnection1.State = ConnectionState.Open Then
                sqlConnection1.Close()
            End If

        End Try

    End Sub
#End Region

End Class
