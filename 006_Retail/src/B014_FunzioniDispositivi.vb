' Lets an operator count the cash drawer and launch a fiscal or non-fiscal closure for the current
' station. Each count box can be filled from a modal numeric keypad, and every text change
' recomputes the note, coin and grand totals. A closure button calls eseguiComando. It builds a
' letter-coded string of the counts, runs a sequence of stored procedures into the shared DataSet
' _ds, prints the selected reports, and then passes the register table to _Comando. The four
' report checkboxes are loaded from and saved back to the operator/station settings held in Imp.
Imports System.Data.SqlClient
Imports LibreriaRegistratori.Plancia
Imports LibreriaRegistratori
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori

Public Class B014_FunzioniDispositivi

#Region "Variabili_B014"

    ''' <summary>
    ''' Created in the constructor and disposed in Me_FormClosed, so it exists for the whole life of
    ''' the form.
    ''' </summary>
    Dim _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    Const NOMEFORM As String = "B014_FunzioniDispositivi"
    ''' <summary>
    ''' Prefix for every text key passed to _DG in this form; each caption key is this prefix
    ''' followed by a four-digit suffix.
    ''' </summary>
    Const MSGPREFX As String = "0903"

    ''' <summary>
    ''' When Nothing, the form is not made an MDI child and both MDI offsets are forced to zero in
    ''' the constructor.
    ''' </summary>
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing

    Private _chiamante As System.Windows.Forms.Form = Nothing

    ''' <summary>
    ''' Added to the title height and border width handed to the rescaler, so the form is positioned
    ''' relative to the MDI client area.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Created once in the constructor and reused by every eseguiComando call; each named table is
    ''' cleared before it is refilled so rows do not pile up across closures.
    ''' </summary>
    Dim _ds As System.Data.DataSet
    Dim _da As System.Data.SqlClient.SqlDataAdapter
    Dim _conn As System.Data.SqlClient.SqlConnection
    ''' <summary>
    ''' Settings for the current operator and station: filled in the constructor, and changed and
    ''' saved again by each report checkbox handler.
    ''' </summary>
    Dim Imp As ElriTor.Libreria_Impostazioni._SG_impostazioniOperatorePostazione


#End Region

#Region "Inizializzazione_B014"

    ''' <summary>
    ''' The fixed size 557x333 is set here and passed again as the design size to the rescaler,
    ''' against a 1024x768 reference screen.
    ''' </summary>
    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try

            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI

            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me

                .Width = 557
                .Height = 333

                .Font = New System.Drawing.Font(.Font.FontFamily, _
                                                  Convert.ToSingle(8.25D), _
                                                  .Font.Style)

                .Location = New System.Drawing.Point(248, 202)

                If Not IsNothing(._contenitoreMDI) Then 'se è nulla allora tutto girerà sul container (trasparente perchè invisibile nella StartUp_Form)
                    .MdiParent = ._contenitoreMDI
                Else
                    ' With no container there is no MDI client area, so the offsets are zeroed and
                    ' the rescaler gets only the global title and border values.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            'allineo e non ridimensiono
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me _
                                                , 1024 _
                                                , 768 _
                                                , _VG_SCALING_titoloHeightFTW + _offsetMDIY _
                                                , _VG_SCALING_bordoWidthFTW + _offsetMDIX _
                                                , _VG_SCALING_bordoHeightFTW _
                                                , _VG_SCALING_offsetFonts _
                                                , _VG_SCALING_antisbordo _
                                                , 557 _
                                                , 333)

            CaricaImmagini()

            CaricaTesti()

            If _VG_errMode = 144 Then 'di momentaneo test
            End If

            ' Must exist before any closure runs, because eseguiComando fills tables into it
            ' without checking for Nothing.
            _ds = New System.Data.DataSet

            ' Imp has to be loaded before the checkboxes below are set, because setting them
            ' raises their CheckedChanged handlers, which save Imp back.
            ElriTor.Libreria_Impostazioni.GETImpostazioniUtentePostazione(Imp)
            'texbox blindate solo al conteggio della cassa
            If _VG_conteggio_cassa = False Then

                ' When the drawer count is off, every count box, the totals, the float box and the
                ' keypad checkbox are locked. The counts stay empty, so eseguiComando sends zero
                ' totals and an empty count string.
                _txt500E.Enabled = False
                _txt200E.Enabled = False
                _txt100E.Enabled = False
                _txt50E.Enabled = False
                _txt20E.Enabled = False
                _txt10E.Enabled = False
                _txt5E.Enabled = False
                _txt2E.Enabled = False
                _txt1E.Enabled = False
                _txt05E.Enabled = False
                _txt02E.Enabled = False
                _txt01E.Enabled = False
                _txt005E.Enabled = False
                _txt002E.Enabled = False
                _txt001E.Enabled = False
                _txtTotBanconote.Enabled = False
                _txtTotMonete.Enabled = False
                _txtTot.Enabled = False
                _chk_tastierino.Enabled = False
                _txtFondoCassa.Enabled = False

            End If

            ' These assignments can raise the CheckedChanged handlers, which save Imp again; the
            ' values saved are the same ones just read.
            Me._chkCNFSemplificata.Checked = Imp.CHECK_CNF_SEMPLIFICATA
            Me._chkCNFOrdinaria.Checked = Imp.CHECK_CNF_ORDINARIA
            Me._chkCFSemplificata.Checked = Imp.CHECK_CF_SEMPLIFICATA
            Me._chkCFOrdinaria.Checked = Imp.CHECK_CF_ORDINARIA

            Exit Sub
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub CaricaImmagini()
        Try

            With Me

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Caption and labels come from _DG keys built as MSGPREFX plus a suffix; the window title gets
    ''' three leading spaces.
    ''' </summary>
    Private Sub CaricaTesti()
        Try

            With Me
                .Text = "   " & _DG(MSGPREFX & "0001")
                
                ._lblNonFiscale.Text = _DG(MSGPREFX & "0009")
                ._bnNonFiscale.Text = _DG(MSGPREFX & "0010")
                ._lblTestoNonFiscale.Text = _DG(MSGPREFX & "0011")

                ._lblChiusuraFiscale.Text = _DG(MSGPREFX & "0012")
                ._bnChiusuraFiscale.Text = _DG(MSGPREFX & "0013")
                ._lblTestoFiscale.Text = _DG(MSGPREFX & "0014")

                ._bnVendita.Text = _DG(MSGPREFX & "0015")

                ._chkCNFSemplificata.Text = _DG(MSGPREFX & "0016")
                ._chkCNFOrdinaria.Text = _DG(MSGPREFX & "0017")
                ._chkCFSemplificata.Text = _DG(MSGPREFX & "0018")
                ._chkCFOrdinaria.Text = _DG(MSGPREFX & "0019")
                

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

#End Region

#Region "Eventi_B014"

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Releases the rescaler and then asks GestioneMemoria for a collection; a False result is
    ''' turned into an exception so it is reported through MSG_ERR.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not GestioneMemoria.Clean_GC Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Wired to _bnVendita: it empties every count box and total before closing the form.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnVendita.Click

        Try
            ClearConteggioCassetto()
            Me.Close()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

