Imports System.ComponentModel
Imports ElriTor

''' <summary>
''' Form that lists records read by SP_IMPRONTEBIOMETRICHE_SELECT_FULL. The user can insert, update
''' or delete one record through the matching stored procedures, pick a fidelity code filtered by
''' customer name, and open two reports for the selected record. Every handler reports its own
''' exceptions through MSG_ERR, so none of them propagate to the caller.
''' </summary>
Public Class A083_ImpronteBiometriche
    ''' <summary>
    ''' Created in New with the form's own 711 by 519 size. It is disposed and set to Nothing in
    ''' Me_FormClosed, so it exists only while the form is open.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A083_ImpronteBiometriche"
    Private Const MSGPREFX As String = "0036"

    ''' <summary>
    ''' Assigned to MdiParent in New when present. When it is Nothing, the form is shown as a
    ''' standalone window and both offsets are zeroed.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' Added to the title-height and border-width values passed to the rescale helper in New.
    ''' Forced to 0 when no MDI container is given.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0.0
    Private _offsetMDIY As Decimal = 0.0

    ''' <summary>
    ''' False means insert mode and True means update mode. Only ModalitaAggiornaInserisci writes
    ''' it. The Inserisce button, the Elimina button and both report buttons read it to decide what
    ''' they may do.
    ''' </summary>
    Private _modalitaAggiornamento As Boolean = False
    ''' <summary>
    ''' Text of the first column of the selected list row, and empty in insert mode. It is the key
    ''' sent to the update and delete procedures and the exclusion passed to VerificaIDGiaAssegnato
    ''' while updating.
    ''' </summary>
    Private _codiceImprontaInAggiornamento As String = ""

    ''' <summary>
    ''' Both properties write the same text box, so a caller can preset the ID either way and the
    ''' last value set wins. The insert and update paths then read it back exactly like typed input.
    ''' </summary>
    Public WriteOnly Property IDImprontaEsistente() As Integer
        Set(ByVal Value As Integer)
            Me._txtIDImpronta.Text = Value.ToString
        End Set
    End Property
    Public WriteOnly Property IDImprontaNuova() As Integer
        Set(ByVal Value As Integer)
            Me._txtIDImpronta.Text = Value.ToString
        End Set
    End Property
    ''' <summary>
    ''' InitializeComponent must run first because CaricaTesti and AggiornaListaImpronte both touch
    ''' controls it creates. Any exception skips every remaining step and is reported, leaving the
    ''' form partly set up.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        'Procedura locale per assegnamento varibili globali, controlli ed es.
        Try

            InitializeComponent()

            'Assegnamenti temporanei eseguiti data l'impossibilità, in SubNew() di effettuare il load del form chiamante e del contenitore MDI.
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            'Personalizzazione dimensioni form.
            With Me
                ' The size is fixed here and matches the last two arguments given to the rescale
                ' helper below. The font keeps its family and style, but its size is forced to
                ' 8.25.
                .Width = 711
                .Height = 519
                .Font = New Font(.Font.FontFamily, CType(8.25D, Single), .Font.Style)
                .Location = New Point(0, 0)

                'Contenitore MDI presente: Set contenitore MDI e modifica coordinate.
                If Not IsNothing(._contenitoreMDI) Then
                    ' With a container the form becomes an MDI child and keeps the supplied
                    ' offsets, which shift the title and border values handed to the rescale
                    ' helper.
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without a container the offsets are zeroed, so the rescale helper receives
                    ' the plain global title and border values.
                    ._offsetMDIX = 0.0
                    ._offsetMDIY = 0.0
                End If
            End With

            'Gestione ridimensionamento FORM
            _CLSrescaleForm = New GestioneRidimensionamentoForm(CType(Me, Control), 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 711, 519)

            'Inizializzazione immagini
            CaricaImmagini()

            'Inizializzazione testi
            CaricaTesti()

            'RIMEMBER: impostare nelle costanti del modulo impostazioni se visualizzare o meno la form prima di
            'renderlo disponibile:
            If _VG_errMode = Values.ErrorMode.DEBUG Then
                'Test parametri e presenza immagine/caricamenti. Consentire caricamento forms con errori solo in fase di test.
            End If

            'Eseguo stored inizializzazione lista
            AggiornaListaImpronte()

        Catch ex As Exception
            ' Reports a failure from any construction step; the form object still exists
            ' afterwards.
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            'Errore di tipo Low Eff. Lev.1 - Tipo MSG lev.1
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            'OPT: aggiungere qui eventuali metodi di default in fase di "raise of error".
        End Try
    End Sub

    ''' <summary>
    ''' Each caption key is the prefix followed by a three-digit suffix, for example "00360" &amp;
    ''' "002" gives "00360002" for the Inserisce button.
    ''' </summary>
    Private Sub CaricaTesti()
        Const SUBNAME As String = NOMEFORM & "CaricaTesti"
        Const prefisso As String = "00360"

        Try
            With Me

                ' The title is padded with three leading spaces before the looked-up text.
                .Text = "   " & _DG(prefisso & "001")

                ' This caption is replaced by ModalitaAggiornaInserisci whenever the mode changes,
                ' using keys 00360501 and 00360502 instead.
                .[_bnInserisce].Text = _DG(prefisso & "002")
                .[_bnElimina].Text = _DG(prefisso & "003")
                .[_grbFidelity].Text = _DG(prefisso & "004")
                .[_grbAccesso].Text = _DG(prefisso & "005")
                .[_lblIDImpronta].Text = _DG(prefisso & "006")
                .[_lblDenominazione].Text = _DG(prefisso & "007")
                .[_bnAnnulla].Text = _DG(prefisso & "008")
                .[_lblDenominazioneCliente].Text = _DG(prefisso & "009")
                .[_lblDataUltimoMovimento].Text = _DG(prefisso & "010")
                .[_txtMovimentoMassimo].Text = _DG(prefisso & "011")
                .[_txtMovimentoCorrenteGiornaliero].Text = _DG(prefisso & "012")
                .[_lblMovimentoCorrenteGiornaliero].Text = _DG(prefisso & "013")
                .[_txtMovimentoCorrente].Text = _DG(prefisso & "014")
                .[_txtMovimentoMassimoGiornaliero].Text = _DG(prefisso & "015")
                .[_lblMovimentoMassimoGiornaliero].Text = _DG(prefisso & "016")
                .[_lblCodiceFidelity].Text = _DG(prefisso & "017")
                .[_lblMovimentoMassimo].Text = _DG(prefisso & "018")
                .[_lblMovimentoCorrente].Text = _DG(prefisso & "019")
                .[_lblConfermaPassword].Text = _DG(prefisso & "020")
                .[_lblAccessoUtente].Text = _DG(prefisso & "021")
                .[_lblAccessoPassword].Text = _DG(prefisso & "022")
                .[_bnVenditeCF].Text = _DG(prefisso & "023")
                .[_bnMovimentiCF].Text = _DG(prefisso & "024")

                ' Suffixes 031 to 043 fill thirteen headers, one for each sub-item (indices 0 to
                ' 12) that AggiornaListaImpronte adds to every row.
                .ColumnHeader1.Text = _DG(prefisso & "031")
                .ColumnHeader2.Text = _DG(prefisso & "032")
                .ColumnHeader3.Text = _DG(prefisso & "033")
                .ColumnHeader4.Text = _DG(prefisso & "034")
                .ColumnHeader5.Text = _DG(prefisso & "035")
                .ColumnHeader6.Text = _DG(prefisso & "036")
                .ColumnHeader7.Text = _DG(prefisso & "037")
                .ColumnHeader8.Text = _DG(prefisso & "038")
                .ColumnHeader9.Text = _DG(prefisso & "039")
                .ColumnHeader10.Text = _DG(prefisso & "040")
                .ColumnHeader11.Text = _DG(prefisso & "041")
                .ColumnHeader12.Text = _DG(prefisso & "042")
                .ColumnHeader13.Text = _DG(prefisso & "043")

            End With
        Catch ex As Exception
            'Errore di tipo Low Eff. Lev.1 - Tipo MSG lev.1
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            'OPT: aggiungere qui eventuali metodi di default in fase di "raise of error".
        End Try
    End Sub

    ''' <summary>
    ''' Nothing runs inside the Try, so closing is never cancelled here.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            'Errore di tipo Low Eff. Lev.1 - Tipo MSG lev.1
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            'OPT: aggiungere qui eventuali metodi di default in fase di "raise of error".
        End Try
    End Sub

    ''' <summary>
    ''' Runs once the form has closed; it releases the rescale helper created in New.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            'Gestione ridimensionamento FORM
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A False result from Clean_GC is turned into an exception so it reaches the same
            ' error report as any other failure in this handler.
            If Not GestioneMemoria.Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Closing the form raises Closing and then FormClosed, where the rescale helper is released.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            'OPT: aggiungere qui eventuali metodi da eseguire in dispose.
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the whole list from SP_IMPRONTEBIOMETRICHE_SELECT_FULL, adding one row per record
    ''' with values placed by column position. The selection handler reads those same positions
    ''' back, so the two methods must change together.
    ''' </summary>
    Private Sub AggiornaListaImpronte()
        Const SUBNAME As String = NOMEFORM & "AggiornaListaImpronte"
        Dim Connessione As New SqlClient.SqlConnection
        Dim Reader As SqlClient.SqlDataReader = Nothing
        Dim Item As ListViewItem

        'Pulisco il controllo
        Me._lstImpronte.Items.Clear()

        ' The list is cleared before the Try, so a failed query leaves it empty rather than stale.
        Try
            Connessione.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            Connessione.Open()
            ' FillReaderBySPInTransazione receives Reader and the loop below reads from it; no
            ' parameters are sent, so every row the procedure returns is listed.
            FillReaderBySPInTransazione(Connessione, Nothing, "SP_IMPRONTEBIOMETRICHE_SELECT_FULL", Nothing, Reader)

            Do While Reader.Read = True
                Item = New ListViewItem
                ' Sub-item 0 (the row text) holds reader column 0, which the selection handler
                ' stores as the record code used for update and delete.
                Item.SubItems(0).Text = Reader(0).ToString

                ' Reader columns 1 and 2 are deliberately crossed. Sub-item 1 gets column 2 and is
                ' read back into the ID box, while sub-item 2 gets column 1 and is read back into
                ' Denominazione. Swapping these lines would load each value into the wrong field.
                Item.SubItems.Add(Reader(2).ToString)
                Item.SubItems.Add(Reader(1).ToString)
                Item.SubItems.Add(Reader(3).ToString)
                Item.SubItems.Add(Reader(4).ToString)
                Item.SubItems.Add(Reader(5).ToString)
                Item.SubItems.Add(Reader(6).ToString)
                Item.SubItems.Add(Reader(7).ToString)
                Item.SubItems.Add(Reader(8).ToString)
                Item.SubItems.Add(Reader(9).ToString)
                ' Sub-item 10 is left blank and reader column 10 goes into Tag instead, so that
                ' value is never displayed in the grid. The selection handler copies Tag into both
                ' password boxes.
                Item.SubItems.Add(String.Empty)
                Item.Tag = Reader(10).ToString
                ' Columns 11 and 12 land in sub-items 11 and 12. They are only displayed; the
                ' selection handler never reads them back.
                Item.SubItems.Add(Reader(11).ToString)
                Item.SubItems.Add(Reader(12).ToString)

                Me._lstImpronte.Items.Add(Item)
            Loop
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ' Runs on success and on failure, so the connection is released either way.
            DestroyConnection(Connessione)
        End Try
    End Sub
    ''' <summary>
    ''' The only place the mode flag changes. True shows caption 00360501 on the Inserisce button
    ''' and False shows 00360502, so the button and the flag stay in step.
    ''' </summary>
    Private Sub ModalitaAggiornaInserisci(ByVal aggiorna As Boolean)
        Const SUBNAME As String = NOMEFORM & "ModalitaAggiornaInserisci"

        Try
            If aggiorna Then
                'Pulsante Aggiorna
                Me._bnInserisce.Text = _DG("00360501")
            Else
                Me._bnInserisce.Text = _DG("00360502")
            End If

            'Imposto le variabili di modalità
            Me._modalitaAggiornamento = aggiorna

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' With at least one row selected, the form enters update mode and copies that row into the
    ''' edit fields by sub-item position. With none selected, ResetForm returns it to insert mode
    ''' with blank fields.
    ''' </summary>
    Private Sub _lstImpronte_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lstImpronte.SelectedIndexChanged
        Const SUBNAME As String = NOMEFORM & "_lstImpronte_SelectedIndexChanged"

        Try
            'Se nessun elemento è selezionato viene impostata la modalità di inserimento e la pagina viene ripulita.
            If Me._lstImpronte.SelectedIndices.Count > 0 Then
                'Chiudo la Query e setto la modalità di aggiornamento
                ModalitaAggiornaInserisci(True)
                ' Only the first selected item is used, even if several rows are selected.
                Me._codiceImprontaInAggiornamento = Me._lstImpronte.SelectedItems(0).Text

                'Inserisco i dati del campo selezionato
                Me._txtCodiceImpronta.Text = Me._codiceImprontaInAggiornamento
                ' Sub-item indices 1 to 9 follow the order built in AggiornaListaImpronte, where 1
                ' holds reader column 2 and 2 holds reader column 1.
                Me._txtIDImpronta.Text = Me._lstImpronte.SelectedItems(0).SubItems(1).Text
                Me._txtDenominazione.Text = Me._lstImpronte.SelectedItems(0).SubItems(2).Text
                Me._cmbCodiceFidelity.Text = Me._lstImpronte.SelectedItems(0).SubItems(3).Text
                Me._txtMovimentoMassimo.Text = Me._lstImpronte.SelectedItems(0).SubItems(4).Text
                Me._txtMovimentoCorrente.Text = Me._lstImpronte.SelectedItems(0).SubItems(5).Text
                Me._txtMovimentoMassimoGiornaliero.Text = Me._lstImpronte.SelectedItems(0).SubItems(6).Text
                Me._txtMovimentoCorrenteGiornaliero.Text = Me._lstImpronte.SelectedItems(0).SubItems(7).Text
                Me._txtDataUltimoMovimento.Text = Me._lstImpronte.SelectedItems(0).SubItems(8).Text
                Me._txtAccessoUtente.Text = Me._lstImpronte.SelectedItems(0).SubItems(9).Text
                ' The Tag value fills both password and confirmation, so ControlloDati's equality
                ' check passes unless the user edits only one of them.
                Me._txtAccessoPassword.Text = CStr(Me._lstImpronte.SelectedItems(0).Tag)
                Me._txtConfermaPassword.Text = CStr(Me._lstImpronte.SelectedItems(0).Tag)
            Else
                ResetForm()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub
    ''' <summary>
    ''' Returns to insert mode and blanks the edit fields. The four movement fields are set to "0"
    ''' rather than empty so they already pass ControlloDati's IsNumeric checks. There is no Try
    ''' here, so exceptions reach the caller's handler.
    ''' </summary>
    Private Sub ResetForm()
        Const SUBNAME As String = NOMEFORM & "ResetForm"

        'RESTORE della modalità
        ModalitaAggiornaInserisci(False)

        'RESET dati mostrati in interfaccia
        Me._codiceImprontaInAggiornamento = ""
        ' The code box mirrors the just-cleared field, so both show empty.
        Me._txtCodiceImpronta.Text = Me._codiceImprontaInAggiornamento
        Me._txtIDImpronta.Text = String.Empty
        Me._txtDenominazione.Text = String.Empty
        Me._cmbCodiceFidelity.Text = String.Empty
        Me._txtMovimentoMassimo.Text = "0"
        Me._txtMovimentoCorrente.Text = "0"
        Me._txtMovimentoMassimoGiornaliero.Text = "0"
        Me._txtMovimentoCorrenteGiornaliero.Text = "0"
        Me._txtDataUltimoMovimento.Text = String.Empty
        Me._txtAccessoUtente.Text = String.Empty
        Me._txtAccessoPassword.Text = String.Empty
        Me._txtConfermaPassword.Text = String.Empty
        ' Clearing the customer name also removes the filter used the next time the fidelity
        ' dropdown opens.
        Me._cmbDenominazioneCliente.Text = String.Empty

    End Sub
    ''' <summary>
    ''' Both modes follow the same sequence: validate with ControlloDati, resolve the ID, refuse if
    ''' VerificaIDGiaAssegnato reports it taken, then save. They differ only in the exclusion
    ''' passed, the message key shown and the procedure called.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Const SUBNAME As String = NOMEFORM & "_bnInserisce_Click"

        Try
            Dim IDImpronta As Integer
            If Not Me._modalitaAggiornamento Then 'MODALITA' INSERIMENTO DI UNA NUOVA IMPRONTA

                'Controllo il corretto inserimento dei dati
                If Not ControlloDati() Then Exit Sub

                'Controllo che l'ID impronta non sia gia attribuito
                IDImpronta = -1
                ' Anything that is not a positive number becomes -1; for example, "25" gives 25,
                ' while "0", "-4", "" or "abc" all give -1. AggiornaImpronta and InserisceImpronta
                ' repeat the same rule, so the ID that is checked is the ID that is saved.
                If IsNumeric(Me._txtIDImpronta.Text) AndAlso Integer.Parse(Me._txtIDImpronta.Text) > 0 Then IDImpronta = Integer.Parse(Me._txtIDImpronta.Text)

                ' An empty exclusion is passed because a new record has no code yet. The save is
                ' also blocked when the check itself fails, since VerificaIDGiaAssegnato returns
                ' True on error.
                If VerificaIDGiaAssegnato(IDImpronta, "") Then
                    MSG_INFO(_DG("00360503"), True)
                    Exit Sub
                End If

                'SPED- Eseguo l'inserimento dell'impronta
                InserisceImpronta()
            Else 'MODALITA AGGIORNAMENTO

                'Controllo il corretto inserimento dei dati
                If Not ControlloDati() Then Exit Sub

                'Controllo che l'ID impronta non sia gia attribuito
                IDImpronta = -1
                If IsNumeric(Me._txtIDImpronta.Text) AndAlso Integer.Parse(Me._txtIDImpronta.Text) > 0 Then IDImpronta = Integer.Parse(Me._txtIDImpronta.Text)

                ' The record's own code is passed as the exclusion, so the ID it already holds can
                ' be checked against the other records.
                If VerificaIDGiaAssegnato(IDImpronta, Me._codiceImprontaInAggiornamento) Then
                    MSG_INFO(_DG("00360505"), True)
                    Exit Sub
                End If

                'SPED- Eseguo l'aggiornamento dell'impronta
                AggiornaImpronta()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub
    ''' <summary>
    ''' Checks run in a fixed order and the first failure shows its message and returns False, so
    ''' later checks are skipped. Denominazione must be non-empty, the four movement fields must
    ''' pass IsNumeric, and the two password boxes must match. When everything passes, the result is
    ''' True.
    ''' </summary>
    Private Function ControlloDati() As Boolean
        Dim Result As Boolean = True
        Const SUBNAME As String = NOMEFORM & "ControlloDati"

        Try
            If Me._txtDenominazione.Text = String.Empty Then
                'Il campo Denominazione dell'impronta è obbligatorio! 
                MSG_INFO(_DG("00360507"), True)
                Result = False
                Exit Function
            End If

            ' IsNumeric accepts decimals such as "12.5", which the save paths later read with
            ' Decimal.Parse.
            If Not IsNumeric(Me._txtMovimentoMassimo.Text) Then
                'Il campo Movimento massimo è obbligatorio e deve essero un numero! 
                MSG_INFO(_DG("00360509"), True)
                Result = False
                Exit Function
            End If

            If Not IsNumeric(Me._txtMovimentoCorrente.Text) Then
                'Il campo Movimento corrente è obbligatorio e deve essero un numero! 
                MSG_INFO(_DG("00360511"), True)
                Result = False
                Exit Function
            End If

            If Not IsNumeric(Me._txtMovimentoMassimoGiornaliero.Text) Then
                'Il campo Movimento massimo giornaliero è obbligatorio e deve essero un numero! 
                MSG_INFO(_DG("00360513"), True)
                Result = False
                Exit Function
            End If

            If Not IsNumeric(Me._txtMovimentoCorrenteGiornaliero.Text) Then
                'Il campo Movimento corrente giornaliero è obbligatorio e deve essero un numero! 
                MSG_INFO(_DG("00360515"), True)
                Result = False
                Exit Function
            End If

            ' Two empty boxes count as matching, so a record can be saved with no password.
            If Me._txtAccessoPassword.Text <> Me._txtConfermaPassword.Text Then
                '"Conferma password errata! Ricontrollare che i campi Password e Conferma Password abbiano valori uguali! 
                MSG_INFO(_DG("00360517"), True)
                Result = False
                Exit Function
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

        Return Result
    End Function
    ''' <summary>
    ''' Returns True when the procedure reports the ID as present, and also when the answer cannot
    ''' be obtained. Callers treat True as a reason to abort the save.
    ''' </summary>
    Private Function VerificaIDGiaAssegnato(ByVal IDImpronta As Integer, ByVal eccezione As String) As Boolean
        Const SUBNAME As String = NOMEFORM & "VerificaIDGiaAssegnato"
        Dim Connessione As New SqlClient.SqlConnection
        Dim Parameters() As SqlClient.SqlParameter
        Dim result As Boolean = True

        Try
            Connessione.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            Connessione.Open()

            ' ReDim with upper bound 2 gives three slots, 0 to 2.
            ReDim Parameters(2)
            Parameters(0) = GetPar__IN("@IDimpronta", IDImpronta, SqlDbType.Int, 0)
            Parameters(1) = GetPar__IN("@eccezione", eccezione, SqlDbType.NChar, 16)
            ' The output parameter is seeded with True, matching the function's default result.
            Parameters(2) = GetPar_OUT("@result", True, SqlDbType.Bit, 0)
            EseguiSPInTransazione(Connessione, Nothing, "SP_IMPRONTEBIOMETRICHE_ISIDPRESENT", Parameters, 0)

            ' A DBNull output keeps the default True. Otherwise the bit value is turned into text
            ' and then converted by CBool.
            If Not IsDBNull(Parameters(2).Value) Then
                result = CBool(Parameters(2).Value.ToString)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            DestroyConnection(Connessione)
        End Try

        ' Any exception also leaves result at True, so a database error blocks the insert or
        ' update instead of letting it through.
        Return result
    End Function
    ''' <summary>
    ''' Sends the edited fields to SP_IMPRONTEBIOMETRICHE_UPDATE as ten parameters (ReDim 9 gives
    ''' slots 0 to 9). The record is identified by _codiceImprontaInAggiornamento, not by the code
    ''' text box.
    ''' </summary>
    Private Sub AggiornaImpronta()
        Const SUBNAME As String = NOMEFORM & "AggiornaImpronta"
        Dim Connessione As New SqlClient.SqlConnection
        Dim Parameters() As SqlClient.SqlParameter = Nothing
        Dim IDImpronta As Integer

        ' The Decimal.Parse calls below rely on ControlloDati having already accepted these
        ' fields. After the procedure succeeds, the form is reset before the list reloads, leaving
        ' insert mode with nothing selected.
        Try
            'Inizializzo la connessione
            Connessione.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            Connessione.Open()

            'DICHIARO I PARAMETRI DELLO STORED
            ReDim Parameters(9)

            'Codice impronta
            Parameters(0) = GetPar__IN("@codImpronta", Me._codiceImprontaInAggiornamento, SqlDbType.NChar, 16)
            'Denominazione
            Parameters(1) = GetPar__IN("@denominazione", Me._txtDenominazione.Text, SqlDbType.NVarChar, 50)
            'ID impronta
            IDImpronta = -1
            ' Same ID rule as the Inserisce handler, so a blank or non-positive ID is stored as
            ' -1.
            If IsNumeric(Me._txtIDImpronta.Text) AndAlso Integer.Parse(Me._txtIDImpronta.Text) > 0 Then IDImpronta = Integer.Parse(Me._txtIDImpronta.Text)
            Parameters(2) = GetPar__IN("@IDimpronta", IDImpronta, SqlDbType.Int, 0)
            'Codice FidelityCard
            Parameters(3) = GetPar__IN("@fidelity", Me._cmbCodiceFidelity.Text, SqlDbType.NVarChar, 50)
            'Movimento massimo
            Parameters(4) = GetPar__IN("@movMassimo", Decimal.Parse(Me._txtMovimentoMassimo.Text), SqlDbType.Float, 0)
            'Movimento corrente
            Parameters(5) = GetPar__IN("@movCorrente", Decimal.Parse(Me._txtMovimentoCorrente.Text), SqlDbType.Float, 0)
            'Movimento massimo giornaliero
            Parameters(6) = GetPar__IN("@movMassimoG", Decimal.Parse(Me._txtMovimentoMassimoGiornaliero.Text), SqlDbType.Float, 0)
            'Movimento corrente giornaliero
            Parameters(7) = GetPar__IN("@movCorrenteG", Decimal.Parse(Me._txtMovimentoCorrenteGiornaliero.Text), SqlDbType.Float, 0)
            'Accesso- Utente
            Parameters(8) = GetPar__IN("@utente", Me._txtAccessoUtente.Text, SqlDbType.NVarChar, 100)
            'Accesso- Password
            Parameters(9) = GetPar__IN("@password", Me._txtAccessoPassword.Text, SqlDbType.NVarChar, 100)

            'CHIAMO LA PROCEDURA DI AGGIORNAMENTO
            EseguiSPInTransazione(Connessione, Nothing, "SP_IMPRONTEBIOMETRICHE_UPDATE", Parameters, 0)

            'RESET dell'interfaccia
            ResetForm()

            'AGGIORNO la lista
            AggiornaListaImpronte()

        Catch ex As Exception
            ' If the procedure or a Parse call throws, ResetForm and the list refresh are skipped,
            ' so the entered values stay on screen for correction.
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            DestroyConnection(Connessione)
        End Try
    End Sub
    ''' <summary>
    ''' Sends a new record to SP_IMPRONTEBIOMETRICHE_INSERT as eleven parameters (slots 0 to 10).
    ''' Unlike the update, no record code is sent, and the first two slots carry
    ''' AppParameters.Radice and AppParameters.Azienda upper-cased into three-character fields.
    ''' </summary>
    Private Sub InserisceImpronta()
        Const SUBNAME As String = NOMEFORM & "InsertImpronta"
        Dim Connessione As New SqlClient.SqlConnection
        Dim Parameters() As SqlClient.SqlParameter = Nothing
        Dim IDImpronta As Integer

        Try
            'Inizializzo la connessione
            Connessione.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            Connessione.Open()

            'DICHIARO I PARAMETRI DELLO STORED
            ReDim Parameters(10)

            'Radice
            Parameters(0) = GetPar__IN("@key", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            'Azienda
            Parameters(1) = GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            'Denominazione
            Parameters(2) = GetPar__IN("@denominazione", Me._txtDenominazione.Text, SqlDbType.NVarChar, 50)
            'ID impronta
            IDImpronta = -1
            ' Same ID rule as the Inserisce handler, so the value saved matches the value checked
            ' by VerificaIDGiaAssegnato.
            If IsNumeric(Me._txtIDImpronta.Text) AndAlso Integer.Parse(Me._txtIDImpronta.Text) > 0 Then IDImpronta = Integer.Parse(Me._txtIDImpronta.Text)
            Parameters(3) = GetPar__IN("@IDimpronta", IDImpronta, SqlDbType.Int, 0)
            'Codice FidelityCard
            Parameters(4) = GetPar__IN("@fidelity", Me._cmbCodiceFidelity.Text, SqlDbType.NVarChar, 50)
            'Movimento massimo
            Parameters(5) = GetPar__IN("@movMassimo", Decimal.Parse(Me._txtMovimentoMassimo.Text), SqlDbType.Float, 0)
            'Movimento corrente
            Parameters(6) = GetPar__IN("@movCorrente", Decimal.Parse(Me._txtMovimentoCorrente.Text), SqlDbType.Float, 0)
            'Movimento massimo giornaliero
            Parameters(7) = GetPar__IN("@movMassimoG", Decimal.Parse(Me._txtMovimentoMassimoGiornaliero.Text), SqlDbType.Float, 0)
            'Movimento corrente giornaliero
            Parameters(8) = GetPar__IN("@movCorrenteG", Decimal.Parse(Me._txtMovimentoCorrenteGiornaliero.Text), SqlDbType.Float, 0)
            'Accesso- Utente
            Parameters(9) = GetPar__IN("@utente", Me._txtAccessoUtente.Text, SqlDbType.NVarChar, 100)
            'Accesso- Password
            Parameters(10) = GetPar__IN("@password", Me._txtAccessoPassword.Text, SqlDbType.NVarChar, 100)

            'CHIAMO LA PROCEDURA DI INSERIMENTO
            EseguiSPInTransazione(Connessione, Nothing, "SP_IMPRONTEBIOMETRICHE_INSERT", Parameters, 0)

            'RESET dell'interfaccia
            ResetForm()

            'AGGIORNO la lista
            AggiornaListaImpronte()
        Catch ex As Exception
            ' On failure the reset and refresh are skipped, so the user's input is kept.
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            DestroyConnection(Connessione)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the selected record by its code through SP_IMPRONTEBIOMETRICHE_DELETE, then resets
    ''' the form and reloads the list.
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Const SUBNAME As String = NOMEFORM & "_bnElimina_Click"

        ' In insert mode there is no record code to delete, so the message under key 00360519 is
        ' shown instead.
        If Not Me._modalitaAggiornamento Then
            MSG_INFO(_DG("00360519"), True)
            Exit Sub
        End If

        Dim Connessione As New SqlClient.SqlConnection
        Dim Parameters() As SqlClient.SqlParameter
        Try
            Connessione.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            Connessione.Open()

            ' A single slot, index 0, holding only the code.
            ReDim Parameters(0)
            Parameters(0) = GetPar__IN("@codImpronta", Me._codiceImprontaInAggiornamento, SqlDbType.NChar, 16)
            EseguiSPInTransazione(Connessione, Nothing, "SP_IMPRONTEBIOMETRICHE_DELETE", Parameters, 0)

            'RESET dell'interfaccia
            ResetForm()

            'AGGIORNO la lista
            AggiornaListaImpronte()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            DestroyConnection(Connessione)
        End Try
    End Sub

#Region "** GESTIONE CODICE FIDELITY **"

    ''' <summary>
    ''' Rebuilds the fidelity list each time it opens, so it always reflects the customer name typed
    ''' or picked at that moment. The blank first entry lets the user clear the field.
    ''' </summary>
    Private Sub _cmbCodiceFidelity_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbCodiceFidelity.DropDown
        Dim Connessione As New SqlClient.SqlConnection
        Dim Reader As SqlClient.SqlDataReader = Nothing
        Dim Parameters(0) As SqlClient.SqlParameter

        'Pulisco la lista dei CodiceFidelity
        Me._cmbCodiceFidelity.Items.Clear()

        'Aggiungo stringa vuota
        Me._cmbCodiceFidelity.Items.Add("")

        Try
            'Inizializzo Connessione
            Connessione.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            Connessione.Open()

            'Condtruisco i parametri dello Stored
            Parameters(0) = GetPar__IN("@denominazioneCliente", Me._cmbDenominazioneCliente.Text, SqlDbType.VarChar, 100)
            FillReaderBySPInTransazione(Connessione, Nothing, "SP_IMPRONTEBIOMETRICHE_SELECT_BARCODEFIDELITY", Parameters, Reader)

            'Leggo i dati
            Do While Reader.Read
                ' The raw column value is added as an object, and the combo shows its text.
                Me._cmbCodiceFidelity.Items.Add(Reader(0))
            Loop
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            DestroyConnection(Connessione)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the customer list on every open from SP_SELECT_DENOMINAZIONE_CLIENTI, with a blank
    ''' first entry. The chosen name is what the fidelity dropdown filters by.
    ''' </summary>
    Private Sub _cmbDenominazioneCliente_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbDenominazioneCliente.DropDown
        Dim Connessione As New SqlClient.SqlConnection
        Dim Reader As SqlClient.SqlDataReader = Nothing

        'Pulisco la lista dei Clienti
        Me._cmbDenominazioneCliente.Items.Clear()

        'Aggiungo stringa vuota
        Me._cmbDenominazioneCliente.Items.Add("")

        Try
            Connessione.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            Connessione.Open()
            FillReaderBySPInTransazione(Connessione, Nothing, "SP_SELECT_DENOMINAZIONE_CLIENTI", Nothing, Reader)

            Do While Reader.Read = True
                ' Names are trimmed before being added, so padded values from the database appear
                ' without trailing spaces.
                Me._cmbDenominazioneCliente.Items.Add(Reader(0).ToString.Trim)
            Loop
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            DestroyConnection(Connessione)
        End Try
    End Sub

#End Region

#Region "** GESTIONE REPORT **"
    ''' <summary>
    ''' Opens report 43 for the selected record's fidelity code and ID. Every other filter is left
    ''' empty.
    ''' </summary>
    Private Sub _bnVenditeCF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnVenditeCF.Click
        Const SUBNAME As String = NOMEFORM & "_bnVenditeCF_Click"

        ' The handler exits silently unless a fidelity code is set, the form is in update mode and
        ' the ID box holds a positive integer. For example, update mode with code "X" but ID "0"
        ' does nothing.
        Try
            'PRIMA DI LANCIARE LA STAMPA CONTROLLO CHE SIA STATO IMPOSTATO IL CAMPO CODICE FIDELITY
            If ((Me._cmbCodiceFidelity.Text = String.Empty) Or Not _modalitaAggiornamento) Or Not (IsNumeric(Me._txtIDImpronta.Text) AndAlso Integer.Parse(Me._txtIDImpronta.Text) > 0) Then Exit Sub

            Dim RViewer As New ReportViewer(43, Values.Applicativo.Retail)

            'DATI GENERICI
            RViewer.Azienda = ""
            ' The date range runs from 1 January 1990 up to the moment of the click.
            RViewer.DataInizioVendita = New Date(1990, 1, 1, 0, 0, 0)
            RViewer.DataFineVendita = Now()

            'DATI SPECIALI
            RViewer.codSettore = ""
            RViewer.codGruppo = ""
            RViewer.codCategoria = ""
            RViewer.codProdotto = ""
            RViewer.codPostazione = ""
            RViewer.codCliente = ""
            RViewer.codFornitore = ""
            RViewer.codOperatore = ""
            RViewer.codAliquotaiva = ""
            RViewer.codReparto = ""
            RViewer.codTurno = ""
            RViewer.codScontrino = ""
            RViewer.descProdotto = ""
            RViewer.codFidelity = Me._cmbCodiceFidelity.Text
            ' This conversion cannot fail here because the guard above already required a positive
            ' integer in the box.
            RViewer.idImpronta = CType(Me._txtIDImpronta.Text, Integer)
            RViewer.modalitaSecondaria = False

            ' The wait cursor covers only the step that shows the viewer, and is restored straight
            ' afterwards.
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            'ESECUZIONE CON VIEWER INTEGRATO...
            RViewer.Visible = True
            Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow and guard as the sales report button, but it opens report 44.
    ''' </summary>
    Private Sub _bnMovimentiCF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnMovimentiCF.Click
        Const SUBNAME As String = NOMEFORM & "_bnVenditeCF_Click"

        ' The guard is identical to the sales report button's: it needs a fidelity code, update
        ' mode and a positive integer ID, otherwise it exits with no message.
        Try
            'PRIMA DI LANCIARE LA STAMPA CONTROLLO CHE SIA STATO IMPOSTATO IL CAMPO CODICE FIDELITY
            'PRIMA DI LANCIARE LA STAMPA CONTROLLO CHE SIA STATO IMPOSTATO IL CAMPO CODICE FIDELITY
            If ((Me._cmbCodiceFidelity.Text = String.Empty) Or Not _modalitaAggiornamento) Or Not (IsNumeric(Me._txtIDImpronta.Text) AndAlso Integer.Parse(Me._txtIDImpronta.Text) > 0) Then Exit Sub

            Dim RViewer As New ReportViewer(44, Values.Applicativo.Retail)

            'DATI GENERICI
            RViewer.Azienda = ""
            RViewer.DataInizioVendita = New Date(1990, 1, 1, 0, 0, 0)
            RViewer.DataFineVendita = Now()

            'DATI SPECIALI
            RViewer.codSettore = ""
            RViewer.codGruppo = ""
            RViewer.codCategoria = ""
            RViewer.codProdotto = ""
            RViewer.codPostazione = ""
            RViewer.codCliente = ""
            RViewer.codFornitore = ""
            RViewer.codOperatore = ""
            RViewer.codAliquotaiva = ""
            RViewer.codReparto = ""
            RViewer.codTurno = ""
            RViewer.codScontrino = ""
            RViewer.descProdotto = ""
            RViewer.codFidelity = Me._cmbCodiceFidelity.Text
            ' The guard has already ensured this text converts to a positive integer.
            RViewer.idImpronta = CType(Me._txtIDImpronta.Text, Integer)
            RViewer.modalitaSecondaria = False

            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            'ESECUZIONE CON VIEWER INTEGRATO...
            RViewer.Visible = True
            Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region


End Class
