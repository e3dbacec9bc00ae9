' Builds a window of supplier buttons, one per row returned by SP_SELECT_FORNITORI_ORDINI_FAST,
' and turns a click into a complete fast order. The click handler reads the supplier id back from
' the button Name and loads that supplier's reorder settings. It then computes the next order
' number and inserts the order header and counter in one transaction, after which
' SP_SELECT_VENDITE_BY_DATA builds the order rows from recent sales. When the supplier's
' print-document type is 4, the rows are read back by the order code saved at insert time and
' written to a numbered .xls file with GemBox. The order number and order code live in fields
' between these steps, so the steps must run in that order, and a user close is refused unless it
' comes from the exit button.
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneDB
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.AppParameters
Imports ElriTor.GestioneDBSecondario
Imports LIBOrdini.Funzioni
Imports GemBox.Spreadsheet

Public Class A185_OrdiniFast

    Private Const NOMEFORM = "A185_OrdiniFast"
    Private Const MSGPREFX = "XXXX"
    ''' <summary>
    ''' Scaling helper created at the end of the constructor and disposed in FormClosed, where it is
    ''' also set to Nothing.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    Public Event onClickBnReportTabacchi(ByVal sender As Object, ByVal e As System.EventArgs)
    'Variabili per la gestione del ridimensionamento form
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' Offsets added to the title and border sizes passed to the scaling helper; both are forced to
    ''' 0 when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    ''' <summary>
    ''' Set only by the exit button; FormClosing lets a user close through only when this is True.
    ''' </summary>
    Private _chiudi As Boolean = False

    'Campi classe
    Private _nOrdine As Integer = 0
    Private _ErroreGenerato As String
    ''' <summary>
    ''' Name of the DataTable in _ds filled by RecuperaDatiFileXlsx, which is also used as the
    ''' worksheet name of the exported file.
    ''' </summary>
    Private Const RIGHEORDINEXLSX As String = "RIGHE_ORDINE_XLSX"

    Private _codiceOrdine As String = ""
    ''' <summary>
    ''' One supplier entry: id becomes the button Name and must parse as a Long on click,
    ''' nomePulsante is the caption and immagine the key given to GestioneImmagini.GetImmagine.
    ''' </summary>
    Private Structure StrutturaordiniFast
        Dim id As String
        Dim nomePulsante As String
        Dim immagine As String
    End Structure
    'Densità della struttura che gestisce il Pulsante ed ilFornitore associato
    Private arrayPulsanti() As StrutturaordiniFast
    ' Adapter dei dati
    Private _da As SqlDataAdapter
    ' Dataset standard
    Private _ds As New DataSet
    ' Datatable standard
    Private _dt As DataTable

    ''' <summary>
    ''' Any exception during setup is reported through MSG_ERR instead of propagating, so the caller
    ''' still receives a form object.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

            'Reperimento riferimenti alle form ricevute in input
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' Suppliers are loaded and their buttons created before the form is sized and the
            ' scaling helper is built.
            aggiungi_pulsanti()
            With Me
                'Dimensionamento Width e Height
                .Width = 609
                .Height = 349

                'Dimensionamento Font
                .Font = New Font(Me.Font.FontFamily, CSng(8.25D), Me.Font.Style)

                'Posizionamento nell'angolo in altro a sx
                .Location = New Point(0, 0)

                'Se nulli i valori ricevuti per applicare l'offset MDI allora metto di default a zero
                If IsNothing(Me._contenitoreMDI) = False Then
                    .MdiParent = Me._contenitoreMDI
                Else
                    Me._offsetMDIX = 0
                    Me._offsetMDIY = 0
                End If

            End With

            'Istanzio la classe di gestione del ridimensionamento della form
            Me._CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, (_VG_SCALING_titoloHeightFTW + Me._offsetMDIY), _VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 609, 349)
            CaricaImmagini()
            CaricaTesti()
            If _VG_errMode = 144 Then

            End If
            ' Status labels start empty; pulsanteClick and the generation code write progress and
            ' results into them.
            Me.Label1.Text = ""
            Me.Label2.Text = ""
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#Region "CaricaTestiImmagini"
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            'GESTIONE DEL LOG DEGLI ERRORI  -->  CAMPI : PROCEDURA   , FORM   , DITTA   , UTENTE
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()

    End Sub
