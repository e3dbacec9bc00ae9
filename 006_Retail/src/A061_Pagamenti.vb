' Maintains payment types through the TIPOLOGIEPAGAMENTI stored procedures, letting the user
' insert, update, delete and look up records from a small child form. The constructor sizes and
' scales the form, attaches it to an optional MDI container and loads the captions. The caption of
' _bnInserisce doubles as the mode switch that btnInsert_Click reads to choose insert or update,
' and the other handlers rewrite it after each operation. The public TipologiePagamenti property
' loads a record into the text boxes and into _pagamenti, which the delete handler uses. Each
' database handler opens the shared _conn and passes it to CheckConnection in its Finally block.
Imports ElriTor
Imports ElriTor.Values

Public Class A061_Pagamenti

#Region " Used Object "

    ''' <summary>
    ''' Created in the constructor, then disposed and set to Nothing in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

#End Region

#Region " Const"
    Const NOMEFORM As String = "A061_Pagamenti"
    ''' <summary>
    ''' Every caption code this form passes to _DG starts with these four digits.
    ''' </summary>
    Const MSGPREFX As String = "0068"
#End Region

#Region " Constructor "
    ''' <summary>
    ''' Exceptions raised here are reported and not rethrown, so the caller still receives the
    ''' instance even if setup stopped partway.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, _
                    ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        MyBase.New()

        Try

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            ' impostazione parametri passati nella variabili locali
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' The same base size goes to Width/Height and to the rescaler as its reference, so
            ' scaling starts from these design dimensions.
            Const _startWIDTH As Decimal = 531
            Const _startHEIGHT As Decimal = 194

            With Me

                'imposta le dimensioni della form
                .Width = CInt(_startWIDTH)
                .Height = CInt(_startHEIGHT)

                ' imposta il font
                .Font = New Font(.Font.FontFamily, CSng(8.25D), .Font.Style)

                ' imposta la locazione della form
                .Location = New Point(0, 0)

                ' Assegna nuovo contenitore MDI
                If Not IsNothing(._contenitoreMDI) Then
                    ' imposta la form come figlia del container passato
                    .MdiParent = ._contenitoreMDI
                Else
                    ' i parametri di offset devono essere posti a zero per evitare casini
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            ' ************* scaling form verticale e orizontalmente
            With Me
                ' 1024x768 is the reference resolution; the Y offset is added to the title height
                ' and the X offset to the border width, e.g. a title height of 30 with _offsetMDIY
                ' 20 passes 50.
                ._CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _
                                                        _VG_SCALING_titoloHeightFTW + ._offsetMDIY, _VG_SCALING_bordoWidthFTW + ._offsetMDIX, _
                                                        _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, _
                                                        _startWIDTH, _startHEIGHT)
            End With

            ' *************** carica le immagini dei bottoni
            Call CaricaImmagini()

            ' *************** carica le traduzioni
            Call CaricaTesti()

            If _VG_errMode = Values.ErrorMode.DEBUG Then 'Modalità collaudo

            End If


            ' aggiorna datset
            _ds = New DataSet

        Catch ex As Exception

            ' visualizza e reporta errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub
#End Region

#Region " setting "
    ''' <summary>
    ''' carica le immagini dei bottoni
    ''' </summary>
    Private Sub CaricaImmagini()

        Try

            ' carica immagini e imposta colori di ritorno
            With Me
            End With

        Catch ex As Exception

            ' visualizza e reporta errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub
    ''' <summary>
    ''' carichi i testi
    ''' </summary>
    Private Sub CaricaTesti()

        Try


            With Me
                ' Three leading spaces are added only to the window title.
                .Text = "   " & _DG("00680001")
                ._lblCodice.Text = _DG("00680002")
                ._lblDenominazione.Text = _DG("00680003")
                ._bnInserisce.Text = _DG("00680004")
                ._bnElimina.Text = _DG("00680005")
                ._bnAnnulla.Text = _DG("00680006")
                ._bnRicerca.Text = _DG("00680007")

            End With


        Catch ex As Exception

            ' visualizza e reporta errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub
