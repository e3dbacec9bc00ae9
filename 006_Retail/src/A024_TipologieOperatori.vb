#Region " Imports "

Imports System.Data.SqlClient
Imports ElriTor

#End Region

''' <summary>
''' Form for creating, updating and deleting operator role types. Its state lives in the controls:
''' the code and name text boxes, the permission checklist, and the insert button caption, which
''' selects insert or update.
''' </summary>
Public Class A024_TipologieOperatori
#Region " Dichiarazioni "

    ''' <summary>
    ''' Built in the constructor and disposed in FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A024_TipologieOperatori" 'nome del form
    ''' <summary>
    ''' Every _DG key this form uses starts with these four characters.
    ''' </summary>
    Private Const MSGPREFX As String = "0067"     'primi 4 caratteri dei messaggi

    Private _contenitoreMDI As Windows.Forms.Form = Nothing
    Private _chiamante As Windows.Forms.Form = Nothing
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    Private _ds As DataSet
    Private _da As SqlDataAdapter
    ''' <summary>
    ''' Shared by insert, update and delete. Created on first use and kept for the life of the form.
    ''' </summary>
    Private _conn As SqlConnection
    ''' <summary>
    ''' Record last loaded through tipologiaoperatore. Its code is the one btnElimina_Click deletes.
    ''' </summary>
    Private _artTipologiaoperatore As Libreria_Impostazioni._SG_tipologiaOperatore
    ''' <summary>
    ''' Number read by GetProgIdForCode and written by the counter procedure after a successful
    ''' insert.
    ''' </summary>
    Private _iCount As Integer

#End Region

