''' <summary>
''' Shows the available price update files, lists the records inside the selected one, and lets the
''' user reset record states, run the price update and print a report. The constructor sizes and
''' labels the form and then fills the upper list through a stored procedure; choosing an entry
''' there stores its date in dataFileAgg and reloads the lower record list, which the four status
''' checkboxes filter. The buttons for resetting all records, resetting one record, running the
''' update and printing rely on that selection, and each reload reruns the selection handler. Every
''' database method opens its own connection and destroys it in Finally. Event handlers show errors
''' through the shared trace-and-message pattern, while the loading and reset helpers trace an error
''' and rethrow it to the handler that called them.
''' </summary>
Public Class A085_AggiornamentoTabacchi

#Region " Dichiarazioni "
    ''' <summary>
    ''' Gestore del ridimensionamento del form
    ''' </summary>
    ''' <remarks></remarks>
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing
    ''' <summary>
    ''' Nome del form per la gestione interna degli errori
    ''' </summary>
    ''' <remarks></remarks>
    Private Const NOMEFORM As String = "A085_AggiornamentoTabacchi"
    Private Const MSGPREFX As String = "0003"

    ''' <summary>
    ''' Contiene il riferimento al form contenitore del form attivato dall'utente
    ''' </summary>
    ''' <remarks></remarks>
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' Contiene il riferimento al form chiamante del form attivato dall'utente
    ''' </summary>
    ''' <remarks></remarks>
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' Contiene il valore di offset della scrollbar orizzontale del form contenitore del form attivato in modo automatico
    ''' </summary>
    ''' <remarks></remarks>
    Private _offsetMDIX As Decimal = 0
    ''' <summary>
    ''' Contiene il valore di offset della scrollbar verticale del form contenitore del form attivato in modo automatico
    ''' </summary>
    ''' <remarks></remarks>
    Private _offsetMDIY As Decimal = 0


    ''' <summary>
    ''' Intestazione del message box
    ''' </summary>
    ''' <remarks></remarks>
    Private INTESTAZIONE_MESSAGGI As String = ElriTor.Libreria_Impostazioni._DG("00030501")
    ''' <summary>
    ''' Richiesta del message box
    ''' </summary>
    ''' <remarks></remarks>
    Private RICHIESTA_MESSAGGI As String = ElriTor.Libreria_Impostazioni._DG("00030502")

    ''' <summary>
    ''' Struttura di memorizzazione degli Aggiornamenti disponibili
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure Aggiornamento

        ''' <summary>
        ''' Filled from reader column 0 through Date.Parse, so it depends on the current culture
        ''' reading the date text the database returns.
        ''' </summary>
        Public data As Date
        Public nomeFile As String
        ''' <summary>
        ''' Parsed from reader column 2 with Boolean.Parse; the same value chooses the red or green
        ''' status text shown in the upper list.
        ''' </summary>
        Public effettuato As Boolean

    End Structure

    ''' <summary>
    '''  Matrice di Aggiornamenti
    ''' </summary>
    ''' <remarks>Usata per memorizzare gli Aggiornamenti disponibili</remarks>
    Private _matriceAggiornamenti() As Aggiornamento = Nothing

    ''' <summary>
    ''' Date of the update selected in the upper list, parsed from the item text. Only the selection
    ''' handler sets it, and the print button and GetDatiForStampa read it, so it keeps the last
    ''' chosen date even after the selection is cleared.
    ''' </summary>
    Private dataFileAgg As Date
