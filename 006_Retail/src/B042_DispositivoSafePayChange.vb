' Runs a Windows Forms window for building a note-and-coin issue on the SafePay device, or for
' showing a breakdown of counts in read-only mode. The constructor stores the caller and MDI
' settings, sizes the window, attaches the rescaling helper, then calls INIZIALIZZA and
' AGGIORNA_DATI in that order. DettaglioEmissione is the shared state: each of its 15 slots pairs
' a value in cents with a count that the denomination buttons edit. AGGIORNA_DATI turns those
' counts into labels and a cent total, and the issue handler passes all fifteen counts to the
' device and then clears them.
Imports System.Math
Imports System.Windows.Forms
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports LibreriaRegistratori

Public Class B042_DispositivoSafePayChange
    '************************************************************************************************ 
    '   DICHIARAZIONI
    '************************************************************************************************ 
#Region "Dichiarazioni"
    ''' <summary>
    ''' Used as the form name. It stays apart from the window title, which comes from _titleBar or
    ''' _titleBarVISMODE.
    ''' </summary>
    Private Const NOMEFORM As String = "B042_DispositivoSafePayChange"
    Private Const MSGPREFX As String = "XXXX"

    ''' <summary>
    ''' Created in the constructor and disposed in FormClosed. Between the two it keeps the form's
    ''' aspect ratio when the window is resized.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    ''' <summary>
    ''' Base size of the window. It is applied in the constructor and also passed to the rescaling
    ''' helper as the reference size.
    ''' </summary>
    Private Const _formWidth As Integer = 512
    Private Const _formHeight As Integer = 369

    ''' <summary>
    ''' CaricaTesti shows this title. INIZIALIZZA replaces it with _titleBarVISMODE when the form is
    ''' in read-only viewer mode.
    ''' </summary>
    Private Const _titleBar As String = "CAMBIO MONETA Dispositivo SafePay..."
    Private Const _titleBarVISMODE As String = "VISORE TOTALI Dispositivo SafePay..."

    ' PARAMETRI DI IMPOSTAZIONE CHIAMATA FORM
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Added to the title and border offsets given to the rescaling helper. Both are forced to 0
    ''' when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    'VARIABILI INTERNE
    Private Structure TaglioQta
        ''' <summary>
        ''' Face value in cents, so the values run from 1 (1 cent) up to 50000 (500 euro).
        ''' </summary>
        Public TaglioInCentesimi As Integer
        ''' <summary>
        ''' Number of pieces of that face value. The denomination buttons keep it between 0 and 999.
        ''' </summary>
        Public QuantitaTaglio As Integer
    End Structure
    ''' <summary>
    ''' The upper bound 14 gives fifteen slots (0 to 14). INIZIALIZZA fills them in ascending face
    ''' value, and every loop in the form depends on those fixed indices.
    ''' </summary>
    Private DettaglioEmissione(14) As TaglioQta
    ''' <summary>
    ''' Sum of value times count in cents, recalculated by AGGIORNA_DATI. The issue handler compares
    ''' it with the device total.
    ''' </summary>
    Private _TotInC As Decimal = 0

    ''' <summary>
    ''' False means each denomination click adds one piece. True means each click opens the numeric
    ''' keypad so the count can be typed directly.
    ''' </summary>
    Private _insertWithTastierino As Boolean = False 'default a scelta veloce

    'Variabile per visualizzare il contenuto delle casse senza azioni
    Private _VISORE_TOTALE_MODE As Boolean = False
    ''' <summary>
    ''' Raw breakdown string received through the constructor. It is parsed only once, inside
    ''' INIZIALIZZA.
    ''' </summary>
    Private _VISORE_TOTALE_STRING As String = ""
#End Region

    '* [SUB/FUNCTION] => _____________________________________________________________
    '********************************************************************************* 
