' Edits supplier records in a form that can sit inside an MDI container or open as a stand-alone
' window, reading and writing them through stored procedures on the connection string for
' Values.Applicativo.Videoscript. The constructor sizes, positions and captions the form, then
' clears it, which also loads a default bank and agency. Records reach the controls through the
' write-only Fornitore, Banca and Agenzia properties. The insert button picks insert or update by
' comparing its own caption with texts from _DG. Each handler that talks to the database creates
' the shared _conn on first use, sets its connection string, opens it, and hands it to
' CheckConnection in its Finally block.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports ElriTor


Public Class A040_Fornitori

    ''' <summary>
    ''' Built in the constructor after the MDI offsets are final and disposed in FormClosed; it
    ''' receives the 1024x768 reference size and the 559x605 design size.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A040_Fornitori"
    ''' <summary>
    ''' Every _DG code used in this form starts with these four characters.
    ''' </summary>
    Private Const MSGPREFX As String = "0032"

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' The two offsets are added to the title height and border width given to the resize helper,
    ''' and are forced to zero when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Holds the last value assigned through the Fornitore property; the insert and update handlers
    ''' read the controls, not this field.
    ''' </summary>
    Private _artFornitore As Values.Fornitore
    ''' <summary>
    ''' Agency code looked up by GetCodAgenzia during the latest insert or update.
    ''' </summary>
    Private _codAgenzia As String
    Private _codBanca As String
    Private _banca As Values.Banca
    ''' <summary>
    ''' _banca and _agenzia are set only through the Banca and Agenzia properties; loading a
    ''' supplier through Fornitore writes the bank text boxes but leaves these two fields unchanged.
    ''' </summary>
    Private _agenzia As Values.Agenzia
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    ''' <summary>
    ''' One connection object is shared by every handler and reused across clicks; each handler
    ''' reassigns the connection string and opens it again.
    ''' </summary>
    Private _conn As SqlConnection
    Private _iCount As Integer


    ''' <summary>
    ''' chiamante is only stored; contenitoreMDI decides both parenting and position. Without a
    ''' container the form opens at (232, 66) and both offsets become zero, so the resize helper
    ''' gets just the global title height and border width. With a container it opens at (0, 0) as
    ''' an MDI child and keeps the given offsets.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Dim multi As Decimal

        Try

            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me

                ' Sets the design size before the resize helper is built; the helper receives the
                ' same 559 and 605 values.
                .Width = 559
                .Height = 605

                ' Keeps the current font family and style and changes only the size to 8.25
                ' points.
                multi = 8.25D
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(multi), .Font.Style)

                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(232, 66)
                End If

                ' Inside With Me these refer to the form's own fields, so the offsets cleared here
                ' are the ones passed to the resize helper just below.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' *************************************************************
                    ' se non ho il MDI Parent significa che sono stato aperto
                    ' in modalita' dialog o FINESTRA: pertanto gli offset laterali
                    ' non hanno senso e vengono azzerati
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                    ' *************************************************************
                End If

            End With

            ' ****************************************
            ' NON SPOSTARE DA DOVE ME', DEVE STARE QUI
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, New Decimal(1024), New Decimal(768), _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 559, 605)

            ' Images and captions are loaded after the resize helper has been created.
            CaricaImmagini()

            CaricaTesti()

            If _VG_errMode = Values.ErrorMode.ProductionMode Then
            End If

            ' The data set is created but is not filled anywhere in this form.
            _ds = New DataSet

            ' Starts the form empty: inputs cleared, payment set to CONTANTE, default bank and
            ' agency loaded, focus on the search button.
            Clear(_bnRicerca, True)

        Catch ex As Exception

            ' Any exception is reported here and not rethrown, so the form object is still
            ' returned even if a setup step failed.
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub


    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Every caption comes from _DG with codes 00320001 to 00320036; the form title gets three
    ''' leading spaces.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            ' ******** LABELS
            ' ****** FORM
            With Me
                .Text = "   " + _DG("00320001")


                ' ****** GRUPPO GENERALE
                ._gbGeneral.Text = _DG("00320002")
                ._lblCodice.Text = _DG("00320003")
                ._lblDenominazione.Text = _DG("00320004")
                ._lblCognome.Text = _DG("00320005")
                ._lblNome.Text = _DG("00320006")
                ._lblNomeBreve.Text = _DG("00320007")

                ' ****** GRUPPO RECAPITI
                ._gbRecapiti.Text = _DG("00320008")
                ._lblVia.Text = _DG("00320009")
                ._lblComune.Text = _DG("00320010")
                ._lblTelefono.Text = _DG("00320011")
                ._lblFax.Text = _DG("00320012")
                ._lblCellulare.Text = _DG("00320013")
                ._lblMail.Text = _DG("00320014")
                ._lblWeb.Text = _DG("00320015")

                ' ****** GRUPPO DATI FISCALI
                ._gbDatiFisc.Text = _DG("00320016")
                ._lblIva.Text = _DG("00320017")
                ._lblCodFiscale.Text = _DG("00320018")

                ' ****** GRUPPO PAGAMENTI
                ._gbPagamenti.Text = _DG("00320019")
                ._lblTipologie.Text = _DG("00320020")

                ' ****** GRUPPO DATI BANCA
                ._gbDatiBanca.Text = _DG("00320021")
                ._lblBanca.Text = _DG("00320022")
                ._bnBanca.Text = _DG("00320023")
                ._lblAbi.Text = _DG("00320024")
                ._lblIBan.Text = _DG("00320025")
                ._lblBBan.Text = _DG("00320026")
                ._lblAgenzia.Text = _DG("00320027")
                ._bnAgenzia.Text = _DG("00320028")
                ._lblConto.Text = _DG("00320029")
                ._lblCin.Text = _DG("00320030")
                ._lblCab.Text = _DG("00320031")
                ._lblFrazione.Text = _DG("00320032")

                ' ****** BOTTONI
                ._bnInserisce.Text = _DG("00320033")
                ._bnElimina.Text = _DG("00320034")
                ._bnRicerca.Text = _DG("00320035")
                ._bnAnnulla.Text = _DG("00320036")

            End With
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Asks for confirmation only when the insert button shows the _DG text for 00320533 and at
    ''' least one field holds text; if MSG_QUESTION returns False the close is cancelled.
    ''' </summary>
    Private Sub Fornitori_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

            If _bnInserisce.Text = _DG("00320533") And CheckSomeTextIsNotEmpty() Then
                If Not MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True) Then
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Disposes the resize helper and asks GestioneMemoria to clean up. A False result raises an
    ''' exception that the Catch right below reports, so closing is never stopped here.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not GestioneMemoria.Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Closing through the form raises the Closing event, so the unsaved-data check still applies.
    ''' </summary>
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' With clean False nothing is cleared and only focus moves; the validation functions use this
    ''' to put the cursor on the field they complain about.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then
            ' ClearInput runs first, so the comune text, CONTANTE and the default bank and agency
            ' written after it are not wiped again.
            ClearInput(Me)
            _cmbComune.Text = ""
            WriteOnComboBoxValue(_cmbPagamenti, "CONTANTE")
            ' Reloads the default bank and agency so a cleared form already has valid bank data
            ' for the next insert.
            CaricaBancaAgenziaIniziale()
        End If
        startObject.Focus()
    End Sub
    ''' <summary>
    ''' Returns True at the first text box or combo box with text. Inside group boxes _cmbPagamenti
    ''' is ignored because Clear always fills it with CONTANTE. Types are matched by the exact full
    ''' type name, so a control derived from TextBox or ComboBox does not count. If an exception is
    ''' reported, the function ends without a Return and yields False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            Dim ctrlC As Control

            For Each c As Control In Controls
                If c.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each gbctrl As Control In c.Controls
                        If gbctrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or gbctrl.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If gbctrl.Text <> "" And Not gbctrl.Name = "_cmbPagamenti" Then
                                Return True
                            End If
                        End If
                    Next
                Else
                    ' For any top-level control that is not a group box, every top-level text and
                    ' combo box is checked, this time with no exception for the payment combo.
                    For Each ctrlC In Controls
                        If ctrlC.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctrlC.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If ctrlC.Text <> "" Then
                                Return True
                            End If
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' The combo always starts with a blank item followed by the first column of each row; for a
    ''' table with rows A and B the items are "", A, B.
    ''' </summary>
    Private Sub LoadCombo(ByVal c As ComboBox, ByVal tb As DataTable)
        Try
            Dim r As DataRow
            c.Items.Clear()
            c.Items.Add("")
            For Each r In tb.Rows
                WriteOnComboBox(c, r.Item(0).ToString)
            Next
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Function GetProgIdForCode(ByVal pConn As SqlConnection) As String

        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim prmIn As New SqlParameter
        Try
            With cmd
                .CommandText = "SP_SELECT_PROGID_FORNITORI"
                .CommandType = CommandType.StoredProcedure
                prmIn = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 4)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ' The insert handler that calls this function reports the error and stops the insert.
            Throw
        End Try

        ' The output is read only after ExecuteNonQuery has completed, because output parameters
        ' are filled only when the command finishes.
        _iCount = CInt(prmIn.Value)
        Return prmIn.Value.ToString
    End Function
    ''' <summary>
    ''' Blocks deletion when the fiscal code box is empty: it shows two _DG messages joined by a
    ''' line break and moves focus to _txtDenominazione without clearing anything. It returns False
    ''' when the box has text, and also when an exception is reported, since that path ends without
    ''' a Return.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean
        Try
            If _txtCodFiscale.Text.Equals("") Then
                MSG_INFO(_DG("00320501") & vbCrLf & _DG("00320502"), True)
                Clear(_txtDenominazione, False)
                Return True
            End If
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function
    ''' <summary>
    ''' Checks required fields before insert or update. Text and combo boxes inside group boxes are
    ''' scanned in their collection order; at the first empty one among the eight names below, its
    ''' message is shown, focus moves there and True is returned. Other empty fields, such as
    ''' cognome, nome or telefono, are accepted. Only one missing field is reported per click: with
    ''' both Via and IVA empty, the user sees whichever comes first in the collection.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        Try
            For Each c As Control In Me.Controls
                If c.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each gbctrl As Control In c.Controls
                        If gbctrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or gbctrl.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If gbctrl.Text = "" Then
                                Select Case (gbctrl.Name)
                                    Case "_txtDenominazione"
                                        MSG_INFO(_DG("00320504"), True)
                                        Clear(gbctrl, False)
                                        Return True

                                    Case "_txtVia"
                                        MSG_INFO(_DG("00320506"), True)
                                        Clear(gbctrl, False)
                                        Return True

                                    Case "_cmbComune"
                                        MSG_INFO(_DG("00320508"), True)
                                        Clear(gbctrl, False)
                                        Return True

                                    Case "_txtIva"
                                        MSG_INFO(_DG("00320510"), True)
                                        Clear(gbctrl, False)
                                        Return True

                                    Case "_txtCodFiscale"
                                        MSG_INFO(_DG("00320512"), True)
                                        Clear(gbctrl, False)
                                        Return True

                                    ' The payment combo is filled with CONTANTE by Clear, but the
                                    ' user can blank it out, so it is still checked.
                                    Case "_cmbPagamenti"
                                        MSG_INFO(_DG("00320514"), True)
                                        Clear(gbctrl, False)
                                        Return True

                                    Case "_txtBanca"
                                        MSG_INFO(_DG("00320516"), True)
                                        Clear(gbctrl, False)
                                        Return True

                                    Case "_txtAgenzia"
                                        MSG_INFO(_DG("00320518"), True)
                                        Clear(gbctrl, False)
                                        Return True

                                End Select
                            End If
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function
    ''' <summary>
    ''' Reads the agency code for a denominazione from an NChar(16) output parameter; a fixed-length
    ''' nchar value comes back padded with trailing spaces. Errors are reported here and not
    ''' rethrown, so the caller carries on with whatever the output parameter holds.
    ''' </summary>
    Private Function GetCodAgenzia(ByVal pConn As SqlConnection, ByVal Agenzia As String) As String

        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim codagenzia As New SqlParameter
        Try
            With cmd
                .CommandText = "SP_SELECT_CODICE_FROM_AGENZIA"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, Agenzia, SqlDbType.VarChar, 0)
                codagenzia = AddParameter(cmd, "@value", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        Return codagenzia.Value.ToString
    End Function

    ''' <summary>
    ''' Same lookup pattern as GetCodAgenzia, for banks; the agency search uses the result to limit
    ''' agencies to the bank shown in _txtBanca.
    ''' </summary>
    Private Function GetCodBanca(ByVal pConn As SqlConnection, ByVal Banca As String) As String

        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim codbanca As New SqlParameter
        Try
            With cmd
                .CommandText = "SP_SELECT_CODICE_FROM_BANCA"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, Banca, SqlDbType.VarChar, 0)
                codbanca = AddParameter(cmd, "@value", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        Return codbanca.Value.ToString
    End Function
    ''' <summary>
    ''' The connection is opened before validation. The Exit Sub after a failed CheckIsEmpty still
    ''' runs the Finally, so _conn always reaches CheckConnection. If the caption matches neither
    ''' the insert code nor the update code, the click does nothing.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click

        Dim cmd As SqlCommand = Nothing

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            With _conn
                .ConnectionString = GetStringConnection(Values.Applicativo.Videoscript)
                .Open()
            End With

            cmd = _conn.CreateCommand

            With cmd
                If CheckIsEmpty() Then
                    Exit Sub
                End If

                If _bnInserisce.Text = _DG("00320520") Then

                    ' A blank short name takes the denominazione, both on screen and in the value
                    ' sent.
                    If _txtNomeBreve.Text = "" Then
                        _txtNomeBreve.Text = _txtDenominazione.Text
                    End If
                    .CommandText = "SP_INSERT_FORNITORI"
                    .CommandType = CommandType.StoredProcedure
                    ' @key and @keyaz are upper-cased application parameters sent as NChar(3).
                    AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                    ' GetProgIdForCode runs on the same open connection while the parameters are
                    ' being added, so the progid and _iCount are fixed before SP_INSERT_FORNITORI
                    ' executes.
                    AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn), SqlDbType.NChar, 8)
                    AddParameter(cmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@nomecomune", ParameterDirection.Input, _cmbComune.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@tipologiapagamento", ParameterDirection.Input, _cmbPagamenti.Text, SqlDbType.NVarChar, 0)
                    AddParameter(cmd, "@fax", ParameterDirection.Input, _txtFax.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@numerocellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@mail", ParameterDirection.Input, _txtMail.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@codfisc", ParameterDirection.Input, _txtCodFiscale.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@piva", ParameterDirection.Input, _txtIva.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.NChar, 0)
                    AddParameter(cmd, "@nomebreve", ParameterDirection.Input, _txtNomeBreve.Text, SqlDbType.VarChar, 0)
                    ' The agency code is looked up again from the agency text on screen, not taken
                    ' from the _agenzia field.
                    _codAgenzia = GetCodAgenzia(_conn, _txtAgenzia.Text)
                    AddParameter(cmd, "@codagenzia", ParameterDirection.Input, _codAgenzia, SqlDbType.NChar, 0)
                    AddParameter(cmd, "@contocorrente", ParameterDirection.Input, _txtConto.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@cin", ParameterDirection.Input, _txtCin.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@bban", ParameterDirection.Input, _txtBBan.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@iban", ParameterDirection.Input, _txtIBan.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@web", ParameterDirection.Input, _txtweb.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@eliminato", ParameterDirection.Input, 0, SqlDbType.Bit, 0)
                    Dim prmOutCode As SqlParameter = AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                    ' ExecuteNonQuery returns the rows-affected count; only a positive count leads
                    ' to the counter update, anything else is reported as an insert error.
                    If .ExecuteNonQuery > 0 Then
                        ' Clearing the parameters makes the counter procedure receive only @count;
                        ' the command type stays StoredProcedure.
                        .Parameters.Clear()
                        .CommandText = "SP_INSERT_CONTATOREFORNITORI"
                        AddParameter(cmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int, 0)
                        .ExecuteNonQuery()
                        ' After a successful insert the form is cleared, but the insert button's
                        ' caption is left unchanged.
                        Clear(_bnRicerca, True)
                    Else
                        MSG_ERR(ERRORINSERTONTABLE + " FORNITORI", True)
                    End If

                ElseIf _bnInserisce.Text = _DG("00320522") Then
                    If _txtNomeBreve.Text = "" Then
                        _txtNomeBreve.Text = _txtDenominazione.Text
                    End If
                    ' The update is keyed on the code in _txtCodFornitore, that is the supplier
                    ' last loaded through Fornitore. Unlike the insert it sends no @key, @keyaz,
                    ' @progid or @eliminato.
                    .CommandText = "SP_UPDATE_FORNITORI"
                    .CommandType = CommandType.StoredProcedure
                    AddParameter(cmd, "@code", ParameterDirection.Input, _txtCodFornitore.Text, SqlDbType.NChar, 0)
                    AddParameter(cmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@nomecomune", ParameterDirection.Input, _cmbComune.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@tipologiapagamento", ParameterDirection.Input, _cmbPagamenti.Text, SqlDbType.NVarChar, 0)
                    AddParameter(cmd, "@fax", ParameterDirection.Input, _txtFax.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@numerocellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@mail", ParameterDirection.Input, _txtMail.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@codfisc", ParameterDirection.Input, _txtCodFiscale.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@piva", ParameterDirection.Input, _txtIva.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.NChar, 0)
                    AddParameter(cmd, "@nomebreve", ParameterDirection.Input, _txtNomeBreve.Text, SqlDbType.VarChar, 0)
                    _codAgenzia = GetCodAgenzia(_conn, _txtAgenzia.Text)
                    AddParameter(cmd, "@codagenzia", ParameterDirection.Input, _codAgenzia, SqlDbType.NChar, 0)
                    AddParameter(cmd, "@contocorrente", ParameterDirection.Input, _txtConto.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@cin", ParameterDirection.Input, _txtCin.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@bban", ParameterDirection.Input, _txtBBan.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@iban", ParameterDirection.Input, _txtIBan.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@web", ParameterDirection.Input, _txtweb.Text, SqlDbType.VarChar, 0)
                    ' After a successful update the form is cleared and both button captions are
                    ' switched to codes 00320523 and 00320524.
                    If .ExecuteNonQuery > 0 Then
                        Clear(_bnRicerca, True)
                        _bnInserisce.Text = _DG("00320523")
                        _bnAnnulla.Text = _DG("00320524")
                    Else
                        MSG_ERR(ERRORUPDATEONTABLE + " FORNITORI", True)
                    End If
                End If
            End With
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Runs on every path through this handler, including the validation exit.
            CheckConnection(_conn)
        End Try
    End Sub


    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click

        Try
            ' Opens the supplier search modally with this form as owner, passing the FORNITORI
            ' table name and Values.ValueCallerToReturned.Fornitori.
            Dim Ricerca As Z010_RicercaGeneralizzata = New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "FORNITORI", Values.ValueCallerToReturned.Fornitori, Values.ModalityQuery.Anagrafica, "", Values.Applicativo.Videoscript)
            Ricerca.ShowDialog(Me)
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub
    ''' <summary>
    ''' Validation and the confirmation question come before any connection work, so refusing either
    ''' one never opens _conn.
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click

        Dim cmd As SqlCommand = Nothing

        If CheckIsEmptyForDelete() Then
            Exit Sub
        End If

        If MSG_QUESTION(CANCEL_CONFIRM_REQUEST, True) Then

            Try
                If IsNothing(_conn) Then
                    _conn = New SqlConnection
                End If

                With _conn

                    .ConnectionString = GetStringConnection(Values.Applicativo.Videoscript)
                    .Open()

                End With

                cmd = _conn.CreateCommand
                Dim param As New SqlParameter

                With cmd

                    .CommandText = "SP_DELETE_FORNITORI"
                    .CommandType = CommandType.StoredProcedure

                    ' The code to delete is the one on screen, as for the update. A cleared form
                    ' holds no code, so no earlier supplier is deleted.
                    AddParameter(cmd, "@code", ParameterDirection.Input, _txtCodFornitore.Text, SqlDbType.NChar, 0)
                    ' @esito is the procedure's outcome code; the Select below maps it to a result
                    ' shown to the user.
                    param = AddParameter(cmd, "@esito", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                    .ExecuteNonQuery()
                    ' 0 clears the form and switches the captions. 1, 2, 3 and 8 each show their
                    ' own _DG message, and any other value shows the general error.
                    Select Case param.Value
                        Case 0
                            Clear(_bnRicerca, True)
                            _bnInserisce.Text = _DG("00320536")
                            _bnAnnulla.Text = _DG("00320526")

                        Case 1
                            MSG_ERR(_DG("00320527"), True)

                        Case 2
                            MSG_ERR(_DG("00320528"), True)

                        Case 3
                            MSG_ERR(_DG("00320529"), True)


                        Case 8
                            MSG_ERR(_DG("00320530"), True)

                        Case Else
                            MSG_ERR(ERROR_GENERAL, True)

                    End Select

                End With
            Catch ex As Exception
                MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Finally
                CheckConnection(_conn)
            End Try
        End If
    End Sub

    Private Sub _bnBanca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnBanca.Click

        Try
            ' Opens the bank search modally, in the same way as the supplier search, with the
            ' BANCHE table name.
            Dim Ricerca As Z010_RicercaGeneralizzata = New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "BANCHE", Values.ValueCallerToReturned.Banche, Values.ModalityQuery.Anagrafica, "", Values.Applicativo.Videoscript)
            Ricerca.ShowDialog(Me)
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' The agency search needs a bank: the bank's denominazione is turned into its code with
    ''' GetCodBanca and passed to the search as a filter. The connection is opened even when the
    ''' bank box is empty, and the Finally still hands it to CheckConnection.
    ''' </summary>
    Private Sub _bnAgenzia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAgenzia.Click

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            With _conn
                .ConnectionString = GetStringConnection(Values.Applicativo.Videoscript)
                .Open()
            End With

            If _txtBanca.Text <> "" Then
                Dim Ricerca As Z010_RicercaGeneralizzata = _
                  New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "AGENZIE", Values.ValueCallerToReturned.Agenzie, Values.ModalityQuery.Anagrafica, GetCodBanca(_conn, _txtBanca.Text), Values.Applicativo.Videoscript)
                Ricerca.ShowDialog(Me)
            Else
                MSG_INFO(WARNING_ON_ISTITUTO_BANCARIO_IN_FORM_FORNITORI, True)
            End If
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Looks up the bank named BANCA GENERICA and then the agency named AGENZIA GENERICA under that
    ''' bank's code. They are applied through the Banca and Agenzia properties only when both codes
    ''' are non-empty; otherwise the bank fields stay as ClearInput left them.
    ''' </summary>
    Private Sub CaricaBancaAgenziaIniziale()
        Try
            ' These locals hide the fields of the same name; the fields change only through the
            ' property setters called below.
            Dim _banca As Values.Banca
            Dim _agenzia As Values.Agenzia

            ' A search form object is created only to call its lookup methods; it is never shown.
            Dim outReturn As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "", Values.ValueCallerToReturned.Null, Values.ModalityQuery.Generic, "", Values.Applicativo.Videoscript)
            _banca = outReturn.getfullbancabycode("", "BANCA GENERICA")

            If _banca.codice <> String.Empty Then

                _agenzia = outReturn.getfullagenziabycode("", _banca.codice, "AGENZIA GENERICA")

                If _agenzia.codice <> String.Empty Then
                    Me.Banca = _banca
                    Me.Agenzia = _agenzia
                End If
            End If
            outReturn = Nothing
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the bank and writes only its denominazione and ABI into the form.
    ''' </summary>
    Public WriteOnly Property Banca() As Values.Banca
        Set(ByVal Value As Values.Banca)
            Try
                _banca = Value
                WriteTextValue(_txtBanca, Value.denominazione)
                WriteTextValue(_txtAbi, Value.abi)

            Catch ex As Exception
                MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Stores the agency and writes its denominazione, CAB and frazione.
    ''' </summary>
    Public WriteOnly Property Agenzia() As Values.Agenzia
        Set(ByVal Value As Values.Agenzia)
            Try
                _agenzia = Value
                WriteTextValue(_txtAgenzia, Value.denominazione)
                WriteTextValue(_txtCab, Value.cab)
                WriteTextValue(_txtFrazione, Value.frazione)
            Catch ex As Exception
                MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Copies every supplier value into the controls and then switches both button captions to
    ''' codes 00320534 and 00320535. The insert handler and Closing compare the insert caption
    ''' against other codes, so this change decides what the next click does.
    ''' </summary>
    Public WriteOnly Property Fornitore() As Values.Fornitore
        Set(ByVal Value As Values.Fornitore)
            Try
                _artFornitore = Value

                ' ****** GRUPPO 1
                WriteTextValue(_txtCodFornitore, Value.Codice)
                ' Only the denominazione is trimmed before display.
                WriteTextValue(_txtDenominazione, Value.Denominazione.Trim)
                WriteTextValue(_txtCognome, Value.cognome)
                WriteTextValue(_txtNome, Value.nome)

                ' ****** GRUPPO  2
                WriteTextValue(_txtVia, Value.Via)
                ' Combo boxes are set through WriteOnComboBoxValue and text boxes through
                ' WriteTextValue.
                WriteOnComboBoxValue(_cmbComune, Value.Comune)
                WriteTextValue(_txtTelefono, Value.Telefono)

                ' ****** GRUPPO 4
                WriteOnComboBoxValue(_cmbPagamenti, Value.TipologiaPagamento)

                ' ****** GRUPPO 2
                WriteTextValue(_txtFax, Value.Fax)
                WriteTextValue(_txtCellulare, Value.Cellulare)
                WriteTextValue(_txtMail, Value.Mail)

                ' ****** GRUPPO 3
                WriteTextValue(_txtCodFiscale, Value.CodiceFiscale)
                WriteTextValue(_txtIva, Value.PIVA)
                WriteTextValue(_txtNomeBreve, Value.NomeBreve)

                ' banca
                WriteTextValue(_txtBanca, Value.banca)
                WriteTextValue(_txtAgenzia, Value.agenzia)
                WriteTextValue(_txtConto, Value.contocorrente)
                WriteTextValue(_txtCin, Value.cin)
                WriteTextValue(_txtAbi, Value.abi)
                WriteTextValue(_txtCab, Value.cab)
                WriteTextValue(_txtFrazione, Value.frazione)
                WriteTextValue(_txtBBan, Value.bban)
                WriteTextValue(_txtIBan, Value.iban)
                WriteTextValue(_txtweb, Value.web)

                _bnInserisce.Text = _DG("00320534")
                _bnAnnulla.Text = _DG("00320535")

            Catch ex As Exception
                MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property


    ''' <summary>
    ''' The payment list is reloaded each time it drops down: a blank first item, then the first
    ''' column of each row returned by SP_SELECT_TIPOLOGIEPAGAMENTI_FROM_DENOMINAZIONE.
    ''' </summary>
    Private Sub _cmbPagamenti_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbPagamenti.DropDown

        Dim cmd As SqlCommand = Nothing
        Dim dtReader As SqlDataReader

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            With _conn
                .ConnectionString = GetStringConnection(Values.Applicativo.Videoscript)
                .Open()
            End With

            cmd = _conn.CreateCommand

            With cmd

                .CommandText = "SP_SELECT_TIPOLOGIEPAGAMENTI_FROM_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure

                dtReader = .ExecuteReader()
                _cmbPagamenti.Items.Clear()
                _cmbPagamenti.Items.Add("")
                With dtReader
                    While .Read()
                        WriteOnComboBox(_cmbPagamenti, dtReader(0))
                    End While
                    ' The reader is closed before the Finally hands the connection to
                    ' CheckConnection.
                    .Close()
                End With
            End With

        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally
            CheckConnection(_conn)
        End Try

    End Sub

    Private Sub _cmbComune_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbComune.DropDown
        ' The current text is used as a filter, so the list shows only the comuni matching what
        ' has been typed.
        CaricaListaComuni(_cmbComune)
    End Sub
    ''' <summary>
    ''' When the user leaves the combo with text typed, the list is reloaded for that text and the
    ''' text is replaced by the first match, Items(1), because Items(0) is always the blank entry.
    ''' With no match only the blank remains, the count is 1, and the text is cleared, so only a
    ''' comune returned by SP_SELECT_COMUNE can stay in the box.
    ''' </summary>
    Private Sub _cmbComune_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbComune.LostFocus
        If Not _cmbComune.Text = "" Then
            CaricaListaComuni(_cmbComune)
            If _cmbComune.Items.Count > 1 Then
                _cmbComune.Text = CStr(_cmbComune.Items.Item(1))
            Else
                _cmbComune.Text = ""
            End If
        End If
    End Sub

    Private Sub CaricaListaComuni(ByRef cmbLista As ComboBox)
        Dim cmd As SqlCommand = Nothing
        Dim dtReader As SqlDataReader

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            With _conn
                .ConnectionString = GetStringConnection(Values.Applicativo.Videoscript)
                .Open()
            End With
            cmd = _conn.CreateCommand

            With cmd
                .CommandText = "SP_SELECT_COMUNE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@prefx", ParameterDirection.Input, cmbLista.Text, SqlDbType.NVarChar, 100)
                dtReader = .ExecuteReader()
                cmbLista.Items.Clear()
                cmbLista.Items.Add("")
                While dtReader.Read()
                    WriteOnComboBox(cmbLista, dtReader(0))
                End While
                dtReader.Close()
            End With

        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally
            CheckConnection(_conn)
        End Try
    End Sub
End Class
