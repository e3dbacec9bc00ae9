' Drives a cash register through the native CeFdll.dll library to print fiscal receipts, invoices,
' non-fiscal slips, statements and order tickets, and to write to the customer display. SET_CLASS
' loads totals, payments, connection settings and customer data into fields that the other methods
' read. A session opens the connection (FIS_OPEN, DOC_OPEN, NFIS_OPEN, NFIS_OPENPROS or
' NFIS_OPENCMDA call COM_OPEN), adds rows with the ADD methods of the same family, and ends with
' FIS_CLOSE, DOC_CLOSE, NFIS_CLOSE, NFIS_CLOSEPROS or NFIS_CLOSECMDA, which send the closing
' commands and call COM_CLOSE. Every row is a digit-prefixed command string built from fixed-width
' text by UniformaStringa, UniformaPrezzo and UniformaReparto and sent with VbCEFWrite.
Imports System.Runtime.InteropServices

Public Class NEW_KUBEF
    Implements InterfacciaGenerale

    Private _VARIAZIONESUTOT As Decimal = 0
    ''' <summary>
    ''' Receipt total: sent to the printer by DOC_OPEN, DOC_CLOSE, NFIS_CLOSE and NFIS_CLOSEPROS,
    ''' shown by DISP_LOADTOTRES, and subtracted from the payments to get _RESTOCALCOLATO.
    ''' </summary>
    Private _TOTALESCONTRINO As Decimal = 0
    ''' <summary>
    ''' This and the next two amounts are the payment split; FIS_CLOSE prints a BUONO PASTO, CORR.
    ''' NON RISCOSSO or CONTANTE row for each one above zero, and SET_CLASS adds all three to work
    ''' out the change.
    ''' </summary>
    Private _PAGTICKET As Decimal = 0
    Private _PAGCREDITO As Decimal = 0
    Private _PAGCONTANTE As Decimal = 0
    Private _RESTOTICKET As Decimal = 0
    Private _SCONTRINOFINALE As Boolean = False
    Private _MISURATORE As String = ""
#Region "Variabili membro"
    Private _NONFISCALE As Boolean = False      'conterra' il progressivo tra uno scontrino di tipo fiscale e uno non fiscale
    Private _BAUD As Integer = 0                'conterra' la velocita' di trasmissione dati
    Private _PARITA As String = ""              'conterra' un valore dipendente dalla velocita'
    Private _DATO As Integer = 0                'conterra' la lunghezza del dato
    Private _STOP As Integer = 0                'conterra' il numero di stop-bit
    Private _PORTA As Integer = 0               'conterra' il numero della porta di comunicazione COMx
    Private _FLUSSO As Integer = 0              'conterra' il flusso
    ''' <summary>
    ''' Blank or empty selects the serial port in COM_OPEN and COM_CTRL; any other value is passed
    ''' to VbCEFOpenEth as the network address.
    ''' </summary>
    Private _PERCORSO As String = ""
    Private _RULLO As Integer = 0
    Private _DISPLAYSIZE As Integer = 0
    Private _DISPLAYRIGHE As Integer = 0
    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""
    ''' <summary>
    ''' Rows with a RIGA column, printed one per row by FIS_CLOSE (only when a VAT number or tax
    ''' code is set) and always by DOC_CLOSE, so it has to hold a table, not Nothing, before
    ''' DOC_CLOSE runs.
    ''' </summary>
    Private _TABSCOPARLANTE As DataTable = Nothing
    ''' <summary>
    ''' Residual amount and its description, printed only by NFIS_RESBP.
    ''' </summary>
    Private _RESIDUOBP As Decimal = 0
    Private _DESCRESIDUOBP As String = ""
    ''' <summary>
    ''' Change owed, derived in SET_CLASS and never negative; NFIS_CLOSE and DISP_LOADTOTRES print
    ''' it.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0
#End Region

