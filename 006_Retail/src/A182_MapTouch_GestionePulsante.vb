''' <summary>
''' Edits one touch-map table button, its name (label2) and its shape (tipoTavolo, 1 to 14), with a
''' live preview, then inserts, updates or deletes its row through stored procedures. The
''' constructor sets up scaling and a MapComponent preview inside _PanelForma, then stores the
''' caller's button, group, mode and the fourteen per-shape permission flags, and fills the
''' controls. The name box and the shape arrows write straight into _pulsante, and CHANGE_FORMA
''' resizes and centres the preview from the shape; a resize of the panel calls it too. Saving
''' follows a fixed order: a non-empty name, then SP_MAP_TOUCH_P_CHECK_VALID_NAME, then the shape
''' flag, then the insert or update, and the form closes only when the write succeeds. Each database
''' helper opens its own connection, resets the shared _esitoDB flag to False and sets it True only
''' after the procedure returns, which is how the click handlers tell a refusal apart from a failed
''' call.
''' </summary>
Public Class A182_MapTouch_GestionePulsante

    Const NOMEFORM As String = "A182_MapTouch_GestionePulsante"
    Const MSGPREFX As String = "XXXX" '# MESSAGE PREFIX

    '###############################################################################################
    '################################# GESTIONE RIDIMENSIONAMENTO FORM #############################
    '###############################################################################################
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm

    '###############################################################################################

    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' Reference to the object that opened this form, kept as passed in the constructor.
    ''' </summary>
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Extra horizontal and vertical offsets in pixels that the constructor adds to the scaler's
    ''' border width and title height when the form lives inside an MDI container. They are forced
    ''' to 0 when there is no container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0D
    Private _offsetMDIY As Decimal = 0D

    Private _numeroGruppo As Byte = 1
    ''' <summary>
    ''' True when an existing button is being edited. It switches the main button caption to
    ''' Aggiorna, shows _bnElimina, and makes _bnInserisce_Click call Update_PulsanteTouch instead
    ''' of Insert_PulsanteTouch.
    ''' </summary>
    Private _inAggiornamento As Boolean = False
    ''' <summary>
    ''' Button being edited. label2 is the table name bound to _txtNomeTavolo, tipoTavolo is the
    ''' shape from 1 to 14, and posX/posY are its grid cell, converted to Byte before they go to the
    ''' database.
    ''' </summary>
    Private _pulsante As ElriTor.MapTouch.PULSANTE
    ''' <summary>
    ''' Set by each database helper: True when its stored procedure ran without error.
    ''' </summary>
    Private _esitoDB As Boolean = True

    ''' <summary>
    ''' One permission flag per shape, from 1 to 14, supplied by the caller. Check_Forma_Consentita
    ''' reads them, and a False flag for the current shape blocks saving with the not-enough-space
    ''' message.
    ''' </summary>
    Private _forma_01_OK As Boolean = False
    Private _forma_02_OK As Boolean = False
    Private _forma_03_OK As Boolean = False
    Private _forma_04_OK As Boolean = False
    Private _forma_05_OK As Boolean = False
    Private _forma_06_OK As Boolean = False
    Private _forma_07_OK As Boolean = False
    Private _forma_08_OK As Boolean = False
    Private _forma_09_OK As Boolean = False
    Private _forma_10_OK As Boolean = False
    Private _forma_11_OK As Boolean = False
    Private _forma_12_OK As Boolean = False
    Private _forma_13_OK As Boolean = False
    Private _forma_14_OK As Boolean = False

    Public Sub New(ByVal chiamante As Object, _
                   ByVal contenitoreMDI As System.Windows.Forms.Form, _
                   ByVal offsetMDIX As Decimal, _
                   ByVal offsetMDIY As Decimal, _
                   ByVal numeroGruppo As Byte, _
                   ByVal inAggiornamento As Boolean, _
                   ByVal pulsante As ElriTor.MapTouch.PULSANTE, _
                   ByVal forma_01_OK As Boolean, _
                   ByVal forma_02_OK As Boolean, _
                   ByVal forma_03_OK As Boolean, _
                   ByVal forma_04_OK As Boolean, _
                   ByVal forma_05_OK As Boolean, _
                   ByVal forma_06_OK As Boolean, _
                   ByVal forma_07_OK As Boolean, _
                   ByVal forma_08_OK As Boolean, _
                   ByVal forma_09_OK As Boolean, _
                   ByVal forma_10_OK As Boolean, _
                   ByVal forma_11_OK As Boolean, _
                   ByVal forma_12_OK As Boolean, _
                   ByVal forma_13_OK As Boolean, _
                   ByVal forma_14_OK As Boolean)

        ' Any failure during construction is only shown through MSG_ERR and is not rethrown, so
        ' the caller still receives the form object even when setup stopped part way.
        Try
            '
            ' This call is required by the Windows Form Designer.
            '
            InitializeComponent()

            '
            ' Add any initialization after the InitializeComponent() call.
            '
            _chiamante = chiamante

            ' The offsets must be stored before the With block below, because it may zero them and
            ' the scaler created afterwards reads them. The scaler gets reference size 1024x768,
            ' title height plus _offsetMDIY, border width plus _offsetMDIX, and design size
            ' 596x376.
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' Fixed design size and position. The width and height match the last two arguments
            ' passed to the scaler, which rescales from this layout.
            With Me
                .Width = 596
                .Height = 376
                ' Rebuilds the font at 8.25 points and keeps the current family and style.
                .Font = New System.Drawing.Font(.Font.FontFamily, 8.25D, .Font.Style)
                .Location = New System.Drawing.Point(214, 223)
                '
                If Not IsNothing(._contenitoreMDI) Then
                    ' Makes the form a child window of the supplied container.
                    .MdiParent = ._contenitoreMDI
                Else
                    ' A standalone form has no container chrome to make up for, so the scaler gets
                    ' only the library's title and border values.
                    ._offsetMDIX = 0D
                    ._offsetMDIY = 0D
                End If
            End With

            '
            '###############################################################################################
            '################################# GESTIONE RIDIMENSIONAMENTO FORM #############################
            '###############################################################################################
            '
            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, _
                                                                          1024, _
                                                                          768, _
                                                                          ElriTor.Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                                          ElriTor.Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                                          ElriTor.Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                                          ElriTor.Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                                                          ElriTor.Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                                                          596, _
                                                                          376)
            '
            '###############################################################################################
            '###############################################################################################
            '###############################################################################################
            '
            CaricaImmagini()
            ' Sets the window caption.
            CaricaTesti()

            '
            If ElriTor.Libreria_Impostazioni._VG_errMode = 144 Then
            End If

            ' The preview control is created in code. Every table-colour image and the chair image
            ' come from PictureBox0's background, so all states look alike, and the clock image
            ' comes from PictureBox6. Labels are empty and counters are zero, so only TIPO_TAVOLO
            ' and the size vary later.
            Dim mapcomponent As New ElriTor.MapTouch.MapComponent

            With mapcomponent
                .IMG_TAVOLO_NEUTRO = Me.PictureBox0.BackgroundImage
                .IMG_TAVOLO_BLU = Me.PictureBox0.BackgroundImage
                .IMG_TAVOLO_GIALLO = Me.PictureBox0.BackgroundImage
                .IMG_TAVOLO_ROSSO = Me.PictureBox0.BackgroundImage
                .IMG_TAVOLO_VERDE = Me.PictureBox0.BackgroundImage

                .IMG_SEDIA = Me.PictureBox0.BackgroundImage

                .IMG_CLOCK = Me.PictureBox6.BackgroundImage
                .LABEL1 = ""
                .LABEL2 = ""
                .LABEL3 = ""
                .LABEL4 = ""

                .CLOCKNUMBER = 0
                .TIPO_TAVOLO = 1
                .POSTI_OCCUPATI = 0

                .SELEZIONATO = False
                .STATO_TAVOLO = 0
                .NUMERO_CONTO = 0
                .CODICE_CLIENTE = ""

                .XINGRID = 0
                .YINGRID = 0

                ' Gives the preview the panel's background so only the drawn table stands out.
                .BackColor = Me._PanelForma.BackColor
            End With

            ' The preview has to sit in _PanelForma.Controls before CHANGE_FORMA runs, because
            ' CHANGE_FORMA finds it by scanning that collection.
            Me._PanelForma.Controls.Add(mapcomponent)

            ' Uses the constructor argument, because _pulsante is only assigned a few lines below.
            CHANGE_FORMA(pulsante.tipoTavolo)

            ' Copies the caller's settings into the fields that the click handlers and
            ' Check_Forma_Consentita read later.
            With Me
                ._numeroGruppo = numeroGruppo
                ._inAggiornamento = inAggiornamento
                ._pulsante = pulsante
                ._forma_01_OK = forma_01_OK
                ._forma_02_OK = forma_02_OK
                ._forma_03_OK = forma_03_OK
                ._forma_04_OK = forma_04_OK
                ._forma_05_OK = forma_05_OK
                ._forma_06_OK = forma_06_OK
                ._forma_07_OK = forma_07_OK
                ._forma_08_OK = forma_08_OK
                ._forma_09_OK = forma_09_OK
                ._forma_10_OK = forma_10_OK
                ._forma_11_OK = forma_11_OK
                ._forma_12_OK = forma_12_OK
                ._forma_13_OK = forma_13_OK
                ._forma_14_OK = forma_14_OK
                '
            End With

            ' Must run after _pulsante and _inAggiornamento are assigned. Putting the name into
            ' _txtNomeTavolo raises TextChanged, and NomeTavoloChanged then copies that same text
            ' back into label2.
            VisualizzaInformazioniPulsante()

            ' Puts the focus in the name box so the user can type at once.
            Me.ActiveControl = Me._txtNomeTavolo

        Catch ex As Exception
            Call ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                                             String.Empty, _
                                                                                             String.Empty, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errMode), _
                                             True)
        End Try
    End Sub
    Private Sub CaricaImmagini()
        Try

            With Me
                '
            End With
            '
        Catch ex As Exception
            Call ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                                             String.Empty, _
                                                                                             String.Empty, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errMode), _
                                             True)
        End Try
    End Sub
    ''' <summary>
    ''' The leading spaces are part of the caption as it is displayed.
    ''' </summary>
    Private Sub CaricaTesti()
        Try

            With Me
                .Text = "   Impostazioni Tavolo Touch"
            End With
            '
        Catch ex As Exception
            Call ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                                             String.Empty, _
                                                                                             String.Empty, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errMode), _
                                             True)
        End Try
    End Sub


    Private Sub Me_Closing(ByVal sender As Object, _
                           ByVal e As System.ComponentModel.CancelEventArgs) _
                           Handles Me.Closing

        Try

        Catch exC As Exception
            Call ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(exC, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                                             String.Empty, _
                                                                                             String.Empty, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errMode), _
                                             True)
        End Try
    End Sub


    ''' <summary>
    ''' Releases the scaler and then asks GestioneMemoria.Clean_GC to clean memory when the window
    ''' has closed.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, _
                              ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                              Handles Me.FormClosed

        Try

            Call _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A False result is turned into an exception with the ERROR_CLEAR_HM text, so it is
            ' reported through the same MSG_ERR path as any other failure here.
            If Not ElriTor.GestioneMemoria.Clean_GC Then
                Throw New Exception(ElriTor.Libreria_Impostazioni.ERROR_CLEAR_HM)
            End If

        Catch exC As Exception
            Call ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(exC, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                                             String.Empty, _
                                                                                             String.Empty, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errMode), _
                                             True)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without calling any stored procedure, so nothing typed or chosen on this form reaches
    ''' the database.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            Call Me.Close()
            '
        Catch ex As Exception
            Call ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                                             String.Empty, _
                                                                                             String.Empty, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errMode), _
                                             True)
        End Try
        '
    End Sub


    ''' <summary>
    ''' Refreshes the controls from _pulsante and from the edit mode. It is called after
    ''' construction, after each name change and after each shape step.
    ''' </summary>
    Private Sub VisualizzaInformazioniPulsante()
        '
        Try

            With Me
                ._txtNomeTavolo.Text = ._pulsante.label2
                ' CStr shows the bill number as plain digits, so a button without a bill shows
                ' "0".
                ._lblContoAssociato.Text = CStr(._pulsante.numeroConto)

                '
                If (._inAggiornamento) Then
                    Me._bnInserisce.Text = "Aggiorna"
                    Me._bnElimina.Visible = True
                Else
                    Me._bnInserisce.Text = "Inserisci"
                    Me._bnElimina.Visible = False
                End If
            End With

        Catch ex As Exception
            Call ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                                             String.Empty, _
                                                                                             String.Empty, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errMode), _
                                             True)
        End Try
        '
    End Sub

    ''' <summary>
    ''' Each keystroke copies the box text into _pulsante.label2, which is the value the save path
    ''' checks and writes.
    ''' </summary>
    Private Sub NomeTavoloChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtNomeTavolo.TextChanged
        '
        Try

            With Me
                ._pulsante.label2 = ._txtNomeTavolo.Text
                ' This assigns the text box the value it already holds. In WinForms, setting Text
                ' to an unchanged value does not raise TextChanged, so the handler does not call
                ' itself again.
                VisualizzaInformazioniPulsante()
            End With

        Catch ex As Exception
            Call ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                                             String.Empty, _
                                                                                             String.Empty, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errMode), _
                                             True)
        End Try
        '
    End Sub

    ''' <summary>
    ''' Maps a shape number to its permission flag. Shapes 1 to 14 return their flag, and any other
    ''' value, such as 0 or 15, matches no Case and returns False. Example: formaDaVerificare = 3
    ''' with _forma_03_OK False gives False, and saving shows "Non c'è sufficente spazio".
    ''' </summary>
    Private Function Check_Forma_Consentita(ByVal formaDaVerificare As Byte) As Boolean
        Dim ok As Boolean = False
        Try
            '
            Select Case formaDaVerificare
                Case 1
                    If (_forma_01_OK) Then
                        ok = True
                    End If
                Case 2
                    If (_forma_02_OK) Then
                        ok = True
                    End If
                Case 3
                    If (_forma_03_OK) Then
                        ok = True
                    End If
                Case 4
                    If (_forma_04_OK) Then
                        ok = True
                    End If
                Case 5
                    If (_forma_05_OK) Then
                        ok = True
                    End If
                Case 6
                    If (_forma_06_OK) Then
                        ok = True
                    End If
                Case 7
                    If (_forma_07_OK) Then
                        ok = True
                    End If
                Case 8
                    If (_forma_08_OK) Then
                        ok = True
                    End If
                Case 9
                    If (_forma_09_OK) Then
                        ok = True
                    End If
                Case 10
                    If (_forma_10_OK) Then
                        ok = True
                    End If
                Case 11
                    If (_forma_11_OK) Then
                        ok = True
                    End If
                Case 12
                    If (_forma_12_OK) Then
                        ok = True
                    End If
                Case 13
                    If (_forma_13_OK) Then
                        ok = True
                    End If
                Case 14
                    If (_forma_14_OK) Then
                        ok = True
                    End If
            End Select
            '
        Catch ex As Exception
            Call ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                                             String.Empty, _
                                                                                             String.Empty, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errMode), _
                                             True)
        End Try
        ' The result is assigned after the Try, so an exception inside it leaves ok at False and
        ' the shape counts as not allowed.
        Check_Forma_Consentita = ok
    End Function

    ''' <summary>
    ''' Both branches run the same checks in the same order and stop at the first one that fails,
    ''' leaving the form open so the user can correct the input: a non-empty name, a name that is
    ''' free in the database, then a shape allowed by the caller. Only then is the row updated or
    ''' inserted.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Try
            With Me
                ' Chooses update for an existing button and insert for a new one, following the
                ' mode given to the constructor.
                If ._inAggiornamento Then
                    '
                    If (._pulsante.label2.Trim = String.Empty) Then
                        Call ElriTor.VisualizzazioneMessaggi.MSG_INFO("Il nome del tavolo non può essere vuoto", True)
                    Else

                        ' posX and posY are converted to Byte. A value outside 0 to 255 fails that
                        ' conversion and jumps to the error handler below before any connection is
                        ' opened.
                        Dim ok As Boolean = Check_Valid_Name(codiceCliente:=ElriTor.AppParameters.Radice.ToUpper, _
                                                             codiceAzienda:=ElriTor.AppParameters.Azienda.ToUpper, _
                                                             numeroGruppo:=._numeroGruppo, _
                                                             X:=CType(._pulsante.posX, Byte), _
                                                             Y:=CType(._pulsante.posY, Byte), _
                                                             numeroTavolo:=._pulsante.label2)

                        ' Check_Valid_Name also returns False after showing a database error;
                        ' that case stops here without this message.
                        If Not _esitoDB Then
                        ElseIf Not ok Then
                            Call ElriTor.VisualizzazioneMessaggi.MSG_INFO("Il nome del tavolo inserito è già utilizzato per un altro tavolo", True)
                        Else

                            ' The shape is checked only after the name has passed, so a duplicate
                            ' name is reported first even when the shape is also not allowed.
                            ok = Check_Forma_Consentita(formaDaVerificare:=._pulsante.tipoTavolo)

                            If Not ok Then
                                Call ElriTor.VisualizzazioneMessaggi.MSG_INFO("Non c'è sufficente spazio per il tavolo selezionato", True)
                            Else

                                ' The same posX/posY are sent as old and new coordinates, so the
                                ' button keeps its grid cell. The old pair identifies the row, and
                                ' shape, seats taken, bill number and name are rewritten.
                                Call Update_PulsanteTouch(codiceCliente:=ElriTor.AppParameters.Radice.ToUpper, _
                                                          codiceAzienda:=ElriTor.AppParameters.Azienda.ToUpper, _
                                                          numeroGruppo:=._numeroGruppo, _
                                                          oldX:=CType(._pulsante.posX, Byte), _
                                                          oldY:=CType(._pulsante.posY, Byte), _
                                                          forma:=._pulsante.tipoTavolo, _
                                                          postiOccupati:=._pulsante.postiOccupati, _
                                                          numeroConto:=._pulsante.numeroConto, _
                                                          numeroTavolo:=._pulsante.label2, _
                                                          newX:=CType(._pulsante.posX, Byte), _
                                                          newY:=CType(._pulsante.posY, Byte))
                                ' Update_PulsanteTouch shows its own database errors and returns
                                ' normally; the form closes only when the row was written.
                                If _esitoDB Then Call Me.Close()
                            End If
                        End If
                    End If
                    '
                Else

                    ' Insert path: the same empty-name, name-check and shape-check sequence as the
                    ' update path above.
                    If (._pulsante.label2.Trim = String.Empty) Then
                        Call ElriTor.VisualizzazioneMessaggi.MSG_INFO("Il nome del tavolo non può essere vuoto", True)
                    Else
                        Dim ok As Boolean = Check_Valid_Name(codiceCliente:=ElriTor.AppParameters.Radice.ToUpper, _
                                                             codiceAzienda:=ElriTor.AppParameters.Azienda.ToUpper, _
                                                             numeroGruppo:=._numeroGruppo, _
                                                             X:=CType(._pulsante.posX, Byte), _
                                                             Y:=CType(._pulsante.posY, Byte), _
                                                             numeroTavolo:=._pulsante.label2)

                        If Not _esitoDB Then
                        ElseIf Not ok Then
                            Call ElriTor.VisualizzazioneMessaggi.MSG_INFO("Il nome del tavolo inserito è già utilizzato per un altro tavolo", True)
                        Else

                            ok = Check_Forma_Consentita(formaDaVerificare:=._pulsante.tipoTavolo)

                            If Not ok Then
                                Call ElriTor.VisualizzazioneMessaggi.MSG_INFO("Non c'è sufficente spazio per il tavolo selezionato", True)
                            Else

                                ' Creates the row at the button's current cell with its shape,
                                ' seats taken, bill number and name. It takes no old/new
                                ' coordinate pair because the row does not exist yet.
                                Call Insert_PulsanteTouch(codiceCliente:=ElriTor.AppParameters.Radice.ToUpper, _
                                                          codiceAzienda:=ElriTor.AppParameters.Azienda.ToUpper, _
                                                          numeroGruppo:=._numeroGruppo, _
                                                          X:=CType(._pulsante.posX, Byte), _
                                                          Y:=CType(._pulsante.posY, Byte), _
                                                          forma:=._pulsante.tipoTavolo, _
                                                          postiOccupati:=._pulsante.postiOccupati, _
                                                          numeroConto:=._pulsante.numeroConto, _
                                                          numeroTavolo:=._pulsante.label2)
                                ' Insert_PulsanteTouch shows its own database errors and returns
                                ' normally; the form closes only when the row was written.
                                If _esitoDB Then Call Me.Close()
                            End If
                        End If

                    End If


                End If
            End With

        Catch ex As Exception
            Call ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                                             String.Empty, _
                                                                                             String.Empty, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errMode), _
                                             True)
        End Try
    End Sub

    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Try
            With Me
                ' Nothing happens unless the user confirms the question.
                If ElriTor.VisualizzazioneMessaggi.MSG_QUESTION("Eliminare il pulsante?", True) Then
                    ' Delete_PulsanteTouch returns False both when the procedure refuses and when
                    ' the call fails. In the second case only the error is shown, without this
                    ' open-bill message.
                    If Delete_PulsanteTouch(codiceCliente:=ElriTor.AppParameters.Radice.ToUpper, _
                                         codiceAzienda:=ElriTor.AppParameters.Azienda.ToUpper, _
                                         numeroGruppo:=._numeroGruppo, _
                                         X:=CType(._pulsante.posX, Byte), _
                                         Y:=CType(._pulsante.posY, Byte), _
                                         numeroConto:=._pulsante.numeroConto) Then
                        ' The row is gone, so the form is closed.
                        Call Me.Close()
                    ElseIf _esitoDB Then
                        Call ElriTor.VisualizzazioneMessaggi.MSG_INFO("Il conto associato al tavolo è ancora aperto o ci sono delle prenotazioni attive associate al tavolo", True)
                    End If
                End If
            End With

        Catch ex As Exception
            Call ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                                             String.Empty, _
                                                                                             String.Empty, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errMode), _
                                             True)
        End Try
    End Sub

    Private Function Check_Valid_Name(ByVal codiceCliente As String, _
                                      ByVal codiceAzienda As String, _
                                      ByVal numeroGruppo As Byte, _
                                      ByVal X As Byte, _
                                      ByVal Y As Byte, _
                                      ByVal numeroTavolo As String) As Boolean
        Dim Cn As New SqlClient.SqlConnection
        Dim ok As Boolean = False
        ' The flag is reset before the work starts, so a True left by an earlier helper cannot
        ' hide a failure in this call.
        _esitoDB = False

        Try

            ' Each helper opens its own connection from GestioneDB.getStringConnection and passes
            ' Nothing as the transaction argument, so no transaction is shared between calls.
            Cn.ConnectionString = ElriTor.GestioneDB.getStringConnection
            Cn.Open()

            ' par(6) declares seven slots, 0 to 6: six inputs and the @OK output in the last slot.
            Dim par(6) As SqlClient.SqlParameter

            ' Client and company codes arrive upper-cased and go out as NChar(3). The table name
            ' goes as NVarChar(50).
            par(0) = ElriTor.GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            par(1) = ElriTor.GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            par(2) = ElriTor.GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            par(3) = ElriTor.GestioneDB.GetPar__IN("@X", X, SqlDbType.TinyInt, 0)
            par(4) = ElriTor.GestioneDB.GetPar__IN("@Y", Y, SqlDbType.TinyInt, 0)
            par(5) = ElriTor.GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            par(6) = ElriTor.GestioneDB.GetPar_OUT("@OK", False, SqlDbType.Bit, 0)

            Call ElriTor.GestioneDB.EseguiSPInTransazione(Cn, _
                                                            Nothing, _
                                                            "SP_MAP_TOUCH_P_CHECK_VALID_NAME", _
                                                            par, _
                                                            0)

            ' Reads the output parameter after execution. A DBNull here cannot be converted to
            ' Boolean and throws, which skips the next assignment and leaves _esitoDB False.
            If CType(par(6).Value, Boolean) = True Then
                ok = True
            End If
            _esitoDB = True

        Catch ex As Exception
            Call ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                                             String.Empty, _
                                                                                             String.Empty, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errMode), _
                                             True)
        Finally
            ' The connection is released in Finally, so it is destroyed on success and on error
            ' alike.
            Call ElriTor.GestioneDB.DestroyConnection(Cn)
        End Try
        ' On an error ok is still False, so callers must check _esitoDB to tell "name taken" from
        ' "call failed".
        Check_Valid_Name = ok
    End Function

    ''' <summary>
    ''' Rewrites the row found by client, company, group and oldX/oldY with the new shape, seats,
    ''' bill, name and coordinates. It returns nothing; reaching the end of the Try without an
    ''' exception is the only success signal, recorded in _esitoDB.
    ''' </summary>
    Private Sub Update_PulsanteTouch(ByVal codiceCliente As String, _
                                     ByVal codiceAzienda As String, _
                                     ByVal numeroGruppo As Byte, _
                                     ByVal oldX As Byte, _
                                     ByVal oldY As Byte, _
                                     ByVal forma As Byte, _
                                     ByVal postiOccupati As Integer, _
                                     ByVal numeroConto As Integer, _
                                     ByVal numeroTavolo As String, _
                                     ByVal newX As Byte, _
                                     ByVal newY As Byte)
        Dim Cn As New SqlClient.SqlConnection
        _esitoDB = False

        Try

            Cn.ConnectionString = ElriTor.GestioneDB.getStringConnection
            Cn.Open()

            ' par(10) declares eleven slots, 0 to 10, one per input. This procedure has no output
            ' parameter.
            Dim par(10) As SqlClient.SqlParameter

            par(0) = ElriTor.GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            par(1) = ElriTor.GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            par(2) = ElriTor.GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            par(3) = ElriTor.GestioneDB.GetPar__IN("@OLDX", oldX, SqlDbType.TinyInt, 0)
            par(4) = ElriTor.GestioneDB.GetPar__IN("@OLDY", oldY, SqlDbType.TinyInt, 0)
            par(5) = ElriTor.GestioneDB.GetPar__IN("@FORMA", forma, SqlDbType.TinyInt, 0)
            ' Seats are sent as TinyInt and the bill number as BigInt, although both arrive here
            ' as Integer.
            par(6) = ElriTor.GestioneDB.GetPar__IN("@POSTIOCCUPATI", postiOccupati, SqlDbType.TinyInt, 0)
            par(7) = ElriTor.GestioneDB.GetPar__IN("@NUMEROCONTO", numeroConto, SqlDbType.BigInt, 0)
            par(8) = ElriTor.GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            par(9) = ElriTor.GestioneDB.GetPar__IN("@NEWX", newX, SqlDbType.TinyInt, 0)
            par(10) = ElriTor.GestioneDB.GetPar__IN("@NEWY", newY, SqlDbType.TinyInt, 0)

            Call ElriTor.GestioneDB.EseguiSPInTransazione(Cn, _
                                                            Nothing, _
                                                            "SP_MAP_TOUCH_P_UPDATE_PULSANTE", _
                                                            par, _
                                                            0)
            ' Set only after the procedure returned, so _bnInserisce_Click closes the form only on
            ' a completed write.
            _esitoDB = True

        Catch ex As Exception
            Call ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                                             String.Empty, _
                                                                                             String.Empty, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errMode), _
                                             True)
        Finally
            Call ElriTor.GestioneDB.DestroyConnection(Cn)
        End Try
        '
    End Sub

    ''' <summary>
    ''' Creates the row for a new button at X,Y, with the same connection, parameter and _esitoDB
    ''' rules as Update_PulsanteTouch, but without the old/new coordinate pair.
    ''' </summary>
    Private Sub Insert_PulsanteTouch(ByVal codiceCliente As String, _
                                     ByVal codiceAzienda As String, _
                                     ByVal numeroGruppo As Byte, _
                                     ByVal X As Byte, _
                                     ByVal Y As Byte, _
                                     ByVal forma As Byte, _
                                     ByVal postiOccupati As Integer, _
                                     ByVal numeroConto As Integer, _
                                     ByVal numeroTavolo As String)
        Dim Cn As New SqlClient.SqlConnection
        _esitoDB = False

        Try

            Cn.ConnectionString = ElriTor.GestioneDB.getStringConnection
            Cn.Open()

            ' par(8) declares nine slots, 0 to 8, all inputs.
            Dim par(8) As SqlClient.SqlParameter

            par(0) = ElriTor.GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            par(1) = ElriTor.GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            par(2) = ElriTor.GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            par(3) = ElriTor.GestioneDB.GetPar__IN("@X", X, SqlDbType.TinyInt, 0)
            par(4) = ElriTor.GestioneDB.GetPar__IN("@Y", Y, SqlDbType.TinyInt, 0)
            par(5) = ElriTor.GestioneDB.GetPar__IN("@FORMA", forma, SqlDbType.TinyInt, 0)
            par(6) = ElriTor.GestioneDB.GetPar__IN("@POSTIOCCUPATI", postiOccupati, SqlDbType.TinyInt, 0)
            par(7) = ElriTor.GestioneDB.GetPar__IN("@NUMEROCONTO", numeroConto, SqlDbType.BigInt, 0)
            par(8) = ElriTor.GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)

            Call ElriTor.GestioneDB.EseguiSPInTransazione(Cn, _
                                                            Nothing, _
                                                            "SP_MAP_TOUCH_P_INSERT_PULSANTE", _
                                                            par, _
                                                            0)
            ' Reached only when the insert did not throw, which lets the caller close the form.
            _esitoDB = True

        Catch ex As Exception
            Call ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                                             String.Empty, _
                                                                                             String.Empty, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errMode), _
                                             True)
        Finally
            Call ElriTor.GestioneDB.DestroyConnection(Cn)
        End Try
        '
    End Sub

    Private Function Delete_PulsanteTouch(ByVal codiceCliente As String, _
                                       ByVal codiceAzienda As String, _
                                       ByVal numeroGruppo As Byte, _
                                       ByVal X As Byte, _
                                       ByVal Y As Byte, _
                                       ByVal numeroConto As Integer) As Boolean
        Dim Cn As New SqlClient.SqlConnection
        Dim ok As Boolean = False
        _esitoDB = False

        Try

            Cn.ConnectionString = ElriTor.GestioneDB.getStringConnection
            Cn.Open()

            ' Seven slots, 0 to 6: five keys, the bill number, and the @OK output last.
            Dim par(6) As SqlClient.SqlParameter

            par(0) = ElriTor.GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            par(1) = ElriTor.GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            par(2) = ElriTor.GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            par(3) = ElriTor.GestioneDB.GetPar__IN("@X", X, SqlDbType.TinyInt, 0)
            par(4) = ElriTor.GestioneDB.GetPar__IN("@Y", Y, SqlDbType.TinyInt, 0)
            par(5) = ElriTor.GestioneDB.GetPar__IN("@NUMEROCONTO", numeroConto, SqlDbType.BigInt, 0)
            par(6) = ElriTor.GestioneDB.GetPar_OUT("@OK", False, SqlDbType.Bit, 0)

            Call ElriTor.GestioneDB.EseguiSPInTransazione(Cn, _
                                                            Nothing, _
                                                            "SP_MAP_TOUCH_P_DELETE_PULSANTE", _
                                                            par, _
                                                            0)

            ' Example: the procedure returns @OK = 0, so ok stays False and _esitoDB becomes True,
            ' and _bnElimina_Click then shows the open-bill or active-booking message.
            If CType(par(6).Value, Boolean) = True Then
                ok = True
            End If
            _esitoDB = True

        Catch ex As Exception
            Call ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                                                             String.Empty, _
                                                                                             String.Empty, _
                                                                                             ElriTor.Libreria_Impostazioni._VG_errMode), _
                                             True)
        Finally
            Call ElriTor.GestioneDB.DestroyConnection(Cn)
        End Try
        ' A failed call also returns False, with _esitoDB left False.
        Delete_PulsanteTouch = ok
    End Function

    ''' <summary>
    ''' One eighth of the preview panel's width, using integer division. Preview shapes are sized in
    ''' multiples of it, so a panel 400 pixels wide gives 50.
    ''' </summary>
    Private ReadOnly Property WMIN() As Integer
        Get
            Return _PanelForma.Width \ 8
        End Get
    End Property

    ''' <summary>
    ''' One eighth of the panel height, using integer division. A panel 240 pixels high gives 30.
    ''' </summary>
    Private ReadOnly Property HMIN() As Integer
        Get
            Return _PanelForma.Height \ 8
        End Get
    End Property

    ''' <summary>
    ''' Steps back one shape, stopping at 1. At shape 1 the click does nothing, so tipoTavolo never
    ''' drops below the range that Check_Forma_Consentita accepts.
    ''' </summary>
    Private Sub _btnFormaPrecedente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnFormaPrecedente.Click
        Try
            With Me
                If ._pulsante.tipoTavolo > 1 Then
                    ._pulsante.tipoTavolo = ._pulsante.tipoTavolo - 1
                    ' Resizes the preview first and then refreshes the captions and name box for
                    ' the new shape.
                    CHANGE_FORMA(._pulsante.tipoTavolo)
                    VisualizzaInformazioniPulsante()
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Steps forward one shape, stopping at 14, the highest shape that CHANGE_FORMA sizes and that
    ''' has a permission flag.
    ''' </summary>
    Private Sub _btnFormaSuccessiva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnFormaSuccessiva.Click
        Try
            With Me
                If ._pulsante.tipoTavolo < 14 Then
                    ._pulsante.tipoTavolo = ._pulsante.tipoTavolo + 1
                    CHANGE_FORMA(._pulsante.tipoTavolo)
                    VisualizzaInformazioniPulsante()
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Sets the preview's TIPO_TAVOLO and sizes it in eighths of the panel, then centres it. Shapes
    ''' come in pairs of equal size: 1-2 are 4x4, 3-4 are 6x4, 5-6 are 4x6, 7-8 are 6x6, 9-10 are
    ''' 8x4, 11-12 are 4x8 and 13-14 are 8x8 (width x height). A value outside 1 to 14 keeps the
    ''' previous size and only re-centres it.
    ''' </summary>
    Public Sub CHANGE_FORMA(ByVal formaTavolo As Byte)
        Dim currentControlCtrl As Control
        Try
            For Each currentControlCtrl In Me._PanelForma.Controls
                ' The preview is found by its short type name, so this string has to follow the
                ' class name of ElriTor.MapTouch.MapComponent. After a rename the loop would
                ' match nothing and raise no error.
                If currentControlCtrl.GetType.Name = "MapComponent" Then
                    With DirectCast(currentControlCtrl, ElriTor.MapTouch.MapComponent)

                        .TIPO_TAVOLO = formaTavolo
                        Select Case formaTavolo
                            Case 01
                                ' Example: on a 400x240 panel, WMIN = 50 and HMIN = 30, so shape 1
                                ' becomes 200x120 and shape 3 becomes 300x120.
                                .Width = WMIN * 4
                                .Height = HMIN * 4
                            Case 02
                                .Width = WMIN * 4
                                .Height = HMIN * 4
                            Case 03
                                .Width = WMIN * 6
                                .Height = HMIN * 4
                            Case 04
                                .Width = WMIN * 6
                                .Height = HMIN * 4
                            Case 05
                                .Width = WMIN * 4
                                .Height = HMIN * 6
                            Case 06
                                .Width = WMIN * 4
                                .Height = HMIN * 6
                            Case 07
                                .Width = WMIN * 6
                                .Height = HMIN * 6
                            Case 08
                                .Width = WMIN * 6
                                .Height = HMIN * 6
                            Case 09
                                .Width = WMIN * 8
                                .Height = HMIN * 4
                            Case 10
                                .Width = WMIN * 8
                                .Height = HMIN * 4
                            Case 11
                                .Width = WMIN * 4
                                .Height = HMIN * 8
                            Case 12
                                .Width = WMIN * 4
                                .Height = HMIN * 8
                            Case 13
                                ' Eight eighths means the full panel size, minus any remainder
                                ' lost to the integer division in WMIN and HMIN.
                                .Width = WMIN * 8
                                .Height = HMIN * 8
                            Case 14
                                .Width = WMIN * 8
                                .Height = HMIN * 8
                        End Select

                        ' Centres the preview using floating-point division. For the 400x240 panel
                        ' with shape 3 this gives Left = 200 - 150 = 50 and Top = 120 - 60 = 60. A
                        ' half-pixel result is rounded when stored in the integer Left/Top.
                        .Left = (Me._PanelForma.Width / 2) - (.Width / 2)
                        .Top = (Me._PanelForma.Height / 2) - (.Height / 2)

                        ' Forces the preview to redraw at once with the new shape and size.
                        .Refresh()
                    End With
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Each panel resize, such as one caused by the scaler, recomputes WMIN/HMIN and re-sizes and
    ''' re-centres the preview from the current _pulsante shape.
    ''' </summary>
    Private Sub _PanelForma_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles _PanelForma.Resize
        Try
            Call CHANGE_FORMA(_pulsante.tipoTavolo)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
