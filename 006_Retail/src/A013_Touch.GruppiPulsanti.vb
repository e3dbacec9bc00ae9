' Loads the touch-button groups of the current client, company and station from the Retail
' database into `_matriceGruppi`, which has one description slot for each group number from 0 to
' 30. Fifteen group buttons show those groups in two pages, 1-15 and 16-30, and `_SHIFT` switches
' between the pages. Clicking a group shows its buttons in `_CTRLTouch`, makes it the default, or
' opens the group dialog, depending on `_modalitaProgrammazione` and on whether the click was
' long. The fields `_gruppoVisualizzato`, `_gruppoPredefinito` and `_secondaSerie` are shared by
' every handler, and each handler redraws the buttons after changing them. Events from
' `_CTRLTouch` for moving, editing, scrolling and clicking buttons are either written to the
' database, used to move the selection, or raised again to the host.
Imports ElriTor
Imports System.Data.SqlClient

Partial Public Class A013_Touch
    Inherits UserControl

#Region "PROPERTIES"

    ''' <summary>
    ''' True means programming mode for `GRUPPO_CLICKPLUS`, where a long click opens the group
    ''' editor. The setter also copies the value into `_CTRLTouch`, so this control and the panel
    ''' stay in the same mode.
    ''' </summary>
    Public Property MODALITAFUNZIONAMENTO() As Boolean
        Get
            Return _modalitaProgrammazione
        End Get
        Set(ByVal value As Boolean)
            _modalitaProgrammazione = value
            Me._CTRLTouch.MODALITAFUNZIONAMENTO = _modalitaProgrammazione
        End Set
    End Property

#End Region

#Region "FORM METHODS"

    Private Sub CaricaMatriceGruppiTouch()
        'CARICO LA MATRICE DEI GRUPPI TOUCH IN MEMORIA
        Try
            ' Client and company codes are uppercased before the query, while the station code is
            ' passed unchanged.
            _DT_GruppiTouch = Get_DT_GruppiTouch( _
                                        AppParameters.Radice.ToUpper, _
                                        AppParameters.Azienda.ToUpper, _
                                        AppParameters.Postazione)

            ' Zero means "no default". Every button maps to a group from 1 to 30, so if no row is
            ' flagged, no button gets the default colour.
            _gruppoPredefinito = 0

            ' Every slot from 0 to 30 is blanked before refilling, so a group deleted in the
            ' database disappears from memory instead of keeping its old description.
            For i As Byte = 0 To 30
                _matriceGruppi(i) = ""
            Next

            ' `Get_DT_GruppiTouch` returns an empty table when the query fails, so in that case
            ' the loop runs zero times and every slot stays empty.
            If Not IsNothing(_DT_GruppiTouch) Then
                Dim Descrizione As String
                Dim NumeroGruppo As Byte
                For Each rigaGruppo As DataRow In _DT_GruppiTouch.Rows
                    ' Column 2 is the default flag. If several rows are flagged, the last one read
                    ' wins.
                    If Boolean.Parse(rigaGruppo(2)) Then
                        _gruppoPredefinito = Byte.Parse(rigaGruppo(0))
                    End If

                    NumeroGruppo = Byte.Parse(rigaGruppo(0))
                    Descrizione = rigaGruppo(1).ToString

                    ' The slot index is the group number from column 0. An empty description is
                    ' what the rest of the code treats as "no group here".
                    _matriceGruppi(NumeroGruppo) = Descrizione
                Next
            End If

            ' The buttons are redrawn last, so they show the array just rebuilt.
            AggiornaVisualizzazioneGruppi()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Maps the fifteen fixed buttons onto group numbers for the current page. With `_secondaSerie`
    ''' True, the offset is 15, so `_GRUPPO03` shows group 3 + 15 = 18.
    ''' </summary>
    Private Sub AggiornaVisualizzazioneGruppi()
        Try
            Dim stepSecondaSerie As Byte = IIf(_secondaSerie, 15, 0)
            AggiornaVisualizzazioneGruppo(_GRUPPO01, 1 + stepSecondaSerie)
            AggiornaVisualizzazioneGruppo(_GRUPPO02, 2 + stepSecondaSerie)
            AggiornaVisualizzazioneGruppo(_GRUPPO03, 3 + stepSecondaSerie)
            AggiornaVisualizzazioneGruppo(_GRUPPO04, 4 + stepSecondaSerie)
            AggiornaVisualizzazioneGruppo(_GRUPPO05, 5 + stepSecondaSerie)
            AggiornaVisualizzazioneGruppo(_GRUPPO06, 6 + stepSecondaSerie)
            AggiornaVisualizzazioneGruppo(_GRUPPO07, 7 + stepSecondaSerie)
            AggiornaVisualizzazioneGruppo(_GRUPPO08, 8 + stepSecondaSerie)
            AggiornaVisualizzazioneGruppo(_GRUPPO09, 9 + stepSecondaSerie)
            AggiornaVisualizzazioneGruppo(_GRUPPO10, 10 + stepSecondaSerie)
            AggiornaVisualizzazioneGruppo(_GRUPPO11, 11 + stepSecondaSerie)
            AggiornaVisualizzazioneGruppo(_GRUPPO12, 12 + stepSecondaSerie)
            AggiornaVisualizzazioneGruppo(_GRUPPO13, 13 + stepSecondaSerie)
            AggiornaVisualizzazioneGruppo(_GRUPPO14, 14 + stepSecondaSerie)
            AggiornaVisualizzazioneGruppo(_GRUPPO15, 15 + stepSecondaSerie)

            ' The shift button's checked state follows `_secondaSerie`, so it shows "16 - 30" on
            ' the second page and "1 - 15" on the first.
            With _SHIFT
                .A8_TESTO = "1 - 15"
                .A9_TESTOCHECKED = "16 - 30"

                .T3_FONTCOLOR = colore_nonselezionato
                .T4_FONTCOLORCHECKED = colore_shift_attivo

                .Checked = _secondaSerie

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Draws one group button. The unchecked font colour marks the default group, the checked state
    ''' marks the group on display, and the text is the slot's description in both states, so an
    ''' empty slot gives a blank button.
    ''' </summary>
    Private Sub AggiornaVisualizzazioneGruppo(ByVal btnGruppo As PictureBoxPlusCheckedTextTimer, ByVal gruppoAssociato As Byte)
        Try
            With btnGruppo
                .T3_FONTCOLOR = IIf(_gruppoPredefinito = gruppoAssociato, colore_predefinito, colore_nonselezionato)
                .T4_FONTCOLORCHECKED = colore_selezionato
                .A8_TESTO = _matriceGruppi(gruppoAssociato)
                .A9_TESTOCHECKED = _matriceGruppi(gruppoAssociato)

                ' At most one button on the page ends up checked. With `_gruppoVisualizzato` at 0,
                ' or showing a group on the other page, none is checked.
                .Checked = _gruppoVisualizzato = gruppoAssociato
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the panel for one group. The old buttons are cleared first, then one `PULSANTE` is
    ''' added per row read from the database, and every field is assigned each time, so nothing from
    ''' the previous row is carried over.
    ''' </summary>
    Private Sub CaricaPulsantiGruppo(ByVal gruppo As Byte)
        'CARICO LA LISTA DEI PULSANTI DEL GRUPPO SELEZIONATO NEL RELATIVO CONTROLLO CREATO DINAMICAMENTE
        Dim dt_pulsanti As DataTable
        Try
            dt_pulsanti = Get_DT_PulsantiTouch( _
                                        AppParameters.Radice.ToUpper, _
                                        AppParameters.Azienda.ToUpper, _
                                        AppParameters.Postazione, _
                                        gruppo)

            'DISTRUGGO TUTTI I PULSANTI PRECEDENTI PER FARE POSTO AI NUOVI
            Me._CTRLTouch.PULSANTI_CLEAR()

            ' If the memory cleanup reports failure, the exception skips the loading loop, leaving
            ' the panel cleared and the error shown.
            If Not GestioneMemoria.Clean_GC Then Throw New Exception(Libreria_Impostazioni.ERROR_CLEAR_HM)

            If Not IsNothing(dt_pulsanti) Then
                Dim Pulsante As PanelTouch.PULSANTE
                For Each rigaPulsante As DataRow In dt_pulsanti.Rows
                    ' Column order: 0 and 1 are the position, 2 the shape, 3 the text, 4 the image
                    ' path (both stored and loaded as an image), and 5 the code that clicks pass
                    ' out.
                    Pulsante.posX = Integer.Parse(rigaPulsante(0))
                    Pulsante.posY = Integer.Parse(rigaPulsante(1))
                    Pulsante.forma = Byte.Parse(rigaPulsante(2))
                    Pulsante.testo = rigaPulsante(3).ToString
                    Pulsante.pathImmagine = rigaPulsante(4).ToString
                    Pulsante.immagine = GestioneImmagini.GetImmagine(rigaPulsante(4).ToString)
                    Pulsante.codice = rigaPulsante(5).ToString

                    Pulsante.identita = Nothing
                    Me._CTRLTouch.PULSANTI_ADD(Pulsante)
                Next
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' The group number comes from characters 8 and 9 of the sender's name. For example,
    ''' `"_GRUPPO07"` gives `"07"`, converted to 7, and on the second page it becomes 22.
    ''' </summary>
    Private Sub GRUPPO_CLICKPLUS(ByVal sender As Object, _
                                ByVal e As System.EventArgs, _
                                ByVal longClick As Boolean) _
                                Handles _GRUPPO01.ClickPlus, _GRUPPO02.ClickPlus, _GRUPPO03.ClickPlus, _GRUPPO04.ClickPlus, _GRUPPO05.ClickPlus, _GRUPPO06.ClickPlus, _GRUPPO07.ClickPlus, _GRUPPO08.ClickPlus, _GRUPPO09.ClickPlus, _GRUPPO10.ClickPlus, _GRUPPO11.ClickPlus, _GRUPPO12.ClickPlus, _GRUPPO13.ClickPlus, _GRUPPO14.ClickPlus, _GRUPPO15.ClickPlus
        Try
            Dim numeroGruppo As Byte = Mid(CType(sender, Control).Name, 8, 2)

            numeroGruppo += IIf(_secondaSerie, 15, 0)

            ' In programming mode, a long click always opens the group dialog with this number,
            ' its description, whether it is the default, and the group on display. The array is
            ' then reloaded. If the group on display has lost its description, the selection falls
            ' back to 0 and the panel is emptied.
            If _modalitaProgrammazione Then
                If longClick Then
                    Dim GruppoATerra As New A014_Touch_GestioneGruppo(Me, Nothing, 0, 0, numeroGruppo, _matriceGruppi(numeroGruppo), _gruppoPredefinito = numeroGruppo, _gruppoVisualizzato)
                    GruppoATerra.ShowDialog(Me)
                    CaricaMatriceGruppiTouch()
                    If _matriceGruppi(_gruppoVisualizzato) = "" Then
                        _gruppoVisualizzato = 0
                        AggiornaVisualizzazioneGruppi()
                        Me._CTRLTouch.PULSANTI_CLEAR()
                        Exit Sub
                    End If
                Else
                    ' A short click shows an existing group. On an empty slot it opens the dialog
                    ' to create the group, and selects the group only if the reload finds a
                    ' description for it.
                    If _matriceGruppi(numeroGruppo) <> "" Then
                        _gruppoVisualizzato = numeroGruppo
                        AggiornaVisualizzazioneGruppi()
                        CaricaPulsantiGruppo(numeroGruppo)
                    Else
                        Dim GruppoATerra As New A014_Touch_GestioneGruppo(Me, Nothing, 0, 0, numeroGruppo, _matriceGruppi(numeroGruppo), _gruppoPredefinito = numeroGruppo, _gruppoVisualizzato)
                        GruppoATerra.ShowDialog(Me)
                        CaricaMatriceGruppiTouch()
                        If _matriceGruppi(numeroGruppo) <> "" Then
                            _gruppoVisualizzato = numeroGruppo
                            AggiornaVisualizzazioneGruppi()
                            CaricaPulsantiGruppo(numeroGruppo)
                        End If
                    End If
                End If
            Else
                ' Outside programming mode, clicks on empty slots do nothing. A long click makes
                ' the group the default and a short click displays it.
                If _matriceGruppi(numeroGruppo) <> "" Then
                    If longClick Then
                        ' The default is written to the database only when it changes, and the
                        ' in-memory value is then read back from the database.
                        If _gruppoPredefinito <> numeroGruppo Then
                            Set_GruppoTouch_predefinito( _
                                        AppParameters.Radice.ToUpper, _
                                        AppParameters.Azienda.ToUpper, _
                                        AppParameters.Postazione, _
                                        numeroGruppo)

                            ' `Set_GruppoTouch_predefinito` shows its own errors instead of
                            ' throwing, so these lines run even when the write fails, and the
                            ' reload then keeps whatever default the database holds.
                            _gruppoPredefinito = numeroGruppo
                            CaricaMatriceGruppiTouch()
                        End If
                    Else
                        _gruppoVisualizzato = numeroGruppo
                        AggiornaVisualizzazioneGruppi()
                        CaricaPulsantiGruppo(numeroGruppo)
                    End If
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Each `Click` and each `DoubleClick` flips the page once, then the buttons are redrawn.
    ''' `_CTRLTouch_MAGIC_SCROLL` also calls this with `Nothing` arguments and relies on that
    ''' redraw. The displayed group and the panel's buttons are left unchanged.
    ''' </summary>
    Private Sub _SHIFT_Click(ByVal sender As Object, _
                             ByVal e As System.EventArgs) _
                             Handles _SHIFT.Click, _SHIFT.DoubleClick
        Try
            _secondaSerie = Not _secondaSerie

            AggiornaVisualizzazioneGruppi()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Saves a moved button. The old coordinates identify the record within the displayed group,
    ''' and the shape, code, text, image path and new position come from `pulsanteNew`. The two
    ''' zeros and the fixed string are passed exactly as written here.
    ''' </summary>
    Private Sub _CTRLTouch_PULSANTE_SPOSTATO(ByVal pulsanteNew As ElriTor.PanelTouch.PULSANTE, _
                                            ByVal oldX As Byte, _
                                            ByVal oldY As Byte) Handles _CTRLTouch.PULSANTE_SPOSTATO
        Try
            Update_PulsanteTouch( _
                        AppParameters.Radice.ToUpper, _
                        AppParameters.Azienda.ToUpper, _
                        AppParameters.Postazione, _
                        _gruppoVisualizzato, _
                        oldX, _
                        oldY, _
                        pulsanteNew.forma, _
                        pulsanteNew.codice, _
                        pulsanteNew.testo, _
                        pulsanteNew.pathImmagine, 0, 0, "1010101010101010", _
                        pulsanteNew.posX, _
                        pulsanteNew.posY)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Moves the selection to the previous group (directions 0 and 2) or the next group (directions
    ''' 1 and 3) that has a description, wrapping around between 1 and 30. For example, if only
    ''' groups 3 and 20 exist and 3 is shown on page one, scrolling left finds nothing in 2..1, then
    ''' searches 30 down to 4 and finds 20. Nothing happens when no group is shown, when no other
    ''' group exists, or for any other direction value.
    ''' </summary>
    Private Sub _CTRLTouch_MAGIC_SCROLL(ByVal direzione As Byte) Handles _CTRLTouch.MAGIC_SCROLL
        Try
            If _gruppoVisualizzato = 0 Then Exit Sub

            Select Case direzione
                Case 0, 2 'VERSO SINISTRA
                    For gruppoDaTestare = _gruppoVisualizzato - 1 To 1 Step -1
                        If _matriceGruppi(gruppoDaTestare) <> "" Then
                            _gruppoVisualizzato = gruppoDaTestare
                            ' Groups above 15 belong to the second page. If the current page
                            ' differs, `_SHIFT_Click` flips it and redraws; otherwise only a
                            ' redraw is needed. Either way, the new selection is drawn once before
                            ' its buttons load.
                            If (gruppoDaTestare > 15) <> _secondaSerie Then
                                _SHIFT_Click(Nothing, Nothing)
                            Else
                                AggiornaVisualizzazioneGruppi()
                            End If
                            CaricaPulsantiGruppo(gruppoDaTestare)
                            Exit Sub
                        End If
                    Next

                    For gruppoDaTestare = 30 To _gruppoVisualizzato + 1 Step -1
                        If _matriceGruppi(gruppoDaTestare) <> "" Then
                            _gruppoVisualizzato = gruppoDaTestare
                            If (gruppoDaTestare > 15) <> _secondaSerie Then
                                _SHIFT_Click(Nothing, Nothing)
                            Else
                                AggiornaVisualizzazioneGruppi()
                            End If
                            CaricaPulsantiGruppo(gruppoDaTestare)
                            Exit Sub
                        End If
                    Next

                Case 1, 3 'VERSO DESTRA
                    For gruppoDaTestare = _gruppoVisualizzato + 1 To 30
                        If _matriceGruppi(gruppoDaTestare) <> "" Then
                            _gruppoVisualizzato = gruppoDaTestare
                            If (gruppoDaTestare > 15) <> _secondaSerie Then
                                _SHIFT_Click(Nothing, Nothing)
                            Else
                                AggiornaVisualizzazioneGruppi()
                            End If
                            CaricaPulsantiGruppo(gruppoDaTestare)
                            Exit Sub
                        End If
                    Next

                    For gruppoDaTestare = 1 To _gruppoVisualizzato - 1
                        If _matriceGruppi(gruppoDaTestare) <> "" Then
                            _gruppoVisualizzato = gruppoDaTestare
                            If (gruppoDaTestare > 15) <> _secondaSerie Then
                                _SHIFT_Click(Nothing, Nothing)
                            Else
                                AggiornaVisualizzazioneGruppi()
                            End If
                            CaricaPulsantiGruppo(gruppoDaTestare)
                            Exit Sub
                        End If
                    Next

            End Select

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Opens the button dialog for the displayed group, passing the insert/update flag, the button
    ''' and the nine shape flags as received. It is ignored when no group is shown.
    ''' </summary>
    Private Sub _CTRLTouch_INSERISCI_MODIFICA_PULSANTE(ByVal inAggiornamento As Boolean, ByVal pulsante As ElriTor.PanelTouch.PULSANTE, ByVal forma_00_OK As Boolean, ByVal forma_01_OK As Boolean, ByVal forma_02_OK As Boolean, ByVal forma_03_OK As Boolean, ByVal forma_04_OK As Boolean, ByVal forma_05_OK As Boolean, ByVal forma_06_OK As Boolean, ByVal forma_07_OK As Boolean, ByVal forma_08_OK As Boolean) Handles _CTRLTouch.INSERISCI_MODIFICA_PULSANTE
        Try
            If _gruppoVisualizzato = 0 Then Exit Sub

            ' The dialog is held in `frmImpostazioniPulsante` so that
            ' `CONNrichiestaAperturaRemotaAnagraficaProdotto`, attached to it through `Handles`,
            ' can relay its product request while it is open.
            frmImpostazioniPulsante = New A015_Touch_GestionePulsante( _
                Me, Nothing, 0, 0, _gruppoVisualizzato, _
                inAggiornamento, pulsante, _
                forma_00_OK, forma_01_OK, forma_02_OK, forma_03_OK, forma_04_OK, forma_05_OK, forma_06_OK, forma_07_OK, forma_08_OK)
            frmImpostazioniPulsante.ShowDialog(Me)

            ' Setting the `WithEvents` field to `Nothing` detaches the handler from the closed
            ' dialog.
            frmImpostazioniPulsante = Nothing

            'RILEGGO I PULSANTI PER AGGIORNARNE LA VISUALIZZAZIONE
            CaricaPulsantiGruppo(_gruppoVisualizzato)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Passes a product code from the open button dialog up to whatever hosts this control.
    ''' </summary>
    Public Event richiestaAperturaRemotaAnagraficaProdotto As richiestaAperturaRemotaAnagraficaProdottoEventHandler
    Private Sub CONNrichiestaAperturaRemotaAnagraficaProdotto(ByVal codiceProdotto As String) Handles frmImpostazioniPulsante.richiestaAperturaRemotaAnagraficaProdotto
        Try
            RaiseEvent richiestaAperturaRemotaAnagraficaProdotto(codiceProdotto)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' The sender's name picks the background. `_picNoSfondo` clears it with `Nothing`, and each of
    ''' the other three pictures passes its own `BackgroundImage` to `_CTRLTouch`.
    ''' </summary>
    Private Sub PICTURE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _picNoSfondo.Click, _picSfondo1.Click, _picSfondo2.Click, _picSfondo3.Click
        With Me._CTRLTouch
            Select Case CType(sender, Control).Name
                Case Is = "_picNoSfondo"
                    .SETBACKGROUND( _
                        Nothing)

                Case Is = "_picSfondo1"
                    .SETBACKGROUND( _
                        _picSfondo1.BackgroundImage)

                Case Is = "_picSfondo2"
                    .SETBACKGROUND( _
                        _picSfondo2.BackgroundImage)

                Case Is = "_picSfondo3"
                    .SETBACKGROUND( _
                        _picSfondo3.BackgroundImage)

            End Select
        End With
    End Sub

    ''' <summary>
    ''' Only the clicked button's code is passed to the host, not the whole `PULSANTE`.
    ''' </summary>
    Public Event TOUCH_PULSANTE_CLICK As TOUCH_PULSANTE_CLICKEventHandler
    Private Sub _CTRLTouch_PULSANTE_CLICK(ByVal pulsante As ElriTor.PanelTouch.PULSANTE) Handles _CTRLTouch.PULSANTE_CLICK
        Try
            RaiseEvent TOUCH_PULSANTE_CLICK(pulsante.codice)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Runs when `_CTRLTouch` changes size, despite the name. Reloading from the database rebuilds
    ''' the buttons for the new size, and with no group shown there is nothing to rebuild.
    ''' </summary>
    Private Sub A013_Touch_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles _CTRLTouch.SizeChanged
        Try
            If _gruppoVisualizzato <> 0 Then
                CaricaPulsantiGruppo(_gruppoVisualizzato)
            End If
        Catch x As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(x, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))

        End Try
    End Sub

