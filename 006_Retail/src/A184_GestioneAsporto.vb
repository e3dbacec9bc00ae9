' Manages takeaway bookings: it shows the current ones in a grid filled by a stored procedure and
' refreshed on a timer, and lets the user compose a new one from a name, an optional known
' customer code, a date and a time. The date, hour and minute live in fields and are echoed to
' labels, and the public write properties are the entry points that set them from outside.
' Inserting runs the insert procedure, then hands the returned bill number to the caller, which
' must be an A010_Principale, and closes. Clicking a row selects its bill on the caller, and
' clicking column 4 deletes the booking after confirmation. Each event handler reports exceptions
' through MSG_ERR instead of letting them propagate.
Imports ElriTor
Imports System.ComponentModel

Public Class A184_GestioneAsporto
#Region "DICHIARAZIONI"

    'DICHIARAZIONE DELLE VARIABILI
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A184_GestioneAsporto"
    Private Const MSGPREFX As String = "XXXX" 'prefisso di riconoscimento errori per Me form (post nel messaggio di errore)
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' A Decimal set to Nothing starts at zero. Both offsets are added to the title height and
    ''' border width given to the rescaler, and they are forced back to zero when there is no MDI
    ''' container.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    ''' <summary>
    ''' The table bound to _dgvAsporto. Every reload replaces it whole, and the new table is then
    ''' assigned to the grid's DataSource again.
    ''' </summary>
    Private _DT_Asporto As DataTable = Nothing
    ''' <summary>
    ''' Only the date part counts when the booking is saved, because the time comes from _ora and
    ''' _minuti. ResetCampi overwrites this initial Now in the constructor.
    ''' </summary>
    Private _dataPrenotazione As Date = Now
    ''' <summary>
    ''' Hour 0–23 and minute, kept apart from the date. They are joined into one timestamp only in
    ''' _btnInserisci_Click.
    ''' </summary>
    Private _ora As Byte = 0
    Private _minuti As Byte = 0


#End Region

    Private Sub _lblData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblData.Click
        Try
            ' The selector receives this form and the current booking date. The date label changes
            ' only when DATA_PRENOTAZIONE is set.
            Dim myData As V025_CommonDataSelector = New V025_CommonDataSelector(Me, Nothing, Decimal.Zero, Decimal.Zero, DATA_PRENOTAZIONE)
            myData.ShowDialog(Me)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' The setter stores the value and rebuilds the label as day name, day number, month name and
    ''' year. For example, a Sunday the 7th of month 3 gives "Domenica 7 Marzo" followed by the
    ''' year. The getter returns the value exactly as stored, including any time part.
    ''' </summary>
    Public Property DATA_PRENOTAZIONE() As Date
        Set(ByVal value As Date)
            Me._dataPrenotazione = value
            Me._lblData.Text = Me.GetNomeGiorno(value.DayOfWeek) & " " & value.Day & " " & Me.GetNomeMese(value.Month) & " " & value.Year
        End Set
        Get
            Return Me._dataPrenotazione
        End Get
    End Property

    ''' <summary>
    ''' Maps 1–12 to Italian month names. Any other number leaves the empty string.
    ''' </summary>
    Private Function GetNomeMese(ByVal numero As Byte) As String
        Dim nomi As String = ""
        Try
            Select Case numero
                Case 1
                    nomi = "Gennaio"
                Case 2
                    nomi = "Febbraio"
                Case 3
                    nomi = "Marzo"
                Case 4
                    nomi = "Aprile"
                Case 5
                    nomi = "Maggio"
                Case 6
                    nomi = "Giugno"
                Case 7
                    nomi = "Luglio"
                Case 8
                    nomi = "Agosto"
                Case 9
                    nomi = "Settembre"
                Case 10
                    nomi = "Ottobre"
                Case 11
                    nomi = "Novembre"
                Case 12
                    nomi = "Dicembre"
            End Select
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        Return nomi
    End Function

    ''' <summary>
    ''' Follows DayOfWeek numbering, in which Sunday is 0 and Saturday is 6, so the enum converts
    ''' directly to the Byte argument. Values outside 0–6 return an empty string.
    ''' </summary>
    Private Function GetNomeGiorno(ByVal numero As Byte) As String
        Dim nomi As String = ""
        Try
            Select Case numero
                Case 1
                    nomi = "Lunedì"
                Case 2
                    nomi = "Martedì"
                Case 3
                    nomi = "Mercoledì"
                Case 4
                    nomi = "Giovedi"
                Case 5
                    nomi = "Venerdì"
                Case 6
                    nomi = "Sabato"
                Case 0
                    nomi = "Domenica"
            End Select
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        Return nomi
    End Function

