' Dialog for one touch-map slot: it creates, renames, deletes or moves a map group by running
' stored procedures on the MAPPATOUCH connection. The constructor stores the slot state passed in
' by the caller. VisualizzaInformazioniPulsante then picks the mode from the stored description: a
' non-empty one means an existing map (update or delete), an empty one a free slot (insert, or
' move the displayed map here). Each button handler calls one database method, which sets the
' shared _esitoDB flag. The form closes only when that flag reports success, so a failed procedure
' leaves the dialog open to try again.
Imports System.Data.SqlClient
Imports ElriTor
Imports System.ComponentModel

Public Class A181_MapTouch_GestioneGruppo

#Region " Dichiarazioni "

    'Gestione Ridimensionamento
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing 'Oggetto di ridimensionamento automatico

    'Costanti
    Private Const NOMEFORM As String = "A181_MapTouch_GestioneGruppo" 'Nome del form
    Private Const MSGPREFX As String = "XXXX"

    'Form
    Private _contenitoreMDI As Form = Nothing

    'Chiamante
    Private _chiamante As Object = Nothing

    'Offset MDI
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    'Variabili form
    Private _numeroGruppo As Byte = 0
    ''' <summary>
    ''' Description received from the caller; empty marks a free slot and decides both the button
    ''' layout and whether saving updates or inserts. It is never changed while the user edits the
    ''' text box.
    ''' </summary>
    Private _descrizioneGruppo As String = ""
    Private _isPredefinito As Boolean = False
    ''' <summary>
    ''' Number of the map currently shown by the caller; zero keeps the move button hidden, and any
    ''' other value is sent to the move procedure as the map to relocate.
    ''' </summary>
    Private _numeroGruppoVisualizzato As Byte = 0
    ''' <summary>
    ''' Set by each database method: True when its stored procedure ran without error.
    ''' </summary>
    Private _esitoDB As Boolean = True

#End Region

    ''' <summary>
    ''' Builds the dialog in a fixed order: size, font and MDI parenting first, then the rescaler,
    ''' then the texts, and last the slot fields and button layout. An error at any step is reported
    ''' and swallowed, so the form can still be shown partly initialised.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal numeroGruppo As Byte, ByVal descrizioneGruppo As String, ByVal isPredefinito As Boolean, ByVal numeroGruppoVisualizzato As Byte)

        Try

            InitializeComponent()

            'Il chiamante è necessario
            _chiamante = chiamante
            ' The container and offsets must be stored before the With block below, which reads
            ' them back through Me to decide on MDI parenting.
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            'Dimensioni della form
            With Me
                ' 415 x 170 is repeated as the last two rescaler arguments below; keep the two
                ' pairs in step when resizing the form.
                .Width = 415
                .Height = 170
                .Font = New System.Drawing.Font(.Font.FontFamily, CSng(8.25D), .Font.Style)

                'Posizione della form
                .Location = New System.Drawing.Point(304, 284)

                'Verifica se il contenitore esiste
                If Not IsNothing(._contenitoreMDI) Then

                    'Metto in MDI la pagina
                    .MdiParent = ._contenitoreMDI

                Else

                    'Valorizzo gli offset MDI a 0
                    ._offsetMDIX = 0
                    ' Without an MDI parent the offsets are zeroed before the rescaler reads them;
                    ' for example an offsetMDIY of 20 then contributes 0, leaving only
                    ' _VG_SCALING_titoloHeightFTW as the title height.
                    ._offsetMDIY = 0

                End If

            End With

            'Ridimensionatore automatico
            '(appena prima del caricamento)
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 415, 170)

            'Caricamento animazioni
            CaricaImmagini()

            'Caricamento testi
            CaricaTesti()

            If _VG_errMode = Values.ErrorMode.DEBUG Then
            End If

            'Inizializzo le variabili locali
            With Me
                ' The slot fields are assigned only here, after the texts are loaded, and must be
                ' set before VisualizzaInformazioniPulsante, which reads all four of them.
                ._numeroGruppo = numeroGruppo
                ._descrizioneGruppo = descrizioneGruppo
                ._isPredefinito = isPredefinito
                ._numeroGruppoVisualizzato = numeroGruppoVisualizzato
            End With

            'Visualizzo informazioni particolari
            VisualizzaInformazioniPulsante()

        Catch ex As Exception

            'Segnalo l'errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