#End Region

#Region "DATABASE"

    ''' <summary>
    ''' Runs `SP_TOUCH_G_SELECT_GRUPPI` with client and company as 3-character `NChar` and station
    ''' as 10-character `NChar`. The table is created before the `Try` and returned even after an
    ''' error, so callers get an empty table rather than `Nothing`. The connection is destroyed in
    ''' `Finally` whether or not the call fails.
    ''' </summary>
    Private Function Get_DT_GruppiTouch(ByVal codiceCliente As String, _
                                        ByVal codiceAzienda As String, _
                                        ByVal codicePostazione As String) As DataTable
        Dim cn As SqlConnection
        Dim dt As New DataTable("GRUPPI_TOUCH")
        cn = New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            cn.Open()

            Dim parametri(2) As SqlParameter
            parametri(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            parametri(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            parametri(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)

            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_TOUCH_G_SELECT_GRUPPI", parametri, dt)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))

        Finally
            GestioneDB.DestroyConnection(cn)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Stores the station's default group through `SP_TOUCH_G_SET_PREDEFINITO`, with the group
    ''' number as `TinyInt`. Errors are shown here and not rethrown, so the caller cannot tell
    ''' whether the write succeeded.
    ''' </summary>
    Private Sub Set_GruppoTouch_predefinito(ByVal codiceCliente As String, _
                                            ByVal codiceAzienda As String, _
                                            ByVal codicePostazione As String, _
                                            ByVal numeroGruppo As Byte)
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            cn.Open()

            Dim parametri(3) As SqlParameter
            parametri(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            parametri(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            parametri(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            parametri(3) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_TOUCH_G_SET_PREDEFINITO", parametri, 0)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))

        Finally
            GestioneDB.DestroyConnection(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Reads one group's buttons through `SP_TOUCH_P_SELECT_PULSANTI`, with the same codes as the
    ''' group query plus the group number. As there, an error yields an empty table, which
    ''' `CaricaPulsantiGruppo` reads by column position 0 to 5.
    ''' </summary>
    Private Function Get_DT_PulsantiTouch(ByVal codiceCliente As String, _
                                          ByVal codiceAzienda As String, _
                                          ByVal codicePostazione As String, _
                                          ByVal numeroGruppo As Byte) As DataTable
        Dim cn As SqlConnection
        Dim dt As New DataTable("PULSANTI_TOUCH")
        cn = New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            cn.Open()

            Dim parametri(3) As SqlParameter
            parametri(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            parametri(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            parametri(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            parametri(3) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)

            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_TOUCH_P_SELECT_PULSANTI", parametri, dt)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))

        Finally
            GestioneDB.DestroyConnection(cn)
        End Try
        Return dt
    End Function

#End Region

End Class