#Region "GESTIONE FORM"

    ''' <summary>
    ''' The fields and the form size are set before the rescaler is built, so it sees the final
    ''' 924x630 size. The grid is loaded and bound before the timer starts, so the first tick
    ''' replaces a table that is already on screen.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        '''''''''' IMPORTANTE: QUESTA CHIAMATA DEVE ESSERE LA PRIMA PRESENTE NELL'INITIALIZE COMPONENT
        MyBase.New()

        Try
            Me.InitializeComponent()

            '''''''''' IMPOSTA PARAMETRI FORM
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            '' IMPOSTA DIMENSIONI E POSIZIONE STANDARD
            With Me
                .Width = 924
                .Height = 630
                .Font = New System.Drawing.Font(.Font.FontFamily, 8.25, .Font.Style)
                .Location = New System.Drawing.Point(50, 69) 'Location

                ' With a container the form becomes an MDI child. Without one, the offsets are
                ' cleared so the rescaler gets only the global scaling values.
                If Not IsNothing(._contenitoreMDI) Then
                    '' FORM DENTRO MDI
                    .MdiParent = ._contenitoreMDI
                Else
                    '' FORM FUORI MDI (COMPORTAMENTO STD)
                    'resetto eventuali offset
                    ._offsetMDIX = Decimal.Zero
                    ._offsetMDIY = Decimal.Zero
                End If
            End With

            '' RESCALING CONTROLLI IN BASE ALLE DIMENSIONI DELLA FINESTRA
            Me._CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 924, 630)

            Me.CaricaImmagini()
            Me.CaricaTesti()

            ' Sets the default booking time and clears the name and customer labels before the
            ' grid is first loaded.
            Me.ResetCampi()

            Me._DT_Asporto = Nothing
            Me._DT_Asporto = Me.Get_DT_Asporto(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper)
            Me._dgvAsporto.DataSource = Me._DT_Asporto
            Me._timerAggiorna.Enabled = True

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   Gestione Asporto"
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Disposes the rescaler and asks Clean_GC to collect. A false result is turned into an
    ''' exception so that it is reported through MSG_ERR like any other error.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            'Viene liberata area di memoria dedicata al form (purtroppo non deallocata)
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing
            'Forzo il garbage collector
            If Not Clean_GC() Then Throw New Exception(ERROR_CLEAR_HM)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The default booking time is ten minutes from now. At 14:55 the minutes become 65, which is
    ''' at least 60, so the hour becomes 15 and the minutes 65 Mod 60 = 5, shown as "15:05". The
    ''' hour is not zero-padded, but the minutes are.
    ''' </summary>
    Private Sub ResetCampi()
        Try
            Me._lblNomePrenotazione.Text = ""
            Me._lblCodiceClienteNoto.Text = ""

            ' The date comes from Now plus ten minutes, so at 23:55 it is already the next day,
            ' matching the hour that wraps to 0 below.
            Me.DATA_PRENOTAZIONE = Now.AddMinutes(10).Date
            Me._minuti = Now.Minute + 10
            If Me._minuti >= 60 Then
                Me._ora = Now.Hour + 1
                ' Hour 23 wraps to 0, of the next day (the date above).
                If Me._ora = 24 Then Me._ora = 0
                Me._minuti = Me._minuti Mod 60
            Else
                Me._ora = Now.Hour
            End If
            Me._lblOrario.Text = Me._ora.ToString & ":" & Format(Me._minuti, "00")

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the grid on each tick, using the interval set in the designer. A failed load still
    ''' binds an empty table, because Get_DT_Asporto never returns Nothing.
    ''' </summary>
    Private Sub _timerAggiorna_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timerAggiorna.Tick
        Try
            Me._DT_Asporto = Nothing
            Me._DT_Asporto = Me.Get_DT_Asporto(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper)
            Me._dgvAsporto.DataSource = Me._DT_Asporto
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub _lblNomePrenotazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblNomePrenotazione.Click
        Try
            ' The keyboard is given the caller as owner and receives the name label itself along
            ' with its current text. It is disposed as soon as ShowDialog returns.
            Dim myKey As V014_CommonKeyboard = New V014_CommonKeyboard(Me._chiamante, Nothing, Decimal.Zero, Decimal.Zero, Me._lblNomePrenotazione.Text, "", Me._lblNomePrenotazione, 0)
            With myKey
                .ShowDialog()
                .Dispose()
                'aggiorno il focus sul parent
                Me._btnInserisci.Focus()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Steps forward in quarter hours. 23:45 becomes 0:00 without changing the date. A minute off
    ''' the quarter grid, such as 14:05, snaps back to 14:00 rather than moving forward.
    ''' </summary>
    Private Sub _btnIncOrario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnIncOrario.Click
        Try
            Select Case Me._minuti
                Case 0
                    Me._minuti = 15
                Case 15
                    Me._minuti = 30
                Case 30
                    Me._minuti = 45
                Case 45
                    Me._minuti = 0
                    If Me._ora = 23 Then
                        Me._ora = 0
                    Else
                        Me._ora += 1
                    End If
                Case Else
                    Me._minuti = 0
            End Select
            Me._lblOrario.Text = Me._ora.ToString & ":" & Format(Me._minuti, "00")
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Steps back in quarter hours. 0:00 becomes 23:45 on the same date, and an off-grid minute
    ''' such as 14:05 becomes 14:00.
    ''' </summary>
    Private Sub _btnDecOrario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnDecOrario.Click
        Try
            Select Case Me._minuti
                Case 0
                    Me._minuti = 45
                    If Me._ora = 0 Then
                        Me._ora = 23
                    Else
                        Me._ora -= 1
                    End If
                Case 15
                    Me._minuti = 0
                Case 30
                    Me._minuti = 15
                Case 45
                    Me._minuti = 30
                Case Else
                    Me._minuti = 0
            End Select
            Me._lblOrario.Text = Me._ora.ToString & ":" & Format(Me._minuti, "00")
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub
    Private Sub _lblOrario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblOrario.Click
        Try
            ' The selector receives the current hour and minute. The ORE and MINUTI setters below
            ' update both the fields and the label.
            Dim myOra As V020_CommonTimeSelector = New V020_CommonTimeSelector(Me, Nothing, Decimal.Zero, Decimal.Zero, _ora, _minuti)
            myOra.ShowDialog(Me)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' No range check is done here. An hour above 23 or a minute above 59 is only rejected when
    ''' _btnInserisci_Click builds the Date, and that exception is caught there.
    ''' </summary>
    Public WriteOnly Property ORE() As Byte
        Set(ByVal value As Byte)
            Me._ora = value
            Me._lblOrario.Text = Me._ora.ToString & ":" & Format(Me._minuti, "00")
        End Set
    End Property

    Public WriteOnly Property MINUTI() As Byte
        Set(ByVal value As Byte)
            Me._minuti = value
            Me._lblOrario.Text = Me._ora.ToString & ":" & Format(Me._minuti, "00")
        End Set
    End Property

    Private Sub _btnClienteNoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnClienteNoto.Click
        Try
            ' Without the permission to sell to customers, the button does nothing and gives no
            ' message.
            If _VG_UTENTE_permessi.VENDITA_VENDITAACLIENTI Then
                Dim clienti As B015_SelezioneCliente = New B015_SelezioneCliente(Me, Nothing, Decimal.Zero, Decimal.Zero, False)
                clienti.ShowDialog(Me)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        
    End Sub

    Public WriteOnly Property NOME_PRENOTAZIONE() As String
        Set(ByVal value As String)
            ' The name is stored trimmed, and the insert check trims it again before testing for
            ' blank.
            Me._lblNomePrenotazione.Text = value.Trim
        End Set
    End Property

    Public WriteOnly Property CODICE_CLIENTE() As String
        Set(ByVal value As String)
            Me._lblCodiceClienteNoto.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Rejects a blank name and any timestamp earlier than now. The booking is inserted with state
    ''' 0, then the caller resets its bill to the new number and, if a customer code is set, selects
    ''' that customer. Finally the fields are reset and the grid is reloaded before the form closes.
    ''' </summary>
    Private Sub _btnInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInserisci.Click
        Try

            If Me._lblNomePrenotazione.Text.Trim = "" Then
                MSG_INFO("Inserire il nome di chi prenota", True)
                Exit Sub
            End If

            ' The date part of DATA_PRENOTAZIONE is joined with _ora:_minuti at zero seconds. For
            ' example, if it is now 10:20 and the chosen time is 10:15 today, the timestamp is in
            ' the past and the booking is refused.
            Dim dataComposta As Date = New Date(Me.DATA_PRENOTAZIONE.Year, Me.DATA_PRENOTAZIONE.Month, Me.DATA_PRENOTAZIONE.Day, _ora, _minuti, 0)

            If dataComposta < Now Then
                MSG_INFO("Impossibile effettuare prenotazioni retroattive", True)
                Exit Sub
            End If

            Dim statoPrenotazione As Integer = 0
            ' A failed insert returns -1: no bill is handed on and the window stays open.
            Dim ID As Long = Insert_Prenotazione(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, dataComposta, Me._lblNomePrenotazione.Text, Me._lblCodiceClienteNoto.Text, statoPrenotazione)
            If ID = -1 Then Exit Sub

            ' The caller must be an A010_Principale. Otherwise CType throws, the error is shown
            ' and the form stays open, but the booking has already been saved.
            CType(Me._chiamante, A010_Principale).A180_MapTouch1_MAPTOUCH_Reset_Conto(ID)

            ' The customer is forwarded only when a code is present, so bookings made by name
            ' alone leave the caller's customer as it was.
            If Me._lblCodiceClienteNoto.Text.Trim <> "" Then
                CType(Me._chiamante, A010_Principale).A180_MapTouch1_MAPTOUCH_Seleziona_Cliente(Me._lblCodiceClienteNoto.Text.Trim)
            End If

            Me.ResetCampi()

            Me._DT_Asporto = Nothing
            Me._DT_Asporto = Me.Get_DT_Asporto(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper)
            Me._dgvAsporto.DataSource = Me._DT_Asporto

            Me.Close()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Function Get_DT_Asporto(ByVal codiceCliente As String, ByVal codiceAzienda As String) As DataTable
        Dim dt As New DataTable("ASPORTO")
        Dim sqlConn As New SqlClient.SqlConnection
        Try
            '' Creo e apro la connessione con il DBMS
            With sqlConn
                .ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.RETAIL)
                .Open()
            End With
            Dim myParams() As SqlClient.SqlParameter = New SqlClient.SqlParameter(1) {}
            myParams(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            myParams(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            GestioneDB.FillDataTableBySPInTransazione(sqlConn, Nothing, "SP_MAP_ASPORTO_SELECT", myParams, dt)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            '' Chiusura e distruzione della connessione
            GestioneDB.DestroyConnection(sqlConn)
        End Try
        Return dt
    End Function

    Private Function Insert_Prenotazione(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal dataPrenotazione As Date, ByVal nomePrenotazione As String, ByVal codCliente As String, ByVal statoPrenotazione As Byte) As Long
        ' The function stays at -1 when @NUMEROCONTO comes back null, or when any exception occurs
        ' (EseguiSPInTransazione returns 0 when the procedure ran).
        Dim retValue As Long = -1
        Dim sqlConn As New SqlClient.SqlConnection
        Try
            '' Creo e apro la connessione con il DBMS
            With sqlConn
                .ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.RETAIL)
                .Open()
            End With
            Dim myParams() As SqlClient.SqlParameter = New SqlClient.SqlParameter(6) {}
            myParams(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            myParams(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            myParams(2) = GestioneDB.GetPar__IN("@DATAPRENOTAZIONE", dataPrenotazione, SqlDbType.SmallDateTime, 0)
            myParams(3) = GestioneDB.GetPar__IN("@NOMEPRENOTAZIONE", nomePrenotazione, SqlDbType.VarChar, 100)
            myParams(4) = GestioneDB.GetPar__IN("@CODCLIENTE", codCliente, SqlDbType.NChar, 16)
            myParams(5) = GestioneDB.GetPar__IN("@STATOPRENOTAZIONE", statoPrenotazione, SqlDbType.TinyInt, 0)
            myParams(6) = GestioneDB.GetPar_OUT("@NUMEROCONTO", 0, SqlDbType.BigInt, 0)
            If GestioneDB.EseguiSPInTransazione(sqlConn, Nothing, "SP_MAP_ASPORTO_INSERT", myParams) = 0 Then
                If Not IsDBNull(myParams(6).Value) Then
                    retValue = myParams(6).Value
                End If
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            '' Chiusura e distruzione della connessione
            GestioneDB.DestroyConnection(sqlConn)
        End Try
        Return retValue
    End Function

    ''' <summary>
    ''' Deletes the booking by its ID. The procedure's result is ignored, so the caller cannot tell
    ''' whether the delete happened.
    ''' </summary>
    Private Sub Elimina_Prenotazione(ByVal ID As Long)
        Dim sqlConn As New SqlClient.SqlConnection
        Try
            '' Creo e apro la connessione con il DBMS
            With sqlConn
                .ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.RETAIL)
                .Open()
            End With
            Dim myParams() As SqlClient.SqlParameter = New SqlClient.SqlParameter(0) {}
            myParams(0) = GestioneDB.GetPar__IN("@ID", ID, SqlDbType.BigInt, 0)
            GestioneDB.EseguiSPInTransazione(sqlConn, Nothing, "SP_MAP_ASPORTO_ELIMINA_PRENOTAZIONE", myParams)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            '' Chiusura e distruzione della connessione
            GestioneDB.DestroyConnection(sqlConn)
        End Try

    End Sub

    ''' <summary>
    ''' Both single and double clicks on a cell run this handler. Header clicks arrive with RowIndex
    ''' -1 and are ignored. Column0 holds the bill number and Column9 the booking ID used for
    ''' deletion.
    ''' </summary>
    Private Sub _dgvAsporto_CellMouseClickDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgvAsporto.CellMouseDoubleClick, _dgvAsporto.CellMouseClick
        Try
            If e.RowIndex < 0 Then Exit Sub
            Dim numeroConto As Long = Me._dgvAsporto.Rows(e.RowIndex).Cells("Column0").Value
            Dim ID As Long = Me._dgvAsporto.Rows(e.RowIndex).Cells("Column9").Value
            Dim col As Integer = e.ColumnIndex
            Select Case e.ColumnIndex
                ' The delete column. After confirmation the caller resets that bill, the booking
                ' is removed, the grid is reloaded and the same bill is selected again, and the
                ' form stays open.
                Case 4
                    If MSG_QUESTION("Eliminare definitivamente la prenotazione?", True) Then
                        Dim statoContoPreEdit As Object = CType(Me._chiamante, A010_Principale).SCONTRINO_GetIdContoAttivo
                        CType(Me._chiamante, A010_Principale).A180_MapTouch1_MAPTOUCH_Reset_Conto(numeroConto)
                        Me.Elimina_Prenotazione(ID)
                        Me._DT_Asporto = Nothing
                        Me._DT_Asporto = Me.Get_DT_Asporto(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper)
                        Me._dgvAsporto.DataSource = Me._DT_Asporto
                        CType(Me._chiamante, A010_Principale).A180_MapTouch1_MAPTOUCH_Seleziona_Conto(numeroConto)
                    End If
                ' Any other column picks the row: its bill becomes the caller's selected bill and
                ' the form closes.
                Case Else
                    'riporto il numero conto selezionato sul document
                    CType(Me._chiamante, A010_Principale).A180_MapTouch1_MAPTOUCH_Seleziona_Conto(numeroConto)
                    Me.Close()
            End Select
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub


End Class
