' Links an article to its suppliers: for a chosen article and supplier it looks up the supplier's
' own article code and price, and lets the user insert or delete that link through stored
' procedures. The constructor fills the supplier combo and two parallel arrays of short names and
' supplier codes. Choosing a supplier or an article runs a lookup that fills the supplier code and
' price and then sets the insert button's caption. The insert button reads that caption to choose
' which duplicate check to run, and runs the check and the insert in one transaction; delete uses
' the article code and the selected combo index. All database work shares one connection field,
' which each method reopens and passes to CheckConnection when it ends.
Option Explicit On

Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.GestioneDB
Imports ElriTor.GestioneMemoria

Partial Public Class A031_Multifornitori

#Region "Dichiarazioni"

    ''' <summary>
    ''' Rescaling helper created in the constructor and disposed in Me_FormClosed, which then sets
    ''' it back to Nothing.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    'costanti del NAMESPACE
    Private Const NOMEFORM As String = "A031_Multifornitori"

    'Prefisso dei codici errore generati da questo modulo
    Private Const MSGPREFX As String = "0008"

    'Riferimento al Container MDI
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing

    'Riferimento al chiamante
    Private _chiamante As System.Windows.Forms.Form = Nothing


    'Coordinate Offset Generiche
    Private _offsetMDIX As Decimal = Nothing
    ''' <summary>
    ''' Both offsets are added to the title height and border width passed to the rescaler, and are
    ''' forced to 0 when the form is not opened inside an MDI container.
    ''' </summary>
    Private _offsetMDIY As Decimal = Nothing

    'Variabili per i filtri
    Private _codiceTrovato As String
    ''' <summary>
    ''' Filled by BufferRicerca and read by _bnSelectArticolo_Click once the search dialog has
    ''' closed.
    ''' </summary>
    Private _descrizioneTrovata As String

    ''' <summary>
    ''' Single connection shared by every database method here; each one reassigns its connection
    ''' string, opens it and passes it to CheckConnection in its Finally block.
    ''' </summary>
    Private _conn As SqlClient.SqlConnection
    Private _ds As DataSet
    Private _da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Article code in use, set from the constructor argument or from the search result and sent to
    ''' the supplier-code lookup; AggiornaModalita treats "" as no article.
    ''' </summary>
    Private _codProdotto As String
    ''' <summary>
    ''' Short names kept parallel to the combo items: element i belongs to item i, and element 0 is
    ''' the blank reset entry. Example: with three suppliers read, the combo has four items and the
    ''' array bounds are 0 To 3.
    ''' </summary>
    Private _nomiBrevi() As String
    ''' <summary>
    ''' Supplier codes in the same parallel layout; the insert and delete commands send
    ''' _codiciFornitori(_index).
    ''' </summary>
    Private _codiciFornitori() As String
    ''' <summary>
    ''' Selected combo index used to read both arrays: 0 for the blank entry, -1 when the previous
    ''' text was not found after a reload.
    ''' </summary>
    Private _index As Integer
    ''' <summary>
    ''' True while the combo is being refilled, so SelectedIndexChanged ignores the index changes
    ''' caused by the reload.
    ''' </summary>
    Private _caricamentoFornitori As Boolean
    ''' <summary>
    ''' Price from the last lookup by _ricercaCodice; callers write it into _txtPrezzo right after
    ''' that call.
    ''' </summary>
    Private _prezzoArticolo As Decimal

#End Region

