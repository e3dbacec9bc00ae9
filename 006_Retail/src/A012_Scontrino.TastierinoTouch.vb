' Handles the touch keypad, touch article buttons and bundle sales of the receipt control, plus
' its default-configuration and last-sale lookups on the central database. Digit, comma and cancel
' buttons build a quantity in _txtTastierinoOutput, and OK applies it to the selected receipt row.
' A touch code is first checked against bundles: a single bundle is sold at once, several go
' through a selection dialog, and a plain article or an article with no bundle rows goes into
' _txtCodArticolo followed by a simulated Enter keypress. Most database helpers open a connection
' per call and pass it to checkConnection in Finally; ValutaTurnoDefault and the last-sale methods
' use the class-level _conn instead.
Imports LibreriaRegistratori.LIB
Imports ElriTor
Imports ElriTor.Classi_Base.Configurazione
Imports System.IO.Ports
Imports ElriTor.Values
Imports LIBOrdini.BusinessObjects
Imports System.Delegate
Imports System.Drawing.Point
Imports ElriTor.Values.ValueSize
Imports System.Diagnostics.Process
Imports LibreriaRegistratori.LIB.LibreriaStampaTelematico
Imports Retail.A044_VisualizzaPagamenti

Partial Public Class A012_Scontrino
  Inherits System.Windows.Forms.UserControl

