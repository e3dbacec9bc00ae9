' Windows form that edits the make-up of a composite article. A parent article is chosen, its
' child articles are listed in a read-only grid, and children are added, changed or removed
' through stored procedures. The parent arrives through the ArticoloCompostoPadre or
' ArticoloCompostoPadreByCode properties, which fill the header fields and rebuild the
' ARTICOLIFIGLI table behind the grid. A new child arrives through ArticoloCompostoFiglio, while a
' click on a grid row loads an existing one; the flag _articoloFiglioInAggiornamento, set by those
' two paths, decides whether the insert button inserts or updates and whether delete acts. After
' each successful write the parent is read again by code, so the grid shows what the database
' holds rather than local edits.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports ElriTor

Public Class A032_ArticoliComposti

    ''' <summary>
    ''' Rescale helper created at the end of the constructor setup and disposed in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A032_ArticoliComposti"
    Private Const MSGPREFX As String = "0007"

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing

    ''' <summary>
    ''' Offsets of this form inside its MDI container, added to the title height and border width
    ''' passed to the rescale helper; forced to 0 when no container is given.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection
    ''' <summary>
    ''' Table behind the grid, rebuilt from _articoloCompostoPadre.articoliFigli each time a parent
    ''' is assigned; its name must match the MappingName of the table style from FormattaGriglia.
    ''' </summary>
    Private _articoliFigliTable As DataTable

    Private _articoloCompostoPadre As Values.ArticoloCompostoPadre

    ''' <summary>
    ''' Child held in the child fields, either a new one from ArticoloCompostoFiglio or a grid row
    ''' from ArticoloCompostoFiglioGiaPresente; the insert button overwrites its quantity and scrap
    ''' with the parsed text before writing.
    ''' </summary>
    Private _articoloCompostoFiglio As Values.ArticoloCompostoFiglio

    ''' <summary>
    ''' False means the child fields hold a new child and the button inserts; True means they hold a
    ''' grid row, the button updates and delete is allowed. Only
    ''' switchAggiornaInserisciArticoloFiglio changes it.
    ''' </summary>
    Private _articoloFiglioInAggiornamento As Boolean = False


#Region "Form Designer"

    ''' <summary>
    ''' Order matters: the grid style is built before the table exists, the offsets are zeroed for a
    ''' form without container before they reach the rescale helper, and captions are loaded after
    ''' that helper exists. The table is created empty and bound here only under Mono; elsewhere the
    ''' first binding happens in SincronizzaMatriceConGriglia.
    ''' </summary>
    Sub New(ByVal chiamante As System.Windows.Forms.Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try

            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
            FormattaGriglia()
            '
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI

            _offsetMDIX = offsetMDIX

            _offsetMDIY = offsetMDIY

            With Me
                '
                ' inizializzazione grafica
                '
                .Width = 849
                .Height = 602
                ' (8.25 * 100) / 100 evaluates to 8.25, so only the size is reset while the
                ' current family and style are kept.
                .Font = New Drawing.Font(.Font.FontFamily, (8.25D * 100D) / 100D, .Font.Style)
                .Location = New Point(0, 0)
                '
                ' inizializazione MDI
                '
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            '
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 849, 602)
            '
            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = Values.ErrorMode.DEBUG Then

            End If
            '
            ' STANDARD START ROUTINE
            '
            _ds = New DataSet
            ' The name ARTICOLIFIGLI must equal the MappingName set in FormattaGriglia, otherwise
            ' the grid ignores that style and shows default columns.
            _articoliFigliTable = New DataTable("ARTICOLIFIGLI")

            FormatArticoliFigliTable()
            ' Until a parent is picked the grid shows its empty table, which offers no new row (Mono's DataGrid, unbound or offering a new row in an empty table, throws when it gets or loses the focus)
            If Type.GetType("Mono.Runtime") IsNot Nothing Then _articoliFigliTable.DefaultView.AllowNew = False : _gridArticoliFigli.DataSource = _articoliFigliTable

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Builds one table style whose six column MappingNames equal the column names created in
    ''' FormatArticoliFigliTable, with fixed pixel widths. Clearing TableStyles before adding means
    ''' a repeated call never leaves two styles with the same MappingName.
    ''' </summary>
    Private Sub FormattaGriglia()

        Try

            Dim clmCodice As DataGridTextBoxColumn
            Dim clmDescrizione As DataGridTextBoxColumn
            Dim clmQuantita As DataGridTextBoxColumn
            Dim clmScarto As DataGridTextBoxColumn
            Dim clmUnita As DataGridTextBoxColumn
            Dim clmComposto As DataGridTextBoxColumn
            '
            Dim dgt As New DataGridTableStyle
            '
            With dgt
                '
                .MappingName = "ARTICOLIFIGLI"
                StileGrigliaGeneralizzato(dgt)
                '
            End With
            '
            'colonne
            '
            clmCodice = New DataGridTextBoxColumn
            With clmCodice
                .MappingName = "CODICE"
                .HeaderText = _DG("00070506")
                .Width = 100
            End With
            dgt.GridColumnStyles.Add(clmCodice)
            '
            clmDescrizione = New DataGridTextBoxColumn
            With clmDescrizione
                .MappingName = "DESCRIZIONE"
                .HeaderText = _DG("00070507")
                .Width = 300
            End With
            dgt.GridColumnStyles.Add(clmDescrizione)
            '
            clmQuantita = New DataGridTextBoxColumn
            With clmQuantita
                .MappingName = "QUANTITA"
                .HeaderText = _DG("00070508")
                .Width = 80
            End With
            dgt.GridColumnStyles.Add(clmQuantita)
            '
            clmScarto = New DataGridTextBoxColumn
            With clmScarto
                .MappingName = "SCARTO"
                .HeaderText = _DG("00070509")
                .Width = 80
            End With
            dgt.GridColumnStyles.Add(clmScarto)
            '
            clmUnita = New DataGridTextBoxColumn
            With clmUnita
                .MappingName = "UNITA"
                .HeaderText = _DG("00070510")
                .Width = 50
            End With
            dgt.GridColumnStyles.Add(clmUnita)
            '
            clmComposto = New DataGridTextBoxColumn
            With clmComposto
                .MappingName = "COMPOSTO"
                .HeaderText = _DG("00070511")
                .Width = 80
            End With
            dgt.GridColumnStyles.Add(clmComposto)
            '
            _gridArticoliFigli.TableStyles.Clear()
            _gridArticoliFigli.TableStyles.Add(dgt)
            '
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
                ' Every key used here starts with the same 0007 held in MSGPREFX; the title gets
                ' three leading spaces.
                .Text = "   " & _DG("00070001")
                '
                _bnAnnulla.Text = _DG("00070002")
                '
                _grbStrutturaArticolo.Text = _DG("00070003")
                _grbArticoloFiglio.Text = _DG("00070004")
                _grbArticoloPadre.Text = _DG("00070005")
                '
                _bnRicerca.Text = _DG("00070006")
                _lblArticoloPadre.Text = _DG("00070007")
                _bnEliminaArticoloFiglio.Text = _DG("00070008")

                _bnRicercaArticoloFiglio.Text = _DG("00070009")
                _rbCodice.Text = _DG("00070010")
                _rbDescrizione.Text = _DG("00070011")
                _rbBarCode.Text = _DG("00070012")
                ' This caption lasts only until a child is loaded, when
                ' switchAggiornaInserisciArticoloFiglio replaces it with 00070501 or 00070502.
                _bnInserisciArticoloFiglio.Text = _DG("00070013")
                _lblScarto.Text = _DG("00070014")
                _lblUDM.Text = _DG("00070015")
                _lblQuantita.Text = _DG("00070016")
                _lblArticoloFiglio.Text = _DG("00070017")

            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