#End Region

#Region " Handles "

    ''' <summary>
    ''' Closing is held back only while the insert button shows the "00680514" caption and at least
    ''' one field has text; cancelling happens when the user answers no to the warning.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try
            ' Se sto inserendo un nuovo elemento.
            If (Me._bnInserisce.Text = _DG("00680514")) And (CheckSomeTextIsNotEmpty() = True) Then
                If Not MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True) Then
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Releases the rescaler and forces a collection; a False result from Clean_GC becomes an
    ''' exception that the Catch below reports at once.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            ' ************ release memoria
            _CLSrescaleForm.Dispose()

            _CLSrescaleForm = Nothing

            ' ************ forzatura della garbadge collection
            If GestioneMemoria.Clean_GC() = False Then

                Throw New Exception(ERROR_CLEAR_HM)

            End If

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' With any field filled, a yes answer clears every input, focuses Denominazione and resets
    ''' both captions, and a no answer changes nothing. With all fields empty, the button closes the
    ''' form instead.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click

        Try

            'Annullamento della modifica/inserimento
            If CheckSomeTextIsNotEmpty() Then
                If MSG_QUESTION(WARNINGCANCELOPERATION, True) Then
                    Clear(Me._txtDenominazione)
                    Me._bnInserisce.Text = _DG("00680508")
                    Me._bnAnnulla.Text = _DG("00680509")
                    Exit Sub
                End If
            Else
                Me.Close()
            End If

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

#End Region

