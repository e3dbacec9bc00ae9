' Polls a card reader on a serial COM port with a Windows Forms timer and raises events when a
' card appears, when its value changes, or when it is removed. It can also send a signed load or
' unload amount to the reader. Each timer tick runs SCANNING, which writes a fixed request frame,
' reads the port into the nested serial object's receive buffer, and hands the decoded text to
' SATELLITE. SATELLITE parses the reply by its length and compares it with the stored card code
' and value. A power-mode handler sets a sleep flag that makes SCANNING and CARICA_SCARICA return
' without touching the port. The nested SerialCommOBJ wraps Win32 comm calls: OPEN configures the
' DCB and timeouts, WRITE and READ each create and release their own event-backed OVERLAPPED, and
' an optional background thread waits for comm events.
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Text
Imports Microsoft.Win32

''' <summary>
''' Each instance owns one serial wrapper and one timer. The card state kept in _codiceCARD and
''' _valoreCARD is what decides which of the three events a reply produces.
''' </summary>
Public Class DISPOSITIVO_GQ8CardsReader
Implements IDisposable
    '{------------------------------------------------------------------------------}
    Private _temporizzatore As System.Windows.Forms.Timer
    ''' <summary>
    ''' COM port number given to the constructor; a value of zero or less opens no port and leaves
    ''' the timer disabled.
    ''' </summary>
    Private _numeroSeriale As Integer = 0
    ''' <summary>
    ''' Created with the instance and opened by the constructor only when the port number is
    ''' positive; Dispose sets it to Nothing.
    ''' </summary>
    Private WithEvents SCO As SerialCommOBJ = New SerialCommOBJ()
    ''' <summary>
    ''' Set to True while the system is suspending; SCANNING and CARICA_SCARICA return immediately
    ''' while it holds.
    ''' </summary>
    Private _SLEEPMODE As Boolean = False
    ''' <summary>
    ''' Raised when a 43-character reply carries a card code different from the stored one.
    ''' </summary>
    Public Event cartaAggiunta(ByVal codice As String, ByVal valore As Integer)
    ''' <summary>
    ''' Raised when the code is unchanged but the hex value decoded from the reply differs from the
    ''' stored value.
    ''' </summary>
    Public Event valoreCambiato(ByVal codice As String, ByVal valore As Integer)
    ''' <summary>
    ''' Raised with the code that was present, after the stored code and value have already been
    ''' cleared.
    ''' </summary>
    Public Event cartaRimossa(ByVal codice As String)
    ''' <summary>
    ''' Last value decoded from a card reply; reset to 0 on removal.
    ''' </summary>
    Private _valoreCARD As Integer = 0
    ''' <summary>
    ''' Code of the card currently seen; an empty string means no card, and the removal branch uses
    ''' this to decide whether to raise cartaRimossa.
    ''' </summary>
    Private _codiceCARD As String = ""

    ''' <summary>
    ''' VALORE and CODICE expose the state as of the last parsed reply, so they agree with the
    ''' arguments of the most recent event.
    ''' </summary>
    Public ReadOnly Property VALORE As Integer
        Get
            Return _valoreCARD
        End Get
    End Property

    Public ReadOnly Property CODICE As String
        Get
            Return _codiceCARD
        End Get
    End Property


    '-------------------------------------------------------------------------------
    Public Sub New(numeroSeriale As Integer, tempoScansione As Integer, attiva As Boolean)
        ' The power-mode handler is attached first so the sleep flag is tracked even if opening
        ' the port fails afterwards.
        Try
            '
            AddHandler Microsoft.Win32.SystemEvents.PowerModeChanged, New PowerModeChangedEventHandler(AddressOf EventoPowerModeChanged)
            '
            Me._numeroSeriale = numeroSeriale
            ' A Windows Forms timer raises Tick on the thread running the message loop, so
            ' SCANNING and the events it raises run on that thread.
            _temporizzatore = New System.Windows.Forms.Timer()
            AddHandler _temporizzatore.Tick, AddressOf SCANNING
            ' The interval is in milliseconds; a Windows Forms timer rejects values of zero or
            ' less.
            _temporizzatore.Interval = tempoScansione
            'eseguo inizializazzattivizazzione
            If (Me._numeroSeriale > 0) Then
                'inizialzzazione porta
                SCO.OPEN(Me._numeroSeriale, 19200, SerialCommOBJ.DataParity.Parity_None, 8, SerialCommOBJ.DataStopBit.StopBit_1, 1024, 512)
                ' The port is opened at 19200 baud, no parity, 8 data bits and 1 stop bit, with
                ' 1024/512 buffer sizes. The 512 output size is also the byte count READ(0)
                ' requests in SCANNING. Polling starts only if the caller asked for it.
                _temporizzatore.Enabled = attiva
            Else
                _temporizzatore.Enabled = False
            End If
            'esco
            Exit Sub
        Catch ex As Exception
            ' On any failure the timer is left disabled before the exception goes back to the
            ' caller, so no tick runs against a port that did not open.
            _temporizzatore.Enabled = False
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' Enabling the timer resumes SCANNING ticks at the interval given to the constructor; ATTIVA
    ''' and DISATTIVA only toggle the timer and never reopen or close the port.
    ''' </summary>
    Public Sub ATTIVA()
        Try
            _temporizzatore.Enabled = True
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub
    '
    Public Sub DISATTIVA()
        Try
            ' Only stops further ticks; the port stays open, so ATTIVA can resume polling.
            _temporizzatore.Enabled = False
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub
    '
    '-------------------------------------------------------------------------------
    Private Sub EventoPowerModeChanged(sender As Object, e As PowerModeChangedEventArgs)
        ' Suspend sets the flag; Resume and StatusChange both clear it, so polling restarts on the
        ' next tick after wake-up.
        Select Case (e.Mode)
            Case Microsoft.Win32.PowerModes.Resume
                _SLEEPMODE = False
            Case Microsoft.Win32.PowerModes.Suspend
                _SLEEPMODE = True
            Case Microsoft.Win32.PowerModes.StatusChange
                _SLEEPMODE = False
        End Select
    End Sub
    '
    '-------------------------------------------------------------------------------
    Private Sub SATELLITE(ByVal dataFromDevice As String)
        ' Replies are told apart only by length. A 43-character string is a card-present reply and
        ' an 11-character string is a short command reply; any other length, including an empty
        ' buffer, changes nothing and raises nothing.
        Try
            '
            ' processo risposta  47 caratteri
            ' es.L-ACK-11-1000-A659-A7B7-52030308-0000000003E81179583E00004E-ETX-18-CR

            ' rimossa     12 caratteri
            ' es.ESC-1-47-52030A4B86-ETX-11-CR

            ' richiesta l-ack L-ACK-11-1000-A659-A7B7-47-53010901-CR

            ' risposta che conferma ricarica    12        530090C5151D
            ' risposta che conferma scarico     12        53019001AD91
            'conversione stringa
            Dim lunghezzaStringaRitornata As Integer = dataFromDevice.Length
            ' carta agganciata
            If (lunghezzaStringaRitornata = 43) Then
                ' Positions below are 1-based, as Mid uses them. The value is the four characters
                ' starting at 19, read as hex, and the code is the eight characters starting at 9.
                Dim valoreAddetto As Integer = 0
                Dim codiceAddetto As String = ""

                Try
                    ' Four hex digits give 0 to 65535; for example "00FF" yields 255. Text that is
                    ' not valid hex makes the conversion throw, and the value becomes 0 instead of
                    ' aborting the parse.
                    valoreAddetto = Convert.ToInt32(Mid(dataFromDevice, 19, 4), 16)
                Catch ex As Exception
                    valoreAddetto = 0
                End Try

                'codice addetto
                codiceAddetto = Mid(dataFromDevice, 9, 8)
                ' Three outcomes: a new code stores both fields and raises cartaAggiunta; the same
                ' code with a different value raises valoreCambiato; the same code and value
                ' raises nothing, so repeated polls of an untouched card are silent.
                If codiceAddetto <> _codiceCARD Then
                    _codiceCARD = codiceAddetto
                    _valoreCARD = valoreAddetto
                    ' invoco evento visualizzazione codice
                    RaiseEvent cartaAggiunta(_codiceCARD, _valoreCARD)
                Else
                    If valoreAddetto <> _valoreCARD Then
                        _valoreCARD = valoreAddetto
                        ' invoco evento visualizzazione valore
                        RaiseEvent valoreCambiato(_codiceCARD, _valoreCARD)
                    End If
                End If
                '
            ElseIf (lunghezzaStringaRitornata = 11) Then
                ' For the 11-character reply, the four characters from position 5 select the reply
                ' kind; codes not listed fall through the Select without effect.
                Dim COMANDO As String
                COMANDO = Mid(dataFromDevice, 5, 4)

                Select Case COMANDO
                    ' These reply codes are recognised but cause no state change.
                    Case "5203"
                        'conferma ricezione 
                    Case "5201"
                        'carta rimossa
                        If (_codiceCARD.Trim() <> "") Then
                            Dim cardRimovedCode As String
                            cardRimovedCode = _codiceCARD
                            ' State is cleared before the event, so handlers reading CODICE or
                            ' VALORE already see the no-card state.
                            _codiceCARD = ""
                            _valoreCARD = 0
                            RaiseEvent cartaRimossa(cardRimovedCode)
                        End If
                    Case "5300"
                        'risposta comando di ricarica
                    Case "5308"
                        'risposta comando di ricarica
                    Case "530A"
                        'risposta comando di scarica
                End Select
            End If

            Exit Sub
        Catch ex As Exception
            ' Rethrows with the original stack; in SCANNING this lands in the catch that disposes
            ' the reader, and in CARICA_SCARICA it is passed on to the caller.
            Throw
        End Try
    End Sub
    '-------------------------------------------------------------------------------
    '
    Public Sub SCANNING(sender As Object, e As EventArgs)
        ' Runs on each timer tick; the sender and event arguments are not used.
        Try
            ' VERIIFICA
            If (_SLEEPMODE) Then
                Return
            End If
            ' richiesta carta passiva
            SCO.WRITE(New Byte() {1, &H46, &H46, 2, &H35, &H32, 3, 7, &HD})
            ' A count of 0 asks READ for the output buffer size (512 as opened by the
            ' constructor), so the receive buffer is resized to that length on each call, and
            ' bytes not filled by the device stay zero.
            SCO.READ(0) ' risposta tutti i caraatteri inseriti in queue
            Dim dataFromDevice As String
            ' Trailing NULs are trimmed so the string length equals the reply length; for example,
            ' 43 received bytes in a 512-byte buffer leave 469 zero bytes that are removed, giving
            ' the 43 that SATELLITE expects. A reply that itself ends in zero bytes would come out
            ' shorter.
            dataFromDevice = SCO.RXBUFFERSTRING.TrimEnd(Chr(0))
            '
            SATELLITE(dataFromDevice)

        Catch ex As Exception
            ' Any failure in a tick, from writing, reading or parsing, is not rethrown; the reader
            ' disposes itself, which stops the timer and releases the port, so polling ends until
            ' a new instance is created.
            Dispose()
        End Try
    End Sub
    '    
    '-------------------------------------------------------------------------------
    '
    Public Sub CARICA_SCARICA(ByVal importo As Integer)
        ' The sign of importo selects the operation. A positive amount writes '0' in the mode
        ' byte, and zero or a negative amount writes '1'. The magnitude is sent as four uppercase
        ' hex ASCII digits.
        Try
            ' VERIIFICA
            If (_SLEEPMODE) Then
                Return
            End If

            'verifico che pasaggio importo sia ammesso
            If (importo > 50000) Or (importo < -50000) Then
                Return
            End If

            ' imposto tipo ricarica
            Dim riscossione As Boolean = (importo > 0)
            ' IntegerToHex always returns eight digits, so Mid from position 5 keeps the low four.
            ' For example, 255 becomes "000000FF", then "00FF", sent as bytes 48, 48, 70, 70.
            Dim valoreLongString As String = Mid(IntegerToHex(IIf(riscossione, importo, -importo)), 5)
            Dim digit_4 As Byte = CByte(Asc(Mid(valoreLongString, 1, 1)))
            Dim digit_3 As Byte = CByte(Asc(Mid(valoreLongString, 2, 1)))
            Dim digit_2 As Byte = CByte(Asc(Mid(valoreLongString, 3, 1)))
            Dim digit_1 As Byte = CByte(Asc(Mid(valoreLongString, 4, 1)))
            '
            Dim buffer(14) As Byte
            buffer(0) = 1 'STX
            buffer(1) = 70 'indirizzo 46
            buffer(2) = 70
            buffer(3) = 2 'DLE
            buffer(4) = 53 'comando 53
            buffer(5) = 51
            buffer(6) = 48

            If (riscossione) Then
                buffer(7) = 48
            Else
                buffer(7) = 49
            End If

            buffer(8) = digit_4
            buffer(9) = digit_3
            buffer(10) = digit_2
            buffer(11) = digit_1
            buffer(12) = 3 'ETX
            ' XOR of every byte before the checksum. For +255: header and command bytes with mode
            ' '0' fold to 5, the digits 48,48,70,70 bring it back to 5, and ETX 3 gives a checksum
            ' of 6.
            buffer(13) = buffer(0) Xor buffer(1) Xor buffer(2) Xor buffer(3) Xor buffer(4) Xor buffer(5) Xor buffer(6) Xor buffer(7) Xor buffer(8) Xor buffer(9) Xor buffer(10) Xor buffer(11) Xor buffer(12) 'checksum
            buffer(14) = 13 'ETB
            '
            SCO.WRITE(buffer)
            '
            Dim dataFromDevice As String
            ' Parses whatever _RXBUFFER currently holds; no READ is issued here, so the text comes
            ' from the most recent read into that buffer.
            dataFromDevice = SCO.RXBUFFERSTRING.TrimEnd(Chr(0))
            '
            SATELLITE(dataFromDevice)

        Catch ex As Exception
            'disattivo
            Dispose()
            ' Unlike SCANNING, the failure is passed on to the caller after the reader is
            ' disposed.
            Throw
        End Try
    End Sub
    '
    '-------------------------------------------------------------------------------
    Private Function IntegerToHex(valore As Integer) As String
        ' Starts as eight zeros, so the result is always eight characters.
        Dim stringa As String = New String("0"c, 8)
        Try
            ' Int32 formatted as "X" gives at most eight uppercase digits, so the padding count 8
            ' minus the length is never negative; for example, 1000 gives "3E8", padded to
            ' "000003E8". Negative values come out as their eight-digit two's-complement form.
            Dim hexString = valore.ToString("X")
            hexString = New String("0"c, 8 - hexString.Length) + hexString
            stringa = hexString
        Catch ex As Exception
            Throw ex
        End Try
        Return stringa
    End Function
    '
    Private Function BytesToString(buffer() As Byte) As String
        ' Turns each byte into two uppercase hex digits and joins them, for example {1, 171}
        ' becomes "01AB". A Nothing buffer gives an empty string.
        Dim risultato As String = ""
        Try
            If Not IsNothing(buffer) Then
                Dim i As Integer
                Dim Temp As String
                For i = 0 To UBound(buffer)
                    ' Hex drops the leading zero for values below 16, so it is added back to keep
                    ' every byte two characters wide.
                    Temp = Hex(buffer(i))
                    If Temp.Length = 1 Then
                        Temp = "0" & Temp
                    End If
                    risultato = risultato & Temp
                Next i
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return risultato
    End Function
    '
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped first so no tick can reach the port while it closes. CLOSE is
        ' called only while the handle is open, and the reference is dropped last; a second call
        ' finds SCO Nothing and does nothing more than stop the timer again.
        Try
            DISATTIVA()
            If Me.SCO IsNot Nothing AndAlso Me.SCO.ISOPEN Then
                Me.SCO.CLOSE()
            End If

            ' After this any later use of SCO, such as a CARICA_SCARICA call, throws and takes
            ' that method's catch path.
            Me.SCO = Nothing
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '
    '-------------------------------------------------------------------------------
    Partial Private Class SerialCommOBJ
        Implements IDisposable