#End Region

    ''' <summary>
    ''' Callers pass Nothing as contenitoreMDI when the form is not an MDI child; in that case the
    ''' offsets are set to zero before the rescale manager reads them.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            ' Aggiunta di qualsiasi elemento essenziale all'inizializzazione di Component().
            ColumnHeader1.Width = 150
            ColumnHeader2.Width = 255
            ColumnHeader3.Width = 175

            ColumnHeader4.Width = 85
            ColumnHeader5.Width = 80
            ' Columns 6 and 8 start at zero width and stay hidden unless the error-mode check
            ' further down widens them.
            ColumnHeader6.Width = 0
            ColumnHeader7.Width = 120
            ColumnHeader8.Width = 0
            ColumnHeader9.Width = 120
            ColumnHeader10.Width = 175

            '........save parameters to modyfy object behavior
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            '........memorizzo in variabili di comodo le chiamate più utilizzate
            With Me
                ' 836 by 501 is the same design size passed as the last two arguments to the
                ' rescale manager, against a 1024 by 768 reference.
                .Width = 836
                .Height = 501
                ' Only the size is reset, to 8.25 points; the family and style of the current font
                ' are kept.
                .Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New System.Drawing.Point(0, 0)

                '........Se il contenitore MDI è stato definito, allora viene usato come MdiParent del Form,
                '........altrimenti gli offset vengono azzerati
                If Not IsNothing(._contenitoreMDI) Then

                    ' Becoming an MDI child means the form opens inside the container, at location
                    ' 0,0 of its client area.
                    .MdiParent = ._contenitoreMDI

                Else

                    ._offsetMDIX = 0
                    ._offsetMDIY = 0

                End If

            End With

            ' Created after the offsets are settled, because _offsetMDIY is added to the title
            ' height and _offsetMDIX to the border width passed here.
            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, 1024, 768, ElriTor.Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, ElriTor.Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, ElriTor.Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, ElriTor.Libreria_Impostazioni._VG_SCALING_offsetFonts, ElriTor.Libreria_Impostazioni._VG_SCALING_antisbordo, 836, 501)

            CaricaImmagini()
            ' Captions must be set after InitializeComponent, which would otherwise overwrite them
            ' with the designer values.
            CaricaTesti()

            ' When the configured error mode equals 144, the two hidden columns get a width of 150
            ' and become visible.
            If ElriTor.Libreria_Impostazioni._VG_errMode = 144 Then
                ColumnHeader6.Width = 150
                ColumnHeader8.Width = 150
            End If
            Me.Refresh()

            ' The list is loaded last, after the form is sized and labeled. An exception from it
            ' reaches the Catch below, so the form still opens, with whatever rows were added
            ' before the failure.
            AggiornaListaAggiornamenti()

        Catch ex As Exception

            ' TraceErr builds the error report from the exception, the configured root and the
            ' mode, and MSG_ERR displays it. Every event handler in this form ends with this
            ' pattern, so an exception is shown and not passed back to the caller.
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                       ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                       "", "", ElriTor.Libreria_Impostazioni._VG_errMode), _
                                                                       True)

        End Try

    End Sub

#Region " Funzioni "

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                       ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                       "", "", ElriTor.Libreria_Impostazioni._VG_errMode), _
                                                                       True)
        End Try
    End Sub

    ''' <summary>
    ''' Each caption is read from the settings library by key; the form title gets three leading
    ''' spaces.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   " + ElriTor.Libreria_Impostazioni._DG("00030001")
                ._grbFiltri.Text = ElriTor.Libreria_Impostazioni._DG("00030002")
                ._btnImpostaTuttiDaEseguire.Text = ElriTor.Libreria_Impostazioni._DG("00030003")
                ._btnImpostaRecordDaEseguire.Text = ElriTor.Libreria_Impostazioni._DG("00030004")
                ._lblElencoRecords.Text = ElriTor.Libreria_Impostazioni._DG("00030005")
                ._lblElencoFiles.Text = ElriTor.Libreria_Impostazioni._DG("00030006")
                ._btnRichiamaAggiornamento.Text = ElriTor.Libreria_Impostazioni._DG("00030007")
                ._btnChiudi.Text = ElriTor.Libreria_Impostazioni._DG("00030008")
                ._chkAggiornati.Text = ElriTor.Libreria_Impostazioni._DG("00030009")
                ._chkNonPresenti.Text = ElriTor.Libreria_Impostazioni._DG("00030010")
                ._chkNonRiusciti.Text = ElriTor.Libreria_Impostazioni._DG("00030011")
                ._chkDaEseguire.Text = ElriTor.Libreria_Impostazioni._DG("00030012")
            End With
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                       ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                       "", "", ElriTor.Libreria_Impostazioni._VG_errMode), _
                                                                       True)
        End Try
    End Sub

