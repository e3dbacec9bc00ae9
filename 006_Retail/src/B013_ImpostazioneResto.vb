' A change-calculation dialog: the constructor receives the amount due, the operator builds up the
' cash received with denomination buttons, a keypad or values read from a serial device, and
' closing writes the change into a textbox owned by the caller. At construction a stored procedure
' keyed on AppParameters.Postazione says whether a serial device is configured for this station
' and with which settings. When it is and its port exists, the port is opened and TimerGetTotale
' starts. DataReceived buffers lines from the port in stringaScambio under _lockScambio, and each
' timer tick on the UI thread turns a buffered value into an addition to Contante. Closing either
' cancels when the cash is short, or shows the caller's controls, stores the device total back
' through refreshTotal and leaves closing the port to the Ritardo timer.
Imports ElriTor
Imports ElriTor.AppParameters
Imports System.IO.Ports
Imports System.ComponentModel
Public Class B013_ImpostazioneResto

    ' MODULO MAIN [costanti, variabili, strutture dati ad oggetti]
    Private Const NOMEFORM As String = "B013_ImpostazioneResto"

    Private Const MSGPREFX As String = "0901"

    ''' <summary>
    ''' Created at the end of the constructor's form setup; disposed and set to Nothing in
    ''' Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    ' MODULO DINAMICO DI REDIMENSIONAMENTO [parametri moduli e variabili dinamiche]
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing

    ''' <summary>
    ''' These offsets are added to the title height and border width handed to the resize helper.
    ''' The constructor forces them to 0 when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    Private _nomeFinestra As String = "CalcoloRestoInValute"
    Private _ds As DataSet
    Private _da As SqlClient.SqlDataAdapter
    Private _conn As SqlClient.SqlConnection

    ''' <summary>
    ''' Holds the constructor's nConto and seeds _nImporto, which is the amount Closing subtracts
    ''' from.
    ''' </summary>
    Private _nConto As Double
    ''' <summary>
    ''' Textbox and optional picture box owned by the caller. Closing writes the change into
    ''' _txtResto and makes both visible. A Nothing _pbResto also switches the title to the deposit
    ''' wording.
    ''' </summary>
    Private _txtResto As TextBox
    Private _pbResto As PictureBox

    ''' <summary>
    ''' Serial settings for the configured device, filled from the output parameters of
    ''' SP_GET_PHOTOEURO3_BY_POSTAZIONE and read by AperturaConnessioneSeriale. porta is the number
    ''' appended to "COM", and lastTotal is the total the database last stored.
    ''' </summary>
    Private Structure datiPhotoEuro
        Dim descrizione As String
        Dim baud As Integer
        Dim parita As String
        Dim dato As Integer
        Dim bitStop As Integer
        Dim porta As Integer
        Dim flusso As Integer
        Dim lastTotal As Integer
    End Structure
    Private PhEdat As datiPhotoEuro
    ''' <summary>
    ''' Set only after the settings are loaded and the port name is found. Closing reads it to
    ''' decide whether serial shutdown is needed.
    ''' </summary>
    Private PhEisPresent As Boolean = False
    ''' <summary>
    ''' Shared between DataReceived, which can run on a serial-port thread, and TimerGetTotale_Tick
    ''' on the UI thread. Every access is inside SyncLock _lockScambio.
    ''' </summary>
    Private stringaScambio As String = ""
    Private ReadOnly _lockScambio As New Object
    Private lastValidValue As Integer
    Private lastReadedIndexValue As Integer = 0

    ' MODULO CLASSI DEL FORM [oggetti piÃ¹ voci, con xml di configurazione e metodi sviluppati in FRMwork]
    Private _valute() As ElriTor.Values.Valute

    ''' <summary>
    ''' Setup order matters. The layout and title are set first, then the device is detected, and
    ''' only if detection succeeds is the keypad bound to _txtContante and the amount shown. An
    ''' early exit leaves those two steps undone. The resize helper is given a 1024x768 reference
    ''' size and the same 560x347 size set on the form.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal nConto As Single, ByRef txtResto As TextBox, ByRef pbResto As PictureBox)

        Dim errCode As Int32

        Try

            ' Chiamata richiesta da Progettazione Windows Form.
            Me.InitializeComponent()

            ' salvataggio informazione del form chiamante e dell'MDI Container
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI

            ' Kept only when an MDI container is passed. Otherwise they are reset to 0 below, so
            ' the resize helper sees only the global title and border values.
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY


            With Me

                ' presetting del form di pagamenti B013
                .Width = 560
                .Height = 347
                .Font = New Font(.Font.FontFamily, CType(8.25D, Single), .Font.Style)
                .Location = New Point(232, 195)


                ' controllo dell'impostazione eseguita in fasi precedenti, e se non presente 
                ' applico la regola standard di posizionamento del form (effetto ricorsivo)

                If IsNothing(Me._contenitoreMDI) = False Then

                    ' vuol dire che il presetting `e in esecuzione
                    Me.MdiParent = Me._contenitoreMDI


                Else

                    ' vuol dire che il form viene lanciato in maniera autonoma senza contenitore MDI
                    ' e quindi sar√† autonomo anche per quanto riguarda il ridimensionamento stesso
                    Me._offsetMDIX = 0
                    Me._offsetMDIY = 0

                End If

            End With


            ' chiamata funzionale per il completamento della maschera
            _CLSrescaleForm = New GestioneRidimensionamentoForm( _
                                    Me, _
                                    1024, _
                                    768, _
                                    Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _
                                    Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _
                                    Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                    Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                    Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                    560, _
                                    347 _
                                  )

            ' ridimensionamento e reimpostazione dei parametri precedenti
            Me.CaricaImmagini()
            ' CaricaTesti sets the default title. It runs before the deposit check further down so
            ' that check can override it.
            Me.CaricaTesti()

            '   Modalita di lavoro...
            If Libreria_Impostazioni._VG_errMode = Values.ErrorMode.ProductionMode Then
            End If

            ' The round trip through a string avoids Single-to-Double widening noise. For example,
            ' 12.3F widened directly becomes 12.300000190734863, while CStr gives "12.3" and CDbl
            ' then gives 12.3.
            _nConto = CDbl(CStr(nConto))
            _nImporto = _nConto
            _txtResto = txtResto
            _pbResto = pbResto

            errCode = 0
            ' errCode stays 0 unless detection throws. A missing or unconfigured device is not an
            ' error here; it only leaves PhEisPresent False.
            Me.getIfPhotoEuroIsPresent(errCode)
            Select Case errCode

                Case 0

                Case Else

                    ' On a detection failure the keypad is never bound and _txtImporto stays
                    ' empty, although _nImporto and the caller's controls are already stored.
                    VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                    Exit Sub

            End Select

            ' far inserire il primo dato   
            If IsNothing(_pbResto) Then
                ' When the caller passes no picture box, this title replaces the one set by
                ' CaricaTesti.
                Me.Text = "   Inseririmento acconto"
            End If

            ' assegnamento della textbox alla pulsantiera
            _pulsantiera.Valore = Me._txtContante

            ' visualizzazione dei dati passati da parte del chiamante
            Me._txtImporto.Text = _nImporto.ToString

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub
    Private Sub CaricaImmagini()
        Try

            With Me

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub
    Private Sub CaricaTesti()

        Try

            With Me
                .Text = "   Calcolo resto"
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub
    ''' <summary>
    ''' Closing computes the change only when Contante is not empty. For example, Contante "20" and
    ''' Importo 12.5 write "7.50". Contante "10" with Importo 12.5 gives -2.5, so the close is
    ''' cancelled and a message is shown. Non-numeric text makes CDbl throw; the Catch shows the
    ''' error and the close is not cancelled.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try
            If Not (Me.Contante.Equals("")) Then
                If CDbl(Me.Contante) - CDbl(Me.Importo) >= 0 Then
                    Me._txtResto.Text = Format(CDbl(Me.Contante) - CDbl(Me.Importo), "0.00")
                Else
                    Me.Visible = True
                    VisualizzazioneMessaggi.MSG_INFO(ERROR_IMPORTOINSUFFICENTE, True)
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            ' This runs even when Contante is empty, in which case the caller's textbox keeps its
            ' previous text but becomes visible.
            If Not (IsNothing(_pbResto)) Then
                _pbResto.Visible = True
            End If
            _txtResto.Visible = True

            ' PhEisPresent is cleared after shutdown, so a later Closing does not run the database
            ' update or start Ritardo a second time.
            If (Me.PhEisPresent = True) Then
                ' chiusura della connessione seriale
                Me.ChiusuraConnessioneSeriale()
                Me.PhEisPresent = False
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub
    ''' <summary>
    ''' The resize helper is released first. Then GestioneMemoria.Clean_GC runs, and a False result
    ''' is turned into an exception so the Catch below reports it.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try

            ' gestione del GC e del form
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' pulizia della memoria di lavoro
            Dim bolClean As Boolean = GestioneMemoria.Clean_GC
            If bolClean = False Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Raw text of _txtContante with no parsing. Readers such as Closing and the add buttons
    ''' convert it themselves. Numeric assignments are converted to text in the current culture.
    ''' </summary>
    Public Property Contante() As String
        Get
            Contante = Me._txtContante.Text
        End Get

        Set(ByVal Value As String)
            Try
                Me._txtContante.Text = Value

            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

            End Try
        End Set
    End Property
    ''' <summary>
    ''' Backing value for Importo, seeded from _nConto in the constructor. Closing reads it through
    ''' Importo.
    ''' </summary>
    Private _nImporto As Double
    ''' <summary>
    ''' The setter also writes _txtImporto. Closing computes the change from this value, which
    ''' starts as the nConto given to the constructor and can be replaced by setting Importo.
    ''' </summary>
    Public Property Importo() As Double

        Get
            Importo = Me._nImporto
        End Get

        Set(ByVal Value As Double)
            Try
                Me._nImporto = Value
                OLD_FUNCTION.WriteTextValue(_txtImporto, Me._nImporto)

            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

            End Try
        End Set
    End Property
    Private _cTxtResto As TextBox
    ''' <summary>
    ''' Stores a textbox separate from _txtResto. Only aggiornaRisultatoResto writes to it, so Resto
    ''' must be called before that method.
    ''' </summary>
    Public Sub Resto(ByRef pctxtResto As TextBox)
        Try

            _cTxtResto = pctxtResto

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    Private _valoreContante As Decimal


    '************************SERIALE***********************************************************
    Private _cambio As Double = 1

    Public Sub getIfPhotoEuroIsPresent(ByRef errCode As Int16)

        ' inserimento degli oggetti
        Dim cn As SqlClient.SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim par_baud, par_dato, par_porta, par_flusso, par_lastTotal As SqlClient.SqlParameter
        Dim par_parita, par_descrizione, par_bitstop As SqlClient.SqlParameter
        Dim resultCode As SqlClient.SqlParameter


        Try

            ' cn is always Nothing at this point, so every call creates a new connection.
            If IsNothing(cn) = True Then
                cn = New SqlClient.SqlConnection()
            End If
            cn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            cn.Open()

            ' lettura dei dati della postazione
            cmd = cn.CreateCommand()
            With cmd
                .CommandText = "SP_GET_PHOTOEURO3_BY_POSTAZIONE"
                .CommandType = CommandType.StoredProcedure

                ' dati in input
                OLD_FUNCTION.AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

                ' dati OUTPUT
                par_descrizione = OLD_FUNCTION.AddParameter(cmd, "@descrizione", ParameterDirection.Output, "", SqlDbType.VarChar, 100)
                par_baud = OLD_FUNCTION.AddParameter(cmd, "@baud", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                par_parita = OLD_FUNCTION.AddParameter(cmd, "@parita", ParameterDirection.Output, "", SqlDbType.Char, 1)
                par_dato = OLD_FUNCTION.AddParameter(cmd, "@dato", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                par_bitstop = OLD_FUNCTION.AddParameter(cmd, "@stop", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                par_porta = OLD_FUNCTION.AddParameter(cmd, "@porta", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                par_flusso = OLD_FUNCTION.AddParameter(cmd, "@flusso", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                par_lastTotal = OLD_FUNCTION.AddParameter(cmd, "@lastTotal", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                ' dati OUTPUT
                resultCode = OLD_FUNCTION.AddParameter(cmd, "@result", ParameterDirection.Output, 0, SqlDbType.Int, 0)


                ' esecuzione della stored procedure
                .ExecuteNonQuery()
            End With


            ' report finale sull'operazione eseguita
            ' Mono lists ports as /dev/tty* paths, while the port opened below is "COMn" (under Mono
            ' the file of that name in the working folder), so there that file counts as present.
            Dim nomePorta As String = "COM" + par_porta.Value.ToString
            ' The name is built from @porta, for example 3 gives "COM3". And evaluates both
            ' operands, so the port list is checked even when @result is not positive.
            If resultCode.Value > 0 And (My.Computer.Ports.SerialPortNames.Contains(nomePorta) OrElse
                                         (Type.GetType("Mono.Runtime") IsNot Nothing AndAlso IO.File.Exists(nomePorta))) Then

                ' Output parameter values are converted implicitly into the structure fields. A
                ' DBNull value would throw here and end up as errCode -1.
                With Me.PhEdat
                    .descrizione = par_descrizione.Value
                    .baud = par_baud.Value
                    .parita = par_parita.Value
                    .dato = par_dato.Value
                    .bitStop = par_bitstop.Value
                    .porta = par_porta.Value
                    .flusso = par_flusso.Value
                    .lastTotal = par_lastTotal.Value
                    Me.lastValidValue = .lastTotal
                End With
                ' The flag is set before the port is opened. If opening fails,
                ' AperturaConnessioneSeriale only shows the error, and Closing still runs serial
                ' shutdown.
                Me.PhEisPresent = True

                ' apertura della connessione seriale
                Me.AperturaConnessioneSeriale()

            End If

        Catch ex As Exception

            ' visualizzazione del messaggio di errore
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            ' errCode is ByRef, so the caller sees -1. On success it keeps whatever value the
            ' caller passed in.
            errCode = -1


        Finally
            ' chiusura delle connessione
            OLD_FUNCTION.CheckConnection(cn)

        End Try
    End Sub
    ''' <summary>
    ''' Configures SerialPort from PhEdat and opens it. Polling starts only after Open succeeds, and
    ''' any failure is shown through MSG_ERR without rethrowing.
    ''' </summary>
    Private Sub AperturaConnessioneSeriale()
        Try

            ' SerialPort settings such as PortName cannot be changed while the port is open, so an
            ' open port is closed before it is reconfigured.
            If SerialPort.IsOpen = True Then
                SerialPort.Close()
            End If

            With SerialPort
                .PortName = "COM" & PhEdat.porta.ToString
                .BaudRate = PhEdat.baud
                ' parita and bitStop are converted implicitly to the Parity and StopBits enums.
                ' parita must therefore be a digit matching a Parity value, or the conversion
                ' throws and the error is shown.
                .Parity = PhEdat.parita
                .DataBits = PhEdat.dato
                .StopBits = PhEdat.bitStop
                .Encoding = System.Text.Encoding.ASCII
            End With

            SerialPort.Open()

            ' Ticks start only after the port is open, so the Mono read loop and the buffer
            ' processing run only while a device is connected.
            TimerGetTotale.Enabled = True

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Stops polling, writes lastValidValue back through refreshTotal, then starts Ritardo so the
    ''' port is closed on a later tick.
    ''' </summary>
    Private Sub ChiusuraConnessioneSeriale()
        Dim errCode As Int16
        Try

            ' processo di riallineamento del totale del Photo
            ' e svuotamento del buffer
            Me.TimerGetTotale.Enabled = False
            errCode = 0
            refreshTotal(errCode)
            Select Case errCode

                Case 0

                Case Else
                    VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                    ' This exit happens before Ritardo is enabled, so on a database failure this
                    ' method does not close the port.
                    Exit Sub

            End Select

            ' processo di ritardo di chiusura della connessione seriale
            Me.Ritardo.Enabled = True




        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Public Sub refreshTotal(ByRef errCode As Int16)

        ' inserimento degli oggetti
        Dim cn As SqlClient.SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim par_lastTotal As SqlClient.SqlParameter
        Dim resultCode As SqlClient.SqlParameter


        Try

            If IsNothing(cn) = True Then
                cn = New SqlClient.SqlConnection()
            End If
            cn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            cn.Open()

            ' aggiornamento del totale della postazione
            cmd = cn.CreateCommand()
            With cmd
                .CommandText = "SP_SET_PHOTOEURO3_TOTAL_BY_POSTAZIONE"
                .CommandType = CommandType.StoredProcedure

                ' dati in input
                OLD_FUNCTION.AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                OLD_FUNCTION.AddParameter(cmd, "@lastTotal", ParameterDirection.Input, Me.lastValidValue, SqlDbType.Int, 0)

                ' dati OUTPUT
                resultCode = OLD_FUNCTION.AddParameter(cmd, "@result", ParameterDirection.Output, 0, SqlDbType.Int, 0)


                ' esecuzione della stored procedure
                .ExecuteNonQuery()
            End With


            ' report finale sull'operazione eseguita
            If resultCode.Value <> 1 Then
                errCode = -1
            End If


        Catch ex As Exception

            ' visualizzazione del messaggio di errore
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1

        Finally
            ' chiusura delle connessione
            OLD_FUNCTION.CheckConnection(cn)

        End Try
    End Sub

    ''' <summary>
    ''' Each tick first reads any lines waiting under Mono. It then turns the buffered value into
    ''' cash when it matches a denomination, and always clears the buffer.
    ''' </summary>
    Private Sub TimerGetTotale_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerGetTotale.Tick
        Try
            ' Mono's SerialPort raises no DataReceived, so under Mono the lines waiting are read here.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then
                ' Each call reads one line. ReadLine waits for a newline, so a partial line keeps
                ' the UI thread waiting until the line is complete or a timeout set on SerialPort
                ' expires.
                While SerialPort.IsOpen AndAlso SerialPort.BytesToRead > 0
                    Me.DataReceived(SerialPort, Nothing)
                End While
            End If
            'operazione da eseguire con la saldatura della stringa scambio e la sua interpretazione 
            SyncLock _lockScambio
                ' Only an exact denomination string counts. Lines that arrive between ticks are
                ' concatenated, so "20" followed by "5" gives "205", which matches no case and is
                ' dropped by the clear below.
                Select Case Me.stringaScambio
                    Case "5", "10", "20", "50", "100", "200", "500"
                        ' almeno che non sia giÃ  numerica oppure stringa vuota la contante
                        If IsNumeric(GestioneStringhe.SPCV(Me.Contante)) Then
                            ' For example, Contante "15" and a buffered "20" give 35. Text that is
                            ' neither numeric after SPCV nor empty leaves Contante unchanged while
                            ' the value is still discarded.
                            Me.Contante = CDec(GestioneStringhe.SPCV(Me.Contante)) + CInt(stringaScambio)
                        ElseIf Contante = "" Then
                            Me.Contante = CInt(stringaScambio)
                        End If

                End Select

                stringaScambio = ""
            End SyncLock

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub
    ''' <summary>
    ''' SerialPort raises this event on a worker thread, so the handler only appends to the locked
    ''' buffer and leaves the textbox to the timer. Under Mono the tick calls it directly with e set
    ''' to Nothing.
    ''' </summary>
    Private Sub DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs) Handles SerialPort.DataReceived
        Dim stringafinta As String
        Try
            stringafinta = SerialPort.ReadLine
            If IsNumeric(stringafinta) Then
                SyncLock _lockScambio
                    ' The value is appended, not replaced. CInt normalises the text, for example
                    ' "020" becomes "20", and non-numeric lines are ignored.
                    stringaScambio += CInt(stringafinta).ToString
                End SyncLock
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ex.Message, True)
        End Try
    End Sub
    ''' <summary>
    ''' Closes and disposes the port one tick after ChiusuraConnessioneSeriale enables this timer,
    ''' then disables itself so it runs once. Errors here are swallowed without a message.
    ''' </summary>
    Private Sub Ritardo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ritardo.Tick
        Try
            ' se disponibile la seriale viene disabilitata
            If SerialPort.IsOpen = True Then
                SerialPort.Close()
                SerialPort.Dispose()
            End If
            Me.Ritardo.Enabled = False

        Catch ex As Exception
            ' gestione dell'errore da non riportare su win

        End Try
    End Sub

    ''' <summary>
    ''' Writes the value into the textbox stored by Resto, in red when negative and black otherwise.
    ''' There is no Try, so a Nothing target throws to the caller.
    ''' </summary>
    Private Sub aggiornaRisultatoResto(ByVal resto As Decimal)
        _cTxtResto.Text = resto.ToString
        If resto < 0 Then
            _cTxtResto.ForeColor = Color.Red
        Else
            _cTxtResto.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Close raises Closing, which can cancel the close when the cash is short, so pressing OK does
    ''' not always close the form.
    ''' </summary>
    Private Sub _pulsantiera_tastoOkPressed() Handles _pulsantiera.tastoOkPressed
        Try
            Me.Close()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


