' Shows the lines of one shipped order in a grid and lets an operator record the arrived quantity
' per article and client, mostly by scanning barcodes. Load fills the grid from a stored
' procedure. A scan turns the barcode into an article code, finds the row for that article and for
' the client chosen in the combo, and opens its arrived-quantity cell for editing. CellBeginEdit,
' the editor's KeyUp handler and CellEndEdit share qtaPrecedente, edit and _numriga: the first
' saves the old value, the second flags typed input, and the third sums or keeps the value, saves
' it through aggiornaQuantitaOrdine and recolors the row. The undo button writes qtaPrecedente
' back for _numriga, and printing sends the rows with a non-zero difference to a report.
Imports ElriTor.GestioneDB
Imports ElriTor.GestioneErrori
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.AppParameters
Imports System.ComponentModel
Imports ElriTor
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports ElriTor.Values


Public Class A122_OrdiniControlloSemplificato

    ''' <summary>
    ''' Built in the constructor and disposed in FormClosed, so it lives exactly as long as the
    ''' form.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing ' classe che ridimensiono le form
    Private Const NOMEFORM As String = "A122_OrdiniControlloSemplificato" ' nome della form

    Private Const MSGPREFX As String = "XXXX"

    'contenitore
    Private _contenitoreMDI As Form = Nothing 'usato x contenere l'oggetto padre che contiene questo contol
    Private _chiamante As Form = Nothing 'usato x contenere l'oggetto figlio che ha aperto questo contol
    ''' <summary>
    ''' Added to the title height and border width passed to the resize helper. Both offsets are
    ''' forced to 0 when no MDI container is given.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    'contiene codice ordine
    Private _codOrdine As String = ""

    'contine codice Articolo letto in modalita barcode
    Private _codArticolo As String = ""

    'quando chiudi
    Private _chiudi As Boolean = False
    ''' <summary>
    ''' Value of the edited cell as it was when the last edit began. CellEndEdit adds to it in total
    ''' mode, and the undo button restores it.
    ''' </summary>
    Private qtaPrecedente As Double = 0
    ''' <summary>
    ''' Grid row touched by the last CellEndEdit. aggiornaQuantitaOrdine reads the order and client
    ''' codes and the requested quantity from this row, so it must be set before that function runs.
    ''' </summary>
    Private _numriga As Integer
    ''' <summary>
    ''' Set by any key released in the cell editor and cleared by CellEndEdit. This tells a typed
    ''' quantity apart from the +1 written by a scan in single mode.
    ''' </summary>
    Private edit As Boolean = False


    Private _qtaAnnullabile As Decimal
    ''' <summary>
    ''' Becomes True after the first CellEndEdit and is never reset here. Until then the undo button
    ''' does nothing, because _numriga and qtaPrecedente do not yet describe a real edit.
    ''' </summary>
    Private _ultimaRigaAnnullabile As Boolean = False

    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal codOrdine As String)
        Try
            ' This call is required by the Windows Form Designer.
            InitializeComponent()
            ' Runs before the fields below are set, so the grid already has its fixed columns, in
            ' a known order, when Load binds the data. Every numeric column index used in this
            ' class depends on that order.
            formattaGrigliaPlus()
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY
            'Add any initialization after the InitializeComponent() call.
            Me._codOrdine = codOrdine

            ' The size set here matches the last two arguments given to the resize helper below,
            ' which treats 753 by 527 as the form's minimum.
            With Me
                'setto le dimensioni minime del FORM 
                'setto la posizione del form
                .Width = 753
                .Height = 527
                .Font = New Font(.Font.FontFamily, 8.25, .Font.Style)

                .Location = New System.Drawing.Point(135, 120)
                ' With no MDI container the form opens as a plain top-level window. Zeroing the
                ' offsets keeps the resize helper from subtracting space for a container that is
                ' not there.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' passo il nome del Form attuale, i controlli che devono essere ridimensionati, il form container (FTWContainer), 
            '         le altezze e la larghezza minima del form, 
            '         le altezze e larghezze che devono avere i controlsbox (servono x capire come spostare i controlli sovrapposti al controlbox)
            '         le altezze e larghezze del FTWcontainer (vengono sottratti ai rispettivi valori che ritornerebbe il FTW container)
            '         offset x le Fonts.
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me,
                                                               New Decimal(1024),
                                                               New Decimal(768),
                                                               _VG_SCALING_titoloHeightFTW + _offsetMDIY,
                                                               _VG_SCALING_bordoWidthFTW + _offsetMDIX,
                                                               _VG_SCALING_bordoHeightFTW,
                                                               _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 753, 527)

            ' Both loaders are currently empty, so calling them has no visible effect.
            CaricaImmagini()
            CaricaTesti()

            ' Matches the state that _rb_totale_CheckedChanged sets for total mode. Summing is
            ' therefore on until a radio button changes it.
            _chk_sommaQta.Checked = True



            ' Puts the cursor in the barcode box, so the first scan goes there without a click.
            Me.ActiveControl = _txt_barcode

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub



    ''' <summary>
    ''' Loads the order lines for _codOrdine and the company code, binds them to the grid, fills the
    ''' supplier and order-number boxes and colors each row. Any failure goes to MSG_ERR, and the
    ''' connection is handed to DestroyConnection in Finally on both paths.
    ''' </summary>
    Private Sub A122_OrdiniControlloSemplificato_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim cmdText As String
        Dim sqlda As SqlDataAdapter
        Dim dst As DataSet
        Dim cmd As SqlCommand = Nothing

        Dim conn As New SqlConnection

        Try

            ' apro la connessione al db
            conn.ConnectionString = getStringConnection(Applicativo.Magazzino)
            conn.Open()

            'inizializzo l'oggetto dataset
            dst = New DataSet

            cmd = conn.CreateCommand()
            With cmd
                'compongo il testo della query
                cmdText = "SP_SELECT_ORDINI_SPEDITI_FOR_EASYCONTROL"
                .CommandText = cmdText
                .CommandType = CommandType.StoredProcedure
                'resetto i parametri
                .Parameters.Clear()

                ' The company code is upper-cased and sent as NChar(3), and the order code as
                ' NChar(16). The combo's DropDown query sends the same pair.
                AddParameter(cmd, "@kazi", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@codordine", ParameterDirection.Input, Me._codOrdine, SqlDbType.NChar, 16)


            End With


            'pulisco la tabella
            If dst.Tables.Contains("Lista") Then
                dst.Tables.Item("Lista").Rows.Clear()
            End If

            'carico gli articoli all'interno della griglia
            sqlda = New SqlDataAdapter(cmd)


            If Not dst.Tables.Contains("Lista") Then
                dst.Tables.Add(New DataTable("Lista"))
            End If

            ' Fills the "Lista" table. Result columns whose names match the DataPropertyName of
            ' the predefined grid columns bind to those columns instead of adding new ones at the
            ' front, which keeps indexes 0 to 15 stable.
            sqlda.Fill(dst, "Lista")

            'lo appoggio su datagridview
            _dgv_lista.DataSource = dst.Tables("Lista")

            ' Reads the header values from row 0, columns 13 (fornitore) and 12 (Nordine). This
            ' assumes the procedure returned at least one row. With no rows the access raises, and
            ' the coloring and default client below are skipped in favour of the catch.
            _txt_fornitore.Text = _dgv_lista.Item(13, 0).Value
            _txt_Nordine.Text = _dgv_lista.Item(12, 0).Value

            _dgv_lista.ClearSelection()
            For Each riga As DataGridViewRow In _dgv_lista.Rows
                Dim style As New DataGridViewCellStyle

                ' Rows whose rigaModificata text is "true" are shown gold. Every other row gets
                ' the normal pale color, and each row gets its own style object.
                If _dgv_lista("rigaModificata", riga.Index).Value = "true" Then
                    style.BackColor = Color.Gold
                Else
                    style.BackColor = Color.LightGoldenrodYellow
                End If

                _dgv_lista.Rows(riga.Index).DefaultCellStyle = style

            Next


            ' Default client filter. Barcode matching compares column 7 (cliente) with this text,
            ' so a row is found only if its client is literally GENERICO until another client is
            ' picked.
            _cmbClienti.Text = "GENERICO"

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally
            DestroyConnection(conn)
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

    End Sub

    ''' <summary>
    ''' Cancels only user-initiated closes. Closes for other reasons, such as the application or the
    ''' MDI parent shutting down, go through even when _chiudi is False.
    ''' </summary>
    Private Sub OrdiniControlloSemplificato_Closing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Any user close that does not come from the ESCI button is cancelled, including the window
            ' close box. _chiudi is set only in _bn_esci_Click.
            If Not _chiudi AndAlso e.CloseReason = CloseReason.UserClosing Then
                e.Cancel = True
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Releases the resize helper and then calls Clean_GC. A False result is turned into an
    ''' exception so that it is reported through the same MSG_ERR path.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try

            ' chiudo la form
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub _bn_esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_esci.Click

        Try

            ' Must be set before Close, or the FormClosing handler would cancel this close as
            ' well.
            _chiudi = True

            Me.Close()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try


    End Sub

    ''' <summary>
    ''' Clears the grid and adds sixteen fixed columns in the order the rest of the class indexes
    ''' them: 0 codarticolo, 1 codicefornitore, 2 Descrizione, 3 unita, 4 QtaRichiesta, 5
    ''' QtaArrivata, 6 Differenza, 7 cliente, 8 CODVOCERICEVUTA, 9 CODVOCECLIENTE, 10 codcliente, 11
    ''' codordine, 12 Nordine, 13 fornitore, 14 messaggi, 15 rigaModificata.
    ''' </summary>
    Private Sub formattaGrigliaPlus()
        Try
            With _dgv_lista
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
                .RowHeadersVisible = False
            End With


            Dim txtCodiceArticoloCol As New DataGridViewTextBoxColumn
            With txtCodiceArticoloCol
                .Visible = False
                .HeaderText = "codarticolo"
                .DataPropertyName = "codarticolo"
                .Name = "codarticolo"

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Dim txtCodiceFornitoreCol As New DataGridViewTextBoxColumn
            With txtCodiceFornitoreCol
                .HeaderText = "Cod Art Fornitore"
                .DataPropertyName = "codicefornitore"
                .Name = "codicefornitore"
                .Width = 100

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Dim txtdescrizione As New DataGridViewTextBoxColumn
            With txtdescrizione
                .HeaderText = "Descrizione"
                .DataPropertyName = "Descrizione"
                .Name = "Descrizione"
                .Width = 200

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With


            Dim txtunita As New DataGridViewTextBoxColumn
            With txtunita
                .Visible = False
                .HeaderText = "Unita"
                .DataPropertyName = "unita"
                .Name = "unita"

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With


            Dim txtQtaRichiesta As New DataGridViewTextBoxColumn
            With txtQtaRichiesta
                .HeaderText = "Qta Richiesta"
                .DataPropertyName = "QtaRichiesta"
                .Name = "QtaRichiesta"
                .Width = 60

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            ' The only column left writable, so QtaArrivata at index 5 is the one cell the
            ' operator can edit.
            Dim txtQtaInserita As New DataGridViewTextBoxColumn
            With txtQtaInserita
                .HeaderText = "Qta Arrivata"
                .DataPropertyName = "QtaArrivata"
                .Name = "QtaArrivata"
                .Width = 50

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

                .CellTemplate.Style.Format = ""
                .ReadOnly = False
            End With

            Dim txtCliente As New DataGridViewTextBoxColumn
            With txtCliente
                .HeaderText = "Cliente"
                .DataPropertyName = "cliente"
                .Name = "cliente"
                .Width = 100

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Dim txtCODVOCERICEVUTA As New DataGridViewTextBoxColumn
            With txtCODVOCERICEVUTA
                .Visible = False
                .HeaderText = "CODVOCERICEVUTA"
                .DataPropertyName = "CODVOCERICEVUTA"
                .Name = "CODVOCERICEVUTA"
                .Width = 100

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Dim txtCODVOCECLIENTE As New DataGridViewTextBoxColumn
            With txtCODVOCECLIENTE
                .Visible = False
                .HeaderText = "CODVOCECLIENTE"
                .DataPropertyName = "CODVOCECLIENTE"
                .Name = "CODVOCECLIENTE"
                .Width = 100

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With


            Dim txtCODCLIENTE As New DataGridViewTextBoxColumn
            With txtCODCLIENTE
                .Visible = False
                .HeaderText = "codcliente"
                .DataPropertyName = "codcliente"
                .Name = "codcliente"
                .Width = 100

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Dim txtCODORDINE As New DataGridViewTextBoxColumn
            With txtCODORDINE
                .Visible = False
                .HeaderText = "codordine"
                .DataPropertyName = "codordine"
                .Name = "codordine"
                .Width = 100

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Dim txtNORDINE As New DataGridViewTextBoxColumn
            With txtNORDINE
                .Visible = False
                .HeaderText = "Nordine"
                .DataPropertyName = "Nordine"
                .Name = "Nordine"
                .Width = 100

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Dim txtFORNITORE As New DataGridViewTextBoxColumn
            With txtFORNITORE
                .Visible = False
                .HeaderText = "fornitore"
                .DataPropertyName = "fornitore"
                .Name = "fornitore"
                .Width = 100

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Dim txtMESSAGGI As New DataGridViewTextBoxColumn
            With txtMESSAGGI
                .HeaderText = "Messaggi"
                .DataPropertyName = "messaggi"
                .Name = "messaggi"
                .Width = 200

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Dim txtriga As New DataGridViewTextBoxColumn
            With txtriga
                .Visible = False
                .HeaderText = "rigaModificata"
                .DataPropertyName = "rigaModificata"
                .Name = "rigaModificata"
                .Width = 30

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            ' Filled by CellEndEdit and the undo button as arrived minus requested. For example,
            ' 10 requested and 8 arrived gives -2.
            Dim txtdifferenza As New DataGridViewTextBoxColumn
            With txtdifferenza
                .HeaderText = "Differenza"
                .DataPropertyName = "Differenza"
                .Name = "Differenza"
                .Width = 80

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With


            ' The order of the Add calls, not the order of the declarations above, sets the
            ' indexes. Differenza is added seventh, so it sits at index 6 between the quantities
            ' and the client.
            With _dgv_lista
                .Columns.Add(txtCodiceArticoloCol)
                .Columns.Add(txtCodiceFornitoreCol)
                .Columns.Add(txtdescrizione)
                .Columns.Add(txtunita)
                .Columns.Add(txtQtaRichiesta)
                .Columns.Add(txtQtaInserita)
                .Columns.Add(txtdifferenza)

                .Columns.Add(txtCliente)
                .Columns.Add(txtCODVOCERICEVUTA)
                .Columns.Add(txtCODVOCECLIENTE)
                .Columns.Add(txtCODCLIENTE)
                .Columns.Add(txtCODORDINE)
                .Columns.Add(txtNORDINE)
                .Columns.Add(txtFORNITORE)
                .Columns.Add(txtMESSAGGI)
                .Columns.Add(txtriga)

            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Clears any highlighted grid row whenever the barcode box gets focus, including the refocus
    ''' after each single-mode scan.
    ''' </summary>
    Private Sub _txt_barcode_GotFocus(sender As Object, e As EventArgs) Handles _txt_barcode.GotFocus

        Try
            _dgv_lista.ClearSelection()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' On Enter, resolves the scanned text to an article code and clears the box. It then looks for
    ''' the row whose article (column 0) and client (column 7) match the combo text, and opens that
    ''' row's QtaArrivata cell for editing.
    ''' </summary>
    Private Sub _txtBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles _txt_barcode.KeyDown
        Dim trovato As Boolean
        Try
            _dgv_lista.ClearSelection()
            If e.KeyCode = Keys.Enter Then
                ' Reset before the lookup, so a failed or empty lookup leaves it empty and the
                ' "not in catalog" message is shown.
                _codArticolo = ""
                ExtractArticoloByBarcode(_txt_barcode.Text)
                _txt_barcode.Text = ""

                If _codArticolo = "" Then
                    MSG_INFO("PRODOTTO NON PRESENTE NELL'ANAGRAFICA", True)
                    Exit Sub
                End If


                Dim numrighe As Integer = 0
                trovato = False
                numrighe = _dgv_lista.RowCount

                For riga As Integer = 0 To numrighe - 1

                    ' Both sides are trimmed. Padded codes from NChar columns still match the
                    ' trimmed article code and the combo text.
                    If _dgv_lista.Item(0, riga).Value.trim = _codArticolo And _dgv_lista.Item(7, riga).Value.trim = _cmbClienti.Text.Trim Then
                        _dgv_lista.CurrentCell = _dgv_lista.Item(5, riga)
                        ' BeginEdit raises CellBeginEdit, which stores the current value in
                        ' qtaPrecedente before any change is made below.
                        _dgv_lista.BeginEdit(True)
                        ' Single mode adds one piece per scan, for example 3 becomes 4. Moving
                        ' focus back to the barcode box ends the edit, and CellEndEdit saves the
                        ' new value. In total mode the cell stays open for the operator to type a
                        ' quantity.
                        If _rb_singolo.Checked Then
                            _dgv_lista.CurrentCell.Value = _dgv_lista.CurrentCell.Value + 1
                            _txt_barcode.Focus()
                        End If
                        trovato = True
                        ' Once a row matches, later rows are compared with an empty code, so the
                        ' same article is not opened twice in one scan.
                        _codArticolo = ""

                    End If


                Next

                If trovato = False Then
                    MSG_INFO("PRODOTTO NON PRESENTE NELL'ORDINE PER IL CLIENTE SELEZIONATO", True)
                End If



            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Asks a stored procedure for the article code of a barcode, passing an empty supplier name,
    ''' and reads the code from the NChar(16) output parameter. _codArticolo is written only when
    ''' the output is not empty.
    ''' </summary>
    Private Sub ExtractArticoloByBarcode(barcode As String)
        Dim cmdText As String

        Dim conn As New SqlConnection
        Dim cmd As SqlCommand = Nothing


        Try
            ' apro la connessione al db
            conn.ConnectionString = getStringConnection(Applicativo.Magazzino)
            conn.Open()
            Dim codArticolo As SqlParameter = Nothing
            cmd = conn.CreateCommand()
            With cmd

                .CommandType = CommandType.StoredProcedure
                cmdText = "SP_SELECT_CODARTICOLO_BY_BARCODES"
                .CommandText = cmdText

                AddParameter(cmd, "@codeBarcode", ParameterDirection.Input, barcode, SqlDbType.NVarChar, 0)
                AddParameter(cmd, "@denFornitore", ParameterDirection.Input, "", SqlDbType.NVarChar, 0)
                codArticolo = AddParameter(cmd, "@codArticolo", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                .ExecuteNonQuery()

            End With

            ' In VB a string compared with Nothing equals Nothing when it is "". An empty result
            ' therefore counts as not found, and so does DBNull, whose ToString is "".
            ' _codArticolo keeps the empty value the caller gave it.
            If Not codArticolo.Value.ToString() = Nothing Then

                _codArticolo = codArticolo.Value.ToString().Trim()
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally
            DestroyConnection(conn)
        End Try

    End Sub

    ''' <summary>
    ''' Records the quantity before the edit. The scan path, the operator's typing and the undo
    ''' button all rely on this snapshot.
    ''' </summary>
    Private Sub CellbeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles _dgv_lista.CellBeginEdit
        Try
            qtaPrecedente = _dgv_lista.CurrentCell.Value
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub



    ''' <summary>
    ''' Runs when a quantity edit ends. It reads the row keys, sums the typed value with the
    ''' previous one in total mode, saves the result through aggiornaQuantitaOrdine, marks the row
    ''' as changed and recomputes the difference.
    ''' </summary>
    Private Sub CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles _dgv_lista.CellEndEdit
        Try
            ' The handler is detached for the whole body so that the value writes and focus
            ' changes below do not start it again. It is reattached in the Finally block.
            RemoveHandler _dgv_lista.CellEndEdit, AddressOf CellEndEdit

            Dim codvocericevuta As String
            Dim codvocecliente As String
            Dim codarticolo As String
            Dim qtamodificata As Double
            Dim unita As String

            ' Remembered in a field so that aggiornaQuantitaOrdine and the undo button work on the
            ' same row.
            _numriga = _dgv_lista.CurrentCell.RowIndex
            _ultimaRigaAnnullabile = True
            ' The local names are reversed relative to the columns, and aggiornaQuantitaOrdine
            ' takes its first two parameters in reverse order as well. Column 9 therefore reaches
            ' @CODVOCECLIENTE and column 8 reaches @CODVOCERICEVUTA.
            codvocericevuta = _dgv_lista.Item(9, _numriga).Value.trim
            codvocecliente = _dgv_lista.Item(8, _numriga).Value.trim
            codarticolo = _dgv_lista.Item(0, _numriga).Value.trim
            unita = _dgv_lista.Item(3, _numriga).Value.trim

            qtamodificata = _dgv_lista.Item(5, _numriga).Value

            ' Only typed input is summed. For example, with 3 before the edit and 5 typed in total
            ' mode with summing checked, the cell becomes 8. A single-mode +1 leaves edit False
            ' and is stored as it is.
            If (edit = True) Then

                If _rb_totale.Checked And _chk_sommaQta.Checked Then
                    qtamodificata = qtamodificata + qtaPrecedente
                    _dgv_lista.Item(5, _numriga).Value = qtamodificata

                End If
                edit = False
            End If

            ' A result of 0 means the procedure reported no error. Any other value, including the
            ' -1 returned on an exception, resets the cell to 0.
            If (aggiornaQuantitaOrdine(codvocericevuta, codvocecliente, codarticolo, unita, qtamodificata)) = 0 Then

                ' Marks the row as changed in the hidden rigaModificata column, and the gold color
                ' matches what Load shows for changed rows.
                _dgv_lista.Item(15, _numriga).Value = 1
                Dim style As New DataGridViewCellStyle
                style.BackColor = Color.Gold
                _dgv_lista.Rows(_numriga).DefaultCellStyle = style

            Else
                MSG_ERR("CONVERSIONE NON RIUSCITA PER IL PRODOTTO", True)
                _dgv_lista.Item(5, _numriga).Value = 0
            End If


            If _rb_singolo.Checked Then
                _txt_barcode.Focus()
            End If
            ' The difference is arrived minus requested. For example, 8 arrived against 10
            ' requested gives -2.
            _dgv_lista.Item(6, _numriga).Value = qtamodificata - _dgv_lista.Item(4, _numriga).Value


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            AddHandler _dgv_lista.CellEndEdit, AddressOf CellEndEdit
        End Try
    End Sub


    Private Function aggiornaQuantitaOrdine(codvocecliente As String, codvocericevuta As String, codarticolo As String, unita As String, qtamodificata As Double) As Integer
        Dim cmdText As String
        Dim cmd As SqlCommand = Nothing

        Dim conn As New SqlConnection
        Dim err As SqlParameter = Nothing
        Try
            ' apro la connessione al db
            conn.ConnectionString = getStringConnection(Applicativo.Magazzino)
            conn.Open()


            cmd = conn.CreateCommand()


            With cmd

                cmdText = "SP_UPDATE_ORDINI_SPEDITI_FROM_EASYCONTROL"
                .CommandText = cmdText
                .CommandType = CommandType.StoredProcedure
                'resetto i parametri
                .Parameters.Clear()


                ' The order and client codes come from the grid row, columns 11 and 10, not from
                ' the arguments, so _numriga must already point at the row being saved.
                AddParameter(cmd, "@CODORDINE", ParameterDirection.Input, _dgv_lista.Item(11, _numriga).Value, SqlDbType.NChar, 16)
                AddParameter(cmd, "@CODCLIENTE", ParameterDirection.Input, _dgv_lista.Item(10, _numriga).Value, SqlDbType.NChar, 16)
                AddParameter(cmd, "@CODVOCERICEVUTA", ParameterDirection.Input, codvocericevuta, SqlDbType.NChar, 16)
                AddParameter(cmd, "@CODVOCECLIENTE", ParameterDirection.Input, codvocecliente, SqlDbType.NChar, 16)

                AddParameter(cmd, "@QTAMODIFICATA", ParameterDirection.Input, qtamodificata, SqlDbType.Float, 0)
                ' The initial quantity sent is the requested quantity in column 4, not the arrived
                ' value before the edit.
                AddParameter(cmd, "@QTAINIZIALE", ParameterDirection.Input, _dgv_lista.Item(4, _numriga).Value, SqlDbType.Float, 0)
                AddParameter(cmd, "@UNITA", ParameterDirection.Input, unita, SqlDbType.NVarChar, 5)
                AddParameter(cmd, "@CODARTICOLO", ParameterDirection.Input, codarticolo, SqlDbType.NChar, 16)

                err = AddParameter(cmd, "@err", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                .ExecuteNonQuery()

            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            ' The Finally block still runs after this Return, so the connection is released on the
            ' error path too.
            Return -1

        Finally
            DestroyConnection(conn)
        End Try

        ' Reached only when no exception occurred, so err holds the procedure's output. CInt
        ' converts it for the caller's comparison with 0.
        Return CInt(err.Value)

    End Function

    ''' <summary>
    ''' The DataGridView raises this every time a cell editor is shown. The KeyUp hook is how the
    ''' class tells a typed edit from a value written by code.
    ''' </summary>
    Private Sub MovimentiDataGridView_EditingControlShowing( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) _
    Handles _dgv_lista.EditingControlShowing
        ' se il controllo di modifica è una TextBox, collega il gestore KeyUp
        ' per segnalare che la cella è stata modificata dall'utente

        If TypeOf e.Control Is TextBox Then
            Dim txtbox As TextBox = DirectCast(e.Control, TextBox)

            AddHandler txtbox.KeyUp, AddressOf EditingControl_KeyUp
        End If

    End Sub

    ''' <summary>
    ''' Any released key counts, including Enter and arrow keys, so any key activity in the editor
    ''' sets edit.
    ''' </summary>
    Private Sub EditingControl_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        edit = True

    End Sub

    ''' <summary>
    ''' Sends focus back to the barcode box after a client is picked, so the next scan is read with
    ''' that client as the filter.
    ''' </summary>
    Private Sub _cmbClienti_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbClienti.SelectedValueChanged

        Try

            _txt_barcode.Focus()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub




    ''' <summary>
    ''' Rebuilds the client list from the database each time the combo opens. It uses the same
    ''' company and order parameters as Load and adds the first column of every returned row.
    ''' </summary>
    Private Sub _cmbClienti_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbClienti.DropDown


        Dim cmdText As String


        Dim conn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try
            ' apro la connessione al db
            conn.ConnectionString = getStringConnection(Applicativo.Magazzino)
            conn.Open()

            Dim Rs As SqlDataReader = Nothing

            cmd = conn.CreateCommand()
            With cmd


                'compongo il testo della query
                cmdText = "SP_SELECT_CLIENTI_FOR_ORDINE_SPEDITO"
                .CommandText = cmdText
                .CommandType = CommandType.StoredProcedure


                AddParameter(cmd, "@kazi", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@codordine", ParameterDirection.Input, Me._codOrdine, SqlDbType.NChar, 16)


                Rs = .ExecuteReader()

                'pulisce la combo
                _cmbClienti.Items.Clear()

                With Rs
                    While .Read()
                        'setto il valore della combo
                        WriteOnComboBox(_cmbClienti, Rs.Item(0))
                    End While
                    'chiudo il reader
                    .Close()
                End With

                'pulisco
                Rs = Nothing
                'pulisco
                cmd = Nothing
            End With


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally
            DestroyConnection(conn)
        End Try

    End Sub

    ''' <summary>
    ''' Handles both radio buttons. The sum option is shown, and checked, only in total mode. In
    ''' single mode it is hidden and unchecked, so CellEndEdit never sums there.
    ''' </summary>
    Private Sub _rb_totale_CheckedChanged(sender As Object, e As EventArgs) Handles _rb_totale.CheckedChanged, _rb_singolo.CheckedChanged
        Try
            If _rb_totale.Checked Then

                _chk_sommaQta.Visible = True
                _chk_sommaQta.Checked = True
            Else
                _chk_sommaQta.Visible = False
                _chk_sommaQta.Checked = False
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub
    ''' <summary>
    ''' Builds three report parameters (supplier, order number and owner name) and a dataset holding
    ''' the rows from GetDatiForstampa. It then shows the report as a dialog owned by this form.
    ''' </summary>
    Private Sub _bn_stampa_Click(sender As Object, e As EventArgs) Handles _bn_stampa.Click
        Try
            Dim doc As DataSet
            Dim nomeReport As String
            ' Dim vl(2) declares indexes 0 to 2, which gives exactly the three parameters filled
            ' below.
            Dim vl(2) As Values.ParametroReport

            vl(0).NomeCampo = "fornitore"
            vl(0).Valore = _txt_fornitore.Text
            vl(1).NomeCampo = "nordine"
            vl(1).Valore = _txt_Nordine.Text
            vl(2).NomeCampo = "nomeRagioneSociale"
            vl(2).Valore = Proprietario

            doc = New DataSet("SETDATI")

            doc.Tables.Add(GetDatiForstampa())
            Dim Report As New NuovaReportViewer
            nomeReport = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\ordiniEasyControl.rpt"

            Report.VisualizzaReport(nomeReport, vl, doc, "")

            Report.ShowDialog(Me)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Undoes the last saved edit by writing qtaPrecedente back to row _numriga, saving it through
    ''' the same procedure as CellEndEdit and recomputing the difference. For example, after 3 plus
    ''' 5 made 8 in total mode, undo restores 3.
    ''' </summary>
    Private Sub bn_annullaUltOperazione_Click(sender As Object, e As EventArgs) Handles bn_annullaUltOperazione.Click
        Try
            ' Nothing is undone before the first CellEndEdit. The flag is not cleared afterwards,
            ' so a second click saves the same qtaPrecedente again.
            If Not _ultimaRigaAnnullabile Then Exit Sub

            _dgv_lista.Item(5, _numriga).Value = qtaPrecedente
            Dim codvocericevuta As String
            Dim codvocecliente As String
            Dim codarticolo As String
            Dim unita As String
            ' The same reversed column-to-name mapping as in CellEndEdit, so the keys reach the
            ' same procedure parameters.
            codvocericevuta = _dgv_lista.Item(9, _numriga).Value.trim
            codvocecliente = _dgv_lista.Item(8, _numriga).Value.trim
            codarticolo = _dgv_lista.Item(0, _numriga).Value.trim
            unita = _dgv_lista.Item(3, _numriga).Value.trim
            If (aggiornaQuantitaOrdine(codvocericevuta, codvocecliente, codarticolo, unita, qtaPrecedente)) = 0 Then

                _dgv_lista.Item(15, _numriga).Value = 1
                Dim style As New DataGridViewCellStyle
                style.BackColor = Color.Gold
                _dgv_lista.Rows(_numriga).DefaultCellStyle = style
            Else
                MSG_ERR("CONVERSIONE NON RIUSCITA PER IL PRODOTTO", True)
                _dgv_lista.Item(5, _numriga).Value = 0
            End If

            If _rb_singolo.Checked Then
                _txt_barcode.Focus()
            End If
            _dgv_lista.Item(6, _numriga).Value = qtaPrecedente - _dgv_lista.Item(4, _numriga).Value

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Copies supplier code, description, requested and arrived quantity, and client for each grid
    ''' row whose difference is non-zero. For example, a row with 10 requested and 10 arrived is
    ''' left out. Columns are added by name only, so each one holds strings.
    ''' </summary>
    Private Function GetDatiForstampa() As DataTable

        Dim rows As Integer
        Dim tabella As New DataTable("RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL")
        Try
            tabella.Columns.Add("codicefornitore")
            tabella.Columns.Add("descrizione")
            tabella.Columns.Add("QtaRichiesta")
            tabella.Columns.Add("QtaArrivata")
            tabella.Columns.Add("cliente")

            rows = 0
            rows = _dgv_lista.RowCount

            For i As Integer = 0 To rows - 1

                ' Rows where the difference was never computed still hold the value loaded from
                ' the database, so whether they print depends on what Load returned.
                If _dgv_lista.Item(6, i).Value <> 0 Then
                    tabella.Rows.Add(_dgv_lista.Item(1, i).Value.trim(), _dgv_lista.Item(2, i).Value.trim(), _dgv_lista.Item(4, i).Value, _dgv_lista.Item(5, i).Value, _dgv_lista.Item(7, i).Value.trim())

                End If


            Next


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try


        ' Returned even after an error is reported, so the report receives whatever rows were
        ' copied up to that point.
        Return tabella

    End Function
End Class