#End Region

#Region "Metodi_Tastierino"

    'BUFFER_INPUT_TASTIERINO
    Private _bufferTastierino As Decimal
    ''' <summary>
    ''' Together with _bufferTastierino, these fields are written by the keypad events while its
    ''' dialog is open and read by Click_ConteggioCassetto once ShowDialog returns.
    ''' </summary>
    Private _bufferAnnulloTastierino As Boolean

    ''' <summary>
    ''' Declared WithEvents so the three handlers below attach to each new keypad instance and
    ''' detach when the field is set to Nothing.
    ''' </summary>
    Friend WithEvents _tastNum As ElriTor.TastierinoNumericoNEW

    ''' <summary>
    ''' Only the confirmed value is kept; the percentage and single-item flags are ignored.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato

        Try
            _bufferTastierino = valore
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato

        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Marks the entry as cancelled so the clicked box is emptied instead of getting a value.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento

        Try
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

#End Region

#Region "Private Sub"

    ''' <summary>
    ''' Runs only when the keypad checkbox is ticked; otherwise the boxes take plain typing.
    ''' </summary>
    Private Sub Click_ConteggioCassetto(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txt500E.Click, _txt200E.Click, _txt100E.Click, _txt50E.Click, _txt20E.Click, _txt10E.Click, _txt5E.Click, _
                                                                                          _txt2E.Click, _txt1E.Click, _txt05E.Click, _txt02E.Click, _txt01E.Click, _txt005E.Click, _txt002E.Click, _txt001E.Click, _txtFondoCassa.Click

        Try

            If _chk_tastierino.Checked = False Then Exit Sub


            ' The buffers are reset before each dialog so a value from an earlier entry cannot
            ' leak into this box. If the dialog closes without either event, the box receives 0.
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False

            Dim UsaPercentuale As Boolean = False
            Dim codiceTastiera As Integer = 0
            ' The float box is identified by control name and opens the keypad with code 2 and the
            ' percentage flag on; every other box uses code 0.
            If CType(sender, Control).Name = "_txtFondoCassa" Then
                codiceTastiera = 2
                UsaPercentuale = True
            End If
            _tastNum = New ElriTor.TastierinoNumericoNEW(Me.ParentForm, _DG("09030505"), 0, False, UsaPercentuale, False, codiceTastiera, True)

            ' ShowDialog blocks until the keypad closes, so the buffers are final when the next
            ' lines read them.
            _tastNum.ShowDialog()
            _tastNum.Dispose()

            _tastNum = Nothing

            ' Writing Text raises TextChanged, which runs ConteggioCassetto and refreshes the
            ' totals.
            If _bufferAnnulloTastierino = False Then
                CType(sender, Control).Text = _bufferTastierino

            Else
                CType(sender, Control).Text = ""

            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Recomputes all three totals from scratch on any count or float change, instead of adjusting
    ''' them by the changed box alone.
    ''' </summary>
    Private Sub ConteggioCassetto(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txt500E.TextChanged, _txt200E.TextChanged, _txt100E.TextChanged, _txt50E.TextChanged, _txt20E.TextChanged, _txt10E.TextChanged, _txt5E.TextChanged, _
                                                                                              _txt2E.TextChanged, _txt1E.TextChanged, _txt05E.TextChanged, _txt02E.TextChanged, _txt01E.TextChanged, _txt005E.TextChanged, _txt002E.TextChanged, _txt001E.TextChanged, _txtFondoCassa.TextChanged
        Try


            Dim sum500E As Decimal = 0S

            Dim sum2E As Decimal = 0S

            Dim fondoCassa As Decimal = 0S
            Dim totale As Decimal = 0S


            ' Notes: each count times its face value. For example, 2 in the 50 box and 1 in the 10
            ' box give 2*50 + 1*10 = 110.
            sum500E = (ConvertiOggettoinDecimal(_txt500E.Text) * 500) + (ConvertiOggettoinDecimal(_txt200E.Text) * 200) + (ConvertiOggettoinDecimal(_txt100E.Text) * 100) + (ConvertiOggettoinDecimal(_txt50E.Text) * 50) + (ConvertiOggettoinDecimal(_txt20E.Text) * 20) + (ConvertiOggettoinDecimal(_txt10E.Text) * 10) + (ConvertiOggettoinDecimal(_txt5E.Text) * 5)
            ' Coins use Double literals such as 0.5, so the sum is worked out in floating point
            ' before it is stored as Decimal. For example, 3 in the 0.2 box gives 0.6, and a float
            ' of 100 plus notes of 110 gives a total of 210.6.
            sum2E = (ConvertiOggettoinDecimal(_txt2E.Text) * 2) + (ConvertiOggettoinDecimal(_txt1E.Text) * 1) + (ConvertiOggettoinDecimal(_txt05E.Text) * 0.5) + (ConvertiOggettoinDecimal(_txt02E.Text) * 0.2) + (ConvertiOggettoinDecimal(_txt01E.Text) * 0.1) + (ConvertiOggettoinDecimal(_txt005E.Text) * 0.05) + (ConvertiOggettoinDecimal(_txt002E.Text) * 0.02) + (ConvertiOggettoinDecimal(_txt001E.Text) * 0.01)

            fondoCassa = ConvertiOggettoinDecimal(_txtFondoCassa.Text)
            totale = sum2E + sum500E + fondoCassa

            ' The Decimal totals are turned into text implicitly, in the current culture's number
            ' format.
            _txtTotBanconote.Text = sum500E
            _txtTotMonete.Text = sum2E
            _txtTot.Text = totale

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Each assignment raises that box's TextChanged, so the totals are recomputed several times
    ''' while the boxes are emptied.
    ''' </summary>
    Private Sub ClearConteggioCassetto()
        Try

            _txt500E.Text = ""
            _txt200E.Text = ""
            _txt100E.Text = ""
            _txt50E.Text = ""
            _txt20E.Text = ""
            _txt10E.Text = ""
            _txt5E.Text = ""

            _txt2E.Text = ""
            _txt1E.Text = ""
            _txt05E.Text = ""
            _txt02E.Text = ""
            _txt01E.Text = ""
            _txt005E.Text = ""
            _txt002E.Text = ""
            _txt001E.Text = ""

            _txtTotBanconote.Text = ""
            _txtTotMonete.Text = ""
            _txtTot.Text = ""
            ' The float is cleared after the totals. If it held text, its TextChanged then
            ' recomputes the totals from the now-empty boxes, so they show zero rather than
            ' staying blank.
            _txtFondoCassa.Text = ""

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Turns box text into a number, with Nothing or non-numeric text counting as 0. The value goes
    ''' through Decimal but is returned as Single. IsNumeric follows the current culture, so a
    ''' decimal separator the culture does not use counts as non-numeric.
    ''' </summary>
    Private Function ConvertiOggettoinDecimal(ByVal Campo As Object) As Single

        If IsNothing(Campo) Then
            Return 0
        ElseIf IsNumeric(Campo) Then
            Return CSng(CDec(Campo))
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' The non-fiscal closure button passes command 3 to eseguiComando.
    ''' </summary>
    Private Sub _bnNonFiscale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnNonFiscale.Click
        Try
            eseguiComando(3)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The fiscal closure button passes command 2 to eseguiComando.
    ''' </summary>
    Private Sub _bnChiusuraFiscale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnChiusuraFiscale.Click
        Try
            eseguiComando(2)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Commands 2 and 3 run the full closure flow; command 1 is handled below but is passed by
    ''' neither button here. Every database step shares one connection and one command object, and
    ''' the same adapter re-reads the command text on each Fill.
    ''' </summary>
    Private Sub eseguiComando(ByVal Comando As Integer)
        Dim connRemote As System.Data.SqlClient.SqlConnection = Nothing
        Dim myCMD As SqlCommand = Nothing

        ' A fallback only: it is replaced by the @MINRULLO output of the first stored procedure
        ' before it is used.
        Dim MinRullo As Integer = 80
        ' This check runs before the Try below, so an exception raised here reaches the calling
        ' click handler's catch.
        If _VG_conteggio_cassa = True Then
            ' With drawer counting on, a zero or blank total stops the closure. A non-zero total
            ' forces the simplified report for this command, which through CheckedChanged also
            ' saves that choice in Imp.
            If ConvertiOggettoinDecimal(_txtTot.Text) <> 0 Then
                If Comando = 2 Then
                    Me._chkCFSemplificata.Checked = True
                ElseIf Comando = 3 Then
                    Me._chkCNFSemplificata.Checked = True
                End If
            Else
                MSG_INFO("Per Effettuare le Chiusure, inserire prima il conteggio del cassetto.", True)
                Exit Sub
            End If
        End If

        ' Rebuilt from empty on each call, so counts from an earlier closure are never resent.
        _nBanconoteMonete = ""

        ' Only text boxes directly inside a GroupBox that sits directly on the form are visited.
        ' Entries follow the order of the Controls collections, not face value.
        For Each grb As Control In Me.Controls

            If grb.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then

                For Each txt As Control In grb.Controls

                    If txt.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then

                        Select Case txt.Name

                            Case "_txt500E"

                                If _txt500E.Text <> "" Then
                                    ' Each non-empty box adds a letter and its text, ended by a
                                    ' pipe: 500 is A through 0.01 is Q, skipping J and K. The
                                    ' float box is not included. For example, 3 notes of 50 and 2
                                    ' coins of 1 give D3| and I2| in control order.
                                    _nBanconoteMonete = _nBanconoteMonete & "A" + _txt500E.Text & "|"
                                End If

                            Case "_txt200E"

                                If _txt200E.Text <> "" Then
                                    _nBanconoteMonete = _nBanconoteMonete & "B" + _txt200E.Text & "|"
                                End If

                            Case "_txt100E"

                                If _txt100E.Text <> "" Then
                                    _nBanconoteMonete = _nBanconoteMonete & "C" + _txt100E.Text & "|"
                                End If

                            Case "_txt50E"

                                If _txt50E.Text <> "" Then
                                    _nBanconoteMonete = _nBanconoteMonete & "D" + _txt50E.Text & "|"
                                End If

                            Case "_txt20E"

                                If _txt20E.Text <> "" Then
                                    _nBanconoteMonete = _nBanconoteMonete & "E" + _txt20E.Text & "|"
                                End If

                            Case "_txt10E"

                                If _txt10E.Text <> "" Then
                                    _nBanconoteMonete = _nBanconoteMonete & "F" + _txt10E.Text & "|"
                                End If

                            Case "_txt5E"

                                If _txt5E.Text <> "" Then
                                    _nBanconoteMonete = _nBanconoteMonete & "G" + _txt5E.Text & "|"
                                End If

                            Case "_txt2E"

                                If _txt2E.Text <> "" Then
                                    _nBanconoteMonete = _nBanconoteMonete & "H" + _txt2E.Text & "|"
                                End If

                            Case "_txt1E"

                                If _txt1E.Text <> "" Then
                                    _nBanconoteMonete = _nBanconoteMonete & "I" + _txt1E.Text & "|"
                                End If

                            Case "_txt05E"

                                If _txt05E.Text <> "" Then
                                    _nBanconoteMonete = _nBanconoteMonete & "L" + _txt05E.Text & "|"
                                End If

                            Case "_txt02E"

                                If _txt02E.Text <> "" Then
                                    _nBanconoteMonete = _nBanconoteMonete & "M" + _txt02E.Text & "|"
                                End If

                            Case "_txt01E"

                                If _txt01E.Text <> "" Then
                                    _nBanconoteMonete = _nBanconoteMonete & "N" + _txt01E.Text & "|"
                                End If

                            Case "_txt005E"

                                If _txt005E.Text <> "" Then
                                    _nBanconoteMonete = _nBanconoteMonete & "O" + _txt005E.Text & "|"
                                End If

                            Case "_txt002E"

                                If _txt002E.Text <> "" Then
                                    _nBanconoteMonete = _nBanconoteMonete & "P" + _txt002E.Text & "|"
                                End If

                            Case "_txt001E"

                                If _txt001E.Text <> "" Then
                                    _nBanconoteMonete = _nBanconoteMonete & "Q" + _txt001E.Text & "|"
                                End If


                        End Select

                    End If

                Next

            End If

        Next

        Try

            ' connRemote is always Nothing at this point, so a new connection is built on every
            ' call.
            If IsNothing(connRemote) Then
                connRemote = New System.Data.SqlClient.SqlConnection()
            End If
            connRemote.ConnectionString = ElriTor.GestioneDB.getStringConnection(Values.Applicativo.RetialWincor)
            connRemote.Open()
            myCMD = connRemote.CreateCommand

            myCMD.CommandType = CommandType.StoredProcedure
            myCMD.CommandText = "SP_REGISTRATORI_MISCONF_POSTAZIONE"
            ' A timeout of 0 lets the procedure run with no time limit; the later procedures set
            ' the same value.
            myCMD.CommandTimeout = 0
            Dim parOutput As System.Data.SqlClient.SqlParameter = Nothing
            AddParameter(myCMD, "@CODPOSTAZIONE", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            ' The returned parameter is kept so its output value can be read once the Fill has run
            ' the procedure.
            parOutput = AddParameter(myCMD, "@MINRULLO", ParameterDirection.Output, 0, SqlDbType.Int, 0)

            ' The adapter keeps a reference to myCMD, so changing CommandText and Parameters later
            ' points each Fill at a different procedure.
            Dim myDA As New SqlDataAdapter(myCMD)

            If _ds.Tables.Contains("TabellaRegistratori") Then
                _ds.Tables("TabellaRegistratori").Clear()
            End If

            myDA.Fill(_ds, "TabellaRegistratori")
            ' Read after Fill, once the procedure has run; a value that Integer.Parse cannot
            ' handle throws into the Catch below and ends the closure.
            MinRullo = Integer.Parse(parOutput.Value)
            ' The parameters are cleared and added again, because the command still carries the
            ' first procedure's set.
            myCMD.CommandText = "SP_REGISTRATORI_MISCONF_POSTAZIONE_RAPPORTI"
            myCMD.CommandTimeout = 0
            myCMD.Parameters.Clear()
            AddParameter(myCMD, "@CODPOSTAZIONE", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            parOutput = AddParameter(myCMD, "@MINRULLO", ParameterDirection.Output, 0, SqlDbType.Int, 0)

            If _ds.Tables.Contains("TabellaRegistratoriRapporti") Then
                _ds.Tables("TabellaRegistratoriRapporti").Clear()
            End If

            myDA.Fill(_ds, "TabellaRegistratoriRapporti")

            If Comando = 2 Or Comando = 3 Then

                If (Comando = 2 And _chkCFSemplificata.Checked = True) Or (Comando = 3 And _chkCNFSemplificata.Checked = True) Then

                    ' MinRullo picks the full report procedure at 80 or more and the _RED variant
                    ' below 80; the same rule applies to the category report.
                    If MinRullo >= 80 Then
                        myCMD.CommandText = "SP_REGISTRATORI_RAPPORTO_OPERATORE_PER_DATA"
                    Else
                        myCMD.CommandText = "SP_REGISTRATORI_RAPPORTO_OPERATORE_PER_DATA_RED"
                    End If
                    myCMD.CommandTimeout = 0
                    myCMD.Parameters.Clear()
                    AddParameter(myCMD, "@CODOPERATORE", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                    AddParameter(myCMD, "@CODPOSTAZIONE", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                    ' The totals are sent as Decimal, 0 when blank. _txtTot only ever holds text
                    ' written by ConteggioCassetto or cleared to empty.
                    myCMD.Parameters.Add(GestioneDB.GetParDecimal__IN("@CONTEGGGIO_CASSA", If(String.IsNullOrEmpty(_txtTot.Text), 0D, CDec(_txtTot.Text)), 18, 9, 0))
                    myCMD.Parameters.Add(GestioneDB.GetParDecimal__IN("@FONDO_CASSA", If(String.IsNullOrEmpty(_txtFondoCassa.Text), 0D, CDec(_txtFondoCassa.Text)), 18, 9, 0))
                    ' The letter-coded count string built above, sent as VarChar up to 4000
                    ' characters.
                    myCMD.Parameters.Add(GestioneDB.GetPar__IN("@N_BANCONOTE", _nBanconoteMonete, SqlDbType.VarChar, 4000))

                    If _ds.Tables.Contains("TabellaSemplificata") Then
                        _ds.Tables("TabellaSemplificata").Clear()
                    End If

                    myDA.Fill(_ds, "TabellaSemplificata")

                End If

                ' The ordinary report follows its own checkbox, so both simplified and ordinary
                ' reports can run in one closure.
                If (Comando = 2 And _chkCFOrdinaria.Checked = True) Or (Comando = 3 And _chkCNFOrdinaria.Checked = True) Then
                    If MinRullo >= 80 Then
                        myCMD.CommandText = "SP_REGISTRATORI_RAPPORTO_OPERATORE_PER_CATEGORIE"
                    Else
                        myCMD.CommandText = "SP_REGISTRATORI_RAPPORTO_OPERATORE_PER_CATEGORIE_RED"
                    End If
                    myCMD.CommandTimeout = 0
                    myCMD.Parameters.Clear()
                    AddParameter(myCMD, "@CODOPERATORE", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                    AddParameter(myCMD, "@CODPOSTAZIONE", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

                    If _ds.Tables.Contains("TabellaOrdinaria") Then
                        _ds.Tables("TabellaOrdinaria").Clear()
                    End If

                    myDA.Fill(_ds, "TabellaOrdinaria")

                End If

            End If

            ' The register table is checked before anything is printed or sent; command 1 turns
            ' the value check off.
            Dim ERR_Code As Integer = 0
            Dim controlloValoriValidi As Boolean = True
            If Comando = 1 Then
                controlloValoriValidi = False
            End If
            ' A positive code is shown as its decoded message and stops the printing, the closure
            ' row and the command; zero lets the flow go on.
            ERR_Code = _Controllo(_ds.Tables("TabellaRegistratori"), controlloValoriValidi)
            If ERR_Code > 0 Then
                Dim errDeco As String = _DecodeERR(ERR_Code)
                MSG_ERR(errDeco, True)
            Else
                If Comando = 2 Or Comando = 3 Then
                    If (Comando = 2 And _chkCFSemplificata.Checked = True) Or (Comando = 3 And _chkCNFSemplificata.Checked = True) Then
                        ' Each selected report is printed together with the report-settings table,
                        ' simplified first and then ordinary.
                        _StampaLibera(_ds.Tables("TabellaRegistratoriRapporti"), _ds.Tables("TabellaSemplificata"))
                    End If
                    If (Comando = 2 And _chkCFOrdinaria.Checked = True) Or (Comando = 3 And _chkCNFOrdinaria.Checked = True) Then
                        _StampaLibera(_ds.Tables("TabellaRegistratoriRapporti"), _ds.Tables("TabellaOrdinaria"))
                    End If
                End If
                ' The fiscal closure row is written only once the check has passed, just before
                ' the command is sent.
                If Comando = 2 Then
                    With myCMD
                        .CommandText = "SP_INSERT_CHIUSUREFISCALI"
                        .CommandTimeout = 0
                        .Parameters.Clear()
                    End With
                    AddParameter(myCMD, "@CODOPERATORE", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                    Dim Cop As String = Libreria_Impostazioni._VG_UTENTE_codice
                    AddParameter(myCMD, "@CODPOSTAZIONE", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                    Dim CPo As String = AppParameters.Postazione
                    myCMD.ExecuteNonQuery()
                End If
                ' Sent for every command once the check passes, with two empty strings as the last
                ' arguments.
                _Comando(_ds.Tables("TabellaRegistratori"), Comando, "", "")
            End If
            ' The register and report-settings tables are always filled by this point; the two
            ' report tables are disposed only when they exist, since they depend on the
            ' checkboxes.
            _ds.Tables("TabellaRegistratori").Dispose()
            _ds.Tables("TabellaRegistratoriRapporti").Dispose()
            If _ds.Tables.Contains("TabellaSemplificata") Then
                _ds.Tables("TabellaSemplificata").Dispose()
            End If
            If _ds.Tables.Contains("TabellaOrdinaria") Then
                _ds.Tables("TabellaOrdinaria").Dispose()
            End If

            Exit Sub
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ' Runs on success, on failure and after the early Exit Sub, so the connection opened
            ' above is always passed to CheckConnection.
            CheckConnection(connRemote)
        End Try
    End Sub


    ''' <summary>
    ''' Each report checkbox writes its own field of Imp and saves the whole settings object at
    ''' once, so a choice persists without any separate save step.
    ''' </summary>
    Private Sub _chkCNFSemplificata_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkCNFSemplificata.CheckedChanged
        Imp.CHECK_CNF_SEMPLIFICATA = _chkCNFSemplificata.Checked
        ElriTor.Libreria_Impostazioni.SETImpostazioniUtentePostazione(Imp, 1)
    End Sub

    Private Sub _chkCNFOrdinaria_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkCNFOrdinaria.CheckedChanged
        Imp.CHECK_CNF_ORDINARIA = _chkCNFOrdinaria.Checked
        ElriTor.Libreria_Impostazioni.SETImpostazioniUtentePostazione(Imp, 1)
    End Sub

    Private Sub _chkCFSemplificata_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkCFSemplificata.CheckedChanged
        Imp.CHECK_CF_SEMPLIFICATA = _chkCFSemplificata.Checked
        ElriTor.Libreria_Impostazioni.SETImpostazioniUtentePostazione(Imp, 1)
    End Sub

    Private Sub _chkCFOrdinaria_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkCFOrdinaria.CheckedChanged
        Imp.CHECK_CF_ORDINARIA = _chkCFOrdinaria.Checked
        ElriTor.Libreria_Impostazioni.SETImpostazioniUtentePostazione(Imp, 1)
    End Sub

#End Region

#Region "PROPRIETà"

#Region "BASE"

    Private _nBanconoteMonete As String = ""

#End Region


#End Region

End Class
