' Maintains product variants in the database behind the retail connection string: searching
' variants and articles by text prefix, inserting, updating and deleting a variant with its two
' prices, and linking or unlinking a variant to one article, to a category, or in the mode chosen
' by two radio buttons. Key-up events on the three search boxes call
' avvia_ricerca_Varianti_Articoli, which fills each list box together with a structure array whose
' index matches the list row. The list click handlers read those arrays into the selected-code
' fields. Those fields, the caption of _bnInserisce and the _varianteInModifica flag are the
' shared state that the button handlers check before calling Associa, Disassocia or the save and
' delete procedures. Each database method opens its own connection and hands it to CheckConnection
' in a Finally block, and successful writes return the form to its blank insert state.
Imports ElriTor.OLD_FUNCTION
Imports System.Windows.Forms
Imports ElriTor
Imports System.Data.SqlClient

Public Class A045_AnagraficheVarianti
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A045_AnagraficheVarianti"
    Private Const MSGPREFX As String = "XXXX"
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    Private _offsetMDIX As Decimal = 0D
    Private _offsetMDIY As Decimal = 0D
    ''' <summary>
    ''' Paired with _lsbVarianti: element i holds the row shown at list index i, because both are
    ''' appended in the same loop and both are reset before a variant search. The click handler
    ''' indexes this array with SelectedIndex.
    ''' </summary>
    Private _matriceVarianti() As Varianti
    ''' <summary>
    ''' Same pairing with _lsbArticoli, rebuilt by searches from the two article boxes.
    ''' </summary>
    Private _matriceArticoli() As Articoli
    ''' <summary>
    ''' Paired with _lsbAssociati the same way, and rebuilt only by
    ''' avvia_ricerca_articoli_associati.
    ''' </summary>
    Private _matriceArticoliAssociati() As ArticoliAssociati
    ''' <summary>
    ''' Codice of the variant picked in _lsbVarianti. While it is empty, the associate, disassociate
    ''' and delete handlers refuse to act.
    ''' </summary>
    Private _codiceVariante As String = ""
    ''' <summary>
    ''' The CODE value (not CODICE) of the article picked from the article list or the associated
    ''' list. Typing in either article box clears it, so a new article search drops the previous
    ''' pick.
    ''' </summary>
    Private _codiceArticolo As String = ""
    ''' <summary>
    ''' True once a variant has been loaded from the list. Typing in the variant box, reset_Text,
    ''' and the associate, disassociate, save and copy actions set it back to False.
    ''' </summary>
    Private _varianteInModifica As Boolean = False
    ''' <summary>
    ''' Builds the form at its 804x478 design size with an 8.25 pt font. When no MDI container is
    ''' passed, the form stands alone and the MDI offsets are zeroed, so the rescaler below gets no
    ''' extra offset.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()

        Try

            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                .Width = 804
                .Height = 478
                .Font = New Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)
                .Location = New System.Drawing.Point(0, 0)
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' The rescaler gets the form, 1024x768, the title and border sizes increased by the
            ' MDI offsets, and the same 804x478 size set above. It is disposed in Me_FormClosed.
            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 804, 478)

            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = Values.ErrorMode.DEBUG Then

            End If
            _txtdenominazioneVariante.Focus()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub
    Private Sub CaricaImmagini()
        Try

            With Me
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub CaricaTesti()
        Try

            With Me
                .Text = "   Anagrafica Varianti"
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Releases the rescaler, then runs GestioneMemoria.Clean_GC. A False result is thrown as an
    ''' exception, which the Catch reports through MSG_ERR like any other failure.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not ElriTor.GestioneMemoria.Clean_GC Then Throw New Exception(ElriTor.Libreria_Impostazioni.ERROR_CLEAR_HM)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every key release in the three search boxes, navigation keys included. Each time, it
    ''' queries the database using the box's current text as the prefix.
    ''' </summary>
    Private Sub text_keyup(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtdenominazioneVariante.KeyUp, _txtDenominazioneArticolo.KeyUp, _txtCodArticolo.KeyUp
        Try
            ' Cleared before the search, so a key-up in the variant box always sends
            ' @oggettoRicerca 1 and searches variants rather than articles.
            If CType(sender, Control).Name = "_txtdenominazioneVariante" Then _varianteInModifica = False
            avvia_ricerca_Varianti_Articoli(sender)
            ' After the search, typing in the variant box drops the selected variant: its
            ' associated list, prices and code are cleared, and the save button goes back to
            ' insert mode. Typing in one article box blanks the other box and the selected article
            ' code, so a search by code and a search by name are not mixed.
            If CType(sender, Control).Name = "_txtdenominazioneVariante" Then
                _lsbAssociati.Items.Clear()
                _txtPrezzoNegativo.Text = ""
                _txtPrezzoPositivo.Text = ""
                _bnInserisce.Text = "Inserisce"
                _codiceVariante = ""
            ElseIf CType(sender, Control).Name = "_txtCodArticolo" Then
                _txtDenominazioneArticolo.Text = ""
                _codiceArticolo = ""
            Else
                _txtCodArticolo.Text = ""
                _codiceArticolo = ""
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Entering either article box blanks the other one, but the selected _codiceArticolo is left
    ''' as it was. Any exception here is swallowed without a message.
    ''' </summary>
    Private Sub _txt_gotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtCodArticolo.GotFocus, _txtDenominazioneArticolo.GotFocus
        Try
            Select Case CType(sender, Control).Name

                Case "_txtCodArticolo"
                    _txtDenominazioneArticolo.Text = ""

                Case "_txtDenominazioneArticolo"
                    _txtCodArticolo.Text = ""
                Case Else
            End Select

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs SP_VARIANTI_ARTICOLI_SELECT with the sender's text as the prefix. Depending on which
    ''' text box sender is, it rebuilds either the variant list and array or the article list and
    ''' array.
    ''' </summary>
    Public Sub avvia_ricerca_Varianti_Articoli(ByVal sender As Object)
        Dim cn As SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim da As SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim r As DataRow
        Try

            If IsNothing(cn) Then cn = New SqlConnection

            cn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.STR_connectionRetail)

            cn.Open()
            ' Only the array that matches the sender is reset. The other list and its array keep
            ' their contents, so an article search leaves the variant list and its selection
            ' usable.
            If CType(sender, Control).Name = "_txtdenominazioneVariante" Then
                _matriceVarianti = Nothing
            Else

                _matriceArticoli = Nothing
            End If
            cmd = cn.CreateCommand()

            With cmd
                .Parameters.Clear()
                .CommandType = Data.CommandType.StoredProcedure
                .CommandText = "SP_VARIANTI_ARTICOLI_SELECT"
                ' sender is declared as Object, so .Text is late-bound. sender must be a control
                ' with a Text property, such as one of the three search boxes.
                AddParameter(cmd, "@prefx", ParameterDirection.Input, sender.Text, SqlDbType.VarChar, 0)
                ' @oggettoRicerca is 1 for the variant box and 2 otherwise, matching the
                ' OGGETTORICERCA value the loop below uses to route rows. @tipoRicerca is 2 only
                ' for _txtCodArticolo. Example: typing in _txtCodArticolo sends 2 and 2,
                ' _txtDenominazioneArticolo sends 2 and 1, and the variant box sends 1 and 1.
                If CType(sender, Control).Name = "_txtdenominazioneVariante" And Not _varianteInModifica Then
                    AddParameter(cmd, "@oggettoRicerca", ParameterDirection.Input, 1, SqlDbType.Int, 0)
                    AddParameter(cmd, "@tipoRicerca", ParameterDirection.Input, 1, SqlDbType.Int, 0)
                Else
                    AddParameter(cmd, "@oggettoRicerca", ParameterDirection.Input, 2, SqlDbType.Int, 0)
                    If CType(sender, Control).Name = "_txtDenominazioneArticolo" Then
                        AddParameter(cmd, "@tipoRicerca", ParameterDirection.Input, 1, SqlDbType.Int, 0)
                    Else
                        AddParameter(cmd, "@tipoRicerca", ParameterDirection.Input, 2, SqlDbType.Int, 0)
                    End If
                End If

            End With
            If CType(sender, Control).Name = "_txtdenominazioneVariante" Then
                _lsbVarianti.Items.Clear()

            Else
                _lsbArticoli.Items.Clear()
            End If


            da = New SqlClient.SqlDataAdapter(cmd)

            ' ds is created fresh in each call, so this adds the table rather than clearing it.
            ' Fill then loads the procedure's result rows into it.
            If ds.Tables.Contains("NOMETABELLA") Then
                ds.Tables("NOMETABELLA").Clear()
            Else
                ds.Tables.Add(New DataTable("NOMETABELLA"))
            End If


            da.Fill(ds, "NOMETABELLA")

            If ds.Tables("NOMETABELLA").Rows.Count > 0 Then

                For Each r In ds.Tables("NOMETABELLA").Rows
                    ' Rows are routed by their own OGGETTORICERCA value, not by the sender: 1 goes
                    ' to the variant list and array, anything else goes to the article ones. The
                    ' list item and the array element are added in the same iteration, which keeps
                    ' list index i equal to array index i for the click handlers.
                    If r.Item("OGGETTORICERCA") = 1 Then
                        _lsbVarianti.Items.Add(r.Item("DENOMINAZIONE"))
                    Else
                        _lsbArticoli.Items.Add(r.Item("DENOMINAZIONE"))
                    End If
                    If r.Item("OGGETTORICERCA") = 1 Then
                        ' Grows the array by one. The new element is the last one, so UBound gives
                        ' its index. Column values are converted implicitly into the structure's
                        ' field types.
                        Call aggiungiElementoMatriceStuttura(_matriceVarianti)
                        Dim iUb As Integer = UBound(_matriceVarianti, 1)
                        _matriceVarianti(iUb).code = r.Item("CODE")
                        _matriceVarianti(iUb).Codice = r.Item("CODICE")
                        _matriceVarianti(iUb).Denominazione = r.Item("DENOMINAZIONE")
                        _matriceVarianti(iUb).prezzoP = r.Item("PREZZOPOSITIVO")
                        _matriceVarianti(iUb).prezzoN = r.Item("PREZZONEGATIVO")
                        _matriceVarianti(iUb).tipo = r.Item("OGGETTORICERCA")
                    Else
                        Call aggiungiElementoMatriceStuttura(_matriceArticoli)
                        Dim iUb As Integer = UBound(_matriceArticoli, 1)
                        _matriceArticoli(iUb).code = r.Item("CODE")
                        _matriceArticoli(iUb).Codice = r.Item("CODICE")
                        _matriceArticoli(iUb).Denominazione = r.Item("DENOMINAZIONE")
                        _matriceArticoli(iUb).prezzoP = r.Item("PREZZOPOSITIVO")
                        _matriceArticoli(iUb).prezzoN = r.Item("PREZZONEGATIVO")
                        _matriceArticoli(iUb).tipo = r.Item("OGGETTORICERCA")
                    End If

                Next

            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Runs on both success and failure. The connection is handed to CheckConnection, as in
            ' every other database method of this form.
            CheckConnection(cn)
        End Try


    End Sub
    ''' <summary>
    ''' Loads the articles linked to one variant through SP_VARIANTI_ARTICOLI_ASSOCIATI and rebuilds
    ''' _lsbAssociati and _matriceArticoliAssociati in step. It is called with the Codice of the
    ''' selected variant, sent as NChar(16).
    ''' </summary>
    Public Sub avvia_ricerca_articoli_associati(ByVal codeVariante As String)
        Dim cn As SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim da As SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim r As DataRow
        Try

            If IsNothing(cn) Then cn = New SqlConnection

            cn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.STR_connectionRetail)

            cn.Open()

            ' The array and the list are both emptied before Fill, so if Fill fails they stay
            ' empty instead of showing another variant's articles.
            _matriceArticoliAssociati = Nothing
            cmd = cn.CreateCommand()

            With cmd
                .Parameters.Clear()
                .CommandType = Data.CommandType.StoredProcedure
                .CommandText = "SP_VARIANTI_ARTICOLI_ASSOCIATI"
                AddParameter(cmd, "@codeVariante", ParameterDirection.Input, codeVariante, SqlDbType.NChar, 16)


            End With

            _lsbAssociati.Items.Clear()

            da = New SqlClient.SqlDataAdapter(cmd)

            If ds.Tables.Contains("TABELLA") Then
                ds.Tables("TABELLA").Clear()
            Else
                ds.Tables.Add(New DataTable("TABELLA"))
            End If


            da.Fill(ds, "TABELLA")

            If ds.Tables("TABELLA").Rows.Count > 0 Then

                For Each r In ds.Tables("TABELLA").Rows


                    ' Same pairing as the main search: list row i and array element i are added
                    ' together, and _lsbAssociati_Click depends on that.
                    _lsbAssociati.Items.Add(r.Item("DENOMINAZIONE"))


                    Call aggiungiElementoMatriceStuttura(_matriceArticoliAssociati)
                    Dim iUb As Integer = UBound(_matriceArticoliAssociati, 1)
                    _matriceArticoliAssociati(iUb).code = r.Item("CODE")
                    _matriceArticoliAssociati(iUb).Codice = r.Item("CODICE")
                    _matriceArticoliAssociati(iUb).Denominazione = r.Item("DENOMINAZIONE")


                Next

            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try


    End Sub

    ''' <summary>
    ''' Handles both Click and SelectedValueChanged, so one selection can run it more than once.
    ''' Each run reloads the variant's fields and its associated articles. selected is a valid index
    ''' into _matriceVarianti because the list was filled in step with it.
    ''' </summary>
    Private Sub _lsbVarianti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lsbVarianti.Click, _lsbVarianti.SelectedValueChanged
        Try
            Dim selected As Integer = _lsbVarianti.SelectedIndex

            If selected > -1 Then


                ' Setting the text boxes here does not fire KeyUp, so the variant list is not
                ' searched again and the selection stays.
                _codiceVariante = _matriceVarianti(selected).Codice
                ' This caption switches the save button into update mode. _bnInserisce_Click reads
                ' it back to choose @TIPO and @CODVARIANTE.
                _bnInserisce.Text = "Aggiorna"
                _txtdenominazioneVariante.Text = Trim(_matriceVarianti(selected).Denominazione).ToString
                _txtPrezzoNegativo.Text = Trim(_matriceVarianti(selected).prezzoN).ToString
                _txtPrezzoPositivo.Text = Trim(_matriceVarianti(selected).prezzoP).ToString


                Call avvia_ricerca_articoli_associati(_codiceVariante)
                _varianteInModifica = True


            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Picks an article from the search results: stores its CODE in _codiceArticolo for
    ''' association, and shows its CODICE and name in the two boxes.
    ''' </summary>
    Private Sub _lsbArticoli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lsbArticoli.Click, _lsbArticoli.SelectedValueChanged
        Try
            Dim selected As Integer = _lsbArticoli.SelectedIndex

            If selected > -1 Then

                _codiceArticolo = _matriceArticoli(selected).code
                _txtCodArticolo.Text = Trim(_matriceArticoli(selected).Codice).ToString
                _txtDenominazioneArticolo.Text = Trim(_matriceArticoli(selected).Denominazione).ToString

            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Same as the article list, but reads from the associated articles, so an already linked
    ''' article can be picked for Disassocia.
    ''' </summary>
    Private Sub _lsbAssociati_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lsbAssociati.Click, _lsbAssociati.SelectedValueChanged
        Try
            Dim selected As Integer = _lsbAssociati.SelectedIndex

            If selected > -1 Then

                _codiceArticolo = _matriceArticoliAssociati(selected).code
                _txtCodArticolo.Text = Trim(_matriceArticoliAssociati(selected).Codice).ToString
                _txtDenominazioneArticolo.Text = Trim(_matriceArticoliAssociati(selected).Denominazione).ToString

            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the form to its blank insert state: texts, the three lists, the selected codes, the
    ''' category, the button caption and the edit flag. The structure arrays are left as they are;
    ''' with the lists empty, SelectedIndex is -1 and no handler reads them.
    ''' </summary>
    Private Sub reset_Text()
        Try
            _txtdenominazioneVariante.Text = ""
            _txtPrezzoNegativo.Text = ""
            _txtPrezzoPositivo.Text = ""
            _lsbVarianti.Items.Clear()
            _txtDenominazioneArticolo.Text = ""
            _txtCodArticolo.Text = ""
            _lsbArticoli.Items.Clear()
            _codiceVariante = ""
            _codiceArticolo = ""
            _lsbAssociati.Items.Clear()
            _bnInserisce.Text = "Inserisce"
            _cmb_categorie.Text = ""
            _varianteInModifica = False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _cmb_categorie_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmb_categorie.TextChanged

    End Sub

    ''' <summary>
    ''' The category list is reloaded from the database each time the drop-down opens.
    ''' </summary>
    Private Sub _cmbCategorie_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmb_categorie.DropDown
        Try

            PopolaComboBox(_cmb_categorie, "SP_SELECT_DENOMINAZIONE_CATEGORIE")

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Fills Combo from the parameterless stored procedure named by Interrogazione, passing the
    ''' first column of each row to WriteOnComboBox.
    ''' </summary>
    Private Sub PopolaComboBox(ByVal Combo As ComboBox, ByVal Interrogazione As String)

        Dim cn As SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try


            If IsNothing(cn) Then cn = New SqlConnection

            cn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.STR_connectionRetail)
            cn.Open()
            cmd = cn.CreateCommand

            With cmd
                .CommandText = Interrogazione
                .CommandType = Data.CommandType.StoredProcedure
            End With

            Dim rd As SqlDataReader = cmd.ExecuteReader
            Combo.Items.Clear()
            ' A blank first entry lets the user return to no category, which Associa and
            ' Disassocia treat as a non-category operation.
            Combo.Items.Add("")
            With rd
                Do While .Read
                    WriteOnComboBox(Combo, rd(0))
                Loop
                .Close()
            End With


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try
    End Sub

    Private Sub _bnAssocia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAssocia.Click
        If _cmb_categorie.Text <> "" Then
            If _codiceVariante <> "" Then
                Call Associa()
            Else
                MessageBox.Show("Selezionare la Variante")

            End If
        ElseIf _rbtuttiGliArticoli.Checked Then
            If _codiceVariante <> "" Then
                Call Associa()
            Else
                MessageBox.Show("Selezionare la Variante")

            End If
        ElseIf _codiceVariante <> "" And _codiceArticolo <> "" Then
            Call Associa()
        Else
            MessageBox.Show("Selezionare la Variante e l'Articolo")
        End If
        ' Reset even when a message was shown instead of associating.
        _varianteInModifica = False
    End Sub
    ''' <summary>
    ''' Mirror of _bnAssocia_Click for Disassocia, with _rbNessunoArticoli taking the place of
    ''' _rbtuttiGliArticoli.
    ''' </summary>
    Private Sub _bnDisassocia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnDisassocia.Click
        If _cmb_categorie.Text <> "" Then
            If _codiceVariante <> "" Then
                Call Disassocia()
            Else
                MessageBox.Show("Selezionare la Variante")

            End If
        ElseIf _rbNessunoArticoli.Checked Then
            If _codiceVariante <> "" Then
                Call Disassocia()
            Else
                MessageBox.Show("Selezionare la Variante")

            End If
        ElseIf _codiceVariante <> "" And _codiceArticolo <> "" Then
            Call Disassocia()
        Else
            MessageBox.Show("Selezionare la Variante e l'Articolo")
        End If
        _varianteInModifica = False
    End Sub
    ''' <summary>
    ''' Saves the variant in the text boxes. The button caption sets the mode: "Inserisce" creates a
    ''' new variant, and any other caption, such as the "Aggiorna" set by a list pick, updates
    ''' _codiceVariante.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click

        ' The name and both prices must be present, and both prices must pass IsNumeric. Example:
        ' "abc" in either price box fails, which clears the variant fields and list, drops the
        ' selected variant and saves nothing.
        If _txtdenominazioneVariante.Text = "" Or _txtPrezzoPositivo.Text = "" Or _txtPrezzoNegativo.Text = "" Or Not IsNumeric(_txtPrezzoPositivo.Text) Or Not IsNumeric(_txtPrezzoNegativo.Text) Then
            MessageBox.Show("I valori immessi nei campi non sono Corretti!")
            _txtdenominazioneVariante.Text = ""
            _txtPrezzoNegativo.Text = ""
            _txtPrezzoPositivo.Text = ""
            _lsbVarianti.Items.Clear()
            _codiceVariante = ""
            _varianteInModifica = False
            Exit Sub
        End If
        ' Duplicate guard for inserts only. FindStringExact compares the name, ignoring case,
        ' against the names currently in _lsbVarianti, so it only sees names the last search
        ' returned.
        Dim index As Integer = _lsbVarianti.FindStringExact(_txtdenominazioneVariante.Text)
        If index <> -1 And _bnInserisce.Text = "Inserisce" Then
            MessageBox.Show("Variante già presente")


        Else


            Dim cn As SqlConnection = Nothing
            Dim cmd As SqlClient.SqlCommand = Nothing
            Try


                If IsNothing(cn) Then cn = New SqlConnection

                cn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.STR_connectionRetail)
                cn.Open()
                cmd = cn.CreateCommand

                With cmd
                    .Parameters.Clear()
                    .CommandType = Data.CommandType.StoredProcedure
                    .CommandText = "SP_VARIANTI_INSERT_UPDATE"
                    If _bnInserisce.Text = "Inserisce" Then
                        ' An insert sends an empty code with @TIPO 1; an update sends the selected
                        ' variant's code with @TIPO 2.
                        AddParameter(cmd, "@CODVARIANTE", ParameterDirection.Input, "", SqlDbType.NChar, 16)

                    Else
                        AddParameter(cmd, "@CODVARIANTE", ParameterDirection.Input, _codiceVariante, SqlDbType.NChar, 16)
                    End If

                    ' Every save also sends the upper-cased Radice and Azienda values, the current
                    ' user code and the current time.
                    AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@DENOMINAZIONE", ParameterDirection.Input, _txtdenominazioneVariante.Text, SqlDbType.VarChar, 200)
                    AddParameter(cmd, "@UTENTE", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                    AddParameter(cmd, "@DATAULTIMOAGGIORNAMENTO", ParameterDirection.Input, Date.Now, SqlDbType.DateTime, 0)
                    ' Both prices are passed through GestioneStringhe.SPCV before being sent as
                    ' Float.
                    AddParameter(cmd, "@PREZZOP", ParameterDirection.Input, GestioneStringhe.SPCV(_txtPrezzoPositivo.Text), SqlDbType.Float, 0)
                    AddParameter(cmd, "@PREZZON", ParameterDirection.Input, GestioneStringhe.SPCV(_txtPrezzoNegativo.Text), SqlDbType.Float, 0)

                    If _bnInserisce.Text = "Inserisce" Then
                        AddParameter(cmd, "@TIPO", ParameterDirection.Input, 1, SqlDbType.Int, 0)
                    Else
                        AddParameter(cmd, "@TIPO", ParameterDirection.Input, 2, SqlDbType.Int, 0)
                    End If


                    ' The form is cleared only when the procedure reports affected rows; otherwise
                    ' the entered values stay in the boxes for another try.
                    If .ExecuteNonQuery > 0 Then

                        _txtdenominazioneVariante.Text = ""
                        _txtPrezzoNegativo.Text = ""
                        _txtPrezzoPositivo.Text = ""
                        _lsbVarianti.Items.Clear()
                        _lsbAssociati.Items.Clear()
                        _bnInserisce.Text = "Inserisce"
                        _codiceVariante = ""
                    End If

                End With


            Catch ex As Exception

                VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Finally
                _varianteInModifica = False
                CheckConnection(cn)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Deletes the selected variant after a Yes answer; the prompt warns that the variant is
    ''' removed from all products.
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        If _codiceVariante <> "" Then
            If MessageBox.Show("La VARIANTE verrà eliminata da tutti i prodotti" & vbNewLine & vbNewLine & "CONTINUARE?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then

                Dim cn As SqlConnection = Nothing
                Dim cmd As SqlClient.SqlCommand = Nothing
                Try


                    If IsNothing(cn) Then cn = New SqlConnection

                    cn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.STR_connectionRetail)
                    cn.Open()
                    cmd = cn.CreateCommand

                    With cmd
                        .Parameters.Clear()
                        .CommandType = Data.CommandType.StoredProcedure
                        .CommandText = "SP_VARIANTI_DELETE"

                        AddParameter(cmd, "@codvariante", ParameterDirection.Input, _codiceVariante, SqlDbType.NChar, 16)


                        If .ExecuteNonQuery > 0 Then
                            ' On success, reset_Text empties the variant box, so the search below
                            ' runs with an empty prefix.
                            Call reset_Text()

                        End If

                    End With


                Catch ex As Exception

                    VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
                Finally
                    _varianteInModifica = False
                    CheckConnection(cn)
                End Try
                ' Runs after the Try whether or not the delete worked, refreshing the variant list
                ' from the variant box's current text.
                avvia_ricerca_Varianti_Articoli(_txtdenominazioneVariante)
            End If
        Else
            MessageBox.Show("Selezionare la Variante")

        End If
    End Sub


    Private Sub _bnRipulisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRipulisci.Click
        Try

            Call reset_Text()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub _bnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click
        Try


            Me.Close()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub Associa()

        Dim cn As SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try


            If IsNothing(cn) Then cn = New SqlConnection

            cn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.STR_connectionRetail)
            cn.Open()
            cmd = cn.CreateCommand

            With cmd
                .Parameters.Clear()
                .CommandType = Data.CommandType.StoredProcedure
                .CommandText = "SP_VARIANTI_ASSOCIAZIONE"
                AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@codeArticolo", ParameterDirection.Input, _codiceArticolo, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codeVariante", ParameterDirection.Input, _codiceVariante, SqlDbType.NChar, 16)
                AddParameter(cmd, "@UTENTE", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@categoria", ParameterDirection.Input, Trim(_cmb_categorie.Text), SqlDbType.NVarChar, 200)
                ' Mode is 2 when a category is chosen, 0 when _rbtuttiGliArticoli is checked, and
                ' 1 otherwise, for the single _codiceArticolo. Example: a category chosen with the
                ' radio button also checked gives 2.
                If Trim(_cmb_categorie.Text) <> "" Then
                    AddParameter(cmd, "@tipo", ParameterDirection.Input, 2, SqlDbType.TinyInt, 0)
                ElseIf _rbtuttiGliArticoli.Checked Then
                    AddParameter(cmd, "@tipo", ParameterDirection.Input, 0, SqlDbType.TinyInt, 0)
                Else

                    AddParameter(cmd, "@tipo", ParameterDirection.Input, 1, SqlDbType.TinyInt, 0)
                End If


                If .ExecuteNonQuery > 0 Then
                    Call reset_Text()


                End If

            End With


        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' The selection controls are reset in Finally, so the category and radio choices are
            ' cleared even when the procedure fails.
            _rbtuttiGliArticoli.Checked = False
            _rbNessunoArticoli.Checked = False
            _cmb_categorie.Text = ""
            _varianteInModifica = False
            CheckConnection(cn)
        End Try
    End Sub
    Private Sub Disassocia()

        Dim cn As SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try


            If IsNothing(cn) Then cn = New SqlConnection

            cn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.STR_connectionRetail)
            cn.Open()
            cmd = cn.CreateCommand

            With cmd
                .Parameters.Clear()
                .CommandType = Data.CommandType.StoredProcedure
                .CommandText = "SP_VARIANTI_DISASSOCIAZIONE"

                AddParameter(cmd, "@codeArticolo", ParameterDirection.Input, _codiceArticolo, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codeVariante", ParameterDirection.Input, _codiceVariante, SqlDbType.NChar, 16)
                AddParameter(cmd, "@UTENTE", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@categoria", ParameterDirection.Input, Trim(_cmb_categorie.Text), SqlDbType.NVarChar, 200)
                If Trim(_cmb_categorie.Text) <> "" Then
                    AddParameter(cmd, "@tipo", ParameterDirection.Input, 2, SqlDbType.TinyInt, 0)
                ElseIf _rbNessunoArticoli.Checked Then
                    AddParameter(cmd, "@tipo", ParameterDirection.Input, 0, SqlDbType.TinyInt, 0)
                Else

                    AddParameter(cmd, "@tipo", ParameterDirection.Input, 1, SqlDbType.TinyInt, 0)
                End If
                If .ExecuteNonQuery > 0 Then

                    Call reset_Text()

                End If

            End With


        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            _rbtuttiGliArticoli.Checked = False
            _rbNessunoArticoli.Checked = False
            _cmb_categorie.Text = ""
            _varianteInModifica = False
            CheckConnection(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Copies of search rows. Varianti and Articoli have identical fields; code and Codice hold the
    ''' separate CODE and CODICE columns.
    ''' </summary>
    Public Structure Varianti
        Dim code As String
        Dim Codice As String
        Dim Denominazione As String
        Dim prezzoP As Double
        Dim prezzoN As Double
        Dim tipo As Integer
    End Structure
    Public Structure Articoli
        Dim code As String
        Dim Codice As String
        Dim Denominazione As String
        Dim prezzoP As Double
        Dim prezzoN As Double
        Dim tipo As Integer
    End Structure
    ''' <summary>
    ''' Holds only the three columns read from the associated-articles procedure.
    ''' </summary>
    Public Structure ArticoliAssociati
        Dim code As String
        Dim Codice As String
        Dim Denominazione As String
    End Structure
    ''' <summary>
    ''' Appends one empty element, creating a one-element array when matrice is Nothing. Example:
    ''' UBound 2 (three elements) gives iIndex 3, and ReDim Preserve makes four elements; callers
    ''' then fill the new last element. The two overloads below do the same for the other structure
    ''' arrays.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStuttura(ByRef matrice() As Varianti)
        Dim iIndex As Integer = 0
        If Not IsNothing(matrice) Then
            iIndex = UBound(matrice, 1) + 1
        End If
        ReDim Preserve matrice(iIndex)
    End Sub
    Private Sub aggiungiElementoMatriceStuttura(ByRef matrice() As Articoli)
        Dim iIndex As Integer = 0
        If Not IsNothing(matrice) Then
            iIndex = UBound(matrice, 1) + 1
        End If
        ReDim Preserve matrice(iIndex)
    End Sub
    Private Sub aggiungiElementoMatriceStuttura(ByRef matrice() As ArticoliAssociati)
        Dim iIndex As Integer = 0
        If Not IsNothing(matrice) Then
            iIndex = UBound(matrice, 1) + 1
        End If
        ReDim Preserve matrice(iIndex)
    End Sub

    ''' <summary>
    ''' Opens A046_CopiaVarianti modally for the selected article's CODE, with no MDI container and
    ''' zero offsets. An article must first be picked from one of the lists, since only those clicks
    ''' set _codiceArticolo.
    ''' </summary>
    Private Sub _bn_copia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_copia.Click
        Try
            If _codiceArticolo = "" Then
                VisualizzazioneMessaggi.MSG_INFO("Selezionare un Articolo Base x le varianti", True)
            Else
                Dim form46 As New A046_CopiaVarianti(Me, Nothing, 0, 0, _codiceArticolo)
                form46.ShowDialog(Me)

            End If


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            _varianteInModifica = False
        End Try
    End Sub
End Class
