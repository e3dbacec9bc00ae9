' Builds the lines of a receipt held by the A012_Scontrino control. An article is found by code,
' by barcode or by a picker dialog, read from a stored procedure into a ProdottoScontrino, and
' saved to the current bill with SP_SCRIVI_CONTO. It is then mirrored into the in-memory
' _tbScontrino table that the grid shows. Each line's description is an encoded string: a
' one-character prefix, the main text, and "§"-separated variant segments with fixed character
' positions, which are decoded for display and for the variant price total. MakeFreeSell and the
' remote-control delete work through shared form fields (keypad buffers, _idCA, _rigaMultipla)
' rather than parameters, so the order of calls matters.
Imports System.Windows.Forms

Imports System.Data.SqlClient
Imports System.Threading
Imports ElriTor
Imports ElriTor.GUARDIAN

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region "Variabili"

#End Region

#Region "Funzioni"

#Region "Inserimento nuove righe"

    ''' <summary>
    ''' Timer handler: keeps the discard-packages label visible until more than 3 seconds have
    ''' passed since _inizioVisLabelScartaConf, then hides it and stops the timer itself; any error
    ''' is caught and not shown.
    ''' </summary>
    Private Sub scartaConfezioni_Tick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' DateDiff counts second boundaries crossed, e.g. start 10:00:00.9 and now 10:00:04.1
            ' give 4, which is above 3 and hides the label.
            Dim secondiDavisLabelScaricaConf As Long = DateDiff(DateInterval.Second, _inizioVisLabelScartaConf, Now)
            If secondiDavisLabelScaricaConf > 3 Then
                _lblScartaConfezione.Visible = False
                scartaConfezioni.Enabled = False
            Else
                _lblScartaConfezione.Visible = True
            End If
        Catch ex As Exception
            Dim StrErrore As String = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Opens the article list filtered by the trimmed search text and the selected price list; a
    ''' chosen code is reloaded as a plain code (not barcode, codiceEsatto False). With no choice it
    ''' returns a ProdottoScontrino with default fields.
    ''' </summary>
    Private Function GetArticoloByList() As ProdottoScontrino
        Dim _articoloTrovato As New ProdottoScontrino

        Try

            Using FRM As New B011_ListaArticoliEdicola(Nothing, Nothing, 0, 0, _txtCodArticolo.Text.Trim, _codListinoOpzionato)
                FRM.ShowDialog(Me)

                ' An empty CodiceArticolo means the dialog closed without a selection, so no
                ' lookup is done.
                If Not FRM.CodiceArticolo.Equals("") Then
                    _articoloTrovato = GetArticoloEdicolaForGrid(FRM.CodiceArticolo.Trim, False, False)
                End If
            End Using

        Catch ex As Exception
            TraceErr(ex)
            ' The error is traced and then rethrown, so the caller must handle it.
            Throw ex
        End Try

        Return _articoloTrovato
    End Function

    ''' <summary>
    ''' Chooses the barcode procedure (barcode as NVarChar with no length) or the code procedure
    ''' (NChar(16) plus the codiceEsatto bit); both filter on _codListinoOpzionato.
    ''' </summary>
    Private Function GetArticoloEdicolaForGrid(ByVal codice As String, ByVal isBarcode As Boolean, ByVal codiceEsatto As Boolean) As ProdottoScontrino
        Dim _articoloTrovato As New ProdottoScontrino
        Dim cmd As SqlCommand = Nothing
        Dim conn As SqlConnection = Nothing

        Try
            If IsNothing(conn) Then conn = New SqlConnection
            conn.ConnectionString = GestioneDB.getStringConnection

            conn.Open()

            cmd = conn.CreateCommand

            With cmd
                .CommandType = CommandType.StoredProcedure
                If isBarcode Then
                    .CommandText = "SP_GET_ARTICOLO_FOR_SCONTRINO_BY_BARCODE_FOR_EDICOLA"
                    AddParameter(cmd, "@codebarcode", ParameterDirection.Input, codice, SqlDbType.NVarChar)
                    AddParameter(cmd, "@codlistino", ParameterDirection.Input, _codListinoOpzionato, SqlDbType.NChar, 16)
                Else
                    .CommandText = "SP_GET_ARTICOLO_FOR_SCONTRINO_FOR_EDICOLA"
                    AddParameter(cmd, "@codarticolo", ParameterDirection.Input, codice, SqlDbType.NChar, 16)
                    AddParameter(cmd, "@codlistino", ParameterDirection.Input, _codListinoOpzionato, SqlDbType.NChar, 16)
                    AddParameter(cmd, "@codiceEsatto", ParameterDirection.Input, codiceEsatto, SqlDbType.Bit)
                End If
            End With

            Dim reader As SqlDataReader = cmd.ExecuteReader()

            ' With several rows each one overwrites the previous, so the last row read wins; with
            ' none the default object is returned untouched.
            If reader.HasRows Then
                While reader.Read()
                    _articoloTrovato.Codice = CStr(reader("CODARTICOLO"))
                    _articoloTrovato.Giacenza = CStr(reader("GIACENZA"))
                    _articoloTrovato.Descrizione = CStr(reader("DESCRIZIONE"))
                    _articoloTrovato.Confezione = CStr(reader("CONFEZIONE"))
                    _articoloTrovato.Quantita = CDec(reader("QUANTITA"))
                    _articoloTrovato.Euro = CDec(reader("EURO"))
                    _articoloTrovato.Var = CDec(reader("VAR"))
                    ' VENDITALIBERA goes into the form field _fVenditaLibera, not the returned
                    ' object, and it changes only when a row is found, so a failed lookup leaves
                    ' the previous value.
                    _fVenditaLibera = CBool(reader("VENDITALIBERA"))
                    _articoloTrovato.IsRalretor = CBool(reader("ISRALRETOR"))
                End While
            End If

            ' The reader is closed here on success only; CheckConnection below runs on both the
            ' success and the error path.
            reader.Close()

        Catch ex As Exception
            TraceErr(ex)
            Throw ex
        Finally
            CheckConnection(conn)
        End Try

        Return _articoloTrovato
    End Function

    ''' <summary>
    ''' Shows the numeric keypad in a loop until a nonzero price is entered (written to line IDRiga)
    ''' or the keypad is cancelled. Returns True only when a price was written.
    ''' </summary>
    Private Function MakeFreeSell(ByVal IDRiga As Long, ByVal prezzoCorrente As Decimal) As Boolean

        Dim esitoMakeFreeSell As Boolean = False

        Try
            Dim continueLoop As Boolean = True
            Do While continueLoop

                ' The keypad results are read from shared buffers, so they are reset before each
                ' dialog; otherwise a value from an earlier keypad use could be taken as the new
                ' price.
                _bufferTastierino = 0
                _bufferAnnulloTastierino = False

                ' 4 decimals when price precision is active, else 2; IIf returns Object and is
                ' narrowed to Integer.
                Dim NumeroDecimali As Integer = IIf(_VG_PRECISIONEPREZZI_Attivo, 4, 2)

                'Minore di 0 restituisce un numer omaggio senza le valorizzazioni
                If prezzoCorrente < 0 Then
                    _tastNum = New TastierinoNumericoNEW(ParentForm, _DG("09050548"), prezzoCorrente, True, True, False, NumeroDecimali, True, False, 0, False, True, _VG_TASTIERINONUMERICO_VirgolaMobile_Attiva)
                Else
                    _tastNum = New TastierinoNumericoNEW(ParentForm, _DG("09050549"), prezzoCorrente, True, True, False, NumeroDecimali, False, False, 0, False, True, _VG_TASTIERINONUMERICO_VirgolaMobile_Attiva)
                End If

                _tastNum.ShowDialog()
                _tastNum = Nothing

                '' _bufferAnnulloTastierino ritorna true alla pressione della X sul tastierino
                ''                           false se si è digitato un valore 
                If _bufferAnnulloTastierino = False Then

                    ' Zero is refused: an info message is shown and the keypad opens again, so a
                    ' line can never get a free-sell price of 0 this way.
                    If _bufferTastierino = 0 Then
                        MSG_INFO(_DG("09050550"))
                        continueLoop = True
                        esitoMakeFreeSell = False
                    Else
                        WriteNewPrezzo(IDRiga, _bufferTastierino)
                        continueLoop = False
                        esitoMakeFreeSell = True
                    End If
                Else
                    continueLoop = False
                    ' Assigning Nothing to a Boolean gives False, so cancelling and an exception
                    ' both return False, the same as no price written.
                    esitoMakeFreeSell = Nothing
                End If

            Loop
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex))
        End Try

        Return esitoMakeFreeSell
    End Function

    Private Function WriteInConto(ByVal dettagliProdotto As ProdottoScontrino)
        Dim cmd As SqlCommand = Nothing
        Dim conn As SqlConnection = Nothing
        Dim esito As Long = 0
        Dim IDRigaScritta As New SqlParameter


        Try
            If IsNothing(conn) Then conn = New SqlConnection
            conn.ConnectionString = GestioneDB.getStringConnection

            conn.Open()

            cmd = conn.CreateCommand

