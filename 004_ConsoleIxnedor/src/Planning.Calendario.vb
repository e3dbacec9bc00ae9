' Shows a four-month day-by-day status grid for one object, with a row of 31 day cells per month.
' The up and down buttons move the first displayed month by one, then aggiornaCalendario relabels
' the rows and hides day cells the month lacks, and aggiornaVisualizzazioneStato repaints the
' cells. Repainting either reads per-day states from a stored procedure or resets every cell to
' the free image. The fields _primoMeseVisualizzato (zero-based Mesi) and _annoVisualizzato define
' the window, and row and day arithmetic throughout is relative to them. Clicking a cell turns its
' control name back into a date and raises PLANNING_CLICK with the booking code the parent form
' finds.
Imports ElriTor
Partial Public Class Planning
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Reacts to a reported screen resolution change by storing the new resolution and redrawing
    ''' the control for it; any exception is traced and shown as an error message instead of
    ''' propagating.
    ''' </summary>
    Private Sub _schermo_ChangedScreenResolution(ByVal sender As Object, ByVal args As ElriTor.ChangedScreenResolutionEventArgs) Handles _schermo.ChangedScreenResolution
        Try
            Dim sRet As Short = NESSUN_ERRORE

            ' The resolution is stored on _schermo first, so RidisegnaForm receives the updated
            ' value through _schermo.Schermo.
            _schermo.Schermo = args.NewResolution

            ' sRet starts at NESSUN_ERRORE and is checked right after this call, so a status other
            ' than NESSUN_ERRORE left in it shows the general error below.
            Call RidisegnaForm(sRet, _schermo.Schermo)

            If sRet <> NESSUN_ERRORE Then
                Call VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)

                Exit Sub
            End If

        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
#Region "_GESTIONE ORE"
    ''' <summary>
    ''' Polls the screen resolution on every tick of the orologio timer through _schermo.
    ''' </summary>
    Private Sub orologio_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles orologio.Tick
        Call _schermo.getRisoluzioneSchermo()
    End Sub
#End Region

