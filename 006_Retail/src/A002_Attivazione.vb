' Drives the license activation window. The customer's company data are checked and combined with
' the machine's hardware serial into an encoded request code, which is shown in six boxes and
' written to a request file. A 64-character activation key is then entered by phone, read from a
' key file or fetched from a web service, and spread over seven boxes. Confirming checks two
' segments of that key against the VAT number and the hardware serial. It then saves the key to
' the activation file and copies the customer data and two key segments into the XML settings file
' and the session parameters. Button states enforce this order, and a shared manual-entry flag
' decides whether focusing a key box clears it.
#Region " IMPORT "

Imports ElriTor
Imports Retail.Form_Utility
Imports ElriTor.GUARDIAN
Imports System.ComponentModel
Imports ElriTor.GestioneStringhe
Imports ElriTor.GestioneErrori
Imports ElriTor.EventiAmministrativi
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneFiles
Imports ElriTor.GestioneMemoria
#End Region

''' <summary>
''' Modeless form, placed inside an MDI parent when one is given; the constructor sets up the
''' initial state and every later step is driven by button and text-box events.
''' </summary>
Public Class A002_Attivazione

#Region " Campi "
    ''' <summary>
    ''' Scaling helper built in the constructor; FormClosed disposes it and sets it to Nothing, so
    ''' it lives as long as the window.
    ''' </summary>
    Dim _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

#End Region

#Region " Costanti "

    Private Const NOMEFORM As String = "A002_Attivazione"
    Private Const MSGPREFX As String = "0009"

#End Region

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Extra offsets added to the title-bar height and border width passed to the scaling helper;
    ''' without an MDI parent the constructor sets both to Nothing, which for Decimal is 0, so
    ''' scaling then uses the plain global values.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