#End Region


    'Procedura evento clicck del Bn di uscita
    Private Sub _bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        ' Raising the flag before Close lets FormClosing accept this close.
        Me._chiudi = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes for other reasons, such as an MDI parent closing or the application exiting, pass
    ''' through because only UserClosing is checked.
    ''' </summary>
    Private Sub OrdiniFast_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any user close not started from ESCI is cancelled, including the title-bar close button.
        If Me._chiudi = False AndAlso e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
        Else
            'NULL
        End If
    End Sub

    Private Sub Me_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' After disposing the helper, a False result from GestioneMemoria.Clean_GC is turned
            ' into an exception so it is reported through the same error path.
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing
            If Not GestioneMemoria.Clean_GC Then Throw New Exception(ERROR_CLEAR_HM)
        Catch ex As Exception
            'GESTIONE DEL LOG DEGLI ERRORI  -->  CAMPI : PROCEDURA   , FORM   , DITTA   , UTENTE
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Creates the supplier buttons in a fixed grid of four rows of five, each 110 x 50, all wired
    ''' to pulsanteClick; any error, including one from the supplier query, is shown here.
    ''' </summary>
    Private Sub aggiungi_pulsanti()
        Try

            'recupero tutti i fornitori da cui effettuare un ordine FAST
            GetAllFornitori()

            'ho finito tutti i fornitori fast cablo max 20 fornitori
            'Cablati sulla base di 5 colonne da 4 elementi 
            Dim n As Integer = 20
            Dim nn As Integer = 20
            Dim nnn As Integer = 20
            Dim nnnn As Integer = 20
            Dim i As Integer

            ' When the query returned no rows the array is still Nothing, so no buttons are
            ' created.
            If arrayPulsanti Is Nothing Then Exit Sub
            For i = 0 To UBound(arrayPulsanti)
                ' The index picks the row: 0-4 at y 20, 5-9 at y 72, 10-14 at y 124, 15-19 at y
                ' 176, rows 52 apart for 50-pixel buttons; an index of 20 or more matches no
                ' branch and gets no button. For example i = 7 lands in the second row at x 240.
                If i <= 4 Then
                    Dim OrdPOS As New Button
                    OrdPOS.Size = New Size(110, 50)
                    OrdPOS.Location = New Point(n, 20)
                    ' The supplier id is kept in Name; pulsanteClick reads it back from there.
                    OrdPOS.Name = arrayPulsanti(i).id
                    OrdPOS.Text = arrayPulsanti(i).nomePulsante
                    OrdPOS.TextAlign = ContentAlignment.BottomCenter
                    OrdPOS.ForeColor = Color.White
                    OrdPOS.BackgroundImage = GestioneImmagini.GetImmagine(arrayPulsanti(i).immagine)
                    Me.Controls.Add(OrdPOS)
                    ' All buttons share one handler; the sender tells which supplier was clicked.
                    Dim MyEventHandler As System.EventHandler = AddressOf Me.pulsanteClick
                    AddHandler OrdPOS.Click, MyEventHandler

                    n = n + 110
                ElseIf i > 4 And i <= 9 Then
                    Dim OrdPOS As New Button
                    OrdPOS.Size = New Size(110, 50)
                    OrdPOS.Location = New Point(nn, 72)
                    OrdPOS.Name = arrayPulsanti(i).id
                    OrdPOS.Text = arrayPulsanti(i).nomePulsante
                    OrdPOS.TextAlign = ContentAlignment.BottomCenter
                    OrdPOS.ForeColor = Color.White
                    OrdPOS.BackgroundImage = GestioneImmagini.GetImmagine(arrayPulsanti(i).immagine)
                    Me.Controls.Add(OrdPOS)
                    Dim MyEventHandler As System.EventHandler = AddressOf Me.pulsanteClick
                    AddHandler OrdPOS.Click, MyEventHandler

                    nn = nn + 110
                ElseIf i > 9 And i <= 14 Then
                    Dim OrdPOS As New Button
                    OrdPOS.Size = New Size(110, 50)
                    OrdPOS.Location = New Point(nnn, 124)
                    OrdPOS.Name = arrayPulsanti(i).id
                    OrdPOS.Text = arrayPulsanti(i).nomePulsante
                    OrdPOS.TextAlign = ContentAlignment.BottomCenter
                    OrdPOS.ForeColor = Color.White
                    OrdPOS.BackgroundImage = GestioneImmagini.GetImmagine(arrayPulsanti(i).immagine)
                    Me.Controls.Add(OrdPOS)
                    Dim MyEventHandler As System.EventHandler = AddressOf Me.pulsanteClick
                    AddHandler OrdPOS.Click, MyEventHandler

                    nnn = nnn + 110
                ElseIf i > 14 And i <= 19 Then
                    Dim OrdPOS As New Button
                    OrdPOS.Size = New Size(110, 50)
                    OrdPOS.Location = New Point(nnnn, 176)
                    OrdPOS.Name = arrayPulsanti(i).id
                    OrdPOS.Text = arrayPulsanti(i).nomePulsante
                    OrdPOS.TextAlign = ContentAlignment.BottomCenter
                    OrdPOS.ForeColor = Color.White
                    OrdPOS.BackgroundImage = GestioneImmagini.GetImmagine(arrayPulsanti(i).immagine)
                    Me.Controls.Add(OrdPOS)
                    Dim MyEventHandler As System.EventHandler = AddressOf Me.pulsanteClick
                    AddHandler OrdPOS.Click, MyEventHandler

                    nnnn = nnnn + 110
                End If

            Next
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Fills arrayPulsanti from the reader, growing it by one element per row, so its upper bound
    ''' is always the row count minus one, and it stays Nothing when there are no rows.
    ''' </summary>
    Private Sub GetAllFornitori()

        Dim cn As New SqlConnection
        Dim cmd As SqlCommand = Nothing

        Try
            'apro la connessione
            cn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            cn.Open()

            'RECUPERO I FORNITORI FAST
            cmd = cn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_FORNITORI_ORDINI_FAST"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
            End With
            Dim dr = cmd.ExecuteReader
            Dim i As Integer = 0
            Do While dr.Read
                ' ReDim Preserve keeps the entries already read while adding slot i.
                ReDim Preserve arrayPulsanti(i)
                arrayPulsanti(i).id = dr("id")
                arrayPulsanti(i).nomePulsante = dr("nomePulsante")
                arrayPulsanti(i).immagine = dr("immagine")
                i = i + 1
            Loop
            dr.Close()

        Catch ex As Exception
            ' Errors go up to aggiungi_pulsanti, which reports them.
            Throw ex
        Finally
            ' CheckConnection runs whether the read succeeded or failed.
            CheckConnection(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the whole generation synchronously on the UI thread.
    ''' </summary>
    Private Sub pulsanteClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.Label1.Text = "Generazione Ordine in corso.... Attendere "
        Me.Label2.Text = ""

        Me._bnAnnulla.Enabled = False
        ' Refresh paints the waiting message and the disabled exit button before the long
        ' synchronous call blocks the window.
        Me.Refresh()
        ' The button Name holds the supplier id, parsed here as a Long.
        EseguiGenerazioneByOrdiniForm(Long.Parse(CType(sender, Button).Name.ToString))

        ' EseguiGenerazioneByOrdiniForm catches its own exceptions, so the exit button is
        ' re-enabled after both success and failure.
        Me._bnAnnulla.Enabled = True
    End Sub

    Private Sub EseguiGenerazioneByOrdiniForm(ByVal id As Long)

        Dim cn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        ' True only when this method attached the secondary database itself, so only that case is
        ' undone, both after the sales procedure and in the Catch block.
        Dim csDbFattureApeno As Boolean = False

        Try
            'apro la connessione
            cn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            cn.Open()


            'RECUPERO IL FORNITORE E TUTTE LE INFO PER LA GENERAZIONE DELL'ORDINE
            Dim denominazioneFornitore As SqlParameter = Nothing
            Dim tiporiordino As SqlParameter = Nothing
            Dim nomePulsante As SqlParameter = Nothing
            Dim ggFabbisogno As SqlParameter = Nothing
            Dim ggStatistica As SqlParameter = Nothing
            Dim ggArrivo As SqlParameter = Nothing
            Dim spesaMaxima As SqlParameter = Nothing
            Dim attuaReintegroScortaSicurezza As SqlParameter = Nothing
            Dim tipoDocumentoStampa As SqlParameter = Nothing
            Dim errDescr As SqlParameter = Nothing
            cmd = cn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_FORNITORE_ORDINI_FAST"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()

                ' Only @id is an input; every other parameter of this call is an output filled by
                ' the procedure.
                AddParameter(cmd, "@id", ParameterDirection.Input, id, SqlDbType.BigInt)

                denominazioneFornitore = AddParameter(cmd, "@denominazione", ParameterDirection.Output, "", SqlDbType.VarChar, 200)
                tiporiordino = AddParameter(cmd, "@tiporiordino", ParameterDirection.Output, "", SqlDbType.TinyInt)
                tipoDocumentoStampa = AddParameter(cmd, "@tipodocumentoStampa", ParameterDirection.Output, "", SqlDbType.TinyInt)
                nomePulsante = AddParameter(cmd, "@nomePulsante", ParameterDirection.Output, "", SqlDbType.VarChar, 30)
                ggFabbisogno = AddParameter(cmd, "@ggFabbisogno", ParameterDirection.Output, 0)
                ggStatistica = AddParameter(cmd, "@ggStatistica", ParameterDirection.Output, 0)
                ggArrivo = AddParameter(cmd, "@ggArrivo", ParameterDirection.Output, 0)

                ' @castelletto is built by GetPar_OUT and added separately below; its value is
                ' later sent as @spesaMassima.
                spesaMaxima = GetPar_OUT("@castelletto", 0)
                attuaReintegroScortaSicurezza = AddParameter(cmd, "@reintegro", ParameterDirection.Output, False, SqlDbType.Bit)
                .Parameters.Add(spesaMaxima)
                .ExecuteNonQuery()
            End With

            'INSERISCO IL DOCUMENTO NELLA TABELLA ORDINI
            _nOrdine = FindNumeroOrdinePrecedente(denominazioneFornitore.Value) + 1

            ' InserisciFast shows its own error message, so this only clears the labels and stops.
            If Not InserisciFast(denominazioneFornitore.Value.ToString) Then
                Me.Label1.Text = ""
                Me.Label2.Text = ""
                Exit Sub
            End If
            'avvio elaborazione ordine
            Dim csDbFatture As Boolean = False
            ' An already attached secondary database is left as it is; otherwise setAttachDetach
            ' attaches it and the flag records that it must be detached later.
            If getAttachState(Postazione) = True Then
                csDbFatture = True
            Else
                If setAttachDetach(Postazione) = True Then
                    csDbFattureApeno = True
                End If
            End If

            Dim gFab As Integer = CInt(ggFabbisogno.Value)
            Dim gAp As Integer = ggArrivo.Value
            ' periodoDatecheck is today at midnight and datecheck goes back ggStatistica - 1 days,
            ' so the window spans ggStatistica days including today; with ggStatistica = 30 on the
            ' 31st of a month, datecheck is the 2nd.
            Dim periodoDatecheck As DateTime = New DateTime(Now.Year, Now.Month, Now.Day, 0, 0, 0)
            Dim datecheck As DateTime = periodoDatecheck.AddDays(-ggStatistica.Value + 1)
            With cmd
                .CommandText = "SP_SELECT_VENDITE_BY_DATA"
                .CommandType = CommandType.StoredProcedure
                ' CommandTimeout 0 lets this call run without a time limit.
                .CommandTimeout = 0
                .Parameters.Clear()

                AddParameter(cmd, "@key", ParameterDirection.Input, Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, Azienda.ToUpper, SqlDbType.NChar, 3)
                ' The command is reused with its parameters cleared; the order number sent here is
                ' the one InserisciFast has just committed on its own connection.
                AddParameter(cmd, "@numeroOrdine", ParameterDirection.Input, _nOrdine, SqlDbType.Int)
                AddParameter(cmd, "@denominazioneFornitore", ParameterDirection.Input, denominazioneFornitore.Value.ToString, SqlDbType.VarChar, 100)
                AddParameter(cmd, "@dataI", ParameterDirection.Input, datecheck, SqlDbType.DateTime)
                AddParameter(cmd, "@dataF", ParameterDirection.Input, periodoDatecheck, SqlDbType.DateTime)
                ' @tiporiordino is sent back as @vendutoMediaParametrico after a round trip
                ' through CStr and Integer.Parse.
                AddParameter(cmd, "@vendutoMediaParametrico", ParameterDirection.Input, Integer.Parse(CStr(tiporiordino.Value)), SqlDbType.TinyInt)
                AddParameter(cmd, "@ggFabbisogno", ParameterDirection.Input, gFab, SqlDbType.Int)
                AddParameter(cmd, "@ggApprovigionamento", ParameterDirection.Input, gAp, SqlDbType.Int)
                ' A non-numeric @castelletto value, such as a database NULL, is sent as 0.
                If IsNumeric(spesaMaxima.Value) = False Then
                    AddParameter(cmd, "@spesaMassima", ParameterDirection.Input, 0, SqlDbType.Int)
                Else
                    AddParameter(cmd, "@spesaMassima", ParameterDirection.Input, CInt(spesaMaxima.Value), SqlDbType.Int)
                End If
                errDescr = AddParameter(cmd, "@ERR_DESC", ParameterDirection.Output, "", SqlDbType.VarChar, 200)
                'Aggiunta del campo codice utente per il Log dell'operazione
                AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
                ' The closing-period days are fixed at 0, and gFab is sent both as @ggFabbisogno
                ' and as @giorniPerMediaVenduto.
                AddParameter(cmd, "@giornichiusuraperiodo", ParameterDirection.Input, 0)
                ' The @reintegro flag read from the supplier is passed unchanged as
                ' @noScortaSicurezza.
                AddParameter(cmd, "@noScortaSicurezza", ParameterDirection.Input, attuaReintegroScortaSicurezza.Value, SqlDbType.Bit)
                AddParameter(cmd, "@giorniPerMediaVenduto", ParameterDirection.Input, gFab)
                .ExecuteNonQuery()
            End With
            ' Detaching happens before the @ERR_DESC check, so the secondary database is released
            ' even when the procedure reports an error.
            If csDbFattureApeno = True Then
                'setta il db secondario in detach mode
                setAttachDetach(Postazione)
                csDbFattureApeno = False
            End If

            _ErroreGenerato = errDescr.Value
            ' On any text other than "OK!" the text is shown and the order code is cleared, so no
            ' document is built from it.
            If _ErroreGenerato <> "OK!" Then
                MSG_ERR(_ErroreGenerato, True)

                Me.Label1.Text = ""
                Me.Label2.Text = ""
                Me._codiceOrdine = ""
                Exit Sub
            End If


            Me.Label1.Text = "L' ordine n° " & Me._nOrdine & " per il Fornitore " & denominazioneFornitore.Value
            Me.Label2.Text = " è stato generato!"

            'ho creato l'ordine e chiamo replicaDocumento
            If tipoDocumentoStampa.Value <> 0 Then

                ' A tipodocumentoStampa of 0 skips the document; a False result from creaDocumento
                ' only shows an informational message, and the order stays generated.
                If Not creaDocumento(tipoDocumentoStampa) Then
                    MSG_INFO("Impossibile creare il documento per l'ordine n° " & Me._nOrdine & " per il Fornitore " & denominazioneFornitore.Value, True)
                End If

            End If


        Catch ex As Exception
            ' Clears the status and detaches the secondary database only when this call attached
            ' it.
            Me.Label1.Text = ""
            Me.Label2.Text = ""
            If csDbFattureApeno = True Then setAttachDetach(Postazione)
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try
    End Sub

    Public Function InserisciFast(ByVal denominazione As String) As Boolean
        Dim return_ret As Boolean = False
        Dim trans As SqlTransaction = Nothing
        Dim cn As New SqlConnection
        Dim CMD As SqlCommand = Nothing
        Dim singleSerial As Integer = 0
        Try
            'Apro la connessione
            cn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            cn.Open()
            'Apro la transazione
            trans = cn.BeginTransaction(IsolationLevel.ReadUncommitted)
            CMD = cn.CreateCommand
            With CMD
                .CommandText = "SP_INSERT_ORDINI"
                .CommandType = CommandType.StoredProcedure

                .Transaction = trans
                ' The serial is read on the same connection and transaction, then written both as
                ' @progid of the order and as @count of the counter.
                singleSerial = GetProgIdForCode(cn, trans)

                AddParameter(CMD, "@key", ParameterDirection.Input, Radice.ToUpper, SqlDbType.Char)
                AddParameter(CMD, "@keyaz", ParameterDirection.Input, Azienda.ToUpper, SqlDbType.NChar, 3)
                AddParameter(CMD, "@progid", ParameterDirection.Input, singleSerial, SqlDbType.Int)
                AddParameter(CMD, "@numeroOrdine", ParameterDirection.Input, Me._nOrdine, SqlDbType.Int)
                AddParameter(CMD, "@numerofattura", ParameterDirection.Input, "", SqlDbType.VarChar, 50)
                AddParameter(CMD, "@datacreazione", ParameterDirection.Input, DateTime.Now, SqlDbType.DateTime)
                AddParameter(CMD, "@eliminato", ParameterDirection.Input, 0, SqlDbType.Bit, 1)

                AddParameter(CMD, "@denominazionefornitore", ParameterDirection.Input, denominazione, SqlDbType.NVarChar)
                AddParameter(CMD, "@denominazionepagamento", ParameterDirection.Input, "CONTANTE", SqlDbType.NVarChar)
                AddParameter(CMD, "@denAziendaOrdInt", ParameterDirection.Input, "", SqlDbType.NVarChar, 100)
                AddParameter(CMD, "@denDepositoAzienda", ParameterDirection.Input, "", SqlDbType.NVarChar, 100)

                Dim codeparam As SqlParameter = AddParameter(CMD, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                'Aggiunta del campo codice utente per il Log dell'operazione
                AddParameter(CMD, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)


                AddParameter(CMD, "@dataricezione", ParameterDirection.Input, DateTime.Now, SqlDbType.DateTime)

                ' ExecuteNonQuery returns the number of affected rows; zero, or -1 when the
                ' procedure reports no count, goes to the rollback branch.
                If .ExecuteNonQuery >= 1 Then
                    ' The same command, still a stored-procedure call bound to the transaction, is
                    ' reused with a fresh parameter list.
                    .Parameters.Clear()
                    .CommandText = "SP_INSERT_CONTATOREORDINI"
                    AddParameter(CMD, "@count", ParameterDirection.Input, singleSerial, SqlDbType.Int)
                    ' The counter insert must affect exactly one row for the transaction to be
                    ' committed.
                    Dim okCaricoInserito As Integer = .ExecuteNonQuery
                    'SE IL RECORD E' INSERITO ALLORA PROCEDO CON LA TRANSAZIONE
                    If okCaricoInserito = 1 Then
                        'Confermo la transazione
                        trans.Commit()
                        ' @code is read after the commit; RecuperaDatiFileXlsx later sends it as
                        ' @codOrdine.
                        Me._codiceOrdine = codeparam.Value
                        return_ret = True
                    Else
                        'Rollback della transazione
                        RollBackTransaction(trans)
                        MSG_ERR(ERRORINSERTONTABLE & " ORDINI", True)
                        ' Exit Try leaves return_ret False after the message has been shown.
                        Exit Try
                    End If
                Else
                    RollBackTransaction(trans)
                    MSG_ERR(ERRORINSERTONTABLE & " ORDINI", True)
                    Exit Try
                End If
            End With
        Catch ex As Exception
            ' trans is Nothing when the failure came before BeginTransaction, for example on Open.
            If Not IsNothing(trans) Then RollBackTransaction(trans)
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Exit Try
        Finally
            CheckConnection(cn)
        End Try
        Return return_ret
    End Function

    ''' <summary>
    ''' Shared, so it needs no form instance; it reads the last order number for a supplier and
    ''' company through an output parameter.
    ''' </summary>
    Public Shared Function FindNumeroOrdinePrecedente(ByVal denFornitore As String) As Integer
        Dim return_value As Integer = 0
        Dim cn As SqlConnection = Nothing

        Try
            If IsNothing(cn) Then cn = New SqlConnection
            cn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            cn.Open()
            Dim CMD As SqlCommand = cn.CreateCommand
            With CMD
                .CommandText = "SP_SELECT_NUMERO_ORDINE_ULTIMO_BYFORNITORE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(CMD, "@denFornitore", ParameterDirection.Input, denFornitore, SqlDbType.NVarChar, 100)
                Dim numOrdine As SqlParameter = AddParameter(CMD, "@numOrdine", ParameterDirection.Output, 0)
                AddParameter(CMD, "@keyaz", ParameterDirection.Input, Azienda.ToUpper, SqlDbType.NChar, 3)

                .ExecuteNonQuery()

                ' The output value is parsed through its string form; any failure is reported and
                ' 0 is returned.
                return_value = Integer.Parse(numOrdine.Value.ToString)
            End With


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Return 0
        Finally
            CheckConnection(cn)
        End Try

        Return return_value

    End Function

    ''' <summary>
    ''' Branches on the print-document type read from the supplier; a VB Select Case does not fall
    ''' through, so 1, 2, 3, 5 and 6 run no code and, like any unlisted value, return False.
    ''' </summary>
    Public Function creaDocumento(ByVal docStampa As SqlParameter) As Boolean
        Dim returnValue As Boolean = False
        Try

            Select Case docStampa.Value

                Case 1
                Case 2
                Case 3
                Case 4
                    ' Only result 1 counts as success; result 2 is shown as an empty order, and
                    ' result 0 has already been reported inside the call.
                    Dim ris As Short = Me.CreateFileXlsxOrdByCodOrdine
                    If ris = 1 Then
                        ' The file name comes from _VG_file_excel, which the export has just set.
                        MSG_INFO("Il nome del File Excel creato è: " + _VG_file_excel + vbCrLf + vbCrLf + _
                                                                        "E' stato creato nella directory:  " + _VG_percorso_file_excel, True)
                        returnValue = True

                    ElseIf ris = 2 Then
                        MSG_ERR("Nessuna Riga nell'ordine presente!", True)
                    End If
                Case 5
                    'EDP
                Case 6
                    'EDS
            End Select

        Catch ex As Exception
            'GESTIONE DEL LOG DEGLI ERRORI  -->  CAMPI : PROCEDURA   , FORM   , DITTA   , UTENTE
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
        Return returnValue

    End Function

    ''' <summary>
    ''' Returns 1 when the file is written, 2 when the order has no rows, and 0 when the procedure
    ''' reported an error or an exception was raised (shown here).
    ''' </summary>
    Public Function CreateFileXlsxOrdByCodOrdine() As Short
        Dim nomeFileIniziale As String = ""
        Dim FORMATO As String
        Dim FILXLS As ExcelFile
        Dim RIGHE_ORDINE As DataTable
        ' retval starts at 2, so it stays 2 when the data loads but holds no rows.
        Dim retval As Short = 2
        Dim result As Short

        Try
            With Me

                result = .RecuperaDatiFileXlsx
                ' Any result other than 1 from RecuperaDatiFileXlsx is returned as 0; the message
                ' was already shown there.
                If result <> 1 Then
                    Return 0
                Else
                    'ho i dati in DS
                    Dim ROWS() As DataRow

                    ' Select() with no filter returns every row loaded for the current order code.
                    ROWS = ._ds.Tables(RIGHEORDINEXLSX).Select()
                    If ROWS.Length > 0 Then
                        'COSTRUISCO IL FILE XLS
                        Dim percorsoFile As String = PercorsoLogista
                        ' Folder and file name are joined by plain concatenation with no separator
                        ' added, so the folder value must already end with one.
                        Dim nomeFILE As String = NomeFileLogista
                        ' The .xls extension matches SaveXls, the binary Excel format.
                        FORMATO = ".xls"

                        FILXLS = New ExcelFile

                        'tabella Righe_Ordine trasferisco le righe dell'ordine evaso in db ORDINI
                        Dim fileExcel As ExcelWorksheet = FILXLS.Worksheets.Add(._ds.Tables(RIGHEORDINEXLSX).TableName)
                        ' Writes the table starting at A1, with the column names as the first row.
                        fileExcel.InsertDataTable(._ds.Tables(RIGHEORDINEXLSX), "A1", True)

                        If Not System.IO.Directory.Exists(percorsoFile) Then
                            System.IO.Directory.CreateDirectory(percorsoFile)
                        End If

                        ' Finds the first free number: if name1.xls and name2.xls exist, the file
                        ' is saved as name3.xls, so earlier exports are not overwritten.
                        Dim count As Integer = 1
                        While System.IO.File.Exists(percorsoFile & nomeFILE & count.ToString & FORMATO)
                            count += 1
                        End While

                        FILXLS.SaveXls(percorsoFile & nomeFILE & count.ToString & FORMATO)
                        ' Only the file name, without the folder, is stored for the success
                        ' message.
                        _VG_file_excel = nomeFILE & count.ToString & FORMATO

                        retval = 1

                    End If

                End If
            End With

        Catch ex As Exception
            'GESTIONE DEL LOG DEGLI ERRORI  -->  CAMPI : PROCEDURA   , FORM   , DITTA   , UTENTE
            retval = 0
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

        Return retval

    End Function

    ''' <summary>
    ''' Returns 1 when the rows are loaded and the procedure answered "OK!", and 2 on a reported
    ''' error or a SqlException; any other exception propagates to CreateFileXlsxOrdByCodOrdine.
    ''' </summary>
    Private Function RecuperaDatiFileXlsx() As Short
        Dim retval As Short = 1
        Dim cn As SqlConnection = Nothing
        Dim cmd As SqlCommand
        Dim ERR_DESC As SqlParameter

        Try

            'apro la connessione
            If IsNothing(cn) Then cn = New SqlConnection
            cn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            cn.Open()

            cmd = cn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_ORDINE_LOGISTA_BY_CODORDINE"
                .CommandType = CommandType.StoredProcedure
                'Passaggio dei parametri alla stored
                AddParameter(cmd, "@codOrdine", ParameterDirection.Input, _codiceOrdine, SqlDbType.NChar, 16)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, Azienda, SqlDbType.NChar, 3)
                ERR_DESC = AddParameter(cmd, "@ERR_DESC", ParameterDirection.Output, "", SqlDbType.VarChar, 200)
            End With

            _da = New SqlDataAdapter(cmd)

            ' The table is emptied rather than recreated, so rows from a previously exported order
            ' do not mix with the current one before Fill adds the new rows.
            If _ds.Tables.Contains(RIGHEORDINEXLSX) Then
                _ds.Tables(RIGHEORDINEXLSX).Clear()
            Else
                _ds.Tables.Add(New DataTable(RIGHEORDINEXLSX))
            End If

            _da.Fill(_ds, RIGHEORDINEXLSX)
            ' The output parameter is read after Fill has run the command; the rows stay loaded
            ' even when the text is not "OK!".
            If cmd.Parameters("@ERR_DESC").Value.ToString <> "OK!" Then
                MSG_ERR(ERR_DESC.Value, True)
                retval = 2
            End If

        Catch ex As SqlException
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            retval = 2
        Finally
            CheckConnection(cn)
        End Try

        Return retval

    End Function

    ''' <summary>
    ''' Raised by the orders button so that a subscriber can open the orders window; this form does
    ''' nothing else on that click.
    ''' </summary>
    Public Event ORDINI_FAST_APRI_ORDINI()
    Private Sub _bn_ordini_Click(sender As System.Object, e As System.EventArgs) Handles _bn_ordini.Click
        Try
            ' Handlers run synchronously inside RaiseEvent, so an exception thrown by one of them
            ' is caught and shown here.
            RaiseEvent ORDINI_FAST_APRI_ORDINI()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

End Class
