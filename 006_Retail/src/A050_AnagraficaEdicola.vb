''' <summary>
''' Edits one ARTICOLI_EDICOLA record through a barcode lookup and an update form. Enter in the
''' barcode box runs a stored procedure. A result with an article code but no rows is loaded into
''' the fields through the ArticoloEdicola setter, and a result with rows is listed in the grid,
''' where clicking a row loads that record through the same setter. Loading a record enables the
''' insert button, which also stops further barcode lookups. The insert click validates the required
''' fields and the numeric sale price, then sends every field to SP_UPDATE_ARTICOLI_EDICOLA inside a
''' transaction, using the key that the setter stored in _codArticolo. The shared _conn is opened by
''' each database step and handed to CheckConnection afterwards, and cancel, search and a successful
''' update return the form to its empty lookup state.
''' </summary>
Public Class A050_AnagraficaEdicola

    ''' <summary>
    ''' gestore del rescaling e riposizionamento della maschera
    ''' </summary>
    ''' <remarks></remarks>
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A050_AnagraficaEdicola"
    Private Const MSGPREFX As String = "0006"

    '*** parent and position for contained mdi forms
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' Both offsets are added to the title height and border width given to the rescaling object,
    ''' and they are set to zero when the form has no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    Private _ds As DataSet
    Private _da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Connection shared by CheckBarcode and the insert click. Each use reassigns the connection
    ''' string, calls Open, and passes the connection to CheckConnection in a Finally block
    ''' afterwards.
    ''' </summary>
    Private _conn As SqlClient.SqlConnection
    Private _codArticolo As String
    Private _iFormato As Integer
    ''' <summary>
    ''' Builds the grid columns first. Then it sizes the form to 704 by 630 at an 8.25 point font
    ''' and attaches the form to the MDI container when one is given. Only after that does it create
    ''' the rescaling object, because the MDI offsets go into that object's arguments and must
    ''' already be zero for a standalone form.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, _
                   ByVal contenitoreMDI As Form, _
                   ByVal offsetMDIX As Decimal, _
                   ByVal offsetMDIY As Decimal)

        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            formattaGriglia()

            '*** contenitore
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            '*** width and height
            With Me
                .Width = 704
                .Height = 630

                ' Keeps the current font family and style but fixes the size at 8.25 points before
                ' the rescaling object is created.
                .Font = New Font(Me.Font.FontFamily, _
                                 CSng(8.25D), _
                                 Me.Font.Style)

                '*** location
                .Location = New Point(0, 0)

                '*** mdi parent
                If Not IsNothing(._contenitoreMDI) Then
                    ' With a container the form becomes an MDI child and keeps the given offsets.
                    ' Without one the offsets become zero, so the rescaling uses only the
                    ' library's title and border sizes.
                    .MdiParent = ._contenitoreMDI
                Else
                    '*** resetto gli ofsset
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With
            '*** rescaling and repositioning form
            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, _
                                                                          1024, _
                                                                          768, _
                                                                          Decimal.Add(ElriTor.Libreria_Impostazioni._VG_SCALING_titoloHeightFTW, _offsetMDIY), _
                                                                          Decimal.Add(ElriTor.Libreria_Impostazioni._VG_SCALING_bordoWidthFTW, _offsetMDIX), _
                                                                          ElriTor.Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                                          ElriTor.Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                                                          ElriTor.Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                                                          704, _
                                                                          630 _
                                                                          )



            '*** carica le immagini associate ai pulsanti di comando
            CaricaImmagini()
            '*** carica i testi della form
            CaricaTesti()

            If ElriTor.Libreria_Impostazioni._VG_errMode = Values.ErrorMode.DEBUG Then
            End If

            _ds = New DataSet
            ' The sale price label and box are shown only to users whose permissions include
            ' ARTICOLI_PREZZOVENDITA. The hidden box still takes part in validation and in the
            ' update, and it is filled by the setter.
            _lblPrzVendita.Visible = ElriTor.Libreria_Impostazioni._VG_UTENTE_permessi.ARTICOLI_PREZZOVENDITA
            _txtPrezzoVendita.Visible = ElriTor.Libreria_Impostazioni._VG_UTENTE_permessi.ARTICOLI_PREZZOVENDITA
            ' The grid starts unbound and is bound only when a barcode lookup returns rows.
            _dgv_lista.DataSource = Nothing

            ' Focus starts in the barcode box, because its Enter key drives the lookup.
            _txtCodiceABarre.Select()

        Catch ex As Exception
            ' A failure while building the form goes to the shared error display rather than to
            ' the caller, so the constructor still returns.
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub
#Region "Caricamento"
    Private Sub CaricaImmagini()
        Try
            With Me
            End With

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Loads each caption from the text table through _DG. All keys start with 0006, the same value
    ''' as MSGPREFX, and the window title gets three leading spaces.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   " & ElriTor.Libreria_Impostazioni._DG("00060001")
                ._gbGeneral.Text = ElriTor.Libreria_Impostazioni._DG("00060002")
                ._lblTitolo.Text = ElriTor.Libreria_Impostazioni._DG("00060003")
                ._lblSottotitolo.Text = ElriTor.Libreria_Impostazioni._DG("00060004")
                ._lblubicazione.Text = ElriTor.Libreria_Impostazioni._DG("00060005")
                ._lblPermanenza.Text = ElriTor.Libreria_Impostazioni._DG("00060006")
                ._gbRifCodici.Text = ElriTor.Libreria_Impostazioni._DG("00060007")
                ._lblCodiceBarre.Text = ElriTor.Libreria_Impostazioni._DG("00060008")
                ._lblAddon.Text = ElriTor.Libreria_Impostazioni._DG("00060009")
                ._lblCodiceInforete.Text = ElriTor.Libreria_Impostazioni._DG("00060010")
                ._gbDetails.Text = ElriTor.Libreria_Impostazioni._DG("00060011")
                ._lblImmagine.Text = ElriTor.Libreria_Impostazioni._DG("00060012")
                ._bnImmagine.Text = ElriTor.Libreria_Impostazioni._DG("00060013")
                ._gbInfo.Text = ElriTor.Libreria_Impostazioni._DG("00060014")
                ._lblInfo.Text = ElriTor.Libreria_Impostazioni._DG("00060015")
                ._gbParametri.Text = ElriTor.Libreria_Impostazioni._DG("00060016")
                ._lblCodFornitore.Text = ElriTor.Libreria_Impostazioni._DG("00060017")
                ._lblPrzVendita.Text = ElriTor.Libreria_Impostazioni._DG("00060018")
                ._lblAgio.Text = ElriTor.Libreria_Impostazioni._DG("00060019")
                ._lblPrzAcquisto.Text = ElriTor.Libreria_Impostazioni._DG("00060020")
                ._gbData.Text = ElriTor.Libreria_Impostazioni._DG("00060021")
                ._lbldata.Text = ElriTor.Libreria_Impostazioni._DG("00060022")
                ._gbGiacenza.Text = ElriTor.Libreria_Impostazioni._DG("00060024")
                ._lblGiacInizio.Text = ElriTor.Libreria_Impostazioni._DG("00060025")
                ._lblGiacFine.Text = ElriTor.Libreria_Impostazioni._DG("00060026")
                ._bnInserisci.Text = ElriTor.Libreria_Impostazioni._DG("00060027")
                ._bnElimina.Text = ElriTor.Libreria_Impostazioni._DG("00060028")
                ._bnRicerca.Text = ElriTor.Libreria_Impostazioni._DG("00060029")
                ._bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG("00060030")
            End With
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Runs on every close, including the Close call made by the cancel button. If any field holds
    ''' text the user must confirm: declining sets e.Cancel so the form stays open, and confirming
    ''' clears all inputs before the form closes.
    ''' </summary>
    Private Sub AnagraficaEdicola_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

            If CheckSomeTextIsNotEmpty() Then
                If Not ElriTor.VisualizzazioneMessaggi.MSG_QUESTION(ElriTor.Libreria_Impostazioni.WARNINGCANCELOPERATIONONCLOSING) Then
                    e.Cancel = True
                Else
                    Clear(Me._txtDenominazione)
                End If
            End If

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescaling object once the form has closed, then calls Clean_GC. A False result
    ''' is turned into an exception so that it reaches the same error display as other failures.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            '*** rescaling and repositioning form
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not ElriTor.GestioneMemoria.Clean_GC() Then
                Throw New Exception(ElriTor.Libreria_Impostazioni.ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Acts as cancel when any field holds text and as close when all fields are empty. After the
    ''' user confirms, the form returns to the lookup state: inputs cleared, insert disabled, the
    ''' 00060505 caption, grid unbound and focus in the barcode box. With every field empty, Close
    ''' runs and the Closing handler finds nothing to confirm.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            If CheckSomeTextIsNotEmpty() Then
                If ElriTor.VisualizzazioneMessaggi.MSG_QUESTION(ElriTor.Libreria_Impostazioni.WARNINGCANCELOPERATION) Then
                    Clear(Me._txtDenominazione)
                    _bnInserisci.Enabled = False
                    ' Key 00060505 is the caption for the empty state. The setter uses 00060501
                    ' and a successful update uses 00060524.
                    _bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG("00060505")
                    _dgv_lista.DataSource = Nothing

                    _txtCodiceABarre.Select()
                End If
            Else
                Close()
            End If
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' When clean is True, empties the inputs of the whole form through ClearInput, then moves
    ''' focus to startObject. The validators pass False, so the user's input stays and only the
    ''' focus jumps to the field that needs fixing.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)

        If clean Then ElriTor.OLD_FUNCTION.ClearInput(Me)

        startObject.Focus()

    End Sub

    ''' <summary>
    ''' Splits the path on backslashes and sets _iFormato from the first segment that exactly equals
    ''' one of four folder names, compared case-sensitively. For example, a path containing a GRANDE
    ''' segment gives 4. A path with none of these names leaves _iFormato unchanged, which is why
    ''' UpdateArticolo sets it to 0 before calling this.
    ''' </summary>
    Private Sub SetFormatoImmagine(ByVal path As String)
        Try
            Dim vals As String() = path.Split("\")

            For i As Integer = 0 To vals.GetUpperBound(0)

                ' The mapping is PICCOLA 1, MEDIAORIZZONTALE 2, MEDIAVERTICALE 3 and GRANDE 4. The
                ' string literals are converted to Integer on assignment, and Exit For keeps the
                ' first match when a path holds several of these names.
                If vals(i).Equals("PICCOLA") Then
                    _iFormato = "1"
                    Exit For
                End If

                If vals(i).Equals("MEDIAORIZZONTALE") Then
                    _iFormato = "2"
                    Exit For
                End If

                If vals(i).Equals("MEDIAVERTICALE") Then
                    _iFormato = "3"
                    Exit For
                End If

                If vals(i).Equals("GRANDE") Then
                    _iFormato = "4"
                    Exit For
                End If

            Next

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Write-only entry point for showing a record. It stores the key for the update, copies each
    ''' field into its box and sets the publication date picker. It then enables insert and sets the
    ''' cancel caption to key 00060501, and while insert is enabled the barcode Enter handler skips
    ''' lookups.
    ''' </summary>
    Public WriteOnly Property ArticoloEdicola() As ElriTor.Values.Articolo_Edicola
        Set(ByVal value As ElriTor.Values.Articolo_Edicola)
            Try
                _codArticolo = value.CodiceArticolo

                ElriTor.OLD_FUNCTION.WriteTextValue(Me._txtDenominazione, value.Titolo)
                ElriTor.OLD_FUNCTION.WriteTextValue(Me._txtSottotitolo, value.Sottotitolo)
                ElriTor.OLD_FUNCTION.WriteTextValue(Me._txtUbicazione, value.Ubicazione)
                ElriTor.OLD_FUNCTION.WriteTextValue(Me._txtPermanenza, value.Permanenza)
                ' A barcode that is empty after trimming is written as an empty string, so a
                ' whitespace-only value leaves the box blank. Any other value is written
                ' untrimmed, as it came. The exit code below follows the same rule.
                If Trim(value.Barcode) = "" Then
                    ElriTor.OLD_FUNCTION.WriteTextValue(Me._txtCodiceABarre, Trim(value.Barcode))
                Else
                    ElriTor.OLD_FUNCTION.WriteTextValue(Me._txtCodiceABarre, value.Barcode)
                End If
                If Trim(value.BarcodeUscita) = "" Then
                    ElriTor.OLD_FUNCTION.WriteTextValue(Me._TxtUscita, Trim(value.BarcodeUscita))
                Else
                    ElriTor.OLD_FUNCTION.WriteTextValue(Me._TxtUscita, value.BarcodeUscita)
                End If

                ElriTor.OLD_FUNCTION.WriteTextValue(Me._txtCodiceInforete, value.CodiceInforete)
                ElriTor.OLD_FUNCTION.WriteTextValue(Me._txtImmagine, value.ImmagineArticolo)

                ElriTor.OLD_FUNCTION.WriteTextValue(Me._txtCodicetestata, value.CodiceTestata)
                ElriTor.OLD_FUNCTION.WriteTextValue(Me._txtPrezzoVendita, value.PrezzoVendita)
                ElriTor.OLD_FUNCTION.WriteTextValue(Me._txtPrezzoAcquisto, value.PrezzoAcquisto)

                ' The date must lie between the picker's MinDate and MaxDate. A value outside that
                ' range throws after the fields above are already filled and before insert is
                ' enabled.
                Me._dtpData.Value = value.DataPubblicazione

                ElriTor.OLD_FUNCTION.WriteTextValue(Me._txtGiacInizio, value.GiacenzaIniziale)
                ElriTor.OLD_FUNCTION.WriteTextValue(Me._txtGiacFine, value.GiacenzaAttuale)

                ElriTor.OLD_FUNCTION.WriteTextValue(Me._txtNotes, value.Annotazione)


                _bnInserisci.Enabled = True
                _bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG("00060501")

            Catch ex As Exception
                ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
            End Try
        End Set
    End Property


    ''' <summary>
    ''' When the Inforete code box is empty, shows a message, focuses _txtDenominazione without
    ''' clearing anything and returns True. Otherwise the function ends without a Return and yields
    ''' False.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean
        Try

            If Me._txtCodiceInforete.Text.Equals("") Then
                ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00060502") & vbCrLf _
                                                                                    & ElriTor.Libreria_Impostazioni._DG("00060503"))
                Clear(_txtDenominazione, False)
                Return True
            End If

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Reports whether the user has typed anything. It walks the form's group boxes and returns
    ''' True at the first TextBox or ComboBox child that has text. Types are matched by their exact
    ''' full name, so controls of derived types are not counted. When nothing is found the function
    ''' returns False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try

            For Each cntr As Control In Me.Controls

                If cntr.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each cntrtext As Control In cntr.Controls
                        If cntrtext.GetType.ToString.Equals("System.Windows.Forms.TextBox") _
                        Or cntrtext.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If cntrtext.Text <> "" Then
                                Return True
                            End If
                        End If
                    Next
                Else
                    For Each cntrtext As Control In Me.Controls
                        If cntrtext.GetType.ToString.Equals("System.Windows.Forms.TextBox") _
                                Or cntrtext.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If cntrtext.Text <> "" Then
                                Return True
                            End If
                        End If
                    Next
                End If

            Next
            Return False

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Resets the form to the lookup state as a confirmed cancel does, but without asking. It then
    ''' opens the generalized search modally on the ARTICOLI_EDICOLA table with this form as the
    ''' caller. A form shown with ShowDialog is only hidden when it closes, so it is disposed
    ''' explicitly before focus returns to the barcode box.
    ''' </summary>
    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try
            Clear(_txtDenominazione)
            _bnInserisci.Enabled = False
            _bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG("00060505")
            _dgv_lista.DataSource = Nothing

            _txtCodiceABarre.Select()
            Dim FRM As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ARTICOLI_EDICOLA", ElriTor.Values.ValueCallerToReturned.ArticoloEdicola, ElriTor.Values.ModalityQuery.AnagraficaEdicola, "")
            FRM.ShowDialog(Me)
            FRM.Dispose()
            _txtCodiceABarre.Focus()

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a .bmp or .jpg file, starting in the IMGTOUCH folder under the
    ''' application path. The box is emptied first, so cancelling the dialog leaves no image set.
    ''' </summary>
    Private Sub _bnImmagine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnImmagine.Click
        Try
            Dim dir As String
            _txtImmagine.Text = ""
            With Me._OpenFile
                ' The working directory is saved here and restored after the dialog, chosen file
                ' or not, because the file dialog can change the process's current directory.
                dir = System.IO.Directory.GetCurrentDirectory
                .Filter = "File bitmap (.bmp)|*.bmp|JPEG(*.jpg)|*.jpg"
                .InitialDirectory = ElriTor.AppParameters.Path & "\IMGTOUCH"
                .Multiselect = False
                .Title = ElriTor.Libreria_Impostazioni._DG("00060506")
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    _txtImmagine.Text = .FileName
                End If
                System.IO.Directory.SetCurrentDirectory(dir)
            End With

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Checks seven required fields inside the group boxes: Denominazione, Permanenza,
    ''' CodiceInforete, Codicetestata, PrezzoVendita, GiacInizio and GiacFine. The first empty one
    ''' met in control order gets its own message and the focus, and the function returns True. Any
    ''' other box may be left empty, and with nothing missing the function ends without a Return and
    ''' yields False.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        Try
            For Each cntr As Control In Me.Controls

                If cntr.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each cntrtext As Control In cntr.Controls
                        If cntrtext.GetType.ToString.Equals("System.Windows.Forms.TextBox") _
                        Or cntrtext.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If cntrtext.Text = "" Then
                                ' Boxes are matched by their exact Name, so renaming one of these
                                ' boxes in the designer removes it from the required set.
                                Select Case cntrtext.Name
                                    Case "_txtDenominazione"
                                        ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00060507"))
                                        Clear(cntrtext, False)
                                        Return True
                                    Case "_txtPermanenza"
                                        ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00060509"))
                                        Clear(cntrtext, False)
                                        Return True

                                    Case "_txtCodiceInforete"
                                        ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00060511"))
                                        Clear(cntrtext, False)
                                        Return True

                                    Case "_txtCodicetestata"
                                        ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00060513"))
                                        Clear(cntrtext, False)
                                        Return True

                                    Case "_txtPrezzoVendita"
                                        ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00060515"))
                                        Clear(cntrtext, False)
                                        Return True

                                    Case "_txtGiacInizio"
                                        ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00060517"))
                                        Clear(cntrtext, False)
                                        Return True

                                    Case "_txtGiacFine"
                                        ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00060519"))
                                        Clear(cntrtext, False)
                                        Return True

                                    Case Else
                                End Select
                            End If
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Function

    ''' <summary>
    ''' Only _txtPrezzoVendita is tested. When its text fails IsNumeric, which follows the current
    ''' culture, a message is shown, focus moves to the box and True is returned. Non-numeric text
    ''' in any other box falls into Case Else and is ignored, and reaching the end yields False.
    ''' </summary>
    Private Function CheckIsNotNumeric() As Boolean
        Try
            For Each cntr As Control In Me.Controls

                If cntr.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each cntrtext As Control In cntr.Controls
                        If cntrtext.GetType.ToString.Equals("System.Windows.Forms.TextBox") _
                        Or cntrtext.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not IsNumeric(cntrtext.Text) Then
                                Select Case cntrtext.Name

                                    Case "_txtPrezzoVendita"
                                        ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00060521"))
                                        Clear(cntrtext, False)
                                        Return True

                                    Case Else
                                End Select
                            End If
                        End If

                    Next
                End If

            Next
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function


    ''' <summary>
    ''' Saves the loaded record. The connection opens before validation, so every exit passes
    ''' through the Finally that hands _conn to CheckConnection, including the Exit Sub for empty or
    ''' non-numeric fields. Required fields are checked before the numeric sale price, so at most
    ''' one message appears per click.
    ''' </summary>
    Private Sub _bnInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisci.Click
        Dim errCode As Integer
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            ' The connection string is read again on every click.
            _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection
            _conn.Open()

            If Not CheckIsEmpty() Then
                If Not CheckIsNotNumeric() Then
                    ' The transaction goes to UpdateArticolo, which commits it only when the
                    ' procedure reports affected rows.
                    Dim tr As SqlClient.SqlTransaction = _conn.BeginTransaction(Data.IsolationLevel.ReadUncommitted)
                    cmd = _conn.CreateCommand()

                    ' The update runs only when the button caption equals the text for key
                    ' 00060027. Any other caption makes the click open and release the connection
                    ' without doing anything else.
                    Select Case _bnInserisci.Text
                        Case ElriTor.Libreria_Impostazioni._DG("00060027")
                            Try
                                ' Reset before each call, because UpdateArticolo sets errCode only
                                ' to -1.
                                errCode = 0
                                UpdateArticolo(cmd, tr, errCode)
                                ' UpdateArticolo has already shown its message when it sets
                                ' errCode, so this exits without clearing the fields and the user
                                ' can correct them and retry.
                                If errCode <> 0 Then Exit Sub '**** errore scrittura articolo
                                ' This is reached only when the procedure affected at least one
                                ' row, so the fields are cleared after a successful update.
                                _codArticolo = ""
                                Clear(_txtDenominazione)
                                _dgv_lista.DataSource = Nothing
                            Catch err As SqlClient.SqlException
                                ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERRORUPDATEARTICOLO, True)
                                Exit Sub
                            Catch ex As Exception
                                ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERRORUPDATEARTICOLO, True)
                                Exit Sub
                            End Try
                    End Select
                Else
                    Exit Sub 'alfanumerici
                End If
            Else
                Exit Sub ' campi vuoti
            End If

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the SP_UPDATE_ARTICOLI_EDICOLA parameters from the form boxes, runs the procedure
    ''' inside trans and commits when ExecuteNonQuery returns more than zero. Success disables
    ''' insert, sets the cancel caption to key 00060524 and empties _codArticolo. A result of zero,
    ''' or -1 when the procedure suppresses row counts, shows the update error and sets errCode to
    ''' -1, as any exception does, and the transaction is left uncommitted.
    ''' </summary>
    Private Sub UpdateArticolo(ByVal pCmd As SqlClient.SqlCommand, ByVal trans As System.Data.SqlClient.SqlTransaction, ByRef errCode As Integer)
        Try
            Dim [DATE] As String
            With pCmd
                .Transaction = trans
                .CommandText = "SP_UPDATE_ARTICOLI_EDICOLA"
                .CommandType = Data.CommandType.StoredProcedure

                '*** edicola
                ElriTor.OLD_FUNCTION.AddParameter(pCmd, "@codArticolo", Data.ParameterDirection.Input, _codArticolo, Data.SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(pCmd, "@codInforete", Data.ParameterDirection.Input, _txtCodiceInforete.Text, Data.SqlDbType.VarChar, 12)
                ElriTor.OLD_FUNCTION.AddParameter(pCmd, "@titolo", Data.ParameterDirection.Input, _txtDenominazione.Text, Data.SqlDbType.VarChar, 50)
                ElriTor.OLD_FUNCTION.AddParameter(pCmd, "@sottotitolo", Data.ParameterDirection.Input, _txtSottotitolo.Text, Data.SqlDbType.VarChar, 80)
                ElriTor.OLD_FUNCTION.AddParameter(pCmd, "@ubicazione", Data.ParameterDirection.Input, _txtUbicazione.Text, Data.SqlDbType.VarChar, 30)
                ElriTor.OLD_FUNCTION.AddParameter(pCmd, "@barcode", Data.ParameterDirection.Input, _txtCodiceABarre.Text, Data.SqlDbType.NChar, 20)
                ElriTor.OLD_FUNCTION.AddParameter(pCmd, "@barcodeUscita", Data.ParameterDirection.Input, _TxtUscita.Text, Data.SqlDbType.NChar, 5)
                ElriTor.OLD_FUNCTION.AddParameter(pCmd, "@immagine", Data.ParameterDirection.Input, _txtImmagine.Text, Data.SqlDbType.VarChar, 255)

                ' _iFormato is only assigned when a known folder name appears in the path. A path
                ' without one sends 0.
                If Not _txtImmagine.Text.Equals("") Then
                    _iFormato = 0
                    SetFormatoImmagine(_txtImmagine.Text)
                    ElriTor.OLD_FUNCTION.AddParameter(pCmd, "@formato", Data.ParameterDirection.Input, _iFormato, Data.SqlDbType.Int, 0)
                Else
                    ElriTor.OLD_FUNCTION.AddParameter(pCmd, "@formato", Data.ParameterDirection.Input, 0, Data.SqlDbType.Int, 0)
                End If
                ElriTor.OLD_FUNCTION.AddParameter(pCmd, "@annotazioni", Data.ParameterDirection.Input, _txtNotes.Text, Data.SqlDbType.NVarChar, 255)
                ' Both prices pass through SPCV and then Double.Parse under the current culture.
                ' Text that still fails to parse throws here, before the command runs, and ends in
                ' the Catch with errCode set to -1.
                ElriTor.OLD_FUNCTION.AddParameter(pCmd, "@prezzovendita", Data.ParameterDirection.Input, Double.Parse(ElriTor.GestioneStringhe.SPCV(_txtPrezzoVendita.Text)), Data.SqlDbType.Float, 0)
                ElriTor.OLD_FUNCTION.AddParameter(pCmd, "@prezzoacquisto", Data.ParameterDirection.Input, Double.Parse(ElriTor.GestioneStringhe.SPCV(_txtPrezzoAcquisto.Text)), Data.SqlDbType.Float, 0)
                ' The publication date is sent as the string built by getDataPubblicazione.
                ElriTor.OLD_FUNCTION.AddParameter(pCmd, "@dataPubblicazione", Data.ParameterDirection.Input, getDataPubblicazione, Data.SqlDbType.NChar, 8)
                ' The company code from AppParameters is upper-cased before it is sent.
                ElriTor.OLD_FUNCTION.AddParameter(pCmd, "@codazienda", Data.ParameterDirection.Input, ElriTor.AppParameters.Azienda.ToUpper(), Data.SqlDbType.NChar, 16)

                [DATE] = getDataPubblicazione()

                If .ExecuteNonQuery > 0 Then
                    trans.Commit()
                    _bnInserisci.Enabled = False
                    _bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG("00060524")
                    _codArticolo = ""
                Else
                    ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERRORUPDATEONTABLE & " ARTICOLI", True)
                    errCode = -1
                End If

            End With
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
            errCode = -1
        End Try
    End Sub

    Public Function getDataPubblicazione() As String
        Dim strAnno, strMese, strGiorno As String

        strAnno = _dtpData.Value.Year.ToString
        strMese = _dtpData.Value.Month.ToString
        If strMese.Length < 2 Then strMese = "0" + strMese

        strGiorno = _dtpData.Value.Day.ToString
        If strGiorno.Length < 2 Then strGiorno = "0" + strGiorno


        Return strAnno + strMese + strGiorno

    End Function

    ''' <summary>
    ''' On Enter, splits a long scan into the 13-character barcode and the exit code, then looks it
    ''' up while no record is loaded. An 18-character input keeps its first 13 characters in the
    ''' barcode box and puts the last 5 in _TxtUscita, and a 15-character input puts the last 2
    ''' there. Any other length over 13 clears both boxes and shows a message. Input of 13
    ''' characters or fewer is kept as typed and leaves _TxtUscita unchanged.
    ''' </summary>
    Private Sub _txtCodiceABarre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtCodiceABarre.KeyPress

        Try
            Dim errCode As Short = 0

            If e.KeyChar = CChar(ChrW(Keys.Enter)) Then
                ' Marking the key as handled stops the Enter character from being inserted into
                ' the box.
                e.Handled = True

                Dim barcode As String = _txtCodiceABarre.Text.Trim
                Dim lenght As Int64 = Len(_txtCodiceABarre.Text.Trim)
                If lenght > 13 Then
                    _txtCodiceABarre.Text = _txtCodiceABarre.Text.Trim.Substring(0, 13)

                    If lenght = 18 Then
                        _TxtUscita.Text = barcode.Substring(13, 5)
                    ElseIf lenght = 15 Then
                        _TxtUscita.Text = barcode.Substring(13, 2)
                    Else
                        _txtCodiceABarre.Text = ""
                        _TxtUscita.Text = ""
                        ElriTor.VisualizzazioneMessaggi.MSG_INFO("barcode di lunghezza non Standard")
                        Exit Sub
                    End If
                End If

                ' Lookups run only in the empty state. Once a record is loaded insert is enabled,
                ' and Enter just returns focus to the box.
                If Not Me._bnInserisci.Enabled Then
                    Dim codarticolo As String = ""
                    ' No rows and no article code from the output parameter means nothing matched.
                    ' With errCode 0 the not-found message is shown; any other value is thrown to
                    ' the shared error display.
                    If CheckBarcode(codarticolo, _txtCodiceABarre.Text, _TxtUscita.Text, errCode).Rows.Count = 0 And _
                        codarticolo = "" Then
                        'errore non trovato
                        Select Case errCode

                            Case 0
                                _txtCodiceABarre.Text = ""
                                _TxtUscita.Text = ""
                                ElriTor.VisualizzazioneMessaggi.MSG_INFO("Nessun Articolo Trovato con questo BarCode")
                                Exit Sub
                            Case Else
                                Throw New Exception
                        End Select

                    Else
                        ' When the output code is set and a repeat of the lookup still returns no
                        ' rows, that code is loaded straight into the fields through the
                        ' ArticoloEdicola setter.
                        If codarticolo <> "" And _
                            CheckBarcode(codarticolo, _txtCodiceABarre.Text, _TxtUscita.Text, errCode).Rows.Count = 0 Then

                            ArticoloEdicola = GetArticoloFromCode(codarticolo, errCode)
                            Select Case errCode

                                Case 0

                                Case Else
                                    Throw New Exception
                            End Select

                        Else
                            ' Otherwise the rows, fetched once more, are bound to the grid.
                            ' formattaGriglia then rebuilds the columns, keeping CODARTICOLO
                            ' hidden for the row click handler.
                            _dgv_lista.DataSource = CheckBarcode(codarticolo, _txtCodiceABarre.Text, _TxtUscita.Text, errCode)
                            _dgv_lista.Columns.Item("CODARTICOLO").Visible = False
                            formattaGriglia()

                            Select Case errCode

                                Case 0

                                Case Else
                                    Throw New Exception
                            End Select

                        End If
                    End If
                End If
            End If
            _txtCodiceABarre.Focus()

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Creates a Z010_RicercaGeneralizzata instance that is never shown and uses it only to read
    ''' the record by code. errCode is not assigned here, so the caller's check sees the value it
    ''' already held.
    ''' </summary>
    Private Function GetArticoloFromCode(ByVal code As String, ByRef errCode As Short) As ElriTor.Values.Articolo_Edicola
        Dim ris As ElriTor.Values.Articolo_Edicola
        Dim FORM As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "", 0, 0, "")
        ris = New ElriTor.Values.Articolo_Edicola
        ris = FORM.GetArticolo_EdicolaFromCode(code)

        FORM = Nothing
        Return ris
    End Function

    Private Function CheckBarcode(ByRef codarticolo As String, ByVal barcode As String, ByVal uscita As String, ByRef errCode As Short) As DataTable
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim ris As DataTable
        Dim da As SqlClient.SqlDataAdapter
        ris = New DataTable("Lista")
        da = Nothing

        Try
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection
            _conn.Open()
            Dim pCodInforete As SqlClient.SqlParameter = Nothing
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SELECT_ARTICOLO_EDICOLA_BY_BARCODE_USCITA"
                .CommandType = Data.CommandType.StoredProcedure

                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@codeBarcode", Data.ParameterDirection.Input, barcode, Data.SqlDbType.NChar, 20)
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@uscita", Data.ParameterDirection.Input, uscita, Data.SqlDbType.NChar, 5)
                pCodInforete = ElriTor.OLD_FUNCTION.AddParameter(cmd, "@codinforete", Data.ParameterDirection.Output, "", Data.SqlDbType.VarChar, 20)

            End With

            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(ris)
            codarticolo = pCodInforete.Value.Trim

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
            errCode = -1
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(_conn)
        End Try
        Return ris
    End Function
    ''' <summary>
    ''' Rebuilds the grid's six read-only columns from scratch, each bound by DataPropertyName to
    ''' the lookup result: a hidden CODARTICOLO key, then date, title, subtitle, exit barcode and
    ''' sale price. Clearing first means that calls from the constructor and after each bind leave
    ''' only these six columns.
    ''' </summary>
    Private Sub formattaGriglia()
        Dim colCodArticolo As DataGridViewTextBoxColumn
        Dim colData As DataGridViewTextBoxColumn
        Dim colTitolo As DataGridViewTextBoxColumn
        Dim colSottoTitolo As DataGridViewTextBoxColumn
        Dim collUscita As DataGridViewTextBoxColumn
        Dim colPrezzoVendita As DataGridViewTextBoxColumn

        Try
            With _dgv_lista
                .Columns.Clear()

                .DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
                .RowHeadersVisible = False
                .ForeColor = Color.Black

            End With
            '*** CODARTICOLO *****************************
            colCodArticolo = New DataGridViewTextBoxColumn
            ' This column is hidden, but it must keep the name CODARTICOLO, because the key is
            ' looked up by that name after binding and again on a row click.
            With colCodArticolo
                .Visible = False
                .HeaderText = "CODARTICOLO"
                .DataPropertyName = "CODARTICOLO"
                .Name = "CODARTICOLO"

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With
            '*** DATAPUBBLICAZIONE *****************************
            colData = New DataGridViewTextBoxColumn
            With colData
                .HeaderText = "DATA"
                .DataPropertyName = "DATAPUBBLICAZIONE"
                .Name = "DATAPUBBLICAZIONE"
                .Width = 80

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With
            '*** TITOLO *****************************
            colTitolo = New DataGridViewTextBoxColumn
            With colTitolo
                .HeaderText = "TITOLO"
                .DataPropertyName = "TITOLO"
                .Name = "TITOLO"
                .Width = 170

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With
            '*** SOTTOTITOLO *****************************
            colSottoTitolo = New DataGridViewTextBoxColumn
            With colSottoTitolo
                .HeaderText = "SOTTOTITOLO"
                .DataPropertyName = "SOTTOTITOLO"
                .Name = "SOTTOTITOLO"
                .Width = 100

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With
            '*** COLONNA USCITA *****************************
            collUscita = New DataGridViewTextBoxColumn
            With collUscita
                .HeaderText = "BCUSCITA"
                .DataPropertyName = "BARCODEUSCITA"
                .Name = "BARCODEUSCITA"
                .Width = 80

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With
            '*** PREZZOVENDITA *****************************
            colPrezzoVendita = New DataGridViewTextBoxColumn
            With colPrezzoVendita
                .HeaderText = "VENDITA"
                .DataPropertyName = "PREZZOVENDITA"
                .Name = "PREZZOVENDITA"
                .Width = 60

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            '*** AGGIUNTA DELLE COLONNE ALLA GRID *****************************
            With _dgv_lista
                .Columns.Add(colCodArticolo)
                .Columns.Add(colData)
                .Columns.Add(colTitolo)
                .Columns.Add(colSottoTitolo)
                .Columns.Add(collUscita)
                .Columns.Add(colPrezzoVendita)

            End With

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the record of a clicked grid row. Only clicks on a cell count: clicks on a header or
    ''' an empty area leave cell as Nothing and exit. The hidden CODARTICOLO value of the clicked
    ''' row goes to GetArticoloFromCode, and the result is applied through the ArticoloEdicola
    ''' setter.
    ''' </summary>
    Private Sub _dgv_lista_Mouse_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _dgv_lista.MouseClick
        Dim hti As DataGridView.HitTestInfo = Me._dgv_lista.HitTest(e.X, e.Y)
        Dim cell As DataGridViewCell = Nothing

        Dim errCode As Short = 0
        cell = Nothing

        Try
            If hti.Type = DataGridViewHitTestType.Cell Then
                cell = _dgv_lista.Rows.Item(hti.RowIndex).Cells.Item("CODARTICOLO")
            End If
            If IsNothing(cell) Then Exit Sub

            ArticoloEdicola = GetArticoloFromCode(CStr(cell.Value), errCode)
            Select Case errCode
                Case 0
                Case Else
                    Throw New Exception
            End Select

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        Finally
        End Try
    End Sub

End Class