#Region "Member variables"
        '--------------------------------------------- DECORRENZE -------------------------------
        'Handle della porta di comunicazione
        Private _portHandle As IntPtr
        '--------------------------------------------- INIZIALIZZAZIONE -------------------------------
        'Numero della porta di comunicazione
        Private _portNumber As Integer
        'Baud rate di comunicazione
        Private _baudRate As Integer
        'Bit di parità
        Private _parity As DataParity
        'Numero di bit trasmessi
        Private _dataBit As Integer
        'Bit di stop
        Private _stopBit As DataStopBit
        'Dimensione buffer in input
        Private _bufferInputSize As Integer
        'Dimensione buffer in output
        Private _bufferOutputSize As Integer
        '---------------------------------------------------------------------------------------------------------
        'ReadIntervalTimeout:    Massimo tempo consentito tra l’arrivo di due caratteri consecutivi (milliseconds). 
        'ReadTotalTimeoutMultiplier:    Intervallo di tempo per il quale il chiamante intende aspettare (per ogni carattere richiesto) fino al completamento dell’operazione di lettura. Tale tempo è indicato in milliseconds. 
        'ReadTotalTimeoutConstant:    Multiplier usato per calcolare il totale timeout per operazioni di lettura. Per ogni operazione di lettura, questo valore è moltiplicato per il numero caratteri richiesto. 
        'WriteTotalTimeoutMultiplier:    Multiplier usato per calcolare il totale timeout per operazioni di scrittura. Per ogni operazione di scrittura, questo valore è moltiplicato per il numero caratteri richiesto. 
        'WriteTotalTimeoutConstant:    Intervallo di tempo per il quale il chiamante intende aspettare (indipendentemente dal numero caratteri richiesti) fino al completamento dell’operazione di scrittura. Tale tempo è indicato in milliseconds. 