#Region "Interfaccia library della stampante (CeFdll.dll)"
    'Ottiene le funzionalita del registratore di cassa su questa libreria:
    'Facendo riferimento al file .h disponibile nell'sdk e' possibile determinare
    'i valori di ritorno delle funzioni, e moltiplicarli per i 3 gruppi di risultati:
    '(x1000) errore
    '(x2000) ritorno carrello
    '(x3000) cassetto

    Private Declare Function VbCEFOpen Lib "CeFdll.dll" (ByVal intCom As Integer, ByVal dwBaudRate As Integer, ByVal byParity As Byte, ByVal byDataBit As Byte, ByVal byStopBit As Byte, ByVal byFlowControl As Byte, ByRef lpdwSysError As Integer) As Integer
    ''' <summary>
    ''' Sends one command string to the open connection; every print, display, drawer and report
    ''' method in the class ends in this call. FIS_CLOSE treats a nonzero return as failure and
    ''' throws.
    ''' </summary>
    Private Declare Function VbCEFWrite Lib "CeFdll.dll" (<MarshalAs(UnmanagedType.LPStr)> ByRef textcmd As String, ByRef lpdwSysError As Integer) As Integer
    Private Declare Function VbCEFRead Lib "CeFdll.dll" (ByRef RetData As Byte(), ByRef pdwByteRead As Integer, ByRef lpdwSysError As Integer) As Integer
    Private Declare Function VbCEFGetVersion Lib "CeFdll.dll" (ByRef RetData As Byte(), ByRef lpdwSysError As Integer) As Integer
    Private Declare Function VbCEFClose Lib "CeFdll.dll" (ByRef lpdwSysError As Integer) As Integer
    Private Declare Function VbCEFOpenEth Lib "CeFdll.dll" (<MarshalAs(UnmanagedType.LPStr)> ByRef textIp As String, ByVal dwPort As Integer, ByRef lpdwSysError As Integer) As Integer
#End Region

#Region "Property della classe"
    ''' <summary>
    ''' Fills every field in one call. The other methods read these fields, so this runs first: with
    ''' the default empty _PARITA, Byte.Parse in COM_OPEN would throw. The only derived value is
    ''' _RESTOCALCOLATO.
    ''' </summary>
    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, ByVal TOTALESCONTRINO As Decimal, ByVal PAGTICKET As Decimal, ByVal PAGCREDITO As Decimal, ByVal PAGCONTANTE As Decimal, ByVal RESTOTICKET As Decimal, ByVal SCONTRINOFINALE As Boolean, _
    ByVal MISURATORE As String, ByVal NONFISCALE As Boolean, ByVal BAUD As Integer, ByVal PARITA As String, ByVal DATO As Integer, ByVal BITSTOP As Integer, ByVal PORTA As Integer, ByVal FLUSSO As Integer, ByVal PERCORSO As String, ByVal RULLO As Integer, _
    ByVal DISPLAYSIZE As Integer, ByVal DISPLAYRIGHE As Integer, ByVal PARTITAIVA As String, ByVal CODICEFISCALE As String, ByVal TABSCOPARLANTE As DataTable, ByVal RESIDUOBP As Decimal, ByVal DESCRESIDUOBP As String) Implements InterfacciaGenerale.SET_CLASS
        Try

            Me._VARIAZIONESUTOT = VARIAZIONESUTOT
            Me._TOTALESCONTRINO = TOTALESCONTRINO
            Me._PAGTICKET = PAGTICKET
            Me._PAGCREDITO = PAGCREDITO
            Me._PAGCONTANTE = PAGCONTANTE
            Me._RESTOTICKET = RESTOTICKET
            Me._SCONTRINOFINALE = SCONTRINOFINALE

            Me._MISURATORE = MISURATORE
            Me._NONFISCALE = NONFISCALE
            Me._BAUD = BAUD
            Me._PARITA = PARITA
            Me._DATO = DATO
            ' BITSTOP is kept as the stop-bit count passed to VbCEFOpen.
            Me._STOP = BITSTOP
            Me._PORTA = PORTA
            Me._FLUSSO = FLUSSO
            Me._PERCORSO = PERCORSO
            Me._RULLO = RULLO
            Me._DISPLAYSIZE = DISPLAYSIZE
            Me._DISPLAYRIGHE = DISPLAYRIGHE
            Me._PARTITAIVA = PARTITAIVA
            Me._CODICEFISCALE = CODICEFISCALE
            Me._TABSCOPARLANTE = TABSCOPARLANTE
            Me._RESIDUOBP = RESIDUOBP
            Me._DESCRESIDUOBP = DESCRESIDUOBP
            ' Change is all payments minus the total: a 17.30 total paid with 20.00 cash and no
            ' voucher or credit gives 2.70.
            Me._RESTOCALCOLATO = Me._PAGCREDITO + Me._PAGTICKET + Me._PAGCONTANTE - Me._TOTALESCONTRINO
            ' An underpaid receipt, e.g. 15.00 against 17.30, gives -2.30 here and is clamped to
            ' 0, so NFIS_CLOSE skips the cash and change rows.
            If Me._RESTOCALCOLATO < 0 Then Me._RESTOCALCOLATO = 0

        Catch ex As Exception

            Throw ex

        End Try
    End Sub
#End Region

#Region "Funzioni della comunicazione seriale"

    '*************************************************************************************************
    '*** Apertura e lettura stato COM
    '*
    '****
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        ' Probes the serial port by opening and then closing it. Returns 0 when the open succeeds
        ' or when a network path is set, 1 when VbCEFOpen returns nonzero, and 5 when any
        ' exception is raised.
        Dim intrc, iOpenRC As Integer
        Dim codiceErrore As Integer = 0
        'Apertura della comunicazione
        Try
            Dim byRetData(1000) As Byte
            If Me._PERCORSO.Trim = "" Then
                ' Byte.Parse turns the stored parity string and the data, stop and flow integers
                ' into bytes; a non-numeric parity or any value outside 0 to 255 throws and ends
                ' up as code 5.
                intrc = VbCEFOpen(Me._PORTA, Me._BAUD, Byte.Parse(Me._PARITA), Byte.Parse(Me._DATO), Byte.Parse(Me._STOP), Byte.Parse(Me._FLUSSO), iOpenRC)
            Else
                ' With a network path no probe is made and the jump returns the initial code 0.
                GoTo exitSub
            End If
            ' Any nonzero result from VbCEFOpen counts as failure.
            If intrc Then
                codiceErrore = 1
                Return codiceErrore 'Errore
            End If

            ' The port is only a probe here, so it is closed again on success and a later COM_OPEN
            ' reopens it.
            COM_CLOSE()

        Catch ex As Exception
            ' Parse errors and failures raised by the native call both map to code 5.
            codiceErrore = 5
        End Try