#Region "Load Form"
    ''' <summary>
    ''' An empty visoreMode gives the normal issue screen. Any other value switches the form to
    ''' read-only viewer mode and is parsed as a breakdown string.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, Optional ByVal visoreMode As String = "")
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            'Setup delle properties 
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            ' D0 - CREO DIMENSIONE E POSIZIONE
            With Me
                'Setup delle dimensioni e della posizione
                .Width = _formWidth
                .Height = _formHeight
                ' Resets the font size to 8.25 points and keeps the current family and style. This
                ' gives the rescaling helper a fixed starting point.
                .Font = New Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)

                ' creo posizione e location nel caso senza contenimento MDI
                .Location = New Point((1024 - .Width) / 2, (768 - .Height) / 2)


                'INPUT PARAMETRO CONTENITORE
                If Not IsNothing(Me._contenitoreMDI) Then
                    .MdiParent = Me._contenitoreMDI
                Else
                    ' With no MDI parent there is nothing to offset from. The zeros therefore
                    ' leave only the global title and border values in the rescaling arguments.
                    Me._offsetMDIX = 0
                    Me._offsetMDIY = 0
                End If

            End With

            ' GESTIONE RIDIMENSIONAMENTO ASPECT RATIO (override automatico x mantenere aspect ratio)
            Me._CLSrescaleForm = New GestioneRidimensionamentoForm(CType(Me, System.Windows.Forms.Form), 1024, 768, _VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, _formWidth, _formHeight)


            ' INIZIALIZZAZIONI 
            ' === immagini, label, bottoni, messaggi ===
            CaricaImmagini()
            CaricaTesti()


            If _VG_errMode = 144 Then
            End If

            ' === inizializzazione variabili di stato form ===

            ' Imposto le variabili per il caricamento in VISORE TOTALE 
            ' del contenuto delle casse.
            ' Caso senza Visore Totale : visoreTotaliMode = String.Empty
            If visoreMode <> String.Empty Then
                ' Set before INIZIALIZZA because that method reads these fields to hide buttons
                ' and load the counts.
                Me._VISORE_TOTALE_MODE = True
                Me._VISORE_TOTALE_STRING = visoreMode
            Else
                Me._VISORE_TOTALE_MODE = False
                Me._VISORE_TOTALE_STRING = String.Empty
            End If

            ' INIZIALIZZA must run before AGGIORNA_DATI: it sets the cent values, and without them
            ' the total would be 0. Any exception it rethrows ends up in the catch below.
            INIZIALIZZA()
            AGGIORNA_DATI()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ' Caricamento immagini della maschera 
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ' Impostazione dei testi e dei messaggi della maschera  
    Private Sub CaricaTesti()
        Try
            With Me
                ' The leading spaces only pad the caption. In viewer mode INIZIALIZZA overwrites
                ' this title afterwards.
                .Text = "   " & _titleBar
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region

    '* [SUB]  GESTIONE RIDIMENSIONAMENTO FINESTRA    
    '*        ________________________________________
    '********************************************************************************* 

#Region "Dimensionamento"
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Disposes the rescaling helper and drops the reference to it. If the memory cleanup
            ' then reports failure, the thrown exception is reported through MSG_ERR.
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing
            If Not GestioneMemoria.Clean_GC() Then Throw New Exception(ERROR_CLEAR_HM)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate
        Try
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region

    '* [SUB/FUNCTION] => _____________________________________________________________
    '********************************************************************************* 
#Region "Operatività"
    ''' <summary>
    ''' Fills the face values and, in viewer mode, loads the counts from the stored string. Errors
    ''' are rethrown rather than shown, so they reach the caller's handler.
    ''' </summary>
    Public Sub INIZIALIZZA()
        Try
            'inizializzo i tagli
            DettaglioEmissione(0).TaglioInCentesimi = 1
            DettaglioEmissione(1).TaglioInCentesimi = 2
            DettaglioEmissione(2).TaglioInCentesimi = 5
            DettaglioEmissione(3).TaglioInCentesimi = 10
            DettaglioEmissione(4).TaglioInCentesimi = 20
            DettaglioEmissione(5).TaglioInCentesimi = 50
            DettaglioEmissione(6).TaglioInCentesimi = 100
            DettaglioEmissione(7).TaglioInCentesimi = 200
            DettaglioEmissione(8).TaglioInCentesimi = 500
            DettaglioEmissione(9).TaglioInCentesimi = 1000
            DettaglioEmissione(10).TaglioInCentesimi = 2000
            DettaglioEmissione(11).TaglioInCentesimi = 5000
            DettaglioEmissione(12).TaglioInCentesimi = 10000
            DettaglioEmissione(13).TaglioInCentesimi = 20000
            DettaglioEmissione(14).TaglioInCentesimi = 50000


            'Caso VISORE TOTALE (Casse), descrizione su Titolo form e 
            'nascondo i pulsanti Tastierino Numerico,Cancella e Emetti
            If _VISORE_TOTALE_MODE = True Then
                Me.Text = "   " & _titleBarVISMODE
                Me._btnEmetti.Visible = False
                Me._btnTastierino.Visible = False
                Me._btnCanc.Visible = False

                'Faccio lo split della stringa e carico le quantità delle 
                'banconote e monete in base al taglioInC contenuto
                Dim d As String = Mid(Me._VISORE_TOTALE_STRING, InStr(Me._VISORE_TOTALE_STRING, "]") + 1)
                ' Turns ":" and ";" into commas so the text splits into a flat list of value,count
                ' pairs. For example, "1:3;50:2" becomes "1,3,50,2".
                d = Replace(d, ":", ",")
                d = Replace(d, ";", ",")

                If Not IsNothing(d) AndAlso d <> String.Empty Then
                    Dim ar() As String = Split(d, ",")
                    ' Reads the list two items at a time: ar(r) is the value in cents and ar(r+1)
                    ' is its count. For "1,3,50,2" this sets slot 0 to 3 and slot 5 to 2. A value
                    ' that does not match any case is skipped, and a trailing empty item is
                    ' skipped the same way.
                    For r As Integer = 0 To UBound(ar) Step 2
                        Select Case ar(r)
                            Case "1"
                                Me.DettaglioEmissione(0).QuantitaTaglio = CInt(ar(r + 1))
                            Case "2"
                                Me.DettaglioEmissione(1).QuantitaTaglio = CInt(ar(r + 1))
                            Case "5"
                                Me.DettaglioEmissione(2).QuantitaTaglio = CInt(ar(r + 1))
                            Case "10"
                                Me.DettaglioEmissione(3).QuantitaTaglio = CInt(ar(r + 1))
                            Case "20"
                                Me.DettaglioEmissione(4).QuantitaTaglio = CInt(ar(r + 1))
                            Case "50"
                                Me.DettaglioEmissione(5).QuantitaTaglio = CInt(ar(r + 1))
                            Case "100"
                                Me.DettaglioEmissione(6).QuantitaTaglio = CInt(ar(r + 1))
                            Case "200"
                                Me.DettaglioEmissione(7).QuantitaTaglio = CInt(ar(r + 1))
                            Case "500"
                                Me.DettaglioEmissione(8).QuantitaTaglio = CInt(ar(r + 1))
                            Case "1000"
                                Me.DettaglioEmissione(9).QuantitaTaglio = CInt(ar(r + 1))
                            Case "2000"
                                Me.DettaglioEmissione(10).QuantitaTaglio = CInt(ar(r + 1))
                            Case "5000"
                                Me.DettaglioEmissione(11).QuantitaTaglio = CInt(ar(r + 1))
                            Case "10000"
                                Me.DettaglioEmissione(12).QuantitaTaglio = CInt(ar(r + 1))
                            Case "20000"
                                Me.DettaglioEmissione(13).QuantitaTaglio = CInt(ar(r + 1))
                            Case "50000"
                                Me.DettaglioEmissione(14).QuantitaTaglio = CInt(ar(r + 1))
                        End Select
                    Next
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Redraws the whole screen from DettaglioEmissione. Every handler calls it after changing
    ''' counts or the entry mode.
    ''' </summary>
    Public Sub AGGIORNA_DATI()
        Try

            With Me
                ' Each label shows "x" followed by the count, for example "x3".
                ._lbl_1C.Text = "x" & .DettaglioEmissione(0).QuantitaTaglio.ToString
                ._lbl_2C.Text = "x" & .DettaglioEmissione(1).QuantitaTaglio.ToString
                ._lbl_5C.Text = "x" & .DettaglioEmissione(2).QuantitaTaglio.ToString
                ._lbl_10C.Text = "x" & .DettaglioEmissione(3).QuantitaTaglio.ToString
                ._lbl_20C.Text = "x" & .DettaglioEmissione(4).QuantitaTaglio.ToString
                ._lbl_50C.Text = "x" & .DettaglioEmissione(5).QuantitaTaglio.ToString
                ._lbl_1E.Text = "x" & .DettaglioEmissione(6).QuantitaTaglio.ToString
                ._lbl_2E.Text = "x" & .DettaglioEmissione(7).QuantitaTaglio.ToString
                ._lbl_5E.Text = "x" & .DettaglioEmissione(8).QuantitaTaglio.ToString
                ._lbl_10E.Text = "x" & .DettaglioEmissione(9).QuantitaTaglio.ToString
                ._lbl_20E.Text = "x" & .DettaglioEmissione(10).QuantitaTaglio.ToString
                ._lbl_50E.Text = "x" & .DettaglioEmissione(11).QuantitaTaglio.ToString
                ._lbl_100E.Text = "x" & .DettaglioEmissione(12).QuantitaTaglio.ToString
                ._lbl_200E.Text = "x" & .DettaglioEmissione(13).QuantitaTaglio.ToString
                ._lbl_500E.Text = "x" & .DettaglioEmissione(14).QuantitaTaglio.ToString

                ' Resetting to zero first makes this a full recount rather than a running sum.
                ._TotInC = 0
                For xw As Integer = 0 To 14
                    ._TotInC += .DettaglioEmissione(xw).TaglioInCentesimi * .DettaglioEmissione(xw).QuantitaTaglio
                Next
                ' Cents are shown as euros with two decimals. For example, 3×1 plus 2×50 gives 103
                ' cents, which displays as 1.03.
                ._lblTotale.Text = Format(._TotInC / 100, "0.00")

                'Aggiorno le impostazioni sulla scelta veloce del taglio
                If ._insertWithTastierino = True Then
                    ._btnTastierino.BackColor = Color.Blue
                Else
                    ._btnTastierino.BackColor = Color.Silver
                End If
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub _btnEmetti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEmetti.Click
        Try
            ' A zero total means no denomination has a count, so nothing is sent to the device.
            If _TotInC = 0 Then
                MSG_INFO("Impostare i tagli da emettere.", True)
                Exit Sub
            End If

            Dim tot As Integer = DISPOSITIVO_SafePay.SafePay_TOTALE()
            ' A negative device total makes the method return without any message.
            If tot < 0 Then Exit Sub
            Dim errCode As Integer


            ' Compares the device total directly with the requested cent total and refuses the
            ' issue when the device holds less.
            If tot < _TotInC Then
                MSG_INFO("Importo non disponibile.", True)
                Exit Sub
            End If

            ' Passes the fifteen counts in slot order, lowest value first, followed by a final
            ' flag argument. A return value of 0 means success.
            errCode = DISPOSITIVO_SafePay.SafePay_EMETTI_Controllato(DettaglioEmissione(0).QuantitaTaglio,
                                                           DettaglioEmissione(1).QuantitaTaglio,
                                                           DettaglioEmissione(2).QuantitaTaglio,
                                                           DettaglioEmissione(3).QuantitaTaglio,
                                                           DettaglioEmissione(4).QuantitaTaglio,
                                                           DettaglioEmissione(5).QuantitaTaglio,
                                                           DettaglioEmissione(6).QuantitaTaglio,
                                                           DettaglioEmissione(7).QuantitaTaglio,
                                                           DettaglioEmissione(8).QuantitaTaglio,
                                                           DettaglioEmissione(9).QuantitaTaglio,
                                                           DettaglioEmissione(10).QuantitaTaglio,
                                                           DettaglioEmissione(11).QuantitaTaglio,
                                                           DettaglioEmissione(12).QuantitaTaglio,
                                                           DettaglioEmissione(13).QuantitaTaglio,
                                                           DettaglioEmissione(14).QuantitaTaglio,
                                                           &H4)

            If errCode = 0 Then
                MSG_INFO("Emissione riuscita", True)
            Else
                ' Any other return code is shown to the user in hexadecimal.
                MSG_INFO("Errore " & Hex(errCode), True)
            End If


            'Al termine dell'operazione, azzero tutto
            _btnCanc_Click(Nothing, Nothing)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Tastierino"
    ''' <summary>
    ''' Exists only while the keypad dialog in Taglio_Click is open. Its events fill the two buffers
    ''' below.
    ''' </summary>
    Friend WithEvents _tastNum As TastierinoNumericoNEW
    Dim _bufferTastierino As Decimal
    Dim _bufferAnnulloTastierino As Boolean

    ''' <summary>
    ''' Stores the confirmed value. Taglio_Click reads it after ShowDialog returns and uses it as
    ''' the new count.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            'usare il buffer tastierino come quantità taglio
            _bufferTastierino = valore
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            ' Marks the entry as cancelled so Taglio_Click leaves the count unchanged.
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "Tastiera Tagli Emissione"
    ''' <summary>
    ''' Buttons and count labels share this handler, so clicking either the button or the label of a
    ''' denomination has the same effect.
    ''' </summary>
    Private Sub Taglio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        _btnADD_1C.Click, _btnADD_2C.Click, _btnADD_5C.Click, _btnADD_10C.Click, _btnADD_20C.Click, _btnADD_50C.Click, _
        _btnADD_1E.Click, _btnADD_2E.Click, _btnADD_5E.Click, _btnADD_10E.Click, _btnADD_20E.Click, _btnADD_50E.Click, _
        _btnADD_100E.Click, _btnADD_200E.Click, _btnADD_500E.Click, _
        _lbl_1C.Click, _lbl_2C.Click, _lbl_5C.Click, _lbl_10C.Click, _lbl_20C.Click, _lbl_50C.Click, _
        _lbl_1E.Click, _lbl_2E.Click, _lbl_5E.Click, _lbl_10E.Click, _lbl_20E.Click, _lbl_50E.Click, _
        _lbl_100E.Click, _lbl_200E.Click, _lbl_500E.Click

        Try
            If (Me._VISORE_TOTALE_MODE = True) Then Exit Sub

            ' Finds the denomination from the control name. "_btnADD_1C" and "_lbl_1C" both split
            ' on "_" into "", a prefix, and "1C", so item 2 is the value with a unit letter.
            Dim tastoPremuto() As String = Split(DirectCast(sender, Control).Name, "_")
            Dim tagliotoccato As String = tastoPremuto(2)
            ' Drops the last letter and multiplies by 100 for euro. "50C" gives 50 cents, and
            ' "100E" gives 100×100 = 10000 cents.
            Dim taglio As Integer = CInt(Mid(tagliotoccato, 1, Len(tagliotoccato) - 1)) * IIf(tagliotoccato.Contains("E"), 100, 1)
            Dim i As Integer = 0
            Dim j As Integer = -1


            ' Gets the slot index j from the value in cents. This relies on INIZIALIZZA having set
            ' the face values.
            For i = 0 To 14
                If (DettaglioEmissione(i).TaglioInCentesimi = taglio) Then
                    j = i
                    Exit For
                End If
            Next i

            'Scelta veloce o incrementale del taglio
            If _insertWithTastierino = True Then
                'Scelta veloce del taglio con tastierino numerico
                tagliotoccato = Replace(tagliotoccato, "E", " €")
                tagliotoccato = Replace(tagliotoccato, "C", " c")

                ' Both buffers are cleared before the dialog opens, so leftover values from an
                ' earlier keypad cannot leak into this entry.
                Me._bufferTastierino = 0
                Me._bufferAnnulloTastierino = False
                ' The keypad opens pre-filled with the current count for this denomination.
                Me._tastNum = New TastierinoNumericoNEW(CType(Me, Form), "Quantità pezzi da " & tagliotoccato & "...", Me.DettaglioEmissione(j).QuantitaTaglio, False, False, False, 0, True)
                CType(Me._tastNum, Form).ShowDialog()
                'Form.ShowDialog è sincrono
                CType(Me._tastNum, Form).Dispose()
                Me._tastNum = Nothing

                'GESTIONE CASO ANNULLAMENTO O ESCAPE TASTIERINO
                If Me._bufferAnnulloTastierino Then Exit Sub

                ' Applies the same 999 limit as the one-per-click path. A value above it is
                ' refused and the count stays as it was.
                If (Me._bufferTastierino > 999) Then
                    MSG_INFO("Quantità massima superata.", True)
                    Exit Sub
                End If

                ' Replaces the count instead of adding to it. CInt rounds any fractional value
                ' that comes back.
                Me.DettaglioEmissione(j).QuantitaTaglio = CInt(Me._bufferTastierino)

            Else
                'Scelta taglio incrementale tradizionale
                If (Me.DettaglioEmissione(j).QuantitaTaglio = 999) Then
                    MSG_INFO("Quantità massima raggiunta.", True)
                    Exit Sub
                End If
                Me.DettaglioEmissione(j).QuantitaTaglio += 1
            End If

            AGGIORNA_DATI()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Also called by the issue handler with Nothing arguments. It sets every count to zero, which
    ''' brings the total back to 0.
    ''' </summary>
    Private Sub _btnCanc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCanc.Click
        Try
            Dim i As Integer = 0
            For i = 0 To 14
                Me.DettaglioEmissione(i).QuantitaTaglio = 0
            Next i
            AGGIORNA_DATI()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' [HANDLER] Pulsante scelta modalità di inserimento tagli (tastierino num o +1)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _btnTastierino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnTastierino.Click
        Try
            ' Switches between the two entry modes. AGGIORNA_DATI then recolours the keypad button
            ' to match.
            _insertWithTastierino = Not _insertWithTastierino
            AGGIORNA_DATI()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region
End Class
