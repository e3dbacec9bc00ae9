' Edits records of the VETTORI stored procedures, inserting, updating and deleting one record at a
' time and filling its inputs from a record handed to the Vettore property. The insert button's
' caption doubles as the form's mode. Handlers compare it with localized texts from _DG to decide
' whether to insert, update or warn on close. The Vettore setter and the update and delete paths
' rewrite it. All database handlers share the single _conn field, setting its connection string,
' opening it and passing it to CheckConnection in Finally, while input checks run before any
' command is built.
Imports ElriTor
Imports System.Data.SqlClient

Public Class A044_Vettori


#Region "Dichiarazione variabili"

    ''' <summary>
    ''' Rescale helper built in the constructor from the 1024x768 baseline and the 558x443 design
    ''' size; it lives until FormClosed disposes it and sets it to Nothing.
    ''' </summary>
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A044_Vettori"
    Private Const MSGPREFX As String = "0072"
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' Extra offsets added to the title height and border width given to the rescale helper; both
    ''' are forced to 0 when the form has no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Record last assigned through the Vettore property; the delete handler takes the code it
    ''' sends from here rather than from the code text box.
    ''' </summary>
    Private _artVettore As ElriTor.Values.Vettore
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    ''' <summary>
    ''' Single connection reused by insert, update, delete, the progressive lookup and the comune
    ''' list; SqlConnection.Open throws if the connection is already open, so every handler ends by
    ''' passing it to CheckConnection in Finally.
    ''' </summary>
    Private _conn As SqlConnection
    ''' <summary>
    ''' Progressive read by GetProgIdForCode; the insert path later sends it to
    ''' SP_INSERT_CONTATOREVETTORI, so it only holds the right value after that lookup has run
    ''' within the same insert.
    ''' </summary>
    Private _iCount As Integer
#End Region

#Region "Start/Close Form"
    'sub-new, initializza gli oggetti
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()
        ' Any failure in the setup below is reported through MSG_ERR and the constructor still
        ' returns, leaving the form only partly initialized.
        Try
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            'setto le dimensioni standard del form (rapportate ad una 1024x768)
            With Me
                ' Design size in pixels for a 1024x768 screen; the same 558x443 pair is passed to
                ' the rescale helper as its reference size, so changing one means changing both.
                .Width = 558
                .Height = 443
                ' Font size is fixed to 8.25 while the current family and style are kept.
                .Font = New Font(Me.Font.FontFamily, Convert.ToSingle(8.25D), Me.Font.Style)

                .Location = New Point(0, 0)

                ' With an MDI container the form becomes its child and keeps the offsets;
                ' otherwise the offsets are zeroed so the rescale helper receives only the
                ' standard title and border sizes.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            'inizializzo il gestore del rescale automatico e il suo contenitore di controlli
            Me._CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(CType(Me, Control), 1024, 768, Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _
                                                                                  Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                                                                  Libreria_Impostazioni._VG_SCALING_antisbordo, 558, 443)

            'Carica gli array e le varie customizzazioni dell'ambiente
            CaricaImmagini()
            CaricaTesti()

            _ds = New DataSet
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    'Carica le immagini o i colori su form
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    'Carica i testi su form
    Private Sub CaricaTesti()
        Try
            With Me
                ' Every caption comes from _DG with a key in the 0072 series; the title gets three
                ' leading spaces.
                .Text = "   " & ElriTor.Libreria_Impostazioni._DG("00720001")
                'Box anagrafica
                ._gbAnagrafica.Text = ElriTor.Libreria_Impostazioni._DG("00720002")
                ._lblCodice.Text = ElriTor.Libreria_Impostazioni._DG("00720003")
                ._lblDenominazione.Text = ElriTor.Libreria_Impostazioni._DG("00720004")
                ._lblCognome.Text = ElriTor.Libreria_Impostazioni._DG("00720005")
                ._lblNome.Text = ElriTor.Libreria_Impostazioni._DG("00720006")
                ._lblNomeBreve.Text = ElriTor.Libreria_Impostazioni._DG("00720007")
                'Box recapiti
                ._gbRecapiti.Text = ElriTor.Libreria_Impostazioni._DG("00720008")
                ._lblVia.Text = ElriTor.Libreria_Impostazioni._DG("00720009")
                ._lblComune.Text = ElriTor.Libreria_Impostazioni._DG("00720010")
                ._lblTelefono.Text = ElriTor.Libreria_Impostazioni._DG("00720011")
                ._lblFax.Text = ElriTor.Libreria_Impostazioni._DG("00720012")
                ._lblCellulare.Text = ElriTor.Libreria_Impostazioni._DG("00720013")
                ._lblMail.Text = ElriTor.Libreria_Impostazioni._DG("00720014")
                'Box dati fiscali
                ._gbDatiFiscali.Text = ElriTor.Libreria_Impostazioni._DG("00720015")
                ._lblPartitaIva.Text = ElriTor.Libreria_Impostazioni._DG("00720016")
                ._lblCodiceFiscale.Text = ElriTor.Libreria_Impostazioni._DG("00720017")
                ' box dati Costo
                ._gbCosti.Text = ElriTor.Libreria_Impostazioni._DG("00720018")
                ._lblTariffaVettore.Text = ElriTor.Libreria_Impostazioni._DG("00720019")
                ' bottoni
                ._bnInserisce.Text = ElriTor.Libreria_Impostazioni._DG("00720020")
                ._bnElimina.Text = ElriTor.Libreria_Impostazioni._DG("00720021")
                ._bnRicerca.Text = ElriTor.Libreria_Impostazioni._DG("00720022")
                ._bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG("00720023")

            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ' Closing form
    Private Sub Vettori_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' The close prompt appears only when the insert button shows the _DG("00720516")
            ' caption and at least one input holds text; when MSG_QUESTION returns False, e.Cancel
            ' is set and the form stays open.
            If _bnInserisce.Text = ElriTor.Libreria_Impostazioni._DG("00720516") _
                                      And CheckSomeTextIsNotEmpty() = True Then
                If Not ElriTor.VisualizzazioneMessaggi.MSG_QUESTION(ElriTor.Libreria_Impostazioni.WARNINGCANCELOPERATIONONCLOSING, True) Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    'pulizia e rilascio risorse al close
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The rescale helper is disposed before the memory clean-up; a False result from Clean_GC
        ' is turned into an exception so it is reported through the same MSG_ERR path as other
        ' failures.
        Try
            '   Dispose dell'oggetto gestore del ridimensionamento
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            'effettua la pulizia della memoria
            If Not GestioneMemoria.Clean_GC Then Throw New Exception(Libreria_Impostazioni.ERROR_CLEAR_HM)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ' annulla
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' With some input present, confirmation clears every input and resets the insert and
            ' cancel captions to the 00720514 and 00720515 texts; with nothing entered the button
            ' closes the form, which still passes through Vettori_Closing.
            If CheckSomeTextIsNotEmpty() Then
                If ElriTor.VisualizzazioneMessaggi.MSG_QUESTION(ElriTor.Libreria_Impostazioni.WARNINGCANCELOPERATION, True) Then
                    Clear(_txtDenominazione)
                    _bnInserisce.Text = ElriTor.Libreria_Impostazioni._DG("00720514")
                    _bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG("00720515")
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    ' Pulire i controlli del pannello
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)

        ' With clean set to True, all inputs are wiped through ClearInput and the comune combo
        ' text is blanked too; with False only focus moves, which the validation helpers use to
        ' point at the offending field without losing what was typed.
        If clean Then
            OLD_FUNCTION.ClearInput(Me)
            Me._cmbComune.Text = ""
        End If
        ' startObject is typed Object, so Focus is resolved late-bound at run time; any control
        ' works, while an object without a Focus method fails here.
        startObject.Focus()

    End Sub
    'verifica campi field input presenza testo
    ' Controllare che almeno un campo di input sia compilato.
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            ' Text boxes and combo boxes are checked both inside each GroupBox and directly on the
            ' form; types are compared by full runtime type name, so classes derived from TextBox
            ' or ComboBox are not matched.
            For Each ctrl As Control In Me.Controls
                If ctrl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each tCtrl As Control In ctrl.Controls
                        If tCtrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or tCtrl.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If tCtrl.Text <> "" Then Return True
                        End If
                    Next
                Else
                    ' A top-level control that is not a GroupBox triggers a scan of Me.Controls
                    ' itself, which covers inputs placed directly on the form.
                    For Each tCtrl As Control In Me.Controls
                        If tCtrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or tCtrl.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If tCtrl.Text <> "" Then Return True
                        End If
                    Next
                End If

            Next
            ' False is returned only when every checked input is empty; after a reported exception
            ' the function also ends with False, its default value.
            Return False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function
#End Region

#Region "Inserisce"
    ' Legge e ritorna il progressivo per inserimneto nella tabella
    Private Function GetProgIdForCode(ByVal pConn As SqlConnection) As String
        ' Runs SP_SELECT_PROGID_VETTORI on the caller's already open connection and reads the
        ' integer from the @progid output parameter.
        Dim _cmd As SqlCommand = pConn.CreateCommand
        Dim _prmPROGID As New SqlParameter

        Try
            With _cmd
                .CommandText = "SP_SELECT_PROGID_VETTORI"
                .CommandType = CommandType.StoredProcedure

                ' @progid is declared as an Int output with initial value 0; its value is read
                ' only after ExecuteNonQuery, outside the Try.
                _prmPROGID = ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int)

                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ' The insert handler that calls this function reports the error and stops the insert.
            Throw
        End Try

        ' The value is kept in _iCount for the later counter call and returned as text; an output
        ' of 42 gives _iCount = 42 and "42", which the insert passes as its @progid NChar
        ' parameter sized 8.
        Me._iCount = CInt(_prmPROGID.Value)
        Return _prmPROGID.Value.ToString
    End Function


    ''' <summary>
    ''' Returns True when the code text box is empty, after an info message and a focus move to the
    ''' denominazione box with inputs kept; otherwise it falls through to False, as it also does
    ''' after a reported exception. It gates both update and delete.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean
        Try
            If _txtCodice.Text.Equals("") Then
                ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00720501") & vbCrLf & _
                                                                  ElriTor.Libreria_Impostazioni._DG("00720502"), True)
                Clear(_txtDenominazione, False)
                Return True
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function

    ' Controllo se il campo denominazione é stato compilato.
    Private Function CheckIsEmpty() As Boolean
        Try

            ' Only inputs inside the anagrafica group box are inspected, and only an empty
            ' _txtDenominazione blocks the save; other empty fields in that group are accepted.
            For Each ctrl As Control In Me._gbAnagrafica.Controls
                If ctrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctrl.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                    If ctrl.Text = "" Then
                        Select Case ctrl.Name
                            Case "_txtDenominazione"
                                ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00720504"), True)
                                Clear(ctrl, False)
                                ' True means validation failed: the message is shown, focus goes
                                ' to the empty field and the caller skips the insert.
                                Return True
                        End Select
                    End If
                End If
            Next
            Return False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function

    ' Inserisce/Modifica
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Dim _cmd As SqlCommand = Nothing

        ' The tariff check runs before the Try, so invalid tariff text returns before _conn is
        ' ever opened.
        If CheckIsNotNumeric() Then Exit Sub

        Try
            If IsNothing(Me._conn) Then Me._conn = New SqlConnection
            Me._conn.ConnectionString = GestioneDB.getStringConnection()
            Me._conn.Open()

            _cmd = Me._conn.CreateCommand()
            With _cmd
                ' Nuovo vettore
                If _bnInserisce.Text = ElriTor.Libreria_Impostazioni._DG("00720505") Then

                    If Not CheckIsEmpty() Then
                        .CommandText = "SP_INSERT_VETTORI"
                        .CommandType = CommandType.StoredProcedure

                        ' Root and company codes are upper-cased and sent as NChar keys sized 3.
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@key", ParameterDirection.Input, ElriTor.AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@keyaz", ParameterDirection.Input, ElriTor.AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

                        ' GetProgIdForCode runs while the parameter list is being built, executing
                        ' its own command on the same open connection and setting _iCount before
                        ' the insert itself executes.
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@progid", ParameterDirection.Input, GetProgIdForCode(Me._conn), SqlDbType.NChar, 8)

                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.VarChar)

                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@nomecomune", ParameterDirection.Input, _cmbComune.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@fax", ParameterDirection.Input, _txtFax.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@cellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@mail", ParameterDirection.Input, _txtMail.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@codfisc", ParameterDirection.Input, _txtCodiceFiscale.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@piva", ParameterDirection.Input, _txtPartitaIva.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@nomebreve", ParameterDirection.Input, _txtNomeBreve.Text, SqlDbType.VarChar)
                        ' An empty tariff is sent as 0; otherwise the text goes through SPCV and
                        ' Double.Parse, and a parse failure lands in the outer Catch before
                        ' anything is written.
                        If _txtTariffaVettore.Text.Equals("") Then
                            OLD_FUNCTION.AddParameter(_cmd, "@tariffavettore", ParameterDirection.Input, 0, SqlDbType.Float)
                        Else
                            OLD_FUNCTION.AddParameter(_cmd, "@tariffavettore", ParameterDirection.Input, Double.Parse(GestioneStringhe.SPCV(_txtTariffaVettore.Text)), SqlDbType.Float)
                        End If

                        ' Both inserted and updated records are written with @eliminato = 0.
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@eliminato", ParameterDirection.Input, 0, SqlDbType.Bit)
                        'inserimento del vettore nel db
                        If .ExecuteNonQuery() = 1 Then
                            .Parameters.Clear()
                            .CommandText = "SP_INSERT_CONTATOREVETTORI"
                            ' Sends the progressive read earlier, so _iCount = 42 goes out as
                            ' "42"; a successful insert clears the inputs but leaves the button
                            ' captions unchanged.
                            .Parameters.Add(New SqlParameter("@count", _iCount.ToString))
                            .ExecuteNonQuery()
                            Clear(_txtDenominazione)
                        Else
                            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERRORINSERTONTABLE & " VETTORI", True)
                        End If


                    End If
                    ' Modifica vettore
                ElseIf _bnInserisce.Text = ElriTor.Libreria_Impostazioni._DG("00720506") Then

                    ' The update reuses CheckIsEmptyForDelete, so an empty code stops it with a
                    ' message before any command runs.
                    If Not CheckIsEmptyForDelete() Then
                        .CommandText = "SP_UPDATE_VETTORI"
                        .CommandType = CommandType.StoredProcedure

                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@code", ParameterDirection.Input, _txtCodice.Text, SqlDbType.NChar)

                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.VarChar)

                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@nomecomune", ParameterDirection.Input, _cmbComune.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@fax", ParameterDirection.Input, _txtFax.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@cellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@mail", ParameterDirection.Input, _txtMail.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@codfisc", ParameterDirection.Input, _txtCodiceFiscale.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@piva", ParameterDirection.Input, _txtPartitaIva.Text, SqlDbType.VarChar)
                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@nomebreve", ParameterDirection.Input, _txtNomeBreve.Text, SqlDbType.VarChar)
                        If _txtTariffaVettore.Text.Equals("") Then
                            OLD_FUNCTION.AddParameter(_cmd, "@tariffavettore", ParameterDirection.Input, 0, SqlDbType.Float)
                        Else
                            OLD_FUNCTION.AddParameter(_cmd, "@tariffavettore", ParameterDirection.Input, Double.Parse(GestioneStringhe.SPCV(_txtTariffaVettore.Text)), SqlDbType.Float)
                        End If

                        ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@eliminato", ParameterDirection.Input, 0, SqlDbType.Bit)
                        'aggiornamento del vettore nel db
                        If .ExecuteNonQuery() = 1 Then
                            Clear(_txtDenominazione)
                            _bnInserisce.Text = ElriTor.Libreria_Impostazioni._DG("00720507")
                            _bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG("00720508")
                        Else
                            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERRORUPDATEONTABLE & " VETTORI", True)
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' Runs on success and failure alike, so the shared connection reaches CheckConnection
            ' before the next handler opens it again.
            OLD_FUNCTION.CheckConnection(Me._conn)
        End Try
    End Sub


    Private Function CheckIsNotNumeric() As Boolean
        Try


            ' Only text boxes and combo boxes inside group boxes are examined, and of those only
            ' _txtTariffaVettore can fail: non-empty text that IsNumeric rejects, such as "abc",
            ' shows a message, moves focus there with the input kept and returns True so the save
            ' is abandoned; empty text passes and is later sent as 0.
            For Each ctrl As Control In Me.Controls
                If ctrl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each tCtrl As Control In ctrl.Controls
                        If tCtrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or tCtrl.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not IsNumeric(tCtrl.Text) And tCtrl.Text <> "" Then
                                Select Case tCtrl.Name

                                    Case "_txtTariffaVettore"
                                        VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00720509"), True)
                                        Clear(tCtrl, False)
                                        Return True
                                End Select
                            End If
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function

#End Region

#Region "Elimina"
    ' Elimina vettore.
    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim _cmd As SqlCommand = Nothing
        ' Delete requires a non-empty code box, yet the record removed is identified by
        ' _artVettore.Codice, the value stored by the Vettore setter.
        If Not CheckIsEmptyForDelete() Then
            Try
                If IsNothing(Me._conn) Then Me._conn = New SqlConnection
                Me._conn.ConnectionString = GestioneDB.getStringConnection()
                Me._conn.Open()

                _cmd = Me._conn.CreateCommand()
                With _cmd
                    .CommandText = "SP_DELETE_VETTORI"
                    .CommandType = CommandType.StoredProcedure

                    ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@code", ParameterDirection.Input, _artVettore.Codice, SqlDbType.NChar)

                    ' The affected-row count is not checked, so whenever no exception occurs the
                    ' captions switch to the 00720507 and 00720511 texts and the inputs are
                    ' cleared.
                    .ExecuteNonQuery()
                End With
                _bnInserisce.Text = ElriTor.Libreria_Impostazioni._DG("00720507")
                _bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG("00720511")
                Clear(_txtDenominazione)
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            Finally
                OLD_FUNCTION.CheckConnection(Me._conn)
            End Try
        End If
    End Sub
#End Region

#Region "Ricerca"

    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try
            ' Opens the search dialog modally with this form as owner, table VETTORI, the VETTORI
            ' return kind, starts-with matching and an empty filter; execution resumes here only
            ' after the dialog closes.
            Dim _frmRicerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "VETTORI", ElriTor.Values.ValueCallerToReturned.VETTORI, ElriTor.Values.ModalityQuery.Starts_With, "")
            _frmRicerca.ShowDialog(Me)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Write-only entry that loads a record into the form: it remembers the record for delete,
    ''' copies each field into its input, routes the comune through the combo-specific writer and
    ''' switches the captions to the 00720512 and 00720513 texts.
    ''' </summary>
    Public WriteOnly Property Vettore() As ElriTor.Values.Vettore
        Set(ByVal Value As ElriTor.Values.Vettore)
            Try
                _artVettore = Value

                OLD_FUNCTION.WriteTextValue(_txtCodice, Value.Codice)
                OLD_FUNCTION.WriteTextValue(_txtDenominazione, Value.Denominazione)
                OLD_FUNCTION.WriteTextValue(_txtCognome, Value.cognome)
                OLD_FUNCTION.WriteTextValue(_txtNome, Value.nome)

                OLD_FUNCTION.WriteTextValue(_txtVia, Value.Via)
                OLD_FUNCTION.WriteOnComboBoxValue(_cmbComune, Value.Comune)
                OLD_FUNCTION.WriteTextValue(_txtTelefono, Value.Telefono)
                OLD_FUNCTION.WriteTextValue(_txtFax, Value.Fax)
                OLD_FUNCTION.WriteTextValue(_txtCellulare, Value.Cellulare)
                OLD_FUNCTION.WriteTextValue(_txtMail, Value.Mail)

                OLD_FUNCTION.WriteTextValue(_txtCodiceFiscale, Value.CodiceFiscale)
                OLD_FUNCTION.WriteTextValue(_txtPartitaIva, Value.PIVA)
                OLD_FUNCTION.WriteTextValue(_txtNomeBreve, Value.NomeBreve)

                OLD_FUNCTION.WriteTextValue(_txtTariffaVettore, Value.tariffavettore)
                _bnInserisce.Text = ElriTor.Libreria_Impostazioni._DG("00720512")
                _bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG("00720513")
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            End Try
        End Set
    End Property

    Private Sub _cmbComune_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbComune.DropDown
        ' Each drop-down reloads the list from the database, using the current text as the prefix
        ' filter.
        CaricaListaComuni(_cmbComune)
    End Sub

    Private Sub _cmbComune_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbComune.LostFocus
        ' Typed text is snapped to the first match: index 0 is the blank entry CaricaListaComuni
        ' always adds, so Items(1) is the first result; three matches give Count = 4 and the text
        ' becomes Items(1), while no match gives Count = 1 and the text is cleared.
        If Not _cmbComune.Text = "" Then
            CaricaListaComuni(_cmbComune)
            If _cmbComune.Items.Count > 1 Then
                _cmbComune.Text = CStr(_cmbComune.Items(1))
            Else
                _cmbComune.Text = ""
            End If
        End If
    End Sub

    Private Sub CaricaListaComuni(ByRef cmbLista As ComboBox)
        Dim _cmd As SqlCommand = Nothing

        Try
            If IsNothing(Me._conn) Then Me._conn = New SqlConnection
            Me._conn.ConnectionString = GestioneDB.getStringConnection()
            Me._conn.Open()

            _cmd = Me._conn.CreateCommand()
            With _cmd
                .CommandText = "SP_SELECT_COMUNE"
                .CommandType = CommandType.StoredProcedure

                ' The current combo text, as NVarChar sized 100, is the @prefx filter for
                ' SP_SELECT_COMUNE.
                ElriTor.OLD_FUNCTION.AddParameter(_cmd, "@prefx", ParameterDirection.Input, cmbLista.Text, SqlDbType.NVarChar, 100)

                Dim _reader As SqlDataReader = .ExecuteReader()

                ' The list is emptied only after ExecuteReader succeeds, so a failed query leaves
                ' the previous items in place; the blank first item is what the LostFocus handler
                ' skips by reading index 1.
                cmbLista.Items.Clear()
                cmbLista.Items.Add("")

                While _reader.Read()
                    ' Column 0 of each row becomes one item through WriteOnComboBox.
                    OLD_FUNCTION.WriteOnComboBox(cmbLista, _reader.Item(0))
                End While
                _reader.Close()
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' The reader is closed inside the Try only on success, while this Finally passes the
            ' shared connection to CheckConnection either way.
            OLD_FUNCTION.CheckConnection(Me._conn)
        End Try
    End Sub

#End Region
End Class
