' Implements a settings window that sizes and positions itself, optionally as an MDI child, and
' hands resizing to a rescale helper built from the MDI offsets. The constructor prepares the
' controls and grid, records the caller, container and offsets, styles the tab pages and controls,
' and finally calls read_xml. The update button calls set_xml, then compares every control against
' the IN* baseline fields to decide whether to show a restart notice, and then closes the form. On
' close, the rescale helper is disposed and a memory cleanup runs. Each handler reports failures
' through the library's error trace and message box instead of letting them propagate.
Imports ElriTor

Partial Public Class A140_Impostazioni
    Inherits System.Windows.Forms.Form

    'VARIABILI CONTENITORE

    Private _offsetMDIX As Decimal = 0D
    ''' <summary>
    ''' The offsets start at zero and are overwritten by the constructor; they are added to the
    ''' title height and border width passed to the rescale helper.
    ''' </summary>
    Private _offsetMDIY As Decimal = 0D

    Private _COD_documento As String = ""

    'Dichiarazione
    Dim INRAG As String = ""
    ''' <summary>
    ''' These IN* values, together with codiceposte, fax, cell and mail below, are the baseline that
    ''' the update handler compares each control's Text or Checked value against; a single mismatch
    ''' triggers the restart notice.
    ''' </summary>
    Dim INVIA As String = ""
    Dim INPROV As String = ""
    Dim INCAP As String = ""
    Dim INCITTA As String = ""
    Dim INDEPOSITO As String = ""
    Dim INCODCLI As String = ""
    Dim INCOMUNE As String = ""
    Dim INRIV As String = ""
    Dim INTEL As String = ""
    Dim INCOGNOME As String = ""
    Dim INNOME As String = ""
    Dim INPERCORSO As String = ""
    Dim INNOMEFILE As String = ""
    Dim INLIVGIAC As String = ""
    Dim INNCONF As String = ""
    Dim INCHKDECIMALI As Boolean = False
    Dim ININVIOCOMANDE As Boolean = False
    Dim INACCESSO As Boolean = False
    Dim INSCONTOESENTI As Boolean = False
    Dim INLOGASSENTI As Boolean = False
    Dim INESPORTAXLS As Boolean = False
    Dim INLEGGIBILANCE As Boolean = False
    Dim INCONTEGGIOCASSA As Boolean = False
    Dim INSKIN As String = ""
    Dim INLINGUA As String = ""
    Dim INDOCUMENTODEFAULT As String = ""
    Dim INSTAMPANTE As String = ""
    Dim INTURNO As String = ""
    Dim INLIMITESCONTRINO As String = ""
    ''' <summary>
    ''' These four are compared with _txt_vbcodicecliente, _txt_vbfax, _txt_vb_cell and _txt_vb_mail
    ''' respectively.
    ''' </summary>
    Dim codiceposte As String = ""
    Dim fax As String = ""
    Dim cell As String = ""
    Dim mail As String = ""



    Dim _codfornitore As String = ""
    Dim _codRiordino As Integer = 0
    Dim _rigaSelezionata As Integer = 0

    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        ' If any step throws, the remaining steps are skipped and the error is shown, but the form
        ' object is still constructed and returned to the caller.
        Try
            InitializeComponent()
            ' The grid is formatted after InitializeComponent because its control is only created
            ' there.
            formattaGriglia()
            'contenitore del form
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                ' These 540 by 484 dimensions match the design size later passed to the rescale
                ' helper, so scaling starts from the form's actual size.
                .Width = 540
                .Height = 484
                ' Sets the font size to 8.25 points while keeping the current family and style.
                .Font = New Drawing.Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(0, 0)
                'eredita contenitore
                If Not IsNothing(Me._contenitoreMDI) Then
                    ' Making the form an MDI child places it inside the container's client area,
                    ' so the location (0, 0) is relative to that container.
                    .MdiParent = Me._contenitoreMDI
                Else
                    ' Without a container, the offsets are cleared so the rescale helper gets only
                    ' the library's title and border sizes; for example, an offsetMDIY of 20 would
                    ' otherwise add 20 to the title height passed.
                    Me._offsetMDIX = 0
                    Me._offsetMDIY = 0
                End If
            End With

            'Setta ridimensionamento form con offset differente se maschera incapsulata in contenitore MDI
            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, _
                                                                          1024, _
                                                                          768, _
                                                                          ElriTor.Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                                          ElriTor.Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                                          ElriTor.Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                                          ElriTor.Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                                                          ElriTor.Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                                                          540, _
                                                                          484)

            CaricaImmagini()
            CaricaTesti()

            If ElriTor.Libreria_Impostazioni._VG_errMode = 144 Then
            End If

            ' Each tab page gets a dark background, which pairs with the white text set below.
            For Each x As TabPage In _tb_impostazioni.TabPages
                x.BackColor = SystemColors.ControlDarkDark
            Next

            ' Me.Controls holds only the form's direct children, so this sets white text on
            ' top-level controls only; nested controls inherit ForeColor only where they have not
            ' set their own.
            For Each x As Control In Me.Controls
                x.ForeColor = Color.White
            Next

            ' read_xml runs last, after the controls exist and have been styled.
            read_xml()

        Catch ex As Exception
            ' The exception is passed to TraceErr with the library's error root and mode, and the
            ' result is shown by MSG_ERR.
            ElriTor.VisualizzazioneMessaggi.MSG_ERR( _
                ElriTor.GestioneErrori.TraceErr(ex, _
                                                  ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                  "", "", _
                                                  ElriTor.Libreria_Impostazioni._VG_errMode), _
                                                  True)
        End Try
    End Sub

    '----------------------------------------------------------
    '   CARICA LE IMMAGINI DEI PULSANTI DA FILE
    '----------------------------------------------------------
    Private Sub CaricaImmagini()

        Try
            With Me

            End With
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR( _
                ElriTor.GestioneErrori.TraceErr(ex, _
                                                  ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                  "", "", _
                                                  ElriTor.Libreria_Impostazioni._VG_errMode), _
                                                  True)
        End Try
    End Sub

    '----------------------------------------------------------
    '               CARICA TESTI DA FILE
    '----------------------------------------------------------
    Private Sub CaricaTesti()

        Try
            With Me

            End With
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR( _
                ElriTor.GestioneErrori.TraceErr(ex, _
                                                  ElriTor.Libreria_Impostazioni._VG_errRoot, _
                                                  "", "", _
                                                  ElriTor.Libreria_Impostazioni._VG_errMode), _
                                                  True)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR( _
                ElriTor.GestioneErrori.TraceErr(ex, _
                                                  ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _
                                                  ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            'esegue il dispose del gestore ridimensionamento
            _CLSrescaleForm.Dispose()
            ' Clearing the field keeps a later access from reaching the disposed helper.
            _CLSrescaleForm = Nothing

            'collector
            If Not ElriTor.GestioneMemoria.Clean_GC() Then
                ' A failed cleanup is turned into an exception with the library's message so that
                ' the same catch block reports it.
                Throw New Exception(ElriTor.Libreria_Impostazioni.ERROR_CLEAR_HM)
            End If
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR( _
                ElriTor.GestioneErrori.TraceErr(ex, _
                                                  ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _
                                                  ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' Close raises Closing and then FormClosed, and FormClosed disposes the rescale
            ' helper.
            Me.Close()
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR( _
                ElriTor.GestioneErrori.TraceErr(ex, _
                                                  ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _
                                                  ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAggiorna.Click
        Try
            ' The settings are written before the comparison, so they are saved whether or not
            ' anything changed; the comparison only decides whether the notice appears.
            set_xml()

            ' Or evaluates every comparison rather than stopping at the first true one, which is
            ' harmless here because none has side effects; for example, if only _cmb_turno.Text
            ' differs from INTURNO, the whole condition is true.
            If (_txt_rag_soc.Text <> INRAG) _
            Or (_txt_via.Text <> INVIA) _
            Or (_txt_prov.Text <> INPROV) _
            Or (_txt_cap.Text <> INCAP) _
            Or (_txt_citta.Text <> INCITTA) _
            Or (_txt_deposito.Text <> INDEPOSITO) _
            Or (_txt_codcliente.Text <> INCODCLI) _
            Or (_txt_comune.Text <> INCOMUNE) _
            Or (_txt_riv.Text <> INRIV) _
            Or (_txt_tel.Text <> INTEL) _
            Or (_txt_cognome.Text <> INCOGNOME) _
            Or (_txt_nome.Text <> INNOME) _
            Or (_txt_percorso_xls.Text <> INPERCORSO) _
            Or (_txt_nome_file_xls.Text <> INNOMEFILE) _
            Or (_txt_livello_giac.Text <> INLIVGIAC) _
            Or (_txt_n_conf.Text <> INNCONF) _
            Or (_cmb_skin.Text <> INSKIN) _
            Or (_cmb_lingua.Text <> INLINGUA) _
            Or (_cmb_documento.Text <> INDOCUMENTODEFAULT) _
            Or (_cmb_turno.Text <> INTURNO) _
            Or (_txt_limite_scontrino.Text <> INLIMITESCONTRINO) _
            Or (_chk_decimali.Checked <> INCHKDECIMALI) _
            Or (_chk_comande.Checked <> ININVIOCOMANDE) _
            Or (_chk_sconto_esenti.Checked <> INSCONTOESENTI) _
            Or (_chk_log_assenti.Checked <> INLOGASSENTI) _
            Or (_chk_esporta_su_excel.Checked <> INESPORTAXLS) _
            Or (_chk_leggi_bilance.Checked <> INLEGGIBILANCE) _
            Or (_chk_conteggio_cassa.Checked <> INCONTEGGIOCASSA) _
            Or (_txt_vbcodicecliente.Text <> codiceposte) _
            Or (_txt_vbfax.Text <> fax) _
            Or (_txt_vb_mail.Text <> mail) _
            Or (_txt_vb_cell.Text <> cell) _
            Then

                ' The notice says that changes take effect only after the program is closed and
                ' reopened.
                ElriTor.VisualizzazioneMessaggi.MSG_INFO("Per Rendere effettive le Modifiche,  Chiudere e Riaprire il Programma.", True)

            End If
            ' annulla_documento runs before Close, whether or not the notice was shown.
            Me.annulla_documento()
            Me.Close()
        Catch ex As Exception
            ' If set_xml or any later step throws, Close is skipped and the form stays open after
            ' the error is shown.
            ElriTor.VisualizzazioneMessaggi.MSG_ERR( _
                ElriTor.GestioneErrori.TraceErr(ex, _
                                                  ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _
                                                  ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

End Class
