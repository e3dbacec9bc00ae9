' Drives the cash-register and printer part of the station device form. It lists the devices saved
' for a station and loads one into the editing controls when it is picked. It fills serial and
' path defaults when the user picks a model, and saves the edit back through stored procedures.
' Each database step opens its own SqlConnection from the Retail connection string and shows any
' exception through VisualizzazioneMessaggi.MSG_ERR. The list _lsvRegCassa is the shared state:
' item text is the port, sub-item 1 the model, and sub-item 2 a filled or empty square marking the
' default device.
#Region " Imports "

Imports System.Data.SqlClient
Imports System.IO.Ports
Imports ElriTor
Imports libreriaRegistratori
Imports libreriaRegistratori.DatiRegistratore

#End Region

Partial Public Class A080_DispositiviStampa
    Inherits System.Windows.Forms.Form

#Region " Combo CMBTipoMisuratore "

    Private Sub _cmbTipoMisuratore_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbTipoMisuratore.SelectedIndexChanged
        ' Runs only when the user changes the model. Setting the text from code, as the list
        ' selection does, leaves the stored serial settings of a saved device untouched instead of
        ' replacing them with the model defaults. Mono may not report the combo focused when the pick
        ' comes from its drop-down list, which is still dropped down when it raises the change.
        If _cmbTipoMisuratore.Focused Or (Type.GetType("Mono.Runtime") IsNot Nothing AndAlso _cmbTipoMisuratore.DroppedDown) Then
            ' The same open, command, read and close pattern is repeated by every database routine
            ' here; the connection is always passed to CheckConnection in Finally, so an early
            ' exception still reaches it.
            Dim objcmd As SqlCommand
            Dim objConn As New SqlClient.SqlConnection
            objcmd = Nothing

            Try
                If IsNothing(objConn) Then
                    objConn = New SqlClient.SqlConnection
                End If
                objConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
                objConn.Open()

                objcmd = objConn.CreateCommand

                With objcmd
                    .CommandText = "SP_REGISTRATORI_DATI_MISURATORE_DEFAULT"
                    .CommandType = CommandType.StoredProcedure
                    ' The defaults are looked up by the exact model text shown in the combo, so
                    ' the stored procedure must know the description as it appears in the list.
                    .Parameters.Add(New SqlClient.SqlParameter("@descrizione", _cmbTipoMisuratore.Text))
                End With

                Dim objreader As SqlDataReader
                objreader = objcmd.ExecuteReader()

                With objreader
                    ' If the procedure returns several rows, each one overwrites the controls and
                    ' the last row wins; with no rows the controls keep their current values.
                    Do While .Read()
                        _TxtVelocita.Text = objreader("BAUD").ToString
                        _TxtParita.Text = objreader("PARITA").ToString
                        _TxtDato.Text = objreader("DATO").ToString
                        _TxtStop.Text = objreader("STOP").ToString

                        ' Flow control maps by exact text: "HARDWARE" picks the second button,
                        ' "XON/OFF" the third, and any other value, including empty, picks the
                        ' first.
                        If objreader("FLUSSO").ToString = "HARDWARE" Then
                            _rdbFlusso02.Checked = True
                        ElseIf objreader("FLUSSO").ToString = "XON/OFF" Then
                            _rdbFlusso03.Checked = True
                        Else
                            _rdbFlusso01.Checked = True
                        End If

                        ' One stored path feeds three controls because each model shows only one
                        ' of them (path box, subtype combo or system printer combo), so whichever
                        ' VisualizzaOggettiNecessari makes visible already holds the value.
                        Dim percorso As String = objreader("PERCORSO").ToString
                        _TxtPercorso.Text = percorso
                        _cmbSottotipoMisuratore.Text = percorso
                        _cmbStampantiDiSistema.Text = percorso

                        Select Case objreader("BAUD").ToString
                            Case "2"
                                _rdbNumReg2.Checked = True
                            Case "3"
                                _rdbNumReg3.Checked = True
                            Case "4"
                                _rdbNumReg4.Checked = True
                            Case Else
                                _rdbNumReg1.Checked = True
                        End Select

                        ' Integer.Parse needs RULLO to be numeric; a null or text value throws and
                        ' lands in the Catch, leaving the fields already filled in place. Exactly
                        ' 80 picks the 80 mm button and any other width, such as 58, picks the
                        ' narrower one.
                        If Integer.Parse(objreader("RULLO")) = 80 Then
                            _rdb80mm.Checked = True
                        Else
                            _rdbMin80mm.Checked = True
                        End If

                        ' Port and the non-fiscal receipt flag are not part of the model defaults,
                        ' so whatever the user set for them survives a model change.
                        _txtDisplaySize.Text = objreader("DISPLAYSIZE").ToString
                        _txtDisplayRighe.Text = objreader("DISPLAYRIGHE").ToString
                    Loop
                    .Close()
                End With

                ' Runs after the defaults so the visible controls match the newly picked model; it
                ' is skipped if the query throws.
                VisualizzaOggettiNecessari()

            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            Finally
                CheckConnection(objConn)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Shows or hides the device controls by exact, case-sensitive model text, so a model not
    ''' listed here, or the empty text left by RipulisciDatiRegistratori, falls to Case Else and
    ''' hides them all. Callers must run it after any code change of _cmbTipoMisuratore.Text,
    ''' because a change set from code does not reach the defaults handler.
    ''' </summary>
    Private Sub VisualizzaOggettiNecessari()
        Select Case _cmbTipoMisuratore.Text
            ' This is the only model that shows the register-count group, together with a path
            ' chosen through the folder browser.
            Case "EPSON FPMATE"
                _grbNumReg.Visible = True
                _grbComunicazioneSeriale.Visible = False
                _lblIndirizzoIP.Visible = False
                _lblPercorso.Visible = True
                _TxtPercorso.Visible = True
                _btnPath.Visible = True
                _lblPercorsoChiaveRegistro.Visible = False
                _lblNomeStampante.Visible = False
                _cmbStampantiDiSistema.Visible = False
                _lblSottotipoMisuratore.Visible = False
                _cmbSottotipoMisuratore.Visible = False
            ' Serial settings plus the path box with the IP address label instead of the path
            ' label, and no browse button, so the value is typed in.
            Case "CUSTOM KUBE F"
                _grbNumReg.Visible = False
                _grbComunicazioneSeriale.Visible = True
                _lblIndirizzoIP.Visible = True
                _lblPercorso.Visible = False
                _TxtPercorso.Visible = True
                _btnPath.Visible = False
                _lblPercorsoChiaveRegistro.Visible = False
                _lblNomeStampante.Visible = False
                _cmbStampantiDiSistema.Visible = False
                _lblSottotipoMisuratore.Visible = False
                _cmbSottotipoMisuratore.Visible = False
            ' Uses the sub-type combo rather than the path box to hold the stored path value.
            Case "XONXOFF"
                _grbNumReg.Visible = False
                _grbComunicazioneSeriale.Visible = True
                _lblIndirizzoIP.Visible = False
                _lblPercorso.Visible = False
                _TxtPercorso.Visible = False
                _btnPath.Visible = False
                _lblPercorsoChiaveRegistro.Visible = False
                _lblNomeStampante.Visible = False
                _cmbStampantiDiSistema.Visible = False
                _lblSottotipoMisuratore.Visible = True
                _cmbSottotipoMisuratore.Visible = True
            ' These models share one layout: a folder path chosen through the browse button, no
            ' serial group.
            Case "OLIVETTI PRT 100F", "DITRON ZIP", "RCH SWING", "RCH GLOBE", "MICRELEC EDIPOS"
                _grbNumReg.Visible = False
                _grbComunicazioneSeriale.Visible = False
                _lblIndirizzoIP.Visible = False
                _lblPercorso.Visible = True
                _TxtPercorso.Visible = True
                _btnPath.Visible = True
                _lblPercorsoChiaveRegistro.Visible = False
                _lblNomeStampante.Visible = False
                _cmbStampantiDiSistema.Visible = False
                _lblSottotipoMisuratore.Visible = False
                _cmbSottotipoMisuratore.Visible = False
            ' Both system printer variants pick an installed printer from _cmbStampantiDiSistema,
            ' which holds the stored path value.
            Case "STAMPANTE DI SISTEMA", "STAMPANTE DI SISTEMA CM"
                _grbNumReg.Visible = False
                _grbComunicazioneSeriale.Visible = False
                _lblIndirizzoIP.Visible = False
                _lblPercorso.Visible = False
                _TxtPercorso.Visible = False
                _btnPath.Visible = False
                _lblPercorsoChiaveRegistro.Visible = False
                _lblNomeStampante.Visible = True
                _cmbStampantiDiSistema.Visible = True
                _lblSottotipoMisuratore.Visible = False
                _cmbSottotipoMisuratore.Visible = False
            ' Shows the printer name label over the plain path box, so the printer name is typed
            ' rather than picked from the system list.
            Case "EPSON T86F"
                _grbNumReg.Visible = False
                _grbComunicazioneSeriale.Visible = False
                _lblIndirizzoIP.Visible = False
                _lblPercorso.Visible = False
                _TxtPercorso.Visible = True
                _btnPath.Visible = False
                _lblPercorsoChiaveRegistro.Visible = False
                _lblNomeStampante.Visible = True
                _cmbStampantiDiSistema.Visible = False
                _lblSottotipoMisuratore.Visible = False
                _cmbSottotipoMisuratore.Visible = False
            ' The path box is labelled as a registry key path and has no browse button.
            Case "OPOS FISCAL PRINTER"
                _grbNumReg.Visible = False
                _grbComunicazioneSeriale.Visible = True
                _lblIndirizzoIP.Visible = False
                _lblPercorso.Visible = True
                _TxtPercorso.Visible = True
                _btnPath.Visible = False
                _lblPercorsoChiaveRegistro.Visible = True
                _lblNomeStampante.Visible = False
                _cmbStampantiDiSistema.Visible = False
                _lblSottotipoMisuratore.Visible = False
                _cmbSottotipoMisuratore.Visible = False
            Case "DATAPROCESS"
                _grbNumReg.Visible = False
                _grbComunicazioneSeriale.Visible = False
                _lblIndirizzoIP.Visible = False
                _lblPercorso.Visible = True
                _TxtPercorso.Visible = True
                _btnPath.Visible = True
                _lblPercorsoChiaveRegistro.Visible = False
                _lblNomeStampante.Visible = False
                _cmbStampantiDiSistema.Visible = False
                _lblSottotipoMisuratore.Visible = False
                _cmbSottotipoMisuratore.Visible = False
            ' The two display models need only the serial group; their size and row settings are
            ' outside this switch.
            Case "DISPLAY EPSON DM-D110", "DISPLAY RCH POS"
                _grbNumReg.Visible = False
                _grbComunicazioneSeriale.Visible = True
                _lblIndirizzoIP.Visible = False
                _lblPercorso.Visible = False
                _TxtPercorso.Visible = False
                _btnPath.Visible = False
                _lblPercorsoChiaveRegistro.Visible = False
                _lblNomeStampante.Visible = False
                _cmbStampantiDiSistema.Visible = False
                _lblSottotipoMisuratore.Visible = False
                _cmbSottotipoMisuratore.Visible = False
            Case "RCH MULTISERVIZIO"
                _grbNumReg.Visible = False
                _grbComunicazioneSeriale.Visible = True
                _lblIndirizzoIP.Visible = False
                _lblPercorso.Visible = False
                _TxtPercorso.Visible = True
                _btnPath.Visible = False
                _lblPercorsoChiaveRegistro.Visible = False
                _lblNomeStampante.Visible = True
                _cmbStampantiDiSistema.Visible = False
                _lblSottotipoMisuratore.Visible = False
                _cmbSottotipoMisuratore.Visible = False
            Case Else
                _grbNumReg.Visible = False
                _grbComunicazioneSeriale.Visible = False
                _lblIndirizzoIP.Visible = False
                _lblPercorso.Visible = False
                _TxtPercorso.Visible = False
                _btnPath.Visible = False
                _lblPercorsoChiaveRegistro.Visible = False
                _lblNomeStampante.Visible = False
                _cmbStampantiDiSistema.Visible = False
                _lblSottotipoMisuratore.Visible = False
                _cmbSottotipoMisuratore.Visible = False
        End Select
    End Sub