#Region " Gestione Forms "

    Private Sub CaricaImmagini()

        Try

            With Me

            End With

        Catch ex As Exception

            'Segnalo l'errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Sets only the window title; the leading spaces are part of the caption.
    ''' </summary>
    Private Sub CaricaTesti()

        Try

            With Me
                .Text = "   Impostazioni Mappa Touch"
            End With

        Catch ex As Exception

            'Segnalo l'errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try

        Catch ex As Exception

            'Segnalo l'errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Releases the rescaler and then asks GestioneMemoria for a cleanup; a False result is turned
    ''' into an exception so it is shown through the same error report as any other failure.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try

            'Ridimensionatore automatico
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            'Provo a ripulire la memoria manualmente
            If Not GestioneMemoria.Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception

            'Segnalo l'errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click

        Try

            'Chiudo la form
            Close()

        Catch ex As Exception

            'Segnalo l'errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Fills the controls from the slot fields and chooses the mode. Example: slot 3, empty
    ''' description, displayed map 5 gives label and text "MAPPA 3", button "Inserisci", delete
    ''' hidden and move visible; with description "Sala" the button reads "Aggiorna", delete shows
    ''' and move hides.
    ''' </summary>
    Private Sub VisualizzaInformazioniPulsante()

        Try

            _lblGruppoNumero.Text = "MAPPA " & _numeroGruppo.ToString()
            _txtDescrizione.Text = _descrizioneGruppo
            _chkPredefinito.Checked = _isPredefinito

            If _descrizioneGruppo <> "" Then
                _bnInserisce.Text = "Aggiorna"
                _bnElimina.Visible = True
                _bnSposta.Visible = False
            Else
                _bnInserisce.Text = "Inserisci"
                _bnElimina.Visible = False

                ' Move is offered only when the caller has a map displayed that could be brought
                ' into this free slot.
                If _numeroGruppoVisualizzato <> 0 Then
                    _bnSposta.Visible = True
                Else
                    _bnSposta.Visible = False
                End If

                ' A free slot gets a default description so it can be inserted without typing;
                ' this overwrites the empty text set above.
                _txtDescrizione.Text = "MAPPA " & _numeroGruppo.ToString()

            End If

        Catch ex As Exception

            'Segnalo l'errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Saves the slot: the stored description, not the text box, decides between update and insert,
    ''' so a map that already had a name is always updated, whatever the user types.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click

        Try

            'Se la mappa non ha descrizione non la inserisco
            If _txtDescrizione.Text.Trim() = "" Then

                ' The check keeps an empty or blank-only name from reaching either procedure.
                VisualizzazioneMessaggi.MSG_INFO("La descrizione della mappa deve essere valorizzata", True)

                _txtDescrizione.Focus()

                ' Exit Try leaves the handler without touching the database, so the form stays
                ' open with focus on the empty field.
                Exit Try

            End If

            If _descrizioneGruppo <> "" Then

                ' The database methods show their own errors; the form closes only when the
                ' procedure ran.
                Update_GruppoTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _numeroGruppo, _txtDescrizione.Text, _chkPredefinito.Checked)

                'Comunico al chiamante di appioppare un refresh della visualizzazione
                If _esitoDB Then Close()

            Else

                ' The description goes to the procedure as typed, surrounding spaces included;
                ' only the emptiness check above uses Trim.
                Insert_GruppoTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _numeroGruppo, _txtDescrizione.Text, _chkPredefinito.Checked)

                'Comunico al chiamante di appioppare un refresh della visualizzazione
                If _esitoDB Then Close()

            End If

        Catch ex As Exception

            'Segnalo l'errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click

        Try

            ' The delete runs only on a confirmed question; a refusal leaves the form open and the
            ' data untouched.
            If VisualizzazioneMessaggi.MSG_QUESTION("Eliminare la mappa e tutti i tavoli contenuti?", True) = True Then

                Delete_GruppoTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _numeroGruppo)

                'Comunico al chiamante di appioppare un refresh della visualizzazione
                If _esitoDB Then Close()

            End If

        Catch ex As Exception

            'Segnalo l'errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    Private Sub _bnSposta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnSposta.Click

        Try

            If VisualizzazioneMessaggi.MSG_QUESTION("Spostare la mappa attualmente visualizzata in questa posizione?", True) = True Then

                ' Reachable only from a free slot with a non-zero displayed map: _numeroGruppo is
                ' the destination and _numeroGruppoVisualizzato the map to move.
                Move_GruppoTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _numeroGruppo, _numeroGruppoVisualizzato)

                'Comunico al chiamante di appioppare un refresh della visualizzazione
                If _esitoDB Then Close()

            End If


        Catch ex As Exception

            'Segnalo l'errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Updates the description and default flag of an existing slot. _esitoDB is cleared first and
    ''' set only after the procedure call returns. Any exception from opening the connection,
    ''' building parameters or running the procedure therefore leaves it False for the click
    ''' handler.
    ''' </summary>
    Private Sub Update_GruppoTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal descrizione As String, ByVal isPredefinito As Boolean)

        Dim connessione As New System.Data.SqlClient.SqlConnection
        _esitoDB = False

        Try

            'Apro la connessione
            connessione.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.MAPPATOUCH)
            connessione.Open()

            ' VB array bounds are inclusive, so a bound of 4 gives the five slots 0 to 4 filled
            ' below.
            Dim parSTOREDARTCOL(4) As SqlParameter

            parSTOREDARTCOL(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            parSTOREDARTCOL(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            parSTOREDARTCOL(2) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            parSTOREDARTCOL(3) = GestioneDB.GetPar__IN("@DESCRIZIONE", descrizione, SqlDbType.NVarChar, 100)
            ' The Boolean default flag is handed to GetPar__IN with the TinyInt type, the same
            ' type used for the group number.
            parSTOREDARTCOL(4) = GestioneDB.GetPar__IN("@PREDEFINITO", isPredefinito, SqlDbType.TinyInt, 0)

            Dim transazione As SqlClient.SqlTransaction

            ' No transaction is opened here; Nothing is passed and the helper runs the procedure
            ' with it as it sees fit.
            transazione = Nothing

            GestioneDB.EseguiSPInTransazione(connessione, transazione, "SP_MAP_TOUCH_G_UPDATE_GRUPPO", parSTOREDARTCOL, 0)
            _esitoDB = True

        Catch ex As Exception

            'Segnalo l'errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally
            ' Runs on success and failure alike, so the connection is released even when Open
            ' throws.
            GestioneDB.DestroyConnection(connessione)
        End Try

    End Sub

    ''' <summary>
    ''' Same sequence and the same five parameters as Update_GruppoTouch, calling the insert
    ''' procedure for a free slot.
    ''' </summary>
    Private Sub Insert_GruppoTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal descrizione As String, ByVal isPredefinito As Boolean)

        Dim connessione As New System.Data.SqlClient.SqlConnection
        _esitoDB = False

        Try

            'Apro la connessione
            connessione.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.MAPPATOUCH)
            connessione.Open()

            Dim parSTOREDARTCOL(4) As SqlParameter

            parSTOREDARTCOL(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            parSTOREDARTCOL(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            parSTOREDARTCOL(2) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            parSTOREDARTCOL(3) = GestioneDB.GetPar__IN("@DESCRIZIONE", descrizione, SqlDbType.NVarChar, 100)
            parSTOREDARTCOL(4) = GestioneDB.GetPar__IN("@PREDEFINITO", isPredefinito, SqlDbType.TinyInt, 0)

            Dim transazione As SqlClient.SqlTransaction

            transazione = Nothing

            GestioneDB.EseguiSPInTransazione(connessione, transazione, "SP_MAP_TOUCH_G_INSERT_GRUPPO", parSTOREDARTCOL, 0)
            _esitoDB = True

        Catch ex As Exception

            'Segnalo l'errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally
            GestioneDB.DestroyConnection(connessione)
        End Try

    End Sub

    ''' <summary>
    ''' Sends only the three key parameters, hence the array bound of 2 giving three slots; _esitoDB
    ''' is cleared and set exactly as in the other database methods.
    ''' </summary>
    Private Sub Delete_GruppoTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte)

        Dim connessione As New System.Data.SqlClient.SqlConnection
        _esitoDB = False

        Try

            'Apro la connessione
            connessione.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.MAPPATOUCH)
            connessione.Open()

            Dim parSTOREDARTCOL(2) As SqlParameter

            parSTOREDARTCOL(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            parSTOREDARTCOL(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            parSTOREDARTCOL(2) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)

            Dim transazione As SqlClient.SqlTransaction

            transazione = Nothing

            GestioneDB.EseguiSPInTransazione(connessione, transazione, "SP_MAP_TOUCH_G_DELETE_GRUPPO", parSTOREDARTCOL, 0)
            _esitoDB = True

        Catch ex As Exception

            'Segnalo l'errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally
            GestioneDB.DestroyConnection(connessione)
        End Try

    End Sub

    Private Sub Move_GruppoTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal numeroGruppoVisualizzato As Byte)

        Dim connessione As New System.Data.SqlClient.SqlConnection
        _esitoDB = False

        Try

            'Apro la connessione
            connessione.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.MAPPATOUCH)
            connessione.Open()

            Dim parSTOREDARTCOL(3) As SqlParameter

            parSTOREDARTCOL(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            parSTOREDARTCOL(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            parSTOREDARTCOL(2) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            parSTOREDARTCOL(3) = GestioneDB.GetPar__IN("@NUMGRUPPOTOMOVE", numeroGruppoVisualizzato, SqlDbType.TinyInt, 0)

            Dim transazione As SqlClient.SqlTransaction

            transazione = Nothing

            GestioneDB.EseguiSPInTransazione(connessione, transazione, "SP_MAP_TOUCH_G_MOVE_GRUPPO", parSTOREDARTCOL, 0)
            _esitoDB = True

        Catch ex As Exception

            'Segnalo l'errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally
            GestioneDB.DestroyConnection(connessione)
        End Try

    End Sub

#End Region

End Class
