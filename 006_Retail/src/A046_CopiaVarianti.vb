' Lets the user copy the variants of one article to other articles: the variants linked to the
' article passed to the constructor are listed, and a grid shows the target articles, either all
' of them or only those filtered by a touch group or a category chosen in two combos. The array of
' article codes is the state the handlers share. Each grid load fills it with every listed code
' and resets the click flag. The first cell click after a load empties it, so that only clicked
' rows stay selected; later clicks add codes and double clicks remove them. The associate button
' runs the copy stored procedure once per code in the array and then reloads the full list, while
' an article with no variants leaves the button and both combos disabled and the grid unloaded.
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient

Imports LibreriaRegistratori
Imports LibreriaRegistratori.Registratore

Imports ElriTor
Imports LIBOrdini
Imports ElriTor.Libreria_Impostazioni

Public Class A046_CopiaVarianti

#Region " Dichiarazione Variabili"

    ''' <summary>
    ''' Resizes and rescales the form's controls; it is created at the end of the constructor's
    ''' layout block and disposed when the form closes.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A046_CopiaVarianti"
    Private Const MSGPREFX As String = "XXXX"

    ''' <summary>
    ''' Owner MDI form, caller and MDI offsets; when no MDI container is given the offsets are
    ''' forced to zero before they reach the rescaler.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    Private _offsetMDIX As Decimal = New Decimal()
    Private _offsetMDIY As Decimal = New Decimal()

    ''' <summary>
    ''' Code of the source article: it filters the variant list and is passed as the parent article
    ''' in every copy.
    ''' </summary>
    Private _codeArticolo As String = ""

    ''' <summary>
    ''' Codes of the target articles; Nothing means none. After each grid load it holds every listed
    ''' code, so pressing the associate button without clicking any row copies to all listed
    ''' articles.
    ''' </summary>
    Private array_prodotti() As String = Nothing
    ''' <summary>
    ''' 0 until the first cell click after a grid load, then 1; the click handlers use it to discard
    ''' the preloaded all-codes selection once per load.
    ''' </summary>
    Private _rigaCliccata As Integer = 0

#End Region

#Region " Costruttore"

    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal codeArticolo As String)
        Try
            InitializeComponent()
            ' The columns are defined before any DataSource is set, so their DataPropertyName
            ' values bind to the stored procedures' column names.
            formattaGriglia()
            '-----------------------
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            '-----------------------
            With Me
                .Width = 597
                .Height = 439

                '------------------------------------------------------------------------------------------------------------------------------------------------------------
                '------------------------------------------------------------------------------------------------------------------------------------------------------------
                'SCALATURA FORM STANDARD : sotto non modificare, oppure replicare su tutti
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(219, 181)
                ' Without an MDI container the form stands alone, so both offsets are zeroed and
                ' the rescaler below adds nothing for them.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            ' The rescaler gets 597 by 439, the same size set above, plus 1024 by 768 and the
            ' global title, border, font and overflow settings; the MDI offsets are added to the
            ' title height and the border width.
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, _
                                                                1024, _
                                                                768, _
                                                                _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                                _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                                _VG_SCALING_bordoHeightFTW, _
                                                                _VG_SCALING_offsetFonts, _
                                                                _VG_SCALING_antisbordo, _
                                                                597, _
                                                                439)
            '------------------------------------------------------------------------------------------------------------------------------------------------------------
            '------------------------------------------------------------------------------------------------------------------------------------------------------------

            Call Me.CaricaImmagini()
            Call Me.CaricaTesti()
            ' Mono's combo sizes its list from the items it holds before it raises DropDown, which
            ' fills it: a clicked list opened empty. There both lists hold their items from the start.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then PopolaComboBox(_cmb_GruppoTouch, "SP_VARIANTI_SELECT_DENOMINAZIONE_GRUPPO") : PopolaComboBox(_cmb_categorie, "SP_SELECT_DENOMINAZIONE_CATEGORIE")

            If _VG_errMode = 144 Then
            End If
            _codeArticolo = codeArticolo
            ' Fills the variant list and returns how many variants the article has; when the query
            ' fails the table stays empty and the count is 0.
            Dim selezione As Integer = caricaVariantiArticolo()

            ' With no variants there is nothing to copy, so the button and both filters are
            ' disabled and the grid is never loaded.
            If selezione = 0 Then
                MSG_INFO("Il Prodotto selezionato non ha varianti associate", True)
                _bnAssocia.Enabled = False
                _cmb_GruppoTouch.Enabled = False
                _cmb_categorie.Enabled = False
            Else

                Dim table As DataTable = New DataTable("files")

                table.Columns.Add("codarticolo")
                table.Columns.Add("CODICE")
                table.Columns.Add("NOME")
                ' Unfiltered list of articles: carica_griglia runs the procedure without
                ' parameters when the filter is empty.
                table = carica_griglia("SP_VARIANTI_SELECT_ALL_ARTICOLI", "")
                ' Each listed code is preselected: array_prodotti starts as Nothing and grows by
                ' one slot per row, taking the row's first column, so 3 rows give an array with
                ' indices 0 to 2.
                For j As Integer = 0 To table.Rows.Count - 1
                    aggiungiElementoMatriceStringhe(array_prodotti)
                    array_prodotti(UBound(array_prodotti)) = table.Rows(j).Item(0)
                Next
             
                ' Resets the click flag so the first cell click replaces this full preselection.
                _rigaCliccata = 0
                _dgv_lista.DataSource = table

            End If
        Catch ex As Exception
            ' Any exception during setup is passed to MSG_ERR with the trace built by TraceErr;
            ' the form keeps whatever state it had reached.
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region " Upload Immagini e Testi"

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
            'IMMAGINI

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region " Traduzione dei Testi"

    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   Anagrafica Varianti"

            End With

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "BOTTONE_ESCI_CLICK"

    Private Sub _bnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click

        Try
            Me.Close()

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region " FormClosed"

    ''' <summary>
    ''' Releases the rescaler, then asks GestioneMemoria.Clean_GC to clean up; a False result is
    ''' turned into an exception so it is reported through the same catch as any other failure.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not GestioneMemoria.Clean_GC Then Throw New Exception(ERROR_CLEAR_HM)

        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

