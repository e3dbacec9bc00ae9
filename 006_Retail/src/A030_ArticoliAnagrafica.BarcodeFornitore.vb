' Part of the article-master form that handles barcodes, supplier codes, package discards, label
' printing and copying another article's data. Barcode or supplier code entry runs on Enter: a
' stored procedure tells whether the code belongs to a single article or to a package and stores
' the resolved codes in form fields, then the article is loaded through the Articolo property and,
' for packages, the matching list entry is selected and opened. The database lookups share the
' form's _conn field, opening it themselves and handing it to CheckConnection in Finally. Each
' lookup reports failure by setting its ByRef errCode to -1 and never resets it to 0, so callers
' start with 0 and check it before using the result.
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.Values
Imports ElriTor.OLD_FUNCTION


Partial Public Class A030_ArticoliAnagrafica
    Inherits System.Windows.Forms.Form


#Region "Dichiarazioni"

  
#End Region

#Region "Controlli"

    ''' <summary>
    ''' Two checks run before the dialog: the BASE version is rejected outright, and the feature is
    ''' offered only when at least one of the six module flags is set.
    ''' </summary>
    Private Sub _bnScartaConfezioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnScartaConfezioni.Click

        'PROVVISORIO TOLTA CERTIFICAZIONE ENOLOGICA
        If GUARDIAN._Versione = GUARDIAN.Versioni.BASE Then
            VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
            Return
        End If

        If (Not GUARDIAN._Mod_TABACCHI And Not GUARDIAN._Mod_BAR And Not GUARDIAN._Mod_RISTORANTE And Not GUARDIAN._Mod_BEAUTY And Not GUARDIAN._Mod_IXNEDOR And Not GUARDIAN._Mod_MULTIAZIENDA) Then
            VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
            Return
        End If

        Try

            ' The dialog starts from the current stock level and package count, and both are
            ' copied back after it closes whatever way it was closed, so cancelling keeps only
            ' what the dialog itself leaves in those properties. Using disposes the dialog
            ' afterwards.
            Using a029 As New A029_ScartaConfezioniParametri(Me, Nothing, 0, 0, _scartaConfezioni.LivelloGiacenza, _scartaConfezioni.nConf)
            With a029
                .ShowDialog(Me)
                Me._scartaConfezioni.LivelloGiacenza = .LivelloGiacenza
                Me._scartaConfezioni.nConf = .nConfDaScartare
            End With
            End Using

        Catch ex As Exception
            ' TraceErr both logs the exception and supplies the text shown to the user.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try


    End Sub


    'NOTE A033_
    '
    'Cerca l'articolo reale (non provvisorio) sulla base dell'articolo provvisorio trovato in anagrafica.
    'A112 ha una subroutine analoga
    Private Function GetArticoloFromBarcode(ByVal barcode As String, ByRef errCode As Short) As Article

        ' With no matching row the caller gets this empty Article back, not Nothing, so an unknown
        ' barcode cannot be told apart from a found one by the return value alone.
        Dim retValue As New Article
        Dim mySqlCommand As SqlCommand = Nothing

        Try

            Dim myReader As SqlDataReader

            'APRO LA CONNESSIONE
            If IsNothing(_conn) Then
                ' The shared _conn is created once and reused; its connection string is set again
                ' on each call before opening.
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Applicativo.ADMIN)
            _conn.Open()

            'ESEGUO LA QUERY
            mySqlCommand = _conn.CreateCommand
            With mySqlCommand
                .CommandText = "SP_SELECT_ARTICOLI_BYBARCODE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(mySqlCommand, "@barcode", ParameterDirection.Input, barcode, SqlDbType.NChar, 20)
            End With

            myReader = mySqlCommand.ExecuteReader

            ' Each row overwrites the same Article, so if the procedure returns several rows the
            ' last one wins.
            While myReader.Read
                ' CStr, CBool and CDbl throw on a DBNull column, which jumps to the catch with
                ' errCode -1 and leaves the Article only partly filled.
                retValue.Codice = CStr(myReader.Item("CODICE"))
                retValue.Denominazione = CStr(myReader.Item("DENOMINAZIONE"))
                retValue.InPromozione = CBool(myReader.Item("INPROMOZIONE"))
                retValue.Marca = CStr(myReader.Item("MARCA"))
                retValue.Gruppo = CStr(myReader.Item("GRUPPO"))
                retValue.Categoria = CStr(myReader.Item("CATEGORIA"))
                retValue.Fornitore = CStr(myReader.Item("FORNITORE"))
                ' The barcode comes from the input argument, not from the result set.
                retValue.Barcode = barcode
                retValue.InConfezione = CBool(myReader.Item("INCONFEZIONE"))
                retValue.DescrizioneTouchScreen = CStr(myReader.Item("DESCRIZIONETUCH"))
                retValue.Image = CStr(myReader.Item("IMAGE"))
                retValue.Notes = CStr(myReader.Item("ANNOTAZIONI"))
                retValue.CodeArtFornitore = CStr(myReader.Item("CODARTFORNITORE"))
                retValue.PrezzoVendita = CDbl(myReader.Item("PREZZOVENDITA"))
                retValue.PrezzoAcquisto = CDbl(myReader.Item("PREZZO"))
                retValue.Agio = CDbl(myReader.Item("AGIO"))
                retValue.UnitiesInVendita = CStr(myReader.Item("MODEVENDITA")) '###
                retValue.UnitiesInAcquisto = CStr(myReader.Item("MODEACQUISTO"))
                retValue.UnitiesInRiordino = CStr(myReader.Item("UDMRIORDINO"))
                retValue.Peso = CDbl(myReader.Item("PESO"))
                retValue.VenditaLibera = CBool(myReader.Item("VENDITALIBERA"))

            End While

            myReader.Close()
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        Finally
            ' Runs on success and failure alike, so the shared connection is handed back to
            ' CheckConnection even when the query throws.
            CheckConnection(_conn)
        End Try

        Return (retValue)

    End Function

    'NOTE A033_
    '
    'Carica un articolo a partire dal codice in os cercare nell'anagrafica.
    'A112 ha una routine analoga
    Private Function GetArticoloFromCode(ByVal code As String, ByRef errCode As Short) As Article

        ' The search form is only constructed, never shown; it serves as the holder of the
        ' article-loading query. errCode is never assigned here, so callers see whatever value
        ' they passed in.
        Dim myForm As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "", ValueCallerToReturned.NESSUNO, ModalityQuery.NESSUNO, "", Applicativo.ADMIN)

        GetArticoloFromCode = (myForm.GetArticoloFromCode(code))
        myForm = Nothing


    End Function

    ''' <summary>
    ''' Works inside the caller's connection and transaction rather than the shared _conn, so the
    ''' check sees uncommitted rows of that transaction; the caller owns opening, committing and
    ''' closing.
    ''' </summary>
    Private Function GetIsAlreadyPresent(ByVal cConn As SqlConnection, ByVal trans As SqlTransaction, ByVal codArticolo As String, ByVal item As String, ByVal codFornitore As String, ByVal modality As ModalityIsPresent, ByRef errCode As Short) As Boolean

        Dim retValue As Boolean = False
        Dim mySqlCommand As SqlCommand = Nothing

        Try

            Dim paramStatus As SqlParameter = Nothing

            mySqlCommand = cConn.CreateCommand
            With mySqlCommand
                .Transaction = trans
                .CommandType = CommandType.StoredProcedure

                ' Two modality pairs pick the procedure and its inputs: barcode checks pass the
                ' article code, the barcode and the weighed-sales setting; supplier checks pass
                ' the article code, the supplier's article code and the supplier. Any other
                ' modality leaves CommandText unset, so execution fails into the catch, which sets
                ' errCode to -1 and returns False.
                Select Case modality
                    Case ModalityIsPresent.IS_PRESENT_BARCODE_PR, ModalityIsPresent.COD_BARREC
                        .CommandText = "SP_SELECT_IS_PRESENT_CODEBARCODE"
                        AddParameter(mySqlCommand, "@codArticolo", ParameterDirection.Input, codArticolo, SqlDbType.NChar, 16)
                        AddParameter(mySqlCommand, "@barcode", ParameterDirection.Input, item, SqlDbType.NChar, 20)
                        AddParameter(mySqlCommand, "@VENDITA_A_PESO_ON", ParameterDirection.Input, Libreria_Impostazioni._VG_leggi_bilance, SqlDbType.Bit, 0)

                    Case ModalityIsPresent.IS_PRESENT_FORNITORE_PR, ModalityIsPresent.NO_CODE_NO_BARCODE_CODFORNCODSUPPLIER
                        .CommandText = "SP_SELECT_IS_PRESENT_CODARTFORNITORE_FOR_ANAGRAFICA"
                        AddParameter(mySqlCommand, "@codProdotto", ParameterDirection.Input, codArticolo, SqlDbType.NChar, 16)
                        AddParameter(mySqlCommand, "@codartfornitore", ParameterDirection.Input, item, SqlDbType.NChar, 16)
                        AddParameter(mySqlCommand, "@codFornitore", ParameterDirection.Input, codFornitore, SqlDbType.NChar, 16)
                End Select

                '********* @ISPRESENT *********
                paramStatus = AddParameter(mySqlCommand, "@isPresent", ParameterDirection.Output, False, SqlDbType.Bit, 1)

            End With

            mySqlCommand.ExecuteNonQuery()

            ' The answer arrives only through the @isPresent output bit; a DBNull there makes
            ' CBool throw and ends in the catch with False.
            retValue = CBool(paramStatus.Value)

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try

        Return retValue

    End Function

    Private Sub _txtCodiceABarre_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtCodiceABarre.KeyPress

        Try

            ' Barcode entry is acted on only while the denomination box is empty, that is before
            ' an article has been filled in on the form.
            If _txtDenominazione.Text = "" Then

                Dim result As Short = 0
                If (e.KeyChar = Microsoft.VisualBasic.ChrW(ConsoleKey.Enter)) Then
                    ' Marking the key handled stops the Enter character from reaching the text
                    ' box.
                    e.Handled = True
                    Dim valueCaller As ValueCallerToReturned = CheckTypeBarcode(_txtCodiceABarre.Text, result)

                    '************************* VALUTO L'ESITO DELLA FUNZIONE DI VERIFICA *************************
                    Select Case result

                        Case 0  '************************* SUCCESSO *************************

                            '*********************** VALORE DEL VALUE CALLER ***********************
                            '************************* VERIFICO LE OPZIONI ABILITATE *************************
                            '*********************** VALORE DEL VALUE CALLER ***********************
                            If valueCaller = ValueCallerToReturned.ARTICOLO Then

                                ' CheckTypeBarcode sets the article code to "" when the procedure
                                ' returns NULL, so an unknown barcode clears the box instead of
                                ' loading anything.
                                If _codArticoloByBarcode = "" Then
                                    '**********************MI SA CHE NE IL CODICE DEI PESO VARIABILI NE GLI PRPVVISORI TI PIACE***********************
                                    Clear(_txtCodiceABarre, True)
                                Else

                                    'RITORNO A UTILIZZARE LA RICERCA COMPLETA
                                    'PER CARICARE L'ARTICOLO IN QUANTO OBSOLETA A QUESTO LIVELLO
                                    Articolo = GetArticoloFromCode(_codArticoloByBarcode, result)

                                    If result <> 0 Then
                                        '******************* GESTIONE ERRORE ***********************
                                        VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                                        Return
                                    End If


                                End If

                            ElseIf valueCaller = ValueCallerToReturned.CONFEZIONI Then

                                ' The package branch loads the article through the article code,
                                ' not the package code; both were set by the same CheckTypeBarcode
                                ' call.
                                If _codConfezioneByBarcode <> "" Then

                                    'RITORNO A UTILIZZARE LA RICERCA COMPLETA
                                    'PER CARICARE L'ARTICOLO IN QUANTO OBSOLETA A QUESTO LIVELLO
                                    Articolo = GetArticoloFromCode(_codArticoloByBarcode, result)

                                    If result <> 0 Then
                                        '******************* GESTIONE ERRORE ***********************
                                        VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                                        Return
                                    End If


                                    ' The list index comes from the row position in the
                                    ' CONFEZIONI_TEMPORANEE table, so the list box items and the
                                    ' table rows are expected to be in the same order. A package
                                    ' that is not found gives -1, which clears the selection while
                                    ' result stays 0, and the double-click handler below still
                                    ' runs.
                                    _lstConfezione.SelectedIndex = FindIndexOnListBox(_codConfezioneByBarcode, result)

                                    If result <> 0 Then
                                        '******************* GESTIONE ERRORE ***********************
                                        VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                                        Return
                                    End If

                                    ' Calling the double-click handler directly opens the selected
                                    ' package the same way a user double-click would.
                                    _lstConfezione_DoubleClick(_lstConfezione, New System.EventArgs)
                                End If

                            End If

                        ' Any non-zero result, in practice -1 from CheckTypeBarcode, shows the
                        ' generic error.
                        Case Else
                            '******************* GESTIONE ERRORE ***********************
                            VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                            Return

                    End Select
                End If
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    'NOTE A033_
    'Fa un TopOne e ne ritorna la variabile sia se è un prodotto singolo che se in confezione.
    ' Per ogni ingrasso da CODICEABARRE (compresi pesi variabili). 
    'Se il codice è prodotto singolo ritorna non la variabile di riferimento, mada si (Articolo singolo = true)
    'Quindi i codici originali non vengono modificati.
    Private Function CheckTypeBarcode(ByVal barcode As String, ByRef errCode As Short) As ValueCallerToReturned
        ' The enum starts at its default, which is what the caller receives if the query throws;
        ' the caller tells this apart only through errCode.
        Dim retValue As New ValueCallerToReturned
        Dim mySqlCommand As SqlCommand = Nothing

        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Applicativo.ADMIN)
            _conn.Open()

            Dim paramCodArticolo As SqlParameter = Nothing
            Dim paramCodConfezione As SqlParameter = Nothing
            Dim paramIsArticoloSingolo As SqlParameter = Nothing

            mySqlCommand = _conn.CreateCommand
            With mySqlCommand
                .CommandText = "SP_SELECT_ARTICOLI_CONFEZIONI_BY_BARCODES"
                .CommandType = CommandType.StoredProcedure
                ' One input and three outputs: article code, package code and a bit saying whether
                ' the barcode belongs to a single article or to a package.
                AddParameter(mySqlCommand, "@codeBarcode", ParameterDirection.Input, barcode, SqlDbType.NChar, 20)
                paramCodArticolo = AddParameter(mySqlCommand, "@codArticolo", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                paramCodConfezione = AddParameter(mySqlCommand, "@codConfezione", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                paramIsArticoloSingolo = AddParameter(mySqlCommand, "@isArticoloSingolo", ParameterDirection.Output, True, SqlDbType.Bit, 1)
            End With
            mySqlCommand.ExecuteNonQuery()

            '''''''''''' PROVVISORIO '''''''''''''''''''
            _codArticoloByBarcode = ""
            _codConfezioneByBarcode = ""

            If Not IsDBNull(paramCodArticolo.Value) Then
                _codArticoloByBarcode = CStr(paramCodArticolo.Value)
            End If

            If Not IsDBNull(paramCodConfezione.Value) Then
                _codConfezioneByBarcode = CStr(paramCodConfezione.Value)
            End If

            ' True maps to ARTICOLO and anything else to CONFEZIONI; for example a barcode printed
            ' on a six-pack whose procedure returns 0 here goes down the package branch of the key
            ' handler.
            If paramIsArticoloSingolo.Value = True Then

                retValue = ValueCallerToReturned.ARTICOLO

            Else

                retValue = ValueCallerToReturned.CONFEZIONI

            End If

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        Finally
            CheckConnection(_conn)
        End Try

        Return (retValue)

    End Function

    ''' <summary>
    ''' Unlike the barcode box, this handler does not check whether an article is already shown, so
    ''' a supplier code can replace the loaded article.
    ''' </summary>
    Private Sub _txtCodFornitore_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtCodFornitore.KeyPress

        Try
            Dim result As Short = 0
            If (e.KeyChar = Microsoft.VisualBasic.ChrW(ConsoleKey.Enter)) Then
                e.Handled = True
                Dim valueCaller As ValueCallerToReturned = CheckTypeCodiceFornitore(_txtCodFornitore.Text, result)

                '************************* VALUTO L'ESITO DELLA FUNZIONE DI VERIFICA *************************
                Select Case result

                    Case 0  '************************* SUCCESSO *************************

                        '*********************** VALORE DEL VALUE CALLER ***********************
                        '************************* VERIFICO LE OPZIONI ABILITATE *************************
                        '*********************** VALORE DEL VALUE CALLER ***********************
                        If valueCaller = ValueCallerToReturned.ARTICOLO Then

                            ' CheckTypeCodiceFornitore stores Nothing, not "", for a NULL output,
                            ' which is what this IsNothing test relies on.
                            If Not IsNothing(_codArticoloByFornitore) Then

                                'RITORNO A UTILIZZARE LA RICERCA COMPLETA
                                'PER CARICARE L'ARTICOLO IN QUANTO OBSOLETA A QUESTO LIVELLO

                                Articolo = GetArticoloFromCode(_codArticoloByFornitore, result)

                                If result <> 0 Then
                                    '******************* GESTIONE ERRORE ***********************
                                    VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                                    Return
                                End If

                            Else
                                'Messaggio inserito perchè nella gestione del CambioCodice e Scarico di magazzino
                                'veniva scritto sul txtCodFornitore non esno codici
                                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00050550"), True)

                            End If

                        ElseIf valueCaller = ValueCallerToReturned.CONFEZIONI Then

                            ' When the package code is Nothing nothing happens and no message
                            ' appears, unlike the single-article branch.
                            If Not IsNothing(_codConfezioneByFornitore) Then

                                'RITORNO A UTILIZZARE LA RICERCA COMPLETA
                                'PER CARICARE L'ARTICOLO IN QUANTO OBSOLETA A QUESTO LIVELLO

                                Articolo = GetArticoloFromCode(_codArticoloByFornitore, result)

                                If result <> 0 Then
                                    '******************* GESTIONE ERRORE ***********************
                                    VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                                    Return
                                End If


                                ' Same index lookup as the barcode path; -1 for an unmatched code
                                ' clears the selection before the double-click handler runs.
                                _lstConfezione.SelectedIndex = FindIndexOnListBox(_codConfezioneByFornitore, result)

                                If result <> 0 Then
                                    '******************* GESTIONE ERRORE ***********************
                                    VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                                    Return
                                End If

                                _lstConfezione_DoubleClick(_lstConfezione, New System.EventArgs)

                            End If

                        End If

                    Case Else
                        '******************* GESTIONE ERRORE ***********************
                        VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                        Return

                End Select
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors CheckTypeBarcode with the supplier-code procedure, but stores resolved codes in the
    ''' separate ...ByFornitore fields and uses Nothing for NULL outputs.
    ''' </summary>
    Private Function CheckTypeCodiceFornitore(ByVal codiceFornitore As String, ByRef errCode As Short) As ValueCallerToReturned
        Dim retValue As New ValueCallerToReturned
        Dim mySqlCommand As SqlCommand = Nothing

        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Applicativo.ADMIN)
            _conn.Open()

            Dim paramCodArticolo As SqlParameter = Nothing
            Dim paramCodConfezione As SqlParameter = Nothing
            Dim paramIsArticoloSingolo As SqlParameter = Nothing

            mySqlCommand = _conn.CreateCommand
            With mySqlCommand
                .CommandText = "SP_SELECT_ARTICOLI_CONFEZIONI_BY_CODICE_FORNITORE"
                .CommandType = CommandType.StoredProcedure
                ' The supplier code is sent as NChar(16), while barcodes elsewhere go out as
                ' NChar(20).
                AddParameter(mySqlCommand, "@codeFornitore", ParameterDirection.Input, codiceFornitore, SqlDbType.NChar, 16)
                paramCodArticolo = AddParameter(mySqlCommand, "@codArticolo", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                paramCodConfezione = AddParameter(mySqlCommand, "@codConfezione", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                paramIsArticoloSingolo = AddParameter(mySqlCommand, "@isArticoloSingolo", ParameterDirection.Output, True, SqlDbType.Bit, 1)
            End With
            mySqlCommand.ExecuteNonQuery()

            '''''''''''' PROVVISORIO '''''''''''''''''''
            If Not IsDBNull(paramCodArticolo.Value) Then
                _codArticoloByFornitore = CStr(paramCodArticolo.Value)
            Else
                _codArticoloByFornitore = Nothing
            End If

            If Not IsDBNull(paramCodConfezione.Value) Then
                _codConfezioneByFornitore = CStr(paramCodConfezione.Value)
            Else
                _codConfezioneByFornitore = Nothing
            End If

            ' Same mapping as the barcode check: True gives ARTICOLO, anything else CONFEZIONI.
            If paramIsArticoloSingolo.Value = True Then

                retValue = ValueCallerToReturned.ARTICOLO

            Else

                retValue = ValueCallerToReturned.CONFEZIONI

            End If

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        Finally
            CheckConnection(_conn)
        End Try

        Return (retValue)

    End Function

    'CERCA UNA CONFEZIONE AL INTERNO DELLA LISTBOX
    'PER INDICE
    Private Function FindIndexOnListBox(ByVal codiceConfezione As String, ByRef errCode As Short) As Integer

        ' -1 is returned both when the temporary package table does not exist and when no row
        ' matches; errCode stays untouched in both cases, so callers cannot tell these apart from
        ' success.
        Dim retValue As Integer = -1

        Try

            If _ds.Tables.Contains("CONFEZIONI_TEMPORANEE") Then
                Dim index As Integer = 0
                For Each myRow As DataRow In _ds.Tables("CONFEZIONI_TEMPORANEE").Rows
                    'SE CORRISPONDE AL CONTENUTO DELLA LISTBOX
                    'ALLORA RESTITUISCE L'INDICE CORRISPONDENTE
                    If myRow.Item("CODICE").ToString.Equals(codiceConfezione) Then
                        retValue = index
                        Exit For
                    End If

                    index += 1
                Next
            End If

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try

        Return retValue

    End Function

#End Region

    Private Sub _bnStampaBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnStampaBarcode.Click

        Try
            ' The label dialog receives the code of the article currently on the form.
            Dim a035 As New A035_StampaEtichette(Me, Nothing, 0, 0, CodiceArticolo)
            ' This inner Try reports any error from the label dialog. Only
            ' construction errors reach the outer handler.
            Try
                a035.ShowDialog(Me)
                a035.Dispose()
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            End Try
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    Private Sub _bnCopiaDa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnCopiaDa.Click

        Try
            'PROVVISORIO
            'Per copiare da PROVVISORIO occorre mettere articoli al posto di non provvisori
            'per portare il provvisorio sul campo mettere ARTICOLI IN VENDITA
            Dim Z10 As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ARTICOLI", ValueCallerToReturned.Articoli, ModalityQuery.NuoviarticolidaSyntesis, "", Applicativo.ADMIN)
            Z10.ShowDialog(Me)
            Z10.Dispose()
            ' The barcode box is cleared after the search closes, with the second argument False,
            ' where the barcode Enter path passes True.
            Clear(_txtCodiceABarre, False)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

#Region "Property"

    ''' <summary>
    ''' Copies descriptive, price, unit and weight fields from another article but not its code,
    ''' denomination, barcode or supplier article code, so the form keeps its own identity.
    ''' </summary>
    Public WriteOnly Property CopiaArticolo() As Article

        Set(ByVal value As Article)

            '***************************** DICHIARAZIONE DELLE VARIABILI *****************************

            Dim errCode As Short

            Try

                'Assegno i valori presi dal ds del processo chiamante

                If Not IsNothing(value.Codice) Then

                    errCode = 0


                    '******************* ELIMINAZIONE DELLA TABELLA DELLE ETICHETTE ***********************
                    DeleteConfezioniTemporanee()

                    '************************************* PULIZIA DELLE LISTBOX SE NECESSARIO ******************
                    _lstConfezione.Items.Clear()

                    '************************************* RIEMPIMENTO DEI CAMPI CON I VALORI ESTRATTI *******************
                    _chkInPromozione.Checked = value.InPromozione
                    WriteTextValue(_txtMarca, value.Marca)
                    WriteTextValue(_txtGruppo, value.Gruppo)
                    WriteTextValue(_txtCategoria, value.Categoria)
                    WriteTextValue(_txtFornitore, value.Fornitore)
                    WriteTextValue(_txtImmagine, value.Image)
                    WriteTextValue(_txtNotes, value.Notes)
                    WriteTextValue(_txtPrezzoVendita, value.PrezzoVendita)
                    WriteTextValue(_txtAgio, value.Agio)
                    WriteTextValue(_txtPrezzoAcquisto, value.PrezzoAcquisto)
                    ' The three unit-of-measure combos are set through WriteOnComboBoxValue rather
                    ' than WriteTextValue.
                    WriteOnComboBoxValue(_cmbUdmAcquisto, value.UnitiesInAcquisto) '###
                    WriteOnComboBoxValue(_cmbUdmVendita, value.UnitiesInVendita) '###
                    WriteOnComboBoxValue(_cmbUdmRiordino, value.UnitiesInRiordino) '###
                    WriteTextValue(_txtPeso, value.Peso)
                    _chkVenditaLibera.Checked = value.VenditaLibera

                End If

            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            End Try

            Return

        End Set

    End Property

#End Region

    Private Sub _chkArticoloComposto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkArticoloComposto.CheckedChanged
        With Me

            ' A composite article cannot have packages: if any are listed, the check is refused
            ' with an information message.
            If _chkArticoloComposto.Checked Then
                If Me._lstConfezione.Items.Count > 0 Then
                    ' Unchecking here raises CheckedChanged again, and that nested call runs the
                    ' Else branch, which re-enables the groups before Return.
                    _chkArticoloComposto.Checked = 0
                    VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00050554"), True)
                    Return
                End If

                ' Units, packages, management and the package button are turned off for composite
                ' articles, while the settable-stock option is offered only for them; unchecking
                ' reverses every one of these settings.
                ._gbUnita.Enabled = 0
                ._gbConfezioni.Enabled = 0
                ._gbGestione.Enabled = 0
                ._chkGiacenzaImpostabileComposto.Enabled = 1
                _bnConfezione.Enabled = 0
            Else
                ._gbUnita.Enabled = 1
                ._gbConfezioni.Enabled = 1
                ._gbGestione.Enabled = 1
                ._chkGiacenzaImpostabileComposto.Enabled = 0
                _bnConfezione.Enabled = 1
            End If
        End With
    End Sub
End Class