#End Region

#Region "Form Events"

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Disposes the rescale helper and drops the reference; a False from Clean_GC is turned into an
    ''' exception so it is reported through the same MSG_ERR path.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            '
            If Not Clean_GC() Then Throw New Exception(ERROR_CLEAR_HM)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

#End Region

#Region "Gestione Form"

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try

            Me.Close()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Keeps the insert button's caption and the update flag in step: False gives caption 00070501
    ''' and insert mode, True gives 00070502 and update mode.
    ''' </summary>
    Private Sub switchAggiornaInserisciArticoloFiglio(ByVal aggiorna As Boolean)
        If Not aggiorna Then
            _bnInserisciArticoloFiglio.Text = _DG("00070501")
            _articoloFiglioInAggiornamento = False
        Else
            _bnInserisciArticoloFiglio.Text = _DG("00070502")
            _articoloFiglioInAggiornamento = True
        End If
    End Sub


#End Region

#Region "Delegate"



    ''' <summary>
    ''' Loads the parent by code through a Z010_RicercaGeneralizzata that is never shown, then
    ''' routes the result through ArticoloCompostoPadre so fields, grid and child area are refreshed
    ''' as for a direct assignment. There is no Try here, so an exception from the lookup reaches
    ''' the caller.
    ''' </summary>
    WriteOnly Property ArticoloCompostoPadreByCode() As String
        Set(ByVal Value As String)

            Dim ricercaGeneralizzata As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "", Nothing, Nothing, "", Nothing)

            Dim articoloPadre As New Values.ArticoloCompostoPadre

            articoloPadre = ricercaGeneralizzata.GetFullArticoloCompostoPadreByCode(Value)

            If Not IsNothing(articoloPadre) Then
                ArticoloCompostoPadre() = articoloPadre
            End If

            ricercaGeneralizzata = Nothing

        End Set
    End Property

    ''' <summary>
    ''' Ignored when Value.codice is Nothing, which leaves the current parent and grid as they were.
    ''' Otherwise the order is: store the parent, show code and description, rebuild the grid from
    ''' its children, then clear the child area.
    ''' </summary>
    WriteOnly Property ArticoloCompostoPadre() As Values.ArticoloCompostoPadre
        Set(ByVal Value As Values.ArticoloCompostoPadre)


            Try

                If Not IsNothing(Value.codice) Then

                    _articoloCompostoPadre = Value

                    WriteTextValue(_txtCodicePadre, Value.codice)
                    WriteTextValue(_txtDenominazionePadre, Value.descrizione)

                    SincronizzaMatriceConGriglia()

                    ' Nothing takes the Else branch of ArticoloCompostoFiglioGiaPresente, which
                    ' blanks the child fields and returns the button to insert mode, so a child of
                    ' the previous parent cannot stay loaded against the new one.
                    ArticoloCompostoFiglioGiaPresente = Nothing

                End If

            Catch ex As Exception

                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

            End Try

        End Set
    End Property


    ''' <summary>
    ''' Entry point for a child picked in the child search: fills the five child fields and selects
    ''' insert mode. Unselecting the grid's current row stops the grid from pointing at an existing
    ''' child while a new one is being entered. A Value with codice Nothing is ignored.
    ''' </summary>
    WriteOnly Property ArticoloCompostoFiglio() As Values.ArticoloCompostoFiglio
        Set(ByVal Value As Values.ArticoloCompostoFiglio)

            Try

                If Not IsNothing(Value.codice) Then

                    _articoloCompostoFiglio = Value

                    WriteTextValue(_txtCodiceArticoloFiglio, Value.codice)
                    WriteTextValue(_txtDenominazioneArticoloFiglio, Value.descrizione)
                    WriteTextValue(_txtQuantitaArticoloFiglio, Value.quantitaInUDMA)
                    WriteTextValue(_txtScartoArticoloFiglio, Value.scartoInUDMA)
                    WriteTextValue(_txtUnitaArticoloFiglio, Value.udmAcquisto)

                    ' (Mono's DataGrid gives row 0 as current also when the table has no rows)
                    If _gridArticoliFigli.CurrentRowIndex > -1 AndAlso (Type.GetType("Mono.Runtime") Is Nothing OrElse _articoliFigliTable.Rows.Count > 0) Then
                        _gridArticoliFigli.UnSelect(_gridArticoliFigli.CurrentRowIndex)
                    End If

                    switchAggiornaInserisciArticoloFiglio(False)

                End If

            Catch ex As Exception

                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

            End Try

        End Set
    End Property

    ''' <summary>
    ''' Used for a child that already belongs to the parent (a grid click) and to clear the child
    ''' area. With a code it fills the fields and selects update mode; with codice Nothing it stores
    ''' the empty child, blanks the fields, unselects the row and selects insert mode, so a later
    ''' insert click stops at its empty-code check.
    ''' </summary>
    Private WriteOnly Property ArticoloCompostoFiglioGiaPresente() As Values.ArticoloCompostoFiglio
        Set(ByVal Value As Values.ArticoloCompostoFiglio)

            Try

                If Not IsNothing(Value.codice) Then

                    _articoloCompostoFiglio = Value

                    WriteTextValue(_txtCodiceArticoloFiglio, Value.codice)
                    WriteTextValue(_txtDenominazioneArticoloFiglio, Value.descrizione)
                    WriteTextValue(_txtQuantitaArticoloFiglio, Value.quantitaInUDMA)
                    WriteTextValue(_txtScartoArticoloFiglio, Value.scartoInUDMA)
                    WriteTextValue(_txtUnitaArticoloFiglio, Value.udmAcquisto)

                    switchAggiornaInserisciArticoloFiglio(True)

                Else

                    _articoloCompostoFiglio = Value

                    _txtCodiceArticoloFiglio.Text = ""
                    _txtDenominazioneArticoloFiglio.Text = ""
                    _txtQuantitaArticoloFiglio.Text = ""
                    _txtScartoArticoloFiglio.Text = ""
                    _txtUnitaArticoloFiglio.Text = ""

                    ' (Mono's DataGrid gives row 0 as current also when the table has no rows)
                    If _gridArticoliFigli.CurrentRowIndex > -1 AndAlso (Type.GetType("Mono.Runtime") Is Nothing OrElse _articoliFigliTable.Rows.Count > 0) Then
                        _gridArticoliFigli.UnSelect(_gridArticoliFigli.CurrentRowIndex)
                    End If

                    switchAggiornaInserisciArticoloFiglio(False)

                End If

            Catch ex As Exception

                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

            End Try

        End Set
    End Property


#End Region

#Region "Gestione controlli"



    ''' <summary>
    ''' Opens the parent search modally for "ARTICOLI COMPOSTI"; the handler reads no result back
    ''' after ShowDialog.
    ''' </summary>
    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Dim CLSricercaGeneralizzata As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ARTICOLI COMPOSTI", Values.ValueCallerToReturned.ArticoloComposto, Values.ModalityQuery.ACQUISTALBUM, "", Nothing)
        CLSricercaGeneralizzata.ShowDialog(Me)
        '
    End Sub


    ' Search filter of the child-article lookup, as Z010 reads it for "ARTICOLI FIGLI".
    Private Enum TipiFiltroPerRicercaComposti
        DENOMINAZIONE = 0
        CODICE = 1
        BARCODE = 2
    End Enum
    ''' <summary>
    ''' Opens the child search modally; the checked radio button picks the filter, and with none
    ''' checked TipoFiltroPerRicercaComposti is left unset.
    ''' </summary>
    Private Sub _bnRicercaArticoloFiglio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicercaArticoloFiglio.Click


        Dim CLSricercaGeneralizzata As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ARTICOLI FIGLI", Values.ValueCallerToReturned.ArticoloComposto, Values.ModalityQuery.ArticoliComposti, "", Nothing)

        If _rbDescrizione.Checked Then
            CLSricercaGeneralizzata.TipoFiltroPerRicercaComposti = TipiFiltroPerRicercaComposti.DENOMINAZIONE
        ElseIf _rbCodice.Checked Then
            CLSricercaGeneralizzata.TipoFiltroPerRicercaComposti = TipiFiltroPerRicercaComposti.CODICE
        ElseIf _rbBarCode.Checked Then
            CLSricercaGeneralizzata.TipoFiltroPerRicercaComposti = TipiFiltroPerRicercaComposti.BARCODE
        End If

        '
        CLSricercaGeneralizzata.ShowDialog(Me)
        '
    End Sub

    ''' <summary>
    ''' Creates six String columns, all ReadOnly, so quantities and the composite flag are held as
    ''' text. The names must match the MappingNames in FormattaGriglia and the keys used in
    ''' AggiungiRigaArticoliFigli and the MouseDown handler.
    ''' </summary>
    Private Sub FormatArticoliFigliTable()

        Try

            Dim objCodice As New DataColumn()
            objCodice.DataType = System.Type.GetType("System.String")
            objCodice.ColumnName = "CODICE"
            objCodice.ReadOnly = True
            _articoliFigliTable.Columns.Add(objCodice)

            Dim objDescrizione As New DataColumn()
            objDescrizione.DataType = System.Type.GetType("System.String")
            objDescrizione.ColumnName = "DESCRIZIONE"
            objDescrizione.ReadOnly = True
            _articoliFigliTable.Columns.Add(objDescrizione)

            Dim objQuantita As New DataColumn()
            objQuantita.DataType = System.Type.GetType("System.String")
            objQuantita.ColumnName = "QUANTITA"
            objQuantita.ReadOnly = True
            _articoliFigliTable.Columns.Add(objQuantita)

            Dim objScarto As New DataColumn()
            objScarto.DataType = System.Type.GetType("System.String")
            objScarto.ColumnName = "SCARTO"
            objScarto.ReadOnly = True
            _articoliFigliTable.Columns.Add(objScarto)


            Dim objUnita As New DataColumn()
            objUnita.DataType = System.Type.GetType("System.String")
            objUnita.ColumnName = "UNITA"
            objUnita.ReadOnly = True

            _articoliFigliTable.Columns.Add(objUnita)

            Dim objComposto As New DataColumn()
            objComposto.DataType = System.Type.GetType("System.String")
            objComposto.ColumnName = "COMPOSTO"
            objComposto.ReadOnly = True
            _articoliFigliTable.Columns.Add(objComposto)


        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)


        End Try

    End Sub

    Private Sub SincronizzaMatriceConGriglia()

        ' Dropping the previous parent's rows first means rows of two parents are never mixed.
        _articoliFigliTable.Clear()

        ' With a Nothing array the table stays empty; otherwise UBound gives the last index, so
        ' three children give i = 0, 1, 2.
        If Not IsNothing(_articoloCompostoPadre.articoliFigli) Then

            For i As Integer = 0 To UBound(_articoloCompostoPadre.articoliFigli)

                AggiungiRigaArticoliFigli(_articoloCompostoPadre.articoliFigli(i))

            Next

        End If

        '
        '------------------------------------------------------------------------
        ' Visualizzo i dati nella grid
        '------------------------------------------------------------------------
        ' Unbound and bound again, so that Mono's DataGrid lays out the rows of the refilled table anew (bound to the same table, refilled from empty, it keeps no row for the first child, and unselecting it throws)
        If Type.GetType("Mono.Runtime") IsNot Nothing Then _gridArticoliFigli.DataSource = Nothing
        ' Setting DataSource last makes the grid show the refilled table; outside Mono this is
        ' also the first time the grid is bound.
        _gridArticoliFigli.DataSource = _articoliFigliTable

    End Sub

    ''' <summary>
    ''' Copies one child into a new row; numeric and Boolean values are stored as text in the String
    ''' columns. The ReadOnly columns accept these values because the row is not yet part of the
    ''' table. A failure is reported and that row is skipped, and the loop in
    ''' SincronizzaMatriceConGriglia goes on with the next child.
    ''' </summary>
    Private Sub AggiungiRigaArticoliFigli(ByVal itemToAdd As Values.ArticoloCompostoFiglio)

        Dim rwne As DataRow = Nothing

        Try

            rwne = _articoliFigliTable.NewRow()
            rwne("CODICE") = itemToAdd.codice
            rwne("DESCRIZIONE") = itemToAdd.descrizione
            rwne("QUANTITA") = itemToAdd.quantitaInUDMA
            rwne("SCARTO") = itemToAdd.scartoInUDMA
            rwne("UNITA") = itemToAdd.udmAcquisto
            rwne("COMPOSTO") = itemToAdd.composto

            _articoliFigliTable.Rows.Add(rwne)

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Turns a click on a data row into an update-mode load of that child. HitTest gives -1 for
    ''' clicks on headers or empty space, and pos &lt; numRighe also excludes the grid's new-row
    ''' line, so only real rows are read back and their text is converted on assignment to the
    ''' child's fields.
    ''' </summary>
    Private Sub _gridArticoliFigli_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridArticoliFigli.MouseDown

        Try

            Dim hti As System.Windows.Forms.DataGrid.HitTestInfo = _gridArticoliFigli.HitTest(e.X, e.Y)

            Dim pos As Integer = hti.Row

            If Not IsNothing(_gridArticoliFigli.DataSource) Then

                ' The cast holds because the only DataSource ever assigned is _articoliFigliTable;
                ' Nothing is caught by the check above.
                Dim dt As DataTable = CType(_gridArticoliFigli.DataSource, DataTable)

                Dim numRighe As Integer = dt.Rows.Count

                If pos > -1 And pos < numRighe Then

                    Dim articFiglio As Values.ArticoloCompostoFiglio

                    articFiglio.codice = dt.Rows(pos)("CODICE")
                    articFiglio.descrizione = dt.Rows(pos)("DESCRIZIONE")
                    articFiglio.quantitaInUDMA = dt.Rows(pos)("QUANTITA")
                    articFiglio.scartoInUDMA = dt.Rows(pos)("SCARTO")
                    articFiglio.udmAcquisto = dt.Rows(pos)("UNITA")
                    articFiglio.composto = dt.Rows(pos)("COMPOSTO")


                    ArticoloCompostoFiglioGiaPresente() = articFiglio

                End If

            End If

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)


        End Try


    End Sub


    ''' <summary>
    ''' Validates and writes the loaded child: a missing parent shows a message, a missing child
    ''' exits without one. Insert and update run the same checks with separate message keys, but
    ''' only insert rejects a code already among the parent's children. When the write function
    ''' returns 1 its message is shown and the view is not reloaded.
    ''' </summary>
    Private Sub _bnInserisciArticoloFiglio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisciArticoloFiglio.Click

        ' A parent never assigned has codice Nothing, which compares equal to "", so it stops here
        ' too; this check sits outside the Try.
        If _articoloCompostoPadre.codice = "" Then
            MSG_INFO(_DG("00070512"), True)
            Exit Sub
        End If

        Try

            If _articoloCompostoFiglio.codice = "" Then
                Exit Sub
            End If

            If Not _articoloFiglioInAggiornamento Then

                ' Linear scan of the shown parent's children: adding a code already listed stops
                ' with 00070514 before any database call.
                If Not IsNothing(_articoloCompostoPadre.articoliFigli) Then
                    For i As Integer = 0 To UBound(_articoloCompostoPadre.articoliFigli)
                        If _articoloCompostoPadre.articoliFigli(i).codice = _articoloCompostoFiglio.codice Then
                            MSG_INFO(_DG("00070514"), True)
                            Exit Sub
                        End If
                    Next
                End If


                ' The text is passed through SPCV and written back before the numeric test, so the
                ' field shows the value that is then parsed.
                _txtQuantitaArticoloFiglio.Text = SPCV(_txtQuantitaArticoloFiglio.Text)
                _txtScartoArticoloFiglio.Text = SPCV(_txtScartoArticoloFiglio.Text)

                If Not IsNumeric(_txtQuantitaArticoloFiglio.Text) Then
                    MSG_INFO(_DG("00070516"), True)
                    Exit Sub
                End If

                If Not IsNumeric(_txtScartoArticoloFiglio.Text) Then
                    MSG_INFO(_DG("00070518"), True)
                    Exit Sub
                End If

                ' A child that is itself composite needs a whole quantity and zero scrap. (q * 10)
                ' Mod 10 is 0 only for whole q: 3 gives 30 Mod 10 = 0 and passes, 2.5 gives 25 Mod
                ' 10 = 5 and 2.05 gives 20.5 Mod 10 = 0.5, both rejected.
                If _articoloCompostoFiglio.composto Then

                    If (Decimal.Parse(_txtQuantitaArticoloFiglio.Text) * 10) Mod 10 <> 0 Then
                        MSG_INFO(_DG("00070520"), True)
                        Exit Sub
                    End If

                    If Decimal.Parse(_txtScartoArticoloFiglio.Text) <> 0 Then
                        MSG_INFO(_DG("00070522"), True)
                        Exit Sub
                    End If

                End If


                ' The parsed values go into the child only after every check passes, since the
                ' stored procedure reads them from _articoloCompostoFiglio.
                _articoloCompostoFiglio.quantitaInUDMA = Decimal.Parse(_txtQuantitaArticoloFiglio.Text)
                _articoloCompostoFiglio.scartoInUDMA = Decimal.Parse(_txtScartoArticoloFiglio.Text)

                ' The Integer result is used as a Boolean: 1 (no row written) is True and stops
                ' here, 0 falls through to the reload. An exception inside the function is
                ' reported there and also yields 0.
                If InserisciArticoloFiglio() Then
                    MSG_INFO(_DG("00070524"), True)
                    Exit Sub
                End If

                'update view
                Dim ricercaGeneralizzata As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "", Nothing, Nothing, "", Nothing)

                ' Reassigning the parent rebuilds the grid from the database and clears the child
                ' area, which returns the button to insert mode.
                ArticoloCompostoPadre = ricercaGeneralizzata.GetFullArticoloCompostoPadreByCode(_articoloCompostoPadre.codice)

                ricercaGeneralizzata = Nothing

            ElseIf _articoloFiglioInAggiornamento Then


                ' Same normalisation and checks as the insert branch; the duplicate scan is
                ' skipped because the child is one of the parent's own rows.
                _txtQuantitaArticoloFiglio.Text = SPCV(_txtQuantitaArticoloFiglio.Text)
                _txtScartoArticoloFiglio.Text = SPCV(_txtScartoArticoloFiglio.Text)

                If Not IsNumeric(_txtQuantitaArticoloFiglio.Text) Then
                    MSG_INFO(_DG("00070526"), True)
                    Exit Sub
                End If

                If Not IsNumeric(_txtScartoArticoloFiglio.Text) Then
                    MSG_INFO(_DG("00070528"), True)
                    Exit Sub
                End If

                If _articoloCompostoFiglio.composto Then

                    If (Decimal.Parse(_txtQuantitaArticoloFiglio.Text) * 10) Mod 10 <> 0 Then
                        MSG_INFO(_DG("00070530"), True)
                        Exit Sub
                    End If

                    If Decimal.Parse(_txtScartoArticoloFiglio.Text) <> 0 Then
                        MSG_INFO(_DG("00070532"), True)
                        Exit Sub
                    End If

                End If

                _articoloCompostoFiglio.quantitaInUDMA = Decimal.Parse(_txtQuantitaArticoloFiglio.Text)
                _articoloCompostoFiglio.scartoInUDMA = Decimal.Parse(_txtScartoArticoloFiglio.Text)

                ' As for insert, 1 means the procedure changed no row and the view is left as it
                ' is.
                If AggiornaArticoloFiglio() Then
                    MSG_INFO(_DG("00070534"), True)
                    Exit Sub
                End If

                'update view
                Dim ricercaGeneralizzata As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "", Nothing, Nothing, "", Nothing)

                ArticoloCompostoPadre = ricercaGeneralizzata.GetFullArticoloCompostoPadreByCode(_articoloCompostoPadre.codice)

                ricercaGeneralizzata = Nothing

            End If

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)


        End Try

    End Sub

    ''' <summary>
    ''' Deletes only in update mode, that is when the loaded child came from a grid row; with a new
    ''' child or an empty code the click does nothing and shows no message. No confirmation is asked
    ''' before the procedure runs.
    ''' </summary>
    Private Sub _bnEliminaArticoloFiglio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEliminaArticoloFiglio.Click

        Try

            If Not _articoloCompostoFiglio.codice = "" Then

                If _articoloFiglioInAggiornamento Then

                    If EliminaArticoloFiglio() Then
                        MSG_INFO(_DG("00070536"), True)
                        Exit Sub
                    End If

                    'update view
                    Dim ricercaGeneralizzata As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "", Nothing, Nothing, "", Nothing)

                    ' Reloading the parent drops the deleted row from the grid and empties the
                    ' child fields.
                    ArticoloCompostoPadre = ricercaGeneralizzata.GetFullArticoloCompostoPadreByCode(_articoloCompostoPadre.codice)

                    ricercaGeneralizzata = Nothing

                End If

            End If

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)


        End Try

    End Sub

#End Region

#Region "Gestione DB"


    ''' <summary>
    ''' Returns 1 only when the procedure reports zero affected rows, and 0 on success or after a
    ''' reported exception. _conn is created once and reused; its connection string is reset on each
    ''' call, and Open throws if the connection is already open, which lands in the Catch.
    ''' </summary>
    Private Function InserisciArticoloFiglio() As Integer

        Dim returnValue As Integer = 0
        Dim cmd As SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then
                _conn = New SqlConnection()
            End If

            _conn.ConnectionString = getStringConnection(Nothing)
            _conn.Open()

            cmd = _conn.CreateCommand

            With cmd

                .CommandText = "SP_INSERT_ARTICOLI_COMPOSTI"
                .CommandType = CommandType.StoredProcedure

                ' @key and @keyaz carry the upper-cased root and company codes, each as NChar(3).
                AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

                AddParameter(cmd, "@codarticolocomposto", ParameterDirection.Input, _articoloCompostoPadre.codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codarticolofiglio", ParameterDirection.Input, _articoloCompostoFiglio.codice, SqlDbType.NChar, 16)
                ' Decimal quantities are sent as Float; the timestamp goes as SmallDateTime, which
                ' SQL Server keeps only to the minute.
                AddParameter(cmd, "@quantitainudma", ParameterDirection.Input, _articoloCompostoFiglio.quantitaInUDMA, SqlDbType.Float, 0)
                AddParameter(cmd, "@scartoinudma", ParameterDirection.Input, _articoloCompostoFiglio.scartoInUDMA, SqlDbType.Float, 0)
                AddParameter(cmd, "@dataultimoaggiornamento", ParameterDirection.Input, Now(), SqlDbType.SmallDateTime, 0)

                ' ExecuteNonQuery returns the affected-row count, or -1 when the procedure reports
                ' none; only exactly 0 counts as failure.
                If .ExecuteNonQuery() = 0 Then
                    MSG_ERR(ERRORINSERTONTABLE & " " & _DG("00070538"), True)
                    returnValue = 1
                End If

            End With


        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally

            ' CheckConnection runs whether the command succeeded or threw.
            CheckConnection(_conn)

        End Try

        Return returnValue

    End Function

    Private Function AggiornaArticoloFiglio() As Integer

        Dim returnValue As Integer = 0
        Dim cmd As SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then
                _conn = New SqlConnection()
            End If

            _conn.ConnectionString = getStringConnection(Nothing)
            _conn.Open()
            cmd = _conn.CreateCommand

            With cmd

                .CommandText = "SP_UPDATE_ARTICOLI_COMPOSTI"
                .CommandType = CommandType.StoredProcedure


                AddParameter(cmd, "@codarticolocomposto", ParameterDirection.Input, _articoloCompostoPadre.codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codarticolofiglio", ParameterDirection.Input, _articoloCompostoFiglio.codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@quantitainudma", ParameterDirection.Input, _articoloCompostoFiglio.quantitaInUDMA, SqlDbType.Float, 0)
                AddParameter(cmd, "@scartoinudma", ParameterDirection.Input, _articoloCompostoFiglio.scartoInUDMA, SqlDbType.Float, 0)
                AddParameter(cmd, "@dataultimoaggiornamento", ParameterDirection.Input, Now(), SqlDbType.SmallDateTime, 0)

                If .ExecuteNonQuery() = 0 Then
                    MSG_ERR(ERRORUPDATEONTABLE & " " & _DG("00070540"), True)
                    returnValue = 1
                End If

            End With


        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally

            CheckConnection(_conn)

        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Identifies the link by parent and child code only; the timestamp is Now().Date, today at
    ''' midnight, while insert and update send the full current time.
    ''' </summary>
    Private Function EliminaArticoloFiglio() As Integer

        Dim returnValue As Integer = 0
        Dim cmd As SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then
                _conn = New SqlConnection()
            End If

            _conn.ConnectionString = getStringConnection(Nothing)
            _conn.Open()

            cmd = _conn.CreateCommand

            With cmd

                .CommandText = "SP_DELETE_ARTICOLI_COMPOSTI"
                .CommandType = CommandType.StoredProcedure


                AddParameter(cmd, "@codarticolocomposto", ParameterDirection.Input, _articoloCompostoPadre.codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codarticolofiglio", ParameterDirection.Input, _articoloCompostoFiglio.codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@dataultimoaggiornamento", ParameterDirection.Input, Now().Date, SqlDbType.SmallDateTime, 0)

                If .ExecuteNonQuery() = 0 Then
                    MSG_ERR(ERRORONDELETETABLE & " " & _DG("00070542"), True)
                    returnValue = 1
                End If

            End With


        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally

            CheckConnection(_conn)

        End Try

        Return returnValue

    End Function

#End Region


End Class
