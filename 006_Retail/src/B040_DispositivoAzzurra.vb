Imports ElriTor

''' <summary>
''' Window showing the code and balance of the Azzurra device owned by the caller, with buttons to
''' load or unload an amount typed on the numeric keypad. The caller must be an A010_Principale:
''' every read and write goes through its _AZZURRA_Device.
''' </summary>
Public Class B040_DispositivoAzzurra

#Region " Dichiarazioni "

    ' Nome del form
    Private Const NOMEFORM As String = "B040_DispositivoAzzurra"

    ' Prefisso-Coda del messaggio iniziale inviato alle periferiche seriali per individuare in quale form è stato ricevuto il messaggio
    Private Const MSGPREFX As String = "XXXX"

    ' Classe per la gestione del ridimensionamento automatico del form
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    ' Form contenitore MDI
    Private _contenitoreMDI As Form = Nothing

    ' Form chiamante
    Private _chiamante As Object = Nothing

    ' Indica il numero di pixel di spostamento del form (lato X) causa esecuzione in modalità MDI
    Private _offsetMDIX As Decimal = Nothing

    ' Indica il numero di pixel di spostamento del form (lato Y) causa esecuzione in modalità MDI
    Private _offsetMDIY As Decimal = Nothing

#End Region

#Region " NEW "

    ''' <summary>
    ''' Any error during construction is traced and shown here rather than thrown, so the caller
    ''' always gets a form back, possibly only partly initialised.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            ' Init Compontenti
            InitializeComponent()

            ' Init Dichiarazioni
            _chiamante = chiamante
            ' With Nothing here the form runs as a normal window and both offsets are forced to 0
            ' further down.
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' Init Dimensione e Posizionamento Form
            Dim tmpFontSize As Decimal
            With Me
                ' Dimensioni del form a 100%
                .Width = Libreria_Impostazioni._VG_SCALING_FRMDispositivoAzzurraWidth
                .Height = Libreria_Impostazioni._VG_SCALING_FRMDispositivoAzzurraHeight
                ' Dimensioni del font a 100%
                If Libreria_Impostazioni._VG_mobileScrren Then
                    tmpFontSize = CDec(8.25)
                Else
                    tmpFontSize = CDec(8.25)
                End If
                ' Only the size changes; the current font family and style are kept.
                .Font = New Font(Me.Font.FontFamily, CSng(tmpFontSize), Me.Font.Style)
                ' Posizione del form a 100%
                .Location = New Point(Libreria_Impostazioni._VG_SCALING_FRMDispositivoAzzurraLocationX, _
                                      Libreria_Impostazioni._VG_SCALING_FRMDispositivoAzzurraLocationY)
                ' Applico l'offset dovuto all'esecuzione mediante MDI
                If Not IsNothing(._contenitoreMDI) Then
                    ' Only in MDI mode are the offsets kept. They are added to the title height
                    ' (Y) and border width (X) given to the rescale class.
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Outside MDI the passed offsets are discarded, so the rescale class gets the
                    ' plain title and border sizes.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' Inizializza la gestione del ridimensionamento del form
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, _
                                                                    Libreria_Impostazioni._CG_SCALING_risProgettoX, _
                                                                    Libreria_Impostazioni._CG_SCALING_risProgettoY, _
                                                                    Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                                    Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                                    Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                                    Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                                                    Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                                                    Libreria_Impostazioni._VG_SCALING_FRMDispositivoAzzurraWidth, _
                                                                    Libreria_Impostazioni._VG_SCALING_FRMDispositivoAzzurraHeight)

            ' Caricamento Immagini
            CaricaImmagini()

            ' Caricamento Testi
            CaricaTesti()

            ' RESPONSABILITA DEL FORM
            If Libreria_Impostazioni._VG_errMode = Values.ErrorMode.ProductionMode Then
                ' <STANDARD>
            End If

            ' Init campi
            AGGIORNA_DATI()

        Catch ex As Exception
            ' Personalizzo il messaggio di errore
            Dim tmpERR As String = _
                GestioneErrori.TraceErr(ex, _
                    Libreria_Impostazioni._VG_errRoot, _
                    "", _
                    "", _
                    Libreria_Impostazioni._VG_errMode)
            ' Vsualizzo il messaggio di errore
            MSG_ERR(tmpERR, True)
        End Try
    End Sub

