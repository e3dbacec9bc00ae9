' Windows Forms dialog that shows, inserts, updates and deletes a currency record (code, name,
' exchange rate, reference currency, image path) through stored procedures on the main application
' database. The constructor sizes the form, optionally attaches it to an MDI container and hands
' it to a rescaling helper, then fills captions from localized resource keys. The caption of the
' insert button doubles as the form's mode: the insert handler compares it with localized strings
' to choose between insert and update, and other handlers rewrite it after clearing, loading,
' updating or deleting. Deleting needs a currency first loaded through the Valuta property,
' because the key sent comes from that stored object. All database handlers share one
' SqlConnection field, setting its connection string and opening it on entry, then passing it to
' CheckConnection in Finally.
Imports System.Data.SqlClient

Imports ElriTor

Imports System.ComponentModel


''' <summary>
''' Classe per la gestione delle valute
''' </summary>
Public Class A062_Valute

    '' nome della form per i log 
    Private Const NOMEFORM As String = "A062_Valute"

    '' prefisso dei messaggi (con G) per lingua
    Private Const MSGPREFX As String = "0070"

#Region "variabili di scalatura"
    ''' <summary>
    ''' Variabile per la gestione degli oggetti con le procedure di scalatura dinamica
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

#End Region


#Region "variabili "

    ''' <summary>
    ''' Form chiamante solo se chiamata in MDI
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing

    ''' <summary>
    ''' Form chiamante 
    ''' </summary>
    Private _chiamante As Form = Nothing

    ''' <summary>
    ''' Offset sull'asse X della form chiamante (es. form contenitore MDI)
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing

    ''' <summary>
    ''' Offset sull'asse Y della form chiamante (es. form contenitore MDI)
    ''' </summary>
    Private _offsetMDIY As Decimal = Nothing

    ''' <summary>
    ''' Codice divisa da gestire
    ''' </summary>
    Private _codDivisa As String

    ''' <summary>
    ''' Valuta da gestire
    ''' </summary>
    Private _valute As Values.Valute

    ''' <summary>
    ''' _conn is shared by the insert, delete and drop-down handlers; each one resets the connection
    ''' string and opens it, so a handler must not start while another still holds it open. _iCount
    ''' is written by GetProgIdForCode and read right afterwards by the insert handler.
    ''' </summary>
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection
    Private _iCount As Integer

#End Region