#Region "_GESTIONE IMMAGINI"
    ''' <summary>
    ''' Relabels the four month rows and sets how many day cells each row shows, starting from
    ''' primoMese and wrapping past December. It only touches labels and the visibility of cells 29
    ''' to 31; the cell images are repainted separately by aggiornaVisualizzazioneStato.
    ''' </summary>
    Private Sub aggiornaCalendario(ByVal primoMese As Mesi)
        ' An enum's ToString gives its member name, so the label is the first three letters of the
        ' Italian month name, for example "Gen" for Gennaio.
        _lblMese01.Text = Mid(primoMese.ToString, 1, 3)
        _lblMese02.Text = Mid(CType((primoMese + 1) Mod 12, Mesi).ToString, 1, 3)
        _lblMese03.Text = Mid(CType((primoMese + 2) Mod 12, Mesi).ToString, 1, 3)
        _lblMese04.Text = Mid(CType((primoMese + 3) Mod 12, Mesi).ToString, 1, 3)

        ' The first row is always in _annoVisualizzato; the +1 turns the zero-based enum into the
        ' 1 to 12 month that DaysInMonth expects.
        abilitaPalliniMese(1, Date.DaysInMonth(_annoVisualizzato, (primoMese + 1)))
        ' Integer division by 12 adds one to the year once the offset passes December. Example
        ' with primoMese = Novembre (10): row 2 is (11 Mod 12)+1 = 12 in the same year, row 3 is
        ' (12 Mod 12)+1 = 1 in year+1 because 12 \ 12 = 1, and row 4 is February of year+1, whose
        ' 28 or 29 days follow that year.
        abilitaPalliniMese(2, Date.DaysInMonth(_annoVisualizzato + (CInt(primoMese) + 1) \ 12, (((primoMese + 1) Mod 12) + 1)))
        abilitaPalliniMese(3, Date.DaysInMonth(_annoVisualizzato + (CInt(primoMese) + 2) \ 12, (((primoMese + 2) Mod 12) + 1)))
        abilitaPalliniMese(4, Date.DaysInMonth(_annoVisualizzato + (CInt(primoMese) + 3) \ 12, (((primoMese + 3) Mod 12) + 1)))
    End Sub

    ''' <summary>
    ''' Shows or hides day cells 29, 30 and 31 of one row so the row matches the month length. Cells
    ''' 1 to 28 are never touched here because every month has at least 28 days.
    ''' </summary>
    Private Sub abilitaPalliniMese(ByVal rigaDaAggiornare As Integer, ByVal numeroGiorni As Integer)
        ' These defaults point at row 1, so a row number outside 1 to 4 ends up updating row 1.
        Dim pcbDay29 As PictureBox = _pcbM01G29
        Dim pcbDay30 As PictureBox = _pcbM01G30
        Dim pcbDay31 As PictureBox = _pcbM01G31

        Select Case rigaDaAggiornare
            Case 1
                pcbDay29 = _pcbM01G29
                pcbDay30 = _pcbM01G30
                pcbDay31 = _pcbM01G31
            Case 2
                pcbDay29 = _pcbM02G29
                pcbDay30 = _pcbM02G30
                pcbDay31 = _pcbM02G31
            Case 3
                pcbDay29 = _pcbM03G29
                pcbDay30 = _pcbM03G30
                pcbDay31 = _pcbM03G31
            Case 4
                pcbDay29 = _pcbM04G29
                pcbDay30 = _pcbM04G30
                pcbDay31 = _pcbM04G31
        End Select

        ' Example: a 30-day month shows 29 and 30 and hides 31; February in a leap year shows only
        ' 29.
        Select Case numeroGiorni
            Case 28
                pcbDay29.Visible = False
                pcbDay30.Visible = False
                pcbDay31.Visible = False
            Case 29
                pcbDay29.Visible = True
                pcbDay30.Visible = False
                pcbDay31.Visible = False
            Case 30
                pcbDay29.Visible = True
                pcbDay30.Visible = True
                pcbDay31.Visible = False
            ' Any length other than 28, 29 or 30, which for a real month means 31, shows all three
            ' extra cells.
            Case Else
                pcbDay29.Visible = True
                pcbDay30.Visible = True
                pcbDay31.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Moves the window one month forward; from Dicembre (11) it wraps to Gennaio of the next year.
    ''' Relabelling must run before the repaint, because the repaint maps dates to rows using the
    ''' new _primoMeseVisualizzato.
    ''' </summary>
    Private Sub _bnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnUp.Click
        ' 11 is Dicembre, the last Mesi value.
        If CInt(_primoMeseVisualizzato) < 11 Then
            _primoMeseVisualizzato += 1
        Else
            _annoVisualizzato += 1
            _primoMeseVisualizzato = Mesi.Gennaio
        End If

        aggiornaCalendario(_primoMeseVisualizzato)
        aggiornaVisualizzazioneStato()
    End Sub

    ''' <summary>
    ''' Moves the window one month back; from Gennaio (0) it wraps to Dicembre of the previous year,
    ''' then relabels and repaints in the same order as the up button.
    ''' </summary>
    Private Sub _bnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnDown.Click
        If CInt(_primoMeseVisualizzato) > 0 Then
            _primoMeseVisualizzato -= 1
        Else
            _annoVisualizzato -= 1
            _primoMeseVisualizzato = Mesi.Dicembre
        End If

        aggiornaCalendario(_primoMeseVisualizzato)
        aggiornaVisualizzazioneStato()
    End Sub

    ''' <summary>
    ''' Repaints the day cells for the current object and window. Only object codes in the ranges
    ''' below are read from the database; every other code, for example 0, 1000 or 4000, leaves all
    ''' cells showing the free image.
    ''' </summary>
    Public Sub aggiornaVisualizzazioneStato()
        Select Case _codiceOggetto
            ' The codes ending in 000 (1000, 2000, 3000) fall outside these ranges and so go to
            ' the reset branch.
            Case 1001 To 1999, 2001 To 2999, 3001 To 3999
                ritornaDatiOggettoSuccessiviQuattroMesi(_codiceOggetto)
            Case Else
                azzeraImmaginiPicture()
        End Select
    End Sub

    ''' <summary>
    ''' Paints one day cell from a date's month and day and its status code. The row is the month's
    ''' distance from the first displayed month, so the year plays no part here.
    ''' </summary>
    Private Sub aggiornaImmaginePicture(ByVal mese As Integer, ByVal giorno As Integer, ByVal stato As Integer)
        ' Adding 12 before Mod keeps the result non-negative across the year wrap. Example with
        ' _primoMeseVisualizzato = Novembre (10): February (mese 2) gives (2-1-10+12) Mod 12 = 3,
        ' the fourth row, and November gives 12 Mod 12 = 0, the first row.
        Dim riga As Integer = (mese - 1 - _primoMeseVisualizzato + 12) Mod 12
        Dim objPCB As PictureBox = Nothing

        ' Rows 0 to 3 are the four displayed months, and within a row day n selects the cell named
        ' _pcbM0rGnn.
        Select Case riga
            Case 0
                Select Case giorno
                    Case 1
                        objPCB = _pcbM01G01
                    Case 2
                        objPCB = _pcbM01G02
                    Case 3
                        objPCB = _pcbM01G03
                    Case 4
                        objPCB = _pcbM01G04
                    Case 5
                        objPCB = _pcbM01G05
                    Case 6
                        objPCB = _pcbM01G06
                    Case 7
                        objPCB = _pcbM01G07
                    Case 8
                        objPCB = _pcbM01G08
                    Case 9
                        objPCB = _pcbM01G09
                    Case 10
                        objPCB = _pcbM01G10
                    Case 11
                        objPCB = _pcbM01G11
                    Case 12
                        objPCB = _pcbM01G12
                    Case 13
                        objPCB = _pcbM01G13
                    Case 14
                        objPCB = _pcbM01G14
                    Case 15
                        objPCB = _pcbM01G15
                    Case 16
                        objPCB = _pcbM01G16
                    Case 17
                        objPCB = _pcbM01G17
                    Case 18
                        objPCB = _pcbM01G18
                    Case 19
                        objPCB = _pcbM01G19
                    Case 20
                        objPCB = _pcbM01G20
                    Case 21
                        objPCB = _pcbM01G21
                    Case 22
                        objPCB = _pcbM01G22
                    Case 23
                        objPCB = _pcbM01G23
                    Case 24
                        objPCB = _pcbM01G24
                    Case 25
                        objPCB = _pcbM01G25
                    Case 26
                        objPCB = _pcbM01G26
                    Case 27
                        objPCB = _pcbM01G27
                    Case 28
                        objPCB = _pcbM01G28
                    Case 29
                        objPCB = _pcbM01G29
                    Case 30
                        objPCB = _pcbM01G30
                    Case 31
                        objPCB = _pcbM01G31
                End Select
            Case 1
                Select Case giorno
                    Case 1
                        objPCB = _pcbM02G01
                    Case 2
                        objPCB = _pcbM02G02
                    Case 3
                        objPCB = _pcbM02G03
                    Case 4
                        objPCB = _pcbM02G04
                    Case 5
                        objPCB = _pcbM02G05
                    Case 6
                        objPCB = _pcbM02G06
                    Case 7
                        objPCB = _pcbM02G07
                    Case 8
                        objPCB = _pcbM02G08
                    Case 9
                        objPCB = _pcbM02G09
                    Case 10
                        objPCB = _pcbM02G10
                    Case 11
                        objPCB = _pcbM02G11
                    Case 12
                        objPCB = _pcbM02G12
                    Case 13
                        objPCB = _pcbM02G13
                    Case 14
                        objPCB = _pcbM02G14
                    Case 15
                        objPCB = _pcbM02G15
                    Case 16
                        objPCB = _pcbM02G16
                    Case 17
                        objPCB = _pcbM02G17
                    Case 18
                        objPCB = _pcbM02G18
                    Case 19
                        objPCB = _pcbM02G19
                    Case 20
                        objPCB = _pcbM02G20
                    Case 21
                        objPCB = _pcbM02G21
                    Case 22
                        objPCB = _pcbM02G22
                    Case 23
                        objPCB = _pcbM02G23
                    Case 24
                        objPCB = _pcbM02G24
                    Case 25
                        objPCB = _pcbM02G25
                    Case 26
                        objPCB = _pcbM02G26
                    Case 27
                        objPCB = _pcbM02G27
                    Case 28
                        objPCB = _pcbM02G28
                    Case 29
                        objPCB = _pcbM02G29
                    Case 30
                        objPCB = _pcbM02G30
                    Case 31
                        objPCB = _pcbM02G31
                End Select
            Case 2
                Select Case giorno
                    Case 1
                        objPCB = _pcbM03G01
                    Case 2
                        objPCB = _pcbM03G02
                    Case 3
                        objPCB = _pcbM03G03
                    Case 4
                        objPCB = _pcbM03G04
                    Case 5
                        objPCB = _pcbM03G05
                    Case 6
                        objPCB = _pcbM03G06
                    Case 7
                        objPCB = _pcbM03G07
                    Case 8
                        objPCB = _pcbM03G08
                    Case 9
                        objPCB = _pcbM03G09
                    Case 10
                        objPCB = _pcbM03G10
                    Case 11
                        objPCB = _pcbM03G11
                    Case 12
                        objPCB = _pcbM03G12
                    Case 13
                        objPCB = _pcbM03G13
                    Case 14
                        objPCB = _pcbM03G14
                    Case 15
                        objPCB = _pcbM03G15
                    Case 16
                        objPCB = _pcbM03G16
                    Case 17
                        objPCB = _pcbM03G17
                    Case 18
                        objPCB = _pcbM03G18
                    Case 19
                        objPCB = _pcbM03G19
                    Case 20
                        objPCB = _pcbM03G20
                    Case 21
                        objPCB = _pcbM03G21
                    Case 22
                        objPCB = _pcbM03G22
                    Case 23
                        objPCB = _pcbM03G23
                    Case 24
                        objPCB = _pcbM03G24
                    Case 25
                        objPCB = _pcbM03G25
                    Case 26
                        objPCB = _pcbM03G26
                    Case 27
                        objPCB = _pcbM03G27
                    Case 28
                        objPCB = _pcbM03G28
                    Case 29
                        objPCB = _pcbM03G29
                    Case 30
                        objPCB = _pcbM03G30
                    Case 31
                        objPCB = _pcbM03G31
                End Select
            Case 3
                Select Case giorno
                    Case 1
                        objPCB = _pcbM04G01
                    Case 2
                        objPCB = _pcbM04G02
                    Case 3
                        objPCB = _pcbM04G03
                    Case 4
                        objPCB = _pcbM04G04
                    Case 5
                        objPCB = _pcbM04G05
                    Case 6
                        objPCB = _pcbM04G06
                    Case 7
                        objPCB = _pcbM04G07
                    Case 8
                        objPCB = _pcbM04G08
                    Case 9
                        objPCB = _pcbM04G09
                    Case 10
                        objPCB = _pcbM04G10
                    Case 11
                        objPCB = _pcbM04G11
                    Case 12
                        objPCB = _pcbM04G12
                    Case 13
                        objPCB = _pcbM04G13
                    Case 14
                        objPCB = _pcbM04G14
                    Case 15
                        objPCB = _pcbM04G15
                    Case 16
                        objPCB = _pcbM04G16
                    Case 17
                        objPCB = _pcbM04G17
                    Case 18
                        objPCB = _pcbM04G18
                    Case 19
                        objPCB = _pcbM04G19
                    Case 20
                        objPCB = _pcbM04G20
                    Case 21
                        objPCB = _pcbM04G21
                    Case 22
                        objPCB = _pcbM04G22
                    Case 23
                        objPCB = _pcbM04G23
                    Case 24
                        objPCB = _pcbM04G24
                    Case 25
                        objPCB = _pcbM04G25
                    Case 26
                        objPCB = _pcbM04G26
                    Case 27
                        objPCB = _pcbM04G27
                    Case 28
                        objPCB = _pcbM04G28
                    Case 29
                        objPCB = _pcbM04G29
                    Case 30
                        objPCB = _pcbM04G30
                    Case 31
                        objPCB = _pcbM04G31
                End Select
        End Select

        ' Status codes map to images: 2 is shown as outgoing only while _visualizzaUscenti is set
        ' and otherwise as occupied, 1 is occupied, 0 is booked, -10 is free. Any other status
        ' leaves the cell image unchanged.
        Select Case stato
            Case 2
                If _visualizzaUscenti Then
                    objPCB.BackgroundImageLayout = ImageLayout.Stretch
                    objPCB.BackgroundImage = _immaginePictureUscente
                Else
                    objPCB.BackgroundImageLayout = ImageLayout.Stretch
                    objPCB.BackgroundImage = _immaginePictureOccupata
                End If
            Case 1
                objPCB.BackgroundImageLayout = ImageLayout.Stretch
                objPCB.BackgroundImage = _immaginePictureOccupata
            Case 0
                objPCB.BackgroundImageLayout = ImageLayout.Stretch
                objPCB.BackgroundImage = _immaginePicturePrenotata
            Case -10
                objPCB.BackgroundImageLayout = ImageLayout.Stretch
                objPCB.BackgroundImage = _immaginePictureLibera
        End Select
    End Sub

    ''' <summary>
    ''' Sets every day cell in the four month panels back to the free image, stretched to the cell.
    ''' </summary>
    Private Sub azzeraImmaginiPicture()
        For Each c As Control In _panel01.Controls
            ' The exact type check only matches controls whose type is PictureBox itself, not
            ' subclasses, and only direct children of each panel are visited.
            If c.GetType().Equals(GetType(System.Windows.Forms.PictureBox)) Then
                CType(c, System.Windows.Forms.PictureBox).BackgroundImageLayout = ImageLayout.Stretch
                CType(c, System.Windows.Forms.PictureBox).BackgroundImage = _immaginePictureLibera
            End If
        Next
        For Each c As Control In _panel02.Controls
            If c.GetType().Equals(GetType(System.Windows.Forms.PictureBox)) Then
                CType(c, System.Windows.Forms.PictureBox).BackgroundImageLayout = ImageLayout.Stretch
                CType(c, System.Windows.Forms.PictureBox).BackgroundImage = _immaginePictureLibera
            End If
        Next
        For Each c As Control In _panel03.Controls
            If c.GetType().Equals(GetType(System.Windows.Forms.PictureBox)) Then
                CType(c, System.Windows.Forms.PictureBox).BackgroundImageLayout = ImageLayout.Stretch
                CType(c, System.Windows.Forms.PictureBox).BackgroundImage = _immaginePictureLibera
            End If
        Next
        For Each c As Control In _panel04.Controls
            If c.GetType().Equals(GetType(System.Windows.Forms.PictureBox)) Then
                CType(c, System.Windows.Forms.PictureBox).BackgroundImageLayout = ImageLayout.Stretch
                CType(c, System.Windows.Forms.PictureBox).BackgroundImage = _immaginePictureLibera
            End If
        Next
    End Sub

    ''' <summary>
    ''' Verifica lo stato di un particolare oggetto nei quattro mesi a partire dal primo mese visualizzato
    ''' </summary>
    Private Sub ritornaDatiOggettoSuccessiviQuattroMesi(ByVal codiceOggetto As String)
        ' Opens the shared _conn and runs a stored procedure that returns one row per dated status
        ' of the object in the four months from the first displayed month. Each row is painted
        ' through aggiornaImmaginePicture; cells with no returned row are not touched. Any
        ' exception is traced and shown as a message, and the connection is always handed to
        ' CheckConnection at the end.
        Dim sqlCmd As System.Data.SqlClient.SqlCommand = Nothing
        Dim sqlDtr As SqlClient.SqlDataReader
        Dim data As Date
        Dim stato As Integer

        Try
            ' _conn is a field shared by all database methods in this control; it is created on
            ' first use and reused afterwards.
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            ' The connection string is set again before each Open, and the connection is then
            ' opened here.
            _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.ConsoleIxnedor)
            _conn.Open()

            sqlCmd = _conn.CreateCommand()
            With sqlCmd
                .CommandText = "SP_GET_SITUAZIONE_OGGETTO_QUATTRO_MESI_SUCCESSIVI"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(sqlCmd, "@code", ParameterDirection.Input, codiceOggetto, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(sqlCmd, "@anno", ParameterDirection.Input, _annoVisualizzato, SqlDbType.Int, 0)
                ' The stored procedure takes a 1-based month, so the zero-based enum value is
                ' shifted by one; for example Novembre (10) is sent as 11.
                OLD_FUNCTION.AddParameter(sqlCmd, "@mese", ParameterDirection.Input, _primoMeseVisualizzato + 1, SqlDbType.Int, 0)

                sqlDtr = .ExecuteReader()

                ' Each row needs a DATA column readable as a Date and a STATO column readable as
                ' an Integer; only the month and day of DATA pick the cell.
                While sqlDtr.Read
                    data = CType(CType(sqlDtr.Item("DATA"), Date), Date)
                    stato = CType(sqlDtr.Item("STATO"), Integer)
                    aggiornaImmaginePicture(data.Month, data.Day, stato)
                End While
                sqlDtr.Close()
            End With
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' Runs on success and on failure alike, so the connection opened above is passed to
            ' CheckConnection in every case.
            Call OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up an umbrella code from its number through a stored procedure with an Int input and a
    ''' 16-character NChar output parameter. A database NULL gives an empty string, and so does any
    ''' exception, because codiceOmbrellone starts empty and the error is only reported.
    ''' </summary>
    Private Function getCodiceOmbrelloneByNumero(ByVal numero As Integer) As String
        Dim sqlCmd As System.Data.SqlClient.SqlCommand = Nothing
        Dim objRit As New SqlClient.SqlParameter
        Dim codiceOmbrellone As String = ""

        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.ConsoleIxnedor)
            _conn.Open()

            sqlCmd = _conn.CreateCommand()
            With sqlCmd
                .CommandText = "SP_GET_CODOMBRELLONE_BYNUMERO"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(sqlCmd, "@numero", ParameterDirection.Input, numero, SqlDbType.Int, 0)
                ' objRit keeps the output parameter, so its Value can be read after
                ' ExecuteNonQuery has run the procedure.
                objRit = OLD_FUNCTION.AddParameter(sqlCmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                .ExecuteNonQuery()
                ' The NULL check comes before the string assignment, so a missing code becomes ""
                ' rather than a DBNull conversion error.
                If IsDBNull(objRit.Value) Then
                    codiceOmbrellone = ""
                Else
                    codiceOmbrellone = objRit.Value
                End If
            End With

        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            Call OLD_FUNCTION.CheckConnection(_conn)
        End Try
        Return codiceOmbrellone
    End Function

    ''' <summary>
    ''' Same lookup as getCodiceOmbrelloneByNumero but for a cabin number, using
    ''' SP_GET_CODCABINA_BYNUMERO; NULL or an error yields an empty string.
    ''' </summary>
    Private Function getCodiceCabinaByNumero(ByVal numero As Integer) As String
        Dim sqlCmd As System.Data.SqlClient.SqlCommand = Nothing
        Dim objRit As New SqlClient.SqlParameter
        Dim codiceCabina As String = ""

        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.ConsoleIxnedor)
            _conn.Open()

            sqlCmd = _conn.CreateCommand()
            With sqlCmd
                .CommandText = "SP_GET_CODCABINA_BYNUMERO"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(sqlCmd, "@numero", ParameterDirection.Input, numero, SqlDbType.Int, 0)
                objRit = OLD_FUNCTION.AddParameter(sqlCmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                .ExecuteNonQuery()
                If IsDBNull(objRit.Value) Then
                    codiceCabina = ""
                Else
                    codiceCabina = objRit.Value
                End If
            End With

        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            Call OLD_FUNCTION.CheckConnection(_conn)
        End Try
        Return codiceCabina
    End Function

    ''' <summary>
    ''' Same lookup pattern for a site number, using SP_GET_CODSITO_BYNUMERO; NULL or an error
    ''' yields an empty string.
    ''' </summary>
    Private Function getCodiceSitoByNumero(ByVal numero As Integer) As String
        Dim sqlCmd As System.Data.SqlClient.SqlCommand = Nothing
        Dim objRit As New SqlClient.SqlParameter
        Dim codiceSito As String = ""

        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.ConsoleIxnedor)
            _conn.Open()

            sqlCmd = _conn.CreateCommand()
            With sqlCmd
                .CommandText = "SP_GET_CODSITO_BYNUMERO"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(sqlCmd, "@numero", ParameterDirection.Input, numero, SqlDbType.Int, 0)
                objRit = OLD_FUNCTION.AddParameter(sqlCmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                .ExecuteNonQuery()
                If IsDBNull(objRit.Value) Then
                    codiceSito = ""
                Else
                    codiceSito = objRit.Value
                End If
            End With

        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            Call OLD_FUNCTION.CheckConnection(_conn)
        End Try
        Return codiceSito
    End Function

    ''' <summary>
    ''' In base alla data ed al codice dell'oggetto, ricava l'impegno associato e lo segnala con l'evento PLANNING_CLICK.
    ''' Tale evento scatta su click del Planning Day Picturebox.
    ''' </summary>
    ''' <param name="sender">oggetto cliccato</param>
    ''' <param name="e">evento</param>
    Private Sub _pcbMxxGxx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pcbM01G01.Click, _pcbM01G02.Click, _pcbM01G03.Click, _pcbM01G04.Click, _pcbM01G05.Click, _pcbM01G06.Click, _pcbM01G07.Click, _pcbM01G08.Click, _pcbM01G09.Click, _pcbM01G10.Click, _pcbM01G11.Click, _pcbM01G12.Click, _pcbM01G13.Click, _pcbM01G14.Click, _pcbM01G15.Click, _pcbM01G16.Click, _pcbM01G17.Click, _pcbM01G18.Click, _pcbM01G19.Click, _pcbM01G20.Click, _pcbM01G21.Click, _pcbM01G22.Click, _pcbM01G23.Click, _pcbM01G24.Click, _pcbM01G25.Click, _pcbM01G26.Click, _pcbM01G27.Click, _pcbM01G28.Click, _pcbM01G29.Click, _pcbM01G30.Click, _pcbM01G31.Click, _pcbM02G01.Click, _pcbM02G02.Click, _pcbM02G03.Click, _pcbM02G04.Click, _pcbM02G05.Click, _pcbM02G06.Click, _pcbM02G07.Click, _pcbM02G08.Click, _pcbM02G09.Click, _pcbM02G10.Click, _pcbM02G11.Click, _pcbM02G12.Click, _pcbM02G13.Click, _pcbM02G14.Click, _pcbM02G15.Click, _pcbM02G16.Click, _pcbM02G17.Click, _pcbM02G18.Click, _pcbM02G19.Click, _pcbM02G20.Click, _pcbM02G21.Click, _pcbM02G22.Click, _pcbM02G23.Click, _pcbM02G24.Click, _pcbM02G25.Click, _pcbM02G26.Click, _pcbM02G27.Click, _pcbM02G28.Click, _pcbM02G29.Click, _pcbM02G30.Click, _pcbM02G31.Click, _pcbM03G01.Click, _pcbM03G02.Click, _pcbM03G03.Click, _pcbM03G04.Click, _pcbM03G05.Click, _pcbM03G06.Click, _pcbM03G07.Click, _pcbM03G08.Click, _pcbM03G09.Click, _pcbM03G10.Click, _pcbM03G11.Click, _pcbM03G12.Click, _pcbM03G13.Click, _pcbM03G14.Click, _pcbM03G15.Click, _pcbM03G16.Click, _pcbM03G17.Click, _pcbM03G18.Click, _pcbM03G19.Click, _pcbM03G20.Click, _pcbM03G21.Click, _pcbM03G22.Click, _pcbM03G23.Click, _pcbM03G24.Click, _pcbM03G25.Click, _pcbM03G26.Click, _pcbM03G27.Click, _pcbM03G28.Click, _pcbM03G29.Click, _pcbM03G30.Click, _pcbM03G31.Click, _pcbM04G01.Click, _pcbM04G02.Click, _pcbM04G03.Click, _pcbM04G04.Click, _pcbM04G05.Click, _pcbM04G06.Click, _pcbM04G07.Click, _pcbM04G08.Click, _pcbM04G09.Click, _pcbM04G10.Click, _pcbM04G11.Click, _pcbM04G12.Click, _pcbM04G13.Click, _pcbM04G14.Click, _pcbM04G15.Click, _pcbM04G16.Click, _pcbM04G17.Click, _pcbM04G18.Click, _pcbM04G19.Click, _pcbM04G20.Click, _pcbM04G21.Click, _pcbM04G22.Click, _pcbM04G23.Click, _pcbM04G24.Click, _pcbM04G25.Click, _pcbM04G26.Click, _pcbM04G27.Click, _pcbM04G28.Click, _pcbM04G29.Click, _pcbM04G30.Click, _pcbM04G31.Click
        Try
            Dim codiceImpegno As String
            Dim mese As Integer
            Dim giorno As Integer
            Dim anno As Integer

            ' The control name encodes the row and the day: for "_pcbM03G05" the two characters at
            ' position 6 are "03" and the two at position 9 are "05". Adding the zero-based first
            ' month turns the 1-based row into a calendar month, so renaming these controls breaks
            ' the decoding.
            mese = CInt(Mid(CType(sender, Control).Name, 6, 2)) + _primoMeseVisualizzato
            giorno = CInt(Mid(CType(sender, Control).Name, 9, 2))

            anno = _annoVisualizzato
            ' Example with _primoMeseVisualizzato = Novembre (10): cell _pcbM03G05 gives mese 13,
            ' which becomes January 5 of _annoVisualizzato + 1.
            If mese > 12 Then
                mese -= 12
                anno += 1
            End If

            ' The parent must be the ConsoleIxnedor form. Any other parent, or a failed lookup, ends
            ' in the Catch below, and then no event is raised.
            codiceImpegno = CType(Me.Parent, ConsoleIxnedor).GetCodiceImpegnoByOggettoData(_codiceOggetto, New Date(anno, mese, giorno))

            ' Listeners receive the object code and the booking code from the parent form.
            RaiseEvent PLANNING_CLICK(_codiceOggetto, codiceImpegno)

        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Zero-based months: the calendar code adds 1 to get the 1 to 12 month number and uses Mod 12
    ''' to wrap past Dicembre, so the values must stay 0 to 11 in calendar order.
    ''' </summary>
    Private Enum Mesi As Integer
        Gennaio = 0
        Febbraio = 1
        Marzo = 2
        Aprile = 3
        Maggio = 4
        Giugno = 5
        Luglio = 6
        Agosto = 7
        Settembre = 8
        Ottobre = 9
        Novembre = 10
        Dicembre = 11
    End Enum

    ''' <summary>
    ''' Signature of the PLANNING_CLICK event raised by the day cell click handler.
    ''' </summary>
    Public Delegate Sub PLANNING_CLICKEventHandler(ByVal codiceOggetto As Integer, ByVal codiceImpegno As String)
    Public Delegate Sub dlgPlanningVisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
End Class