#End Region

#Region " Funzionalità Particolari "

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            ' Personalizzo il messaggio di errore
            Dim tmpERR As String = _
                GestioneErrori.TraceErr(ex, _
                    Libreria_Impostazioni._VG_errRoot, _
                    "", _
                    "", _
                    Libreria_Impostazioni._VG_errMode)
            ' Vsualizzo il messaggio di errore
            MSG_ERR(tmpERR, True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                ' Set Titolo
                .Text = _
                    "" _
                    & "   Dispositivo Azzurra..."
            End With
        Catch ex As Exception
            ' Personalizzo il messaggio di errore
            Dim tmpERR As String = _
                GestioneErrori.TraceErr(ex, _
                    Libreria_Impostazioni._VG_errRoot, _
                    "", _
                    "", _
                    Libreria_Impostazioni._VG_errMode)
            ' Vsualizzo il messaggio di errore
            MSG_ERR(tmpERR, True)
        End Try
    End Sub

#End Region

#Region " GESTIONE FORM "

    ''' <summary>
    ''' Questa routine viene invocata appena prima della chiusura del form,
    ''' si può utilizzare per chiedere se veramente fare uscire dal form oppure no
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try

        Catch ex As Exception
            ' Personalizzo il messaggio di errore
            Dim tmpERR As String = _
                GestioneErrori.TraceErr(ex, _
                    Libreria_Impostazioni._VG_errRoot, _
                    "", _
                    "", _
                    Libreria_Impostazioni._VG_errMode)
            ' Vsualizzo il messaggio di errore
            MSG_ERR(tmpERR, True)
        End Try
    End Sub

    ''' <summary>
    ''' Questa routine viene dopo la chiusura del form, serve ad effettuare il Dispose degli oggetti e 
    ''' dire al programma chiamante la form se stata chiusa definitivamente
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' Faccio Dispose degli oggetti form (controlli, eccetera....)
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' Forzo il Garbage Collector di Ram
            If Not GestioneMemoria.Clean_GC Then
                ' A failed memory clean is turned into an exception so it is reported through the
                ' same trace and message path as any other error.
                Throw New Exception(Libreria_Impostazioni.ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            ' Personalizzo il messaggio di errore
            Dim tmpERR As String = _
                GestioneErrori.TraceErr(ex, _
                    Libreria_Impostazioni._VG_errRoot, _
                    "", _
                    "", _
                    Libreria_Impostazioni._VG_errMode)
            ' Vsualizzo il messaggio di errore
            MSG_ERR(tmpERR, True)
        End Try
    End Sub

    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Try

        Catch ex As Exception
            ' Personalizzo il messaggio di errore
            Dim tmpERR As String = _
                GestioneErrori.TraceErr(ex, _
                    Libreria_Impostazioni._VG_errRoot, _
                    "", _
                    "", _
                    Libreria_Impostazioni._VG_errMode)
            ' Vsualizzo il messaggio di errore
            MSG_ERR(tmpERR, True)
        End Try
    End Sub

    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            ' Procedo alla chiusura della form
            Me.Close()

        Catch ex As Exception
            ' Personalizzo il messaggio di errore
            Dim tmpERR As String = _
                GestioneErrori.TraceErr(ex, _
                    Libreria_Impostazioni._VG_errRoot, _
                    "", _
                    "", _
                    Libreria_Impostazioni._VG_errMode)
            ' Vsualizzo il messaggio di errore
            MSG_ERR(tmpERR, True)
        End Try
    End Sub

    Public Sub AGGIORNA_DATI()
        Try
            With Me
                ' The cast fails if the caller is not an A010_Principale. The error is caught
                ' below and the labels keep their previous text.
                Dim tmpCodice As String = CType(_chiamante, A010_Principale)._AZZURRA_Device.CODICE
                ' With no code read, the label is left blank instead of showing the prefix and
                ' suffix alone.
                If tmpCodice <> "" Then
                    ' Displayed code is prefix, then "00", then the device code, then the suffix.
                    ' For example, code "1234" becomes prefix & "001234" & suffix.
                    ._lblCodice.Text = Libreria_Impostazioni._VG_AZZURRAREADER_PREFISSO & "00" & tmpCodice & Libreria_Impostazioni._VG_AZZURRAREADER_CODA
                Else
                    ._lblCodice.Text = ""
                End If
                ._lblValore.Text = CType(_chiamante, A010_Principale)._AZZURRA_Device.VALORE
            End With
        Catch ex As Exception
            ' Personalizzo il messaggio di errore
            Dim tmpERR As String = _
                GestioneErrori.TraceErr(ex, _
                    Libreria_Impostazioni._VG_errRoot, _
                    "", _
                    "", _
                    Libreria_Impostazioni._VG_errMode)
            ' Vsualizzo il messaggio di errore
            MSG_ERR(tmpERR, True)
        End Try
    End Sub

#End Region

#Region " CHIUSURA REMOTA "

    ''' <summary>
    ''' Lets other code close the window through the same path as the CHIUDI button. Sender and args
    ''' are Nothing, which the click handler does not use.
    ''' </summary>
    Public Sub CHIUSURA_REMOTA()
        Try
            ' Chiudo
            _btnChiudi_Click(Nothing, Nothing)

        Catch ex As Exception
            ' Personalizzo il messaggio di errore
            Dim tmpERR As String = _
                GestioneErrori.TraceErr(ex, _
                    Libreria_Impostazioni._VG_errRoot, _
                    "", _
                    "", _
                    Libreria_Impostazioni._VG_errMode)
            ' Vsualizzo il messaggio di errore
            MSG_ERR(tmpERR, True)
        End Try
    End Sub

#End Region

    Private Sub _btnCarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCarica.Click
        Try
            ' Inizializzo il buffer aggiuntivo a 0 (ad ogni utilizzo della pulsantiera)
            _bufferTastierino = 0
            ' Both buffers are reset before each dialog because the keypad handlers only write
            ' them when an event fires. Without the reset, a value or cancel from the previous use
            ' would be applied again.
            _bufferAnnulloTastierino = False
            ' The keypad raises valoreConfermato and annullamento while ShowDialog is running.
            ' Those handlers fill the buffers that are tested once the dialog returns.
            _tastNum = New TastierinoNumericoNEW(Me, _
                                                "Valore da caricare...", _
                                                0, _
                                                False, _
                                                False, _
                                                False, _
                                                0, _
                                                True)
            ' Blocks until the keypad closes, so the buffers are final when the next test runs. A
            ' zero amount is treated as nothing to do.
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            ' Releasing the field drops the WithEvents handlers, so this keypad instance raises no
            ' more events here. The amount is sent as an integer: CInt rounds half to even, so 2.5
            ' becomes 2 and 3.5 becomes 4.
            _tastNum = Nothing

            ' A seguito di conferma carico il valore
            If _bufferAnnulloTastierino = False AndAlso _bufferTastierino <> 0 Then
                ' Carico il device azzurra con il valore selezionato
                CType(_chiamante, A010_Principale)._AZZURRA_Device.CARICA_SCARICA(CInt(_bufferTastierino))
            End If

            ' Aggiorno i campi
            AGGIORNA_DATI()

        Catch ex As Exception
            ' Personalizzo il messaggio di errore
            Dim tmpERR As String = _
                GestioneErrori.TraceErr(ex, _
                    Libreria_Impostazioni._VG_errRoot, _
                    "", _
                    "", _
                    Libreria_Impostazioni._VG_errMode)
            ' Vsualizzo il messaggio di errore
            MSG_ERR(tmpERR, True)
        End Try
    End Sub

    Private Sub _btnScarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnScarica.Click
        Try
            ' Inizializzo il buffer aggiuntivo a 0 (ad ogni utilizzo della pulsantiera)
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            ' Same flow as loading. The only difference is the sign of the amount passed to
            ' CARICA_SCARICA.
            _tastNum = New TastierinoNumericoNEW(Me, _
                                                "Valore da scaricare...", _
                                                0, _
                                                False, _
                                                False, _
                                                False, _
                                                0, _
                                                True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            ' Unloading reuses CARICA_SCARICA with the negated amount, so 15 typed here is sent as
            ' -15.
            _tastNum = Nothing

            ' A seguito di conferma scarico il valore
            If _bufferAnnulloTastierino = False AndAlso _bufferTastierino <> 0 Then
                ' Scarico il device azzurra con il valore selezionato
                CType(_chiamante, A010_Principale)._AZZURRA_Device.CARICA_SCARICA(CInt(-_bufferTastierino))
            End If

            ' Aggiorno i campi
            AGGIORNA_DATI()

        Catch ex As Exception
            ' Personalizzo il messaggio di errore
            Dim tmpERR As String = _
                GestioneErrori.TraceErr(ex, _
                    Libreria_Impostazioni._VG_errRoot, _
                    "", _
                    "", _
                    Libreria_Impostazioni._VG_errMode)
            ' Vsualizzo il messaggio di errore
            MSG_ERR(tmpERR, True)
        End Try
    End Sub

#Region " SUB-ROUTINES per Tastierino Numerico Evoluto "

    ''' <summary>
    ''' A new instance is assigned for each load or unload. Its events reach this form only while
    ''' the field holds it.
    ''' </summary>
    Friend WithEvents _tastNum As TastierinoNumericoNEW

    ' Buffer aggiuntivo per i tastirini
    Private _bufferTastierino As Decimal
    Private _bufferAnnulloTastierino As Boolean

    'FUNZIONE " ValoreConfermatoDaTastierino "
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            ' If confirmation fires more than once in the same dialog, the last value wins.
            _bufferTastierino = valore

        Catch ex As Exception
            ' Personalizzo il messaggio di errore
            Dim tmpERR As String = _
                GestioneErrori.TraceErr(ex, _
                    Libreria_Impostazioni._VG_errRoot, _
                    "", _
                    "", _
                    Libreria_Impostazioni._VG_errMode)
            ' Vsualizzo il messaggio di errore
            MSG_ERR(tmpERR, True)
        End Try
    End Sub

    'FUNZIONE  " ValoreCambiatoDaTastierino "
    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try

        Catch ex As Exception
            ' Personalizzo il messaggio di errore
            Dim tmpERR As String = _
                GestioneErrori.TraceErr(ex, _
                    Libreria_Impostazioni._VG_errRoot, _
                    "", _
                    "", _
                    Libreria_Impostazioni._VG_errMode)
            ' Vsualizzo il messaggio di errore
            MSG_ERR(tmpERR, True)
        End Try
    End Sub

    'FUNZIONE  " ImmissioneAnnullataDaTastierino "
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            ' Cancel takes priority: once set, the amount is ignored even if a value was confirmed
            ' earlier in the same dialog.
            _bufferAnnulloTastierino = True

        Catch ex As Exception
            ' Personalizzo il messaggio di errore
            Dim tmpERR As String = _
                GestioneErrori.TraceErr(ex, _
                    Libreria_Impostazioni._VG_errRoot, _
                    "", _
                    "", _
                    Libreria_Impostazioni._VG_errMode)
            ' Vsualizzo il messaggio di errore
            MSG_ERR(tmpERR, True)
        End Try
    End Sub

#End Region

End Class
