' Stand-in for the OPOS fiscal printer control (COM interop OposFiscalPrinter_1_11_Lib), which has no
' host under Mono. It keeps the OPOS device states (open, claimed, enabled, fiscal/non-fiscal
' document) with the members the fiscal printer driver calls, returns the OPOS result codes, and
' appends every printed line and command to a journal file named after the logical device,
' <temp>/opos/<logical name>.txt, in place of the printer's paper.

''' <summary>OPOS result codes used by this stand-in.</summary>
Public Module OposResultCodes
    Public Const OPOS_SUCCESS As Integer = 0
    Public Const OPOS_E_CLOSED As Integer = 101
    Public Const OPOS_E_CLAIMED As Integer = 102
    Public Const OPOS_E_NOTCLAIMED As Integer = 103
    Public Const OPOS_E_DISABLED As Integer = 105
    Public Const OPOS_E_ILLEGAL As Integer = 106
    Public Const OPOS_E_NOSERVICE As Integer = 104
End Module

Public Interface IOPOSFiscalPrinter
    Function Open(ByVal DeviceName As String) As Integer
    Function ClaimDevice(ByVal Timeout As Integer) As Integer
    Function ReleaseDevice() As Integer
    Function Close() As Integer
    Property DeviceEnabled As Boolean
    Property FiscalReceiptType As Integer
    Property AdditionalHeader As String
    Function BeginFiscalReceipt(ByVal PrintHeader As Boolean) As Integer
    Function PrintRecItem(ByVal Description As String, ByVal Price As Decimal, ByVal Quantity As Integer, ByVal VatInfo As Integer, ByVal UnitPrice As Decimal, ByVal UnitName As String) As Integer
    Function PrintRecItemAdjustment(ByVal AdjustmentType As Integer, ByVal Description As String, ByVal Amount As Decimal, ByVal VatInfo As Integer) As Integer
    Function PrintRecSubtotalAdjustment(ByVal AdjustmentType As Integer, ByVal Description As String, ByVal Amount As Decimal) As Integer
    Function PrintRecTotal(ByVal Total As Decimal, ByVal Payment As Decimal, ByVal Description As String) As Integer
    Function EndFiscalReceipt(ByVal PrintHeader As Boolean) As Integer
    Function BeginNonFiscal() As Integer
    Function PrintNormal(ByVal Station As Integer, ByVal Data As String) As Integer
    Function EndNonFiscal() As Integer
    Function DirectIO(ByVal Command As Integer, ByRef pData As Integer, ByRef pString As String) As Integer
    Function PrintXReport() As Integer
    Function PrintZReport() As Integer
End Interface

Public Interface OPOSFiscalPrinter
    Inherits IOPOSFiscalPrinter
End Interface

Public Class OPOSFiscalPrinterClass
    Implements OPOSFiscalPrinter

    Private _nome As String = ""
    Private _aperto As Boolean
    Private _reclamato As Boolean
    Private _abilitato As Boolean
    Private _documento As String = ""
    Private _tipoScontrino As Integer
    Private _intestazione As String = ""

    Private Function Scrivi(ByVal riga As String) As Integer
        If Not _aperto Then Return OPOS_E_CLOSED
        If Not _reclamato Then Return OPOS_E_NOTCLAIMED
        If Not _abilitato Then Return OPOS_E_DISABLED
        Dim cartella As String = IO.Path.Combine(IO.Path.GetTempPath(), "opos")
        IO.Directory.CreateDirectory(cartella)
        IO.File.AppendAllText(IO.Path.Combine(cartella, _nome & ".txt"), riga & ControlChars.Lf)
        Return OPOS_SUCCESS
    End Function

    Private Function Documento(ByVal atteso As String, ByVal nuovo As String, ByVal riga As String) As Integer
        If _documento <> atteso Then Return OPOS_E_ILLEGAL
        Dim ris As Integer = Scrivi(riga)
        If ris = OPOS_SUCCESS Then _documento = nuovo
        Return ris
    End Function

    Public Function Open(ByVal DeviceName As String) As Integer Implements IOPOSFiscalPrinter.Open
        If _aperto Then Return OPOS_E_ILLEGAL
        If String.IsNullOrEmpty(DeviceName) Then Return OPOS_E_NOSERVICE
        _nome = DeviceName
        _aperto = True
        Return OPOS_SUCCESS
    End Function

    ''' <summary>
    ''' Timeout is ignored here and the claim succeeds whenever the device is open, whereas a real
    ''' OPOS claim can wait and then fail while another application holds the device.
    ''' </summary>
    Public Function ClaimDevice(ByVal Timeout As Integer) As Integer Implements IOPOSFiscalPrinter.ClaimDevice
        If Not _aperto Then Return OPOS_E_CLOSED
        _reclamato = True
        Return OPOS_SUCCESS
    End Function

    Public Function ReleaseDevice() As Integer Implements IOPOSFiscalPrinter.ReleaseDevice
        If Not _reclamato Then Return OPOS_E_NOTCLAIMED
        _reclamato = False
        _abilitato = False
        Return OPOS_SUCCESS
    End Function

    Public Function Close() As Integer Implements IOPOSFiscalPrinter.Close
        If Not _aperto Then Return OPOS_E_CLOSED
        _aperto = False
        _reclamato = False
        _abilitato = False
        _documento = ""
        Return OPOS_SUCCESS
    End Function

    Public Property DeviceEnabled As Boolean Implements IOPOSFiscalPrinter.DeviceEnabled
        Get
            Return _abilitato
        End Get
        Set(ByVal value As Boolean)
            ' Enabling without a claim silently leaves the device disabled in this stub, whereas a
            ' real OPOS control reports OPOS_E_NOTCLAIMED through its ResultCode.
            _abilitato = value AndAlso _reclamato
        End Set
    End Property

    Public Property FiscalReceiptType As Integer Implements IOPOSFiscalPrinter.FiscalReceiptType
        Get
            Return _tipoScontrino
        End Get
        Set(ByVal value As Integer)
            _tipoScontrino = value
        End Set
    End Property

    Public Property AdditionalHeader As String Implements IOPOSFiscalPrinter.AdditionalHeader
        Get
            Return _intestazione
        End Get
        Set(ByVal value As String)
            _intestazione = value
        End Set
    End Property

    Public Function BeginFiscalReceipt(ByVal PrintHeader As Boolean) As Integer Implements IOPOSFiscalPrinter.BeginFiscalReceipt
        ' PrintHeader is ignored here and in EndFiscalReceipt, whereas a real printer prints its
        ' header lines when it is true.
        Return Documento("", "F", "BEGIN FISCAL " & _intestazione)
    End Function

    Public Function PrintRecItem(ByVal Description As String, ByVal Price As Decimal, ByVal Quantity As Integer, ByVal VatInfo As Integer, ByVal UnitPrice As Decimal, ByVal UnitName As String) As Integer Implements IOPOSFiscalPrinter.PrintRecItem
        ' Quantity, UnitPrice and UnitName never reach the journal line.
        Return Documento("F", "F", "ITEM " & Description & "|" & Price.ToString(Globalization.CultureInfo.InvariantCulture) & "|" & VatInfo)
    End Function

    Public Function PrintRecItemAdjustment(ByVal AdjustmentType As Integer, ByVal Description As String, ByVal Amount As Decimal, ByVal VatInfo As Integer) As Integer Implements IOPOSFiscalPrinter.PrintRecItemAdjustment
        Return Documento("F", "F", "ADJUST " & AdjustmentType & "|" & Description & "|" & Amount.ToString(Globalization.CultureInfo.InvariantCulture))
    End Function

    Public Function PrintRecSubtotalAdjustment(ByVal AdjustmentType As Integer, ByVal Description As String, ByVal Amount As Decimal) As Integer Implements IOPOSFiscalPrinter.PrintRecSubtotalAdjustment
        Return Documento("F", "F", "SUBTOTAL ADJUST " & AdjustmentType & "|" & Description & "|" & Amount.ToString(Globalization.CultureInfo.InvariantCulture))
    End Function

    Public Function PrintRecTotal(ByVal Total As Decimal, ByVal Payment As Decimal, ByVal Description As String) As Integer Implements IOPOSFiscalPrinter.PrintRecTotal
        Return Documento("F", "F", "TOTAL " & Total.ToString(Globalization.CultureInfo.InvariantCulture) & "|" & Payment.ToString(Globalization.CultureInfo.InvariantCulture) & "|" & Description)
    End Function

    Public Function EndFiscalReceipt(ByVal PrintHeader As Boolean) As Integer Implements IOPOSFiscalPrinter.EndFiscalReceipt
        ' The receipt can end at any point in the fiscal state, with no check that PrintRecTotal
        ' covered the total, which a real fiscal printer requires before ending.
        Return Documento("F", "", "END FISCAL")
    End Function

    Public Function BeginNonFiscal() As Integer Implements IOPOSFiscalPrinter.BeginNonFiscal
        Return Documento("", "N", "BEGIN NONFISCAL")
    End Function

    Public Function PrintNormal(ByVal Station As Integer, ByVal Data As String) As Integer Implements IOPOSFiscalPrinter.PrintNormal
        Return Documento("N", "N", Data)
    End Function

    Public Function EndNonFiscal() As Integer Implements IOPOSFiscalPrinter.EndNonFiscal
        Return Documento("N", "", "END NONFISCAL")
    End Function

    Public Function DirectIO(ByVal Command As Integer, ByRef pData As Integer, ByRef pString As String) As Integer Implements IOPOSFiscalPrinter.DirectIO
        ' DirectIO only records the command and leaves pData and pString unchanged, so none of the
        ' device's replies ever reach the caller.
        Return Scrivi("DIRECTIO " & Command & "|" & pData & "|" & pString)
    End Function

    Public Function PrintXReport() As Integer Implements IOPOSFiscalPrinter.PrintXReport
        Return Documento("", "", "X REPORT")
    End Function

    Public Function PrintZReport() As Integer Implements IOPOSFiscalPrinter.PrintZReport
        Return Documento("", "", "Z REPORT")
    End Function

End Class
