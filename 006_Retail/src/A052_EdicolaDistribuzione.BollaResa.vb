' Handles the delivery-slip and return-slip part of the newsstand distribution form. The current
' product array and delivery code drive everything. AggiornaEvasione prints the outgoing slip and
' asks for confirmation. It then deletes and reinserts every distribution row for that code in one
' transaction. The return button goes through InserisciResa, which gets the next return number,
' optionally prints the return slip and updates the flagged rows in a transaction. If that
' succeeds, EffettuaVenditeDeiNonResi rings up the sold quantities on the caller's receipt. Each
' database helper opens or receives its own connection, and each connection is released in a
' Finally block.
Imports System.Data.SqlClient
Imports System.Drawing
Imports ElriTor
Partial Public Class A052_EdicolaDistribuzione
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Rewrites the stored distribution for the current delivery code so it matches the in-memory
    ''' product array. The slip is printed before the user confirms, so a slip can exist even when
    ''' the save is declined or rolled back.
    ''' </summary>
    Private Sub AggiornaEvasione()
        Dim trans As SqlTransaction = Nothing
        Dim conn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Try
            Cursor.Current = Cursors.WaitCursor
            _Stampa_bolla(1, _codiceEvasioneCorrente)
            Cursor.Current = Cursors.Default

            ' Declining clears the flag that would otherwise empty the product array, so the
            ' user's edits survive. The connection has not been opened yet, but the Finally block
            ' still runs on Exit Sub.
            If Not VisualizzazioneMessaggi.MSG_QUESTION(Libreria_Impostazioni._DG("00240527"), True) = True Then
                _svuota_matriceProdottiDistribuzioneCorrente = False
                Exit Sub
            End If

            Dim c As Integer = 0

            conn.ConnectionString = GestioneDB.getStringConnection()
            conn.Open()
            ' Delete and reinsert share one transaction, so if any single insert fails, the
            ' earlier delete is undone too and the old rows stay intact.
            trans = conn.BeginTransaction(IsolationLevel.ReadUncommitted)

            'ELIMINO TUTTI I PRODOTTI LEGATI AL CODICE EVASIONE ACQUISITO
            c = EliminaDistribuzione(conn, trans, _codiceEvasioneCorrente)

            'IN BASE ALLA MATRICE PRODOTTI DELLA DISTRIBUZIONE
            'INSERISCO NUOVAMENTE, CON LE NUOVE QUANTITA', I PRODOTTI 
            If c = 0 And Not IsNothing(_matriceProdottiDistribuzioneCorrente) Then
                ' The helpers return 0 on success and 10 on any exception. The first nonzero code
                ' stops the loop, and the check below then rolls back. If the array is Nothing,
                ' only the delete runs and is committed.
                For i As Integer = 0 To UBound(_matriceProdottiDistribuzioneCorrente)
                    c = InserisciRecordDistribuzione(conn, trans, _matriceProdottiDistribuzioneCorrente(i))
                    If c <> 0 Then Exit For
                Next
            End If
            If c = 0 Then
                trans.Commit()

            Else ' qualcosa è andato storto --> ROLLBACK
                trans.Rollback()
                VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni._DG("00240525"), True)
                Exit Sub
            End If

        Catch ex As Exception
            ' An exception escapes before Commit or Rollback. Destroying the connection in Finally
            ' ends the session, and the server then discards the open transaction.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
    End Sub

    '**************************************************************************************************
    ' INSERIMENTO DEI PRODOTTI DISTRIBUITI IN DISTRIBUZIONE
    '**************************************************************************************************
    Private Function InserisciRecordDistribuzione(ByVal conn As SqlConnection, ByVal tran As SqlTransaction, ByVal prodotto As ProdottoInt) As Integer

        ' Returns 0 when the stored procedure ran and 10 when anything threw. The exception is
        ' swallowed, so the caller must check the code to decide whether to roll back.
        Dim res As Integer = 0
        Try
            Dim param(18) As SqlParameter
            param(0) = GestioneDB.GetPar__IN("@CODEVASIONE", prodotto.CodEvasione, SqlDbType.NChar, 16)
            param(1) = GestioneDB.GetPar__IN("@CODCLIENTE", prodotto.CodCliente, SqlDbType.NChar, 16)
            ' The delivery date, return date and last-update date all take the current time of
            ' this call. Reinserting a delivery therefore resets its original dates.
            param(2) = GestioneDB.GetPar__IN("@DATAEVASIONE", Now, SqlDbType.SmallDateTime)

            param(3) = GestioneDB.GetPar__IN("@CODINFORETE", prodotto.CodInforete, SqlDbType.NChar, 12)
            param(4) = GestioneDB.GetPar__IN("@CODARTICOLO", prodotto.CodiceArticolo, SqlDbType.NChar, 16)
            param(5) = GestioneDB.GetPar__IN("@BARCODE", prodotto.Barcode, SqlDbType.NChar, 20)
            param(6) = GestioneDB.GetPar__IN("@BARCODEUSCITA", prodotto.BarcodeUscita, SqlDbType.NChar, 5)
            param(7) = GestioneDB.GetPar__IN("@TITOLO", prodotto.Titolo, SqlDbType.VarChar, 50)
            param(8) = GestioneDB.GetPar__IN("@SOTTOTITOLO", prodotto.Sottotitolo, SqlDbType.VarChar, 80)
            param(9) = GestioneDB.GetPar__IN("@QTAEVASA", prodotto.QtaEvasa, SqlDbType.Float)
            param(10) = GestioneDB.GetPar__IN("@QTARESA", prodotto.QtaResa, SqlDbType.Float)
            param(11) = GestioneDB.GetPar__IN("@QTAVENDUTA", prodotto.QtaVenduta, SqlDbType.Float)
            param(12) = GestioneDB.GetPar__IN("@TRANSAZIONECHIUSA", prodotto.ResaEffettuata, SqlDbType.Bit)
            param(13) = GestioneDB.GetPar__IN("@DATARESA", Now, SqlDbType.SmallDateTime)
            param(14) = GestioneDB.GetPar__IN("@NUMERORESA", prodotto.NumeroResa, SqlDbType.BigInt)
            param(15) = GestioneDB.GetPar__IN("@DATAULTIMOAGGIORNAMENTO", Now, SqlDbType.SmallDateTime)
            ' Rows are always inserted as not deleted, whatever state they had before the delete.
            param(16) = GestioneDB.GetPar__IN("@ELIMINATO", 0, SqlDbType.Bit)
            param(17) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            param(18) = GestioneDB.GetPar__IN("@codOperatore", Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            GestioneDB. _
                EseguiSPInTransazione(conn, tran, "SP_RALRETOR_INSERT_DISTRIBUZIONI_SATELLITI", param)
        Catch ex As Exception
            res = 10
        End Try
        Return res

    End Function

    '*****************************************************************************************************
    ' ELIMINA TUTTI I RECORD NELLA TABELLA #RC_RALRETOR_DISTRIBUZIONI_SATELLITI ( tabelle RAW e MAGAZZINO ) PER IL CODICE EVASIONE ACQUISITO
    '*****************************************************************************************************
    Private Function EliminaDistribuzione(ByVal conn As SqlConnection, ByVal tran As SqlTransaction, ByVal codiceEvasione As String) As Integer
        ' Same 0/10 contract as the insert helper. It runs inside the caller's transaction, so it
        ' takes effect only when the caller commits.
        Dim res As Integer = 0
        Try
            Dim param(2) As SqlParameter
            param(0) = GestioneDB.GetPar__IN("@CODEVASIONE", codiceEvasione, SqlDbType.NChar, 16)
            param(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            param(2) = GestioneDB.GetPar__IN("@codOperatore", Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            GestioneDB. _
                EseguiSPInTransazione(conn, tran, "SP_RALRETOR_DELETE_DISTRIBUZIONI_SATELLITI", param)
        Catch ex As Exception
            res = 10
        End Try
        Return res
    End Function

    Private Function AUTOINCID_Distribuzioni_Satelliti() As String
        Dim conn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Dim param As New SqlParameter
        Dim ID As String = ""
        Try
            If IsNothing(conn) Then conn = New SqlConnection

            conn.ConnectionString = GestioneDB.getStringConnection()
            conn.Open()

            cmd = conn.CreateCommand()
            With cmd
                .CommandText = "SP_RALRETOR_AUTOINCID_DISTRIBUZIONI_SATELLITI"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            param = AddParameter(cmd, "@code", ParameterDirection.Output, 0, SqlDbType.NChar, 16)

            cmd.ExecuteNonQuery()

            ' The value is assigned to a String, so a DBNull or padded NChar result is converted
            ' or kept as returned.
            If Not IsNothing(param) Then ID = param.Value

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try

        Return ID
    End Function

#Region " STAMPA BOLLA "

    ''' <summary>
    ''' Builds a one-table dataset from the current product array and opens it in a modal report
    ''' viewer. The viewer also receives a PDF path. tipobolla 1 selects the outgoing-slip template;
    ''' any other value selects the return slip.
    ''' </summary>
    Private Sub _Stampa_bolla(ByVal tipobolla As Integer, ByVal codevasione As String)
        Try

            '''''''''''''''''''''''''''''''''''
            ' PARAMETRI
            '''''''''''''''''''''''''''''''''''
            Dim valoriparreport(3) As Values.ParametroReport
            ' A single timestamp feeds both the report parameter and the PDF file name, so they
            ' cannot disagree.
            Dim dataEvasione As Date = Now
            valoriparreport(0).NomeCampo = "dataEvasione"
            ' CStr formats the date with the current culture, so the printed text depends on the
            ' machine's regional settings.
            valoriparreport(0).Valore = CStr(dataEvasione)

            valoriparreport(1).NomeCampo = "codEvasione"
            valoriparreport(1).Valore = codevasione

            valoriparreport(2).NomeCampo = "cliente"
            valoriparreport(2).Valore = _clienteSelezionato.Denominazione

            valoriparreport(3).NomeCampo = "codiceAssociato"
            ' This runs a separate database call on its own connection while the report is being
            ' prepared.
            valoriparreport(3).Valore = RecuperaCodiceAssociato(_clienteSelezionato.Codice)

            '''' LETTURA DELLA LISTA DEI PRODOTTI CON CUI CREARE IL DATASET ''''''

            '''''''''''''''''''''''''''''
            ' DATASET  
            '''''''''''''''''''''''''''''
            Dim ds As New DataSet("SETDATI")
            'tabella WRAP
            Dim tb As New DataTable("RPT_DISTRIBUZIONE")

            'colonne tabella WRAP
            Dim titolo As New DataColumn("titolo", GetType(String)) : tb.Columns.Add(titolo)
            Dim sottotitolo As New DataColumn("sottotitolo", GetType(String)) : tb.Columns.Add(sottotitolo)
            Dim barcode As New DataColumn("Barcode", GetType(String)) : tb.Columns.Add(barcode)
            Dim barcodeuscita As New DataColumn("BarcodeUscita", GetType(String)) : tb.Columns.Add(barcodeuscita)
            Dim prezzoacquisto As New DataColumn("PrezzoAcquisto", GetType(Decimal)) : tb.Columns.Add(prezzoacquisto)
            Dim prezzo As New DataColumn("PrezzoVendita", GetType(Decimal)) : tb.Columns.Add(prezzo)
            Dim qtaevasa As New DataColumn("QtaEvasa", GetType(Decimal)) : tb.Columns.Add(qtaevasa)
            Dim qtaresa As New DataColumn("QtaResa", GetType(Decimal)) : tb.Columns.Add(qtaresa)

            'RIGHE TABELLA WRAP
            Dim r As DataRow = tb.NewRow
            ' Values are passed by position, so their order must match the order in which the
            ' eight columns were added above. The DataTable converts each one to its column type;
            ' for example, QtaEvasa becomes Decimal.
            For i As Integer = 0 To UBound(_matriceProdottiDistribuzioneCorrente)
                ' If the array is Nothing, UBound throws. The Catch below then reports the error
                ' and no report is shown, but the caller carries on.
                tb.Rows.Add(_matriceProdottiDistribuzioneCorrente(i).Titolo, _matriceProdottiDistribuzioneCorrente(i).Sottotitolo, _matriceProdottiDistribuzioneCorrente(i).Barcode,
                            _matriceProdottiDistribuzioneCorrente(i).BarcodeUscita, _matriceProdottiDistribuzioneCorrente(i).PrezzoAcquisto, _matriceProdottiDistribuzioneCorrente(i).PrezzoVendita,
                            _matriceProdottiDistribuzioneCorrente(i).QtaEvasa, _matriceProdottiDistribuzioneCorrente(i).QtaResa)
            Next

            ds.Tables.Add(tb)

            Dim RPT As New NuovaReportViewer
            Dim ReportPath As String = ""
            Dim pathDocumento As String = ""
            If tipobolla = 1 Then
                ReportPath = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\EDICOLAtemplates\Bolla_in_uscita.rpt"
                ' Trim removes the NChar padding from the code. Each date part is formatted with
                ' "00", so month 3 becomes "03" and the name reads BE-<code>-YYYYMMDD.pdf. Two
                ' slips for the same code on the same day get the same path.
                pathDocumento = "C:\PROGETTI_RETAIL\MASTER\Reports\Effettivi\EDICOLA\BOLLE_EVASE\" & "BE-" _
                & Trim(codevasione) & "-" & Format(dataEvasione.Year, "00") & Format(dataEvasione.Month, "00") _
                & Format(dataEvasione.Day, "00") & ".pdf"
            Else
                ReportPath = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\EDICOLAtemplates\Bolla_di_resa.rpt"
                pathDocumento = "C:\PROGETTI_RETAIL\MASTER\Reports\Effettivi\EDICOLA\BOLLE_RESE\" & "BR-" _
                & Trim(codevasione) & "-" & Format(dataEvasione.Year, "00") & Format(dataEvasione.Month, "00") _
                & Format(dataEvasione.Day, "00") & ".pdf"
            End If


            RPT.VisualizzaReport(ReportPath, valoriparreport, ds, pathDocumento)

            ' Modal: the calling method (the save or the return) continues only after the user
            ' closes the viewer.
            RPT.ShowDialog(Me)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the customer's annotations through an output parameter and uses them as the associate
    ''' code on the slip. It returns an empty string on Nothing, DBNull or error.
    ''' </summary>
    Private Function RecuperaCodiceAssociato(ByVal codiceCliente As String) As String
        Dim conn As New SqlConnection
        Dim res As String = ""

        Try
            conn.ConnectionString = GestioneDB.getStringConnection
            conn.Open()

            Dim param(1) As SqlParameter

            param(0) = GestioneDB.GetPar__IN("@CODCLIENTE", codiceCliente, SqlDbType.NChar, 16)
            param(1) = GestioneDB.GetPar_OUT("@ANNOTAZIONI", "", SqlDbType.NVarChar, 4000)

            ' Nothing is passed as the transaction, so this read runs on its own connection
            ' outside any caller transaction.
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_SELECT_ANNOTAZIONI_CLIENTE_FROM_CODICE", param)

            If Not IsNothing(param(1).Value) AndAlso Not IsDBNull(param(1).Value) Then
                res = param(1).Value
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try

        Return res
    End Function

#End Region

#Region " EFFETTUA RESA "

    ''' <summary>
    ''' The sales step runs only when the return reports success, that is, any value other than -1.
    ''' </summary>
    Private Sub _btnEffettuaResa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnEffettuaResa.Click
        Try
            Dim esito_reso As Integer = InserisciResa()
            If esito_reso <> -1 Then EffettuaVenditeDeiNonResi()
            'imposto la VISIBILITA in modo da scatenare gli eventi sulle aree visibili
            Me.clienteSelezionato = Me.clienteSelezionato
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the return number used, or -1 when there is no product matrix or the transaction was
    ''' rolled back or the save failed.
    ''' </summary>
    Private Function InserisciResa() As Integer
        ' -1 is the failure value. It stays -1 when the array is Nothing, and it is reset to -1 on
        ' rollback or exception.
        Dim numeroResa As Integer = -1
        Dim tran As SqlTransaction = Nothing
        Dim conn As SqlConnection = New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Try
            If IsNothing(_matriceProdottiDistribuzioneCorrente) Then Exit Function
            ' The number is fetched on a separate connection before the transaction starts. A
            ' later rollback therefore does not give the number back.
            numeroResa = RecuperaProssimoNumeroResa(_codiceEvasioneCorrente)
            Dim oraTransazione As Date = Now
            _lblTEST.Text = numeroResa & " - " & oraTransazione.ToString

            'STAMPA DELLA BOLLA DI RESA
            If Not _chkRicercaNelleEvasioni.Checked Then
                Cursor.Current = Cursors.WaitCursor
                _Stampa_bolla(2, _codiceEvasioneCorrente)
                Cursor.Current = Cursors.Default
            End If

            Dim c As Integer = 0

            conn.ConnectionString = GestioneDB.getStringConnection()
            conn.Open()
            tran = conn.BeginTransaction(IsolationLevel.ReadUncommitted)

            ' Only products flagged as currently being returned are updated. If none are flagged,
            ' c stays 0 and an empty transaction commits, returning the new number.
            For i As Integer = 0 To UBound(_matriceProdottiDistribuzioneCorrente)
                Dim indice As Integer = i
                If _matriceProdottiDistribuzioneCorrente(indice).resoInCorso Then
                    c = AggiornaRecordDistribuzione(conn, tran, _codiceEvasioneCorrente, _matriceProdottiDistribuzioneCorrente(indice).CodiceArticolo, numeroResa, oraTransazione, _matriceProdottiDistribuzioneCorrente(indice).QtaResa, _matriceProdottiDistribuzioneCorrente(indice).QtaVenduta)
                    ' c is converted to Boolean, so any nonzero code (10 from the helper) stops
                    ' the loop before the rollback check.
                    If c Then Exit For
                End If
            Next

            If c = 0 Then
                tran.Commit()
            Else ' qualcosa è andato storto --> ROLLBACK
                tran.Rollback()
                numeroResa = -1
                VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni._DG("00240526"), True)
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            numeroResa = -1
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
        Return numeroResa
    End Function

    '*****************************************************************************************************
    ' AGGIORNA IL RECORD NELLA TABELLA #RC_RALRETOR_DISTRIBUZIONI_SATELLITI .
    '*****************************************************************************************************
    Private Function AggiornaRecordDistribuzione(ByVal conn As SqlConnection, ByVal tran As SqlTransaction, ByVal codiceEvasione As String, ByVal codiceArticolo As String, ByVal numeroResa As Integer, ByVal dataResa As Date, ByVal qtaResa As Decimal, ByVal qtaVenduta As Decimal) As Integer
        ' Same 0/10 contract as the other transactional helpers. Each call updates the row
        ' identified by delivery code and article code.
        Dim res As Integer = 0
        Try
            Dim param(7) As SqlParameter
            param(0) = GestioneDB.GetPar__IN("@CODEVASIONE", codiceEvasione, SqlDbType.NChar, 16)
            param(1) = GestioneDB.GetPar__IN("@CODARTICOLO", codiceArticolo, SqlDbType.NChar, 16)
            ' The Decimal quantities are sent as SQL Float parameters, so they travel as
            ' floating-point values.
            param(2) = GestioneDB.GetPar__IN("@QTARESA", qtaResa, SqlDbType.Float)
            param(3) = GestioneDB.GetPar__IN("@QTAVENDUTA", qtaVenduta, SqlDbType.Float)
            param(4) = GestioneDB.GetPar__IN("@NUMERORESA", numeroResa, SqlDbType.BigInt)
            param(5) = GestioneDB.GetPar__IN("@DATARESA", dataResa, SqlDbType.SmallDateTime)
            param(6) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            param(7) = GestioneDB.GetPar__IN("@codOperatore", Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            GestioneDB. _
                EseguiSPInTransazione(conn, tran, "SP_RALRETOR_UPDATE_DISTRIBUZIONI_SATELLITI", param)
        Catch ex As Exception
            res = 10
        End Try
        Return res
    End Function

    '******************************************************************************************************
    ' RESTITUISCE IL PROSSIMO NUMERO RESA (INFOR IV)
    '******************************************************************************************************
    Private Function RecuperaProssimoNumeroResa(ByVal codiceEvasione As String) As Integer
        ' The default of 1 is returned if the stored procedure call throws before the output value
        ' can be read.
        Dim conn As New SqlConnection
        Dim res As Integer = 1

        Try
            conn.ConnectionString = GestioneDB.getStringConnection
            conn.Open()

            Dim param(1) As SqlParameter

            param(0) = GestioneDB.GetPar__IN("@CODEVASIONE", codiceEvasione, SqlDbType.NChar, 16)
            ' The output parameter starts at 1. The check below rejects only Nothing, not DBNull,
            ' so the procedure's result is assigned as it comes back.
            param(1) = GestioneDB.GetPar_OUT("@nextNumero", 1, SqlDbType.Int)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_RALRETOR_GET_NEXT_NUMERO_RESA", param)

            If Not IsNothing(param(1).Value) Then
                res = param(1).Value
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try

        Return res
    End Function

#End Region

#Region " EFFETTUA VENDITE DI TUTTI QUELLI NON EDICOLA "

    '*******************************************************************************************************
    ' COMPLETA LA TRANSAZIONE EFFETTUANDO LA VENDITA DI QUELLI RITENUTI NON RESI. SOLO LE QUANTITA'
    ' VENDUTE.
    '*******************************************************************************************************
    Private Function EffettuaVenditeDeiNonResi() As Integer
        ' Returns -1 when the array is Nothing or an error occurs, and 0 when the receipt was
        ' closed.
        Dim res As Integer = -1
        Dim clientePrecedente As Integer

        Try
            If IsNothing(_matriceProdottiDistribuzioneCorrente) Then Exit Function
            ' recupero il cliente originale per ripristinarlo al termine delle operazioni
            clientePrecedente = DirectCast(_chiamante, A010_Principale).SCONTRINO_GetIdContoAttivo()
            ' The calling form's active account is switched to 1000 for the sale. The original ID
            ' is saved first, so the Finally block can put it back even when adding an item or
            ' closing the account throws.
            DirectCast(_chiamante, A010_Principale).SCONTRINO_SetIdContoAttivo(1000L)

            Try
                For i As Integer = 0 To UBound(_matriceProdottiDistribuzioneCorrente)
                    Dim indice As Integer = i
                    ' Each product is sold only if it is flagged in the current return and has a
                    ' positive sold quantity. The quantity passed is the sold quantity, not the
                    ' delivered quantity.
                    If _matriceProdottiDistribuzioneCorrente(indice).resoInCorso And _matriceProdottiDistribuzioneCorrente(indice).QtaVenduta > 0 Then
                        DirectCast(_chiamante, A010_Principale).SCONTRINO_AggiuntaArticolo(_matriceProdottiDistribuzioneCorrente(indice).CodiceArticolo, _matriceProdottiDistribuzioneCorrente(indice).QtaVenduta)
                    End If
                Next
                ' The account is closed once, after all items are added, so every sold product
                ' ends up on one receipt.
                DirectCast(_chiamante, A010_Principale).SCONTRINO_ChiusuraDelContoAttivo()

            Finally
                ' ripristino il cliente originale
                DirectCast(_chiamante, A010_Principale).SCONTRINO_SetIdContoAttivo(clientePrecedente)
            End Try

            ' This is reached only if the inner block, including the restore in Finally, completed
            ' without throwing.
            res = 0
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
        Return res
    End Function

#End Region

    ''' <summary>
    ''' Grows the array by one empty slot at the end, keeping the existing items. A Nothing array
    ''' becomes a one-element array (UBound 0); an array with UBound 2 becomes UBound 3.
    ''' </summary>
    Private Sub aggiungiElementoMatriceClienti(ByRef matriceOggetti() As ClienteInt)
        Try
            Dim maxId As Integer = 0

            If Not IsNothing(matriceOggetti) Then maxId = UBound(matriceOggetti) + 1

            ' ReDim Preserve allocates a new array, and ByRef hands that new array back to the
            ' caller.
            ReDim Preserve matriceOggetti(maxId)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Removes one element by shifting the later items left and shrinking the array. An
    ''' out-of-range index or a Nothing array leaves it unchanged.
    ''' </summary>
    Private Sub rimuoviElementoMatriceClienti(ByRef matriceOggetti() As ClienteInt, ByVal indiceElemento As Integer)
        Try
            If Not IsNothing(matriceOggetti) AndAlso (indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti)) Then
                ' With UBound 2, removing index 0 copies item 1 to 0 and item 2 to 1, then shrinks
                ' to UBound 1. Removing the only element (UBound 0) sets the array to Nothing
                ' instead of leaving an empty array.
                If UBound(matriceOggetti) > 0 Then
                    For i As Integer = indiceElemento To UBound(matriceOggetti) - 1
                        matriceOggetti(i) = matriceOggetti((i + 1))
                    Next
                    ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                Else
                    matriceOggetti = Nothing
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
