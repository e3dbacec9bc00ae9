' Fills, formats and edits the WinForms DataGrids of an order screen, keeping all shared state in
' one DataSet, passed to the methods, under fixed table names. Header grids list orders from
' ORDINI, ORDINI_SPEDITI, ORDINI_EVASI or ORDINI_DA_SALDARE, and that name also picks each stored
' procedure and optional column. Order lines gather in ULTIMI_ARTICOLI as groups: a marker row
' heads customer rows that have an empty BTNVEDI. LISTA_ARTICOLI holds the selected order's lines.
' Each edit changes these working tables, then rebuilds a FINALE_ copy with only the rows whose
' VISIBLE is 'TRUE', which the grid shows and its style maps.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Drawing
Imports System.Windows.Forms
Imports ElriTor


''' <summary>
''' Shared members only, and no field holds data, so every call works on the DataSet, grids, buttons
''' and ByRef indexes it is given. Those ByRef indexes (rowOrdini, rowUltArtIns and the like) are
''' how one call tells the next which row is selected. Every public Sub except BindEmptyOnMono
''' catches its own exceptions and reports them through VisualizzazioneMessaggi.MSG_ERR with
''' GestioneErrori.TraceErr. A caller therefore sees no exception and cannot tell from the call that
''' a step failed. BindEmptyOnMono and the function RigaUltimiArticoli let exceptions through to the
''' caller.
''' </summary>
Public Class MetodiGriglie
    Const MSGPREFX As String = "0803"
    Const NESSUN_ERRORE As Integer = 0
    Const NOMECLASSE As String = "MetodiGriglie"
    ''' <summary>
    ''' Working table of line groups from every order loaded so far. A row with a non-empty BTNVEDI
    ''' ('+' or '-') heads each group, and the customer rows right after it carry an empty BTNVEDI.
    ''' Much of this class finds a group's head by walking back to the nearest non-empty BTNVEDI,
    ''' and finds its customer rows by walking forward until the next one. The rows of a group must
    ''' therefore stay contiguous, head first.
    ''' </summary>
    Const GRIGLIAULTIMIARTICOLI As String = "ULTIMI_ARTICOLI"
    ''' <summary>
    ''' Lines of the selected order only, rebuilt from scratch by FillGridListaArticoli out of
    ''' ULTIMI_ARTICOLI, with each head's selling prices and stock added. It keeps the same head and
    ''' customer-row layout, so the same walks work on it.
    ''' </summary>
    Const LISTAARTICOLI As String = "LISTA_ARTICOLI"
    ''' <summary>
    ''' Display copy of ULTIMI_ARTICOLI holding only rows whose VISIBLE is 'TRUE'. The grid is bound
    ''' to it and MODFormatGridUltimiArticoli maps its style to this name, so the table is emptied
    ''' and refilled rather than replaced.
    ''' </summary>
    Const FINALGRIGLIAULTIMIARTICOLI As String = "FINALE_ULTIMI_ARTICOLI"
    ''' <summary>
    ''' Display copy of LISTA_ARTICOLI with only its 'TRUE' rows, mapped by the style from
    ''' MODFormatGridListaArticoli and refilled in place for the same reason.
    ''' </summary>
    Const FINALGRIGLIALISTAARTICOLI As String = "FINALE_LISTA_ARTICOLI"

    ''' <summary>
    ''' PopolaGridFromDAtaTable
    ''' </summary>
    ''' <param name="tableName">nome della tabella</param>
    ''' <param name="grid">nome della grid</param>
    Public Shared Sub PopolaGridFromDataTable(ByVal tableName As String, ByRef grid As DataGrid, ByRef ds As DataSet, ByRef tablesAlreadyAdded As Boolean)
        '*** Disegna la griglia
        Dim Connection As SqlClient.SqlConnection = Nothing
        Try
            If IsNothing(Connection) Then Connection = New SqlClient.SqlConnection
            ' Each database method here opens its own connection with the CentroServizi connection
            ' string and hands it to CheckConnection in Finally, whether the work succeeded or
            ' threw.
            Connection.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.CentroServizi)
            Connection.Open()

            ' Only the rows are cleared. The table object, its columns from the first fill and the
            ' grid's binding to it all survive, so FillGridIntestazioni appends to the table the
            ' grid already shows.
            If ds.Tables.Contains(tableName) Then
                ds.Tables(tableName).Rows.Clear()
            End If

            Dim cmd As SqlClient.SqlCommand = Connection.CreateCommand
            ' The header table's name picks the listing procedure, so tableName must be one of
            ' these four names. The header tables are the only ones whose names come from the
            ' caller.
            If tableName.Equals("ORDINI") Then
                cmd.CommandText = "SP_SELECT_ORDINI_INCOMPILAZIONE"
            ElseIf tableName.Equals("ORDINI_SPEDITI") Then
                cmd.CommandText = "SP_SELECT_ORDINI_SPEDITI"
            ElseIf tableName.Equals("ORDINI_EVASI") Then
                cmd.CommandText = "SP_SELECT_ORDINI_EVASI"
            ElseIf tableName.Equals("ORDINI_DA_SALDARE") Then
                cmd.CommandText = "SP_SELECT_ORDINI_DASALDARE"
            End If
            cmd.CommandType = CommandType.StoredProcedure
            ' Every procedure call in this class also passes AppParameters.Azienda, upper-cased,
            ' as @keyaz (NChar 3).
            AddParameter(cmd, "@prefx", ParameterDirection.Input, "", SqlDbType.NVarChar, 100)
            AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

            Dim da As New SqlClient.SqlDataAdapter(cmd)
            ' The order codes land in the shared TABELLA_TEMPORANEA, which
            ' LoadArticoliInseritiByCodOrdine fills too. Fill appends to rows already there, so
            ' the table is emptied after use below.
            da.Fill(ds, "TABELLA_TEMPORANEA")

            Dim i As Integer = 0

            If ds.Tables("TABELLA_TEMPORANEA").Rows.Count > 0 Then
                For Each row As DataRow In ds.Tables("TABELLA_TEMPORANEA").Rows
                    ' Rows.Item(i), with i kept in step with the For Each, is the same row as row.
                    ' Each code costs FillGridIntestazioni its own connection and procedure call,
                    ' so listing N orders takes N + 1 round trips to the database.
                    FillGridIntestazioni(ds.Tables("TABELLA_TEMPORANEA").Rows.Item(i)("CODORDINE").ToString, tableName, grid, ds, tablesAlreadyAdded)
                    i += 1
                Next
                ' Emptied only when it had rows; an empty result leaves nothing to clear for the
                ' next Fill.
                ds.Tables("TABELLA_TEMPORANEA").Clear()
            End If
            ' Unbound and bound again, so that Mono's DataGrid lays out the rows of the refilled table anew (bound to the same table it keeps none, and a click on it throws); its view offers no new row, so that emptied it throws neither
            If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso ds.Tables.Contains(tableName) Then ds.Tables(tableName).DefaultView.AllowNew = False : grid.DataSource = Nothing : grid.DataSource = ds.Tables(tableName)

        Catch Ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(Connection)
        End Try
    End Sub

#Region "Fill Interna"

    ''' <summary>
    ''' Adds one order's header row to the header table named tableNameOrdini, fetched by code with
    ''' that table's by-code procedure. On the first call the table does not exist yet: it is
    ''' created from the procedure's result and the grid is bound to it. Later calls copy chosen
    ''' fields into a new row, which the grid shows through that binding. PopolaGridFromDataTable
    ''' calls it once per order code, in the order the listing returns.
    ''' </summary>
    Public Shared Sub FillGridIntestazioni(ByVal codOrdine As String, ByVal tableNameOrdini As String, ByRef grid As DataGrid, ByRef ds As DataSet, ByRef TablesAlreadyAdded As Boolean)

        Dim Connection As SqlClient.SqlConnection = Nothing

        Try
            If IsNothing(Connection) Then Connection = New SqlClient.SqlConnection
            Connection.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.CentroServizi)
            Connection.Open()

            Dim cmd As SqlClient.SqlCommand = Connection.CreateCommand

            With cmd
                If tableNameOrdini.Equals("ORDINI") Then
                    .CommandText = "SP_SELECT_ORDINE_INSERITO_BYCODE"
                ElseIf tableNameOrdini.Equals("ORDINI_SPEDITI") Then
                    .CommandText = "SP_SELECT_ORDINE_RICEVUTO_BYCODE"
                ElseIf tableNameOrdini.Equals("ORDINI_EVASI") Then
                    .CommandText = "SP_SELECT_ORDINE_EVASO_BYCODE"
                ElseIf tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                    .CommandText = "SP_SELECT_ORDINE_DASALDARE_BYCODE"
                End If
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(cmd, "@codordine", ParameterDirection.Input, codOrdine, SqlDbType.NChar, 16)
            AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

            Dim da As New SqlClient.SqlDataAdapter(cmd)
            ' A throwaway DataSet keeps the fetched result out of ds. Only the columns named below
            ' are copied, so extra columns the procedure returns are dropped, and of several
            ' returned rows only the first is used. No row at all makes Rows(0) throw into the
            ' Catch, and nothing is appended.
            If ds.Tables.Contains(tableNameOrdini) Then
                Dim DataSetTemp As New DataSet
                DataSetTemp.Tables.Add(New DataTable(tableNameOrdini))
                da.Fill(DataSetTemp, tableNameOrdini)
                Dim newrow As DataRow = ds.Tables(tableNameOrdini).NewRow

                newrow("CODORDINE") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("CODORDINE")
                newrow("NUMEROORDINE") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("NUMEROORDINE")
                newrow("DENOMINAZIONEFORNITORE") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("DENOMINAZIONEFORNITORE")
                newrow("DATACREAZIONE") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("DATACREAZIONE")
                newrow("ORARIOCREAZIONE") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("ORARIOCREAZIONE")

                ' The columns written for each table must exist in ds's table, whose columns came
                ' from the first fill under that same table name.
                If tableNameOrdini.Equals("ORDINI") Then
                    newrow("DATARECEPTION") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("DATARECEPTION")
                ElseIf tableNameOrdini.Equals("ORDINI_SPEDITI") Then
                    newrow("DATASPEDIZIONE") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("DATASPEDIZIONE")
                    newrow("ORARIOSPEDIZIONE") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("ORARIOSPEDIZIONE")
                    newrow("DATARECEPTION") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("DATARECEPTION")
                ElseIf tableNameOrdini.Equals("ORDINI_EVASI") Then
                    newrow("NUMERODDT") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("NUMERODDT")
                    newrow("DATADDT") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("DATADDT")
                    newrow("ORARIODDT") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("ORARIODDT")
                    newrow("DEPOSITO") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("DEPOSITO")
                    newrow("DATAULTIMARICEZIONE") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("DATAULTIMARICEZIONE")
                    newrow("ORARIOULTIMARICEZIONE") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("ORARIOULTIMARICEZIONE")
                    newrow("DATARECEPTION") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("DATARECEPTION")
                ElseIf tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                    newrow("DATAULTIMARICEZIONE") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("DATAULTIMARICEZIONE")
                    newrow("ORARIOULTIMARICEZIONE") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("ORARIOULTIMARICEZIONE")
                    newrow("DATARECEPTION") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("DATARECEPTION")
                End If

                newrow("CODPAGAMENTO") = DataSetTemp.Tables(tableNameOrdini).Rows(0)("CODPAGAMENTO")
                ds.Tables(tableNameOrdini).Rows.Add(newrow)
                DataSetTemp.Clear()
            Else
                ' First order for this table. The procedure's result defines the columns that
                ' every later copy relies on, and the grid is bound once here. The
                ' MODFormatGridIntestazioni style applies because its MappingName is this same
                ' table name.
                ds.Tables.Add(New DataTable(tableNameOrdini))
                da.Fill(ds, tableNameOrdini)
                grid.DataSource = ds.Tables(tableNameOrdini)
            End If
        Catch Ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(Connection)
        End Try


    End Sub

    ''' <summary>
    ''' Loads one order line (codVoceInOrdine with its customer, received or to-settle sub-code)
    ''' into ULTIMI_ARTICOLI as a head row followed by a customer row, placed at the top of the
    ''' table, then refreshes the display through LoadGridUltimiArticoli. If a head with the same
    ''' supplier article code, article name and order is already there, the whole group is rebuilt
    ''' at the top and keeps its existing customer rows after the new one. Otherwise a new collapsed
    ''' group is added. rowOrdini must index this order's row in ds.Tables(tableNameOrdini), whose
    ''' DENOMINAZIONEFORNITORE feeds every price lookup.
    ''' </summary>
    Public Shared Sub FillGridUltimiArticoli(ByVal codVoceInOrdine As String, ByVal codVoceInOrdineClienteOrRicevutaOrSaldare As String, _
                                                ByRef grid As DataGrid, ByVal tableNameOrdini As String, ByVal rowOrdini As Integer, _
                                                    ByRef ds As DataSet, ByVal codiceVoceCliente As String, ByRef TablesAlreadyAdded As Boolean, _
                                                        ByVal isProvByOrdineAutomatico As Boolean)

        Dim cnAL As SqlClient.SqlConnection = Nothing

        Try

            If IsNothing(cnAL) Then cnAL = New SqlClient.SqlConnection
            cnAL.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.CentroServizi)
            cnAL.Open()

            Dim cmd As SqlClient.SqlCommand = cnAL.CreateCommand
            With cmd
                If tableNameOrdini.Equals("ORDINI") Then
                    .CommandText = "SP_SELECT_VOCI_INORDINE_CLIENTI_BYCODE"
                ElseIf tableNameOrdini.Equals("ORDINI_SPEDITI") Then
                    .CommandText = "SP_SELECT_VOCI_RICEVUTE_ORDINE_BYCODE"
                ElseIf tableNameOrdini.Equals("ORDINI_EVASI") Then
                    .CommandText = "SP_SELECT_VOCI_EVASE_ORDINE_BYCODE"
                ElseIf tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                    .CommandText = "SP_SELECT_VOCI_DASALDARE_ORDINE_BYCODE"
                End If
                .CommandType = CommandType.StoredProcedure
            End With

            ' The sub-code parameter's name depends on the table, and ORDINI_SPEDITI and
            ' ORDINI_EVASI both send it as @codeVoceRicevuta. SqlClient binds stored-procedure
            ' parameters by name, so the order they are added in does not matter.
            If tableNameOrdini.Equals("ORDINI") Then
                AddParameter(cmd, "@codeVoceCliente", ParameterDirection.Input, codVoceInOrdineClienteOrRicevutaOrSaldare, SqlDbType.NChar, 16)
            ElseIf tableNameOrdini.Equals("ORDINI_SPEDITI") Or tableNameOrdini.Equals("ORDINI_EVASI") Then
                AddParameter(cmd, "@codeVoceRicevuta", ParameterDirection.Input, codVoceInOrdineClienteOrRicevutaOrSaldare, SqlDbType.NChar, 16)
            ElseIf tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                AddParameter(cmd, "@codeVoceDaSaldare", ParameterDirection.Input, codVoceInOrdineClienteOrRicevutaOrSaldare, SqlDbType.NChar, 16)
            End If
            AddParameter(cmd, "@codeVoce", ParameterDirection.Input, codVoceInOrdine, SqlDbType.NChar, 16)
            AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

            Dim da As New SqlClient.SqlDataAdapter(cmd)

            ' VOCI_INORDINE_CLIENTI holds just this line's result: it is emptied first because
            ' Fill would append, and only Rows(0) is read afterwards. An empty result makes
            ' Rows(0) throw into the Catch before ULTIMI_ARTICOLI gains or loses any row.
            If ds.Tables.Contains("VOCI_INORDINE_CLIENTI") Then ds.Tables("VOCI_INORDINE_CLIENTI").Clear() Else ds.Tables.Add(New DataTable("VOCI_INORDINE_CLIENTI"))
            da.Fill(ds, "VOCI_INORDINE_CLIENTI")

            'Riga di comodo per recuperare informazioni per la denominazione e l'udm
            Dim newRowUltArti As DataRow

            ' ULTIMI_ARTICOLI already exists, so the new group is built in ULTIMI_ARTICOLI_TEMP
            ' ahead of every other row and then copied back. The latest line therefore ends up
            ' first.
            If ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) Then
                Dim rowOfGridLastArticles As Integer = 0
                Dim rowCorrispondente As Integer = -1
                Dim flagSearchRowCorrispondente As Boolean = False

                'aggiunta per evidenziare anche quella inserita
                While (Not flagSearchRowCorrispondente And rowOfGridLastArticles < ds.Tables(GRIGLIAULTIMIARTICOLI).Rows.Count)
                    ' A head matches on supplier article code, article name and order code
                    ' together, and the first match ends the search. Customer rows are always
                    ' written with an empty CODICEARTFORNITORE, so a match on a non-empty supplier
                    ' code is a head row.
                    If ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowOfGridLastArticles)("CODICEARTFORNITORE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODARTFORNITORE") And _
                            ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowOfGridLastArticles)("DENOMINAZIONEARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("DENOMINAZIONEARTICOLO") _
                            And ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowOfGridLastArticles)("CODICEORDINE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODORDINE") Then

                        rowCorrispondente = rowOfGridLastArticles
                        flagSearchRowCorrispondente = True
                    End If
                    rowOfGridLastArticles = rowOfGridLastArticles + 1
                End While


                If (rowCorrispondente > -1) Then
                    ' ULTIMI_ARTICOLI_TEMP is made on first use with this call's table name and
                    ' afterwards only emptied. Its optional DASALDARE and QUANTITAARRIVATA columns
                    ' are therefore those of the table name it was first made for.
                    If Not ds.Tables.Contains("ULTIMI_ARTICOLI_TEMP") Then MakeGridLastArticleTable("ULTIMI_ARTICOLI_TEMP", tableNameOrdini, ds) Else ds.Tables("ULTIMI_ARTICOLI_TEMP").Clear()


                    ' k counts the rows that take the old group's place in the old layout: the
                    ' head plus each old customer row, but not the new customer row. The loop over
                    ' the remaining rows uses k to skip the old group.
                    Dim k As Integer = 0
                    newRowUltArti = ds.Tables("ULTIMI_ARTICOLI_TEMP").NewRow
                    ' The rebuilt head keeps the old head's BTNVEDI, so a group the user had
                    ' expanded ('-') stays expanded and a collapsed one stays '+'.
                    newRowUltArti("BTNVEDI") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowCorrispondente)("BTNVEDI")
                    newRowUltArti("CODICEORDINE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODORDINE")
                    newRowUltArti("CODICEVOCE_OR_VOCECLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODVOCE")
                    newRowUltArti("CODICEVOCE_OR_VOCECLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODVOCE")
                    newRowUltArti("CODICEARTFORNITORE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODARTFORNITORE")
                    newRowUltArti("DENOMINAZIONEARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("DENOMINAZIONEARTICOLO")
                    newRowUltArti("UNITADIMISURA") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("UNITADIMISURA")
                    newRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITATOTARTICOLO")
                    newRowUltArti("KG") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("KG")
                    ' Every column of these tables is a String, so the unit price is stored as its
                    ' text. Code that computes with it parses it back with Double.Parse.
                    newRowUltArti("PREZZOUNITARIO") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("PREZZOUNITARIO").ToString

                    'funzione che attraverso il confrontro dell'unitadimisura, tra quella dell'articolo e quella a livello di ordine capisce come 
                    'prendere il prezzo e calcolare il prezzo totale.
                    newRowUltArti("PREZZOTOTALE") = FindPrezzoTotaleInUdmRiordino(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODARTICOLO").ToString, ds.Tables(tableNameOrdini).Rows(rowOrdini)("DENOMINAZIONEFORNITORE").ToString, ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("UNITADIMISURA").ToString, Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("PREZZOUNITARIO").ToString), Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITATOTARTICOLO").ToString))

                    ' The head row is always visible. Its total uses the line's overall
                    ' QUANTITATOTARTICOLO, while the customer row's total below uses
                    ' QUANTITACLIENTE.
                    newRowUltArti("VISIBLE") = "TRUE"
                    ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows.Add(newRowUltArti)
                    k = k + 1
                    newRowUltArti = ds.Tables("ULTIMI_ARTICOLI_TEMP").NewRow

                    newRowUltArti("BTNVEDI") = ""
                    newRowUltArti("CODICEORDINE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODORDINE")

                    ' The customer row's code comes from the column this table's procedure
                    ' returns: CODVOCECLIENTE, CODVOCERICEVUTA or CODVOCEDASALDARE. This is the
                    ' value the click handlers and RigaUltimiArticoli later match on.
                    If tableNameOrdini.Equals("ORDINI") Then
                        newRowUltArti("CODICEVOCE_OR_VOCECLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODVOCECLIENTE")
                    ElseIf tableNameOrdini.Equals("ORDINI_SPEDITI") Then
                        newRowUltArti("CODICEVOCE_OR_VOCECLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODVOCERICEVUTA")
                    ElseIf tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                        newRowUltArti("CODICEVOCE_OR_VOCECLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODVOCEDASALDARE")
                        newRowUltArti("QUANTITAARRIVATA") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITAARRIVATA")
                    End If

                    ' An empty supplier code together with an empty BTNVEDI marks a customer row.
                    ' The head search above and the group walks elsewhere depend on both.
                    newRowUltArti("CODICEARTFORNITORE") = ""
                    newRowUltArti("DENOMINAZIONEARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("DENOMINAZIONECLIENTE")
                    newRowUltArti("UNITADIMISURA") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("UNITADIMISURA")

                    If tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then

                        ' For ORDINI_DA_SALDARE the customer row shows what is still to come. With
                        ' 10 ordered and 4 arrived it shows 6. With 4 ordered and 6 arrived the
                        ' difference is -2, so it shows 0. With equal amounts, 5 and 5, the Else
                        ' branch shows the full 5.
                        If Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITAARRIVATA").ToString) <> Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE").ToString) Then

                            Dim varQtaSubstraction As Double = Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE").ToString) - Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITAARRIVATA").ToString)

                            If varQtaSubstraction > 0 Then
                                newRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = varQtaSubstraction
                            Else
                                newRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = 0
                            End If

                        Else
                            newRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE")

                        End If
                    Else
                        newRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE")

                    End If
                    newRowUltArti("KG") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("KG")
                    newRowUltArti("PREZZOUNITARIO") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("PREZZOUNITARIO")

                    'funzione che attraverso il confrontro dell'unitadimisura, tra quella dell'articolo e quella a livello di ordine capisce come 
                    'prendere il prezzo e calcolare il prezzo totale.
                    newRowUltArti("PREZZOTOTALE") = FindPrezzoTotaleInUdmRiordino(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODARTICOLO").ToString, ds.Tables(tableNameOrdini).Rows(rowOrdini)("DENOMINAZIONEFORNITORE").ToString, ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("UNITADIMISURA").ToString, Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("PREZZOUNITARIO").ToString), Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE").ToString))

                    ' The new customer row copies VISIBLE from the row just after the old head,
                    ' its first existing customer row, so it shows or hides with the rest of the
                    ' group. That row exists because every group is made with a customer row, and
                    ' DeleteGridUltimiArticoli removes a head together with its last one.
                    newRowUltArti("VISIBLE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowCorrispondente + 1)("VISIBLE")

                    If tableNameOrdini.Equals("ORDINI_SPEDITI") Or tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                        newRowUltArti("DASALDARE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("DASALDARE")
                    End If

                    ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows.Add(newRowUltArti)


                    'se un altra voce è già stata inserita come sottovoce, allora sarà necessario riaggiungerle alla nuova griglia.

                    Dim flagLeftBreak As Boolean = False
                    ' The old customer rows are the contiguous empty-BTNVEDI rows after the old
                    ' head. They are copied after the new customer row, and the first head met
                    ' ends the run.
                    rowOfGridLastArticles = rowCorrispondente + 1

                    While (rowOfGridLastArticles < ds.Tables(GRIGLIAULTIMIARTICOLI).Rows.Count And Not flagLeftBreak)

                        If ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowOfGridLastArticles)("BTNVEDI").ToString.Equals("") Then
                            newRowUltArti = ds.Tables("ULTIMI_ARTICOLI_TEMP").NewRow
                            newRowUltArti("BTNVEDI") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowOfGridLastArticles)("BTNVEDI")
                            newRowUltArti("CODICEORDINE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowOfGridLastArticles)("CODICEORDINE")
                            newRowUltArti("CODICEVOCE_OR_VOCECLIENTE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowOfGridLastArticles)("CODICEVOCE_OR_VOCECLIENTE")

                            newRowUltArti("CODICEARTFORNITORE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowOfGridLastArticles)("CODICEARTFORNITORE")
                            newRowUltArti("DENOMINAZIONEARTICOLO_OR_CLIENTE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowOfGridLastArticles)("DENOMINAZIONEARTICOLO_OR_CLIENTE")
                            newRowUltArti("UNITADIMISURA") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowOfGridLastArticles)("UNITADIMISURA")
                            newRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowOfGridLastArticles)("QUANTITAARTICOLO_OR_CLIENTE")
                            newRowUltArti("KG") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowOfGridLastArticles)("KG")
                            newRowUltArti("PREZZOUNITARIO") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowOfGridLastArticles)("PREZZOUNITARIO")
                            newRowUltArti("PREZZOTOTALE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowOfGridLastArticles)("PREZZOTOTALE")

                            newRowUltArti("VISIBLE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowOfGridLastArticles)("VISIBLE")

                            If tableNameOrdini.Equals("ORDINI_SPEDITI") Or tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                                newRowUltArti("DASALDARE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowOfGridLastArticles)("DASALDARE")
                                If tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then newRowUltArti("QUANTITAARRIVATA") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowOfGridLastArticles)("QUANTITAARRIVATA")
                            End If

                            ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows.Add(newRowUltArti)

                            k = k + 1
                            rowOfGridLastArticles = rowOfGridLastArticles + 1
                        Else
                            flagLeftBreak = True
                        End If

                    End While

                    Dim m As Integer = 0
                    ' Copies every row outside the old group in its old order. At the old head the
                    ' counter jumps past the group: with the head at 2 and three customer rows at
                    ' 3 to 5, k is 4, m becomes 2 + 3 = 5, and Next moves it on to 6.
                    For m = 0 To ds.Tables(GRIGLIAULTIMIARTICOLI).Rows.Count - 1
                        If m = rowCorrispondente Then
                            m = m + (k - 1)
                        Else
                            newRowUltArti = ds.Tables("ULTIMI_ARTICOLI_TEMP").NewRow
                            newRowUltArti("BTNVEDI") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("BTNVEDI")
                            newRowUltArti("CODICEORDINE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("CODICEORDINE")
                            newRowUltArti("CODICEVOCE_OR_VOCECLIENTE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("CODICEVOCE_OR_VOCECLIENTE")

                            newRowUltArti("CODICEARTFORNITORE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("CODICEARTFORNITORE")
                            newRowUltArti("DENOMINAZIONEARTICOLO_OR_CLIENTE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("DENOMINAZIONEARTICOLO_OR_CLIENTE")
                            newRowUltArti("UNITADIMISURA") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("UNITADIMISURA")
                            newRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("QUANTITAARTICOLO_OR_CLIENTE")
                            newRowUltArti("KG") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("KG")
                            newRowUltArti("PREZZOUNITARIO") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("PREZZOUNITARIO")
                            newRowUltArti("PREZZOTOTALE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("PREZZOTOTALE")

                            newRowUltArti("VISIBLE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("VISIBLE")

                            If tableNameOrdini.Equals("ORDINI_SPEDITI") Or tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                                newRowUltArti("DASALDARE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("DASALDARE")
                                If tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then newRowUltArti("QUANTITAARRIVATA") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("QUANTITAARRIVATA")
                            End If

                            ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows.Add(newRowUltArti)
                        End If
                    Next
                Else

                    ' No matching head, so a new group goes first: its head is marked '+' and its
                    ' customer row starts hidden, that is, collapsed. All existing rows follow
                    ' unchanged.
                    If Not ds.Tables.Contains("ULTIMI_ARTICOLI_TEMP") Then MakeGridLastArticleTable("ULTIMI_ARTICOLI_TEMP", tableNameOrdini, ds) Else ds.Tables("ULTIMI_ARTICOLI_TEMP").Clear()

                    Dim k As Integer = 0
                    newRowUltArti = ds.Tables("ULTIMI_ARTICOLI_TEMP").NewRow
                    newRowUltArti("BTNVEDI") = "+"
                    newRowUltArti("CODICEORDINE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODORDINE")
                    newRowUltArti("CODICEVOCE_OR_VOCECLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODVOCE")
                    newRowUltArti("CODICEARTFORNITORE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODARTFORNITORE")
                    newRowUltArti("DENOMINAZIONEARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("DENOMINAZIONEARTICOLO")
                    newRowUltArti("UNITADIMISURA") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("UNITADIMISURA")
                    newRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITATOTARTICOLO")
                    newRowUltArti("KG") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("KG")
                    newRowUltArti("PREZZOUNITARIO") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("PREZZOUNITARIO").ToString

                    'funzione che attraverso il confrontro dell'unitadimisura, tra quella dell'articolo e quella a livello di ordine capisce come 
                    'prendere il prezzo e calcolare il prezzo totale.
                    newRowUltArti("PREZZOTOTALE") = FindPrezzoTotaleInUdmRiordino(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODARTICOLO").ToString, ds.Tables(tableNameOrdini).Rows(rowOrdini)("DENOMINAZIONEFORNITORE").ToString, ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("UNITADIMISURA").ToString, Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("PREZZOUNITARIO").ToString), Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITATOTARTICOLO").ToString))

                    newRowUltArti("VISIBLE") = "TRUE"
                    ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows.Add(newRowUltArti)
                    newRowUltArti = ds.Tables("ULTIMI_ARTICOLI_TEMP").NewRow

                    newRowUltArti("BTNVEDI") = ""
                    newRowUltArti("CODICEORDINE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODORDINE")

                    If tableNameOrdini.Equals("ORDINI") Then
                        newRowUltArti("CODICEVOCE_OR_VOCECLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODVOCECLIENTE")
                    ElseIf tableNameOrdini.Equals("ORDINI_SPEDITI") Then
                        newRowUltArti("CODICEVOCE_OR_VOCECLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODVOCERICEVUTA")
                    ElseIf tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                        newRowUltArti("CODICEVOCE_OR_VOCECLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODVOCEDASALDARE")
                        newRowUltArti("QUANTITAARRIVATA") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITAARRIVATA")
                    End If

                    newRowUltArti("CODICEARTFORNITORE") = ""
                    newRowUltArti("DENOMINAZIONEARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("DENOMINAZIONECLIENTE")
                    newRowUltArti("UNITADIMISURA") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("UNITADIMISURA")

                    If tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then

                        If Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITAARRIVATA").ToString) <> Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE").ToString) Then

                            Dim varQtaSubstraction As Double = Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE").ToString) - Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITAARRIVATA").ToString)

                            If varQtaSubstraction > 0 Then
                                newRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = varQtaSubstraction
                            Else
                                newRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = 0
                            End If

                        Else
                            newRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE")


                        End If
                    Else
                        newRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE")

                    End If

                    newRowUltArti("KG") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("KG")

                    newRowUltArti("PREZZOUNITARIO") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("PREZZOUNITARIO")

                    'funzione che attraverso il confrontro dell'unitadimisura, tra quella dell'articolo e quella a livello di ordine capisce come 
                    'prendere il prezzo e calcolare il prezzo totale.
                    newRowUltArti("PREZZOTOTALE") = FindPrezzoTotaleInUdmRiordino(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODARTICOLO").ToString, ds.Tables(tableNameOrdini).Rows(rowOrdini)("DENOMINAZIONEFORNITORE").ToString, ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("UNITADIMISURA").ToString, Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("PREZZOUNITARIO").ToString), Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE").ToString))

                    ' A new customer row starts hidden, to match its '+' head; a click on the
                    ' head's marker column shows it.
                    newRowUltArti("VISIBLE") = "FALSE"

                    If tableNameOrdini.Equals("ORDINI_SPEDITI") Or tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then newRowUltArti("DASALDARE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("DASALDARE")

                    ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows.Add(newRowUltArti)

                    Dim m As Integer = 0
                    For m = 0 To ds.Tables(GRIGLIAULTIMIARTICOLI).Rows.Count - 1
                        newRowUltArti = ds.Tables("ULTIMI_ARTICOLI_TEMP").NewRow
                        newRowUltArti("BTNVEDI") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("BTNVEDI")
                        newRowUltArti("CODICEORDINE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("CODICEORDINE")
                        newRowUltArti("CODICEVOCE_OR_VOCECLIENTE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("CODICEVOCE_OR_VOCECLIENTE")

                        newRowUltArti("CODICEARTFORNITORE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("CODICEARTFORNITORE")
                        newRowUltArti("DENOMINAZIONEARTICOLO_OR_CLIENTE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("DENOMINAZIONEARTICOLO_OR_CLIENTE")
                        newRowUltArti("UNITADIMISURA") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("UNITADIMISURA")
                        newRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("QUANTITAARTICOLO_OR_CLIENTE")
                        newRowUltArti("KG") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("KG")
                        newRowUltArti("PREZZOUNITARIO") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("PREZZOUNITARIO")
                        newRowUltArti("PREZZOTOTALE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("PREZZOTOTALE").ToString
                        newRowUltArti("VISIBLE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("VISIBLE")

                        If tableNameOrdini.Equals("ORDINI_SPEDITI") Or tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                            newRowUltArti("DASALDARE") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("DASALDARE")
                            If tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then newRowUltArti("QUANTITAARRIVATA") = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m)("QUANTITAARRIVATA")
                        End If

                        ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows.Add(newRowUltArti)

                    Next
                End If


                ' Rows go back into the same ULTIMI_ARTICOLI object instead of the temporary table
                ' taking its place, so the name and instance that every other method looks up stay
                ' the same. ULTIMI_ARTICOLI_TEMP keeps its copy until its next use empties it.
                ds.Tables(GRIGLIAULTIMIARTICOLI).Clear()

                Dim j As Integer = 0
                For j = 0 To ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows.Count - 1

                    newRowUltArti = ds.Tables(GRIGLIAULTIMIARTICOLI).NewRow
                    newRowUltArti("BTNVEDI") = ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows(j)("BTNVEDI")
                    newRowUltArti("CODICEORDINE") = ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows(j)("CODICEORDINE")
                    newRowUltArti("CODICEVOCE_OR_VOCECLIENTE") = ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows(j)("CODICEVOCE_OR_VOCECLIENTE")

                    newRowUltArti("CODICEARTFORNITORE") = ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows(j)("CODICEARTFORNITORE")
                    newRowUltArti("DENOMINAZIONEARTICOLO_OR_CLIENTE") = ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows(j)("DENOMINAZIONEARTICOLO_OR_CLIENTE")
                    newRowUltArti("UNITADIMISURA") = ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows(j)("UNITADIMISURA")
                    newRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows(j)("QUANTITAARTICOLO_OR_CLIENTE")
                    newRowUltArti("KG") = ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows(j)("KG")
                    newRowUltArti("PREZZOUNITARIO") = ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows(j)("PREZZOUNITARIO")
                    newRowUltArti("PREZZOTOTALE") = ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows(j)("PREZZOTOTALE")
                    newRowUltArti("VISIBLE") = ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows(j)("VISIBLE")

                    If tableNameOrdini.Equals("ORDINI_SPEDITI") Or tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                        newRowUltArti("DASALDARE") = ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows(j)("DASALDARE")
                        If tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then newRowUltArti("QUANTITAARRIVATA") = ds.Tables("ULTIMI_ARTICOLI_TEMP").Rows(j)("QUANTITAARRIVATA")
                    End If

                    ds.Tables(GRIGLIAULTIMIARTICOLI).Rows.Add(newRowUltArti)

                Next

            Else
                ' First line ever. ULTIMI_ARTICOLI is made with this call's table name, which
                ' fixes whether DASALDARE and QUANTITAARRIVATA exist for every later group in this
                ' DataSet.
                MakeGridLastArticleTable("ULTIMI_ARTICOLI", tableNameOrdini, ds)

                newRowUltArti = ds.Tables(GRIGLIAULTIMIARTICOLI).NewRow
                newRowUltArti("BTNVEDI") = "+"
                newRowUltArti("CODICEORDINE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODORDINE")
                newRowUltArti("CODICEVOCE_OR_VOCECLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODVOCE")
                newRowUltArti("CODICEARTFORNITORE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODARTFORNITORE")
                newRowUltArti("DENOMINAZIONEARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("DENOMINAZIONEARTICOLO")
                newRowUltArti("UNITADIMISURA") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("UNITADIMISURA")
                newRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITATOTARTICOLO")
                newRowUltArti("KG") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("KG")
                newRowUltArti("PREZZOUNITARIO") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("PREZZOUNITARIO").ToString

                'funzione che attraverso il confrontro dell'unitadimisura, tra quella dell'articolo e quella a livello di ordine capisce come 
                'prendere il prezzo e calcolare il prezzo totale.
                newRowUltArti("PREZZOTOTALE") = FindPrezzoTotaleInUdmRiordino(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODARTICOLO").ToString, ds.Tables(tableNameOrdini).Rows(rowOrdini)("DENOMINAZIONEFORNITORE").ToString, ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("UNITADIMISURA").ToString, Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("PREZZOUNITARIO").ToString), Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITATOTARTICOLO").ToString))

                newRowUltArti("VISIBLE") = "TRUE"

                ds.Tables(GRIGLIAULTIMIARTICOLI).Rows.Add(newRowUltArti)

                newRowUltArti = ds.Tables(GRIGLIAULTIMIARTICOLI).NewRow

                newRowUltArti("BTNVEDI") = ""
                newRowUltArti("CODICEORDINE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODORDINE")

                If tableNameOrdini.Equals("ORDINI") Then
                    newRowUltArti("CODICEVOCE_OR_VOCECLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODVOCECLIENTE")
                ElseIf tableNameOrdini.Equals("ORDINI_SPEDITI") Then
                    newRowUltArti("CODICEVOCE_OR_VOCECLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODVOCERICEVUTA")
                ElseIf tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                    newRowUltArti("CODICEVOCE_OR_VOCECLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODVOCEDASALDARE")
                    newRowUltArti("QUANTITAARRIVATA") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITAARRIVATA")
                End If

                newRowUltArti("CODICEARTFORNITORE") = ""
                newRowUltArti("DENOMINAZIONEARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("DENOMINAZIONECLIENTE")
                newRowUltArti("UNITADIMISURA") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("UNITADIMISURA")

                If tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                    If Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITAARRIVATA").ToString) <> Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE").ToString) Then
                        Dim varQtaSubstraction As Double = Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE").ToString) - Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITAARRIVATA").ToString)
                        If varQtaSubstraction > 0 Then
                            newRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = varQtaSubstraction
                        Else
                            newRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = 0
                        End If
                    Else
                        newRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE")
                    End If
                Else
                    newRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE")
                    newRowUltArti("KG") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("KG")
                End If

                newRowUltArti("PREZZOUNITARIO") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("PREZZOUNITARIO")

                'funzione che attraverso il confrontro dell'unitadimisura, tra quella dell'articolo e quella a livello di ordine capisce come 
                'prendere il prezzo e calcolare il prezzo totale.
                newRowUltArti("PREZZOTOTALE") = FindPrezzoTotaleInUdmRiordino(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODARTICOLO").ToString, ds.Tables(tableNameOrdini).Rows(rowOrdini)("DENOMINAZIONEFORNITORE").ToString, ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("UNITADIMISURA").ToString, Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("PREZZOUNITARIO").ToString), Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE").ToString))

                newRowUltArti("VISIBLE") = "FALSE"
                If tableNameOrdini.Equals("ORDINI_SPEDITI") Or tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then newRowUltArti("DASALDARE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("DASALDARE")

                ds.Tables(GRIGLIAULTIMIARTICOLI).Rows.Add(newRowUltArti)

            End If

            Dim rowOrdiniArray As Integer = -1
            ' The display table is rebuilt from the rows just written, and codiceVoceCliente picks
            ' which shown row becomes current.
            LoadGridUltimiArticoli(grid, tableNameOrdini, ds, codiceVoceCliente, TablesAlreadyAdded, isProvByOrdineAutomatico)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            CheckConnection(cnAL)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds LISTA_ARTICOLI from the rows of ULTIMI_ARTICOLI that belong to the order at
    ''' rowOrdini of the header table, adding each head's selling prices and stock from the
    ''' database. It also resets ULTIMI_ARTICOLI's flags so that only that order's heads stay
    ''' visible there, collapsed. It then fills FINALE_LISTA_ARTICOLI and binds the grid to it.
    ''' ULTIMI_ARTICOLI must already exist, and its own display changes only at the next
    ''' LoadGridUltimiArticoli.
    ''' </summary>
    Public Shared Sub FillGridListaArticoli(ByRef grid As DataGrid, ByVal tableNameOrdini As String, _
                                            ByVal rowOrdini As Integer, ByRef ds As DataSet, ByRef TablesAlreadyAdded As Boolean)

        Dim cmn As SqlClient.SqlConnection = Nothing

        Try
            ' Made once and afterwards only emptied, so each call lists the selected order from
            ' scratch.
            If Not ds.Tables.Contains(LISTAARTICOLI) Then MakeGridListArticlesTable(LISTAARTICOLI, ds) Else ds.Tables(LISTAARTICOLI).Clear()

            ' k follows the For Each position, so Rows(k) is the same DataRow as row, and a write
            ' through either is one write.
            Dim k As Integer = 0

            For Each row As DataRow In ds.Tables(GRIGLIAULTIMIARTICOLI).Rows

                ' Heads of the selected order, matched on CODICEORDINE against the header row at
                ' rowOrdini.
                If Not row("BTNVEDI").ToString.Equals("") And row("CODICEORDINE").ToString.Equals(ds.Tables(tableNameOrdini).Rows(rowOrdini)("CODORDINE").ToString) Then

                    ' The inner Try keeps one failing head from ending the loop. That head is
                    ' reported, gets no LISTA_ARTICOLI row and keeps its old flags, and the
                    ' following rows are still processed.
                    Try
                        If IsNothing(cmn) Then cmn = New SqlClient.SqlConnection
                        cmn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.CentroServizi)
                        cmn.Open()

                        Dim cmd As SqlClient.SqlCommand = cmn.CreateCommand
                        With cmd
                            .CommandText = "SP_SELECT_PRZVEND_GIACTOT_BYCODVOCEORDINE"
                            .CommandType = CommandType.StoredProcedure
                        End With
                        Dim tablerowExe As DataRow
                        ' A head's CODICEVOCE_OR_VOCECLIENTE holds the line's CODVOCE, which the
                        ' procedure takes as @code. The five output parameters hold their results
                        ' only after ExecuteNonQuery returns.
                        AddParameter(cmd, "@code", ParameterDirection.Input, row("CODICEVOCE_OR_VOCECLIENTE"), SqlDbType.NChar, 16)
                        Dim codiceArticoloExeParam As SqlParameter = AddParameter(cmd, "@codiceArticolo", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                        Dim prezzoVenditaInUdmExeParam As SqlParameter = AddParameter(cmd, "@prezzoVenditaInUdm", ParameterDirection.Output, 0.0, SqlDbType.Float)
                        Dim totaleDiVenditaExeParam As SqlParameter = AddParameter(cmd, "@totaleDiVendita", ParameterDirection.Output, 0.0, SqlDbType.Float)
                        Dim giacenzaPezziExeParam As SqlParameter = AddParameter(cmd, "@giacenzaPezzi", ParameterDirection.Output, 0.0, SqlDbType.Float)
                        Dim giacenzaConfezioniExeParam As SqlParameter = AddParameter(cmd, "@giacenzaConfezioni", ParameterDirection.Output, 0.0, SqlDbType.Float)
                        AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

                        cmd.ExecuteNonQuery()

                        tablerowExe = ds.Tables(LISTAARTICOLI).NewRow
                        ' row is Rows(k), and these writes come before the copies below. The
                        ' listed head therefore always shows '+' with VISIBLE 'TRUE', whatever it
                        ' had in ULTIMI_ARTICOLI before.
                        ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(k)("BTNVEDI") = "+"
                        ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(k)("VISIBLE") = "TRUE"
                        tablerowExe("BTNVEDI") = row("BTNVEDI")
                        tablerowExe("CODICEORDINE") = row("CODICEORDINE")
                        tablerowExe("CODICEVOCE_OR_VOCECLIENTE") = row("CODICEVOCE_OR_VOCECLIENTE")
                        tablerowExe("CODICEARTFORNITORE") = row("CODICEARTFORNITORE")
                        tablerowExe("DENOMINAZIONEARTICOLO_OR_CLIENTE") = row("DENOMINAZIONEARTICOLO_OR_CLIENTE")
                        tablerowExe("UNITADIMISURA") = row("UNITADIMISURA")
                        tablerowExe("QUANTITAARTICOLO_OR_CLIENTE") = row("QUANTITAARTICOLO_OR_CLIENTE")
                        tablerowExe("KG") = row("KG")
                        tablerowExe("PREZZOUNITARIO") = row("PREZZOUNITARIO")
                        tablerowExe("PREZZOTOTALE") = row("PREZZOTOTALE")
                        tablerowExe("PREZZOTOTALEVENDITA") = totaleDiVenditaExeParam.Value
                        tablerowExe("PREZZOUNITARIOVENDITA") = prezzoVenditaInUdmExeParam.Value.ToString
                        ' The stock text joins the two outputs: @giacenzaPezzi 12 and
                        ' @giacenzaConfezioni 3 give "pz. 12 conf. 3".
                        tablerowExe("GIACENZA") = "pz. " & giacenzaPezziExeParam.Value.ToString & " conf. " & giacenzaConfezioniExeParam.Value.ToString
                        tablerowExe("VISIBLE") = row("VISIBLE")
                        ds.Tables(LISTAARTICOLI).Rows.Add(tablerowExe)


                    Catch Ex As Exception
                        VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode), True)

                    Finally
                        CheckConnection(cmn)
                    End Try

                ElseIf row("BTNVEDI").ToString.Equals("") And row("CODICEORDINE").ToString.Equals(ds.Tables(tableNameOrdini).Rows(rowOrdini)("CODORDINE").ToString) Then
                    'caso in cui la voce padre è tutto e la sottovoce è nascosta
                    Dim tablerowSottovoce As DataRow
                    tablerowSottovoce = ds.Tables(LISTAARTICOLI).NewRow
                    ' The selected order's customer rows are listed hidden, with KG, selling
                    ' prices and stock left blank, and are hidden in ULTIMI_ARTICOLI too. The
                    ' toggle in GestMouseUpOnGridListaArticoli shows them.
                    ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(k)("VISIBLE") = "FALSE"
                    tablerowSottovoce("BTNVEDI") = ""
                    tablerowSottovoce("CODICEORDINE") = row("CODICEORDINE")
                    tablerowSottovoce("CODICEVOCE_OR_VOCECLIENTE") = row("CODICEVOCE_OR_VOCECLIENTE")
                    tablerowSottovoce("CODICEARTFORNITORE") = row("CODICEARTFORNITORE")
                    tablerowSottovoce("DENOMINAZIONEARTICOLO_OR_CLIENTE") = row("DENOMINAZIONEARTICOLO_OR_CLIENTE")
                    tablerowSottovoce("UNITADIMISURA") = row("UNITADIMISURA")
                    tablerowSottovoce("QUANTITAARTICOLO_OR_CLIENTE") = row("QUANTITAARTICOLO_OR_CLIENTE")
                    tablerowSottovoce("KG") = ""
                    tablerowSottovoce("PREZZOUNITARIO") = row("PREZZOUNITARIO")
                    tablerowSottovoce("PREZZOTOTALE") = row("PREZZOTOTALE")
                    tablerowSottovoce("PREZZOTOTALEVENDITA") = ""
                    tablerowSottovoce("PREZZOUNITARIOVENDITA") = ""
                    tablerowSottovoce("GIACENZA") = ""
                    tablerowSottovoce("VISIBLE") = "FALSE"
                    ds.Tables(LISTAARTICOLI).Rows.Add(tablerowSottovoce)

                ElseIf Not row("BTNVEDI").ToString.Equals("") Then
                    ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(k)("BTNVEDI") = "+"
                    ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(k)("VISIBLE") = "FALSE"
                Else
                    ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(k)("VISIBLE") = "FALSE"

                End If

                k = k + 1
            Next

            ' LoadGridListaArticoli rebinds only under Mono, so the binding is set here. The
            ' FINALE_LISTA_ARTICOLI style applies by table name.
            LoadGridListaArticoli(ds, grid, TablesAlreadyAdded)
            grid.DataSource = ds.Tables(FINALGRIGLIALISTAARTICOLI)


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try


    End Sub


#End Region



#Region "LoadGrid"

    ''' <summary>
    ''' Rebuilds FINALE_ULTIMI_ARTICOLI from the ULTIMI_ARTICOLI rows whose VISIBLE is 'TRUE' and
    ''' points the grid at it, making current the shown row whose code equals codiceVoceCliente.
    ''' Every change to ULTIMI_ARTICOLI in this class reaches the screen through this method. Only
    ''' the eleven shared columns are copied, so DASALDARE and QUANTITAARRIVATA stay in
    ''' ULTIMI_ARTICOLI, where the click handler reads them.
    ''' </summary>
    Public Shared Sub LoadGridUltimiArticoli(ByRef grid As DataGrid, ByVal tableNameOrdini As String, _
                                                ByRef ds As DataSet, ByRef codiceVoceCliente As String, _
                                                    ByRef TablesAlreadyAdded As Boolean, ByVal isProvByOrdineAutomatico As Boolean)


        Try
            Dim flagAlreadyExists As Boolean = False

            If Not ds.Tables.Contains(FINALGRIGLIAULTIMIARTICOLI) Then
                ' Created once, with the optional columns of this call's table name, and reused as
                ' made on later calls.
                MakeGridLastArticleTable(FINALGRIGLIAULTIMIARTICOLI, tableNameOrdini, ds)
                ' Under Mono the grid's table offers no new row: emptied, Mono's DataGrid throws when it is clicked or left
                If Type.GetType("Mono.Runtime") IsNot Nothing Then ds.Tables(FINALGRIGLIAULTIMIARTICOLI).DefaultView.AllowNew = False
                flagAlreadyExists = False
            Else
                flagAlreadyExists = True
            End If


            ' Without ULTIMI_ARTICOLI nothing is copied or bound, and FINALE_ULTIMI_ARTICOLI keeps
            ' its previous rows.
            If ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) Then
                ' The filter compares text, because VISIBLE is a String column that this class
                ' sets only to 'TRUE' or 'FALSE' or copies from another such column.
                Dim dataFiltered() As DataRow = ds.Tables(GRIGLIAULTIMIARTICOLI).Select("VISIBLE = 'TRUE'")
                Dim rowOfGridLastArticles As Integer = -1

                ' The table is emptied and refilled instead of replaced, so its name keeps
                ' matching the table style's MappingName and a grid already bound to it sees the
                ' new rows.
                ' Under Mono a grid bound to it is unbound meanwhile: Mono's DataGrid, told of a first row before its layout has any, stops there (that row never shown, its current row no longer set)
                Dim sciolta As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing AndAlso grid.DataSource Is ds.Tables(FINALGRIGLIAULTIMIARTICOLI)
                If sciolta Then grid.DataSource = Nothing
                ds.Tables(FINALGRIGLIAULTIMIARTICOLI).Clear()


                For index = 0 To dataFiltered.Length - 1

                    Dim newrowFINALGRIGLIAULTIMIARTICOLI As DataRow = ds.Tables(FINALGRIGLIAULTIMIARTICOLI).NewRow
                    newrowFINALGRIGLIAULTIMIARTICOLI("BTNVEDI") = dataFiltered(index)("BTNVEDI")
                    newrowFINALGRIGLIAULTIMIARTICOLI("CODICEORDINE") = dataFiltered(index)("CODICEORDINE")
                    newrowFINALGRIGLIAULTIMIARTICOLI("CODICEVOCE_OR_VOCECLIENTE") = dataFiltered(index)("CODICEVOCE_OR_VOCECLIENTE")

                    newrowFINALGRIGLIAULTIMIARTICOLI("CODICEARTFORNITORE") = dataFiltered(index)("CODICEARTFORNITORE")
                    newrowFINALGRIGLIAULTIMIARTICOLI("DENOMINAZIONEARTICOLO_OR_CLIENTE") = dataFiltered(index)("DENOMINAZIONEARTICOLO_OR_CLIENTE")
                    newrowFINALGRIGLIAULTIMIARTICOLI("UNITADIMISURA") = dataFiltered(index)("UNITADIMISURA")
                    newrowFINALGRIGLIAULTIMIARTICOLI("QUANTITAARTICOLO_OR_CLIENTE") = dataFiltered(index)("QUANTITAARTICOLO_OR_CLIENTE")
                    newrowFINALGRIGLIAULTIMIARTICOLI("KG") = dataFiltered(index)("KG")
                    newrowFINALGRIGLIAULTIMIARTICOLI("PREZZOUNITARIO") = dataFiltered(index)("PREZZOUNITARIO")
                    newrowFINALGRIGLIAULTIMIARTICOLI("PREZZOTOTALE") = dataFiltered(index)("PREZZOTOTALE")
                    newrowFINALGRIGLIAULTIMIARTICOLI("VISIBLE") = dataFiltered(index)("VISIBLE")

                    ds.Tables(FINALGRIGLIAULTIMIARTICOLI).Rows.Add(newrowFINALGRIGLIAULTIMIARTICOLI)

                    ' If several shown rows carry the code, the last one wins. No match leaves the
                    ' current row as the grid has it.
                    If codiceVoceCliente.Equals(dataFiltered(index)("CODICEVOCE_OR_VOCECLIENTE").ToString) Then rowOfGridLastArticles = index

                Next
                If sciolta Then grid.DataSource = ds.Tables(FINALGRIGLIAULTIMIARTICOLI)

                ' caso in cui ci siano solo alcune voci 
                If (rowOfGridLastArticles > -1) Then
                    grid.CurrentRowIndex = rowOfGridLastArticles
                End If

                'aggiunta if per risolvere problema sul forzatura dei prezzi e le modifiche su cursore
                If Not tableNameOrdini.Equals("ORDINI_EVASI") Then
                    ' For ORDINI_EVASI the grid keeps whatever binding it already has, while the
                    ' display table still changes underneath it.
                    grid.DataSource = ds.Tables(FINALGRIGLIAULTIMIARTICOLI)
                End If

            End If

        Catch Ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Copies the LISTA_ARTICOLI rows whose VISIBLE is 'TRUE', all fourteen columns, into
    ''' FINALE_LISTA_ARTICOLI. Unlike LoadGridUltimiArticoli it binds the grid only in the Mono
    ''' case, so FillGridListaArticoli binds it afterwards, and a toggle refills the table the grid
    ''' is already bound to.
    ''' </summary>
    Public Shared Sub LoadGridListaArticoli(ByRef ds As DataSet, ByRef grid As DataGrid, ByVal TablesAlreadyAdded As Boolean)

        Try
            Dim flagAlreadyExists As Boolean = False

            If Not ds.Tables.Contains(FINALGRIGLIALISTAARTICOLI) Then
                MakeGridListArticlesTable(FINALGRIGLIALISTAARTICOLI, ds)
                ' Under Mono the grid's table offers no new row: emptied, Mono's DataGrid throws when it is clicked or left
                If Type.GetType("Mono.Runtime") IsNot Nothing Then ds.Tables(FINALGRIGLIALISTAARTICOLI).DefaultView.AllowNew = False
                flagAlreadyExists = False

            Else
                flagAlreadyExists = True
            End If


            ' LISTA_ARTICOLI must already exist; without it Select is called on Nothing, and the
            ' Catch reports the error.
            Dim dataFiltered() As DataRow = ds.Tables(LISTAARTICOLI).Select("VISIBLE = 'TRUE'")
            ' Under Mono a grid bound to it is unbound meanwhile, as in LoadGridUltimiArticoli
            Dim sciolta As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing AndAlso grid.DataSource Is ds.Tables(FINALGRIGLIALISTAARTICOLI)
            If sciolta Then grid.DataSource = Nothing
            ds.Tables(FINALGRIGLIALISTAARTICOLI).Clear()

            For index = 0 To dataFiltered.Length - 1

                Dim newrowLISTAARTICOLI As DataRow = ds.Tables(FINALGRIGLIALISTAARTICOLI).NewRow
                newrowLISTAARTICOLI("BTNVEDI") = dataFiltered(index)("BTNVEDI")
                newrowLISTAARTICOLI("CODICEORDINE") = dataFiltered(index)("CODICEORDINE")
                newrowLISTAARTICOLI("CODICEVOCE_OR_VOCECLIENTE") = dataFiltered(index)("CODICEVOCE_OR_VOCECLIENTE")

                newrowLISTAARTICOLI("CODICEARTFORNITORE") = dataFiltered(index)("CODICEARTFORNITORE")
                newrowLISTAARTICOLI("DENOMINAZIONEARTICOLO_OR_CLIENTE") = dataFiltered(index)("DENOMINAZIONEARTICOLO_OR_CLIENTE")
                newrowLISTAARTICOLI("UNITADIMISURA") = dataFiltered(index)("UNITADIMISURA")
                newrowLISTAARTICOLI("QUANTITAARTICOLO_OR_CLIENTE") = dataFiltered(index)("QUANTITAARTICOLO_OR_CLIENTE")
                newrowLISTAARTICOLI("KG") = dataFiltered(index)("KG")
                newrowLISTAARTICOLI("PREZZOUNITARIO") = dataFiltered(index)("PREZZOUNITARIO")
                newrowLISTAARTICOLI("PREZZOTOTALE") = dataFiltered(index)("PREZZOTOTALE")
                newrowLISTAARTICOLI("PREZZOTOTALEVENDITA") = dataFiltered(index)("PREZZOTOTALEVENDITA")
                newrowLISTAARTICOLI("PREZZOUNITARIOVENDITA") = dataFiltered(index)("PREZZOUNITARIOVENDITA")
                newrowLISTAARTICOLI("GIACENZA") = dataFiltered(index)("GIACENZA")
                newrowLISTAARTICOLI("VISIBLE") = dataFiltered(index)("VISIBLE")

                ds.Tables(FINALGRIGLIALISTAARTICOLI).Rows.Add(newrowLISTAARTICOLI)
            Next
            If sciolta Then grid.DataSource = ds.Tables(FINALGRIGLIALISTAARTICOLI)


        Catch Ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode), True)

        End Try


    End Sub

