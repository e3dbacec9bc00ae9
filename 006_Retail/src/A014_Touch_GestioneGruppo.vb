' A dialog for editing one touch-screen group slot: it shows the slot number, description and
' default flag, and lets the user insert, update, delete or move a group into that slot. The
' constructor sizes and places the form, attaches it to an optional MDI parent and builds the
' rescaler. It then stores the group values and calls VisualizzaInformazioniPulsante, which picks
' insert or update mode from whether the description is empty. Each button handler calls one of
' four database helpers and then closes the form. Each helper opens its own connection, runs a
' stored procedure through EseguiSPInTransazione and always destroys the connection in Finally.
Imports System.Data.SqlClient

Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneDB
Imports ElriTor.GestioneFiles
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneMemoria
Imports ElriTor.Retail__Impostazioni
Imports ElriTor.Generale
Imports ElriTor.AppParameters


Public Class A014_Touch_GestioneGruppo

#Region "COSTANTI"
    Const NOMEFORM As String = "A014_Touch_GestioneGruppo"

    Const MSGPREFX As String = "XXXX"

#End Region

#Region "DICHIARAZIONI"

    ''' <summary>
    ''' Created in the constructor and disposed in Me_FormClosed, so it lives exactly as long as the
    ''' open form.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    Dim _contenitoreMDI As System.Windows.Forms.Form = Nothing
    Dim _chiamante As Object = Nothing

    ''' <summary>
    ''' Extra vertical and horizontal offset added to the title height and border width given to the
    ''' rescaler; forced to zero when there is no MDI container.
    ''' </summary>
    Dim _offsetMDIX As Decimal = 0
    Dim _offsetMDIY As Decimal = 0

    Private _numeroGruppo As Byte = 0
    ''' <summary>
    ''' An empty description means the slot holds no group yet. That switches the dialog into insert
    ''' mode, both on screen and when saving.
    ''' </summary>
    Private _descrizioneGruppo As String = ""
    Private _isPredefinito As Boolean = False
    ''' <summary>
    ''' Number of the group currently shown by the caller; zero means none, which hides the move
    ''' button.
    ''' </summary>
    Private _numeroGruppoVisualizzato As Byte = 0

#End Region
    ''' <summary>
    ''' InitializeComponent must run first, because the size, font, rescaler and texts below all act
    ''' on the designer-created controls.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal numeroGruppo As Byte, ByVal descrizioneGruppo As String, ByVal isPredefinito As Boolean, ByVal numeroGruppoVisualizzato As Byte)

        Try

            InitializeComponent()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            '-------------------------------------------------------------------------------
            With Me

                .Width = 415
                .Height = 170
                .Font = New System.Drawing.Font(MyClass.Font.FontFamily, CType(8.25D, Single), MyClass.Font.Style)

                'Gestione prima visualizzazione: se definita la x e la y
                .Location = New System.Drawing.Point(304, 284)

                ' Without an MDI container the offsets are reset, so the rescaler gets only the
                ' global scaling values. With a container and offsetMDIY = 20, the title height
                ' passed becomes _VG_SCALING_titoloHeightFTW + 20.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With


            '------------------------------------------------------------------------

            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 415, 170)


            'Carica le eventuali immagini
            Call CaricaImmagini()

            'Carica e traduce i testi
            Call CaricaTesti()


            Const _NOME_SUB As String = "New"

            If _VG_errMode = Values.ErrorMode.DEBUG Then

            End If


            ' The group values are stored only after the layout and texts are set up, but they
            ' must be in place before VisualizzaInformazioniPulsante reads them.
            With Me

                ._numeroGruppo = numeroGruppo
                ._descrizioneGruppo = descrizioneGruppo
                ._isPredefinito = isPredefinito
                ._numeroGruppoVisualizzato = numeroGruppoVisualizzato
            End With

            Call VisualizzaInformazioniPulsante()

        Catch ex As Exception

            ' Any exception during construction is shown and swallowed, so the caller still gets a
            ' form object, possibly only partly set up.
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub
    Private Sub CaricaImmagini()

        Try

            With Me


            End With

        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Sets only the window caption; the leading spaces are part of the shown title.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me

                .Text = "   Impostazioni Gruppo Touch"


            End With
        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try


        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescaler, then asks Clean_GC to free memory. A False result is turned into an
    ''' exception so it is reported through the same MSG_ERR path.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            Const _NOME_SUB As String = "Me_FormClosed"


            With Me

                ' If construction failed before the rescaler was created, this call throws and
                ' Clean_GC is skipped; the error is still reported below.
                ._CLSrescaleForm.Dispose()
                ._CLSrescaleForm = Nothing


            End With


            If Not (Clean_GC()) Then
                Throw New Exception(Libreria_Impostazioni.ERROR_CLEAR_HM)
            End If


        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without touching the database.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try

            With Me

                Call .Close()

            End With
        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub
    ''' <summary>
    ''' Fills the controls from the stored fields and chooses the mode. If the description is, for
    ''' example, "Bevande", the button reads "Aggiorna", delete is shown and move is hidden. With an
    ''' empty description, slot 5 and a displayed group 3, the button reads "Inserisci", move is
    ''' shown and the text box is prefilled with "GRUPPO 5".
    ''' </summary>
    Private Sub VisualizzaInformazioniPulsante()

        Try


            Const _NOME_SUB As String = "VisualizzaInformazioniPulsante"

            With Me

                ._lblGruppoNumero.Text = "GRUPPO " & ._numeroGruppo.ToString
                ._txtDescrizione.Text = ._descrizioneGruppo
                ._chkPredefinito.Checked = ._isPredefinito

                If Not (._descrizioneGruppo = "") Then
                    ._bnInserisce.Text = "Aggiorna"
                    ._bnElimina.Visible = True
                    ._bnSposta.Visible = False
                Else
                    ._bnInserisce.Text = "Inserisci"
                    ._bnElimina.Visible = False
                    ' Move is offered only for an empty slot when the caller has a group on
                    ' display to move into it.
                    If ._numeroGruppoVisualizzato <> 0 Then
                        ._bnSposta.Visible = True
                    Else
                        ._bnSposta.Visible = False
                    End If
                    '-------------------------------
                    ._txtDescrizione.Text = ("GRUPPO " & ._numeroGruppo.ToString)

                End If
            End With
        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' The branch between update and insert uses the original _descrizioneGruppo, not the edited
    ''' text box. An existing group therefore stays in update mode even if its text is changed.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click

        Try


            Const _NOME_SUB As String = "_bnInserisce_Click"

            With Me

                ' A description made only of spaces is rejected. Valid text is sent untrimmed,
                ' with any leading or trailing spaces.
                If ._txtDescrizione.Text.Trim = "" Then
                    Call MSG_INFO("La descrizione del gruppo deve essere valorizzata", True)
                    ._txtDescrizione.Focus()
                    Exit Sub
                End If

                If Not (._descrizioneGruppo = "") Then
                    ' Radice and Azienda are upper-cased before being sent; Postazione is passed
                    ' unchanged.
                    Call Update_GruppoTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, ._numeroGruppo, ._txtDescrizione.Text, ._chkPredefinito.Checked)
                    ' The helper reports its own errors and returns normally, so the form closes
                    ' whether or not the procedure succeeded.
                    .Close()
                Else
                    Call Insert_GruppoTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, ._numeroGruppo, ._txtDescrizione.Text, ._chkPredefinito.Checked)
                    .Close()
                End If
            End With

        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click

        Try


            Const _NOME_SUB As String = "_bnElimina_Click"

            With Me

                ' Nothing is deleted unless the user confirms; declining leaves the form open.
                If MSG_QUESTION("Eliminare il gruppo e tutti i pulsanti contenuti?", True) Then
                    Call Delete_GruppoTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, ._numeroGruppo)
                    .Close()
                End If
            End With

        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    Private Sub _bnSposta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnSposta.Click
        Try


            Const _NOME_SUB As String = "_bnSposta_Click"

            With Me

                If MSG_QUESTION("Spostare il gruppo attualmente visualizzato in questa posizione?", True) Then
                    ' Passes this slot as @NUMGRUPPO and the displayed group as @NUMGRUPPOTOMOVE.
                    Call Move_GruppoTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, ._numeroGruppo, ._numeroGruppoVisualizzato)
                    .Close()
                End If
            End With

        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the description and default flag of an existing group, keyed by client, company,
    ''' workstation and slot number.
    ''' </summary>
    Private Sub Update_GruppoTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal descrizione As String, ByVal isPredefinito As Boolean)


        Const _NOME_SUB As String = "Update_GruppoTouch"


        ' Declared outside the Try so the Finally block can always reach and destroy it, even when
        ' Open fails.
        Dim myConnSQL As SqlConnection = New SqlConnection


        Try

            myConnSQL.ConnectionString = getStringConnection(Values.Applicativo.Locale)

            myConnSQL.Open()

            ' VB array bounds are upper bounds, so mPars(5) holds six parameters, indices 0 to 5.
            Dim mPars(5) As SqlParameter


            ' Client and company codes are sent as NChar(3) and the workstation code as NChar(10).
            mPars(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            mPars(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            mPars(2) = GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            mPars(3) = GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            mPars(4) = GetPar__IN("@DESCRIZIONE", descrizione, SqlDbType.NVarChar, 100)
            ' The Boolean flag is sent with TinyInt type, the same type used for the group number.
            mPars(5) = GetPar__IN("@PREDEFINITO", isPredefinito, SqlDbType.TinyInt, 0)

            Const SP_GRUPPO_UPDATE As String = "SP_TOUCH_G_UPDATE_GRUPPO"

            Call EseguiSPInTransazione(myConnSQL, Nothing, SP_GRUPPO_UPDATE, mPars, 0)

        Catch ex As Exception

            ' Errors are shown here and not rethrown, so the calling handler cannot tell failure
            ' from success.
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally

            Call DestroyConnection(myConnSQL)

        End Try

    End Sub

    ''' <summary>
    ''' Same parameters and flow as Update_GruppoTouch; only the stored procedure name differs.
    ''' </summary>
    Private Sub Insert_GruppoTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal descrizione As String, ByVal isPredefinito As Boolean)


        Const _NOME_SUB As String = "Insert_GruppoTouch"


        Dim myConnSQL As SqlConnection = New SqlConnection


        Try

            myConnSQL.ConnectionString = getStringConnection(Values.Applicativo.Locale)

            myConnSQL.Open()

            Dim mPars(5) As SqlParameter


            mPars(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            mPars(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            mPars(2) = GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            mPars(3) = GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            mPars(4) = GetPar__IN("@DESCRIZIONE", descrizione, SqlDbType.NVarChar, 100)
            mPars(5) = GetPar__IN("@PREDEFINITO", isPredefinito, SqlDbType.TinyInt, 0)

            Const SP_GRUPPO_INSERT As String = "SP_TOUCH_G_INSERT_GRUPPO"

            Call EseguiSPInTransazione(myConnSQL, Nothing, SP_GRUPPO_INSERT, mPars, 0)

        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally

            Call DestroyConnection(myConnSQL)

        End Try

    End Sub

    ''' <summary>
    ''' Needs only the four key parameters; mPars(3) gives indices 0 to 3. The stored procedure
    ''' decides what is removed beyond the group row.
    ''' </summary>
    Private Sub Delete_GruppoTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte)


        Const _NOME_SUB As String = "Delete_GruppoTouch"


        Dim myConnSQL As SqlConnection = New SqlConnection


        Try

            myConnSQL.ConnectionString = getStringConnection(Values.Applicativo.Locale)

            myConnSQL.Open()

            Dim mPars(3) As SqlParameter

            mPars(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            mPars(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            mPars(2) = GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            mPars(3) = GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)

            Const SP_GRUPPO_DELETE As String = "SP_TOUCH_G_DELETE_GRUPPO"

            Call EseguiSPInTransazione(myConnSQL, Nothing, SP_GRUPPO_DELETE, mPars, 0)

        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally

            Call DestroyConnection(myConnSQL)

        End Try

    End Sub

    ''' <summary>
    ''' Five parameters (mPars(4), indices 0 to 4). The extra one identifies the displayed group
    ''' that the procedure moves into slot numeroGruppo.
    ''' </summary>
    Private Sub Move_GruppoTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal numeroGruppoVisualizzato As Byte)


        Const _NOME_SUB As String = "Move_GruppoTouch"


        Dim myConnSQL As SqlConnection = New SqlConnection


        Try

            myConnSQL.ConnectionString = getStringConnection(Values.Applicativo.Locale)

            myConnSQL.Open()

            Dim mPars(4) As SqlParameter


            mPars(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            mPars(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            mPars(2) = GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            mPars(3) = GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            mPars(4) = GetPar__IN("@NUMGRUPPOTOMOVE", numeroGruppoVisualizzato, SqlDbType.TinyInt, 0)


            Const SP_GRUPPO_MOVE As String = "SP_TOUCH_G_MOVE_GRUPPO"

            Call EseguiSPInTransazione(myConnSQL, Nothing, SP_GRUPPO_MOVE, mPars, 0)

        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally

            ' Runs on both success and failure, so no connection is left open by a move.
            Call DestroyConnection(myConnSQL)

        End Try

    End Sub
End Class