#Region " Costruttori "
    ''' <summary>
    ''' Stores the caller, MDI parent and offsets, sizes and places the form, builds the scaler,
    ''' loads captions and puts the controls in their starting state; any exception is reported and
    ''' the form is left as far as it got.
    ''' </summary>
    Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            ' ricopio il chiamante nella variabile interna
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY


            With Me
                'dimensiono il form
                .Width = 864
                .Height = 598

                'imposto il font
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)

                'imposto la posizione sulla finestra mdi
                .Location = New Point(80, 70)

                'controllo se è vuoto il mio parent MDI
                If Not IsNothing(._contenitoreMDI) Then
                    'se non lo è allora assegno la connessione al parent,
                    'inoltre forzo il posizionamento della form che pertanto avverrà interamente
                    'all'interno del parent
                    .MdiParent = ._contenitoreMDI
                Else
                    'se invece non esiste un parent il posizionamento si uniformerà ai
                    'valori in base all'offset
                    ._offsetMDIX = Nothing
                    ._offsetMDIY = Nothing
                End If

            End With

            ' The helper receives the reference screen of 1024 by 768 and the design size of 864
            ' by 598 set above; with offsets of 10 and 20 it gets the global title height plus 20
            ' and border width plus 10.
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024D, 768D, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 864D, 598D)


            'carica immagine
            CaricaImmagini()

            'carica testo
            CaricaTesti()



            If _VG_errMode = 144 Then
            End If

            ' Starting state: customer fields editable and white, key boxes read-only and silver;
            ' the second argument has no effect when the first is False.
            abilitaBloccoDati(True)
            abilitaBloccoChiave(False, True)

            ' Only request creation is available until a request code exists; its Click handler
            ' enables the three key sources and Confirm.
            _bnCreazioneChiaveRichiesta.Enabled = True
            _bnAttivazioneInternet.Enabled = False
            _bnAttivazioneTelefonica.Enabled = False
            _bnAttivazioneDaFile.Enabled = False
            _bnConferma.Enabled = False
            ' Mode 0 hides and empties the help label and mirror box.
            bloccoHelp(0)

            ' Customer fields start from the current session values, which AggiornaDatiXML
            ' replaces after a successful activation.
            _txtRagioneSociale.Text = AppParameters.Proprietario
            _txtPartitaIVA.Text = AppParameters.ProprietarioPIVA
            _txtCodiceFiscale.Text = AppParameters.ProprietarioCFIS
            _txtIndirizzo.Text = AppParameters.ProprietarioIndirizzo
            _txtCAP.Text = AppParameters.ProprietarioCAP
            _txtCitta.Text = AppParameters.ProprietarioCitta
            _txtProvincia.Text = AppParameters.ProprietarioProvincia

        Catch ex As Exception
            'visualizzo la segnalazione dell'errore
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
       
    End Sub

#End Region

#Region " IDispose "

#End Region

#Region " Metodi "

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            'visualizzo la segnalazione dell'errore
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' caricaTesti carica i testi nei controlli grafici, se si verifica
    ''' un errore mostra un messaggio.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()
        Try
            With Me
                ' Each caption is the value _DG returns for a key made of 0009 and a four-digit
                ' suffix; suffixes 0001 to 0031 are captions here, while the 05xx keys are used
                ' for messages and help elsewhere in this form.
                .Text = "   " & _DG("0009" & "0001")

                ._lblHelp.Text = _DG("0009" & "0002")
                ._bnAttivazioneTelefonica.Text = _DG("0009" & "0003")
                ._bnAttivazioneDaFile.Text = _DG("0009" & "0004")
                ._bnCreazioneChiaveRichiesta.Text = _DG("0009" & "0005")
                ._grbCodicePostazione.Text() = _DG("0009" & "0006")
                ._grbCodiceSblocco.Text() = _DG("0009" & "0007")
                ._grbDatiCliente.Text() = _DG("0009" & "0008")
                ._bnAnnulla.Text() = _DG("0009" & "0009")
                ._bnConferma.Text() = _DG("0009" & "0010")
                ._lblPartitaIVA.Text() = _DG("0009" & "0011")
                ._lblCAP.Text() = _DG("0009" & "0012")
                ._lblProvincia.Text() = _DG("0009" & "0013")
                ._lblCodiceFiscale.Text() = _DG("0009" & "0014")
                ._lblCitta.Text() = _DG("0009" & "0015")
                ._lblIndirizzo.Text() = _DG("0009" & "0016")
                ._lblRagioneSociale.Text() = _DG("0009" & "0017")
                ._lblRF.Text() = _DG("0009" & "0018")
                ._lblRB.Text() = _DG("0009" & "0019")
                ._lblRE.Text() = _DG("0009" & "0020")
                ._lblRD.Text() = _DG("0009" & "0021")
                ._lblRC.Text() = _DG("0009" & "0022")
                ._lblRA.Text() = _DG("0009" & "0023")
                ._lblKG.Text() = _DG("0009" & "0024")
                ._lblKF.Text() = _DG("0009" & "0025")
                ._lblKE.Text() = _DG("0009" & "0026")
                ._lblKD.Text() = _DG("0009" & "0027")
                ._lblKC.Text() = _DG("0009" & "0028")
                ._lblKB.Text() = _DG("0009" & "0029")
                ._lblKA.Text() = _DG("0009" & "0030")
                ._bnAttivazioneInternet.Text() = _DG("0009" & "0031")

            End With
        Catch ex As Exception
            'visualizzo la segnalazione dell'errore
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

#End Region