#End Region


#Region "MakeGrid"

    ''' <summary>
    ''' Adds to ds a new table with the layout shared by ULTIMI_ARTICOLI, its temporary copies and
    ''' FINALE_ULTIMI_ARTICOLI. Every column is a String: quantities and prices are kept as text,
    ''' arithmetic elsewhere parses them with Double.Parse, and VISIBLE filters compare with 'TRUE'.
    ''' The layout is fixed when the table is made. DASALDARE exists only for ORDINI_SPEDITI and
    ''' ORDINI_DA_SALDARE, QUANTITAARRIVATA only for ORDINI_DA_SALDARE, and every write to either
    ''' elsewhere sits behind those same name tests.
    ''' </summary>
    Public Shared Sub MakeGridLastArticleTable(ByVal nameTable As String, ByVal tableNameOrdini As String, ByRef ds As DataSet)
        ' Definisce la tabella che verrà messa nella datagrid
        Dim dtaglc As New DataTable(nameTable)
        Dim dcgl As DataColumn

        Try

            ' Column order here sets the order of a bound table's columns, not of the grid's: the
            ' grid shows columns in the order its table style adds them.
            dcgl = New DataColumn
            dcgl.DataType = System.Type.GetType("System.String")
            dcgl.ColumnName = "BTNVEDI"
            dtaglc.Columns.Add(dcgl)

            dcgl = New DataColumn
            dcgl.DataType = System.Type.GetType("System.String")
            dcgl.ColumnName = "CODICEORDINE"
            dtaglc.Columns.Add(dcgl)

            dcgl = New DataColumn
            dcgl.DataType = System.Type.GetType("System.String")
            dcgl.ColumnName = "CODICEVOCE_OR_VOCECLIENTE"
            dtaglc.Columns.Add(dcgl)

            dcgl = New DataColumn
            dcgl.DataType = System.Type.GetType("System.String")
            dcgl.ColumnName = "CODICEARTFORNITORE"
            dtaglc.Columns.Add(dcgl)

            dcgl = New DataColumn
            dcgl.DataType = System.Type.GetType("System.String")
            dcgl.ColumnName = "DENOMINAZIONEARTICOLO_OR_CLIENTE"
            dtaglc.Columns.Add(dcgl)

            dcgl = New DataColumn
            dcgl.DataType = System.Type.GetType("System.String")
            dcgl.ColumnName = "UNITADIMISURA"
            dtaglc.Columns.Add(dcgl)

            dcgl = New DataColumn
            dcgl.DataType = System.Type.GetType("System.String")
            dcgl.ColumnName = "QUANTITAARTICOLO_OR_CLIENTE"
            dtaglc.Columns.Add(dcgl)

            dcgl = New DataColumn
            dcgl.DataType = System.Type.GetType("System.String")
            dcgl.ColumnName = "KG"
            dtaglc.Columns.Add(dcgl)

            dcgl = New DataColumn
            dcgl.DataType = System.Type.GetType("System.String")
            dcgl.ColumnName = "PREZZOUNITARIO"
            dtaglc.Columns.Add(dcgl)

            dcgl = New DataColumn
            dcgl.DataType = System.Type.GetType("System.String")
            dcgl.ColumnName = "PREZZOTOTALE"
            dtaglc.Columns.Add(dcgl)

            dcgl = New DataColumn
            dcgl.DataType = System.Type.GetType("System.String")
            dcgl.ColumnName = "VISIBLE"
            dtaglc.Columns.Add(dcgl)

            ' Both optional columns are added at the end, after VISIBLE, so the eleven shared
            ' columns keep the same positions in every variant.
            If tableNameOrdini.Equals("ORDINI_SPEDITI") Or tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                dcgl = New DataColumn
                dcgl.DataType = System.Type.GetType("System.String")
                dcgl.ColumnName = "DASALDARE"
                dtaglc.Columns.Add(dcgl)
            End If

            If tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                dcgl = New DataColumn
                dcgl.DataType = System.Type.GetType("System.String")
                dcgl.ColumnName = "QUANTITAARRIVATA"
                dtaglc.Columns.Add(dcgl)
            End If


            ' A table of that name already in ds makes Tables.Add throw DuplicateNameException,
            ' which the Catch reports, so callers check for the name first.
            ds.Tables.Add(dtaglc)

        Catch Ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode), True)

        End Try


    End Sub

    ''' <summary>
    ''' Adds to ds the layout of LISTA_ARTICOLI and FINALE_LISTA_ARTICOLI: the same shared String
    ''' columns plus the selling-price and stock text that FillGridListaArticoli adds, and no
    ''' optional columns.
    ''' </summary>
    Public Shared Sub MakeGridListArticlesTable(ByVal nameTable As String, ByRef ds As DataSet)

        Dim dtag As New DataTable(nameTable)
        Dim dcg As DataColumn

        Try
            dcg = New DataColumn
            dcg.DataType = Type.GetType("System.String")
            dcg.ColumnName = "BTNVEDI"
            dtag.Columns.Add(dcg)

            dcg = New DataColumn
            dcg.DataType = System.Type.GetType("System.String")
            dcg.ColumnName = "CODICEORDINE"
            dtag.Columns.Add(dcg)

            dcg = New DataColumn
            dcg.DataType = System.Type.GetType("System.String")
            dcg.ColumnName = "CODICEVOCE_OR_VOCECLIENTE"
            dtag.Columns.Add(dcg)

            dcg = New DataColumn
            dcg.DataType = System.Type.GetType("System.String")
            dcg.ColumnName = "CODICEARTFORNITORE"
            dtag.Columns.Add(dcg)

            dcg = New DataColumn
            dcg.DataType = System.Type.GetType("System.String")
            dcg.ColumnName = "DENOMINAZIONEARTICOLO_OR_CLIENTE"
            dtag.Columns.Add(dcg)

            dcg = New DataColumn
            dcg.DataType = System.Type.GetType("System.String")
            dcg.ColumnName = "UNITADIMISURA"
            dtag.Columns.Add(dcg)

            dcg = New DataColumn
            dcg.DataType = System.Type.GetType("System.String")
            dcg.ColumnName = "QUANTITAARTICOLO_OR_CLIENTE"
            dtag.Columns.Add(dcg)

            dcg = New DataColumn
            dcg.DataType = System.Type.GetType("System.String")
            dcg.ColumnName = "KG"
            dtag.Columns.Add(dcg)

            dcg = New DataColumn
            dcg.DataType = System.Type.GetType("System.String")
            dcg.ColumnName = "PREZZOUNITARIO"
            dtag.Columns.Add(dcg)

            dcg = New DataColumn
            dcg.DataType = System.Type.GetType("System.String")
            dcg.ColumnName = "PREZZOTOTALE"
            dtag.Columns.Add(dcg)

            dcg = New DataColumn
            dcg.DataType = System.Type.GetType("System.String")
            dcg.ColumnName = "PREZZOTOTALEVENDITA"
            dtag.Columns.Add(dcg)

            dcg = New DataColumn
            dcg.DataType = System.Type.GetType("System.String")
            dcg.ColumnName = "PREZZOUNITARIOVENDITA"
            dtag.Columns.Add(dcg)

            dcg = New DataColumn
            dcg.DataType = System.Type.GetType("System.String")
            dcg.ColumnName = "GIACENZA"
            dtag.Columns.Add(dcg)

            dcg = New DataColumn
            dcg.DataType = System.Type.GetType("System.String")
            dcg.ColumnName = "VISIBLE"
            dtag.Columns.Add(dcg)

            ds.Tables.Add(dtag)

        Catch Ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode), True)

        End Try


    End Sub


#End Region


#Region "Format Function"

    ''' <summary>
    ''' Under Mono, a grid still bound to nothing is bound to an empty table named as its style, whose view
    ''' offers no new row: Mono's DataGrid bound to nothing, or to an empty table that offers one, throws
    ''' when it is clicked or left. On Windows the grid stays unbound until its first fill.
    ''' </summary>
    Public Shared Sub BindEmptyOnMono(ByVal grid As DataGrid)
        ' Returns at once outside Mono, or when the grid already has a source, so it never
        ' replaces a real binding.
        If Type.GetType("Mono.Runtime") Is Nothing OrElse grid.DataSource IsNot Nothing Then Exit Sub
        ' TableStyles(0) must exist. Each MODFormat method adds its style just before calling
        ' this, so the empty table carries the name that style maps.
        Dim empty As New DataTable(grid.TableStyles(0).MappingName)
        empty.DefaultView.AllowNew = False
        grid.DataSource = empty
    End Sub

    ''' <summary>
    ''' Builds the single table style of a header grid for tableName. The order code and the payment
    ''' code are kept as zero-width columns, the order number and supplier are shown, and then come
    ''' three date and time columns chosen by the table. Every column is read-only and sorting is
    ''' off, so the grid shows rows in table order.
    ''' </summary>
    Public Shared Sub MODFormatGridIntestazioni(ByVal tableName As String, ByRef grid As DataGrid, ByRef TablesAlreadyAdded As Boolean)

        'Format della griglia, devefar viere i bottoni

        Try
            Dim sc As New Schermo
            sc.getRisoluzioneSchermo()

            Dim tablestyle As New DataGridTableStyle

            ' A style applies only to a bound table whose TableName equals this MappingName, which
            ' is why FillGridIntestazioni names the header table after tableName.
            tablestyle.MappingName = tableName
            tablestyle.AlternatingBackColor = Color.LightBlue
            tablestyle.AllowSorting = False

            Dim cgb_btnVisual As New DataGridTextBoxColumn
            With cgb_btnVisual
                .MappingName = "CODORDINE" 'setting collegamento alla colonna della tabella
                .HeaderText = _DG("08030501") 'setting header
                ' Width 0 hides the column on screen, but it stays in the style and the bound
                ' table, so its value is still there for code that reads the row.
                .Width = 0
                .ReadOnly = True
            End With

            Dim clmNumeroOrdine As New DataGridTextBoxColumn
            With clmNumeroOrdine
                .MappingName = "NUMEROORDINE" 'setting collegamento alla colonna della tabella
                .HeaderText = _DG("08030502") 'setting header
                .Width = 50
                .ReadOnly = True
            End With

            Dim clmFornitore As New DataGridTextBoxColumn
            With clmFornitore
                .MappingName = "DENOMINAZIONEFORNITORE"
                .HeaderText = _DG("08030503")
                .Width = 170
                .ReadOnly = True
            End With

            Dim clmDataCreazione As New DataGridTextBoxColumn
            Dim clmOrarioCreazione As New DataGridTextBoxColumn

            Dim clmDataSpedizione As New DataGridTextBoxColumn
            Dim clmOrarioSpedizione As New DataGridTextBoxColumn

            Dim clmDataUltRic As New DataGridTextBoxColumn
            Dim clmOrarioUltRic As New DataGridTextBoxColumn

            Dim clmDataReception As New DataGridTextBoxColumn

            ' Each branch sets up, and the block below adds, just the three columns for its table.
            ' ORDINI_EVASI and ORDINI_DA_SALDARE share the last-receipt layout.
            If tableName.Equals("ORDINI") Then
                With clmDataCreazione
                    .MappingName = "DATACREAZIONE"
                    .HeaderText = _DG("08030504")
                    .Width = 110
                    .ReadOnly = True
                    .Alignment = HorizontalAlignment.Center
                End With
                With clmOrarioCreazione
                    .MappingName = "ORARIOCREAZIONE"
                    .HeaderText = _DG("08030505")
                    .Width = 110
                    .ReadOnly = True
                    .Alignment = HorizontalAlignment.Center
                End With
                With clmDataReception
                    .MappingName = "DATARECEPTION"
                    .HeaderText = _DG("08030506")
                    .Width = 110
                    .ReadOnly = True
                    .Alignment = HorizontalAlignment.Center
                End With

            ElseIf tableName.Equals("ORDINI_SPEDITI") Then

                With clmDataSpedizione
                    .MappingName = "DATASPEDIZIONE"
                    .HeaderText = _DG("08030507")
                    .Width = 110
                    .ReadOnly = True
                    .Alignment = HorizontalAlignment.Center
                End With

                With clmOrarioSpedizione
                    .MappingName = "ORARIOSPEDIZIONE"
                    .HeaderText = _DG("08030508")
                    .Width = 110
                    .ReadOnly = True
                    .Alignment = HorizontalAlignment.Center
                End With

                With clmDataReception
                    .MappingName = "DATARECEPTION"
                    .HeaderText = _DG("08030509")
                    .Width = 110
                    .ReadOnly = True
                    .Alignment = HorizontalAlignment.Center
                End With

            ElseIf tableName.Equals("ORDINI_EVASI") Or tableName.Equals("ORDINI_DA_SALDARE") Then

                With clmDataUltRic
                    .MappingName = "DATAULTIMARICEZIONE"
                    .HeaderText = _DG("08030510")
                    .Width = 110
                    .ReadOnly = True
                    .Alignment = HorizontalAlignment.Center
                End With

                With clmOrarioUltRic
                    .MappingName = "ORARIOULTIMARICEZIONE"
                    .HeaderText = _DG("08030511")
                    .Width = 110
                    .ReadOnly = True
                    .Alignment = HorizontalAlignment.Center
                End With

                With clmDataReception
                    .MappingName = "DATARECEPTION"
                    .HeaderText = _DG("08030512")
                    .Width = 110
                    .ReadOnly = True
                    .Alignment = HorizontalAlignment.Center
                End With

            End If

            Dim clmCodPagamento As New DataGridTextBoxColumn
            With clmCodPagamento
                .MappingName = "CODPAGAMENTO" 'setting collegamento alla colonna della tabella
                .HeaderText = _DG("08030513") 'setting header
                .Width = 0
                .ReadOnly = True
            End With


            ' Columns appear in the order they are added here: hidden order code, number,
            ' supplier, the three table-specific columns, then the hidden payment code.
            tablestyle.GridColumnStyles.Add(cgb_btnVisual)

            tablestyle.GridColumnStyles.Add(clmNumeroOrdine)
            tablestyle.GridColumnStyles.Add(clmFornitore)


            If tableName.Equals("ORDINI") Then
                tablestyle.GridColumnStyles.Add(clmDataCreazione)
                tablestyle.GridColumnStyles.Add(clmOrarioCreazione)
                tablestyle.GridColumnStyles.Add(clmDataReception)
            ElseIf tableName.Equals("ORDINI_SPEDITI") Then
                tablestyle.GridColumnStyles.Add(clmDataSpedizione)
                tablestyle.GridColumnStyles.Add(clmOrarioSpedizione)
                tablestyle.GridColumnStyles.Add(clmDataReception)
            ElseIf tableName.Equals("ORDINI_EVASI") Or tableName.Equals("ORDINI_DA_SALDARE") Then
                tablestyle.GridColumnStyles.Add(clmDataUltRic)
                tablestyle.GridColumnStyles.Add(clmOrarioUltRic)
                tablestyle.GridColumnStyles.Add(clmDataReception)
            End If

            tablestyle.GridColumnStyles.Add(clmCodPagamento)


            ' Only the first style is removed. These methods keep one style per grid, so the new
            ' one takes its place. A second style for the same MappingName would make Add throw.
            If grid.TableStyles.Count > 0 Then
                grid.TableStyles.RemoveAt(0)
            End If

            grid.TableStyles.Add(tablestyle)
            BindEmptyOnMono(grid)
            ' Set only if every step above ran without throwing, so the caller can tell the style
            ' is in place.
            TablesAlreadyAdded = True

        Catch Ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode), True)

        End Try


    End Sub

    ''' <summary>
    ''' Builds the table style of the ULTIMI_ARTICOLI display grid. The marker column comes first,
    ''' followed by hidden order and line codes, then the supplier code, name, unit, quantity and
    ''' prices, with VISIBLE hidden at the end. KG is in the table but has no column here, so it is
    ''' not shown.
    ''' </summary>
    Public Shared Sub MODFormatGridUltimiArticoli(ByRef grid As DataGrid, ByRef TablesAlreadyAdded As Boolean, ByVal isProvByOrdineAutomatico As Boolean)

        Try
            Dim sc As New Schermo
            sc.getRisoluzioneSchermo()

            Dim tablestyle As New DataGridTableStyle
            ' Maps FINALE_ULTIMI_ARTICOLI, the table LoadGridUltimiArticoli binds, not the working
            ' table ULTIMI_ARTICOLI.
            tablestyle.MappingName = FINALGRIGLIAULTIMIARTICOLI
            tablestyle.BackColor = Color.White
            tablestyle.ForeColor = Color.Black
            ' Sorting stays off because the click handlers read tabel.Rows(HTI.Row), which is the
            ' clicked row only while the grid shows its table in the table's own order.
            tablestyle.AllowSorting = False

            Dim dg_btnVisual2 As New DataGridTextBoxColumn
            With dg_btnVisual2
                .MappingName = "BTNVEDI" 'setting collegamento alla colonna della tabella
                .HeaderText = _DG("08030514")  'setting header
                .Width = 20
                .Alignment = HorizontalAlignment.Center
                ' The marker column's edit box is disabled, so a click there edits nothing and is
                ' left to GestMouseUpOnGridUltimiArticoli. That handler treats column 0 as this
                ' column, so it must stay the first one added.
                .TextBox.Enabled = False
            End With


            Dim clmCodiceOrdineUltArt As New DataGridTextBoxColumn
            With clmCodiceOrdineUltArt
                .MappingName = "CODICEORDINE"
                .HeaderText = _DG("08030515")
                .Width = 0
                .ReadOnly = True

            End With

            ' Hidden, but its value is how the click handlers find the clicked row in
            ' ULTIMI_ARTICOLI, so it must stay in the bound table.
            Dim clmCodiceVoceUltArt As New DataGridTextBoxColumn
            With clmCodiceVoceUltArt
                .MappingName = "CODICEVOCE_OR_VOCECLIENTE"
                .HeaderText = _DG("08030516")
                .Width = 0
                .ReadOnly = True
            End With

            Dim clmCodiceArtForUltArt As New DataGridTextBoxColumn
            With clmCodiceArtForUltArt
                .MappingName = "CODICEARTFORNITORE"
                .HeaderText = _DG("08030517")
                .Width = 50
                .ReadOnly = True
            End With

            Dim clmDenomArticoloUltArt As New DataGridTextBoxColumn
            With clmDenomArticoloUltArt
                .MappingName = "DENOMINAZIONEARTICOLO_OR_CLIENTE"
                .HeaderText = _DG("08030518")
                .Width = 350
                .ReadOnly = True
            End With

            Dim clmUdmUltArt As New DataGridTextBoxColumn
            With clmUdmUltArt
                .MappingName = "UNITADIMISURA"
                .HeaderText = _DG("08030519")
                .Width = 40
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Center

            End With

            Dim clmQtaUltArt As New DataGridTextBoxColumn
            With clmQtaUltArt
                .MappingName = "QUANTITAARTICOLO_OR_CLIENTE"
                .HeaderText = _DG("08030520")
                .Width = 70
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Center

            End With

            Dim clmPrezzoUnitUltArt As New DataGridTextBoxColumn
            With clmPrezzoUnitUltArt
                .MappingName = "PREZZOUNITARIO"
                .HeaderText = _DG("08030521")
                .Width = 70
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Right
            End With

            Dim clmPrezzoTotUltArt As New DataGridTextBoxColumn
            With clmPrezzoTotUltArt
                .MappingName = "PREZZOTOTALE"
                .HeaderText = _DG("08030522")
                .Width = 70
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Right
            End With

            Dim clmvisible As New DataGridTextBoxColumn
            With clmvisible
                .MappingName = "VISIBLE"
                .HeaderText = _DG("08030523")
                .Width = 0
                .ReadOnly = True
            End With

            ' The add order below is the on-screen order, and BTNVEDI must stay first for the
            ' column-0 test in the click handler.
            tablestyle.GridColumnStyles.Add(dg_btnVisual2)

            tablestyle.GridColumnStyles.Add(clmCodiceOrdineUltArt)
            tablestyle.GridColumnStyles.Add(clmCodiceVoceUltArt)


            ''''''''CodiceArtFornit,Denom,Uni,Qta,Prezzo''''''''
            tablestyle.GridColumnStyles.Add(clmCodiceArtForUltArt)

            tablestyle.GridColumnStyles.Add(clmDenomArticoloUltArt)
            tablestyle.GridColumnStyles.Add(clmUdmUltArt)
            tablestyle.GridColumnStyles.Add(clmQtaUltArt)

            tablestyle.GridColumnStyles.Add(clmPrezzoUnitUltArt)
            tablestyle.GridColumnStyles.Add(clmPrezzoTotUltArt)

            tablestyle.GridColumnStyles.Add(clmvisible)

            If grid.TableStyles.Count > 0 Then
                grid.TableStyles.RemoveAt(0)
            End If

            grid.TableStyles.Add(tablestyle)
            BindEmptyOnMono(grid)

            ' On the automatic-order path TablesAlreadyAdded is left as it was; otherwise it
            ' reports the style as added.
            If Not (isProvByOrdineAutomatico) Then TablesAlreadyAdded = True

        Catch Ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Builds the table style of the FINALE_LISTA_ARTICOLI grid. It has the same leading marker and
    ''' hidden code columns as the other article grid, shows KG, and adds the selling-price and
    ''' stock columns that FillGridListaArticoli fills, with VISIBLE hidden at the end.
    ''' </summary>
    Public Shared Sub MODFormatGridListaArticoli(ByRef grid As DataGrid, ByRef TablesAlreadyAdded As Boolean)

        Try
            Dim sc As New Schermo
            sc.getRisoluzioneSchermo()

            Dim tablestyle As New DataGridTableStyle
            tablestyle.MappingName = FINALGRIGLIALISTAARTICOLI
            tablestyle.BackColor = Color.White
            tablestyle.ForeColor = Color.Black
            tablestyle.AllowSorting = False

            Dim dg_btnVisual3 As New DataGridTextBoxColumn
            With dg_btnVisual3
                .MappingName = "BTNVEDI" 'setting collegamento alla colonna della tabella
                .HeaderText = _DG("08030524")  'setting header
                .Width = 20
                .Alignment = HorizontalAlignment.Center
                ' As in the other article grid, this must stay the first column added, because
                ' GestMouseUpOnGridListaArticoli reads column 0 as the marker.
                .TextBox.Enabled = False
            End With

            Dim clmCodiceOrdineLstArt As New DataGridTextBoxColumn
            With clmCodiceOrdineLstArt
                .MappingName = "CODICEORDINE"
                .HeaderText = _DG("08030525")
                .Width = 0
                .ReadOnly = True
            End With

            Dim clmCodiceVoceLstArt As New DataGridTextBoxColumn
            With clmCodiceVoceLstArt
                .MappingName = "CODICEVOCE_OR_VOCECLIENTE"
                .HeaderText = _DG("08030526")
                .Width = 0
                .ReadOnly = True
            End With

            Dim clmcodartfornLstArt As New DataGridTextBoxColumn
            With clmcodartfornLstArt
                .MappingName = "CODICEARTFORNITORE"
                .HeaderText = _DG("08030527")
                .Width = 40
                .ReadOnly = True
            End With

            Dim clmdenomLstArt As New DataGridTextBoxColumn
            With clmdenomLstArt
                .MappingName = "DENOMINAZIONEARTICOLO_OR_CLIENTE"
                .HeaderText = _DG("08030528")
                .Width = 330
                .ReadOnly = True
            End With

            Dim clmunLstArt As New DataGridTextBoxColumn
            With clmunLstArt
                .MappingName = "UNITADIMISURA"
                .HeaderText = _DG("08030529")
                .Width = 40
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Center
            End With

            Dim clmQtaLstArt As New DataGridTextBoxColumn
            With clmQtaLstArt
                .MappingName = "QUANTITAARTICOLO_OR_CLIENTE"
                .HeaderText = _DG("08030530")
                .Width = 40
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Center
            End With

            Dim clmKGLstArt As New DataGridTextBoxColumn
            With clmKGLstArt
                .MappingName = "KG"
                .HeaderText = "KG"
                .Width = 40
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Center
            End With


            Dim clmPrezzoUnitLstArt As New DataGridTextBoxColumn
            With clmPrezzoUnitLstArt
                .MappingName = "PREZZOUNITARIO"
                .HeaderText = _DG("08030531")
                .Width = 70
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Right
            End With

            Dim clmPrezzoTotLstArt As New DataGridTextBoxColumn
            With clmPrezzoTotLstArt
                .MappingName = "PREZZOTOTALE"
                .HeaderText = _DG("08030532")
                .Width = 80
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Right
            End With

            Dim clmPrezzoTotLstArtVend As New DataGridTextBoxColumn
            With clmPrezzoTotLstArtVend
                .MappingName = "PREZZOTOTALEVENDITA"
                .HeaderText = _DG("08030533")
                .Width = 80
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Right
            End With

            Dim clmPrezzoUnitLstArtVend As New DataGridTextBoxColumn
            With clmPrezzoUnitLstArtVend
                .MappingName = "PREZZOUNITARIOVENDITA"
                .HeaderText = _DG("08030534")
                .Width = 70
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Right
            End With

            Dim clmGiacenza As New DataGridTextBoxColumn
            With clmGiacenza
                .MappingName = "GIACENZA"
                .HeaderText = _DG("08030535")
                .Width = 150
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Left
            End With

            Dim clmvisibleList As New DataGridTextBoxColumn
            With clmvisibleList
                .MappingName = "VISIBLE"
                .HeaderText = "V"
                .Width = 0
                .ReadOnly = True
            End With

            tablestyle.GridColumnStyles.Add(dg_btnVisual3)
            tablestyle.GridColumnStyles.Add(clmCodiceOrdineLstArt)
            tablestyle.GridColumnStyles.Add(clmCodiceVoceLstArt)


            ''''''''CodiceArtFornit,Denom,KG,Uni,Qta,Prezzo''''''''
            tablestyle.GridColumnStyles.Add(clmcodartfornLstArt)
            tablestyle.GridColumnStyles.Add(clmdenomLstArt)
            tablestyle.GridColumnStyles.Add(clmunLstArt)
            tablestyle.GridColumnStyles.Add(clmQtaLstArt)

            ' KG comes after the quantity here, while the table holds it before the unit price.
            ' Styles map columns by name, so only BTNVEDI's position matters to code.
            tablestyle.GridColumnStyles.Add(clmKGLstArt)

            tablestyle.GridColumnStyles.Add(clmPrezzoUnitLstArt)
            tablestyle.GridColumnStyles.Add(clmPrezzoTotLstArt)
            tablestyle.GridColumnStyles.Add(clmPrezzoTotLstArtVend)
            tablestyle.GridColumnStyles.Add(clmPrezzoUnitLstArtVend)
            tablestyle.GridColumnStyles.Add(clmGiacenza)

            tablestyle.GridColumnStyles.Add(clmvisibleList)

            If grid.TableStyles.Count > 0 Then
                grid.TableStyles.RemoveAt(0)
            End If

            grid.TableStyles.Add(tablestyle)
            BindEmptyOnMono(grid)

            TablesAlreadyAdded = True


        Catch Ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub


#End Region


#Region "UpdateGrid"

    ''' <summary>
    ''' Reads one order's header again from the database and writes the fresh values into the
    ''' existing row at rowOrdini, keeping its CODORDINE and its place in the table. When every
    ''' write succeeds the selection is ended: rowOrdini becomes -1, the delete button is disabled
    ''' and the insert button's text is set again.
    ''' </summary>
    Public Shared Sub UpdateGridIntestazioni(ByVal codOrdine As String, ByVal NOMETABELLA As String, ByRef ds As DataSet, ByRef rowOrdini As Integer, ByRef bnCancella As Button, ByRef bnInserisci As Button)

        Dim Connection As SqlClient.SqlConnection = Nothing

        Try

            If IsNothing(Connection) Then Connection = New SqlClient.SqlConnection
            Connection.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.CentroServizi)
            Connection.Open()

            Dim cmd As SqlClient.SqlCommand = Connection.CreateCommand
            With cmd
                If NOMETABELLA.Equals("ORDINI") Then
                    .CommandText = "SP_SELECT_ORDINE_INSERITO_BYCODE"
                ElseIf NOMETABELLA.Equals("ORDINI_SPEDITI") Then
                    .CommandText = "SP_SELECT_ORDINE_RICEVUTO_BYCODE"
                ElseIf NOMETABELLA.Equals("ORDINI_EVASI") Then
                    .CommandText = "SP_SELECT_ORDINE_EVASO_BYCODE"
                ElseIf NOMETABELLA.Equals("ORDINI_DA_SALDARE") Then
                    .CommandText = "SP_SELECT_ORDINE_DASALDARE_BYCODE"
                End If
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(cmd, "@codordine", ParameterDirection.Input, codOrdine, SqlDbType.NChar, 16)
            AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

            Dim da As New SqlClient.SqlDataAdapter(cmd)
            ' Nothing changes when no header row is selected (rowOrdini below 0); the button
            ' states are then left as they are.
            If ds.Tables.Count > 0 And rowOrdini >= 0 Then
                Dim DataSetTemp As New DataSet
                DataSetTemp.Tables.Add(New DataTable(NOMETABELLA))
                da.Fill(DataSetTemp, NOMETABELLA)
                ds.Tables(NOMETABELLA).Rows(rowOrdini)("NUMEROORDINE") = DataSetTemp.Tables(NOMETABELLA).Rows(0)("NUMEROORDINE")
                ds.Tables(NOMETABELLA).Rows(rowOrdini)("DENOMINAZIONEFORNITORE") = DataSetTemp.Tables(NOMETABELLA).Rows(0)("DENOMINAZIONEFORNITORE")

                ' Each table refreshes its own date and time columns, and ORDINI_EVASI refreshes
                ' DATARECEPTION alone.
                If NOMETABELLA.Equals("ORDINI") Then
                    ds.Tables(NOMETABELLA).Rows(rowOrdini)("DATACREAZIONE") = DataSetTemp.Tables(NOMETABELLA).Rows(0)("DATACREAZIONE")
                    ds.Tables(NOMETABELLA).Rows(rowOrdini)("ORARIOCREAZIONE") = DataSetTemp.Tables(NOMETABELLA).Rows(0)("ORARIOCREAZIONE")
                    ds.Tables(NOMETABELLA).Rows(rowOrdini)("DATARECEPTION") = DataSetTemp.Tables(NOMETABELLA).Rows(0)("DATARECEPTION")
                ElseIf NOMETABELLA.Equals("ORDINI_SPEDITI") Then
                    ds.Tables(NOMETABELLA).Rows(rowOrdini)("DATASPEDIZIONE") = DataSetTemp.Tables(NOMETABELLA).Rows(0)("DATASPEDIZIONE")
                    ds.Tables(NOMETABELLA).Rows(rowOrdini)("ORARIOSPEDIZIONE") = DataSetTemp.Tables(NOMETABELLA).Rows(0)("ORARIOSPEDIZIONE")
                    ds.Tables(NOMETABELLA).Rows(rowOrdini)("DATARECEPTION") = DataSetTemp.Tables(NOMETABELLA).Rows(0)("DATARECEPTION")
                ElseIf NOMETABELLA.Equals("ORDINI_EVASI") Then
                    ds.Tables(NOMETABELLA).Rows(rowOrdini)("DATARECEPTION") = DataSetTemp.Tables(NOMETABELLA).Rows(0)("DATARECEPTION")
                ElseIf NOMETABELLA.Equals("ORDINI_DA_SALDARE") Then
                    ds.Tables(NOMETABELLA).Rows(rowOrdini)("DATAULTIMARICEZIONE") = DataSetTemp.Tables(NOMETABELLA).Rows(0)("DATAULTIMARICEZIONE")
                    ds.Tables(NOMETABELLA).Rows(rowOrdini)("ORARIOULTIMARICEZIONE") = DataSetTemp.Tables(NOMETABELLA).Rows(0)("ORARIOULTIMARICEZIONE")
                    ds.Tables(NOMETABELLA).Rows(rowOrdini)("DATARECEPTION") = DataSetTemp.Tables(NOMETABELLA).Rows(0)("DATARECEPTION")
                End If

                ds.Tables(NOMETABELLA).Rows(rowOrdini)("CODPAGAMENTO") = DataSetTemp.Tables(NOMETABELLA).Rows(0)("CODPAGAMENTO")
                ' Reset only after every write above has succeeded; if anything throws, rowOrdini
                ' and both buttons keep their state.
                rowOrdini = -1
                bnCancella.Enabled = False
                bnInserisci.Text = _DG("08030538")
                DataSetTemp.Clear()

            End If

        Catch Ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            CheckConnection(Connection)
        End Try
    End Sub


    ''' <summary>
    ''' Writes an edited customer line back into ULTIMI_ARTICOLI after reading it again from the
    ''' database. The customer row at rowUltArtIns gets name, unit, quantity, unit price and total.
    ''' The head of its group, found by walking back, gets the article fields with the line's
    ''' overall quantity and its total. codiceArticolo, set by the click handler that chose the row,
    ''' feeds both price lookups, and LoadGridUltimiArticoli then rebuilds the display.
    ''' </summary>
    Public Shared Sub UpdateGridUltimiArticoli(ByRef codVoceInOrdine As String, ByRef codVoceInOrdineClienteOrRicevutaOrSaldare As String, _
                                                     ByRef grid As DataGrid, ByVal tableNameOrdini As String, ByRef ds As DataSet, _
                                                        ByRef tablesAlreadyAdded As Boolean, ByRef isProvByOrdineAutomatico As Boolean, _
                                                            ByRef codiceVoceCliente As String, ByRef rowOrdini As Integer, ByRef rowUltArtIns As Integer, _
                                                                    ByRef codiceArticolo As String)

        Dim cnAL As SqlClient.SqlConnection = Nothing

        Try

            If IsNothing(cnAL) Then cnAL = New SqlClient.SqlConnection
            cnAL.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.CentroServizi)
            cnAL.Open()

            Dim cmd As SqlClient.SqlCommand = cnAL.CreateCommand
            With cmd
                .CommandType = CommandType.StoredProcedure
                If tableNameOrdini.Equals("ORDINI") Then
                    .CommandText = "SP_SELECT_VOCI_INORDINE_CLIENTI_BYCODE"
                    AddParameter(cmd, "@codeVoceCliente", ParameterDirection.Input, codVoceInOrdineClienteOrRicevutaOrSaldare, SqlDbType.NChar, 16)
                ElseIf tableNameOrdini.Equals("ORDINI_SPEDITI") Then
                    .CommandText = "SP_SELECT_VOCI_RICEVUTE_ORDINE_BYCODE"
                    AddParameter(cmd, "@codeVoceRicevuta", ParameterDirection.Input, codVoceInOrdineClienteOrRicevutaOrSaldare, SqlDbType.NChar, 16)
                ElseIf tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                    .CommandText = "SP_SELECT_VOCI_DASALDARE_ORDINE_BYCODE"
                    AddParameter(cmd, "@codeVoceDaSaldare", ParameterDirection.Input, codVoceInOrdineClienteOrRicevutaOrSaldare, SqlDbType.NChar, 16)
                End If
                AddParameter(cmd, "@codeVoce", ParameterDirection.Input, codVoceInOrdine, SqlDbType.NChar, 16)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

            End With

            Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)

            ' Emptied before Fill for the same reason as in FillGridUltimiArticoli: only Rows(0)
            ' is read, and Fill would append.
            If ds.Tables.Contains("VOCI_INORDINE_CLIENTI") Then ds.Tables("VOCI_INORDINE_CLIENTI").Clear() Else ds.Tables.Add(New DataTable("VOCI_INORDINE_CLIENTI"))
            da.Fill(ds, "VOCI_INORDINE_CLIENTI")

            ' rowUltArtIns is the customer row's index in ULTIMI_ARTICOLI, as
            ' GestMouseUpOnGridUltimiArticoli stores it. At -1 the writes are skipped, but the
            ' display is still rebuilt.
            If ds.Tables.Count > 0 And rowUltArtIns >= 0 Then
                Dim flagAugmentSearch As Boolean = False
                Dim indexOfGridLastArticles As Integer

                ' Walks back from the row above to the nearest head. Every customer row follows
                ' its own head, so the first head met belongs to this row's group.
                indexOfGridLastArticles = rowUltArtIns - 1
                While (Not flagAugmentSearch And indexOfGridLastArticles >= 0)
                    If Not (ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(indexOfGridLastArticles)("BTNVEDI").ToString.Equals("")) Then
                        ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(indexOfGridLastArticles)("CODICEARTFORNITORE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("CODARTFORNITORE")
                        ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(indexOfGridLastArticles)("DENOMINAZIONEARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("DENOMINAZIONEARTICOLO")
                        ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(indexOfGridLastArticles)("UNITADIMISURA") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("UNITADIMISURA")
                        ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(indexOfGridLastArticles)("QUANTITAARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITATOTARTICOLO")
                        ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(indexOfGridLastArticles)("PREZZOUNITARIO") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("PREZZOUNITARIO").ToString
                        'funzione che attraverso il confrontro dell'unitadimisura, tra quella dell'articolo e quella a livello di ordine capisce come 
                        'prendere il prezzo e calcolare il prezzo totale.
                        ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(indexOfGridLastArticles)("PREZZOTOTALE") = FindPrezzoTotaleInUdmRiordino(codiceArticolo, ds.Tables(tableNameOrdini).Rows(rowOrdini)("DENOMINAZIONEFORNITORE").ToString, ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("UNITADIMISURA").ToString, Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("PREZZOUNITARIO").ToString), Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITATOTARTICOLO").ToString))
                        flagAugmentSearch = True
                    End If
                    indexOfGridLastArticles = indexOfGridLastArticles - 1
                End While


                ' The customer row keeps its code and its VISIBLE flag; only the values that can
                ' change through the edit are written.
                ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltArtIns)("DENOMINAZIONEARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("DENOMINAZIONECLIENTE")
                ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltArtIns)("UNITADIMISURA") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("UNITADIMISURA")


                ' Same remaining-quantity rule as when the line was first loaded, while the total
                ' below is still computed on QUANTITACLIENTE.
                If tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                    If Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITAARRIVATA").ToString) <> Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE").ToString) Then

                        Dim varQtaSubstraction As Double = Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE").ToString) - Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITAARRIVATA").ToString)

                        If varQtaSubstraction > 0 Then
                            ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltArtIns)("QUANTITAARTICOLO_OR_CLIENTE") = varQtaSubstraction
                        Else
                            ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltArtIns)("QUANTITAARTICOLO_OR_CLIENTE") = 0
                        End If
                    Else
                        ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltArtIns)("QUANTITAARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE")
                    End If
                Else
                    ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltArtIns)("QUANTITAARTICOLO_OR_CLIENTE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE")
                End If

                ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltArtIns)("PREZZOUNITARIO") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("PREZZOUNITARIO").ToString

                'funzione che attraverso il confrontro dell'unitadimisura, tra quella dell'articolo e quella a livello di ordine capisce come 
                'prendere il prezzo e calcolare il prezzo totale.
                ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltArtIns)("PREZZOTOTALE") = FindPrezzoTotaleInUdmRiordino(codiceArticolo, ds.Tables(tableNameOrdini).Rows(rowOrdini)("DENOMINAZIONEFORNITORE").ToString, ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("UNITADIMISURA").ToString, Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("PREZZOUNITARIO").ToString), Double.Parse(ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITACLIENTE").ToString))

                If tableNameOrdini.Equals("ORDINI_SPEDITI") Or tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                    ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltArtIns)("DASALDARE") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("DASALDARE")
                    If tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltArtIns)("QUANTITAARRIVATA") = ds.Tables("VOCI_INORDINE_CLIENTI").Rows(0)("QUANTITAARRIVATA")
                End If

            End If

            ' Reached even when rowUltArtIns is -1, so the grid always shows the working table's
            ' current state after the call.
            LoadGridUltimiArticoli(grid, tableNameOrdini, ds, codiceVoceCliente, tablesAlreadyAdded, isProvByOrdineAutomatico)


        Catch Ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            CheckConnection(cnAL)
        End Try

    End Sub