#Region "Control Timeout"
        ''' <summary>
        ''' Comm timeout values, assigned only in IMPOSTATIMEOUT. READ uses the read total constant
        ''' as its wait limit in milliseconds for a pending read.
        ''' </summary>
        Private _CTM_ReadIntervalTimeout As Integer
        Private _CTM_ReadTotalTimeoutMultiplier As Integer
        Private _CTM_ReadTotalTimeoutConstant As Integer
        Private _CTM_WriteTotalTimeoutMultiplier As Integer
        Private _CTM_WriteTotalTimeoutConstant As Integer
#End Region
        ''' <summary>
        ''' When True, OPEN sets the two XON/XOFF flow-control bits in the DCB flag word.
        ''' </summary>
        Private _XonXoff_attivo As Boolean
#End Region

#Region "Buffering"
        'Livello di soglia del buffer di input, è il numero di bytes da trasferire dalla coda SERIALCOMM
        Private _RXBUFFERThreshold As Integer
        'Buffer di input per la comunicazione SERIALCOMM
        Private _RXBUFFER() As Byte
#End Region

#Region "Overlapped IO"
        'Attivazione modalità OVERLAPPED
        Private _OVERLAPPED_mode As Boolean
        'Struttura Overlapped per la scrittura sulla porta di comunicazione
        Private _OVL_W As OVERLAPPED
        'Struttura Overlapped per la lettura dalla porta di comunicazione
        Private _OVL_R As OVERLAPPED
        'Struttura Overlapped per gli eventi sulla porta di comunicazione
        Private _OVL_E As OVERLAPPED
#End Region

#Region "Thread e SyncroObj"
        'Abilitazione gestione eventi sulla porta di comunicazione
        Private _eventiAbilitati As Boolean
        'Thread interno per la gesione degli eventi
        Private _eventiThread As Thread
        'Mashera per gli eventi da monitorare
        Private _eventiMaschera As SerialCommOBJ.EventMasks
#End Region

#Region "DISPOSIZIONE"
        '-------------------------------------------------------------------------------
        'Flag di dispose degli oggetti (nessun errore)
        Private _objDisposed As Boolean
#End Region

#Region "Costanti Win32 API"
        ''' <summary>
        ''' Win32 values: the PURGE flags back the PurgeBuffers enum, and the access and creation
        ''' values are passed to CreateFile in OPEN.
        ''' </summary>
        Const PURGE_RXABORT As Integer = &H2
        Const PURGE_RXCLEAR As Integer = &H8
        Const PURGE_TXABORT As Integer = &H1
        Const PURGE_TXCLEAR As Integer = &H4
        Const GENERIC_READ As Integer = &H80000000
        Const GENERIC_WRITE As Integer = &H40000000
        Const OPEN_EXISTING As Integer = &H3
        Const INVALID_HANDLE_VALUE As Integer = -1
        Const IO_BUFFER_SIZE As Integer = 1024
        Const FILE_FLAG_OVERLAPPED As Integer = &H40000000
        Const ERROR_IO_PENDING As Integer = 997&
        Const WAIT_OBJECT_0 As Integer = 0&
        Const ERROR_IO_INCOMPLETE As Integer = 996&
        Const WAIT_TIMEOUT As Integer = 258&
        Const INFINITE As Integer = &HFFFFFFFF
#End Region


        '--------------------------------------------------------------------------------------------------------
        'PARITY INFO (Win32 API)
        'NONE : No parity bit is used.
        'ODD  : Odd parity. The total number of one-bits in the data-frame (data byte and parity bit together) 
        'must be an odd number.For example, if the data byte is 11000010b, the total number of one-bits is 
        'three. Therefore, the parity bit must be 0.
        'EVEN : Even parity. The total number of one-bits in the data-frame (data byte and parity bit together) 
        'must be an even number. For example, if the data byte is 11000010b, the total number of one-bits is 
        'three. Therefore, the parity bit must be 1.
        'MARK : Mark parity. The parity bit always is 1.
        'SPACE : Space parity. The parity bit always is 0.
        'PA-64: presente solo nell’implementazione di Windows CE.
        Public Enum DataParity
            ''' <summary>
            ''' The numeric values also index the letter string "NOEM" in OPEN, so the order must
            ''' stay None, Odd, Even, Mark (0 is N, 2 is E).
            ''' </summary>
            Parity_None = 0   'No parity
            Parity_Odd = 1    'Odd parity
            Parity_Even = 2   'Even parity
            Parity_Mark = 3   'Parity is always 1
        End Enum

        'StopBit bit info
        'ONESTOPBIT   The number of stop bits is 1.
        'ONE5STOPBITS The number of stop bits is 1.5.
        'TWOSTOPBITS  The number of stop bits is 2.
        Public Enum DataStopBit
            ''' <summary>
            ''' The value is written as-is after "stop=" in the string passed to BuildCommDCB, so 1
            ''' and 2 map directly to one and two stop bits.
            ''' </summary>
            StopBit_1 = 1
            StopBit_2 = 2
        End Enum
        '--------------------------------------------------------------------------------------------------------

#Region "Property Sub e Function"
        ''' <summary>
        ''' PORTA and the other settings below only store the value; they take effect on the next
        ''' parameterless OPEN call.
        ''' </summary>
        Public Property PORTA() As Integer
            Get
                Return _portNumber
            End Get
            Set(ByVal Value As Integer)
                'La porta deve essere chiusa
                _portNumber = Value
            End Set
        End Property

        Public Property BAUDRATE() As Integer
            Get
                Return _baudRate
            End Get
            Set(ByVal Value As Integer)
                'La porta deve essere chiusa
                _baudRate = Value
            End Set
        End Property

        Public Property PARITA() As DataParity
            Get
                Return _parity
            End Get
            Set(ByVal Value As DataParity)
                'La porta deve essere chiusa
                _parity = Value
            End Set
        End Property

        Public Property DATABIT() As Integer
            Get
                Return _dataBit
            End Get
            Set(ByVal Value As Integer)
                'La porta deve essere chiusa
                _dataBit = Value
            End Set
        End Property

        Public Property STOPBIT() As DataStopBit
            Get
                Return _stopBit
            End Get
            Set(ByVal Value As DataStopBit)
                'La porta deve essere chiusa
                _stopBit = Value
            End Set
        End Property

        Public Property BUFFERINPUTSIZE() As Integer
            Get
                Return _bufferInputSize
            End Get
            Set(ByVal Value As Integer)
                'La porta deve essere chiusa
                _bufferInputSize = Value
            End Set
        End Property

        Public Property BUFFEROUTPUTSIZE() As Integer
            Get
                Return _bufferOutputSize
            End Get
            Set(ByVal Value As Integer)
                'La porta deve essere chiusa
                _bufferOutputSize = Value
            End Set
        End Property

        ''' <summary>
        ''' These read-only views report what IMPOSTATIMEOUT last stored, whether or not the port
        ''' was open when it ran.
        ''' </summary>
        Public ReadOnly Property CTM_ReadIntervalTimeout() As Integer
            Get
                Return _CTM_ReadIntervalTimeout
            End Get
        End Property

        Public ReadOnly Property CTM_ReadTotalTimeoutMultiplier() As Integer
            Get
                Return _CTM_ReadTotalTimeoutMultiplier
            End Get
        End Property

        Public ReadOnly Property CTM_ReadTotalTimeoutConstant() As Integer
            Get
                Return _CTM_ReadTotalTimeoutConstant
            End Get
        End Property

        Public ReadOnly Property CTM_WriteTotalTimeoutMultiplier() As Integer
            Get
                Return _CTM_WriteTotalTimeoutMultiplier
            End Get
        End Property

        Public ReadOnly Property CTM_WriteTotalTimeoutConstant() As Integer
            Get
                Return _CTM_WriteTotalTimeoutConstant
            End Get
        End Property

        ''' <summary>
        ''' Raises or drops RTS through EscapeCommFunction; with the port closed the assignment is
        ''' ignored without error.
        ''' </summary>
        Public WriteOnly Property RTS() As Boolean
            Set(ByVal Value As Boolean)
                If (_portHandle.ToInt32() > 0) Then
                    If Value Then
                        EscapeCommFunction(_portHandle, Lines.SetRts)
                    Else
                        EscapeCommFunction(_portHandle, Lines.ClearRts)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as RTS for the DTR line, using the Lines codes for set and clear.
        ''' </summary>
        Public WriteOnly Property DTR() As Boolean
            Set(ByVal Value As Boolean)
                If (_portHandle.ToInt32() > 0) Then
                    If Value Then
                        EscapeCommFunction(_portHandle, Lines.SetDtr)
                    Else
                        EscapeCommFunction(_portHandle, Lines.ClearDtr)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Read only by OPEN when it creates the handle, so changing it affects the port only after
        ''' it is reopened.
        ''' </summary>
        Public Property MODEOVERLAPPED() As Boolean
            Get
                Return _OVERLAPPED_mode
            End Get
            Set(ByVal Value As Boolean)
                _OVERLAPPED_mode = Value
            End Set
        End Property

        ''' <summary>
        ''' Also read only inside OPEN; a change needs a reopen to reach the driver.
        ''' </summary>
        Public Property MODEXONXOFF() As Boolean
            Get
                Return _XonXoff_attivo
            End Get
            Set(ByVal value As Boolean)
                _XonXoff_attivo = value
            End Set
        End Property

        ''' <summary>
        ''' A handle is treated as open only when it is positive; both zero and the -1
        ''' invalid-handle value report closed.
        ''' </summary>
        Public ReadOnly Property ISOPEN() As Boolean
            Get
                ISOPEN = (_portHandle.ToInt32() > 0)
            End Get
        End Property

        ''' <summary>
        ''' ANDs the live modem status with the requested bit; any nonzero result is True. For
        ''' example, asking for ClearToSendOn (&amp;H10) when the status is &amp;H30 gives &amp;H10,
        ''' which is True. It throws when the port is closed.
        ''' </summary>
        Public Function CHECKLINESTATUS(ByVal linea As ModemStatusBits) As Boolean
            Try
                CHECKLINESTATUS = Convert.ToBoolean(CInt(MODEMSTATUS And linea))
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Throws instead of returning a default when the port is closed or the Win32 call fails,
        ''' so callers never see a stale status.
        ''' </summary>
        Public ReadOnly Property MODEMSTATUS() As ModemStatusBits
            Get
                Dim statoSeriale As Integer
                If (_portHandle.ToInt32() <= 0) Then
                    Throw New Exception("Porta di comunicazione chiusa")
                End If
                If Not GetCommModemStatus(_portHandle, statoSeriale) Then
                    Throw New Exception("Recupero stato linee non riuscito")
                End If

                Return CType(statoSeriale, ModemStatusBits)
            End Get
        End Property

        ''' <summary>
        ''' Number of bytes the event thread accumulates before raising CommEvent; at 0 or below,
        ''' every successful read raises it.
        ''' </summary>
        Public Property RXBUFFERThreshold() As Integer
            Get
                Return _RXBUFFERThreshold
            End Get
            Set(ByVal value As Integer)
                _RXBUFFERThreshold = value
            End Set
        End Property

        ''' <summary>
        ''' ClearCommError fills COMSTAT, and cbInQue is the count of bytes waiting in the driver
        ''' input queue; the call also resets the port's error state. A closed port returns 0.
        ''' </summary>
        Public ReadOnly Property RXBUFFERCount() As Integer
            Get
                Dim lpComStat As COMSTAT
                lpComStat.cbInQue = 0
                Dim lpErr As Integer
                If (_portHandle.ToInt32() > 0) Then
                    Dim ris As Integer = ClearCommError(_portHandle, lpErr, lpComStat)
                    Return lpComStat.cbInQue
                Else
                    Return 0
                End If
            End Get
        End Property

        ''' <summary>
        ''' The PurgeBuffers flags can be combined, for example RXClear Or TxClear; a closed port is
        ''' skipped silently.
        ''' </summary>
        Public Sub PURGEBUFFER(ByVal Mode As PurgeBuffers)
            Try
                If (_portHandle.ToInt32() > 0) Then
                    PurgeComm(_portHandle, Mode)
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Discards any bytes waiting in the receive queue, the same as PURGEBUFFER with RXClear
        ''' alone.
        ''' </summary>
        Public Sub CLEARINPUTBUFFER()
            Try
                If (_portHandle.ToInt32() > 0) Then
                    PurgeComm(_portHandle, PurgeBuffers.RXClear)
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
#End Region


        '------------------------------------------------------------------------------------------
        '------------------------- METODI PRIVATI -------------------------------------------------
        Private Sub IMPOSTATIMEOUT(ReadIntervalTimeout As Integer, ReadTotalTimeoutMultiplier As Integer, ReadTotalTimeoutConstant As Integer, WriteTotalTimeoutMultiplier As Integer, WriteTotalTimeoutConstant As Integer)
            ' Stores the values first so a later OPEN reapplies them. The Win32 structure is sent
            ' only when a handle exists, and the SetCommTimeouts result is not checked.
            Try
                'imposto timeout
                _CTM_ReadIntervalTimeout = ReadIntervalTimeout
                _CTM_ReadTotalTimeoutMultiplier = ReadTotalTimeoutMultiplier
                _CTM_ReadTotalTimeoutConstant = ReadTotalTimeoutConstant
                _CTM_WriteTotalTimeoutMultiplier = WriteTotalTimeoutMultiplier
                _CTM_WriteTotalTimeoutConstant = WriteTotalTimeoutConstant
                If (_portHandle.ToInt32() > 0) Then
                    Dim timeout As COMMTIMEOUTS
                    timeout.ReadIntervalTimeout = _CTM_ReadIntervalTimeout
                    timeout.ReadTotalTimeoutMultiplier = _CTM_ReadTotalTimeoutMultiplier
                    timeout.ReadTotalTimeoutConstant = _CTM_ReadTotalTimeoutConstant
                    timeout.WriteTotalTimeoutMultiplier = _CTM_WriteTotalTimeoutMultiplier
                    timeout.WriteTotalTimeoutConstant = _CTM_WriteTotalTimeoutConstant
                    SetCommTimeouts(_portHandle, timeout)
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        '
        Public Sub SETBREAK()
            ' SETBREAK holds the line in break state until CLEARBREAK; on API failure
            ' Win32Exception takes its message from the last Win32 error.
            If (_portHandle.ToInt32() > 0) Then
                If Not SetCommBreak(_portHandle) Then
                    Throw New Win32Exception()
                End If
            End If
        End Sub
        '
        Public Sub CLEARBREAK()
            If (_portHandle.ToInt32() > 0) Then
                If Not ClearCommBreak(_portHandle) Then
                    Throw New Win32Exception()
                End If
            End If
        End Sub
        '
        '--------------------------------------------------------------------------------------------------------
        Public Shared Function PORTADISPONIBILE(ByVal numeroPorta As Integer) As Boolean
            ' Shared, so it can be called without opening anything. It asks Windows for the
            ' default configuration of "COMn", and success is taken as the port existing. Numbers
            ' of zero or less return False without calling the API.
            PORTADISPONIBILE = False
            Dim CC As COMMCONFIG
            Try
                If (numeroPorta > 0) Then
                    Dim size As Integer = Marshal.SizeOf(CC)
                    ' The API requires dwSize to hold the structure size before the call, and the
                    ' same size is passed by reference as the buffer length.
                    CC.dwSize = size
                    PORTADISPONIBILE = GetDefaultCommConfig("COM" & numeroPorta.ToString(), CC, size)
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        '
        Public Sub OPEN(ByVal numeroPorta As Integer, ByVal baudRate As Integer, ByVal parita As DataParity, ByVal bitDati As Integer, ByVal bitStop As DataStopBit, ByVal inputBuffer As Integer, ByVal outputBuffer As Integer)
            ' Stores every setting and then defers to the parameterless OPEN, so both overloads
            ' share one configuration path.
            Try
                _portNumber = numeroPorta
                _baudRate = baudRate
                _parity = parita
                _dataBit = bitDati
                _stopBit = bitStop
                _bufferInputSize = inputBuffer
                _bufferOutputSize = outputBuffer
                OPEN()
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        '
        Public Sub OPEN()
            ' Order matters: create the handle, read the current DCB, overlay the
            ' baud/parity/data/stop string, force parity and the flow-control flags, apply the
            ' state, then apply timeouts and restart the event thread if it was enabled before.
            Try
                'Periferica collegata sulla porta seriale
                If _portNumber > 0 Then
                    'Apertura porta di comunicazione
                    _portHandle = CreateFile("\\.\COM" + _portNumber.ToString(), GENERIC_READ Or GENERIC_WRITE, 0, Nothing, OPEN_EXISTING, IIf(_OVERLAPPED_mode, FILE_FLAG_OVERLAPPED, 0), Nothing)
                    If (_portHandle.ToInt32() > 0) Then
                        'Set della configurazione di comunicazione
                        Dim DCB_comm As DCB
                        Dim ris As Integer
                        ' Starting from the current state keeps any DCB fields that BuildCommDCB
                        ' does not set.
                        ris = GetCommState(_portHandle, DCB_comm)
                        Dim strComm As String
                        'Parametri di configurazione
                        Dim tipoParita As String
                        tipoParita = "NOEM"
                        ' Picks the parity letter by enum value, so Parity_None gives "N" and
                        ' Parity_Even gives "E". With the constructor's arguments the string
                        ' becomes "baud=19200 parity=N data=8 stop=1".
                        tipoParita = tipoParita.Substring(_parity, 1)
                        strComm = String.Format("baud={0} parity={1} data={2} stop={3}", _baudRate, tipoParita, _dataBit, CInt(_stopBit))
                        ris = BuildCommDCB(strComm, DCB_comm)
                        DCB_comm.Parity = _parity
                        ' The whole flag word is overwritten: &H300 sets only the two XON/XOFF
                        ' bits, and &H0 clears every flag.
                        DCB_comm.Bits1 = IIf(_XonXoff_attivo, &H300, &H0)
                        ris = SetCommState(_portHandle, DCB_comm)
                        ' Only the SetCommState result is checked; the port is considered
                        ' configured once this call succeeds.
                        If (ris = 0) Then
                            Throw New Exception("Settaggio porta non riuscito")
                        End If
                        'Timeout
                        IMPOSTATIMEOUT(_CTM_ReadIntervalTimeout, _CTM_ReadTotalTimeoutMultiplier, _CTM_ReadTotalTimeoutConstant, _CTM_WriteTotalTimeoutMultiplier, _CTM_WriteTotalTimeoutConstant)
                        'Abilitazione gestione eventi
                        If _eventiAbilitati Then
                            ' Restarts the watcher only when events were already enabled before
                            ' this open, for example when the port is reopened.
                            ABILITAEVENTI()
                        End If
                    Else
                        Throw New Exception("Apertura porta COM" + _portNumber.ToString() + " non riuscita")
                    End If
                Else
                    Throw New Exception("Numero porta non valido")
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        '
#Region "Metodi IO Seriale SERIALCOMM"
        Public Sub WRITESTRING(ByVal stringaDati As String)
            Try
                ' Code page 1252 gives one byte per character; characters outside that page are
                ' replaced during encoding.
                Dim ASCIIEncoder As Encoding = Encoding.GetEncoding(1252)
                Dim bufferScrittura() As Byte
                bufferScrittura = ASCIIEncoder.GetBytes(stringaDati)
                WRITE(bufferScrittura)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        '
        Public Sub WRITE(ByVal bufferDati() As Byte)
            ' The OVERLAPPED is reset on every call so no event handle from a previous write is
            ' reused.
            _OVL_W = Nothing
            Dim gch_W As GCHandle
            Dim bytesScritti, ris As Integer
            Try
                If (_portHandle.ToInt32() <= 0) Then
                    Throw New Exception("Porta di comunicazione chiusa")
                End If
                Try
                    gch_W = GCHandle.Alloc(_OVL_W, GCHandleType.Pinned)
                    'Creazione evento da associare alla struttura OVERLAPPED
                    _OVL_W.hEvent = CreateEvent(Nothing, Convert.ToInt32(True), Convert.ToInt32(False), vbNullString)
                    If (_OVL_W.hEvent.ToInt32() = 0) Then
                        Throw New Exception("Errore di creazione evento per OVERLAPPED WRITING")
                    End If
                    ' A nonzero result means the write finished at once and no byte count is
                    ' checked. A zero result with ERROR_IO_PENDING waits for completion and then
                    ' checks that every byte was written. Any other error throws.
                    ris = WriteFile(_portHandle, bufferDati, bufferDati.Length, 0, _OVL_W)
                    If (ris = 0) Then
                        'Gestione scrittura fallita
                        Dim errore As Integer = Marshal.GetLastWin32Error()
                        If (errore <> ERROR_IO_PENDING) Then
                            Throw New Exception("Errore di scrittura")
                        Else
                            'Normale accodamento della richiesta in OVERLAPPED mode
                            If (GetOverlappedResult(_portHandle, _OVL_W, bytesScritti, Convert.ToInt32(True)) = 0) Then
                                Throw New Exception("Scrittura appesa")
                            End If
                            'Scrittura riusita, verifica bytes scritti
                            If bytesScritti <> bufferDati.Length Then
                                Throw New Exception(("Scrittura parziale - Bytes scritti " + bytesScritti.ToString()) + (" su " + bufferDati.Length.ToString()))
                            End If
                        End If
                    End If
                Finally
                    'Pulizia struttura OVERLAPPED allocata nel processo di scrittura
                    CloseHandle(_OVL_W.hEvent)
                    If gch_W.IsAllocated Then
                        gch_W.Free()
                    End If
                End Try
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        '
        Public Function READ(ByVal bytesDaLeggere As Integer) As Integer
            ' Returns the number of bytes read. The data itself is left in _RXBUFFER, which
            ' callers reach through RXBUFFER or RXBUFFERSTRING; the callers in this class discard
            ' the count.
            Dim gch_R As GCHandle
            Dim bytesLetti, ris, bytesTrasferiti As Integer
            bytesTrasferiti = 0
            ' A count of 0 means "use _bufferOutputSize", set by OPEN or through the
            ' BUFFEROUTPUTSIZE property.
            If (bytesDaLeggere = 0) Then
                bytesDaLeggere = _bufferOutputSize
            End If
            _OVL_R = Nothing
            Try
                If (_portHandle.ToInt32() <= 0) Then
                    Throw New Exception("Porta di comunicazione chiusa")
                End If
                Try
                    gch_R = GCHandle.Alloc(_OVL_R, GCHandleType.Pinned)
                    'Creazione evento da associare alla struttura OVERLAPPED
                    _OVL_R.hEvent = CreateEvent(Nothing, Convert.ToInt32(True), Convert.ToInt32(False), vbNullString)
                    If (_OVL_R.hEvent.ToInt32() = 0) Then
                        Throw New Exception("Errore di creazione evento per OVERLAPPED READING")
                    End If
                    ' The buffer is resized to exactly the requested length before each read, so
                    ' bytes beyond what the driver delivers remain zero.
                    ReDim _RXBUFFER(bytesDaLeggere - 1)
                    ris = ReadFile(_portHandle, _RXBUFFER, bytesDaLeggere, bytesLetti, _OVL_R)
                    If (ris = 0) Then
                        'Gestione lettura fallita
                        Dim errore As Integer = Marshal.GetLastWin32Error()
                        If (errore <> ERROR_IO_PENDING) Then
                            Throw New Exception("Errore di lettura")
                        Else
                            'Normale accodamento della richiesta in OVERLAPPED mode, attende completamento atteso per ReadTotalTimeoutConstant
                            ris = WaitForSingleObject(_OVL_R.hEvent, _CTM_ReadTotalTimeoutConstant)
                            Select Case ris
                                Case WAIT_OBJECT_0
                                    If (GetOverlappedResult(_portHandle, _OVL_R, bytesLetti, Convert.ToInt32(False)) = 0) Then
                                        Throw New Exception("Lettura pendente")
                                    Else
                                        bytesTrasferiti = bytesLetti
                                    End If
                                Case WAIT_TIMEOUT
                                    'Impossibile leggere quanto richiesto entro il timeout imposto
                                    Throw New Exception("TIMEOUT di lettura")
                                Case Else
                                    Throw New Exception("Errore di lettura")
                            End Select
                        End If
                    Else
                        'Lettura terminata immediatamente
                        bytesTrasferiti = bytesLetti
                    End If
                Finally
                    'Pulizia struttura OVERLAPPED allocata nel lettura
                    CloseHandle(_OVL_R.hEvent)
                    If gch_R.IsAllocated Then
                        gch_R.Free()
                    End If
                End Try
            Catch ex As Exception
                Throw ex
            End Try
            READ = bytesTrasferiti
        End Function
        '
        Public ReadOnly Property RXBUFFER() As Byte()
            Get
                ' Returns the field's array itself, which READ and the event thread each replace
                ' with a new array on every read.
                Return _RXBUFFER
            End Get
        End Property
        '
        Public ReadOnly Property RXBUFFERSTRING() As String
            Get
                ' Decodes the whole array, including any zero padding at the end, so callers trim
                ' trailing NULs themselves; with no read yet it returns an empty string.
                Dim ASCIIEncoder As Encoding = Encoding.GetEncoding(1252)
                If RXBUFFER IsNot Nothing Then
                    Return ASCIIEncoder.GetString(RXBUFFER)
                Else
                    Return ""
                End If
            End Get
        End Property
