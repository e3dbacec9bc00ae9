' Deletes a beach booking, pages a strip of four accessory controls, scrolls the map, and adds or
' removes umbrellas, cabins and sites on the map in its special mode. All of this works on the
' shared _structIMPEGNO booking and the shared _conn connection. Deletion runs five stored
' procedures in one transaction and commits only if each leaves its error flag at 0. Accessories
' are loaded into _structIMPEGNO.Accessori, _firstIndexElement rotates which four of them the
' controls show, and control edits flow back into the same slots through structureChanged. Map
' clicks arrive as numeric codes: the thousands band picks the object kind, a stored procedure
' turns the number into a code, the matching booking list is changed, and aggiornaMappa pushes the
' lists back to the map.
Imports System.Data.SqlClient
Imports ElriTor
Imports ConsoleIxnedor

Partial Public Class SpiaggiaPrenotazioni
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni"

#End Region

#Region "Metodi"
    ''' <summary>
    ''' Deletes the sites of one client's booking inside the caller's transaction. errCode is
    ''' written only on failure, where it becomes -1, so the caller must set it to 0 before the call
    ''' and test it after.
    ''' </summary>
    Private Sub DeleteSitiClienti(ByRef pCmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer, ByVal codCli As String, ByVal codImp As String)
        Try
            With pCmd
                ' The caller passes the same command object to every delete step, so the previous
                ' step's parameters are cleared before this procedure's parameters are added.
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_DELETE_SITI_CLIENTI"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(pCmd, "@codecliente", ParameterDirection.Input, codCli, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(pCmd, "@codeimpegno", ParameterDirection.Input, codImp, SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the accessories of one client's booking inside the caller's transaction. Like the
    ''' other delete steps, it sets errCode to -1 only when an exception is caught.
    ''' </summary>
    Private Sub DeleteAccessoriClienti(ByRef pCmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer, ByVal codCli As String, ByVal codImp As String)
        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_DELETE_ACCESSORI_CLIENTI"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(pCmd, "@codecliente", ParameterDirection.Input, codCli, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(pCmd, "@codeimpegno", ParameterDirection.Input, codImp, SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Deletion runs only when the current booking has a code. With an empty code, the click does
    ''' nothing.
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        If _structIMPEGNO.Codice = "" Then

        Else
            proceduraDiEliminazione()
        End If

    End Sub

    ''' <summary>
    ''' Removes the current booking and everything tied to it, but only when CheckIsEmpty returns
    ''' False.
    ''' </summary>
    Private Sub proceduraDiEliminazione()
        Dim pCmd As SqlCommand = Nothing
        If Not CheckIsEmpty() Then
            Try
                Dim cliRecord As Integer = 0

                If IsNothing(_conn) Then
                    _conn = New SqlConnection()
                End If
                ' The connection string is set again before every Open. A SqlConnection refuses a
                ' new string while open, so every method that uses _conn must leave it closed when
                ' it returns.
                _conn.ConnectionString = getStringConnection()
                _conn.Open()
                Dim trans As SqlTransaction
                ' All five deletes share this transaction and the cliRecord flag, which starts at
                ' 0. Any step that sets it non-zero rolls back everything already deleted. Commit
                ' is reached only when every step has succeeded. Exit Sub still runs the Finally
                ' block, so the connection is closed on every path.
                trans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
                ' One command object is reused by all five steps. Each step rebinds it to trans
                ' and clears its parameters.
                pCmd = _conn.CreateCommand
                DeleteImpegno(pCmd, trans, cliRecord)
                If cliRecord <> 0 Then
                    trans.Rollback()
                    Exit Sub
                End If
                ' The umbrella, cabin, accessory and site deletes are keyed by the client code and
                ' the booking code, both read from _structIMPEGNO.
                DeleteOmbrelloniClienti(pCmd, trans, cliRecord, _structIMPEGNO.Cliente.Codice, _structIMPEGNO.Codice)
                If cliRecord <> 0 Then
                    trans.Rollback()
                    Exit Sub
                End If
                DeleteCabineClienti(pCmd, trans, cliRecord, _structIMPEGNO.Cliente.Codice, _structIMPEGNO.Codice)
                If cliRecord <> 0 Then
                    trans.Rollback()
                    Exit Sub
                End If
                DeleteAccessoriClienti(pCmd, trans, cliRecord, _structIMPEGNO.Cliente.Codice, _structIMPEGNO.Codice)
                If cliRecord <> 0 Then
                    trans.Rollback()
                    Exit Sub
                End If
                DeleteSitiClienti(pCmd, trans, cliRecord, _structIMPEGNO.Cliente.Codice, _structIMPEGNO.Codice)
                If cliRecord <> 0 Then
                    trans.Rollback()
                    Exit Sub
                End If
                trans.Commit()
                ' After the commit, the form is reset: the company-name box is cleared, the
                ' booking structure is reinitialized and the form mode is set back.
                Call CheckConnection(_conn)
                Call Clear(_txtRagioneSociale)
                inizializzaStrutturaIMPEGNO()
                impostaModalitaForm(True)
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
            Finally
                If Not IsNothing(_conn) Then
                    If _conn.State <> ConnectionState.Closed Then
                        _conn.Close()
                    End If
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletes the booking row, taking its code from _structIMPEGNO rather than from a parameter.
    ''' As with the other steps, errCode becomes -1 only on an exception.
    ''' </summary>
    Private Sub DeleteImpegno(ByRef pCmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer)
        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_DELETE_IMPEGNI"
                .CommandType = CommandType.StoredProcedure
                ' The booking itself is removed first, by its own code. Its umbrellas, cabins,
                ' accessories and sites follow, keyed by client and booking code.
                OLD_FUNCTION.AddParameter(pCmd, "@code", ParameterDirection.Input, _structIMPEGNO.Codice, SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the accessory list for the booking from the full accessory catalogue, then resets
    ''' the strip so it starts at the first element.
    ''' </summary>
    Private Sub CaricaDinamicamenteMatricePrenotazioniAccessori()
        ' The loader appends to the array it is given, so clearing the array first keeps an old
        ' list from being extended.
        _structIMPEGNO.Accessori = Nothing
        'elementi
        CaricaElencoAccessoriNonImpostati(_structIMPEGNO.Accessori)
        If IsNothing(_structIMPEGNO.Accessori) = False Then
            ' UBound is one less than the count, so a list of 6 accessories gives _elementNumber
            ' 6. A list left as Nothing gives 0.
            _elementNumber = UBound(_structIMPEGNO.Accessori) + 1
        Else
            _elementNumber = 0
        End If
        _firstIndexElement = 0
        'nastro
        VisualizzaControlliNastroSecondoNumeroElementi()
        'nastro2
        AssociaMatriceAiControlliAccessori()
    End Sub

    ''' <summary>
    ''' Appends one blank booking entry to matriceToLoad for each row the catalogue procedure
    ''' returns. Only the accessory code and image come from the row. Client, quantity and periods
    ''' start empty, and the date is the current time. If an exception is caught, the entries
    ''' already appended stay in the array.
    ''' </summary>
    Private Sub CaricaElencoAccessoriNonImpostati(ByRef matriceToLoad As CostantiSpiaggia.PrenotazioneAccessorio_Spiaggia())
        Dim cmd As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection()
            End If
            _conn.ConnectionString = getStringConnection()
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_FULL_ACCESSORI"
                .CommandType = CommandType.StoredProcedure
                Dim dr As SqlDataReader = .ExecuteReader
                Dim posizione As Integer = 0
                While dr.Read
                    ' The array grows by one slot per row, and the new slot is always the last
                    ' one, at index UBound.
                    aggiungiElementoMatricePrenotazioniAccessorio(matriceToLoad)
                    posizione = UBound(matriceToLoad)
                    matriceToLoad(posizione).CodiceAccessorio = dr.Item("CODACCESSORIO")
                    matriceToLoad(posizione).Immagine = dr.Item("IMAGE")
                    matriceToLoad(posizione).CodiceCliente = ""
                    matriceToLoad(posizione).GiornoPrenotazione = Now
                    matriceToLoad(posizione).Quantita = 0
                    matriceToLoad(posizione).PeriodiImpegno = Nothing
                End While
                dr.Close()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Call CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' The strip has four controls, and each one is shown only when enough elements exist to fill
    ''' it. For example, with 2 accessories only _acc00 and _acc01 are visible.
    ''' </summary>
    Private Sub VisualizzaControlliNastroSecondoNumeroElementi()
        _acc00.Visible = (_elementNumber > 0)
        _acc01.Visible = (_elementNumber > 1)
        _acc02.Visible = (_elementNumber > 2)
        _acc03.Visible = (_elementNumber > 3)
    End Sub

    ''' <summary>
    ''' Writes the visible controls' bookings back into the array, walking the indexes in the same
    ''' rotated order AssociaMatriceAiControlliAccessori used to fill them. This keeps each control
    ''' tied to the slot it shows.
    ''' </summary>
    Private Sub SalvaDatiControlliNellaMatrice()
        Dim indice As Integer = _firstIndexElement
        If _elementNumber > 0 Then
            _structIMPEGNO.Accessori(indice) = _acc00.PrenotazioneAccessorio
        End If
        If _elementNumber > 1 Then
            ' The index wraps past the end of the list. With 6 elements and _firstIndexElement 4,
            ' the four controls map to slots 4, 5, 0 and 1.
            Call incrementaIndicePrimoElemento(indice, _elementNumber)
            _structIMPEGNO.Accessori(indice) = _acc01.PrenotazioneAccessorio
        End If
        If _elementNumber > 2 Then
            Call incrementaIndicePrimoElemento(indice, _elementNumber)
            _structIMPEGNO.Accessori(indice) = _acc02.PrenotazioneAccessorio
        End If
        If _elementNumber > 3 Then
            Call incrementaIndicePrimoElemento(indice, _elementNumber)
            _structIMPEGNO.Accessori(indice) = _acc03.PrenotazioneAccessorio
        End If
    End Sub

    ''' <summary>
    ''' Fills each visible control with the booking code and the accessory entry at its rotated
    ''' position, starting from _firstIndexElement. Controls beyond _elementNumber are not touched.
    ''' </summary>
    Private Sub AssociaMatriceAiControlliAccessori()
        Dim indice As Integer = _firstIndexElement
        If _elementNumber > 0 Then
            _acc00.CodiceImpegno = _structIMPEGNO.Codice
            _acc00.PrenotazioneAccessorio = _structIMPEGNO.Accessori(indice)
        End If
        If _elementNumber > 1 Then
            Call incrementaIndicePrimoElemento(indice, _elementNumber)
            _acc01.CodiceImpegno = _structIMPEGNO.Codice
            _acc01.PrenotazioneAccessorio = _structIMPEGNO.Accessori(indice)
        End If
        If _elementNumber > 2 Then
            Call incrementaIndicePrimoElemento(indice, _elementNumber)
            _acc02.CodiceImpegno = _structIMPEGNO.Codice
            _acc02.PrenotazioneAccessorio = _structIMPEGNO.Accessori(indice)
        End If
        If _elementNumber > 3 Then
            Call incrementaIndicePrimoElemento(indice, _elementNumber)
            _acc03.CodiceImpegno = _structIMPEGNO.Codice
            _acc03.PrenotazioneAccessorio = _structIMPEGNO.Accessori(indice)
        End If
    End Sub

    ''' <summary>
    ''' Advances the index by one and wraps to 0 when it reaches the count. With 5 elements, index 4
    ''' becomes 5 and then 0.
    ''' </summary>
    Private Sub incrementaIndicePrimoElemento(ByRef indice As Integer, ByVal numeroElementi As Integer)
        indice = indice + 1
        If indice = numeroElementi Then
            indice = 0
        End If
    End Sub

    ''' <summary>
    ''' Moves the index back by one and wraps to the last slot when it goes below 0. With 5
    ''' elements, index 0 becomes -1 and then 4.
    ''' </summary>
    Private Sub decrementaIndicePrimoElemento(ByRef indice As Integer, ByVal numeroElementi As Integer)
        indice = indice - 1
        If indice < 0 Then
            indice = numeroElementi - 1
        End If
    End Sub

    ''' <summary>
    ''' Scrolls the strip one place back: the starting index moves and all visible controls are
    ''' refilled from the array.
    ''' </summary>
    Private Sub _bnScorriIndietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnScorriIndietro.Click
        decrementaIndicePrimoElemento(_firstIndexElement, _elementNumber)
        AssociaMatriceAiControlliAccessori()
    End Sub



    ''' <summary>
    ''' Scrolls the strip one place forward. The list is circular, so scrolling forward past the
    ''' last element shows the first one again.
    ''' </summary>
    Private Sub _bnScorriAvanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnScorriAvanti.Click
        incrementaIndicePrimoElemento(_firstIndexElement, _elementNumber)
        AssociaMatriceAiControlliAccessori()
    End Sub

    ''' <summary>
    ''' Any change inside one of the four accessory controls saves all visible controls back into
    ''' _structIMPEGNO.Accessori. This keeps the array current before the next scroll refills the
    ''' controls.
    ''' </summary>
    Private Sub gestioneCambioDati(ByVal sender As Object) Handles _acc02.structureChanged, _acc01.structureChanged, _acc00.structureChanged, _acc03.structureChanged
        SalvaDatiControlliNellaMatrice()
    End Sub

    'gestione matrice
    Private Sub aggiungiElementoMatricePrenotazioniAccessorio(ByRef matriceOggetti As CostantiSpiaggia.PrenotazioneAccessorio_Spiaggia())
        ' Adds one slot at the end of the array and keeps the existing items. An array of 3 items
        ' (UBound 2) is redimensioned to upper bound 3, giving 4 items. A Nothing array becomes a
        ' single-slot array.
        Dim lunghezzaMatrice As Integer = 0
        If IsNothing(matriceOggetti) = False Then
            lunghezzaMatrice = UBound(matriceOggetti) + 1
        End If
        ReDim Preserve matriceOggetti(lunghezzaMatrice)
    End Sub

    ''' <summary>
    ''' Removes the item at indiceElemento by shifting the later items one place left and dropping
    ''' the last slot. An index outside 0..UBound, or a Nothing array, leaves the array unchanged.
    ''' </summary>
    Private Sub rimuoviElementoMatricePrenotazioneAccessorio(ByRef matriceOggetti As CostantiSpiaggia.PrenotazioneAccessorio_Spiaggia(), ByVal indiceElemento As Integer)
        If IsNothing(matriceOggetti) = False AndAlso (indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti)) Then
            If UBound(matriceOggetti) > 0 Then
                For i As Integer = indiceElemento To UBound(matriceOggetti) - 1
                    matriceOggetti(i) = matriceOggetti(i + 1)
                Next
                ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
            Else
                ' Removing the only item sets the array to Nothing, not to an empty array, because
                ' the add, remove and search helpers all treat Nothing as the empty list.
                matriceOggetti = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds one slot at the end of a period array, with the same growth rule as the accessory
    ''' version: Nothing becomes one slot.
    ''' </summary>
    Private Sub aggiungiElementoMatricePeriodi(ByRef matriceOggetti As CostantiSpiaggia.PeriodoImpegno())
        Dim lunghezzaMatrice As Integer = 0
        If IsNothing(matriceOggetti) = False Then
            lunghezzaMatrice = UBound(matriceOggetti) + 1
        End If
        ReDim Preserve matriceOggetti(lunghezzaMatrice)
    End Sub

    ''' <summary>
    ''' Adds one empty slot at the end of a string list. The caller fills it through UBound right
    ''' after the call.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe As String())
        Dim lunghezzaMatrice As Integer = 0
        If IsNothing(matriceStringhe) = False Then
            lunghezzaMatrice = UBound(matriceStringhe) + 1
        End If
        ReDim Preserve matriceStringhe(lunghezzaMatrice)
    End Sub

    ''' <summary>
    ''' Removes one code from a string list. For example, removing index 1 from A, B, C shifts C
    ''' left and leaves A, C.
    ''' </summary>
    Private Sub rimuoviElementoMatriceStringhe(ByRef matriceStringhe As String(), ByVal indiceElemento As Integer)
        If IsNothing(matriceStringhe) = False AndAlso (indiceElemento > -1 And indiceElemento <= UBound(matriceStringhe)) Then
            If UBound(matriceStringhe) > 0 Then
                For i As Integer = indiceElemento To UBound(matriceStringhe) - 1
                    matriceStringhe(i) = matriceStringhe(i + 1)
                Next
                ReDim Preserve matriceStringhe(UBound(matriceStringhe) - 1)
            Else
                matriceStringhe = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the index of the first item equal to elementoDaCercare, or -1 when the item is
    ''' absent or the list is Nothing. Callers test for -1 before removing.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe As String(), ByVal elementoDaCercare As String) As Integer
        Dim posizioneElemento As Integer = -1
        If IsNothing(matriceStringhe) = False Then
            For i As Integer = 0 To UBound(matriceStringhe)
                If matriceStringhe(i) = elementoDaCercare Then
                    posizioneElemento = i
                    Exit For
                End If
            Next
        End If
        Return posizioneElemento
    End Function

