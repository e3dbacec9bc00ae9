' Maintains brand records through one WinForms window. It can insert a new brand, rename an
' existing one or delete one by calling stored procedures over a SqlConnection held in a field.
' The caption of _bnInserisce doubles as the mode flag: the save handler compares it with _DG
' values to choose between insert and update. Successful operations, the Marca setter and a
' confirmed cancel rewrite both button captions. A record reaches the form through the write-only
' Marca property, which fills the text boxes and keeps the record for deletion. Checks walk the
' form's controls for empty or filled TextBox and ComboBox text before a save, delete, cancel or
' close goes ahead.
Imports ElriTor
Public Class A034_Marche
    ''' <summary>
    ''' Resizing helper built in the constructor and disposed in FormClosed, which assumes it is
    ''' still set.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A034_Marche"
    ''' <summary>
    ''' Joined to a four-digit suffix in CaricaTesti, so "0042" &amp; "0001" gives "00420001".
    ''' </summary>
    Private Const MSGPREFX As String = "0042"

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' Extra title-height and border-width offsets added into the rescale helper's inputs; zeroed
    ''' when the form has no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Record last supplied through Marca; deletion sends its Codice rather than the code text box.
    ''' </summary>
    Private _mcMarca As ElriTor.Values.Marca
    Private _ds As DataSet
    Private _da As SqlClient.SqlDataAdapter
    Private _conn As System.Data.SqlClient.SqlConnection
    ''' <summary>
    ''' Set as a side effect of GetProgIdForCode and written back through SP_INSERT_CONTATOREMARCHE,
    ''' so it only holds a current value right after an insert's progid lookup.
    ''' </summary>
    Private _iCount As Integer
#Region "PIATTAFORMA - Dimensionamento, Caricamento e Chiusura finestra"
    ''' <summary>
    ''' Stores the caller and MDI settings, fixes the design size, attaches to the MDI parent when
    ''' one is given, builds the rescale helper and then loads the captions. Failures are reported
    ''' through MSG_ERR instead of being thrown, so the form can still be created partly
    ''' initialised.
    ''' </summary>
    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            ' Chiamata richiesta da Progettazione
            InitializeComponent()

            'Salvataggio riferimento al form chiamante
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            With Me
                'Dimensionamento Window
                .Width = 434
                ' The same 434 by 197 is passed again as the last two arguments to
                ' GestioneRidimensionamentoForm below, so change both together.
                .Height = 197
                .Font = New Font(.Font.FontFamily, CSng(8.25D), .Font.Style)
                ' A standalone window opens at a fixed screen point; inside an MDI container it
                ' starts at the container's top-left corner.
                If IsNothing(_contenitoreMDI) Then
                    .Location = New Point(295, 270)
                Else
                    .Location = New Point(0, 0)
                End If

                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without a container no MDI offsets apply, so the rescale helper receives
                    ' only the global title and border sizes.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            'Modifica automatica dimensioni del form
            Me._CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 434, 197)

            'Caricamento Immagini
            CaricaImmagini()
            'Caricamento Testi
            CaricaTesti()

            If _VG_errMode = Values.ErrorMode.DEBUG Then
            End If

            Me._ds = New DataSet

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                ' The title is padded with three leading spaces; the seven captions use suffixes
                ' 0001 to 0007 after the prefix.
                .Text = "   " & _DG(MSGPREFX & "0001")
                ._lblCodice.Text = _DG(MSGPREFX & "0002")
                ._lblDenominazione.Text = _DG(MSGPREFX & "0003")
                ._bnInserisce.Text = _DG(MSGPREFX & "0004")
                ._bnElimina.Text = _DG(MSGPREFX & "0005")
                ._bnRicerca.Text = _DG(MSGPREFX & "0006")
                ._bnAnnulla.Text = _DG(MSGPREFX & "0007")
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' Confirmation is asked only when _bnInserisce shows the _DG("00420520") caption and
            ' at least one input holds text; answering no cancels the close.
            If Me._bnInserisce.Text = _DG("00420520") And CheckSomeTextIsNotEmpty() Then
                If Not VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True) Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after the window is gone: releases the rescale helper, then treats a False from
    ''' GestioneMemoria.Clean_GC as an error so it is reported through the common handler.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing
            If Not GestioneMemoria.Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region
#Region "EVENTI UTENTE"
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' With text present, the user must confirm before everything is wiped and both
            ' captions reset; with nothing typed, the button simply closes the form.
            If CheckSomeTextIsNotEmpty() Then
                If VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATION, True) Then
                    Clear(Me._txtDenominazione)
                    Me._bnInserisce.Text = _DG("00420512")
                    Me._bnAnnulla.Text = _DG("00420513")
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' When clean is True, ClearInput(Me) resets the whole form; the focus move happens either way,
    ''' so validation callers pass False to only jump to the field. startObject is typed Object, so
    ''' Focus is resolved at run time.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        'recupero applicativo chiamante...per il momento ci inseriamo nel caso semplice...
        'form contiene i groupbox con i controlli da "resettare"....
        If clean Then
            ClearInput(Me)
        End If
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Returns True on the first TextBox or ComboBox with non-empty text. Children of a top-level
    ''' GroupBox are scanned; for any other top-level control the form's own top-level list is
    ''' scanned again. If an exception is reported, the function ends without a value and so yields
    ''' False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each ctr As Control In Me.Controls
                ' Types are compared by exact full name, so a class derived from GroupBox, TextBox
                ' or ComboBox does not match.
                If ctr.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each c As Control In ctr.Controls
                        If c.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or c.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not c.Text = "" Then
                                Return True
                            End If
                        End If
                    Next
                Else
                    For Each c As Control In Me.Controls
                        If c.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or c.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not c.Text = "" Then
                                Return True
                            End If
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