#Region "Funzioni e Sub Generale"

    ''' <summary>
    ''' Inizializzazione Form (Costruttore)
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, _
                   Optional ByVal contenitoreMDI As Form = Nothing, _
                   Optional ByVal offsetMDIX As Decimal = Nothing, _
                   Optional ByVal offsetMDIY As Decimal = Nothing, _
                   Optional ByVal codiceArticolo As String = "")

        ' Holds the 8.25 point size, converted to Single for the Font constructor.
        Dim dblTmp As Decimal
        Try

            'Questa chiamata è richiesta da Progettazione Windows Form.
            InitializeComponent()

            'Riferimenti ai chiamanti
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI

            'imposto gli eventuali offset 
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                'Impostazione della Grandezza del Form
                .Width = 447
                ' Design size 447 x 263, the same size later passed to the rescaler as the base to
                ' scale from.
                .Height = 263

                'Impostazione dei Fonts del Form
                dblTmp = 8.25
                .Font = New Font(.Font.FontFamily, CSng(dblTmp), .Font.Style)

                'Imposto la posizione del Form Figlio
                .Location = New System.Drawing.Point(0, 0)

                ' With a container the form becomes an MDI child; without one the offsets are
                ' zeroed, so the rescaler applies no MDI shift.
                If Not (IsNothing(._contenitoreMDI)) Then
                    'Opero come una form Figlia MDI
                    .MdiParent = ._contenitoreMDI
                Else
                    'Eseguo il ridimensionamento senza offset
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With


            'Ridimensiona il Form secondo il rapporto fra la grandezza reale
            'e la grandezza iniziale indicata in fase di progettazione
            '_offsetMDIX e _offsetMDIY sono offset opzionali, se l'apertura della Form
            'è in MDI
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _
                _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 447, 263)

            CaricaImmagini()
            CaricaTesti()

            If (_VG_errMode = 144) Then
                'Codice aggiuntivo, fornito dallo Sviluppatore

            End If

            _ds = New DataSet()
            ' The article code is stored before the supplier list is loaded, so later lookups use
            ' it.
            _codProdotto = codiceArticolo

            ' The DropDown handler is called directly to fill the combo and the parallel arrays
            ' before the form is shown.
            _cmbFornitori_DropDown(_cmbFornitori, New EventArgs)

            If codiceArticolo <> "" Then
                ' The code is written to the textbox only when one was passed; _codProdotto is set
                ' either way.
                WriteTextValue(_txtCodArticolo, _codProdotto)
            End If

        Catch ex As Exception
            'GESTIONE ERRORI
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Carica le immagini originali della Form
    ''' </summary>
    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Carica i testi dipendenti dalla lingua
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                ' The title is the translated text preceded by three spaces.
                .Text = "   " + _DG("00080001")
                ._lblCodArticolo.Text = _DG("00080002")
                ._bnSelectArticolo.Text = _DG("00080003")
                ._lblDescrizioneArticolo.Text = _DG("00080004")
                ._lblFornitore.Text = _DG("00080005")
                ._lblNomeBreve.Text = _DG("00080006")
                ._lblCodArtFornitore.Text = _DG("00080007")
                ._lblPrezzo.Text = _DG("00080008")
                ._bnInserisce.Text = _DG("00080009")
                ._bnElimina.Text = _DG("00080010")
                ._bnAnnulla.Text = _DG("00080011")

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try

            '***INIZIO BLOCCO CODICE OPZIONALE
            'Viene data la possibilità di inserire codice da eseguire all'atto della 
            'chiusura della Form (per esempio il salvataggio di dati)
            '***FINE BLOCCO CODICE OPZIONALE

        Catch ex As Exception
            'GESTIONE ERRORI
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Chiusura Form
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            'Disposizione Generale degli Elementi della Form
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            'PULIZIA MEMORIA
            If Not Clean_GC() Then
                ' A False result from Clean_GC becomes an exception, so the Catch below reports it
                ' like any other error.
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            'GESTIONE ERRORI
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Annulla immissione 
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' With any text box or combo filled, the user must confirm before the inputs are
            ' discarded; with nothing filled the button closes the form instead.
            If CheckSomeTextIsNotEmpty() Then
                If MSG_QUESTION(WARNINGCANCELOPERATION, True) Then
                    ' Clear wipes every input through ClearInput(Me) and then focuses the
                    ' description box; the two button captions are then reset from keys 00080513
                    ' and 00080514.
                    Clear(_txtDescrizioneArticolo)
                    'Ricambia le traduzioni
                    _bnInserisce.Text = _DG("00080513")
                    _bnAnnulla.Text = _DG("00080514")
                Else
                    ' Declining leaves the inputs and captions unchanged.
                    Exit Sub
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            'GESTIONE ERRORI
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Ricezione codice
    ''' </summary>
    Public WriteOnly Property BufferRicerca() As Values.RisultatiRicercaGenerica
        Set(ByVal value As Values.RisultatiRicercaGenerica)
            Try
                ' Stores the search result for _bnSelectArticolo_Click, which reads both fields
                ' once the search dialog has closed.
                _codiceTrovato = value.Codice

                _descrizioneTrovata = value.Descrizione

            Catch ex As Exception
                'GESTIONE ERRORI
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property


    ''' <summary>
    ''' Clears all inputs of the form unless clean is False, then focuses startObject; the
    ''' validation checks pass False, so only the focus moves to the control at fault.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then
            ClearInput(Me)
        End If

        ' startObject is typed Object, so Focus is resolved at run time.
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Returns True at the first required control that is empty, after showing its message and
    ''' focusing it. Only direct children of the form are scanned, in the order of Me.Controls, and
    ''' the type is matched by its exact full name, so derived TextBox or ComboBox types are not
    ''' checked. If an exception is caught the function ends without Return and yields False.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        Try
            Dim c As Control

            For Each c In Me.Controls

                If c.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                    c.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                    If c.Text = "" Then
                        ' Empty controls with other names, such as the description box, do not
                        ' stop the insert.
                        Select Case c.Name
                            Case "_txtCodArticolo"
                                MSG_INFO(_DG("00080501"), True)
                                Clear(c, False)
                                Return True
                            Case "_txtCodArtFornitore"
                                MSG_INFO(_DG("00080503"), True)
                                Clear(c, False)
                                Return True
                            Case "_cmbFornitori"
                                MSG_INFO(_DG("00080505"), True)
                                Clear(c, False)
                                Return True
                            Case "_txtNomeBreve"
                                MSG_INFO(_DG("00080507"), True)
                                Clear(c, False)
                                Return True
                            Case "_txtPrezzo"
                                MSG_INFO(_DG("00080509"), True)
                                Clear(c, False)
                                Return True
                        End Select

                    End If
                End If
            Next
            Return False
        Catch ex As Exception
            'GESTIONE ERRORI
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Only _txtPrezzo is checked: text that fails IsNumeric, such as "abc", shows message
    ''' 00080511, moves focus there and returns True. Other text boxes that fail IsNumeric fall
    ''' through the Select. A caught exception yields False.
    ''' </summary>
    Private Function CheckIsNotNumeric() As Boolean
        Try
            Dim c As Control
            For Each c In Me.Controls
                If c.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                    If Not IsNumeric(c.Text) Then
                        Select Case c.Name
                            Case "_txtPrezzo"
                                MSG_INFO(_DG("00080511"), True)
                                Clear(c, False)
                                Return True
                        End Select

                    End If
                End If
            Next
            Return False
        Catch ex As Exception
            'GESTIONE ERRORI
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Returns True as soon as any TextBox or ComboBox holds text. For a GroupBox its children are
    ''' scanned; for any other top-level control the whole top-level list is scanned again. Returns
    ''' False when all are empty or when an exception is caught.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            Dim c As Control
            For Each c In Me.Controls
                'soltanto perchè c'è una shape all'inizio che, cmq non contiene testo da controllare
                If c.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each cGroup As Control In c.Controls
                        If cGroup.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                            cGroup.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If (Not cGroup.Text = "") Then
                                Return True
                            End If
                        End If
                    Next
                Else
                    For Each cNoGroup As Control In Me.Controls
                        If cNoGroup.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                            cNoGroup.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If (Not cNoGroup.Text = "") Then
                                Return True
                            End If
                        End If
                    Next
                End If
            Next

            Return False
        Catch ex As Exception
            'GESTIONE ERRORI
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function


    'FORNITORI FUNCS

    ''' <summary>
    ''' ricerca articoli
    ''' </summary>
    Private Sub _bnSelectArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnSelectArticolo.Click
        Try

            ' Opens the generic search in the articles-of-suppliers mode. ShowDialog blocks until
            ' the dialog closes, and the chosen values arrive through BufferRicerca.
            Dim formRicerca As New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, _
                "ARTICOLIFORNITORI", Values.ValueCallerToReturned.Articoli, _
                Values.ModalityQuery.MULTIFORNITORI_ARTICOLI, "", CType(0, Values.Applicativo))

            formRicerca.ShowDialog(Me)
            ' Disposed right away, because a form shown with ShowDialog is not disposed when it
            ' closes.
            formRicerca.Dispose()
            ' When no code came back, _codiceTrovato is still Nothing and the article code becomes
            ' "".
            If Not IsNothing(_codiceTrovato) Then

                _codProdotto = _codiceTrovato
            Else
                _codProdotto = ""
            End If
            _txtDescrizioneArticolo.Text = _descrizioneTrovata
            _txtCodArticolo.Text = _codProdotto
            ' The lookup must run before the price is written, because _ricercaCodice sets
            ' _prezzoArticolo as a side effect; swapping the two lines would show the previous
            ' price.
            WriteTextValue(_txtCodArtFornitore, _ricercaCodice(_codProdotto, _cmbFornitori.Text))
            WriteTextValue(_txtPrezzo, _prezzoArticolo)


            ' The caption is chosen from the new article, the supplier and the supplier code just
            ' looked up.
            AggiornaModalita()

        Catch ex As Exception
            'GESTIONE ERRORI
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' mostro l'elenco delle denominazioni, col nomebreve per identificarli meglio
    ''' </summary>
    Private Sub _cmbFornitori_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbFornitori.DropDown
        ' Runs each time the list drops down, so the items reflect the current supplier table; the
        ' arrays are rebuilt together with the items.
        Dim cmsFornitori As SqlClient.SqlCommand = Nothing
        Try

            'Apro la connessione a SQL
            If IsNothing(_conn) Then
                _conn = New System.Data.SqlClient.SqlConnection
            End If
            _conn.ConnectionString = getStringConnection(CType(0, Values.Applicativo))
            _conn.Open()

            cmsFornitori = _conn.CreateCommand()
            cmsFornitori.CommandText = "SP_SELECT_FORNITORE_DENOMINAZIONE"
            cmsFornitori.CommandType = CommandType.StoredProcedure

            ' Columns are read by position: 0 is the name shown in the combo, 1 the short name, 2
            ' the supplier code.
            Dim drFornitori As SqlClient.SqlDataReader = cmsFornitori.ExecuteReader
            Dim count As Integer = 0

            ' The current text is saved so the same supplier can be selected again after the items
            ' are rebuilt.
            Dim selFornitore As String = _cmbFornitori.Text
            ' Set before the items are cleared, so SelectedIndexChanged events raised during the
            ' rebuild exit without reading the arrays.
            _caricamentoFornitori = True
            _cmbFornitori.Items.Clear()
            _cmbFornitori.Items.Add("") 'aggiungo un elemento di reset della ricerca
            ' count is 0 here, so both arrays shrink to a single slot at 0 To 0, dropping the
            ' entries of the previous load and matching the blank combo item.
            ReDim Preserve _nomiBrevi(0 To count)
            _nomiBrevi(count) = "" 'aggiungo un elemento di reset della ricerca
            ReDim Preserve _codiciFornitori(0 To count)
            _codiciFornitori(count) = "" 'aggiungo un elemento di reset della ricerca

            While drFornitori.Read() = True
                ' Each row grows both arrays by one, so the item count stays equal to the array
                ' length. Example: after two rows the combo has items 0 to 2 and both arrays run 0
                ' To 2.
                count += 1
                WriteOnComboBox(_cmbFornitori, drFornitori(0))
                ReDim Preserve _nomiBrevi(0 To count)
                _nomiBrevi(count) = drFornitori(1).ToString
                ReDim Preserve _codiciFornitori(0 To count)
                _codiciFornitori(count) = drFornitori(2).ToString
            End While
            drFornitori.Close()
            ' FindStringExact returns -1 when the old text is no longer listed, leaving no
            ' selection. The change handler is still muted at this point, so _index is copied by
            ' hand on the next line.
            _cmbFornitori.SelectedIndex = _cmbFornitori.FindStringExact(selFornitore)
            _index = _cmbFornitori.SelectedIndex

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Reset in Finally, so a failed load does not leave the combo's change handler muted.
            _caricamentoFornitori = False
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' qui propongo anche il codice articolo in uso presso il fornitore, il prezzo, l'id articolo e soprattutto
    ''' il nomeBreve del fornitore selezionato
    ''' </summary>
    Private Sub _cmbFornitori_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbFornitori.SelectedIndexChanged
        Try

            ' Ignores index changes made while the list is being rebuilt.
            If _caricamentoFornitori Then Exit Sub
            _index = _cmbFornitori.SelectedIndex
            ' _index is the combo index, so the blank item 0 gives the blank short name.
            WriteTextValue(_txtNomeBreve, _nomiBrevi(_index))
            ' As in the article search, the lookup must come before _txtPrezzo is written, because
            ' it refreshes _prezzoArticolo.
            WriteTextValue(_txtCodArtFornitore, _ricercaCodice(_codProdotto, _cmbFornitori.Text))
            WriteTextValue(_txtPrezzo, _prezzoArticolo)

            AggiornaModalita()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' carica i codici di un fornitore
    ''' </summary>
    Private Function _ricercaCodice(ByVal codArt As String, ByVal fornitore As String) As Object
        ' Runs the supplier-code procedure for an article and returns the supplier's own article
        ' code with the NChar padding trimmed. @fornitore is filled from the combo text, and the
        ' price output goes into _prezzoArticolo.
        Dim cmsCodici As SqlClient.SqlCommand = Nothing
        Dim pCodProdFornit As SqlClient.SqlParameter = Nothing
        Dim pPrezzo As SqlClient.SqlParameter = Nothing
        cmsCodici = Nothing

        Try

            'Apro la connessione a SQL
            If IsNothing(_conn) Then
                _conn = New System.Data.SqlClient.SqlConnection
            End If
            _conn.ConnectionString = getStringConnection(CType(0, Values.Applicativo))
            _conn.Open()

            cmsCodici = _conn.CreateCommand()
            cmsCodici.CommandText = "SP_SELECT_CODARTFORNITORE_FROM_FORNITORE"
            cmsCodici.CommandType = CommandType.StoredProcedure
            AddParameter(cmsCodici, "@codarticolo", ParameterDirection.Input, codArt, SqlDbType.NChar, 0)
            AddParameter(cmsCodici, "@fornitore", ParameterDirection.Input, _cmbFornitori.Text, SqlDbType.VarChar, 0)
            ' Output capacity is 16 characters; NChar pads shorter codes with spaces, which Trim
            ' removes on return.
            pCodProdFornit = AddParameter(cmsCodici, "@codartfornitore", ParameterDirection.Output, "", SqlDbType.NChar, 16)
            pPrezzo = AddParameter(cmsCodici, "@prezzo", ParameterDirection.Output, "", SqlDbType.Float, 0)

            cmsCodici.ExecuteNonQuery()
            ' A NULL price, when the supplier has no code for the article, is taken as 0.
            ' If parsing fails, the exception is caught and _prezzoArticolo keeps the price from
            ' the last successful lookup. Callers then write that price into _txtPrezzo.
            If IsDBNull(pPrezzo.Value) Then
                _prezzoArticolo = 0
            Else
                _prezzoArticolo = Decimal.Parse(CStr(pPrezzo.Value))
            End If

        Catch ex As Exception
            'GESTIONE ERRORI
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try

        ' pCodProdFornit is still Nothing when opening the connection or building the command
        ' failed. A DBNull output becomes "" through ToString.
        If IsNothing(pCodProdFornit) Then Return ""
        Return pCodProdFornit.Value.ToString.Trim()
    End Function

    ''' <summary>
    ''' Aggiorno la modalita d'inserimento valori
    ''' </summary>
    Private Sub AggiornaModalita()
        ' Example: with an article and a supplier chosen, a lookup that returns "" gives caption
        ' 00080516, the first path in _bnInserisce_Click, while a returned code gives 00080517,
        ' the other path. An empty article or supplier gives 00080515.
        If _codProdotto = "" Or _cmbFornitori.Text = "" Then
            _bnInserisce.Text = _DG("00080515")
        ElseIf _txtCodArtFornitore.Text = "" Then
            _bnInserisce.Text = _DG("00080516")
        Else
            _bnInserisce.Text = _DG("00080517")
        End If
    End Sub


    ''' <summary>
    ''' controllo quale operazione andare ad effettuare e scelgo tra inserimento o modifica:
    ''' il controllo é sul testo del bottone, in quanto nella routine aggiornaModalita()
    ''' ho sancito che lo doveva modificare.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Dim cmdInsMF As SqlClient.SqlCommand = Nothing
        ' Validation runs before any connection is opened; a failing check has already shown its
        ' message and focused the control.
        If (CheckIsEmpty() = False AndAlso CheckIsNotNumeric() = False) Then
            Dim st As SqlClient.SqlTransaction
            Try
                Dim errCode As Short = 0
                'Apro la connessione a SQL
                If IsNothing(_conn) Then
                    _conn = New System.Data.SqlClient.SqlConnection
                End If
                _conn.ConnectionString = getStringConnection(CType(0, Values.Applicativo))
                _conn.Open()
                ' The duplicate check and the insert share the transaction st. At ReadUncommitted
                ' the check can also see rows that other transactions have not yet committed.
                st = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
                cmdInsMF = _conn.CreateCommand()

                With cmdInsMF
                    ' The branch is chosen by the button caption, compared with the translated
                    ' text for key 00080516. A caption equal to it takes the insert check; any
                    ' other caption takes the check that also filters by supplier code.
                    If _bnInserisce.Text = _DG("00080516") Then
                        .CommandText = "SP_INSERT_CODICEFORNITORE_PER_ARTICOLO"
                        .CommandType = CommandType.StoredProcedure

                        .Transaction = st
                        AddParameter(cmdInsMF, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper(), SqlDbType.NChar, 3)
                        AddParameter(cmdInsMF, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 3)
                        AddParameter(cmdInsMF, "@codarticolo", ParameterDirection.Input, _txtCodArticolo.Text, SqlDbType.NChar, 16)
                        ' _codiciFornitori(_index) is the code of the supplier selected in the
                        ' combo; _index is set by the DropDown and SelectedIndexChanged handlers.
                        AddParameter(cmdInsMF, "@codfornitore", ParameterDirection.Input, _codiciFornitori(_index), SqlDbType.NChar, 16)
                        'controllo che l'articolo che stò inserendo, non sia già presente:
                        'se lo è PRIMA faccio una select
                        If GetIsAlreadyPresent(_conn, st, _txtCodArticolo.Text, _txtCodArtFornitore.Text, "", True, errCode) Then
                            'SE LO HO TROVATO PRESENTE NON LO POSSO INSERIRE IN QUANTO PRIMARY KEY
                            RollBackTransaction(st)
                            MSG_INFO(ERROR_ON_INSERT_ARTICOLI_TAB_CODARTFORN_ESISTENTE, True)
                            Exit Sub
                        Else
                            'SE NON è PRESENTE CONTROLLO COSA ME LO INDICA:
                            Select Case errCode
                                ' errCode stays 0 unless GetIsAlreadyPresent caught an exception
                                ' and set it to -1. Only then is the transaction rolled back with
                                ' a general error. @codartfornitore is added only on the 0 path.
                                Case 0
                                    AddParameter(cmdInsMF, "@codartfornitore", ParameterDirection.Input, _txtCodArtFornitore.Text, SqlDbType.NChar, 0)
                                Case Else
                                    RollBackTransaction(st)
                                    MSG_ERR(ERROR_GENERAL, True)
                                    Exit Sub
                            End Select
                        End If
                        ' The SPCV result is parsed with Double.Parse in the current culture;
                        ' validation has already required this text to pass IsNumeric.
                        AddParameter(cmdInsMF, "@prezzo", ParameterDirection.Input, Double.Parse(GestioneStringhe.SPCV(_txtPrezzo.Text)), SqlDbType.Float, 0)
                        ' Today's date is sent as three separate integers for day, month and year.
                        AddParameter(cmdInsMF, "@giorno", ParameterDirection.Input, Date.Today.Day, SqlDbType.Int, 0)
                        AddParameter(cmdInsMF, "@mese", ParameterDirection.Input, Date.Today.Month, SqlDbType.Int, 0)
                        AddParameter(cmdInsMF, "@anno", ParameterDirection.Input, Date.Today.Year, SqlDbType.Int, 0)
                        If .ExecuteNonQuery() = 0 Then
                            MSG_ERR(ERRORINSERTONTABLE + " ARTICOLIFORNITORI", True)
                        Else
                            ' The commit happens only when the procedure reports affected rows;
                            ' afterwards all inputs are cleared.
                            st.Commit()
                            Clear(_txtDescrizioneArticolo)
                        End If
                    Else
                        ' Same procedure and parameters as the branch above. The difference is the
                        ' duplicate check, which here runs the update variant and also passes the
                        ' selected supplier code.
                        .CommandText = "SP_INSERT_CODICEFORNITORE_PER_ARTICOLO"
                        .CommandType = CommandType.StoredProcedure
                        .Transaction = st
                        AddParameter(cmdInsMF, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper(), SqlDbType.NChar, 3)
                        AddParameter(cmdInsMF, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 3)
                        AddParameter(cmdInsMF, "@codarticolo", ParameterDirection.Input, _txtCodArticolo.Text, SqlDbType.NChar, 16)
                        AddParameter(cmdInsMF, "@codfornitore", ParameterDirection.Input, _codiciFornitori(_index), SqlDbType.NChar, 16)
                        'controllo che l'articolo che stò inserendo, non sia già presente:
                        'se lo è PRIMA faccio una select
                        If GetIsAlreadyPresent(_conn, st, _txtCodArticolo.Text, _txtCodArtFornitore.Text, _codiciFornitori(_index), False, errCode) Then
                            'SE LO HO TROVATO PRESENTE NON LO POSSO INSERIRE IN QUANTO PRIMARY KEY
                            RollBackTransaction(st)
                            MSG_INFO(ERROR_ON_INSERT_ARTICOLI_TAB_CODARTFORN_ESISTENTE, True)
                            Exit Sub
                        Else
                            'SE NON è PRESENTE CONTROLLO COSA ME LO INDICA:
                            Select Case errCode
                                ' Same errCode handling as in the first branch.
                                Case 0
                                    AddParameter(cmdInsMF, "@codartfornitore", ParameterDirection.Input, _txtCodArtFornitore.Text, SqlDbType.NChar, 0)
                                Case Else
                                    RollBackTransaction(st)
                                    MSG_ERR(ERROR_GENERAL, True)
                                    Exit Sub
                            End Select
                        End If
                        AddParameter(cmdInsMF, "@prezzo", ParameterDirection.Input, Double.Parse(GestioneStringhe.SPCV(_txtPrezzo.Text)), SqlDbType.Float, 0)
                        AddParameter(cmdInsMF, "@giorno", ParameterDirection.Input, Date.Today.Day, SqlDbType.Int, 0)
                        AddParameter(cmdInsMF, "@mese", ParameterDirection.Input, Date.Today.Month, SqlDbType.Int, 0)
                        AddParameter(cmdInsMF, "@anno", ParameterDirection.Input, Date.Today.Year, SqlDbType.Int, 0)
                        If .ExecuteNonQuery() = 0 Then
                            MSG_ERR(ERRORINSERTONTABLE + " ARTICOLIFORNITORI", True)
                        Else
                            st.Commit()
                            Clear(_txtDescrizioneArticolo)
                        End If
                    End If
                End With
            Catch ex As Exception
                'GESTIONE ERRORI
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

            Finally
                ' Runs on every path, including the Exit Sub returns after a rollback.
                CheckConnection(_conn)
            End Try
        End If

    End Sub

    Private Function GetIsAlreadyPresent(ByVal cConn As System.Data.SqlClient.SqlConnection, ByVal trans As System.Data.SqlClient.SqlTransaction, ByVal codArticolo As String, ByVal item As String, ByVal codFornitore As String, ByVal insert As Boolean, ByRef errCode As Short) As Boolean
        Dim cmsIsAlreadyPresent As SqlClient.SqlCommand
        Dim isPresent As Boolean = False
        Dim pIsPresent As SqlClient.SqlParameter = Nothing
        cmsIsAlreadyPresent = Nothing
        Try
            cmsIsAlreadyPresent = cConn.CreateCommand()
            With cmsIsAlreadyPresent
                ' The command must be enlisted in trans, because SqlClient rejects commands on a
                ' connection that has a pending local transaction unless they are.
                .Transaction = trans
                .CommandType = CommandType.StoredProcedure
                If insert = False Then
                    .CommandText = "SP_SELECT_IS_PRESENT_CODARTFORNITORE_FOR_UPDATE_FROM_MULTIFORNITORI"
                    AddParameter(cmsIsAlreadyPresent, "@codProdotto", ParameterDirection.Input, codArticolo, SqlDbType.NChar, 16)
                    AddParameter(cmsIsAlreadyPresent, "@codProdottoFornitore", ParameterDirection.Input, item, SqlDbType.NChar, 16)
                    pIsPresent = AddParameter(cmsIsAlreadyPresent, "@isPresent", ParameterDirection.Output, False, SqlDbType.Bit, 1)
                    AddParameter(cmsIsAlreadyPresent, "@codFornitore", ParameterDirection.Input, codFornitore, SqlDbType.NChar, 16)
                ElseIf insert = True Then
                    .CommandText = "SP_SELECT_IS_PRESENT_CODARTFORNITORE_FOR_INSERT_FROM_MULTIFORNITORI"
                    AddParameter(cmsIsAlreadyPresent, "@codProdotto", ParameterDirection.Input, codArticolo, SqlDbType.NChar, 16)
                    AddParameter(cmsIsAlreadyPresent, "@codProdottoFornitore", ParameterDirection.Input, item, SqlDbType.NChar, 16)
                    pIsPresent = AddParameter(cmsIsAlreadyPresent, "@isPresent", ParameterDirection.Output, False, SqlDbType.Bit, 1)
                End If
            End With
            cmsIsAlreadyPresent.ExecuteNonQuery()
            ' The bit output is converted to Boolean.
            isPresent = CType(pIsPresent.Value, Boolean)
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            ' errCode is written only here; a successful call leaves the caller's value, which is
            ' 0 in _bnInserisce_Click.
            errCode = -1
        End Try
        Return isPresent
    End Function

    ''' <summary>
    ''' Elimina, dopo la conferma, il codice dell'articolo presso il fornitore scelto nella combo.
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim cmdDelMF As SqlClient.SqlCommand = Nothing
        ' Index 0 is the blank reset entry of the combo, so a supplier must be chosen.
        If _txtCodArticolo.Text = "" Or _index <= 0 Then Exit Sub
        ' After confirmation, the delete runs outside any transaction and is keyed on the article
        ' code and the supplier code at _index.
        If Not MSG_QUESTION(CANCEL_CONFIRM_REQUEST, True) Then Exit Sub
        Try
            If IsNothing(_conn) Then
                _conn = New System.Data.SqlClient.SqlConnection
            End If
            _conn.ConnectionString = getStringConnection(CType(0, Values.Applicativo))
            _conn.Open()
            cmdDelMF = _conn.CreateCommand()
            With cmdDelMF
                .CommandText = "SP_DELETE_CODICEFORNITORE_PER_ARTICOLO"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmdDelMF, "@codarticolo", ParameterDirection.Input, _txtCodArticolo.Text, SqlDbType.NChar, 16)
                AddParameter(cmdDelMF, "@codfornitore", ParameterDirection.Input, _codiciFornitori(_index), SqlDbType.NChar, 16)
                ' Zero affected rows, for example when the pair does not exist, is reported as a
                ' delete error; otherwise all inputs are cleared and focus goes to the description
                ' box.
                If .ExecuteNonQuery() = 0 Then
                    MSG_ERR(ERRORONDELETETABLE + " ARTICOLIFORNITORI", True)
                Else
                    Clear(_txtDescrizioneArticolo)
                End If
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub
#End Region

End Class
