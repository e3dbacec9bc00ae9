' Lets the user pick an hour and a minute on a fixed-size picker form, then hands the result back
' to the form that opened it. The constructor stores the caller, the optional MDI container and
' the starting time, sets up rescaling and shows the time. Every button or picture click then
' changes _ore and _minuti, sets or clears the two-digit entry flags and calls AGGIORNA to redraw
' the label. The digit keys use _oreSTEP2 and _minutiSTEP2 to join two presses into one number,
' and any other action resets both flags. On confirm, the time is pushed into the caller according
' to its runtime type and the form closes.
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni

Public Class V021_CommonTimeSelector2

    '=== GESTIONE STANDARD --------------------------------------------------------------------------------------------------------------------------------------

    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

#Region " CONTRATTI E COSTANTI "

    ' ============================
    ' CONTRATTO DI USO DELLA CLASSE: 
    '    - nome form
    '    - nome da mettere in errore 
    ' ============================
    Private Const NOMEFORM As String = "V021_CommonTimeSelector2"                               ' STRINGA COSTANTE: nome della form
    Private Const MSGPREFX As String = "XXXX"                 ' STRINGA COSTANTE: prefisso del messaggio di errore
    ' ============================
    ' CONTRATTO DI USO DELLA CLASSE: riceve i dati necessari dal chiamante
    ' ============================


#End Region


#Region " VARIABILI GLOBALI "

    Private _contenitoreMDI As Form = Nothing ' contentente del codice il MdiParent

    ''' <summary>
    ''' Form that opened the picker. _btnConferma_Click checks its runtime type name to decide how
    ''' the chosen time is written back.
    ''' </summary>
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Extra horizontal and vertical offsets, added to the title and border scaling values passed
    ''' to GestioneRidimensionamentoForm. Both are forced to 0 when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Currently shown hour and minute. A Byte set to Nothing starts at 0. The hour buttons keep
    ''' _ore within 0..23 and the minute buttons keep _minuti within 0..59, while the constructor
    ''' uses whatever values the caller passes.
    ''' </summary>
    Private _ore As Byte = Nothing
    Private _minuti As Byte = Nothing
    ''' <summary>
    ''' True while a first digit has been typed that may still take a second one: 1 or 2 for hours,
    ''' 1 to 5 for minutes. Each flag is cleared by every action other than its own digit keys.
    ''' </summary>
    Private _oreSTEP2 As Boolean = False
    Private _minutiSTEP2 As Boolean = False


#End Region


