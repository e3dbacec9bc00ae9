' Maintains a three-level hierarchy of sectors, groups and categories stored in the database, with
' a list of rates that each category points to. The constructor loads the sectors and the rates.
' Selecting a sector loads its groups, and selecting a group loads its categories, so each list's
' contents depend on the code chosen one level up. Each list box is backed by a private array,
' filled row by row in the same order, so a list index is also an array index. Every save, delete
' or move opens its own connection, runs one stored procedure and reloads the affected list, which
' clears that level's selection.
Imports ElriTor

''' <summary>
''' The form keeps one "in insert" flag, one backing array and one selected code per level.
''' Selection handlers set these fields, and the button handlers read them to decide between an
''' insert and an update and to pick the row they act on.
''' </summary>
Public Class A021_SettoriGruppiCategorie

    Inherits System.Windows.Forms.Form

#Region " Costanti Private "
    Private Const NOMEFORM As String = "A021_SettoriGruppiCategorie"
    ''' <summary>
    ''' Every text key this form passes in for its captions and messages starts with these four
    ''' characters. The two move-confirmation questions are literal strings and do not use a key.
    ''' </summary>
    Private Const MSGPREFX As String = "0057"
#End Region

#Region " Structures "

    ''' <summary>
    ''' Holds one row of SP_SETTORI_SELECT: column 0 is the code and column 1 is the name. Element i
    ''' of _matriceSettori always matches item i of _lstSettori.
    ''' </summary>
    Private Structure SettoreInt
        Public Codice As String
        Public Denominazione As String
    End Structure

    ''' <summary>
    ''' Settore holds the parent sector code, read from column 2 of SP_GRUPPI_SELECT_BY_SETTORE. The
    ''' group handlers use only Codice and Denominazione.
    ''' </summary>
    Private Structure GruppoInt
        Public Codice As String
        Public Denominazione As String
        Public Settore As String
    End Structure

    ''' <summary>
    ''' Filled from columns 0 to 7 of SP_CATEGORIE_SELECT_BY_GRUPPO. Aliquota is the rate text,
    ''' which is matched against the combo items when the category is shown. IdAliquota is the
    ''' stored id, but the form sends the combo's current id instead.
    ''' </summary>
    Private Structure CategoriaInt
        Public Codice As String
        Public Denominazione As String
        Public Gruppo As String
        Public IdAliquota As Integer
        Public Aliquota As String
        Public Agio As Decimal
        Public RepartoCassa As Integer
        Public ScalaSempre As Boolean
    End Structure

    ''' <summary>
    ''' One entry of the rate combo. Element i of _matriceAliquote backs item i of _cmbAliquota, and
    ''' the combo handler uses that index to find the id.
    ''' </summary>
    Private Structure AliquotaInt
        Public IdAliquota As Integer
        Public Aliquota As String
    End Structure

#End Region

#Region " Campi Privati "
    '****************************************************************************
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    ''' <summary>
    ''' When this form is Nothing, the constructor zeroes both offsets, so the rescale manager gets
    ''' only the global title and border sizes.
    ''' </summary>
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    Private _chiamante As System.Windows.Forms.Form = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' These initializers run right after MyBase.New, before the constructor body and so before
    ''' InitializeComponent.
    ''' </summary>
    Private INTESTAZIONE_MESSAGGI As String = _DG("00570501")
    Private RICHIESTA_MESSAGGI As String = _DG("00570502")

    'Variabili per la gestione del form
    Private _settoreInInserimento As Boolean = True
    ''' <summary>
    ''' This array is Nothing while no sectors are loaded. aggiungiElementoMatriceSettori treats
    ''' Nothing as empty and grows the array one slot per row read.
    ''' </summary>
    Private _matriceSettori() As SettoreInt
    ''' <summary>
    ''' Holds the code of the selected sector, or an empty string when none is selected.
    ''' AggiornaListaGruppi and InserisciGruppo read it, so it must be set before either runs.
    ''' </summary>
    Private _codiceSettore As String = ""

    ''' <summary>
    ''' True means the group button inserts a new row, and False means it updates the selected one.
    ''' Only CambiaModalitaInserisciAggiornaGruppi changes it.
    ''' </summary>
    Private _gruppoInInserimento As Boolean = True
    Private _matriceGruppi() As GruppoInt
    ''' <summary>
    ''' Holds the selected group's code, or an empty string. The sector handler also reads it: a
    ''' non-empty value together with the move checkbox moves this group into the sector just
    ''' clicked.
    ''' </summary>
    Private _codiceGruppo As String = ""

    Private _categoriaInInserimento As Boolean = True
    Private _matriceCategorie() As CategoriaInt
    ''' <summary>
    ''' Holds the selected category's code, or an empty string. The group handler reads it for a
    ''' category move, and it keys the update, delete and delete check.
    ''' </summary>
    Private _codiceCategoria As String = ""

    Private _matriceAliquote() As AliquotaInt
    ''' <summary>
    ''' Set only by the combo handler. Insert and update send this id, not the IdAliquota stored for
    ''' the category, so it always reflects the last combo selection.
    ''' </summary>
    Private _IdAliquotaSelezionato As Integer
    '****************************************************************************
#End Region

#Region " Costruttori "
    '****************************************************************************
    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        ' MyBase.New comes first so that the field initializers above have run before the rest of
        ' the constructor.
        MyBase.New()

        ' Any failure from here on is reported through MSG_ERR, and the form is still returned,
        ' possibly with empty lists.
        Try
            'Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()
            ' Under Mono the list boxes take the form's white text (the sector list also its dark back
            ' colour), so the rows not selected vanish; Windows draws them black on white.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then _lstSettori.BackColor = SystemColors.Window : _lstSettori.ForeColor = SystemColors.WindowText : _lstGruppi.ForeColor = SystemColors.WindowText : _lstCategorie.ForeColor = SystemColors.WindowText

            ' The caller and the MDI container are only stored here, and only _contenitoreMDI is
            ' read again, below.
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            'Inizializzazione delle variabili del form
            With Me
                ' The 772 by 604 size is the same design size passed as the last two arguments to
                ' the rescale manager.
                .Width = 772
                .Height = 604
                .Font = New System.Drawing.Font(.Font.FontFamily, CType(8.25, Decimal), .Font.Style)
                .Location = New Point(0, 0)
                ' Without a container the form opens as a top-level window, and the zeroed offsets
                ' keep the rescale from adding an MDI frame that isn't there.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' 28-03-2011: nuovo gestore ridimensionamento
            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 772, 604)

            ' Carico le immagini e le scritte 
            Me.CaricaImmagini()
            ' Captions are set before the lists are loaded, so CaricaTesti's starting texts for
            ' the agio and department boxes are in place until a group selection overwrites them.
            Me.CaricaTesti()
            ' In DEBUG error mode the labels showing internal codes and the rate id become
            ' visible. The handlers write them in every mode.
            If _VG_errMode = Values.ErrorMode.DEBUG Then
                ' Se in modalita' di test Visualizzo l'Id dei gestionali
                Me._lblCodiceSettore.Visible = True
                Me._lblCodiceGruppo.Visible = True
                Me._lblCodiceCategoria.Visible = True
                Me._lblIdAliquota.Visible = True
            End If
            'Carico i settori dalla Base Dati
            Me.AggiornaListaSettori()
            'Carico le aliquote IVA presenti nella base dati
            Me.CaricaListaAliquote()
            'Imposto l'aliquota IVA di default
            _cmbAliquota.SelectedIndex = 0
        Catch ex As Exception
            ' The same error-reporting call closes every handler in this form, so an error is
            ' shown and the form stays open.
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub
    '****************************************************************************
#End Region ' Costruttori

#Region " Inizializzazione Form  "

    Private Sub CaricaImmagini()

        Try
            With Me
            End With
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' The agio and department text boxes get their starting text here as well.
    ''' AggiornaListaCategorie and the category deselect path later overwrite them with 0 and 1.
    ''' </summary>
    Private Sub CaricaTesti()

        Try
            With Me
                ' The title is prefixed with three spaces.
                .Text = "   " & _DG("00570001")
                ._grbCategorie.Text = _DG("00570002")
                ._grbGruppi.Text = _DG("00570003")
                ._grbSettori.Text = _DG("00570004")
                ._lblDenominazioneSettore.Text = _DG("00570005")
                ._btnAnnullaSettore.Text = _DG("00570006")
                ._btnEliminaSettore.Text = _DG("00570007")
                ._btnInserisciSettore.Text = _DG("00570008")
                ._lblDenominazioneGruppi.Text = _DG("00570009")
                ._btnAnnullaGruppo.Text = _DG("00570010")
                ._btnEliminaGruppo.Text = _DG("00570011")
                ._btnInserisciGruppo.Text = _DG("00570012")
                ._lblReparto.Text = _DG("00570013")
                ._lblAliquota.Text = _DG("00570014")
                ._lblAgio.Text = _DG("00570015")
                ._lblDenominazioneCategorie.Text = _DG("00570016")
                ._btnAnnullaCategoria.Text = _DG("00570017")
                ._btnEliminaCategoria.Text = _DG("00570018")
                ._btnInserisciCategoria.Text = _DG("00570019")
                ._txtReparto.Text = _DG("00570020")
                ._txtAgio.Text = _DG("00570021")
                ._btnChiudi.Text = _DG("00570022")
                ._chkScalaSempre.Text = _DG("00570023")
            End With
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Runs after Close, whether it came from _btnChiudi or from the window frame. It disposes the
    ''' rescale manager before asking for memory cleanup.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try

            _CLSrescaleForm.Dispose()

            _CLSrescaleForm = Nothing

            ' Gestione deallocazione GC
            If Not Clean_GC() Then
                ' A false result from Clean_GC becomes an exception, so the single Catch below
                ' reports it with ERROR_CLEAR_HM as the message.
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click

        Try
            ' Close raises FormClosed, which does the cleanup in Me_FormClosed.
            Me.Close()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