#End Region
#Region "IMPLEMENTAZIONE CHIAMATA FORM PER SINGOLO RECORD"

    Private Function GetProgIdForCode(ByVal pConn As SqlClient.SqlConnection) As String

        ' Runs on the caller's connection, which must already be open.
        Dim _cmd As SqlClient.SqlCommand = pConn.CreateCommand
        Dim _xPar As New SqlClient.SqlParameter

        Try
            With _cmd
                .CommandText = "SP_SELECT_PROGID_MARCHE"
                .CommandType = CommandType.StoredProcedure
                ' The procedure's result arrives through this Int output parameter and is read
                ' after execution.
                _xPar = AddParameter(_cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch exSQL As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(exSQL, _VG_errRoot, "", "", _VG_errMode), True)
            ' Rethrown after reporting, so the insert handler stops before SP_INSERT_MARCHE runs
            ' and reports the error a second time.
            Throw
        End Try
        ' Example: if the procedure sets @progid to 17, _iCount becomes 17 and "17" is returned
        ' for the NChar(8) @progid input of SP_INSERT_MARCHE.
        _iCount = _xPar.Value
        Return _xPar.Value.ToString
    End Function

    Private Function CheckIsEmptyForDelete() As Boolean
        Try
            ' With no code shown, the info message appears, focus goes to the name box without
            ' clearing, and True blocks the delete. A filled code box falls through to the Boolean
            ' default False, which lets the delete run.
            If _txtCodMarca.Text.Equals("") Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00420501") & vbCrLf & _DG("00420502"), True)
                Clear(Me._txtDenominazione, False)
                Return True
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

    Private Function CheckIsEmpty() As Boolean
        Try
            ' Only top-level TextBox and ComboBox controls are inspected, and only an empty
            ' _txtDenominazione blocks a save, moving focus there without clearing other input.
            ' Any other empty box is ignored, and the loop ends with False.
            For Each ctr As Control In Me.Controls
                If ctr.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctr.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                    If ctr.Text = "" Then
                        Select Case ctr.Name
                            Case "_txtDenominazione"
                                VisualizzazioneMessaggi.MSG_INFO(_DG("00420504") & _DG("00420505"), True)
                                Clear(ctr, False)
                                Return True
                        End Select
                    End If
                End If
            Next
            Return False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Dim _Cmd As SqlClient.SqlCommand = Nothing
        If Not CheckIsEmpty() Then
            Try
                ' The connection object is reused across clicks and its connection string is
                ' reassigned before each Open, which needs the connection to be closed at that
                ' point.
                If IsNothing(_conn) Then
                    _conn = New System.Data.SqlClient.SqlConnection
                End If
                _conn.ConnectionString = GestioneDB.getStringConnection
                _conn.Open()

                _Cmd = _conn.CreateCommand
                With _Cmd
                    ' The caption selects the action: _DG("00420506") runs an insert and
                    ' _DG("00420510") an update. Any other caption only opens the connection and
                    ' hands it to CheckConnection.
                    If _bnInserisce.Text = _DG("00420506") Then
                        .CommandText = "SP_INSERT_MARCHE"
                        .CommandType = CommandType.StoredProcedure
                        AddParameter(_Cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                        AddParameter(_Cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                        ' GetProgIdForCode runs here on the same open connection while the
                        ' parameters are built, so _iCount is already set when the counter
                        ' procedure is called below.
                        AddParameter(_Cmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn), SqlDbType.NChar, 8)
                        AddParameter(_Cmd, "@denominazione", ParameterDirection.Input, Me._txtDenominazione.Text, SqlDbType.VarChar, 0)
                        ' The counter is written only when the insert reports affected rows;
                        ' otherwise an insert error is shown and the captions stay as they are.
                        If .ExecuteNonQuery > 0 Then
                            ' The insert's parameters must be removed, or they would also be sent
                            ' to the counter procedure; CommandType stays StoredProcedure.
                            .Parameters.Clear()
                            .CommandText = "SP_INSERT_CONTATOREMARCHE"
                            AddParameter(_Cmd, "@count", ParameterDirection.Input, _iCount.ToString, SqlDbType.Int, 0)
                            .ExecuteNonQuery()

                            Clear(Me._txtDenominazione)
                            Me._bnInserisce.Text = _DG("00420507")
                            Me._bnAnnulla.Text = _DG("00420508")
                        Else
                            VisualizzazioneMessaggi.MSG_ERR(ERRORINSERTONTABLE & " MARCHE", True)
                        End If
                    ElseIf _bnInserisce.Text = _DG("00420510") Then
                        .CommandText = "SP_UPDATE_MARCHE"
                        .CommandType = CommandType.StoredProcedure
                        ' The update keys on the code text box as shown, while deletion uses the
                        ' stored _mcMarca.
                        AddParameter(_Cmd, "@code", ParameterDirection.Input, Me._txtCodMarca.Text, SqlDbType.NChar, 0)
                        AddParameter(_Cmd, "@denominazione", ParameterDirection.Input, Me._txtDenominazione.Text, SqlDbType.VarChar, 0)

                        If .ExecuteNonQuery > 0 Then

                            Clear(Me._txtDenominazione)
                            Me._bnInserisce.Text = _DG("00420521")
                            Me._bnAnnulla.Text = _DG("00420511")
                        Else
                            VisualizzazioneMessaggi.MSG_ERR(ERRORUPDATEONTABLE & " MARCHE", True)
                        End If
                    End If
                End With
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Finally
                ' CheckConnection receives the connection on success and failure alike.
                CheckConnection(_conn)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Loads a record into the form. It keeps the record for deletion and shows its code. The name
    ''' is written only when it is not Nothing, otherwise the box is blanked. Both button captions
    ''' switch to the _DG("00420514") and _DG("00420515") texts.
    ''' </summary>
    Public WriteOnly Property Marca() As ElriTor.Values.Marca
        Set(ByVal value As ElriTor.Values.Marca)
            Try
                Me._mcMarca = value
                WriteTextValue(Me._txtCodMarca, value.Codice)
                If Not IsNothing(value.Denominazione) Then
                    WriteTextValue(Me._txtDenominazione, value.Denominazione)

                Else
                    Me._txtDenominazione.Text = ""
                End If
                Me._bnInserisce.Text = _DG("00420514")
                Me._bnAnnulla.Text = _DG("00420515")

            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property

    Private Sub _bnRicercaMarca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try
            ' Opens the generic search window modally for MARCHE with no query parameters; this
            ' form is the caller, with no MDI container and zero offsets. The window is disposed
            ' once the dialog returns.
            Dim frm As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "MARCHE", ElriTor.Values.ValueCallerToReturned.Marche, ElriTor.Values.ModalityQuery.NOPARAMETER, "")
            frm.ShowDialog(Me)
            frm.Dispose()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim _Cmd As SqlClient.SqlCommand = Nothing
        Dim _IODParam As SqlClient.SqlParameter
        If Not CheckIsEmptyForDelete() Then
            Try
                If IsNothing(_conn) Then
                    _conn = New System.Data.SqlClient.SqlConnection
                End If
                _conn.ConnectionString = GestioneDB.getStringConnection
                _conn.Open()

                _Cmd = _conn.CreateCommand
                _IODParam = New SqlClient.SqlParameter
                With _Cmd
                    .CommandText = "SP_DELETE_MARCHE"
                    .CommandType = CommandType.StoredProcedure
                    ' The code is taken from _mcMarca as set through Marca, while the empty check
                    ' above looks at _txtCodMarca instead.
                    AddParameter(_Cmd, "@code", ParameterDirection.Input, Me._mcMarca.Codice, SqlDbType.NChar, 0)
                    _IODParam = AddParameter(_Cmd, "@esito", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                    .ExecuteNonQuery()
                End With

                ' @esito decides the outcome: 0 clears the form and resets both captions, 1 and 2
                ' show their own messages, and any other value shows a general error.
                Select Case _IODParam.Value
                    Case 0 'Eliminazione andata in OK
                        Clear(Me._txtDenominazione)
                        Me._bnInserisce.Text = _DG("00420516")
                        Me._bnAnnulla.Text = _DG("00420517")
                    Case 1 'ErroreSQL
                        VisualizzazioneMessaggi.MSG_ERR(_DG("00420518"), True)
                    Case 2 'ErroreSQL
                        VisualizzazioneMessaggi.MSG_ERR(_DG("00420519"), True)
                    Case Else 'ErroreSQL
                        VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                End Select
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Finally
                CheckConnection(_conn)
            End Try
        End If
    End Sub

#End Region
End Class
