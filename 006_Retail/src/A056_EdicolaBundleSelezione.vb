' Shows a caller-supplied table of bundles in a read-only grid and closes as soon as the user
' clicks a data row, keeping that row's CODICE value for the caller. The constructor styles the
' grid for the table's name before binding the table. It also attaches the form to the MDI
' container when one is given and sets up proportional rescaling. After the form closes, the
' caller reads CodiceBoundle. It holds the chosen code, or an empty string if the form was closed
' without a row being clicked. Every handler sends exceptions to MSG_ERR through TraceErr instead
' of letting them propagate.
Option Explicit On
Option Strict On
Imports ElriTor
Imports ElriTor.GestioneErrori
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneProcedure
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneMemoria
Imports ElriTor.GestioneDate
Imports ElriTor.GestioneColoriApplicativo
Imports ElriTor.GestioneControlliApplicativo
Public Class A056_EdicolaBundleSelezione
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A056_EdicolaBundleSelezione"
    Private Const MSGPREFX As String = "0503"
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    Private _conn As SqlClient.SqlConnection
    Private _ds As DataSet
    Private _da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Code of the clicked bundle. It stays empty until a click lands on a valid row.
    ''' </summary>
    Private _codBoundle As String

#Region " - EVENTI FORM -"
    ''' <summary>
    ''' tabellaBoundle is expected to expose CODICE, TITOLO, DATAFINE and PERPETUA columns, because
    ''' the grid style and the click handler refer to them by name.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal tabellaBoundle As DataTable)
        Try
            InitializeComponent()

            ' The style is keyed on the table's TableName. If it did not match the bound table,
            ' the grid would fall back to default columns and the hidden code column would become
            ' visible.
            FormattaGriglia(tabellaBoundle.TableName)
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 910
                .Height = 460
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25@), .Font.Style)

                .Location = New Point(50, 50)

                ' Without an MDI container the offsets are zeroed, so the rescaling below uses
                ' only the base title and border sizes.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' Rescaling is computed against a 1024x768 reference layout for a 910x460 form. The
            ' MDI offsets are added to the title height and border width.
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 910, 460)

            CaricaImmagini()
            CaricaTesti()

            _ds = New DataSet
            With Me
                ' Starting from an empty code means closing the form by any other route returns ""
                ' to the caller.
                ._codBoundle = ""

                ._gridData.DataSource = tabellaBoundle
            End With

        Catch ex As Exception
            MSG_ERR((TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)), True)
        End Try
    End Sub

    Private Sub FormattaGriglia(ByVal mappingName As String)
        Try
            Dim tsGRIGLIAROWS As New DataGridTableStyle
            With tsGRIGLIAROWS
                .MappingName = mappingName
                StileGrigliaGeneralizzato(tsGRIGLIAROWS)

                Dim CODICE As New DataGridTextBoxColumn
                With CODICE
                    ' A zero width hides the code from the user, but the column stays in the bound
                    ' rows so the click handler can read it.
                    .Width = 0
                    .HeaderText = _DG("05030501")
                    .MappingName = "CODICE"
                    .ReadOnly = True
                End With
                With tsGRIGLIAROWS
                    .GridColumnStyles.Add(CType(CODICE, DataGridColumnStyle))
                End With

                Dim TITOLO As New DataGridTextBoxColumn
                With TITOLO
                    .Width = 680
                    .HeaderText = _DG("05030502")
                    .MappingName = "TITOLO"
                    .ReadOnly = True
                End With
                With tsGRIGLIAROWS
                    .GridColumnStyles.Add(CType(TITOLO, DataGridColumnStyle))
                End With

                Dim DATAFINE As New DataGridTextBoxColumn
                With DATAFINE
                    .Width = 100
                    .HeaderText = _DG("05030503")
                    .MappingName = "DATAFINE"
                    .ReadOnly = True
                End With
                With tsGRIGLIAROWS
                    .GridColumnStyles.Add(CType(DATAFINE, DataGridColumnStyle))
                End With

                Dim PERPETUA As New DataGridTextBoxColumn
                With PERPETUA
                    .Width = 120
                    .HeaderText = _DG("05030504")
                    .MappingName = "PERPETUA"
                    .ReadOnly = True
                End With
                With tsGRIGLIAROWS
                    .GridColumnStyles.Add(CType(PERPETUA, DataGridColumnStyle))
                End With

            End With

            With _gridData
                ' Clearing first leaves this as the grid's only table style, even if the method is
                ' called again.
                .TableStyles.Clear()
                .TableStyles.Add(tsGRIGLIAROWS)
            End With

        Catch ex As Exception
            MSG_ERR((TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)), True)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            MSG_ERR((GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me

            End With
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try

        Catch ex As Exception
            MSG_ERR((GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            With Me
                ' The rescale helper is released here, after the form is closed. A false result
                ' from Clean_GC is turned into an exception and reported the same way as any other
                ' error.
                ._CLSrescaleForm.Dispose()
                ._CLSrescaleForm = Nothing
            End With
            If Not GestioneMemoria.Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If
        Catch ex As Exception
            MSG_ERR((GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)), True)
        End Try
    End Sub

#End Region

#Region " - EVENTI CONTROLLI -"

    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Me.Close()

        Catch ex As Exception
            MSG_ERR((GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)), True)
        End Try
    End Sub

    ''' <summary>
    ''' Selection happens on mouse down, not on double click. A single press on a data cell picks
    ''' the bundle and closes the form.
    ''' </summary>
    Private Sub _gridData_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridData.MouseDown
        Dim livelloAutorizzativo As Short = 0
        Try

            Dim hti As DataGrid.HitTestInfo = _gridData.HitTest(e.X, e.Y)

            Dim riga As Integer
            Dim colonna As Integer

            riga = hti.Row
            colonna = hti.Column

            ' HitTest returns column -1 for areas outside the cells, such as the row headers or
            ' empty grid space, and those clicks are ignored.
            If colonna = -1 Then Exit Sub

            Dim tabellaAppoggio As New DataTable

            ' The type name is compared as a string. Selection therefore happens only when the
            ' data source's runtime type is exactly System.Data.DataTable.
            If _gridData.DataSource.GetType.ToString.Equals("System.Data.DataTable") Then
                tabellaAppoggio = CType(_gridData.DataSource, DataTable)
                With tabellaAppoggio
                    ' The row must be between 0 and Rows.Count - 1. For example, with 3 rows a
                    ' click on the column header gives -1 and exits, while a click on the last row
                    ' gives 2 and is accepted.
                    If Not (riga > -1 And riga < tabellaAppoggio.Rows.Count) Then
                        Exit Sub
                    End If
                    ' The code is stored before Close, so it is already set when the caller
                    ' resumes after the form closes.
                    _codBoundle = .Rows(riga)("CODICE").ToString
                    Me.Close()
                End With
            End If

            tabellaAppoggio.Dispose()
        Catch ex As Exception
            MSG_ERR((TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)), True)
        End Try
    End Sub

    ''' <summary>
    ''' Read by the caller once the form has closed. It returns "" when no row was chosen.
    ''' </summary>
    Public ReadOnly Property CodiceBoundle() As String
        Get
            Return _codBoundle
        End Get
    End Property
#End Region


End Class
