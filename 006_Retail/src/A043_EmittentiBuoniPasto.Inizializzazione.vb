' Drives a form for managing meal-voucher issuers, with tabs for registry data, voucher
' denominations and discounts. The constructor fixes the size and MDI placement and hands both to
' a rescaling helper. It then fills every caption from `_DG` keys, loads the general denomination
' list from a stored procedure and clears the inputs. The denomination list for one issuer is
' keyed by `_codEmittente`, which starts empty. Closing may ask for confirmation based on
' `CheckSomeTextIsNotEmpty`, and `FormClosed` releases the rescaler created in the constructor.
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.GestioneDB

Partial Public Class A043_EmittentiBuoniPasto
    Inherits System.Windows.Forms.Form

#Region "CALL Layout Form"

    ''' <summary>
    ''' `InitializeComponent` must run first, because every later step reads or writes designer
    ''' controls.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try

            'Inizializzo il componente
            InitializeComponent()

            'Valorizzo le variabili
            _chiamante = chiamante
            ' The two offsets feed the rescaler's title-height and border-width arguments below.
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' 585x634 is the design size, and it is passed again as the last two rescaler
            ' arguments.
            Me.Width = 585
            Me.Height = 634
            Me.Font = New Font(Me.Font.FontFamily, 8.25, Me.Font.Style)
            Me.Location = New Point(0, 0)

            ' With a container the form becomes an MDI child. Without one the offsets are forced
            ' to zero, so a caller's offsetMDIY of 20 is ignored and the rescaler gets only the
            ' global title height.
            If Not (IsNothing(_contenitoreMDI)) Then
                Me.MdiParent = _contenitoreMDI
            Else
                _offsetMDIX = 0
                _offsetMDIY = 0
            End If

            ' Built after size and MDI parent are set, against a 1024x768 reference. It is
            ' disposed and set to Nothing in `Me_FormClosed`.
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 585, 634)

            'Procedo con il settaggio delle immagini runtime
            CaricaImmagini()

            'Procedo con il settaggio dei testi
            CaricaTesti()

            _ds = New DataSet

            ' `LoadListBoxAnaTagli` only writes -1 here on failure. A nonzero value shows a
            ' general error, but construction still continues.
            Dim errCode As Short = 0
            ' The empty code stands for no issuer selected. It is the only input of
            ' `LoadListBoxTagliEmittente`.
            _codEmittente = ""

            'Carico i tagli predefiniti dell'emittente
            _tastierino.Valore = _txtNuovoTaglio
            ' A load failure is reported through `errCode` rather than thrown, so this handler's
            ' Catch does not see it.
            LoadListBoxAnaTagli(errCode)
            If errCode <> 0 Then
                MSG_ERR(ERROR_GENERAL, True)
            End If

            'Pulisco i campi attivi su schermo
            Clear(_txtDenominazione)

        Catch ex As Exception
            ' Any exception during construction is traced and shown, leaving the form in whatever
            ' state it had reached.
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "GUI"

    Private Sub CaricaImmagini()
        Try

        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try

            ' Each caption is looked up by a numeric key through `_DG`, and the window title gets
            ' three leading spaces.
            Me.Text = "   " & _DG("00250001")
            _lblCodice.Text = _DG("00250002")
            _lblDenominazione.Text = _DG("00250003")
            _bnInserisce.Text = _DG("00250004")
            _bnElimina.Text = _DG("00250005")
            _bnRicerca.Text = _DG("00250006")
            _bnAnnulla.Text = _DG("00250007")

            _pageAnagrafica.Text = _DG("00250008")
            _pageTagli.Text = _DG("00250009")
            _pageScontistica.Text = _DG("00250010")

            _gbGeneral.Text = _DG("00250011")
            _lblCognome.Text = _DG("00250012")
            _lblNome.Text = _DG("00250013")
            _lblNomeBreve.Text = _DG("00250014")

            _gbRecapiti.Text = _DG("00250015")
            _lblVia.Text = _DG("00250016")
            _lblComune.Text = _DG("00250017")
            _lblTelefono.Text = _DG("00250018")
            _lblFax.Text = _DG("00250019")
            _lblCellulare.Text = _DG("00250020")
            _lblMail.Text = _DG("00250021")
            _lblWeb.Text = _DG("00250022")

            _gbDatiFisc.Text = _DG("00250023")
            _lblIva.Text = _DG("00250024")
            _lblCodFiscale.Text = _DG("00250025")

            _gbPagamenti.Text = _DG("00250026")
            _lblTipologie.Text = _DG("00250027")

            _gbDatiBanca.Text = _DG("00250028")
            _lblBanca.Text = _DG("00250029")
            _bnBanca.Text = _DG("00250030")
            _lblAbi.Text = _DG("00250031")
            _lblIBan.Text = _DG("00250032")
            _lblBBan.Text = _DG("00250033")
            _lblAgenzia.Text = _DG("00250034")
            _bnAgenzia.Text = _DG("00250035")
            _lblConto.Text = _DG("00250036")
            _lblCin.Text = _DG("00250037")
            _lblCab.Text = _DG("00250038")

            _lblFrazione.Text = _DG("00250039")

            _gbListaTagli.Text = _DG("00250040")
            _lblImportoTaglio.Text = _DG("00250041")
            _bnRimuoviTaglio.Text = _DG("00250042")

            _gbNuovoTaglio.Text = _DG("00250043")
            _lblNuovoTaglio.Text = _DG("00250044")
            _bnAggiungiTaglio.Text = _DG("00250045")

            _lblAnaTagli.Text = _DG("00250046")

            _gbSconti.Text = _DG("00250047")
            _lblSconto.Text = _DG("00250048")
            _lblMaggiorazione.Text = _DG("00250049")
            _lblAliqSconto.Text = _DG("00250050")
            _lblAliqMaggiorazione.Text = _DG("00250051")

        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Fnzt che gestiscono IO evento INTERNO utente"

    ''' <summary>
    ''' Confirmation is asked only when the insert button shows the caption for key 00250519 and at
    ''' least one field holds text. Answering no sets `e.Cancel`, so `FormClosed` does not run.
    ''' </summary>
    Private Sub EmittentiBuoniPasto_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

            'Operazione di modifica
            'Se il campo nome è stato modificato propongo comunque la chiusura senza salvare
            If _bnInserisce.Text = _DG("00250519") And CheckSomeTextIsNotEmpty() Then

                If Not MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True) Then
                    e.Cancel = True
                End If

            End If

        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only after closing was not cancelled. If `Clean_GC` returns False, the thrown exception
    ''' ends up in the same error message as any other failure.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not GestioneMemoria.Clean_GC() Then 'Forzo la pulizia della memoria
                'Exit-Message
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Closing through `Me.Close` routes Annulla through the `Closing` confirmation too.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try

            'Chiudo la finestra
            Me.Close()

        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Fnzt indipendenti dagli oggetti"

    ''' <summary>
    ''' With clean True it resets every input, blanks the municipality, selects CONTANTE for payment
    ''' and reloads the initial bank and agency. With clean False it only moves focus. Focus goes to
    ''' `startObject` in both cases.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)

        If clean Then
            ClearInput(Me)
            _cmbComune.Text = ""
            WriteOnComboBoxValue(_cmbPagamenti, "CONTANTE")
            CaricaBancaAgenziaIniziale()
        End If

        startObject.Focus()

    End Sub

    Private Sub LoadListBoxAnaTagli(ByRef errCode As Short)

        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim conn As SqlClient.SqlConnection = Nothing

        Try
            ' `conn` is always Nothing here, so a new connection is created on every call.
            If IsNothing(conn) Then conn = New SqlClient.SqlConnection
            conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            conn.Open()

            cmd = conn.CreateCommand()

            With cmd
                .CommandText = "SP_SELECT_TAGLIBUONIPASTO"
                .CommandType = CommandType.StoredProcedure
                'Creo i parametri
                AddParameter(cmd, "@prefx", ParameterDirection.Input, "", SqlDbType.NVarChar, 100)
            End With

            Dim rdr As SqlClient.SqlDataReader
            rdr = cmd.ExecuteReader()

            ' The list is emptied before reading, so repeated calls replace rather than append.
            _lstAnaTagli.Items.Clear()

            Do While rdr.Read()
                _lstAnaTagli.Items.Add(rdr("DENOMINAZIONE").ToString)
            Loop

        Catch ex As Exception
            ' The error is traced without a message, and the caller decides what to show from
            ' `errCode`.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            ' In Finally, so `CheckConnection` gets the connection after both success and failure,
            ' including when `Open` threw.
            CheckConnection(conn)
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as `LoadListBoxAnaTagli`, filtered by `_codEmittente` as NChar 16, and it fills
    ''' `_lstTagli` instead.
    ''' </summary>
    Private Sub LoadListBoxTagliEmittente(ByRef errCode As Short)

        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim conn As SqlClient.SqlConnection = Nothing

        Try
            If IsNothing(conn) Then conn = New SqlClient.SqlConnection
            conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            conn.Open()

            cmd = conn.CreateCommand()

            With cmd
                .CommandText = "SP_SELECT_TAGLIBUONIPASTO_BY_EMITTENTE"
                .CommandType = CommandType.StoredProcedure
                'Creo i parametri
                AddParameter(cmd, "@codEmittente", ParameterDirection.Input, _codEmittente, SqlDbType.NChar, 16)
            End With

            Dim rdr As SqlClient.SqlDataReader
            rdr = cmd.ExecuteReader()

            ' Cleared first, so switching issuer does not mix denominations of two issuers.
            _lstTagli.Items.Clear()

            Do While rdr.Read()
                _lstTagli.Items.Add(rdr("DENOMINAZIONE").ToString)
            Loop

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(conn)
        End Try

    End Sub

    ''' <summary>
    ''' Walks TabControl, then TabPage, then GroupBox, then TextBox or ComboBox on the form's direct
    ''' children. Types are matched by exact full name, so subclasses of these controls are not
    ''' checked.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try

            For Each ctrPage As Control In Me.Controls

                If ctrPage.GetType.ToString.Equals("System.Windows.Forms.TabControl") Then

                    For Each ctrTab As Control In ctrPage.Controls

                        If ctrTab.GetType.ToString.Equals("System.Windows.Forms.TabPage") Then

                            For Each cntr As Control In ctrTab.Controls

                                If cntr.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then

                                    For Each ctr As Control In cntr.Controls

                                        If (ctr.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctr.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) Then
                                            ' `_cmbPagamenti` is skipped because `Clear` always
                                            ' sets it to CONTANTE, which would otherwise count as
                                            ' entered data.
                                            If ctr.Text <> "" AndAlso ctr.Name <> "_cmbPagamenti" Then
                                                Return True
                                            End If
                                        End If

                                    Next

                                Else

                                    ' A non-GroupBox child on a tab page switches to scanning the
                                    ' form's direct controls. Here `_cmbPagamenti` is not
                                    ' excluded.
                                    For Each ctr As Control In Me.Controls

                                        If (ctr.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctr.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) Then
                                            If ctr.Text <> "" Then
                                                Return True
                                            End If
                                        End If

                                    Next

                                End If

                            Next

                        End If

                    Next

                End If

            Next

            ' Reached only when no examined field holds text.
            Return False

        Catch ex As Exception
            ' After the message the function ends without a Return, so it yields False and the
            ' close proceeds without asking.
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

#End Region

End Class
