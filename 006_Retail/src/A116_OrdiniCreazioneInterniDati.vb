' A small dialog for entering the quantity of one internal-order article, opened either to add it
' or to change or remove a row it already has. The constructor's mode flag picks the caption of
' the confirm button, and the confirm handler later decides between the insert and update stored
' procedures by comparing that caption with the same localized strings. The numeric keypad dialog
' reports back through events into two buffer fields, which its button handler reads after the
' modal call returns. Update and delete then push the result to the calling form, which must be an
' A115_OrdiniCreazioneInterni.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports ElriTor

Public Class A116_OrdiniCreazioneInterniDati
#Region " Declare "
    Const NOMEFORM As String = "A116_OrdiniCreazioneInterniDati"
    Const MSGPREFX As String = "0021"

    'gestione resize automatico e log
    Dim _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' Calling form: after a successful update it receives the new quantity, and after a delete it
    ''' is told to drop the current grid row.
    ''' </summary>
    Dim _chiamante As Object = Nothing
    Dim _offsetMDIX As Decimal = 0
    Dim _offsetMDIY As Decimal = 0

    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing                  'per il ridimensionamento automatico

    ''' <summary>
    ''' connessione al dB
    ''' </summary>
    ''' <remarks></remarks>
    Dim _conn As SqlClient.SqlConnection
#End Region

#Region " NEW "
    ''' <summary>
    ''' The article object is kept in _article and supplies every key and descriptive value sent to
    ''' the stored procedures; its Qta fills the text box.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal,
                   ByVal modoInserimento As Boolean, ByVal articoloOrdiniInterni As ElriTor.Values.ArticoliOrdiniInterni)
        MyBase.New()

        Try
            InitializeComponent()

            _chiamante = chiamante

            'gestione resize automatico e log
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            'dimensionamento form
            With Me

                ' These 260 x 150 values match the design size given to the rescaler below, so the
                ' two must change together.
                .Width = 260
                .Height = 150
                .Font = New Drawing.Font(.Font.FontFamily, 8.25D, .Font.Style)
                .Location = New Point(383, 294)

                'apertura modale al centro del pannello
                If Not (IsNothing(._contenitoreMDI)) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without an MDI container the offsets are zeroed, so the rescaler adds
                    ' nothing to the title height and border width.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            'dimensionamento finestra automatico e log
            Me._CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, 260, 150)

            CaricaImmagini()
            ' CaricaTesti sets a generic caption on the confirm button, so it must run before the
            ' mode block below, which overwrites that caption with the text the confirm handler
            ' tests for.
            CaricaTesti()

            'visualizzazione errori
            If Libreria_Impostazioni._VG_errMode = 144 Then
            End If

            If modoInserimento Then
                Me._bnAnnulla.Enabled = True
                Me._bnInserisce.Enabled = True
                Me._bnTastierino.Enabled = True
                ' This caption is the only record of the mode: _bnInserisce_Click compares it with
                ' the same key to choose insert over update.
                Me._bnInserisce.Text = _DG("00210501")

                Me._bnElimina.Enabled = False
            Else
                Me._bnAnnulla.Enabled = True
                Me._bnInserisce.Enabled = True
                Me._bnTastierino.Enabled = True
                Me._bnInserisce.Text = _DG("00210502")

                Me._bnElimina.Enabled = True
            End If

            Me._article = articoloOrdiniInterni

            Me._txtQta.Text = _article.Qta
            ' With clean set to False only the focus moves to the quantity box; the value just
            ' loaded is kept.
            Me.Clear(Me._txtQta, False)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region " Load Immagini e Testi "
    Private Sub CaricaImmagini()
        Try
            With Me

            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            'la descrizione del form
            With Me
                .Text = "   " + _DG("00210001")

                ._lblQta.Text = _DG("00210002")

                ._bnTastierino.Text = _DG("00210003")
                ._bnInserisce.Text = _DG("00210004")
                ._bnAnnulla.Text = _DG("00210005")
                ._bnElimina.Text = _DG("00210006")

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region " gestione form "
    ''' <summary>
    '''       La vera e propria _closing (il primo evento generato sulla distruzione di questo form) è nel padre, 
    '''       perché questo viene distrutto prima della restituzione dell'oggetto stesso al padre.
    ''' Quindi, per distruggere l'oggetto, programmare il padre nella "FinestraSubMDIChildrenClosing"
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            'dimensionamento finestra automatico e log
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            If Not (GestioneMemoria.Clean_GC) Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region " gestione legata al form "
    Private Sub _bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    'La procedura serve per ripulire gli input e predisporre il controllo a ricevere nuovi input.
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then
            ClearInput(Me)
        End If

        startObject.Focus()
    End Sub
#End Region

#Region "Tastierino"
    Friend WithEvents _tastNum As TastierinoNumericoNEW

    ''' <summary>
    ''' Filled by the keypad's valoreConfermato event during the modal call and read once ShowDialog
    ''' returns.
    ''' </summary>
    Private _bufferTastierino As Decimal
    ''' <summary>
    ''' Set only by the keypad's annullamento event; it tells the button handler to discard the
    ''' buffered value.
    ''' </summary>
    Private _bufferAnnulloTastierino As Boolean

#Region "Ricezione Tastierino"

    Public Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            Me._bufferTastierino = valore
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Public Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Public Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            Me._bufferAnnulloTastierino = True
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Shows the keypad modally and writes its result into the quantity box, restoring the previous
    ''' text when nothing is entered.
    ''' </summary>
    Private Sub _bnTastierino_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnTastierino.Click
        Try
            Dim BufferPreTastierino = Me._txtQta.Text

            ' The box is emptied first so that a cancelled entry leaves it blank, which the check
            ' below uses to restore the old text. For example, old "5" and a cancelled keypad give
            ' "" and then "5" again, while a confirmed 3 gives "3".
            Me._txtQta.Text = ""

            ' Both buffers are reset before each opening; if the keypad closes without raising
            ' either event, the box receives "0".
            Me._bufferTastierino = 0
            Me._bufferAnnulloTastierino = False


            Me._tastNum = New TastierinoNumericoNEW(Me.ParentForm, _DG("00210503"), 1, False, True, False, 2, True)
            Me._tastNum.ShowDialog()
            Me._tastNum = Nothing ' distruggo

            If Not Me._bufferAnnulloTastierino Then
                Me._txtQta.Text = Me._bufferTastierino.ToString
            End If

            If (Me._txtQta.Text.Equals("")) Then
                Me._txtQta.Text = BufferPreTastierino
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region " check variabili "
    ''' <summary>
    ''' Returns True when the quantity is invalid, after showing the error and refocusing the box.
    ''' "abc" fails the numeric test, "0" or "-2" fail the positive test, and "2.5" passes and
    ''' returns False.
    ''' </summary>
    Private Function CheckForQta() As Boolean
        If Not (IsNumeric(Me._txtQta.Text)) Then
            MSG_ERR(_DG("00210504"), True)
            Clear(Me._txtQta, False)
            Return True
        End If

        If (Double.Parse(Me._txtQta.Text) <= 0) Then
            MSG_ERR(_DG("00210505"), True)
            Clear(Me._txtQta, False)
            Return True
        End If

        Return False
    End Function
