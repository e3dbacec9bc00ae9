' Resolves a typed article code or a scanned barcode into a ProdottoScontrino for the receipt
' grid, returning True only when the caller should add the filled product. Every lookup runs a
' stored procedure on the RETAIL database through its own short-lived connection. The two entry
' functions first classify the code as edicola, sold by weight, or VAT exempt under meal vouchers.
' They then hand off to the edicola loader, the weighed-sale handler or GetArticoloForGrid.
' GetArticoloForGrid first asks whether the code is a package to be converted into a multiple of a
' base article; otherwise it lets the database discard packages and refreshes the open account.
' Helpers trace and rethrow their errors, so the entry functions' Catch shows them and returns
' False; state shared with the rest of the control includes _matriceConti(_idCA),
' _codListinoOpzionato and _fVenditaLibera.
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports ElriTor
Imports ElriTor.Values

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region "funzioni prodotto"


    'FUNZIONI PER CONTROLLO PRODOTTI CONTENUTI IN LISTA----------------------------------------------------------------------------------
    'controlla se il varcode è nella lista prodotti; se trovato ritorna il codice articolo

    Private Function GET_PRODOTTO_DA_CODICE_PRODOTTO(ByRef PRD_RESULT As ProdottoScontrino, ByVal codiceProdotto As String) As Boolean
        ' The result stays False on every early exit (voucher block, not found, exception), so the
        ' caller adds a product only when execution reaches one of the True assignments after
        ' PRD_RESULT has been filled.
        GET_PRODOTTO_DA_CODICE_PRODOTTO = False

        Try

            ' Every lookup uses the trimmed code, but the trace text below records the untrimmed
            ' value. checkIsEdicola inverts its procedure's @isNotEdicola output, so this branch
            ' runs when the database does not flag the code as non-edicola.
            If checkIsEdicola(codiceProdotto.Trim) Then

                ' Edicola articles are refused while the current account holds any non-zero
                ' meal-voucher total, positive or negative; the message is shown and False is
                ' returned.
                If _matriceConti(_idCA).totaleBuoni <> 0 Then
                    VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.ERRORONINSERTARTICOLOWITHBUONIPASTOSCONTRINOCONTROL, True)
                    Exit Function
                End If

                'recupera il prodotto edicola
                PRD_RESULT = GetArticoloEdicolaForGrid(codiceProdotto.Trim, False, _triggerCodiceEsatto)
                ' Or evaluates both sides, and a missing Descrizione or a missing Codice is enough
                ' to treat the article as not found.
                If PRD_RESULT.Descrizione = Nothing Or PRD_RESULT.Codice = Nothing Then
                    VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("09050530"), True)
                    Exit Function
                End If

                ' Edicola hits return here, so they skip the exempt check and the normal
                ' price-list lookup below.
                GET_PRODOTTO_DA_CODICE_PRODOTTO = True

                Exit Function

            End If

            '--- CHECK EXEMPT ARTICLES ---
            'se articolo esente e vendita con buoni pasto, non lo inserisce
            If checkIsArticoloEsente(codiceProdotto.Trim, False) And (_matriceConti(_idCA).totaleBuoni = 0) = False Then
                ' Reached when the article is exempt and the account has a non-zero voucher total;
                ' the test equals exempt And totaleBuoni <> 0, and because And does not
                ' short-circuit, the exemption procedure is queried even when no vouchers are
                ' present.
                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.ERRORONINSERTARTICOLOWITHBUONIPASTOSCONTRINOCONTROL, True)
                Exit Function
            End If

            ' Looks the code up as an article code in the selected price list; inside
            ' GetArticoloForGrid a package code may be swapped for a base article and a quantity.
            PRD_RESULT = GetArticoloForGrid(codiceProdotto.Trim, False)

            'CONTROLLO SE IL CODICE E' PRESENTE NEL LISTINO SELEZIONATO ALTRIMENTI PRESENTARE UN AVVISO
            If PRD_RESULT.Descrizione = Nothing Or PRD_RESULT.Codice = Nothing Then

                ' The not-found sound plays only if the wav file exists on disk; SoundPlayer.Play
                ' is asynchronous, so the message below is not held up by the sound.
                If System.IO.File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav") Then
                    Dim player As New System.Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav")
                    player.Play()
                End If
                ' When tracing of missing articles is enabled, a record with the current time, the
                ' operator name and the code as read, ended by #, is written under the error root
                ' through TraceMsg.
                If Libreria_Impostazioni._VG_vendita_traceArticoliNonPresenti = True Then
                    'uso un stringa che mi traccia tutti gli articoli che sono stati letti ma non sono stati trovati
                    Dim trace As String = Libreria_Impostazioni._DG("09050531") & vbCrLf & _
                                          Libreria_Impostazioni._DG("09050532") & Now & vbCrLf & _
                                          Libreria_Impostazioni._DG("09050533") & Libreria_Impostazioni._VG_UTENTE_nome & vbCrLf & _
                                          Libreria_Impostazioni._DG("09050534") & codiceProdotto & "#"

                    GestioneErrori.TraceMsg(Libreria_Impostazioni._VG_errRoot, trace, "", False)
                End If
                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.ARTICOLONOTPRESENTFORLISTINOSELECTED, False)
                Exit Function

            End If

            '****************************************************************************************

            ''AGGIUNGO IL PRODOTTO AL GRID
            GET_PRODOTTO_DA_CODICE_PRODOTTO = True


        Catch ex As Exception
            ' Exceptions rethrown by the helpers end here: they are traced again, shown as an
            ' error, and the function returns its initial False.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Function


    'FUNZIONE PER CONTROLLO PRODOTTI CONTENUTI IN LISTA----------------------------------------------------------------------------------
    'controlla se il varcode è nella lista prodotti; se trovato ritorna il codice articolo
    Private Function GET_PRODOTTO_DA_CODICE_BARCODE(ByRef PRD_RESULT As ProdottoScontrino, ByVal barcodeProdotto As String) As Boolean


        ' Same contract as GET_PRODOTTO_DA_CODICE_PRODOTTO: True only when PRD_RESULT holds a
        ' product the caller should add.
        GET_PRODOTTO_DA_CODICE_BARCODE = False
        Try

            'ric293

            Dim numeroBarcode As Integer = 0
            ' These locals seed the output parameters and then receive the values read back from
            ' SP_CHECK_BARCODE_EDICOLA.
            Dim isEdicola As Boolean = False
            Dim isVenditaAPeso As Boolean = False
            Dim pesoArticoloVenditaAPeso As Decimal = 0
            Dim codArticoloVenditaAPeso As String = ""

            ' One procedure call returns the number of matching barcodes together with the edicola
            ' and weighed-sale classification used by the Select Case below.
            checkIsEdicolaBarcodeTrovati(barcodeProdotto.Trim, numeroBarcode, isEdicola, isVenditaAPeso, pesoArticoloVenditaAPeso, codArticoloVenditaAPeso)


            'SP_CHECK_BARCODE_EDICOLA (ric293)
            '
            'il numero di barcode gestito va da 0 ad un max di 4


            Select Case numeroBarcode

                ' Exactly one match: an edicola barcode goes to the edicola loader, a weighed-sale
                ' barcode to gestioneVenditaConPrezzoInBarcode, and any other barcode falls
                ' through to the exempt check and the normal price-list lookup.
                Case 1 '1 BARCODE

                    If isEdicola Then
                        ' Same voucher rule as for typed codes: no edicola article while the
                        ' account has a non-zero voucher total.
                        If _matriceConti(_idCA).totaleBuoni <> 0 Then
                            VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.ERRORONINSERTARTICOLOWITHBUONIPASTOSCONTRINOCONTROL, True)
                            Exit Function
                        End If

                        'recupera quantità, costo, percentuale iva da listino e giacenza
                        PRD_RESULT = GetArticoloEdicolaForGrid(barcodeProdotto.Trim, True, False)

                        'L'articolo ha un codice barcode di 15 cifre ma è in anagrafica senza;
                        'cerca il codice a 13 cifre
                        If PRD_RESULT.Descrizione = Nothing And PRD_RESULT.Codice = Nothing Then
                            ' The fallback runs only when both fields are empty (And), while the
                            ' test below rejects the product if either one is still empty (Or).
                            PRD_RESULT = GetArticoloByList()
                        End If

                        'se non lo trova
                        If PRD_RESULT.Descrizione = Nothing Or PRD_RESULT.Codice = Nothing Then
                            VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("09050535"), True)
                            Exit Function
                        End If

                        GET_PRODOTTO_DA_CODICE_BARCODE = True
                        Exit Function

                    Else

                        'vendita a peso pc
                        If isVenditaAPeso Then

                            ' The article code and weight passed here come from the procedure
                            ' outputs, not from PRD_RESULT; the function then exits with False, so
                            ' the caller does not add PRD_RESULT itself.
                            gestioneVenditaConPrezzoInBarcode(barcodeProdotto.Trim, codArticoloVenditaAPeso, pesoArticoloVenditaAPeso)

                            Exit Function

                        End If

                    End If

                    '--- CHECK EXEMPT ARTICLES ---
                    'se articolo esente e vendita con buoni pasto non lo inserisce
                    If checkIsArticoloEsente(barcodeProdotto.Trim, True) And (_matriceConti(_idCA).totaleBuoni = 0) = False Then
                        ' Barcode mode of the exemption check; the rule is the same as for typed
                        ' codes, exempt with a non-zero voucher total is refused.
                        VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.ERRORONINSERTARTICOLOWITHBUONIPASTOSCONTRINOCONTROL, True)
                        Exit Function
                    End If

                    ' Barcode lookup in the selected price list; package barcodes may be converted
                    ' inside GetArticoloForGrid into an article code plus quantity.
                    PRD_RESULT = GetArticoloForGrid(barcodeProdotto.Trim, True)

                    'CONTROLLO SE IL CODICE E' PRESENTE NEL LISTINO SELEZIONATO ALTRIMENTI PRESENTARE UN AVVISO
                    If PRD_RESULT.Descrizione = Nothing Or PRD_RESULT.Codice = Nothing Then

                        'ric142
                        If System.IO.File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav") Then
                            Dim player As New System.Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav")
                            player.Play()
                        End If

                        ' Same trace record as the typed-code path, built from different resource
                        ' keys and the raw barcode.
                        If Libreria_Impostazioni._VG_vendita_traceArticoliNonPresenti = True Then
                            'uso un stringa che mi traccia tutti gli articoli che sono stati letti ma non sono stati trovati
                            Dim trace As String = Libreria_Impostazioni._DG("09050536") & vbCrLf & _
                                                  Libreria_Impostazioni._DG("09050537") & Now & vbCrLf & _
                                                  Libreria_Impostazioni._DG("09050538") & Libreria_Impostazioni._VG_UTENTE_nome & vbCrLf & _
                                                  Libreria_Impostazioni._DG("09050539") & barcodeProdotto & "#"

                            GestioneErrori.TraceMsg(Libreria_Impostazioni._VG_errRoot, trace, "", False)
                        End If

                        VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.ARTICOLONOTPRESENTFORLISTINOSELECTED, False)

                        Exit Function

                    End If

                    'AGGIUNGO IL PRODOTTO AL GRID
                    GET_PRODOTTO_DA_CODICE_BARCODE = True

                ' No barcode matched: same sound, optional trace with one extra header line, and
                ' not-found message as a single-match miss, then False.
                Case 0 'NO BARCODE

                    'ric142
                    If System.IO.File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav") Then
                        Dim player As New System.Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav")
                        player.Play()
                    End If
                    If Libreria_Impostazioni._VG_vendita_traceArticoliNonPresenti = True Then
                        'uso un stringa che mi traccia tutti gli articoli che sono stati letti ma non sono stati trovati
                        Dim trace As String = Libreria_Impostazioni._DG("09050540") & vbCrLf & _
                                              Libreria_Impostazioni._DG("09050541") & vbCrLf & _
                                              Libreria_Impostazioni._DG("09050542") & Now & vbCrLf & _
                                              Libreria_Impostazioni._DG("09050543") & Libreria_Impostazioni._VG_UTENTE_nome & vbCrLf & _
                                              Libreria_Impostazioni._DG("09050544") & barcodeProdotto & "#"

                        GestioneErrori.TraceMsg(Libreria_Impostazioni._VG_errRoot, trace, "", False)
                    End If
                    VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.ARTICOLONOTPRESENTFORLISTINOSELECTED, False)

                    Exit Function

                ' Two matching barcodes are ambiguous, so nothing is added and the operator is
                ' told.
                Case 2 'BARCODE DOPPIO

                    VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("09050646") & vbCrLf & Libreria_Impostazioni._DG("09050545"), True)
                    Exit Function


                ' Any other count, such as three or more, gets a generic message and False.
                Case Else


                    VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("09050546") & vbCrLf & Libreria_Impostazioni._DG("09050547"), True)
                    Exit Function


            End Select


        Catch ex As Exception
            ' Helper exceptions, including those from SP_CHECK_BARCODE_EDICOLA, are shown here and
            ' the function returns False.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Function


    'ric293
    'Restituisce il numero di barcode e il barcode di un articolo edicola
    'è stata modificata la sp SP_CHECK_BARCODE_EDICOLA per l'aggiunta dell'output isVenditaAPeso
    'necessari per la vendita a peso pc (etichetta 7 cifre 2 prezzo)
    Private Sub checkIsEdicolaBarcodeTrovati(ByVal barcode As String, _
                                            ByRef numeroBarcode As Integer, _
                                            ByRef isEdicola As Boolean, _
                                            ByRef isVenditaAPeso As Boolean, _
                                            ByRef pesoArticoloVenditaAPeso As Decimal, _
                                            ByRef codArticoloVenditaAPeso As String)

        ' A new connection per call; the Finally destroys it whether the procedure succeeds or
        ' throws.
        Dim cn As New SqlClient.SqlConnection

        Try
            cn.ConnectionString = GestioneDB.getStringConnection(Applicativo.RETAIL)
            cn.Open()

            'costruisco lo SqlParameter[]
            Dim sqlParameters(6) As SqlClient.SqlParameter
            ' The barcode goes out as NChar(20), while article codes elsewhere in this file use
            ' NChar(16).
            sqlParameters(0) = GestioneDB.GetPar__IN("@codebarcode", barcode, SqlDbType.NChar, 20)
            ' The output parameters are seeded with the current ByRef values; only the values
            ' present after execution are used.
            sqlParameters(1) = GestioneDB.GetPar_OUT("@rows", numeroBarcode, SqlDbType.Int, 0)
            sqlParameters(2) = GestioneDB.GetPar_OUT("@isEdicola", isEdicola, SqlDbType.Bit, 0)
            sqlParameters(3) = GestioneDB.GetPar_OUT("@isVenditaAPeso", isVenditaAPeso, SqlDbType.Bit, 0)
            sqlParameters(4) = GestioneDB.GetPar_OUT("@pesoArticoloVenditaAPeso", pesoArticoloVenditaAPeso, SqlDbType.Float, 0)
            sqlParameters(5) = GestioneDB.GetPar_OUT("@codArticoloVenditaAPeso", codArticoloVenditaAPeso, SqlDbType.NChar, 16)
            sqlParameters(6) = GestioneDB.GetPar__IN("@VENDITA_A_PESO_ON", Libreria_Impostazioni._VG_leggi_bilance, SqlDbType.Bit, 0)

            'eseguo la store procedure  usando una transazione
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_CHECK_BARCODE_EDICOLA", sqlParameters, 0)
            'popolo i parametri
            numeroBarcode = CInt(sqlParameters(1).Value)
            ' The ByRef arguments change only after the procedure has completed; if it throws, the
            ' caller keeps the initial values it passed in.
            isEdicola = CBool(sqlParameters(2).Value)
            isVenditaAPeso = CBool(sqlParameters(3).Value)
            pesoArticoloVenditaAPeso = CDec(sqlParameters(4).Value)
            codArticoloVenditaAPeso = CStr(sqlParameters(5).Value)


        Catch ex As SqlClient.SqlException

            ' Only SqlException is traced before rethrowing; other exceptions, such as a failed
            ' conversion above, reach the caller's Catch untraced, and Finally still releases the
            ' connection.
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            Throw ex

        Finally

            GestioneDB.DestroyConnection(cn)

        End Try

    End Sub


    'Usare questa funzione solo se controlloDiEsatta è IMPOSTATO A TRUE
    'funzione per il check del codice articolo presente nel listino escluso gli edicola
    Private Function checkIsEdicola(ByVal codiceArticolo As String) As Boolean

        ' False is only the starting value: any exception is traced and rethrown, so no result is
        ' returned from a failed call.
        checkIsEdicola = False

        Dim cn As New SqlClient.SqlConnection

        Try
            cn.ConnectionString = GestioneDB.getStringConnection(Applicativo.RETAIL)
            cn.Open()

            'costruisco lo SqlParameter[]
            Dim sqlParameters(1) As SqlClient.SqlParameter
            sqlParameters(0) = GestioneDB.GetPar__IN("@codarticolo", codiceArticolo, SqlDbType.NChar, 16)
            sqlParameters(1) = GestioneDB.GetPar_OUT("@isNotEdicola", 0, SqlDbType.Bit, 0)

            'eseguo la store procedure  usando una transazione
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_CHECK_CODARTICOLO_EDICOLA", sqlParameters, 0)
            'popolo i parametri
            If CBool(sqlParameters(1).Value) = True Then
                ' The procedure answers the opposite question; True for @isNotEdicola gives False
                ' here, and False gives True.
                checkIsEdicola = False
            Else
                checkIsEdicola = True
            End If

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            Throw ex
        Finally
            GestioneDB.DestroyConnection(cn)
        End Try

    End Function

    'Questa funzione controlla se l'articolo è esente
    'filtra anche in base al barcode
    Private Function checkIsArticoloEsente(ByVal codice As String, ByVal isBarcode As Boolean) As Boolean

        ' As in checkIsEdicola, a failure is traced and rethrown instead of returning this
        ' default.
        checkIsArticoloEsente = False

        Dim cn As New SqlClient.SqlConnection

        Try
            cn.ConnectionString = GestioneDB.getStringConnection(Applicativo.RETAIL)
            cn.Open()

            'costruisco lo SqlParameter[] se il controllo è sul codice barcode
            If isBarcode Then

                'costruisco lo SqlParameter[]
                Dim sqlParameters(1) As SqlClient.SqlParameter
                ' Barcode mode queries the barcode procedure with an NChar(20) key; article mode
                ' queries the article-code procedure with NChar(16); both report through
                ' @isEsente.
                sqlParameters(0) = GestioneDB.GetPar__IN("@codebarcode", codice, SqlDbType.NChar, 20)
                sqlParameters(1) = GestioneDB.GetPar_OUT("@isEsente", 0, SqlDbType.Bit, 0)

                'eseguo la store procedure  usando una transazione
                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_SELECT_IS_IVAESENTE_BY_BARCODE_BUONI_PASTO", sqlParameters, 0)
                'popolo i parametri
                checkIsArticoloEsente = CBool(sqlParameters(1).Value)

            Else

                'se è codice articolo
                'costruisco lo SqlParameter[]
                Dim sqlParameters(1) As SqlClient.SqlParameter
                sqlParameters(0) = GestioneDB.GetPar__IN("@codiceArticolo", codice, SqlDbType.NChar, 16)
                sqlParameters(1) = GestioneDB.GetPar_OUT("@isEsente", 0, SqlDbType.Bit, 0)

                'eseguo la store procedure  usando una transazione
                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_SELECT_IS_IVAESENTE_BY_CODARTICOLO_BUONI_PASTO", sqlParameters, 0)
                'popolo i parametri
                checkIsArticoloEsente = CBool(sqlParameters(1).Value)

            End If


        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            Throw ex
        Finally
            GestioneDB.DestroyConnection(cn)
        End Try

    End Function

    'FUNZIONE DI GESTIONE PER L'AGGIUNTA DEL PRODOTTO NEL GRID
    Private Function GetArticoloForGrid(ByVal codice As String, ByVal isBarcode As Boolean) As ProdottoScontrino
        ' Starts empty; if the procedure returns no row, Codice and Descrizione stay unset, which
        ' both callers treat as not found.
        Dim prd As New ProdottoScontrino
        Dim cn As SqlClient.SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand : cmd = Nothing
        Dim dr As SqlClient.SqlDataReader

        Dim trasformato As Boolean = False
        Dim codArticolo As String = ""
        ' Defaults to one piece and is replaced by the package multiple when the code is
        ' converted.
        Dim quantitaArticolo As Long = 1

        ' Runs outside the Try below and handles its own errors. When it fails, trasformato keeps
        ' its False initial value, so the code is then treated as an ordinary article.
        ConfezioneInArticoloMultiplo(codice, isBarcode, trasformato, codArticolo, quantitaArticolo)

        ' Only unconverted codes go to scartaConfezione. Converted ones are looked up by the base
        ' article code, so isBarcode is switched off. Example: a package barcode mapped to article
        ' A with quantity 6 becomes codice A, isBarcode False, and Quantita 6 on the returned
        ' product.
        If Not trasformato Then
            scartaConfezione(codice, isBarcode)
        Else
            isBarcode = False
            codice = codArticolo
        End If


        Try
            If IsNothing(cn) Then cn = New SqlClient.SqlConnection
            cn.ConnectionString = GestioneDB.getStringConnection(Applicativo.RETAIL)
            cn.Open()

            cmd = cn.CreateCommand
            With cmd
                .CommandType = CommandType.StoredProcedure 'Imposto il tipo di campo

                ' Barcode lookups send the code as NVarChar, article lookups as NChar(16); both
                ' filter by _codListinoOpzionato, the selected price list.
                If isBarcode Then
                    .CommandText = "SP_GET_ARTICOLO_FOR_SCONTRINO_BY_BARCODE"
                    OLD_FUNCTION.AddParameter(cmd, "@codebarcode", ParameterDirection.Input, codice, SqlDbType.NVarChar, 0)
                    OLD_FUNCTION.AddParameter(cmd, "@codlistino", ParameterDirection.Input, _codListinoOpzionato, SqlDbType.NChar, 16)
                Else
                    .CommandText = "SP_GET_ARTICOLO_FOR_SCONTRINO"
                    OLD_FUNCTION.AddParameter(cmd, "@codarticolo", ParameterDirection.Input, codice, SqlDbType.NChar, 16)
                    OLD_FUNCTION.AddParameter(cmd, "@codlistino", ParameterDirection.Input, _codListinoOpzionato, SqlDbType.NChar, 16)
                End If

            End With

            dr = cmd.ExecuteReader()

            ' If several rows come back, each one overwrites the previous, so the last row wins;
            ' _fVenditaLibera is a control-level side effect set from that same row.
            If dr.HasRows Then
                While dr.Read = True
                    prd.Codice = dr("CODARTICOLO")
                    prd.Giacenza = dr("GIACENZA")
                    prd.Descrizione = dr("DESCRIZIONE")
                    prd.Confezione = dr("CONFEZIONE")
                    prd.Quantita = quantitaArticolo
                    prd.Euro = dr("EURO")
                    prd.Var = dr("VAR")
                    _fVenditaLibera = dr("VENDITALIBERA")
                    prd.IsRalretor = dr("ISRALRETOR")
                End While
            End If
            ' The reader is closed only on success; the Finally passes the connection to
            ' OLD_FUNCTION.CheckConnection either way, and exceptions are traced and rethrown to
            ' the entry functions.
            dr.Close()
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            Throw ex
        Finally
            OLD_FUNCTION.CheckConnection(cn)
        End Try

        Return prd

    End Function
    ''' <summary>
    ''' Public, unlike the other helpers. Asks
    ''' SP_GETPRODOTTOSCONTRINO_TRASFORMA_CONFEZIONE_IN_ARTICOLI whether the code is a package to be
    ''' sold as a number of base articles, and reports that through the three ByRef arguments.
    ''' </summary>
    Public Sub ConfezioneInArticoloMultiplo(ByVal codice As String, ByVal isBarcode As Boolean, ByRef trasformato As Boolean, ByRef codArticolo As String, ByRef quantitaArticolo As Decimal)

        Dim cn As New SqlClient.SqlConnection

        Try
            cn.ConnectionString = GestioneDB.getStringConnection(Applicativo.RETAIL)
            cn.Open()

            'costruisco lo SqlParameter[]
            Dim sqlParameters(4) As SqlClient.SqlParameter
            sqlParameters(0) = GestioneDB.GetPar__IN("@codice", codice, SqlDbType.NChar, 16)
            sqlParameters(1) = GestioneDB.GetPar__IN("@isBarcode", isBarcode, SqlDbType.Bit, 0)
            sqlParameters(2) = GestioneDB.GetPar_OUT("@trasformato", 0, SqlDbType.Bit, 0)
            sqlParameters(3) = GestioneDB.GetPar_OUT("@codiceArticolo", "", SqlDbType.NChar, 16)
            sqlParameters(4) = GestioneDB.GetPar_OUT("@quantitaArticolo", 0, SqlDbType.BigInt, 0)

            'eseguo la store procedure  usando una transazione
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_GETPRODOTTOSCONTRINO_TRASFORMA_CONFEZIONE_IN_ARTICOLI", sqlParameters, 0)
            'popolo i parametri
            If Not IsDBNull(sqlParameters(2).Value) Then
                ' All three outputs must be non-null for the answer to be used; any DBNull falls
                ' through to the defaults below: not converted, empty code, quantity 1.
                If Not IsDBNull(sqlParameters(3).Value) Then
                    If Not IsDBNull(sqlParameters(4).Value) Then
                        trasformato = CBool(sqlParameters(2).Value)
                        If trasformato Then
                            codArticolo = CStr(sqlParameters(3).Value)
                            quantitaArticolo = CDec(sqlParameters(4).Value)
                        Else
                            ' Even when the procedure answers not converted, the outputs are
                            ' normalised to an empty code and quantity 1.
                            codArticolo = ""
                            quantitaArticolo = 1
                        End If
                        Exit Sub
                    End If
                End If
            End If
            trasformato = False
            codArticolo = ""
            quantitaArticolo = 1


        Catch ex As Exception
            ' Errors are shown here and not rethrown, so GetArticoloForGrid carries on with
            ' whatever the ByRef arguments held before the failure.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Sends the code to SP_SCARTA_CONFEZIONI_BY_CODARTICOLO with company, workstation and
    ''' operator. When the procedure reports a discard, it plays a sound, restarts the discard-label
    ''' timing, refreshes the stock of the open account and reloads the grid.
    ''' </summary>
    Private Sub scartaConfezione(ByVal codArticolo As String, ByVal isBarcode As Boolean)
        Dim cn As SqlClient.SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try

            'cursore di attesa
            Cursor.Current = Cursors.WaitCursor

            If IsNothing(cn) Then
                cn = New SqlClient.SqlConnection
            End If

            cn.ConnectionString = GestioneDB.getStringConnection(Applicativo.RETAIL)
            cn.Open()
            cmd = cn.CreateCommand

            With cmd
                .CommandText = "SP_SCARTA_CONFEZIONI_BY_CODARTICOLO"
                .CommandType = CommandType.StoredProcedure
            End With

            OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Input, codArticolo, SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(cmd, "@keyAz", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            OLD_FUNCTION.AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            ' @modality carries isBarcode, so the same procedure serves both barcodes and article
            ' codes.
            OLD_FUNCTION.AddParameter(cmd, "@modality", ParameterDirection.Input, isBarcode, SqlDbType.Bit, 1)

            'output
            Dim scartoAvvenuto As SqlClient.SqlParameter
            scartoAvvenuto = OLD_FUNCTION.AddParameter(cmd, "@scartoAvvenuto", ParameterDirection.Output, 0, SqlDbType.Bit, 0)

            cmd.ExecuteNonQuery()

            ' Nothing further happens unless the output comes back True.
            If Not IsNothing(scartoAvvenuto.Value) Then
                If CBool(scartoAvvenuto.Value) Then

                    'ric-028
                    'suono scarta
                    If System.IO.File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\scarta.wav") Then
                        Dim player As New System.Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\scarta.wav")
                        player.Play()
                    End If

                    'viene resettata la variabile per la gestione della visualizzazione della label
                    _inizioVisLabelScartaConf = Now
                    scartaConfezioni.Enabled = True

                    'è stato effettuato lo scarto delle confezioni: aggiorna le giacenze del conto
                    With cmd

                        ' The same command object is reused, so the discard parameters must be
                        ' cleared before the stock-update ones are added.
                        .Parameters.Clear()

                        .CommandText = "SP_AGGIORNA_GIACENZE_CONTISCONTRINO"
                        .CommandType = CommandType.StoredProcedure

                    End With

                    OLD_FUNCTION.AddParameter(cmd, "@idconto", ParameterDirection.Input, _idCA, SqlDbType.BigInt, 0)
                    OLD_FUNCTION.AddParameter(cmd, "@codOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                    OLD_FUNCTION.AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

                    cmd.ExecuteNonQuery()

                    ' After the stock update, account _idCA is reloaded and the first row is
                    ' selected again; this happens while the connection is still open.
                    FillConto(_idCA, False)
                    FirstRowSelected()

                End If
            End If

            ' On success the connection goes to CheckConnection and the cursor is restored. The
            ' Catch instead destroys the connection, restores the cursor and rethrows. Because
            ' GetArticoloForGrid calls this outside its own Try, the error surfaces in the entry
            ' function's Catch.
            OLD_FUNCTION.CheckConnection(cn)
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            GestioneDB.DestroyConnection(cn)
            Cursor.Current = Cursors.Default
            Throw ex
        End Try

    End Sub

#End Region

#Region "ScartaConfezioni "

#End Region

End Class