#Region "pulsantiera"


    ''' <summary>
    ''' Every denomination button follows this pattern. Numeric text has the amount added, empty
    ''' text becomes the amount, and any other text is left unchanged. For example, "12" plus 500
    ''' gives "512".
    ''' </summary>
    Private Sub _btnADD_500E_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnADD_500E.Click

        Try

            If IsNumeric(Me.Contante) Then
                Me.Contante = CDec(Contante) + 500
            ElseIf Contante = "" Then
                Me.Contante = 500
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnADD_200E_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnADD_200E.Click

        Try

            If IsNumeric(Me.Contante) Then
                Me.Contante = CDec(Contante) + 200
            ElseIf Contante = "" Then
                Me.Contante = 200
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnADD_100E_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnADD_100E.Click

        Try

            If IsNumeric(Me.Contante) Then
                Me.Contante = CDec(Contante) + 100
            ElseIf Contante = "" Then
                Me.Contante = 100
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnADD_50E_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnADD_50E.Click

        Try

            If IsNumeric(Me.Contante) Then
                Me.Contante = CDec(Contante) + 50
            ElseIf Contante = "" Then
                Me.Contante = 50
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnADD_20E_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnADD_20E.Click

        Try

            If IsNumeric(Me.Contante) Then
                Me.Contante = CDec(Contante) + 20
            ElseIf Contante = "" Then
                Me.Contante = 20
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnADD_10E_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnADD_10E.Click

        Try

            If IsNumeric(Me.Contante) Then
                Me.Contante = CDec(Contante) + 10
            ElseIf Contante = "" Then
                Me.Contante = 10
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnADD_5E_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnADD_5E.Click

        Try

            If IsNumeric(Me.Contante) Then
                Me.Contante = CDec(Contante) + 5
            ElseIf Contante = "" Then
                Me.Contante = 5
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnADD_2E_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnADD_2E.Click

        Try

            If IsNumeric(Me.Contante) Then
                Me.Contante = CDec(Contante) + 2
            ElseIf Contante = "" Then
                Me.Contante = 2
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnADD_1E_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnADD_1E.Click

        Try

            If IsNumeric(Me.Contante) Then
                Me.Contante = CDec(Contante) + 1
            ElseIf Contante = "" Then
                Me.Contante = 1
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The cent buttons add a Double literal, so the sum is a Double converted back to text in the
    ''' current culture. For example, an empty Contante followed by this button gives "0.01" or
    ''' "0,01", depending on the culture.
    ''' </summary>
    Private Sub _btnADD_1C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnADD_1C.Click

        Try

            If IsNumeric(Me.Contante) Then
                Me.Contante = CDec(Contante) + 0.01
            ElseIf Contante = "" Then
                Me.Contante = 0.01
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnADD_2C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnADD_2C.Click

        Try

            If IsNumeric(Me.Contante) Then

                Me.Contante = CDec(Contante) + 0.02
            ElseIf Contante = "" Then
                Me.Contante = 0.02
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnADD_5C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnADD_5C.Click

        Try

            If IsNumeric(Me.Contante) Then
                Me.Contante = CDec(Contante) + 0.05
            ElseIf Contante = "" Then
                Me.Contante = 0.05
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnADD_10C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnADD_10C.Click

        Try

            If IsNumeric(Me.Contante) Then
                Me.Contante = CDec(Contante) + 0.1
            ElseIf Contante = "" Then
                Me.Contante = 0.1
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnADD_20C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnADD_20C.Click

        Try

            If IsNumeric(Me.Contante) Then
                Me.Contante = CDec(Contante) + 0.2
            ElseIf Contante = "" Then
                Me.Contante = 0.2
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnADD_50C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnADD_50C.Click

        Try

            If IsNumeric(Me.Contante) Then
                Me.Contante = CDec(Contante) + 0.5
            ElseIf Contante = "" Then
                Me.Contante = 0.5
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


#End Region

End Class