#Region " New "

    ''' <summary>
    ''' Takes the calling form, an optional MDI container and two offsets. The steps run in a fixed
    ''' order: controls, stored arguments, size and font, MDI parenting, the rescale helper, texts,
    ''' DataSet, then the checklist. CaricaTesti writes into controls, so it must follow
    ''' InitializeComponent. AzzeraListaPermessi must run before any Inserisce click can read a flag
    ''' by name.
    ''' </summary>
    Public Sub New(ByVal chiamante As Windows.Forms.Form, _
                ByVal contenitoreMDI As Windows.Forms.Form, _
                ByVal offsetMDIX As Decimal, _
                ByVal offsetMDIY As Decimal)
        ' Chiamata richiesta da Progettazione Windows Form.
        Try
            InitializeComponent()

            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
            _chiamante = chiamante
            ' The offsets are stored before the With block because the MDI test below can
            ' overwrite them with 0. The container is stored first so that test can read it.
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' Inside this block the leading dot refers to Me. ._contenitoreMDI and ._offsetMDIX
            ' therefore read and write the same fields assigned just above.
            With Me
                ' 437 x 488 is also passed as the last two arguments of
                ' GestioneRidimensionamentoForm, so both pairs must change together. The
                ' designer's ClientSize of 431 x 464 is 6 narrower and 24 lower, because Width and
                ' Height include the window frame.
                .Width = 437 'WIDTH
                .Height = 488 'HEIGHT

                ' The font keeps the family and style it already has but is rebuilt at a fixed
                ' 8.25 points, whatever size the designer or a parent gave. The value is a Decimal
                ' literal converted to Single because the Font constructor takes a Single size.
                .Font = New System.Drawing.Font(.Font.FontFamily, _
                             System.Convert.ToSingle(8.25D), _
                             .Font.Style)
                ' StartPosition is Manual in the designer, so this location is kept when the form
                ' is shown.
                .Location = New Point(0, 0)

                ' Without a container the form is not an MDI child, and both offsets are forced to
                ' 0. They are summed into the rescale arguments below, so this must happen first.
                ' For example, an offsetMDIY of 30 with no container adds nothing to the title
                ' height.
                If Not IsNothing(._contenitoreMDI) Then
                    ' MdiParent accepts only a form whose IsMdiContainer is True. Passing any
                    ' other form throws ArgumentException, which the constructor's catch reports,
                    ' and the rescale helper is then never built.
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' RIDIMENSIONO IL FORM IN BASE ALLA RISOLUZIONE IMPOSTATA       
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, _
                                                             1024, _
                                                             768, _
                                                             _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                             _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                             _VG_SCALING_bordoHeightFTW, _
                                                             _VG_SCALING_offsetFonts, _
                                                             _VG_SCALING_antisbordo, _
                                                             437, _
                                                             488)

            ' The rescale helper exists by the time this runs. CaricaImmagini and CaricaTesti each
            ' catch their own exceptions, so a failure inside them is reported there and the
            ' constructor still goes on to the lines below.
            CaricaImmagini()
            ' The captions written here include the Inserisce caption from key 00670007. A freshly
            ' built form therefore starts in insert mode, and the first Inserisce click runs
            ' SP_INSERT_TIPOLOGIEOPERATORI.
            CaricaTesti()

            If _VG_errMode = 144 Then
            End If

            ' This line is reached even when one of the two loaders above failed, because their
            ' errors never leave them.
            _ds = New DataSet

            ' The checklist is empty after InitializeComponent. Filling it here means the flag
            ' lookups in btnInsert_Click find every item.
            AzzeraListaPermessi()

        Catch ex As Exception
            ' A failure anywhere in the constructor is only reported. The form object is still
            ' returned, with whatever steps ran before the exception.
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region " Metodi "

    '*******************************************************************
    ''' <summary>
    ''' Carica immagini
    ''' </summary>
    '*******************************************************************
    Private Sub CaricaImmagini()
        Try

            With Me

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    '*******************************************************************
    ''' <summary>
    ''' Carica testi 
    ''' </summary>
    '*******************************************************************
    Private Overloads Sub CaricaTesti()
        Try

            ' The caption set here from key 00670007 is the one btnInsert_Click compares against
            ' to choose insert.
            With Me
                .Text = "   " & _DG("00670001")
                ._lblCodice.Text = _DG("00670002")
                ._lblDenominazione.Text = _DG("00670003")
                ._bnTutti.Text = _DG("00670004")
                ._bnNessuno.Text = _DG("00670005")
                ._GbPermessiOperatori.Text = _DG("00670006")

                ._bnInserisce.Text = _DG("00670007")
                ' Of the captions set in this method, only the Inserisce text is ever compared.
                ' The Elimina, Ricerca and Annulla texts, and the Annulla captions set later,
                ' steer no branch, so their resource texts can change without effect on behaviour.
                ._bnElimina.Text = _DG("00670008")
                ._bnRicerca.Text = _DG("00670009")
                ._bnAnnulla.Text = _DG("00670010")
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Asks before closing only when the insert button shows the text of key 00670513 and some text
    ''' is present. Setting e.Cancel keeps the form open.
    ''' </summary>
    Private Sub TipologieOperatori_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closing is raised before FormClosed. When e.Cancel is set here, FormClosed does not run,
        ' and the rescale helper is not disposed until a later close goes through.
        Try
            ' And evaluates both operands, so CheckSomeTextIsNotEmpty runs on every close,
            ' whatever the caption.
            If _bnInserisce.Text = _DG("00670513") And CheckSomeTextIsNotEmpty() Then
                ' The question appears only when both operands are True. A False answer is the
                ' only path that sets e.Cancel. An exception inside the test is reported, and the
                ' close then goes ahead.
                If Not MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING) Then
                    ' ANNULLO CLOSING
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescale helper once the form has closed.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This handler runs once, after the window has closed. It does not run when Closing was
        ' cancelled.
        Try
            _CLSrescaleForm.Dispose()
            ' Setting the field to Nothing drops this form's reference to the helper after it has
            ' been disposed.
            _CLSrescaleForm = Nothing
            ' ELIMINO ULTERIORI ISTANZE DI FORM CHE AVEVANO LIBERATO memoria DA Garbage Collection Mode
            If Not (Clean_GC()) Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' With any text present, asks for confirmation, then empties the inputs, unchecks every flag
    ''' and sets the captions from keys 00670507 and 00670508. With nothing present, closes the
    ''' form. The closing check then finds no text and does not ask again.
    ''' </summary>
    Private Sub btnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        ' Annulla has two meanings, chosen by CheckSomeTextIsNotEmpty: with text it resets the
        ' form, without text it closes it.
        Try
            ' With text present, the form stays open whatever the answer. Declining the question
            ' leaves inputs, checks and captions exactly as they were.
            If CheckSomeTextIsNotEmpty() Then
                ' ANNULLO ANNULLO
                If MSG_QUESTION(WARNINGCANCELOPERATION) Then
                    ' RIPULISCO I CAMPI DI INSERIMENTO
                    Clear(_txtDenominazione)
                    ' Clear handles the inputs through ClearInput and puts the focus on the name
                    ' field. The checklist is not a text input, so it is rebuilt separately here,
                    ' unchecking every flag.
                    AzzeraListaPermessi()
                    ' After this reset, the next Inserisce click inserts only if the text of key
                    ' 00670507 equals that of key 00670007. It updates only if the text equals
                    ' that of key 00670504. With any other text, the click does neither.
                    _bnInserisce.Text = _DG("00670507")
                    _bnAnnulla.Text = _DG("00670508")
                End If
            Else
                ' Close raises Closing. There CheckSomeTextIsNotEmpty is False again, so the
                ' closing handler asks nothing.
                Close()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' With clean True, ClearInput runs on the whole form before the focus moves. With clean False
    ''' only the focus moves; the validation checks use that to point at the missing field.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        ' ClearInput receives the whole form, not startObject. With clean True every input it
        ' handles is emptied, not just the one that gets the focus.
        If clean Then ClearInput(Me)
        ' startObject is typed Object, so Focus is bound late, at run time. An argument without a
        ' Focus method makes this line throw. Clear has no catch, so the exception goes to the
        ' caller's.
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Returns True when any TextBox or ComboBox directly on the form, or directly inside a
    ''' GroupBox, has text. The type test compares exact type names, so subclasses of those controls
    ''' never count. The disabled _txtCodice is a TextBox too, so a loaded code by itself makes this
    ''' True. The only GroupBox holds just the checklist, so checked permissions never count as
    ''' input. On an exception the error is reported and the function returns the Boolean default
    ''' False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each item As Control In Me.Controls
                ' Type.ToString returns the full name including the namespace. A control matches
                ' only when its runtime type is exactly System.Windows.Forms.GroupBox.
                If (item.GetType.ToString.Equals("System.Windows.Forms.GroupBox")) Then
                    For Each itemGroupBox As Control In item.Controls
                        If (itemGroupBox.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or itemGroupBox.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) Then
                            ' VB's string = treats Nothing as equal to "". A control whose Text is
                            ' Nothing therefore counts as empty, the same as one with an empty
                            ' string.
                            If Not itemGroupBox.Text = "" Then
                                Return True
                            End If
                        End If
                    Next
                Else
                    ' For any top-level control that is not a GroupBox, the whole Me.Controls
                    ' collection is scanned again. A TextBox with text directly on the form makes
                    ' the function return True at the first non-GroupBox control reached.
                    For Each itemControl As Control In Me.Controls
                        If (itemControl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or itemControl.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) Then
                            If Not itemControl.Text = "" Then
                                Return True
                            End If
                        End If
                    Next
                End If
            Next
            ' False is returned only when every scanned TextBox and ComboBox is empty. A form with
            ' none of these controls also gives False.
            Return False
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Function

    Private Function GetProgIdForCode(ByVal pConn As SqlConnection) As String
        ' The command comes from pConn, so it runs on the caller's connection. During an insert,
        ' that connection already holds the insert command being filled. No reader is open at this
        ' point, so both commands can share it.
        Dim cmd As SqlCommand = pConn.CreateCommand
        ' This initial SqlParameter is replaced by the one AddParameter returns. The output value
        ' is read from that returned object after the call.
        Dim progId As New SqlParameter

        Try
            With cmd
                .CommandText = "SP_SELECT_PROGID_TIPOLOGIEOPERATORI"
                .CommandType = CommandType.StoredProcedure
                progId = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 4)
                ' ExecuteNonQuery returns only when the procedure has finished. The output
                ' parameter's Value is filled by then and can be read at once below.
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            ' Throw rethrows the same exception after it has been reported. btnInsert_Click's
            ' catch then reports it again, and the insert command is never executed.
            Throw
        End Try
        ' The integer is kept in _iCount and returned as text for the NChar(8) @progid input of
        ' the insert. For example, an output of 12 is sent as "12". The text form must fit in 8
        ' characters.
        _iCount = CInt(progId.Value)
        ' Both reads use progId.Value. If the procedure leaves the output as DBNull, the CInt
        ' above throws InvalidCastException outside the Try, and the caller's catch reports it.
        Return progId.Value.ToString
    End Function