#Region "Utility"
    ''' <summary>
    ''' With clean False, only the focus moves. The validation routines use this to point at a field
    ''' without erasing what the user typed.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean = True Then
            ClearInput(Me)
        End If
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Returns True at the first TextBox or ComboBox with text. GroupBoxes are searched one level
    ''' down, while any other top-level control triggers a rescan of the form's top-level controls.
    ''' Types are matched by full name string, so subclasses do not count. After an exception the
    ''' function falls through and returns the Boolean default, False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            ' verifica che non ci sia nessun box di testo popolato
            For Each ctl As Control In Me.Controls
                If ctl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each ctlgrp As Control In ctl.Controls
                        If (ctlgrp.GetType.ToString.Equals("System.Windows.Forms.TextBox") _
                            Or ctlgrp.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) _
                         AndAlso ctlgrp.Text <> "" Then
                            Return True
                        End If
                    Next
                Else
                    For Each ctlng As Control In Me.Controls
                        If (ctlng.GetType.ToString.Equals("System.Windows.Forms.TextBox") _
                            Or ctlng.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) _
                        AndAlso ctlng.Text <> "" Then
                            Return True
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Filled by GetProgIdForCode during an insert and read again when the counter procedure runs
    ''' after that insert succeeds.
    ''' </summary>
    Private _iCount As Integer
    Private Function GetProgIdForCode(ByVal pConn As SqlClient.SqlConnection) As String

        Dim oCmd As SqlClient.SqlCommand = pConn.CreateCommand
        Dim par As New SqlClient.SqlParameter

        Try

            With oCmd

                .CommandText = "SP_SELECT_PROGID_TIPOLOGIEPAGAMENTI"
                .CommandType = CommandType.StoredProcedure
                par = AddParameter(oCmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 4)
                .ExecuteNonQuery()

            End With

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Throw

        End Try

        ' _iCount keeps the new progressive so the counter procedure can store it after the
        ' insert. This is read after the Try, which is reached only when the procedure
        ' succeeded, so par.Value is set.
        _iCount = CInt(par.Value)
        ' Returned as text because the insert sends it as an NChar(8) @progid, e.g. an output of
        ' 17 becomes "17".
        Return par.Value.ToString

    End Function

    ''' <summary>
    ''' Returns True after the message only when the code box is empty, focusing Denominazione
    ''' without clearing it. Otherwise execution reaches the end and returns the default False,
    ''' which lets the delete proceed.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean
        Try

            ' controllo sul testo
            If Me._txtCodice.Text.Equals("") Then

                ' attivazione chiaro sfondo delle textbox
                MSG_INFO(_DG("00680501") & vbNewLine & _DG("00680502"), True)

                Clear(Me._txtDenominazione, False)

                ' ci sono valori vuoti
                Return True

            End If

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Function
    ''' <summary>
    ''' Checks only top-level controls, and only an empty _txtDenominazione blocks the save. Other
    ''' empty boxes pass, and controls inside containers are not examined.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean

        Dim ctl As Control

        Try

            ' verifica che non ci sia nessun campo vuoto
            For Each ctl In Me.Controls
                If (ctl.GetType.ToString.Equals("System.Windows.Forms.TextBox") _
                    Or ctl.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) _
                AndAlso ctl.Text = "" Then

                    Select Case ctl.Name
                        Case "_txtDenominazione"
                            MSG_INFO(WARNING_ON_DENOMINAZIONE_TIPOLOGIEPAGAMENTIFORM, True)
                            Clear(ctl, False)
                            Return True
                    End Select
                End If
            Next

            Return False

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Function

    ''' <summary>
    ''' The insert or update branch is chosen by comparing the button caption with the "00680504"
    ''' and "00680505" texts; any other caption opens the connection and runs no command.
    ''' </summary>
    Private Sub btnInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click

        Dim comm As SqlClient.SqlCommand = Nothing

        If CheckIsEmpty() = False Then

            Try

                If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
                ' SqlConnection throws if ConnectionString is set while it is open, so each click
                ' expects the shared connection to be closed again after the previous operation.
                _conn.ConnectionString = getStringConnection(Applicativo.Retail)
                _conn.Open()

                comm = _conn.CreateCommand()

                With comm
                    If _bnInserisce.Text = _DG("00680504") Then

                        .CommandText = "SP_INSERT_TIPOLOGIEPAGAMENTI"
                        .CommandType = CommandType.StoredProcedure

                        ' Both keys are the application parameters in upper case, sent as
                        ' 3-character NChar values.
                        AddParameter(comm, "@key", _
            ParameterDirection.Input, _
            AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                        AddParameter(comm, "@keyaz", _
              ParameterDirection.Input, _
              AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                        ' Evaluated while the parameters are built, so the progressive is fetched
                        ' and _iCount is set before the insert runs.
                        AddParameter(comm, "@progid", _
               ParameterDirection.Input, _
               GetProgIdForCode(_conn), SqlDbType.NChar, 8)
                        AddParameter(comm, "@denominazione", _
                          ParameterDirection.Input, _
                         Me._txtDenominazione.Text, SqlDbType.VarChar, 0)

                        ' Only exactly one affected row counts as success. Zero, several, or the
                        ' -1 that ExecuteNonQuery returns when row counts are suppressed all go to
                        ' the error message, and the counter is left untouched.
                        Select Case .ExecuteNonQuery
                            Case 1
                                ' Clearing drops the insert parameters so that only @count reaches
                                ' the counter procedure; CommandType stays StoredProcedure from
                                ' above.
                                .Parameters.Clear()
                                .CommandText = "SP_INSERT_CONTATORETIPOLOGIEPAGAMENTI"
                                AddParameter(comm, "@count", _
                                 ParameterDirection.Input, _
                                 _iCount, SqlDbType.Int, 4)
                                .ExecuteNonQuery()
                                Clear(Me._txtDenominazione)
                            Case Else
                                MSG_ERR(ERRORINSERTONTABLE & " PAGAMENTI", True)
                        End Select
                    ElseIf _bnInserisce.Text = _DG("00680505") Then

                        .CommandText = "SP_UPDATE_TIPOLOGIEPAGAMENTI"
                        .CommandType = CommandType.StoredProcedure

                        ' The update is keyed by the text currently in _txtCodice, not by the
                        ' record held in _pagamenti.
                        AddParameter(comm, "@code", _
           ParameterDirection.Input, _
           Me._txtCodice.Text, SqlDbType.NChar, 0)
                        AddParameter(comm, "@denominazione", _
                          ParameterDirection.Input, _
                         Me._txtDenominazione.Text, SqlDbType.VarChar, 0)

                        Select Case .ExecuteNonQuery
                            Case 1
                                Clear(Me._txtDenominazione)
                                ' The form leaves update mode only after exactly one row was
                                ' changed; otherwise the captions keep their current text.
                                Me._bnInserisce.Text = _DG("00680506")
                                Me._bnAnnulla.Text = _DG("00680507")
                            Case Else
                                MSG_ERR(ERRORUPDATEONTABLE & " PAGAMENTI", True)
                        End Select
                    End If


                End With

            Catch ex As Exception

                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Finally
                CheckConnection(_conn)
            End Try

        End If


    End Sub

#End Region

#Region "Ricerca"
    ''' <summary>
    ''' The search form opens modally, with this form as caller, no MDI container, zero offsets and
    ''' the payment-type return kind.
    ''' </summary>
    Private Sub btnRicercaPagamenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try

            ' apertura della form di ricerca
            Dim formRicerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "PAGAMENTI", ValueCallerToReturned.TipologiePagamento, ModalityQuery.NoQuery, "", Applicativo.Retail)

            ' visualizzazione del form
            formRicerca.ShowDialog(Me)

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Holds the last record passed through TipologiePagamenti; the delete handler takes its key
    ''' from here.
    ''' </summary>
    Private _pagamenti As TipologiePagamenti

    ''' <summary>
    ''' Stores the record, copies its code and name into the text boxes and switches both buttons to
    ''' the "00680510"/"00680511" captions.
    ''' </summary>
    Public WriteOnly Property TipologiePagamenti() As TipologiePagamenti
        Set(ByVal value As TipologiePagamenti)
            Try

                _pagamenti = value

                WriteTextValue(Me._txtCodice, value.codice)
                WriteTextValue(Me._txtDenominazione, value.denominazione)
                Me._bnInserisce.Text = _DG("00680510")
                Me._bnAnnulla.Text = _DG("00680511")
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property
#End Region

    ''' <summary>
    ''' The guard checks that _txtCodice is not empty, but the key sent is _pagamenti.codice. The
    ''' affected-row count is not examined, so the inputs and captions are reset after any run that
    ''' does not throw.
    ''' </summary>
    Private Sub btnElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnElimina.Click

        Dim comm As SqlClient.SqlCommand = Nothing

        If CheckIsEmptyForDelete() = False Then
            Try

                If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
                _conn.ConnectionString = getStringConnection(Applicativo.Retail)
                _conn.Open()

                comm = _conn.CreateCommand()

                With comm

                    .CommandText = "SP_DELETE_TIPOLOGIEPAGAMENTI"
                    .CommandType = CommandType.StoredProcedure

                    AddParameter(comm, "@code", _
       ParameterDirection.Input, _
      _pagamenti.codice, SqlDbType.NChar, 0)

                    .ExecuteNonQuery()

                End With

                Clear(Me._txtDenominazione)
                Me._bnInserisce.Text = _DG("00680512")
                Me._bnAnnulla.Text = _DG("00680513")


            Catch ex As Exception

                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Finally
                CheckConnection(_conn)
            End Try

        End If
    End Sub

#Region " Fields "
    Private _contenitoreMDI As Form
    Private _chiamante As Form
    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal
    Private _ds As DataSet
    Private _da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Shared by the insert and delete handlers, created on first use and reused on every later
    ''' click.
    ''' </summary>
    Private _conn As SqlClient.SqlConnection
#End Region
End Class