#End Region


#Region "DeleteGrid"

    ''' <summary>
    ''' Removes the row at rowOrdini from the header table in memory only; no database call is made
    ''' here. Clear is used when it is the last row and RemoveAt otherwise. Both take rows out of
    ''' Rows at once, so later indexes shift down by one, and rowOrdini is set to -1 so that no old
    ''' index stays selected.
    ''' </summary>
    Public Shared Sub DeleteGridIntestazioni(ByVal codOrdine As String, ByVal NOMETABELLA As String, ByRef rowOrdini As Integer, ByRef ds As DataSet)

        'Cnacella dal datagrid l'ordine selezionato
        Try
            If rowOrdini >= 0 Then
                If ds.Tables(NOMETABELLA).Rows.Count = 1 Then
                    ds.Tables(NOMETABELLA).Clear()
                Else
                    ds.Tables(NOMETABELLA).Rows.RemoveAt(rowOrdini)
                End If
                rowOrdini = -1
            End If
        Catch Ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode), True)

        End Try


    End Sub


    ''' <summary>
    ''' Removes the customer row at rowUltArtIns from ULTIMI_ARTICOLI. If it was the group's only
    ''' customer row, the head goes too; otherwise the head's quantity and total drop by the removed
    ''' row's. countRigheArticoliEliminati grows by each row removed, which lets
    ''' DeleteArticoliFromUltimiArticoliByCodOrdine turn snapshot positions into current indexes.
    ''' The display is not rebuilt here.
    ''' </summary>
    Public Shared Sub DeleteGridUltimiArticoli(ByRef codVoceInOrdine As String, ByRef codVoceInOrdineCliente As String, _
                                                            ByRef grid As DataGrid, ByVal tableNameOrdini As String, ByRef ds As DataSet, ByRef rowUltArtIns As Integer, _
                                                                 ByRef tablesAlreadyAdded As Boolean, ByRef isProvByOrdineAutomatico As Boolean, _
                                                                        ByRef codiceVoceCliente As String, ByRef countRigheArticoliEliminati As Integer)

        Try

            If ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) And rowUltArtIns >= 0 Then
                Dim flagSumRowThatWillBeDeleted As Boolean = False
                Dim flagSearchedArticleCodVoceInOrdine As Boolean = False
                Dim flagSearchedArticleCodVoceInOrdineCliente As Boolean = False
                Dim indexPreviewsRowSameCodVoceInOrdine As Integer = rowUltArtIns - 1

                Dim indexFollowRowSameCodVoceInOrdine As Integer = rowUltArtIns + 1
                Dim qtaAdd As Integer = 0
                Dim indexNextRowSameCodVoceInOrdine As Integer = 0


                ' Scans both ways at once, one step per side per pass, counting the group's other
                ' customer rows: upward to the head, whose index is kept in
                ' indexNextRowSameCodVoceInOrdine, and downward to the next head or the end. For
                ' example, with the head at 4, customer rows 5 to 7 and row 6 removed: 5 counts, 4
                ' stops the upward side, 7 counts, and 8 or the end stops the downward side,
                ' giving qtaAdd 2.
                While Not (flagSumRowThatWillBeDeleted)

                    If indexPreviewsRowSameCodVoceInOrdine >= 0 And Not flagSearchedArticleCodVoceInOrdine Then

                        If ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(indexPreviewsRowSameCodVoceInOrdine)("BTNVEDI").ToString.Equals("") Then
                            qtaAdd = qtaAdd + 1
                            indexPreviewsRowSameCodVoceInOrdine = indexPreviewsRowSameCodVoceInOrdine - 1
                        Else
                            flagSearchedArticleCodVoceInOrdine = True
                            indexNextRowSameCodVoceInOrdine = indexPreviewsRowSameCodVoceInOrdine
                        End If

                    Else
                        flagSearchedArticleCodVoceInOrdine = True
                    End If

                    If indexFollowRowSameCodVoceInOrdine < ds.Tables(GRIGLIAULTIMIARTICOLI).Rows.Count And Not flagSearchedArticleCodVoceInOrdineCliente Then

                        If ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(indexFollowRowSameCodVoceInOrdine)("BTNVEDI").ToString.Equals("") Then
                            qtaAdd = qtaAdd + 1
                            indexFollowRowSameCodVoceInOrdine = indexFollowRowSameCodVoceInOrdine + 1
                        Else
                            flagSearchedArticleCodVoceInOrdineCliente = True
                        End If

                    Else
                        flagSearchedArticleCodVoceInOrdineCliente = True
                    End If

                    If flagSearchedArticleCodVoceInOrdine And flagSearchedArticleCodVoceInOrdineCliente Then
                        flagSumRowThatWillBeDeleted = True
                    End If

                End While


                ' This is the only customer row. It is deleted first, and because its head lies
                ' directly above it, that delete leaves the head's index rowUltArtIns - 1
                ' unchanged. A row still in the Added state, as a row put in with Rows.Add is
                ' until changes are accepted, leaves Rows at once on Delete.
                If qtaAdd = 0 Then
                    ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltArtIns).Delete()
                    countRigheArticoliEliminati = countRigheArticoliEliminati + 1
                    ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltArtIns - 1).Delete()
                    countRigheArticoliEliminati = countRigheArticoliEliminati + 1
                Else
                    ' When other sub-rows remain, the parent stays and its quantity and total drop
                    ' by the removed row's, e.g. 10 - 3 = 7.
                    ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(indexNextRowSameCodVoceInOrdine)("QUANTITAARTICOLO_OR_CLIENTE") = Double.Parse(ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(indexNextRowSameCodVoceInOrdine)("QUANTITAARTICOLO_OR_CLIENTE").ToString) - Double.Parse(ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltArtIns)("QUANTITAARTICOLO_OR_CLIENTE").ToString)
                    ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(indexNextRowSameCodVoceInOrdine)("PREZZOTOTALE") = Double.Parse(ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(indexNextRowSameCodVoceInOrdine)("PREZZOTOTALE").ToString) - Double.Parse(ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltArtIns)("PREZZOTOTALE").ToString)
                    ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltArtIns).Delete()
                    countRigheArticoliEliminati = countRigheArticoliEliminati + 1
                End If
            End If

        Catch Ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

#End Region


#Region "LoadArticoli ByCodOrdine"

    ''' <summary>
    ''' Loads an order's lines into ULTIMI_ARTICOLI once: if any row there already carries
    ''' codOrdine, nothing is fetched. Otherwise the line codes come into TABELLA_TEMPORANEA and
    ''' each one goes through FillGridUltimiArticoli, which puts it first and rebuilds the display,
    ''' so the last line fetched ends up at the top. rowOrdini must point at this order in the
    ''' header table for the price lookups.
    ''' </summary>
    Public Shared Sub LoadArticoliInseritiByCodOrdine(ByVal codOrdine As String, ByRef grid As DataGrid, ByVal tableNameOrdini As String, _
                                                        ByRef ds As DataSet, ByRef rowOrdini As Integer, ByRef tablesAlreadyAdded As Boolean, _
                                                              ByRef isProvByOrdineAutomatico As Boolean, ByRef codiceVoceCliente As String)

        Dim cn As SqlClient.SqlConnection = Nothing

        Try
            If IsNothing(cn) Then cn = New SqlClient.SqlConnection
            cn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.CentroServizi)
            cn.Open()

            Dim csearchTable As Boolean = True

            Dim foundRows() As DataRow

            If ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) Then
                ' A single row with this order code is enough to count the order as loaded.
                foundRows = ds.Tables(GRIGLIAULTIMIARTICOLI).Select("CODICEORDINE = '" & codOrdine & "'")
                If foundRows.Length > 0 Then csearchTable = False
            End If

            If csearchTable Then

                ' This connection only runs the list of line codes; FillGridUltimiArticoli opens
                ' its own connection for each line.
                Dim cmd As SqlClient.SqlCommand = cn.CreateCommand
                If tableNameOrdini.Equals("ORDINI") Then
                    cmd.CommandText = "SP_SELECT_CODVOCE_CODVOCECLIENTE_BY_CODORDINE"
                ElseIf tableNameOrdini.Equals("ORDINI_SPEDITI") Then
                    cmd.CommandText = "SP_SELECT_CODVOCE_CODVOCERICEVUTA_BY_CODORDINE"
                ElseIf tableNameOrdini.Equals("ORDINI_EVASI") Then
                    cmd.CommandText = "SP_SELECT_VOCI_EVASE_BY_CODORDINE"
                ElseIf tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                    cmd.CommandText = "SP_SELECT_CODVOCE_CODVOCEDASALDARE_BY_CODORDINE"
                End If
                cmd.CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@codOrdine", ParameterDirection.Input, codOrdine, SqlDbType.NChar, 16)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

                Dim da As New SqlClient.SqlDataAdapter(cmd)
                ' Fill appends to TABELLA_TEMPORANEA, which PopolaGridFromDataTable shares; both
                ' empty it after use so only this call's rows are read.
                da.Fill(ds, "TABELLA_TEMPORANEA")

                If ds.Tables("TABELLA_TEMPORANEA").Rows.Count > 0 Then

                    For Each row As DataRow In ds.Tables("TABELLA_TEMPORANEA").Rows
                        If tableNameOrdini.Equals("ORDINI") Then
                            ' Each table reads the sub-code from its own column, and ORDINI_EVASI
                            ' uses CODVOCERICEVUTA like ORDINI_SPEDITI.
                            FillGridUltimiArticoli(row("CODVOCE").ToString, row("CODVOCECLIENTE").ToString, grid, tableNameOrdini, rowOrdini, ds, codiceVoceCliente, tablesAlreadyAdded, isProvByOrdineAutomatico)
                        ElseIf tableNameOrdini.Equals("ORDINI_SPEDITI") Or tableNameOrdini.Equals("ORDINI_EVASI") Then
                            FillGridUltimiArticoli(row("CODVOCE").ToString, row("CODVOCERICEVUTA").ToString, grid, tableNameOrdini, rowOrdini, ds, codiceVoceCliente, tablesAlreadyAdded, isProvByOrdineAutomatico)
                        ElseIf tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                            FillGridUltimiArticoli(row("CODVOCE").ToString, row("CODVOCEDASALDARE").ToString, grid, tableNameOrdini, rowOrdini, ds, codiceVoceCliente, tablesAlreadyAdded, isProvByOrdineAutomatico)
                        End If
                    Next
                    ' Emptied for the next user of TABELLA_TEMPORANEA, because Fill would
                    ' otherwise add to the old rows.
                    ds.Tables("TABELLA_TEMPORANEA").Clear()
                End If
            End If

        Catch Ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            CheckConnection(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Removes every ULTIMI_ARTICOLI row of order codOrdine by deleting its customer rows one at a
    ''' time through DeleteGridUltimiArticoli, which takes each head with its last customer row.
    ''' Rows of other orders keep their relative order. The display is then rebuilt and rowUltArtIns
    ''' cleared.
    ''' </summary>
    Public Shared Sub DeleteArticoliFromUltimiArticoliByCodOrdine(ByVal codOrdine As String, ByRef gridUltimiArticoli As DataGrid, ByVal tableNameOrdini As String, _
                                                        ByRef ds As DataSet, ByRef rowUltArtIns As Integer, ByRef countRigheArticoliEliminati As Integer, _
                                                                ByRef tablesAlreadyAdded As Boolean, ByRef isProvByOrdineAutomatico As Boolean, _
                                                                  ByRef codiceVoceCliente As String)

        Try
            ' Works on a snapshot. DeleteGridUltimiArticoli takes rows out of ULTIMI_ARTICOLI, and
            ' a For Each over a collection changed mid-loop throws, so the loop walks
            ' TEMP_DELETE_ARTICOLI_FROM_GRID instead.
            If ds.Tables.Contains("TEMP_DELETE_ARTICOLI_FROM_GRID") Then ds.Tables("TEMP_DELETE_ARTICOLI_FROM_GRID").Clear() Else MakeGridLastArticleTable("TEMP_DELETE_ARTICOLI_FROM_GRID", tableNameOrdini, ds)

            If ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) Then
                Dim tempRowUltArti As DataRow
                ' KG and the optional columns are not copied, since the snapshot is only read for
                ' markers, order codes and line codes.
                For Each row As DataRow In ds.Tables(GRIGLIAULTIMIARTICOLI).Rows
                    tempRowUltArti = ds.Tables("TEMP_DELETE_ARTICOLI_FROM_GRID").NewRow
                    tempRowUltArti("BTNVEDI") = row("BTNVEDI")
                    tempRowUltArti("CODICEORDINE") = row("CODICEORDINE")
                    tempRowUltArti("CODICEVOCE_OR_VOCECLIENTE") = row("CODICEVOCE_OR_VOCECLIENTE")
                    tempRowUltArti("CODICEARTFORNITORE") = row("CODICEARTFORNITORE")
                    tempRowUltArti("DENOMINAZIONEARTICOLO_OR_CLIENTE") = row("DENOMINAZIONEARTICOLO_OR_CLIENTE")
                    tempRowUltArti("UNITADIMISURA") = row("UNITADIMISURA")
                    tempRowUltArti("QUANTITAARTICOLO_OR_CLIENTE") = row("QUANTITAARTICOLO_OR_CLIENTE")
                    tempRowUltArti("PREZZOUNITARIO") = row("PREZZOUNITARIO")
                    tempRowUltArti("PREZZOTOTALE") = row("PREZZOTOTALE")
                    tempRowUltArti("VISIBLE") = row("VISIBLE")
                    ds.Tables("TEMP_DELETE_ARTICOLI_FROM_GRID").Rows.Add(tempRowUltArti)
                Next

                Dim countRow As Integer = 0
                Dim codiceVoceOrdineDiRiga As String = ""
                ' Reset here; DeleteGridUltimiArticoli adds one for each row it removes.
                countRigheArticoliEliminati = 0

                For Each rowToDelete As DataRow In ds.Tables("TEMP_DELETE_ARTICOLI_FROM_GRID").Rows
                    ' Heads are only noted here. They leave together with their last customer row,
                    ' so they never need an index of their own.
                    If rowToDelete("BTNVEDI").ToString.Equals("+") And rowToDelete("CODICEORDINE").ToString.Equals(codOrdine) Then
                        codiceVoceOrdineDiRiga = rowToDelete("CODICEVOCE_OR_VOCECLIENTE").ToString
                    ElseIf rowToDelete("BTNVEDI").ToString.Equals("") And rowToDelete("CODICEORDINE").ToString.Equals(codOrdine) Then
                        ' Snapshot position minus the rows removed so far gives the current index.
                        ' For example, with the order's head at 0, customer rows at 1 and 2, and
                        ' another order from 3: at position 1 the index is 1 and a sibling
                        ' remains, so only row 1 goes (count 1). At position 2 the index is 2 - 1
                        ' = 1, now the only customer row, so rows 1 and 0 go (count 3).
                        rowUltArtIns = countRow - countRigheArticoliEliminati
                        DeleteGridUltimiArticoli(codiceVoceOrdineDiRiga, rowToDelete("CODICEVOCE_OR_VOCECLIENTE").ToString, gridUltimiArticoli, tableNameOrdini, ds, rowUltArtIns, tablesAlreadyAdded, isProvByOrdineAutomatico, codiceVoceCliente, countRigheArticoliEliminati)
                    End If
                    countRow = countRow + 1
                Next

                ' Rebuilt once after all deletes, rather than after each one.
                LoadGridUltimiArticoli(gridUltimiArticoli, tableNameOrdini, ds, codiceVoceCliente, tablesAlreadyAdded, isProvByOrdineAutomatico)

                ' Cleared because the row it named may no longer exist.
                rowUltArtIns = -1
            End If


        Catch Ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode), True)

        End Try
    End Sub

