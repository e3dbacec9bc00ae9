' Runs a generalized search form: it picks a stored procedure from the calling application and the
' table being searched, runs it and shows the rows read-only in a grid. A search starts from the
' query button or from Enter in the prefix box. OttieniProcedura returns the procedure name and
' may add a filter parameter. bnQuery_Click then adds the remaining parameters, taken from the
' prefix text or from date and company fields read after a modal dialog closes. The shared state
' is _ds, _conn, _da, _nomeTabella, _applicativoChiamante and the filter fields.
' _btnAggiungi_Click opens an editor form for a few tables.
Imports ElriTor.OLD_FUNCTION

Partial Public Class Z010_RicercaGeneralizzata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one text column to the given grid style, bound to the data column named by
    ''' nomeMapping and shown under testoVisualizzato. The column is always read-only. Any exception
    ''' is traced through TraceErr and shown with MSG_ERR, not passed to the caller, so the style
    ''' may end up without that column.
    ''' </summary>
    Private Sub AddCol(ByRef stile As DataGridTableStyle, ByVal larghezzaColonna As Integer, ByVal nomeMapping As String, ByVal testoVisualizzato As String)
        Try
            Dim c As New DataGridTextBoxColumn()

            With c
                .MappingName = nomeMapping
                .HeaderText = testoVisualizzato 'se si vuole visualizzare un testo diverso dall'etichetta della colonna 
                .Width = larghezzaColonna
                ' Read-only matches the grid's role as a search result; combined with AllowNew =
                ' False in bnQuery_Click, the user cannot edit or add rows.
                .ReadOnly = True
            End With
            ' The column is added to the style passed by reference, so the caller's style collects
            ' the columns in call order, and that order is the left-to-right order on screen.
            stile.GridColumnStyles.Add(c)
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the value _DG gives for a code chosen by the calling application and the table name
    ''' NT. Only PuntoCassa and BagnoOmbrelli have mappings. For any other application the result is
    ''' an empty string.
    ''' </summary>
    Private Function GetDescColonnaCodice(ByVal appChiamante As ElriTor.Values.Applicativo, ByVal NT As String) As String

        Select Case appChiamante

            Case ElriTor.Values.Applicativo.PuntoCassa
                ' Under PuntoCassa an unlisted NT matches no case and falls through to the final
                ' Return "". For example, "PAGAMENTI" is searchable in OttieniProcedura but gets
                ' "" here.
                Select Case NT
                    '"SP_SELECT_ARTICOLI", "ARTICOLI" 
                    Case "ARTICOLI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520503")
                    '"SP_SELECT_PRODOTTI", "ARTICOLIFORNITORI"
                    Case "ARTICOLIFORNITORI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520504")

                    '"SP_SELECT_ARTICOLI_BYFORNITORE", "ARTICOLI_FORNITORI"
                    Case "ARTICOLI_FORNITORI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520505")
                        '"SP_SELECT_CATEGORIE", "CATEGORIE"
                    Case "CATEGORIE"
                        Return ElriTor.Libreria_Impostazioni._DG("00520506")

                    Case "GRUPPI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520507")

                        '"SP_SELECT_FORNITORI", "FORNITORI"
                    Case "FORNITORI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520508")

                        '"SP_SELECT_MARCHE", "MARCHE"
                    Case "MARCHE"
                        Return ElriTor.Libreria_Impostazioni._DG("00520509")

                        '"SP_SELECT_CODICIABARRE", "BARCODES"
                    Case "BARCODES"
                        Return ElriTor.Libreria_Impostazioni._DG("00520510")
                        'SP_SELECT_CONFEZIONI, confezione
                    Case "CONFEZIONI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520511")
                        'SP_SELECT_VETTORI, vettore
                    Case "VETTORI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520512")

                        'SP_SELECT_CLIENTI
                    Case "CLIENTI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520513")

                        'SP_SELECT_TURNI
                    Case "TURNI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520514")

                    Case "BANCHE"
                        Return ElriTor.Libreria_Impostazioni._DG("00520515")

                    Case "AGENZIE"
                        Return ElriTor.Libreria_Impostazioni._DG("00520516")

                    Case "VALUTE"
                        Return ElriTor.Libreria_Impostazioni._DG("00520517") 'SP_SELECT_DIVISE, valute

                    Case "LISTINI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520518")

                    Case "SETTORI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520520")

                    Case "POSTAZIONI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520521")

                    Case "OPERATORI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520522")

                    Case "REPARTI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520523")

                        'SP_SELECT_ALIQUOTE
                    Case "ALIQUOTE"
                        Return ElriTor.Libreria_Impostazioni._DG("00520524")

                    Case "SCONTRINI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520525")

                    Case "ARTICOLI_EDICOLA"
                        Return ElriTor.Libreria_Impostazioni._DG("00520526")

                        'SP_SELECT_PRODOTTI_CON_EDICOLA
                    Case "PRODOTTI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520527")

                        'SP_SELECT_CLIENTI_CON_GENERICO
                    Case "CLIENTI CON GENERICO"
                        Return ElriTor.Libreria_Impostazioni._DG("00520528")

                        'SP_SELECT_ARTICOLI_COMPOSTI
                    Case "ARTICOLI COMPOSTI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520529")

                    Case "ARTICOLI FIGLI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520530")

                        'SP_SELECT_COMUNI
                    Case "COMUNI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520531")

                End Select

            ' Unlike the PuntoCassa branch, this one has a Case Else, so every table name under
            ' BagnoOmbrelli gets some value and never an empty string.
            Case ElriTor.Values.Applicativo.BagnoOmbrelli
                Select Case NT
                    '"SP_SELECT_CLIENTI"
                    Case "CLIENTI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520532")

                    '"SP_SELECT_ACCESSORI"
                    Case "ACCESSORI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520533")

                    '"SP_SELECT_STAGIONI"
                    Case "STAGIONI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520534")

                        '"SP_SELECT_OMBRELLONI"
                    Case "OMBRELLONI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520535")

                    Case "CABINE"
                        Return ElriTor.Libreria_Impostazioni._DG("00520536")

                        '"SP_SELECT_SITI"
                    Case "SITI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520537")

                        '"SP_SELECT_IMPEGNI"
                    Case "IMPEGNI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520538")

                        ' "SP_SELECT_CONVENZIONI"
                    Case "CONVENZIONI"
                        Return ElriTor.Libreria_Impostazioni._DG("00520539")

                    Case Else
                        Return ElriTor.Libreria_Impostazioni._DG("00520540") 'viene chiamata solo da pgm

                End Select



            Case Else
                Return ""
        End Select

        ' Reached only when the inner Select for PuntoCassa matched nothing.
        Return ""
    End Function

    ''' <summary>
    ''' Enter in the prefix box starts the same search as the query button.
    ''' </summary>
    Private Sub _txtRadice_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtRadice.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Marking the key handled keeps the Enter character from being processed further by
            ' the text box.
            e.Handled = True
            ' The query button is passed as sender so the handler sees the same arguments as after
            ' a real click.
            bnQuery_Click(_bnQuery, New System.EventArgs)

        End If
    End Sub


    ''' <summary>
    ''' Runs one search. The table named _nomeTabella is rebuilt empty, the command is prepared and
    ''' filled, and the grid is bound to the result. The procedure name must be resolved first,
    ''' because every parameter branch below tests CommandText. For the date-based procedures a
    ''' modal dialog is shown first, and the search is abandoned if its fields fail the range
    ''' checks. Errors are reported through MSG_ERR, and CheckConnection runs in Finally on every
    ''' exit, including the Exit Sub returns.
    ''' </summary>
    Private Sub bnQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnQuery.Click

        Try
            Dim _cmd As SqlClient.SqlCommand

            Dim RC As Short

            RC = 0
            'vedo se ho giò inserito qualcosa
            _ds.Tables.Clear()

            ' The table is created here, before Fill, under the same name that Fill uses. Fill
            ' then loads into this table instead of making a new one, so the view setting below
            ' still applies to the rows the grid shows.
            _ds.Tables.Add(New DataTable(_nomeTabella))
            ' The grid is read-only, so it never offers a new row; saying so keeps Mono's DataGrid
            ' from opening an editor on row 0 of an empty result when it gets or loses focus.
            _ds.Tables(_nomeTabella).DefaultView.AllowNew = False

            ' The connection object is created once and kept in _conn for later searches.
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection

            connessioneParametrica()

            ' CheckConnection is called on _conn before the command is made and again in Finally.
            CheckConnection(_conn)
            _cmd = _conn.CreateCommand

            With _cmd
                .CommandType = CommandType.StoredProcedure
                ' OttieniProcedura can add parameters to _cmd as well as return the name. For
                ' example, "ARTICOLI_FORNITORI" adds @filtro here, and the branch below then adds
                ' @prefx too. An empty name, as for "CORRISPETTIVONONRISCOSSO", is not in the list
                ' below, so it also gets @prefx.
                .CommandText = OttieniProcedura(_cmd)
                ' The procedures listed here take no plain prefix, or need other parameters. Every
                ' other procedure gets only @prefx (plus anything OttieniProcedura added), with
                ' the prefix box text as its value.
                If Not (.CommandText.Equals("SP_SELECT_ORDINIRICEVUTI_BY_AZIENDA_DATE") Or _
                        .CommandText.Equals("SP_SELECT_DDT_ORDINI_INTERNI") Or _
                        .CommandText.Equals("SP_SELECT_DDT_EMESSI_BY_AZIENDA_DATE") Or _
                        .CommandText.Equals("SP_SELECT_FATTURE_EMESSE_BY_AZIENDA_DATE") Or _
                        .CommandText.Equals("SP_SELECT_U88PATENTINO_BY_AZIENDA_DATE") Or _
                        .CommandText.Equals("SP_SELECT_RICEVUTEFISCALI_BY_AZIENDA_DATE") Or _
                        .CommandText.Equals("SP_SELECT_VENDITECARTEVALORI_BY_AZIENDA_DATE") Or _
                            .CommandText.Equals("SP_SELECT_SCONTRINI_BY_RANGE") Or _
                            .CommandText.Equals("SP_SELECT_PRODOTTI_CON_EDICOLA") Or _
                            .CommandText.Equals("SP_SELECT_ATTESTATI_EMESSI_BY_AZIENDA_DATE")) Then
                    ' @prefx is the raw text of the prefix box, typed as NVarChar with size 100.
                    AddParameter(_cmd, "@prefx", ParameterDirection.Input, _txtRadice.Text, SqlDbType.NVarChar, 100)
                Else
                    If .CommandText.Equals("SP_SELECT_ORDINIRICEVUTI_BY_AZIENDA_DATE") Then
                        ' The dialog receives this form. After it closes, the code reads _giorno,
                        ' _mese, _anno and _codazienda from this form to build the order-date
                        ' parameters.
                        Dim f117_OrdiniRicevutiDatiRicerca As New A117_OrdiniRicevutiDatiRicerca(Me, Nothing, 0, 0, Me)
                        With f117_OrdiniRicevutiDatiRicerca
                            .ShowDialog(Me)
                            .Dispose()
                        End With
                        ' Only the ranges are checked: day 1–31, month 1–12 and a positive year.
                        ' For example, _giorno 15 with _mese 13 leaves the sub without querying.
                        ' The table has already been replaced by an empty one at that point.
                        If _giorno > 31 Or _giorno <= 0 Or _mese > 12 Or _mese <= 0 Or _anno <= 0 Then
                            Exit Sub
                        End If
                        ' Company code and the three date parts go to the procedure as separate
                        ' NChar(3), TinyInt and SmallInt parameters.
                        AddParameter(_cmd, "@codazienda", ParameterDirection.Input, _codazienda, SqlDbType.NChar, 3)
                        AddParameter(_cmd, "@giornodataordine", ParameterDirection.Input, _giorno, SqlDbType.TinyInt, 1)
                        AddParameter(_cmd, "@mesedataordine", ParameterDirection.Input, _mese, SqlDbType.TinyInt, 1)
                        AddParameter(_cmd, "@annodataordine", ParameterDirection.Input, _anno, SqlDbType.SmallInt, 2)
                    Else
                        If .CommandText.Equals("SP_SELECT_DDT_ORDINI_INTERNI") Then
                            ' Same pattern as the received-orders search, but the company comes
                            ' from _azDDTInterno and the parameter names differ.
                            Dim f121_OrdiniRicevutiDatiRicercaDDT As New A121_OrdiniRicevutiDatiRicercaDDT(Me, Nothing, 0, 0, Me)
                            With f121_OrdiniRicevutiDatiRicercaDDT
                                .ShowDialog(Me)
                                .Dispose()
                            End With
                            ' Same range check as above. A failed check skips the query, and the
                            ' Finally block still runs.
                            If _giorno > 31 Or _giorno <= 0 Or _mese > 12 Or _mese <= 0 Or _anno <= 0 Then
                                Exit Sub
                            End If
                            AddParameter(_cmd, "@codAzDDTInterno", ParameterDirection.Input, _azDDTInterno, SqlDbType.NChar, 3)
                            AddParameter(_cmd, "@giorno", ParameterDirection.Input, _giorno, SqlDbType.TinyInt, 1)
                            AddParameter(_cmd, "@mese", ParameterDirection.Input, _mese, SqlDbType.TinyInt, 1)
                            AddParameter(_cmd, "@anno", ParameterDirection.Input, _anno, SqlDbType.SmallInt, 2)

                        Else
                            ' All of these document searches share one dialog and one parameter
                            ' shape: company plus a start and end date.
                            If .CommandText.Equals("SP_SELECT_DDT_EMESSI_BY_AZIENDA_DATE") Or _
                            .CommandText.Equals("SP_SELECT_FATTURE_EMESSE_BY_AZIENDA_DATE") Or _
                            .CommandText.Equals("SP_SELECT_U88PATENTINO_BY_AZIENDA_DATE") Or _
                            .CommandText.Equals("SP_SELECT_RICEVUTEFISCALI_BY_AZIENDA_DATE") Or _
                                        .CommandText.Equals("SP_SELECT_VENDITECARTEVALORI_BY_AZIENDA_DATE") Or _
                                        .CommandText.Equals("SP_SELECT_ATTESTATI_EMESSI_BY_AZIENDA_DATE") Then
                                Dim f134_DocumentisticaDatiRicerca As New A134_DocumentisticaDatiRicerca(Me, Nothing, 0, 0, Me)
                                With f134_DocumentisticaDatiRicerca
                                    .ShowDialog(Me)
                                    .Dispose()
                                End With

                                ' A Nothing company code after the dialog abandons the search. No
                                ' date check is made here.
                                If IsNothing(_codazienda) Then Exit Sub

                                AddParameter(_cmd, "@codazienda", ParameterDirection.Input, _codazienda, SqlDbType.NChar, 3)
                                ' _dataInizio and _dataFine are sent as SmallDateTime with size 0.
                                ' This branch does not validate them.
                                AddParameter(_cmd, "@dataInizioRicerca", ParameterDirection.Input, _dataInizio, SqlDbType.SmallDateTime, 0)
                                AddParameter(_cmd, "@dataFineRicerca", ParameterDirection.Input, _dataFine, SqlDbType.SmallDateTime, 0)
                            Else
                                ' The receipt range search shows no dialog. It sends whatever
                                ' _dataInizio and _dataFine already hold.
                                If .CommandText.Equals("SP_SELECT_SCONTRINI_BY_RANGE") Then
                                    AddParameter(_cmd, "@dataInizio", ParameterDirection.Input, _dataInizio, SqlDbType.SmallDateTime, 0)
                                    AddParameter(_cmd, "@dataFine", ParameterDirection.Input, _dataFine, SqlDbType.SmallDateTime, 0)

                                Else
                                    ' The combined products search needs both the prefix text and
                                    ' the company code. Any other procedure that reached this
                                    ' chain gets no extra parameters here.
                                    If .CommandText.Equals("SP_SELECT_PRODOTTI_CON_EDICOLA") Then
                                        AddParameter(_cmd, "@prefx", ParameterDirection.Input, _txtRadice.Text, SqlDbType.NVarChar, 100)
                                        AddParameter(_cmd, "@codazienda", ParameterDirection.Input, _codazienda, SqlDbType.NChar, 3)
                                    End If

                                End If
                            End If
                        End If
                    End If
                End If


            End With


            ' The adapter uses _cmd as its select command and is kept in _da.
            _da = New SqlClient.SqlDataAdapter(_cmd)

            ' Fill loads the procedure's result set into the existing _nomeTabella table in _ds.
            _da.Fill(_ds, _nomeTabella)


            ' The grid is re-bound on each search, so it shows the table created at the start of
            ' this call.
            _gridData.DataSource = _ds.Tables(_nomeTabella)


        Catch ex As Exception
            ' Errors from the dialogs, the connection or the procedure are all caught here. The
            ' sub ends without re-binding the grid.
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)

        Finally
            ' Runs on normal completion, on an exception and on the Exit Sub returns after the
            ' dialogs.
            CheckConnection(_conn)
        End Try

    End Sub

    Private Function OttieniProcedura(ByRef pcmd As SqlClient.SqlCommand) As String

        ' CRMRetail and Movimenti share the BagnoOmbrelli table set below. Any other application
        ' gets "".
        Select Case _applicativoChiamante

            Case ElriTor.Values.Applicativo.PuntoCassa

                Select Case _nomeTabella

                    '"SP_SELECT_ARTICOLI", "ARTICOLI"
                    Case "ARTICOLI"
                        Return "SP_SELECT_ARTICOLI"

                    '"SP_SELECT_PRODOTTI", "ARTICOLIFORNITORI"
                    Case "ARTICOLIFORNITORI"
                        Return "SP_SELECT_PRODOTTI"

                        '"SP_SELECT_ARTICOLI_BYFORNITORE", "ARTICOLI_FORNITORI"
                    Case "ARTICOLI_FORNITORI"
                        ' Supplier articles are filtered by _filtroRicerca, typed as
                        ' NVarChar(100).
                        AddParameter(pcmd, "@filtro", ParameterDirection.Input, _filtroRicerca.ToString, SqlDbType.NVarChar, 100)
                        Return "SP_SELECT_ARTICOLI_BYFORNITORE"

                        '"SP_SELECT_CATEGORIE", "CATEGORIE"
                    Case "CATEGORIE"
                        Return "SP_SELECT_CATEGORIE"

                        '"SP_SELECT_GRUPPI", "GRUPPI"
                    Case "GRUPPI"
                        Return "SP_SELECT_GRUPPI"

                        '"SP_SELECT_FORNITORI", "FORNITORI"
                    Case "FORNITORI"
                        Return "SP_SELECT_FORNITORI"

                        '"SP_SELECT_MARCHE", "MARCHE"
                    Case "MARCHE"
                        Return "SP_SELECT_MARCHE"

                        '"SP_SELECT_CODICIABARRE", "BARCODES"
                    Case "BARCODES"
                        ' For barcodes, @filtro is typed NChar with size 16, unlike the
                        ' NVarChar(100) used by the other filtered searches.
                        AddParameter(pcmd, "@filtro", ParameterDirection.Input, _filtroRicerca.ToString, SqlDbType.NChar, 16)
                        Return "SP_SELECT_CODICIABARRE"

                        'SP_SELECT_SETTORI,settore
                    Case "SETTORI"
                        Return "SP_SELECT_SETTORI"

                        'SP_SELECT_CONFEZIONI, confezione
                    Case "CONFEZIONI"
                        Return "SP_SELECT_CONFEZIONI"

                        'SP_SELECT_VETTORI, vettore
                    Case "VETTORI"
                        Return "SP_SELECT_VETTORI"


                        'SP_SELECT_OPERATORI, operatore
                    Case "OPERATORI"
                        Return "SP_SELECT_OPERATORI"

                    Case "TIPOLOGIEOPERATORI"
                        Return "SP_SELECT_TIPOLOGIEOPERATORI"

                        'SP_SELECT_CLIENTI
                    Case "CLIENTI"
                        Return "SP_SELECT_CLIENTI"

                        'SP_SELECT_TIPOLOGIECLIENTI
                    Case "TIPOLOGIECLIENTI"
                        Return "SP_SELECT_TIPOLOGIECLIENTI"

                        'SP_SELECT_TURNI
                    Case "TURNI"
                        Return "SP_SELECT_TURNI"

                        'SP_SELECT_BANCHE
                    Case "BANCHE"
                        Return "SP_SELECT_BANCHE"

                        'SP_SELECT_AGENZIEBANCARIE_FILTER
                    Case "AGENZIE"
                        ' With an empty filter the unfiltered procedure runs. For example,
                        ' _filtroRicerca "ABC" selects SP_SELECT_AGENZIEBANCARIE_FILTER with
                        ' @filtro = "ABC", while a length of 0 selects SP_SELECT_AGENZIEBANCARIE
                        ' with no parameter.
                        If _filtroRicerca.Length > 0 Then
                            AddParameter(pcmd, "@filtro", ParameterDirection.Input, _filtroRicerca.ToString, SqlDbType.NVarChar, 100)
                            Return "SP_SELECT_AGENZIEBANCARIE_FILTER"
                        Else
                            Return "SP_SELECT_AGENZIEBANCARIE"
                        End If

                        'SP_SELECT_DIVISE, valute
                    Case "VALUTE"
                        Return "SP_SELECT_DIVISE"

                        'SP_SELECT_LISTINO
                    Case "LISTINI"
                        Return "SP_SELECT_LISTINO"

                    Case "PAGAMENTI"
                        Return "SP_SELECT_TIPOLOGIEPAGAMENTI"

                        'SP_SELECT_ORDINIRICEVUTI_BY_AZIENDA_DATE
                    Case "ORDINIRICEVUTI"
                        Return "SP_SELECT_ORDINIRICEVUTI_BY_AZIENDA_DATE"

                        'SP_SELECT_POSTAZIONI
                    Case "POSTAZIONI"
                        Return "SP_SELECT_POSTAZIONI"

                        'SP_SELECT_ALIQUOTE
                    Case "ALIQUOTE"
                        Return "SP_SELECT_ALIQUOTE"

                        'SP_SELECT_DDT_ORDINI_INTERNI
                    Case "DDT_ORDINI_INTERNI"
                        Return "SP_SELECT_DDT_ORDINI_INTERNI"

                    ' These table names deliberately resolve to an empty procedure name.
                    Case "CORRISPETTIVONONRISCOSSO"
                        Return ""

                        'SP_SELECT_DDT_EMESSI_BY_AZIENDA_DATE
                    Case "DDT_EMESSI"
                        Return "SP_SELECT_DDT_EMESSI_BY_AZIENDA_DATE"

                        'SP_SELECT_FATTURE_EMESSE_BY_AZIENDA_DATE
                    Case "FATTURE_EMESSE"
                        Return "SP_SELECT_FATTURE_EMESSE_BY_AZIENDA_DATE"

                        'SP_SELECT_RICEVUTEFISCALI_BY_AZIENDA_DATE
                    Case "RICEVUTE"
                        Return "SP_SELECT_RICEVUTEFISCALI_BY_AZIENDA_DATE"

                    Case "SCONTRINOPARLANTE"
                        Return ""

                        'SP_SELECT_U88PATENTINO_BY_AZIENDA_DATE
                    Case "U88_PATENTINO"
                        Return "SP_SELECT_U88PATENTINO_BY_AZIENDA_DATE"

                        'SP_SELECT_VENDITECARTEVALORI_BY_AZIENDA_DATE
                    Case "VENDITECARTEVALORI"
                        Return "SP_SELECT_VENDITECARTEVALORI_BY_AZIENDA_DATE"

                        'SP_SELECT_EMITTENTIBUONIPASTO
                    Case "EMITTENTIBUONIPASTO"
                        Return "SP_SELECT_EMITTENTIBUONIPASTO"

                        'SP_SELECT_DEPOSITI_BYPREFX
                    Case "DEPOSITI"
                        AddParameter(pcmd, "@filtro", ParameterDirection.Input, _filtroRicerca.ToString, SqlDbType.NVarChar, 100)
                        Return "SP_SELECT_DEPOSITI_BYPREFX"

                        'SP_SELECT_REPARTI, reparto
                    Case "REPARTI"
                        Return "SP_SELECT_REPARTI"

                        'SP_SELECT_SCONTRINI_BY_RANGE
                    Case "SCONTRINI"
                        Return "SP_SELECT_SCONTRINI_BY_RANGE"

                        'SP_SELECT_BACKUPDB
                    Case "BACKUPDB"
                        Return "SP_SELECT_BACKUPDB"

                        'SP_SELECT_ARTICOLI_EDICOLA
                    Case "ARTICOLI_EDICOLA"
                        Return "SP_SELECT_ARTICOLI_EDICOLA"

                        'SP_SELECT_PRODOTTI_CON_EDICOLA
                    Case "PRODOTTI"
                        Return "SP_SELECT_PRODOTTI_CON_EDICOLA"

                        'SP_SELECT_CLIENTI_CON_GENERICO
                    Case "CLIENTI CON GENERICO"
                        Return "SP_SELECT_CLIENTI_CON_GENERICO"

                        'SP_SELECT_ATTESTATI_EMESSI_BY_AZIENDA_DATE
                    Case "ATTESTATI EMESSI"
                        Return "SP_SELECT_ATTESTATI_EMESSI_BY_AZIENDA_DATE"

                        'SP_SELECT_ARTICOLI_COMPOSTI
                    Case "ARTICOLI COMPOSTI"
                        Return "SP_SELECT_ARTICOLI_COMPOSTI"

                    Case "ARTICOLI FIGLI"
                        ' The child-article search chooses its procedure from
                        ' _tipoFiltroPerRicercaComposti. For example, 2 gives
                        ' SP_SELECT_ARTICOLIFIGLI_BYBARCODE, while 0 or any unlisted value such as
                        ' 5 falls back to SP_SELECT_ARTICOLI.
                        Select Case _tipoFiltroPerRicercaComposti
                            Case 0 'select articoli per codice articolo
                                Return "SP_SELECT_ARTICOLI"
                            Case 1 'RICERCA ARTICOLI FIGLI PER RADICE ART PADRE
                                Return "SP_SELECT_ARTICOLIFIGLI_BYCODE"
                            Case 2
                                Return "SP_SELECT_ARTICOLIFIGLI_BYBARCODE"
                            Case Else
                                Return "SP_SELECT_ARTICOLI"
                        End Select

                        'SP_SELECT_COMUNI
                    Case "COMUNI"
                        Return "SP_SELECT_COMUNI"

                        ' the beach's registers (SpiaggiaOggetti, SpiaggiaAccessori, SpiaggiaStagioni) hand in Retail
                    Case "ACCESSORI", "STAGIONI", "OMBRELLONI", "CABINE", "SITI"
                        ' The name is built from the table name, so "SITI" gives "SP_SELECT_SITI".
                        ' It matches the explicit names used in the BagnoOmbrelli branch.
                        Return "SP_SELECT_" & _nomeTabella

                End Select

                ' the bookings' (SpiaggiaPrenotazioni) and agreements' (SpiaggiaConvenzioni) searches hand in CRMRetail and Movimenti
            Case ElriTor.Values.Applicativo.BagnoOmbrelli, ElriTor.Values.Applicativo.CRMRetail, ElriTor.Values.Applicativo.Movimenti

                ' Unmatched tables in this branch fall through to the final Return "", including
                ' PuntoCassa-only names such as "ARTICOLI".
                Select Case _nomeTabella

                    'SP_SELECT_CLIENTI
                    Case "CLIENTI"
                        Return "SP_SELECT_CLIENTI"

                        'SP_SELECT_ACCESSORI
                    Case "ACCESSORI"
                        Return "SP_SELECT_ACCESSORI"

                        'SP_SELECT_STAGIONI
                    Case "STAGIONI"
                        Return "SP_SELECT_STAGIONI"

                        'SP_SELECT_OMBRELLONI
                    Case "OMBRELLONI"
                        Return "SP_SELECT_OMBRELLONI"

                        'SP_SELECT_CABINE
                    Case "CABINE"
                        Return "SP_SELECT_CABINE"

                        'SP_SELECT_SITI
                    Case "SITI"
                        Return "SP_SELECT_SITI"

                        'SP_SELECT_IMPEGNI
                    Case "IMPEGNI"
                        Return "SP_SELECT_IMPEGNI"

                        'SP_SELECT_CONVENZIONI_WITHOUT_DEFAULT
                    Case "CONVENZIONI"
                        ' Agreements here use the WITHOUT_DEFAULT procedure instead of
                        ' SP_SELECT_CONVENZIONI.
                        Return "SP_SELECT_CONVENZIONI_WITHOUT_DEFAULT"

                End Select

            Case Else
                Return ""



        End Select

        ' Reached when an inner Select finds no match for the table name.
        Return ""

    End Function

    ''' <summary>
    ''' Opens the editor form for the current table so the user can add an entry. The form is modal
    ''' and owned by this search form. Categories, groups and "CODICI A BARRE" leave at once, and
    ''' any other table name does nothing. The grid is not refreshed here, so a new entry appears
    ''' after the next search.
    ''' </summary>
    Private Sub _btnAggiungi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiungi.Click

        Try
            ' F stays Nothing on every branch that opens no form, which the Dispose check at the
            ' end relies on.
            Dim F As Form = Nothing

            'tab non primaria, no modifica, no nuova
            If _nomeTabella.Equals("CATEGORIE") Then
                Exit Sub

                'tab non primaria, no modifica, no nuova
            ElseIf _nomeTabella.Equals("GRUPPI") Then
                Exit Sub

                'tab fornitore, modifica e nuovo
            ElseIf _nomeTabella.Equals("FORNITORI") Then
                ' The editor is built with this form as its first argument and shown modally. The
                ' code continues only after it closes.
                F = New A040_Fornitori(Me, Nothing, 0, 0)

                With F
                    .ShowDialog(Me)

                End With

                'tab marca, modifica e nuovo
            ElseIf _nomeTabella.Equals("MARCHE") Then
                F = New A034_Marche(Me, Nothing, 0, 0)

                With F
                    .ShowDialog(Me)

                End With

            ElseIf _nomeTabella.Equals("CODICI A BARRE") Then
                Exit Sub

            ElseIf _nomeTabella.Equals("BANCHE") Then
                F = New A060_Banche(Me, Nothing, 0, 0)

                With F
                    .ShowDialog(Me)

                End With


            ElseIf _nomeTabella.Equals("AGENZIE") Then
                F = New A065_Agenzie(Me, Nothing, 0, 0)

                With F
                    .ShowDialog(Me)

                End With
            ElseIf _nomeTabella.Equals("GRUPPITOUCH") Then

            End If
            ' A single Dispose covers whichever editor was opened. Every form-opening branch
            ' assigns F before showing it, so it is released after ShowDialog returns.
            If F IsNot Nothing Then F.Dispose()


        Catch ex As Exception
            ' Errors raised while building or showing an editor are reported here and do not reach
            ' the caller.
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

End Class
