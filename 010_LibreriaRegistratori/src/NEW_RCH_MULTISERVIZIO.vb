' Drives a fiscal printer through a printer object from the Microsoft.PointOfService library,
' sending every receipt, invoice, internal document and display message as a text command through
' DirectIO. SET_CLASS must run first: it stores the totals, payments, tax IDs and connection
' settings that the other methods read, above all _PERCORSO, whose first word picks the printer
' model and the branch each document method takes. Each document follows an open, add, close
' order: most open methods call COM_OPEN and send the abort and open commands, the add methods
' send one or more rows, and most close methods send payments or footer rows and then COM_CLOSE. A
' LAN connection is chosen when _PERCORSO holds a space, and the LANSocketEvent handler ends the
' wait in COM_OPEN through _LANPARTY_CONNECTED. Exceptions are rethrown to the caller everywhere
' except in the address and port parsing of COM_OPEN.
Imports System.Threading
Imports Microsoft.PointOfService
Imports ElriTor.GestioneMatematica

Public Class NEW_RCH_MULTISERVIZIO
    Implements InterfacciaGenerale
    ''' <summary>
    ''' Created once with the instance and reused by every COM_OPEN call; WithEvents lets the
    ''' Handles clauses below receive its DirectIO, status, error, timeout and LAN socket events.
    ''' </summary>
    Friend WithEvents StampanteFiscale As Microsoft.PointOfService.RCHGROUP.UPOS.MULTIFiscalPrinter = New Microsoft.PointOfService.RCHGROUP.UPOS.MULTIFiscalPrinter
    ''' <summary>
    ''' Receives the DirectIOData returned by the latest SEND_CMD; each command overwrites it.
    ''' </summary>
    Dim IOUserData As Microsoft.PointOfService.DirectIOData
    ''' <summary>
    ''' Set by COM_OPEN to True when _PERCORSO contains a space. COM_CLOSE closes the device only
    ''' while it is True.
    ''' </summary>
    Dim _LANPARTY As Boolean = False
    ''' <summary>
    ''' Set True only by the LAN socket event handler and reset by COM_CLOSE; COM_OPEN polls it
    ''' while waiting for a LAN connection.
    ''' </summary>
    Dim _LANPARTY_CONNECTED As Boolean = False

    ''' <summary>
    ''' Nothing on a Decimal field means 0 and on a Boolean field means False, so until SET_CLASS
    ''' runs every amount reads as zero and every flag as False.
    ''' </summary>
    Private _VARIAZIONESUTOT As Decimal = Nothing
    Private _TOTALESCONTRINO As Decimal = Nothing
    Private _PAGTICKET As Decimal = Nothing
    Private _PAGCREDITO As Decimal = Nothing
    Private _PAGCONTANTE As Decimal = Nothing
    Private _RESTOTICKET As Decimal = Nothing
    Private _SCONTRINOFINALE As Boolean = Nothing
    Private _MISURATORE As String = ""

    Private _NONFISCALE As Boolean = Nothing


    Private _BAUD As Integer = 0
    Private _PARITA As String = ""
    Private _DATO As Integer = 0
    Private _STOP As Integer = 0
    ''' <summary>
    ''' A serial port number below 51 opens as that COM port, so 3 opens COM3; 51 or more switches
    ''' COM_OPEN to USB mode.
    ''' </summary>
    Private _PORTA As Integer = 0
    Private _FLUSSO As Integer = 0
    ''' <summary>
    ''' A model name, optionally followed by a space and a dotted address with an optional fifth
    ''' dotted part for the port; the first word is compared by COM_OPEN and by every document
    ''' method.
    ''' </summary>
    Private _PERCORSO As String = ""
    Private _RULLO As Integer = 0
    ''' <summary>
    ''' Read by the three display methods: 20 gives two 20-character rows, 16 to 19 gives two
    ''' 16-character rows, and any other value sends nothing to the display.
    ''' </summary>
    Private _DISPLAYSIZE As Integer = 0
    Private _DISPLAYRIGHE As Integer = 0

    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""
    ''' <summary>
    ''' Rows printed by DOC_CLOSE on its path for models other than SPOT and SWING, each taken from
    ''' its RIGA column; DOC_CLOSE calls Select on it there, so it must not be Nothing on that path.
    ''' </summary>
    Private _TABSCOPARLANTE As DataTable = Nothing
    Private _RESIDUOBP As Decimal = Nothing
    Private _DESCRESIDUOBP As String = ""
    Private _RESTOCALCOLATO As Decimal = Nothing    'Resto calcolato in base a pagamento e totale della comanda, utile in fattura e in calcolo resto predefinito

    ''' <summary>
    ''' Stores every value for later calls; BITSTOP is stored as _STOP. All three payment types count
    ''' toward the change, for example 10 ticket + 50 cash against 55 gives 5.
    ''' </summary>
    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, ByVal TOTALESCONTRINO As Decimal, ByVal PAGTICKET As Decimal,
                  ByVal PAGCREDITO As Decimal, ByVal PAGCONTANTE As Decimal, ByVal RESTOTICKET As Decimal, ByVal SCONTRINOFINALE As Boolean, ByVal MISURATORE As String,
                  ByVal NONFISCALE As Boolean, ByVal BAUD As Integer, ByVal PARITA As String, ByVal DATO As Integer, ByVal BITSTOP As Integer, ByVal PORTA As Integer, ByVal FLUSSO As Integer, ByVal PERCORSO As String,
                  ByVal RULLO As Integer, ByVal DISPLAYSIZE As Integer, ByVal DISPLAYRIGHE As Integer, ByVal PARTITAIVA As String, ByVal CODICEFISCALE As String, ByVal TABSCOPARLANTE As DataTable, ByVal RESIDUOBP As Decimal, ByVal DESCRESIDUOBP As String) Implements InterfacciaGenerale.SET_CLASS

        Try
            _VARIAZIONESUTOT = VARIAZIONESUTOT
            _TOTALESCONTRINO = TOTALESCONTRINO
            _PAGTICKET = PAGTICKET
            _PAGCREDITO = PAGCREDITO
            _PAGCONTANTE = PAGCONTANTE
            _RESTOTICKET = RESTOTICKET
            _SCONTRINOFINALE = SCONTRINOFINALE
            _MISURATORE = MISURATORE

            _NONFISCALE = NONFISCALE

            _BAUD = BAUD
            _PARITA = PARITA
            _DATO = DATO
            _STOP = BITSTOP
            _PORTA = PORTA
            _FLUSSO = FLUSSO
            _PERCORSO = PERCORSO
            _RULLO = RULLO
            _DISPLAYSIZE = DISPLAYSIZE
            _DISPLAYRIGHE = DISPLAYRIGHE
            _PARTITAIVA = PARTITAIVA
            _CODICEFISCALE = CODICEFISCALE
            _TABSCOPARLANTE = TABSCOPARLANTE
            _RESIDUOBP = RESIDUOBP
            _DESCRESIDUOBP = DESCRESIDUOBP


            'Calcolo resto secondo il metodo: servito-il dovuto.
            'es. Servito 60 il dovuto e' 55 il resto sara' 5.
            'Se il resto fosse negativo (il pagato piu' piccolo del il dovuto) il resto e' nullo.
            _RESTOCALCOLATO = _PAGCREDITO + _PAGTICKET + _PAGCONTANTE - _TOTALESCONTRINO
            If _RESTOCALCOLATO < 0 Then _RESTOCALCOLATO = 0

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        Dim ris As Integer = 0
        Try

        Catch ex As Exception
            Throw ex
        End Try
        Return ris
    End Function


    ''' <summary>
    ''' Configures the printer object from _PERCORSO and _PORTA and opens it: the first word of
    ''' _PERCORSO selects the model, a space selects LAN, and otherwise _PORTA chooses serial or
    ''' USB. SET_CLASS must have set _PERCORSO first; a Nothing path makes Contains throw.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try

            Me.StampanteFiscale.FormMode = True
            ' Defaults used when no address or port is parsed from _PERCORSO; they are passed to
            ' OpenIP only in the LAN branch.
            Dim IPSTAMPANTE_TCP As String = "192.168.1.10"
            Dim PORTSTAMPANTE_TCP As Integer = 23

            ' Any space marks a LAN connection, even if the text after it does not parse; in that
            ' case OpenIP still runs with the default address and port.
            If _PERCORSO.Contains(" ") Then
                _LANPARTY = True

                ' IndexOf is zero-based and Mid is one-based, so adding 2 starts just after the
                ' first space: for a five-letter model name, a space and an address, the address
                ' starts at character 7.
                Dim strIP As String = Mid(_PERCORSO, (_PERCORSO.IndexOf(" ") + 2))
                Dim arrIP() As String = strIP.Split(".")

                ' Needs at least four dotted parts, the first four all numeric; otherwise the
                ' default address is kept. Parts after the fifth are ignored.
                If arrIP.Length >= 4 Then
                    If (IsNumeric(arrIP(0)) And IsNumeric(arrIP(1)) And IsNumeric(arrIP(2)) And IsNumeric(arrIP(3))) Then
                        Dim Conv As String
                        Try
                            ' CByte accepts only values from 0 to 255, so a part such as 300 or -1
                            ' throws here, the empty Catch swallows it and the default address
                            ' stays. A valid part is normalised, so one written 010 becomes 10.
                            Conv = CByte(arrIP(0)) & "." & CByte(arrIP(1)) & "." & CByte(arrIP(2)) & "." & CByte(arrIP(3))

                            IPSTAMPANTE_TCP = Conv
                        Catch ex As Exception

                        End Try

                        ' The optional fifth part is the TCP port. It goes through CInt; a value
                        ' that fails the conversion leaves the default port.
                        If arrIP.Length >= 5 Then
                            Dim Conv1 As String
                            Dim Conv2 As Integer

                            Try
                                Conv1 = CInt(arrIP(4)) & ""
                                Conv2 = Conv1

                                PORTSTAMPANTE_TCP = Conv2
                            Catch ex As Exception

                            End Try
                        End If

                    End If

                End If

            Else
                _LANPARTY = False
            End If


            ' Only the first word is matched; an unknown or empty name falls through to Case Else,
            ' which selects the same model as GLOBE.
            Dim arrPercorso() As String = _PERCORSO.Split(" ")
            Select Case arrPercorso(0)
                Case "IGLOBE"
                    Me.StampanteFiscale.ECRModels = RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.EPSON_TM_U220FI2
                Case "ISWING"
                    Me.StampanteFiscale.ECRModels = RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.EPSON_TM_H6000FIV
                    ' BypassCTS is set only for ISWING and SWING; the other cases leave whatever
                    ' value the object already holds.
                    Me.StampanteFiscale.BypassCTS = True
                Case "SWING"
                    Me.StampanteFiscale.ECRModels = RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.EPSON_TMU950
                    Me.StampanteFiscale.BypassCTS = True
                Case "FLEA"
                    Me.StampanteFiscale.ECRModels = RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.RCH_M_FLEA
                Case "GLOBE"
                    Me.StampanteFiscale.ECRModels = RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.RCH_M_GLOBE
                Case "TILL"
                    Me.StampanteFiscale.ECRModels = RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.LIBRARY
                Case "ONDA"
                    Me.StampanteFiscale.ECRModels = RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.RCH_M_ONDAPLUS

                Case "PRINTF"
                    Me.StampanteFiscale.ECRModels = RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.MICROPOS_PRINTF
                Case "SPOT"
                    Me.StampanteFiscale.ECRModels = RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.EPSON_NON_FISCALE_POS
                Case "OVER"
                    Me.StampanteFiscale.ECRModels = RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.EPSON_TM_T88III
                Case Else
                    Me.StampanteFiscale.ECRModels = RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.RCH_M_GLOBE
            End Select

            If Not _LANPARTY Then   'collegamento usb o seriale
                Me.StampanteFiscale.IsServer = False
                Me.StampanteFiscale.IsLAN = False

                If _PORTA < 51 Then 'collegamento seriale
                    Me.StampanteFiscale.USBComMode = False
                    Me.StampanteFiscale.ECRPortCOM = "COM" & _PORTA.ToString
                    Me.StampanteFiscale.Open()
                Else 'collegamento usb 
                    Me.StampanteFiscale.USBComMode = True
                    Me.StampanteFiscale.Open()
                End If
            Else    'collegamento lan
                Me.StampanteFiscale.USBComMode = False
                Me.StampanteFiscale.IsServer = False
                Me.StampanteFiscale.IsLAN = True
                Me.StampanteFiscale.OpenIP(IPSTAMPANTE_TCP, PORTSTAMPANTE_TCP.ToString)
                'gestione attesa per collegamento alla stampante lanparty
                Dim tempoPartenza As DateTime = Now
                Dim limiteSecondi As Integer = 2

                ' Busy-waits on the calling thread until RispondiALANSocketEvent sets
                ' _LANPARTY_CONNECTED or about two seconds pass. If no event arrives, the loop
                ' just ends and COM_OPEN returns without an exception.
                While _LANPARTY_CONNECTED = False And DateDiff(DateInterval.Second, tempoPartenza, Now) < limiteSecondi

                End While

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            ' Only a LAN connection is closed here; after a serial or USB open the device stays
            ' open. Resetting _LANPARTY_CONNECTED makes the next LAN COM_OPEN wait for a fresh
            ' socket event.
            If _LANPARTY Then
                Me.StampanteFiscale.Close()
                _LANPARTY_CONNECTED = False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region "GESTIONE FISCALE (scontrino)"
    ''' <summary>
    ''' Must be the first call of a fiscal receipt, since it is the one that opens the connection;
    ''' FIS_ADDART, FIS_ADDSCOMAG and FIS_CLOSE send on the connection it leaves open.
    ''' </summary>
    Public Sub FIS_OPEN() Implements InterfacciaGenerale.FIS_OPEN
        Try
            COM_OPEN()

            SEND_CMD("=K")          '-----------ABORT OPERATION--------------
            SEND_CMD("=C1")         '-----------OPEN RECEIPT (TICKET)--------------

            ' Prints one tax ID line from the SET_CLASS fields: the fiscal code only when the VAT
            ' number is empty, otherwise the VAT number, so when both are set only the VAT number
            ' appears. When both are empty, no line is sent.
            If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Then
                If _PARTITAIVA = "" Then
                    SEND_CMD("=""/(CFIS: " & _CODICEFISCALE & ")")
                ElseIf _CODICEFISCALE = "" Then
                    SEND_CMD("=""/(PIVA: " & _PARTITAIVA & ")")
                Else
                    SEND_CMD("=""/(PIVA: " & _PARTITAIVA & ")")
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        Try
            If quantita = 1 Then
                SEND_CMD("=R" & reparto.ToString & "/$" & uniformaValoreGlobe(prezzo) & "/*1/(" & descrizione & ")")
            Else
                SEND_CMD("=R" & reparto.ToString & "/$" & uniformaValoreGlobe(prezzo) & "/*" & Replace(quantita.ToString, ",", ".") & "/(" & descrizione & ")")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        Try
            If variazione < 0 Then
                If suTotale Then
                    SEND_CMD("=S")
                    SEND_CMD("=V/*" & uniformaValoreGlobe(variazione * -1)) 'sconto
                Else
                    SEND_CMD("=V/*" & uniformaValoreGlobe(variazione * -1)) 'sconto
                End If
            ElseIf variazione > 0 Then
                If suTotale Then
                    SEND_CMD("=S")
                    SEND_CMD("=V+/*" & uniformaValoreGlobe(variazione)) 'maggiorazione
                Else
                    SEND_CMD("=V+/*" & uniformaValoreGlobe(variazione)) 'maggiorazione
                End If
            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.FIS_CLOSE
        Try
            ' Payments go out in the order ticket, credit, cash, each only when its stored amount
            ' is above zero; with all three at zero, no payment command is sent before COM_CLOSE.
            If _PAGTICKET > 0 Then
                SEND_CMD("=T4/$" & uniformaValoreGlobe(_PAGTICKET) & "")                                                ' output &T1 (ticket) 0.50
            End If
            If _PAGCREDITO > 0 Then
                SEND_CMD("=T2/$" & uniformaValoreGlobe(_PAGCREDITO) & "")                                                ' output &T1 (credito) 0.50
            End If
            If _PAGCONTANTE > 0 Then
                SEND_CMD("=T1/$" & uniformaValoreGlobe(_PAGCONTANTE) & "")
                ' SEND_CMD skips blank commands, so this empty string sends nothing.
                SEND_CMD("")                                          ' output &T2 (contanti) 10.00
            End If
            Me.COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "GESTIONE DOCUMENTI FISCALI (fattura)"
    ''' <summary>
    ''' Starts an invoice. For SPOT and SWING it opens a fiscal receipt the same way FIS_OPEN does,
    ''' with the tax ID taken from the SET_CLASS fields rather than from the parameters; for any
    ''' other model it opens a receipt, sends the total and prints a 32-column header from the
    ''' parameters. The first word of _PERCORSO must stay the same through DOC_OPEN, DOC_ADDART,
    ''' DOC_ADDSCOMAG and DOC_CLOSE, since each one picks its branch from it.
    ''' </summary>
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN

        ' Now.Date has a midnight time, so the implicit conversion to String gives the date alone,
        ' in the current culture's short format.
        Dim data As String = Now.Date


        Try
            ' Compares only the model name, the first word of _PERCORSO, so a LAN path with an
            ' address after the name takes the same branch as the bare name.
            Select Case _PERCORSO.Split(" ")(0)
                Case "SPOT"

                    COM_OPEN()
                    SEND_CMD("=K")          '-----------ABORT OPERATION--------------
                    SEND_CMD("=C1")         '-----------OPEN RECEIPT (TICKET)--------------



                    If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Then
                        If _PARTITAIVA = "" Then
                            SEND_CMD("=""/(CFIS: " & _CODICEFISCALE & ")")
                        ElseIf _CODICEFISCALE = "" Then
                            SEND_CMD("=""/(PIVA: " & _PARTITAIVA & ")")
                        Else
                            SEND_CMD("=""/(PIVA: " & _PARTITAIVA & ")")
                        End If
                    End If

                Case "SWING"

                    COM_OPEN()
                    SEND_CMD("=K")          '-----------ABORT OPERATION--------------
                    SEND_CMD("=C1")         '-----------OPEN RECEIPT (TICKET)--------------



                    If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Then
                        If _PARTITAIVA = "" Then
                            SEND_CMD("=""/(CFIS: " & _CODICEFISCALE & ")")
                        ElseIf _CODICEFISCALE = "" Then
                            SEND_CMD("=""/(PIVA: " & _PARTITAIVA & ")")
                        Else
                            SEND_CMD("=""/(PIVA: " & _PARTITAIVA & ")")
                        End If
                    End If

                Case Else


                    COM_OPEN()
                    SEND_CMD("=K")          '-----------ABORT OPERATION--------------
                    SEND_CMD("=C1")         '-----------OPEN RECEIPT (TICKET)--------------

                    ' Sends the receipt total from SET_CLASS in uniformaValoreGlobe form before
                    ' any article row, so _TOTALESCONTRINO must already hold the final amount when
                    ' DOC_OPEN runs.
                    SEND_CMD("=F/*5/$" & uniformaValoreGlobe(_TOTALESCONTRINO) & "/&0/]1")   '-----------OPEN RECEIPT (TICKET)--------------
                    Dim partitaIvaCodFiscale As String = partitaIva
                    ' Prints the VAT number, or the fiscal code when the VAT number is empty; with
                    ' both empty, the row prints blank.
                    If partitaIva = "" Then partitaIvaCodFiscale = codiceFiscale
                    SEND_CMD("=""/(" & UniformaStringa("FATTURA", 32, True) & ")")
                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")") 'riga vuota
                    ' numeroFattura is joined as text, so invoice 12 prints as NUMERO : 12.
                    SEND_CMD("=""/(" & UniformaStringa("NUMERO : " & numeroFattura, 32, True) & ")")
                    SEND_CMD("=""/(" & UniformaStringa("DEL :    " & data, 32, True) & ")")
                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")") 'riga vuota
                    SEND_CMD("=""/(" & UniformaStringa("DESTINATARIO :", 32, True) & ")")
                    ' Each header row is padded to 32 columns, and a longer name, address or
                    ' postcode is cut at 32 characters.
                    SEND_CMD("=""/(" & UniformaStringa(Trim(denominazione), 32, True) & ")")
                    SEND_CMD("=""/(" & UniformaStringa(Trim(indirizzo), 32, True) & ")")
                    SEND_CMD("=""/(" & UniformaStringa(Trim(cap), 32, True) & ")")
                    SEND_CMD("=""/(" & UniformaStringa(Trim(partitaIvaCodFiscale), 32, True) & ")")

                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")")
                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")")

                    SEND_CMD("=""/(" & UniformaStringa("DESCRIZIONE DEI BENI E SERVIZI", 32, True) & ")")
                    SEND_CMD("=""/(" & UniformaStringa("------------------------------", 32, True) & ")")
                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")") 'riga vuota
                    ' Sent without UniformaStringa: 28 spaces and EURO make exactly 32 columns,
                    ' which puts EURO over the right end of the 10-column amount field used by the
                    ' article rows.
                    SEND_CMD("=""/(" & "                            EURO" & ")")
            End Select


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' For SPOT and SWING it sends the same item command as FIS_ADDART; for other models it prints
    ''' two free rows, one with the quantity and unit price and one with the description and the
    ''' line amount.
    ''' </summary>
    Public Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Dim ris As String
        Try
            ' As in DOC_OPEN, only the model name is compared.
            Select Case _PERCORSO.Split(" ")(0)

                Case "SPOT", "SWING"
                    If quantita = 1 Then
                        SEND_CMD("=R" & reparto.ToString & "/$" & uniformaValoreGlobe(prezzo) & "/*1/(" & descrizione & ")")
                    Else
                        SEND_CMD("=R" & reparto.ToString & "/$" & uniformaValoreGlobe(prezzo) & "/*" & Replace(quantita.ToString, ",", ".") & "/(" & descrizione & ")")
                    End If

                Case Else

                    ' Forms a left-aligned 32-column row such as 2 X followed by the unit price as
                    ' stdRND returns it.
                    ris = UniformaStringa(quantita.ToString() & " X " & stdRND(prezzo).ToString(), 32, True)
                    SEND_CMD("=""/(" & ris & ")")

                    ' Puts the description left-aligned in 22 columns and prezzoPerQuantita,
                    ' formatted with two decimals, right-aligned in 10, for 32 in all; a
                    ' 30-character description is cut to its first 22.
                    ris = UniformaStringa(descrizione, 22, True) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
                    SEND_CMD("=""/(" & ris & ")")
            End Select


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' SPOT and SWING send discount or surcharge commands exactly as FIS_ADDSCOMAG does; other
    ''' models print a labelled row. A zero variation prints nothing on either path.
    ''' </summary>
    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Dim ris As String
        Dim dest As String

        Try
            Select Case _PERCORSO.Split(" ")(0)
                Case "SPOT", "SWING"
                    If variazione < 0 Then
                        If suTotale Then
                            SEND_CMD("=S")
                            SEND_CMD("=V/*" & uniformaValoreGlobe(variazione * -1)) 'sconto
                        Else
                            SEND_CMD("=V/*" & uniformaValoreGlobe(variazione * -1)) 'sconto
                        End If
                    ElseIf variazione > 0 Then
                        If suTotale Then
                            SEND_CMD("=S")
                            SEND_CMD("=V+/*" & uniformaValoreGlobe(variazione)) 'maggiorazione
                        Else
                            SEND_CMD("=V+/*" & uniformaValoreGlobe(variazione)) 'maggiorazione
                        End If

                    End If
                Case Else
                    If variazione < 0 Then
                        If suTotale Then
                            dest = "Sconto su totale"
                        Else
                            dest = "Sconto"
                        End If

                        ' Here the signed value is formatted, unlike the command path above, which
                        ' sends the absolute value.
                        ris = UniformaStringa(dest, 22, True) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                        SEND_CMD("=""/(" & ris & ")")
                    ElseIf variazione > 0 Then

                        If suTotale Then
                            ' This label has 23 characters, so UniformaStringa cuts it to 22
                            ' before its TOTALE check and the row reads Maggiorazione su total;
                            ' the discount label on the total becomes Sconto su TOT. instead.
                            dest = "Maggiorazione su totale"
                        Else
                            dest = "Maggiorazione"
                        End If

                        ris = UniformaStringa(dest, 22, True) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                        SEND_CMD("=""/(" & ris & ")")
                    End If
            End Select
            

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Ends the invoice. SPOT and SWING send the stored payments as FIS_CLOSE does. Other models
    ''' print the _TABSCOPARLANTE rows, the total, and the date and time, then send =c and close; no
    ''' payment command is sent on that path.
    ''' </summary>
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Dim ris As String
        Dim data As String
        Dim ora As String
        Dim dataRow() As DataRow

        Try
            ' As in DOC_OPEN, only the model name is compared.
            Select Case _PERCORSO.Split(" ")(0)
                ' Follows the same payment order and the same above-zero rule as FIS_CLOSE.
                Case "SPOT", "SWING"

                    If _PAGTICKET > 0 Then
                        SEND_CMD("=T4/$" & uniformaValoreGlobe(_PAGTICKET) & "")                                                ' output &T1 (ticket) 0.50
                    End If
                    If _PAGCREDITO > 0 Then
                        SEND_CMD("=T2/$" & uniformaValoreGlobe(_PAGCREDITO) & "")                                                ' output &T1 (credito) 0.50
                    End If
                    If _PAGCONTANTE > 0 Then
                        SEND_CMD("=T1/$" & uniformaValoreGlobe(_PAGCONTANTE) & "")
                        SEND_CMD("")                                          ' output &T2 (contanti) 10.00
                    End If
                    Me.COM_CLOSE()

                Case Else

                    data = Now.Date
                    ' The minute has two digits: 9:05 prints as "9:05".
                    ora = Now.Hour & ":" & Now.Minute.ToString("00")
                    SEND_CMD("=""/(" & UniformaStringa("----------------------------------------", 32, True) & ")")
                    ' Select with no filter returns every row in table order; an empty table skips
                    ' the loop.
                    dataRow = _TABSCOPARLANTE.Select
                    If dataRow.Length > 0 Then
                        Dim riga As DataRow
                        For Each riga In dataRow
                            ' Each RIGA value is converted to String on the call, so the column
                            ' must hold text or a value convertible to it.
                            SEND_CMD("=""/(" & UniformaStringa(riga("RIGA"), 32, True) & ")")
                        Next
                    End If
                    'pagamento
                    ris = UniformaStringa("TOTALE EURO", 22, True) & UniformaStringa((stdFRM(_TOTALESCONTRINO)), 10, False)
                    SEND_CMD("=""/(" & ris & ")" & "/*2")
                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")") 'riga vuota
                    SEND_CMD("=""/(" & UniformaStringa(data & "  " & ora, 32, True) & ")")
                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")") 'riga vuota
                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")") 'riga vuota
                    SEND_CMD("=c")

                    Me.COM_CLOSE()


            End Select


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "GESTIONE NON FISCALE (comanda, scontro di prova, busta paga, prospetto interno di magazzino, comanda richiesta)"
    ''' <summary>
    ''' Opens the connection and a receipt for every model, but only models other than SPOT then get
    ''' =o and the EURO heading. For SPOT, the non-fiscal add methods send nothing and NFIS_CLOSE
    ''' only calls COM_CLOSE.
    ''' </summary>
    Public Sub NFIS_OPEN(Optional ByVal StampaIntestazione As Boolean = False) Implements InterfacciaGenerale.NFIS_OPEN
        Try
            Select Case _PERCORSO.Split(" ")(0)
                Case "SPOT"
                    Me.COM_OPEN()
                    SEND_CMD("=K")          '-----------ABORT OPERATION--------------
                    SEND_CMD("=C1")         '-----------OPEN RECEIPT (TICKET)--------------
                Case Else
                    Me.COM_OPEN()
                    SEND_CMD("=K")          '-----------ABORT OPERATION--------------
                    SEND_CMD("=C1")         '-----------OPEN RECEIPT (TICKET)--------------
                    SEND_CMD("=o")          '----------OPEN RECEIPT (non fiscale)-----------
                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")") 'riga vuota
                    ' The heading is already 32 characters, so UniformaStringa leaves it
                    ' unchanged.
                    SEND_CMD("=""/(" & UniformaStringa("                            EURO", 32, True) & ")") 'ATTENZIONE a trovare la divisione perfetta con figure a 3 cifre

            End Select


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Outside SPOT, prints the same two-row layout as DOC_ADDART: quantity by unit price, then
    ''' description and line amount.
    ''' </summary>
    Public Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
        Dim ris As String
        Try
            Select Case _PERCORSO.Split(" ")(0)

                Case "SPOT"

                Case Else
                    ris = UniformaStringa(quantita.ToString() & " X " & stdRND(prezzo).ToString(), 32, True)
                    SEND_CMD("=""/(" & ris & ")")
                    ris = UniformaStringa(descrizione, 22, True) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
                    SEND_CMD("=""/(" & ris & ")")
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' As in DOC_ADDSCOMAG, the signed value is printed, and the 23-character surcharge label on
    ''' the total is cut to 22 characters.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Dim ris As String
        Dim dest As String

        Try
            Select Case _PERCORSO.Split(" ")(0)
                Case "SPOT"
                Case Else
                    If variazione < 0 Then
                        If suTotale Then
                            dest = "Sconto su totale"
                        Else
                            dest = "Sconto"
                        End If

                        ris = UniformaStringa(dest, 22, True) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                        SEND_CMD("=""/(" & ris & ")")
                    ElseIf variazione > 0 Then

                        If suTotale Then
                            dest = "Maggiorazione su totale"
                        Else
                            dest = "Maggiorazione"
                        End If

                        ris = UniformaStringa(dest, 22, True) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                        SEND_CMD("=""/(" & ris & ")")
                    End If
            End Select


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Ends a non-fiscal receipt from the stored totals: a separator, the total, cash and change
    ''' rows, greeting rows, =c, then COM_CLOSE. For example, a total of 55 paid with 60 in cash and
    ''' nothing else gives a change of 5, so both extra rows print.
    ''' </summary>
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.NFIS_CLOSE
        Dim ris As String

        Try
            Select Case _PERCORSO.Split(" ")(0)
                Case "SPOT"
                    Me.COM_CLOSE()

                Case Else

                    ris = ""

                    ris = UniformaStringa("--------------------------------", 32, True)
                    SEND_CMD("=""/(" & ris & ")")          '----------NON FISCAL_PRINTER----------
                    'pagamento
                    ris = UniformaStringa("TOTALE EURO", 22, True) & UniformaStringa((stdFRM(_TOTALESCONTRINO)), 10, False)
                    ' The total is _TOTALESCONTRINO from SET_CLASS, formatted by stdFRM and
                    ' right-aligned in 10 columns.
                    SEND_CMD("=""/(" & ris & ")" & "/*2")          '----------NON FISCAL_PRINTER----------
                    ' CONTANTE shows only _PAGCONTANTE, while the change also counts ticket and
                    ' credit payments: 10 ticket and 50 cash against 55 prints CONTANTE 50 and
                    ' RESTO 5.
                    If _RESTOCALCOLATO > 0 Then
                        ' Prints the cash received as CONTANTE and the change. Neither line is printed
                        ' when the change is zero, whether payment was exact or short.
                        ris = UniformaStringa("CONTANTE", 22, True) & UniformaStringa((stdFRM(_PAGCONTANTE)), 10, False)
                        SEND_CMD("=""/(" & ris & ")")          '----------NON FISCAL_PRINTER----------
                        'resto
                        ris = UniformaStringa("RESTO", 22, True) & UniformaStringa((stdFRM(_RESTOCALCOLATO)), 10, False)
                        SEND_CMD("=""/(" & ris & ")")          '----------NON FISCAL_PRINTER----------
                    End If

                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")")          '----------NON FISCAL_PRINTER----------
                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")")          '----------NON FISCAL_PRINTER----------
                    SEND_CMD("=""/(" & UniformaStringa(" ***  ARRIVEDERCI E GRAZIE! *** ", 32, True) & ")")          '----------NON FISCAL_PRINTER----------
                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")")          '----------NON FISCAL_PRINTER----------
                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")")          '----------NON FISCAL_PRINTER----------

                    SEND_CMD("=c")          '----------NON FISCAL_PRINTER----------
                    Me.COM_CLOSE()

            End Select


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Prints a standalone non-fiscal slip with its own open and close, showing _DESCRESIDUOBP and
    ''' _RESIDUOBP between rows of &gt; signs; SPOT gets nothing, not even a connection.
    ''' </summary>
    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try
            Select Case _PERCORSO.Split(" ")(0)
                Case "SPOT"

                Case Else

                    Me.COM_OPEN()
                    SEND_CMD("=K")          '-----------ABORT OPERATION--------------
                    SEND_CMD("=C1")         '-----------OPEN RECEIPT (TICKET)--------------

                    SEND_CMD("=o")          '-----------OPEN RECEIPT (TICKET)--------------
                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")") 'riga vuota
                    SEND_CMD("=""/(" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32, True) & ")")
                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")") 'riga vuota
                    SEND_CMD("=""/(" & UniformaStringa(_DESCRESIDUOBP, 32, True) & ")")
                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")") 'riga vuota
                    ' The amount is followed by EURO and seven spaces, and the whole row is
                    ' left-aligned in 32 columns.
                    SEND_CMD("=""/(" & UniformaStringa(stdFRM(_RESIDUOBP) & " EURO       ", 32, True) & ")")
                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")") 'riga vuota
                    SEND_CMD("=""/(" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32, True) & ")")
                    SEND_CMD("=c")          '----------NON FISCAL_PRINTER----------

                    Me.COM_CLOSE()

            End Select


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'GESTIONE DOCUMENTO NON FISCALE 
    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        ' Unlike NFIS_OPEN, it does not call COM_OPEN, so the connection must already be open;
        ' NFIS_CLOSEDOC, which ends this document, does not close the connection either.
        Try
            Select Case _PERCORSO.Split(" ")(0)
                Case "SPOT"

                Case Else

                    SEND_CMD("=K")          '-----------ABORT OPERATION--------------
                    SEND_CMD("=C1")         '-----------OPEN RECEIPT (TICKET)--------------
                    SEND_CMD("=o")          '----------OPEN RECEIPT (non fiscale)-----------

            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Prints one free row, cut or padded to 32 columns. The prospetto and comanda methods send all
    ''' their text rows through it, so a CentraStringa result longer than 32 columns is cut here.
    ''' </summary>
    Public Sub NFIS_FREEROW(ByVal stringa As String) Implements InterfacciaGenerale.NFIS_FREEROW
        Dim ris As String
        Try

            Select Case _PERCORSO.Split(" ")(0)
                Case "SPOT"

                Case Else

                    ris = UniformaStringa(stringa, 32, True)
                    SEND_CMD("=""/(" & ris & ")")          '----------NON FISCAL_PRINTER----------

            End Select


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try
            Select Case _PERCORSO.Split(" ")(0)
                Case "SPOT"

                Case Else

                    SEND_CMD("=c")          '----------NON FISCAL_PRINTER----------

            End Select


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Opens the connection and a non-fiscal receipt, prints each line of intestazioneProspetto
    ''' centred, then a blank row and the EURO heading.
    ''' </summary>
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Dim str() As String
        Try

            Select Case _PERCORSO.Split(" ")(0)
                Case "SPOT"

                Case Else

                    Me.COM_OPEN()

                    SEND_CMD("=K")          '-----------ABORT OPERATION--------------
                    SEND_CMD("=C1")         '-----------OPEN RECEIPT (TICKET)--------------
                    SEND_CMD("=o")          '----------OPEN RECEIPT (non fiscale)-----------

                    ' Splits the text on vbNewLine and strips any line feed left in a piece; an
                    ' empty heading still yields one piece, which CentraStringa turns into a blank
                    ' 32-column row.
                    str = intestazioneProspetto.Split(vbNewLine)

                    For i = 0 To UBound(str)
                        NFIS_FREEROW(CentraStringa(Replace(str(i), vbLf, ""), 32))
                    Next

                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")")          '----------NON FISCAL_PRINTER----------
                    SEND_CMD("=""/(" & UniformaStringa("                            EURO", 32, True) & ")") 'ATTENZIONE a trovare la divisione perfetta con figure a 3 cifre

            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Dim ris As String

        Try

            Select Case _PERCORSO.Split(" ")(0)

                Case "SPOT"

                Case Else
                    ' Unlike the receipt rows, both the unit price and the line amount here go
                    ' through stdFRM rather than Format.
                    ris = UniformaStringa(quantita.ToString() & " X " & stdFRM(prezzo), 32, True)
                    NFIS_FREEROW(ris)

                    ris = UniformaStringa(descrizione, 22, True) & UniformaStringa((stdFRM(prezzoPerQuantita)), 10, False)
                    NFIS_FREEROW(ris)

            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Dim ris As String
        Dim dest As String

        Try
            Select Case _PERCORSO.Split(" ")(0)

                Case "SPOT"

                Case Else

                    If variazione < 0 Then
                        If suTotale Then
                            dest = "Sconto su totale"
                        Else
                            dest = "Sconto"
                        End If

                        ris = UniformaStringa(dest, 22, True) & UniformaStringa(stdFRM(variazione), 10, False)
                        NFIS_FREEROW(ris)

                    ElseIf variazione > 0 Then
                        If suTotale Then
                            ' This label is 21 characters, so unlike the receipt label it fits
                            ' whole in the 22 columns.
                            dest = "Maggiorazione su tot."
                        Else
                            dest = "Maggiorazione"
                        End If

                        ris = UniformaStringa(dest, 22, True) & UniformaStringa(stdFRM(variazione), 10, False)
                        NFIS_FREEROW(ris)
                    End If

            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Prints a blank row, a separator, the SET_CLASS total labelled TOT. by UniformaStringa, two
    ''' blank rows and the centred footer lines, then sends =c and closes.
    ''' </summary>
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Dim str() As String
        Dim ris As String
        Try

            Select Case _PERCORSO.Split(" ")(0)

                Case "SPOT"

                Case Else

                    ris = ""
                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")")          '----------NON FISCAL_PRINTER----------
                    ' The 40-dash string is cut to 32 columns by NFIS_FREEROW.
                    NFIS_FREEROW("----------------------------------------")

                    'pagamento
                    ris = UniformaStringa("TOTALE", 22, True) & UniformaStringa((stdFRM(_TOTALESCONTRINO)), 10, False)
                    NFIS_FREEROW(ris)

                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")")          '----------NON FISCAL_PRINTER----------
                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")")          '----------NON FISCAL_PRINTER----------

                    str = codaProspetto.Split(vbNewLine)

                    For i = 0 To UBound(str)
                        NFIS_FREEROW(CentraStringa(Replace(str(i), vbLf, ""), 32))
                    Next

                    SEND_CMD("=c")          '----------NON FISCAL_PRINTER----------

                    Me.COM_CLOSE()

            End Select


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Opens the same way as NFIS_OPENPROS, with the same line splitting and centring, but prints
    ''' no EURO heading; the NFIS_ADDARTCMDA rows carry no price column.
    ''' </summary>
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Dim str() As String
        Try

            Select Case _PERCORSO.Split(" ")(0)

                Case "SPOT"

                Case Else

                    Me.COM_OPEN()

                    SEND_CMD("=K")          '-----------ABORT OPERATION--------------
                    SEND_CMD("=C1")         '-----------OPEN RECEIPT (TICKET)--------------
                    SEND_CMD("=o")          '----------OPEN RECEIPT (non fiscale)-----------

                    str = intestazioneComanda.Split(vbNewLine)
                    For i = 0 To UBound(str)
                        NFIS_FREEROW(CentraStringa(Replace(str(i), vbLf, ""), 32))
                    Next

                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")")          '----------NON FISCAL_PRINTER----------

            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Dim ris As String
        Try

            Select Case _PERCORSO.Split(" ")(0)

                Case "SPOT"

                Case Else

                    ' Puts the description in 22 columns and X with the quantity through stdFRM,
                    ' right-aligned in 10; prezzo and prezzoPerQuantita are not printed.
                    ris = UniformaStringa(descrizione, 22, True) & UniformaStringa(" X " & stdFRM(quantita), 10, False)
                    NFIS_FREEROW(ris)

            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA

    End Sub
    ''' <summary>
    ''' Prints two blank rows and the centred footer, sends =c and closes; no total is printed.
    ''' </summary>
    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Dim str() As String
        Dim ris As String
        Try

            Select Case _PERCORSO.Split(" ")(0)

                Case "SPOT"

                Case Else
                    ris = ""
                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")")          '----------NON FISCAL_PRINTER----------

                    SEND_CMD("=""/(" & UniformaStringa("", 32, True) & ")")          '----------NON FISCAL_PRINTER----------

                    str = codaComanda.Split(vbNewLine)
                    For i = 0 To UBound(str)
                        NFIS_FREEROW(CentraStringa(Replace(str(i), vbLf, ""), 32))
                    Next

                    SEND_CMD("=c")          '----------NON FISCAL_PRINTER----------

                    Me.COM_CLOSE()
            End Select


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Shows a message on a two-row customer display. With _DISPLAYSIZE 20, the text is padded or
    ''' cut to 40 characters and split 20 and 20; with 16 to 19, it is padded or cut to 32 and split
    ''' 16 and 16. A 50-character message on a 20-column display loses its last 10 characters, and
    ''' any other size sends nothing.
    ''' </summary>
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Try
            Dim str As String
            Select Case _DISPLAYSIZE
                Case 20
                    str = UniformaStringa(messaggio, 40, True)

                    SEND_CMD("=D1/(" & Mid(str, 1, 20) & ")")
                    ' A 150 ms pause follows each row, so one call blocks the caller for at least
                    ' 300 ms.
                    Thread.Sleep(150)
                    SEND_CMD("=D2/(" & Mid(str, 21, 20) & ")")
                    Thread.Sleep(150)
                Case 16, 17, 18, 19
                    str = UniformaStringa(messaggio, 32, True)

                    SEND_CMD("=D1/(" & Mid(str, 1, 16) & ")")
                    Thread.Sleep(150)
                    SEND_CMD("=D2/(" & Mid(str, 17, 16) & ")")
                    Thread.Sleep(150)
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Rows ABC and DEF on a 20-column display become ABC plus 17 spaces and DEF plus 17 spaces, so
    ''' the second text starts exactly where DISP_LOAD begins its second row.
    ''' </summary>
    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Dim prima As String
        Dim seconda As String

        Try
            prima = "" : seconda = ""

            ' Each line is forced to exactly one display row: 20 characters, or 16 on a 16 to 19
            ' column display, matching the rows DISP_LOAD sends.
            Dim larghezza As Integer = 20
            If _DISPLAYSIZE >= 16 And _DISPLAYSIZE <= 19 Then larghezza = 16
            Select Case Len(primaRiga)
                Case Is >= larghezza
                    prima = Mid(primaRiga, 1, larghezza)
                Case Else
                    prima = primaRiga & Space(larghezza - Len(primaRiga))
            End Select
            Select Case Len(secondaRiga)
                Case Is >= larghezza
                    seconda = Mid(secondaRiga, 1, larghezza)
                Case Else
                    seconda = secondaRiga & Space(larghezza - Len(secondaRiga))
            End Select

            DISP_LOAD(prima & seconda)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Only a 20-column display gets the total and change. For 16 to 19 columns, the empty string
    ''' reaches DISP_LOAD and fills both rows with spaces; other sizes send nothing.
    ''' </summary>
    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Dim str As String
        Try
            str = ""
            Select Case _DISPLAYSIZE
                Case 20
                    ' Each label and each amount is 10 characters, giving exactly 40, so row one
                    ' holds the total and row two the change. UniformaStringa in DISP_LOAD then
                    ' turns TOTALE: into TOT.  : on the display.
                    str = "TOTALE:   " & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False) & "" & "RESTO:    " & UniformaStringa(stdFRM(_RESTOCALCOLATO), 10, False)
            End Select
            DISP_LOAD(str)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Sends the sequence K, C2, C10, C1, K without calling COM_OPEN or COM_CLOSE, so the
    ''' connection must already be open, and it stays as it is afterwards.
    ''' </summary>
    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        Try

            SEND_CMD("=K")          '----------ABORT OPERATION-----------
            SEND_CMD("=C2")          '----------END DOCUMENT (CHIUDO DOCUMENTO FISCALE)-----------
            SEND_CMD("=C10")          '----------READ X (ESEGUO LA X FISCALE)-----------
            SEND_CMD("=C1")          '----------OPEN DOCUMENT (RICORDATI DI RIAPRIRE IL NON FISCALE)-----------
            SEND_CMD("=K")          '----------ABORT OPERATION-----------

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Same sequence as FUNZ_RPTX with C3 in place of C2; like it, it neither opens nor closes the
    ''' connection.
    ''' </summary>
    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        Try

            SEND_CMD("=K")          '----------ABORT OPERATION-----------
            SEND_CMD("=C3")          '----------END DAY (CHIUDO LA GIORNATA FISCALE)-----------
            SEND_CMD("=C10")          '----------READ X (ESEGUO LA X FISCALE)-----------
            SEND_CMD("=C1")          '----------OPEN DOCUMENT (RICORDATI DI RIAPRIRE IL NON FISCALE)-----------
            SEND_CMD("=K")          '----------ABORT OPERATION-----------

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Sends K, C1 and C86 on the current connection, which must already be open.
    ''' </summary>
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try

            SEND_CMD("=K")          '-----------ABORT OPERATION--------------
            SEND_CMD("=C1")         '-----------OPEN RECEIPT (TICKET)--------------
            SEND_CMD("=C86")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False) Implements InterfacciaGenerale.FUNZ_CUT
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        Dim ris As String = ""
        Try

        Catch ex As Exception
            Throw ex
        End Try
        Return ris
    End Function

    'Gestione eventi scaturiti da registratore telematico
    Private Sub RispondiAEvento(ByVal o As Object, ByVal e As Microsoft.PointOfService.DirectIOEventArgs) Handles StampanteFiscale.DirectIOEvent
        Try
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub RispondiAEventoStatusUpdate(ByVal o As Object, ByVal e As Microsoft.PointOfService.StatusUpdateEventArgs) Handles StampanteFiscale.StatusUpdateEvent
        Try
        Catch ex As Exception
            Throw ex
        End Try
    End Sub




    Private Sub RispondiAErrorEvent(ByVal o As Object, ByVal e As Microsoft.PointOfService.DeviceErrorEventArgs) Handles StampanteFiscale.ErrorEvent
        Try
            Dim errore As String = e.ErrorCode.ToString()
            Dim errore2 As String = e.ErrorCodeExtended.ToString()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub RispondiATimeOutEvent(ByVal Messaggio As String) Handles StampanteFiscale.TimeOutEvent
        Try
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' The only place where _LANPARTY_CONNECTED becomes True; the wait loop in COM_OPEN ends as
    ''' soon as this runs.
    ''' </summary>
    Private Sub RispondiALANSocketEvent(ByVal Messaggio As String) Handles StampanteFiscale.LANSocketEvent
        Try

            _LANPARTY_CONNECTED = True
        Catch ex As Exception
            _LANPARTY_CONNECTED = False
            Throw ex
        End Try
    End Sub











    'FUNZIONI PRIVATE


    Private Sub SEND_CMD(ByVal stringaComando As String)
        ' Every printer command passes through here. Blank or whitespace-only strings are dropped,
        ' so calling it with an empty string does nothing.
        Try
            If stringaComando.Trim <> "" Then

                ' Swaps four characters for plain ones before sending, so text rows may use the
                ' triangle signs for < and > and the degree sign for an apostrophe; only a
                ' lowercase à is replaced, and other accented letters pass unchanged.
                stringaComando = stringaComando.Replace("◁", "<")
                stringaComando = stringaComando.Replace("▷", ">")
                stringaComando = stringaComando.Replace("°", "'")
                stringaComando = stringaComando.Replace("à", "a")


                ' Both numeric arguments are 0, and the whole command goes as the string argument;
                ' any exception from DirectIO is rethrown to the caller.
                IOUserData = StampanteFiscale.DirectIO(0, 0, stringaComando)

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Fixes a string to lun columns: longer text is cut, and shorter text is padded with spaces on
    ''' the right when allSin is True or on the left otherwise. For example, AB with lun 5 gives AB
    ''' and three spaces, or three spaces and AB. A Nothing string counts as length 0 and becomes
    ''' lun spaces.
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim ris As String = ""
        Try
            If Len(str) >= lun Then
                ris = Mid(str, 1, lun)
            ElseIf allSin Then
                ris = str & Space(lun - Len(str))
            Else
                ris = Space(lun - Len(str)) & str
            End If
            ' The replacement runs after padding and swaps six characters for six, so the width
            ' stays at lun: TOTALE EURO becomes TOT.   EURO. Only the exact forms TOTALE and
            ' totale match, and only when they survive the cut.
            ris = Replace(ris, "TOTALE", "TOT.  ")
            ris = Replace(ris, "totale", "TOT.  ")

            'uniformato per tutti

            Return (ris)

        Catch ex As Exception
            Throw ex
        End Try
        Return (ris)
    End Function
    ''' <summary>
    ''' Returns the text from the first character up to the first carriage return at or after start,
    ''' and removes that text and the carriage return from stringaLavoro, which is passed ByRef. For
    ''' example, AB, a carriage return and CD, with start 1, returns AB and leaves CD. With no
    ''' carriage return, the whole string is returned and stringaLavoro becomes empty.
    ''' </summary>
    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String
        While Mid(stringaLavoro, start, 1) <> vbCr And start < Len(stringaLavoro)
            start += 1
        End While

        Dim linea As String
        If Mid(stringaLavoro, start, 1) = vbCr Then
            linea = Mid(stringaLavoro, 1, start - 1)
        Else
            linea = Mid(stringaLavoro, 1, start)
        End If
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))
        Return (linea)

    End Function
    ''' <summary>
    ''' Centres str in lun columns: longer text is cut to lun, and empty text becomes lun spaces.
    ''' </summary>
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim ris As String = ""
        Try
            If Len(str) >= lun Then
                ris = Mid(str, 1, lun)
            ElseIf Len(str) = 0 Then
                ris = Space(lun)
            Else
                Dim spazio As Integer
                ' Assigning the Double quotient to an Integer rounds half to even: 5 characters in
                ' 32 columns leave 27 spare, giving 13.5, which becomes an indent of 14.
                spazio = (lun - Len(str)) / 2
                ris = Space(spazio) & str
                ris = ris & Space(lun - Len(str))
            End If
            Return (ris)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Walks leftward from start, clamped to the string length, and removes spaces until
    ''' blankToRemove of them are gone or position 1 has been passed. Removing a character shifts
    ''' only the characters to its right, so the positions still to be checked stay valid. For
    ''' example, A B C from position 5 with one space to remove gives A BC.
    ''' </summary>
    Private Function RemoveBlankFromRightToLeft(ByVal stringa As String, ByVal start As Integer, ByVal blankToRemove As Integer) As String
        Dim ris As String
        If start > Len(stringa) Then start = Len(stringa)
        Dim i As Integer = start
        ris = stringa
        While blankToRemove > 0 And i > 0
            If Mid(ris, i, 1) = " " Then
                ris = rimuoviCarattere(ris, i)
                blankToRemove -= 1
            End If
            i -= 1
        End While
        Return ris
    End Function
    ''' <summary>
    ''' Removes the character at the one-based posizione; a position outside 1 to the length returns
    ''' the string unchanged. For example, ABCD at position 2 gives ACD.
    ''' </summary>
    Private Function rimuoviCarattere(ByVal stringa As String, ByVal posizione As Integer) As String
        Dim ris As String = stringa
        If posizione >= 1 AndAlso posizione <= Len(stringa) Then
            If posizione = 1 Then
                ris = Mid(stringa, 2, Len(stringa) - 1)
            ElseIf posizione = Len(stringa) Then
                ris = Mid(stringa, 1, Len(stringa) - 1)
            Else
                ris = Mid(stringa, 1, posizione - 1) & Mid(stringa, posizione + 1, Len(stringa) - posizione)
            End If
        End If
        Return ris
    End Function
    ''' <summary>
    ''' Turns an amount into the digits-only form the commands carry: the stdRND result is formatted
    ''' with two decimals, then every comma and dot is removed. A value formatted as 12.50 goes out
    ''' as 1250, and 1234.5 as 123450, since the format has no thousands separator. Callers pass
    ''' absolute values for discounts.
    ''' </summary>
    Private Function uniformaValoreGlobe(ByVal numero As Decimal) As String
        Return Replace(Replace(Format(stdRND(numero), "0.00"), ",", ""), ".", "")
    End Function



End Class
