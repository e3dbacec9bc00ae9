' Lets the operator pick a customer for a caller of type A012_Scontrino,
' A183_MapTouch_Prenotazioni or A184_GestioneAsporto from a grid that a stored procedure fills as
' search text is typed. Each text change, and each CheckedChanged of _rdbDenominazione, reloads
' one shared DataTable through FillGridClienti. A short tap on a row hands that customer to the
' caller; a long tap, detected by a timer, opens the full customer form instead. When a PIVA or
' CFIS search finds nothing and the text is complete, HandGridClienti offers to insert a
' provisional customer inside a transaction. The caller is recognised by its runtime type name and
' receives the result through its own members before this form closes.
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.AppParameters
Imports ElriTor.ExportFunctions
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneImmagini
Imports ElriTor.GestioneMemoria
Imports ElriTor.GestioneStringhe
Imports ElriTor.GestioneColoriApplicativo
Imports System.Data.SqlClient
Imports ElriTor.Values
Imports ElriTor.GestioneDB
Imports ElriTor.VisualizzazioneMessaggi
Public Class B015_SelezioneCliente
    ' ----------------VARIABILI RIDIMENSIONAMENTO FORM----------------------------
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    ''' <summary>
    ''' Also names the image subfolder: CaricaImmagini builds the keyboard icon path as image root +
    ''' this value + "\tastiera_touch.png".
    ''' </summary>
    Private Const NOMEFORM As String = "B015_SelezioneCliente"
    Private Const MSGPREFX As String = "0905"

    ''' <summary>
    ''' Set as MdiParent when supplied. When it is Nothing, the constructor zeroes both offsets, so
    ''' the rescaler gets only the global title and border sizes.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' The runtime type name of this object ("Retail.A012_Scontrino" and the like) decides which
    ''' members receive the chosen customer. For callers of any other type this form only closes.
    ''' </summary>
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    Private _ds As DataSet
    Private _da As SqlDataAdapter
    ''' <summary>
    ''' Shared by InserisciClienteProvvisorio and InsertCliente. InsertCliente reads it to fetch the
    ''' progressive id on the same connection and transaction.
    ''' </summary>
    Private _conn As SqlConnection
    ''' <summary>
    ''' Named "CLIENTI" so that the grid table style with that MappingName applies to it. It is
    ''' created on the first HandGridClienti call and refilled in place after that, so the grid
    ''' binding stays on the same object.
    ''' </summary>
    Private _tbClienti As DataTable = Nothing
    ''' <summary>
    ''' Code returned by SP_INSERT_CLIENTI for the last provisional insert. It is empty when the
    ''' insert did not happen or was rolled back.
    ''' </summary>
    Private _codCliente As String = ""
    ''' <summary>
    ''' Progressive id stored by GetProgIdForCodeCliente and then sent to
    ''' SP_INSERT_CONTATORECLIENTI. Within one insert, those two calls must run in that order.
    ''' </summary>
    Private _iCount As Integer = 0
    ''' <summary>
    ''' Grid row under the last MouseDown, or -1 when the press was not on a row. ClickSuGriglia
    ''' ignores any value outside the table's rows.
    ''' </summary>
    Private _rigaCliccata As Integer = -1
    ''' <summary>
    ''' True while the timer's long-click handling runs, so a MouseUp arriving in that window is
    ''' skipped.
    ''' </summary>
    Private _inibisciMouseUp As Boolean = False
    ''' <summary>
    ''' Non-Nothing only between the keyboard dialog being created and its ShowDialog returning.
    ''' This lets HandGridClienti close the keyboard before asking its question.
    ''' </summary>
    Private _frmTastieraCLI As V014_CommonKeyboard = Nothing
    ''' <summary>
    ''' FormattaGriglia runs before the fields are set because it touches only the grid. The first
    ''' HandGridClienti call builds and fills the table under whichever radio button is checked at
    ''' that moment; ricercaPerPIVA is applied only after that first load.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, Optional ByVal ricercaPerPIVA As Boolean = False)
        ' La chiamata è richiesta da Progettazione Windows Form.
        Try
            InitializeComponent()
            FormattaGriglia()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 620
                .Height = 580
                .Font = New Font(.Font.FontFamily, CSng(8.25), .Font.Style)
                .Location = New Point(10, 90)
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With


            ' ----------------------------------ATTIVAZIONE RIDIMENSIONAMENTO FORM----------------------------
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 620, 580)
            '------------------------------------------------------------------------------------------------- 

            CaricaImmagini()
            CaricaTesti()
            With Me
                ._ds = New DataSet
                HandGridClienti(Nothing, Nothing)
                If ricercaPerPIVA Then
                    _rdbPIVA.Checked = True
                End If
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub FormattaGriglia()

        Try
            Dim buffDGTS As New DataGridTableStyle
            With buffDGTS
                .MappingName = "CLIENTI"
                StileGrigliaGeneralizzato(buffDGTS)
                ' Tall rows here, and the 35-pixel scrollbar set below, give larger targets for
                ' touch taps.
                .PreferredRowHeight = 30
            End With
            Dim CodCliente As New DataGridTextBoxColumn
            With CodCliente
                ' Width 0 hides the code column from view. CODCLIENTE still stays in the bound
                ' table, where ClickSuGriglia reads it.
                .Width = 0
                .HeaderText = "CODICE"
                .MappingName = "CODCLIENTE"
                .ReadOnly = True
            End With
            buffDGTS.GridColumnStyles.Add(CodCliente)

            Dim Denominazione As New DataGridTextBoxColumn
            With Denominazione
                .Width = 225
                .HeaderText = _DG("09050643")
                .MappingName = "DENOMINAZIONE"
                .ReadOnly = True
            End With
            buffDGTS.GridColumnStyles.Add(Denominazione)

            Dim piva As New DataGridTextBoxColumn
            With piva
                .Width = 90
                .HeaderText = _DG("09050642")
                .MappingName = "PIVA"
                .ReadOnly = True
            End With
            buffDGTS.GridColumnStyles.Add(piva)

            Dim CODICEFISCALE As New DataGridTextBoxColumn
            With CODICEFISCALE
                .Width = 130
                .HeaderText = "CODICE FISCALE"
                .MappingName = "CODICEFISCALE"
                .ReadOnly = True
            End With
            buffDGTS.GridColumnStyles.Add(CODICEFISCALE)

            Dim nomebreve As New DataGridTextBoxColumn
            With nomebreve
                .Width = 100
                .HeaderText = _DG("09050644")
                .MappingName = "NOMEBREVE"
                .ReadOnly = True
            End With
            buffDGTS.GridColumnStyles.Add(nomebreve)

            With _gridClienti
                .TableStyles.Clear()

                buffDGTS.RowHeadersVisible = False
                .TableStyles.Add(buffDGTS)
                .VerticalScrollBarWidthSet(35)
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Sub CaricaImmagini()
        Try
            With Me
                ._btnTastieraPerClienti.BackgroundImage = GetImmagine(_VG_imageRoot & NOMEFORM & "\tastiera_touch.png")
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   Selezione del Cliente..."
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ' scatta quando la finestra ha passato tutti i test per effetturare la chiusura 
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ' scatta dopo l'effettiva chiusura della finestra. in questa routine è possibile liberare le risorse in uso prima dela chiusura della form
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposes the rescaler built in the constructor and asks Clean_GC to release memory. A
        ' False result is turned into an exception so that it goes through the same error report.
        Try
            ' ------------------------------------------DIMENSIONAMENTO FORM-----------------------------------------------
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            '--------------------------------------------------------------------------------------------------------------
            If Clean_GC() = False Then Throw New Exception(ERROR_CLEAR_HM)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles _bnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub _btnTastieraPerClienti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnTastieraPerClienti.Click
        Try
            With Me
                ' Opens the keyboard modally on the search box's current text. While it is shown,
                ' _frmTastieraCLI points to it.
                _frmTastieraCLI = New V014_CommonKeyboard(._chiamante, Nothing, 0, 0, ._txtRicercaCliente.Text, "", ._txtRicercaCliente, 0)
                ' The With block keeps its own reference to the dialog, so Dispose still reaches
                ' it even if HandGridClienti has meanwhile closed it and cleared the field.
                With _frmTastieraCLI
                    .ShowDialog()
                    .Dispose()
                End With
                _frmTastieraCLI = Nothing
                ._txtRicercaCliente.Focus()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ' FACCIO UN CICLO DI LOAD DEL DB SECONDO IL FILTRO DELLA STRINGA IMMESSA
    Private Sub HandGridClienti(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbDenominazione.CheckedChanged, _txtRicercaCliente.TextChanged
        ' Reloads the grid for the current search text and mode. When that search comes back
        ' empty, this handler may also create a provisional customer and return it to the caller.
        Try
            ' First call only: builds five read-only string columns and binds the grid once. Later
            ' calls reuse the same table.
            If IsNothing(_tbClienti) Then ' PRIMO AVVIO
                _tbClienti = New DataTable("CLIENTI")

                Dim CodCliente As New DataColumn("CODCLIENTE")
                With CodCliente
                    .DataType = System.Type.GetType("System.String")
                    .ReadOnly = True
                End With
                _tbClienti.Columns.Add(CodCliente)

                Dim piva As New DataColumn("PIVA")
                With piva
                    .DataType = System.Type.GetType("System.String")
                    .ReadOnly = True
                End With
                _tbClienti.Columns.Add(piva)

                Dim Denominazione As New DataColumn("DENOMINAZIONE")
                With Denominazione
                    .DataType = System.Type.GetType("System.String")
                    .ReadOnly = True
                End With
                _tbClienti.Columns.Add(Denominazione)

                Dim nomebreve As New DataColumn("NOME BREVE")
                With nomebreve
                    .DataType = System.Type.GetType("System.String")
                    .ReadOnly = True
                End With
                _tbClienti.Columns.Add(nomebreve)

                Dim CFIS As New DataColumn("CFIS")
                With CFIS
                    .DataType = System.Type.GetType("System.String")
                    .ReadOnly = True
                End With
                _tbClienti.Columns.Add(CFIS)
                _gridClienti.DataSource = _tbClienti
            End If

            FillGridClienti()

            ' A provisional customer is offered only when the search found nothing and the text is
            ' a complete identifier for the checked mode: 11 characters with PIVA, or 16 with
            ' CFISC. For example, "12345678901" under PIVA passes the length test, then must be
            ' all digits and pass ControlloPIVAValida. A 16-character text under CFISC goes
            ' straight to the question with no further check.
            If _tbClienti.Rows.Count = 0 Then
                If _txtRicercaCliente.Text.Trim.Length = 11 And _rdbPIVA.Checked Then
                    ''VEDIAMO SE STA IMPUTANDO UNA PARTITA IVA
                    If SoloNumeri(_txtRicercaCliente.Text.Trim) Then
                        If ControlloPIVAValida(_txtRicercaCliente.Text.Trim) Then
                            ' Closing the keyboard ends its ShowDialog, so
                            ' _btnTastieraPerClienti_Click resumes and disposes it through its own
                            ' reference.
                            If Not IsNothing(_frmTastieraCLI) Then
                                _frmTastieraCLI.Visible = False
                                _frmTastieraCLI.Close()
                                _frmTastieraCLI = Nothing
                            End If
                            ' Text handed to the reservation-type callers as the booking name,
                            ' e.g. "PIVA 12345678901".
                            Dim campoesterno As String = "PIVA " & _txtRicercaCliente.Text.Trim
                            If MSG_QUESTION("Inserire un cliente provvisorio con PIVA " & _txtRicercaCliente.Text.Trim, True) Then
                                InserisciClienteProvvisorio(_txtRicercaCliente.Text.Trim, "")
                                ' An empty code means the insert failed and was rolled back. Exit
                                ' Try leaves this form open and also skips the final focus call.
                                If _codCliente = "" Then Exit Try
                                ' Reloads the grid so the grid now shows the customer just
                                ' inserted.
                                FillGridClienti()
                                Dim oggetto2 As String = _chiamante.GetType().ToString
                                ' For A012_Scontrino, the new customer is set on the caller, this
                                ' form is hidden, and then the caller's close-account click
                                ' handler is invoked directly before this form closes.
                                If oggetto2 = "Retail.A012_Scontrino" Then
                                    CType(_chiamante, A012_Scontrino).SetClienteCorrente(_codCliente, True, False)
                                    CType(_chiamante, A012_Scontrino).REFOCUS(Nothing, Nothing)
                                    Me.Visible = False
                                    CType(_chiamante, A012_Scontrino)._btnChiudiConto_Click(Nothing, Nothing)
                                ElseIf oggetto2 = "Retail.A183_MapTouch_Prenotazioni" Then
                                    CType(_chiamante, A183_MapTouch_Prenotazioni).NOME_PRENOTAZIONE = campoesterno
                                    CType(_chiamante, A183_MapTouch_Prenotazioni).CODICE_CLIENTE = _codCliente
                                ElseIf oggetto2 = "Retail.A184_GestioneAsporto" Then
                                    CType(_chiamante, A184_GestioneAsporto).NOME_PRENOTAZIONE = campoesterno
                                    CType(_chiamante, A184_GestioneAsporto).CODICE_CLIENTE = _codCliente
                                End If
                                Me.Close()
                            End If
                        End If
                    End If
                ElseIf _txtRicercaCliente.Text.Trim.Length = 16 And _rdbCFISC.Checked Then
                    'controllo sul codice fiscale
                    If Not IsNothing(_frmTastieraCLI) Then
                        _frmTastieraCLI.Visible = False
                        _frmTastieraCLI.Close()
                        _frmTastieraCLI = Nothing
                    End If
                    ' Same flow as the PIVA branch, but the text is passed as the fiscal code.
                    ' With an empty piva, InserisciClienteProvvisorio uses that code as the
                    ' denomination.
                    Dim campoesterno As String = "CFIS " & _txtRicercaCliente.Text.Trim
                    If MSG_QUESTION("Inserire un cliente provvisorio con CFIS " & _txtRicercaCliente.Text.Trim, True) Then
                        InserisciClienteProvvisorio("", _txtRicercaCliente.Text.Trim)
                        If _codCliente = "" Then Exit Try
                        FillGridClienti()
                        Dim oggetto2 As String = _chiamante.GetType().ToString
                        If oggetto2 = "Retail.A012_Scontrino" Then
                            CType(_chiamante, A012_Scontrino).SetClienteCorrente(_codCliente, True, False)
                            CType(_chiamante, A012_Scontrino).REFOCUS(Nothing, Nothing)
                            Me.Visible = False
                            CType(_chiamante, A012_Scontrino)._btnChiudiConto_Click(Nothing, Nothing)
                        ElseIf oggetto2 = "Retail.A183_MapTouch_Prenotazioni" Then
                            CType(_chiamante, A183_MapTouch_Prenotazioni).NOME_PRENOTAZIONE = campoesterno
                            CType(_chiamante, A183_MapTouch_Prenotazioni).CODICE_CLIENTE = _codCliente
                        ElseIf oggetto2 = "Retail.A184_GestioneAsporto" Then
                            CType(_chiamante, A184_GestioneAsporto).NOME_PRENOTAZIONE = campoesterno
                            CType(_chiamante, A184_GestioneAsporto).CODICE_CLIENTE = _codCliente
                        End If
                        Me.Close()
                    End If
                End If
            End If
            _txtRicercaCliente.Focus()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Runs SP_SELECT_CLIENTI_FORSCONTRINO_NEW with the raw search text and a mode number taken
    ''' from the radio buttons. It then refills _tbClienti in place, so the grid keeps the same data
    ''' source.
    ''' </summary>
    Private Sub FillGridClienti()
        Dim conn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Dim tipoRicerca As Byte

        Try
            If IsNothing(conn) Then conn = New SqlConnection
            conn.ConnectionString = getStringConnection(Applicativo.Retail)
            conn.Open()
            cmd = conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_CLIENTI_FORSCONTRINO_NEW"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(cmd, "@filtro", ParameterDirection.Input, _txtRicercaCliente.Text, SqlDbType.NVarChar, 200)
            ' Mode 0 is the fallback used for denomination search. The checks go in the order nome
            ' breve (1), PIVA (2), CFISC (3); for example, with PIVA checked the procedure
            ' receives 2.
            tipoRicerca = 0
            If _rdbNomeBreve.Checked Then
                tipoRicerca = 1
            ElseIf _rdbPIVA.Checked Then
                tipoRicerca = 2
            ElseIf _rdbCFISC.Checked Then
                tipoRicerca = 3
            End If

            AddParameter(cmd, "@tipoRicerca", ParameterDirection.Input, tipoRicerca, SqlDbType.TinyInt)
            _da = New SqlDataAdapter(cmd)
            ' Without clearing first, Fill would append each new result to the rows of the
            ' previous search.
            _tbClienti.Rows.Clear()
            _da.Fill(_tbClienti)
            ' The grid is read-only and offers no new row; unbound and bound again, so that Mono's DataGrid lays out the refilled rows (offered a new row or bound to the same table, a click on it throws)
            If Type.GetType("Mono.Runtime") IsNot Nothing Then _tbClienti.DefaultView.AllowNew = False : _gridClienti.DataSource = Nothing : _gridClienti.DataSource = _tbClienti

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            ' Runs on every exit, including after a failed Open or Fill.
            CheckConnection(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Records the row hit and starts _autoScatto. Whichever comes first, the MouseUp or the
    ''' timer's Tick, decides between a short and a long click. A press outside any row gives -1
    ''' from HitTest, which ClickSuGriglia ignores.
    ''' </summary>
    Private Sub _gridClienti_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridClienti.MouseDown
        Try
            Dim hi As System.Windows.Forms.DataGrid.HitTestInfo
            hi = _gridClienti.HitTest(e.X, e.Y)
            _rigaCliccata = hi.Row
            _autoScatto.Enabled = True
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Fires a short click only while the timer is still running, meaning it has not ticked yet.
    ''' After a long click the timer is already off, so a later MouseUp does nothing.
    ''' </summary>
    Private Sub _gridClienti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridClienti.MouseUp
        Try
            If _inibisciMouseUp Then
                Exit Sub
            End If
            If _autoScatto.Enabled Then
                _autoScatto.Enabled = False
                ClickSuGriglia(False) 'CLICK SHORT
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' The timer elapsed while the button was still held, so this is treated as a long click. The
    ''' timer is stopped first so it cannot fire again, and the flag stays raised until
    ''' ClickSuGriglia returns.
    ''' </summary>
    Private Sub _autoScatto_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _autoScatto.Tick
        Try
            _inibisciMouseUp = True
            _autoScatto.Enabled = False
            ClickSuGriglia(True) 'CLICK LONG
            _inibisciMouseUp = False
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Sub ClickSuGriglia(ByVal longclick As Boolean)
        Try
            ' Acts only when the grid is bound directly to a DataTable and the row index lies
            ' inside it. With 5 rows, indexes 0 to 4 are accepted, while -1 or 5 do nothing and
            ' leave the form open.
            If _gridClienti.DataSource.GetType().ToString = "System.Data.DataTable" Then
                Dim _dt_CLIENTI As DataTable = _gridClienti.DataSource
                Dim newProvider As Integer = _dt_CLIENTI.Rows.Count
                If _rigaCliccata > -1 And _rigaCliccata < newProvider Then
                    Dim oggetto As String = _chiamante.GetType().ToString
                    ' Short click: hands CODCLIENTE to the caller. Long click: hides this form and
                    ' opens the full customer form on the record that Z010_RicercaGeneralizzata
                    ' loads by that code.
                    If oggetto = "Retail.A012_Scontrino" Then
                        'qui devo controllare che il cliente sia valido per il corrispettivo come cliente provvisorio
                        'cliente aziendale vale come PIVA valida legata al cliente
                        If Not longclick Then
                            'caso short
                            CType(_chiamante, A012_Scontrino).SetClienteCorrente(_dt_CLIENTI.Rows(_rigaCliccata)("CODCLIENTE"), True, False)
                            CType(_chiamante, A012_Scontrino).REFOCUS(Nothing, Nothing)
                        Else
                            'caso long
                            Me.Visible = False
                            Dim mp As A041_Clienti = New A041_Clienti(Me, Nothing, 0, 0)
                            Dim rg As Z010_RicercaGeneralizzata = New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "CLIENTI", ValueCallerToReturned.DeleteCodCliente, ModalityQuery.DIRECT_QUERY, "", Applicativo.Retail)
                            mp.Cliente = rg.getfullclientebycode(_dt_CLIENTI.Rows(_rigaCliccata)("CODCLIENTE"))
                            rg = Nothing
                            mp.ShowDialog(Me)
                            mp.Dispose()
                        End If
                    ElseIf oggetto = "Retail.A183_MapTouch_Prenotazioni" Then
                        ' Reservation-type callers get the denomination as booking name plus the
                        ' code, whatever the click length.
                        CType(_chiamante, A183_MapTouch_Prenotazioni).NOME_PRENOTAZIONE = _dt_CLIENTI.Rows(_rigaCliccata)("DENOMINAZIONE")
                        CType(_chiamante, A183_MapTouch_Prenotazioni).CODICE_CLIENTE = _dt_CLIENTI.Rows(_rigaCliccata)("CODCLIENTE")
                    ElseIf oggetto = "Retail.A184_GestioneAsporto" Then
                        CType(_chiamante, A184_GestioneAsporto).NOME_PRENOTAZIONE = _dt_CLIENTI.Rows(_rigaCliccata)("DENOMINAZIONE")
                        CType(_chiamante, A184_GestioneAsporto).CODICE_CLIENTE = _dt_CLIENTI.Rows(_rigaCliccata)("CODCLIENTE")
                    End If
                    ' Reached for every accepted row whatever the caller type, so this form also
                    ' closes after the long-click customer form returns.
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' For A012_Scontrino, the caller sets its own generic customer. The reservation-type callers
    ''' get the fixed name "CLIENTE GENERICO" and an empty code.
    ''' </summary>
    Private Sub _btnClienteGenerico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnClienteGenerico.Click
        Try
            Dim oggetto As String = _chiamante.GetType().ToString
            If oggetto = "Retail.A012_Scontrino" Then
                CType(_chiamante, A012_Scontrino).SetClienteGenerico(False, False)
                CType(_chiamante, A012_Scontrino).REFOCUS(Nothing, Nothing)
            ElseIf oggetto = "Retail.A183_MapTouch_Prenotazioni" Then
                CType(_chiamante, A183_MapTouch_Prenotazioni).NOME_PRENOTAZIONE = "CLIENTE GENERICO"
                CType(_chiamante, A183_MapTouch_Prenotazioni).CODICE_CLIENTE = ""
            ElseIf oggetto = "Retail.A184_GestioneAsporto" Then
                CType(_chiamante, A184_GestioneAsporto).NOME_PRENOTAZIONE = "CLIENTE GENERICO"
                CType(_chiamante, A184_GestioneAsporto).CODICE_CLIENTE = ""
            End If
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' After the new-customer form closes, the grid is reloaded with the current filter. That
    ''' reload goes through HandGridClienti, so an empty result with a complete PIVA or CFIS text
    ''' still leads to the provisional-customer question.
    ''' </summary>
    Private Sub _btnAggiungi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiungi.Click
        Dim _FT As A041_Clienti

        Try
            _FT = New A041_Clienti(Me, Nothing, 0, 0)
            _FT.ShowDialog(Me)
            _FT.Dispose()
            HandGridClienti(Nothing, Nothing)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Creates a minimal customer in one transaction from either a PIVA or a fiscal code. The new
    ''' code is left in _codCliente, or the field stays empty on failure.
    ''' </summary>
    Private Sub InserisciClienteProvvisorio(ByVal piva As String, ByVal cfis As String)
        Dim trans As SqlTransaction = Nothing
        Dim cmd As SqlCommand = Nothing
        Try

            _codCliente = ""
            Dim Denominazione As String = ""
            Dim nome As String = ""
            Dim cognome As String = ""
            Dim NomeBreve As String = ""

            ' An empty piva selects the fiscal-code case, where the code doubles as denomination.
            ' Otherwise the denomination is a single space.
            If piva = "" Then
                'cfis
                Denominazione = cfis
                NomeBreve = "CFIS"
            Else
                'piva
                Denominazione = " "
                NomeBreve = "PIVA"
            End If

            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.Retail)
            _conn.Open()
            ' The progressive-id read, the insert and the counter update all run on this one
            ' transaction, so a failure in any of them rolls back all three.
            trans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
            cmd = _conn.CreateCommand
            Try
                InsertCliente(cmd, trans, Denominazione, nome, cognome, NomeBreve, piva, cfis)
                trans.Commit()

                CheckConnection(_conn)
            Catch exTrans As Exception
                ' The failure was already reported by InsertCliente, so only the rollback happens
                ' here and _codCliente is left empty for the caller.
                _codCliente = ""
                trans.Rollback()
            End Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            ' Closes _conn whether or not the insert succeeded, unless it is already closed.
            If Not IsNothing(_conn) AndAlso _conn.State <> ConnectionState.Closed Then
                _conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Enlists the command in the transaction and runs SP_INSERT_CLIENTI with the identifiers and
    ''' fixed values for the other fields. It then runs SP_INSERT_CONTATORECLIENTI with the
    ''' progressive id. Errors are reported here and rethrown, so InserisciClienteProvvisorio rolls
    ''' back.
    ''' </summary>
    Private Sub InsertCliente(ByRef pCmd As SqlCommand, ByRef trans As SqlTransaction, ByVal denominazione As String, ByVal nome As String, ByVal cognome As String, ByVal nomebreve As String, ByVal PIVA As String, ByVal CFIS As String)
        Dim _Code As SqlClient.SqlParameter
        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_INSERT_CLIENTI"
                .CommandType = CommandType.StoredProcedure
                AddParameter(pCmd, "@key", ParameterDirection.Input, Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@keyaz", ParameterDirection.Input, Azienda.ToUpper, SqlDbType.NChar, 3)
                ' This argument is evaluated before ExecuteNonQuery. GetProgIdForCodeCliente reads
                ' the next id inside trans and stores it in _iCount, which the counter call below
                ' depends on.
                AddParameter(pCmd, "@progid", ParameterDirection.Input, GetProgIdForCodeCliente(_conn, trans), SqlDbType.NChar, 8)
                AddParameter(pCmd, "@cognome", ParameterDirection.Input, cognome, SqlDbType.NChar)
                AddParameter(pCmd, "@nome", ParameterDirection.Input, nome, SqlDbType.VarChar)
                AddParameter(pCmd, "@via", ParameterDirection.Input, "", SqlDbType.VarChar)
                AddParameter(pCmd, "@nomecomune", ParameterDirection.Input, " ", SqlDbType.VarChar)
                AddParameter(pCmd, "@telefono", ParameterDirection.Input, "", SqlDbType.VarChar)
                AddParameter(pCmd, "@tipologiapagamento", ParameterDirection.Input, "CONTANTE", SqlDbType.NVarChar)
                AddParameter(pCmd, "@fax", ParameterDirection.Input, "", SqlDbType.VarChar)
                AddParameter(pCmd, "@numerocellulare", ParameterDirection.Input, "", SqlDbType.VarChar)
                AddParameter(pCmd, "@mail", ParameterDirection.Input, "", SqlDbType.VarChar)
                AddParameter(pCmd, "@codfisc", ParameterDirection.Input, CFIS, SqlDbType.VarChar)
                AddParameter(pCmd, "@piva", ParameterDirection.Input, PIVA, SqlDbType.VarChar)
                AddParameter(pCmd, "@denominazione", ParameterDirection.Input, denominazione, SqlDbType.NChar)
                AddParameter(pCmd, "@nomebreve", ParameterDirection.Input, nomebreve, SqlDbType.VarChar)
                AddParameter(pCmd, "@codagenzia", ParameterDirection.Input, "1ER99A011", SqlDbType.NChar)
                AddParameter(pCmd, "@contocorrente", ParameterDirection.Input, "", SqlDbType.VarChar)
                AddParameter(pCmd, "@cin", ParameterDirection.Input, "", SqlDbType.VarChar)
                AddParameter(pCmd, "@bban", ParameterDirection.Input, "", SqlDbType.VarChar)
                AddParameter(pCmd, "@iban", ParameterDirection.Input, "", SqlDbType.VarChar)
                AddParameter(pCmd, "@web", ParameterDirection.Input, "", SqlDbType.VarChar)
                AddParameter(pCmd, "@tipologiacliente", ParameterDirection.Input, "TIPOLOGIA CLIENTE INIZIALE", SqlDbType.VarChar)
                AddParameter(pCmd, "@sconto", ParameterDirection.Input, 0, SqlDbType.Float)
                AddParameter(pCmd, "@maggiorazione", ParameterDirection.Input, 0, SqlDbType.Float)
                AddParameter(pCmd, "@aliqsconto", ParameterDirection.Input, 0, SqlDbType.Float)
                AddParameter(pCmd, "@aliqmaggiorazione", ParameterDirection.Input, 0, SqlDbType.Float)
                AddParameter(pCmd, "@inriordino", ParameterDirection.Input, False, SqlDbType.Bit)
                AddParameter(pCmd, "@noninautomatico", ParameterDirection.Input, False, SqlDbType.Bit)
                AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit)
                AddParameter(pCmd, "@note", ParameterDirection.Input, "", SqlDbType.NVarChar, 4000)
                AddParameter(pCmd, "@datadinascita", ParameterDirection.Input, New DateTime(1900, 1, 1), SqlDbType.SmallDateTime)
                ' @code is an output of up to 16 characters. The parameter object keeps its value
                ' after Parameters.Clear, which is why it is read only at the end.
                _Code = AddParameter(pCmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                .ExecuteNonQuery()

                ' CommandType and Transaction carry over from the first call, so the counter
                ' procedure also runs as a stored procedure inside the same transaction.
                .Parameters.Clear()
                .CommandText = "SP_INSERT_CONTATORECLIENTI"
                ' For example, a progressive id of 42 is sent as the string "42" on a parameter
                ' typed Int.
                AddParameter(pCmd, "@count", ParameterDirection.Input, _iCount.ToString, SqlDbType.Int)
                .ExecuteNonQuery()

                _codCliente = _Code.Value
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Reads the progressive id from SP_SELECT_PROGID_CLIENTI as an Int output parameter. The
    ''' command must be enlisted in trans because the connection has a pending transaction. Errors
    ''' are rethrown, so the lines after the Try run only on success.
    ''' </summary>
    Private Function GetProgIdForCodeCliente(ByVal pConn As SqlClient.SqlConnection, ByVal trans As SqlTransaction) As String
        Dim _cmd As SqlClient.SqlCommand = pConn.CreateCommand
        Dim _progId As SqlClient.SqlParameter = New SqlClient.SqlParameter
        Try
            With _cmd
                .Transaction = trans
                .CommandText = "SP_SELECT_PROGID_CLIENTI"
                .CommandType = CommandType.StoredProcedure
                _progId = AddParameter(_cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            Throw ex
        End Try
        ' Side effect: _iCount keeps the numeric value for SP_INSERT_CONTATORECLIENTI, while the
        ' string form (42 gives "42") is returned for @progid.
        _iCount = _progId.Value
        Return _progId.Value.ToString
    End Function
End Class