#End Region

    ''' <summary>
    ''' Opens the connection, validates the quantity, and runs the insert or update chosen from the
    ''' button caption. The Finally block also runs after the early Exit Sub on an invalid quantity.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim errCode As Short = 0
        Try
            'inserisco effettivamente i dati
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            _conn.Open()

            If CheckForQta() Then Exit Sub

            cmd = _conn.CreateCommand()

            ' If the caption matches neither key, no procedure runs, errCode stays 0, and the form
            ' simply closes.
            If Me._bnInserisce.Text = ElriTor.Libreria_Impostazioni._DG("00210501") Then
                InsertQtaForArticolo(cmd, errCode)
            ElseIf Me._bnInserisce.Text = ElriTor.Libreria_Impostazioni._DG("00210502") Then
                UpdateQtaFormArticolo(cmd, errCode)
                ' The caller must be an A115_OrdiniCreazioneInterni, otherwise the cast throws and
                ' the window stays open. This line runs only when the update returned errCode 0.
                If errCode = 0 Then CType(Me._chiamante, A115_OrdiniCreazioneInterni).NewQta = Double.Parse(Me._txtQta.Text)
            End If

            ' Insert and update report failure only through errCode = -1, since they trace the
            ' exception without showing it; the form closes after the message either way.
            If Not (errCode = 0) Then
                MSG_ERR(ElriTor.Libreria_Impostazioni.ERROR_GENERAL, True)
            End If

            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Article being edited, assigned in the constructor before any handler can run.
    ''' </summary>
    Dim _article As ElriTor.Values.ArticoliOrdiniInterni