#Region "    Opzionato    "

  ''' <summary>
  ''' Opens the shift selection dialog modally with this control as owner and disposes it when it
  ''' closes; the chosen shift is handled by the dialog, which gets this control as its first
  ''' argument.
  ''' </summary>
  Private Sub _txtCodTurno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtCodTurno.Click

    Try
      Dim objSelezioneTurno As New B012_SelezioneTurno(Me, Nothing, 0, 0)
      With objSelezioneTurno
        .ShowDialog(Me)
        .Dispose()
      End With
      objSelezioneTurno = Nothing
      ' Every keypad handler ends with REFOCUS, so focus returns there after a button takes it.
      Call REFOCUS(Nothing, Nothing)
    Catch ex As Exception
      MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    End Try

  End Sub

#End Region


#Region "Pulsanti Numeri"

#Region "Pulsanti Numeri"
  ''' <summary>
  ''' Shared by all ten digit buttons for both Click and DoubleClick, so a fast double tap still
  ''' adds a digit.
  ''' </summary>
  Private Sub _btnPULS_NUMERO_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
   Handles _btnPULS_0.Click, _btnPULS_1.Click, _btnPULS_2.Click, _btnPULS_3.Click, _btnPULS_4.Click, _
    _btnPULS_5.Click, _btnPULS_6.Click, _btnPULS_7.Click, _btnPULS_8.Click, _btnPULS_9.Click, _
    _btnPULS_0.DoubleClick, _btnPULS_1.DoubleClick, _btnPULS_2.DoubleClick, _btnPULS_3.DoubleClick, _
    _btnPULS_4.DoubleClick, _btnPULS_5.DoubleClick, _btnPULS_6.DoubleClick, _btnPULS_7.DoubleClick, _
    _btnPULS_8.DoubleClick, _btnPULS_9.DoubleClick

    Try
      ' A lone "0" is replaced rather than extended, so pressing 0 then 5 gives "5", not "05".
      If _txtTastierinoOutput.Text = "0" Then
        _txtTastierinoOutput.Text = ""
      End If
      ' The digit comes from the button name: in "_btnPULS_7" the tenth character is "7"; renaming
      ' a button without keeping this layout breaks the input.
      _txtTastierinoOutput.Text &= Mid(CType(sender, Control).Name, 10, 1)
      Call REFOCUS(Nothing, Nothing)

    Catch ex As Exception
      MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    End Try

  End Sub
#End Region

#Region "Pulsante CANC"
  Private Sub _btnPULS_C_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnPULS_C.Click

    Try
      _txtTastierinoOutput.Text = RimuoviUltimoCarattere(_txtTastierinoOutput.Text)
      Call REFOCUS(Nothing, Nothing)
    Catch ex As Exception
      MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    End Try

  End Sub
#End Region

#Region "Pulsante VIRGOLA"
  Private Sub _btnPULS_Virgola_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnPULS_Virgola.Click

    Try
      ' A comma is allowed only after at least one digit and only once, so "12,5" can be typed but
      ' ",5" and "1,2,3" cannot.
      If _txtTastierinoOutput.Text <> "" AndAlso InStr(_txtTastierinoOutput.Text, ",") = 0 Then
        _txtTastierinoOutput.Text &= ","
      End If
      Call REFOCUS(Nothing, Nothing)
    Catch ex As Exception
      MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    End Try
  End Sub
#End Region

#Region "Pulsante OK"
  ''' <summary>
  ''' OK turns the typed text into a quantity for the current article; the text is cleared at the
  ''' end whatever happens, so a bad entry is simply dropped.
  ''' </summary>
  Private Sub _btnPULS_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnPULS_OK.Click

    Try
      ' rimuovo eventuali fidelity
      Call rimuoviFidelity()

      ' IsNumeric and Decimal.Parse use the current culture, so the comma from the VIRGOLA button
      ' counts as a decimal separator only where the culture uses it that way.
      If IsNumeric(_txtTastierinoOutput.Text) Then
        Dim Qta As Decimal = Decimal.Parse(_txtTastierinoOutput.Text)
        ' A quantity of zero is ignored, so "0" or "0," leaves the article unchanged.
        If Qta <> 0 Then
          Call ImpostaQuantitaArticoloCorrente(Qta, False)

          If _gridDataNEW.Rows.Count > 0 Then

            ' risetto il flag di richiesta quatità
            Dim numRiga As Integer = _gridDataNEW.CurrentRow.Index()
            ' The grid row index is used directly as an index into _tbScontrino, so the grid must
            ' show the table rows in the same order.
            If numRiga > -1 Then
              ' After the quantity is set, the row's request-quantity flag is reset in the
              ' database by its IDRIGA, then FillConto reloads the account and FirstRowSelected
              ' restores a selection.
              Dim idRiga As Long = _tbScontrino.Rows(numRiga).Item("IDRIGA")
              Call ResetFlagRichiestaQuantita(idRiga)

              ' ricarico la tabella in lettura
              Call FillConto(_idCA, False)

              ' seleziono la riga
              Call FirstRowSelected()
            End If

          End If

        End If
      End If
      _txtTastierinoOutput.Text = ""
      Call REFOCUS(Nothing, Nothing)

    Catch ex As Exception
      MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    End Try
  End Sub
#End Region

#End Region

#Region " Touch Panel "
  ''' <summary>
  ''' Entry point for a touch article button carrying an article code.
  ''' </summary>
  Public Sub RICEZIONE_TOUCH_PULSANTE_CLICK(ByVal codice As String)
    Try
      If CheckIsInBoundle(codice) Then
        ' The returned count decides the path: 0 falls back to normal article entry, 1 sells that
        ' bundle directly, and more than 1 lets the user pick one in A056_EdicolaBundleSelezione,
        ' which reads _tabellaAnaarticoliBounded just filled here.
        Dim rows As Integer = PopolaTabellaBoundle(codice)
        If rows > 0 Then
          Dim dialogResultCodice As String = ""
          If rows = 1 Then
            dialogResultCodice = _tabellaAnaarticoliBounded.Rows(0).Item("CODICE").ToString()
            SellBoundle(dialogResultCodice)
          Else
            Dim dialogResult As New A056_EdicolaBundleSelezione(Me, Nothing, Nothing, Nothing, _tabellaAnaarticoliBounded)
            dialogResult.ShowDialog(Me)
            dialogResultCodice = dialogResult.CodiceBoundle
            dialogResult.Dispose()
            SellBoundle(dialogResultCodice)
          End If
        Else
          ' Normal entry writes the code, prefixed by a space, into the article box and calls its
          ' KeyPress handler with Enter, just as a keyed or scanned code would be confirmed.
          _txtCodArticolo.Text = " " & codice
          _txtCodArticolo_KeyPress(Me, New System.Windows.Forms.KeyPressEventArgs(ChrW(Keys.Enter)))
        End If
      Else
        _txtCodArticolo.Text = " " & codice
        _txtCodArticolo_KeyPress(Me, New System.Windows.Forms.KeyPressEventArgs(ChrW(Keys.Enter)))
      End If
    Catch ex As Exception
      MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    End Try
  End Sub

  ''' <summary>
  ''' Asks SP_CHECK_ARTICOLO_IN_BOUNDLE_FOR_SCONTRINO, for the article and this workstation, whether
  ''' the article belongs to a bundle.
  ''' </summary>
  Private Function CheckIsInBoundle(ByVal codiceArticolo As String) As Boolean
    Dim result As Boolean
    Dim cmd As SqlClient.SqlCommand = Nothing
    Dim _conn As SqlClient.SqlConnection = Nothing
    Dim param As SqlClient.SqlParameter = Nothing
    Try
      If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
      _conn.ConnectionString = getStringConnection(Applicativo.TorreCentrale)
      _conn.Open()

      cmd = _conn.CreateCommand

      With cmd
        .CommandText = "SP_CHECK_ARTICOLO_IN_BOUNDLE_FOR_SCONTRINO"
        .CommandType = CommandType.StoredProcedure

        AddParameter(cmd, "@codarticolo", ParameterDirection.Input, codiceArticolo, SqlDbType.NChar, 16)
        AddParameter(cmd, "@codpostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
        param = AddParameter(cmd, "@isInBoundle", ParameterDirection.Output, False, SqlDbType.Bit, 1)
        .ExecuteNonQuery()
      End With

      ' A DBNull output leaves result at its default False, so a missing answer means "not in a
      ' bundle".
      If Not (param.Value.GetType.ToString.Equals("System.DBNull")) Then
        result = Boolean.Parse(param.Value.ToString)
      End If
      Return result
    Catch ex As Exception
      ' Errors go to the caller, whose Try shows them to the user.
      Throw ex
    Finally
      checkConnection(_conn)
    End Try
  End Function

  ''' <summary>
  ''' Rebuilds _tabellaAnaarticoliBounded with one row per bundle holding the article and returns
  ''' the row count.
  ''' </summary>
  Private Function PopolaTabellaBoundle(ByVal codiceArticolo As String) As Integer
    Dim _conn As SqlClient.SqlConnection
    Dim _rows As Integer = 0
    Dim _cmd As SqlClient.SqlCommand = Nothing
    Try
      _tabellaAnaarticoliBounded = New DataTable("ANAARTICOLI_BOUNDED")
      With _tabellaAnaarticoliBounded
        .Columns.Add(New DataColumn("CODICE", System.Type.GetType("System.String")))
        .Columns.Add(New DataColumn("TITOLO", System.Type.GetType("System.String")))
        .Columns.Add(New DataColumn("PERPETUA", System.Type.GetType("System.Boolean")))
        .Columns.Add(New DataColumn("DATAFINE", System.Type.GetType("System.String")))
      End With

      If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
      _conn.ConnectionString = getStringConnection(Applicativo.TorreCentrale)
      _conn.Open()
      _cmd = _conn.CreateCommand
      With _cmd
        .CommandType = CommandType.StoredProcedure
        .CommandText = "SP_SELECT_ANAARTICOLI_BOUNDED_BYCODEARTICOLO"

        AddParameter(_cmd, "@codarticolo", ParameterDirection.Input, codiceArticolo, SqlDbType.NChar, 16)
        AddParameter(_cmd, "@codpostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
      End With

      Dim dr As SqlClient.SqlDataReader = _cmd.ExecuteReader()
      Dim objCurrentRow As Data.DataRow = Nothing
      Dim oldCodArticolo As String = ""
      Dim firstTime As Boolean = True
      With dr

        While .Read
          ' Reader rows are grouped by CODICEBOUNDLE, so the procedure must return rows of the
          ' same bundle next to each other. For example, (B1,"A"), (B1,"B"), (B2,"C") gives two
          ' rows: B1 "A - B" and B2 "C".
          If Not .Item("CODICEBOUNDLE").ToString() = oldCodArticolo Then
            ' A row is added only when the next bundle starts, so the first group is held back and
            ' the last one is added after the loop; with no reader rows firstTime stays True,
            ' nothing is added, and 0 is returned.
            If firstTime Then
              firstTime = Not firstTime
            Else
              _tabellaAnaarticoliBounded.Rows.Add(objCurrentRow)
            End If
            oldCodArticolo = .Item("CODICEBOUNDLE").ToString()
            objCurrentRow = _tabellaAnaarticoliBounded.NewRow()
            objCurrentRow("CODICE") = oldCodArticolo
            objCurrentRow("TITOLO") = .Item("TITOLO").ToString()
            ' PERPETUA is parsed from its text form, so the column must come back as a value whose
            ' ToString is "True" or "False".
            objCurrentRow("PERPETUA") = Boolean.Parse(.Item("PERPETUA").ToString())
            objCurrentRow("DATAFINE") = Date.Parse(.Item("DATAFINE").ToString())
          Else
            objCurrentRow("TITOLO") = objCurrentRow("TITOLO").ToString() & " - " & .Item("TITOLO").ToString()
          End If

        End While
        If Not firstTime Then
          _tabellaAnaarticoliBounded.Rows.Add(objCurrentRow)
        End If
      End With

      dr.Close()
      _rows = _tabellaAnaarticoliBounded.Rows.Count

      Return _rows
    Catch ex As Exception
      Throw ex
    Finally
      checkConnection(_conn)
    End Try
  End Function

  ''' <summary>
  ''' Sells a bundle, chosen or found, by adding each of its articles to the receipt; a blank code
  ''' ends the call with no sale.
  ''' </summary>
  Private Sub SellBoundle(ByVal codiceBoundle As String)
    Try
      If codiceBoundle.Trim = "" Then Exit Sub
      ' For an expired bundle the user can renew it, after which its articles are added once the
      ' dialog closes with the bundle renewed. Declining deletes the bundle.
      If CheckIsNotExpired(codiceBoundle) Then
        GetArticlesByCodBoundle(codiceBoundle)
      Else
        If MSG_QUESTION("Boundle Scaduto." & vbCrLf & "Rinnovare?", True) Then
          Dim editBoundle As New A055_EdicolaBundleDati(Me, Nothing, Nothing, Nothing, codiceBoundle)
          editBoundle.ShowDialog(Me)
          editBoundle.Dispose()
          ' Expiry is checked again after the edit dialog closes, so if the user closes it without
          ' renewing, nothing is sold and the bundle is kept.
          If CheckIsNotExpired(codiceBoundle) Then
            GetArticlesByCodBoundle(codiceBoundle)
          End If
        Else
          DeleteBounded(codiceBoundle)
        End If
      End If
    Catch ex As Exception
      Throw ex
    End Try
  End Sub

  ''' <summary>
  ''' Asks SP_GET_IF_IS_NOT_EXPIRED about the bundle; a DBNull output leaves False, which
  ''' SellBoundle treats as expired and so offers renewal.
  ''' </summary>
  Private Function CheckIsNotExpired(ByVal codiceBoundle As String) As Boolean
    Dim result As Boolean
    Dim cmd As SqlClient.SqlCommand = Nothing
    Dim _conn As SqlClient.SqlConnection = Nothing
    Dim param As SqlClient.SqlParameter = Nothing
    Try
      If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
      _conn.ConnectionString = getStringConnection(Applicativo.TorreCentrale)
      _conn.Open()

      cmd = _conn.CreateCommand

      With cmd
        .CommandText = "SP_GET_IF_IS_NOT_EXPIRED"
        .CommandType = CommandType.StoredProcedure

        AddParameter(cmd, "@codBoundle", ParameterDirection.Input, codiceBoundle, SqlDbType.NChar, 16)
        param = AddParameter(cmd, "@isNotExpired", ParameterDirection.Output, False, SqlDbType.Bit, 1)
        .ExecuteNonQuery()
      End With

      If Not (param.Value.GetType.ToString.Equals("System.DBNull")) Then
        result = Boolean.Parse(param.Value.ToString)
      End If
      Return result
    Catch ex As Exception
      Throw ex
    Finally
      checkConnection(_conn)
    End Try
  End Function

  ''' <summary>
  ''' Reads the bundle's articles for this workstation and feeds each code through the article box
  ''' plus a simulated Enter, so every article goes through the same sale path as a single scan.
  ''' </summary>
  Private Sub GetArticlesByCodBoundle(ByVal codiceBoundle As String)
    Dim cmd As SqlClient.SqlCommand = Nothing
    Dim _conn As SqlClient.SqlConnection = Nothing
    Try
      If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
      _conn.ConnectionString = getStringConnection(Applicativo.TorreCentrale)
      _conn.Open()

      cmd = _conn.CreateCommand

      With cmd
        .CommandText = "SP_SELECT_ANAARTICOLI_BOUNDED_BYCODE"
        .CommandType = CommandType.StoredProcedure

        AddParameter(cmd, "@codbounded", ParameterDirection.Input, codiceBoundle, SqlDbType.NChar, 16)
        AddParameter(cmd, "@codpostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
      End With

      Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader()
      While dr.Read
        _txtCodArticolo.Text = " " & dr.Item("CODICE").ToString()
        _txtCodArticolo_KeyPress(Me, New System.Windows.Forms.KeyPressEventArgs(ChrW(Keys.Enter)))
      End While
      dr.Close()

    Catch ex As Exception
      Throw ex
    Finally
      checkConnection(_conn)
    End Try
  End Sub

  ''' <summary>
  ''' Removes the bundle through SP_DELETE_BOUNDED; it is reached only when the user declines
  ''' renewing an expired bundle.
  ''' </summary>
  Private Sub DeleteBounded(ByVal codiceBoundle As String)
    Dim cmd As SqlClient.SqlCommand = Nothing
    Dim _conn As SqlClient.SqlConnection = Nothing
    Try
      If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
      _conn.ConnectionString = getStringConnection(Applicativo.TorreCentrale)
      _conn.Open()
      cmd = _conn.CreateCommand()
      With cmd
        .Parameters.Clear()
        .CommandText = "SP_DELETE_BOUNDED"
        .CommandType = CommandType.StoredProcedure

        AddParameter(cmd, "@code", ParameterDirection.Input, codiceBoundle, SqlDbType.NChar, 16)
        .ExecuteNonQuery()

      End With
    Catch ex As Exception
      Throw ex
    Finally
      checkConnection(_conn)
    End Try
  End Sub
#End Region

  ''' <summary>
  ''' Opens the A130_Documentistica form for the active account and, if it produced a document,
  ''' closes the account with the document code, payment and new variation it returns.
  ''' </summary>
  Private Sub GENERA_DOCUMENTO(ByVal codCliente As String, ByVal contoAttivo As Long, ByVal totaleNonScontato As Decimal, _
                               ByVal variazione As Decimal, ByVal CNRImmediato As Boolean)

    Try
      Dim vFm_DocumentisticaEmissione As A130_Documentistica

      vFm_DocumentisticaEmissione = New A130_Documentistica(Me, Nothing, 0, 0, True)

      With vFm_DocumentisticaEmissione
        ' With a fidelity card in use, the variation is folded into the base total: for a fidelity
        ' total of 50 and a variation of 5 the form gets 45 with variation 0.
        If _codiceFidelityPassata <> "" Then
          totaleNonScontato = _totContoWithfidelity - variazione
          variazione = 0
        End If
        .CodCliente = codCliente
        .ContoAttivo = contoAttivo
        .TotaleScontatoPrecedente = totaleNonScontato
        .VariazionePrecendente = variazione

        ' In immediate mode the form is never shown: its Load handler, settaCNRImmediato and the
        ' Registra click handler are run in that order, so a document can be issued without user
        ' input.
        If CNRImmediato Then
          Call .Documentistica_Load(Nothing, Nothing)
          Call .settaCNRImmediato()
          Call ._bnRegistra_Click(Nothing, Nothing)
        Else
          Call .ShowDialog(Me)
        End If

        ' Only the two invoice types and TicketFiscalePerAzienda copy FatturaImmediata back before
        ' closing the account; if no document was made, the customer falls back through
        ' SetClienteGenerico.
        If .IsMakeDocument Then
          If .DocType = ValueDocumentType.FatturaDifferita Or .DocType = ValueDocumentType.FatturaImmediata _
            Or .DocType = ValueDocumentType.TicketFiscalePerAzienda Then
            FatturaImmediata = .FatturaImmediata
          End If
          Call CallChiudiConto(.CodDocumento, .CodPagamento, .VariazioneNuova, .DocType)
        Else
          Call SetClienteGenerico(False, False)
        End If

      End With
      vFm_DocumentisticaEmissione.Dispose()
      vFm_DocumentisticaEmissione = Nothing

    Catch ex As Exception
      MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    End Try

  End Sub


#Region "Configurazione Default"
  ''' <summary>
  ''' Reads the default payment code from SP_GET_CODPAGAMENTO_DEFAULT; a DBNull output yields ""
  ''' because DBNull.ToString is empty, and on error the message is shown and "" is returned.
  ''' </summary>
  Private Function OttieniCodicePagamentoDefault() As String
    Dim _conn As SqlClient.SqlConnection
    Dim cmd As SqlClient.SqlCommand = Nothing
    Dim curValue As String = ""
    Try
      If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
      _conn.ConnectionString = getStringConnection(Applicativo.TorreCentrale)
      _conn.Open()

      cmd = _conn.CreateCommand

      Dim param As SqlClient.SqlParameter
      With cmd
        .CommandText = "SP_GET_CODPAGAMENTO_DEFAULT"
        .CommandType = CommandType.StoredProcedure

        param = AddParameter(cmd, "@CODPAGAMENTO", ParameterDirection.Output, "", SqlDbType.NChar, 16)
      End With
      cmd.ExecuteNonQuery()
      curValue = param.Value.ToString

    Catch ex As Exception
      MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    Finally
      checkConnection(_conn)
    End Try
    Return curValue
  End Function


  ''' <summary>
  ''' Reads the current price list code, two characters long, from SP_LISTINI_GET_CORRENTE,
  ''' returning "" on DBNull or error.
  ''' </summary>
  Private Function ValutaListinoDefault() As String
    Dim _conn As SqlClient.SqlConnection
    Dim cmd As SqlClient.SqlCommand = Nothing
    Dim curValue As String = ""
    Try
      If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
      _conn.ConnectionString = getStringConnection(Applicativo.TorreCentrale)
      _conn.Open()

      cmd = _conn.CreateCommand

      Dim param As SqlClient.SqlParameter
      With cmd
        .CommandText = "SP_LISTINI_GET_CORRENTE"
        .CommandType = CommandType.StoredProcedure

        param = AddParameter(cmd, "@codice", ParameterDirection.Output, "", SqlDbType.NChar, 2)
      End With
      cmd.ExecuteNonQuery()
      curValue = param.Value.ToString

    Catch ex As Exception
      MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    Finally
      checkConnection(_conn)
    End Try

    Return curValue
  End Function

  ''' <summary>
  ''' Fills _codTurnoOpzionato and _denTurnoOpzionato with the default shift. The denomination in
  ''' the XML settings is sent in and the procedure returns the code and the denomination.
  ''' </summary>
  Private Sub ValutaTurnoDefault()
    Dim cmd As SqlClient.SqlCommand = Nothing
    ' The settings path is relative, so it is resolved from the process working directory; this
    ' read sits outside the Try, so its failures reach the caller.
    Dim handler As New SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")
    Dim valueDefault As String = handler.GetValue("//turni/predefinito/@valore")
    Try
      If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
      _conn.ConnectionString = getStringConnection(Applicativo.TorreCentrale)
      _conn.Open()

      cmd = _conn.CreateCommand

      Dim param1 As SqlClient.SqlParameter
      Dim param2 As SqlClient.SqlParameter
      With cmd
        .CommandText = "SP_TURNO_PREDEFINITO"
        .CommandType = CommandType.StoredProcedure

        param1 = AddParameter(cmd, "@codTurno", ParameterDirection.Output, "", SqlDbType.NChar, 16)
        param2 = AddParameter(cmd, "@denominazione", ParameterDirection.InputOutput, valueDefault, SqlDbType.VarChar, 100)
      End With
      cmd.ExecuteNonQuery()
      _codTurnoOpzionato = param1.Value.ToString
      _denTurnoOpzionato = param2.Value.ToString
      If IsNothing(_denTurnoOpzionato) Then
        _codTurnoOpzionato = ""
        _denTurnoOpzionato = ""
      End If

    Catch ex As Exception
      MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    Finally
      checkConnection(_conn)
    End Try

  End Sub

#End Region

#Region "Ultimavendita"
  ''' <summary>
  ''' Records the closed sale for this workstation: receipt code, TOTCONTO as the total and the
  ''' change of the active account _matriceConti(_idCA).
  ''' </summary>
  Private Sub ScriviUltimaVendita(ByVal codiceScontrino As String)
    Dim cmd As SqlClient.SqlCommand = Nothing

    Try

      If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
      _conn.ConnectionString = getStringConnection(Applicativo.TorreCentrale)
      _conn.Open()

      cmd = _conn.CreateCommand
      cmd.CommandType = CommandType.Text

      ' The INSERT gives no column list, so the values must follow the column order of
      ' ULTIMAVENDITA.
      cmd.CommandText = "INSERT INTO ULTIMAVENDITA VALUES(@codicescontrino, @imponibile, @resto, @codpostazione)"
      ' If() turns Nothing into "" because an ADO.NET parameter whose value is Nothing is not sent
      ' to the server.
      cmd.Parameters.AddWithValue("@codicescontrino", If(codiceScontrino, ""))
      cmd.Parameters.AddWithValue("@imponibile", TOTCONTO)
      cmd.Parameters.AddWithValue("@resto", _matriceConti(_idCA).restoConto)
      cmd.Parameters.AddWithValue("@codpostazione", If(AppParameters.Postazione, ""))
      cmd.ExecuteNonQuery()

    Catch ex As Exception
      MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    Finally
      checkConnection(_conn)
    End Try

  End Sub

  ''' <summary>
  ''' Builds the last-sale summary for this workstation from the two float outputs of
  ''' SP_OTTIENI_ULTIMAVENDITA; it returns "" if the call fails.
  ''' </summary>
  Private Function CaricaUltimaVendita() As String
    Dim retur As String = ""
    Dim cmd As SqlClient.SqlCommand = Nothing

    Try

      If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
      _conn.ConnectionString = getStringConnection(Applicativo.TorreCentrale)
      _conn.Open()

      cmd = _conn.CreateCommand

      With cmd
        .CommandText = "SP_OTTIENI_ULTIMAVENDITA"
        .CommandType = CommandType.StoredProcedure

        AddParameter(cmd, "@imponibile", ParameterDirection.Output, 0.0, SqlDbType.Float, 4)
        AddParameter(cmd, "@resto", ParameterDirection.Output, 0.0, SqlDbType.Float, 4)
        AddParameter(cmd, "@codpostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
      End With

      cmd.ExecuteNonQuery()

      ' A missing last sale shows as zeros instead of failing in Format.
      If IsDBNull(cmd.Parameters("@imponibile").Value) Then cmd.Parameters("@imponibile").Value = 0.0
      If IsDBNull(cmd.Parameters("@resto").Value) Then cmd.Parameters("@resto").Value = 0.0

      ' Format uses "0.00" in the current culture, so a total of 12.5 and change of 7.5 give "TOT:
      ' 12.50 RESTO: 7.50", with the culture's decimal separator.
      retur = "TOT: " & Format(cmd.Parameters("@imponibile").Value, "0.00").ToString & " RESTO: " & Format(cmd.Parameters("@resto").Value, "0.00").ToString

    Catch ex As Exception
      MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    Finally
      checkConnection(_conn)
    End Try

    Return retur

  End Function

#End Region


End Class
