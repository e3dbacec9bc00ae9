' Drives the customer display, the cash drawer, fidelity slip printing and kitchen-order notices
' for the receipt control, plus some keypad, focus and button handlers. Each register action
' follows the same path. It opens a connection from getStringConnection, runs a stored procedure
' that returns the register configuration for a station into a DataTable, and passes that table to
' the register library (_Comando, _Controllo, _StampaLibera). Two timers share the display:
' _timerDisplay writes the idle lines, and _timerSubtotaleDisplay delays the subtotal. When
' displayReset is set, both the item path and the subtotal path stop _timerDisplay before writing.
' Most methods catch their own exceptions and report them through MSG_ERR instead of rethrowing.
Imports System.Data.SqlClient
Imports LibreriaRegistratori.Plancia
Imports ElriTor
Imports ElriTor.GestioneDB
Imports ElriTor.GestioneMatematica
Imports ElriTor.GestioneErrori
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.GUARDIAN
Imports LibreriaRegistratori

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region "Var"

#End Region

#Region "Metodi - Gestione Display"

    ''' <summary>
    ''' Se impostazioni lo prevedono visualizza su display (cliente) la riga selezionata dello scontrino.
    ''' </summary>
    Private Sub VisualizzaArticoloSuDisplay()
        'controllo se devo VisualizzaMessaggio: lo faccio qui per non appesantire il programma, senza fare il confronto sui cicli
        If Imp.VISUALIZZA_ARTICOLI_DISPLAY = False Then
            ' Returning before any timer or grid work keeps the per-row call cheap when item
            ' display is switched off.
            Exit Sub
        End If

        'Pulisco lo schermo se prevista la gestione
        If AppParameters.displayReset = True Then
            ' Stopping _timerDisplay here keeps a pending idle-lines tick from overwriting the
            ' item line that is about to be sent.
            _timerDisplay.Enabled = False
        End If

        ' With no rows there is no current row to read, so nothing is shown.
        If (_gridDataNEW.Rows.Count = 0) Then
            Exit Sub
        End If

        'Visualizzo messaggio
        Dim idx As Integer = _gridDataNEW.CurrentRow.Index
        ' The grid's current row index is used directly on _tbScontrino.Rows, so the grid and the
        ' table must list rows in the same order. Line one is quantity, " X ", then amount:
        ' quantity 2 and amount 1.50 give "2 X 1.50". Line two is the description passed through
        ' GetDescrizioneSemplice.
        With _tbScontrino.Rows
            VisualizzaMessaggioDisplay(.Item(idx).Item("QUANTITA").ToString + " X " + .Item(idx).Item("EURO").ToString, GetDescrizioneSemplice(.Item(idx).Item("DESCRIZIONE").ToString), False)
        End With
    End Sub

    ''' <summary>
    ''' Timer per ripulire il display
    ''' </summary>
    Private Sub _timerDisplay_Tick(sender As System.Object, e As System.EventArgs) Handles _timerDisplay.Tick
        Try
            ' The timer acts as a one-shot: it disables itself before writing, so the idle lines
            ' from AppParameters are sent once each time it is enabled, not on every interval.
            _timerDisplay.Enabled = False
            VisualizzaMessaggioDisplay(AppParameters.display1RMess, AppParameters.display2RMess)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Visualizzazione del subtotale dello scontrino su un display di appoggio
    ''' </summary>
    Private Sub VisualizzaSubtotaleSuDisplay(sender As System.Object, e As System.EventArgs) Handles _txtTotale.TextChanged
        'controlli e regole
        If Imp.VISUALIZZA_SUBTOTALE_DISPLAY = False Then Exit Sub
        ' A zero or negative total shows nothing, and this return leaves any running subtotal
        ' timer as it is. Otherwise the timer is disabled and re-enabled, which restarts its
        ' interval. A burst of total changes, such as several digits typed in a row, therefore
        ' shows the subtotal once, one interval after the last change.
        If TOTCONTO <= 0 Then Exit Sub
        'azzero preventivamente
        _timerSubtotaleDisplay.Enabled = False
        'aziono il timer che visualizza il subtotale
        _timerSubtotaleDisplay.Enabled = True
    End Sub

    ''' <summary>
    ''' Fires after the restart done in VisualizzaSubtotaleSuDisplay. It stops _timerDisplay when
    ''' displayReset is set, so the idle lines don't replace the subtotal. It then disables itself
    ''' and sends TOTCONTO formatted by stdFRM on line one, with "SUBTOTALE" on line two.
    ''' </summary>
    Private Sub _timerSubtotaleDisplay_Tick(sender As System.Object, e As System.EventArgs) Handles _timerSubtotaleDisplay.Tick
        Try
            'ripulisco lo schermo se prevista la gestione
            If AppParameters.displayReset = True Then
                _timerDisplay.Enabled = False
            End If
            'visualizzo il relativo subtotale sul display
            _timerSubtotaleDisplay.Enabled = False
            VisualizzaMessaggioDisplay(stdFRM(TOTCONTO), "SUBTOTALE")
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Visualizza messaggio sul display a 2 righe del registratore fiscale
    ''' </summary>
    ''' <param name="Display1"></param>
    ''' <param name="Display2"></param>
    ''' <remarks></remarks>
    Private Sub VisualizzaMessaggioDisplay(ByVal Display1 As String, ByVal Display2 As String, Optional ByVal soloDisplaySecondari As Boolean = False)
        ' Each call opens its own connection and reloads the station's register configuration
        ' before writing, so no configuration is kept between calls.
        Dim cnAPP As SqlConnection
        Dim ObjCommand As SqlCommand
        Dim MyDataSet As New DataSet

        cnAPP = Nothing
        ObjCommand = Nothing

        Try
            If IsNothing(cnAPP) Then
                cnAPP = New SqlConnection
            End If
            cnAPP.ConnectionString = getStringConnection(Values.Applicativo.SCONTRINO)
            cnAPP.Open()

            Dim ObjAdapter As SqlDataAdapter
            Dim ObjRowAff As SqlParameter = Nothing

            ObjCommand = cnAPP.CreateCommand
            ObjCommand.CommandType = CommandType.StoredProcedure


            ' The flag chooses both the stored procedure and the command code given to _Comando,
            ' so the two must change together: the DISPLAYONLY procedure goes with 16 and the
            ' standard one with 8.
            If soloDisplaySecondari = True Then
                ObjCommand.CommandText = "SP_REGISTRATORI_MISCONF_POSTAZIONE_DISPLAYONLY"
            Else
                ObjCommand.CommandText = "SP_REGISTRATORI_MISCONF_POSTAZIONE"
            End If

            ' The station code comes from AppParameters.Postazione as NChar(10), together with an
            ' @MINRULLO output parameter.
            AddParameter(ObjCommand, "@CODPOSTAZIONE", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            ObjRowAff = AddParameter(ObjCommand, "@MINRULLO", ParameterDirection.Output, 0, SqlDbType.Int, 0)
            ObjAdapter = New SqlDataAdapter(ObjCommand)

            If MyDataSet.Tables.Contains("TabellaRegistratori") = True Then
                MyDataSet.Tables("TabellaRegistratori").Clear()
            End If

            ' Fill finds the connection already open and leaves it open, so the Finally block
            ' below still has a live connection to handle.
            ObjAdapter.Fill(MyDataSet, "TabellaRegistratori")

            'chiamo la stampa
            If soloDisplaySecondari = True Then
                _Comando(MyDataSet.Tables("TabellaRegistratori"), 16, Display1, Display2)
            Else
                _Comando(MyDataSet.Tables("TabellaRegistratori"), 8, Display1, Display2)
            End If

            'rilascio oggetto
            MyDataSet.Tables("TabellaRegistratori").Dispose()

        Catch ex As Exception
            ' Connection, procedure and device errors are shown to the user and not rethrown, so
            ' callers such as the timer ticks carry on.
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ' CheckConnection runs on both success and failure, including when Open itself threw.
            CheckConnection(cnAPP)
        End Try

    End Sub

    ''' <summary>
    ''' Apertura cassetto
    ''' </summary>
    Private Sub ApriCassetto()
        ' Loads the same station configuration as VisualizzaMessaggioDisplay, then checks the
        ' register with _Controllo. Command 1 goes to _Comando only when that check returns zero
        ' or less.
        Dim cnAPP As SqlConnection
        Dim ObjCommand As SqlCommand
        Dim MyDataSet As New DataSet
        Dim Err As Integer = 0
        cnAPP = Nothing
        ObjCommand = Nothing

        Try
            If IsNothing(cnAPP) Then
                cnAPP = New SqlConnection
            End If
            cnAPP.ConnectionString = getStringConnection(Values.Applicativo.SCONTRINO)
            cnAPP.Open()

            Dim ObjAdapter As SqlDataAdapter
            Dim ObjRowAff As SqlParameter = Nothing

            ObjCommand = cnAPP.CreateCommand
            ObjCommand.CommandType = CommandType.StoredProcedure
            ObjCommand.CommandText = "SP_REGISTRATORI_MISCONF_POSTAZIONE"

            AddParameter(ObjCommand, "@CODPOSTAZIONE", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            ObjRowAff = AddParameter(ObjCommand, "@MINRULLO", ParameterDirection.Output, 0, SqlDbType.Int, 0)
            ObjAdapter = New SqlDataAdapter(ObjCommand)

            If MyDataSet.Tables.Contains("TabellaRegistratori") = True Then
                MyDataSet.Tables("TabellaRegistratori").Clear()
            End If

            ObjAdapter.Fill(MyDataSet, "TabellaRegistratori")

            'controllo versione e numero di serie del registratore fiscale
            'qui se è cambiato il numero di serie o data oppure la versione firmware devo cancellare la chiave dell'attivazione.

            Err = LibreriaRegistratori.Plancia._Controllo(MyDataSet.Tables("TabellaRegistratori"), False)

            ' Codes 2 and 13 share one message, and so do 3 and 12, while 1 and 11 each have their
            ' own. Any other positive code shows nothing. In every positive case the drawer
            ' command is skipped: for example, Err = 13 shows the same message as 2 and sends no
            ' command.
            If Err > 0 Then
                Select Case Err
                    Case 1
                        MSG_ERR(_DG("09050626"), True)
                    Case 2, 13
                        MSG_ERR(_DG("09050627"), True)
                    Case 3, 12
                        MSG_ERR(_DG("09050628"), True)
                    Case 11 'memoria fiscale piena
                        MSG_ERR(_DG("09050629"), True)
                End Select
            Else
                LibreriaRegistratori.Plancia._Comando(MyDataSet.Tables("TabellaRegistratori"), 1, "", "")
            End If

            'rilascio oggetto
            MyDataSet.Tables("TabellaRegistratori").Dispose()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(cnAPP)
        End Try
    End Sub

#End Region

#Region "Altri Metodi (non categorizzati)"

    ''' <summary>
    ''' Prints a fidelity slip on the station's default register. One SqlCommand runs twice: first
    ''' to load the default register configuration for CodPostazione, then, with its CommandText and
    ''' parameters swapped, to load the lines to print. Both tables then go to _StampaLibera.
    ''' </summary>
    Private Sub InviaStampaDatiFidelity(ByVal CodPostazione As String, ByVal denominazioneCliente As String, ByVal barcode As String, ByVal idUnita As Integer, ByVal idTipo As Integer, ByVal valore As Decimal, ByVal bufferVariazioneFidelity As Decimal)
        Dim cnAPP As SqlConnection
        Dim ObjCommand As SqlCommand
        Dim MyDataSet As New DataSet
        Dim Err As Integer
        Dim ErrMsg As String

        cnAPP = Nothing
        ObjCommand = Nothing

        Try
            'Carico la connessione dal dal registo
            If IsNothing(cnAPP) Then
                cnAPP = New SqlConnection
            End If
            cnAPP.ConnectionString = getStringConnection(Values.Applicativo.SCONTRINO)
            cnAPP.Open()

            Dim ObjAdapter As SqlDataAdapter
            Dim ObjRowAff As SqlParameter = Nothing

            ObjCommand = cnAPP.CreateCommand
            With ObjCommand
                .CommandType = CommandType.StoredProcedure
                AddParameter(ObjCommand, "@CODPOSTAZIONE", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
                ObjRowAff = AddParameter(ObjCommand, "@MINRULLO", ParameterDirection.Output, 0, SqlDbType.Int, 0)
            End With
            ' The adapter keeps a reference to ObjCommand, so the CommandText set on the next line
            ' and the later switch to the strings procedure both apply to its Fill calls.
            ObjAdapter = New SqlDataAdapter(ObjCommand)
            ObjCommand.CommandText = "SP_REGISTRATORI_MISCONF_DEFAULT"

            If MyDataSet.Tables.Contains("TabellaRegistratoreDefault") = True Then
                MyDataSet.Tables("TabellaRegistratoreDefault").Clear()
            End If

            ObjAdapter.Fill(MyDataSet, "TabellaRegistratoreDefault")

            If (MyDataSet.Tables.Contains("TabellaRegistratoreDefault") = False) Then
                Exit Sub
            End If

            'prelevo le stringhe
            ObjCommand.CommandText = "SP_SELECT_STAMPA_TAGLIANDO_FIDELITY"
            ' A CommandTimeout of 0 lets the strings query run with no time limit.
            ObjCommand.CommandTimeout = 0
            ' Clearing the parameters removes @CODPOSTAZIONE and @MINRULLO, which belong to the
            ' configuration procedure, before the slip parameters are added.
            ObjCommand.Parameters.Clear()
            AddParameter(ObjCommand, "@denominazioneCliente", ParameterDirection.Input, denominazioneCliente, SqlDbType.VarChar, 100)
            AddParameter(ObjCommand, "@barcode", ParameterDirection.Input, barcode, SqlDbType.NVarChar, 50)
            AddParameter(ObjCommand, "@idUnita", ParameterDirection.Input, idUnita, SqlDbType.TinyInt, 0)
            AddParameter(ObjCommand, "@idTipo", ParameterDirection.Input, idTipo, SqlDbType.TinyInt, 0)
            AddParameter(ObjCommand, "@valore", ParameterDirection.Input, valore, SqlDbType.Float, 0)
            ' @variazione is built with GetParDecimal__IN, passing 9 and 3, while the other
            ' parameters use AddParameter. @motivostampa is fixed at 1 for this call.
            ObjCommand.Parameters.Add(GetParDecimal__IN("@variazione", bufferVariazioneFidelity, 9, 3, 0))
            AddParameter(ObjCommand, "@motivostampa", ParameterDirection.Input, 1, SqlDbType.TinyInt, 0)
            If MyDataSet.Tables.Contains("TabellaStringhe") = True Then
                MyDataSet.Tables("TabellaStringhe").Clear()
            End If
            ObjAdapter.Fill(MyDataSet, "TabellaStringhe")

            ' Repeats the register check until _Controllo returns exactly zero, so printing starts
            ' only after a clean check. Each positive result is first decoded by _DecodeERR and
            ' shown through MSG_ERR.
            Do
                Err = _Controllo(MyDataSet.Tables("TabellaRegistratoreDefault"), True)

                If Err > 0 Then
                    ErrMsg = _DecodeERR(Err)
                    MSG_ERR(ErrMsg, True)
                End If
            Loop While Err <> 0

            'STAMPO
            _StampaLibera(MyDataSet.Tables("TabellaRegistratoreDefault"), MyDataSet.Tables("TabellaStringhe"))

            'disposizione della memoria
            MyDataSet.Tables("TabellaRegistratoreDefault").Dispose()
            ' Both tables are disposed only on the success path; an exception skips straight to
            ' the Catch.
            MyDataSet.Tables("TabellaStringhe").Dispose()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(cnAPP)
        End Try

    End Sub

    ''' <summary>
    ''' Messaggio di stampa da inviare alle comande se un conto viene 'aperto' e non più gestito
    ''' </summary>
    ''' <param name="numeroConto"></param>
    ''' <remarks></remarks>
    Private Sub STAMPA_MSG_CONTO_AZZERATO(codiceCategoria As String, ByVal numeroConto As Long, nomeUtente As String)
        ' Builds a fixed-layout text for the order printers of codiceCategoria: a header, the
        ' account identifier, the waiter name and the current time from Now, with "   " lines as
        ' spacers. The "§" and "ç" characters stay in the text passed to InviaMessaggioComande.
        Try
            Dim IdentificativoConto As String = ""
            ' The identifier depends on the range of numeroConto. Values 1 and 2 get fixed texts.
            ' Values 3 to 5000 append numeroConto - 2, so 7 ends in 5. Values 5001 to 7000 use
            ' Get_NumeroNomeTavoloByConto. Values 7001 to 8499 give "ASP: " plus numeroConto -
            ' 7000, so 7005 gives "ASP: 5". Any other value leaves the identifier empty.
            Select Case numeroConto
                Case 1
                    IdentificativoConto = _DG("09050620")
                Case 2
                    IdentificativoConto = _DG("09050621")
                Case 3 To 5000
                    IdentificativoConto = _DG("09050622") & (numeroConto - 2)
                Case 5001 To 7000
                    IdentificativoConto = "Tavolo: " & Get_NumeroNomeTavoloByConto(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), numeroConto)
                Case 7001 To 8499
                    IdentificativoConto = "ASP: " & numeroConto - 7000
            End Select

            'Invio messaggio comande
            Me.InviaMessaggioComande(codiceCategoria, "§ CONTO AZZERATO " & vbCrLf & "   " & vbCrLf & "ç" & IdentificativoConto & vbCrLf & "   " & vbCrLf & "   " & vbCrLf & "Cameriere: " & nomeUtente &
                                     vbCrLf & "   " & vbCrLf & "   " & Now.ToString & vbCrLf)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Messaggio di stampa da inviare alle comande se inserisco un prodotto a 'quantità negativa' (rimosso)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub STAMPA_MSG_PRODOTTO_ELIMINATO(descProdotto As String, codiceCategoria As String, quantitaComanda As Decimal, ByVal numeroConto As Long, nomeUtente As String)
        ' Same layout as STAMPA_MSG_CONTO_AZZERATO, plus a product line. That line starts with
        ' "ç-" and the quantity converted to Single, so a decimal 2.000 prints as "-2". The
        ' description follows, with "§" added after each line break so every line of a multi-line
        ' description carries the same marker.
        Try
            Dim IdentificativoConto As String = ""
            ' Same ranges as the other three notice methods; all four Select blocks must change
            ' together to keep identifiers consistent across notices.
            Select Case numeroConto
                Case 1
                    IdentificativoConto = _DG("09050620")
                Case 2
                    IdentificativoConto = _DG("09050621")
                Case 3 To 5000
                    IdentificativoConto = _DG("09050622") & (numeroConto - 2)
                Case 5001 To 7000
                    IdentificativoConto = "Tavolo: " & Get_NumeroNomeTavoloByConto(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), numeroConto)
                Case 7001 To 8499
                    IdentificativoConto = "ASP: " & numeroConto - 7000
            End Select

            'Invio messaggio comande
            Me.InviaMessaggioComande(codiceCategoria, "§ PROD. RIMOSSO " & vbCrLf & "   " & vbCrLf & "ç" & IdentificativoConto & vbCrLf & "   " & vbCrLf & "   " & vbCrLf &
                                                      "Cameriere: " & nomeUtente & vbCrLf & "   " & vbCrLf & "   " & vbCrLf & "ç-" & Convert.ToSingle(quantitaComanda) & " " &
                                                      Replace(descProdotto, vbCrLf, vbCrLf & "§") & vbCrLf & "   " & vbCrLf & "   " & vbCrLf & "   " & Now.ToString & vbCrLf)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Messaggio di stampa da inviare alle comande se cambio l'uscita di una riga in scontrino
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub STAMPA_MSG_USCITA_CAMBIATA(descProdotto As String, codiceCategoria As String, quantitaComanda As Decimal, ByVal numeroConto As Long, uscitaPrecedente As String, uscitaAttuale As String, nomeUtente As String)
        ' The header adds "DA <previous> A <current>" (an exit change from 1 to 2 gives "§ DA 1 A
        ' 2"). The product line prints the quantity with no minus sign.
        Try
            Dim IdentificativoConto As String = ""
            Select Case numeroConto
                Case 1
                    IdentificativoConto = _DG("09050620")
                Case 2
                    IdentificativoConto = _DG("09050621")
                Case 3 To 5000
                    IdentificativoConto = _DG("09050622") & (numeroConto - 2)
                Case 5001 To 7000
                    IdentificativoConto = "Tavolo: " & Get_NumeroNomeTavoloByConto(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), numeroConto)
                Case 7001 To 8499
                    IdentificativoConto = "ASP: " & numeroConto - 7000
            End Select

            'Invio messaggio comande
            Me.InviaMessaggioComande(codiceCategoria, "§ USCITA CAMBIATA " & vbCrLf & "§ DA " & uscitaPrecedente & " A " & uscitaAttuale & vbCrLf & "   " & vbCrLf &
                                     "ç" & IdentificativoConto & vbCrLf & "   " & vbCrLf & "   " & vbCrLf & "Cameriere: " & nomeUtente & vbCrLf & "   " & vbCrLf & "   " & vbCrLf & "§" &
                                     Convert.ToSingle(quantitaComanda) & " " & Replace(descProdotto, vbCrLf, vbCrLf & "§") & vbCrLf & "   " & vbCrLf & "   " & vbCrLf & "   " & Now.ToString & vbCrLf)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Messaggio di stampa da inviare alle comande se cambio la descrizione di una riga in scontrino
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub STAMPA_MSG_DESCRIZIONE_CAMBIATA(descProdottoPRIMA As String, descProdottoDOPO As String, codiceCategoria As String, quantitaComanda As Decimal, ByVal numeroConto As Long, nomeUtente As String)
        ' Prints the same quantity twice: once with the old description, and again after "CAMBIATO
        ' IN..." with the new one. Each line of either description is prefixed with "§".
        Try
            Dim IdentificativoConto As String = ""
            Select Case numeroConto
                Case 1
                    IdentificativoConto = _DG("09050620")
                Case 2
                    IdentificativoConto = _DG("09050621")
                Case 3 To 5000
                    IdentificativoConto = _DG("09050622") & (numeroConto - 2)
                Case 5001 To 7000
                    IdentificativoConto = "Tavolo: " & Get_NumeroNomeTavoloByConto(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), numeroConto)
                Case 7001 To 8499
                    IdentificativoConto = "ASP: " & numeroConto - 7000
            End Select

            'Invio messaggio comande
            Me.InviaMessaggioComande(codiceCategoria, "§PROD. MODIFICATO " & vbCrLf & "   " & vbCrLf & "ç" & IdentificativoConto & vbCrLf & "   " & vbCrLf & "   " & vbCrLf & "Cameriere: " & nomeUtente & vbCrLf & "   " &
                                     vbCrLf & "   " & vbCrLf & "§" & Convert.ToSingle(quantitaComanda) & " " & Replace(descProdottoPRIMA, vbCrLf, vbCrLf & "§") & vbCrLf & "   " & vbCrLf &
                                     "§CAMBIATO IN..." & vbCrLf & "   " & vbCrLf & "§" & Convert.ToSingle(quantitaComanda) & " " & Replace(descProdottoDOPO, vbCrLf, vbCrLf & "§") &
                                     vbCrLf & "   " & vbCrLf & "   " & vbCrLf & "   " & Now.ToString & vbCrLf)


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Metodi - Focus"
    ''' <summary>
    ''' Cambi il focus su _txtCodArticolo 
    ''' </summary>
    ''' <param name="sender">Sender</param>
    ''' <param name="e">Eventi</param>
    ''' <remarks></remarks>
    Public Sub REFOCUS(sender As System.Object, e As System.EventArgs) Handles _txtCodOperatore.GotFocus, _txtCodCliente.GotFocus, _txtArticoliNumber.GotFocus, _txtConto.GotFocus, _gridDataNEW.GotFocus
        ' Handles GotFocus for the operator, customer, item count and account fields and for the
        ' grid. Whenever one of them gets focus, it passes straight to _txtCodArticolo, so typed
        ' or scanned input ends up in the article code box.
        Try
            _txtCodArticolo.Focus()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' RESET - Resetta il tastierino e reimposta il focus su articolo
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RESET_TASTIERINO_QUANTITA()
        Try
            _txtTastierinoOutput.Text = ""
            ' REFOCUS ignores its sender and e arguments, so calling it with Nothing is enough.
            Me.REFOCUS(Nothing, Nothing)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Gestione Dei BuoniCONTO (buoni pasto o altri tipi di buono ad importo)"

    Private Sub _btnPULS_BuoniPasto_Click(sender As System.Object, e As System.EventArgs) Handles _btnPULS_BuoniPasto.Click
        Dim frm As B017_SelezioneBuoniPasto

        ' Vouchers are available only in bar mode; otherwise the user gets an info message and
        ' nothing changes.
        If _MOD_BAR = False Then
            MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
            Exit Sub
        End If

        Try
            ' Any fidelity applied to the receipt is removed before the voucher dialog opens.
            rimuoviFidelity()

            ' The dialog opens only when CheckOnOpen accepts _idCA; REFOCUS runs either way.
            If CheckOnOpen(_idCA) = True Then
                Dim PLUSCJ As String = ""
                Dim MOTCJ As String = ""

                'gestione uscita a buono..
                frm = New B017_SelezioneBuoniPasto(Me, Nothing, 0, 0, stdFRM(TOTCONTO + _matriceConti(_idCA).totaleBuoni), _idCA)
                ' The dialog receives TOTCONTO plus the vouchers already on the current account,
                ' formatted by stdFRM. For example, TOTCONTO 20 with totaleBuoni 5 passes 25, so
                ' the dialog works from the amount before any voucher. Afterwards TOTCONTO takes
                ' Residuo and BuoniConto takes Buoni. Decimal.Parse uses the current culture, and
                ' text that doesn't parse throws into the Catch.
                With frm
                    .ShowDialog(Me)
                    TOTCONTO = Decimal.Parse(.Residuo)
                    BuoniConto = Decimal.Parse(.Buoni)
                End With
                frm = Nothing
            End If
            REFOCUS(Nothing, Nothing)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


#End Region

#Region "BUTTON: Generici"

    Private Sub _btnPULS_FN01_Click(sender As System.Object, e As System.EventArgs) Handles _btnPULS_FN01.Click
        Try
            ' Sends a space keystroke to whichever control has focus, as if it had been typed.
            SendKeys.Send(" ")
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    'Modifica Riga 26/01/2022
    Private Sub _btnPULS_FN02_Click(sender As System.Object, e As System.EventArgs) Handles _btnPULS_FN02.Click
        Try
            ' CONTROLLI VARI ============================
            'se non sono in modalità ristorante non posso accedere all'opzione varianti in ristorante
            If (_MOD_RISTORANTE = False) Then
                MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
                Exit Sub
            End If
            If _gridDataNEW.Rows.Count = 0 Then Exit Sub
            ' As in VisualizzaArticoloSuDisplay, the grid row index is used directly on
            ' _tbScontrino.Rows.
            Dim r As Integer = _gridDataNEW.CurrentRow.Index
            If r < 0 Then Exit Sub

            Dim idRIGA As Long
            Dim CODICEPRODOTTO, descrizione, descrizioneoriginale As String

            With _tbScontrino.Rows
                idRIGA = .Item(r).Item("IDRIGA")
                CODICEPRODOTTO = .Item(r).Item("CODARTICOLO")
                descrizioneoriginale = .Item(r).Item("DESCRIZIONE")

            End With

            Dim quantitaComanda As Decimal
            Dim categoriastampa As String
            Dim descrizioneNuova As String
            Dim idrigaComanda As Long

            ' The dialog is disposed as soon as it closes, and no value is read back from it here.
            ' The notice below compares the original description with the one found on the order.
            Dim frm As New B020_SelezioneVariante(Me, Nothing, 0, 0, CODICEPRODOTTO, descrizioneoriginale)
            With frm
                .ShowDialog(Me)
                .Dispose()
            End With
            frm = Nothing
            'nel caso di comanda inviata,sostituto la descrizione precedente con quella nuova

            quantitaComanda = Nothing
            ' Assigning Nothing sets the Decimal to 0. If GetQuantitaComanda_byRiga finds no order
            ' line for idRIGA, the quantity stays 0 and no notice is printed.
            categoriastampa = ""
            descrizioneNuova = ""
            idrigaComanda = -1
            'recupero la quantità originale della comanda e il gruppo originale della comanda in cui è presente l'articolo.
            'potrebbe non essere presente perchè nel frattempo ho suddiviso una comanda in 2, quindi la posso ininfluente
            GetQuantitaComanda_byRiga(idRIGA, quantitaComanda, categoriastampa, descrizioneNuova, idrigaComanda)

            'se la nuova quantità è > 0 è quella effettiva della riga attuale che deve essere modificata in comanda altrimenti non esiste
            If quantitaComanda > 0 Then
                'se la descrizione è stata modificata in variante e quest'ultima è stata ordinata/comandata allora vado a stampare il relativo messaggio
                If descrizioneoriginale <> descrizioneNuova Then
                    ' The notice prints only when the row is on an order (quantity above 0) and
                    ' the description found there differs from the original. Both texts pass
                    ' through GetDescrizioneVisualizzata first.
                    STAMPA_MSG_DESCRIZIONE_CAMBIATA(GetDescrizioneVisualizzata(descrizioneoriginale, False), GetDescrizioneVisualizzata(descrizioneNuova, False), categoriastampa, quantitaComanda, idrigaComanda, _VG_UTENTE_nome)
                End If

            End If

            REFOCUS(Nothing, Nothing)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region

End Class