#End Region

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                       ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                       "", "", ElriTor.Libreria_Impostazioni._VG_errMode), _
                                                                       True)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescale manager and then runs the memory cleanup helper. A False result becomes
    ''' an exception so that it is reported through the same trace-and-show path.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not ElriTor.GestioneMemoria.Clean_GC Then
                Throw New Exception(ElriTor.Libreria_Impostazioni.ERROR_CLEAR_HM)
            End If
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                       ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                       "", "", ElriTor.Libreria_Impostazioni._VG_errMode), _
                                                                       True)
        End Try
    End Sub

    ''' <summary>
    ''' Closing the form raises FormClosed, where the rescale manager is released.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception

            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                       ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                       "", "", ElriTor.Libreria_Impostazioni._VG_errMode), _
                                                                       True)

        End Try
    End Sub

#Region " Gestione Aggiornamenti Tabacchi "

    ''' <summary>
    ''' Rebuilds the array and the upper list from scratch. Both are emptied before the query, so a
    ''' reload does not add to rows from an earlier load.
    ''' </summary>
    Private Function AggiornaListaAggiornamenti()

        Dim aggiornato As Boolean = False
        Dim myCN As New SqlClient.SqlConnection
        Dim dataReader As SqlClient.SqlDataReader = Nothing

        _matriceAggiornamenti = Nothing
        _lsvAggiornamenti.Items.Clear()

        Try
            myCN.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            myCN.Open()

            Dim sqlPars(0) As SqlClient.SqlParameter
            ' The only parameter is a bit output; no date or filter is sent to the procedure.
            sqlPars(0) = ElriTor.GestioneDB.GetPar_OUT("@aggNecessario", False, SqlDbType.Bit, 0)

            ' The reader is filled on the open connection and passed Nothing as the transaction.
            ' Rows are read while the connection stays open, so the connection is destroyed only
            ' in Finally.
            ElriTor.GestioneDB.FillReaderBySPInTransazione(myCN, Nothing, "SP_AGGTAB_ELENCA_AGGIORNAMENTI_DISPONIBILI", sqlPars, dataReader)

            While dataReader.Read

                ' The array grows by one before each write, so UBound is the index of the new
                ' slot: the first row makes one element at index 0, and the second row makes two
                ' elements, with the new one at index 1.
                aggiungiElementoMatriceAggiornamenti(_matriceAggiornamenti)
                Dim indiceAggiornamento As Integer = UBound(_matriceAggiornamenti)

                _matriceAggiornamenti(indiceAggiornamento).data = Date.Parse(dataReader.Item(0))
                _matriceAggiornamenti(indiceAggiornamento).nomeFile = dataReader.Item(1).ToString
                ' Boolean.Parse needs "True" or "False" text. A bit column converts to that text,
                ' while any other value throws and stops the load partway through.
                _matriceAggiornamenti(indiceAggiornamento).effettuato = Boolean.Parse(dataReader.Item(2))

                'aggiornamenti disponibili
                Dim itemLsvAggiornamenti As New ListViewItem
                ' Without this setting, the sub-items would use the item style and the status
                ' colors below would be ignored.
                itemLsvAggiornamenti.UseItemStyleForSubItems = False

                ' The date is shown through Date.ToString under the current culture. The selection
                ' and reset handlers parse this same text back with Date.Parse, so display and
                ' parsing must use the same culture.
                itemLsvAggiornamenti.SubItems(0).Text = Date.Parse(dataReader.Item(0)).ToString
                itemLsvAggiornamenti.SubItems.Add(dataReader.Item(1).ToString)

                ' A False flag adds a red status text and True a green one, both on white, each
                ' taken from its own settings key.
                Select Case Boolean.Parse(dataReader.Item(2))
                    Case False
                        itemLsvAggiornamenti.SubItems.Add(ElriTor.Libreria_Impostazioni._DG("00030504"), Color.Red, Color.White, _lsvAggiornamenti.Font)
                    Case True
                        itemLsvAggiornamenti.SubItems.Add(ElriTor.Libreria_Impostazioni._DG("00030503"), Color.Green, Color.White, _lsvAggiornamenti.Font)
                End Select

                _lsvAggiornamenti.Items.Add(itemLsvAggiornamenti)

            End While

            Return aggiornato

        Catch ex As Exception
            ' The error is traced here but not shown. It is rethrown so the handler that called
            ' this method shows it, and Finally still destroys the connection.
            ElriTor.GestioneErrori.TraceErr(ex, _
                                            ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                            "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            Throw ex
        Finally
            ElriTor.GestioneDB.DestroyConnection(myCN)
        End Try

    End Function

    ''' <summary>
    ''' Also called directly with Nothing arguments by the filter checkboxes and after running the
    ''' update, so the records of the selected update are reloaded; sender and e are ignored.
    ''' </summary>
    Private Sub _lsvAggiornamenti_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lsvAggiornamenti.SelectedIndexChanged
        Try
            If _lsvAggiornamenti.SelectedIndices.Count > 0 Then

                Dim dataSelezionata As String = _lsvAggiornamenti.SelectedItems(0).Text

                ' Any curly braces in the item text are removed before Date.Parse. The result is
                ' kept in dataFileAgg for printing.
                dataSelezionata = Replace(Replace(dataSelezionata, "{", ""), "}", "")
                dataFileAgg = Date.Parse(dataSelezionata)

                '........aggiorno la lista dei record interni all'aggiornamento selezionato
                AggiornaListaRecordAggiornamenti(dataFileAgg)

                '........abilito il bottone di impostazione records come da eseguire
                _btnImpostaTuttiDaEseguire.Enabled = True
                ' The reset-all and print buttons both need a selected update, so they are enabled
                ' only on this branch.
                _bn_stampa_aggiornamento.Enabled = True
            Else

                ' With no selection the record list is emptied and both buttons are disabled,
                ' which stops a print from using the date of an earlier selection.
                _lsvRecordAggiornamenti.Items.Clear()

                _btnImpostaTuttiDaEseguire.Enabled = False
                _bn_stampa_aggiornamento.Enabled = False
            End If
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                       ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                       "", "", ElriTor.Libreria_Impostazioni._VG_errMode), _
                                                                       True)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the records of one update date and adds only those whose status code the checkboxes
    ''' allow, plus any record with an unlisted code.
    ''' </summary>
    Private Function AggiornaListaRecordAggiornamenti(ByVal dataAggiornamento As Date)

        ' The wait cursor is put back to Default in Finally, on success and on error alike.
        Cursor.Current = Cursors.WaitCursor

        Dim aggiornato As Boolean = False
        Dim myCN As New SqlClient.SqlConnection
        Dim dataReader As SqlClient.SqlDataReader = Nothing

        _lsvRecordAggiornamenti.Items.Clear()

        ' The record list is now empty, so the selection handler disables the button for resetting
        ' a single record.
        Call _lsvRecordAggiornamenti_SelectedIndexChanged(Nothing, Nothing)

        Try
            myCN.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            myCN.Open()

            Dim sqlPars(0) As SqlClient.SqlParameter
            ' SmallDateTime holds a date only to the minute, so the parsed date is sent at that
            ' precision.
            sqlPars(0) = ElriTor.GestioneDB.GetPar__IN("@data", dataAggiornamento, SqlDbType.SmallDateTime, 0)

            ElriTor.GestioneDB.FillReaderBySPInTransazione(myCN, Nothing, "SP_AGGTAB_ELENCA_RECORD_AGGIORNAMENTI_DISPONIBILI", sqlPars, dataReader)

            While dataReader.Read

                Dim itemLsvRecord As New ListViewItem
                itemLsvRecord.UseItemStyleForSubItems = False
                'record disponibili
                itemLsvRecord.SubItems(0).Text = dataReader.Item(1).ToString
                itemLsvRecord.SubItems.Add(dataReader.Item(2).ToString)
                itemLsvRecord.SubItems.Add(dataReader.Item(4).ToString, Color.Red, Color.White, _lsvRecordAggiornamenti.Font)
                itemLsvRecord.SubItems.Add(dataReader.Item(5).ToString)
                itemLsvRecord.SubItems.Add(dataReader.Item(6).ToString, Color.Red, Color.White, _lsvRecordAggiornamenti.Font)
                itemLsvRecord.SubItems.Add(dataReader.Item(7).ToString)

                ' Status codes are compared as text. Codes 0, 4, 6 and 10 appear only when their
                ' checkbox is ticked, with blue, black, red and green status text. Any other code
                ' is always listed, in red, whatever the filters. For example, with only the 10
                ' checkbox ticked, a row with code 4 is skipped and a row with code 7 is still
                ' shown.
                Select Case dataReader.Item(3).ToString
                    Case "0"
                        '........se non è presente nella lista filtro non considero il record
                        If _chkDaEseguire.Checked Then
                            itemLsvRecord.SubItems.Add(ElriTor.Libreria_Impostazioni._DG("00030505"), Color.Blue, Color.White, _lsvRecordAggiornamenti.Font)
                            _lsvRecordAggiornamenti.Items.Add(itemLsvRecord)
                        End If
                    Case "4"
                        '........se non è presente nella lista filtro non considero il record
                        If _chkNonPresenti.Checked Then
                            itemLsvRecord.SubItems.Add(ElriTor.Libreria_Impostazioni._DG("00030506"), Color.Black, Color.White, _lsvRecordAggiornamenti.Font)
                            _lsvRecordAggiornamenti.Items.Add(itemLsvRecord)
                        End If
                    Case "6"
                        '........se non è presente nella lista filtro non considero il record
                        If _chkNonRiusciti.Checked Then
                            itemLsvRecord.SubItems.Add(ElriTor.Libreria_Impostazioni._DG("00030507"), Color.Red, Color.White, _lsvRecordAggiornamenti.Font)
                            _lsvRecordAggiornamenti.Items.Add(itemLsvRecord)
                        End If
                    Case "10"
                        '........se non è presente nella lista filtro non considero il record
                        If _chkAggiornati.Checked Then
                            itemLsvRecord.SubItems.Add(ElriTor.Libreria_Impostazioni._DG("00030508"), Color.Green, Color.White, _lsvRecordAggiornamenti.Font)
                            _lsvRecordAggiornamenti.Items.Add(itemLsvRecord)
                        End If
                    Case Else
                        itemLsvRecord.SubItems.Add(ElriTor.Libreria_Impostazioni._DG("00030509"), Color.Red, Color.White, _lsvRecordAggiornamenti.Font)
                        _lsvRecordAggiornamenti.Items.Add(itemLsvRecord)
                End Select

            End While


        Catch ex As Exception
            ' The error is traced and then rethrown to the calling handler; Finally still releases
            ' the connection and restores the cursor.
            ElriTor.GestioneErrori.TraceErr(ex, _
                                            ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                            "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            Throw ex
        Finally
            ElriTor.GestioneDB.DestroyConnection(myCN)
            Cursor.Current = Cursors.Default
        End Try

        Return aggiornato

    End Function

    ''' <summary>
    ''' One handler serves all four checkboxes. It reruns the selection handler, so the records are
    ''' queried again with the new filter instead of hiding rows already on screen.
    ''' </summary>
    Private Sub StatoFiltriCambiato(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkNonRiusciti.CheckedChanged, _chkNonPresenti.CheckedChanged, _chkDaEseguire.CheckedChanged, _chkAggiornati.CheckedChanged
        Try
            '........aggiorno la lista in corrispondenza del cambiamento di stato dei filtri
            Call _lsvAggiornamenti_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                       ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                       "", "", ElriTor.Libreria_Impostazioni._VG_errMode), _
                                                                       True)
        End Try
    End Sub

    ''' <summary>
    ''' The date is read again from the selected item, not from dataFileAgg. The reset runs before
    ''' the reload so that the list shows the new states.
    ''' </summary>
    Private Sub _btnImpostaTuttiDaEseguire_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnImpostaTuttiDaEseguire.Click
        Try
            If _lsvAggiornamenti.SelectedIndices.Count > 0 Then

                Dim dataDelFile As Date
                Dim dataSelezionata As String = _lsvAggiornamenti.SelectedItems(0).Text

                dataSelezionata = Replace(Replace(dataSelezionata, "{", ""), "}", "")
                dataDelFile = Date.Parse(dataSelezionata)

                ' If the reset throws, the exception is shown by this handler's Catch and the
                ' reload is skipped.
                ReimpostaRecordsDelFileComeDaEseguire(dataDelFile)

                '........aggiorno la lista dei record interni all'aggiornamento selezionato
                AggiornaListaRecordAggiornamenti(dataDelFile)

            End If
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                       ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                       "", "", ElriTor.Libreria_Impostazioni._VG_errMode), _
                                                                       True)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the state of every record for the given date through one procedure call, on its own
    ''' connection, which Finally destroys even when the call throws.
    ''' </summary>
    Private Sub ReimpostaRecordsDelFileComeDaEseguire(ByVal dataDelFile As Date)
        Dim myCN As New SqlClient.SqlConnection
        Try
            myCN.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            myCN.Open()

            Dim sqlPars(0) As SqlClient.SqlParameter
            sqlPars(0) = ElriTor.GestioneDB.GetPar__IN("@data", dataDelFile, SqlDbType.SmallDateTime, 0)

            ElriTor.GestioneDB.EseguiSPInTransazione(myCN, Nothing, "SP_AGGTAB_RESET_STATO_RECORDS_IN_DATA", sqlPars, 0)

        Catch ex As Exception
            ElriTor.GestioneErrori.TraceErr(ex, _
                                            ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                            "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            Throw ex
        Finally
            ElriTor.GestioneDB.DestroyConnection(myCN)
        End Try
    End Sub

    ''' <summary>
    ''' Also called with Nothing from AggiornaListaRecordAggiornamenti right after the list is
    ''' cleared, which disables the single-record reset button.
    ''' </summary>
    Private Sub _lsvRecordAggiornamenti_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lsvRecordAggiornamenti.SelectedIndexChanged
        Try
            If _lsvRecordAggiornamenti.SelectedIndices.Count > 0 Then

                '........abilita pulsante di reimpostazione del record se 
                '........è presente almeno un record selezionato nella lista
                _btnImpostaRecordDaEseguire.Enabled = True

            Else

                _btnImpostaRecordDaEseguire.Enabled = False

            End If
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                       ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                       "", "", ElriTor.Libreria_Impostazioni._VG_errMode), _
                                                                       True)
        End Try
    End Sub

    ''' <summary>
    ''' Needs both an update and a record to be selected; if either is missing, the click does
    ''' nothing.
    ''' </summary>
    Private Sub _btnImpostaRecordDaEseguire_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnImpostaRecordDaEseguire.Click
        Try
            If _lsvAggiornamenti.SelectedIndices.Count > 0 Then

                Dim dataDelFile As Date
                Dim dataSelezionata As String = _lsvAggiornamenti.SelectedItems(0).Text

                dataSelezionata = Replace(Replace(dataSelezionata, "{", ""), "}", "")
                dataDelFile = Date.Parse(dataSelezionata)

                If _lsvRecordAggiornamenti.SelectedIndices.Count > 0 Then

                    '........richiamo la funzione di reset del record selezionato
                    '........prendendo come parametro il codice articolo presente nella prima 
                    '........colonna dell'elenco
                    Dim codiceArtFor As String = _lsvRecordAggiornamenti.SelectedItems(0).Text

                    ReimpostaRecordSelezionatoDelFileComeDaEseguire(dataDelFile, codiceArtFor)

                    '........riaggiorno la lista dei record dell'aggiornamento corrente
                    AggiornaListaRecordAggiornamenti(dataDelFile)

                End If

            End If
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                       ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                       "", "", ElriTor.Libreria_Impostazioni._VG_errMode), _
                                                                       True)
        End Try
    End Sub

    ''' <summary>
    ''' The date and the article code together select the one record whose state the procedure
    ''' resets.
    ''' </summary>
    Private Sub ReimpostaRecordSelezionatoDelFileComeDaEseguire(ByVal dataDelFile As Date, ByVal codiceArtFor As String)
        Dim myCN As New SqlClient.SqlConnection
        Try
            myCN.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            myCN.Open()

            Dim sqlPars(1) As SqlClient.SqlParameter
            sqlPars(0) = ElriTor.GestioneDB.GetPar__IN("@data", dataDelFile, SqlDbType.SmallDateTime, 0)
            sqlPars(1) = ElriTor.GestioneDB.GetPar__IN("@codArtFor", codiceArtFor, SqlDbType.VarChar, 50)

            ElriTor.GestioneDB.EseguiSPInTransazione(myCN, Nothing, "SP_AGGTAB_RESET_STATO_RECORD_IN_DATA_WITH_CODE", sqlPars, 0)

        Catch ex As Exception
            ElriTor.GestioneErrori.TraceErr(ex, _
                                            ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                            "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            Throw ex
        Finally
            ElriTor.GestioneDB.DestroyConnection(myCN)
        End Try
    End Sub

    ''' <summary>
    ''' Checks for pending records first and then runs the price update. The success message appears
    ''' only when both steps return True, and the record list is reloaded after either outcome.
    ''' </summary>
    Private Sub _btnRichiamaAggiornamento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnRichiamaAggiornamento.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            ' An error inside the check is shown to the user and returns False, so nothing is
            ' processed.
            If ControllaRecordAggiornamentiPresenti() Then
                '........se all'interno dei dati ci sono dei record da 
                '........processare lo fa
                If Me.AggiornaPrezzi() Then
                    ' The default cursor is restored before the information message, so the
                    ' message box does not open under a wait cursor.
                    Cursor.Current = Cursors.Default
                    ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00030512"), True)
                Else
                    Cursor.Current = Cursors.Default
                End If
            Else
                '........altrimenti non fa nulla
            End If
            '........riaggiorno le liste
            Call _lsvAggiornamenti_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                       ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                       "", "", ElriTor.Libreria_Impostazioni._VG_errMode), _
                                                                       True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the bit output of the check procedure. A DBNull value and any error both give False,
    ''' so the update is skipped. Unlike the loaders, this method shows the error itself and does
    ''' not rethrow it.
    ''' </summary>
    Private Function ControllaRecordAggiornamentiPresenti() As Boolean
        Dim myCN As New SqlClient.SqlConnection
        Dim esitoControllo As Boolean = False

        Try
            myCN.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            myCN.Open()

            Dim sqlPars(0) As SqlClient.SqlParameter
            sqlPars(0) = ElriTor.GestioneDB.GetPar_OUT("@recordAggPresenti", False, SqlDbType.Bit, 0)

            ElriTor.GestioneDB.EseguiSPInTransazione(myCN, Nothing, "SP_AGGTAB_CTRL_RECORD_AGG", sqlPars, 0)

            If Not IsDBNull(sqlPars(0).Value) Then
                ' The Object value of the parameter is converted to Boolean implicitly.
                esitoControllo = sqlPars(0).Value
            End If

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                       ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                       "", "", ElriTor.Libreria_Impostazioni._VG_errMode), _
                                                                       True)
            esitoControllo = False

        Finally
            ElriTor.GestioneDB.DestroyConnection(myCN)
        End Try

        Return esitoControllo

    End Function

    ''' <summary>
    ''' Returns True only when the procedure ran without an exception. Errors are traced and
    ''' shown; the caller then skips the success message.
    ''' </summary>
    Private Function AggiornaPrezzi() As Boolean
        Dim myCN As New SqlClient.SqlConnection
        Dim aggiornatoPrezzi As Boolean = False

        Try
            myCN.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            myCN.Open()

            ' No parameters are passed, so the procedure receives no date and is not tied to the
            ' update selected in the list.
            ElriTor.GestioneDB.EseguiSPInTransazione(myCN, Nothing, "SP_AGGTAB_AGGIORNA_PREZZI", Nothing, 0)

            aggiornatoPrezzi = True

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                       ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                       "", "", ElriTor.Libreria_Impostazioni._VG_errMode), _
                                                                       True)
            aggiornatoPrezzi = False
        Finally
            ElriTor.GestioneDB.DestroyConnection(myCN)
        End Try

        Return aggiornatoPrezzi

    End Function

    ''' <summary>
    ''' Grows the array by one element and keeps its contents. Starting from Nothing it creates one
    ''' element at index 0; from UBound 2 it becomes UBound 3. ByRef is required because ReDim
    ''' Preserve replaces the array object.
    ''' </summary>
    Private Sub aggiungiElementoMatriceAggiornamenti(ByRef matriceOggetti() As Aggiornamento)
        Try
            Dim numeroElementiMatrice As Integer = 0

            If Not IsNothing(matriceOggetti) Then
                numeroElementiMatrice = UBound(matriceOggetti) + 1
            End If

            ReDim Preserve matriceOggetti(numeroElementiMatrice)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Removes one element by moving later elements down one place and shrinking the array by one.
    ''' For indices 0 to 3 and index 1, elements 2 and 3 move to 1 and 2 and the array is cut to 0
    ''' to 2. Removing the only element sets the array to Nothing.
    ''' </summary>
    Private Sub rimuoviElementoMatriceAggiornamenti(ByRef matriceOggetti() As Aggiornamento, ByVal indiceElemento As Integer)
        Try
            ' AndAlso rules out Nothing first, so UBound is never called on a null array. An index
            ' below 0 or above UBound leaves the array unchanged.
            If Not IsNothing(matriceOggetti) _
                    AndAlso (indiceElemento > -1 _
                        And indiceElemento <= UBound(matriceOggetti)) Then

                If UBound(matriceOggetti) > 0 Then

                    For i As Integer = indiceElemento To UBound(matriceOggetti) - 1
                        matriceOggetti(i) = matriceOggetti(i + 1)
                    Next

                    ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)

                Else

                    matriceOggetti = Nothing

                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Prints the records of the update in dataFileAgg. The same date is sent as both the start and
    ''' the end of the sale period, together with the owner name and a depot filter of Tutte.
    ''' </summary>
    Private Sub _bn_stampa_aggiornamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_stampa_aggiornamento.Click

        Try
            ' Declared with upper bound 3, so it holds four parameters, at indices 0 to 3.
            Dim elencoParam(3) As ElriTor.Values.ParametroReport
            elencoParam(0).NomeCampo = "dataInizioVendita"
            elencoParam(0).Valore = dataFileAgg.ToString
            elencoParam(1).NomeCampo = "dataFineVendita"
            elencoParam(1).Valore = dataFileAgg.ToString
            elencoParam(2).NomeCampo = "nomeRagioneSociale"
            elencoParam(2).Valore = ElriTor.AppParameters.Proprietario
            ' default filtro
            elencoParam(3).NomeCampo = "depositoAzienda"
            elencoParam(3).Valore = "Tutte"

            ' The DataSet is named SETDATI and holds a single table named RPT_AGG_TABACCHI, filled
            ' from the database at the time of the click.
            Dim DS_STAMPA As DataSet = New DataSet("SETDATI")

            DS_STAMPA.Tables.Add(GetDatiForStampa)

            Dim myReportVIEWER As New NuovaReportViewer
            Dim nameReport As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\Agg_Tabacchi.rpt"
            ' The viewer receives the template path, the parameters and the data, and is then
            ' shown modally over this form.
            myReportVIEWER.VisualizzaReport(nameReport, elencoParam, DS_STAMPA, "")
            myReportVIEWER.ShowDialog(Me)

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                           ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                           "", "", ElriTor.Libreria_Impostazioni._VG_errMode), _
                                           True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same procedure as the record list for dataFileAgg, but returns all rows and columns
    ''' in a DataTable, without the checkbox filters or the column choice used on screen.
    ''' </summary>
    Private Function GetDatiForStampa() As DataTable

        Dim myConnection As New SqlClient.SqlConnection
        Dim myCMD As SqlClient.SqlCommand = Nothing
        Dim dt As New DataTable("RPT_AGG_TABACCHI")
        Dim da As SqlClient.SqlDataAdapter = Nothing

        Try


            If IsNothing(myConnection) Then myConnection = New SqlClient.SqlConnection

            myConnection.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            myConnection.Open()

            myCMD = myConnection.CreateCommand
            With myCMD
                ' A CommandTimeout of 0 lets the command wait with no time limit.
                .CommandTimeout = 0

                .CommandText = "SP_AGGTAB_ELENCA_RECORD_AGGIORNAMENTI_DISPONIBILI"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()

                ElriTor.OLD_FUNCTION.AddParameter(myCMD, _
                                              "@data", _
                                              ParameterDirection.Input, dataFileAgg, SqlDbType.SmallDateTime, 0)

            End With

            da = New SqlClient.SqlDataAdapter(myCMD)
            ' The connection is already open, so Fill uses it and leaves it open; Finally then
            ' destroys it.
            da.Fill(dt)

        Catch ex As Exception
            ElriTor.GestioneErrori.TraceErr(ex, _
                                           ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                           "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            ' The traced error is rethrown to the print handler, which shows it and does not open
            ' the viewer.
            Throw ex
        Finally
            ElriTor.GestioneDB.DestroyConnection(myConnection)
        End Try

        Return dt
    End Function

End Class