#End Region
        '
        '
#Region "Metodi Gestione Eventi IO SERIALCOMM"
        Public Sub ABILITAEVENTI()
            ' The port must be open. At most one watcher thread runs at a time, and as a
            ' background thread it does not keep the process alive.
            If (_portHandle.ToInt32() <= 0) Then
                Throw New Exception("Porta di comunicazione chiusa")
            End If
            If _eventiThread Is Nothing Then
                _eventiAbilitati = True
                'Avvio guardiano eventi SERIALCOMM
                _eventiThread = New Thread(New ThreadStart(AddressOf GUARDIAEVENTI))
                _eventiThread.IsBackground = True
                _eventiThread.Start()
            End If
        End Sub

        Public Sub DISABILITAEVENTI()
            ' The flag is cleared under the lock, and then the watcher's event is signalled so its
            ' infinite wait returns, sees the flag cleared and leaves the loop. Clearing the
            ' thread reference lets a later ABILITAEVENTI start a new watcher.
            If _eventiAbilitati Then
                SyncLock Me
                    _eventiAbilitati = False
                End SyncLock
                'Disattivazione guardaino eventi, Thread() chiuso manualmente
                If (_OVL_E.hEvent.ToInt32() <> 0) Then
                    SetEvent(_OVL_E.hEvent)
                End If
                _eventiThread = Nothing
            End If
        End Sub

        Private Sub GUARDIAEVENTI()
            ' Holds bytes across reads until the threshold is reached, so one CommEvent can cover
            ' several driver notifications.
            Dim coda_protetta As System.Collections.ArrayList = New Collections.ArrayList()
            Dim gch_E As GCHandle
            Dim bytes_letti, bytes_in_coda, ris, bytes_trasferiti As Integer
            Dim comerr As COMSTAT
            _OVL_E = Nothing
            gch_E = GCHandle.Alloc(_OVL_E, GCHandleType.Pinned)
            'Creazione evento da associare alla struttura OVERLAPPED
            _OVL_E.hEvent = CreateEvent(Nothing, Convert.ToInt32(True), Convert.ToInt32(False), vbNullString)
            If (_OVL_E.hEvent.ToInt32() = 0) Then
                Throw New Exception("Errore di creazione evento per OVERLAPPED EVENT")
            End If
            'Settaggio maschera eventi
            ris = SetCommMask(_portHandle, _eventiMaschera)
            While _eventiAbilitati
                ris = WaitCommEvent(_portHandle, _eventiMaschera, _OVL_E)
                ' Waits with no timeout; the loop resumes only when a comm event completes or
                ' DISABILITAEVENTI signals the same event.
                ris = WaitForSingleObject(_OVL_E.hEvent, -1)
                Select Case ris
                    Case WAIT_OBJECT_0
                        'Evento occorso sulla porta di comunicazione
                        If (Not _eventiAbilitati) Then
                            Exit While
                        End If
                        If (_eventiMaschera And EventMasks.RxChar) > 0 Then
                            ' Reads the error code and the queue count in one call; data is read
                            ' only when the error code is 0.
                            ris = ClearCommError(_portHandle, bytes_in_coda, comerr)
                            'Lettura dati se non ci sono errori di coda
                            If (bytes_in_coda = 0) Then
                                'Procedura di lettura da SERIALCOMM Event
                                Dim overlap_times As New OVERLAPPED
                                Dim gch_Stimes As GCHandle
                                gch_Stimes = GCHandle.Alloc(overlap_times, GCHandleType.Pinned)
                                ' Sized to the number of bytes the driver reports waiting, so this
                                ' read requests exactly what is queued.
                                ReDim _RXBUFFER(comerr.cbInQue - 1)
                                ris = ReadFile(_portHandle, _RXBUFFER, comerr.cbInQue, bytes_letti, overlap_times)
                                If ((ris > 0) And (bytes_letti > 0)) Then
                                    If bytes_trasferiti < _RXBUFFERThreshold Then
                                        coda_protetta.AddRange(_RXBUFFER)
                                        bytes_trasferiti = bytes_trasferiti + bytes_letti
                                    End If
                                    ' With a threshold of 10, a read of 4 bytes is kept and
                                    ' nothing is raised; a following read of 7 brings the total to
                                    ' 11, so an 11-byte buffer is built and CommEvent fires.
                                    If (bytes_trasferiti >= _RXBUFFERThreshold) Then
                                        ReDim _RXBUFFER(bytes_trasferiti - 1)
                                        coda_protetta.CopyTo(_RXBUFFER)
                                        Try
                                            'Evento di notifica COMMEVENT
                                            OnCommEventReceived(Me, _eventiMaschera)
                                        Finally
                                            ' Reset in Finally so an exception in a handler still
                                            ' starts the next accumulation from empty.
                                            bytes_trasferiti = 0
                                            coda_protetta.Clear()
                                        End Try
                                    End If
                                End If
                                'Pulizia struttura temporanea
                                If gch_Stimes.IsAllocated Then
                                    gch_Stimes.Free()
                                End If
                            End If
                        End If
                    ' Any wait result other than a signal ends the thread with an exception
                    ' carrying the last Win32 error message.
                    Case Else
                        'Errore di gestione evento
                        Throw New Exception(New Win32Exception().Message)
                End Select
            End While
            ' The handle is closed and zeroed after the loop, so the nonzero test in
            ' DISABILITAEVENTI skips signalling a handle that no longer exists.
            CloseHandle(_OVL_E.hEvent)
            _OVL_E.hEvent = IntPtr.Zero
            'Pulizia struttura OVERLAPPED allocata nel guardiano eventi
            If gch_E.IsAllocated Then
                gch_E.Free()
            End If
            _OVL_E = Nothing
        End Sub
        '
        'Gestore dell’evento COMMEVENT richiesto
        Public Delegate Sub CommEventHandler(ByVal source As SerialCommOBJ, ByVal mask As EventMasks)

        ''' <summary>
        ''' Raised only from the watcher thread through OnCommEventReceived; by the time it fires,
        ''' RXBUFFER holds the accumulated bytes.
        ''' </summary>
        Public Event CommEvent As CommEventHandler

        ''' <summary>
        ''' CommEventEvent is the hidden delegate field Visual Basic creates for the CommEvent
        ''' event, so reading it first lets the method skip the call when no handler is attached.
        ''' </summary>
        Protected Sub OnCommEventReceived(ByVal source As SerialCommOBJ, ByVal mask As EventMasks)
            Dim handler As CommEventHandler = CommEventEvent
            If Not handler Is Nothing Then
                Dim target As ISynchronizeInvoke = Nothing
                Try
                    ' If the handler's target object implements ISynchronizeInvoke, as Windows
                    ' Forms controls do, Invoke runs the handler on that object's thread and
                    ' blocks the watcher until it returns. Otherwise the handler runs directly on
                    ' the watcher thread.
                    target = CType(handler.Target, ISynchronizeInvoke)
                Catch
                End Try
                If Not target Is Nothing Then
                    target.Invoke(handler, New Object() {source, mask})
                Else
                    handler(source, mask)
                End If
            End If
        End Sub