#Region " COSTRUTTORE "

    ''' <summary>
    ''' Builds the picker for a caller and an optional MDI container. The offsets shift the scaling
    ''' values, and ore and minuti give the time shown at start.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal ore As Byte, ByVal minuti As Byte)

        Try
            InitializeComponent()

            ' INIZIALIZZAZIONI VARIABILI GLOBALI
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' ridimensiono la form
            With Me
                .Width = 512
                .Height = 378
                .Font = New Font(.Font.FontFamily, 8.25D, .Font.Style)
                .Location = New Point(256, 195)
                ' With a container, the form becomes its MDI child. Without one, the offsets are
                ' zeroed, so the rescaler receives only the global scaling values.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With


            ' In_CLSrescaleForm propaga il settaggio del container a tutte le MDIchild, 
            ' senza il quale le proprietà in Offset vengono ignorate 
            ' ="XXXX", _VG_SCALING_titoloHeightFTW, _VG_SCALING_bordoWidthFTW, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, altezzaMenùaTendina, minimizeBoxLeftTendina, (w, h) dims         
            ' Mettere a Nothing w o h se si vuole mantenere le proporzioni in altezza o larghezza
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 366, 428)


            ' CODICE: CARICA L'ORARIO ATTUALE
            CaricaImmagini()
            CaricaTesti()
            If _VG_errMode = 144 Then
            End If
            ' The starting time is stored after the texts load, and both entry flags are cleared
            ' so the first digit press starts a fresh value. AGGIORNA then shows it.
            With Me
                ._ore = ore
                ._minuti = minuti
            End With
            _oreSTEP2 = False
            _minutiSTEP2 = False
            AGGIORNA()

        Catch ex As Exception
            ' A failure during construction is reported here and not rethrown, so the caller still
            ' gets the form instance.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

#End Region

#Region "procedure passaggio messaggi lingue"


    ' ============================
    ' CARICA IMMAGINI
    ' ============================
    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    ' ============================
    ' CARICA MESSAGGI
    ' ============================
    Private Sub CaricaTesti()

        Try
            With Me
                .Text = "   Selezione Orario..."
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

#End Region


#Region " GESTIONE EVENTI FORM " ' qui ci vanno tutte le procedure che devo chiamare da codice.

    ' ============================================================================================================================================================
    '   CALL-BACK ALLA CHIUSURA DELLA FORM
    '   SE CHIUDO VIA codiceXXXX, VEDI HOWTO, FORM INVISIBILI.TXT (NON FUNGE COSI, LO E' SOLO PER LA STAMPA ETICHETTE SENZA SHOWDIALOG)
    '   sender = Me
    '   e = Nessuno
    ' ============================================================================================================================================================
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ' ============================================================================================================================================================
    '  CALL-BACK ALLA DISTRUZIONE DELLA FORM
    '  sender = Me
    '  e = Nessuno
    ' ============================================================================================================================================================
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' Releases the rescaling helper created in the constructor before clearing the
            ' reference. A false result from Clean_GC is turned into an exception so the catch
            ' block reports it with ERROR_CLEAR_HM.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region


#Region " EVENTI DEI CONTROLLI "
    ' Qui ci vanno tutte le procedure chiamate da EX 
    '   CALL-BACK UTILIZZATI PER INIZIALIZZARE VARIABILI TIPO SQL, IMPOSTANDOLI TUTTI DISABILITATI ECC...
    '   CALL-BACK ALLA SELEZIONE DI UNA RIGA DA PARTE DELL'UTENTE
    '   CALL-BACK AI CHECKBOX   
    '   CALL-BACK AI PULSANTI
    '   CALL-BACK AI BOTTONI
    '       [səma'fɔro]
    '   CAL-BACK AI TIMER
    '   CALL-BACK A GESTIONE LETTORI BARCODE
    '   CALL-BACK GESTIONE SIGLE PER LETTORE RFID
    '   CALL-BACK GESTIONE TASTI FUNZIONALI
    '   CALL-BACK GESTIONE MDI
    '       penso sia inutile perchè o salva tutto al caricamento della MDIchild o niente, pensate a cosa succede modificando una maschera ora chiusa, la layout potrebbe variare e perdereste il codice che vi serve
    ' ============================================================================================




    Private Sub _btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnulla.Click
        Try
            ' Closes without writing anything back to the caller, unlike _btnConferma_Click.
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the label from the two fields, with hours unpadded and minutes padded to two
    ''' digits, so _ore = 9 and _minuti = 5 shows "9:05". Every handler that changes the time calls
    ''' it last.
    ''' </summary>
    Private Sub AGGIORNA()
        Try
            _lblOrario.Text = _ore.ToString & ":" & Format(_minuti, "00")
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnNow.Click
        Try
            ' The current clock values fit a Byte (0..23 and 0..59). Both entry flags are reset so
            ' the next digit starts a new value.
            _ore = Now.Hour
            _minuti = Now.Minute
            _oreSTEP2 = False
            _minutiSTEP2 = False
            AGGIORNA()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnPrecedente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPrecedente.Click
        Try
            ' The wrap test comes before the subtraction because 0 - 1 cannot be stored in a Byte,
            ' so stepping back from 0 gives 23.
            If _ore = 0 Then
                _ore = 23
            Else
                _ore = _ore - 1
            End If
            _oreSTEP2 = False
            _minutiSTEP2 = False
            AGGIORNA()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub _btnSuccessivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnSuccessivo.Click
        Try
            ' Stepping forward from 23 wraps to 0, so the hour stays within 0..23.
            If _ore = 23 Then
                _ore = 0
            Else
                _ore = _ore + 1
            End If
            _oreSTEP2 = False
            _minutiSTEP2 = False
            AGGIORNA()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Whenever the form or one of the listed controls gains focus, focus moves to _btnConferma.
    ''' That button is not in the list, so the handler does not trigger itself.
    ''' </summary>
    Private Sub FocusOnInvio(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, _btnNow.GotFocus, _btnPrecedente.GotFocus, _btnSuccessivo.GotFocus, _btnORE7.GotFocus, _btnORE8.GotFocus, _btnORE9.GotFocus, _btnORE4.GotFocus, _btnORE5.GotFocus, _btnORE6.GotFocus, _btnOREC.GotFocus, _btnORE1.GotFocus, _btnORE2.GotFocus, _btnORE3.GotFocus, _btnORE0.GotFocus, _btnMIN7.GotFocus, _btnMIN8.GotFocus, _btnMIN9.GotFocus, _btnMIN4.GotFocus, _btnMIN5.GotFocus, _btnMIN6.GotFocus, _btnMINC.GotFocus, _btnMIN1.GotFocus, _btnMIN2.GotFocus, _btnMIN3.GotFocus, _btnMIN0.GotFocus, _btnAnnulla.GotFocus
        Try
            _btnConferma.Focus()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    Private Sub _timAggiornaOraAttuale_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timAggiornaOraAttuale.Tick
        Try
            ' Only refreshes the caption of the now button with the current time. The selected
            ' time changes only when that button is clicked.
            _btnNow.Text = "ADESSO" & vbCrLf & (Now.Hour) & ":" & Format(Now.Minute, "00")
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ' ============================
    ' ZONA PULSANTI
    ' ============================
    Private Sub _btnORE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnORE0.Click, _btnORE1.Click, _btnORE2.Click, _btnORE3.Click, _btnORE4.Click, _btnORE5.Click, _btnORE6.Click, _btnORE7.Click, _btnORE8.Click, _btnORE9.Click
        Try
            ' The digit is the eighth character of the control name, so "_btnORE7" gives 7. The
            ' button names must keep that pattern for the conversion to Byte to work.
            Dim tasto As Byte = CType(Mid(CType(sender, Windows.Forms.Control).Name, 8, 1), Byte)

            ' First press: a digit of 1 or 2 could begin a two-digit hour, so the flag waits for
            ' another digit. A 0 or a digit from 3 to 9 is final.
            If Not _oreSTEP2 Then
                _ore = tasto
                Select Case _ore
                    Case 1, 2
                        _oreSTEP2 = True
                End Select
            Else
                ' Second press: after 1, any digit gives 10..19. After 2, only 0..3 gives 20..23,
                ' while 4..9 replaces the hour with that digit alone, so 2 then 5 gives 5, not 25.
                Select Case _ore
                    Case 1
                        _ore = tasto + 10
                    Case 2
                        If tasto < 4 Then
                            _ore = tasto + 20
                        Else
                            _ore = tasto
                        End If
                End Select
                ' The result here is never 1 or 2, since every other handler clears the flag, so
                ' the flag ends false and the next digit starts a new hour.
                Select Case _ore
                    Case 1, 2
                        _oreSTEP2 = True
                    Case Else
                        _oreSTEP2 = False
                End Select
            End If
            ' Typing an hour digit abandons any half-typed minute.
            _minutiSTEP2 = False

            AGGIORNA()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub _btnMIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnMIN0.Click, _btnMIN1.Click, _btnMIN2.Click, _btnMIN3.Click, _btnMIN4.Click, _btnMIN5.Click, _btnMIN6.Click, _btnMIN7.Click, _btnMIN8.Click, _btnMIN9.Click
        Try
            ' Same naming rule as the hour keys: "_btnMIN3" gives 3.
            Dim tasto As Byte = CType(Mid(CType(sender, Windows.Forms.Control).Name, 8, 1), Byte)

            ' A first minute digit of 1..5 may be a tens digit and waits for a second press. A 0
            ' or a digit from 6 to 9 is final.
            If Not _minutiSTEP2 Then
                _minuti = tasto
                Select Case _minuti
                    Case 1, 2, 3, 4, 5
                        _minutiSTEP2 = True
                End Select
            Else
                Select Case _minuti
                    Case 1, 2, 3, 4, 5
                        ' The first digit becomes the tens, so 3 then 7 gives 3 * 10 + 7 = 37, and
                        ' the largest reachable value is 5 then 9 = 59.
                        _minuti = tasto + (_minuti * 10)
                End Select
                ' Any two-digit result is at least 10, so the flag clears and the next press
                ' starts a new minute.
                Select Case _minuti
                    Case 1, 2, 3, 4, 5
                        _minutiSTEP2 = True
                    Case Else
                        _minutiSTEP2 = False
                End Select

            End If
            ' Typing a minute digit abandons any half-typed hour.
            _oreSTEP2 = False

            AGGIORNA()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub _pcb_00_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _pcb_00.Paint
        Try
            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

            ' Draws an empty circle inset 3 pixels from each edge of the box. For a 100 x 100 box,
            ' the rectangle is at (3, 3) with size 93 x 93.
            Dim inset1 As Integer = 3
            Dim r1 As Rectangle = New Rectangle(0 + inset1, 0 + inset1, _pcb_00.Width - 1 - (inset1 * 2), _pcb_00.Height - 1 - (inset1 * 2))
            Dim r2 As RectangleF = New RectangleF(0 + inset1, 0 + inset1, _pcb_00.Width - 1 - (inset1 * 2), _pcb_00.Height - 1 - (inset1 * 2))

            Using p As New Pen(Color.Blue, 1)
                e.Graphics.DrawEllipse(p, r2)
            End Using

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _pcb_15_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _pcb_15.Paint
        Try
            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

            Dim inset1 As Integer = 3
            Dim r1 As Rectangle = New Rectangle(0 + inset1, 0 + inset1, _pcb_15.Width - 1 - (inset1 * 2), _pcb_15.Height - 1 - (inset1 * 2))
            Dim r2 As RectangleF = New RectangleF(0 + inset1, 0 + inset1, _pcb_15.Width - 1 - (inset1 * 2), _pcb_15.Height - 1 - (inset1 * 2))

            Using p As New Pen(Color.Blue, 1)
                e.Graphics.DrawEllipse(p, r2)
            End Using

            ' GDI+ angles run clockwise from the positive x axis, so 270 degrees is the top of the
            ' circle. A 90 degree sweep fills the quarter from 12 to 3 o'clock, matching 15
            ' minutes.
            e.Graphics.FillPie(Brushes.Blue, r1, 270, 90)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _pcb_30_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _pcb_30.Paint
        Try
            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

            Dim inset1 As Integer = 3
            Dim r1 As Rectangle = New Rectangle(0 + inset1, 0 + inset1, _pcb_30.Width - 1 - (inset1 * 2), _pcb_30.Height - 1 - (inset1 * 2))
            Dim r2 As RectangleF = New RectangleF(0 + inset1, 0 + inset1, _pcb_30.Width - 1 - (inset1 * 2), _pcb_30.Height - 1 - (inset1 * 2))

            Using p As New Pen(Color.Blue, 1)
                e.Graphics.DrawEllipse(p, r2)
            End Using

            ' A 180 degree sweep from the top fills the right half of the circle, matching 30
            ' minutes.
            e.Graphics.FillPie(Brushes.Blue, r1, 270, 180)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _pcb_45_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _pcb_45.Paint
        Try
            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

            Dim inset1 As Integer = 3
            Dim r1 As Rectangle = New Rectangle(0 + inset1, 0 + inset1, _pcb_45.Width - 1 - (inset1 * 2), _pcb_45.Height - 1 - (inset1 * 2))
            Dim r2 As RectangleF = New RectangleF(0 + inset1, 0 + inset1, _pcb_45.Width - 1 - (inset1 * 2), _pcb_45.Height - 1 - (inset1 * 2))

            Using p As New Pen(Color.Blue, 1)
                e.Graphics.DrawEllipse(p, r2)
            End Using

            ' A 270 degree sweep from the top fills three quarters of the circle, matching 45
            ' minutes.
            e.Graphics.FillPie(Brushes.Blue, r1, 270, 270)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the clicked picture box name to a quarter-hour minute value. The hour is kept, and both
    ''' entry flags are reset.
    ''' </summary>
    Private Sub Minuti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pcb_00.Click, _pcb_15.Click, _pcb_30.Click, _pcb_45.Click
        Try
            Select Case CType(sender, Windows.Forms.Control).Name
                Case "_pcb_00"
                    _minuti = 0
                Case "_pcb_15"
                    _minuti = 15
                Case "_pcb_30"
                    _minuti = 30
                Case "_pcb_45"
                    _minuti = 45
            End Select
            _oreSTEP2 = False
            _minutiSTEP2 = False

            AGGIORNA()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub _pcbSole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pcbSole.Click
        Try
            ' Sets the time to 12:00 directly.
            _ore = 12
            _minuti = 0
            _oreSTEP2 = False
            _minutiSTEP2 = False
            AGGIORNA()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _pcbLuna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pcbLuna.Click
        Try
            ' Sets the time to midnight, shown as "0:00".
            _ore = 0
            _minuti = 0
            _oreSTEP2 = False
            _minutiSTEP2 = False
            AGGIORNA()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub


    Private Sub _btnConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnConferma.Click
        Try
            ' The caller is matched by its full runtime type name. Each listed type receives the
            ' time through ORE and MINUTI or through RiceviOraDaRemoto, and any other type gets
            ' nothing while the form still closes. A caller passed as Nothing makes GetType raise,
            ' so the catch reports it and the form stays open.
            Select Case _chiamante.GetType.ToString
                Case "Retail.A183_MapTouch_Prenotazioni"
                    CType(_chiamante, A183_MapTouch_Prenotazioni).ORE = _ore
                    CType(_chiamante, A183_MapTouch_Prenotazioni).MINUTI = _minuti
                Case "Retail.A184_GestioneAsporto"
                    CType(_chiamante, A184_GestioneAsporto).ORE = _ore
                    CType(_chiamante, A184_GestioneAsporto).MINUTI = _minuti
                Case "Retail.P050_SpiaggiaStampe"
                    CType(_chiamante, P050_SpiaggiaStampe).RiceviOraDaRemoto(_ore, _minuti)
            End Select
            ' Closing raises FormClosed, whose handler disposes the rescaling helper.
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

#End Region

#Region " PROCEDURE "

#End Region

#Region " FUNZIONI "

#End Region

End Class