#Region " Eventi Base "

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            'visualizzo la segnalazione dell'errore
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Runs after the window has closed by any path (Annulla, Confirm or the close box), so the
    ''' scaling helper is released here in one place.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            'dispose del rescale form
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            'pulizia della memoria
            If Not Clean_GC() Then

                ' A failed memory cleanup is turned into an exception so that the Catch below
                ' reports it like any other error.
                Throw New Exception(ERROR_CLEAR_HM)

            End If

        Catch ex As Exception
            'visualizzo la segnalazione dell'errore
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

#End Region

#Region " Eventi Controlli "

    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            'visualizzo la segnalazione dell'errore
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Creates the request code; nothing changes unless validation passes and the hardware serial
    ''' has the expected length.
    ''' </summary>
    Private Sub _bnCreazioneChiaveRichiesta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnCreazioneChiaveRichiesta.Click
        Dim keyPostazione As String
        Dim keyCifrataPostazione As String

        ' validazioneDati shows its own message and moves focus, so a False result needs no
        ' further handling here.
        If validazioneDati() Then

            'calcola il serial number dell'hardware
            keyPostazione = GetHWSerial(_SerialeMode)

            ' Only a 20-character hardware serial is accepted; any other length leaves the form as
            ' it was, with no message, and the button can be pressed again.
            If Len(keyPostazione) = 20 Then
                'serial number valido

                'cifratura del codice postazione (deve essere effettuato dopo i controlli
                'di validità per permettere il flusso delle informazioni al DB in caso
                'tali campi siano stati alterati)
                keyCifrataPostazione = Encode(CodificaNumero(_txtPartitaIVA.Text) + keyPostazione)

                ' Kept for the web service call, which can only happen after this point because
                ' its button is enabled below; the same text is then written to a request file
                ' named from the request prefix, an underscore, the VAT number and .kar, for
                ' example prefix_01234567890.kar, under the relative License folder.
                _codiceRichiesta = keyCifrataPostazione


                'scrive file di richiesta codice
                ScriviFile(_percorsoFileAttivazione, _nomeFileRichiestaAttivazione & "_" & _txtPartitaIVA.Text & _estensioneFileRichiestaAttivazione, keyCifrataPostazione)

                'carica la key nel form
                _txtRA.Text = Mid(keyCifrataPostazione, 1, 8)
                ' The code is shown in slices: characters 1-8, 9-16, 17-24, 25-32, 33-40 and 41-44
                ' go to RA through RF, so a 44-character code fills all six; Mid returns a shorter
                ' or empty string past the end, so a shorter code leaves the last boxes short or
                ' blank.
                _txtRB.Text = Mid(keyCifrataPostazione, 9, 8)
                _txtRC.Text = Mid(keyCifrataPostazione, 17, 8)
                _txtRD.Text = Mid(keyCifrataPostazione, 25, 8)
                _txtRE.Text = Mid(keyCifrataPostazione, 33, 8)
                _txtRF.Text = Mid(keyCifrataPostazione, 41, 4)

                'compila il form con la key richiesta in attesa d'essere
                'sostituita con quella di attivazione

                'blocca la sezione dei dati cliente e abilita quella della richiesta
                'attivazione
                abilitaBloccoDati(False)
                ' Customer data are frozen so the values saved on Confirm match the VAT number
                ' encoded into this request; the key boxes turn white but stay read-only until a
                ' key source is chosen.
                abilitaBloccoChiave(True, True)

                ' Request creation is switched off so the code cannot be regenerated, and all
                ' three key sources plus Confirm become available.
                _bnCreazioneChiaveRichiesta.Enabled = False
                _bnAttivazioneInternet.Enabled = True
                _bnAttivazioneTelefonica.Enabled = True
                _bnAttivazioneDaFile.Enabled = True
                _bnConferma.Enabled = True
            End If

        End If
    End Sub


    ''' <summary>
    ''' Checks the required fields in screen order and stops at the first failure, showing its
    ''' message and focusing that field; the tax code field is not checked. The VAT number must be
    ''' non-empty, all digits and exactly 11 long: 0123456789 fails the length test, 0123456789A
    ''' fails the digit test.
    ''' </summary>
    Private Function validazioneDati() As Boolean

        If _txtRagioneSociale.Text = "" Then
            VisualizzazioneMessaggi.MSG_INFO(_DG("0009" & "0502"), True)
            _txtRagioneSociale.Focus()
            Return False
        End If

        If _txtIndirizzo.Text = "" Then
            VisualizzazioneMessaggi.MSG_INFO(_DG("0009" & "0504"), True)
            _txtIndirizzo.Focus()
            Return False
        End If

        If _txtPartitaIVA.Text = "" Then
            VisualizzazioneMessaggi.MSG_INFO(_DG("0009" & "0506"), True)
            _txtPartitaIVA.Focus()
            Return False
        End If

        If Not funzioniStringaSoloNumeri(_txtPartitaIVA.Text) Then
            VisualizzazioneMessaggi.MSG_INFO(_DG("0009" & "0508"), True)
            _txtPartitaIVA.Focus()
            Return False
        End If

        If Len(_txtPartitaIVA.Text) <> 11 Then
            VisualizzazioneMessaggi.MSG_INFO(_DG("0009" & "0510"), True)
            _txtPartitaIVA.Focus()
            Return False
        End If

        If _txtCAP.Text = "" Then
            VisualizzazioneMessaggi.MSG_INFO(_DG("0009" & "0512"), True)
            _txtCAP.Focus()
            Return False
        End If

        If _txtCitta.Text = "" Then
            VisualizzazioneMessaggi.MSG_INFO(_DG("0009" & "0514"), True)
            _txtCitta.Focus()
            Return False
        End If

        If _txtProvincia.Text = "" Then
            VisualizzazioneMessaggi.MSG_INFO(_DG("0009" & "0516"), True)
            _txtProvincia.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Tests each character alone with IsNumeric and stops at the first failure, e.g. 0123456789A
    ''' fails at position 11; an empty string returns True because the loop never runs, which is why
    ''' the caller tests for empty first.
    ''' </summary>
    Private Function funzioniStringaSoloNumeri(ByVal stringa As String) As Boolean
        Dim result As Boolean = True, i As Integer

        For i = 1 To Len(stringa)
            If Not IsNumeric(Mid(stringa, i, 1)) Then
                result = False
                Exit For
            End If
        Next i
        Return result
    End Function

    ''' <summary>
    ''' Switches all seven customer fields together between editable on white and read-only on
    ''' silver.
    ''' </summary>
    Private Sub abilitaBloccoDati(ByVal abilita As Boolean)

        If abilita Then
            _txtRagioneSociale.ReadOnly = False
            _txtPartitaIVA.ReadOnly = False
            _txtCodiceFiscale.ReadOnly = False
            _txtIndirizzo.ReadOnly = False
            _txtCAP.ReadOnly = False
            _txtCitta.ReadOnly = False
            _txtProvincia.ReadOnly = False

            _txtRagioneSociale.BackColor = Color.White
            _txtPartitaIVA.BackColor = Color.White
            _txtCodiceFiscale.BackColor = Color.White
            _txtIndirizzo.BackColor = Color.White
            _txtCAP.BackColor = Color.White
            _txtCitta.BackColor = Color.White
            _txtProvincia.BackColor = Color.White
        Else
            _txtRagioneSociale.ReadOnly = True
            _txtPartitaIVA.ReadOnly = True
            _txtCodiceFiscale.ReadOnly = True
            _txtIndirizzo.ReadOnly = True
            _txtCAP.ReadOnly = True
            _txtCitta.ReadOnly = True
            _txtProvincia.ReadOnly = True

            _txtRagioneSociale.BackColor = Color.Silver
            _txtPartitaIVA.BackColor = Color.Silver
            _txtCodiceFiscale.BackColor = Color.Silver
            _txtIndirizzo.BackColor = Color.Silver
            _txtCAP.BackColor = Color.Silver
            _txtCitta.BackColor = Color.Silver
            _txtProvincia.BackColor = Color.Silver
        End If
    End Sub

    ''' <summary>
    ''' With abilita True the seven key boxes turn white and their read-only state follows
    ''' soloLettura, so phone entry passes False to allow typing while the file and web sources pass
    ''' True and fill the boxes by code; with abilita False they are read-only and silver whatever
    ''' soloLettura says.
    ''' </summary>
    Private Sub abilitaBloccoChiave(ByVal abilita As Boolean, ByVal soloLettura As Boolean)
       If abilita Then
            _txtKA.ReadOnly = soloLettura
            _txtKB.ReadOnly = soloLettura
            _txtKC.ReadOnly = soloLettura
            _txtKD.ReadOnly = soloLettura
            _txtKE.ReadOnly = soloLettura
            _txtKF.ReadOnly = soloLettura
            _txtKG.ReadOnly = soloLettura

            _txtKA.BackColor = Color.White
            _txtKB.BackColor = Color.White
            _txtKC.BackColor = Color.White
            _txtKD.BackColor = Color.White
            _txtKE.BackColor = Color.White
            _txtKF.BackColor = Color.White
            _txtKG.BackColor = Color.White

        Else
            _txtKA.ReadOnly = True
            _txtKB.ReadOnly = True
            _txtKC.ReadOnly = True
            _txtKD.ReadOnly = True
            _txtKE.ReadOnly = True
            _txtKF.ReadOnly = True
            _txtKG.ReadOnly = True

            _txtKA.BackColor = Color.Silver
            _txtKB.BackColor = Color.Silver
            _txtKC.BackColor = Color.Silver
            _txtKD.BackColor = Color.Silver
            _txtKE.BackColor = Color.Silver
            _txtKF.BackColor = Color.Silver
            _txtKG.BackColor = Color.Silver
        End If
    End Sub

    ''' <summary>
    ''' True only during phone entry; then focusing a key box clears it for retyping, while in the
    ''' other modes boxes filled by code keep their text as auto-advance moves focus through them.
    ''' </summary>
    Private _modalitaScritturaManuale As Boolean = False

    ''' <summary>
    ''' Relative paths, resolved against the process current directory; the file handler restores
    ''' that directory after its dialog, which keeps these paths pointing at the same folder.
    ''' </summary>
    Private Const _percorsoFileAttivazione As String = "..\..\License\"
    Private Const _nomeFileAttivazione As String = "BELNEZAKeyManager.kat"
    Private Const _nomeFileRichiestaAttivazione As String = "BELNEZAKeyRequest"
    Private Const _estensioneFileRichiestaAttivazione As String = ".kar"
    Public Const _percorsoFileConf As String = "..\..\Configs\"
    Public Const _nomeFileConf As String = "Impostazioni.xml"
    ''' <summary>
    ''' Encoded request code from the last request creation; empty until then.
    ''' </summary>
    Private _codiceRichiesta As String = ""


    ''' <summary>
    ''' Phone entry: boxes become editable and empty, the manual flag is set after clearing, and
    ''' focus goes to KA, whose GotFocus clears it again and shows its help.
    ''' </summary>
    Private Sub _bnAttivazioneTelefonica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAttivazioneTelefonica.Click
        abilitaBloccoChiave(True, False)
        resettaChiave()
        _modalitaScritturaManuale = True
        _txtKA.Focus()
    End Sub

    ''' <summary>
    ''' Each GotFocus handler clears its own box only in manual mode and then shows the help for its
    ''' number, 1 for KA through 7 for KG.
    ''' </summary>
    Private Sub _txtKA_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKA.GotFocus
        If _modalitaScritturaManuale Then
            _txtKA.Clear()
            bloccoHelp(1)
        End If
    End Sub

    Private Sub _txtKB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKB.GotFocus
        If _modalitaScritturaManuale Then
            _txtKB.Clear()
            bloccoHelp(2)
        End If
    End Sub

    Private Sub _txtKC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKC.GotFocus
        If _modalitaScritturaManuale Then
            _txtKC.Clear()
            bloccoHelp(3)
        End If
    End Sub

    Private Sub _txtKD_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKD.GotFocus
        If _modalitaScritturaManuale Then
            _txtKD.Clear()
            bloccoHelp(4)
        End If
    End Sub

    Private Sub _txtKE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKE.GotFocus
        If _modalitaScritturaManuale Then
            _txtKE.Clear()
            bloccoHelp(5)
        End If
    End Sub

    Private Sub _txtKF_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKF.GotFocus
        If _modalitaScritturaManuale Then
            _txtKF.Clear()
            bloccoHelp(6)
        End If
    End Sub

    Private Sub _txtKG_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKG.GotFocus
        If _modalitaScritturaManuale Then
            _txtKG.Clear()
            bloccoHelp(7)
        End If
    End Sub

    ''' <summary>
    ''' Each TextChanged handler refreshes the help mirror and moves focus to the next box once this
    ''' one holds 10 characters; it also runs when text is assigned by code, so filling KA from a
    ''' key moves focus to KB and so on down the chain.
    ''' </summary>
    Private Sub _txtKA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKA.TextChanged
        bloccoHelp(1)
        If Len(_txtKA.Text) = 10 Then
            _txtKB.Focus()
        End If
    End Sub

    Private Sub _txtKB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKB.TextChanged
        bloccoHelp(2)
        If Len(_txtKB.Text) = 10 Then
            _txtKC.Focus()
        End If
    End Sub

    Private Sub _txtKC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKC.TextChanged
        bloccoHelp(3)
        If Len(_txtKC.Text) = 10 Then
            _txtKD.Focus()
        End If
    End Sub

    Private Sub _txtKD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKD.TextChanged
        bloccoHelp(4)
        If Len(_txtKD.Text) = 10 Then
            _txtKE.Focus()
        End If
    End Sub

    Private Sub _txtKE_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKE.TextChanged
        bloccoHelp(5)
        If Len(_txtKE.Text) = 10 Then
            _txtKF.Focus()
        End If
    End Sub

    Private Sub _txtKF_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKF.TextChanged
        bloccoHelp(6)
        If Len(_txtKF.Text) = 10 Then
            _txtKG.Focus()
        End If
    End Sub

    Private Sub _txtKG_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKG.TextChanged
        bloccoHelp(7)
        ' The last box holds 4 characters: six boxes of 10 plus 4 give the 64 that Conferma
        ' requires.
        If Len(_txtKG.Text) = 4 Then
            _bnConferma.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Leaving any key box hides the help; the next key box's GotFocus or TextChanged shows its own
    ''' help again.
    ''' </summary>
    Private Sub _txtKey_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKA.LostFocus, _txtKB.LostFocus, _txtKC.LostFocus, _txtKD.LostFocus, _txtKE.LostFocus, _txtKF.LostFocus, _txtKG.LostFocus
        bloccoHelp(0)
    End Sub


    ''' <summary>
    ''' Mode 0 hides and empties the help label and mirror box; modes 1 to 7 show them with the help
    ''' text for keys 0518 to 0524 and a copy of the matching box, KA to KG. Any other value shows
    ''' both controls but leaves their text unchanged.
    ''' </summary>
    Private Sub bloccoHelp(ByVal mode As Integer)
        If mode = 0 Then
            _lblHelp.Visible = False
            _txtHelp.Visible = False
        Else
            _lblHelp.Visible = True
            _txtHelp.Visible = True
        End If
        Select Case mode
            Case 0
                _lblHelp.Text = ""
                _txtHelp.Text = ""
            Case 1
                _lblHelp.Text = _DG("0009" & "0518")
                _txtHelp.Text = _txtKA.Text
            Case 2
                _lblHelp.Text = _DG("0009" & "0519")
                _txtHelp.Text = _txtKB.Text
            Case 3
                _lblHelp.Text = _DG("0009" & "0520")
                _txtHelp.Text = _txtKC.Text
            Case 4
                _lblHelp.Text = _DG("0009" & "0521")
                _txtHelp.Text = _txtKD.Text
            Case 5
                _lblHelp.Text = _DG("0009" & "0522")
                _txtHelp.Text = _txtKE.Text
            Case 6
                _lblHelp.Text = _DG("0009" & "0523")
                _txtHelp.Text = _txtKF.Text
            Case 7
                _lblHelp.Text = _DG("0009" & "0524")
                _txtHelp.Text = _txtKG.Text
        End Select
    End Sub

    ''' <summary>
    ''' Loads the key from a file chosen in a dialog; the manual flag is cleared before the boxes
    ''' are filled so the focus changes caused by auto-advance do not clear them.
    ''' </summary>
    Private Sub _bnAttivazioneDaFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAttivazioneDaFile.Click
        Dim dirOld As String

        abilitaBloccoChiave(True, True)
        resettaChiave()
        _modalitaScritturaManuale = False

        'carica la chiave utente dal file protetto
        With _ofdChiave

            ' The current directory is saved because the dialog can change it and the relative
            ' activation paths depend on it; every path through this method, including Cancel,
            ' reaches ESCI, which restores it.
            dirOld = System.IO.Directory.GetCurrentDirectory()
            .Filter = _DG("0009" & "0525")
            ' The dialog opens in the License folder under the application path, while the files
            ' this form writes use the relative License path.
            .InitialDirectory = AppParameters.Path & "\License\"
            .Multiselect = False
            .Title = _DG("0009" & "0526")
            If .ShowDialog() = DialogResult.OK Then

                'prende il file da disco
                Dim key As String

                Try
                    'carica file trovato su disco
                    key = LeggiFile(_ofdChiave.FileName, "")

                    'l'eventuale filename è stato aggiunto in caso di multi file da unire, in questo caso è solo uno
                    If Len(key) >= 64 Then
                        ' Only the first 64 characters are used, so a 70-character file drops its
                        ' last 6; a file of 63 characters or fewer leaves the boxes empty with no
                        ' message.
                        key = Mid(key, 1, 64)

                        ' Split as 1-10, 11-20, 21-30, 31-40, 41-50, 51-60 and 61-64, the same
                        ' layout as the web service path and the reverse of the joining in
                        ' Conferma.
                        _txtKA.Text = Mid(key, 1, 10)
                        _txtKB.Text = Mid(key, 11, 10)
                        _txtKC.Text = Mid(key, 21, 10)
                        _txtKD.Text = Mid(key, 31, 10)
                        _txtKE.Text = Mid(key, 41, 10)
                        _txtKF.Text = Mid(key, 51, 10)
                        _txtKG.Text = Mid(key, 61, 4)

                        ' The chosen file is deleted as soon as its key is in the boxes, before
                        ' Confirm, so until Confirm saves it the key exists only on screen.
                        System.IO.File.Delete(_ofdChiave.FileName)

                        'esce
                        GoTo ESCI
                    End If
                Catch ex As Exception
                    ' Read, split or delete failures all show the same fixed message, without the
                    ' exception text.
                    VisualizzazioneMessaggi.MSG_ERR(_DG("0009" & "0527"), True)

                End Try

            End If
        End With
ESCI:
        System.IO.Directory.SetCurrentDirectory(dirOld)
    End Sub

    Private Sub resettaChiave()
        _txtKA.Clear()
        _txtKB.Clear()
        _txtKC.Clear()
        _txtKD.Clear()
        _txtKE.Clear()
        _txtKF.Clear()
        _txtKG.Clear()
    End Sub

    ''' <summary>
    ''' Joins the seven boxes, checks the key against the customer and the machine, then saves the
    ''' key and settings and closes the form.
    ''' </summary>
    Private Sub _bnConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnConferma.Click
        Dim chiaveInserita As String = ""

        'controlla la correttezza formale della chiave
        chiaveInserita = _txtKA.Text + _txtKB.Text + _txtKC.Text + _txtKD.Text + _txtKE.Text + _txtKF.Text + _txtKG.Text
        ' A joined key of any length other than 64 ends the handler with no message.
        If Len(chiaveInserita) = 64 Then
            'vuol dire che la chiave è sicuramente formale corretta

            'ora la verifica con codice fiscale come nel guardian ciclo 3,
            'se è verificata allora va bene e consente l'attivazione
            If GETDATA_KEYATT(chiaveInserita, 3) = _txtPartitaIVA.Text And GETDATA_KEYATT(chiaveInserita, 2) = GetHWSerial(_SerialeMode) Then

                Try
                    'salva il file esternamente
                    RiscriviFile(_percorsoFileAttivazione, _nomeFileAttivazione, chiaveInserita)

                    ' Segments 0 and 1 become the client and company codes; AggiornaDatiXML
                    ' handles its own errors by ending the application, so the Catch below only
                    ' sees failures from writing the key file, showing the message or closing.
                    AggiornaDatiXML(GETDATA_KEYATT(chiaveInserita, 0), GETDATA_KEYATT(chiaveInserita, 1))

                    VisualizzazioneMessaggi.MSG_INFO(_DG("0009" & "0529"), True)

                    ' Closing fires FormClosed, which releases the scaling helper.
                    Me.Close()

                Catch ex As Exception
                    VisualizzazioneMessaggi.MSG_ERR(_DG("0009" & "0531") & vbCrLf & _DG("0009" & "0532"), True)
                End Try

            Else
                VisualizzazioneMessaggi.MSG_INFO(_DG("0009" & "0534") & vbCrLf & _DG("0009" & "0535"), True)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Writes the customer data into the XML settings file by XPath, with the company name as the
    ''' text of the cliente element, the other fields as its attributes and the two codes as
    ''' attributes of flags. It then copies the same values into the session parameters so the rest
    ''' of the program sees them without rereading the file. Any failure shows the trace and then
    ''' ends the whole process, not just this form.
    ''' </summary>
    Private Sub AggiornaDatiXML(ByVal codiceCliente As String, ByVal codiceAzienda As String)
        Dim gestore As SostitutoHandlerXml

        Try

            'inizializzo il gestore
            gestore = New SostitutoHandlerXml(_percorsoFileConf & _nomeFileConf)

            'aggiorno impostazioni generali relative al proprietario e suoi dati
            With gestore
                'scrive dati cliente (proprietario)
                .SetValue("//cliente/text()", _txtRagioneSociale.Text)
                .SetValue("//cliente/@indirizzo", _txtIndirizzo.Text)
                .SetValue("//cliente/@citta", _txtCitta.Text)
                .SetValue("//cliente/@cap", _txtCAP.Text)
                .SetValue("//cliente/@provincia", _txtProvincia.Text)
                .SetValue("//cliente/@piva", _txtPartitaIVA.Text)
                .SetValue("//cliente/@codfiscale", _txtCodiceFiscale.Text)

                'setta le impostazioni generali dell'azienda
                .SetValue("//flags/@radice", codiceCliente)
                .SetValue("//flags/@azienda", codiceAzienda)

            End With

            'aggiorno i parametri di sessione
            AppParameters._proprietario = _txtRagioneSociale.Text
            AppParameters._proprietarioIndirizzo = _txtIndirizzo.Text
            AppParameters._proprietarioCitta = _txtCitta.Text
            AppParameters._proprietarioCAP = _txtCAP.Text
            AppParameters._proprietarioProvincia = _txtProvincia.Text
            AppParameters._proprietarioPIVA = _txtPartitaIVA.Text
            AppParameters._proprietarioCFIS = _txtCodiceFiscale.Text

            AppParameters._radiceCodiceEntita = codiceCliente
            AppParameters._radiceAzienda = codiceAzienda

        Catch ex As Exception
            'visualizzo la segnalazione dell'errore
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

            'esco
            Application.Exit()
            End

        End Try
        
    End Sub

    ''' <summary>
    ''' Fetches the key from the web service using the request code stored when it was created.
    ''' </summary>
    Private Sub _bnAttivazioneInternet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAttivazioneInternet.Click
        Try
            ' The activation service answers the request code with the 64-character key the key
            ' file holds; it is shown read-only in the blocks, and Conferma checks it.
            abilitaBloccoChiave(True, True)
            resettaChiave()
            _modalitaScritturaManuale = False
            Dim key As String = New localhost.richiestaAttivazione().getChiaveAttivazione(_codiceRichiesta)
            ' A reply shorter than 64 characters leaves the boxes empty with no message; a longer
            ' one fills them from its first 64 characters with the same split as the file path.
            If Len(key) >= 64 Then
                _txtKA.Text = Mid(key, 1, 10)
                _txtKB.Text = Mid(key, 11, 10)
                _txtKC.Text = Mid(key, 21, 10)
                _txtKD.Text = Mid(key, 31, 10)
                _txtKE.Text = Mid(key, 41, 10)
                _txtKF.Text = Mid(key, 51, 10)
                _txtKG.Text = Mid(key, 61, 4)
            End If
        Catch ex As Exception
            ' Service errors show message 0540 followed by the exception text.
            VisualizzazioneMessaggi.MSG_ERR(_DG("0009" & "0540") & vbCrLf & ex.Message, True)
        End Try


    End Sub
#End Region

End Class
