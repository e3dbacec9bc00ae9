' Reads one package record from the database through stored procedures into a Values.Confezione.
' It also keeps the package's purchase and sale prices on the form in step with the quantity typed
' and with the discount and markup fields. The quantity handler multiplies the unit prices of
' _artSingolo into the bases _prezzoOldAcquisto and _prezzoOldVendita and records _qtaOld. Every
' discount or markup price is then derived from those bases, so the quantity must be set first.
' Each database reader reports any failure as a message and still returns a result object.
Imports System.Data.SqlClient
Imports ElriTor

Partial Public Class A027_Confezioni
    Inherits System.Windows.Forms.Form

    'attributi

    Private Function GetConfezioneTemporaneaByCode(ByVal code As String) As Values.Confezione
        ' Reads from the temporary package procedure. On any exception the error is shown and the
        ' object is returned as far as it was filled, so callers get a default or partial
        ' Confezione rather than an exception.
        Dim cmd As SqlCommand = Nothing
        Dim rvalue As New Values.Confezione
        Try
            ' _conn is a form-level connection reused across calls. It is created only once, its
            ' connection string is reassigned on each call, and the Finally block passes it to
            ' CheckConnection on both success and failure.
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection
            _conn.Open()

            cmd = _conn.CreateCommand

            With cmd
                .CommandText = "SP_SELECT_CONFEZIONETEMPORANEA_BYCODE"
                .CommandType = CommandType.StoredProcedure
            End With

            ' The code goes through Integer.Parse, so a non-numeric code such as "A12" throws here
            ' and lands in the Catch. The method then returns an empty Confezione with Codice
            ' unset.
            AddParameter(cmd, "@code", ParameterDirection.Input, Integer.Parse(code), SqlDbType.Int, 0)

            'read

            Dim readerSP As SqlDataReader

            readerSP = cmd.ExecuteReader

            ' Each row overwrites the same object, so with several rows the last one wins. With no
            ' rows the object keeps its defaults and Codice is never set.
            Do While readerSP.Read

                With rvalue
                    .Codice = code
                    ' CStr on a DBNull column throws InvalidCastException. That ends the read in
                    ' the Catch and leaves the remaining properties at their defaults.
                    .Denominazione = CStr(readerSP("DENOMINAZIONE"))
                    .CodiceConfezioneFornitore = CStr(readerSP("CODCONFFORNITORE"))

                    .Scontoacq = CStr(readerSP("SCONTOACQ"))
                    .Maggiorazioneacq = CStr(readerSP("MAGGIORAZIONEACQ"))
                    .AliqScontoacq = CStr(readerSP("ALIQSCONTOACQ"))
                    .AliqMaggiorazioneacq = CStr(readerSP("ALIQMAGGIORAZIONEACQ"))

                    .PrezzoVen = CStr(readerSP("PREZZOVEND"))
                    .Prezzoacq = CStr(readerSP("PREZZOACQ"))
                    .Scontoven = CStr(readerSP("SCONTOVEN"))
                    .Maggiorazioneven = CStr(readerSP("MAGGIORAZIONEVEN"))
                    .AliqScontoven = CStr(readerSP("ALIQSCONTOVEN"))
                    .AliqMaggiorazioneven = CStr(readerSP("ALIQMAGGIORAZIONEVEN"))

                    .fornitore = CStr(readerSP("DENOMINAZIONEFORNITORE"))

                    .Quantita = CStr(readerSP("QUANTITA"))
                    .CodiceBarre = CStr(readerSP("CODICEABARRE"))
                    .QuantitaConfezioni = CStr(readerSP("CONFEZIONI"))

                    .Valorescmagacq = CStr(readerSP("VALORESCONTOMAGGACQ"))
                    .Valorescmagven = CStr(readerSP("VALORESCONTOMAGGVEND"))

                    .isdefault = CStr(readerSP("ISDEFAULT"))

                End With

            Loop

            readerSP.Close()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
        Return rvalue
    End Function
    ''' <summary>
    ''' Follows the same read pattern against the main package procedure. The code is sent as a
    ''' 16-character NChar rather than an integer, so alphanumeric codes are accepted, and the
    ''' supplier name is fetched by a second query for each row.
    ''' </summary>
    Private Function GetConfezioneByCode(ByVal code As String) As Values.Confezione
        Dim cmd As SqlCommand = Nothing
        Dim rvalue As New Values.Confezione
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection
            _conn.Open()

            cmd = _conn.CreateCommand

            With cmd
                .CommandText = "SP_SELECT_CONFEZIONE_BYCODE_FROM_CONFEZIONI"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(cmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)

            'read

            Dim readerSP As SqlDataReader

            readerSP = cmd.ExecuteReader

            Do While readerSP.Read

                With rvalue
                    .Codice = code
                    .Denominazione = CStr(readerSP("DENOMINAZIONE"))
                    .CodiceConfezioneFornitore = CStr(readerSP("CODCONFFORNITORE"))

                    ' Purchase and sale discount, markup and their percentages are all filled from
                    ' the same SCONTO, MAGGIORAZIONE, ALIQSCONTO and ALIQMAGGIORAZIONE columns.
                    ' Only the price (PREZZO versus PREZZOVENDITA) and the value columns differ
                    ' between the two sides.
                    .Scontoacq = CStr(readerSP("SCONTO"))
                    .Maggiorazioneacq = CStr(readerSP("MAGGIORAZIONE"))
                    .AliqScontoacq = CStr(readerSP("ALIQSCONTO"))
                    .AliqMaggiorazioneacq = CStr(readerSP("ALIQMAGGIORAZIONE"))

                    .PrezzoVen = CStr(readerSP("PREZZOVENDITA"))
                    .Prezzoacq = CStr(readerSP("PREZZO"))
                    .Scontoven = CStr(readerSP("SCONTO"))
                    .Maggiorazioneven = CStr(readerSP("MAGGIORAZIONE"))
                    .AliqScontoven = CStr(readerSP("ALIQSCONTO"))
                    .AliqMaggiorazioneven = CStr(readerSP("ALIQMAGGIORAZIONE"))

                    ' GetFornitoreByCode opens its own local connection, so it does not use _conn
                    ' while readerSP is still open on it. This costs one extra round trip per row
                    ' to turn the supplier code into a name.
                    .fornitore = GetFornitoreByCode(CStr(readerSP("CODFORNITORE")))

                    .Quantita = CStr(readerSP("QUANTITA"))
                    .CodiceBarre = CStr(readerSP("CODICEABARRE"))
                    .QuantitaConfezioni = CStr(readerSP("CONFEZIONI"))

                    .Valorescmagacq = CStr(readerSP("VALORESCMAGG"))
                    .Valorescmagven = CStr(readerSP("VALORESCMAGGVEN"))

                    .isdefault = CStr(readerSP("ISDEFAULT"))

                End With

            Loop

            readerSP.Close()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
        Return rvalue
    End Function
    Private Function GetFornitoreByCode(ByVal code As String) As String
        Dim conn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Dim parValue As New SqlParameter
        Try
            ' conn is a local that starts as Nothing, so a new connection is created on every
            ' call.
            If IsNothing(conn) Then conn = New SqlConnection
            conn.ConnectionString = GestioneDB.getStringConnection
            conn.Open()

            cmd = conn.CreateCommand

            With cmd
                .CommandText = "SP_SELECT_FORNITORE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(cmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 0)

            ' parValue is replaced by the parameter AddParameter returns, so its Value can be read
            ' once ExecuteNonQuery has filled the output.
            parValue = AddParameter(cmd, "@value", ParameterDirection.Output, "", SqlDbType.VarChar, 200)

            cmd.ExecuteNonQuery()


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(conn)
        End Try
        ' If the call fails before the output parameter is added, parValue is still the fresh
        ' SqlParameter with no value. Convert.ToString of Nothing gives an empty string, so the
        ' caller receives "" instead of an error.
        Return Convert.ToString(parValue.Value)
    End Function

    ''' <summary>
    ''' Only numeric text acts. An empty box or other text changes nothing, and a negative quantity
    ''' falls through both branches and also changes nothing.
    ''' </summary>
    Private Sub _txtQtaInConfezione_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtQtaInConfezione.TextChanged
        Try
            'questo evento viene invocato ogni volta che viene utilizzata la x per rimuovere il contenuto della textbox
            'versione per il calcolo in text changed

            If IsNumeric(_txtQtaInConfezione.Text) = True Then
                ' A zero quantity resets every discount, markup, price, value and stock field to
                ' "0" and sets _qtaOld to 0. These writes sit between RemoveEventTextBoxExcept and
                ' AddEventTextBoxExcept because most of those boxes are handled by
                ' ScontiMaggiorazioni_TextChanged or Prezzo_TextChanged.
                If Double.Parse(_txtQtaInConfezione.Text) = 0 Then
                    RemoveEventTextBoxExcept(sender)
                    _txtScontoAcquisto.Text = "0"
                    _txtAliqScontoAcquisto.Text = "0"
                    _txtMaggAcquisto.Text = "0"
                    _txtAliqMaggAcquisto.Text = "0"

                    _txtScontoVendita.Text = "0"
                    _txtAliqScontoVendita.Text = "0"
                    _txtMaggVendita.Text = "0"
                    _txtAliqMaggVendita.Text = "0"

                    _txtPrezzoAcquisto.Text = "0"
                    _txtPrezzoVendita.Text = "0"

                    _txtValScontoMaggAcquisto.Text = "0"
                    _txtValScontoMaggVendita.Text = "0"
                    _txtGiacenza.Text = "0"

                    _qtaOld = 0
                    AddEventTextBoxExcept(sender)
                ElseIf Double.Parse(_txtQtaInConfezione.Text) > 0 Then
                    ' The bases are the quantity times the unit prices of _artSingolo. For
                    ' example, 6 pieces at 1.5 purchase and 2.5 sale give bases of 9 and 15.
                    _prezzoOldAcquisto = Double.Parse(_txtQtaInConfezione.Text) * _artSingolo.PrezzoAcquisto
                    _prezzoOldVendita = Double.Parse(_txtQtaInConfezione.Text) * _artSingolo.PrezzoVendita

                    WriteTextValue(_txtPrezzoAcquisto, CStr(Double.Parse(_txtQtaInConfezione.Text) * _artSingolo.PrezzoAcquisto))
                    WriteTextValue(_txtPrezzoVendita, CStr(Double.Parse(_txtQtaInConfezione.Text) * _artSingolo.PrezzoVendita))

                    ' Each discount or markup box in _gbGestScontistica that is not exactly "0" is
                    ' re-run through ScontiMaggiorazioni_TextChanged, which reapplies an existing
                    ' discount to the new base. That handler zeroes the sibling boxes on the same
                    ' side, so siblings visited later read "0" and are skipped.
                    For Each ctrl As Control In _gbGestScontistica.Controls
                        ' The test is on the exact type name, so a control derived from TextBox is
                        ' not matched. A TextBox whose name is not one of the eight discount
                        ' fields passes through both Select Case blocks without effect.
                        If ctrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                            If Not ctrl.Text.Equals("0") Then
                                ScontiMaggiorazioni_TextChanged(ctrl, New System.EventArgs)
                            End If
                        End If
                    Next

                    ' _qtaOld is updated only after the loop. During the re-run a changed quantity
                    ' therefore differs from _qtaOld, and UpdatePrezzoAcquistoOrVendita leaves the
                    ' value fields _txtValScontoMagg* untouched.
                    _qtaOld = Double.Parse(_txtQtaInConfezione.Text)

                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#Region "sconti e maggiorazioni"

    ''' <summary>
    ''' Applies one adjustment per side. The edited box wins, its three siblings on the same side
    ''' (purchase or sale) are set to "0", and the price on that side is recomputed from its base;
    ''' the other side is not touched.
    ''' </summary>
    Private Sub ScontiMaggiorazioni_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles _txtAliqScontoVendita.TextChanged, _txtMaggVendita.TextChanged, _txtAliqMaggVendita.TextChanged, _txtScontoVendita.TextChanged, _
    _txtAliqScontoAcquisto.TextChanged, _txtMaggAcquisto.TextChanged, _txtScontoAcquisto.TextChanged, _txtAliqMaggAcquisto.TextChanged

        Try
            ' Both the sender's own text and the checks CheckIsEmpty and CheckIsNotNumeric must
            ' pass. A partial entry such as "-" therefore does nothing until it becomes a number.
            If IsNumeric(CType(sender, TextBox).Text) Then
                'controllo se la textbox è vuota o contiene caratteri non validi
                If Not CheckIsEmpty() AndAlso Not CheckIsNotNumeric() Then
                    'disattiviamo il generating calcolo per i prezzi e le quantità

                    RemoveEventTextBoxExcept(sender)

                    'setto a 0 tutte le textbox di scontistica senza intercorsa su quella in uso
                    ClearOtherTextBoxExcept(sender)

                    'calcolo i prezzi data la scontistica
                    UpdatePrezzoAcquistoOrVendita(sender)

                    'riattivo l'event change degli sconti e maggiorazioni
                    AddEventTextBoxExcept(sender)

                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Maps the edited box name to its three siblings on the same side and writes "0" into them.
    ''' Objects that are not TextBoxes, and names outside the eight cases, are ignored. For example,
    ''' an edit in _txtMaggVendita zeroes _txtScontoVendita, _txtAliqScontoVendita and
    ''' _txtAliqMaggVendita.
    ''' </summary>
    Private Sub ClearOtherTextBoxExcept(ByVal textBox As Object)
        Try
            If textBox.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                Dim Name As String = CType(textBox, TextBox).Name
                'azzero le textbox non in uso

                Select Case Name

                    Case "_txtScontoAcquisto"
                        _txtAliqScontoAcquisto.Text = "0"
                        _txtMaggAcquisto.Text = "0"
                        _txtAliqMaggAcquisto.Text = "0"

                    Case "_txtAliqScontoAcquisto"
                        _txtScontoAcquisto.Text = "0"
                        _txtMaggAcquisto.Text = "0"
                        _txtAliqMaggAcquisto.Text = "0"

                    Case "_txtMaggAcquisto"
                        _txtAliqScontoAcquisto.Text = "0"
                        _txtScontoAcquisto.Text = "0"
                        _txtAliqMaggAcquisto.Text = "0"

                    Case "_txtAliqMaggAcquisto"
                        _txtAliqScontoAcquisto.Text = "0"
                        _txtMaggAcquisto.Text = "0"
                        _txtScontoAcquisto.Text = "0"

                    Case "_txtScontoVendita"
                        _txtAliqScontoVendita.Text = "0"
                        _txtMaggVendita.Text = "0"
                        _txtAliqMaggVendita.Text = "0"

                    Case "_txtAliqScontoVendita"
                        _txtScontoVendita.Text = "0"
                        _txtMaggVendita.Text = "0"
                        _txtAliqMaggVendita.Text = "0"

                    Case "_txtMaggVendita"
                        _txtAliqScontoVendita.Text = "0"
                        _txtScontoVendita.Text = "0"
                        _txtAliqMaggVendita.Text = "0"

                    Case "_txtAliqMaggVendita"
                        _txtAliqScontoVendita.Text = "0"
                        _txtMaggVendita.Text = "0"
                        _txtScontoVendita.Text = "0"

                End Select

            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Computes the new price from the base _prezzoOldAcquisto or _prezzoOldVendita, never from the
    ''' current price box, so successive edits replace the adjustment instead of compounding it. The
    ''' plain fields hold amounts and the Aliq fields hold percentages, and every result goes
    ''' through stdRND.
    ''' </summary>
    Private Sub UpdatePrezzoAcquistoOrVendita(ByVal sender As Object)
        Try
            Dim newPrice As Double = 0

            Select Case CType(sender, TextBox).Name
                'routine per l'acquisto
                Case "_txtScontoAcquisto"

                    ' An amount discount subtracts directly: a base of 9 with a discount of 1.5
                    ' gives 7.5 before stdRND.
                    newPrice = Convert.ToDouble(stdRND(_prezzoOldAcquisto - Double.Parse(_txtScontoAcquisto.Text)))

                    ' The value field is written only when the quantity equals _qtaOld, which is
                    ' not the case while the quantity handler reapplies discounts. The subtraction
                    ' order (base minus price for discounts, price minus base for markups) keeps
                    ' the value field positive in both cases.
                    If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                        WriteTextValue(_txtValScontoMaggAcquisto, CStr(_prezzoOldAcquisto - newPrice))
                    End If

                    ' Assigning Text raises the TextChanged event that Prezzo_TextChanged handles,
                    ' so this write happens inside the caller's RemoveEventTextBoxExcept and
                    ' AddEventTextBoxExcept pair.
                    _txtPrezzoAcquisto.Text = newPrice

                Case "_txtAliqScontoAcquisto"

                    ' A percentage discount subtracts the base times the percent over 100. A base
                    ' of 9 at 10 gives 9 - 0.9 = 8.1, and the value field shows 0.9.
                    newPrice = Convert.ToDouble(stdRND(_prezzoOldAcquisto - (_prezzoOldAcquisto * Double.Parse(_txtAliqScontoAcquisto.Text)) / 100))

                    If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                        WriteTextValue(_txtValScontoMaggAcquisto, CStr(_prezzoOldAcquisto - newPrice))
                    End If

                    _txtPrezzoAcquisto.Text = newPrice


                Case "_txtMaggAcquisto"

                    ' An amount markup adds directly: a sale base of 15 plus 0.8 gives 15.8 before
                    ' stdRND.
                    newPrice = Convert.ToDouble(stdRND(_prezzoOldAcquisto + Double.Parse(_txtMaggAcquisto.Text)))

                    If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                        WriteTextValue(_txtValScontoMaggAcquisto, CStr(newPrice - _prezzoOldAcquisto))
                    End If

                    _txtPrezzoAcquisto.Text = newPrice

                Case "_txtAliqMaggAcquisto"

                    ' A percentage markup adds the base times the percent over 100. A base of 15
                    ' at 5 gives 15 + 0.75 = 15.75, and the value field shows 0.75.
                    newPrice = Convert.ToDouble(stdRND(_prezzoOldAcquisto + (_prezzoOldAcquisto * Double.Parse(_txtAliqMaggAcquisto.Text)) / 100))

                    If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                        WriteTextValue(_txtValScontoMaggAcquisto, CStr(newPrice - _prezzoOldAcquisto))
                    End If

                    _txtPrezzoAcquisto.Text = newPrice

                Case "_txtScontoVendita"

                    newPrice = Convert.ToDouble(stdRND(_prezzoOldVendita - Double.Parse(_txtScontoVendita.Text)))

                    If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                        WriteTextValue(_txtValScontoMaggVendita, CStr(_prezzoOldVendita - newPrice))
                    End If

                    _txtPrezzoVendita.Text = newPrice

                Case "_txtAliqScontoVendita"

                    ' The sale cases mirror the purchase cases, using _prezzoOldVendita and
                    ' writing _txtValScontoMaggVendita and _txtPrezzoVendita.
                    newPrice = Convert.ToDouble(stdRND(_prezzoOldVendita - (_prezzoOldVendita * Double.Parse(_txtAliqScontoVendita.Text)) / 100))

                    If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                        WriteTextValue(_txtValScontoMaggVendita, CStr(_prezzoOldVendita - newPrice))
                    End If

                    _txtPrezzoVendita.Text = newPrice

                Case "_txtMaggVendita"

                    newPrice = Convert.ToDouble(stdRND(_prezzoOldVendita + Double.Parse(_txtMaggVendita.Text)))

                    If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                        WriteTextValue(_txtValScontoMaggVendita, CStr(newPrice - _prezzoOldVendita))
                    End If

                    _txtPrezzoVendita.Text = newPrice

                Case "_txtAliqMaggVendita"

                    newPrice = Convert.ToDouble(stdRND(_prezzoOldVendita + (_prezzoOldVendita * Double.Parse(_txtAliqMaggVendita.Text)) / 100))

                    If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                        WriteTextValue(_txtValScontoMaggVendita, CStr(newPrice - _prezzoOldVendita))
                    End If

                    _txtPrezzoVendita.Text = newPrice

            End Select

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Works in the reverse direction: a typed price is turned into a discount or markup by
    ''' UpdateScontoOrMaggiorazione. The call is wrapped in the same RemoveEventTextBoxExcept and
    ''' AddEventTextBoxExcept pair because the discount boxes are handled by
    ''' ScontiMaggiorazioni_TextChanged.
    ''' </summary>
    Private Sub Prezzo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles _txtPrezzoAcquisto.TextChanged, _txtPrezzoVendita.TextChanged

        Try
            ' Uses the same entry conditions as the discount handler: the sender must hold a
            ' number, and CheckIsEmpty and CheckIsNotNumeric must both return False.
            If IsNumeric(CType(sender, TextBox).Text) Then
                'controllo se la textbox è vuota o contiene caratteri non validi
                If Not CheckIsEmpty() AndAlso Not CheckIsNotNumeric() Then
                    'disattiviamo il generating calcolo per i prezzi e le quantità

                    RemoveEventTextBoxExcept(sender)

                    'calcolo gli sconti o le maggiorazioni data la presenza di un prezzo
                    UpdateScontoOrMaggiorazione(sender)

                    'riattivo l'event change degli sconti e maggiorazioni
                    AddEventTextBoxExcept(sender)

                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

#End Region

End Class