exitsub:
        Return codiceErrore
    End Function
    ''' <summary>
    ''' Opens the connection used by every later VbCEFWrite: serial with the SET_CLASS settings when
    ''' _PERCORSO is blank, otherwise a network connection to _PERCORSO.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Dim rv As Integer
        Dim iOpenRC As Integer
        Try


            If Me._PERCORSO.Trim = "" Then
                rv = VbCEFOpen(Me._PORTA, Me._BAUD, Byte.Parse(Me._PARITA), Byte.Parse(Me._DATO), Byte.Parse(Me._STOP), Byte.Parse(Me._FLUSSO), iOpenRC)
            Else
                ' The network connection always uses port 9100; _PORTA is ignored on this path.
                rv = VbCEFOpenEth(Me._PERCORSO, 9100, iOpenRC)
            End If

            ' A nonzero return throws, so callers such as FIS_OPEN, DOC_OPEN and the NFIS open
            ' methods stop before sending any row.
            If rv Then Throw New Exception("Apertura comunicazione non riuscita su porta " + Me._PORTA.ToString)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Called at the end of each closing method and by COM_CTRL after a successful probe; the
    ''' native return value is not inspected.
    ''' </summary>
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Dim rv As Integer
        Dim iOpenRC As Integer
        Try

            rv = VbCEFClose(iOpenRC)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "Funzioni di stampa fiscale"

    Public Sub FIS_OPEN() Implements InterfacciaGenerale.FIS_OPEN
        'Siccome in questo modo di lavoro non è presente il comando di apertura scontrino
        'non ha senso parlare di METODO FIS_OPEN
        'Nella sequenza a “8 comandi” il corrispondente comando e' la apertura della porta seriale
        Try

            COM_OPEN()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints one sale line on a fiscal receipt, with the department code from UniformaReparto and
    ''' the amount from UniformaPrezzo; aliquotaIva and rigaMultipla are not used.
    ''' </summary>
    Public Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        Dim s As String
        Dim rv, rc As Integer
        Try

            ' With quantity 1 the unit price is the line amount; any other quantity, fractional
            ' ones included, takes the two-row branch.
            If (quantita = 1) Then
                ' Layout is a fixed prefix, the two-digit department, the 22 that matches the
                ' padded description width, the 22-character description and the nine-digit amount
                ' in hundredths.
                s = "31011" + NEW_KUBEF.UniformaReparto(reparto) + "22" + UniformaStringa(descrizione, 22, True) + NEW_KUBEF.UniformaPrezzo(prezzo)
                rv = VbCEFWrite(s, rc)
            Else
                ' Extra text row "price X quantity" padded to 32 columns, printed before the sale
                ' line; both numbers use Decimal.ToString, so their format follows the current
                ' culture.
                s = "3002132" + Me.UniformaStringa(prezzo.ToString + " X " + quantita.ToString, 32, True)
                rv = VbCEFWrite(s, rc)
                ' The sale line carries prezzoPerQuantita, not prezzo: price 2.50 times quantity 3
                ' with prezzoPerQuantita 7.50 sends amount 000000750.
                s = "31011" + NEW_KUBEF.UniformaReparto(reparto) + "22" + UniformaStringa(descrizione, 22, True) + NEW_KUBEF.UniformaPrezzo(prezzoPerQuantita)
                rv = VbCEFWrite(s, rc)

            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Adds a discount or surcharge to a fiscal receipt. The sign of variazione picks the command
    ''' and zero sends nothing; Reparto -1 applies it to the receipt, any other value to that
    ''' department.
    ''' </summary>
    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        Dim s, descS As String
        Dim rv, rc As Integer
        Try
            If Reparto = -1 Then
                If variazione < 0 Then
                    If suTotale Then descS = "Sconto_su_totale" Else descS = "Sconto"
                    ' The register receives the amount without its sign, so a -1.50 discount is
                    ' negated and sent as 000000150.
                    s = "3001322" + UniformaStringa(descS, 22, True) + NEW_KUBEF.UniformaPrezzo(-variazione)
                    rv = VbCEFWrite(s, rc)
                ElseIf variazione > 0 Then
                    If suTotale Then descS = "Maggiorazione su totale" Else descS = "Maggiorazione"
                    s = "3001222" + UniformaStringa(descS, 22, True) + NEW_KUBEF.UniformaPrezzo(variazione)
                    rv = VbCEFWrite(s, rc)
                End If
            Else
                If variazione < 0 Then
                    ' Department variations use fixed Sconto or Maggiorazione descriptions;
                    ' suTotale is ignored on this path.
                    s = "31013" + NEW_KUBEF.UniformaReparto(Reparto) + "22" + UniformaStringa("Sconto", 22, True) + NEW_KUBEF.UniformaPrezzo(-variazione)
                    rv = VbCEFWrite(s, rc)
                ElseIf variazione > 0 Then
                    s = "31012" + NEW_KUBEF.UniformaReparto(Reparto) + "22" + UniformaStringa("Maggiorazione", 22, True) + NEW_KUBEF.UniformaPrezzo(variazione)
                    rv = VbCEFWrite(s, rc)
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Closes a fiscal receipt: payment rows, optional customer and order rows, the closing
    ''' command, paper advance, drawer, then COM_CLOSE. Only the payment rows and the closing
    ''' command are checked, and a nonzero return throws before the port is closed.
    ''' </summary>
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.FIS_CLOSE
        Dim prezzoS As String
        Dim rv, rc As Integer
        Dim rg As DataRow
        Dim drScPar() As DataRow
        Dim s As String
        Try
            'Chiusura fisica dello scontrino
            rv = 0
            rc = 0
            ' Payments go out in a fixed order (vouchers, credit, cash), and a tender of zero or
            ' less gets no row.
            If Me._PAGTICKET > 0 Then
                'buoni pasto
                prezzoS = NEW_KUBEF.UniformaPrezzo(Me._PAGTICKET)
                s = "300511BUONO PASTO" + prezzoS
                rv = VbCEFWrite(s, rc)
                If rv Then Throw New Exception("Comando non eseguito dal registratore: " + s)
            End If
            If Me._PAGCREDITO > 0 Then
                'credito non riscosso
                prezzoS = NEW_KUBEF.UniformaPrezzo(Me._PAGCREDITO)
                s = "300518CORR. NON RISCOSSO" + prezzoS
                rv = VbCEFWrite(s, rc)
                If rv Then Throw New Exception("Comando non eseguito dal registratore: " + s)
            End If
            If Me._PAGCONTANTE > 0 Then
                'contante
                prezzoS = NEW_KUBEF.UniformaPrezzo(Me._PAGCONTANTE)
                s = "300408CONTANTE" + prezzoS
                rv = VbCEFWrite(s, rc)
                If rv Then Throw New Exception("Comando non eseguito dal registratore: " + s)
            End If
            'Gestione delle informazioni relative al cliente
            If (Me._PARTITAIVA <> "") Or (Me._CODICEFISCALE <> "") Then
                s = "3010132" + Me.UniformaStringa("", 32, True)
                rv = VbCEFWrite(s, rc)
                If Me._PARTITAIVA <> "" Then
                    s = "3010132" + Me.UniformaStringa("PARTITA IVA: " + Me._PARTITAIVA, 32, True)
                    rv = VbCEFWrite(s, rc)
                End If
                If Me._CODICEFISCALE <> "" Then
                    s = "3010132" + Me.UniformaStringa("CODICE FISC: " + Me._CODICEFISCALE, 32, True)
                    rv = VbCEFWrite(s, rc)
                End If
                ' Select with no filter returns every row of the table.
                drScPar = Me._TABSCOPARLANTE.Select
                If drScPar.Length > 0 Then
                    For Each rg In drScPar
                        s = "3010132" + Me.UniformaStringa(rg("RIGA"), 32, True)
                        rv = VbCEFWrite(s, rc)
                    Next
                End If
            End If

            ' An order number above zero is printed between two blank rows; zero or a negative
            ' number prints nothing.
            If numeroOrdinazione > 0 Then
                s = "3010132" + Me.UniformaStringa("", 32, True)
                rv = VbCEFWrite(s, rc)
                s = "3010132" + Me.UniformaStringa("ORDINAZIONE : " & numeroOrdinazione, 32, True)
                rv = VbCEFWrite(s, rc)
                s = "3010132" + Me.UniformaStringa("", 32, True)
                rv = VbCEFWrite(s, rc)
            End If

            ' The closing command is sent after every text row; the paper advance, drawer opening
            ' and COM_CLOSE follow it.
            s = "3011"
            rv = VbCEFWrite(s, rc)
            If rv Then Throw New Exception("Comando non eseguito dal registratore: " + s)

            'Eventuale avanzamento carta
            Me.FUNZ_CUT(False)

            'comando arriva al registratore specializzato e completa la stampa
            'Se sono impostate macchine sul Drawer1 apro il cassetto.
            Me.FUNZ_OPENCASS()

            Me.COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Starts an invoice: opens the connection, sends the total and the follow-up command, then
    ''' prints the heading rows. The connection stays open for DOC_ADDART and DOC_ADDSCOMAG and is
    ''' closed by DOC_CLOSE.
    ''' </summary>
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, _
                        ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, _
                        ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        Dim pi As String
        Dim day As String
        Dim rv, rc As Integer
        Try
            'Data di oggi
            day = Now.Date
            'Apertura della porta di comunicazione
            Me.COM_OPEN()

            '*******************************************************************************
            'Inizio l'emissione della fattura
            '********************************************************************************
            'Specifichiamo il pagamento
            Dim s As String = "400121" + NEW_KUBEF.UniformaPrezzo(Me._TOTALESCONTRINO)
            ' The invoice amount is the SET_CLASS total in nine-digit hundredths, sent before any
            ' heading row.
            rv = VbCEFWrite(s, rc)

            'Effettuiamo il calcolo della emissione fattura
            s = "4002"
            rv = VbCEFWrite(s, rc)

            'Individuiamo la partita iva o il codice fiscale
            pi = partitaIva
            ' The VAT number wins; the tax code is printed only when the VAT number is empty.
            If pi = "" Then pi = codiceFiscale

            '*******************************************************************************

            'Utilizziamo i comandi liberi 4003 e 4004 per la stampa dell'intestazione e del pie' di pagina
            s = "4003132" + Me.UniformaStringa("FATTURA", 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("NUMERO : " & numeroFattura, 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("DEL :    " + day, 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("DESTINATARIO :", 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa(Trim(denominazione), 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa(Trim(indirizzo), 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa(Trim(cap), 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa(Trim(pi), 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("DESCRIZIONE DEI BENI E SERVIZI", 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("------------------------------", 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)
            'riga fissa
            s = "4003132" + "                            EURO"
            ' This row is already 32 characters long, with EURO at the right edge, so it skips
            ' UniformaStringa.
            rv = VbCEFWrite(s, rc)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints an invoice item as two 32-column rows: "quantity X rounded price" on the left, then a
    ''' 22-column description followed by prezzoPerQuantita right-aligned in 10 columns.
    ''' </summary>
    Public Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Dim s1, s2 As String
        Dim rv, rc As Integer

        Try
            s2 = ""
            s2 = Me.UniformaStringa(quantita.ToString + " X " + ElriTor.GestioneMatematica.stdRND(prezzo).ToString, 32, True)
            s1 = "4003132" + s2
            rv = VbCEFWrite(s1, rc)

            ' Format "0.00" always gives two decimals; a value wider than 10 characters is cut
            ' from the right by UniformaStringa.
            s2 = Me.UniformaStringa(descrizione, 22, True) + Me.UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
            s1 = "4003132" + s2

            rv = VbCEFWrite(s1, rc)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints a discount or surcharge as a plain text row on the invoice; zero prints nothing and
    ''' Reparto is ignored.
    ''' </summary>
    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Dim s As String
        Dim s1, descS As String
        Dim rv, rc As Integer

        Try
            If variazione < 0 Then
                'sconto
                If suTotale Then descS = "Sconto su totale" Else descS = "Sconto"
                ' Unlike FIS_ADDSCOMAG, the discount keeps its minus sign here, right-aligned in
                ' 10 columns.
                s = Me.UniformaStringa(descS, 22, True) + Me.UniformaStringa(Format(ElriTor.GestioneMatematica.stdRND(variazione), "0.00"), 10, False)
                s1 = "4003132" + s

                rv = VbCEFWrite(s1, rc)

            ElseIf variazione > 0 Then
                'maggiorazione
                If suTotale Then descS = "Maggiorazione su totale" Else descS = "Maggiorazione"
                s = Me.UniformaStringa(descS, 22, True) + Me.UniformaStringa(Format(ElriTor.GestioneMatematica.stdRND(variazione), "0.00"), 10, False)
                s1 = "4003132" + s
                rv = VbCEFWrite(s1, rc)

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Finishes an invoice with the extra rows, the total, date and time, paper advance, the
    ''' closing command, the drawer and COM_CLOSE; return values are not checked.
    ''' </summary>
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Dim s As String
        Dim rv, rc As Integer
        Dim day, tm As String
        Dim rg As DataRow
        Dim drScPar() As DataRow
        Try

            day = Now.Date
            tm = Now.Hour & ":" & Now.Minute.ToString("00")

            'Aggiungiamo al pie' di pagina della fattura le informazioni aggiuntive del cliente
            s = "4003132" + Me.UniformaStringa("----------------------------------------", 32, True)
            ' The dash string is longer than 32, so UniformaStringa trims it to a 32-column rule.
            rv = VbCEFWrite(s, rc)
            drScPar = Me._TABSCOPARLANTE.Select
            If drScPar.Length > 0 Then
                For Each rg In drScPar
                    s = "4003132" + Me.UniformaStringa(rg("RIGA"), 32, True)
                    rv = VbCEFWrite(s, rc)
                Next
            End If

            ' The total row uses its own prefix, with a 22-column label and the nine-digit amount
            ' from UniformaPrezzo.
            s = "4003F22" + UniformaStringa("TOTALE EURO", 22, True) + NEW_KUBEF.UniformaPrezzo(Me._TOTALESCONTRINO)
            rv = VbCEFWrite(s, rc)

            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)
            ' The hour is a plain number and the minute has two digits, so 9:05 prints as 9:05.
            s = "4003132" + Me.UniformaStringa(day + "  " + tm, 32, True)
            ' day holds the date converted to text by the current culture, with no time part since
            ' Now.Date is midnight.
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)

            'taglio carta
            Me.FUNZ_CUT(False)

            'DOCUMENTO VALIDATO CHIUDIAMO LA FATTURA

            s = "4006"
            rv = VbCEFWrite(s, rc)

            'Apertura cassetto
            Me.FUNZ_OPENCASS()

            Me.COM_CLOSE()

            '********************************************************************************
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens the connection and starts a non-fiscal slip with a blank row and a right-aligned EURO
    ''' column heading; StampaIntestazione is not used.
    ''' </summary>
    Public Sub NFIS_OPEN(Optional ByVal StampaIntestazione As Boolean = False) Implements InterfacciaGenerale.NFIS_OPEN
        Dim rv, rc As Integer
        Try
            Me.COM_OPEN()
            Dim s As String = "40011"
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)
            ' Passing False to UniformaStringa right-aligns the text, so EURO ends at column 32
            ' above the amounts.
            s = "4003132" + Me.UniformaStringa("EURO", 32, False)
            rv = VbCEFWrite(s, rc)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints the same two rows as DOC_ADDART, but inside a non-fiscal slip.
    ''' </summary>
    Public Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
        Dim s1, s2 As String
        Dim rv, rc As Integer

        Try
            s2 = ""
            s2 = Me.UniformaStringa(quantita.ToString + " X " + ElriTor.GestioneMatematica.stdRND(prezzo).ToString, 32, True)
            s1 = "4003132" + s2
            rv = VbCEFWrite(s1, rc)

            s2 = Me.UniformaStringa(descrizione, 22, True) + Me.UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
            s1 = "4003132" + s2

            rv = VbCEFWrite(s1, rc)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same text rows as DOC_ADDSCOMAG, with the sign kept; zero prints nothing.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Dim s As String
        Dim s1, descS As String
        Dim rv, rc As Integer

        Try
            If variazione < 0 Then
                'sconto

                If suTotale Then descS = "Sconto su totale" Else descS = "Sconto"
                s = Me.UniformaStringa(descS, 22, True) + Me.UniformaStringa(Format(ElriTor.GestioneMatematica.stdRND(variazione), "0.00"), 10, False)
                s1 = "4003132" + s

                rv = VbCEFWrite(s1, rc)

            ElseIf variazione > 0 Then
                'maggiorazione
                If suTotale Then descS = "Maggiorazione su totale" Else descS = "Maggiorazione"
                s = Me.UniformaStringa(descS, 22, True) + Me.UniformaStringa(Format(ElriTor.GestioneMatematica.stdRND(variazione), "0.00"), 10, False)
                s1 = "4003132" + s

                rv = VbCEFWrite(s1, rc)


            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends a non-fiscal slip: the total row (plus cash and change when change is owed), blank
    ''' rows, the closing command, the drawer and COM_CLOSE.
    ''' </summary>
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.NFIS_CLOSE
        Dim s As String
        Dim rv, rc As Integer

        Try

            ' A negative total skips the total, cash and change rows altogether, leaving only the
            ' blank row and the closing command.
            If Me._TOTALESCONTRINO >= 0 Then
                s = "TOTALE EURO           " + Me.UniformaStringa(Format(Me._TOTALESCONTRINO, "0.00"), 10, False)
                ' The label is 22 characters and the amount 10, so the total fills exactly 32
                ' columns; this row uses a different prefix from the ordinary rows.
                s = "4003432" + Me.UniformaStringa(s, 32, True)
                rv = VbCEFWrite(s, rc)

                'Se lo scontrino è incassato aggiungo le 2 righe di resto e contanti fittizie
                If Me._RESTOCALCOLATO > 0 Then
                    ' The cash row shows the cash received.
                    s = "CONTANTE              " + Me.UniformaStringa(Format(Me._PAGCONTANTE, "0.00"), 10, False)
                    s = "4003132" + Me.UniformaStringa(s, 32, True)
                    rv = VbCEFWrite(s, rc)
                    ' Change comes from SET_CLASS: 20.00 cash against a 17.30 total prints RESTO
                    ' right-aligned as 2.70.
                    s = "RESTO                 " + Me.UniformaStringa(Format(Me._RESTOCALCOLATO, "0.00"), 10, False)
                    s = "4003132" + Me.UniformaStringa(s, 32, True)
                    rv = VbCEFWrite(s, rc)
                End If

                s = "4003132" + Me.UniformaStringa("", 32, True)
                rv = VbCEFWrite(s, rc)
            End If

            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)

            'Chiusura fisica dello scontrino
            s = "4004"
            rv = VbCEFWrite(s, rc)

            'comando arriva al registratore specializzato e completa la stampa
            'Se sono impostate macchine sul Drawer1 apro il cassetto.
            Me.FUNZ_OPENCASS()

            Me.COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints a self-contained non-fiscal slip with the residual description and amount between two
    ''' rows of &gt; characters; it opens and closes the connection itself and does not open the
    ''' drawer.
    ''' </summary>
    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Dim rv, rc As Integer
        Dim s As String
        Try

            Me.COM_OPEN()
            s = "40011"
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa(_DESCRESIDUOBP, 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)
            ' The amount, formatted by stdFRM and followed by " EURO  ", is right-aligned in 32
            ' columns.
            s = "4003132" + Me.UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESIDUOBP) + " EURO  ", 32, False)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)

            'Chiusura fisica dello scontrino
            s = "4004"
            rv = VbCEFWrite(s, rc)
            Me.COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Starts a non-fiscal document without calling COM_OPEN, unlike NFIS_OPEN, so it sends on
    ''' whatever connection is already open. NFIS_CLOSEDOC is its counterpart.
    ''' </summary>
    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Dim rv, rc As Integer
        Try
            Dim s As String = "30160"
            rv = VbCEFWrite(s, rc)
            s = "40011"
            rv = VbCEFWrite(s, rc)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Every row of statements and order tickets goes through here: text is cut or padded to 32
    ''' columns, then the euro sign becomes E.
    ''' </summary>
    Public Sub NFIS_FREEROW(ByVal stringa As String) Implements InterfacciaGenerale.NFIS_FREEROW
        Dim rv, rc As Integer
        Dim s1 As String

        Try
            s1 = "4003132" + Me.UniformaStringa(stringa, 32, True)
            ' The replacement runs after padding and swaps one character for one, so the row stays
            ' 32 columns wide.
            s1 = Replace(s1, "€", "E")
            rv = VbCEFWrite(s1, rc)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends the document begun by NFIS_OPENDOC with the same closing command as the slips, then a
    ''' second command; the connection is left open.
    ''' </summary>
    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Dim rv, rc As Integer

        Try


            Dim s As String = "4004"
            rv = VbCEFWrite(s, rc)
            s = "30161"
            rv = VbCEFWrite(s, rc)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Opens the connection, starts a statement and prints the heading one centered row per line,
    ''' then a blank row and the right-aligned EURO heading.
    ''' </summary>
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Dim rv, rc As Integer
        Dim righeArr() As String

        Try
            Me.COM_OPEN()
            Dim s As String = "40011"
            rv = VbCEFWrite(s, rc)

            ' Lines are split on CR and any LF is removed, so "A" CR LF "B" gives rows "A" and
            ' "B"; an empty heading still gives one blank row, and Nothing throws.
            righeArr = intestazioneProspetto.Split(ControlChars.Cr)
            For i As Integer = 0 To UBound(righeArr)
                Me.NFIS_FREEROW(Me.CentraStringa(Replace(righeArr(i), Chr(10), ""), 32))
            Next
            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("EURO", 32, False)
            rv = VbCEFWrite(s, rc)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Statement item rows, like NFIS_ADDART but formatted by stdFRM and sent through NFIS_FREEROW,
    ''' so a euro sign in the description is replaced.
    ''' </summary>
    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Dim s1 As String

        Try
            s1 = Me.UniformaStringa(quantita.ToString + " X " + ElriTor.GestioneMatematica.stdFRM(prezzo), 32, True)
            Me.NFIS_FREEROW(s1)

            s1 = Me.UniformaStringa(descrizione, 22, True) + Me.UniformaStringa(ElriTor.GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
            Me.NFIS_FREEROW(s1)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Statement discount or surcharge row with the sign kept; zero prints nothing and Reparto is
    ''' ignored.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Dim s, descS As String

        Try
            If variazione < 0 Then
                'sconto
                If suTotale Then descS = "Sconto su totale" Else descS = "Sconto"
                s = Me.UniformaStringa(descS, 22, True) + Me.UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                Me.NFIS_FREEROW(s)
            ElseIf variazione > 0 Then
                'maggiorazione
                If suTotale Then descS = "Maggiorazione su totale" Else descS = "Maggiorazione"
                s = Me.UniformaStringa(descS, 22, True) + Me.UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                Me.NFIS_FREEROW(s)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends a statement with a separator, the total row, the centered footer lines, the closing
    ''' command and COM_CLOSE; unlike NFIS_CLOSE it prints no cash or change rows and does not open
    ''' the drawer.
    ''' </summary>
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Dim rv, rc As Integer
        Dim s As String
        Dim righeArr() As String

        Try
            s = ""

            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)

            Me.NFIS_FREEROW("--------------------------------")

            ' 22-column label plus a 10-column stdFRM amount make a 32-column row, sent with the
            ' same prefix NFIS_CLOSE uses for its total.
            s = Me.UniformaStringa("TOTALE", 22, True) + Me.UniformaStringa(ElriTor.GestioneMatematica.stdFRM(Me._TOTALESCONTRINO), 10, False)
            s = "4003432" + Me.UniformaStringa(s, 32, True)
            rv = VbCEFWrite(s, rc)

            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)

            ' Footer lines are split and centered the same way as the heading in NFIS_OPENPROS.
            righeArr = codaProspetto.Split(ControlChars.Cr)
            For i As Integer = 0 To UBound(righeArr)
                Me.NFIS_FREEROW(Me.CentraStringa(Replace(righeArr(i), Chr(10), ""), 32))
            Next

            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)

            'Chiusura fisica dello scontrino
            s = "4004"
            rv = VbCEFWrite(s, rc)
            Me.COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Opens the connection and starts an order ticket with a centered heading and one blank row;
    ''' unlike NFIS_OPENPROS there is no EURO column.
    ''' </summary>
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Dim rv, rc As Integer
        Dim righeArr() As String

        Try
            Me.COM_OPEN()
            Dim s As String = "40011"
            rv = VbCEFWrite(s, rc)

            righeArr = intestazioneComanda.Split(ControlChars.Cr)
            For i As Integer = 0 To UBound(righeArr)
                Me.NFIS_FREEROW(Me.CentraStringa(Replace(righeArr(i), Chr(10), ""), 32))
            Next
            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Dim s1 As String
        Try
            ' Order ticket rows carry no price: 22 columns of description, then " X quantity"
            ' right-aligned in 10 columns.
            s1 = Me.UniformaStringa(descrizione, 22, True) + Me.UniformaStringa(" X " + ElriTor.GestioneMatematica.stdFRM(quantita), 10, False)

            Me.NFIS_FREEROW(s1)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA
    End Sub

    ''' <summary>
    ''' Ends an order ticket with two blank rows, the centered footer, a blank row, the closing
    ''' command and COM_CLOSE; no total is printed and the drawer stays shut.
    ''' </summary>
    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Dim rv, rc As Integer
        Dim s As String
        Dim righeArr() As String

        Try
            s = ""

            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)
            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)

            ' Footer lines are split on CR with LF removed, one centered row each, as in
            ' NFIS_OPENPROS.
            righeArr = codaComanda.Split(ControlChars.Cr)
            For i As Integer = 0 To UBound(righeArr)
                Me.NFIS_FREEROW(Me.CentraStringa(Replace(righeArr(i), Chr(10), ""), 32))
            Next

            s = "4003132" + Me.UniformaStringa("", 32, True)
            rv = VbCEFWrite(s, rc)

            'Chiusura fisica dello scontrino
            s = "4004"
            rv = VbCEFWrite(s, rc)
            Me.COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "Funzioni del display"

    ''' <summary>
    ''' Writes up to 40 characters to the customer display; longer text is cut and shorter text is
    ''' padded with spaces to clear the rest.
    ''' </summary>
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Dim rc, rv As Integer
        Try

            Dim s As String = "7007" + Me.UniformaStringa(messaggio, 40, True)

            rv = VbCEFWrite(s, rc)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds two 20-character display rows, each cut or padded on the right, and sends the
    ''' 40-character result through DISP_LOAD.
    ''' </summary>
    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Dim s1, s2 As String
        Dim l As Integer
        Try
            s1 = ""
            s2 = ""
            l = Len(primaRiga)

            If l >= 20 Then
                s1 = Mid(primaRiga, 1, 20)
            Else
                s1 = primaRiga + Space(20 - Len(primaRiga))
            End If

            l = Len(secondaRiga)

            If l >= 20 Then
                s2 = Mid(secondaRiga, 1, 20)
            Else
                s2 = secondaRiga + Space(20 - Len(secondaRiga))
            End If
            ' The split at column 20 depends on the display wrapping after 20 characters;
            ' DISP_LOADTOTRES relies on the same layout.
            Me.DISP_LOAD(s1 + s2)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Shows the total on the first 20 display characters and the change on the next 20: a
    ''' 10-character label plus a 10-column right-aligned amount each.
    ''' </summary>
    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Dim s As String
        Try
            s = ""
            s = "TOTALE:   " + Me.UniformaStringa(ElriTor.GestioneMatematica.stdFRM(Me._TOTALESCONTRINO), 10, False) + "RESTO:    " + Me.UniformaStringa(ElriTor.GestioneMatematica.stdFRM(Me._RESTOCALCOLATO), 10, False)
            Me.DISP_LOAD(s)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "Subroutine di funzionamento generico"

    '*************************************************************************************************
    '*** Funzione di X-Report (2103)
    '*
    '****
    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        ' Like the other FUNZ methods it neither opens nor closes the connection, so the caller
        ' must already hold it open.
        Dim rc, rv As Integer
        Try
            Dim s As String = "2103"
            rv = VbCEFWrite(s, rc)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '*************************************************************************************************
    '*** Funzione di Z-Report (2002) Ritorno Carrello letto (2102)
    '*
    '****
    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        ' Sends the two report commands one after the other in a single call.
        Dim rc, rv As Integer
        Try

            Dim s As String = "2002"
            rv = VbCEFWrite(s, rc)
            s = "2102"
            rv = VbCEFWrite(s, rc)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '*************************************************************************************************
    '*** Funzione di Apertura del cassetto1 (70081, 1109)
    '*
    '****
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        ' Called by FIS_CLOSE, DOC_CLOSE and NFIS_CLOSE after their closing command and before
        ' COM_CLOSE.
        Dim rv, rc As Integer
        Try

            Dim s As String = "70081"
            rv = VbCEFWrite(s, rc)
            s = "1109"
            rv = VbCEFWrite(s, rc)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '*************************************************************************************************
    '*** Funzione di Taglio della Carta
    '*
    '****
    Public Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False) Implements InterfacciaGenerale.FUNZ_CUT
        ' taglioCompleto chooses between two paper commands; FIS_CLOSE and DOC_CLOSE both pass
        ' False.
        Dim rv, rc As Integer
        Try
            Dim s As String

            If taglioCompleto Then
                s = "3015"
                rv = VbCEFWrite(s, rc)
            Else
                s = "3013"
                rv = VbCEFWrite(s, rc)

            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    '*************************************************************************************************
    '*** Routine che non ha riscontri con le funzioni del registratore di cassa previste dalle librerie
    '*
    '****
    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        Dim result As String = ""
        Try
        Catch ex As Exception
            Throw ex
        End Try
        Return result


    End Function