#End Region
        '
        '
        '--------------------------- DISPOSIZIONE -------------------------

        Private Enum Lines
            ''' <summary>
            ''' Function codes passed to EscapeCommFunction; the RTS and DTR properties use the set
            ''' and clear pairs.
            ''' </summary>
            SetRts = 3
            ClearRts = 4
            SetDtr = 5
            ClearDtr = 6
            ResetDev = 7
            SetBreak = 8
            ClearBreak = 9
        End Enum

        ''' <summary>
        ''' Bits returned by GetCommModemStatus; CHECKLINESTATUS tests one of them against the live
        ''' value.
        ''' </summary>
        <Flags()> Public Enum ModemStatusBits
            ClearToSendOn = &H10
            DataSetReadyOn = &H20
            RingIndicatorOn = &H40
            CarrierDetect = &H80
        End Enum

        ''' <summary>
        ''' Flags for SetCommMask and WaitCommEvent; GUARDIAEVENTI acts only when RxChar is among
        ''' the reported events.
        ''' </summary>
        <Flags()> Public Enum EventMasks
            RxChar = &H1                'Qualunque carattere è posizionato nell’input buffer.
            RXFlag = &H2                'Carattere EventChar è ricevuto ed messo nel ricevitore del buffer di input.
            TxBufferEmpty = &H4         'L’ultimo carattere è nel trasmettitore del buffer di output.
            ClearToSend = &H8           'Modifiche del segnale CTS (Clear To Send).
            DataSetReady = &H10         'Modifica il segnale DSR (Data Set Ready).
            CarrierDetect = &H20        'Modifica il rivelatore di portadante
            Break = &H40                'Criterio di break rivelato.
            StatusError = &H80          'Stato di errore di una linea
            Ring = &H100                'E’rilevato un segnale di ring.
        End Enum

        ''' <summary>
        ''' Field order and size must match the Win32 structure, since it is passed by reference to
        ''' SetCommTimeouts.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, Pack:=1)> Private Structure COMMTIMEOUTS
            'ReadIntervalTimeout:    Massimo tempo consentito tra l’arrivo di due caratteri consecutivi (milliseconds). 
            'ReadTotalTimeoutMultiplier:    Intervallo di tempo per il quale il chiamante intende aspettare (per ogni carattere richiesto) fino al completamento dell’operazione di lettura. Tale tempo è indicato in millisecondi. 
            'ReadTotalTimeoutConstant:    Multiplier usato per calcolare il totale timeout per operazioni di lettura. Per ogni operazione di lettura, questo valore è moltiplicato per il numero caratteri richiesto. 
            'WriteTotalTimeoutMultiplier:    Multiplier usato per calcolare il totale timeout per operazioni di scrittura. Per ogni operazione di scrittura, questo valore è moltiplicato per il numero caratteri richiesto. 
            'WriteTotalTimeoutConstant:    Intervallo di tempo per il quale il chiamante intende aspettare (indipendentemente dal numero caratteri richiesti) fino al completamento dell’operazione di scrittura. Tale tempo è indicato in milliseconds. 
            Public ReadIntervalTimeout As Integer
            Public ReadTotalTimeoutMultiplier As Integer
            Public ReadTotalTimeoutConstant As Integer
            Public WriteTotalTimeoutMultiplier As Integer
            Public WriteTotalTimeoutConstant As Integer
        End Structure

        ''' <summary>
        ''' Built from the PURGE constants so the members can be combined and passed straight to
        ''' PurgeComm.
        ''' </summary>
        <Flags()> Public Enum PurgeBuffers
            TxAbort = PURGE_TXABORT
            RXAbort = PURGE_RXABORT
            TxClear = PURGE_TXCLEAR
            RXClear = PURGE_RXCLEAR
        End Enum

        ''' <summary>
        ''' The first field packs the status flag bits; cbInQue and cbOutQue are the byte counts
        ''' waiting in the driver queues.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, Pack:=1)> Private Structure COMSTAT
            Public fBitFields As Integer
            Public cbInQue As Integer
            Public cbOutQue As Integer
        End Structure

        ''' <summary>
        ''' Layout mirrors the Win32 DCB that GetCommState, BuildCommDCB and SetCommState fill by
        ''' reference; Bits1 is the packed flag word that OPEN overwrites.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, Pack:=1)> Private Structure DCB
            Public DCBlength As Integer
            Public BaudRate As Integer
            Public Bits1 As Integer
            Public wReserved As Short
            Public XonLim As Short
            Public XoffLim As Short
            Public ByteSize As Byte
            Public Parity As Byte
            Public StopBits As Byte
            Public XonChar As Char
            Public XoffChar As Char
            Public ErrorChar As Char
            Public EofChar As Char
            Public EvtChar As Char
            Public wReserved2 As Short
        End Structure

        ''' <summary>
        ''' Used only by PORTADISPONIBILE, which sets dwSize from the marshalled size before the
        ''' call.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, Pack:=8)> _
        Private Structure COMMCONFIG
            Public dwSize As Integer
            Public wVersion As Short
            Public wReserved As Short
            Public dcbx As DCB
            Public dwProviderSubType As Integer
            Public dwProviderOffset As Integer
            Public dwProviderSize As Integer
            Public wcProviderData As Short
        End Structure

        ''' <summary>
        ''' The driver signals hEvent when the operation completes; WRITE, READ and GUARDIAEVENTI
        ''' each create that event themselves.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, Pack:=1)> _
        Public Structure OVERLAPPED
            Public Internal As Integer
            Public InternalHigh As Integer
            Public Offset As Integer
            Public OffsetHigh As Integer

            Public hEvent As IntPtr
        End Structure

        'Struttura DCB SetCommState
        <DllImport("kernel32.dll", SetLastError:=True)> Private Shared Function SetCommState(ByVal hCommDev As IntPtr, ByRef lpDCB As DCB) As Integer
        End Function

        'Struttura DCB GetCommState
        <DllImport("kernel32.dll", SetLastError:=True)> Private Shared Function GetCommState(ByVal hCommDev As IntPtr, ByRef lpDCB As DCB) As Integer
        End Function

        'Struttura DCB BuildCommDCB
        <DllImport("kernel32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> Private Shared Function BuildCommDCB(ByVal lpDef As String, ByRef lpDCB As DCB) As Integer
        End Function

        'Setup della coda COMM
        <DllImport("kernel32.dll", SetLastError:=True)> Private Shared Function SetupComm(ByVal hFile As IntPtr, ByVal dwInQueue As Integer, ByVal dwOutQueue As Integer) As Integer
        End Function

        'Settaggio parametri COMM Timeouts Struttura COMMTimeOuts
        <DllImport("kernel32.dll", SetLastError:=True)> Private Shared Function SetCommTimeouts(ByVal hFile As IntPtr, ByRef lpCommTimeouts As COMMTIMEOUTS) As Integer
        End Function
        'Recupero parametri COMM Timeouts Struttura COMMTimeOuts
        <DllImport("kernel32.dll", SetLastError:=True)> Private Shared Function GetCommTimeouts(ByVal hFile As IntPtr, ByRef lpCommTimeouts As COMMTIMEOUTS) As Integer
        End Function

        'Recupero status porta
        <DllImport("kernel32.dll", SetLastError:=True)> Private Shared Function ClearCommError(ByVal hFile As IntPtr, ByRef lpErrors As Integer, ByRef lpComStat As COMSTAT) As Integer
        End Function

        ' Scansione buffer COMM (purge)
        <DllImport("kernel32.dll", SetLastError:=True)> Private Shared Function PurgeComm(ByVal hFile As IntPtr, ByVal dwFlags As Integer) As Integer
        End Function

        ' Mandatorie per gestione eventi SERIALCOMM
        <DllImport("kernel32.dll", SetLastError:=True)> Private Shared Function EscapeCommFunction(ByVal hFile As IntPtr, ByVal ifunc As Integer) As Boolean
        End Function
        ''' <summary>
        ''' The mask is passed by reference so the call returns the events that occurred,
        ''' overwriting the caller's monitored mask.
        ''' </summary>
        <DllImport("kernel32.dll", SetLastError:=True)> Private Shared Function WaitCommEvent(ByVal hFile As IntPtr, ByRef Mask As EventMasks, ByRef lpOverlap As OVERLAPPED) As Integer
        End Function

        'Scrittura su COMM INFO
        <DllImport("kernel32.dll", SetLastError:=True)> Private Shared Function WriteFile(ByVal hFile As IntPtr, ByVal Buffer() As Byte, ByVal nNumberOfBytesToWrite As Integer, ByRef lpNumberOfBytesWritten As Integer, ByRef lpOverlapped As OVERLAPPED) As Integer
        End Function

        'Lettura da COMM INFO
        <DllImport("kernel32.dll", SetLastError:=True)> Private Shared Function ReadFile(ByVal hFile As IntPtr, <Out()> ByVal Buffer() As Byte, ByVal nNumberOfBytesToRead As Integer, ByRef lpNumberOfBytesRead As Integer, ByRef lpOverlapped As OVERLAPPED) As Integer
        End Function

        'Apertura porta SERIALCOMM
        <DllImport("kernel32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> Private Shared Function CreateFile(ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As Integer, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As IntPtr
        End Function
        'Chiusura porta SERIALCOMM
        <DllImport("kernel32.dll", SetLastError:=True)> Private Shared Function CloseHandle(ByVal hObject As IntPtr) As Boolean
        End Function
        'Recupero status delle linee di comuniazione   
        <DllImport("kernel32.dll", SetLastError:=True)> Public Shared Function GetCommModemStatus(ByVal hFile As IntPtr, ByRef lpModemStatus As Integer) As Boolean
        End Function

        'Evento impostato
        <DllImport("kernel32.dll", SetLastError:=True)> Private Shared Function SetEvent(ByVal hEvent As IntPtr) As Boolean
        End Function

        'Creazione evento
        <DllImport("kernel32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> Private Shared Function CreateEvent(ByVal lpEventAttributes As IntPtr, ByVal bManualReset As Integer, ByVal bInitialState As Integer, ByVal lpName As String) As IntPtr
        End Function

        'WaitForSingleObject Win32API
        <DllImport("kernel32.dll", SetLastError:=True)> Private Shared Function WaitForSingleObject(ByVal hHandle As IntPtr, ByVal dwMilliseconds As Integer) As Integer
        End Function

        ' GetOverlappedResults Win32API
        <DllImport("kernel32.dll", SetLastError:=True)> Private Shared Function GetOverlappedResult(ByVal hFile As IntPtr, ByRef lpOverlapped As OVERLAPPED, ByRef lpNumberOfBytesTransferred As Integer, ByVal bWait As Integer) As Integer
        End Function

        'SetCommMask Win32API
        <DllImport("kernel32.dll", SetLastError:=True)> Private Shared Function SetCommMask(ByVal hFile As IntPtr, ByVal lpEvtMask As Integer) As Integer
        End Function

        'GetDefaultCommConfig Win32API
        <DllImport("kernel32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> Private Shared Function GetDefaultCommConfig(ByVal lpszName As String, ByRef lpCC As COMMCONFIG, ByRef lpdwSize As Integer) As Boolean
        End Function

        'SET BREAK
        <DllImport("kernel32.dll", SetLastError:=True)> Private Shared Function SetCommBreak(ByVal hFile As IntPtr) As Boolean
        End Function

        'Clear BREAK
        <DllImport("kernel32.dll", SetLastError:=True)> Private Shared Function ClearCommBreak(ByVal hFile As IntPtr) As Boolean
        End Function

#Region "IDisposable"
        ''' <summary>
        ''' All settings start at their defaults (port 0, overlapped and XON/XOFF off, zero
        ''' timeouts) until OPEN assigns them.
        ''' </summary>
        Sub New()
        End Sub

        ''' <summary>
        ''' Runs only when Dispose has not marked the object. It stops the watcher thread, if
        ''' enabled, before calling CLOSE.
        ''' </summary>
        Protected Overrides Sub Finalize()
            Try
                If Not _objDisposed Then
                    If (_eventiAbilitati) Then
                        DISABILITAEVENTI()
                    End If
                    CLOSE()
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Private, so it is reachable only through an IDisposable reference. The object is marked
        ''' disposed only when the handle was open at the time of the call; otherwise nothing
        ''' changes and the finalizer still runs later.
        ''' </summary>
        Private Sub Dispose() Implements System.IDisposable.Dispose
            Try
                If (Not _objDisposed) Then
                    If _portHandle.ToInt32() > 0 Then
                        Try
                            CLOSE()
                        Finally
                            ' Set in Finally so the object counts as disposed, and finalization is
                            ' suppressed, even when CLOSE throws.
                            _objDisposed = True
                            ' No Finalize necessario
                            GC.SuppressFinalize(Me)
                        End Try
                    End If
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
#End Region


    End Class
End Class
