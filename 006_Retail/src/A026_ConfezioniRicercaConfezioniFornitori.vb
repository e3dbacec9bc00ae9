' Shows, in a read-only grid, the supplier records for one packaging code, loaded through the
' stored procedure SP_SELECT_CONFEZIONI_FORNITORI. The constructor styles the grid, attaches the
' form to its MDI container and rescaler, and loads the caption. It then stores the code and calls
' QueryOnLoad, which fills the DataSet table that the grid style maps to. A left click on a row
' copies supplier code, supplier and price into the calling A027_Confezioni form. A right click
' opens A031_Multifornitori modally, prefilled from the row. On close the rescaler is disposed and
' Clean_GC runs.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms

Imports ElriTor
Imports ElriTor.Values
Imports ElriTor.GestioneFinestre
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Libreria_Impostazioni


Public Class A026_ConfezioniRicercaConfezioniFornitori

#Region "COSTANTI"

    Private Const NOMEFORM As String = "A026_ConfezioniRicercaConfezioniFornitori"
    ''' <summary>
    ''' Every _DG text key used by this form begins with this prefix, for example 00540501 for the
    ''' first column header.
    ''' </summary>
    Private Const MSGPREFX As String = "0054"

#End Region

#Region "VARIABILI"

#End Region

#Region "DICHIARAZIONI ED INIZIALIZZAZIONI"

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' These offsets are added to the title height and border width passed to the rescaler, so the
    ''' form allows for the MDI container's chrome.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    Private _codConfezione As String
    Private _conn As SqlConnection
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    Private _codazienda As String

    ''' <summary>
    ''' Order matters: the grid style must exist before data is bound, and _codConfezione and _ds
    ''' must be set before QueryOnLoad runs.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal codArt As String, ByVal codazienda As String)
        MyBase.New()

        Try

            'Nota: la chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            ' Inizializzazione griglia
            FormattaGriglia()

            ' referenziazione a chi mi ha chiamato
            _chiamante = chiamante

            ' riferimento al contenitore MDI
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 822
                .Height = 390
                .Font = New System.Drawing.Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(101, 174)
                ' Without an MDI container the form is shown on its own, so the offsets are zeroed
                ' and the rescaler adds nothing for container chrome.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' Reference screen 1024x768 and design size 822x390, the same size set on the form
            ' just above.
            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 822, 390)

            ' Carica risorse (immagini di sfondo, di intestazione, altre)
            CaricaImmagini()

            ' Carica testi
            CaricaTesti()

            '*** Test utile 
            If (_VG_errMode = 144) Then
            End If


            ' Inizializzazione variabili e oggetti

            _codConfezione = codArt
            _codazienda = codazienda

            ' QueryOnLoad clears _ds.Tables as its first step, so the DataSet must exist before it
            ' is called.
            _ds = New DataSet

            ' carica dati
            QueryOnLoad()

        Catch ex As Exception
            ' Any exception here is only reported, so the form is still constructed, possibly
            ' without data.
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

#End Region