#End Region

    Private Function carica_griglia(ByVal text As String, ByVal parametro As String) As DataTable
        Dim Connessione As New SqlClient.SqlConnection()
        Dim lTable As DataTable = New DataTable("TABELLA")

        Try
            Connessione.ConnectionString = GestioneDB.getStringConnection()
            Connessione.Open()
            If parametro = "" Then

                FillDataTableBySPInTransazione(Connessione, Nothing, Trim(text), Nothing, lTable)
            Else
                Dim arrayParametri(0) As SqlClient.SqlParameter

                arrayParametri(0) = GetPar__IN("@filtro", parametro, SqlDbType.NVarChar, 200)

                FillDataTableBySPInTransazione(Connessione, Nothing, Trim(text), arrayParametri, lTable)
            End If
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' The connection is destroyed in Finally, whether the open or the query succeeded or
            ' failed.
            Call DestroyConnection(Connessione)
        End Try

        Return lTable
    End Function

    ''' <summary>
    ''' Rebuilds the grid as three read-only columns: codarticolo hidden, CODICE 100 wide and NOME
    ''' 250 wide, so cell edits cannot change the codes the click handlers read.
    ''' </summary>
    Private Sub formattaGriglia()
        Try
            With Me._dgv_lista
                .Columns.Clear()
                ' DarkGray marks an unselected row: double click paints a row back to it, single
                ' click paints it gold.
                .DefaultCellStyle.BackColor = Color.DarkGray
                .RowHeadersVisible = False
            End With

            'CODICE VARIANTE
            Dim column0 As New DataGridViewTextBoxColumn
            ' Hidden, but it must stay: the click handlers read each row's code
            ' through the column name "codarticolo".
            With column0
                .Visible = False
                .HeaderText = "codarticolo"
                .DataPropertyName = "codarticolo"
                .Name = "codarticolo"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .Visible = False
            End With

            'CODICE 
            Dim column1 As New DataGridViewTextBoxColumn
            With column1

                .HeaderText = "CODICE"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            ' NOME
            Dim column2 As New DataGridViewTextBoxColumn
            With column2
                .HeaderText = "NOME"
                .DataPropertyName = "NOME"
                .Name = "NOME"
                .Width = 250
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Me._dgv_lista.Columns.Add(column0)
            Me._dgv_lista.Columns.Add(column1)
            Me._dgv_lista.Columns.Add(column2)

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Opening the group list clears the category text so that only one filter shows a value; the
    ''' items are reloaded from the database each time the list opens.
    ''' </summary>
    Private Sub _cmb_GruppoTouch_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_GruppoTouch.DropDown
        Try

            _cmb_categorie.Text = ""
            PopolaComboBox(_cmb_GruppoTouch, "SP_VARIANTI_SELECT_DENOMINAZIONE_GRUPPO")

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _cmb_GruppoTouch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_GruppoTouch.SelectedIndexChanged
        Try

            ' Cleared first so that codes from the previous list do not stay in the selection.
            array_prodotti = Nothing


            Dim table As DataTable = New DataTable("files")
            table.Columns.Add("codarticolo")
            table.Columns.Add("CODICE")
            table.Columns.Add("NOME")
            table = carica_griglia("SP_VARIANTI_SELECT_GRUPPI_TOUCH", _cmb_GruppoTouch.Text)
            For j As Integer = 0 To table.Rows.Count - 1
                aggiungiElementoMatriceStringhe(array_prodotti)
                array_prodotti(UBound(array_prodotti)) = table.Rows(j).Item(0)
            Next
            _rigaCliccata = 0
            _dgv_lista.DataSource = table

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Opening the category list clears the group text, keeping one filter active, and reloads the
    ''' categories.
    ''' </summary>
    Private Sub _cmbCategorie_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_categorie.DropDown
        Try

            _cmb_GruppoTouch.Text = ""
            PopolaComboBox(_cmb_categorie, "SP_SELECT_DENOMINAZIONE_CATEGORIE")

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _cmb_categorie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_categorie.SelectedIndexChanged
        Try
            array_prodotti = Nothing
            Dim table As DataTable = New DataTable("files")
            table.Columns.Add("codarticolo")
            table.Columns.Add("CODICE")
            table.Columns.Add("NOME")
            table = carica_griglia("SP_VARIANTI_SELECT_CATEGORIA", _cmb_categorie.Text)
            For j As Integer = 0 To table.Rows.Count - 1
                aggiungiElementoMatriceStringhe(array_prodotti)
                array_prodotti(UBound(array_prodotti)) = table.Rows(j).Item(0)
            Next

            _rigaCliccata = 0
            _dgv_lista.DataSource = table

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Fills Combo with the first column of each row returned by the stored procedure named in
    ''' Interrogazione. Items are cleared only after the reader has opened, so a query that fails
    ''' earlier leaves the previous items in place.
    ''' </summary>
    Private Sub PopolaComboBox(ByVal Combo As ComboBox, ByVal Interrogazione As String)
        Dim myConnection As SqlConnection = Nothing
        Dim myCommand As SqlCommand = Nothing
        Dim myReader As SqlDataReader

        Try
            If IsNothing(myConnection) Then
                myConnection = New SqlConnection
            End If

            myConnection.ConnectionString = GestioneDB.getStringConnection()

            myConnection.Open()

            myCommand = myConnection.CreateCommand
            With myCommand

                .CommandText = Interrogazione
                .CommandType = CommandType.StoredProcedure
                myReader = .ExecuteReader

                Combo.Items.Clear()
                With myReader
                    Do While .Read()
                        WriteOnComboBox(Combo, myReader(0))
                    Loop
                    .Close()
                End With
            End With

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' CheckConnection runs whether or not the connection opened or the reader was closed.
            Call CheckConnection(myConnection)
        End Try
    End Sub

#Region "popolamento array"
    ''' <summary>
    ''' Single click selects a row. The hit test limits the work to clicks on cells, so header and
    ''' empty-area clicks change neither the selection nor the flag.
    ''' </summary>
    Private Sub _dgv_lista_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _dgv_lista.MouseClick

        Dim cell As DataGridViewCell = Nothing
        Dim hti As DataGridView.HitTestInfo = Me._dgv_lista.HitTest(e.X, e.Y)
        ' First cell click after a load: the preloaded list is dropped. With 5 listed articles, a
        ' first click on row 2 leaves the array holding only that row's code instead of all 5.
        If _rigaCliccata = 0 And hti.Type = DataGridViewHitTestType.Cell Then
            array_prodotti = Nothing
        End If

        Try
            If hti.Type = DataGridViewHitTestType.Cell Then
                ' The code is read through the hidden codarticolo column, whichever visible cell
                ' was clicked.
                cell = Me._dgv_lista.Rows(hti.RowIndex).Cells("codarticolo")
                Dim indice As Integer = ricercaElementoMatriceByCodice(array_prodotti, cell.Value)

                ' A code already present is left alone, so clicking a gold row again adds no
                ' duplicate.
                If indice = -1 Then
                    aggiungiElementoMatriceStringhe(array_prodotti)
                    array_prodotti(UBound(array_prodotti)) = cell.Value
                    Dim style As New DataGridViewCellStyle
                    style.BackColor = Color.Gold
                    Me._dgv_lista.Rows(hti.RowIndex).DefaultCellStyle = style
                    ' Any selection made by clicking keeps the flag at 1 until the next grid load.
                    _rigaCliccata = 1
                End If
            End If

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Double click deselects a row: it removes the row's code and paints the row DarkGray. In
    ''' WinForms the first press of a double click also raises MouseClick, so the row is usually
    ''' added by that handler and then removed here.
    ''' </summary>
    Private Sub _dgv_lista_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _dgv_lista.MouseDoubleClick

        Dim cell As DataGridViewCell = Nothing
        Dim hti As DataGridView.HitTestInfo = Me._dgv_lista.HitTest(e.X, e.Y)

        ' Same reset as the single click, for a double click that arrives while the flag is still
        ' 0.
        If _rigaCliccata = 0 And hti.Type = DataGridViewHitTestType.Cell Then
            array_prodotti = Nothing
        End If

        Try
            If hti.Type = DataGridViewHitTestType.Cell Then
                cell = Me._dgv_lista.Rows(hti.RowIndex).Cells("codarticolo")

                Dim indice As Integer = ricercaElementoMatriceByCodice(array_prodotti, cell.Value)
                ' When the code is not in the array, indice is -1 and the removal changes nothing;
                ' the row is still repainted gray.
                rimuoviElementoMatriceStringhe(array_prodotti, indice)
                Dim style As New DataGridViewCellStyle
                style.BackColor = Color.DarkGray
                Me._dgv_lista.Rows(hti.RowIndex).DefaultCellStyle = style
                _rigaCliccata = 1

            End If

        Catch ex As Exception
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Loads the variants of _codeArticolo through SP_VARIANTI_ASSOCIATE, with the code as an NChar
    ''' of 16, and binds them to the list showing the DENOMINAZIONE column. The returned row count
    ''' is what the constructor uses to decide whether copying is possible.
    ''' </summary>
    Private Function caricaVariantiArticolo() As Integer
        Dim Connessione As New SqlClient.SqlConnection()
        Dim lTable As DataTable = New DataTable("TABELLA")

        Try
            Connessione.ConnectionString = GestioneDB.getStringConnection()
            Connessione.Open()
            Dim arrayParametri(0) As SqlClient.SqlParameter

            arrayParametri(0) = GetPar__IN("@codearticolo", _codeArticolo, SqlDbType.NChar, 16)
            FillDataTableBySPInTransazione(Connessione, Nothing, "SP_VARIANTI_ASSOCIATE", arrayParametri, lTable)

            _lst_Varianti.DisplayMember = "DENOMINAZIONE"
            _lst_Varianti.DataSource = lTable.DefaultView

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Call DestroyConnection(Connessione)
        End Try

        Return lTable.Rows.Count

    End Function

    ''' <summary>
    ''' Copies the variants to each selected code with one call and one connection per code. A code
    ''' that fails is reported inside associa and the loop goes on with the next. Afterwards the
    ''' full list is reloaded, every code is preselected again, the flag is reset and both filter
    ''' texts are cleared.
    ''' </summary>
    Private Sub _bnAssocia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAssocia.Click
        Try

            ' The array is Nothing once every selected row has been removed by double click; then
            ' nothing is copied but the list is still reloaded.
            If Not IsNothing(array_prodotti) Then
                For Each codeArticoloSelect As String In array_prodotti
                    associa(_codeArticolo, codeArticoloSelect)
                Next
            End If
            array_prodotti = Nothing
            Dim table As DataTable = New DataTable("files")
            table.Columns.Add("codarticolo")
            table.Columns.Add("CODICE")
            table.Columns.Add("NOME")
            table = carica_griglia("SP_VARIANTI_SELECT_ALL_ARTICOLI", "")
            For j As Integer = 0 To table.Rows.Count - 1
                aggiungiElementoMatriceStringhe(array_prodotti)
                array_prodotti(UBound(array_prodotti)) = table.Rows(j).Item(0)
            Next

            _rigaCliccata = 0
            _dgv_lista.DataSource = table
            _cmb_GruppoTouch.Text = ""
            _cmb_categorie.Text = ""
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs SP_VARIANTI_COPIA with the parent and child article codes (NChar 16), the upper-cased
    ''' Radice and Azienda values (NChar 3 each) and the current user's code.
    ''' </summary>
    Private Sub associa(ByVal articoloPadre As String, ByVal articoloFiglio As String)
        Dim Connessione As New SqlClient.SqlConnection()
        Try


            Connessione.ConnectionString = GestioneDB.getStringConnection()
            Connessione.Open()
            Dim arrayParametri(4) As SqlClient.SqlParameter


            arrayParametri(0) = GetPar__IN("@articoloPadre", articoloPadre, SqlDbType.NChar, 16)
            arrayParametri(1) = GetPar__IN("@articoloFiglio", articoloFiglio, SqlDbType.NChar, 16)
            arrayParametri(2) = GetPar__IN("@key", AppParameters.Radice.ToUpper(), SqlDbType.NChar, 3)
            arrayParametri(3) = GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 3)
            arrayParametri(4) = GetPar__IN("@UTENTE", _VG_UTENTE_codice, SqlDbType.NChar, 16)
            EseguiSPInTransazione(Connessione, Nothing, "SP_VARIANTI_COPIA", arrayParametri, 0)
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Call DestroyConnection(Connessione)
        End Try

    End Sub


#Region "gestione matrice stringhe"
    ''' <summary>
    ''' Grows the array by one empty slot and keeps its contents; Nothing becomes a one-element
    ''' array. With UBound 2 (three items) it becomes UBound 3, and the caller writes the new value
    ''' at UBound.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        Dim dimArray As Integer = 0

        If Not IsNothing(matriceStringhe) Then
            dimArray = UBound(matriceStringhe) + 1
        End If
        ReDim Preserve matriceStringhe(dimArray)
    End Sub

    ''' <summary>
    ''' Linear search that returns the index of the first equal element, or -1 when the array is
    ''' Nothing or holds no match; the array is passed ByRef but never changed.
    ''' </summary>
    Private Function ricercaElementoMatriceByCodice(ByRef matrice() As String, ByVal elementoDaCercare As String) As Integer
        Dim indiceMatrice As Integer = -1

        If Not IsNothing(matrice) Then

            For j As Integer = 0 To UBound(matrice)

                If matrice(j) = elementoDaCercare Then
                    indiceMatrice = j
                    Exit For
                End If

            Next
        End If

        Return indiceMatrice
    End Function

    ''' <summary>
    ''' Removes one element by shifting the later ones left one place and dropping the last slot:
    ''' removing index 1 from A, B, C leaves A, C. A one-element array becomes Nothing, the empty
    ''' state the other helpers test for, and an index out of range, -1 included, leaves the array
    ''' unchanged.
    ''' </summary>
    Private Sub rimuoviElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal indiceElemento As Integer)

        If Not IsNothing(matriceStringhe) Then
            If indiceElemento > -1 And indiceElemento <= UBound(matriceStringhe) Then
                If UBound(matriceStringhe) > 0 Then
                    For j As Integer = indiceElemento To UBound(matriceStringhe) - 1
                        matriceStringhe(j) = matriceStringhe(j + 1)
                    Next

                    Dim dimArray As Integer = UBound(matriceStringhe)
                    ReDim Preserve matriceStringhe(dimArray - 1)
                Else
                    matriceStringhe = Nothing
                End If
            End If
        End If
    End Sub

#End Region



End Class