#End Region ' Inizializzazione Form

#Region " Gestione Settori "

    ''' <summary>
    ''' Rebuilds the sector list from the database. The array, list and name box are cleared before
    ''' the query, so if the query fails the list stays empty rather than stale. Setting
    ''' SelectedIndex to -1 while a sector is selected raises _lstSettori_SelectedIndexChanged,
    ''' which returns the sector panel to insert mode and empties and disables the group panel.
    ''' </summary>
    Private Sub AggiornaListaSettori()
        Dim connessione As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim rd As SqlClient.SqlDataReader = Nothing

        ' Reset to Nothing so the first aggiungiElementoMatriceSettori call creates a one-element
        ' array.
        _matriceSettori = Nothing

        _lstSettori.SelectedIndex = -1
        _lstSettori.Items.Clear()
        _txtDenominazioneSettore.Text = String.Empty

        Try
            'Apertura della connessione al Database
            connessione.ConnectionString = getStringConnection()
            connessione.Open()

            Dim Transazione As SqlClient.SqlTransaction = Nothing
            Dim SP As String = "SP_SETTORI_SELECT"
            ' SP_SETTORI_SELECT is called with no parameters, so every sector the procedure
            ' returns is listed.
            Dim [ParamArray] As SqlClient.SqlParameter() = Nothing

            ' A Nothing transaction is passed. After the call, rd is read row by row.
            FillReaderBySPInTransazione(connessione, Transazione, SP, [ParamArray], rd)

            ' The array element and the list item are appended in the same pass. For example, the
            ' third row read becomes both _matriceSettori(2) and _lstSettori item 2, which keeps
            ' indexes aligned for the handler.
            While rd.Read

                'Aggiungo il settore alla lista
                aggiungiElementoMatriceSettori(_matriceSettori)
                ' UBound points at the slot just added by aggiungiElementoMatriceSettori.
                _matriceSettori(UBound(_matriceSettori)).Codice = rd.Item(0).ToString
                _matriceSettori(UBound(_matriceSettori)).Denominazione = rd.Item(1).ToString

                _lstSettori.Items.Add(rd.Item(1).ToString)
            End While
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            'chiusura connessione col Database
            DestroyConnection(connessione)
        End Try

    End Sub

    ''' <summary>
    ''' Fires for user clicks and also when code sets SelectedIndex or clears the items. The -1
    ''' branch resets the group panel.
    ''' </summary>
    Private Sub _lstSettori_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstSettori.SelectedIndexChanged

        Try
            If _lstSettori.SelectedIndex > -1 Then
                'Verifica se il settore è stato selezionato in seguito ad un cambio
                If (_chkCambiaSettore.Checked And _codiceGruppo <> "") Then
                    If VisualizzazioneMessaggi.MSG_QUESTION("Spostare il gruppo selezionato in questo settore?", True) Then
                        'Aggiorno il settore associato al gruppo
                        AggiornaGruppo_SettoreAssociato(_matriceSettori(_lstSettori.SelectedIndex).Codice)
                    End If
                End If

                ' Selecting a sector puts the sector panel in update mode, which enables Elimina
                ' and Annulla.
                CambiaModalitaInserisciAggiornaSettori(False)
                ' _codiceSettore must be set before AggiornaListaGruppi below, because that
                ' procedure filters by it.
                _codiceSettore = _matriceSettori(_lstSettori.SelectedIndex).Codice
                _txtDenominazioneSettore.Text = _matriceSettori(_lstSettori.SelectedIndex).Denominazione

                _grbGruppi.Enabled = True
                _lstGruppi.BackColor = System.Drawing.SystemColors.Window

                'Carico i gruppi associati al settore selezionato
                AggiornaListaGruppi()
            Else
                ' With no sector selected, the panel returns to insert mode. The group list is
                ' emptied and its box disabled, so no group can be added without a parent.
                CambiaModalitaInserisciAggiornaSettori(True)
                _codiceSettore = String.Empty
                _txtDenominazioneSettore.Text = String.Empty
                _lstGruppi.SelectedIndex = -1
                _lstGruppi.Items.Clear()
                _lstGruppi.BackColor = System.Drawing.SystemColors.Control
                _grbGruppi.Enabled = False
            End If

            ' The label is refreshed in both branches and shows an empty string when nothing is
            ' selected.
            _lblCodiceSettore.Text = _codiceSettore
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Switches the sector panel between insert and update. The main button's caption changes with
    ''' the mode, and delete and cancel are enabled only when an existing sector is being edited.
    ''' </summary>
    Private Sub CambiaModalitaInserisciAggiornaSettori(ByVal inserisci As Boolean)

        Try
            _settoreInInserimento = inserisci
            If inserisci Then
                _btnInserisciSettore.Text = _DG("00570503")
                _btnEliminaSettore.Enabled = False
                _btnAnnullaSettore.Enabled = False
            Else
                _btnInserisciSettore.Text = _DG("00570504")
                _btnEliminaSettore.Enabled = True
                _btnAnnullaSettore.Enabled = True
            End If
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    'Funzione per l'inserimento di un nuovo settore
    Private Sub _btnInserisciSettore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInserisciSettore.Click

        'Controllo se è effettivamente abilitata la funzionalità di gestione Settori
        If GUARDIAN._Versione = GUARDIAN.Versioni.DEMO Then
            ' The DEMO version stops sector editing before any data is checked.
            Call VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True)
            Exit Sub
        End If
        ' The action continues only if at least one of the six module flags is set. For example,
        ' with only _Mod_BAR true, "Not _Mod_BAR" is False, so the whole And is False and the
        ' message is skipped.
        If (Not GUARDIAN._Mod_TABACCHI And Not GUARDIAN._Mod_BAR And Not GUARDIAN._Mod_RISTORANTE And Not GUARDIAN._Mod_BEAUTY And Not GUARDIAN._Mod_IXNEDOR And Not GUARDIAN._Mod_MULTIAZIENDA) Then
            Call VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True)
            Exit Sub
        End If

        Try
            ' Both branches validate in the same way; the mode flag only decides whether a new row
            ' is inserted or the selected one is renamed.
            If _settoreInInserimento Then
                If Not ControlloDatiSettore() Then Exit Sub

                InserisciSettore()
            Else
                If Not ControlloDatiSettore() Then Exit Sub

                AggiornaSettore()
            End If
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    'Funzione per l'eliminazione di un settore
    Private Sub _btnEliminaSettore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEliminaSettore.Click

        'Controllo se è effettivamente abilitata la funzionalità di gestione Settori
        If GUARDIAN._Versione = GUARDIAN.Versioni.DEMO Then
            Call VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True)
            Exit Sub
        End If
        If (Not GUARDIAN._Mod_TABACCHI And Not GUARDIAN._Mod_BAR And Not GUARDIAN._Mod_RISTORANTE And Not GUARDIAN._Mod_BEAUTY And Not GUARDIAN._Mod_IXNEDOR And Not GUARDIAN._Mod_MULTIAZIENDA) Then
            Call VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True)
            Exit Sub
        End If

        Try
            ' EliminaSettore does its own checks and confirmation. The licence checks above are
            ' repeated for every sector and group button.
            EliminaSettore()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    'Funzione per l'annullamento della selezione di un settore
    Private Sub _btnAnnullaSettore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnullaSettore.Click

        'Controllo se è effettivamente abilitata la funzionalità di gestione Settori
        If GUARDIAN._Versione = GUARDIAN.Versioni.DEMO Then
            Call VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True)
            Exit Sub
        End If
        If (Not GUARDIAN._Mod_TABACCHI And Not GUARDIAN._Mod_BAR And Not GUARDIAN._Mod_RISTORANTE And Not GUARDIAN._Mod_BEAUTY And Not GUARDIAN._Mod_IXNEDOR And Not GUARDIAN._Mod_MULTIAZIENDA) Then
            Call VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True)
            Exit Sub
        End If


        Try
            ' Setting -1 raises the selection handler, which does the actual reset: insert mode,
            ' empty name box and a disabled group panel.
            _lstSettori.SelectedIndex = -1
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    'Funzione per il controllo della correttezza dei dati del settore
    Private Function ControlloDatiSettore() As Boolean
        ' Each failed check shows its message and leaves via Exit Function. Because the assignment
        ' at the end is then skipped, the function returns its own default, False.
        Dim dati_corretti As Boolean = True

        Try
            'Verifica che sia stata inserita la denominazione
            If _txtDenominazioneSettore.Text = String.Empty Then
                Call VisualizzazioneMessaggi.MSG_INFO(_DG("00570511"), True)
                dati_corretti = False
                Exit Function
            End If

            'Verifica che non esista già un settore con la stessa denominazione
            Dim denominazioneSettore As String = ""
            ' In update mode, the selected sector's current name goes to the duplicate check as
            ' @eccezione. In insert mode, @eccezione is an empty string.
            If Not _settoreInInserimento Then denominazioneSettore = _matriceSettori(_lstSettori.SelectedIndex).Denominazione
            If VerificaRidondanzaSettore(_txtDenominazioneSettore.Text.Trim, denominazioneSettore) Then
                Call VisualizzazioneMessaggi.MSG_INFO(_DG("00570513"), True)
                dati_corretti = False
                Exit Function
            End If
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

        ControlloDatiSettore = dati_corretti
    End Function

    'Funzione di verifica se è già esistente un settore con la denominazione passata come parametro (restituisce vero) oppure se l'elemento non è ancora presente (restituisce falso)
    Private Function VerificaRidondanzaSettore(ByVal denominazione As String, ByVal eccezione As String) As Boolean
        ' exist starts True, so a failed connection, an exception or a DBNull output all report
        ' "already present" and block the save.
        Dim connessione As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim [ParamArray] As SqlClient.SqlParameter()
        Dim exist As Boolean = True

        Try
            'Apertura della connessione al Database
            connessione.ConnectionString = getStringConnection()
            connessione.Open()

            ' ReDim (2) makes three parameters: two inputs, and the output at index 2.
            ReDim [ParamArray](2)

            [ParamArray](0) = GetPar__IN("@denominazione", denominazione, SqlDbType.NVarChar, 200)
            [ParamArray](1) = GetPar__IN("@eccezione", eccezione, SqlDbType.NVarChar, 200)
            ' The Bit output starts as True.
            [ParamArray](2) = GetPar_OUT("@giapresente", True, SqlDbType.Bit, 0)

            Dim Transazione As SqlClient.SqlTransaction = Nothing
            Dim SP As String = "SP_SETTORI_CHECK_FOR_DUPLICATE"

            EseguiSPInTransazione(connessione, Transazione, SP, [ParamArray], 0)

            If Not IsDBNull([ParamArray](2).Value) Then
                ' A Bit output comes back as a Boolean, and CStr of a Boolean gives "True" or
                ' "False", which are the two forms Boolean.Parse accepts.
                exist = Boolean.Parse(CStr([ParamArray](2).Value))
            End If
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(connessione)
        End Try

        VerificaRidondanzaSettore = exist
    End Function

    Private Sub InserisciSettore()
        Dim connessione As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim [ParamArray] As SqlClient.SqlParameter()

        Try
            'Apertura della connessione al Database
            connessione.ConnectionString = getStringConnection()
            connessione.Open()

            ReDim [ParamArray](2)

            ' Both keys are NChar(3) and are upper-cased before they are sent.
            [ParamArray](0) = GetPar__IN("@key", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            [ParamArray](1) = GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            [ParamArray](2) = GetPar__IN("@denominazione", _txtDenominazioneSettore.Text.Trim, SqlDbType.NVarChar, 200)

            Dim Transazione As SqlClient.SqlTransaction = Nothing
            Dim SP As String = "SP_SETTORI_INSERT"

            EseguiSPInTransazione(connessione, Transazione, SP, [ParamArray], 0)

            'Carico i settori dalla Base Dati
            Me.AggiornaListaSettori()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(connessione)
        End Try
    End Sub

    ''' <summary>
    ''' Renames the sector whose code was stored when it was selected. The reload afterwards clears
    ''' the selection, so the panel drops back to insert mode and the group panel is disabled.
    ''' </summary>
    Private Sub AggiornaSettore()
        Dim connessione As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim [ParamArray] As SqlClient.SqlParameter()

        Try
            'Apertura della connessione al Database
            connessione.ConnectionString = getStringConnection()
            connessione.Open()

            ReDim [ParamArray](1)

            ' _codiceSettore is the only link to the row, and the name box supplies the new name.
            [ParamArray](0) = GetPar__IN("@codice", _codiceSettore, SqlDbType.NChar, 16)
            [ParamArray](1) = GetPar__IN("@denominazione", _txtDenominazioneSettore.Text.Trim, SqlDbType.NVarChar, 200)

            Dim Transazione As SqlClient.SqlTransaction = Nothing
            Dim SP As String = "SP_SETTORI_UPDATE"

            EseguiSPInTransazione(connessione, Transazione, SP, [ParamArray], 0)

            'Carico i settori dalla Base Dati
            Me.AggiornaListaSettori()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(connessione)
        End Try
    End Sub

    ''' <summary>
    ''' The "has groups" test uses the count of the group list loaded when this sector was selected.
    ''' The database is not queried again before the delete.
    ''' </summary>
    Private Sub EliminaSettore()
        'Se ci sono gruppi associati al settore lo segnalo e inibisco la cancellazione
        If _lstGruppi.Items.Count > 0 Then
            Call VisualizzazioneMessaggi.MSG_INFO(_DG("00570514"), True)
            Exit Sub
        End If

        'Se non ci sono gruppi associati al settore chiedo la conferma all'utente dell'eliminazione del settore
        If Not VisualizzazioneMessaggi.MSG_QUESTION(_DG("00570515"), True) Then Exit Sub

        Dim connessione As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim [ParamArray] As SqlClient.SqlParameter()

        Try
            'Apertura della connessione al Database
            connessione.ConnectionString = getStringConnection()
            connessione.Open()

            ' The delete needs only the code, as a single parameter.
            ReDim [ParamArray](0)

            [ParamArray](0) = GetPar__IN("@codice", _codiceSettore, SqlDbType.NChar, 16)

            Dim Transazione As SqlClient.SqlTransaction = Nothing
            Dim SP As String = "SP_SETTORI_DELETE"

            EseguiSPInTransazione(connessione, Transazione, SP, [ParamArray], 0)

            'Carico i settori dalla Base Dati
            Me.AggiornaListaSettori()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(connessione)
        End Try
    End Sub

#End Region

#Region " Gestione Gruppi "

    'Funzione per l'aggiornamento della lista dei gruppi associati al settore selezionato
    Private Sub AggiornaListaGruppi()
        ' Lists the groups of the sector in _codiceSettore, so callers must set that code first.
        ' Clearing the list while a group is selected raises the group handler's -1 branch, which
        ' empties and disables the category panel.
        Dim connessione As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim rd As SqlClient.SqlDataReader = Nothing

        ' Reset to Nothing so the array is rebuilt from index 0, keeping it aligned with the
        ' cleared list.
        _matriceGruppi = Nothing

        'Svuoto la lista dei gruppi associati al settore precedentemente selezionato
        _lstGruppi.SelectedIndex = -1
        _lstGruppi.Items.Clear()
        _txtDenominazioneGruppo.Text = String.Empty

        Try
            'Apertura della connessione al Database
            connessione.ConnectionString = getStringConnection()
            connessione.Open()

            Dim [ParamArray](0) As SqlClient.SqlParameter
            ' The filter is the selected sector's code, sent as NChar(16).
            [ParamArray](0) = GetPar__IN("@settore", _codiceSettore, SqlDbType.NChar, 16)
            Dim Transazione As SqlClient.SqlTransaction = Nothing

            FillReaderBySPInTransazione(connessione, Transazione, "SP_GRUPPI_SELECT_BY_SETTORE", [ParamArray], rd)

            'Carico nella lista il codice e la denominazione di ogni gruppo associato
            While rd.Read
                ' One slot is appended per row, in step with the list item added below, so list
                ' index i reads _matriceGruppi(i).
                aggiungiElementoMatriceGruppi(_matriceGruppi)
                _matriceGruppi(UBound(_matriceGruppi)).Codice = rd.Item(0).ToString
                _matriceGruppi(UBound(_matriceGruppi)).Denominazione = rd.Item(1).ToString
                _matriceGruppi(UBound(_matriceGruppi)).Settore = rd.Item(2).ToString

                _lstGruppi.Items.Add(rd.Item(1).ToString)
            End While
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            'chiusura connessione col Database
            DestroyConnection(connessione)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the sector handler one level down. Selecting a group loads its categories, and
    ''' deselecting disables the category panel.
    ''' </summary>
    Private Sub _lstGruppi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstGruppi.SelectedIndexChanged

        Try
            If _lstGruppi.SelectedIndex > -1 Then
                'Verifica se il gruppo è stato selezionato in seguito ad un cambio
                If (_chkCambiaGruppo.Checked And _codiceCategoria <> "") Then
                    ' Moves the selected category into the group just clicked, using
                    ' _codiceCategoria before AggiornaListaCategorie resets it.
                    If VisualizzazioneMessaggi.MSG_QUESTION("Spostare la categoria selezionata in questo gruppo?", True) Then
                        'Aggiorno il gruppo associato alla categoria
                        AggiornaCategoria_GruppoAssociato(_matriceGruppi(_lstGruppi.SelectedIndex).Codice)
                    End If
                End If

                CambiaModalitaInserisciAggiornaGruppi(False)
                ' Must be set before AggiornaListaCategorie, which filters by _codiceGruppo.
                _codiceGruppo = _matriceGruppi(_lstGruppi.SelectedIndex).Codice
                _txtDenominazioneGruppo.Text = _matriceGruppi(_lstGruppi.SelectedIndex).Denominazione

                _grbCategorie.Enabled = True
                _lstCategorie.BackColor = System.Drawing.SystemColors.Window

                'Carico le categorie associate al gruppo selezionato
                AggiornaListaCategorie()
            Else
                ' Insert mode with no parent group: the category list is emptied and its box
                ' disabled.
                CambiaModalitaInserisciAggiornaGruppi(True)
                _codiceGruppo = String.Empty
                _txtDenominazioneGruppo.Text = String.Empty
                _lstCategorie.SelectedIndex = -1
                _lstCategorie.Items.Clear()
                _lstCategorie.BackColor = System.Drawing.SystemColors.Control
                _grbCategorie.Enabled = False
            End If

            _lblCodiceGruppo.Text = _codiceGruppo
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' In both modes the sector-move box is unticked, and it is enabled only while a group is
    ''' selected. That box is only meaningful with a group to move, and unticking it raises its
    ''' handler, which restores the sector list colour.
    ''' </summary>
    Private Sub CambiaModalitaInserisciAggiornaGruppi(ByVal inserisci As Boolean)

        Try
            _gruppoInInserimento = inserisci
            If inserisci Then
                _btnInserisciGruppo.Text = _DG("00570516")
                _btnEliminaGruppo.Enabled = False
                _btnAnnullaGruppo.Enabled = False
                _chkCambiaSettore.Checked = False
                _chkCambiaSettore.Enabled = False
            Else
                _btnInserisciGruppo.Text = _DG("00570517")
                _btnEliminaGruppo.Enabled = True
                _btnAnnullaGruppo.Enabled = True
                _chkCambiaSettore.Checked = False
                _chkCambiaSettore.Enabled = True
            End If
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    'Funzione per l'inserimento di un nuovo gruppo
    Private Sub _btnInserisciGruppo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInserisciGruppo.Click

        'Controllo se è effettivamente abilitata la funzionalità di gestione Settori
        If GUARDIAN._Versione = GUARDIAN.Versioni.DEMO Then
            ' Same DEMO and module checks as the sector buttons: group editing needs at least one
            ' of the six module flags.
            Call VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True)
            Exit Sub
        End If
        If (Not GUARDIAN._Mod_TABACCHI And Not GUARDIAN._Mod_BAR And Not GUARDIAN._Mod_RISTORANTE And Not GUARDIAN._Mod_BEAUTY And Not GUARDIAN._Mod_IXNEDOR And Not GUARDIAN._Mod_MULTIAZIENDA) Then
            Call VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True)
            Exit Sub
        End If

        Try
            ' Validation is the same in both modes; the flag chooses between InserisciGruppo and
            ' AggiornaGruppo.
            If _gruppoInInserimento Then
                If Not ControlloDatiGruppo() Then Exit Sub

                InserisciGruppo()
            Else
                If Not ControlloDatiGruppo() Then Exit Sub

                AggiornaGruppo()
            End If
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    'Funzione per la cancellazione di un gruppo
    Private Sub _btnEliminaGruppo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEliminaGruppo.Click

        'Controllo se è effettivamente abilitata la funzionalità di gestione Settori
        If GUARDIAN._Versione = GUARDIAN.Versioni.DEMO Then
            Call VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True)
            Exit Sub
        End If
        If (Not GUARDIAN._Mod_TABACCHI And Not GUARDIAN._Mod_BAR And Not GUARDIAN._Mod_RISTORANTE And Not GUARDIAN._Mod_BEAUTY And Not GUARDIAN._Mod_IXNEDOR And Not GUARDIAN._Mod_MULTIAZIENDA) Then
            Call VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True)
            Exit Sub
        End If

        Try
            ' EliminaGruppo checks for categories and asks for confirmation itself.
            EliminaGruppo()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    'Funzione per l'annullamento della selezione di un gruppo
    Private Sub _btnAnnullaGruppo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnullaGruppo.Click

        'Controllo se è effettivamente abilitata la funzionalità di gestione Settori
        If GUARDIAN._Versione = GUARDIAN.Versioni.DEMO Then
            Call VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True)
            Exit Sub
        End If
        If (Not GUARDIAN._Mod_TABACCHI And Not GUARDIAN._Mod_BAR And Not GUARDIAN._Mod_RISTORANTE And Not GUARDIAN._Mod_BEAUTY And Not GUARDIAN._Mod_IXNEDOR And Not GUARDIAN._Mod_MULTIAZIENDA) Then
            Call VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True)
            Exit Sub
        End If

        Try
            ' Raises the group selection handler, which does the reset to insert mode.
            _lstGruppi.SelectedIndex = -1
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    'Funzione per il controllo della correttezza dei dati del gruppo
    Private Function ControlloDatiGruppo() As Boolean
        ' Same pattern as ControlloDatiSettore: an early Exit Function returns the default False,
        ' and reaching the end returns dati_corretti.
        Dim dati_corretti As Boolean = True

        Try
            'Verifica che sia stata inserita la denominazione
            If _txtDenominazioneGruppo.Text = String.Empty Then
                Call VisualizzazioneMessaggi.MSG_INFO(_DG("00570524"), True)
                dati_corretti = False
                Exit Function
            End If

            'Verifica che non esista già un gruppo con la stessa denominazione
            Dim denominazioneGruppo As String = ""
            ' While editing, the current group name is sent as @eccezione; when inserting, an
            ' empty string is sent.
            If Not _gruppoInInserimento Then denominazioneGruppo = _matriceGruppi(_lstGruppi.SelectedIndex).Denominazione
            If VerificaRidondanzaGruppo(_txtDenominazioneGruppo.Text.Trim, denominazioneGruppo) Then
                Call VisualizzazioneMessaggi.MSG_INFO(_DG("00570526"), True)
                dati_corretti = False
                Exit Function
            End If
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

        ControlloDatiGruppo = dati_corretti
    End Function

    'Funzione di verifica se è già esistente un gruppo con la denominazione passata come parametro (restituisce vero) oppure se l'elemento non è ancora presente (restituisce falso)
    Private Function VerificaRidondanzaGruppo(ByVal denominazione As String, ByVal eccezione As String) As Boolean
        ' Only the name and the exception are sent, with no sector code, so the procedure receives
        ' nothing to limit the check to one sector. exist defaults to True, so any failure blocks
        ' the save.
        Dim connessione As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim [ParamArray] As SqlClient.SqlParameter()
        Dim exist As Boolean = True

        Try
            'Apertura della connessione al Database
            connessione.ConnectionString = getStringConnection()
            connessione.Open()

            ReDim [ParamArray](2)

            [ParamArray](0) = GetPar__IN("@denominazione", denominazione, SqlDbType.NVarChar, 200)
            [ParamArray](1) = GetPar__IN("@eccezione", eccezione, SqlDbType.NVarChar, 200)
            [ParamArray](2) = GetPar_OUT("@giapresente", True, SqlDbType.Bit, 0)

            Dim Transazione As SqlClient.SqlTransaction = Nothing
            Dim SP As String = "SP_GRUPPI_CHECK_FOR_DUPLICATE"

            EseguiSPInTransazione(connessione, Transazione, SP, [ParamArray], 0)

            If Not IsDBNull([ParamArray](2).Value) Then
                ' As for sectors, the Bit value comes back as a Boolean, whose "True" or "False"
                ' text is what Boolean.Parse reads.
                exist = Boolean.Parse(CStr([ParamArray](2).Value))
            End If
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(connessione)
        End Try

        VerificaRidondanzaGruppo = exist
    End Function

    ''' <summary>
    ''' Inserts a group with the upper-cased keys and links it to _codiceSettore. The sector handler
    ''' enables the group box only when a sector is selected, and only then is this code set.
    ''' </summary>
    Private Sub InserisciGruppo()
        Dim connessione As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim [ParamArray] As SqlClient.SqlParameter()

        Try
            'Apertura della connessione al Database
            connessione.ConnectionString = getStringConnection()
            connessione.Open()

            ReDim [ParamArray](3)

            [ParamArray](0) = GetPar__IN("@key", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            [ParamArray](1) = GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            [ParamArray](2) = GetPar__IN("@denominazione", _txtDenominazioneGruppo.Text.Trim, SqlDbType.NVarChar, 200)
            ' This parameter ties the new group to the sector selected now.
            [ParamArray](3) = GetPar__IN("@settore", _codiceSettore, SqlDbType.NChar, 16)

            Dim Transazione As SqlClient.SqlTransaction = Nothing
            Dim SP As String = "SP_GRUPPI_INSERT"

            EseguiSPInTransazione(connessione, Transazione, SP, [ParamArray], 0)

            'Carico i gruppi associati al settore selezionato
            Me.AggiornaListaGruppi()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(connessione)
        End Try
    End Sub

    ''' <summary>
    ''' Changes only the name of the selected group. Its sector is changed through
    ''' AggiornaGruppo_SettoreAssociato instead.
    ''' </summary>
    Private Sub AggiornaGruppo()
        Dim connessione As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim [ParamArray] As SqlClient.SqlParameter()

        Try
            'Apertura della connessione al Database
            connessione.ConnectionString = getStringConnection()
            connessione.Open()

            ReDim [ParamArray](1)

            ' The group code stored when the group was selected identifies the row.
            [ParamArray](0) = GetPar__IN("@codice", _codiceGruppo, SqlDbType.NChar, 16)
            [ParamArray](1) = GetPar__IN("@denominazione", _txtDenominazioneGruppo.Text.Trim, SqlDbType.NVarChar, 200)

            Dim Transazione As SqlClient.SqlTransaction = Nothing
            Dim SP As String = "SP_GRUPPI_UPDATE"

            EseguiSPInTransazione(connessione, Transazione, SP, [ParamArray], 0)

            'Carico i gruppi associati al settore selezionato
            Me.AggiornaListaGruppi()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(connessione)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the count of the category list loaded when this group was selected. The database is not
    ''' asked again.
    ''' </summary>
    Private Sub EliminaGruppo()
        'Se ci sono categorie associate al gruppo lo segnalo e inibisco la cancellazione
        If _lstCategorie.Items.Count > 0 Then
            Call VisualizzazioneMessaggi.MSG_INFO(_DG("00570527"), True)
            Exit Sub
        End If

        'Se non ci sono categorie associate al gruppo chiedo la conferma all'utente dell'eliminazione del gruppo
        If Not VisualizzazioneMessaggi.MSG_QUESTION(_DG("00570528"), True) Then Exit Sub

        Dim connessione As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim [ParamArray] As SqlClient.SqlParameter()

        Try
            'Apertura della connessione al Database
            connessione.ConnectionString = getStringConnection()
            connessione.Open()

            ReDim [ParamArray](0)

            ' The delete needs only the code, as a single parameter.
            [ParamArray](0) = GetPar__IN("@codice", _codiceGruppo, SqlDbType.NChar, 16)

            Dim Transazione As SqlClient.SqlTransaction = Nothing
            Dim SP As String = "SP_GRUPPI_DELETE"

            EseguiSPInTransazione(connessione, Transazione, SP, [ParamArray], 0)

            'Carico i gruppi associati al settore selezionato
            Me.AggiornaListaGruppi()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(connessione)
        End Try
    End Sub

    ''' <summary>
    ''' The two move boxes exclude each other: ticking this one unticks the group-move box. The
    ''' sector list turns yellow to show that the next sector clicked is a move target.
    ''' </summary>
    Private Sub _chkCambiaSettore_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkCambiaSettore.CheckedChanged

        Try
            If _chkCambiaSettore.Checked Then
                'Se il settore deve essere modificato annullo la modifica del gruppo
                _chkCambiaGruppo.Checked = False

                _lstSettori.BackColor = Color.Yellow
            Else
                ' Unticking copies the category list's current back colour: Window while a group
                ' is selected, Control otherwise.
                _lstSettori.BackColor = _lstCategorie.BackColor
            End If
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Sends only the group code and the new sector code, and does not reload any list. The sector
    ''' handler that calls it reloads the groups of the new sector straight afterwards.
    ''' </summary>
    Private Sub AggiornaGruppo_SettoreAssociato(ByVal nuovoCodiceSettore As String)
        Dim connessione As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim [ParamArray] As SqlClient.SqlParameter()

        Try
            'Apertura della connessione al Database
            connessione.ConnectionString = getStringConnection()
            connessione.Open()

            ReDim [ParamArray](1)

            [ParamArray](0) = GetPar__IN("@codice", _codiceGruppo, SqlDbType.NChar, 16)
            [ParamArray](1) = GetPar__IN("@settore", nuovoCodiceSettore, SqlDbType.NChar, 16)

            Dim Transazione As SqlClient.SqlTransaction = Nothing
            Dim SP As String = "SP_GRUPPI_UPDATE_SETTORE"

            EseguiSPInTransazione(connessione, Transazione, SP, [ParamArray], 0)

        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(connessione)
        End Try
    End Sub

#End Region

#Region " Gestione Categorie "

    'Funzione per l'aggiornamento della lista delle Categorie associate al gruppo selezionato
    Private Sub AggiornaListaCategorie()
        ' Lists the categories of _codiceGruppo and resets the edit fields to insert defaults: the
        ' first rate, agio 0, department 1 and the check box cleared.
        Dim connessione As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim rd As SqlClient.SqlDataReader = Nothing

        ' These resets run before the Try. An exception here, such as index 0 on an empty rate
        ' combo, goes up to the calling handler's Catch, and the query is not run.
        _matriceCategorie = Nothing

        'Svuoto la lista delle Categorie associate al gruppo precedentemente selezionato
        _lstCategorie.SelectedIndex = -1
        _lstCategorie.Items.Clear()
        _txtDenominazioneCategoria.Text = String.Empty
        ' If the index changes, the combo handler runs and sets _IdAliquotaSelezionato to the
        ' first rate's id.
        _cmbAliquota.SelectedIndex = 0
        ' The numbers are turned into text by implicit conversion.
        _txtAgio.Text = 0
        _txtReparto.Text = 1
        _chkScalaSempre.Checked = False


        Try
            'Apertura della connessione al Database
            connessione.ConnectionString = getStringConnection()
            connessione.Open()

            Dim [ParamArray](0) As SqlClient.SqlParameter
            [ParamArray](0) = GetPar__IN("@gruppo", _codiceGruppo, SqlDbType.NChar, 16)
            Dim Transazione As SqlClient.SqlTransaction = Nothing

            ' The category list is filtered by the selected group's code.
            FillReaderBySPInTransazione(connessione, Transazione, "SP_CATEGORIE_SELECT_BY_GRUPPO", [ParamArray], rd)

            'Carico nella lista il codice e la denominazione di ogni Categoria associata
            While rd.Read
                aggiungiElementoMatriceCategorie(_matriceCategorie)
                _matriceCategorie(UBound(_matriceCategorie)).Codice = rd.Item(0).ToString
                _matriceCategorie(UBound(_matriceCategorie)).Denominazione = rd.Item(1).ToString
                _matriceCategorie(UBound(_matriceCategorie)).Gruppo = rd.Item(2).ToString
                ' Columns 3, 5 and 6 pass through ToString and are converted back to Integer or
                ' Decimal on assignment. Column 7 is converted directly, so a DBNull there raises
                ' and sends the loop into the Catch, leaving only the rows read so far.
                _matriceCategorie(UBound(_matriceCategorie)).IdAliquota = rd.Item(3).ToString
                _matriceCategorie(UBound(_matriceCategorie)).Aliquota = rd.Item(4).ToString
                _matriceCategorie(UBound(_matriceCategorie)).Agio = rd.Item(5).ToString
                _matriceCategorie(UBound(_matriceCategorie)).RepartoCassa = rd.Item(6).ToString
                _matriceCategorie(UBound(_matriceCategorie)).ScalaSempre = rd.Item(7)

                ' The list shows column 1, and the matching array slot holds the other seven
                ' values.
                _lstCategorie.Items.Add(rd.Item(1).ToString)
            End While
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            'chiusura connessione col Database
            DestroyConnection(connessione)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the sector and group handlers, this one has no move step. It only copies the array
    ''' row at the selected index into the edit fields.
    ''' </summary>
    Private Sub _lstCategorie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstCategorie.SelectedIndexChanged
        Try
            If _lstCategorie.SelectedIndex > -1 Then
                CambiaModalitaInserisciAggiornaCategorie(False)
                _codiceCategoria = _matriceCategorie(_lstCategorie.SelectedIndex).Codice
                _txtDenominazioneCategoria.Text = _matriceCategorie(_lstCategorie.SelectedIndex).Denominazione
                ' Setting Text selects the combo item whose text matches exactly, when there is
                ' one. That selection runs the combo handler, which sets _IdAliquotaSelezionato.
                ' If no item matches, the id keeps its previous value.
                _cmbAliquota.Text = _matriceCategorie(_lstCategorie.SelectedIndex).Aliquota
                _txtAgio.Text = _matriceCategorie(_lstCategorie.SelectedIndex).Agio
                _txtReparto.Text = _matriceCategorie(_lstCategorie.SelectedIndex).RepartoCassa
                _chkScalaSempre.Checked = _matriceCategorie(_lstCategorie.SelectedIndex).ScalaSempre
            Else
                ' Deselecting restores the same defaults that AggiornaListaCategorie sets.
                CambiaModalitaInserisciAggiornaCategorie(True)
                _codiceCategoria = String.Empty
                _txtDenominazioneCategoria.Text = String.Empty
                _cmbAliquota.SelectedIndex = 0
                _txtAgio.Text = 0
                _txtReparto.Text = 1
                _chkScalaSempre.Checked = False
            End If

            _lblCodiceCategoria.Text = _codiceCategoria
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Same as the group version: the group-move box is cleared in both modes and enabled only
    ''' while a category is selected.
    ''' </summary>
    Private Sub CambiaModalitaInserisciAggiornaCategorie(ByVal inserisci As Boolean)

        Try
            _categoriaInInserimento = inserisci
            If inserisci Then
                _btnInserisciCategoria.Text = _DG("00570529")
                _btnEliminaCategoria.Enabled = False
                _btnAnnullaCategoria.Enabled = False
                _chkCambiaGruppo.Checked = False
                _chkCambiaGruppo.Enabled = False
            Else
                _btnInserisciCategoria.Text = _DG("00570530")
                _btnEliminaCategoria.Enabled = True
                _btnAnnullaCategoria.Enabled = True
                _chkCambiaGruppo.Checked = False
                _chkCambiaGruppo.Enabled = True
            End If
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    'Funzione per l'aggiornamento di una categoria
    Private Sub _btnInserisciCategoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInserisciCategoria.Click
        ' Unlike the sector and group buttons, the category buttons run without the GUARDIAN
        ' version and module checks.
        Try
            If _categoriaInInserimento Then
                If Not ControlloDatiCategoria() Then Exit Sub

                InserisciCategoria()
            Else
                If Not ControlloDatiCategoria() Then Exit Sub

                AggiornaCategoria()
            End If
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    'Funzione per la cancellazione di una categoria
    Private Sub _btnEliminaCategoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEliminaCategoria.Click
        Try
            ' EliminaCategoria asks the database whether the delete is allowed before it asks the
            ' user.
            EliminaCategoria()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    'Funzione per l'annullamento della selezione della categoria
    Private Sub _btnAnnullaCategoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnullaCategoria.Click
        Try
            ' Raises the category handler's -1 branch, which restores insert mode and the default
            ' field values.
            _lstCategorie.SelectedIndex = -1
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    'Funzione per il controllo della correttezza dei dati della categoria
    Private Function ControlloDatiCategoria() As Boolean
        ' The checks run in order and stop at the first failure: name, agio, department, rate,
        ' then duplicate name. For example, agio "abc" fails at IsNumeric, and department "2.5"
        ' fails at Integer.TryParse. As elsewhere, Exit Function returns the default False.
        Dim dati_corretti As Boolean = True

        Try
            'Verifica che sia stata inserita la denominazione
            If _txtDenominazioneCategoria.Text = String.Empty Then
                Call VisualizzazioneMessaggi.MSG_INFO(_DG("00570531"), True)
                dati_corretti = False
                Exit Function
            End If
            If Not IsNumeric(_txtAgio.Text) Then
                Call VisualizzazioneMessaggi.MSG_INFO(_DG("00570532"), True)
                dati_corretti = False
                Exit Function
            End If
            Dim repartoCassa As Integer
            ' The parsed value is used only for the test. InserisciCategoria and AggiornaCategoria
            ' parse the text again.
            If Not Integer.TryParse(_txtReparto.Text, repartoCassa) Then
                Call VisualizzazioneMessaggi.MSG_INFO(_DG("00570533"), True)
                dati_corretti = False
                Exit Function
            End If
            'Verifica che sia stato selezionato un elemento della combo dell'aliquota
            If _cmbAliquota.Text = String.Empty Then
                ' This message appears when the combo's text is empty.
                Call VisualizzazioneMessaggi.MSG_INFO(_DG("00570534"), True)
                dati_corretti = False
                Exit Function
            End If

            'Verifica che non esista già una categoria con la stessa denominazione
            Dim denominazioneCategoria As String = ""
            ' While editing, the current category name is sent as @eccezione; when inserting, an
            ' empty string is sent.
            If Not _categoriaInInserimento Then denominazioneCategoria = _matriceCategorie(_lstCategorie.SelectedIndex).Denominazione
            If VerificaRidondanzaCategoria(_txtDenominazioneCategoria.Text.Trim, denominazioneCategoria) Then
                Call VisualizzazioneMessaggi.MSG_INFO(_DG("00570535"), True)
                dati_corretti = False
                Exit Function
            End If
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

        ControlloDatiCategoria = dati_corretti
    End Function

    'Funzione di verifica se è già esistente una categoria con la denominazione passata come parametro (restituisce vero) oppure se l'elemento non è ancora presente (restituisce falso)
    Private Function VerificaRidondanzaCategoria(ByVal denominazione As String, ByVal eccezione As String) As Boolean
        ' Same shape as the sector and group checks: the name and the exception go in, with no
        ' group code, and a Bit comes out. exist defaults to True, so a failure or a DBNull blocks
        ' the save.
        Dim connessione As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim [ParamArray] As SqlClient.SqlParameter()
        Dim exist As Boolean = True

        Try
            'Apertura della connessione al Database
            connessione.ConnectionString = getStringConnection()
            connessione.Open()

            ReDim [ParamArray](2)

            [ParamArray](0) = GetPar__IN("@denominazione", denominazione, SqlDbType.NVarChar, 200)
            [ParamArray](1) = GetPar__IN("@eccezione", eccezione, SqlDbType.NVarChar, 200)
            [ParamArray](2) = GetPar_OUT("@giapresente", True, SqlDbType.Bit, 0)

            Dim Transazione As SqlClient.SqlTransaction = Nothing
            Dim SP As String = "SP_CATEGORIE_CHECK_FOR_DUPLICATE"

            EseguiSPInTransazione(connessione, Transazione, SP, [ParamArray], 0)

            If Not IsDBNull([ParamArray](2).Value) Then
                exist = Boolean.Parse(CStr([ParamArray](2).Value))
            End If
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(connessione)
        End Try

        VerificaRidondanzaCategoria = exist
    End Function

    ''' <summary>
    ''' Inserts a category under the selected group with all the edit-field values. The reload
    ''' leaves nothing selected, so the panel stays in insert mode for the next entry.
    ''' </summary>
    Private Sub InserisciCategoria()
        Dim connessione As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim [ParamArray] As SqlClient.SqlParameter()

        Try
            'Apertura della connessione al Database
            connessione.ConnectionString = getStringConnection()
            connessione.Open()

            ' ReDim (7) makes eight input parameters and no output.
            ReDim [ParamArray](7)

            [ParamArray](0) = GetPar__IN("@key", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            [ParamArray](1) = GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            [ParamArray](2) = GetPar__IN("@denominazione", _txtDenominazioneCategoria.Text.Trim, SqlDbType.NVarChar, 200)
            [ParamArray](3) = GetPar__IN("@gruppo", _codiceGruppo, SqlDbType.NChar, 16)
            ' This is the id chosen in the combo, kept in step by
            ' _cmbAliquota_SelectedIndexChanged.
            [ParamArray](4) = GetPar__IN("@idaliquota", _IdAliquotaSelezionato, SqlDbType.Int, 0)
            ' The agio passed IsNumeric and the department Integer.TryParse in
            ' ControlloDatiCategoria before this runs. The agio is sent as Float and the
            ' department as Int.
            [ParamArray](5) = GetPar__IN("@agio", Decimal.Parse(_txtAgio.Text), SqlDbType.Float, 0)
            [ParamArray](6) = GetPar__IN("@repartocassa", Integer.Parse(_txtReparto.Text), SqlDbType.Int, 0)
            ' The check box state goes straight into the Bit parameter.
            [ParamArray](7) = GetPar__IN("@scalaSempre", _chkScalaSempre.Checked, SqlDbType.Bit, 0)

            Dim Transazione As SqlClient.SqlTransaction = Nothing
            Dim SP As String = "SP_CATEGORIE_INSERT"

            EseguiSPInTransazione(connessione, Transazione, SP, [ParamArray], 0)

            'Carico le Categorie associate al gruppo selezionato
            Me.AggiornaListaCategorie()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(connessione)
        End Try
    End Sub

    ''' <summary>
    ''' Updates name, rate, agio, department and the check box of the selected category. The group
    ''' is not sent here; it changes only through AggiornaCategoria_GruppoAssociato.
    ''' </summary>
    Private Sub AggiornaCategoria()
        Dim connessione As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim [ParamArray] As SqlClient.SqlParameter()

        Try
            'Apertura della connessione al Database
            connessione.ConnectionString = getStringConnection()
            connessione.Open()

            ReDim [ParamArray](5)

            [ParamArray](0) = GetPar__IN("@codice", _codiceCategoria, SqlDbType.NChar, 16)
            [ParamArray](1) = GetPar__IN("@denominazione", _txtDenominazioneCategoria.Text.Trim, SqlDbType.NVarChar, 200)
            [ParamArray](2) = GetPar__IN("@idaliquota", _IdAliquotaSelezionato, SqlDbType.Int, 0)
            ' The same parsing as in InserisciCategoria, reached only after ControlloDatiCategoria
            ' has passed.
            [ParamArray](3) = GetPar__IN("@agio", Decimal.Parse(_txtAgio.Text), SqlDbType.Float, 0)
            [ParamArray](4) = GetPar__IN("@repartocassa", Integer.Parse(_txtReparto.Text), SqlDbType.Int, 0)
            [ParamArray](5) = GetPar__IN("@scalaSempre", _chkScalaSempre.Checked, SqlDbType.Bit, 0)

            Dim Transazione As SqlClient.SqlTransaction = Nothing
            Dim SP As String = "SP_CATEGORIE_UPDATE"

            EseguiSPInTransazione(connessione, Transazione, SP, [ParamArray], 0)

            'Carico le Categorie associate al gruppo selezionato
            Me.AggiornaListaCategorie()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(connessione)
        End Try
    End Sub

    ''' <summary>
    ''' The result of CategoriaCancellabile decides whether to go on. 0 goes on to the confirmation,
    ''' and 1, 2 and 3 each show their own message and stop. Any other value matches no Case and
    ''' also goes on to the confirmation.
    ''' </summary>
    Private Sub EliminaCategoria()
        'Verifico se l'elemento è cancellabile
        Select Case CategoriaCancellabile(_codiceCategoria)
            ' An empty Case: 0 simply falls out of the Select and continues.
            Case 0
            Case 1
                Call VisualizzazioneMessaggi.MSG_INFO(_DG("00570536"), True)
                Exit Sub
            Case 2
                Call VisualizzazioneMessaggi.MSG_INFO(_DG("00570537"), True)
                Exit Sub
            Case 3
                Call VisualizzazioneMessaggi.MSG_INFO(_DG("00570538"), True)
                Exit Sub
        End Select

        'Chiedo la conferma all'utente dell'eliminazione della categoria
        If Not VisualizzazioneMessaggi.MSG_QUESTION(_DG("00570539"), True) Then Exit Sub

        Dim connessione As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim [ParamArray] As SqlClient.SqlParameter()

        Try
            'Apertura della connessione al Database
            connessione.ConnectionString = getStringConnection()
            connessione.Open()

            ReDim [ParamArray](0)

            [ParamArray](0) = GetPar__IN("@codice", _codiceCategoria, SqlDbType.NChar, 16)

            Dim Transazione As SqlClient.SqlTransaction = Nothing
            Dim SP As String = "SP_CATEGORIE_DELETE"

            EseguiSPInTransazione(connessione, Transazione, SP, [ParamArray], 0)

            'Carico le Categorie associate al gruppo selezionato
            Me.AggiornaListaCategorie()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(connessione)
        End Try
    End Sub

    'Funzione che individua se l'elemento è eliminabile o meno
    Private Function CategoriaCancellabile(ByVal codice As String) As Integer
        ' Returns the procedure's Int output. Because the function's value starts at 3, a failed
        ' connection, an exception or a DBNull output all give 3, and EliminaCategoria then
        ' refuses the delete.
        Dim connessione As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim [ParamArray] As SqlClient.SqlParameter()

        'Se ci sono elementi che puntano alla categoria non la elimino
        CategoriaCancellabile = 3

        Try
            'Apertura della connessione al Database
            connessione.ConnectionString = getStringConnection()
            connessione.Open()

            ReDim [ParamArray](1)

            [ParamArray](0) = GetPar__IN("@codice", codice, SqlDbType.NChar, 16)
            ' The output starts at 0 and is overwritten with whatever the procedure sets.
            [ParamArray](1) = GetPar_OUT("@cancellabile", 0, SqlDbType.Int, 0)

            Dim Transazione As SqlClient.SqlTransaction = Nothing
            Dim SP As String = "SP_CATEGORIE_CHECK_BEFORE_DELETE"

            EseguiSPInTransazione(connessione, Transazione, SP, [ParamArray], 0)

            If Not IsDBNull([ParamArray](1).Value) Then
                ' The output is read via text: for example, an output of 2 gives "2", then 2, and
                ' EliminaCategoria shows its Case 2 message.
                CategoriaCancellabile = Integer.Parse(CStr([ParamArray](1).Value))
            End If
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(connessione)
        End Try
    End Function

    ''' <summary>
    ''' Mirrors the sector-move box: ticking this one unticks the sector-move box and turns the
    ''' group list yellow as the move target.
    ''' </summary>
    Private Sub _chkCambiaGruppo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkCambiaGruppo.CheckedChanged

        Try
            If _chkCambiaGruppo.Checked Then
                'Se il gruppo deve essere modificato annullo la modifica del settore
                _chkCambiaSettore.Checked = False

                _lstGruppi.BackColor = Color.Yellow
            Else
                _lstGruppi.BackColor = _lstCategorie.BackColor
            End If
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Sends only the category code and the new group code, with no reload. The group handler that
    ''' calls it reloads the new group's categories straight afterwards.
    ''' </summary>
    Private Sub AggiornaCategoria_GruppoAssociato(ByVal nuovoCodiceGruppo As String)
        Dim connessione As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim [ParamArray] As SqlClient.SqlParameter()

        Try
            'Apertura della connessione al Database
            connessione.ConnectionString = getStringConnection()
            connessione.Open()

            ReDim [ParamArray](1)

            [ParamArray](0) = GetPar__IN("@codice", _codiceCategoria, SqlDbType.NChar, 16)
            [ParamArray](1) = GetPar__IN("@gruppo", nuovoCodiceGruppo, SqlDbType.NChar, 16)

            Dim Transazione As SqlClient.SqlTransaction = Nothing
            Dim SP As String = "SP_CATEGORIE_UPDATE_GRUPPO"

            EseguiSPInTransazione(connessione, Transazione, SP, [ParamArray], 0)
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(connessione)
        End Try
    End Sub

#End Region

#Region " Gestione Aliquote "

    ' Funzione per il carico dell'elenco delle aliquote IVA presenti nella base dati
    Private Sub CaricaListaAliquote()
        ' Fills the combo and _matriceAliquote in the same row order, so the combo's SelectedIndex
        ' indexes the array. The constructor calls this once and then selects index 0.
        Dim connessione As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim rd As SqlClient.SqlDataReader = Nothing

        _matriceAliquote = Nothing

        _cmbAliquota.Items.Clear()

        Try
            'Apertura della connessione al Database
            connessione.ConnectionString = getStringConnection()
            connessione.Open()

            Dim Transazione As SqlClient.SqlTransaction = Nothing
            Dim SP As String = "SP_ALIQUOTE_SELECT"
            Dim [ParamArray]() As SqlClient.SqlParameter = Nothing

            FillReaderBySPInTransazione(connessione, Transazione, SP, [ParamArray], rd)

            'Carico nella lista il codice e la denominazione di ogni Aliquota
            While rd.Read
                aggiungiElementoMatriceAliquote(_matriceAliquote)
                ' The id passes through ToString and is converted back to Integer on assignment.
                _matriceAliquote(UBound(_matriceAliquote)).IdAliquota = rd.Item(0).ToString
                _matriceAliquote(UBound(_matriceAliquote)).Aliquota = rd.Item(1).ToString


                ' The combo shows the rate text, which is also the value a category's Aliquota is
                ' matched against when the category is shown.
                _cmbAliquota.Items.Add(rd.Item(1).ToString)
            End While
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            'chiusura connessione col Database
            DestroyConnection(connessione)
        End Try

    End Sub

    ''' <summary>
    ''' Looks up the id by the combo's index in _matriceAliquote. A SelectedIndex of -1 would index
    ''' outside the array and end in the Catch.
    ''' </summary>
    Private Sub _cmbAliquota_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbAliquota.SelectedIndexChanged
        Try
            _IdAliquotaSelezionato = _matriceAliquote(_cmbAliquota.SelectedIndex).IdAliquota
            ' The Integer is turned into text by implicit conversion. The label is visible only in
            ' DEBUG mode.
            _lblIdAliquota.Text = _IdAliquotaSelezionato
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try


    End Sub

#End Region

#Region " Funzioni Private "

    ''' <summary>
    ''' Grows the array by one empty slot and keeps the existing elements. The caller fills the new
    ''' last slot through UBound. For example, Nothing gives size 0, then ReDim (0) makes one
    ''' element; UBound 2 gives size 3, then ReDim (3) makes four elements.
    ''' </summary>
    Private Sub aggiungiElementoMatriceSettori(ByRef matriceOggetti() As SettoreInt)
        Dim dimensioneMatrice As Integer

        Try
            dimensioneMatrice = 0
            ' Nothing stands for an empty array, so the first call starts at index 0.
            If Not IsNothing(matriceOggetti) Then dimensioneMatrice = UBound(matriceOggetti) + 1
            ReDim Preserve matriceOggetti(dimensioneMatrice)
        Catch ex As Exception
            ' Any error goes back to the caller, whose Catch reports it.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Removes one element by shifting every later element down one place and shrinking the array.
    ''' For example, with UBound 3 and index 1, elements 2 and 3 move to 1 and 2, and the array
    ''' becomes UBound 2. An index outside 0 to UBound, or a Nothing array, leaves it unchanged.
    ''' </summary>
    Private Sub rimuoviElementoMatriceSettori(ByRef matriceOggetti() As SettoreInt, ByVal indiceElemento As Integer)
        Dim i As Integer

        Try
            If Not IsNothing(matriceOggetti) Then
                If indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti) Then
                    ' Removing the only element sets the array to Nothing rather than leaving it
                    ' empty, matching the Nothing-means-empty rule the add method relies on.
                    If UBound(matriceOggetti) > 0 Then
                        For i = indiceElemento To UBound(matriceOggetti) - 1
                            matriceOggetti(i) = matriceOggetti(i + 1)
                        Next
                        ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                    Else
                        matriceOggetti = Nothing
                    End If
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The same growth-by-one logic as the sector version, for GruppoInt.
    ''' </summary>
    Private Sub aggiungiElementoMatriceGruppi(ByRef matriceOggetti() As GruppoInt)
        Dim dimensioneMatrice As Integer

        Try
            dimensioneMatrice = 0
            If Not IsNothing(matriceOggetti) Then dimensioneMatrice = UBound(matriceOggetti) + 1
            ReDim Preserve matriceOggetti(dimensioneMatrice)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The same shift-and-shrink removal as the sector version, including Nothing when the last
    ''' element goes.
    ''' </summary>
    Private Sub rimuoviElementoMatriceGruppi(ByRef matriceOggetti() As GruppoInt, ByVal indiceElemento As Integer)
        Dim i As Integer

        Try
            If Not IsNothing(matriceOggetti) Then
                If indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti) Then
                    If UBound(matriceOggetti) > 0 Then
                        For i = indiceElemento To UBound(matriceOggetti) - 1
                            matriceOggetti(i) = matriceOggetti(i + 1)
                        Next
                        ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                    Else
                        matriceOggetti = Nothing
                    End If
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The same growth-by-one logic as the sector version, for CategoriaInt.
    ''' </summary>
    Private Sub aggiungiElementoMatriceCategorie(ByRef matriceOggetti() As CategoriaInt)
        Dim dimensioneMatrice As Integer

        Try
            dimensioneMatrice = 0
            If Not IsNothing(matriceOggetti) Then dimensioneMatrice = UBound(matriceOggetti) + 1
            ReDim Preserve matriceOggetti(dimensioneMatrice)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The same shift-and-shrink removal as the sector version, for CategoriaInt.
    ''' </summary>
    Private Sub rimuoviElementoMatriceCategorie(ByRef matriceOggetti() As CategoriaInt, ByVal indiceElemento As Integer)
        Dim i As Integer

        Try
            If Not IsNothing(matriceOggetti) Then
                If indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti) Then
                    If UBound(matriceOggetti) > 0 Then
                        For i = indiceElemento To UBound(matriceOggetti) - 1
                            matriceOggetti(i) = matriceOggetti(i + 1)
                        Next
                        ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                    Else
                        matriceOggetti = Nothing
                    End If
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The same growth-by-one logic as the sector version, used by CaricaListaAliquote.
    ''' </summary>
    Private Sub aggiungiElementoMatriceAliquote(ByRef matriceOggetti() As AliquotaInt)
        Dim dimensioneMatrice As Integer

        Try
            dimensioneMatrice = 0
            If Not IsNothing(matriceOggetti) Then dimensioneMatrice = UBound(matriceOggetti) + 1
            ReDim Preserve matriceOggetti(dimensioneMatrice)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The same shift-and-shrink removal as the sector version, for AliquotaInt.
    ''' </summary>
    Private Sub rimuoviElementoMatriceAliquote(ByRef matriceOggetti() As AliquotaInt, ByVal indiceElemento As Integer)
        Dim i As Integer

        Try
            If Not IsNothing(matriceOggetti) Then
                If indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti) Then
                    If UBound(matriceOggetti) > 0 Then
                        For i = indiceElemento To UBound(matriceOggetti) - 1
                            matriceOggetti(i) = matriceOggetti(i + 1)
                        Next
                        ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                    Else
                        matriceOggetti = Nothing
                    End If
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

End Class