#End Region


#Region "GesMouseUp"

    '*Funzione lanciata qdo si clicca su un elemento della riga nella griglia degli ultimi articoli 
    '*per la gestione delle sottovoci
    Public Shared Sub GestMouseUpOnGridUltimiArticoli(ByRef grid As DataGrid, ByVal e As System.Windows.Forms.MouseEventArgs, _
                                                            ByVal tableNameOrdini As String, ByRef ds As DataSet, ByRef codiceVoceCliente As String, _
                                                                ByRef TablesAlreadyAdded As Boolean, ByRef isProvByOrdineAutomatico As Boolean, _
                                                                    ByRef codiceArticolo As String, ByRef userControlCaller As UserControl, ByVal nomeTabControllo As String, _
                                                                        ByRef bnInserisci As Button, ByRef bnCancella As Button, ByRef rowUltArtIns As Integer)

        ' Handles a mouse-up on the ULTIMI_ARTICOLI display grid. A click in column 0 of a head
        ' expands or collapses its group. Any other click on a customer line loads that line into
        ' the caller's edit controls for the tab named nomeTabControllo and stores its
        ' ULTIMI_ARTICOLI index in rowUltArtIns, which UpdateGridUltimiArticoli and
        ' DeleteGridUltimiArticoli then use. The line's article code is passed back through
        ' codiceArticolo.
        Dim HTI As DataGrid.HitTestInfo
        Dim movingRowNumberGrid, i, rowfromGrid, totalRows As Integer

        Dim tabel As DataTable

        Dim cnAL As SqlClient.SqlConnection = Nothing

        Try

            If IsNothing(cnAL) Then cnAL = New SqlClient.SqlConnection
            cnAL.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.CentroServizi)
            ' Opened before the hit test. The early Exit Sub below still runs Finally, so the
            ' connection always reaches CheckConnection.
            cnAL.Open()

            HTI = grid.HitTest(e.X, e.Y)
            ' A click outside every column does nothing.
            If HTI.Column = -1 Then
                Exit Sub
            End If
            movingRowNumberGrid = HTI.Row

            ' Only a grid bound straight to a DataTable is handled. A grid with no DataSource (on
            ' Windows, before its first fill) throws here, and the error is reported.
            If grid.DataSource.GetType().ToString() = "System.Data.DataTable" Then
                ' tabel is FINALE_ULTIMI_ARTICOLI as bound, so HTI.Row indexes its rows directly.
                tabel = grid.DataSource
                totalRows = tabel.Rows.Count
                If (movingRowNumberGrid > -1) And (movingRowNumberGrid < totalRows) Then

                    i = 0
                    ' Maps the clicked display row back to ULTIMI_ARTICOLI by
                    ' CODICEVOCE_OR_VOCECLIENTE. Heads carry the line code and customer rows the
                    ' sub-code, and when several rows match, the last one wins.
                    For Each row_grid_ult_articoli As DataRow In ds.Tables(GRIGLIAULTIMIARTICOLI).Rows
                        If row_grid_ult_articoli("CODICEVOCE_OR_VOCECLIENTE").ToString.Equals(tabel.Rows(movingRowNumberGrid)("CODICEVOCE_OR_VOCECLIENTE")) Then
                            rowfromGrid = i
                        End If
                        i = i + 1
                    Next

                    ' Column 0 is the BTNVEDI marker only while it is the first style column, as
                    ' MODFormatGridUltimiArticoli adds it.
                    If HTI.Column = 0 And Not ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowfromGrid)("BTNVEDI").ToString.Equals("") Then

                        Dim codiceArtForn As String = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowfromGrid)("CODICEARTFORNITORE").ToString
                        Dim codiceOrdineSelected As String = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowfromGrid)("CODICEORDINE").ToString
                        Dim flagSearchRow As Boolean = False

                        i = rowfromGrid + 1
                        While i < ds.Tables(GRIGLIAULTIMIARTICOLI).Rows.Count And Not flagSearchRow
                            ' Each following customer row of the same order flips between shown
                            ' and hidden, and the head shows '-' when they are shown and '+' when
                            ' hidden. The first row that is a head or belongs to another order
                            ' ends the run.
                            If ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(i)("BTNVEDI").ToString.Equals("") And ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(i)("CODICEORDINE").ToString.Equals(codiceOrdineSelected) Then

                                If ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(i)("VISIBLE").ToString.Equals("TRUE") Then
                                    ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(i)("VISIBLE") = "FALSE"
                                    ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowfromGrid)("BTNVEDI") = "+"
                                Else
                                    ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(i)("VISIBLE") = "TRUE"
                                    ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowfromGrid)("BTNVEDI") = "-"
                                End If

                            Else
                                flagSearchRow = True
                            End If
                            i = i + 1
                        End While

                        ' The display is rebuilt with the new flags and the clicked code is made
                        ' current again, since rows before it may have appeared or gone.
                        LoadGridUltimiArticoli(grid, tableNameOrdini, ds, codiceVoceCliente, TablesAlreadyAdded, isProvByOrdineAutomatico)
                        SelectRowOnGridListaArticoli(grid, tabel.Rows(movingRowNumberGrid)("CODICEVOCE_OR_VOCECLIENTE").ToString, ds)
                    Else
                        ' FindRow is given the ULTIMI_ARTICOLI index. When it answers -1,
                        ' MESSAGGIO_SELEZIONARE_SOTTOVOCI is shown and nothing is loaded.
                        rowfromGrid = FindRow(rowfromGrid, ds.Tables(GRIGLIAULTIMIARTICOLI))
                        If rowfromGrid = -1 Then

                            VisualizzazioneMessaggi.MSG_ERR(MESSAGGIO_SELEZIONARE_SOTTOVOCI, True)

                        Else
                            Dim flagSearchCodice As Boolean = False
                            Dim codiceVoce As String = ""
                            ' The nearest head above gives the line's own code, which the query
                            ' takes as @codeVoce.
                            i = rowfromGrid - 1
                            While Not flagSearchCodice And i >= 0
                                If Not ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(i)("BTNVEDI").ToString.Equals("") Then
                                    codiceVoce = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(i)("CODICEVOCE_OR_VOCECLIENTE")
                                    flagSearchCodice = True
                                End If
                                i = i - 1
                            End While

                            ' The procedure and the name of the sub-code parameter follow the
                            ' header table, as in UpdateGridUltimiArticoli.
                            Dim cmd As SqlClient.SqlCommand = cnAL.CreateCommand
                            With cmd
                                .CommandType = CommandType.StoredProcedure
                                If tableNameOrdini.Equals("ORDINI") Then
                                    .CommandText = "SP_SELECT_VOCI_INORDINE_CLIENTI_BYCODE"
                                    AddParameter(cmd, "@codeVoceCliente", ParameterDirection.Input, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowfromGrid)("CODICEVOCE_OR_VOCECLIENTE"), SqlDbType.NChar, 16)
                                ElseIf tableNameOrdini.Equals("ORDINI_SPEDITI") Then
                                    .CommandText = "SP_SELECT_VOCI_RICEVUTE_ORDINE_BYCODE"
                                    AddParameter(cmd, "@codeVoceRicevuta", ParameterDirection.Input, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowfromGrid)("CODICEVOCE_OR_VOCECLIENTE"), SqlDbType.NChar, 16)
                                ElseIf tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                                    .CommandText = "SP_SELECT_VOCI_DASALDARE_ORDINE_BYCODE"
                                    AddParameter(cmd, "@codeVoceDaSaldare", ParameterDirection.Input, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowfromGrid)("CODICEVOCE_OR_VOCECLIENTE"), SqlDbType.NChar, 16)
                                End If
                                AddParameter(cmd, "@codeVoce", ParameterDirection.Input, codiceVoce, SqlDbType.NChar, 16)
                                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

                            End With

                            Dim dar As SqlClient.SqlDataReader = cmd.ExecuteReader

                            Dim denominazione As String = ""
                            Dim unita As String = ""
                            Dim codiceVoceCliente2 As String = ""

                            ' If several rows come back the last one wins. With none,
                            ' codiceArticolo keeps the value it came in with and the name and unit
                            ' stay empty.
                            While dar.Read
                                codiceArticolo = dar.Item("CODARTICOLO")
                                denominazione = dar.Item("DENOMINAZIONECLIENTE")
                                unita = dar.Item("UNITADIMISURA")
                                codiceVoceCliente2 = dar.Item("CODVOCE")

                            End While
                            dar.Close()

                            ' From here on rowUltArtIns names this customer row as the one being
                            ' edited.
                            rowUltArtIns = rowfromGrid

                            If nomeTabControllo.Equals(TAB_NAME_COMPILAZIONE) Then
                                ' The first two characters of the article code decide whether the
                                ' caller gets an Articolo or a Confezione; a code shorter than two
                                ' characters makes Substring throw into the Catch.
                                ' userControlCaller must be the control type that matches
                                ' nomeTabControllo, or CType throws.
                                If codiceArticolo.Substring(0, 2).Equals(CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                                    CType(userControlCaller, OrdiniCompilazione).Articolo = GetArticoloFromCode(codiceArticolo)
                                Else
                                    CType(userControlCaller, OrdiniCompilazione).Confezione = GetFullConfezioneByCode(codiceArticolo)
                                End If
                                CType(userControlCaller, OrdiniCompilazione)._cmbClienti.Text = denominazione
                                CType(userControlCaller, OrdiniCompilazione)._cmbUnita.Text = unita
                                WriteTextValue(CType(userControlCaller, OrdiniCompilazione)._txtQta, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowfromGrid)("QUANTITAARTICOLO_OR_CLIENTE"))
                                WriteTextValue(CType(userControlCaller, OrdiniCompilazione)._txtPrzTot, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowfromGrid)("PREZZOTOTALE"))
                                WriteTextValue(CType(userControlCaller, OrdiniCompilazione)._txtPrzAcq, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowfromGrid)("PREZZOUNITARIO"))
                            ElseIf nomeTabControllo.Equals(TAB_NAME_RICEZIONE) Then
                                If codiceArticolo.Substring(0, 2).Equals(CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                                    CType(userControlCaller, OrdiniRicezione).Articolo = GetArticoloFromCode(codiceArticolo)
                                Else
                                    CType(userControlCaller, OrdiniRicezione).Confezione = GetFullConfezioneByCode(codiceArticolo)
                                End If
                                CType(userControlCaller, OrdiniRicezione)._cmbClienti.Text = denominazione
                                CType(userControlCaller, OrdiniRicezione)._cmbUnita.Text = unita
                                WriteTextValue(CType(userControlCaller, OrdiniRicezione)._txtQta, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowfromGrid)("QUANTITAARTICOLO_OR_CLIENTE"))
                                WriteTextValue(CType(userControlCaller, OrdiniRicezione)._txtPrzTot, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowfromGrid)("PREZZOTOTALE"))
                                ' DASALDARE is text in a String column, and the assignment
                                ' converts it to Boolean for Checked; text that is not a Boolean
                                ' throws into the Catch.
                                CType(userControlCaller, OrdiniRicezione)._chkDaSaldare.Checked = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowfromGrid)("DASALDARE")
                                WriteTextValue(CType(userControlCaller, OrdiniRicezione)._txtPrzAcq, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowfromGrid)("PREZZOUNITARIO"))
                            ElseIf nomeTabControllo.Equals(TAB_NAME_DASALDARE) Then
                                If codiceArticolo.Substring(0, 2).Equals(CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                                    CType(userControlCaller, OrdiniDaSaldare).Articolo = GetArticoloFromCode(codiceArticolo)
                                Else
                                    CType(userControlCaller, OrdiniDaSaldare).Confezione = GetFullConfezioneByCode(codiceArticolo)
                                End If
                                CType(userControlCaller, OrdiniDaSaldare)._cmbClienti.Text = denominazione
                                CType(userControlCaller, OrdiniDaSaldare)._cmbUnita.Text = unita
                                ' On the to-settle tab the quantity box gets QUANTITAARRIVATA,
                                ' while the grid row shows the remaining quantity.
                                WriteTextValue(CType(userControlCaller, OrdiniDaSaldare)._txtQta, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowfromGrid)("QUANTITAARRIVATA"))
                                WriteTextValue(CType(userControlCaller, OrdiniDaSaldare)._txtPrzTot, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowfromGrid)("PREZZOTOTALE"))
                                CType(userControlCaller, OrdiniDaSaldare)._chkDaSaldare.Checked = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowfromGrid)("DASALDARE")
                                WriteTextValue(CType(userControlCaller, OrdiniDaSaldare)._txtPrzAcq, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowfromGrid)("PREZZOUNITARIO"))
                            End If

                            ' The insert button's text changes and delete is enabled for the
                            ' loaded row.
                            bnInserisci.Text = _DG("08030536")
                            bnCancella.Enabled = True

                        End If
                    End If
                End If
            End If

        Catch Ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            CheckConnection(cnAL)
        End Try
    End Sub

    ''' <summary>
    ''' The ULTIMI_ARTICOLI row of the customer line at rowLista of LISTA_ARTICOLI (the same
    ''' CODICEVOCE_OR_VOCECLIENTE, not a header); -1 when it is not shown there.
    ''' </summary>
    Public Shared Function RigaUltimiArticoli(ByVal ds As DataSet, ByVal rowLista As Integer) As Integer
        ' rowLista must be a valid LISTA_ARTICOLI index. This function has no Try, so a bad index
        ' or a missing table throws to the caller.
        Dim codice As String = ds.Tables(LISTAARTICOLI).Rows(rowLista)("CODICEVOCE_OR_VOCECLIENTE").ToString
        For i As Integer = 0 To ds.Tables(GRIGLIAULTIMIARTICOLI).Rows.Count - 1
            Dim r As DataRow = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(i)
            ' The empty-BTNVEDI test skips heads, so only a customer row can match, and the first
            ' one with the code is returned.
            If r("BTNVEDI").ToString.Equals("") AndAlso r("CODICEVOCE_OR_VOCECLIENTE").ToString.Equals(codice) Then Return i
        Next
        ' -1 covers a code that is on no customer row, for instance after the line was deleted
        ' from ULTIMI_ARTICOLI.
        Return -1
    End Function

    '* Funzione lanciata qdo si clicca su un elemento della riga nella griglia della lista degli articoli
    '* presenti nell'ordine che si sta compilando. Quindi cliccando su un elemento della riga selezionata 
    '* vengono copiate nella griglia degli ultimi articolo inseriti tutte le sue sottovoci
    Public Shared Sub GestMouseUpOnGridListaArticoli(ByRef grid As DataGrid, ByVal e As System.Windows.Forms.MouseEventArgs, _
                                                        ByVal tableNameOrdini As String, ByRef ds As DataSet, ByRef codiceVoceCliente As String, _
                                                            ByRef TablesAlreadyAdded As Boolean, ByRef isProvByOrdineAutomatico As Boolean, _
                                                                ByRef codiceArticolo As String, ByRef userControlCaller As UserControl, ByVal nomeTabControllo As String, _
                                                                    ByRef bnInserisci As Button, ByRef bnCancella As Button, ByRef rowCurrListaArticoli As Integer, _
                                                                            ByRef isProvByListaArticoli As Boolean)

        ' Handles a mouse-up on the FINALE_LISTA_ARTICOLI grid. Column 0 on a head toggles its
        ' customer rows in LISTA_ARTICOLI only. For any table but ORDINI_EVASI, another click
        ' loads the customer line into the caller's edit controls from the matching
        ' ULTIMI_ARTICOLI row, brings the caller's tab control to its second page, and sets
        ' rowCurrListaArticoli and isProvByListaArticoli. rowUltArtIns is not touched here.
        Dim HTI As DataGrid.HitTestInfo
        Dim movingRowNumberGrid, i, rowfromGrid, totalRows As Integer

        Dim tabel As DataTable

        Dim cnAL As SqlClient.SqlConnection = Nothing

        Try

            If IsNothing(cnAL) Then cnAL = New SqlClient.SqlConnection
            cnAL.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.CentroServizi)
            cnAL.Open()

            HTI = grid.HitTest(e.X, e.Y)
            If HTI.Column = -1 Then
                Exit Sub
            End If
            movingRowNumberGrid = HTI.Row

            If grid.DataSource.GetType().ToString() = "System.Data.DataTable" Then
                tabel = grid.DataSource
                totalRows = tabel.Rows.Count
                If (movingRowNumberGrid > -1) And (movingRowNumberGrid < totalRows) Then

                    i = 0
                    ' Maps the clicked display row back to LISTA_ARTICOLI by its code, and the
                    ' last match wins, as in the other handler.
                    For Each row_grid_lista_articoli As DataRow In ds.Tables(LISTAARTICOLI).Rows
                        If row_grid_lista_articoli("CODICEVOCE_OR_VOCECLIENTE").ToString.Equals(tabel.Rows(movingRowNumberGrid)("CODICEVOCE_OR_VOCECLIENTE")) Then
                            rowfromGrid = i
                        End If
                        i = i + 1
                    Next

                    ' BTNVEDI is the first column of the list style, so column 0 is the marker.
                    If HTI.Column = 0 And Not ds.Tables(LISTAARTICOLI).Rows(rowfromGrid)("BTNVEDI").ToString.Equals("") Then

                        Dim codiceArtForn As String = ds.Tables(LISTAARTICOLI).Rows(rowfromGrid)("CODICEARTFORNITORE").ToString
                        Dim codiceOrdineSelected As String = ds.Tables(LISTAARTICOLI).Rows(rowfromGrid)("CODICEORDINE").ToString
                        Dim flagSearchRow As Boolean = False

                        i = rowfromGrid + 1
                        While i < ds.Tables(LISTAARTICOLI).Rows.Count And Not flagSearchRow
                            ' LISTA_ARTICOLI holds only the selected order, so the walk stops at
                            ' the next head or at the end.
                            If ds.Tables(LISTAARTICOLI).Rows(i)("BTNVEDI").ToString.Equals("") And ds.Tables(LISTAARTICOLI).Rows(i)("CODICEORDINE").ToString.Equals(codiceOrdineSelected) Then

                                If ds.Tables(LISTAARTICOLI).Rows(i)("VISIBLE").ToString.Equals("TRUE") Then
                                    ds.Tables(LISTAARTICOLI).Rows(i)("VISIBLE") = "FALSE"
                                    ds.Tables(LISTAARTICOLI).Rows(rowfromGrid)("BTNVEDI") = "+"
                                Else
                                    ds.Tables(LISTAARTICOLI).Rows(i)("VISIBLE") = "TRUE"
                                    ds.Tables(LISTAARTICOLI).Rows(rowfromGrid)("BTNVEDI") = "-"
                                End If

                            Else
                                flagSearchRow = True
                            End If
                            i = i + 1
                        End While

                        ' Outside Mono LoadGridListaArticoli only refills FINALE_LISTA_ARTICOLI,
                        ' and the grid already bound to it shows the change.
                        LoadGridListaArticoli(ds, grid, TablesAlreadyAdded)
                        ' Puts the cursor back on the clicked code, since rows before it may have
                        ' appeared or gone.
                        SelectRowOnGridListaArticoli(grid, tabel.Rows(movingRowNumberGrid)("CODICEVOCE_OR_VOCECLIENTE").ToString, ds)
                    ElseIf Not tableNameOrdini.Equals("ORDINI_EVASI") Then

                        ' For ORDINI_EVASI a click that is not a toggle loads nothing.
                        rowfromGrid = FindRow(rowfromGrid, ds.Tables(LISTAARTICOLI))
                        If rowfromGrid = -1 Then

                            VisualizzazioneMessaggi.MSG_ERR(MESSAGGIO_SELEZIONARE_SOTTOVOCI, True)

                        Else
                            Dim flagSearchCodice As Boolean = False
                            Dim codiceVoce As String = ""
                            ' The nearest head above gives the line's own code for @codeVoce.
                            i = rowfromGrid - 1
                            While Not flagSearchCodice And i >= 0
                                If Not ds.Tables(LISTAARTICOLI).Rows(i)("BTNVEDI").ToString.Equals("") Then
                                    codiceVoce = ds.Tables(LISTAARTICOLI).Rows(i)("CODICEVOCE_OR_VOCECLIENTE")
                                    flagSearchCodice = True
                                End If
                                i = i - 1
                            End While
                            ' The same line in ULTIMI_ARTICOLI, which also holds other orders' rows.
                            Dim rowUltimi As Integer = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows.IndexOf(ds.Tables(GRIGLIAULTIMIARTICOLI).Select("BTNVEDI = '' AND CODICEVOCE_OR_VOCECLIENTE = '" & ds.Tables(LISTAARTICOLI).Rows(rowfromGrid)("CODICEVOCE_OR_VOCECLIENTE").ToString & "'")(0))

                            ' The rowUltimi lookup above throws into the Catch when no customer
                            ' row in ULTIMI_ARTICOLI has this code, because Select then returns an
                            ' empty array.
                            Dim cmd As SqlClient.SqlCommand = cnAL.CreateCommand
                            With cmd
                                .CommandType = CommandType.StoredProcedure
                                If tableNameOrdini.Equals("ORDINI") Then
                                    .CommandText = "SP_SELECT_VOCI_INORDINE_CLIENTI_BYCODE"
                                    AddParameter(cmd, "@codeVoceCliente", ParameterDirection.Input, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltimi)("CODICEVOCE_OR_VOCECLIENTE"), SqlDbType.NChar, 16)
                                ElseIf tableNameOrdini.Equals("ORDINI_SPEDITI") Then
                                    .CommandText = "SP_SELECT_VOCI_RICEVUTE_ORDINE_BYCODE"
                                    AddParameter(cmd, "@codeVoceRicevuta", ParameterDirection.Input, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltimi)("CODICEVOCE_OR_VOCECLIENTE"), SqlDbType.NChar, 16)
                                ElseIf tableNameOrdini.Equals("ORDINI_DA_SALDARE") Then
                                    .CommandText = "SP_SELECT_VOCI_DASALDARE_ORDINE_BYCODE"
                                    AddParameter(cmd, "@codeVoceDaSaldare", ParameterDirection.Input, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltimi)("CODICEVOCE_OR_VOCECLIENTE"), SqlDbType.NChar, 16)
                                End If
                                AddParameter(cmd, "@codeVoce", ParameterDirection.Input, codiceVoce, SqlDbType.NChar, 16)
                                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

                            End With

                            Dim dar As SqlClient.SqlDataReader = cmd.ExecuteReader

                            Dim denominazione As String = ""
                            Dim unita As String = ""
                            Dim codiceVoceCliente2 As String = ""

                            ' If several rows come back the last one wins. With none,
                            ' codiceArticolo keeps its incoming value.
                            While dar.Read
                                codiceArticolo = dar.Item("CODARTICOLO")
                                denominazione = dar.Item("DENOMINAZIONECLIENTE")
                                unita = dar.Item("UNITADIMISURA")
                                codiceVoceCliente2 = dar.Item("CODVOCE")


                            End While
                            dar.Close()

                            rowCurrListaArticoli = rowfromGrid

                            ' The values shown come from the ULTIMI_ARTICOLI row, not from
                            ' LISTA_ARTICOLI, and the quantity box gets
                            ' QUANTITAARTICOLO_OR_CLIENTE on every tab.
                            If nomeTabControllo.Equals(TAB_NAME_COMPILAZIONE) Then
                                If codiceArticolo.Substring(0, 2).Equals(CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                                    CType(userControlCaller, OrdiniCompilazione).Articolo = GetArticoloFromCode(codiceArticolo)
                                Else
                                    CType(userControlCaller, OrdiniCompilazione).Confezione = GetFullConfezioneByCode(codiceArticolo)
                                End If
                                CType(userControlCaller, OrdiniCompilazione)._cmbClienti.Text = denominazione
                                CType(userControlCaller, OrdiniCompilazione)._cmbUnita.Text = unita
                                WriteTextValue(CType(userControlCaller, OrdiniCompilazione)._txtQta, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltimi)("QUANTITAARTICOLO_OR_CLIENTE"))
                                WriteTextValue(CType(userControlCaller, OrdiniCompilazione)._txtPrzTot, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltimi)("PREZZOTOTALE"))
                                WriteTextValue(CType(userControlCaller, OrdiniCompilazione)._txtPrzAcq, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltimi)("PREZZOUNITARIO"))
                                ' SelectedIndex 1 brings the caller's second tab page forward once
                                ' its fields are filled.
                                CType(userControlCaller, OrdiniCompilazione)._tabCompilazione.SelectedIndex = 1
                            ElseIf nomeTabControllo.Equals(TAB_NAME_RICEZIONE) Then
                                If codiceArticolo.Substring(0, 2).Equals(CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                                    CType(userControlCaller, OrdiniRicezione).Articolo = GetArticoloFromCode(codiceArticolo)
                                Else
                                    CType(userControlCaller, OrdiniRicezione).Confezione = GetFullConfezioneByCode(codiceArticolo)
                                End If
                                CType(userControlCaller, OrdiniRicezione)._cmbClienti.Text = denominazione
                                CType(userControlCaller, OrdiniRicezione)._cmbUnita.Text = unita
                                WriteTextValue(CType(userControlCaller, OrdiniRicezione)._txtQta, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltimi)("QUANTITAARTICOLO_OR_CLIENTE"))
                                WriteTextValue(CType(userControlCaller, OrdiniRicezione)._txtPrzTot, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltimi)("PREZZOTOTALE"))
                                CType(userControlCaller, OrdiniRicezione)._chkDaSaldare.Checked = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltimi)("DASALDARE")
                                WriteTextValue(CType(userControlCaller, OrdiniRicezione)._txtPrzAcq, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltimi)("PREZZOUNITARIO"))
                                CType(userControlCaller, OrdiniRicezione)._tabRicezione.SelectedIndex = 1
                            ElseIf nomeTabControllo.Equals(TAB_NAME_DASALDARE) Then
                                If codiceArticolo.Substring(0, 2).Equals(CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                                    CType(userControlCaller, OrdiniDaSaldare).Articolo = GetArticoloFromCode(codiceArticolo)
                                Else
                                    CType(userControlCaller, OrdiniDaSaldare).Confezione = GetFullConfezioneByCode(codiceArticolo)
                                End If
                                CType(userControlCaller, OrdiniDaSaldare)._cmbClienti.Text = denominazione
                                CType(userControlCaller, OrdiniDaSaldare)._cmbUnita.Text = unita
                                WriteTextValue(CType(userControlCaller, OrdiniDaSaldare)._txtQta, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltimi)("QUANTITAARTICOLO_OR_CLIENTE"))
                                WriteTextValue(CType(userControlCaller, OrdiniDaSaldare)._txtPrzTot, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltimi)("PREZZOTOTALE"))
                                CType(userControlCaller, OrdiniDaSaldare)._chkDaSaldare.Checked = ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltimi)("DASALDARE")
                                WriteTextValue(CType(userControlCaller, OrdiniDaSaldare)._txtPrzAcq, ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(rowUltimi)("PREZZOUNITARIO"))
                                CType(userControlCaller, OrdiniDaSaldare)._tabDaSaldare.SelectedIndex = 1
                            End If

                            bnInserisci.Text = _DG("08030537")
                            bnCancella.Enabled = True
                            rowCurrListaArticoli = rowfromGrid

                            ' Tells the caller that the current line came from this list, with
                            ' rowCurrListaArticoli as its LISTA_ARTICOLI index. RigaUltimiArticoli
                            ' maps that index back to ULTIMI_ARTICOLI.
                            isProvByListaArticoli = True

                        End If
                    End If
                End If
            End If


        Catch Ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            CheckConnection(cnAL)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the grid's current cell on column 0 of the first row of its bound DataTable whose
    ''' CODICEVOCE_OR_VOCECLIENTE equals codVoceCliente, or on row 0 when none does. Both click
    ''' handlers call it right after refilling a display table, so it serves the ULTIMI_ARTICOLI
    ''' grid as well.
    ''' </summary>
    Private Shared Sub SelectRowOnGridListaArticoli(ByRef grid As DataGrid, ByVal codVoceCliente As String, ByRef ds As DataSet)
        Try
            ' DataSource must be a DataTable, otherwise CType throws and the Throw below passes
            ' the error to the caller.
            Dim table As System.Data.DataTable = CType(grid.DataSource, System.Data.DataTable)
            Dim totalRows As Integer = table.Rows.Count
            Dim indexNewSelected As Integer = 0
            Dim index As Integer = 0
            Dim checkSearch As Boolean = False
            While index < table.Rows.Count And Not checkSearch

                ' Object.Equals on the stored String compares by value, so this is a text
                ' comparison with the code passed in.
                If table.Rows.Item(index)("CODICEVOCE_OR_VOCECLIENTE").Equals(codVoceCliente) Then
                    indexNewSelected = index
                    checkSearch = True
                End If
                ' The index moves on only past rows whose VISIBLE is 'TRUE'. The FINALE tables
                ' hold only such rows, since they are filled from the VISIBLE = 'TRUE' selection.
                If table.Rows.Item(index)("VISIBLE").Equals("TRUE") Then
                    index = index + 1
                Else
                    Console.Out.WriteLine(index)
                End If

            End While

            ' DataGridCell takes the row first, then the column.
            grid.CurrentCell = New DataGridCell(indexNewSelected, 0)

        Catch Ex As Exception
            ' Rethrown to the calling click handler, whose own Catch reports it.
            Throw Ex
        End Try
    End Sub

#End Region

End Class
