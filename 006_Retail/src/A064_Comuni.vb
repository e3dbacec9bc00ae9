' Maintenance form for municipality records with five fields (code, description, postal code,
' province and dialling prefix), saved through stored procedures on the Retail database. The
' constructor sizes the window, attaches it to an optional MDI container, sets up proportional
' rescaling and loads localized captions. Setting the Comune property fills the fields and
' switches the captions to edit mode. The insert button then runs either an insert or an update,
' depending on its current caption, and the delete button removes the loaded record. Cancel and
' close both ask for confirmation whenever any text box or combo box still holds text.
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni

''' <summary>
''' The five text boxes are the only source of the values sent to the database; _comune is used to
''' record that a record was loaded, and the delete handler tests it before running.
''' </summary>
Public Class A064_Comuni

#Region "Variabili e costanti"

    '''   gestore del ridimensionamento
    Dim _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    ''' <summary>
    ''' Costante Nome Form
    ''' </summary>
    ''' <remarks></remarks>
    Private Const NOMEFORM As String = "A064_Comuni"

    ''' <summary>
    ''' Costante Errore Prefix
    ''' </summary>
    ''' <remarks></remarks>
    Private Const MSGPREFX As String = "0016"

    ''' <summary>
    ''' riferimento finestra contenitore
    ''' </summary>
    ''' <remarks></remarks>
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' riferimento finestra chiamante
    ''' </summary>
    ''' <remarks></remarks>
    Private _chiamante As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' offset del form figlio all'interno del form MDI in X
    ''' </summary>
    ''' <remarks></remarks>
    Private _offsetMDIX As Decimal = 0
    ''' <summary>
    ''' offset del form figlio all'interno del form MDI in Y
    ''' </summary>
    ''' <remarks></remarks>
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' dataset gestito
    ''' </summary>
    ''' <remarks></remarks>
    Private _ds As DataSet

    ''' <summary>
    ''' data adapter connesso a _ds
    ''' </summary>
    ''' <remarks></remarks>
    Private _da As SqlClient.SqlDataAdapter

    ''' <summary>
    ''' datbase connesso a _da, _ds
    ''' </summary>
    ''' <remarks></remarks>
    Private _conn As SqlClient.SqlConnection

    ''' <summary>
    ''' comune modificato / inserito
    ''' </summary>
    ''' <remarks></remarks>
    Private _comune As Values.Comune

#End Region

#Region "Init"

    ''' <summary>
    ''' init BASE del form, da cui ereditare
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        ' Any failure during construction is reported through the shared error trace, and the form
        ' is still returned, possibly only partly initialized.
        Try

            'carica la finestra
            Me.InitializeComponent()

            '   imposta il contenitore MDI
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            '   inizializzazione variabili form
            With Me

                ' 429 x 250 is the design size of the form; the same pair is passed again as the
                ' last two arguments of the rescaler below.
                .Width = 429
                .Height = 250

                ' The font is reset to 8.25 points, keeping the current family and style, before
                ' the rescaler is created.
                .Font = New System.Drawing.Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)

                'posizionamento 
                .Location = New System.Drawing.Point(0, 0)

                ' Without an MDI container the form stands alone, so the offsets are zeroed and
                ' the rescaler below adds only the title and border constants.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    'cancella eventuali offset
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            ' Rescaling is computed against a 1024 x 768 reference screen, and the MDI offsets are
            ' added to the title height and the border width; for example, offsetMDIY 20 with a
            ' title height H passes H + 20.
            Me._CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, 429, 250)

            'carica le immagini dei bottoni
            Me.CaricaImmagini()

            'carica le scritte
            Me.CaricaTesti()

            '   specific

            If Libreria_Impostazioni._VG_errMode = Values.ErrorMode.DEBUG Then
            End If

            ' Created last, so a failure earlier in the constructor leaves _ds as Nothing.
            Me._ds = New DataSet

        Catch ex As Exception
            'gestione errori
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' carica le immagini dei bottoni
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            'gestione errori
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' carica le scritte nelle varie parti del form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()
        Try

            With Me

                ' Captions come from the localized dictionary by key, and the three leading spaces
                ' pad the window title.
                .Text = "   " & Libreria_Impostazioni._DG("00160001")
                ._lblCodice.Text = Libreria_Impostazioni._DG("00160002")
                ._lblPrefisso.Text = Libreria_Impostazioni._DG("00160003")
                ._lblProvincia.Text = Libreria_Impostazioni._DG("00160004")
                ._lblCAP.Text = Libreria_Impostazioni._DG("00160005")
                ._lblDescrizione.Text = Libreria_Impostazioni._DG("00160006")
                ._bnAnnulla.Text = Libreria_Impostazioni._DG("00160007")
                ._bnRicerca.Text = Libreria_Impostazioni._DG("00160008")
                ._bnElimina.Text = Libreria_Impostazioni._DG("00160009")
                ._bnInserisce.Text = Libreria_Impostazioni._DG("00160010")

            End With

        Catch ex As Exception
            'gestione errori
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Form Events"

    ''' <summary>
    ''' pre - closing (evento bloccabile)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Closing is cancelled only when some field holds text and the user does not confirm; an
        ' empty form closes without asking.
        Try

            '   messagebox opzionale
            If Me.CheckSomeTextIsNotEmpty AndAlso Not VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True) = True Then
                e.Cancel = True
            End If

        Catch ex As Exception
            'gestione errori
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' post - closing (evento a cose fatte)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' Runs after the form is gone: the rescaler is disposed and dropped, then a memory cleanup
        ' is requested, and a False result is turned into an exception so that it reaches the
        ' error trace.
        Try

            'disposes
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            'chiama il garbage collector
            If Not GestioneMemoria.Clean_GC Then Throw New Exception(ERROR_CLEAR_HM)

        Catch ex As Exception
            'gestione errori
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' The cancel button doubles as a close button: with any text present it asks for confirmation,
    ''' then clears all inputs and restores the insert captions; with nothing typed it closes the
    ''' form.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click

        Try

            '   controllo annullamento
            If Me.CheckSomeTextIsNotEmpty Then

                '   ad annullamento pulisce tutti i text non nascosti e i combobox ed il datagrid dei risultati
                If VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATION, True) Then

                    ' Clear empties every input through the shared helper and then puts the focus
                    ' on the description box.
                    Me.Clear(Me._txtDescrizione)
                    _bnInserisce.Text = _DG("00160504")
                    _bnAnnulla.Text = _DG("00160505")

                End If
            Else
                '   solo chiudi
                Me.Close()
            End If

        Catch ex As Exception
            'gestione errori
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

#End Region

#Region "Business"

    ''' <summary>
    ''' Write-only entry point for loading an existing record into the form.
    ''' </summary>
    Public WriteOnly Property Comune() As Values.Comune

        Set(ByVal value As Values.Comune)

            Try
                ' A value whose Codice is Nothing is ignored, leaving the fields and captions
                ' unchanged.
                If Not IsNothing(value.Codice) Then

                    ' Kept so that the delete handler can check that a record was loaded.
                    Me._comune = value

                    OLD_FUNCTION.WriteTextValue(Me._txtCodice, value.Codice)
                    OLD_FUNCTION.WriteTextValue(Me._txtDescrizione, value.Descrizione)
                    OLD_FUNCTION.WriteTextValue(Me._txtCAP, value.CAP)
                    OLD_FUNCTION.WriteTextValue(Me._txtProvincia, value.Provincia)
                    OLD_FUNCTION.WriteTextValue(Me._txtPrefisso, value.Prefisso)
                    ' The captions switch to edit mode and delete becomes available; the insert
                    ' handler later chooses between insert and update by comparing its own caption
                    ' text.
                    _bnInserisce.Text = _DG("00160501")
                    _bnElimina.Enabled = True
                    _bnAnnulla.Text = _DG("00160502")
                End If

            Catch ex As Exception
                'gestione errori
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            End Try

        End Set

    End Property

    ''' <summary>
    ''' When clean is True, clears every input of the whole form, not only startObject, and then
    ''' focuses startObject; with clean False it only moves the focus. startObject is late bound, so
    ''' it must be an object that exposes Focus.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)

        If clean Then

            OLD_FUNCTION.ClearInput(Me)

        End If

        startObject.Focus()

    End Sub

    ''' <summary>
    ''' Refills a combo box with a leading empty item followed by the first column of each table row
    ''' as text; for example, rows MI and TO give the items empty, MI, TO.
    ''' </summary>
    Private Sub LoadCombo(ByVal c As System.Windows.Forms.ComboBox, ByVal tb As DataTable)

        Dim r As DataRow

        Try

            c.Items.Clear()
            c.Items.Add(Libreria_Impostazioni._GENERIC_EMTY_ITEM_COMBOBOX)

            For Each r In tb.Rows
                OLD_FUNCTION.WriteOnComboBox(c, r.Item(0).ToString)
            Next

        Catch ex As Exception
            'gestione errori
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' controlla se un textbox non è vuoto
    ''' </summary>
    ''' <returns>
    ''' se almeno un elemento non è vuoto VERO
    ''' altrimenti FALSO
    ''' </returns>
    ''' <remarks></remarks>
    Private Function CheckSomeTextIsNotEmpty() As Boolean

        ' Scans the top-level controls. A GroupBox is searched one level down, while any other
        ' control triggers a rescan of all top-level controls, so nested containers other than
        ' GroupBox are never searched.
        Try

            For Each c As Control In Me.Controls
                ' Types are compared by their full name, so subclasses of TextBox or ComboBox do
                ' not match.
                If c.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each ctlBox As Control In c.Controls
                        If ctlBox.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctlBox.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not (ctlBox.Text = "") Then
                                ' Stops at the first text box or combo box with any text at all,
                                ' whitespace included.
                                Return True
                            End If
                        End If
                    Next
                Else
                    For Each ctlBox As Control In Me.Controls
                        If ctlBox.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctlBox.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not (ctlBox.Text = "") Then
                                Return True
                            End If
                        End If
                    Next
                End If
            Next
            ' Reached only when no checked control holds text; if an exception is traced, the
            ' function ends with the default False.
            Return False

        Catch ex As Exception
            'gestione errori
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Function

    ''' <summary>
    ''' Saves the five fields: validation comes first, then the action is chosen from the button
    ''' caption and run as a stored procedure over the Retail connection.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click

        Dim myComm As SqlClient.SqlCommand = Nothing

        ' CheckIsEmpty has already shown the message for the first missing field, so nothing more
        ' is reported here.
        If Not Me.CheckIsEmpty() Then
            Try

                ' The connection object is created once and reused across clicks, and its
                ' connection string is set again before each Open.
                If IsNothing(Me._conn) Then
                    Me._conn = New SqlClient.SqlConnection
                End If

                Me._conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)

                Me._conn.Open()

                myComm = Me._conn.CreateCommand

                With myComm

                    ' Insert or update is chosen by the caption text. If the caption matches
                    ' neither localized string, no command runs, but the connection is still
                    ' opened and then passed through the Finally.
                    If Me._bnInserisce.Text = _DG("00160506") Then
                        'Inserimento
                        .CommandText = "SP_INSERT_COMUNE"
                        .CommandType = CommandType.StoredProcedure

                        ' The sizes match the stored procedure parameters: code 5, description 50,
                        ' postal code 5, province 2 and prefix 5 characters.
                        OLD_FUNCTION.AddParameter(myComm, "@codice", ParameterDirection.Input, Me._txtCodice.Text, SqlDbType.VarChar, 5)
                        OLD_FUNCTION.AddParameter(myComm, "@descrizione", ParameterDirection.Input, Me._txtDescrizione.Text, SqlDbType.VarChar, 50)
                        OLD_FUNCTION.AddParameter(myComm, "@cap", ParameterDirection.Input, Me._txtCAP.Text, SqlDbType.VarChar, 5)
                        OLD_FUNCTION.AddParameter(myComm, "@prov", ParameterDirection.Input, Me._txtProvincia.Text, SqlDbType.VarChar, 2)
                        OLD_FUNCTION.AddParameter(myComm, "@pref", ParameterDirection.Input, Me._txtPrefisso.Text, SqlDbType.VarChar, 5)

                        .ExecuteNonQuery()

                        ' After an insert the fields are cleared, but the captions stay in insert
                        ' mode, ready for another record.
                        Me.Clear(Me._txtDescrizione)

                    ElseIf Me._bnInserisce.Text = _DG("00160507") Then
                        'Modifica
                        .CommandText = "SP_UPDATE_COMUNE"
                        .CommandType = CommandType.StoredProcedure

                        OLD_FUNCTION.AddParameter(myComm, "@codice", ParameterDirection.Input, Me._txtCodice.Text, SqlDbType.VarChar, 5)
                        OLD_FUNCTION.AddParameter(myComm, "@descrizione", ParameterDirection.Input, Me._txtDescrizione.Text, SqlDbType.VarChar, 50)
                        OLD_FUNCTION.AddParameter(myComm, "@cap", ParameterDirection.Input, Me._txtCAP.Text, SqlDbType.VarChar, 5)
                        OLD_FUNCTION.AddParameter(myComm, "@prov", ParameterDirection.Input, Me._txtProvincia.Text, SqlDbType.VarChar, 2)
                        OLD_FUNCTION.AddParameter(myComm, "@pref", ParameterDirection.Input, Me._txtPrefisso.Text, SqlDbType.VarChar, 5)

                        .ExecuteNonQuery()

                        ' Forgets the loaded record, then clears the inputs and returns the
                        ' captions to insert mode.
                        Me._comune = Nothing

                        Me.Clear(Me._txtDescrizione)
                        _bnInserisce.Text = _DG("00160508")
                        _bnAnnulla.Text = _DG("00160509")

                    End If

                End With
            Catch ex As SqlClient.SqlException

                ' Stored procedure errors whose message is exactly one of these tokens are shown
                ' as information with a localized text (Errors(0): Mono's ex.Message repeats the text). Any other SQL error goes through the
                ' normal error trace.
                If ex.Errors(0).Message = "CODICERID" Then
                    ' Each token maps to its own localized message key; the exception skips the
                    ' Clear call, so the form keeps its contents and the user can correct the
                    ' field.
                    VisualizzazioneMessaggi.MSG_INFO(_DG("00160510"), True)
                ElseIf ex.Errors(0).Message = "DESCRIZIONERID" Then
                    VisualizzazioneMessaggi.MSG_INFO(_DG("00160512"), True)
                ElseIf ex.Errors(0).Message = "CAPRID" Then
                    VisualizzazioneMessaggi.MSG_INFO(_DG("00160514"), True)
                ElseIf ex.Errors(0).Message = "PREFRID" Then
                    VisualizzazioneMessaggi.MSG_INFO(_DG("00160516"), True)
                Else
                    'gestione errori
                    VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
                End If

            Catch ex As Exception
                'gestione errori
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            Finally
                ' Runs after success, after handled SQL errors and after other exceptions alike,
                ' so the shared helper always receives the connection that was opened.
                OLD_FUNCTION.CheckConnection(Me._conn)
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Checks the fields in the fixed order code, description, postal code, province, prefix and
    ''' reports only the first empty one; for example, an empty postal code and province show only
    ''' the postal code message. Only the exact empty string counts, so spaces pass.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        Try
            If Me._txtCodice.Text = "" Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00160518"), True)
                Return True
            ElseIf Me._txtDescrizione.Text = "" Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00160520"), True)
                Return True
            ElseIf Me._txtCAP.Text = "" Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00160522"), True)
                Return True
            ElseIf Me._txtProvincia.Text = "" Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00160524"), True)
                Return True
            ElseIf Me._txtPrefisso.Text = "" Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00160526"), True)
                Return True
            End If

            Return False
        Catch ex As Exception
            'gestione errori
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function

    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click

        ' The search dialog receives this form as its caller, no MDI container and zero offsets,
        ' the COMUNI table, and the municipality query mode for Retail; it is shown modally, so
        ' this form waits until it closes.
        Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "COMUNI", Values.ValueCallerToReturned.Comuni, Values.ModalityQuery.GestioneComuni, "", Values.Applicativo.Retail)
        ricerca.ShowDialog(Me)

    End Sub


    ''' <summary>
    ''' Deletes by the code currently in the text box, not by the code stored in _comune, once
    ''' _comune shows a non-empty code.
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click

        Dim myComm As SqlClient.SqlCommand = Nothing

        If Me._comune.Codice <> "" Then

            ' Here every exception, SQL ones included, goes to the generic error trace, with no
            ' token mapping as in the insert handler.
            Try

                If IsNothing(Me._conn) Then
                    Me._conn = New SqlClient.SqlConnection
                End If

                Me._conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)

                Me._conn.Open()

                myComm = Me._conn.CreateCommand

                With myComm
                    'Delete
                    .CommandText = "SP_DELETE_COMUNE"
                    .CommandType = CommandType.StoredProcedure
                    OLD_FUNCTION.AddParameter(myComm, "@codice", ParameterDirection.Input, Me._txtCodice.Text, SqlDbType.VarChar, 5)
                    .ExecuteNonQuery()
                End With

                ' As after an update, a successful delete forgets the record, clears the inputs
                ' and restores the insert captions.
                Me._comune = Nothing

                Me.Clear(Me._txtDescrizione)
                _bnInserisce.Text = _DG("00160528")
                _bnAnnulla.Text = _DG("00160529")

            Catch ex As Exception
                'gestione errori
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            Finally
                ' Runs after both success and failure, so the shared helper always sees the
                ' connection opened above.
                OLD_FUNCTION.CheckConnection(Me._conn)
            End Try

        End If


    End Sub

#End Region

End Class
