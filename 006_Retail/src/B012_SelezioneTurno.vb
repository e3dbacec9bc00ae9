' Shows the shifts returned by the stored procedure SP_SELECT_TURNI in a read-only grid and passes
' the one the user clicks back to the calling receipt form. The constructor sets up the grid
' style, size, MDI parent and rescaling, then loads the data into a DataSet table named TURNI and
' binds the grid to it. A mouse click on a data row stores that row's code and name and closes the
' form. The Closing handler then hands them to the caller as a Turno, but only if both are
' non-empty. Cancelling closes the form with nothing stored, so the caller keeps its current
' shift.
Option Explicit On 
Imports System.Data.SqlClient
Imports System.Configuration
Imports ElriTor
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.Values
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneDB
Imports ElriTor.GestioneColoriApplicativo
Imports ElriTor.GestioneMemoria

Imports System.ComponentModel

Public Class B012_SelezioneTurno
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    Const NOMEFORM As String = "B012_SelezioneTurno"
    Const MSGPREFX As String = "0907"
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' The caller is cast to A012_Scontrino on closing, so another caller type makes that cast fail
    ''' and the error is shown through MSG_ERR.
    ''' </summary>
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' The offsets are added to the title height and border width given to the rescale helper, and
    ''' they are forced to zero when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection
    ''' <summary>
    ''' An empty string means no selection. Only a click on a valid grid row sets these two fields,
    ''' and only Me_Closing reads them.
    ''' </summary>
    Private _codiceTurno As String
    Private _denominazioneTurno As String
    '	---------------------------------------------------------------------------------------------------------
    '	VARIABILI TENUTE IN MEMORIA
    '	----------------------------------------------------------------------------------------------------------
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        '	----------------------------------------------------------------------
        '	PROCEDURA DI INIZIALIZZAZIONE FORM
        '	----------------------------------------------------------------------
        '	IN		:	WINDOWS
        '	OUT		:	-
        '	----------------------------------------------------------------------
        MyBase.New()
        Try
            '
            'Richiesto da Progettazione Windows Form
            InitializeComponent()

            ' The table style maps to "TURNI", so it takes effect once the grid is bound to the
            ' table of that name at the end of the constructor.
            FormattaGriglia()
            '
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            '
            With Me
                '	SETTING DIMENSIONE FORM
                .Width = 400
                ' 400 x 323 matches the reference size passed to GestioneRidimensionamentoForm
                ' below.
                .Height = 323
                '	SETTING CARATTERISTICHE GRAFICHE COMUNI
                .Font = New Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)
                .Location = New System.Drawing.Point(312, 207)
                ' Without an MDI container the form stays top-level, and zeroed offsets mean the
                ' rescale uses only the global title and border values.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            '	----------------------------------------------------------------------
            '	INIZIALIZZAZIONE CLASSE PER RESCALE
            '	----------------------------------------------------------------------
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 400, 323)
            '
            CaricaImmagini()
            CaricaTesti()
            '
            If (_VG_errMode = 144) Then
                '	NOP
            End If
            ' Starting with empty values makes closing without a click leave the caller's shift
            ' unchanged.
            _codiceTurno = ""
            _denominazioneTurno = ""
            _ds = New DataSet
            ' The grid is bound from the start to its table, which offers no new row (the grid is read-only; Mono's DataGrid, with no shift, throws when it takes or leaves the focus)
            If Type.GetType("Mono.Runtime") IsNot Nothing Then _ds.Tables.Add("TURNI").DefaultView.AllowNew = False
            ' The data is filled before binding. If the fill fails on other runtimes, no TURNI
            ' table exists, the lookup on the next line returns Nothing and the grid stays empty.
            FillGrid()
            _gridTurni.DataSource = _ds.Tables("TURNI")
            '
        Catch oEX As System.Exception
            MSG_ERR(TraceErr(oEX, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    '	----------------------------------------------------------------------------------------------------------
    Private Sub FormattaGriglia()
        Dim colonna0 As DataGridTextBoxColumn
        Dim colonna1 As DataGridTextBoxColumn
        Dim stileTabella As DataGridTableStyle
        Try
            stileTabella = New DataGridTableStyle
            With stileTabella
                .MappingName = "TURNI"
            End With
            '
            StileGrigliaGeneralizzato(stileTabella)
            '
            colonna0 = New DataGridTextBoxColumn
            With colonna0
                ' A zero width hides the code column. MouseDown reads CODICE from the row view
                ' anyway.
                .Width = 0
                .HeaderText = _DG("09070501")  'Codice
                .MappingName = "CODICE"
                .ReadOnly = True
            End With
            stileTabella.GridColumnStyles.Add(colonna0)
            '
            colonna1 = New DataGridTextBoxColumn
            With colonna1
                .Width = 330
                .HeaderText = _DG("09070502")
                .MappingName = "DENOMINAZIONE"
                .ReadOnly = True
            End With
            stileTabella.GridColumnStyles.Add(colonna1)
            '
            _gridTurni.TableStyles.Clear()
            _gridTurni.TableStyles.Add(stileTabella)
            '
        Catch oEX As System.Exception
            MSG_ERR(TraceErr(oEX, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    '	----------------------------------------------------------------------------------------------------------
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch oEX As System.Exception
            MSG_ERR(TraceErr(oEX, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    '	----------------------------------------------------------------------------------------------------------
    Private Sub CaricaTesti()
        Try
            With Me
                ' The title is the localized text with three leading spaces.
                .Text = "   " & _DG("09070001")
            End With
        Catch oEX As System.Exception
            MSG_ERR(TraceErr(oEX, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim xForm As A012_Scontrino
        Dim infoTurno As Turno
        Try
            '
            If Not _codiceTurno.Equals("") And Not _denominazioneTurno.Equals("") Then
                infoTurno.codice = _codiceTurno
                infoTurno.denominazione = _denominazioneTurno
                infoTurno.orafine = ""
                infoTurno.orainizio = ""
                infoTurno.password = ""
                ' The Turno is assigned through the caller's Turno property, which is how the
                ' selection leaves this form.
                xForm = CType(_chiamante, A012_Scontrino)
                xForm.Turno = infoTurno
            End If
            '
        Catch oEX As System.Exception
            MSG_ERR(TraceErr(oEX, _VG_errRoot, , , _VG_errMode), True)
        End Try
        '
    End Sub
    '	----------------------------------------------------------------------------------------------------------
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        '	----------------------------------------------------------------------
        '	CHIUSURA FORM
        '	----------------------------------------------------------------------
        '	IN		:	WINDOWS
        '	OUT		:	-
        '	----------------------------------------------------------------------
        Try
            ' The rescale helper is released here. A false result from Clean_GC is turned into an
            ' exception so that it is reported like any other error.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not Clean_GC() Then
                Throw New System.Exception(Libreria_Impostazioni.ERROR_CLEAR_HM)
            End If
        Catch oEX As System.Exception
            MSG_ERR(TraceErr(oEX, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    '	----------------------------------------------------------------------------------------------------------
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        '	----------------------------------------------------------------------
        '	CHIUSURA FORM SENZA SELEZIONE
        '	----------------------------------------------------------------------
        '	IN		:	WINDOWS
        '	OUT		:	-
        '	----------------------------------------------------------------------
        Try
            ' Closing here leaves both selection fields empty, so Me_Closing does not update the
            ' caller.
            Me.Close()
            '
        Catch oEX As System.Exception
            MSG_ERR(TraceErr(oEX, _VG_errRoot, , , _VG_errMode), True)
        End Try
        '
    End Sub
    '----------------------------------------------------------------------------------------------------------
    Private Sub FillGrid()
        Dim command As SqlCommand = Nothing
        Try
            ' The connection object is created once and reused, while its connection string is set
            ' again on every call.
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection()
            _conn.Open()
            ' ----------------------------------------------------------------------------------
            ' RICERCA TURNI
            ' ----------------------------------------------------------------------------------
            command = _conn.CreateCommand
            With command
                .CommandText = "SP_SELECT_TURNI"
                .CommandType = CommandType.StoredProcedure
                ' @prefx is always sent as an empty NVarChar(100), so the procedure receives no
                ' filter value from this form.
                AddParameter(command, "@prefx", System.Data.ParameterDirection.Input, "", System.Data.SqlDbType.NVarChar, 100)
            End With
            ' ----------------------------------------------------------------------------------
            _da = New SqlDataAdapter(command)
            ' Fill creates the TURNI table, or appends to it when it already exists. Because the
            ' DataSet is never cleared, calling FillGrid a second time would add the rows again.
            _da.Fill(_ds, "TURNI")
        Catch ex As Exception
            '
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            '
        Finally
            ' CheckConnection runs in Finally, so it is reached both after a successful fill and
            ' after an error.
            CheckConnection(_conn)
        End Try
    End Sub
    '----------------------------------------------------------------------------------------------------------
    Private Sub _gridTurni_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridTurni.MouseDown
        Dim xHit As DataGrid.HitTestInfo
        Dim xRow As Integer
        Dim xDT As DataTable
        Dim xRws As Integer
        Try
            ' HitTest reports row -1 for the header and for empty space, which the range check
            ' below rejects.
            xHit = _gridTurni.HitTest(e.X, e.Y)
            xRow = xHit.Row
            ' The type is compared by its name, so the selection logic only runs when the grid is
            ' bound directly to a DataTable.
            If _gridTurni.DataSource.GetType.ToString = "System.Data.DataTable" Then
                xDT = CType(_gridTurni.DataSource, DataTable)
                xRws = xDT.DefaultView.Count
                '
                If xRow > -1 And xRow < xRws Then
                    _codiceTurno = xDT.DefaultView(xRow).Item("CODICE")
                    _denominazioneTurno = xDT.DefaultView(xRow).Item("DENOMINAZIONE")
                    ' Closing raises Me_Closing, which passes the stored code and name to the
                    ' caller.
                    Me.Close()
                End If
            End If
            '
        Catch oEX As System.Exception
            MSG_ERR(TraceErr(oEX, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
End Class
