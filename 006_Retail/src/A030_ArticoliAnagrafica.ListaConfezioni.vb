Imports System.Data.SqlClient
Imports System.Drawing.Color
Imports ElriTor
Imports ElriTor.classStatistiche
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.Values
Imports ElriTor.VisualizzazioneMessaggi

Partial Public Class A030_ArticoliAnagrafica
    Inherits System.Windows.Forms.Form

#Region "Property for Winsows A010_ModificaGruppi"

#Region "Variabili dal padre"
#End Region

    ''' <summary>
    ''' returns the code of a child A0101_AssociaFornitoreArticolo
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CodiceArticoloFornitore() As String
        Get
            CodiceArticoloFornitore = _codArticoloFornitore
        End Get
    End Property

    ''' <summary>
    ''' set the categoria text box coming from search from another form passing parameters
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property Categoria() As String
        Set(ByVal value As String)
            ' Errors are shown here instead of propagating back to the form that set the property.
            Try
                Call OLD_FUNCTION.WriteTextValue(Me._txtCategoria, value)
            Catch ex As Exception
                Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot,"","",_VG_errMode), True)
            End Try

        End Set
    End Property

    ''' <summary>
    ''' set the gruppo merceologico fill text box coming from search from another form passing parameters
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property GruppoMerceologico() As String
        Set(ByVal value As String)
            Try
                Call OLD_FUNCTION.WriteTextValue(Me._txtGruppo, value)
            Catch ex As Exception
                Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot,"","",_VG_errMode), True)
            End Try

        End Set
    End Property

    ''' <summary>
    ''' set the fornitore fill text box coming from search from another form passing parameters
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property Fornitore() As String
        Set(ByVal value As String)
            Try
                Call OLD_FUNCTION.WriteTextValue(Me._txtFornitore, value)
            Catch ex As Exception
                Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot,"","",_VG_errMode), True)
            End Try

        End Set
    End Property

    ''' <summary>
    ''' set the codice a barre fill text box coming from search from another form passing parameters
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property Barre() As String
        Set(ByVal value As String)
            Try
                ' Leading and trailing spaces are removed from the barcode before it is written;
                ' the other setters pass the value unchanged.
                Call OLD_FUNCTION.WriteTextValue(Me._txtCodiceABarre, Trim$(value))
            Catch ex As Exception
                Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot,"","",_VG_errMode), True)
            End Try

        End Set
    End Property

    ''' <summary>
    ''' set the marca fill text box coming from search from another form passing parameters
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property Marca() As String
        Set(ByVal value As String)
            Try
                Call OLD_FUNCTION.WriteTextValue(Me._txtMarca, value)
            Catch ex As Exception
                Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot,"","",_VG_errMode), True)
            End Try

        End Set
    End Property

    ''' <summary>
    ''' set the quantity text box coming from search from another form passing parameters
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property Confezione() As ConfezioneQuantita
        Set(ByVal value As ConfezioneQuantita)
            Try
                ' Duplicates are judged by description only; a new description is added both to
                ' CONFEZIONI_TEMPORANEE and to the list box, so their indexes stay aligned.
                If Me._lstConfezione.Items.Contains(value.Denominazione) = False Then
                    Call AddNewRowOnListConfezioni(value.Codice, value.Denominazione, CInt(value.Quantita), False)
                    ' The quantity textbox is updated only when a new description was actually
                    ' added.
                    OLD_FUNCTION.WriteTextValue(Me._txtQta, value.Quantita)
                End If
            Catch ex As Exception
                Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot,"","",_VG_errMode), True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' set the agio text box coming from search from another form passing parameters
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property Agio() As String
        Set(ByVal value As String)
            Try
                Call OLD_FUNCTION.WriteTextValue(Me._txtAgio, value)
            Catch ex As Exception
                Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot,"","",_VG_errMode), True)
            End Try
        End Set

    End Property

    Public WriteOnly Property QuantitaSingoli() As Double
        Set(ByVal Value As Double)
            Try
                ' Stored only in the field; no control on the form shows this quantity.
                Me._qtaArtSingolo = Value
            Catch ex As Exception
                Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot,"","",_VG_errMode), True)
            End Try
        End Set
    End Property

#End Region
    'FUNZIONI PER LA GESTIONE DELLA LISTA CONFEZIONI