#End Region

#Region "Functional"
    ''' <summary>
    ''' Gives a string exactly lun characters long: longer text keeps its first lun characters,
    ''' shorter text is padded on the right when allSin is True and on the left otherwise. For
    ''' example "EURO" with 32 and False gives 28 spaces then EURO; Nothing gives lun spaces.
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim result As String
        Dim l As Integer

        result = ""
        Try
            l = Len(str)
            If l >= lun Then
                result = Mid(str, 1, lun)
            Else
                If allSin Then
                    result = str + Space(lun - l)
                Else
                    result = Space(lun - l) + str
                End If
            End If
            Return result
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the text before the first CR, counting from position 1, and removes that text and
    ''' the CR from stringaLavoro. "AB" CR "CD" returns "AB" and leaves "CD"; text with no CR is
    ''' returned whole and leaves an empty string.
    ''' </summary>
    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String
        While Mid(stringaLavoro, start, 1) <> Chr(13) And start < Len(stringaLavoro)
            start += 1
        End While
        If Mid(stringaLavoro, start, 1) = Chr(13) Then
            substringLinea = Mid(stringaLavoro, 1, start - 1)
        Else
            substringLinea = Mid(stringaLavoro, 1, start)
        End If
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))
    End Function

    ''' <summary>
    ''' Puts offs spaces before the text, where offs is half the free width, and lun minus the text
    ''' length spaces after it; text as long as lun or longer is cut to lun, and empty text gives
    ''' lun spaces.
    ''' </summary>
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim result As String
        Dim l, offs As Integer

        result = ""
        Try
            l = Len(str)
            If l >= lun Then
                result = Mid(str, 1, lun)
            Else
                If l = 0 Then
                    result = Space(lun)
                Else
                    ' CInt rounds halves to even: for lun 32 and a 5-character text, 27/2 = 13.5
                    ' becomes 14, and NFIS_FREEROW's UniformaStringa later cuts the trailing
                    ' spaces back to 32 columns.
                    offs = CInt((lun - l) / 2)
                    result = Space(offs) + str
                    result = result + Space(lun - l)
                End If
            End If
            Return result
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Turns an amount into the nine-digit, zero-padded hundredths string the commands use: if
    ''' stdRND returns 12.50, times 100 gives 1250, sent as 000001250.
    ''' </summary>
    Public Shared Function UniformaPrezzo(ByVal prz As Decimal) As String
        Dim s As String
        Dim s1 As String


        s = "000000000"
        Try
            s1 = Format(ElriTor.GestioneMatematica.stdRND(prz) * 100, "0")
            ' The zero prefix is 9 minus the digit count; a scaled value longer than nine
            ' characters gives Mid a negative length and raises an exception.
            s = Mid("000000000", 1, 9 - Len(s1)) + s1

            Return s

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Maps a department to two digits: 2 to 9 become "02" to "09", 10 to 20 are used as they are,
    ''' and anything else, including 1, 0, -1 or 25, falls back to "01".
    ''' </summary>
    Public Shared Function UniformaReparto(ByVal rep As Integer) As String
        Dim s As String

        s = "01"
        Try

            If rep > 1 And rep < 10 Then
                s = "0" + rep.ToString
            ElseIf rep > 9 And rep < 21 Then
                s = rep.ToString
            End If

            Return s
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

End Class
