' Drives an OPOS fiscal printer through the OposFiscalPrinter_1_11_Lib COM object to print fiscal
' receipts, non-fiscal documents and free rows, and to write text to the attached display.
' SET_CLASS must run first: it stores totals, payments, connection settings and a footer table in
' fields that the later calls read. Each *_OPEN method calls COM_OPEN, which writes the port and
' baud rate under the registry key in _PERCORSO and then opens, claims and enables the device held
' in OPOS_OBJ. The add methods print into the open document, and each *_CLOSE method ends it and
' then calls COM_CLOSE, which releases the device and sets OPOS_OBJ back to Nothing. The display,
' report, drawer and NFIS_OPENDOC/NFIS_CLOSEDOC methods do not open the device themselves, so a
' caller must have opened it first.
Imports ElriTor

Public Class NEW_OPOSFiscalPrinter
    Implements InterfacciaGenerale
    'UN MODULO PER GESTIRE LE STAMPANTI COMPATIBILI CON LO STANDARD OPOS : TM-H5000, TM-U950
    Private Const DIRECTIO_FPTR_DRAWER_OPEN As Integer = 1000

    ''' <summary>
    ''' DirectIO command codes handed to the driver as they are. FUNZ_OPENCASS sends DRAWER_OPEN,
    ''' and DISP_LOAD sends DY_CLEAR and DY_PRINTTEXT.
    ''' </summary>
    Private Const DIRECTIO_FPTR_DRAWER_GET As Integer = 1001
    Private Const DIRECTIO_FPTR_BMPLOAD As Integer = 1100
    Private Const DIRECTIO_FPTR_BMPERASE As Integer = 1102
    Private Const DIRECTIO_FPTR_DY_CLEAR As Integer = 1301
    Private Const DIRECTIO_FPTR_DY_PRINTTEXT As Integer = 1302
    Private Const DIRECTIO_FPTR_DY_BMPLOAD As Integer = 1303
    Private Const DIRECTIO_FPTR_DY_BMPERASE As Integer = 1304
    Private Const DIRECTIO_FPTR_DY_BMPSHOW As Integer = 1305

    Private Const DIRECTIO_FPTR_REPORT_EJ As Integer = 1500
    Private Const DIRECTIO_FPTR_REPORT_X As Integer = 1501
    Private Const DIRECTIO_FPTR_REPORT_REQUEST As Integer = 1502
    Private Const DIRECTIO_FPTR_RESET_TOTALIZERS As Integer = 1600
    Private Const DIRECTIO_FPTR_DEPARTMENTCFG As Integer = 9001

    ''' <summary>
    ''' Live device handle. COM_OPEN and COM_CTRL replace it with a new instance and COM_CLOSE sets
    ''' it to Nothing, so it is Nothing between documents. Every method that prints needs it set.
    ''' </summary>
    Private OPOS_OBJ As OposFiscalPrinter_1_11_Lib.OPOSFiscalPrinter = Nothing
    ''' <summary>
    ''' Width in columns of every non-fiscal row. Label/amount rows split it into a 20-column
    ''' left-aligned label and a LEN_NONFISCROW - 20 = 10 column right-aligned amount.
    ''' </summary>
    Private LEN_NONFISCROW As Integer = 30
    Private _VARIAZIONESUTOT As Decimal = 0
    Private _TOTALESCONTRINO As Decimal = 0
    Private _PAGTICKET As Decimal = 0
    Private _PAGCREDITO As Decimal = 0
    Private _PAGCONTANTE As Decimal = 0
    Private _RESTOTICKET As Decimal = 0
    Private _SCONTRINOFINALE As Boolean = False
    Private _MISURATORE As String = ""
    Private _NONFISCALE As Boolean = False
    Private _BAUD As Integer = 0
    Private _PARITA As String = ""
    Private _DATO As Integer = 0
    Private _STOP As Integer = 0
    Private _PORTA As Integer = 0
    Private _FLUSSO As Integer = 0
    Private _PERCORSO As String = ""
    Private _RULLO As Integer = 0
    Private _DISPLAYSIZE As Integer = 0
    Private _DISPLAYRIGHE As Integer = 0
    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""
    ''' <summary>
    ''' Rows that DOC_CLOSE prints one by one from their "RIGA" column. DOC_CLOSE calls Select on it
    ''' without checking it first, so SET_CLASS has to supply a table before an invoice is closed.
    ''' </summary>
    Private _TABSCOPARLANTE As DataTable = Nothing
    Private _RESIDUOBP As Decimal = 0
    Private _DESCRESIDUOBP As String = ""
    ''' <summary>
    ''' Change owed to the customer. SET_CLASS works it out, and NFIS_CLOSE and DISP_LOADTOTRES
    ''' print it.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0



    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Stores the receipt and connection settings for later calls and derives _RESTOCALCOLATO. The
    ''' BITSTOP argument is kept in _STOP.
    ''' </summary>
    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal,
                         ByVal TOTALESCONTRINO As Decimal,
                         ByVal PAGTICKET As Decimal,
                         ByVal PAGCREDITO As Decimal,
                         ByVal PAGCONTANTE As Decimal,
                         ByVal RESTOTICKET As Decimal,
                         ByVal SCONTRINOFINALE As Boolean,
                         ByVal MISURATORE As String,
                         ByVal NONFISCALE As Boolean,
                         ByVal BAUD As Integer,
                         ByVal PARITA As String,
                         ByVal DATO As Integer,
                         ByVal BITSTOP As Integer,
                         ByVal PORTA As Integer,
                         ByVal FLUSSO As Integer,
                         ByVal PERCORSO As String,
                         ByVal RULLO As Integer,
                         ByVal DISPLAYSIZE As Integer,
                         ByVal DISPLAYRIGHE As Integer,
                         ByVal PARTITAIVA As String,
                         ByVal CODICEFISCALE As String,
                         ByVal TABSCOPARLANTE As DataTable,
                         ByVal RESIDUOBP As Decimal,
                         ByVal DESCRESIDUOBP As String) Implements InterfacciaGenerale.SET_CLASS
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
            ' Sums all three payment types before subtracting the total. For example, credit 0,
            ' ticket 5 and cash 20 against a total of 22.50 give 4.50. Underpayment, such as 10
            ' paid against 22.50, would give -12.50, and the next step clamps that to 0 so no
            ' negative change is shown.
            _RESTOCALCOLATO = _PAGCREDITO + _PAGTICKET + _PAGCONTANTE - _TOTALESCONTRINO
            If _RESTOCALCOLATO < 0 Then
                _RESTOCALCOLATO = 0
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Test connection that does the same steps as COM_OPEN but reports the result as a code rather
    ''' than an exception. It returns 300 when the registry key is missing, 310 when Open fails, 320
    ''' when ClaimDevice fails, and 0 when the device was opened, enabled and then closed again.
    ''' </summary>
    Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        Dim res As Integer = 0
        Try
            Dim port As String = ""
            Dim linea() As String = Nothing
            'come test cerca di vedere se esiste la chiave di registro passata
            'in pratica cerco di leggerla e vedo se va in errore

            If Not verificaEsistenzaChiaveRegistro_LOCAL_MACHINE(_PERCORSO, "") Then
                'chiave di registro non trovata->esco subito
                res = 300
                Return res
            End If

            'idata porta trasformalo in COM + numero di porta
            port = "COM" & _PORTA


            ' The port and baud rate are written under _PERCORSO before Open, so the driver reads
            ' them when it opens the device. _PORTA 3, for example, is stored as "COM3".
            scritturaSottoChiaveRegistro_LOCAL_MACHINE(_PERCORSO, "Port", port, 1, "")
            scritturaSottoChiaveRegistro_LOCAL_MACHINE(_PERCORSO, "Baudrate", _BAUD, 4, "")
            OPOS_OBJ = Nothing
            ' A new driver instance is created on every call, so no state is carried over from an
            ' earlier session.
            OPOS_OBJ = New OposFiscalPrinter_1_11_Lib.OPOSFiscalPrinterClass

            With OPOS_OBJ
                'SCRIVO IN REGISTRO
                Dim defaultLogicalName As String = EstraiNomeFile(_PERCORSO)
                Dim opExtended As Integer = 0
                Dim opState As Integer = 0
                Dim op As Integer = 0
                op = CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).Open(defaultLogicalName)

                If op <> 0 Then
                    res = 310
                    Return res
                End If
                ' Claims the device with a 2000 ms timeout. Open has already succeeded at this
                ' point, so the failure branch calls Close before returning 320.
                op = CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).ClaimDevice(2000)
                If op <> 0 Then
                    .Close()
                    res = 320
                    Return res
                End If

                ' The device must be enabled before the driver accepts output from it.
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).DeviceEnabled = True


            End With
            ' On success the test releases the device again, so OPOS_OBJ is Nothing when 0 is
            ' returned and the next document must call COM_OPEN.
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Opens the device for a document and leaves it claimed and enabled in OPOS_OBJ. Each failure
    ''' becomes an exception with an Italian message: a missing registry key, a failed Open, or a
    ''' failed claim. Close is called before throwing in the claim case.
    ''' </summary>
    Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try
            Dim port As String = ""
            Dim linea() As String = Nothing
            'come test cerca di vedere se esiste la chiave di registro passata
            'in pratica cerco di leggerla e vedo se va in errore

            If Not verificaEsistenzaChiaveRegistro_LOCAL_MACHINE(_PERCORSO, "") Then
                'chiave di registro non trovata->esco subito
                Throw New Exception("Chiave di registro " & _PERCORSO & " non presente")
            End If

            'idata porta trasformalo in COM + numero di porta
            port = "COM" & _PORTA


            scritturaSottoChiaveRegistro_LOCAL_MACHINE(_PERCORSO, "Port", port, 1, "")
            scritturaSottoChiaveRegistro_LOCAL_MACHINE(_PERCORSO, "Baudrate", _BAUD, 4, "")

            ' Any handle still held from an earlier call is dropped and replaced, not closed.
            OPOS_OBJ = Nothing
            OPOS_OBJ = New OposFiscalPrinter_1_11_Lib.OPOSFiscalPrinterClass

            With OPOS_OBJ
                'SCRIVO IN REGISTRO
                Dim defaultLogicalName As String = EstraiNomeFile(_PERCORSO)
                Dim opExtended As Integer = 0
                Dim opState As Integer = 0
                Dim op As Integer = 0
                op = CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).Open(defaultLogicalName)

                If op <> 0 Then
                    Throw New Exception("Impossibile aprire la porta di comunicazione")
                End If
                op = CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).ClaimDevice(2000)
                If op <> 0 Then
                    .Close()
                    Throw New Exception("Chiamata al dispositivo non riuscita")

                End If
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).DeviceEnabled = True
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Undoes COM_OPEN in reverse order: disable, release the claim, close. OPOS_OBJ must be set;
    ''' when it is already Nothing, the member access inside With throws and the exception is
    ''' rethrown.
    ''' </summary>
    Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            With OPOS_OBJ
                .DeviceEnabled = False
                .ReleaseDevice()
                .Close()
            End With
            ' Clearing the handle means any later print call fails until COM_OPEN runs again.
            OPOS_OBJ = Nothing
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens the device and starts a fiscal receipt. The tax code and VAT number held from
    ''' SET_CLASS are printed as an additional header.
    ''' </summary>
    Sub FIS_OPEN() Implements InterfacciaGenerale.FIS_OPEN
        Try
            COM_OPEN()

            'Intestazione
            Dim stringaPartitaIvaCodiceFiscale As String = ""

            ' Each non-empty value adds its own line ending in CRLF, with the tax code first. When
            ' both values are empty, the header stays an empty string.
            If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Then
                If _CODICEFISCALE <> "" Then stringaPartitaIvaCodiceFiscale &= "CFIS: " & _CODICEFISCALE & vbCrLf
                If _PARTITAIVA <> "" Then stringaPartitaIvaCodiceFiscale &= "PIVA: " & _PARTITAIVA & vbCrLf
            End If

            With OPOS_OBJ
                ' The receipt type and the header have to be set before BeginFiscalReceipt,
                ' because they apply to the receipt that the call opens.
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).FiscalReceiptType = 4
                .AdditionalHeader = stringaPartitaIvaCodiceFiscale

                .BeginFiscalReceipt(True)
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints one sale line on the open fiscal receipt in department reparto. The aliquotaIva and
    ''' rigaMultipla arguments are not used.
    ''' </summary>
    Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        Try
            With OPOS_OBJ
                ' A quantity of exactly 1 prints the unit price under the plain description. Any
                ' other quantity adds " X " and the quantity in "0.00" format to the description,
                ' and prints the line total prezzoPerQuantita after stdRND. For example, quantity
                ' 2 gives "description X 2.00".
                If quantita = 1 Then
                    CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintRecItem(descrizione, prezzo, 0, reparto, 0, "")
                Else
                    CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintRecItem(descrizione & " X " & Format(quantita, "0.00"), stdRND(prezzoPerQuantita), 0, reparto, 0, "")
                End If

            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints a discount or surcharge on the fiscal receipt. It works on the total when suTotale is
    ''' set, and on the last item in Reparto otherwise. A variazione of 0 prints nothing.
    ''' </summary>
    Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG

        Try
            ' Discounts arrive as negative numbers and are sent as positive amounts with
            ' adjustment type 1; -3 becomes 3. Surcharges are sent unchanged with type 2.
            If variazione < 0 Then
                ' sconto
                With OPOS_OBJ
                    If suTotale = True Then
                        ' variazione su totale
                        CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintRecSubtotalAdjustment(1, "Sconto su tot.", variazione * -1)
                    Else
                        ' variazione su singola riga
                        CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintRecItemAdjustment(1, "Sconto", variazione * -1, Reparto)
                    End If

                End With
            ElseIf variazione > 0 Then
                With OPOS_OBJ
                    If suTotale = True Then
                        ' variazione su totale
                        CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintRecSubtotalAdjustment(2, "Maggiorazione su tot.", variazione)
                    Else
                        ' variazione su singola riga
                        CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintRecItemAdjustment(2, "Maggiorazione", variazione, Reparto)
                    End If

                End With
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Records the payments, ends the fiscal receipt, opens the drawer and releases the device.
    ''' numeroOrdinazione is not used.
    ''' </summary>
    Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.FIS_CLOSE
        Try
            With OPOS_OBJ
                ' Each payment type is sent only when it is above zero. The ticket and credit
                ' payments are recorded before cash.
                If _PAGTICKET > 0 Then
                    'PAG. TICKET ELETTRONICI
                    CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintRecTotal(0, _PAGTICKET, "4")
                End If
                If _PAGCREDITO > 0 Then
                    'PAG. CARTE DI CREDITO
                    CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintRecTotal(0, _PAGCREDITO, "2")
                End If

                'SE HO UN RESTO E UN PREZZO IN CONTANTI VADO A CHIUDERE IL CONTANTE
                If _PAGCONTANTE > 0 Then
                    ' Only the cash call passes the receipt total as well; the other payment calls
                    ' pass 0.
                    CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintRecTotal(_TOTALESCONTRINO, _PAGCONTANTE, "0")
                End If

                ' The drawer is opened before COM_CLOSE, because FUNZ_OPENCASS needs OPOS_OBJ and
                ' COM_CLOSE sets it to Nothing.
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).EndFiscalReceipt(False)
                FUNZ_OPENCASS()

                COM_CLOSE()
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens the device and prints the header of a non-fiscal invoice: number, date, customer block
    ''' and column heading. The rows stay open for DOC_ADDART, DOC_ADDSCOMAG and DOC_CLOSE. The
    ''' provenienza argument is not used.
    ''' </summary>
    Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        ' Converting a Date with a midnight time to String gives only the date, in the current
        ' culture's short format.
        Dim data As String = Now.Date
        Try
            COM_OPEN()
            Dim partitaIvaCodiceFiscale As String = partitaIva
            ' The VAT number is preferred, and the tax code is printed only when the VAT number is
            ' empty.
            If partitaIvaCodiceFiscale = "" Then
                partitaIvaCodiceFiscale = codiceFiscale
            End If
            With OPOS_OBJ
                ' Every PrintNormal call that follows must fall between BeginNonFiscal and
                ' EndNonFiscal, which DOC_CLOSE calls.
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).BeginNonFiscal()

                'Intestazione
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa("FATTURA", LEN_NONFISCROW))
                ' Blank spacer rows are sent as a single space with station argument 3, while text
                ' rows use 1.
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa("NUMERO : " & numeroFattura, LEN_NONFISCROW))
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa("DEL :    " & data, LEN_NONFISCROW))
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa("DESTINATARIO :", LEN_NONFISCROW))


                ' The customer fields are trimmed and then padded or cut to 30 columns, so a long
                ' name or address loses its end.
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa(Trim(denominazione), LEN_NONFISCROW))
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa(Trim(indirizzo), LEN_NONFISCROW))
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa(Trim(cap), LEN_NONFISCROW))
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa(Trim(partitaIvaCodiceFiscale), LEN_NONFISCROW))
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")

                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa("DESCRIZIONE DEI BENI E SERVIZI", LEN_NONFISCROW))
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa("------------------------------", LEN_NONFISCROW))


                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")

                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C                          EURO")
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints one invoice line as two rows. The first is the quantity, " X " and the stdRND unit
    ''' price. The second is the description in 20 columns and the line total right-aligned in 10
    ''' columns.
    ''' </summary>
    Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Dim stringa As String
        Try
            stringa = UniformaStringa(quantita.ToString() & " X " & stdRND(prezzo).ToString(), LEN_NONFISCROW)
            CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & stringa)

            ' For example, a description of 25 characters is cut to its first 20. A line total of
            ' 3.5 prints as "3.50", using the current culture's decimal separator, preceded by 6
            ' spaces.
            stringa = UniformaStringa(descrizione, 20, True) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), LEN_NONFISCROW - 20, False)
            CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & stringa)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Prints a discount or surcharge as a label/amount row on the invoice. Unlike FIS_ADDSCOMAG,
    ''' the amount keeps its sign, so -2 prints as "-2.00". A variazione of 0 prints nothing.
    ''' </summary>
    Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG

        Try
            If variazione < 0 Then
                ' sconto
                With OPOS_OBJ
                    Dim stringa As String = ""
                    Dim descrizione As String = ""
                    If suTotale = True Then
                        ' variazione su totale
                        descrizione = "Sconto su tot."
                    Else
                        ' variazione su singola riga
                        descrizione = "Sconto"
                    End If
                    stringa = UniformaStringa(descrizione, 20, True) & UniformaStringa(Format(stdRND(variazione), "0.00"), LEN_NONFISCROW - 20, False)
                    CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & stringa)
                End With
            ElseIf variazione > 0 Then
                With OPOS_OBJ
                    Dim stringa As String = ""
                    Dim descrizione As String = ""
                    If suTotale = True Then
                        ' variazione su totale
                        descrizione = "Maggiorazione su tot."
                    Else
                        ' variazione su singola riga
                        descrizione = "Maggiorazione"
                    End If

                    ' Labels are cut to 20 columns, so "Maggiorazione su tot." (21 characters)
                    ' prints as "Maggiorazione su tot".
                    stringa = UniformaStringa(descrizione, 20, True) & UniformaStringa(Format(stdRND(variazione), "0.00"), LEN_NONFISCROW - 20, False)
                    CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & stringa)
                End With
            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends the invoice: a separator, the footer rows from _TABSCOPARLANTE, the total, and the date
    ''' and time. It then closes the non-fiscal document, opens the drawer and releases the device.
    ''' </summary>
    Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Dim totaleStr As String
        Dim data As String
        Dim orario As String

        Try
            data = Now.Date
            ' The minute has two digits, so 9:05 prints as "9:05".
            orario = Now.Hour & ":" & Now.Minute.ToString("00")
            With OPOS_OBJ
                ' The 40-dash literal is cut to LEN_NONFISCROW, so the printed rule is 30 dashes.
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa("----------------------------------------", LEN_NONFISCROW))

                ' Select() with no filter returns every row of the table in order. Each row's
                ' "RIGA" value is printed as one 30-column row.
                Dim fileRow() As DataRow = _TABSCOPARLANTE.Select()

                If fileRow.Length > 0 Then
                    For Each r As DataRow In fileRow
                        CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa(r("RIGA"), LEN_NONFISCROW))
                    Next
                End If

                ' The total comes from SET_CLASS's _TOTALESCONTRINO, not from the rows printed. It
                ' is formatted with stdFRM and right-aligned in the last 10 columns.
                totaleStr = UniformaStringa("TOTALE EURO", 20, True) & UniformaStringa(stdFRM(_TOTALESCONTRINO), LEN_NONFISCROW - 20, False)
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & totaleStr)

                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa(data & "  " & orario, LEN_NONFISCROW))

                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")

                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
                ' EndNonFiscal must come before FUNZ_OPENCASS and COM_CLOSE. Once COM_CLOSE runs,
                ' OPOS_OBJ is Nothing and the document could not be ended.
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).EndNonFiscal()
            End With
            FUNZ_OPENCASS()
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens the device and starts a non-fiscal slip with a blank row and an EURO heading. The
    ''' heading's leading spaces push EURO toward the right, above the amount column. The
    ''' StampaIntestazione argument is not used.
    ''' </summary>
    Sub NFIS_OPEN(Optional ByVal StampaIntestazione As Boolean = False) Implements InterfacciaGenerale.NFIS_OPEN
        Try
            'PER L'APERTURA E LA CHIUSURA DEL DOCUMENTO VIENE GENERALMENTE EMESSO 1RIGA VUOTA SOPRA E SOTTO + IMPORTO VERSATO NELLA VALUTA FUNZIONALE
            '          1 RIGA VUOTA
            '                      EURO
            '          1 RIGA VUOTA

            COM_OPEN()

            With OPOS_OBJ
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).BeginNonFiscal()

                'RIGA VUOTA
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa("                          EURO", LEN_NONFISCROW))
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same two-row layout as DOC_ADDART, printed into the slip that NFIS_OPEN started.
    ''' </summary>
    Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
        Dim stringa As String
        Try
            stringa = UniformaStringa(quantita.ToString() & " X " & stdRND(prezzo).ToString(), LEN_NONFISCROW)
            CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & stringa)

            stringa = UniformaStringa(descrizione, 20, True) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), LEN_NONFISCROW - 20, False)
            CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & stringa)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Same label/amount row as DOC_ADDSCOMAG, printed on the slip, with the amount keeping its
    ''' sign.
    ''' </summary>
    Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Try
            If variazione < 0 Then
                ' sconto
                With OPOS_OBJ
                    Dim stringa As String = ""
                    Dim descrizione As String = ""
                    If suTotale = True Then
                        ' variazione su totale
                        descrizione = "Sconto su tot."
                    Else
                        ' variazione su singola riga
                        descrizione = "Sconto"
                    End If
                    stringa = UniformaStringa(descrizione, 20, True) & UniformaStringa(Format(stdRND(variazione), "0.00"), LEN_NONFISCROW - 20, False)
                    CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & stringa)
                End With
            ElseIf variazione > 0 Then
                With OPOS_OBJ
                    Dim stringa As String = ""
                    Dim descrizione As String = ""
                    If suTotale = True Then
                        ' variazione su totale
                        descrizione = "Maggiorazione su tot."
                    Else
                        ' variazione su singola riga
                        descrizione = "Maggiorazione"
                    End If

                    stringa = UniformaStringa(descrizione, 20, True) & UniformaStringa(Format(stdRND(variazione), "0.00"), LEN_NONFISCROW - 20, False)
                    CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & stringa)
                End With
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends the slip with the total, the cash received and change when change is due, and a
    ''' greeting. It then opens the drawer and releases the device. numeroOrdinazione is not used.
    ''' </summary>
    Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.NFIS_CLOSE
        Try
            'PER L'APERTURA E LA CHIUSURA DEL DOCUMENTO VIENE GENERALMENTE EMESSO 1RIGA VUOTA SOPRA E SOTTO + IMPORTO VERSATO NELLA VALUTA FUNZIONALE
            '          1 RIGA VUOTA
            '                      EURO
            '          1 RIGA VUOTA
            Dim stringa As String = ""

            With OPOS_OBJ
                stringa = UniformaStringa("TOTALE EURO", 20, True) & UniformaStringa(stdFRM(_TOTALESCONTRINO), LEN_NONFISCROW - 20, False)
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & stringa)
                'AGGIUNTA DEL RESTO desktop

                If _RESTOCALCOLATO > 0 Then
                    'STAMPO IL CONTANTE RICEVUTO DAL CLIENTE PER CALCOLARE IL RESTO
                    stringa = UniformaStringa("CONTANTE", 20, True) & UniformaStringa(stdFRM(_PAGCONTANTE), LEN_NONFISCROW - 20, False)
                    ' With the earlier example of cash 20 and change 4.50, this prints a CONTANTE
                    ' row of 20.00 and a RESTO row of 4.50. When _RESTOCALCOLATO was clamped to 0,
                    ' neither row is printed.
                    CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & stringa)
                    'STAMPA IL RESTO
                    stringa = UniformaStringa("RESTO", 20, True) & UniformaStringa(stdFRM(_RESTOCALCOLATO), LEN_NONFISCROW - 20, False)
                    CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & stringa)

                End If
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
                ' The greeting literal is 31 characters, so it is cut to 30 and loses its trailing
                ' space.
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa(" *** ARRIVEDERCI E GRAZIE! *** ", LEN_NONFISCROW))

                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).EndNonFiscal()
            End With
            FUNZ_OPENCASS()
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints a separate non-fiscal slip with _DESCRESIDUOBP and the amount _RESIDUOBP, framed by
    ''' rows of "&gt;" and blank spacers. It opens and closes the device itself and does not open
    ''' the drawer.
    ''' </summary>
    Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try
            COM_OPEN()
            With OPOS_OBJ
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).BeginNonFiscal()

                'Intestazione
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", LEN_NONFISCROW))
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa(_DESCRESIDUOBP, LEN_NONFISCROW))
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
                ' The amount is formatted with stdFRM and followed by " EURO" and spaces; the row
                ' is then fitted to 30 columns.
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa(stdFRM(_RESIDUOBP) & " EURO       ", LEN_NONFISCROW))
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", LEN_NONFISCROW))

                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).EndNonFiscal()

            End With
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Only starts a non-fiscal document on a device that is already open. NFIS_FREEROW adds its
    ''' rows and NFIS_CLOSEDOC ends it, and none of the three calls COM_OPEN or COM_CLOSE.
    ''' </summary>
    Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Try
            With OPOS_OBJ
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).BeginNonFiscal()
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints one free-text row fitted to 30 columns by UniformaStringa, so longer text is cut. The
    ''' PROS and CMDA methods route all their rows through here.
    ''' </summary>
    Sub NFIS_FREEROW(ByVal stringa As String) Implements InterfacciaGenerale.NFIS_FREEROW
        Dim stringaDaStampare As String
        Try
            stringaDaStampare = UniformaStringa(stringa, LEN_NONFISCROW)
            With OPOS_OBJ
                If stringaDaStampare = "" Then
                    CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
                Else
                    CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & stringaDaStampare)
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Ends the non-fiscal document but leaves the device claimed; the caller still owns the call
    ''' to COM_CLOSE.
    ''' </summary>
    Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try

            With OPOS_OBJ
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).EndNonFiscal()
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens the device and starts a non-fiscal document. Each line of intestazioneProspetto is
    ''' printed centred, followed by a blank row and the EURO heading.
    ''' </summary>
    Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Try
            Dim stringa As String = ""
            Dim i As Integer ' conta i righe da stampare
            COM_OPEN()
            With OPOS_OBJ
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).BeginNonFiscal()
                'stampa intestazione prospetto
                Dim righeIntestazione() As String = intestazioneProspetto.Split(vbCrLf)
                ' One row is printed per piece of the split. A trailing line break therefore
                ' produces one extra blank row.
                For i = 0 To UBound(righeIntestazione)
                    ' Any line feed left in a piece is removed before centring, so each row holds
                    ' only its text.
                    NFIS_FREEROW(CentraStringa(Replace(righeIntestazione(i), vbLf, ""), LEN_NONFISCROW))
                Next

                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(1, Chr(27) & "|1C" & UniformaStringa("                          EURO", LEN_NONFISCROW))
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Two rows per article, sent through NFIS_FREEROW: quantity, " X " and the unit price, then
    ''' the description and line total. Both amounts are formatted by stdFRM, not by Format as in
    ''' NFIS_ADDART.
    ''' </summary>
    Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Dim stringa As String
        Try
            stringa = UniformaStringa(quantita.ToString() & " X " & stdFRM(prezzo), LEN_NONFISCROW)
            NFIS_FREEROW(stringa)

            stringa = UniformaStringa(descrizione, 20, True) & UniformaStringa(stdFRM(prezzoPerQuantita), LEN_NONFISCROW - 20, False)
            NFIS_FREEROW(stringa)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Label/amount row for a discount or surcharge, with the amount signed as passed. A variazione
    ''' of 0 prints nothing.
    ''' </summary>
    Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS

        Dim stringa As String

        Try
            If variazione < 0 Then
                Dim descrizione As String
                If suTotale = True Then
                    descrizione = "Sconto su totale"
                Else
                    descrizione = "Sconto"
                End If
                stringa = UniformaStringa(descrizione, 20, True) & UniformaStringa(stdFRM(variazione), LEN_NONFISCROW - 20, False)
                NFIS_FREEROW(stringa)


            ElseIf variazione > 0 Then
                'su ogni singola riga
                With OPOS_OBJ
                    Dim descrizione As String
                    If suTotale = True Then
                        ' This 21-character label is cut to 20 columns. "Sconto su totale" in the
                        ' discount branch fits in 16.
                        descrizione = "Maggiorazione su tot."

                    Else

                        descrizione = "Maggiorazione"

                    End If

                    stringa = UniformaStringa(descrizione, 20, True) & UniformaStringa(stdFRM(variazione), LEN_NONFISCROW - 20, False)
                    NFIS_FREEROW(stringa)

                End With
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints a blank row, a 30-dash rule, the total from _TOTALESCONTRINO, two blank rows and then
    ''' each line of codaProspetto centred. It then ends the document, opens the drawer and releases
    ''' the device.
    ''' </summary>
    Sub NFIS_CLOSEPROS(ByVal codaProspetto As String) Implements InterfacciaGenerale.NFIS_CLOSEPROS

        Dim totaleStr As String = ""
        Dim i As Integer
        Dim righeCoda() As String

        Try
            With OPOS_OBJ
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
                ' The 40 dashes are cut to 30 by NFIS_FREEROW.
                NFIS_FREEROW("----------------------------------------")
                totaleStr = UniformaStringa("TOTALE", 20, True) & UniformaStringa(stdFRM(_TOTALESCONTRINO), LEN_NONFISCROW - 20, False)
                NFIS_FREEROW(totaleStr)

                'stampa la coda del prospetto
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")

                righeCoda = codaProspetto.Split(vbCrLf)
                For i = 0 To UBound(righeCoda)
                    NFIS_FREEROW(CentraStringa(Replace(righeCoda(i), vbLf, ""), LEN_NONFISCROW))
                Next

                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).EndNonFiscal()
            End With
            ' Drawer before close, for the same reason as in FIS_CLOSE: both calls need OPOS_OBJ
            ' still set.
            FUNZ_OPENCASS()
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens the device and starts a non-fiscal order ticket with the centred header lines from
    ''' intestazioneComanda and one blank row. Unlike NFIS_OPENPROS, it prints no EURO heading.
    ''' </summary>
    Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Try
            Dim stringa As String = ""
            Dim i As Integer

            COM_OPEN()
            With OPOS_OBJ
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).BeginNonFiscal()

                'stampa intestazione comanda

                Dim righeIntestazione() As String = intestazioneComanda.Split(vbCrLf)
                For i = 0 To UBound(righeIntestazione)
                    NFIS_FREEROW(CentraStringa(Replace(righeIntestazione(i), vbLf, ""), LEN_NONFISCROW))
                Next

                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Order tickets show only the description, in 20 columns, and " X " plus the stdFRM quantity
    ''' right-aligned in 10 columns; no price is printed. For a quantity of 2, the right field ends
    ''' in " X " followed by stdFRM's text for 2.
    ''' </summary>
    Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Dim stringa As String

        Try
            stringa = UniformaStringa(descrizione, 20, True) & UniformaStringa(" X " & stdFRM(quantita), LEN_NONFISCROW - 20, False)

            NFIS_FREEROW(stringa)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Discounts and surcharges print nothing on an order ticket because the body is empty.
    ''' </summary>
    Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA


    End Sub

    ''' <summary>
    ''' Prints two blank rows and each line of codaComanda centred, then ends the document and
    ''' releases the device. Unlike the other close methods, it does not open the drawer.
    ''' </summary>
    Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA


        Dim i As Integer
        Dim righeCoda() As String

        Try

            With OPOS_OBJ
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")
                'stampa la coda della comanda
                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintNormal(3, Chr(27) & "|1C ")

                righeCoda = codaComanda.Split(vbCrLf)
                For i = 0 To UBound(righeCoda)
                    NFIS_FREEROW(CentraStringa(Replace(righeCoda(i), vbLf, ""), LEN_NONFISCROW))
                Next

                CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).EndNonFiscal()
            End With
            ' The device is released after EndNonFiscal; OPOS_OBJ is Nothing afterwards.
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Shows up to 40 characters on a two-line, 20-column display. The message is first
    ''' left-aligned to exactly 40 characters, so a short text fills with spaces and a longer one is
    ''' cut. The device must already be open.
    ''' </summary>
    Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Try
            Dim stringaDaVisualizzare As String = UniformaStringa(messaggio, 40, True)
            'CHIAMATA PER RIPULIRE IL VISORE
            CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).DirectIO(DIRECTIO_FPTR_DY_CLEAR, 0, "")

            CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).DirectIO(DIRECTIO_FPTR_DY_PRINTTEXT, 1, Mid(stringaDaVisualizzare, 1, 20))
            CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).DirectIO(DIRECTIO_FPTR_DY_PRINTTEXT, 2, Mid(stringaDaVisualizzare, 21, 20))
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fits each argument to exactly 20 characters, then passes the 40-character join to DISP_LOAD,
    ''' which splits it back into the same two lines.
    ''' </summary>
    Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Dim rigaDiDisplay As String
        Dim rigaDiDisplay2 As String
        Try
            rigaDiDisplay = ""
            rigaDiDisplay2 = ""
            Dim T1 As Integer = Len(primaRiga)
            ' Text of 20 or more characters is cut to 20; shorter text is padded on the right. For
            ' example, "CIAO" becomes "CIAO" followed by 16 spaces.
            If T1 >= 20 Then
                rigaDiDisplay = Mid(primaRiga, 1, 20)
            Else
                rigaDiDisplay = primaRiga & Space(20 - Len(primaRiga))
            End If

            Dim T2 As Integer = Len(secondaRiga)
            If T2 >= 20 Then
                rigaDiDisplay2 = Mid(secondaRiga, 1, 20)
            Else
                rigaDiDisplay2 = secondaRiga & Space(20 - Len(secondaRiga))
            End If

            DISP_LOAD(rigaDiDisplay & rigaDiDisplay2)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Shows the receipt total and the change on the display.
    ''' </summary>
    Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Try
            Dim primaRiga As String = ""
            Dim secondaRiga As String = ""

            ' Only a display size of 20 builds any text. For any other size the string stays
            ' empty, and DISP_LOAD sends 40 spaces, which blanks the display.
            Select Case _DISPLAYSIZE
                Case 20

                    primaRiga = "TOTALE:   " & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False) & "RESTO:    " & UniformaStringa(stdFRM(_RESTOCALCOLATO), 10, False)

            End Select
            DISP_LOAD(primaRiga)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    'Non usa la porta seriale (tramite driver opos)-------------------------------------------------------------
    Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        ' Sends the X report request to the driver. OPOS_OBJ must already be open, because this
        ' method does not call COM_OPEN.
        Try
            CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintXReport()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Z report counterpart of FUNZ_RPTX, with the same requirement that the device is already
    ''' open.
    ''' </summary>
    Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        Try
            CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).PrintZReport()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Opens the cash drawer with a DirectIO command and an empty data string. The close methods
    ''' call it while the device is still claimed.
    ''' </summary>
    Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try
            CType(OPOS_OBJ, OposFiscalPrinter_1_11_Lib.IOPOSFiscalPrinter).DirectIO(DIRECTIO_FPTR_DRAWER_OPEN, 0, "")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing on this printer; the argument is ignored.
    ''' </summary>
    Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False) Implements InterfacciaGenerale.FUNZ_CUT
        Try
            'nulla
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Returns an empty string in every case.
    ''' </summary>
    Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        Dim res As String = ""
        Try

        Catch ex As Exception
            Throw ex
        End Try
        Return res
    End Function
    ''' <summary>
    ''' Centres str in a field of lun columns. Text of lun or more characters is cut to lun, and
    ''' empty text becomes lun spaces.
    ''' </summary>
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim stringa As String = ""
        Try
            If Len(str) >= lun Then
                stringa = Mid(str, 1, lun)
            Else
                If Len(str) = 0 Then
                    stringa = Space(lun)
                Else
                    ' The division gives a Double, which VB rounds half to even when it is
                    ' assigned to Integer. With lun 30 and a 4-character string, 26 / 2 gives 13
                    ' leading spaces; a 5-character string gives 12.5, which rounds to 12.
                    ' Trailing spaces are appended after the text, and NFIS_FREEROW later fits the
                    ' row to 30 columns.
                    Dim startPos As Integer = (lun - Len(str)) / 2
                    stringa = Space(startPos) & str

                    stringa = stringa & Space(lun - Len(str))
                End If
            End If
            Return stringa
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Fits str to exactly lun characters. Longer text is cut from the right. Shorter text is
    ''' padded on the right when allSin is True, which left-aligns it, and on the left otherwise,
    ''' which right-aligns it. For example, ("ABC", 5) gives "ABC  " and ("ABC", 5, False) gives "
    ''' ABC".
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim stringa As String = ""
        Try
            If Len(str) >= lun Then
                stringa = Mid(str, 1, lun)
            Else
                If allSin = True Then
                    stringa = str & Space(lun - Len(str))
                Else
                    stringa = Space(lun - Len(str)) & str
                End If
            End If
            Return stringa
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Splits off the first CR-terminated line of stringaLavoro and shortens the ByRef argument to
    ''' what follows the CR. The returned text always starts at position 1, whatever start is.
    ''' </summary>
    Private Function substringLinea(ByRef stringaLavoro As String, start As Integer) As String

        ' Scans forward from start until a CR is found or the last character is reached.
        While (Mid(stringaLavoro, start, 1) <> vbCr And start < Len(stringaLavoro))
            start += 1
        End While

        Dim s As String

        If Mid(stringaLavoro, start, 1) = vbCr Then
            s = Mid(stringaLavoro, 1, start - 1)
        Else
            s = Mid(stringaLavoro, 1, start)

        End If
        ' For "AB" & vbCrLf & "CD" the result is "AB", and stringaLavoro becomes vbLf & "CD". With
        ' no CR at all, the whole string is returned and stringaLavoro becomes empty.
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))

        Return s

    End Function
    ''' <summary>
    ''' Deletes up to blankToRemove spaces, scanning from position start toward the left. A start
    ''' beyond the end is first moved to the last character.
    ''' </summary>
    Private Function RemoveBlankFromRightToLeft(stringa As String, start As Integer, blankToRemove As Integer) As String
        'posizionamento comunque all'ultimo carattere 

        Dim j As Integer
        Dim ret As String
        If start > Len(stringa) Then
            j = Len(stringa)
        Else
            j = start
        End If
        ret = stringa
        ' The scan stops when enough spaces have been removed or position 1 has been passed.
        ' Removing a character shifts only the text to its right, so positions still to be scanned
        ' stay valid. For example, "A B C" with start 5 and one space to remove becomes "A BC".
        While (blankToRemove > 0 And j > 0)

            If (Mid(ret, j, 1)) = " " Then
                ret = rimuoviCarattere(ret, j)
                blankToRemove -= 1
            End If
            j -= 1
        End While
        Return ret


    End Function
    ''' <summary>
    ''' Returns the string without the character at 1-based posizione. A position outside 1 to Len
    ''' returns the input unchanged.
    ''' </summary>
    Private Function rimuoviCarattere(stringa As String, posizione As Integer) As String

        Dim d As String = stringa


        If posizione >= 1 AndAlso posizione <= Len(stringa) Then
            If posizione = 1 Then
                d = Mid(stringa, 2, Len(stringa) - 1)
            ElseIf posizione = Len(stringa) Then
                d = Mid(stringa, 1, Len(stringa) - 1)
            Else
                ' Joins the text before and after the position. For example, "ABCD" at position 2
                ' gives "A" & "CD" = "ACD".
                d = Mid(stringa, 1, posizione - 1) & Mid(stringa, posizione + 1, Len(stringa) - (posizione))
            End If
        End If
        Return d
    End Function
End Class