#Region "Funzioni Generiche X Lista Confezione"

    ''' <summary>
    ''' aggiorna il datatable CONFEZIONI_TEMPORANEE e la relativa listbox visual con una nuova confezione
    ''' </summary>
    ''' <param name="code"></param>
    ''' <param name="descrizione"></param>
    ''' <param name="quantita"></param>
    ''' <param name="isTempConf"></param>
    ''' <remarks></remarks>
    Public Sub AddNewRowOnListConfezioni(ByVal code As String, ByVal descrizione As String, ByVal quantita As Integer, ByVal isTempConf As Boolean)
        ' Adds one package to both the table and the list box and shows its quantity; isTempConf
        ' marks packages added during the current edit.
        Dim rowNew As DataRow    'nuova riga
        Try
            ' The table is created on first use, so callers may add a package before
            ' FillConfezioniList has ever run.
            If _ds.Tables.Contains("CONFEZIONI_TEMPORANEE") = False Then Call MakeTableConfezioni()
            rowNew = _ds.Tables("CONFEZIONI_TEMPORANEE").NewRow()
            rowNew.Item("CODICE") = code                            'inserisco il codice nella nuova riga
            rowNew.Item("DESCRIZIONE") = descrizione                'inserisco la desrizione della confezione nella nuova riga
            rowNew.Item("QUANTITA") = quantita
            rowNew.Item("ISCONFEZIONETEMPORANEA") = isTempConf      'indica se la confezione è temporanea(se l'operazione viene interrotta questa andrà persa)
            ' The row goes into the table before its description goes into the list box, so the
            ' new row index matches the new list index.
            _ds.Tables("CONFEZIONI_TEMPORANEE").Rows.Add(rowNew)
            Me._lstConfezione.BeginUpdate()
            Me._lstConfezione.Items.Add(descrizione)
            Me._lstConfezione.EndUpdate()
            'aggiorno la textbox della qty con la qty della confezione.
            OLD_FUNCTION.WriteTextValue(Me._txtQta, quantita)
        Catch ex As Exception
            Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' aggiorna il datatable CONFEZIONI_TEMPORANEE e la relativa listbox visual con una del'impostazione dell'articolo
    ''' </summary>
    ''' <param name="code"></param>
    ''' <param name="descrizione"></param>
    ''' <param name="quantita"></param>
    ''' <remarks></remarks>
    Public Sub UpdateRowOnListConfezioni(ByVal code As String, ByVal descrizione As String, ByVal quantita As Integer)
        ' Changes the description and quantity of the row with this code, then selects it in the
        ' list box.
        Try
            Dim n As Integer = 0        'finto contatore delle righe del datatable(perciò non va a posto di Datarow.GetPosition)
            Dim key As Integer = -1     'se key rimane -1 allora si verificherà un errore(cosi quando si verifica un errore lo vedo subito)
            Dim row As DataRow          'riga del datatable trovata
            ' Row position n must equal the list box index, because both are filled in the same
            ' order; if several rows share the code, key ends on the last of them.
            For Each row In _ds.Tables("CONFEZIONI_TEMPORANEE").Rows
                If row("CODICE").ToString.Equals(code) Then
                    row("DESCRIZIONE") = descrizione
                    row("QUANTITA") = quantita
                    key = n
                End If
                n += 1
            Next
            Me._lstConfezione.BeginUpdate()                 'disattivo il refresh della listbox
            ' Replacing the item text keeps its position, so the selected index below still points
            ' at the updated row.
            Me._lstConfezione.Items(key) = descrizione      'aggiorno la descrizione
            Me._lstConfezione.SelectedIndex = key           'setto l'indice selezionato con la posizione corrispondente al datatable
            Me._lstConfezione.EndUpdate()                   'abilito il refresh della listbox
            'aggiorno la textbox della qty con la qty della confezione.
            OLD_FUNCTION.WriteTextValue(_txtQta, quantita)
        Catch ex As Exception
            Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' aggiorna il datatable CONFEZIONI_TEMPORANEE e la relativa listbox visual con una del'impostazione dell'articolo
    ''' Inoltre setta la proprieetà isDeleteModeConfezione a true:in quanto in caso di cancell sarà impossibile riscrvere gli stessi rowdata
    ''' 2 volte(a meno di NON modificarlo in qualche modo)
    ''' </summary>
    ''' <param name="code"></param>
    ''' <remarks></remarks>
    Public Sub DeleteRowOnListConfezioni(ByVal code As String)
        ' Removes the package with this code from both the table and the list box.
        Try
            Dim n As Integer = 0        'finto contatore delle righe del datatable(perciò non va a posto di Datarow.GetPosition)
            Dim key As Integer = -1     'se key rimane -1 allora si verificherà un errore(cosi quando si verifica un errore lo vedo subito)
            Dim row As DataRow          'riga del datatable trovata
            ' The flag is set before the search, so it stays True even if the removal below fails.
            Me._isDeleteModeConfezione = True
            For Each row In _ds.Tables("CONFEZIONI_TEMPORANEE").Rows
                If row("CODICE").ToString.Equals(code) Then   'se il codice della riga corrisponde con il codice della conf. selezionata
                    key = n
                End If
                n += 1
            Next
            ' With a single row the table is cleared whatever code was passed, so this branch
            ' never needs key to have been found.
            If _ds.Tables("CONFEZIONI_TEMPORANEE").Rows.Count = 1 Then        'se è l'ultima riga faccio un clear cosi mi cancella tutto(con il removeAt non mi cancella una riga in teoria)
                _ds.Tables("CONFEZIONI_TEMPORANEE").Rows.Clear()
            Else
                ' The table row is removed before the list item at the same index, so both stay
                ' aligned when the list removal at 253 runs.
                _ds.Tables("CONFEZIONI_TEMPORANEE").Rows.RemoveAt(key)          'cancello la riga trovata dal Datatable
            End If
            Me._lstConfezione.BeginUpdate()                                     'disattivo il refresh della listbox
            If Me._lstConfezione.Items.Count = 1 Then                                'se è rimasto solo 1 dato nella listbox
                Me._lstConfezione.Items.Clear()                                 'lo cancello e sarà come se nn ci fosse piu nulla ed è come deve essere
            Else                                                                'se invece ci sono + articoli allora
                Me._lstConfezione.Items.RemoveAt(key)         'cancello
            End If
            Me._lstConfezione.EndUpdate()                                       'abilito il refresh della listbox
            ' After a delete no package is selected, so the textbox no longer shows any package
            ' quantity.
            _txtQta.Text = "" 'cancello il testo della qty associata(nn master) nella rispettiva textbox
        Catch ex As Exception
            Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Popola la lista delle confezioni con le confezioni abbinate all'articolo passato
    ''' </summary>
    ''' <param name="code">il codice dell'articolo di partenza dove cercare le sue confezioni</param>
    ''' <remarks></remarks>
    Private Sub FillConfezioniList(ByVal code As String)
        ' Replaces the whole package list with the packages stored for this article.
        Dim conn As SqlConnection = Nothing
        Dim comm As SqlCommand = Nothing
        Try
            Dim row As DataRow
            ' conn was just set to Nothing, so a new connection is created on every call.
            If IsNothing(conn) Then conn = New SqlConnection
            conn.ConnectionString = GestioneDB.getStringConnection(0)
            conn.Open()
            comm = conn.CreateCommand
            With comm
                .CommandText = "SP_SELECT_CONFEZIONI_BYCODEARTICOLO"
                .CommandType = CommandType.StoredProcedure

                '@code nchar
                OLD_FUNCTION.AddParameter(comm, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
            End With
            _da = New SqlDataAdapter(comm)
            ' Rows are cleared instead of dropping the table, so Fill appends into the existing
            ' columns rather than adding a second table.
            If _ds.Tables.Contains("CONFEZIONI_TEMPORANEE") = True Then _ds.Tables("CONFEZIONI_TEMPORANEE").Rows.Clear()
            ' The table keeps the columns returned by SP_SELECT_CONFEZIONI_BYCODEARTICOLO,
            ' including CODICE, DESCRIZIONE and QUANTITA, which the methods above rely on.
            _da.Fill(_ds, "CONFEZIONI_TEMPORANEE")
            Me._lstConfezione.Items.Clear()
            For Each row In _ds.Tables("CONFEZIONI_TEMPORANEE").Rows
                Me._lstConfezione.BeginUpdate()                     'disattivo il repainting dell'oggetto per aumentare la velocità di esecuzione del programma
                Me._lstConfezione.Items.Add(row("DESCRIZIONE"))      'popolo la listbox
                Me._lstConfezione.EndUpdate()                       'riattivo il repainting dell'oggetto
                ' Runs once per row, so _txtQta ends up holding the last row's quantity; with no
                ' rows the textbox keeps its previous text.
                OLD_FUNCTION.WriteTextValue(Me._txtQta, row("QUANTITA")) 'mostro la quantità della confezione associata(nn quella master)
            Next
        Catch ex As Exception
            Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Call OLD_FUNCTION.CheckConnection(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up a supplier's code from its name through an output parameter of
    ''' SP_SELECT_CODEFORNITORE_FROM_DESCRIZIONE.
    ''' </summary>
    Private Function GetCodiceFornitore(ByVal denominazione As String) As String

        Dim conn As SqlConnection = Nothing
        Dim comm As SqlCommand = Nothing
        Dim Codice As New SqlParameter
        Try
            If IsNothing(conn) Then conn = New SqlConnection
            conn.ConnectionString = GestioneDB.getStringConnection(0)
            conn.Open()

            comm = conn.CreateCommand
            With comm
                .CommandText = "SP_SELECT_CODEFORNITORE_FROM_DESCRIZIONE"
                .CommandType = CommandType.StoredProcedure

                '@denominazione nvarchar
                OLD_FUNCTION.AddParameter(comm, "@denominazione", ParameterDirection.Input, denominazione, SqlDbType.NVarChar, 0)

                '@code nchar
                Codice = OLD_FUNCTION.AddParameter(comm, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
            End With
            comm.ExecuteNonQuery()
        Catch ex As Exception
            Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Call OLD_FUNCTION.CheckConnection(conn)
        End Try

        ' Read after Finally, so a failed call returns the Value of the parameter built at 304
        ' rather than a database result.
        Return CType(Codice.Value, String)

    End Function

    ''' <summary>
    ''' Reads the stock level and number of packages to discard for one article; errCode reports
    ''' failure, not the return value.
    ''' </summary>
    Private Function GetParametriScartaConfezioni(ByVal codiceArticolo As String, ByRef errCode As Int16) As ScartaConfezioni
        Dim conn As SqlConnection = Nothing
        Dim comm As SqlCommand = Nothing
        Dim livelloGiacenza As SqlParameter = Nothing
        Dim nConfDaScartare As SqlParameter = Nothing
        Dim ret As New ScartaConfezioni


        Try
            If IsNothing(conn) Then conn = New SqlConnection
            conn.ConnectionString = GestioneDB.getStringConnection(0)
            conn.Open()

            comm = conn.CreateCommand
            With comm
                .CommandText = "SP_SELECT_ARTICOLI_SCARTACONFEZIONE_BYCODE"
                .CommandType = CommandType.StoredProcedure

                '@code nchar
                OLD_FUNCTION.AddParameter(comm, "@code", ParameterDirection.Input, codiceArticolo, SqlDbType.NChar, 16)

                '@livelloGiacenza float
                livelloGiacenza = OLD_FUNCTION.AddParameter(comm, "@livelloGiacenza", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)

                '@nConfDaScartare float
                nConfDaScartare = OLD_FUNCTION.AddParameter(comm, "@nConfDaScartare", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
            End With

            comm.ExecuteNonQuery()

            ' The two output parameters are read only after ExecuteNonQuery, the earliest point at
            ' which the procedure has filled them.
            With ret
                .CodArticolo = codiceArticolo
                .LivelloGiacenza = CDbl(livelloGiacenza.Value)
                .nConf = CDbl(nConfDaScartare.Value)
            End With
        Catch ex As Exception
            ' On failure the error is only traced, with no message box, unlike the other methods
            ' in this form.
            Dim msgErr As String = ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            ' errCode is only ever set to -1; callers must set it to 0 beforehand to tell success
            ' from failure.
            errCode = -1
        End Try

        ' On failure ret still comes back, with only the fields assigned before the error filled
        ' in.
        Return ret
    End Function

#End Region

#Region "variabili di C/C"


#End Region

#Region "UDM VENDITA,RIORDINO E ACQUISTO"
    Private Sub _cmbUdmVendita_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbUdmVendita.DropDown
        Dim comm As SqlCommand = Nothing

        Try
            Dim myReader As SqlDataReader

            ' All three unit dropdowns share _conn; each one opens it and hands it to
            ' CheckConnection in Finally.
            If IsNothing(_conn) Then _conn = New SqlConnection

            _conn.ConnectionString = GestioneDB.getStringConnection(0)
            _conn.Open()

            comm = _conn.CreateCommand

            With comm
                .CommandText = "SP_SELECT_UNITA"
                .CommandType = CommandType.StoredProcedure

                myReader = .ExecuteReader
            End With
            ' The list is rebuilt on every DropDown, so units added elsewhere show up without
            ' reopening the form.
            Me._cmbUdmVendita.Items.Clear()
            ' The empty first item lets the user leave the unit of measure blank.
            Me._cmbUdmVendita.Items.Add("")
            With myReader
                Do While .Read
                    Call OLD_FUNCTION.WriteOnComboBox(Me._cmbUdmVendita, myReader.Item(0))
                Loop

                ' The reader is closed inside the Try, before the shared connection is passed to
                ' CheckConnection.
                Call .Close()
            End With

        Catch ex As Exception
            Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Call OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub
    Private Sub _cmbUdmRiordino_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbUdmRiordino.DropDown
        Dim comm As SqlCommand = Nothing

        Try
            Dim myReader As SqlDataReader

            If IsNothing(_conn) Then _conn = New SqlConnection

            _conn.ConnectionString = GestioneDB.getStringConnection(0)
            _conn.Open()

            comm = _conn.CreateCommand

            With comm
                .CommandText = "SP_SELECT_UNITA"
                .CommandType = CommandType.StoredProcedure

                myReader = .ExecuteReader
            End With
            Me._cmbUdmRiordino.Items.Clear()
            Me._cmbUdmRiordino.Items.Add("")
            With myReader
                Do While .Read
                    OLD_FUNCTION.WriteOnComboBox(Me._cmbUdmRiordino, myReader.Item(0))
                Loop

                Call .Close()
            End With

        Catch ex As Exception
            Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Call OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub
    Private Sub _cmbUdmAcquisto_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbUdmAcquisto.DropDown
        Dim comm As SqlCommand = Nothing

        Try
            Dim myReader As SqlDataReader

            If IsNothing(_conn) Then _conn = New SqlConnection

            _conn.ConnectionString = GestioneDB.getStringConnection(0)
            _conn.Open()

            comm = _conn.CreateCommand

            With comm
                .CommandText = "SP_SELECT_UNITA"
                .CommandType = CommandType.StoredProcedure

                myReader = .ExecuteReader
            End With
            Me._cmbUdmAcquisto.Items.Clear()
            Me._cmbUdmAcquisto.Items.Add("")
            With myReader
                Do While .Read
                    OLD_FUNCTION.WriteOnComboBox(Me._cmbUdmAcquisto, myReader.Item(0))
                Loop

                Call .Close()
            End With

        Catch ex As Exception
            Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Call OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub
#End Region

#Region "Ricerche Generalizzate"
    Private Sub _bnRicerca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try
            ' The dialog gets Me as owner and ValueCallerToReturned.Barre as the field to fill for
            ' this form.
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "ARTICOLI", ValueCallerToReturned.CodiceABarre, ModalityQuery.IncrementoQuantita, "", 0)
            ' ShowDialog blocks, so the barcode textbox is handled only after the search window
            ' closes.
            Call ricerca.ShowDialog(Me)
            ricerca.Dispose()
            Call Clear(Me._txtCodiceABarre, False)
        Catch ex As Exception
            Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    Private Sub _bnCategoria_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnCategoria.Click
        Try
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "CATEGORIE", ValueCallerToReturned.Categorie, ModalityQuery.IncrementoQuantita, "", 0)
            Call ricerca.ShowDialog(Me)
            ricerca.Dispose()
        Catch ex As Exception
            Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnGruppo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnGruppo.Click
        Try
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "GRUPPI", ValueCallerToReturned.Gruppi, ModalityQuery.IncrementoQuantita, "", 0)
            Call ricerca.ShowDialog(Me)
            ricerca.Dispose()
        Catch ex As Exception
            Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnFornitore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnFornitore.Click
        Try
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "FORNITORI", ValueCallerToReturned.Fornitori, ModalityQuery.IncrementoQuantita, "", 0)
            Call ricerca.ShowDialog(Me)
            ricerca.Dispose()
        Catch ex As Exception
            Call MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

End Class