#Region "Inserimento"

            cmd.CommandText = "SP_SCRIVI_CONTO"
            cmd.CommandType = CommandType.StoredProcedure

            AddParameter(cmd, "@idconto", ParameterDirection.Input, _idCA, SqlDbType.BigInt)
            AddParameter(cmd, "@codarticolo", ParameterDirection.Input, dettagliProdotto.Codice, SqlDbType.NChar, 16)
            AddParameter(cmd, "@giacenza", ParameterDirection.Input, dettagliProdotto.Giacenza, SqlDbType.NVarChar, 100)
            '' 2012/08/22 Levato trim, dopo segnalazione.
            AddParameter(cmd, "@descrizione", ParameterDirection.Input, "1" & dettagliProdotto.Descrizione, SqlDbType.VarChar, 1000)
            AddParameter(cmd, "@confezione", ParameterDirection.Input, dettagliProdotto.Confezione, SqlDbType.NVarChar)
            cmd.Parameters.Add(GestioneDB.GetParDecimal__IN("@quantita", dettagliProdotto.Quantita))
            cmd.Parameters.Add(GestioneDB.GetParDecimal__IN("@prezzounitario", dettagliProdotto.Euro))
            cmd.Parameters.Add(GestioneDB.GetParDecimal__IN("@variazione", dettagliProdotto.Var))
            AddParameter(cmd, "@codcli", ParameterDirection.Input, _entClienteCorrente._codice.Trim, SqlDbType.NChar, 16)
            AddParameter(cmd, "@codOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
            AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            AddParameter(cmd, "@codTurno", ParameterDirection.Input, _codTurnoOpzionato, SqlDbType.NChar, 16)
            AddParameter(cmd, "@isRalretor", ParameterDirection.Input, dettagliProdotto.IsRalretor, SqlDbType.Bit)
            AddParameter(cmd, "@rigaMultipla", ParameterDirection.Input, _rigaMultipla, SqlDbType.Bit)
            ' @IDRiga is InputOutput: the line's current IDRiga goes in and the value set by the
            ' procedure is read back into esito.
            IDRigaScritta = AddParameter(cmd, "@IDRiga", ParameterDirection.InputOutput, dettagliProdotto.IDRiga, SqlDbType.BigInt)
            AddParameter(cmd, "@codListino", ParameterDirection.Input, dettagliProdotto.CodiceListino, SqlDbType.NChar, 2)
            ' The inhibit-next-ticket flag is sent once and cleared at once, so it affects only
            ' this write.
            AddParameter(cmd, "@inibisciComanda", ParameterDirection.Input, trigger_INIBISCIPROXCOMANDA, SqlDbType.Bit)
            trigger_INIBISCIPROXCOMANDA = False

            ' The search box is cleared only when the procedure reports affected rows.
            If cmd.ExecuteNonQuery > 0 Then
                _txtCodArticolo.Text = "" ' Azzera la casella di ricerca
            End If

            If Not IsDBNull(IDRigaScritta.Value) Then esito = CLng(IDRigaScritta.Value)


            ' After every write _rigaMultipla is reset from the configuration, so a value set for
            ' one line does not carry over. "AUTO"/"A" and unrecognised values act the same here:
            ' True in restaurant mode, otherwise False with Column13 hidden. For example, a config
            ' value of "t" becomes "T" and sets True without changing the column.
            Select Case _VG_SCONTRINO_RigaMultipla.ToUpper
                Case "AUTO", "A"
                    If _Mod_RISTORANTE Then  'Se nella config: imposizione NON scrivibile. MODALITA RISTORANTE = SI => Inserimento riga multipla obbligatoria. Inizializzazione riga multipla anche su scontrino
                        _rigaMultipla = True
                        'Colonna comanda VISIBILE
                    Else
                        'Se nella config: imposizione NON scrivibile. MODALITA RISTORANTE = NO => Inserimento riga multipla PROIBITA.  Inizializzazione riga multipla NON attiva su scontrino
                        _rigaMultipla = False
                        _gridDataNEW.Columns("Column13").Visible = False 'nascondo la colonna comanda
                    End If
                Case "TRUE", "T" 'Se nella config: imposizione NON scrivibile. => Inserimento riga multipla obbligatoria. Inizializzazione riga multipla attiva su scontrino
                    _rigaMultipla = True
                Case "FALSE", "F" 'Se nella config: imposizione NON scrivibile. => Inserimento riga multipla PROIBITA.  Inizializzazione riga multipla NON attiva su scontrino
                    _rigaMultipla = False
                    _gridDataNEW.Columns("Column13").Visible = False 'nascondo la colonna comanda
                Case Else
                    If _Mod_RISTORANTE Then 'Se nella config: imposizione scrivibile e corretta.    MODALITA RISTORANTE = SI => Inserimento riga multipla possibile. Inizializzazione riga multipla attiva su scontrino
                        _rigaMultipla = True 'Colonna comanda VISIBILE
                    Else
                        'Se nella config: imposizione scrivibile e corretta.    MODALITA RISTORANTE = NO => Inserimento riga multipla non possibile. Inizializzazione riga multipla NON attiva su scontrino
                        _rigaMultipla = False
                        _gridDataNEW.Columns("Column13").Visible = False 'nascondo la colonna comanda
                    End If
            End Select

#End Region

        Catch ex As Exception
            ' On error the message is shown; esito stays 0 unless the ID had already been read.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex))
        Finally
            CheckConnection(conn)
        End Try

        Return esito

    End Function

    ''' <summary>
    ''' Appends one line to _tbScontrino, deriving output number and display text from the encoded
    ''' description, then selects the grid row(s) with the same IDRIGA. Any failure (e.g. a
    ''' Confezione that is not "True"/"False") is reported and the row is not added.
    ''' </summary>
    Private Sub AddRigaDTScontrino(ByVal riga As ProdottoScontrino, ByVal richiediQuantita As Boolean)
        Try
            Dim row As DataRow = _tbScontrino.NewRow
            row("CODARTICOLO") = riga.Codice
            row("GIACENZA") = riga.Giacenza
            row("USCITA") = GetUscitaFromDescrizione(riga.Descrizione)
            row("DESCRIZIONE") = riga.Descrizione
            row("DESCRIZIONE2") = GetDescrizioneVisualizzata(riga.Descrizione)
            ' Boolean.Parse accepts only "True"/"False" (any case, trimmed); anything else throws
            ' before Rows.Add.
            row("CONFEZIONE") = Boolean.Parse(riga.Confezione)
            row("QUANTITA") = Double.Parse(riga.Quantita).ToString

            ' EURO and VAR are stored as formatted text, e.g. 1.5 becomes "1.5000" with precision
            ' on and "1.50" without.
            If _VG_PRECISIONEPREZZI_Attivo Then
                row("EURO") = Format(riga.Euro, "0.0000")
                row("VAR") = Format(riga.Var, "0.0000")
            Else
                row("EURO") = Format(riga.Euro, "0.00")
                row("VAR") = Format(riga.Var, "0.00")
            End If

            row("ISRALRETOR") = riga.IsRalretor
            row("IDRIGA") = riga.IDRiga
            row("CODLISTINO") = riga.CodiceListino
            ' RIGO is quantity times unit price, rounded by stdRND4 or stdRND to match the active
            ' precision, e.g. 3 × 1.25 = 3.75.
            If _VG_PRECISIONEPREZZI_Attivo = True Then
                row("RIGO") = stdRND4(riga.Quantita * riga.Euro)
            Else
                row("RIGO") = stdRND(riga.Quantita * riga.Euro)
            End If
            row("RICHIEDIQUANTITA") = richiediQuantita
            _tbScontrino.Rows.Add(row)
            _gridDataNEW.Columns(0).Visible = False

            ' The table index is used as the grid row index, so this relies on the grid showing
            ' _tbScontrino rows in the same order.
            For Each dr As DataRow In _tbScontrino.Rows
                If dr("IDRIGA") = riga.IDRiga Then
                    _gridDataNEW.Rows(_tbScontrino.Rows.IndexOf(dr)).Selected = True
                End If
            Next

            _bufferSelezioneCambiata = False

        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first character of the description as the output number when it is numeric, else
    ''' 1, e.g. "3Pizza" gives 3, "Pizza" and "" give 1.
    ''' </summary>
    Private Function GetUscitaFromDescrizione(ByVal descrizione As String) As Integer
        Dim uscita As Integer = 1
        Try
            If Len(descrizione) > 0 AndAlso IsNumeric(Mid(descrizione, 1, 1)) Then
                uscita = CInt(Mid(descrizione, 1, 1))
            End If

        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex))
        End Try
        Return uscita
    End Function

#End Region

#Region "Funzioni Varianti - Descrizioni"

    ''' <summary>
    ''' Decodes an encoded description. Part 0 is a one-character prefix plus the main text. Each
    ''' further "§" part has a 16-char variant code, a sign at char 17, a count digit at 18, euros
    ''' at 19–21 and cents at 22–23. Example "ONION" padded to 16 + "+2" + "00150" shows a new line
    ''' "      ++ &lt;name&gt; (+1.50 €)". With "-1" and "00075" it shows "      - &lt;name&gt;
    ''' (-0.75 €)". A null input is caught and gives "".
    ''' </summary>
    Private Function GetDescrizioneVisualizzata(ByVal descrizioneCodificata As String, Optional ByVal onlyFirst As Boolean = False) As String

        Dim descrizioneVisualizzata As String = ""

        Try
            Dim partiDescrizione() As String = descrizioneCodificata.Split("§")

            If Not IsNothing(partiDescrizione) Then

                ' onlyFirst returns just the main text, the same result as GetDescrizioneSemplice.
                If onlyFirst = True Then
                    descrizioneVisualizzata = Mid(partiDescrizione(0), 2)
                Else

                    For i As Integer = 0 To UBound(partiDescrizione)

                        'primo tratto della descrizione
                        If i = 0 Then
                            descrizioneVisualizzata = Mid(partiDescrizione(0), 2)
                        Else
                            'quantità
                            Dim denominazione As String = GetDenominazioneVariante(Mid(partiDescrizione(i), 1, 16))
                            ' The digit at char 18 is the count of + or − marks; a "-" at char 17
                            ' makes it negative, and any other character leaves it positive.
                            Dim segnoVariante As Integer = CInt(Mid(partiDescrizione(i), 18, 1))
                            If Mid(partiDescrizione(i), 17, 1) = "-" Then segnoVariante = -segnoVariante
                            ' Euros and cents are joined, e.g. "012" and "35" give 12.35; the
                            ' price takes the sign of the count.
                            Dim prezzoVariante As Decimal = CDbl(Mid(partiDescrizione(i), 19, 3)) + CDec(Mid(partiDescrizione(i), 22, 2)) / 100
                            If segnoVariante < 0 Then
                                prezzoVariante = -prezzoVariante
                            End If

                            ' A variant whose name lookup gives "" (unknown code or lookup error)
                            ' is left out of the text entirely.
                            If denominazione <> "" Then
                                ' A zero count shows only the name, with no marks and no price,
                                ' even when the price is nonzero.
                                If segnoVariante > 0 Then
                                    Dim strPrezzoExtraPlus As String
                                    strPrezzoExtraPlus = IIf(prezzoVariante <> 0, " (+" & Format(CDec(prezzoVariante), "0.00") & " €)", "")
                                    descrizioneVisualizzata = descrizioneVisualizzata & vbNewLine & "      " & New String("+", segnoVariante) & " " & denominazione & strPrezzoExtraPlus

                                ElseIf segnoVariante = 0 Then
                                    descrizioneVisualizzata = descrizioneVisualizzata & vbNewLine & "      " & denominazione

                                Else
                                    Dim strPrezzoExtraMeno As String
                                    strPrezzoExtraMeno = IIf(prezzoVariante <> 0, " (" & Format(CDec(prezzoVariante), "0.00") & " €)", "")
                                    descrizioneVisualizzata = descrizioneVisualizzata & vbNewLine & "      " & New String("-", -segnoVariante) & " " & denominazione & strPrezzoExtraMeno

                                End If
                            End If
                        End If

                    Next
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex))
        End Try

        Return descrizioneVisualizzata

    End Function

    '' 2012/08/09: restituisce la descrizione composta dalla sola parte principale. 
    '' Usata specificamente per la stampa delle comande a reparti.
    ''  con la nuova procedura l' utente può modificare la descrizione standard (deve
    ''  essere possibile usare la composizione con cura eccettera eccetera ma poi può
    ''  cambiare a mano)
    Private Function GetDescrizioneSemplice(ByVal descrizioneCodificata As String) As String

        ' Drops the prefix character and all variant parts, e.g. "2Coffee§..." gives "Coffee"; on
        ' error "" is returned.
        Dim descrizioneVisualizzata As String = ""

        Try
            Dim partiDescrizione() As String = descrizioneCodificata.Split("§")

            If Not IsNothing(partiDescrizione) Then
                descrizioneVisualizzata = Mid(partiDescrizione(0), 2)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex))
        End Try
        Return descrizioneVisualizzata
    End Function

    ''' <summary>
    ''' Reads the display name of a variant by its 16-char code through an output parameter. Returns
    ''' "" when the value is DBNull or the call fails. Each call opens its own connection, so a
    ''' description with N variants makes N lookups.
    ''' </summary>
    Private Function GetDenominazioneVariante(ByVal codiceVariante As String) As String

        Dim cnTemp As New SqlConnection
        Dim denominazioneVariante As String = ""

        Try

            cnTemp.ConnectionString = GestioneDB.getStringConnection
            cnTemp.Open()

            Dim arrPar(1) As SqlClient.SqlParameter
            arrPar(0) = GestioneDB.GetPar__IN("@codice", codiceVariante, SqlDbType.NChar, 16)
            arrPar(1) = GestioneDB.GetPar_OUT("@denominazione", "", SqlDbType.VarChar, 200)

            Dim trn As SqlTransaction = Nothing

            GestioneDB.EseguiSPInTransazione(cnTemp, trn, "SP_VARIANTI_GET_DENOMINAZIONE_BY_CODICE", arrPar, 0)

            If Not IsDBNull(arrPar(1).Value) Then
                denominazioneVariante = CStr(arrPar(1).Value)
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex))
        Finally
            ' DestroyConnection runs on both the success and the error path.
            GestioneDB.DestroyConnection(cnTemp)
        End Try

        Return denominazioneVariante
    End Function

    ''' <summary>
    ''' Adds up the signed prices of all variant parts and ignores the main part. The count sets
    ''' only the sign and does not multiply the price: "+2" with "00150" adds 1.50 (not 3.00), and
    ''' "-1" with "00075" subtracts 0.75, for a total of 0.75.
    ''' </summary>
    Private Function GetPrezzoTotaleVariantiByDescrizione(ByVal descrizione As String) As Decimal

        Dim outValue As Decimal = 0
        Try

            Dim partiDescrizione() As String = descrizione.Split("§")

            If Not IsNothing(partiDescrizione) Then

                For i As Integer = 0 To UBound(partiDescrizione)
                    If i > 0 Then
                        Dim segnoVariante As Integer = CInt(Mid(partiDescrizione(i), 18, 1))
                        If Mid(partiDescrizione(i), 17, 1) = "-" Then segnoVariante = -segnoVariante
                        Dim prezzoVariante As Decimal = CDbl(Mid(partiDescrizione(i), 19, 3)) + CDec(Mid(partiDescrizione(i), 22, 2)) / 100
                        If segnoVariante < 0 Then
                            prezzoVariante = -prezzoVariante
                        End If
                        outValue = outValue + prezzoVariante
                    End If

                Next
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex))
        End Try
        Return outValue
    End Function

