' Edits when a bundle, identified by the code given to the constructor, is valid: which weekdays
' it applies to and how its validity ends (1 permanent, 2 a number of days from today, 3 until a
' chosen date). The choices live in private fields. Click and focus handlers change those fields,
' and AggiornaForm repaints the labels, the days box and the date picker from them. A non-empty
' code loads the stored row through SP_SELECT_BOUNDED_BY_CODE on construction, and saving writes
' the fields back through SP_UPDATE_BOUNDED with today as the start date. Every close, including
' the one right after saving, reads the row again and asks for confirmation when the fields differ
' from it.
Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports ElriTor

Public Partial Class A055_EdicolaBundleDati
    Inherits System.Windows.Forms.Form

#Region "Variabili private"
    ''' <summary>
    ''' Resizes the form from the reference size and offsets passed in the constructor; it is
    ''' disposed and released in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm

    Private Const NOMEFORM = "A055_EdicolaBundleDati"
    ''' <summary>
    ''' Same prefix as the text keys read in CaricaTesti.
    ''' </summary>
    Private Const MSGPREFX = "0505"

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Nothing on a Decimal gives 0. Both offsets are forced back to 0 when no MDI container is
    ''' passed, so the rescale adds nothing for them.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    Private _ds As DataSet
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection

    ''' <summary>
    ''' One flag per weekday label, all off by default; they are exchanged with the LUN to DOM
    ''' columns when loading, comparing and saving.
    ''' </summary>
    Private _lunSel As Boolean = False
    Private _marSel As Boolean = False
    Private _merSel As Boolean = False
    Private _gioSel As Boolean = False
    Private _venSel As Boolean = False
    Private _sabSel As Boolean = False
    Private _domSel As Boolean = False
    ''' <summary>
    ''' End mode: 1 permanent, 2 for _numGiorni days from today, 3 until the picker date. Only these
    ''' three values are ever assigned, and 3 is used when nothing is loaded.
    ''' </summary>
    Private _modalitaFine As Integer = 3
    ''' <summary>
    ''' Day count used by mode 2. Typing accepts 0 to 365, while the buttons step only within 0 to
    ''' 364.
    ''' </summary>
    Private _numGiorni As Integer = 1
    ''' <summary>
    ''' End date shown by the picker on every refresh; only GetBoundleByCode replaces this default.
    ''' </summary>
    Private _dataFine As DateTime = Now
    ''' <summary>
    ''' Days box text saved on GotFocus, put back when LostFocus rejects the typed value.
    ''' </summary>
    Private _buffer As String

    ''' <summary>
    ''' Bundle code passed to every stored procedure; when it is empty nothing is loaded and the
    ''' defaults above stay.
    ''' </summary>
    Private _codBoundle As String = ""
#End Region

#Region "Form designer"
    ''' <summary>
    ''' With no code the form opens on the defaults: no weekdays, mode 3, one day, end date now.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, _
                   ByVal contenitoreMDI As Form, _
                   ByVal offsetMDIX As Decimal, _
                   ByVal offsetMDIY As Decimal, _
                   Optional ByVal codiceBoundle As String = "")

        ' Every failure is reported through MSG_ERR and not rethrown, so the caller still gets a
        ' form even when loading failed.
        Try
            InitializeComponent()

            '************************************************************************
            '   Init standard parameters
            '************************************************************************
            ' imposto i parametri generali del FORM
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY


            ' The size set here matches the last two arguments given to the rescale helper.
            With Me
                .Width = 349
                .Height = 357
                .Font = New Font(.Font.FontFamily, 8.25D, .Font.Style)
                ' posizione del FORM
                .Location = New Point(337, 190)

                ' imposto il MDIparent del FORM
                If IsNothing(._contenitoreMDI) = False Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With


            ' modulo per il ridimensionamento delle form
            ' *******************************************
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _
                                                                _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                                _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                                _VG_SCALING_bordoHeightFTW, _
                                                                _VG_SCALING_offsetFonts, _
                                                                _VG_SCALING_antisbordo, _
                                                                349, _
                                                                357)


            ' Texts are set before the state is loaded; the days box text set there is later
            ' replaced by AggiornaForm.
            CaricaImmagini()
            CaricaTesti()


            '*******************************************************************************
            ' Verifiche di congruità 
            '*******************************************************************************
            If _VG_errMode = Values.ErrorMode.DEBUG Then
            End If

            Me._ds = New DataSet
            Me._codBoundle = codiceBoundle
            ' Only a non-empty code reads the database here; the load must come before
            ' AggiornaForm so the controls show the stored values.
            If Me._codBoundle <> "" Then
                Me.GetBoundleByCode()
            End If
            Me.AggiornaForm()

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
                .Text = " " & _DG("05050001")

                ._lblDescGiorni.Text = _DG("05050002")
                ._lblLun.Text = _DG("05050003")
                ._lblMar.Text = _DG("05050004")
                ._lblMer.Text = _DG("05050005")
                ._lblGio.Text = _DG("05050006")
                ._lblVen.Text = _DG("05050007")
                ._lblSab.Text = _DG("05050008")
                ._lblDom.Text = _DG("05050009")

                ._lblDescDurata.Text = _DG("05050010")
                ._lblPermanente.Text = _DG("05050011")
                ._lblPerGiorni.Text = _DG("05050012")
                ._btnMeno.Text = _DG("05050013")
                ' This text is overwritten with _numGiorni by the AggiornaForm call at the end of
                ' the constructor, because the box has no focus then.
                ._txtGiorni.Text = _DG("05050014")
                ._btnPiu.Text = _DG("05050015")
                ._lblFinoAl.Text = _DG("05050016")

                ._bnInserisce.Text = _DG("05050017")
                ._bnAnnulla.Text = _DG("05050018")

            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "Form eventi"
    ''' <summary>
    ''' Runs on every close, including the one after saving. Cancelling needs both a difference from
    ''' the stored row and a negative answer to the question.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Try
            ' If the check throws, the error is shown and e.Cancel stays unset, so the form closes
            ' anyway.
            If CheckSomeFieldIsNotEquals() Then
                If Not MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True) Then
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            'dispose area
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            ' A false result from the memory cleanup is turned into an exception so it reaches the
            ' same error report.
            If Not GestioneMemoria.Clean_GC Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' Goes through Me_Closing, so unsaved changes still trigger the confirmation.
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Setting the code does not reload the form; it only changes which row later checks and saves
    ''' use.
    ''' </summary>
    Public Property CodiceBoundle() As String
        Get
            Return Me._codBoundle
        End Get
        Set(ByVal value As String)
            Me._codBoundle = value
        End Set
    End Property

    ''' <summary>
    ''' Optionally clears all inputs of the form, then gives focus to the control passed in.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, _
                      Optional ByVal clean As Boolean = True)
        If clean Then
            ClearInput(Me)
        End If
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Each weekday label toggles its own flag and repaints; the other six handlers follow the same
    ''' pattern.
    ''' </summary>
    Private Sub _lblLun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblLun.Click
        Me._lunSel = Not Me._lunSel
        Me.AggiornaForm()
    End Sub

    Private Sub _lblMar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblMar.Click
        Me._marSel = Not Me._marSel
        Me.AggiornaForm()
    End Sub

    Private Sub _lblMer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblMer.Click
        Me._merSel = Not Me._merSel
        Me.AggiornaForm()
    End Sub

    Private Sub _lblGio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblGio.Click
        Me._gioSel = Not Me._gioSel
        Me.AggiornaForm()
    End Sub

    Private Sub _lblVen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblVen.Click
        Me._venSel = Not Me._venSel
        Me.AggiornaForm()
    End Sub

    Private Sub _lblSab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblSab.Click
        Me._sabSel = Not Me._sabSel
        Me.AggiornaForm()
    End Sub

    Private Sub _lblDom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblDom.Click
        Me._domSel = Not Me._domSel
        Me.AggiornaForm()
    End Sub

    ''' <summary>
    ''' Saves the text before editing so LostFocus can restore it.
    ''' </summary>
    Private Sub _txtGiorni_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtGiorni.GotFocus
        Me._buffer = Me._txtGiorni.Text
    End Sub

    Private Sub _txtGiorni_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtGiorni.LostFocus
        Try
            Dim num As Integer
            ' Accepts only a whole number between 0 and 365 and rewrites it in canonical form; for
            ' example "012" becomes "12", while "400", "-3" or "1,5" bring back the saved text.
            If Integer.TryParse(Me._txtGiorni.Text, num) And Not Me._txtGiorni.Text.Contains(",") Then
                If num >= 0 And num < 366 Then
                    Me._txtGiorni.Text = num.ToString
                    ' Only an accepted value reaches _numGiorni. No repaint is needed, since the
                    ' box already shows the value.
                    Me._numGiorni = num
                Else
                    Me._txtGiorni.Text = Me._buffer
                End If
            Else
                Me._txtGiorni.Text = Me._buffer
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnMeno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnMeno.Click
        ' The count never goes below 0; the box is rewritten directly, without AggiornaForm.
        If Me._numGiorni > 0 Then
            Me._numGiorni = Me._numGiorni - 1
            Me._txtGiorni.Text = Me._numGiorni.ToString
        End If
    End Sub

    Private Sub _btnPiu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPiu.Click
        ' Increments only while below 364, so 363 becomes 364 and further clicks change nothing.
        If Me._numGiorni < 364 Then
            Me._numGiorni = Me._numGiorni + 1
            Me._txtGiorni.Text = Me._numGiorni.ToString
        End If
    End Sub

    Private Sub _lblPermanente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPermanente.Click
        ' Each end-mode label sets its mode and repaints, which enables only the inputs that mode
        ' uses.
        Me._modalitaFine = 1
        Me.AggiornaForm()
    End Sub

    Private Sub _lblPerGiorni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPerGiorni.Click
        Me._modalitaFine = 2
        Me.AggiornaForm()
    End Sub

    Private Sub _lblFinoAl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblFinoAl.Click
        Me._modalitaFine = 3
        Me.AggiornaForm()
    End Sub

    ''' <summary>
    ''' Rebuilds the look of the form from the fields alone and reads nothing back from the
    ''' controls. Any handler that changes state must call it afterwards.
    ''' </summary>
    Private Sub AggiornaForm()
        Dim DISABLE As Color = System.Drawing.SystemColors.ControlDarkDark
        ' ENABLE1 uses the three-argument red, green, blue form and is opaque; ENABLE2 and ENABLE3
        ' pass alpha first.
        Dim ENABLE1 As System.Drawing.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Dim ENABLE2 As System.Drawing.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Dim ENABLE3 As System.Drawing.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))

        With Me
            If Me._lunSel Then
                ._lblLun.BackColor = ENABLE1
            Else
                ._lblLun.BackColor = DISABLE
            End If

            If Me._marSel Then
                ._lblMar.BackColor = ENABLE1
            Else
                ._lblMar.BackColor = DISABLE
            End If

            If Me._merSel Then
                ._lblMer.BackColor = ENABLE1
            Else
                ._lblMer.BackColor = DISABLE
            End If

            If Me._gioSel Then
                ._lblGio.BackColor = ENABLE1
            Else
                ._lblGio.BackColor = DISABLE
            End If

            If Me._venSel Then
                ._lblVen.BackColor = ENABLE1
            Else
                ._lblVen.BackColor = DISABLE
            End If

            If Me._sabSel Then
                ._lblSab.BackColor = ENABLE1
            Else
                ._lblSab.BackColor = DISABLE
            End If

            If Me._domSel Then
                ' Sunday is the only weekday that uses ENABLE3 when selected.
                ._lblDom.BackColor = ENABLE3
            Else
                ._lblDom.BackColor = DISABLE
            End If

            ' Every refresh rewrites the picker from _dataFine, and the text box from _numGiorni
            ' unless it has focus, where LostFocus still has to accept or refuse the typed text.
            If Not Me._txtGiorni.Focused Then
                Me._txtGiorni.Text = Me._numGiorni.ToString
            End If
            Me._dtpDataFine.Value = Me._dataFine

            ' Mode 1 locks every duration input, mode 2 enables only the day stepper and box, and
            ' mode 3 enables only the date picker.
            Select Case Me._modalitaFine
                Case 1
                    ._lblPermanente.BackColor = ENABLE2
                    ._lblPerGiorni.BackColor = DISABLE
                    ._lblFinoAl.BackColor = DISABLE

                    ._btnMeno.Enabled = False
                    ._btnPiu.Enabled = False
                    ._txtGiorni.Enabled = False
                    ._dtpDataFine.Enabled = False
                Case 2
                    ._lblPermanente.BackColor = DISABLE
                    ._lblPerGiorni.BackColor = ENABLE2
                    ._lblFinoAl.BackColor = DISABLE

                    ._btnMeno.Enabled = True
                    ._btnPiu.Enabled = True
                    ._txtGiorni.Enabled = True
                    ._dtpDataFine.Enabled = False
                Case 3
                    ._lblPermanente.BackColor = DISABLE
                    ._lblPerGiorni.BackColor = DISABLE
                    ._lblFinoAl.BackColor = ENABLE2

                    ._btnMeno.Enabled = False
                    ._btnPiu.Enabled = False
                    ._txtGiorni.Enabled = False
                    ._dtpDataFine.Enabled = True
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Returns True at the first difference between the form state and the stored row of
    ''' _codBoundle. With no row, or when everything matches, it returns the default False, so no
    ''' prompt is shown.
    ''' </summary>
    Private Function CheckSomeFieldIsNotEquals() As Boolean
        ' These locals hide the class fields of the same names for the rest of the function.
        Dim _conn As SqlConnection = Nothing
        Dim dataInizio As Date
        Dim dataFine As Date
        Dim _cmd As SqlCommand = Nothing
        Dim days As Long
        Dim reader As SqlDataReader
        Try

            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _conn.Open()
            _cmd = _conn.CreateCommand
            With _cmd
                .CommandText = "SP_SELECT_BOUNDED_BY_CODE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(_cmd, "@code", ParameterDirection.Input, Me._codBoundle, SqlDbType.NChar, 16)
            End With

            ' Placeholders only; both dates are rebuilt from each row before use.
            dataInizio = Date.Now
            dataFine = Date.Now
            days = 0

            reader = _cmd.ExecuteReader()
            With reader
                While .Read()
                    ' Start and end dates are stored as separate year, month and day columns and
                    ' combined here at midnight.
                    dataInizio = New Date(CInt(.Item("YYINIZIO").ToString), CInt(.Item("MMINIZIO").ToString), CInt(.Item("GGINIZIO").ToString))
                    dataFine = New Date(CInt(.Item("YYFINE").ToString), CInt(.Item("MMFINE").ToString), CInt(.Item("GGFINE").ToString))

                    ' Only in mode 3, and only the date part of the picker counts, so the picker's
                    ' time of day never causes a difference.
                    If Me._modalitaFine = 3 And dataFine <> Me._dtpDataFine.Value.Date Then
                        .Close()
                        Return True
                    End If

                    If Me._lunSel <> Boolean.Parse(.Item("LUN").ToString) Then
                        .Close()
                        Return True
                    End If

                    If Me._marSel <> Boolean.Parse(.Item("MAR").ToString) Then
                        .Close()
                        Return True
                    End If

                    If Me._merSel <> Boolean.Parse(.Item("MER").ToString) Then
                        .Close()
                        Return True
                    End If

                    If Me._gioSel <> Boolean.Parse(.Item("GIO").ToString) Then
                        .Close()
                        Return True
                    End If

                    If Me._venSel <> Boolean.Parse(.Item("VEN").ToString) Then
                        .Close()
                        Return True
                    End If

                    If Me._sabSel <> Boolean.Parse(.Item("SAB").ToString) Then
                        .Close()
                        Return True
                    End If

                    If Me._domSel <> Boolean.Parse(.Item("DOM").ToString) Then
                        .Close()
                        Return True
                    End If

                    ' The permanent flag is checked in both directions: stored permanent with
                    ' another mode selected, or the reverse below.
                    If Boolean.Parse(.Item("PERPETUA").ToString) = True And Me._modalitaFine <> 1 Then
                        .Close()
                        Return True
                    End If

                    If Boolean.Parse(.Item("PERPETUA").ToString) = False And Me._modalitaFine = 1 Then
                        .Close()
                        Return True
                    End If


                    ' Whole days from the stored start to the stored end, compared with _numGiorni
                    ' only in mode 2. Example: start day 3 and end day 10 of the
                    ' same month give 7.
                    days = DateDiff(DateInterval.Day, dataInizio, dataFine)
                    If Me._modalitaFine = 2 And days <> Me._numGiorni Then
                        .Close()
                        Return True
                    End If

                End While
            End With

            ' Reached when no row differs; the function then returns False.
            reader.Close()


        Catch ex As Exception
            ' Errors go up to Me_Closing, which reports them.
            Throw ex
        Finally
            ' The connection is handed to CheckConnection on every exit, including the early
            ' Returns.
            CheckConnection(_conn)
        End Try

    End Function

    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Try
            ' Saves before closing. If the update throws, the error is shown and the form stays
            ' open; otherwise the closing check compares against the row just written.
            Me.UpdateBounded()
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the whole form state to the row of _codBoundle in one stored procedure call; the
    ''' start date is always today.
    ''' </summary>
    Private Sub UpdateBounded()
        Dim _cmd As SqlCommand = Nothing
        Dim _conn As SqlConnection = Nothing
        Dim dataFine As Date

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _conn.Open()

            _cmd = _conn.CreateCommand
            ' The end date depends on the mode and is computed before the parameters are built.
            dataFine = GetDataFine()
            With _cmd
                .CommandText = "SP_UPDATE_BOUNDED"
                .CommandType = CommandType.StoredProcedure
                AddParameter(_cmd, "@code", ParameterDirection.Input, Me._codBoundle, SqlDbType.NChar, 16)
                ' Start is today, so in mode 2 the saved span equals _numGiorni: with 7 days saved
                ' on the 3rd, the end is the 10th and the closing check finds DateDiff 7.
                AddParameter(_cmd, "@gginizio", ParameterDirection.Input, DateTime.Now.Day, SqlDbType.TinyInt, 0)
                AddParameter(_cmd, "@mminizio", ParameterDirection.Input, DateTime.Now.Month, SqlDbType.TinyInt, 0)
                AddParameter(_cmd, "@yyinizio", ParameterDirection.Input, DateTime.Now.Year, SqlDbType.SmallInt, 0)
                AddParameter(_cmd, "@ggfine", ParameterDirection.Input, dataFine.Day, SqlDbType.TinyInt, 0)
                AddParameter(_cmd, "@mmfine", ParameterDirection.Input, dataFine.Month, SqlDbType.TinyInt, 0)
                AddParameter(_cmd, "@yyfine", ParameterDirection.Input, dataFine.Year, SqlDbType.SmallInt, 0)
                ' Only mode 1 stores the row as permanent; modes 2 and 3 both store an explicit
                ' end date.
                If Me._modalitaFine = 1 Then
                    AddParameter(_cmd, "@perpetua", ParameterDirection.Input, True, SqlDbType.Bit, 1)
                Else
                    AddParameter(_cmd, "@perpetua", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                End If
                AddParameter(_cmd, "@lun", ParameterDirection.Input, Me._lunSel, SqlDbType.Bit, 1)
                AddParameter(_cmd, "@mar", ParameterDirection.Input, Me._marSel, SqlDbType.Bit, 1)
                AddParameter(_cmd, "@mer", ParameterDirection.Input, Me._merSel, SqlDbType.Bit, 1)
                AddParameter(_cmd, "@gio", ParameterDirection.Input, Me._gioSel, SqlDbType.Bit, 1)
                AddParameter(_cmd, "@ven", ParameterDirection.Input, Me._venSel, SqlDbType.Bit, 1)
                AddParameter(_cmd, "@sab", ParameterDirection.Input, Me._sabSel, SqlDbType.Bit, 1)
                AddParameter(_cmd, "@dom", ParameterDirection.Input, Me._domSel, SqlDbType.Bit, 1)
                ' Every save marks the row as not deleted.
                AddParameter(_cmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw ex
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the stored validity of the bundle _codBoundle into the form state: weekdays, days, and the
    ''' end mode (1 permanent, else 3 until the stored end date). With no rows the defaults stay.
    ''' </summary>
    Private Sub GetBoundleByCode()
        Dim _conn As SqlConnection = Nothing
        Dim _cmd As SqlCommand = Nothing
        Dim reader As SqlDataReader
        Try
            _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _conn.Open()
            _cmd = _conn.CreateCommand
            With _cmd
                .CommandText = "SP_SELECT_BOUNDED_BY_CODE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(_cmd, "@code", ParameterDirection.Input, Me._codBoundle, SqlDbType.NChar, 16)
            End With

            reader = _cmd.ExecuteReader()
            With reader
                If .Read() Then
                    ' Only the first row is read; the end date becomes the picker value at the
                    ' next repaint.
                    Me._dataFine = New Date(CInt(.Item("YYFINE").ToString), CInt(.Item("MMFINE").ToString), CInt(.Item("GGFINE").ToString))
                    ' The duration, start to end, as the closing check compares it.
                    Me._numGiorni = CInt(DateDiff(DateInterval.Day, New Date(CInt(.Item("YYINIZIO").ToString), CInt(.Item("MMINIZIO").ToString), CInt(.Item("GGINIZIO").ToString)), Me._dataFine))
                    Me._lunSel = Boolean.Parse(.Item("LUN").ToString)
                    Me._marSel = Boolean.Parse(.Item("MAR").ToString)
                    Me._merSel = Boolean.Parse(.Item("MER").ToString)
                    Me._gioSel = Boolean.Parse(.Item("GIO").ToString)
                    Me._venSel = Boolean.Parse(.Item("VEN").ToString)
                    Me._sabSel = Boolean.Parse(.Item("SAB").ToString)
                    Me._domSel = Boolean.Parse(.Item("DOM").ToString)
                    ' Mode 2 is never restored: a non-permanent row always reopens in mode 3 with
                    ' its stored end date.
                    Me._modalitaFine = If(Boolean.Parse(.Item("PERPETUA").ToString), 1, 3)
                End If
                .Close()
            End With
        Catch ex As Exception
            Throw ex
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Works out the end date to save for the current mode.
    ''' </summary>
    Private Function GetDataFine() As DateTime
        Dim df As New DateTime()
        Select Case Me._modalitaFine
            Case 1
                ' A permanent bundle still stores an end date, today, together with the permanent
                ' flag.
                df = DateTime.Now
            Case 2
                ' Adds the days to the current moment; for example 7 days on the 3rd give the 10th
                ' at the same time of day.
                df = DateAdd(DateInterval.Day, Me._numGiorni, DateTime.Now)
            Case 3
                ' Takes the picker value including its time; only the day, month and year are
                ' saved.
                df = Me._dtpDataFine.Value
        End Select
        ' A mode outside 1 to 3 would leave the default DateTime, year 1.
        GetDataFine = df
    End Function
#End Region


End Class