#End Region

#Region " Check "

    ''' <summary>
    ''' Returns True when no code is shown, after a message and after moving the focus to the name
    ''' field. Otherwise the function ends without a Return and yields the Boolean default False. An
    ''' exception yields False as well.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean

        Try
            ' Equals("") compares content, so a code made only of spaces counts as present and the
            ' delete goes on to the question.
            If _txtCodice.Text.Equals("") Then
                ' The message joins the texts of keys 00670501 and 00670502 with vbCrLf, so they
                ' appear on two lines.
                MSG_INFO(_DG("00670501") & vbCrLf & _DG("00670502"))
                Clear(_txtDenominazione, False)
                Return True
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Function

    '*******************************************************************
    ''' <summary>
    ''' verifica se sono stati digitati che fanno riferimento a campi obbligatori sono stati immessi
    ''' </summary>
    ''' <returns> True se manca un campo obbligatorio, False altrimenti</returns>
    '*******************************************************************
    Private Function CheckIsEmpty() As Boolean
        Try
            For Each c As Control In Me.Controls
                ' Only controls directly on the form are visited here. A TextBox placed inside a
                ' GroupBox would never be checked by this function.
                If c.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or c.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                    If c.Text = "" Then
                        ' Of all the empty inputs, only the one named _txtDenominazione stops a
                        ' save. Any other empty TextBox or ComboBox passes, for example _txtCodice
                        ' when a new record is being inserted.
                        Select Case c.Name
                            Case "_txtDenominazione"
                                MSG_INFO(WARNING_ON_DENOMINAZIONE_TIPOLOGIEOPERATORIFORM)
                                Clear(_txtDenominazione, False)
                                Return True
                        End Select
                    End If
                End If
            Next
            ' False lets btnInsert_Click go on to the database. If the scan throws, the catch
            ' reports it and the function ends with the Boolean default False, which the caller
            ' reads the same way.
            Return False
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Saves the form in one of two modes, picked by the Inserisce caption. Insert creates a record
    ''' whose number comes from GetProgIdForCode. Update rewrites the record whose code is shown in
    ''' _txtCodice. Both send the name, a timestamp and one Bit per checklist item. The inputs and
    ''' checklist are reset only when exactly one row was affected.
    ''' </summary>
    Private Sub btnInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        ' Declared before the Try so the variable exists for the whole With block.
        Dim ExecCmd As SqlCommand = Nothing

        ' CheckIsEmpty shows its own message and moves the focus. On True this handler does
        ' nothing else, and no connection is opened.
        If Not CheckIsEmpty() Then

            Try
                ' One connection object serves insert, update and delete. It is created on first
                ' use and kept for the life of the form.
                If IsNothing(_conn) Then
                    ' The same field is also created in btnElimina_Click. Whichever handler runs
                    ' first creates the connection, and both reuse it afterwards.
                    _conn = New SqlConnection()
                End If
                ' SqlConnection refuses a new ConnectionString while it is open. The connection
                ' left by an earlier click must therefore be closed by the time this line runs.
                _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Default)
                ' If Open throws, CreateCommand is never reached. The catch reports the error, and
                ' Finally still passes the connection to CheckConnection.
                _conn.Open()

                ' CreateCommand binds the command to _conn, so every procedure call in this
                ' handler runs on the same connection.
                ExecCmd = _conn.CreateCommand

                With ExecCmd
                    ' The caption of _bnInserisce is the form's mode. Insert runs only while the
                    ' caption equals the text of key 00670007. Update runs only while it equals
                    ' the text of key 00670504. Any other caption skips both branches, and the
                    ' click only opens and releases the connection. Captions are assigned from
                    ' several other keys elsewhere in this form, so editing any of those resource
                    ' texts changes which branch a click takes.
                    If _bnInserisce.Text = _DG("00670007") Then 'sto inserendo
                        ' The insert and counter calls are two separate executions, and no
                        ' transaction is opened here. If the counter call throws, the inserted row
                        ' stays and the catch reports the error.
                        .CommandText = "SP_INSERT_TIPOLOGIEOPERATORI"
                        .CommandType = CommandType.StoredProcedure

                        ' Both keys are upper-cased before sending, so the stored value is upper
                        ' case whatever case AppParameters holds.
                        AddParameter(ExecCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                        AddParameter(ExecCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                        ' GetProgIdForCode runs here, while the parameters are being built, on the
                        ' same open connection. It also stores the number in _iCount. The counter
                        ' procedure after a successful insert writes that same value back, so this
                        ' call must stay before ExecuteNonQuery.
                        AddParameter(ExecCmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn), SqlDbType.NChar, 8)

                        ' The name is sent exactly as typed, with no trimming or case change,
                        ' unlike the two keys above.
                        AddParameter(ExecCmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.VarChar)
                        ' @utente and @codazienda get empty strings here and in the update branch.
                        ' The text boxes are never read for them.
                        AddParameter(ExecCmd, "@utente", ParameterDirection.Input, "", SqlDbType.VarChar)
                        AddParameter(ExecCmd, "@codazienda", ParameterDirection.Input, "", SqlDbType.VarChar)
                        ' SmallDateTime keeps minutes only, so seconds are rounded. For example,
                        ' 10:15:29 is stored as 10:15 and 10:15:30 as 10:16.
                        AddParameter(ExecCmd, "@dataultimoaggiornamento", ParameterDirection.Input, DateTime.Now, SqlDbType.SmallDateTime)

                        ' Each flag is read by looking up its item text, so these strings must
                        ' match the ones added in AzzeraListaPermessi and AggiornaListaPermessi
                        ' character for character. A missing or renamed item makes IndexOf return
                        ' -1, GetItemChecked(-1) throws ArgumentOutOfRangeException, the catch
                        ' below reports it and the insert procedure never runs. A stored procedure
                        ' call sends parameters by name, so the order of these lines does not
                        ' matter, but every name must exist in the procedure.
                        AddParameter(ExecCmd, "@MAIN_ANAGRAFICHE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("MAIN_ANAGRAFICHE")), SqlDbType.Bit)
                        ' Items.IndexOf compares the stored objects with Equals. The items are
                        ' Strings, so the match is exact and case-sensitive. A lookup for
                        ' "main_vendita" would return -1, not find MAIN_VENDITA.
                        AddParameter(ExecCmd, "@MAIN_VENDITA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("MAIN_VENDITA")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@MAIN_DOCUMENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("MAIN_DOCUMENTI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_REGISTRATORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_REGISTRATORI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_ARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ARTICOLI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_CODICEABARRE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CODICEABARRE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_CONFEZIONI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CONFEZIONI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_GIACENZE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_GIACENZE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_MARCHE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_MARCHE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_MULTIFORNITORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_MULTIFORNITORI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_MULTILISTINI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_MULTILISTINI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_BANCHE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_BANCHE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_CATEGORIE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CATEGORIE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_VALUTE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_VALUTE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_GRUPPI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_GRUPPI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_GRUPPITOUCH", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_GRUPPITOUCH")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_TIPIDIPAGAMENTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_TIPIDIPAGAMENTO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_SETTORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_SETTORI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_ORDINI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ORDINI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_FORNITORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_FORNITORI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_CLIENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CLIENTI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_TIPOLOGIECLIENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_TIPOLOGIECLIENTI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_OPERATORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_OPERATORI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_TIPOLOGIEOPERATORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_TIPOLOGIEOPERATORI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_VETTORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_VETTORI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_EMITTENTIBUONIPASTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_EMITTENTIBUONIPASTO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_DISTRIBUTORIEDICOLA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_DISTRIBUTORIEDICOLA")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_CARDS", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CARDS")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_TURNI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_TURNI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_ARTICOLIFORNITORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ARTICOLIFORNITORI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_SITUAZIONEARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_SITUAZIONEARTICOLI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_DOCUMENTIFISCALI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_DOCUMENTIFISCALI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_BARCODES", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_BARCODES")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_ORDINI_RICEVUTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ORDINI_RICEVUTI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_FATTUREDIFFERITE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_FATTUREDIFFERITE")), SqlDbType.Bit)
                        ' The parameters follow the order in which the checklist builders add
                        ' their items. That lets the three lists be compared line by line when a
                        ' flag is added or renamed, even though binding is by name.
                        AddParameter(ExecCmd, "@VENDITA_CAMBIOTURNO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_CAMBIOTURNO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@VENDITA_SCONTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_SCONTO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@VENDITA_VENDITAACLIENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_VENDITAACLIENTI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@VENDITA_OPERATORIINVENDITA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_OPERATORIINVENDITA")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@VENDITA_RESTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_RESTO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@VENDITA_ESENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_ESENTI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ARTICOLI_PREZZOACQUISTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_PREZZOACQUISTO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ARTICOLI_PREZZOVENDITA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_PREZZOVENDITA")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ARTICOLI_UNITAMISURE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_UNITAMISURE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ARTICOLI_PARAMETRIRIORDINO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_PARAMETRIRIORDINO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ARTICOLI_QTAARTICOLO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_QTAARTICOLO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "ARTICOLI_INSERISCI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_INSERISCI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ARTICOLI_ELIMINA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_ELIMINA")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ORDINI_TABCOMPILAZIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABCOMPILAZIONE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ORDINI_TABRICEZIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABRICEZIONE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ORDINI_TABEVASI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABEVASI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ORDINI_TABDASALDARE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABDASALDARE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ORDINI_TABEVASI_INSERIMENTOARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABEVASI_INSERIMENTOARTICOLI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ORDINI_TABDASALDARE_INSERIMENTOARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABDASALDARE_INSERIMENTOARTICOLI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@VENDITA_BLOCCATOUCH", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_BLOCCATOUCH")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_EDICOLA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_EDICOLA")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_PHOTOEURO3", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_PHOTOEURO3")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_BACKUP", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_BACKUP")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_ESPORTAZIONESIGLA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ESPORTAZIONESIGLA")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_STATISTICHE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_STATISTICHE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_STAMPE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_STAMPE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_FATTURAZIONEBUONIPASTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_FATTURAZIONEBUONIPASTO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_ORDINIINTERNI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ORDINIINTERNI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_FATTURE_EMESSE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_FATTURE_EMESSE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_FIDELITY", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_FIDELITY")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_GIACENZE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_GIACENZE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_LETTORE_BIOMETRICO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_LETTORE_BIOMETRICO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_MARGINI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_MARGINI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_MOVIMENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_MOVIMENTI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_ORDINI_FRN_INTERNO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_ORDINI_FRN_INTERNO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_RESI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_RESI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_VENDITE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_VENDITE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@VENDITA_VENDITA_LIBERA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_VENDITA_LIBERA")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@VENDITA_VENDITA_VALORE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_VENDITA_VALORE")), SqlDbType.Bit)
                        ' FORM_CHIUSURE_FISCALI is the last flag here and the last item added in
                        ' both checklist builders. A flag appended after it keeps the four lists
                        ' in step.
                        AddParameter(ExecCmd, "@FORM_CHIUSURE_FISCALI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("FORM_CHIUSURE_FISCALI")), SqlDbType.Bit)


                        ' Exactly one affected row counts as success. If the procedure reports no
                        ' row count, ExecuteNonQuery returns -1 and the error branch runs. On
                        ' success the parameters are cleared and the same command is reused for
                        ' the counter procedure. It is still a stored procedure call on the same
                        ' connection, so only CommandText changes.
                        If (.ExecuteNonQuery() = 1) Then
                            ' The counter procedure takes only @count. If the insert parameters
                            ' were left attached, all of them would be sent to it, and the call
                            ' would fail on the extra arguments.
                            .Parameters.Clear()
                            .CommandText = "SP_INSERT_CONTATORETIPOLOGIEOPERATORI"
                            ' _iCount holds the number GetProgIdForCode read while this insert's
                            ' parameters were being built.
                            AddParameter(ExecCmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int, 4)
                            ' The row count of the counter call is not checked. Only an exception
                            ' from it reaches the catch.
                            .ExecuteNonQuery()

                            ' The caption is left unchanged after a successful insert. The form
                            ' therefore stays in insert mode, ready for the next record, with
                            ' empty inputs and the focus on the name field.
                            Clear(_txtDenominazione)
                            AzzeraListaPermessi()
                        Else
                            ' When the row count is not 1, the inputs and checks are kept, so the
                            ' same values can be sent again with another click.
                            MSG_ERR(ERRORINSERTONTABLE & " " & "TIPOLOGIEOPERATORI", True)
                        End If
                    ElseIf _bnInserisce.Text = _DG("00670504") Then 'sto modificando
                        ' The update branch sends no progid and no keys. The procedure identifies
                        ' the record only by @code.
                        .CommandText = "SP_UPDATE_TIPOLOGIEOPERATORI"
                        .CommandType = CommandType.StoredProcedure

                        ' The code comes from the disabled _txtCodice, which the user cannot type
                        ' into. It holds the value written by the tipologiaoperatore setter.
                        AddParameter(ExecCmd, "@code", ParameterDirection.Input, _txtCodice.Text, SqlDbType.NChar)
                        AddParameter(ExecCmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.VarChar)
                        ' As in insert, these two values are fixed empty strings. The timestamp
                        ' below also uses the same SmallDateTime rounding to the minute.
                        AddParameter(ExecCmd, "@utente", ParameterDirection.Input, "", SqlDbType.VarChar)
                        AddParameter(ExecCmd, "@codazienda", ParameterDirection.Input, "", SqlDbType.VarChar)
                        AddParameter(ExecCmd, "@dataultimoaggiornamento", ParameterDirection.Input, DateTime.Now, SqlDbType.SmallDateTime)

                        ' This list repeats the insert flags. A new flag has to appear in both
                        ' parameter lists, in both checklist builders and in both procedures.
                        AddParameter(ExecCmd, "@MAIN_ANAGRAFICHE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("MAIN_ANAGRAFICHE")), SqlDbType.Bit)
                        ' GetItemChecked reads only the check state. The selection handler below
                        ' never leaves an item selected, so selection plays no part in what is
                        ' saved.
                        AddParameter(ExecCmd, "@MAIN_VENDITA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("MAIN_VENDITA")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@MAIN_DOCUMENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("MAIN_DOCUMENTI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_REGISTRATORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_REGISTRATORI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_ARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ARTICOLI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_CODICEABARRE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CODICEABARRE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_CONFEZIONI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CONFEZIONI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_GIACENZE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_GIACENZE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_MARCHE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_MARCHE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_MULTIFORNITORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_MULTIFORNITORI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_MULTILISTINI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_MULTILISTINI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_BANCHE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_BANCHE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_CATEGORIE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CATEGORIE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_VALUTE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_VALUTE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_GRUPPI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_GRUPPI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_GRUPPITOUCH", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_GRUPPITOUCH")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_TIPIDIPAGAMENTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_TIPIDIPAGAMENTO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_SETTORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_SETTORI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_ORDINI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ORDINI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_FORNITORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_FORNITORI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_CLIENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CLIENTI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_TIPOLOGIECLIENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_TIPOLOGIECLIENTI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_OPERATORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_OPERATORI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_TIPOLOGIEOPERATORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_TIPOLOGIEOPERATORI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_VETTORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_VETTORI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_EMITTENTIBUONIPASTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_EMITTENTIBUONIPASTO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_DISTRIBUTORIEDICOLA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_DISTRIBUTORIEDICOLA")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_CARDS", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CARDS")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_TURNI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_TURNI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_ARTICOLIFORNITORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ARTICOLIFORNITORI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_SITUAZIONEARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_SITUAZIONEARTICOLI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_DOCUMENTIFISCALI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_DOCUMENTIFISCALI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_BARCODES", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_BARCODES")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_ORDINI_RICEVUTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ORDINI_RICEVUTI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_FATTUREDIFFERITE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_FATTUREDIFFERITE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@VENDITA_CAMBIOTURNO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_CAMBIOTURNO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@VENDITA_SCONTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_SCONTO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@VENDITA_VENDITAACLIENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_VENDITAACLIENTI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@VENDITA_OPERATORIINVENDITA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_OPERATORIINVENDITA")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@VENDITA_RESTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_RESTO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@VENDITA_ESENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_ESENTI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ARTICOLI_PREZZOACQUISTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_PREZZOACQUISTO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ARTICOLI_PREZZOVENDITA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_PREZZOVENDITA")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ARTICOLI_UNITAMISURE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_UNITAMISURE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ARTICOLI_PARAMETRIRIORDINO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_PARAMETRIRIORDINO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ARTICOLI_QTAARTICOLO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_QTAARTICOLO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "ARTICOLI_INSERISCI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_INSERISCI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ARTICOLI_ELIMINA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_ELIMINA")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ORDINI_TABCOMPILAZIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABCOMPILAZIONE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ORDINI_TABRICEZIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABRICEZIONE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ORDINI_TABEVASI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABEVASI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ORDINI_TABDASALDARE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABDASALDARE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ORDINI_TABEVASI_INSERIMENTOARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABEVASI_INSERIMENTOARTICOLI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@ORDINI_TABDASALDARE_INSERIMENTOARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABDASALDARE_INSERIMENTOARTICOLI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@VENDITA_BLOCCATOUCH", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_BLOCCATOUCH")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_EDICOLA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_EDICOLA")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_PHOTOEURO3", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_PHOTOEURO3")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_BACKUP", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_BACKUP")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_ESPORTAZIONESIGLA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ESPORTAZIONESIGLA")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_STATISTICHE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_STATISTICHE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_STAMPE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_STAMPE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_FATTURAZIONEBUONIPASTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_FATTURAZIONEBUONIPASTO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@TASTO_ORDINIINTERNI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ORDINIINTERNI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_FATTURE_EMESSE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_FATTURE_EMESSE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_FIDELITY", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_FIDELITY")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_GIACENZE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_GIACENZE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_LETTORE_BIOMETRICO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_LETTORE_BIOMETRICO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_MARGINI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_MARGINI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_MOVIMENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_MOVIMENTI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_ORDINI_FRN_INTERNO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_ORDINI_FRN_INTERNO")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_RESI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_RESI")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@STATISTICHE_FILTRO_VENDITE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_VENDITE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@VENDITA_VENDITA_LIBERA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_VENDITA_LIBERA")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@VENDITA_VENDITA_VALORE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_VENDITA_VALORE")), SqlDbType.Bit)
                        AddParameter(ExecCmd, "@FORM_CHIUSURE_FISCALI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("FORM_CHIUSURE_FISCALI")), SqlDbType.Bit)


                        ' As in insert, exactly one affected row counts as success. An update that
                        ' matches no row returns 0 and takes the error branch. An example is a
                        ' code removed by someone else since it was loaded.
                        If (.ExecuteNonQuery() = 1) Then
                            ' Clear runs ClearInput on the whole form before the captions change.
                            ' The focus ends on the name field.
                            Clear(_txtDenominazione)
                            AzzeraListaPermessi()
                            ' After a successful update the captions come from keys 00670505 and
                            ' 00670506. The next click runs update again only if the first of
                            ' these texts equals the text of key 00670504.
                            _bnInserisce.Text = _DG("00670505")
                            _bnAnnulla.Text = _DG("00670506")

                            AzzeraListaPermessi()
                        Else
                            ' A failed update is reported with the same insert error text and
                            ' table name, and the inputs are kept as they were.
                            MSG_ERR(ERRORINSERTONTABLE & " " & "TIPOLOGIEOPERATORI", True)
                        End If
                    End If
                End With
            Catch ex As Exception
                ' Every failure in either branch lands here. This includes a missing checklist
                ' item, a failed GetProgIdForCode and a rejected procedure call. The inputs,
                ' checks and caption keep their values.
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Finally
                ' Runs after success and after failure alike, so every attempt ends with
                ' CheckConnection on the shared connection.
                CheckConnection(_conn)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Opens the search dialog modally, with this form as owner. ShowDialog blocks this handler
    ''' until the dialog closes.
    ''' </summary>
    Private Sub btnRicercaTipologieOperatori_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try
            ' The dialog gets this form as its first argument, the table name TIPOLOGIEOPERATORI
            ' and the TipologieOperatori return kind. This handler reads no result from it after
            ' it closes.
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "TIPOLOGIEOPERATORI", Values.ValueCallerToReturned.TipologieOperatori, Values.ModalityQuery.ShowEveryFiliale, "", Values.Applicativo.Default)
            ricerca.ShowDialog(Me)
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here
            ' once ShowDialog returns.
            ricerca.Dispose()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' Loads a record into the form. It is kept for delete, its code and name are shown, the
    ''' captions switch to keys 00670509 and 00670510, and the checklist is rebuilt from its flags.
    ''' The property is WriteOnly, so the record cannot be read back through it.
    ''' </summary>
    Public WriteOnly Property tipologiaoperatore() As Libreria_Impostazioni._SG_tipologiaOperatore
        Set(ByVal v As Libreria_Impostazioni._SG_tipologiaOperatore)
            Try
                ' The whole record is kept, but btnElimina_Click reads only its codice. The other
                ' fields of the kept copy are never read back.
                _artTipologiaoperatore = v
                ' The code goes into the disabled _txtCodice. CheckIsEmptyForDelete tests it
                ' there, and the update branch sends it as @code.
                WriteTextValue(_txtCodice, v.codice)
                WriteTextValue(_txtDenominazione, v.denominazione)

                ' The caption from key 00670509 decides what the next Inserisce click does. It
                ' updates only if this text equals that of key 00670504, and inserts only if it
                ' equals that of key 00670007.
                _bnInserisce.Text = _DG("00670509")
                _bnAnnulla.Text = _DG("00670510")

                ' The checklist is rebuilt last. An exception inside AggiornaListaPermessi is
                ' caught there, and the code, name and captions stay as already written above.
                AggiornaListaPermessi(v)
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Deletes the record last loaded through tipologiaoperatore. It first checks that a code is
    ''' shown and asks for confirmation. It opens the shared connection the same way btnInsert_Click
    ''' does, runs SP_DELETE_TIPOLOGIEOPERATORI, and then resets the inputs, checklist and captions.
    ''' </summary>
    Private Sub btnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim cmd As SqlCommand = Nothing

        ' If CheckIsEmptyForDelete throws, it returns False, and the flow moves on to the
        ' confirmation question.
        If Not CheckIsEmptyForDelete() Then
            ' Declining leaves the method before the connection is touched.
            If Not MSG_QUESTION("Eliminare la tipologia operatore?") Then Exit Sub
            Try
                ' Same lazy creation as in btnInsert_Click. The connection created by whichever
                ' handler runs first serves both.
                If IsNothing(_conn) Then
                    _conn = New SqlConnection()
                End If
                _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Default)
                ' The connection string is fetched again on every click, so the value returned by
                ' getStringConnection at the time of the delete is the one used.
                _conn.Open()

                cmd = _conn.CreateCommand

                With cmd
                    ' The delete procedure takes a single parameter, and no row count is read from
                    ' it.
                    .CommandText = "SP_DELETE_TIPOLOGIEOPERATORI"
                    .CommandType = CommandType.StoredProcedure

                    ' The code deleted comes from the record last passed to tipologiaoperatore,
                    ' while CheckIsEmptyForDelete tests _txtCodice. The setter fills both, so they
                    ' agree as long as nothing else writes into _txtCodice.
                    AddParameter(cmd, "@code", ParameterDirection.Input, _artTipologiaoperatore.codice, SqlDbType.NChar)

                    ' The fields and captions below are reset whenever this call returns without
                    ' an exception, whatever number of rows it affected.
                    .ExecuteNonQuery()
                End With

                Clear(_txtDenominazione)
                ' _artTipologiaoperatore is not reset here. It keeps the deleted record until the
                ' setter runs again.
                AzzeraListaPermessi()
                ' After a delete the captions come from keys 00670511 and 00670512. Which branch
                ' the next Inserisce click takes depends on those texts.
                _bnInserisce.Text = _DG("00670511")
                _bnAnnulla.Text = _DG("00670512")
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Finally
                ' Finally runs on success and on failure. When the user declines, Exit Sub leaves
                ' before the Try, so CheckConnection is not called.
                CheckConnection(_conn)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the checklist from a record's flags. The item texts and their order must match
    ''' AzzeraListaPermessi. Every text must match a name looked up in btnInsert_Click.
    ''' </summary>
    Private Sub AggiornaListaPermessi(ByVal tipologia As Libreria_Impostazioni._SG_tipologiaOperatore)
        ' Items.Add with a Boolean adds the text and its check state in one call. Each flag of the
        ' record becomes the initial check of the item with the same text.
        Try
            ' The list is cleared first, so a repeated load never duplicates items; IndexOf would
            ' otherwise find only the first copy.
            _ChkLstPermessiAbilitati.Items.Clear()
            ' This method and AzzeraListaPermessi each add 78 items, the same count as the flag
            ' parameters in each branch of btnInsert_Click.
            _ChkLstPermessiAbilitati.Items.Add("MAIN_ANAGRAFICHE", tipologia.MAIN_ANAGRAFICHE)
            _ChkLstPermessiAbilitati.Items.Add("MAIN_VENDITA", tipologia.MAIN_VENDITA)
            _ChkLstPermessiAbilitati.Items.Add("MAIN_DOCUMENTI", tipologia.MAIN_DOCUMENTI)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_REGISTRATORI", tipologia.TASTO_REGISTRATORI)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_ARTICOLI", tipologia.TASTO_ARTICOLI)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_CODICEABARRE", tipologia.TASTO_CODICEABARRE)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_CONFEZIONI", tipologia.TASTO_CONFEZIONI)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_GIACENZE", tipologia.TASTO_GIACENZE)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_MARCHE", tipologia.TASTO_MARCHE)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_MULTIFORNITORI", tipologia.TASTO_MULTIFORNITORI)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_MULTILISTINI", tipologia.TASTO_MULTILISTINI)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_BANCHE", tipologia.TASTO_BANCHE)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_CATEGORIE", tipologia.TASTO_CATEGORIE)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_VALUTE", tipologia.TASTO_VALUTE)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_GRUPPI", tipologia.TASTO_GRUPPI)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_GRUPPITOUCH", tipologia.TASTO_GRUPPITOUCH)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_TIPIDIPAGAMENTO", tipologia.TASTO_TIPIDIPAGAMENTO)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_SETTORI", tipologia.TASTO_SETTORI)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_ORDINI", tipologia.TASTO_ORDINI)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_FORNITORI", tipologia.TASTO_FORNITORI)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_CLIENTI", tipologia.TASTO_CLIENTI)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_TIPOLOGIECLIENTI", tipologia.TASTO_TIPOLOGIECLIENTI)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_OPERATORI", tipologia.TASTO_OPERATORI)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_TIPOLOGIEOPERATORI", tipologia.TASTO_TIPOLOGIEOPERATORI)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_VETTORI", tipologia.TASTO_VETTORI)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_EMITTENTIBUONIPASTO", tipologia.TASTO_EMITTENTIBUONIPASTO)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_DISTRIBUTORIEDICOLA", tipologia.TASTO_DISTRIBUTORIEDICOLA)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_CARDS", tipologia.TASTO_CARDS)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_TURNI", tipologia.TASTO_TURNI)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_ARTICOLIFORNITORI", tipologia.TASTO_ARTICOLIFORNITORI)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_SITUAZIONEARTICOLI", tipologia.TASTO_SITUAZIONEARTICOLI)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_DOCUMENTIFISCALI", tipologia.TASTO_DOCUMENTIFISCALI)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_BARCODES", tipologia.TASTO_BARCODES)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_ORDINI_RICEVUTI", tipologia.TASTO_ORDINI_RICEVUTI)
            ' The record's field names match the item texts, but only the item text is looked up
            ' at save time. Renaming a record field alone changes nothing in the lookup.
            _ChkLstPermessiAbilitati.Items.Add("TASTO_FATTUREDIFFERITE", tipologia.TASTO_FATTUREDIFFERITE)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_CAMBIOTURNO", tipologia.VENDITA_CAMBIOTURNO)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_SCONTO", tipologia.VENDITA_SCONTO)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_VENDITAACLIENTI", tipologia.VENDITA_VENDITAACLIENTI)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_OPERATORIINVENDITA", tipologia.VENDITA_OPERATORIINVENDITA)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_RESTO", tipologia.VENDITA_RESTO)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_ESENTI", tipologia.VENDITA_ESENTI)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_PREZZOACQUISTO", tipologia.ARTICOLI_PREZZOACQUISTO)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_PREZZOVENDITA", tipologia.ARTICOLI_PREZZOVENDITA)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_UNITAMISURE", tipologia.ARTICOLI_UNITAMISURE)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_PARAMETRIRIORDINO", tipologia.ARTICOLI_PARAMETRIRIORDINO)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_QTAARTICOLO", tipologia.ARTICOLI_QTAARTICOLO)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_INSERISCI", tipologia.ARTICOLI_INSERISCI)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_ELIMINA", tipologia.ARTICOLI_ELIMINA)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABCOMPILAZIONE", tipologia.ORDINI_TABCOMPILAZIONE)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABRICEZIONE", tipologia.ORDINI_TABRICEZIONE)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABEVASI", tipologia.ORDINI_TABEVASI)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABDASALDARE", tipologia.ORDINI_TABDASALDARE)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI", tipologia.ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI", tipologia.ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABEVASI_INSERIMENTOARTICOLI", tipologia.ORDINI_TABEVASI_INSERIMENTOARTICOLI)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABDASALDARE_INSERIMENTOARTICOLI", tipologia.ORDINI_TABDASALDARE_INSERIMENTOARTICOLI)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_BLOCCATOUCH", tipologia.VENDITA_BLOCCATOUCH)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_EDICOLA", tipologia.TASTO_EDICOLA)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_PHOTOEURO3", tipologia.TASTO_PHOTOEURO3)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_BACKUP", tipologia.TASTO_BACKUP)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_ESPORTAZIONESIGLA", tipologia.TASTO_ESPORTAZIONESIGLA)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_STATISTICHE", tipologia.TASTO_STATISTICHE)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_STAMPE", tipologia.TASTO_STAMPE)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_FATTURAZIONEBUONIPASTO", tipologia.TASTO_FATTURAZIONEBUONIPASTO)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_ORDINIINTERNI", tipologia.TASTO_ORDINIINTERNI)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_FATTURE_EMESSE", tipologia.STATISTICHE_FILTRO_FATTURE_EMESSE)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_FIDELITY", tipologia.STATISTICHE_FILTRO_FIDELITY)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_GIACENZE", tipologia.STATISTICHE_FILTRO_GIACENZE)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_LETTORE_BIOMETRICO", tipologia.STATISTICHE_FILTRO_LETTORE_BIOMETRICO)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_MARGINI", tipologia.STATISTICHE_FILTRO_MARGINI)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_MOVIMENTI", tipologia.STATISTICHE_FILTRO_MOVIMENTI)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO", tipologia.STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_ORDINI_FRN_INTERNO", tipologia.STATISTICHE_FILTRO_ORDINI_FRN_INTERNO)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_RESI", tipologia.STATISTICHE_FILTRO_RESI)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_VENDITE", tipologia.STATISTICHE_FILTRO_VENDITE)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_VENDITA_LIBERA", tipologia.VENDITA_VENDITA_LIBERA)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_VENDITA_VALORE", tipologia.VENDITA_VENDITA_VALORE)
            _ChkLstPermessiAbilitati.Items.Add("FORM_CHIUSURE_FISCALI", tipologia.FORM_CHIUSURE_FISCALI)
        Catch ex As Exception
            ' On an exception the list keeps only the items added before the failure. A later save
            ' then finds no index for the missing ones, and its catch reports the error.
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the checklist with every flag unchecked. Items are created only here and in
    ''' AggiornaListaPermessi; the designer leaves the list empty.
    ''' </summary>
    Private Sub AzzeraListaPermessi()
        Try
            ' Clearing and re-adding also resets any checks made by the user or by the Tutti
            ' button.
            _ChkLstPermessiAbilitati.Items.Clear()
            ' Every item starts unchecked. After this, checks change only through the user, the
            ' Tutti and Nessuno buttons, or AggiornaListaPermessi.
            _ChkLstPermessiAbilitati.Items.Add("MAIN_ANAGRAFICHE", False)
            _ChkLstPermessiAbilitati.Items.Add("MAIN_VENDITA", False)
            _ChkLstPermessiAbilitati.Items.Add("MAIN_DOCUMENTI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_REGISTRATORI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_ARTICOLI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_CODICEABARRE", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_CONFEZIONI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_GIACENZE", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_MARCHE", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_MULTIFORNITORI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_MULTILISTINI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_BANCHE", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_CATEGORIE", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_VALUTE", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_GRUPPI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_GRUPPITOUCH", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_TIPIDIPAGAMENTO", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_SETTORI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_ORDINI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_FORNITORI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_CLIENTI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_TIPOLOGIECLIENTI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_OPERATORI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_TIPOLOGIEOPERATORI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_VETTORI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_EMITTENTIBUONIPASTO", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_DISTRIBUTORIEDICOLA", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_CARDS", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_TURNI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_ARTICOLIFORNITORI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_SITUAZIONEARTICOLI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_DOCUMENTIFISCALI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_BARCODES", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_ORDINI_RICEVUTI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_FATTUREDIFFERITE", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_CAMBIOTURNO", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_SCONTO", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_VENDITAACLIENTI", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_OPERATORIINVENDITA", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_RESTO", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_ESENTI", False)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_PREZZOACQUISTO", False)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_PREZZOVENDITA", False)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_UNITAMISURE", False)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_PARAMETRIRIORDINO", False)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_QTAARTICOLO", False)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_INSERISCI", False)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_ELIMINA", False)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABCOMPILAZIONE", False)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABRICEZIONE", False)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABEVASI", False)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABDASALDARE", False)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI", False)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI", False)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABEVASI_INSERIMENTOARTICOLI", False)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABDASALDARE_INSERIMENTOARTICOLI", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_BLOCCATOUCH", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_EDICOLA", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_PHOTOEURO3", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_BACKUP", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_ESPORTAZIONESIGLA", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_STATISTICHE", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_STAMPE", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_FATTURAZIONEBUONIPASTO", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_ORDINIINTERNI", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_FATTURE_EMESSE", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_FIDELITY", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_GIACENZE", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_LETTORE_BIOMETRICO", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_MARGINI", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_MOVIMENTI", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_ORDINI_FRN_INTERNO", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_RESI", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_VENDITE", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_VENDITA_LIBERA", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_VENDITA_VALORE", False)
            _ChkLstPermessiAbilitati.Items.Add("FORM_CHIUSURE_FISCALI", False)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Checks every item currently in the list. Nothing reaches the database until Inserisce is
    ''' pressed.
    ''' </summary>
    Private Sub BtnTutti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnTutti.Click
        Try
            ' The bound Items.Count - 1 is evaluated once, when the loop starts. SetItemChecked
            ' never adds or removes items, so the bound stays valid. On an empty list the bound is
            ' -1 and the body does not run.
            For i As Integer = 0 To _ChkLstPermessiAbilitati.Items.Count - 1
                _ChkLstPermessiAbilitati.SetItemChecked(i, True)
            Next
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Unchecks every item currently in the list. Like Tutti, it writes nothing until Inserisce is
    ''' pressed.
    ''' </summary>
    Private Sub BtnNessuno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnNessuno.Click
        Try
            For i As Integer = 0 To _ChkLstPermessiAbilitati.Items.Count - 1
                ' With the 78 items built by the checklist builders, i runs from 0 to 77, and each
                ' item ends unchecked whatever its earlier state.
                _ChkLstPermessiAbilitati.SetItemChecked(i, False)
            Next
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a selection in the checklist into a toggle of that item's check and then clears the
    ''' selection. A click on an item's text therefore changes its check state.
    ''' </summary>
    Private Sub ListaPermessiAbilitati_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ChkLstPermessiAbilitati.SelectedIndexChanged
        Try
            ' Setting SelectedIndex to -1 on the next line raises SelectedIndexChanged again. The
            ' > -1 test makes that second call do nothing. Each selection therefore flips the
            ' check of exactly one item and leaves nothing selected.
            If _ChkLstPermessiAbilitati.SelectedIndex > -1 Then _ChkLstPermessiAbilitati.SetItemChecked(_ChkLstPermessiAbilitati.SelectedIndex, Not _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.SelectedIndex))
            ' Example: item 3 is unchecked and gets selected. The If above checks it, and this
            ' line sets SelectedIndex to -1. The nested call sees -1, skips the toggle and sets -1
            ' again, so item 3 ends checked with nothing selected.
            _ChkLstPermessiAbilitati.SelectedIndex = -1
        Catch ex As Exception
            ' If SetItemChecked throws, the error is reported, and the selection clear on the line
            ' above may not have run.
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

End Class
