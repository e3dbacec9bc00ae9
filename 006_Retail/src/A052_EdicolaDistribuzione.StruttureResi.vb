' Handles the return side of newsstand distribution on this form. It defines structures for a
' customer and for a product row, plus helpers that grow or shrink an array of product rows. A
' product search runs a stored procedure to find the customer's distribution that still holds the
' article unreturned. It then selects that distribution and that product in the two list views,
' and reuses the product-list click handler to load the product for editing. Two report buttons
' each build four ParametroReport values and a DataTable filled by a stored procedure, then pass
' them to a NuovaReportViewer shown modally. All handlers share the selected customer, the
' selected product and the date pickers kept elsewhere on the form.
Imports ElriTor.GestioneDB
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.Values
Imports System.Data.SqlClient
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneErrori
Imports ElriTor.VisualizzazioneMessaggi

Partial Public Class A052_EdicolaDistribuzione
    Inherits System.Windows.Forms.Form

    ' VARIABILI PER LA GESTIONE DELLA MATRICE PRODOTTI NELLE LISTVIEW
    Private Structure ClienteInt
        ''' <summary>
        ''' Customer key. The distribution search stops while it is empty, and both reports pass it
        ''' to their stored procedures and to RecuperaCodiceAssociato.
        ''' </summary>
        Dim Codice As String
        Dim Denominazione As String
    End Structure
    ''' <summary>
    ''' One product row of the distribution list views. The search below reads only CodInforete, as
    ''' a Nothing check for "no product selected", and CodiceArticolo, as the lookup key.
    ''' </summary>
    Private Structure ProdottoInt
        Dim CodInforete As String
        Dim Barcode As String
        Dim BarcodeUscita As String
        Dim Titolo As String
        Dim Sottotitolo As String
        Dim CodiceArticolo As String
        Dim CodEvasione As String
        Dim CodCliente As String
        Dim DataEvasione As Date
        Dim QtaEvasa As Decimal
        Dim QtaResa As Decimal
        Dim QtaVenduta As Decimal
        Dim ResaEffettuata As Boolean
        Dim DataResa As Date
        Dim NumeroResa As Long
        Dim Giacenza As Decimal
        Dim PrezzoAcquisto As Decimal
        Dim PrezzoVendita As Decimal
        Dim resoInCorso As Boolean
    End Structure

    ''' <summary>
    ''' Appends one default element at the end and leaves filling it to the caller, who reaches it
    ''' at UBound. For example, an array with UBound 2 becomes UBound 3, with the new empty slot at
    ''' index 3.
    ''' </summary>
    Private Sub aggiungiElementoMatriceProdotti(ByRef matriceOggetti() As ProdottoInt)
        Try
            Dim lunghezza As Integer = 0
            If Not IsNothing(matriceOggetti) Then
                ' A Nothing array keeps lunghezza at 0, so the ReDim below creates a one-element
                ' array.
                lunghezza = UBound(matriceOggetti) + 1
            End If
            ReDim Preserve matriceOggetti(lunghezza)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Removes the element at indiceElemento by shifting every later element one place left, then
    ''' trimming the last slot. For example, A,B,C with index 0 becomes B,C,C and then B,C. A
    ''' Nothing array or an index outside 0..UBound leaves the array untouched.
    ''' </summary>
    Private Sub rimuoviElementoMatriceProdotti(ByRef matriceOggetti() As ProdottoInt, ByVal indiceElemento As Integer)
        Try
            If Not IsNothing(matriceOggetti) Then
                If (indiceElemento > -1) And (indiceElemento <= UBound(matriceOggetti)) Then
                    ' Removing the only element sets the array to Nothing instead of an empty
                    ' array, so callers must test for Nothing before using UBound.
                    If (UBound(matriceOggetti) > 0) Then
                        For i As Integer = indiceElemento To UBound(matriceOggetti) - 1
                            matriceOggetti(i) = matriceOggetti(i + 1)
                        Next
                        ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                    Else
                        matriceOggetti = Nothing
                    End If

                End If

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Private Sub _btnCercaNelleDistribuzioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try


            ' The search only runs while a new distribution is being entered; otherwise the click
            ' does nothing.
            If _nuovaDistribuzione = True Then


                ' Controllo che sia stato selezionato un Cliente
                If _clienteSelezionato.Codice = "" Then
                    Exit Sub
                End If
                ' A Nothing CodInforete means no product has been picked yet, so there is no
                ' article code to search for.
                If IsNothing(_prodottoSelezionato.CodInforete) Then
                    Exit Sub
                End If

                ' Cerco il prodotto tra le Evasioni non rese.

                Dim cod_evasione_ricercato As String = CercaProdottoNelleDistribuzioni(_clienteSelezionato.Codice, _prodottoSelezionato.CodiceArticolo)
                ' An empty code means either no unreturned distribution holds the article or the
                ' lookup failed, because its errors are shown and swallowed.
                If cod_evasione_ricercato <> "" Then



                    For Each listaDistribuzioneCliente As ListViewItem In _lsvDistribuzioniCliente.Items

                        ' The distribution code sits in the item's first column. Both sides are
                        ' trimmed because the stored procedure returns a fixed-length NChar(16)
                        ' value.
                        If listaDistribuzioneCliente.Text.Trim = cod_evasione_ricercato.Trim Then

                            listaDistribuzioneCliente.Selected = True
                            For Each listaProdotto As ListViewItem In _lsvDistribuzione.Items
                                ' Column 4 of the product list holds the article code.
                                If listaProdotto.SubItems(4).Text.Trim = _prodottoSelezionato.CodiceArticolo.Trim Then
                                    listaProdotto.Selected = True


                                    ' adesso che lo ho selezionato lo metto anche sotto gli articoli della distribuzione cosi lo modifico
                                    _lsvDistribuzione_Click(Nothing, Nothing)
                                    ' Only the first matching product is selected and loaded.
                                    Exit For

                                End If
                            Next
                            ' The outer loop also stops at the first matching distribution, so
                            ' later duplicates are never selected.
                            Exit For
                        End If
                    Next


                    ' Clears the search box and gives it focus, ready for the next code to be
                    ' typed or scanned.
                    _txtRicercaProdotto.Text = ""


                    _txtRicercaProdotto.Focus()


                End If
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub
    Private Function CercaProdottoNelleDistribuzioni(ByVal codiceCliente As String, ByVal codiceArticolo As String) As String

        Dim _conn As New SqlConnection
        Dim _comm As SqlCommand = Nothing

        Dim paramOutput As New SqlParameter
        Dim codEvasioneRicercato As String = ""
        Try

            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            _conn.ConnectionString = getStringConnection(Applicativo.Retail)
            _conn.Open()

            '***** CREO COMANDO PER RECUPERO DELLE DISTRIBUZIONI DEL CLIENTE ASSOCIATO *****
            _comm = _conn.CreateCommand()
            With _comm
                .CommandText = "SP_RALRETOR_SELECT_EVASIONE_CON_ARTICOLO_NON_RESO"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(_comm, "@CODCLIENTE", ParameterDirection.Input, codiceCliente, SqlDbType.NChar, 16)
            AddParameter(_comm, "@CODARTICOLO", ParameterDirection.Input, codiceArticolo, SqlDbType.NChar, 16)
            ' The output parameter is NChar(16), so the returned code may carry trailing spaces.
            ' The caller trims it before comparing.
            paramOutput = AddParameter(_comm, "@CODEVASIONE", ParameterDirection.Output, "", SqlDbType.NChar, 16)
            _comm.ExecuteNonQuery()

            If Not IsNothing(paramOutput) Then
                codEvasioneRicercato = CType(paramOutput.Value, String)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            If Not IsNothing(_comm) Then _comm.Dispose()
            DestroyConnection(_conn)
        End Try


        Return codEvasioneRicercato
    End Function
    ''' <summary>
    ''' Prints the customer's return note for the current day. The report receives today's date,
    ''' "---" as the evasion code, and the customer name and associated code. It is saved as
    ''' BR-&lt;customer&gt;-&lt;year&gt;&lt;month&gt;&lt;day&gt;.pdf, with month and day padded to
    ''' two digits, so month 3 and day 5 become 03 and 05.
    ''' </summary>
    Private Sub _Stampa_bolla_RESIOGGI(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnResiDelGiorno.Click
        Try
            '********** creo parametri (campi descrizione)
            Dim param(3) As ParametroReport

            Dim dtmData_evasione As Date = Now
            param(0).NomeCampo = "dataEvasione"
            param(0).Valore = dtmData_evasione

            param(1).NomeCampo = "codEvasione"
            param(1).Valore = "---"

            param(2).NomeCampo = "cliente"
            param(2).Valore = _clienteSelezionato.Denominazione
            param(3).NomeCampo = "codiceAssociato"
            param(3).Valore = RecuperaCodiceAssociato(_clienteSelezionato.Codice)

            '********** creo set dati
            Dim set_dati As New DataSet("SETDATI")

            ' The rows come from SP_RALRETOR_SELECT_RESI_OGGI, filtered only by customer code. No
            ' date is passed, so the procedure itself decides what counts as "today".
            Dim dt_DATI As DataTable = GetDTRESIOGGI(_clienteSelezionato.Codice)
            set_dati.Tables.Add(dt_DATI)

            '********** preparo report
            Dim viewer As New NuovaReportViewer
            Dim template_report As String = ""
            Dim nome_report As String = ""

            template_report = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\EDICOLAtemplates\Bolla_di_resa.rpt"
            nome_report = "C:\PROGETTI_RETAIL\MASTER\Reports\Effettivi\EDICOLA\BOLLE_RESE\BR-" & Trim(_clienteSelezionato.Codice) & "-" & Format(dtmData_evasione.Year, "00") & Format(dtmData_evasione.Month, "00") & Format(dtmData_evasione.Day, "00") & ".pdf"
            '********** carico report
            viewer.VisualizzaReport(template_report, param, set_dati, nome_report)
            viewer.ShowDialog(Me)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Fills a DataTable named RPT_DISTRIBUZIONE from the stored procedure. Errors are shown and
    ''' swallowed, so the caller may receive an empty table, and the connection is always released
    ''' in the outer Finally.
    ''' </summary>
    Private Function GetDTRESIOGGI(ByVal codiceCliente As String) As DataTable
        Dim conn As New SqlConnection
        Dim dt_DATI As New DataTable("RPT_DISTRIBUZIONE")
        Try
            Try
                conn.ConnectionString = getStringConnection(Applicativo.Retail)
                conn.Open()
                Dim cmbParam(0) As SqlClient.SqlParameter
                '@CODCLIENTE
                cmbParam(0) = GetPar__IN("@CODCLIENTE", codiceCliente, SqlDbType.NChar, 16)

                ' The fill helper is given no transaction object, only this Nothing variable.
                Dim sqlTrans As SqlTransaction = Nothing
                FillDataTableBySPInTransazione(conn, sqlTrans, "SP_RALRETOR_SELECT_RESI_OGGI", cmbParam, dt_DATI)
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            End Try
        Finally
            DestroyConnection(conn)
        End Try

        Return dt_DATI
    End Function
    Private Sub _chkRicercaNelleEvasioni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkRicercaNelleEvasioni.CheckedChanged
        ' The day's-returns button is usable only while searching in the evasions is checked.
        _btnResiDelGiorno.Enabled = _chkRicercaNelleEvasioni.Checked
    End Sub
    ''' <summary>
    ''' Prints the supplied-versus-returned summary for the selected customer over the range set in
    ''' the two date pickers. The output name is passed to the viewer as an empty string.
    ''' </summary>
    Private Sub _bn_fornito_reso_Click(sender As Object, e As EventArgs) Handles _bn_fornito_reso.Click
        Try
            'creo parametri (campi descrizione)
            Dim param(3) As ParametroReport

            Dim dtmData_evasione As Date = Now
            param(0).NomeCampo = "dataInizio"
            param(0).Valore = _dtp_da.Value

            param(1).NomeCampo = "dataFine"
            param(1).Valore = _dtp_a.Value

            param(2).NomeCampo = "cliente"
            param(2).Valore = _clienteSelezionato.Denominazione
            param(3).NomeCampo = "codiceAssociato"
            param(3).Valore = RecuperaCodiceAssociato(_clienteSelezionato.Codice)
            'creo set dati
            Dim set_dati As New DataSet("SETDATI")
            ' Table RPT_RESI_FORNITI is filtered by the same picker dates that are passed as the
            ' report's header parameters.
            Dim dt_DATI As DataTable = GetRESIFORNITI(_clienteSelezionato.Codice)
            set_dati.Tables.Add(dt_DATI)

            'preparo report
            Dim viewer As New NuovaReportViewer
            Dim template_report As String = ""
            Dim nome_report As String = ""

            template_report = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\EDICOLAtemplates\situazione_fornito_reso.rpt"


            'carico report
            viewer.VisualizzaReport(template_report, param, set_dati, nome_report)
            viewer.ShowDialog(Me)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as GetDTRESIOGGI, but it adds a date range read straight from the two pickers,
    ''' so the form must have them set before calling. Errors leave the table empty.
    ''' </summary>
    Private Function GetRESIFORNITI(ByVal codiceCliente As String) As DataTable
        Dim conn As New SqlConnection
        Dim dt_DATI As New DataTable("RPT_RESI_FORNITI")
        Try
            Try
                conn.ConnectionString = getStringConnection(Applicativo.Retail)
                conn.Open()
                Dim cmbParam(2) As SqlClient.SqlParameter
                '@CODCLIENTE
                cmbParam(0) = GetPar__IN("@CODCLIENTE", codiceCliente, SqlDbType.NChar, 16)
                ' The start date is cut to midnight and the end date set to 23:59, so a one-day
                ' range covers that whole day. 23:59 is the last full minute SmallDateTime can
                ' hold, because it stores times to the minute.
                cmbParam(1) = GetPar__IN("@da", New Date(_dtp_da.Value.Year, _dtp_da.Value.Month, _dtp_da.Value.Day, 0, 0, 0), SqlDbType.SmallDateTime)
                cmbParam(2) = GetPar__IN("@a", New Date(_dtp_a.Value.Year, _dtp_a.Value.Month, _dtp_a.Value.Day, 23, 59, 0), SqlDbType.SmallDateTime)
                Dim sqlTrans As SqlTransaction = Nothing
                FillDataTableBySPInTransazione(conn, sqlTrans, "SP_RALRETOR_SELECT_RESI_FORNITTI_FOR_CLIENTE", cmbParam, dt_DATI)
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            End Try
        Finally
            DestroyConnection(conn)
        End Try

        Return dt_DATI
    End Function

End Class
