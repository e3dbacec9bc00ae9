' Shows the lines of one bill, chosen through IDCONTO, in a grid and lets a click move a single
' line to another bill. FillConto clears the shared table _tbScontrino, reads the bill with
' SP_LEGGI_CONTO and passes each record to AddRigaDTScontrino, which decodes the encoded
' description into an output number and a multi-line text listing variants. A cell click moves the
' clicked line to bill 5000 or 8500, reloads this bill and raises RILEGGICONTO so the target can
' be reloaded too. If this bill is left empty, every line of the target bill is moved back here
' and ULTIMOCONTO is raised. The table must exist and be bound before any reload, which the
' parameterless constructor does.
Imports ElriTor


Public Class A018_SplitScontrino

    Private Const NOMEFORM As String = "A018_SplitScontrino"
    Private Const MSGPREFX As String = ""

    ''' <summary>
    ''' One record as read from SP_LEGGI_CONTO. Giacenza and Confezione stay as text, and
    ''' AddRigaDTScontrino converts Confezione with Boolean.Parse, so it must read "True" or
    ''' "False".
    ''' </summary>
    Private Structure ProdottoScontrino
        Dim Codice As String
        Dim Giacenza As String
        Dim Descrizione As String
        Dim Confezione As String
        Dim Quantita As Decimal
        Dim Euro As Decimal
        Dim Var As Decimal
        Dim IsRalretor As Boolean
        Dim IDRiga As Long
        Dim CodiceListino As String
    End Structure

    ''' <summary>
    ''' Grid data source, rebuilt in place by FillConto. Its row order must match the grid's,
    ''' because the click handler and the selection loop both use row indexes across the two.
    ''' </summary>
    Private _tbScontrino As Data.DataTable = Nothing
    ''' <summary>
    ''' Bill currently shown, 1 by default. Changing it through IDCONTO does not reload; the reload
    ''' happens on AGGIORNA or when the control becomes visible.
    ''' </summary>
    Private _idCA As Long = 1

#Region "New"
    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Aggiungere il codice di inizializzazione dopo la chiamata InitializeComponent.

        Try
            ' The columns are created before binding, so the grid builds its columns from this
            ' schema.
            _tbScontrino = New Data.DataTable("SCONTRINI")

            FormatScontrinoTable(_tbScontrino)

            _gridDataNEW.DataSource = _tbScontrino
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the full parameterless setup first, so the table and binding exist in both cases.
    ''' </summary>
    Public Sub New(ByVal statoTastoTouch As Boolean)
        ' Chiamata richiesta dalla finestra di progettazione.
        Me.New()

        ' Aggiungere il codice di inizializzazione dopo la chiamata InitializeComponent.
        Try

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub
#End Region


    ''' <summary>
    ''' Every column except QUANTITA is read-only, so only the quantity can be edited through the
    ''' grid. AddRigaDTScontrino sets all values on the detached row before adding it, which
    ''' read-only columns allow.
    ''' </summary>
    Private Sub FormatScontrinoTable(ByVal tb As Data.DataTable)
        Try
            Dim col As Data.DataColumn

            col = New Data.DataColumn
            col.DataType = System.Type.GetType("System.String")
            col.ColumnName = "CODARTICOLO"
            col.ReadOnly = True
            tb.Columns.Add(col)

            col = New Data.DataColumn
            col.DataType = System.Type.GetType("System.String")
            col.ColumnName = "DESCRIZIONE"
            col.ReadOnly = True
            tb.Columns.Add(col)

            col = New Data.DataColumn
            col.DataType = System.Type.GetType("System.String")
            col.ColumnName = "USCITA"
            col.ReadOnly = True
            tb.Columns.Add(col)

            col = New Data.DataColumn
            col.DataType = System.Type.GetType("System.String")
            col.ColumnName = "DESCRIZIONE2"
            col.ReadOnly = True
            tb.Columns.Add(col)

            col = New Data.DataColumn
            col.DataType = System.Type.GetType("System.Boolean")
            col.ColumnName = "CONFEZIONE"
            col.ReadOnly = True
            tb.Columns.Add(col)

            col = New Data.DataColumn
            col.DataType = System.Type.GetType("System.String")
            col.ColumnName = "GIACENZA"
            col.ReadOnly = True
            tb.Columns.Add(col)

            col = New Data.DataColumn
            col.DataType = System.Type.GetType("System.Decimal")
            col.ColumnName = "QUANTITA"
            tb.Columns.Add(col)

            col = New Data.DataColumn
            col.DataType = System.Type.GetType("System.Decimal")
            col.ColumnName = "EURO"
            col.ReadOnly = True
            tb.Columns.Add(col)

            col = New Data.DataColumn
            col.DataType = System.Type.GetType("System.Decimal")
            col.ColumnName = "VAR"
            col.ReadOnly = True
            tb.Columns.Add(col)

            col = New Data.DataColumn
            col.DataType = System.Type.GetType("System.Boolean")
            col.ColumnName = "ISRALRETOR"
            col.ReadOnly = True
            tb.Columns.Add(col)

            col = New Data.DataColumn
            col.DataType = System.Type.GetType("System.Int64")
            col.ColumnName = "IDRIGA"
            col.ReadOnly = True
            tb.Columns.Add(col)

            col = New Data.DataColumn
            col.DataType = System.Type.GetType("System.String")
            col.ColumnName = "CODLISTINO"
            col.ReadOnly = True
            tb.Columns.Add(col)

            col = New Data.DataColumn
            col.DataType = System.Type.GetType("System.Decimal")
            col.ColumnName = "RIGO"
            col.ReadOnly = True
            tb.Columns.Add(col)

            col = New Data.DataColumn
            col.DataType = System.Type.GetType("System.Boolean")
            col.ColumnName = "RICHIEDIQUANTITA"
            col.ReadOnly = True
            tb.Columns.Add(col)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Public Property IDCONTO() As Long
        Get
            Return _idCA
        End Get
        Set(ByVal value As Long)
            _idCA = value
        End Set
    End Property

    Private Sub A018_SplitScontrino_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            ' Skips reloads that fire while the application is still starting, since the database
            ' settings may not be ready yet.
            If Not _VG_inizializzazioneAvvenuta Then
                Exit Sub
            End If

            If Me.Visible Then

                FillConto(_idCA)

            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Public reload for callers that changed IDCONTO or moved lines from outside.
    ''' </summary>
    Public Sub AGGIORNA()
        Try
            FillConto(_idCA)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid from the database. Rows are cleared first, so an error partway through
    ''' leaves only the lines read before it and shows the error instead of throwing.
    ''' </summary>
    Private Sub FillConto(ByVal id As Long, Optional ByVal isU88pat As Boolean = False)

        Dim cn As New SqlClient.SqlConnection
        Dim dr As SqlClient.SqlDataReader = Nothing

        Try

            _tbScontrino.Rows.Clear()

            cn.ConnectionString = GestioneDB.getStringConnection(Libreria_Impostazioni._VG_APPLICATIVO_Applicativo)
            cn.Open()

            Dim parvc(3) As SqlClient.SqlParameter
            parvc(0) = GestioneDB.GetPar__IN("@idConto", id, SqlDbType.BigInt, 0)
            parvc(1) = GestioneDB.GetPar__IN("@codOperatore", _VG_UTENTE_codice, SqlDbType.NChar, 16)
            parvc(2) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            ' Output parameter. Its returned value is not read here.
            parvc(3) = GestioneDB.GetPar_OUT("@codCliente", "", SqlDbType.NChar, 16)

            GestioneDB.FillReaderBySPInTransazione(cn, Nothing, "SP_LEGGI_CONTO", parvc, dr)

            ' Fifteen slots, so GetValues copies at most columns 0 to 14. Column 0 only filters
            ' empty records, and columns 9 to 11 are read but not used.
            Dim row(14) As Object
            While dr.Read

                dr.GetValues(row)

                If Not IsNothing(row(0)) Then
                    If row(0).ToString() <> "" Then

                        Dim prodotto As ProdottoScontrino = New ProdottoScontrino
                        prodotto.Codice = row(1).ToString
                        prodotto.Giacenza = row(2).ToString
                        prodotto.Descrizione = row(3).ToString
                        prodotto.Confezione = row(4).ToString
                        ' The text of each value is converted back by implicit conversion into
                        ' Decimal, Boolean or Long fields, so it depends on the current culture's
                        ' number format.
                        prodotto.Quantita = row(5).ToString
                        prodotto.Euro = row(6).ToString
                        prodotto.Var = row(7).ToString
                        prodotto.IsRalretor = row(8).ToString
                        prodotto.IDRiga = row(12).ToString
                        prodotto.CodiceListino = row(13).ToString

                        ' A DBNull here fails the conversion, which stops the loop and shows the
                        ' error.
                        Dim richiediQuantita As Boolean = row(14)

                        AddRigaDTScontrino(prodotto, richiediQuantita)

                    End If
                End If

            End While
            ' The reader is closed only on success; the connection is released in Finally in both
            ' cases.
            dr.Close()
            dr.Dispose()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Adds one decoded line to the table and selects it in the grid. The line total RIGO is
    ''' quantity times price, for example 3 × 2.50 = 7.50, passed through stdRND4 when price
    ''' precision is on and stdRND otherwise.
    ''' </summary>
    Private Sub AddRigaDTScontrino(ByVal riga As ProdottoScontrino, ByVal richiediQuantita As Boolean)

        Try

            Dim rowNew As Data.DataRow

            rowNew = _tbScontrino.NewRow
            rowNew("CODARTICOLO") = riga.Codice
            rowNew("GIACENZA") = riga.Giacenza
            rowNew("USCITA") = GetUscitaFromDescrizione(riga.Descrizione)
            rowNew("DESCRIZIONE") = riga.Descrizione
            rowNew("DESCRIZIONE2") = GetDescrizioneVisualizzata(riga.Descrizione)
            rowNew("CONFEZIONE") = Boolean.Parse(riga.Confezione)
            ' The text goes into a Decimal column, and the DataTable converts it on assignment.
            rowNew("QUANTITA") = Double.Parse(riga.Quantita).ToString
            ' The price precision flag chooses four decimals or two. The formatted text is
            ' converted back into the Decimal column.
            If _VG_PRECISIONEPREZZI_Attivo Then
                rowNew("EURO") = Format(riga.Euro, "0.0000")
                rowNew("VAR") = Format(riga.Var, "0.0000")
            Else
                rowNew("EURO") = Format(riga.Euro, "0.00")
                rowNew("VAR") = Format(riga.Var, "0.00")
            End If
            rowNew("ISRALRETOR") = riga.IsRalretor
            rowNew("IDRIGA") = riga.IDRiga
            rowNew("CODLISTINO") = riga.CodiceListino
            If _VG_PRECISIONEPREZZI_Attivo Then
                rowNew("RIGO") = stdRND4(riga.Quantita * riga.Euro)
            Else
                rowNew("RIGO") = stdRND(riga.Quantita * riga.Euro)
            End If
            rowNew("RICHIEDIQUANTITA") = richiediQuantita
            _tbScontrino.Rows.Add(rowNew)

            ' Hides the first grid column again after each add, because the grid may regenerate
            ' its columns.
            _gridDataNEW.Columns(0).Visible = False

            ' Selects the grid row whose IDRIGA matches the new line, using the table index as the
            ' grid index.
            For Each row As Data.DataRow In _tbScontrino.Rows
                If row("IDRIGA") = riga.IDRiga Then
                    _gridDataNEW.Rows(_tbScontrino.Rows.IndexOf(row)).Selected = True
                End If
            Next

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the output number from the first character of the encoded description when that
    ''' character is numeric, for example "3Pizza" gives 3. An empty description or a non-numeric
    ''' first character gives the default 1.
    ''' </summary>
    Private Function GetUscitaFromDescrizione(ByVal descrizione As String) As Integer
        Dim uscita As Integer = 1
        Try
            If Len(descrizione) > 0 Then
                If IsNumeric(Mid(descrizione, 1, 1)) Then
                    uscita = Mid(descrizione, 1, 1)
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        Return uscita
    End Function
    ''' <summary>
    ''' Splits the encoded description on "§". The first part, without its leading output digit, is
    ''' the product text. Each further part is a variant: characters 1 to 16 hold the code, 17 the
    ''' sign, 18 the count, 19 to 21 the whole euros and 22 and 23 the cents.
    ''' </summary>
    Private Function GetDescrizioneVisualizzata(ByVal descrizioneCodificata As String, Optional ByVal onlyFirst As Boolean = False) As String

        Dim descrizioneVisualizzata As String = ""

        Try
            Dim va_Str() As String = descrizioneCodificata.Split("§")
            If Not IsNothing(va_Str) Then
                If onlyFirst Then
                    ' Mid from position 2 drops the output digit read by GetUscitaFromDescrizione.
                    descrizioneVisualizzata = Mid(va_Str(0), 2)
                Else
                    For t As Integer = 0 To UBound(va_Str)
                        If t = 0 Then
                            descrizioneVisualizzata = Mid(va_Str(0), 2)
                        Else
                            'aggiunta di una variante da visualizzare
                            Dim codiceVariante As String = Mid(va_Str(t), 1, 16)
                            ' One database call per variant, so long variant lists cost one round
                            ' trip each.
                            Dim denominazioneVariante As String = GetDenominazioneVariante(codiceVariante)
                            Dim segnoVariante As String = Mid(va_Str(t), 17, 1)
                            ' A single digit, so the count stays between 0 and 9 before the sign
                            ' is applied. A non-numeric character throws, the error is shown, and
                            ' the text built so far is returned.
                            Dim numeroCarattersiticheVariante As Integer = Mid(va_Str(t), 18, 1)
                            If segnoVariante = "-" Then
                                numeroCarattersiticheVariante = -numeroCarattersiticheVariante
                            End If
                            ' For example "003" and "50" give 3.50. The price is negated only when
                            ' the signed count is negative, so "-" with count 0 keeps a positive
                            ' price.
                            Dim euroVariante As Decimal = CDbl(Mid(va_Str(t), 19, 3)) + (CDec(Mid(va_Str(t), 22, 2)) / 100)
                            If numeroCarattersiticheVariante < 0 Then euroVariante = -euroVariante

                            ' A variant whose name lookup returns empty, including after a failed
                            ' lookup, is left out of the text.
                            If denominazioneVariante <> "" Then
                                If numeroCarattersiticheVariante > 0 Then
                                    ' For example count 2 and price 1.50 add an indented line with
                                    ' "++", the name and "(+1.50 €)". A zero price leaves out the
                                    ' bracket.
                                    Dim stringaEuro As String = IIf(euroVariante <> 0, " (+" & Format(euroVariante, "0.00") & " €)", "")
                                    descrizioneVisualizzata += vbNewLine & "      " & New String("+", numeroCarattersiticheVariante) & " " & denominazioneVariante & stringaEuro
                                ElseIf numeroCarattersiticheVariante = 0 Then
                                    descrizioneVisualizzata += vbNewLine & "      " & denominazioneVariante
                                Else
                                    ' Price is already negative here, so Format supplies the minus
                                    ' sign, for example "-- Name (-1.50 €)".
                                    Dim stringaEuro As String = IIf(euroVariante <> 0, " (" & Format(euroVariante, "0.00") & " €)", "")
                                    descrizioneVisualizzata += vbNewLine & "      " & New String("-", -numeroCarattersiticheVariante) & " " & denominazioneVariante & stringaEuro
                                End If
                            End If
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

        Return descrizioneVisualizzata

    End Function

    ''' <summary>
    ''' Looks up a variant name through an output parameter on its own connection. It returns an
    ''' empty string on DBNull or on any error.
    ''' </summary>
    Private Function GetDenominazioneVariante(ByVal codiceVariante As String) As String

        Dim cn As New SqlClient.SqlConnection
        Dim denominazioneVariante As String = ""

        Try
            cn.ConnectionString = GestioneDB.getStringConnection(Libreria_Impostazioni._VG_APPLICATIVO_Applicativo)
            cn.Open()

            Dim par(1) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codice", codiceVariante, SqlDbType.NChar, 16)
            par(1) = GestioneDB.GetPar_OUT("@denominazione", "", SqlDbType.VarChar, 200)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_VARIANTI_GET_DENOMINAZIONE_BY_CODICE", par, 0)

            If Not IsDBNull(par(1).Value) Then
                denominazioneVariante = CStr(par(1).Value)
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(cn)
        End Try

        Return denominazioneVariante

    End Function

    ' spostamento righe scontrino tra conti
    Public Event RILEGGICONTO(ByVal contoDaRileggere As Long)
    ''' <summary>
    ''' RILEGGICONTO carries the bill that received a line. ULTIMOCONTO follows once this bill has
    ''' been emptied and refilled from that bill.
    ''' </summary>
    Public Event ULTIMOCONTO()

    ''' <summary>
    ''' Moves the clicked line out of this bill. Bills up to 5000 send lines to 5000 and higher
    ''' bills send them to 8500; for example bill 3 goes to 5000 and bill 6000 goes to 8500.
    ''' </summary>
    Private Sub _gridDataNEW_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _gridDataNEW.CellMouseUp
        Try
            ' Ignores clicks on headers (index -1) and on an empty grid.
            If _gridDataNEW.Rows.Count = 0 OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

            ' Uses the current row rather than e.RowIndex and reads the table at the same index,
            ' which relies on the grid staying unsorted.
            Dim indexR As Integer = _gridDataNEW.CurrentRow.Index
            If indexR >= 0 Then
                With _tbScontrino.Rows
                    Dim IDRiga As Long = CLng(.Item(indexR).Item("IDRIGA"))

                    ' The move is written before the reload, so FillConto already leaves the moved
                    ' line out.
                    If (_idCA < 5001) Then

                        'conto=5000
                        WriteNewIDCONTO(IDRiga, 5000)

                        Me.FillConto(_idCA)
                        RaiseEvent RILEGGICONTO(5000)

                        'se grid0 è vuota vai al conto precedente
                        If _gridDataNEW.Rows.Count = 0 Then
                            ' This bill is now empty, so all lines of 5000 come back to this bill
                            ' before the listeners are told to switch.
                            RETRANSFERALLROWS(5000, _idCA)
                            RaiseEvent ULTIMOCONTO()
                        End If

                    Else ' conto diverso da 5000 trasferimento prodotti al di fuori del conto temporaneo
                        WriteNewIDCONTO(IDRiga, 8500)

                        Me.FillConto(_idCA)
                        RaiseEvent RILEGGICONTO(8500)

                        'se grid0 è vuota vai al conto precedente
                        If _gridDataNEW.Rows.Count = 0 Then
                            RETRANSFERALLROWS(8500, _idCA)
                            RaiseEvent ULTIMOCONTO()
                        End If
                    End If
                End With
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Assigns one line to another bill through SP_UPDATE_IDCONTO_RIGA. Errors are shown, not
    ''' rethrown, so the caller reloads in any case.
    ''' </summary>
    Private Sub WriteNewIDCONTO(ByVal IDRiga As Long, ByVal IDConto As Long)
        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.getStringConnection(Libreria_Impostazioni._VG_APPLICATIVO_Applicativo)
            cn.Open()

            Dim par(1) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@IDRiga", IDRiga, SqlDbType.BigInt, 0)
            par(1) = GestioneDB.GetPar__IN("@IDConto", IDConto, SqlDbType.BigInt, 0)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_UPDATE_IDCONTO_RIGA", par, 0)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Moves every line of bill IDConto to IDContoNew through SP_UPDATE_IDCONTO_RIGA_ALL, on its
    ''' own connection.
    ''' </summary>
    Private Sub RETRANSFERALLROWS(ByVal IDConto As Long, ByVal IDContoNew As Long)
        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.getStringConnection(Libreria_Impostazioni._VG_APPLICATIVO_Applicativo)
            cn.Open()

            Dim par(1) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@IDConto", IDConto, SqlDbType.BigInt, 0)
            par(1) = GestioneDB.GetPar__IN("@IDContoNew", IDContoNew, SqlDbType.BigInt, 0)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_UPDATE_IDCONTO_RIGA_ALL", par, 0)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(cn)
        End Try
    End Sub

End Class