#End Region

#Region "Evidenziazione riga"
    ''' <summary>
    ''' Evidenzia la prima riga del datagrid
    ''' </summary>
    Private Sub FirstRowSelected()
        Try
            With _gridDataNEW
                ' Selects nothing when the grid is empty. The first row is also made current, as the
                ' bound grid does by itself on Windows (Mono leaves no current cell): the edits of
                ' "the current article" (price, quantity, description) read CurrentRow.
                If .RowCount > 0 Then
                    ' First throws when row 0 has no visible cell; that error is reported by the
                    ' Catch below.
                    .CurrentCell = .Rows(0).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
                    .Rows(0).Selected = True
                End If
            End With
            ' The selection-changed flag is cleared after the programmatic selection, as
            ' AddRigaDTScontrino also does.
            _bufferSelezioneCambiata = False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex))
        End Try
    End Sub

#End Region

#Region "Funzione pubblica usata da Ctrlremoto.vb"
    ''' <summary>
    ''' Deletes the grid's current line on a remote-control command. Fidelity is removed first, even
    ''' when the grid is empty and the method just refocuses and returns. For a line with kitchen
    ''' quantity, it prints a deletion notice and records the line before deleting it, then reloads
    ''' the bill.
    ''' </summary>
    Public Sub CTRLREMOTO_CancellaRiga()
        Try
            'cancello la fidelity sul cliente
            Call rimuoviFidelity()

            If _gridDataNEW.Rows.Count = 0 Then
                Call REFOCUS(Nothing, Nothing)
                Exit Sub
            End If

            'codice piu aggiunta per minibar non mandare in errore il programma
            If _gridDataNEW.Rows.Count = 1 Then
                ' With only one line left, the article-count box is cleared before the delete.
                _txtArticoliNumber.Text = ""
            End If

            ' The current grid row index is used as the _tbScontrino index, which holds only while
            ' both are in the same order; with no current row the error is caught below.
            Dim rigaSelezionata As Integer = _gridDataNEW.CurrentRow.Index

            '' variabile che indica il progressivo dell'articolo da cancellare
            Dim IDRiga As Long = _tbScontrino.Rows.Item(rigaSelezionata).Item("IDRIGA")

            Dim quantitaComanda As Decimal = 0
            Dim codiceRiga As String = ""
            Dim descrizioneRiga As String = ""
            Dim IDRigaComanda As Long = -1

            GetQuantitaComanda_byRiga(IDRiga, quantitaComanda, codiceRiga, descrizioneRiga, IDRigaComanda)

            ' quantitaComanda stays 0 unless GetQuantitaComanda_byRiga sets it; a positive value
            ' leads to the printed deletion notice with the decoded description and the
            ' WriteInSontriniOperatori call, both before DelRecordInScontrino.
            If quantitaComanda > 0 Then
                STAMPA_MSG_PRODOTTO_ELIMINATO(GetDescrizioneVisualizzata(descrizioneRiga), codiceRiga, quantitaComanda, IDRigaComanda, _VG_UTENTE_nome)
                'Inserisco il prodotto in Sontri Operatori.
                'Scelto di inserirlo non del tutto (SOLO PARTE RELATIVA ALLE STAMPE) in quanto non vengono inserite tutte le info su spunta comanda.
                WriteInSontriniOperatori(IDRiga)
            End If

            '' tolgo l'articolo dal parcheggio.
            DelRecordInScontrino(IDRiga)

            ' The bill is reloaded from the database so the grid reflects the deletion, rather
            ' than removing the row only from _tbScontrino.
            Call FillConto(_idCA, False)

            ' Turning the timer off and on again restarts its interval, so the subtotal display
            ' waits a full period from this delete.
            _timerSubtotaleDisplay.Enabled = False
            _timerSubtotaleDisplay.Enabled = True

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex))
        End Try
    End Sub
#End Region

#End Region

End Class