#End Region

#Region " Combo CMBPorta "

    ''' <summary>
    ''' Rebuilds the port list each time it drops down, so ports freed or taken elsewhere in the
    ''' form show up without reloading the whole screen.
    ''' </summary>
    Private Sub CmbPorta_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _CmbPorta.DropDown
        Dim objcmd As SqlCommand
        Dim objConn As New SqlClient.SqlConnection
        objcmd = Nothing

        Try
            If IsNothing(objConn) Then
                objConn = New SqlClient.SqlConnection
            End If
            objConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            objConn.Open()

            objcmd = objConn.CreateCommand

            With objcmd
                .CommandText = "SP_SELECT_PORTACOMUNICAZIONE"
                .CommandType = CommandType.StoredProcedure
            End With

            Dim objreader As SqlDataReader
            objreader = objcmd.ExecuteReader()

            _CmbPorta.Items.Clear()
            ' The leading empty entry lets the user leave the port unset; it is added directly and
            ' never filtered by PortaOccupata.
            _CmbPorta.Items.Add("")

            With objreader
                Do While .Read()
                    ' Only ports not already used by another device of this station are offered,
                    ' as decided by PortaOccupata.
                    If Not PortaOccupata(objreader(0).ToString) Then
                        WriteOnComboBox(_CmbPorta, objreader(0))
                    End If
                Loop
                .Close()
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            CheckConnection(objConn)
        End Try
    End Sub

    ''' <summary>
    ''' A port counts as taken when another row of _lsvRegCassa has the same port text, or when it
    ''' is the port chosen in the photo or Azzurra combos. The selected row is excluded so the
    ''' device being edited can keep its own port. Example: rows COM1 and COM2 with COM1 selected:
    ''' COM1 is free and COM2 is taken.
    ''' </summary>
    Private Function PortaOccupata(ByVal descPorta As String) As Boolean
        Dim esito As Boolean = False
        Dim descPortaCorrente As String = ""
        ' With no selection the current port stays empty, so every row in the list counts against
        ' the candidate.
        If _lsvRegCassa.SelectedIndices.Count > 0 Then
            descPortaCorrente = _lsvRegCassa.SelectedItems(0).Text
        End If
        For indice As Integer = 0 To _lsvRegCassa.Items.Count - 1
            Dim descPortaLista As String
            descPortaLista = _lsvRegCassa.Items(indice).Text
            ' The loop does not stop at the first match; the result is the same, it only scans the
            ' whole list.
            If descPortaLista = descPorta And Not descPortaLista = descPortaCorrente Then esito = True
        Next
        If descPorta = _cmbPortaPhotoEuro.Text Then esito = True
        If descPorta = _cmbPortaAzzurra.Text Then esito = True
        Return esito
    End Function