#End Region

#Region "scroll"

    ''' <summary>
    ''' Each scroll-bar unit moves the map 10 pixels. The offset is negative, so a value of 7 puts
    ''' the map's X at -70 and slides it left.
    ''' </summary>
    Private Sub _oriScrollBar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles _oriScrollBar.Scroll
        _ctrlMappa.Location = New Point(-_oriScrollBar.Value * 10, _ctrlMappa.Location.Y)
    End Sub

    ''' <summary>
    ''' Vertical counterpart: a value of 7 puts the map's Y at -70, and its X is kept.
    ''' </summary>
    Private Sub _verScrollBar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles _verScrollBar.Scroll
        _ctrlMappa.Location = New Point(_ctrlMappa.Location.X, -_verScrollBar.Value * 10)
    End Sub
#End Region

#Region "Controllo Mappa Codice in modlita' speciale"

    ''' <summary>
    ''' Handles a click on a map object in special mode. Clicking a selected object removes its code
    ''' from the booking's list. Clicking an unselected object adds its code only when statoOggetto
    ''' is -10. Any other state changes nothing.
    ''' </summary>
    Private Sub _ctrlMappa_oggettoClickSpecialMode(ByVal codiceOggetto As Integer, ByVal statoOggetto As Integer, ByVal selezionato As Boolean) Handles _ctrlMappa.oggettoClickSpecialMode
        ' A code outside the three bands gives type 0, which matches no case, so the click is
        ' ignored.
        Select Case getTipoOggettoByCodiceNumerico(codiceOggetto)
            Case 1 'ombrello
                If selezionato Then 'rimuovo
                    ' Subtracting the band base gives the object's number: code 1023 looks up
                    ' umbrella number 23 through a stored procedure call. The map is refreshed
                    ' even when the code was not in the list.
                    Dim indice As Integer = ricercaElementoMatriceStringhe(_structIMPEGNO.Ombrelloni, getCodiceOmbrelloneByNumero(codiceOggetto - 1000))
                    If indice > -1 Then
                        rimuoviElementoMatriceStringhe(_structIMPEGNO.Ombrelloni, indice)
                    End If
                    aggiornaMappa()
                Else 'aggiungo
                    If statoOggetto = -10 Then
                        'libero
                        aggiungiElementoMatriceStringhe(_structIMPEGNO.Ombrelloni)
                        ' The new slot created by the append is always at UBound, so it receives
                        ' the resolved umbrella code.
                        _structIMPEGNO.Ombrelloni(UBound(_structIMPEGNO.Ombrelloni)) = getCodiceOmbrelloneByNumero(codiceOggetto - 1000)
                        aggiornaMappa()
                    Else
                        'occupato?
                    End If
                End If
            Case 2 'cabina
                If selezionato Then 'rimuovo
                    Dim indice As Integer = ricercaElementoMatriceStringhe(_structIMPEGNO.Cabine, getCodiceCabinaByNumero(codiceOggetto - 2000))
                    If indice > -1 Then
                        rimuoviElementoMatriceStringhe(_structIMPEGNO.Cabine, indice)
                    End If
                    aggiornaMappa()
                Else 'aggiungo
                    If statoOggetto = -10 Then
                        'libero
                        aggiungiElementoMatriceStringhe(_structIMPEGNO.Cabine)
                        _structIMPEGNO.Cabine(UBound(_structIMPEGNO.Cabine)) = getCodiceCabinaByNumero(codiceOggetto - 2000)
                        aggiornaMappa()
                    Else
                        'occupato?
                    End If
                End If
            Case 3 'sito
                If selezionato Then 'rimuovo
                    Dim indice As Integer = ricercaElementoMatriceStringhe(_structIMPEGNO.Siti, getCodiceSitoByNumero(codiceOggetto - 3000))
                    If indice > -1 Then
                        rimuoviElementoMatriceStringhe(_structIMPEGNO.Siti, indice)
                    End If
                    aggiornaMappa()
                Else 'aggiungo
                    If statoOggetto = -10 Then
                        'libero
                        aggiungiElementoMatriceStringhe(_structIMPEGNO.Siti)
                        _structIMPEGNO.Siti(UBound(_structIMPEGNO.Siti)) = getCodiceSitoByNumero(codiceOggetto - 3000)
                        aggiornaMappa()
                    Else
                        'occupato?
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Pushes the booking's period and code to the map, reloads the map's matrix, then hands it the
    ''' umbrella, cabin and site lists and asks it to refresh the selection. The selection lists are
    ''' assigned only after the reload, and the refresh comes last.
    ''' </summary>
    Private Sub aggiornaMappa()
        _ctrlMappa.inizioPeriodo = _structIMPEGNO.InizioPrenotazione
        _ctrlMappa.finePeriodo = _structIMPEGNO.FinePrenotazione
        _ctrlMappa.codiceImpegno = _structIMPEGNO.Codice
        _ctrlMappa.modalitaInserimento = -250
        _ctrlMappa.modalitaVisualizzazioneNumeri = True
        _ctrlMappa.caricaMatriceMappa()
        _ctrlMappa.matriceOmbrelloniSelezionati = _structIMPEGNO.Ombrelloni
        _ctrlMappa.matriceCabineSelezionati = _structIMPEGNO.Cabine
        _ctrlMappa.matriceSitiSelezionati = _structIMPEGNO.Siti
        _ctrlMappa.aggiornaSelezioneInModalitaSpeciale()
    End Sub

    ''' <summary>
    ''' The map reports an umbrella code it cannot select, and the code is dropped from the
    ''' booking's list if present. The map is not refreshed here.
    ''' </summary>
    Private Sub _ctrlMappa_selectionImpossibleOmbrellone(ByVal codiceoggetto As String) Handles _ctrlMappa.selectionImpossibleOmbrellone
        Dim indice As Integer = ricercaElementoMatriceStringhe(_structIMPEGNO.Ombrelloni, codiceoggetto)
        If indice > -1 Then
            rimuoviElementoMatriceStringhe(_structIMPEGNO.Ombrelloni, indice)
        End If
    End Sub

    ''' <summary>
    ''' Same as the umbrella case, but for a cabin code in _structIMPEGNO.Cabine.
    ''' </summary>
    Private Sub _ctrlMappa_selectionImpossibleCabina(ByVal codiceoggetto As String) Handles _ctrlMappa.selectionImpossibleCabina
        Dim indice As Integer = ricercaElementoMatriceStringhe(_structIMPEGNO.Cabine, codiceoggetto)
        If indice > -1 Then
            rimuoviElementoMatriceStringhe(_structIMPEGNO.Cabine, indice)
        End If
    End Sub

    ''' <summary>
    ''' Same as the umbrella case, but for a site code in _structIMPEGNO.Siti.
    ''' </summary>
    Private Sub _ctrlMappa_selectionImpossibleSito(ByVal codiceoggetto As String) Handles _ctrlMappa.selectionImpossibleSito
        Dim indice As Integer = ricercaElementoMatriceStringhe(_structIMPEGNO.Siti, codiceoggetto)
        If indice > -1 Then
            rimuoviElementoMatriceStringhe(_structIMPEGNO.Siti, indice)
        End If
    End Sub

    ''' <summary>
    ''' Maps the thousands band to an object kind: 1001 to 1999 is umbrella (1), 2001 to 2999 is
    ''' cabin (2), and 3001 to 3999 is site (3). Codes such as 1000, 2000 or 4000 give 0.
    ''' </summary>
    Private Function getTipoOggettoByCodiceNumerico(ByVal codiceNumerico As Integer) As Integer
        Dim tipoOggetto As Integer = 0
        Select Case codiceNumerico
            Case 1001 To 1999
                tipoOggetto = 1
            Case 2001 To 2999
                tipoOggetto = 2
            Case 3001 To 3999
                tipoOggetto = 3
        End Select
        Return tipoOggetto
    End Function

    ''' <summary>
    ''' Resolves a numeric map code to its code string through the band's lookup, using the
    ''' remainder as the number: 2015 Mod 1000 gives cabin number 15. A code outside every band
    ''' returns an empty string without calling the database.
    ''' </summary>
    Private Function getCodiceOggettoByCodiceNumerico(ByVal codiceNumerico As Integer) As String
        Dim codiceReale As String = ""
        Select Case codiceNumerico
            Case 1001 To 1999
                codiceReale = getCodiceOmbrelloneByNumero(codiceNumerico Mod 1000)
            Case 2001 To 2999
                codiceReale = getCodiceCabinaByNumero(codiceNumerico Mod 1000)
            Case 3001 To 3999
                codiceReale = getCodiceSitoByNumero(codiceNumerico Mod 1000)
        End Select
        Return codiceReale
    End Function

    ''' <summary>
    ''' Looks up an umbrella code by its number with a stored procedure that returns the code
    ''' through an output parameter. It returns an empty string when the output is database null or
    ''' when an exception is caught.
    ''' </summary>
    Private Function getCodiceOmbrelloneByNumero(ByVal numero As Integer) As String
        Dim codiceTrovato As String = ""
        Dim cmd As SqlCommand = Nothing
        Dim param As New SqlClient.SqlParameter
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection()
            End If
            _conn.ConnectionString = getStringConnection()
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_GET_CODOMBRELLONE_BYNUMERO"
                .CommandType = CommandType.StoredProcedure
                ' The number is sent as an int, and the code comes back through a 16-character
                ' nchar output parameter, read after ExecuteNonQuery.
                OLD_FUNCTION.AddParameter(cmd, "@numero", ParameterDirection.Input, numero, SqlDbType.Int)
                param = OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                .ExecuteNonQuery()
                If IsDBNull(param.Value) Then
                    codiceTrovato = ""
                Else
                    codiceTrovato = param.Value
                End If
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Call CheckConnection(_conn)
        End Try
        Return codiceTrovato
    End Function

    ''' <summary>
    ''' Cabin counterpart of the umbrella lookup. It opens the shared connection for each call, so
    ''' every map click on a cabin costs one round trip to the database.
    ''' </summary>
    Private Function getCodiceCabinaByNumero(ByVal numero As Integer) As String
        Dim codiceTrovato As String = ""
        Dim cmd As SqlCommand = Nothing
        Dim param As New SqlClient.SqlParameter
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection()
            End If
            _conn.ConnectionString = getStringConnection()
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_GET_CODCABINA_BYNUMERO"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@numero", ParameterDirection.Input, numero, SqlDbType.Int)
                param = OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                .ExecuteNonQuery()
                If IsDBNull(param.Value) Then
                    codiceTrovato = ""
                Else
                    codiceTrovato = param.Value
                End If
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Call CheckConnection(_conn)
        End Try
        Return codiceTrovato
    End Function

    ''' <summary>
    ''' Site counterpart of the umbrella lookup, with the same output-parameter handling and the
    ''' same empty-string result when nothing is found or an error occurs.
    ''' </summary>
    Private Function getCodiceSitoByNumero(ByVal numero As Integer) As String
        Dim codiceTrovato As String = ""
        Dim cmd As SqlCommand = Nothing
        Dim param As New SqlClient.SqlParameter
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection()
            End If
            _conn.ConnectionString = getStringConnection()
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_GET_CODSITO_BYNUMERO"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@numero", ParameterDirection.Input, numero, SqlDbType.Int)
                param = OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                .ExecuteNonQuery()
                If IsDBNull(param.Value) Then
                    codiceTrovato = ""
                Else
                    codiceTrovato = param.Value
                End If
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Call CheckConnection(_conn)
        End Try
        Return codiceTrovato
    End Function
#End Region

End Class
