#Region " Imports "

Imports Retail.G

Imports System.DateTime
Imports System.Data.SqlClient
Imports System.IO

Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.Values
Imports ElriTor.OLD_FUNCTION

Imports LibreriaRegistratori.RegistratoreFiscaleStandard

Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel

#End Region

#Region " FILE DEL FORM : RIPRISTINATO PER CODICE FISCALE NON UNIVOCO "

Partial Public Class A041_Clienti
    Inherits System.Windows.Forms.Form

#Region " Codice "


    '-------------------------------------------------------------------------------------
    '                     gestione formato Fidelity e relazioni
    '-------------------------------------------------------------------------------------
    Private Sub aggiornamentoFidelity()
        If controlloIntegritaDatiFidelity() = True Then

            ' The card at _indexElementOnUpdate is overwritten in place, so a row must have been
            ' selected first. Validation must run before these assignments, because Decimal.Parse
            ' throws on text that is not numeric.
            Dim index As Integer = Me._indexElementOnUpdate

            'aggiornamento oggetto su matrice in memoria
            Me._matriceFidelity(index).euro = Decimal.Parse(Me._txtEuroFidelity.Text)
            Me._matriceFidelity(index).punti = Decimal.Parse(Me._txtPuntiFidelity.Text)
            Me._matriceFidelity(index).valoreCorrente = Decimal.Parse(Me._txtImportoCorrenteFidelity.Text)
            Me._matriceFidelity(index).fidoMassimo = Decimal.Parse(Me._txtFidoFidelity.Text)
            Me._matriceFidelity(index).validitaPeriodica = Me._chkValiditaPeriodicaFidelity.Checked
            Me._matriceFidelity(index).inizioValidita = Me._dtpDataInizioValiditaFidelity.Value
            Me._matriceFidelity(index).fineValidita = Me._dtpDataScadenzaFidelity.Value
            Me._matriceFidelity(index).idTipologia = CInt(Me._codiciTipologieFidelity(Me._cmbTipologiaFidelity.SelectedIndex))
            Me._matriceFidelity(index).idUnita = CInt(Me._codiciUnitaFidelity(Me._cmbUnitaMisuraFidelity.SelectedIndex))
            Me._matriceFidelity(index).immagine = Me._txtImmagineFidelity.Text
            Me._matriceFidelity(index).bonus = Decimal.Parse(Me._txtBonusApplicatoFidelity.Text)
            Me._matriceFidelity(index).sogliaBonus = Decimal.Parse(Me._txtSogliaBonusFidelity.Text)
            Me._matriceFidelity(index).ripetitivo = Me._chkBonusRipetitivoFidelity.Checked
            Me._matriceFidelity(index).stampaTagliando = Me._chkStampaTagliandoFidelity.Checked
            Me._matriceFidelity(index).barcode = Me._txtBarcodeFidelity.Text
            Me._matriceFidelity(index).barcode2D = Me._txtBarcode2DFidelity.Text
            Me._matriceFidelity(index).improntaBiometrica = Me._txtImprontaBiometricaFidelity.Text

            'aggiornamento visualizzazione lista
            Me.aggiornaVisualizzazioneListaCards()
            ' The list is rebuilt before the fields are cleared. The rebuild also resets
            ' _indexElementOnUpdate to -1, so the next save is treated as an insert.
            Me.clearFidelityField()

        End If
    End Sub
    Private Sub aggiornaVisualizzazioneListaCards()

        Dim nuovoElemento As ListViewItem
        ' Rebuilding drops any selection. The index reset below keeps the uniqueness checks from
        ' comparing against a card that is no longer selected.
        Me._lstFidelity.Items.Clear()

        'IMPOSTAZIONE INDICE A -1 PER IL CONTROLLO ALL'INTERNO DELLE FUNZIONI DI CONVALIDA
        Me._indexElementOnUpdate = -1


        ' CONTROLLO DELLA PRESENZA DI DATI ALL'INTERNO DELLA MATRICE FIDELITY IN MEMORIA
        '----------------------------------------------------------------------------------
        If IsNothing(Me._matriceFidelity) = False Then
            'PER TUTTI GLI ELEMENTI NELLA MATRICE DELLA FIDELITY
            For k As Integer = 0 To UBound(Me._matriceFidelity)

                'CREAZIONE DELL'ELEMENTO DELLA MATRICE
                '------------------------------------------------------------------------------------------
                nuovoElemento = New ListViewItem()

                'VALORI ANAGRAFICA
                '----------------------------------------------------
                'con posizionamento
                nuovoElemento.SubItems(0).Text = Me._matriceFidelity(k).barcode.ToString
                nuovoElemento.SubItems.Add(Me.getDescrizioneTipologiaById(Me._matriceFidelity(k).idTipologia))

                'GESTIONE VISUALIZZAZIONE PUNTI PER IL PREPAGATO
                If (Me._matriceFidelity(k).idTipologia = eTipologiaFidelity.PREPAGATO Or Me._matriceFidelity(k).idTipologia = eTipologiaFidelity.PREPAGATO_PLUS) = True Then
                    ' Prepaid types always show 0 in the value column. The stored valoreCorrente
                    ' is not changed here.
                    nuovoElemento.SubItems.Add("0")
                Else
                    nuovoElemento.SubItems.Add(Me._matriceFidelity(k).valoreCorrente.ToString)
                End If


                'INSERIMENTO DELL'ELEMENTO NELLA MATRICE
                '-----------------------------------------------------------------
                Me._lstFidelity.Items.Add(nuovoElemento)

            Next
        End If


    End Sub
    ''' <summary>
    ''' Fidelity card types by IDTIPOLOGIA, as the till (A012) and the card form (B019) read them:
    ''' 1 and 6 are value cards (6 the SCALARE PLUS with its tesoretto), 4 and 5 prepaid.
    ''' </summary>
    Private Enum eTipologiaFidelity
        VALORI = 1
        PUNTI = 2
        PUNTI_PLUS = 3
        PREPAGATO = 4
        PREPAGATO_PLUS = 5
        VALORI_PLUS = 6
    End Enum

    Private Function getDescrizioneTipologiaById(ByVal id As Integer) As String
        Dim descrizione As String = ""
        ' An id not listed here returns an empty description.
        Select Case id
            Case eTipologiaFidelity.PUNTI
                descrizione = _DG("00150567")
            Case eTipologiaFidelity.VALORI
                descrizione = _DG("00150568")
            Case eTipologiaFidelity.VALORI_PLUS
                descrizione = _DG("00150569")
            Case eTipologiaFidelity.PREPAGATO
                descrizione = _DG("00150570")
            Case eTipologiaFidelity.PREPAGATO_PLUS
                descrizione = _DG("00150571")
            Case eTipologiaFidelity.PUNTI_PLUS
                ' PUNTI_PLUS has no text of its own, so it reuses the PUNTI text with " PLUS"
                ' appended.
                descrizione = _DG("00150567") & " PLUS"

        End Select
        Return descrizione
    End Function
    Private Sub _bnAnnullaFidelity_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnullaFidelity.Click
        Me.clearFidelityField()
    End Sub
    Private Sub _lstFidelity_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstFidelity.DoubleClick

        ' The delete acts on the card chosen by the selection event that fires before the
        ' double-click. It does nothing in insert mode, when no card is selected.
        If VisualizzazioneMessaggi.MSG_QUESTION(Libreria_Impostazioni.CANCEL_CONFIRM_REQUEST, True) = False Then Exit Sub
        If Me._modalitaInserimentoCard = False Then

            ' gestione memorizzazione per eliminazione dal DB
            '----------------------------------------------------------------------------------
            If Me._matriceFidelity(Me._indexElementOnUpdate).codice <> "" Then
                'aggiunta controllo elementi non nuovi per rimozione dal DB
                '-------------------------------------------------------------------
                Me.aggiungiElementoMatriceStringhe(Me._matriceFidelityToRemove)
                ' Only cards with a non-empty codice are queued for deletion from the database.
                ' Cards added in this session exist only in memory and are simply dropped from the
                ' array.
                Me._matriceFidelityToRemove(UBound(Me._matriceFidelityToRemove)) = Me._matriceFidelity(Me._indexElementOnUpdate).codice
            End If

            'rimozione effettiva
            Me.rimuoviElementoMatriceFidelity(Me._matriceFidelity, Me._indexElementOnUpdate)

            ' aggiornamento visualizzazione lista cards
            Me.aggiornaVisualizzazioneListaCards()
            Me.clearFidelityField()

            ' When the last card is removed, the excluded-categories grid and the category combo
            ' are emptied, because no card is left to own them.
            If Me._lstFidelity.Items.Count = 0 Then
                Me._dgv_categorieEscluse.DataSource = Nothing
                Me._cmb_categorie.Text = ""
            End If

        End If

    End Sub
    ''' <summary>
    ''' Each failed check shows its own message and stops at the first problem. Dates are not
    ''' validated.
    ''' </summary>
    Private Function controlloIntegritaDatiFidelity() As Boolean
        Try
            ' CONTROLLO SULLE DATE
            ' --------------------------------------------------------------------------
            'nessun tipo di controllo per i clienti Fidelity


            ' CONTROLLO SULL'ID DELLE TIPOLOGIE
            ' --------------------------------------------------------------------------
            If Me._cmbTipologiaFidelity.Text = "" Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00150572"), True)
                Return False
            End If
            If Me._cmbUnitaMisuraFidelity.Text = "" Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00150574"), True)
                Return False
            End If

            ' CONTROLLO SULLA PRESENZA DI TUTTI I VALORI NUMERICI
            ' --------------------------------------------------------------------------
            If IsNumeric(Me._txtEuroFidelity.Text) = False Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00150576"), True)
                Return False
            End If
            If IsNumeric(Me._txtPuntiFidelity.Text) = False Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00150578"), True)
                Return False
            End If
            If IsNumeric(Me._txtImportoCorrenteFidelity.Text) = False Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00150580"), True)
                Return False
            End If
            If IsNumeric(Me._txtFidoFidelity.Text) = False Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00150582"), True)
                Return False
            End If
            If IsNumeric(Me._txtBonusApplicatoFidelity.Text) = False Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00150584"), True)
                Return False
            End If
            If IsNumeric(Me._txtSogliaBonusFidelity.Text) = False Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00150586"), True)
                Return False
            End If

            ' CONTROLLO SULL'UNIVOCITA' DEL BARCODE
            ' --------------------------------------------------------------------------
            If Me.controlloUnivocitaBarcode(Me._txtBarcodeFidelity.Text) = False Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00150588"), True)
                Return False
            End If
            ' Uniqueness is checked before format, so a duplicate gets the uniqueness message even
            ' when its length or prefix is also wrong. A valid barcode is exactly nine characters,
            ' and its first three must equal the prefix returned by getPrefxByTipoFidelity.
            If Len(Me._txtBarcodeFidelity.Text) <> 9 Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00150590"), True)
                Return False
            End If
            If Mid(Me._txtBarcodeFidelity.Text, 1, 3) <> Me.getPrefxByTipoFidelity Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00150592"), True)
                Return False
            End If

            ' CONTROLLO SULL'UNIVOCITA' DEL BARCODE2D
            ' --------------------------------------------------------------------------
            If Me.controlloUnivocitaBarcode2D(Me._txtBarcode2DFidelity.Text) = False Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00150594"), True)
                Return False
            End If


            ' CONTROLLO SULL'UNIVOCITA' DELLE IMPRONTE BIOMETRICHE
            ' --------------------------------------------------------------------------
            If Me.controlloUnivocitaImpronteBiometriche(Me._txtImprontaBiometricaFidelity.Text) = False Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00150596"), True)
                Return False
            End If

            Return True

        Catch ex As Exception
            ' If an exception is caught, no Return runs, so the function gives False, the Boolean
            ' default, and the card is not saved.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function
    Private Function controlloUnivocitaBarcode(ByVal codiceToCheck As String) As Boolean
        ' _indexElementOnUpdate = -1 means a new card is being inserted. Otherwise it is the
        ' position of the card being edited, and keeping that card's own barcode skips every
        ' check. Because VB's Or does not short-circuit, the database query runs even when the
        ' field is empty. An empty barcode is rejected in both branches.
        If Me._indexElementOnUpdate = -1 Then
            ' INSERIMENTO DI UNA NUOVA CARD
            ' controllo sul barcode a DB
            ' controllo sul barcode in matrice e campo vuoto
            If Me.controllaUnivocitaBarcodeInDB(codiceToCheck, 1) = False Or Me.ricercaElementoMatriceFidelityByBarcode(Me._matriceFidelity, codiceToCheck) <> -1 Or codiceToCheck = "" Then Return False
        Else
            ' IN CASO DI MODIFICA SI DEVE CONTROLLARE SE IL BARCODE CORRISPONDE ALL'INDICE DELL'ELEMENTO IN AGGIORNAMENTO
            If Me._matriceFidelity(Me._indexElementOnUpdate).barcode = codiceToCheck Then
                'nessun tipo di controllo
            Else
                ' controllo sul barcode a DB
                ' controllo sul barcode in matrice e campo vuoto
                If Me.controllaUnivocitaBarcodeInDB(codiceToCheck, 1) = False Or Me.ricercaElementoMatriceFidelityByBarcode(Me._matriceFidelity, codiceToCheck) <> -1 Or codiceToCheck = "" Then
                    Return False
                End If
            End If
        End If
        Return True
    End Function
    Private Function controlloUnivocitaBarcode2D(ByVal codiceToCheck As String) As Boolean
        ' Unlike the standard barcode, an empty 2D barcode is always accepted, because the
        ' trailing "And codiceToCheck <> """ cancels the failure. Only non-empty values must be
        ' unique in the list and in the database.
        If Me._indexElementOnUpdate = -1 Then
            ' INSERIMENTO DI UNA NUOVA CARD
            ' controllo sul barcode a DB
            ' controllo sul barcode in matrice e campo vuoto
            If (Me.controllaUnivocitaBarcodeInDB(codiceToCheck, 2) = False Or Me.ricercaElementoMatriceFidelityByBarcode2D(Me._matriceFidelity, codiceToCheck) <> -1) And codiceToCheck <> "" Then Return False
        Else
            ' IN CASO DI MODIFICA SI DEVE CONTROLLARE SE IL BARCODE CORRISPONDE ALL'INDICE DELL'ELEMENTO IN AGGIORNAMENTO
            If Me._matriceFidelity(Me._indexElementOnUpdate).barcode2D = codiceToCheck Then
                'nessun tipo di controllo
            Else
                ' controllo sul barcode a DB
                ' controllo sul barcode in matrice e campo vuoto
                If (Me.controllaUnivocitaBarcodeInDB(codiceToCheck, 2) = False Or Me.ricercaElementoMatriceFidelityByBarcode2D(Me._matriceFidelity, codiceToCheck) <> -1) And codiceToCheck <> "" Then
                    Return False
                End If
            End If
        End If
        Return True
    End Function
    Private Function controlloUnivocitaImpronteBiometriche(ByVal codiceToCheck As String) As Boolean

        ' An empty fingerprint is always accepted, as with the 2D barcode. A non-empty value must
        ' not appear in the list or in the database. Type 3 selects the fingerprint procedure in
        ' controllaUnivocitaBarcodeInDB.
        If Me._indexElementOnUpdate = -1 Then
            ' INSERIMENTO DI UNA NUOVA CARD
            ' controllo sul barcode a DB
            ' controllo sul barcode in matrice e campo vuoto
            If (Me.controllaUnivocitaBarcodeInDB(codiceToCheck, 3) = False Or Me.ricercaElementoMatriceFidelityByImprontaBiometrica(Me._matriceFidelity, codiceToCheck) <> -1) And codiceToCheck <> "" Then Return False
        Else
            ' IN CASO DI MODIFICA SI DEVE CONTROLLARE SE IL BARCODE CORRISPONDE ALL'INDICE DELL'ELEMENTO IN AGGIORNAMENTO
            If Me._matriceFidelity(Me._indexElementOnUpdate).improntaBiometrica = codiceToCheck Then
                'nessun tipo di controllo
            Else
                ' controllo sul barcode a DB
                ' controllo sul barcode in matrice e campo vuoto
                If (Me.controllaUnivocitaBarcodeInDB(codiceToCheck, 3) = False Or Me.ricercaElementoMatriceFidelityByImprontaBiometrica(Me._matriceFidelity, codiceToCheck) <> -1) And codiceToCheck <> "" Then
                    Return False
                End If
            End If
        End If
        Return True
    End Function
    Private Function controllaUnivocitaBarcodeInDB(ByVal codeToFind As String, ByVal barcodeType As Integer) As Boolean

        'INDICATORE DI PRESENZA SU DB
        Dim presenza As Boolean = False

        'RIFERIMENTO AL COMANDO CHE ESEGUE LA QUERY
        Dim cmd As SqlCommand = Nothing

        'RIFERIMENTO AL PARAMETRO RESTITUITO DALLA SP
        Dim parRestituito As New SqlClient.SqlParameter

        Try
            ' The form-level connection is reused across calls, and its connection string is set
            ' again each time before it is opened.
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(Applicativo.BACKOFFICE)

            _conn.Open()

            cmd = _conn.CreateCommand

            With cmd
                ' Type 2 is the 2D barcode and type 3 is the fingerprint. Any other value,
                ' including 1, checks the standard barcode.
                Select Case barcodeType
                    Case 2 ' barcode2D
                        .CommandText = "SP_GET_IF_BARCODE2D_CARD_IS_PRESENT"
                    Case 3 ' impronta biometrica
                        .CommandText = "SP_GET_IF_IMPRONTABIOMETRICA_CARD_IS_PRESENT"
                    Case Else 'barcode standard
                        .CommandText = "SP_GET_IF_BARCODE_CARD_IS_PRESENT"
                End Select
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@codeToFind", ParameterDirection.Input, codeToFind, SqlDbType.NVarChar, 50)
                ' This output parameter receives the procedure's presence flag. It is read back
                ' only after ExecuteNonQuery has run.
                parRestituito = AddParameter(cmd, "@result", ParameterDirection.Output, False, SqlDbType.Bit, 0)

                .ExecuteNonQuery()

                If IsDBNull(parRestituito.Value) = False Then
                    presenza = Boolean.Parse(CStr(parRestituito.Value))

                End If

            End With

        Catch ex As Exception
            'in caso di errore il codice non si considera libero
            presenza = True
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally
            If IsNothing(_conn) = False Then CheckConnection(_conn)
        End Try

        ' The procedure's bit result means "already present", so the value is inverted here: True
        ' means the code is free. presenza starts as False, so a NULL output value also counts as
        ' free.
        Return Not presenza

    End Function

    '-------------------------------------------------------------------------------------------------
    '                     GESTIONE DELLE MATRICI DINAMICHE PER LE CARD FIDELITY
    '-------------------------------------------------------------------------------------------------
    Private Sub aggiungiElementoMatriceFidelity(ByRef matriceOggetti() As Fidelity)
        ' AGGIUNTA DI UN ELEMENTO NELLA MATRICE
        '--------------------------------------------------------
        Dim oldIndex As Integer = 0
        ' A Nothing array grows to one slot. Otherwise it grows by one: UBound 2 becomes ReDim
        ' (3), giving four elements. The new last slot keeps its default value, and the caller
        ' fills it.
        If Not IsNothing(matriceOggetti) Then oldIndex = UBound(matriceOggetti) + 1

        ReDim Preserve matriceOggetti(oldIndex)
    End Sub
    Private Sub rimuoviElementoMatriceFidelity(ByRef matriceOggetti() As Fidelity, ByVal indiceElemento As Integer)
        ' RIMOZIONE DI UN ELEMENTO NEGLI INDICI DELLA MATRICE
        '--------------------------------------------------------
        If Not IsNothing(matriceOggetti) Then
            ' An index outside 0..UBound is ignored, so -1 from a failed search removes nothing.
            If indiceElemento > (-1) And indiceElemento <= UBound(matriceOggetti) Then

                ' The elements after the index shift left by one, then the tail is cut off. For
                ' example, removing index 0 from three cards moves 1 and 2 to 0 and 1, and UBound
                ' becomes 1.
                If UBound(matriceOggetti) > 0 Then
                    For i As Integer = indiceElemento To UBound(matriceOggetti) - 1
                        matriceOggetti(i) = matriceOggetti(i + 1)
                    Next
                    ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                Else
                    ' Removing the only element leaves the array as Nothing rather than empty.
                    ' Every caller therefore tests IsNothing before using UBound.
                    Erase matriceOggetti
                End If

            End If
        End If
    End Sub
    Private Function ricercaElementoMatriceFidelityByCodice(ByRef matriceFidelity() As Fidelity, ByVal elementoDaCercare As String) As Integer
        ' RICERCA DI UN ELEMENTO NELLA MATRICE DELL'ANAGRAFICA DEI CLIENTI
        ' ritorno il valore dell'indice se simile - altrimenti ritorno -1
        '---------------------------------------------------------------------------
        Dim indiceElementoTrovato As Integer = -1

        ' Returns the first matching position, or -1 when there is no match or the array is
        ' Nothing. The other search functions follow the same rule.
        If Not IsNothing(matriceFidelity) Then
            For i As Integer = 0 To UBound(matriceFidelity)
                If matriceFidelity(i).codice = elementoDaCercare Then
                    indiceElementoTrovato = i
                    Exit For
                End If
            Next

        End If

        Return indiceElementoTrovato
        '____________________________________________________________________________

    End Function
    Private Function ricercaElementoMatriceFidelityByBarcode(ByRef matriceFidelity() As Fidelity, ByVal elementoDaCercare As String) As Integer
        ' RICERCA DI UN ELEMENTO NELLA MATRICE DELL'ANAGRAFICA DEI CLIENTI
        ' ritorno il valore dell'indice se simile - altrimenti ritorno -1
        '---------------------------------------------------------------------------
        Dim indiceElementoTrovato As Integer = -1

        If Not IsNothing(matriceFidelity) Then
            For i As Integer = 0 To UBound(matriceFidelity)
                If matriceFidelity(i).barcode = elementoDaCercare Then
                    indiceElementoTrovato = i
                    Exit For
                End If
            Next

        End If

        Return indiceElementoTrovato
        '____________________________________________________________________________
    End Function
    Private Function ricercaElementoMatriceFidelityByBarcode2D(ByRef matriceFidelity() As Fidelity, ByVal elementoDaCercare As String) As Integer
        ' RICERCA DI UN ELEMENTO NELLA MATRICE DELL'ANAGRAFICA DEI CLIENTI
        ' ritorno il valore dell'indice se simile - altrimenti ritorno -1
        '---------------------------------------------------------------------------
        Dim indiceElementoTrovato As Integer = -1

        If Not IsNothing(matriceFidelity) Then
            For i As Integer = 0 To UBound(matriceFidelity)
                If matriceFidelity(i).barcode2D = elementoDaCercare Then
                    indiceElementoTrovato = i
                    Exit For
                End If
            Next

        End If

        Return indiceElementoTrovato
        '____________________________________________________________________________
    End Function
    Private Function ricercaElementoMatriceFidelityByImprontaBiometrica(ByRef matriceFidelity() As Fidelity, ByVal elementoDaCercare As String) As Integer
        ' RICERCA DI UN ELEMENTO NELLA MATRICE DELL'ANAGRAFICA DEI CLIENTI
        ' ritorno il valore dell'indice se simile - altrimenti ritorno -1
        '---------------------------------------------------------------------------
        Dim indiceElementoTrovato As Integer = -1

        If Not IsNothing(matriceFidelity) Then
            For i As Integer = 0 To UBound(matriceFidelity)
                If matriceFidelity(i).improntaBiometrica = elementoDaCercare Then
                    indiceElementoTrovato = i
                    Exit For
                End If
            Next

        End If

        Return indiceElementoTrovato
        '____________________________________________________________________________
    End Function

    '-------------------------------------------------------------------------------------------------
    '                     GESTIONE DELLE MATRICI DINAMICHE PER STRINGHE
    '-------------------------------------------------------------------------------------------------
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        ' AGGIUNTA DI UN ELEMENTO NELLA MATRICE
        '--------------------------------------------------------
        Dim oldIndex As Integer = 0
        If Not IsNothing(matriceStringhe) Then oldIndex = UBound(matriceStringhe) + 1

        ReDim Preserve matriceStringhe(oldIndex)

    End Sub
    Private Sub rimuoviElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal indiceElemento As Integer)
        ' RIMOZIONE DI UN ELEMENTO NEGLI INDICI DELLA MATRICE
        '--------------------------------------------------------
        If Not IsNothing(matriceStringhe) Then
            If indiceElemento > (-1) And indiceElemento <= UBound(matriceStringhe) Then

                ' Same shift-and-shrink as the card array. A single remaining string leaves the
                ' array as Nothing.
                If UBound(matriceStringhe) > 0 Then
                    For i As Integer = indiceElemento To UBound(matriceStringhe) - 1
                        matriceStringhe(i) = matriceStringhe(i + 1)
                    Next
                    ReDim Preserve matriceStringhe(UBound(matriceStringhe) - 1)
                Else
                    Erase matriceStringhe
                End If

            End If
        End If
    End Sub
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer
        ' RICERCA DI UN ELEMENTO NELLA MATRICE DELL'ANAGRAFICA DEI CLIENTI
        ' ritorno il valore dell'indice se simile - altrimenti ritorno -1
        '---------------------------------------------------------------------------
        Dim indiceElementoTrovato As Integer = -1

        If Not IsNothing(matriceStringhe) Then
            For i As Integer = 0 To UBound(matriceStringhe)
                If matriceStringhe(i) = elementoDaCercare Then
                    indiceElementoTrovato = i
                    Exit For
                End If
            Next

        End If

        Return indiceElementoTrovato
        '____________________________________________________________________________

    End Function


    Private Sub _lstFidelity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstFidelity.SelectedIndexChanged
        Try

            If Me._lstFidelity.SelectedIndices.Count > 0 Then

                Me.aggiornaModalitaInserimento(False)

                'valorizzazione parziale dell'indice dell'elemento da aggiornare per usare il controllo sul barcode
                Me._indexElementOnUpdate = Me.ricercaElementoMatriceFidelityByBarcode(Me._matriceFidelity, Me._lstFidelity.SelectedItems.Item(0).Text)

                ' The list's first column is the barcode, so the selected card is found again by
                ' barcode text. This only works while barcodes in _matriceFidelity are unique,
                ' which controlloUnivocitaBarcode enforces on every save. A miss would leave index
                ' at -1, and the array reads below would throw into the Catch.
                Dim index As Integer = Me._indexElementOnUpdate

                Me._dgv_categorieEscluse.Enabled = True
                Me._cmb_categorie.Enabled = True


                'MODALITA' AGGIORNAMENTO CARD begin
                Me._cmbTipologiaFidelity.SelectedIndex = Me._matriceFidelity(index).idTipologia
                ' The stored idTipologia is used directly as the combo position.
                ' aggiornamentoFidelity, however, converts the position back through
                ' _codiciTipologieFidelity, so the combo items must line up with those codes.
                Me._txtEuroFidelity.Text = Me._matriceFidelity(index).euro.ToString

                Me._txtPuntiFidelity.Text = Me._matriceFidelity(index).punti.ToString

                'GESTIONE VISUALIZZAZIONE PUNTI PER IL PREPAGATO
                If (Me._matriceFidelity(index).idTipologia = eTipologiaFidelity.PREPAGATO Or Me._matriceFidelity(index).idTipologia = eTipologiaFidelity.PREPAGATO_PLUS) = True Then
                    Me._txtImportoCorrenteFidelity.Text = "0"
                Else
                    Me._txtImportoCorrenteFidelity.Text = Me._matriceFidelity(index).valoreCorrente.ToString
                End If


                Me._txtFidoFidelity.Text = Me._matriceFidelity(index).fidoMassimo
                Me._chkValiditaPeriodicaFidelity.Checked = Me._matriceFidelity(index).validitaPeriodica
                Me._dtpDataInizioValiditaFidelity.Value = Me._matriceFidelity(index).inizioValidita
                Me._dtpDataScadenzaFidelity.Value = Me._matriceFidelity(index).fineValidita
                ' As with the type combo, idUnita is used directly as the position in
                ' _cmbUnitaMisuraFidelity.
                Me._cmbUnitaMisuraFidelity.SelectedIndex = Me._matriceFidelity(index).idUnita
                Me._txtImmagineFidelity.Text = Me._matriceFidelity(index).immagine.ToString
                Me._txtBonusApplicatoFidelity.Text = Me._matriceFidelity(index).bonus.ToString
                Me._txtSogliaBonusFidelity.Text = Me._matriceFidelity(index).sogliaBonus.ToString
                Me._chkBonusRipetitivoFidelity.Checked = Me._matriceFidelity(index).ripetitivo
                Me._chkStampaTagliandoFidelity.Checked = Me._matriceFidelity(index).stampaTagliando
                Me._txtBarcodeFidelity.Text = Me._matriceFidelity(index).barcode.ToString
                Me._txtBarcode2DFidelity.Text = Me._matriceFidelity(index).barcode2D.ToString
                Me._txtImprontaBiometricaFidelity.Text = Me._matriceFidelity(index).improntaBiometrica.ToString
                ' The remaining credit is computed from the stored values, not from the text
                ' boxes. For example, fidoMassimo 100 and valoreCorrente 30 give 70. This also
                ' holds for prepaid cards, whose current value is shown as "0".
                Me._txtResiduoRossaFidelity.Text = (Me._matriceFidelity(index).fidoMassimo - Me._matriceFidelity(index).valoreCorrente).ToString
                'MODALITA' AGGIORNAMENTO CARD end


            Else
                'IMPOSTAZIONE DELL'INDICE A -1 PER LA MODALITA' INSERIMENTO
                ' presentazione al primo indice di default dei campi dal DB (queste valorizzazioni saranno usate per il controllo
                'di validita' dei dati e per valorizzare l'oggetto temporaneo)
                ' altro insieme di valorizzazioni allo scopo di immetterli all'interno della MATRICE in memoria
                ' (non sono presentabili all'utente tutti i campi utilizzati --> es. codici per indicizzazione su matrici dinamiche)
                Me._indexElementOnUpdate = -1


                'MODALITA' AGGIORNAMENTO CARD begin
                Me._cmbTipologiaFidelity.SelectedIndex = 0
                ' A new card starts at euro 1 and points 1, with both dates set to today. Its
                ' barcode comes from getFirstFreeBarcodeFidelity, so validation usually passes
                ' without typing one.
                Me._txtEuroFidelity.Text = 1
                Me._txtPuntiFidelity.Text = 1
                Me._txtImportoCorrenteFidelity.Text = "0"
                Me._txtFidoFidelity.Text = 0
                Me._chkValiditaPeriodicaFidelity.Checked = False
                Me._dtpDataInizioValiditaFidelity.Value = Now.Date
                Me._dtpDataScadenzaFidelity.Value = Now.Date
                Me._cmbUnitaMisuraFidelity.SelectedIndex = 0
                Me._txtImmagineFidelity.Text = ""
                Me._txtBonusApplicatoFidelity.Text = 0
                Me._txtSogliaBonusFidelity.Text = 0
                Me._chkBonusRipetitivoFidelity.Checked = False
                Me._chkStampaTagliandoFidelity.Checked = True
                Me._txtBarcodeFidelity.Text = Me.getFirstFreeBarcodeFidelity()
                Me._txtBarcode2DFidelity.Text = ""
                Me._txtImprontaBiometricaFidelity.Text = ""
                Me._txtResiduoRossaFidelity.Text = 0
                'MODALITA' AGGIORNAMENTO CARD end

                Me.aggiornaModalitaInserimento(True)

            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub
    Private Sub aggiornaModalitaInserimento(ByVal modalitaInserimento As Boolean)
        ' In edit mode the type, unit, euro, points and all identifying codes are locked. An
        ' update can then change only the values, the dates, the bonus and the image, which is why
        ' the "same code as the edited card" branch of the uniqueness checks is normally taken.
        If modalitaInserimento = True Then

            ' gestione modalita' di visualizzazione card per le accensioni --> La modalita' INSERIMENTO e' attiva
            Me._modalitaInserimentoCard = True
            Me._bnInserisciFidelity.Text = _DG("00150598")

            ' gestione abilitazione dei controlli segmentari
            '------------------------------------------------------------------------
            Me._cmbTipologiaFidelity.Enabled = True
            Me._cmbUnitaMisuraFidelity.Enabled = True

            Me._txtEuroFidelity.ReadOnly = False
            Me._txtPuntiFidelity.ReadOnly = False

            Me._txtBarcodeFidelity.ReadOnly = False
            Me._txtBarcode2DFidelity.ReadOnly = False
            Me._txtImprontaBiometricaFidelity.ReadOnly = False

        Else

            ' gestione modalita' di visualizzazione card per le accensioni --> La modalita' INSERIMENTO non e' attiva
            Me._modalitaInserimentoCard = False
            Me._bnInserisciFidelity.Text = _DG("00150599")

            ' gestione abilitazione dei controlli segmentari
            '------------------------------------------------------------------------
            Me._cmbTipologiaFidelity.Enabled = False
            Me._cmbUnitaMisuraFidelity.Enabled = False

            Me._txtEuroFidelity.ReadOnly = True
            Me._txtPuntiFidelity.ReadOnly = True

            Me._txtBarcodeFidelity.ReadOnly = True
            Me._txtBarcode2DFidelity.ReadOnly = True
            Me._txtImprontaBiometricaFidelity.ReadOnly = True

        End If

    End Sub

    '--------------------------------------------------------------------
    '             FUNZIONI DI UTILITA' FORM CLIENTI
    '--------------------------------------------------------------------
    Private Function getStringaFinoASpazio(ByVal stringa As String) As String
        Dim stringaFinoASpazio As String = ""
        ' Returns the text before the first space, for example "ABC DEF" gives "ABC". Text without
        ' a space is returned whole, and text starting with a space gives "". Len of Nothing is 0,
        ' so Nothing also gives "".
        For i As Integer = 1 To Len(stringa)
            If Mid(stringa, i, 1) = " " Then
                Exit For
            End If

            stringaFinoASpazio = stringaFinoASpazio & Mid(stringa, i, 1)
        Next

        Return stringaFinoASpazio
    End Function

    '--------------------------------------------------------------------
    '             FUNZIONI DI SOTTOSCRIZIONE DELLE IMMAGINI DA UTILIZZARE
    '--------------------------------------------------------------------
    Private Sub _bnImmagineFidelity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnImmagineFidelity.Click
        Try
            Dim percorsoCorrente As String

            ' The path is cleared first, so cancelling the dialog leaves the card with no image.
            Me._txtImmagineFidelity.Text = ""

            ' The file dialog can change the process's current directory. It is saved here and
            ' restored after the dialog, so that relative paths elsewhere still resolve.
            With Me._OpenFile

                ' memorizzo il percorso corrente per poi ripristinarlo
                percorsoCorrente = Directory.GetCurrentDirectory

                .Filter = "File bitmap (.bmp)|*.bmp|JPEG(*.jpg)|*.jpg"
                .InitialDirectory = AppParameters.Path + "\IMMAGINI\ArticoliTouch"
                .Multiselect = False
                .Title = _DG("00150600")

                If .ShowDialog = DialogResult.OK Then
                    Me._txtImmagineFidelity.Text = .FileName
                End If

                ' ripristino il percorso corrente
                Directory.SetCurrentDirectory(percorsoCorrente)

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


#End Region

End Class

#End Region