#End Region

#Region " Lista "

    ''' <summary>
    ''' Fills _lsvRegCassa with the devices of a station, then reloads the five category lists. The
    ''' category loads follow the Try, so they run even when the device query fails. They also use
    ''' the _codicePostazione field, whatever codpostazione was passed.
    ''' </summary>
    Private Sub CaricaListaRiepilogo(ByVal codpostazione As String)
        Dim objcmd As SqlCommand
        Dim objConn As New SqlClient.SqlConnection
        objcmd = Nothing

        Try
            If IsNothing(objConn) Then
                objConn = New SqlClient.SqlConnection
            End If
            objConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            objConn.Open()

            objcmd = objConn.CreateCommand

            With objcmd
                .CommandText = "SP_REGISTRATORI_SELECT_MISURATORI_IN_POSTAZIONE"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(objcmd, "@CODPOSTAZIONE", ParameterDirection.Input, codpostazione, SqlDbType.NChar, 10)

            Dim objreader As SqlDataReader
            objreader = objcmd.ExecuteReader()

            _lsvRegCassa.Items.Clear()

            While objreader.Read()
                Dim colonna As New ListViewItem
                ' Column 1 becomes the row text (the port that other routines match on) and column
                ' 0 the first sub-item, which the selection handler compares with the model name.
                colonna.SubItems(0).Text = objreader(1).ToString
                colonna.SubItems.Add(objreader(0).ToString)
                ' Only bit 0 of the flag byte marks the default device. Example: a flag of 3 gives
                ' 3 And 1 = 1 and a filled square, while bit 1 is read separately by the selection
                ' handler for the reports check box.
                If (CByte(objreader(2)) And 1) = 1 Then
                    colonna.SubItems.Add("■")
                Else
                    colonna.SubItems.Add("□")
                End If
                _lsvRegCassa.Items.Add(colonna)
            End While
            objreader.Close()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            CheckConnection(objConn)
        End Try

        CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
        CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
        CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
        CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
        CaricaListaRiepilogoCategorieComande(_codicePostazione)
    End Sub

    ''' <summary>
    ''' Handles both Click and SelectedIndexChanged, so one click can run it twice; each run clears
    ''' the form first, so the second run just reloads the same device. With no selection the form
    ''' is left cleared and the per-device buttons are disabled.
    ''' </summary>
    Private Sub _lsvRegCassa_CaricaRegistratore(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lsvRegCassa.Click, _lsvRegCassa.SelectedIndexChanged
        Dim objcmd As SqlCommand
        Dim objConn As New SqlClient.SqlConnection
        objcmd = Nothing
        Try
            RipulisciDatiRegistratori()
            If _lsvRegCassa.SelectedIndices.Count > 0 Then
                Dim descporta As String
                descporta = _lsvRegCassa.SelectedItems(0).Text

                If IsNothing(objConn) Then
                    objConn = New SqlClient.SqlConnection
                End If
                objConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
                objConn.Open()

                objcmd = objConn.CreateCommand

                With objcmd
                    .CommandText = "SP_REGISTRATORI_DATI_MISURATORE_SELEZIONATO"
                    .CommandType = CommandType.StoredProcedure
                End With

                ' The device is keyed by station code and port text, which is why a station cannot
                ' hold two devices on the same port.
                AddParameter(objcmd, "@CODPOSTAZIONE", ParameterDirection.Input, _txtCodicePostazione.Text, SqlDbType.NChar, 10)
                AddParameter(objcmd, "@DESCPORTA", ParameterDirection.Input, descporta, SqlDbType.VarChar, 15)

                Dim objreader As SqlDataReader
                Dim percorso As String
                Dim RegDefault As Byte = 0

                objreader = objcmd.ExecuteReader()

                With objreader
                    Do While .Read()
                        ' Setting the model text from code does not run the defaults lookup (see
                        ' the Focused check there), so the stored serial settings loaded below are
                        ' kept.
                        _cmbTipoMisuratore.Text = objreader("DESCRIZIONE").ToString
                        _TxtVelocita.Text = objreader("BAUD").ToString
                        _TxtParita.Text = objreader("PARITA").ToString
                        _TxtDato.Text = objreader("DATO").ToString
                        _TxtStop.Text = objreader("STOP").ToString

                        If objreader("FLUSSO").ToString = "HARDWARE" Then
                            _rdbFlusso02.Checked = True
                        ElseIf objreader("FLUSSO").ToString = "XON/OFF" Then
                            _rdbFlusso03.Checked = True
                        Else
                            _rdbFlusso01.Checked = True
                        End If

                        percorso = objreader("PERCORSO").ToString

                        _TxtPercorso.Text = percorso
                        _cmbSottotipoMisuratore.Text = percorso
                        _cmbStampantiDiSistema.Text = percorso

                        Select Case objreader("BAUD").ToString
                            Case "2"
                                _rdbNumReg2.Checked = True
                            Case "3"
                                _rdbNumReg3.Checked = True
                            Case "4"
                                _rdbNumReg4.Checked = True
                            Case Else
                                _rdbNumReg1.Checked = True
                        End Select

                        ' CBool needs a non-null SCNOFISC; a DBNull throws and ends the load in
                        ' the Catch.
                        _ChkScNoFisc.Checked = CBool(objreader("SCNOFISC"))
                        ' The saved port is added to the items so the combo can show it; the
                        ' drop-down rebuilds the list from scratch the next time it opens.
                        _CmbPorta.Items.Add(objreader("PORTA").ToString)
                        _CmbPorta.Text = objreader("PORTA").ToString

                        If Integer.Parse(objreader("RULLO")) = 80 Then
                            _rdb80mm.Checked = True
                        Else
                            _rdbMin80mm.Checked = True
                        End If

                        _txtDisplaySize.Text = objreader("DISPLAYSIZE").ToString
                        _txtDisplayRighe.Text = objreader("DISPLAYRIGHE").ToString

                        ' Only the last row's REGDEFAULT is kept; it starts at 0, so with no rows
                        ' the reports box ends up unchecked.
                        RegDefault = CByte(objreader("REGDEFAULT"))
                    Loop
                    .Close()
                End With

                ' Closes the connection before the UI updates; Finally still passes it to
                ' DestroyConnection.
                CheckConnection(objConn)
                setModalita(True)
                _chkUsaPerRapporti.Visible = True
                ' Bit 1 of the flag drives the reports check box. Example: a flag of 2 or 3 checks
                ' it, 1 leaves it clear.
                _chkUsaPerRapporti.Checked = ((RegDefault And 2) = 2)
            Else
                setModalita(False)
                _chkUsaPerRapporti.Visible = False
            End If

            ' Runs for both branches, so after a deselect the cleared model text hides every
            ' device control.
            VisualizzaOggettiNecessari()

            If _lsvRegCassa.SelectedIndices.Count > 0 Then
                Dim RegDefault As String = _lsvRegCassa.SelectedItems(0).SubItems(2).Text

                ' The already-default device cannot be set as default again, so its button is
                ' disabled.
                If RegDefault = "■" Then
                    _btnDefault.Enabled = False
                Else
                    _btnDefault.Enabled = True
                End If

                ' Only the exact "STAMPANTE DI SISTEMA" model blocks adding to all free
                ' categories; the "CM" variant and every other model allow it.
                If _lsvRegCassa.SelectedItems(0).SubItems(1).Text = "STAMPANTE DI SISTEMA" Then
                    _btnAggiungiATutteCategorieLibere.Enabled = False
                Else
                    _btnAggiungiATutteCategorieLibere.Enabled = True
                End If

                _btnAggiungiATutteCategorieLiberePreconto.Enabled = True
                _btnAggiungiATutteCategorieLibereProspetto.Enabled = True
                _btnAggiungiATutteCategorieLibereInfoSec.Enabled = True
                _btnAggiungiATutteCategorieLibereComande.Enabled = True
                _btnAggiungiATutteCategorieLibereComandeRisto.Enabled = True
            Else
                _btnDefault.Enabled = False
                _btnAggiungiATutteCategorieLiberePreconto.Enabled = False
                _btnAggiungiATutteCategorieLibere.Enabled = False
                _btnAggiungiATutteCategorieLibereProspetto.Enabled = False
                _btnAggiungiATutteCategorieLibereInfoSec.Enabled = False
                _btnAggiungiATutteCategorieLibereComande.Enabled = False
                _btnAggiungiATutteCategorieLibereComandeRisto.Enabled = False
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(objConn)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the device fields to their starting state: empty texts, the first flow-control button
    ''' and the 80 mm roll. Clearing the model text from code does not run the defaults lookup.
    ''' </summary>
    Private Sub RipulisciDatiRegistratori()
        With Me
            ._cmbTipoMisuratore.Text = ""
            ._rdbFlusso01.Checked = True
            ._CmbPorta.Text = ""
            ._TxtVelocita.Clear()
            ._TxtParita.Clear()
            ._TxtDato.Clear()
            ._TxtStop.Clear()
            ._TxtPercorso.Clear()
            ._ChkScNoFisc.Checked = False
            ._cmbStampantiDiSistema.Text = ""
            ._cmbSottotipoMisuratore.Text = ""
            ._rdb80mm.Checked = True
            ._txtDisplayRighe.Text = ""
            ._txtDisplaySize.Text = ""
        End With
    End Sub

    ''' <summary>
    ''' Sets the selected device as the station default. It needs a selected row, which the button's
    ''' enabling guarantees, and it acts only while _inAggiornamento is set.
    ''' </summary>
    Private Sub _btnDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnDefault.Click
        Dim objcmd As SqlCommand
        Dim objConn As New SqlClient.SqlConnection
        objcmd = Nothing

        Try
            If IsNothing(objConn) Then
                objConn = New SqlClient.SqlConnection
            End If
            objConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            objConn.Open()

            ' The connection is opened even when this is false; nothing is sent then.
            If _inAggiornamento Then
                objcmd = objConn.CreateCommand

                With objcmd
                    .CommandText = "SP_REGISTRATORI_DATI_MISURATORE_DEFAULT_SET"
                    .CommandType = CommandType.StoredProcedure
                End With

                AddParameter(objcmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                AddParameter(objcmd, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems(0).Text, SqlDbType.NVarChar, 50)
                objcmd.ExecuteNonQuery()

                ' The squares are updated locally instead of reloading the list, mirroring the
                ' single-default rule: every row is emptied, then only the selected one is filled.
                For indice As Integer = 0 To _lsvRegCassa.Items.Count - 1
                    _lsvRegCassa.Items(indice).SubItems(2).Text = "□"
                Next
                _lsvRegCassa.SelectedItems(0).SubItems(2).Text = "■"
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            CheckConnection(objConn)
        End Try
    End Sub

#End Region

#Region " Path "

    ''' <summary>
    ''' Lets the user pick a folder for the path box. The process current directory is saved and
    ''' restored around the dialog, so relative paths used elsewhere resolve as before whatever the
    ''' dialog does to it.
    ''' </summary>
    Private Sub _btnPath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnPath.Click
        Try
            Dim currentDir As String
            With Me._fbdPath
                currentDir = IO.Directory.GetCurrentDirectory
                .RootFolder = Environment.SpecialFolder.MyComputer
                .Description = _DG("00500504")
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' A trailing backslash is appended so the value can be used directly as a
                    ' folder prefix. Example: C:\Export becomes C:\Export\.
                    _TxtPercorso.Text = Me._fbdPath.SelectedPath & "\"
                End If
                ' Restored only when ShowDialog returns; if it throws, the Catch runs and the
                ' directory is not reset.
                IO.Directory.SetCurrentDirectory(currentDir)
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

#End Region

#Region " Combo CMBTipoMisuratore"

    ''' <summary>
    ''' Saves the form's device for the current station, updating when _inAggiornamento is set and
    ''' inserting otherwise.
    ''' </summary>
    Private Sub btnInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Dim objcmd As SqlCommand
        Dim objConn As New SqlClient.SqlConnection
        objcmd = Nothing

        Try
            If IsNothing(objConn) Then
                objConn = New SqlClient.SqlConnection
            End If
            objConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            objConn.Open()

            ' Saving goes ahead only when checkValiditaDati returns False; otherwise nothing is
            ' written and the form keeps its values.
            If Not checkValiditaDati() Then

                ' Update and insert share one transaction; if either throws, Commit is skipped and
                ' the error message is shown.
                Dim tr As SqlTransaction = objConn.BeginTransaction(IsolationLevel.ReadUncommitted)
                objcmd = objConn.CreateCommand

                If _inAggiornamento Then
                    AggiornaRegistratorePostazione(_codicePostazione, objcmd, tr)
                Else
                    InserisciRegistratorePostazione(_codicePostazione, objcmd, tr)
                End If
                tr.Commit()

                ' After a commit the form is cleared and its visible controls reset, then the list
                ' is reloaded, which also refreshes the category lists.
                RipulisciDatiRegistratori()
                setModalita(False)
                VisualizzaOggettiNecessari()
                CaricaListaRiepilogo(_txtCodicePostazione.Text)
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            CheckConnection(objConn)
        End Try
    End Sub

#End Region

End Class