#Region "Gestione Form"

    ''' <summary>
    ''' Costruttore per le ricerche 
    ''' </summary>
    ''' <param name="chiamante">form che ha richiamto questa form</param>
    Public Sub New(ByVal chiamante As Windows.Forms.Form,
                   ByVal contenitoreMDI As Windows.Forms.Form,
                   ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        ' Any failure during construction is only reported through MSG_ERR, so the form object is
        ' still returned to the caller even if it is partly set up.
        Try

            InitializeComponent()

            '***SCALATURA FORM IN BASE ALLA RISOLUZIONE IMPOSTATA***''
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' The 436 x 313 size set here must match the design size passed to the rescaling
            ' helper below, which scales from these values.
            With Me
                .Width = 436
                .Height = 313
                .Font = New Font(.Font.FontFamily, 8.25D, .Font.Style)
                .Location = New Point(0, 0)
                ' Without an MDI container the offsets are reset to 0, so the rescaler then adds
                ' only the title-bar and border sizes.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' 1024 x 768 is the reference resolution; the MDI offsets are added to the title
            ' height and border width so the scaled form fits inside the container's client area.
            Me._CLSrescaleForm = New GestioneRidimensionamentoForm(Me, _
                                                       1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                       _VG_SCALING_bordoHeightFTW, _
                                                       _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, _
                                                       436, 313)
            '***FINE SCALATURA DINAMICA***'

            '' carico eventuali immagini
            Me.CaricaImmagini()

            '' carico le label e i titoli
            Me.CaricaTesti()

            '' messaggio di caricamento avvenuto con successo
            If _VG_errMode = 144 Then
            End If

            ' The DataSet is created last, after the captions are loaded, so it is not created if
            ' anything above throws.
            _ds = New DataSet

        Catch ex As Exception
            ' Errors are traced with the global error root and mode, then shown to the user; the
            ' same pattern is used in every handler of this form.
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
      
    End Sub

    ''' <summary>
    ''' Carica eventuali immagini sulle label
    ''' </summary>
    Private Sub CaricaImmagini()

        ' The With block is empty, so this method currently loads no images.
        Try

            With Me

            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' carico eventuali titoli e label dalle risorse in base alla lingua m scelta dall'utente
    ''' </summary>
    Private Sub CaricaTesti()

        Try

            With Me
                ' Three leading spaces are added to the window title before the localized text.
                .Text = Space(3) & _DG("00700001")
                ._lblCodice.Text = _DG("00700002")
                ._lblDivisa.Text = _DG("00700003")
                ._lblCambio.Text = _DG("00700004")
                ._lblDivDiRiferimento.Text = _DG("00700005")
                ._lblImmagineDivisa.Text = _DG("00700007")
                ._bnCercaImmagine.Text = _DG("00700008")
                ._bnInserisce.Text = _DG("00700009")
                ._bnElimina.Text = _DG("00700010")
                ._bnRicerca.Text = _DG("00700011")
                ._bnAnnulla.Text = _DG("00700012")
                ._bnConferma.Text = _DG("00710003")
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Controlla se l'utente vuole proprio chiudere la finestra alla pressione del tasto "x" in alto a destra.
    ''' </summary>
    Private Sub Me_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

        Try

            ' The question is asked only when the insert button shows the "00700512" caption and
            ' at least one text or combo box holds text; if the user declines, setting e.Cancel
            ' keeps the form open.
            If _bnInserisce.Text = _DG("00700512") And CheckSomeTextIsNotEmpty() = True Then
                'STO INSERENDO
                If Not MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING) Then
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' EVENTO FormClosed : Dispose dell'oggetto dal GarbageCollector
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Disposes the rescaling helper and then asks GestioneMemoria to clean up; a False result
        ' is turned into an exception so that it is reported like any other error.
        Try

            '' dispose degli oggetti
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            '' libero la memoria
            If Not GestioneMemoria.Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If
           
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

#End Region


#Region "Gestione Codice"

    ''' <summary>
    ''' Annulla l'operazione in corso oppure chiude la form se non ci sono dati inseriti.
    ''' </summary>
    ''' <param name="sender">Il Button che intercetta l'evento.</param>
    Private Sub bnAnnulla_Click(sender As Object, e As EventArgs) Handles _bnAnnulla.Click

        ' Cancel works in two ways: with data typed in it asks for confirmation, clears every
        ' input and resets both button captions; with an empty form it just closes it.
        Try

            If CheckSomeTextIsNotEmpty() Then
                'SE LA FORM SGOMBRA FORM, SE LO USER CONFERMA
                If MSG_QUESTION(WARNINGCANCELOPERATION) Then
                    ' Clear empties all inputs of the form (clean defaults to True) and then moves
                    ' focus to the currency name box.
                    Clear(_txtDivisa)
                    _bnInserisce.Text = _DG("00700510")
                    _bnAnnulla.Text = _DG("00700511")
                End If
            Else
                'SE NON SONO PRESENTI TESTI INSERITI NELLA FORM, CHIUDI
                Me.Close()
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Write-only setter that copies the given text into the reference-currency text box;
    ''' _bnConferma_Click uses it to move the combo selection there.
    ''' </summary>
    Public WriteOnly Property DivisaDiRif() As String
        Set(value As String)
            Call OLD_FUNCTION.WriteTextValue(_txtDivDiRiferimento, value)
        End Set
    End Property

    ''' <summary>
    ''' Visualizza la valuta passata come parametro.
    ''' </summary>
    ''' <value>valute.</value>
    Public WriteOnly Property Valuta() As Values.Valute
        Set(value As Values.Valute)
            ' Stores the object in _valute for the delete handler, writes each of its fields into
            ' the matching text box, and switches both buttons to the "00700501"/"00700502"
            ' captions.
            Try
                _valute = value
                OLD_FUNCTION.WriteTextValue(_txtCodDivisa, value.codice)
                OLD_FUNCTION.WriteTextValue(_txtDivisa, value.divisa)
                OLD_FUNCTION.WriteTextValue(_txtCambio, value.cambio)
                OLD_FUNCTION.WriteTextValue(_txtDivDiRiferimento, value.divisariferimento)
                OLD_FUNCTION.WriteTextValue(_txtImmagineDivisa, value.image)
                Me._bnInserisce.Text = _DG("00700501")
                Me._bnAnnulla.Text = _DG("00700502")
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Ripulisce le textbox.
    ''' </summary>
    ''' <param name="startObject">il textboxe da cui cominciare la pulizia.</param>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)

        ' With clean = False only the focus moves; the validation methods use this to point the
        ' user at the wrong field without losing what was typed.
        If clean Then OLD_FUNCTION.ClearInput(Me)
        ' startObject is typed Object, so Focus is resolved at run time and any control can be
        ' passed.
        startObject.Focus()

    End Sub

    ''' <summary>
    ''' Controlla se almeno una textbox o combobox contiene del testo.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean

        ' Scans only one level of nesting: group boxes directly on the form are searched inside,
        ' other controls are handled by the Else branch.
        Try

            For Each myControls As Control In Me.Controls

                ' Types are matched by their exact full name, so subclasses of TextBox, ComboBox
                ' or GroupBox are not recognized.
                If myControls.GetType().ToString().Equals("System.Windows.Forms.GroupBox") Then

                    For Each textBoxes As Control In myControls.Controls

                        If (textBoxes.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or _
                            textBoxes.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) _
                            AndAlso textBoxes.Text <> "" Then

                            Return True
                        End If

                    Next

                Else

                    ' This loop goes over all top-level controls of the form again, not just the
                    ' current one, so the same top-level boxes can be checked once for every
                    ' non-group control.
                    For Each textBoxes As Control In Me.Controls

                        If (textBoxes.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or _
                            textBoxes.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) _
                            AndAlso textBoxes.Text <> "" Then

                            Return True

                        End If

                    Next
                End If
            Next
            ' Reached only when no matched box holds text; if an exception is caught the function
            ' ends without Return and yields False.
            Return False
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Function

    ''' <summary>
    ''' Controlla che il codice della divisa non sia vuoto quando deve essere cancellato.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean

        Try

            ' Only the code text box is checked here, while the delete handler sends the code
            ' stored in _valute.
            If _txtCodDivisa.Text.Equals("") Then
                ' The message is shown, the focus goes to the currency name box without clearing,
                ' and True stops the delete.
                MSG_INFO(_DG("00700503") & vbCrLf & _DG("00700504"), True)
                Clear(_txtDivisa, False)
                Return True
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Function

    ''' <summary>
    ''' Controlla che il cambio sia numerico.
    ''' </summary>
    Private Function CheckIsNotNumeric() As Boolean

        Try
            ' Only controls placed directly on the form are scanned, and only _txtCambio can
            ' trigger the message.
            For Each myControls As Control In Me.Controls

                ' IsNumeric("") is False, so an empty exchange rate is also reported as not
                ' numeric.
                If (myControls.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or _
                    myControls.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) _
                        AndAlso Not (IsNumeric(myControls.Text)) Then

                    Select Case myControls.Name

                        Case "_txtCambio"
                            MSG_INFO(_DG("00700506"), True)
                            Clear(myControls, False)
                            Return True

                    End Select

                End If

            Next

            ' False means the rate passed the check; on a caught exception the function also falls
            ' through to False.
            Return False

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Function

    ''' <summary>
    ''' Controlla che nessuna textbox sia vuota.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean

        Try

            ' Like the numeric check this scans top-level controls only, and only an empty
            ' _txtDivisa stops the save.
            For Each myControls As Control In Me.Controls

                If (myControls.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or _
                    myControls.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) _
                    AndAlso myControls.Text.Equals("") Then

                    Select Case myControls.Name

                        Case "_txtDivisa"
                            MSG_INFO(_DG("00700508"), True)
                            Clear(myControls, False)
                            Return True

                    End Select

                End If

            Next

            Return False

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Function

    ''' <summary>
    ''' Inserisce una nuova divisa o aggiorna quella visualizzata.
    ''' </summary>
    ''' <param name="sender">Il Button che intercetta l'evento.</param>
    Private Sub _bnInserisce_Click(sender As Object, e As EventArgs) Handles _bnInserisce.Click

        ' Validation runs in order: an empty name stops the save first, then a non-numeric rate;
        ' only then is the database touched.
        Dim pCommand As SqlCommand = Nothing

        If Not CheckIsEmpty() Then
            If Not CheckIsNotNumeric() Then
                Try

                    If IsNothing(_conn) Then _conn = New SqlConnection
                    ' The connection string is set before Open on every call, so the shared
                    ' connection must be closed when this handler starts.
                    _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Main)

                    _conn.Open()

                    pCommand = _conn.CreateCommand

                    With pCommand

                        ' The mode comes from the insert button caption: "00700513" means insert
                        ' and "00700514" means update; if neither matches, the connection is
                        ' opened and closed without running anything.
                        If _bnInserisce.Text = _DG("00700513") Then
                            'INSERISCI
                            .CommandText = "SP_INSERT_DIVISE"
                            .CommandType = CommandType.StoredProcedure

                            OLD_FUNCTION.AddParameter(pCommand, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper(), SqlDbType.NChar, 3)
                            OLD_FUNCTION.AddParameter(pCommand, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 3)
                            ' GetProgIdForCode runs its own stored procedure on the same open
                            ' connection while this parameter list is being built, and also stores
                            ' the value in _iCount for the counter call below.
                            OLD_FUNCTION.AddParameter(pCommand, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn), SqlDbType.NChar, 8)
                            OLD_FUNCTION.AddParameter(pCommand, "@divisa", ParameterDirection.Input, _txtDivisa.Text, SqlDbType.NVarChar)
                            ' The rate text goes through SPCV and then Double.Parse, which uses
                            ' the current culture and throws on text it cannot parse; that
                            ' exception is caught below.
                            OLD_FUNCTION.AddParameter(pCommand, "@cambio", ParameterDirection.Input, Double.Parse(SPCV(_txtCambio.Text)), SqlDbType.Float)
                            OLD_FUNCTION.AddParameter(pCommand, "@divisariferimento", ParameterDirection.Input, _txtDivDiRiferimento.Text, SqlDbType.NVarChar)
                            ' Both bit flags are always sent as 0, so a currency saved here is
                            ' never marked as the reference one or as deleted.
                            OLD_FUNCTION.AddParameter(pCommand, "@isriferimento", ParameterDirection.Input, 0, SqlDbType.Bit)
                            OLD_FUNCTION.AddParameter(pCommand, "@eliminato", ParameterDirection.Input, 0, SqlDbType.Bit)
                            OLD_FUNCTION.AddParameter(pCommand, "@image", ParameterDirection.Input, _txtImmagineDivisa.Text, SqlDbType.VarChar)

                            ' The counter procedure runs only when the insert affected exactly one
                            ' row; it reuses the same command, clearing the parameters but keeping
                            ' the StoredProcedure command type.
                            If .ExecuteNonQuery = 1 Then
                                .Parameters.Clear()
                                .CommandText = "SP_INSERT_CONTATOREDIVISE"
                                ' _iCount holds the value read by GetProgIdForCode and is passed
                                ' unchanged as @count.
                                OLD_FUNCTION.AddParameter(pCommand, "@count", ParameterDirection.Input, _iCount.ToString(), SqlDbType.Int)
                                .ExecuteNonQuery()
                                ' After a successful insert all inputs are cleared, but the button
                                ' captions are left as they are.
                                Clear(_txtDivisa)
                            Else
                                MSG_ERR(ERRORINSERTONTABLE & " DIVISE", True)
                            End If

                        ElseIf _bnInserisce.Text = _DG("00700514") Then
                            'AGGIORNA
                            .CommandText = "SP_UPDATE_DIVISE"
                            .CommandType = CommandType.StoredProcedure

                            ' The update is keyed on the code currently in the text box, not on
                            ' the code stored in _valute.
                            OLD_FUNCTION.AddParameter(pCommand, "@code", ParameterDirection.Input, _txtCodDivisa.Text, SqlDbType.NChar)
                            OLD_FUNCTION.AddParameter(pCommand, "@divisa", ParameterDirection.Input, _txtDivisa.Text, SqlDbType.NVarChar)
                            OLD_FUNCTION.AddParameter(pCommand, "@cambio", ParameterDirection.Input, Double.Parse(SPCV(_txtCambio.Text)), SqlDbType.Float)
                            OLD_FUNCTION.AddParameter(pCommand, "@divisariferimento", ParameterDirection.Input, _txtDivDiRiferimento.Text, SqlDbType.NVarChar)
                            OLD_FUNCTION.AddParameter(pCommand, "@isriferimento", ParameterDirection.Input, 0, SqlDbType.Bit)
                            OLD_FUNCTION.AddParameter(pCommand, "@eliminato", ParameterDirection.Input, 0, SqlDbType.Bit)
                            OLD_FUNCTION.AddParameter(pCommand, "@image", ParameterDirection.Input, _txtImmagineDivisa.Text, SqlDbType.VarChar)

                            ' Any positive row count counts as success; the inputs are then
                            ' cleared and both captions reset.
                            If .ExecuteNonQuery > 0 Then
                                Clear(_txtDivisa)
                                _bnInserisce.Text = _DG("00700515")
                                _bnAnnulla.Text = _DG("00700516")
                            Else
                                MSG_ERR(ERRORUPDATEONTABLE & " DIVISE", True)
                            End If
                        End If

                    End With

                Catch ex As Exception
                    MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
                Finally
                    ' Runs on success and on error so the shared connection is handed to
                    ' CheckConnection before the next handler opens it.
                    CheckConnection(_conn)
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Elimina il record puntato.
    ''' </summary>
    ''' <param name="sender">Il Button che intercetta l'evento.</param>
    Private Sub _bnElimina_Click(sender As Object, e As EventArgs) Handles _bnElimina.Click

        Dim pCommand As SqlCommand = Nothing

        ' The delete runs only when the code text box is not empty.
        If Not CheckIsEmptyForDelete() Then

            Try

                If IsNothing(_conn) Then _conn = New SqlConnection
                _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Main)

                _conn.Open()

                pCommand = _conn.CreateCommand

                With pCommand
                    .CommandText = "SP_DELETE_DIVISE"
                    .CommandType = CommandType.StoredProcedure
                    ' The key comes from _valute, which is set only by the Valuta property; if no
                    ' currency was loaded that way, _valute is Nothing and the resulting exception
                    ' is reported by the Catch below.
                    OLD_FUNCTION.AddParameter(pCommand, "@code", ParameterDirection.Input, _valute.codice, SqlDbType.NChar)
                    ' The affected row count is ignored, so captions and inputs are reset even
                    ' when nothing was deleted.
                    .ExecuteNonQuery()
                End With

                _bnInserisce.Text = _DG("00700517")
                _bnAnnulla.Text = _DG("00700518")

                Clear(_txtDivisa)

            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            Finally
                CheckConnection(_conn)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Apre la ricerca generalizzata sulle valute.
    ''' </summary>
    ''' <param name="sender">Il Button che intercetta l'evento.</param>
    Private Sub _bnRicerca_Click(sender As Object, e As EventArgs) Handles _bnRicerca.Click

        Try

            ' Opens the generic search dialog on the "VALUTE" table, passing this form as caller,
            ' no MDI container and zero offsets, with the standard query mode on the main
            ' database.
            Dim ricerche As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "VALUTE", Values.ValueCallerToReturned.valute, Values.ModalityQuery.Standard, "", Values.Applicativo.Main)
            ' Shown modally, so this form waits until the search is closed.
            ricerche.ShowDialog(Me)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Recupera l'ID più alto relativo al codice per poi farne un incremento.
    ''' </summary>
    ''' <param name="pConn">La connessione al database.</param>
    Private Function GetProgIdForCode(ByVal pConn As SqlConnection) As String

        ' Expects pConn to be already open; the caller passes its shared connection while it is
        ' building the insert command.
        Dim pCommand As SqlCommand = pConn.CreateCommand()
        Dim parameter As New SqlParameter

        Try

            With pCommand
                .CommandText = "SP_SELECT_PROGID_VALUTE"
                .CommandType = CommandType.StoredProcedure
            End With

            ' AddParameter returns the output parameter, which replaces the empty SqlParameter
            ' created above so its Value can be read after execution.
            parameter = OLD_FUNCTION.AddParameter(pCommand, "@progid", ParameterDirection.Output, 0, SqlDbType.Int)
            pCommand.ExecuteNonQuery()

        Catch ex As Exception
            ' The insert handler that calls this function reports the error and stops the insert.
            Throw
        End Try

        ' The output value is converted from Object to Integer here, outside the Try; a DBNull
        ' value would throw and the exception would reach the insert handler's Catch.
        _iCount = parameter.Value

        ' The same number is returned as text and sent as the NChar(8) @progid of the insert.
        Return parameter.Value.ToString

    End Function

    ''' <summary>
    ''' Ricerca le varie immagini per le valute
    ''' </summary>
    ''' <param name="sender">Il Button che intercetta l'evento.</param>
    Private Sub _bnCercaImmagine_Click(sender As Object, e As EventArgs) Handles _bnCercaImmagine.Click

        Try

            ' The image path is cleared first, so cancelling the dialog leaves the field empty.
            Me._txtImmagineDivisa.Text = ""
            With Me.OpenFile
                Dim strCurrDir As String
                ' The working directory is saved because the file dialog can change it while
                ' browsing; it is restored after the dialog closes, whatever the result.
                strCurrDir = System.IO.Directory.GetCurrentDirectory()
                ' Three filter entries allow choosing .bmp, .jpg or .png files, one at a time.
                .Filter = "File bitmap (.bmp)|*.bmp|(.jpg)|*.jpg|(.png)|*.png"
                .InitialDirectory = AppParameters.Path & "\IMGS\DIVISE"
                .Multiselect = False
                .Title = _DG("00700519")
                If .ShowDialog() = DialogResult.OK Then
                    OLD_FUNCTION.WriteTextValue(Me._txtImmagineDivisa, .FileName)
                End If
                System.IO.Directory.SetCurrentDirectory(strCurrDir)
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub



    ''' <summary>
    ''' The list is rebuilt from the database every time the drop-down opens, so it reflects
    ''' currencies added since the last opening.
    ''' </summary>
    Private Sub _cmbDivDiRiferimento_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbDivDiRiferimento.DropDown

        Dim cmd As SqlCommand = Nothing
        Dim pReader As SqlDataReader
        Try

            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Main)

            _conn.Open()

            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_DENOMINAZIONI_DIVISE"
                .CommandType = CommandType.StoredProcedure
                pReader = .ExecuteReader

                _cmbDivDiRiferimento.Items.Clear()

                ' An empty first item lets the user pick no reference currency.
                _cmbDivDiRiferimento.Items.Add("")

                With pReader
                    Do While .Read
                        ' Only the first column of each row is added to the list.
                        WriteOnComboBox(_cmbDivDiRiferimento, pReader(0))
                    Loop
                    ' The reader is closed before Finally hands the connection to CheckConnection.
                    .Close()
                End With
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            CheckConnection(_conn)
        End Try

    End Sub


    Private Sub _bnConferma_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnConferma.Click
        Try

            ' Copies the chosen reference currency into the text box through the DivisaDiRif
            ' property, where the insert and update handlers read it.
            DivisaDiRif = Me._cmbDivDiRiferimento.Text

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub


#End Region

End Class