#Region "Inserisci"
    ''' <summary>
    ''' Sends the article's identifying and descriptive fields, the workstation, the operator and
    ''' the quantity parsed from the box to the insert procedure. CheckForQta has already run, so
    ''' the parse succeeds.
    ''' </summary>
    Private Sub InsertQtaForArticolo(ByVal cmd As SqlClient.SqlCommand, ByRef errCode As Short)
        Try
            With cmd
                .CommandText = "SP_INSERT_ORDINIINTERNIBUFFER"
                .CommandType = CommandType.StoredProcedure

                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@codPostazione", ParameterDirection.Input, ElriTor.AppParameters.Postazione, SqlDbType.NChar, 10)
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@codArticolo", ParameterDirection.Input, Me._article.Codice, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@denominazione", ParameterDirection.Input, Me._article.Denominazione, SqlDbType.VarChar, 100)
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@qta", ParameterDirection.Input, Double.Parse(Me._txtQta.Text), SqlDbType.Float, 0)
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@giacenza", ParameterDirection.Input, Me._article.Giacenza, SqlDbType.Float, 0)
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@confezione", ParameterDirection.Input, Me._article.Confezione, SqlDbType.Bit, 1)
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@azienda", ParameterDirection.Input, Me._article.Azienda, SqlDbType.VarChar, 100)
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@deposito", ParameterDirection.Input, Me._article.Deposito, SqlDbType.VarChar, 200)
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@codartforn", ParameterDirection.Input, Me._article.CodArtFornitore, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@codOperatore", ParameterDirection.Input, ElriTor.Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)

                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ' The exception is traced but not shown; the caller sees only errCode = -1.
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
    End Sub
#End Region

#Region "Modifica"
    ''' <summary>
    ''' Takes the same ten parameters as InsertQtaForArticolo and differs only in the procedure
    ''' called, so a parameter change must be made in both.
    ''' </summary>
    Private Sub UpdateQtaFormArticolo(ByVal cmd As SqlClient.SqlCommand, ByRef errCode As Short)
        Try
            With cmd
                .CommandText = "SP_UPDATE_ORDINIINTERNIBUFFER"
                .CommandType = CommandType.StoredProcedure

                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@codPostazione", ParameterDirection.Input, ElriTor.AppParameters.Postazione, SqlDbType.NChar, 10)
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@codArticolo", ParameterDirection.Input, Me._article.Codice, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@denominazione", ParameterDirection.Input, Me._article.Denominazione, SqlDbType.VarChar, 100)
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@qta", ParameterDirection.Input, Double.Parse(Me._txtQta.Text), SqlDbType.Float, 0)
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@giacenza", ParameterDirection.Input, Me._article.Giacenza, SqlDbType.Float, 0)
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@confezione", ParameterDirection.Input, Me._article.Confezione, SqlDbType.Bit, 1)
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@azienda", ParameterDirection.Input, Me._article.Azienda, SqlDbType.VarChar, 100)
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@deposito", ParameterDirection.Input, Me._article.Deposito, SqlDbType.VarChar, 200)
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@codartforn", ParameterDirection.Input, Me._article.CodArtFornitore, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd, "@codOperatore", ParameterDirection.Input, ElriTor.Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)

                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
    End Sub
#End Region

#Region " delete "
    ''' <summary>
    ''' Removes the article's row for this workstation, using only the workstation and article code,
    ''' with no quantity check.
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim errCode As Short = 0
        Try
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            _conn.Open()

            cmd = _conn.CreateCommand()

            With cmd
                .CommandText = "SP_DELETE_ORDINIINTERNIBUFFER"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@codPostazione", ParameterDirection.Input, ElriTor.AppParameters.Postazione, SqlDbType.NChar, 10)
                AddParameter(cmd, "@codArticolo", ParameterDirection.Input, Me._article.Codice, SqlDbType.NChar, 16)

                .ExecuteNonQuery()
            End With

            ' Reached only after the procedure succeeds; if it throws, the caller's grid is left
            ' untouched and the dialog stays open.
            CType(Me._chiamante, A115_OrdiniCreazioneInterni).CallDeleteCurrentRowOnGrid()

            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ' Runs on success and on failure, so the connection opened above is handed to
            ' CheckConnection in either case.
            CheckConnection(_conn)
        End Try
    End Sub
#End Region

End Class