#Region "METODI"

    ' Formatta griglia
    Private Sub FormattaGriglia()

        Dim tsconf As DataGridTableStyle
        Dim tscolCodArt, tscolCodArtFornitore, tscolDescrizione, tscolNomeBreve, tscolPrezzo, tscolGiorno, tscolMese, tscolAnno As DataGridTextBoxColumn

        Try

            ' MappingName must equal the DataTable name created in QueryOnLoad, or the DataGrid
            ' ignores this style and shows default columns.
            tsconf = New DataGridTableStyle
            With tsconf
                .MappingName = "CONFEZIONI_FORNITORI"
                ' Colora la griglia
                StileGrigliaGeneralizzato(tsconf)
            End With

            ' Despite its variable name, this column shows DENOMINAZIONE.
            tscolCodArt = New DataGridTextBoxColumn
            With tscolCodArt
                .MappingName = "DENOMINAZIONE"
                .HeaderText = _DG("00540501")
                .Width = 150
                .ReadOnly = True
            End With
            tsconf.GridColumnStyles.Add(tscolCodArt)

            tscolCodArtFornitore = New DataGridTextBoxColumn
            With tscolCodArtFornitore
                .MappingName = "CODCONFFORNITORE"
                .HeaderText = _DG("00540502")
                .Width = 120
                .ReadOnly = True
            End With
            tsconf.GridColumnStyles.Add(tscolCodArtFornitore)

            tscolDescrizione = New DataGridTextBoxColumn
            With tscolDescrizione
                .MappingName = "DESCRIZIONE"
                .HeaderText = _DG("00540503")
                .Width = 118
                .ReadOnly = True
            End With
            tsconf.GridColumnStyles.Add(tscolDescrizione)

            tscolNomeBreve = New DataGridTextBoxColumn
            With tscolNomeBreve
                .MappingName = "NOMEBREVE"
                .HeaderText = _DG("00540504")
                .Width = 150
                .ReadOnly = True
            End With
            tsconf.GridColumnStyles.Add(tscolNomeBreve)

            tscolPrezzo = New DataGridTextBoxColumn
            With tscolPrezzo
                .MappingName = "PREZZO"
                .HeaderText = _DG("00540505")
                .Width = 70
                .ReadOnly = True
            End With
            tsconf.GridColumnStyles.Add(tscolPrezzo)

            tscolGiorno = New DataGridTextBoxColumn
            With tscolGiorno
                .MappingName = "GIORNO"
                .HeaderText = _DG("00540506")
                .Width = 70
                .ReadOnly = True
            End With
            tsconf.GridColumnStyles.Add(tscolGiorno)

            tscolMese = New DataGridTextBoxColumn
            With tscolMese
                .MappingName = "MESE"
                .HeaderText = _DG("00540507")
                .Width = 70
                .ReadOnly = True
            End With
            tsconf.GridColumnStyles.Add(tscolMese)

            tscolAnno = New DataGridTextBoxColumn
            With tscolAnno
                .MappingName = "ANNO"
                .HeaderText = _DG("00540508")
                .Width = 70
                .ReadOnly = True
            End With
            tsconf.GridColumnStyles.Add(tscolAnno)


            ' Clearing first keeps a single style; adding a second style with the same MappingName
            ' would throw.
            With _gridDati
                .TableStyles.Clear()
                .TableStyles.Add(tsconf)
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaImmagini()

        Try

            With Me
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()

        Try

            With Me
                ' Carica stringa di intestazione
                .Text = "   " & _DG("00540001")

            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "GESTIONE EVENTI SU FORM"

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ' Garbage collection
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try

            ' Releases the rescaler created in the constructor; Clean_GC returning False is turned
            ' into an exception so it gets reported.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "GESTIONE EVENTI SU CONTROLLI"

    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            ' Closing raises Me.Closing and then Me.FormClosed, which releases the rescaler.
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "QUERY"

    Private Sub QueryOnLoad()

        Dim cmd As SqlCommand = Nothing

        Try
            ' Nested Try blocks: the inner Catch reports errors, and the outer Finally runs
            ' CheckConnection in every case, including the early Exit Sub.
            Try

                ' Per sicurezza
                _ds.Tables.Clear()
                ' The table is recreated on each call, so a reload never adds rows on top of old
                ' ones.
                _ds.Tables.Add(New DataTable("CONFEZIONI_FORNITORI"))

                ' Apro connessione
                If IsNothing(_conn) Then _conn = New SqlConnection
                _conn.ConnectionString = getStringConnection()
                _conn.Open()

                '*** command
                cmd = _conn.CreateCommand()
                With cmd
                    .CommandText = "SP_SELECT_CONFEZIONI_FORNITORI"
                    .CommandType = CommandType.StoredProcedure

                    ' In VB, Nothing compares equal to "", so a missing code also shows the
                    ' warning. The sub then exits before filling, and the grid's DataSource stays
                    ' unset.
                    If (Not _codConfezione = "") Then
                        ' The code is sent as NVarChar with size 16.
                        AddParameter(cmd, "@code", ParameterDirection.Input, _codConfezione, SqlDbType.NVarChar, 16)
                    Else
                        MSG_ERR(WARNING_ON_RICERCAARTICOLIFORNITORIFORM, True)
                        Exit Sub
                    End If

                End With
                _da = New SqlDataAdapter(cmd)
                ' Fill adds the result rows to the existing CONFEZIONI_FORNITORI table created
                ' above.
                _da.Fill(_ds, "CONFEZIONI_FORNITORI")

                ' Binding the named table lets the grid style built in FormattaGriglia apply to
                ' it.
                _gridDati.DataSource = _ds.Tables("CONFEZIONI_FORNITORI")

            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            End Try

        Finally
            ' Richiudo sempre connessione
            CheckConnection(_conn)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Mouse clicks on data cells act on the row under the pointer; clicks on headers or empty
    ''' space are ignored.
    ''' </summary>
    Private Sub _gridDati_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridDati.MouseDown
        Dim hti As DataGrid.HitTestInfo
        Dim selectedrow As Integer
        Dim count As Integer
        Dim dt As DataTable
        Dim frmMultifornitori As A031_Multifornitori

        Try
            hti = _gridDati.HitTest(e.X, e.Y)
            ' HitTest returns Column -1 when the point is not on a cell, such as a header or the
            ' background.
            If hti.Column = -1 Then
                Exit Sub
            Else
                selectedrow = hti.Row
                If _gridDati.DataSource.GetType.ToString = "System.Data.DataTable" Then
                    dt = ((_gridDati.DataSource))
                    ' hti.Row is an index into the sorted view, so it is checked against the
                    ' view's row count.
                    count = dt.DefaultView.Count

                    ' Switch sul tasto premuto
                    If selectedrow > -1 And selectedrow < count Then
                        ' Converts the view index to the table index so sorting does not pick the
                        ' wrong record. For example, if sorting puts table row 3 first, a click on
                        ' view row 0 gives selectedrow 3.
                        selectedrow = dt.Rows.IndexOf(dt.DefaultView(selectedrow).Row)
                        Select Case e.Button
                            Case MouseButtons.Right
                                ' The dialog gets this form as caller, no MDI container and the
                                ' row's CODCONFEZIONE; its fields are filled from the same row
                                ' before it is shown.
                                frmMultifornitori = New A031_Multifornitori(Me, Nothing, Nothing, Nothing, dt.Rows(selectedrow)("CODCONFEZIONE").ToString)
                                With frmMultifornitori
                                    WriteTextValue(._txtCodArticolo, dt.Rows(selectedrow)("CODCONFEZIONE"))
                                    WriteTextValue(._txtDescrizioneArticolo, dt.Rows(selectedrow)("DENOMINAZIONE"))
                                    ' The combo selects an item only if one equals the row's
                                    ' DESCRIZIONE value.
                                    ._cmbFornitori.SelectedItem = dt.Rows(selectedrow)("DESCRIZIONE")
                                    WriteTextValue(._txtCodArtFornitore, dt.Rows(selectedrow)("CODCONFFORNITORE"))
                                    WriteTextValue(._txtNomeBreve, dt.Rows(selectedrow)("NOMEBREVE"))
                                    WriteTextValue(._txtPrezzo, dt.Rows(selectedrow)("PREZZO"))
                                    ._txtCodArtFornitore.SelectAll()
                                    ._bnInserisce.Text = _DG("00540509")
                                    ._bnAnnulla.Text = _DG("00540510")
                                    ' The dialog is modal, so Dispose runs only after the user
                                    ' closes it.
                                    .ShowDialog(Me)
                                    .Dispose()
                                End With

                            Case MouseButtons.Left

                                ' CType throws InvalidCastException if the caller is not an
                                ' A027_Confezioni; the Catch below then reports it.
                                With CType(_chiamante, A027_Confezioni)
                                    WriteTextValue(._txtCodConfFornitore, dt.Rows(selectedrow)("CODCONFFORNITORE"))
                                    WriteTextValue(._txtFornitore, dt.Rows(selectedrow)("DESCRIZIONE"))
                                    WriteTextValue(._txtPrezzoAcquisto, dt.Rows(selectedrow)("PREZZO"))
                                End With

                        End Select

                    End If

                End If

            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
End Class
