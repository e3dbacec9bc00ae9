' A form that runs the stored procedure SP_SELECT_LISTA_ARTICOLI_RALRETOR_IMPORTATI for a chosen
' import date and category filter, shows the rows in a grid and shows the procedure's three output
' totals in text boxes. The constructor builds the grid columns, fixes the form size, attaches a
' scaling helper and loads the localized captions. The Execute button derives a filter code from
' two checkboxes, fills a DataSet, rebinds the grid and reads the output parameters. The Preview
' button derives the same code, fetches its own copy of the data through GetDatiForReportRalretor
' and shows it in a modal report viewer. Closing the form disposes the scaling helper and asks for
' memory cleanup.
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneMemoria
Imports ElriTor.GestioneDB
Imports ElriTor.OLD_FUNCTION
''' <summary>
''' Every routine below catches its own exceptions and passes them to MSG_ERR through TraceErr, so a
''' failure shows a message and leaves the form open instead of reaching the caller.
''' </summary>
Public Class A053_EdicolaImportazioniRalretor

#Region "Dichiarazioni"

    ''' <summary>
    ''' Created at the end of the constructor and disposed in FormClosed; no other code here touches
    ''' it.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing 'CLS per il ridimensionamento del form 

    Private Const NOMEFORM As String = "A053_EdicolaImportazioniRalretor"
    ''' <summary>
    ''' Every text key passed to _DG in this form begins with these same four digits.
    ''' </summary>
    Private Const MSGPREFX As String = "0038"

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' Both offsets are added to the global title and border sizes given to the scaling helper, and
    ''' are forced to zero when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    ''' <summary>
    ''' These field initializers call _DG before the constructor body runs, so the text lookup must
    ''' already be usable when the form is created.
    ''' </summary>
    Private INTESTAZIONE_MESSAGGI As String = _DG("00380501")
    Private RICHIESTA_MESSAGGI As String = _DG("00380502")

    ''' <summary>
    ''' Evento generato al click di uno dei bottoni dei report 
    ''' </summary>
    Public Event onClickBnReport_ralretor(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Holds the filter code (1, 2 or 3) computed by the last Execute or Preview click.
    ''' </summary>
    Dim _filtro As Integer = 0
#End Region

    Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, _
                                                                   ByVal offsetMDIY As Decimal)
        ' FormattaGriglia works on _dgv_lista, which InitializeComponent creates, so these two
        ' calls must stay in this order.
        Try

            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
            FormattaGriglia()


            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY


            With Me


                ' The size is set before the scaling helper is built, and the same 946x610 pair is
                ' passed to it as its last two arguments, together with a 1024x768 reference.
                .Width = 946
                .Height = 610
                ' Only the size changes to 8.25; the family and style of the current font are
                ' kept.
                .Font = New Font(.Font.FontFamily, _
                                 Convert.ToSingle(8.25D), _
                                 .Font.Style)
                .Location = New Point(0, 0)
                ' With a container the form becomes an MDI child; without one the offsets are
                ' zeroed, so the helper sees only the global title and border values.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With


            Me._CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _
                                     _VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _
                                     _VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _
                                     _VG_SCALING_bordoHeightFTW, _
                                     _VG_SCALING_offsetFonts, _
                                     _VG_SCALING_antisbordo, _
                                     946, 610)

            '----------------------------------------------

            Call CaricaImmagini()

            '----------------------------------------------

            Call CaricaTesti()

            '----------------------------------------------

            If _VG_errMode = 144 Then
            End If

            Me.Refresh()
            ' The date picker starts at the current date and time, and focus goes to Execute so
            ' the list can be run at once.
            _dtp_data_import.Value = Now
            _bn_esegui.Focus()


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the grid columns from scratch, so it can run both at construction and after each
    ''' new DataSource. Each DataPropertyName must match a column name returned by
    ''' SP_SELECT_LISTA_ARTICOLI_RALRETOR_IMPORTATI. Otherwise the column stays empty.
    ''' </summary>
    Private Sub FormattaGriglia()
        Try
            With _dgv_lista
                ' Clearing first removes any columns left from an earlier call or generated by
                ' data binding, so each call leaves exactly the nine columns below.
                .Columns.Clear()
                ' Rows alternate between silver and light pink.
                .DefaultCellStyle.BackColor = Color.Silver
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightPink
                .RowHeadersVisible = False
            End With

            Dim Dgc1 As DataGridViewTextBoxColumn
            Dim Dgc2 As DataGridViewTextBoxColumn
            Dim Dgc3 As DataGridViewTextBoxColumn
            Dim Dgc4 As DataGridViewTextBoxColumn
            Dim Dgc5 As DataGridViewTextBoxColumn
            Dim Dgc6 As DataGridViewTextBoxColumn
            Dim Dgc7 As DataGridViewTextBoxColumn
            Dim Dgc8 As DataGridViewTextBoxColumn
            Dim Dgc9 As DataGridViewTextBoxColumn

            ''In Tabelle nella colonna 'datapubblicazione' è salvata la data di importazione dell'articolo
            ''In Tabelle nella colonna 'permanenza' è salvata la data di scadenza dell'articolo


            'GIACENZA INIZIALE
            Dgc1 = New DataGridViewTextBoxColumn
            With Dgc1
                .HeaderText = _DG("00380503")
                .DataPropertyName = "GIACENZAINIZIALE"
                .Name = "GIACENZAINIZIALE"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                ' False converts to 0, which is DataGridViewColumnSortMode.NotSortable, so a
                ' header click never reorders rows; every column here is set the same way.
                .SortMode = False
                .ReadOnly = True
            End With

            'GIACENZA ATTUALE
            Dgc2 = New DataGridViewTextBoxColumn
            With Dgc2
                .HeaderText = _DG("00380504")
                .DataPropertyName = "GIACENZAATTUALE"
                .Name = "GIACENZAATTUALE"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .SortMode = False
                .ReadOnly = True
            End With

            'Titolo
            Dgc7 = New DataGridViewTextBoxColumn
            With Dgc7
                .HeaderText = _DG("00380505")
                .DataPropertyName = "titolo"
                .Name = "titolo"
                .Width = 250
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .SortMode = False
                .ReadOnly = True

            End With

            'Sottotitolo
            Dgc8 = New DataGridViewTextBoxColumn
            With Dgc8
                .HeaderText = _DG("00380506")
                .DataPropertyName = "sottotitolo"
                .Name = "sottotitolo"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .SortMode = False
                .ReadOnly = True
            End With

            'Barcode Ingresso
            Dgc4 = New DataGridViewTextBoxColumn
            With Dgc4
                .HeaderText = _DG("00380507")
                .DataPropertyName = "barcode"
                .Name = "barcode"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .SortMode = False
                .ReadOnly = True
            End With

            'Barcode Uscita
            Dgc9 = New DataGridViewTextBoxColumn
            With Dgc9
                .HeaderText = _DG("00380508")
                .DataPropertyName = "barcodeuscita"
                .Name = "barcodeuscita"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .SortMode = False
                .ReadOnly = True
            End With

            'Prezzo Vendita
            Dgc5 = New DataGridViewTextBoxColumn
            With Dgc5
                .HeaderText = _DG("00380509")
                .DataPropertyName = "prezzovendita"
                .Name = "prezzovendita"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .SortMode = False
                .ReadOnly = True
            End With

            'data di pubblicazione 
            Dgc3 = New DataGridViewTextBoxColumn
            With Dgc3
                .HeaderText = _DG("00380510")
                .DataPropertyName = "datapubblicazione"
                .Name = "datapubblicazione"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .SortMode = False
                .ReadOnly = True
            End With

            'Permanenza 
            Dgc6 = New DataGridViewTextBoxColumn
            With Dgc6
                .HeaderText = _DG("00380511")
                .DataPropertyName = "permanenza"
                .Name = "permanenza"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .SortMode = False
                .ReadOnly = True
            End With

            ' The grid shows columns in this add order, not in the order of the Dgc numbers: both
            ' stock columns, title, subtitle, both barcodes, price, then the two dates.
            With _dgv_lista
                .Columns.Add(Dgc1)
                .Columns.Add(Dgc2)
                .Columns.Add(Dgc7)
                .Columns.Add(Dgc8)
                .Columns.Add(Dgc4)
                .Columns.Add(Dgc9)
                .Columns.Add(Dgc5)
                .Columns.Add(Dgc3)
                .Columns.Add(Dgc6)
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub CaricaTesti()
        Try
            With Me
                ' The window title is the localized text with three leading spaces.
                .Text = "   " + _DG("00380001")
                ._bn_esegui.Text = _DG("00380002")
                ._bnAnteprima.Text = _DG("00380003")
                ._bn_esci.Text = _DG("00380004")
                ._gb_filtri.Text = _DG("00380005")
                ._gb_totali.Text = _DG("00380006")
                ._gb_lista.Text = _DG("00380007")
                ._lbl_data_import.Text = _DG("00380009")
                ._lbl_ntestate.Text = _DG("00380010")
                ._lbl_ncopie.Text = _DG("00380011")
                ._lbl_totalevendite.Text = _DG("00380012")
                ._chk_quotidiani.Text = _DG("00380013")
                ._chk_illustrati.Text = _DG("00380014")
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing ' evento invocato prima della chiusura
        Try


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after any close, including the one from the exit button.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            ''dispose del ridimensionamento

            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            ''pulizia della memoria
            If Not Clean_GC() Then
                ' This Throw lands in the Catch just below, so a failed cleanup shows only as an
                ' error message and the close itself goes ahead.
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bn_esci.Click
        Try
            ' Close raises Closing and then FormClosed, where the cleanup happens.
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bn_esegui_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bn_esegui.Click
        Dim Cn As New SqlConnection
        Dim Cmd As SqlCommand = Nothing
        Dim dsBase As New DataSet
        Dim daBase As SqlDataAdapter
        Try

            Cursor.Current = Cursors.WaitCursor

            Dim check As Integer = 0

            ' Worked cases: both boxes checked gives 3; only illustrati gives 2; only quotidiani
            ' or neither gives 1.
            If _chk_illustrati.Checked = True And _chk_quotidiani.Checked = True Then
                check = 3
            ElseIf _chk_illustrati.Checked = True And _chk_quotidiani.Checked = False Then
                check = 2
            Else
                check = 1

            End If

            ' The report preview sets this value again from the current checkboxes before it runs
            ' its own query.
            _filtro = check


            If IsNothing(Cn) Then
                Cn = New SqlConnection
            End If


            ' Each click opens a new connection to the Retail database, and the Finally block
            ' below gets it back.
            Cn.ConnectionString = getStringConnection(Values.Applicativo.Retail)

            Cn.Open()


            Dim par_tot_testate As SqlParameter = Nothing
            Dim par_tot_copie As SqlParameter = Nothing
            Dim par_tot_vendite As SqlParameter = Nothing

            Cmd = Cn.CreateCommand

            With Cmd
                .CommandText = "SP_SELECT_LISTA_ARTICOLI_RALRETOR_IMPORTATI"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                ' @check receives the code from above and @data the picker value; as SmallDateTime
                ' it is stored without seconds.
                OLD_FUNCTION.AddParameter(Cmd, "@check", ParameterDirection.Input, check, SqlDbType.Int, 0)
                OLD_FUNCTION.AddParameter(Cmd, "@data", ParameterDirection.Input, _dtp_data_import.Value, SqlDbType.SmallDateTime, 0)
                ' The procedure sets these three outputs; the two Int outputs start at 0.
                par_tot_testate = OLD_FUNCTION.AddParameter(Cmd, "@tot_testate", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                par_tot_copie = OLD_FUNCTION.AddParameter(Cmd, "@tot_copie", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                par_tot_vendite = GetParDecimal_OUT("@tot_vendite", 0D, 18, 9, 0)
                .Parameters.Add(par_tot_vendite)
            End With



            If dsBase.Tables.Contains("Lista") Then dsBase.Tables("Lista").Rows.Clear()
            daBase = New SqlDataAdapter(Cmd)
            If Not dsBase.Tables.Contains("Lista") Then dsBase.Tables.Add(New DataTable("Lista"))
            ' Fill runs the command on the already open connection and reads the whole result
            ' before returning. ADO.NET fills output parameters only once that result has been
            ' read, so the totals must be read after this line.
            daBase.Fill(dsBase, "Lista")

            ' Mono's grid keeps the columns it generates past FormattaGriglia's Columns.Clear(): there it generates none
            If Type.GetType("Mono.Runtime") IsNot Nothing Then _dgv_lista.AutoGenerateColumns = False
            ' The new table is bound first and the columns are rebuilt afterwards, so the nine
            ' named columns attach to the Lista fields by DataPropertyName.
            Me._dgv_lista.DataSource = dsBase.Tables("Lista")
            FormattaGriglia()

            ' The parameter values are Objects; assigning them to Text relies on VB's implicit
            ' conversion to String.
            _txt_ncopie.Text = par_tot_copie.Value
            _txt_ntestate.Text = par_tot_testate.Value
            _txt_totalevendite.Text = par_tot_vendite.Value

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Runs whether the query succeeded or threw, so the connection opened above is always
            ' handed to CheckConnection.
            CheckConnection(Cn)
        End Try

    End Sub

    Private Sub _bnAnteprima_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnteprima.Click
        Try

            Cursor.Current = Cursors.WaitCursor


            Dim setDatiP As New DataSet("SETDATI")

            ' Same mapping as in Execute, recomputed here so the report follows the current
            ' checkboxes even if Execute was never pressed.
            _filtro = If(_chk_illustrati.Checked And _chk_quotidiani.Checked, 3, If(_chk_illustrati.Checked, 2, 1))
            ' The report reads its data from the SETDATI DataSet, which holds the single table
            ' returned by the query.
            setDatiP.Tables.Add(GetDatiForReportRalretor(_filtro, _dtp_data_import.Value))

            Using form As New NuovaReportViewer

                ' The .rpt template is loaded from the absolute path given here; the second
                ' argument is Nothing and the last is an empty string.
                form.VisualizzaReport("C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\ReportLISTA_RALRETOR.rpt", _
                                                   Nothing, setDatiP, String.Empty)

                ' ShowDialog blocks until the viewer closes, and the Using block then disposes it.
                form.ShowDialog(Me)
            End Using


            Cursor.Current = Cursors.Default

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    
    Private Function GetDatiForReportRalretor(ByVal filtro As Integer, ByVal data As Date) As DataTable

        Dim Cn As New SqlConnection
        Dim Cmd As SqlCommand = Nothing
        Dim da As SqlDataAdapter = Nothing
        Dim Tbl As New DataTable("RPT_LISTARALRETOR")
        Try

            If IsNothing(Cn) Then
                Cn = New SqlConnection
            End If

            Cn.ConnectionString = getStringConnection(Values.Applicativo.Retail)

            Cn.Open()

            Cmd = Cn.CreateCommand

            With Cmd
                ' A timeout of 0 lets the report query run with no time limit, while Execute keeps
                ' the default timeout.
                .CommandTimeout = 0
                .CommandText = "SP_SELECT_LISTA_ARTICOLI_RALRETOR_IMPORTATI"
                .CommandType = CommandType.StoredProcedure
            End With


            Dim par_tot_testate As SqlParameter = Nothing
            Dim par_tot_copie As SqlParameter = Nothing
            Dim par_tot_vendite As SqlParameter = Nothing

            OLD_FUNCTION.AddParameter(Cmd, "@check", ParameterDirection.Input, filtro, SqlDbType.Int, 0)
            OLD_FUNCTION.AddParameter(Cmd, "@data", ParameterDirection.Input, _dtp_data_import.Value, SqlDbType.SmallDateTime, 0)
            par_tot_testate = OLD_FUNCTION.AddParameter(Cmd, "@tot_testate", ParameterDirection.Output, 0, SqlDbType.Int, 0)
            par_tot_copie = OLD_FUNCTION.AddParameter(Cmd, "@tot_copie", ParameterDirection.Output, 0, SqlDbType.Int, 0)
            par_tot_vendite = GetParDecimal_OUT("@tot_vendite", 0D, 18, 9, 0)
            Cmd.Parameters.Add(par_tot_vendite)


            da = New SqlDataAdapter(Cmd)
            
            ' The adapter uses the connection opened above and leaves it open; closing it is left
            ' to the Finally block.
            da.Fill(Tbl)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Runs on success and on failure, so the connection goes to DestroyConnection either
            ' way.
            DestroyConnection(Cn)
        End Try

        ' Return sits after the Try block, so after a caught error the caller still gets a table,
        ' with no rows if Fill failed before loading any.
        Return Tbl
    End Function

    
End Class
