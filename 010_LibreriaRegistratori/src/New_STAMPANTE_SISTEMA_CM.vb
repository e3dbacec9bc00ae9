' Builds plain-text receipts for a printer installed in the system and sends them as raw bytes
' through the Windows spooler. SET_CLASS stores the totals and the printer name (_PERCORSO) that
' later calls read. COM_OPEN seeds the shared _stringaStampa buffer with a fixed prefix, the
' NFIS_*PROS and NFIS_*CMDA methods append lines to it, and COM_CLOSE appends a fixed suffix and
' hands the whole buffer to RawPrinterHelper. The prospetto and comanda Open methods call COM_OPEN
' and their Close methods call COM_CLOSE themselves. So each document must run open, add, close in
' that order on one instance, after SET_CLASS.
Imports System
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.IO
Imports ElriTor

Public Class NEW_STAMPANTE_SISTEMA_CM
    Implements InterfacciaGenerale

    ''' <summary>
    ''' Prefix that COM_OPEN writes at the start of every buffer, followed by _SelezionaFontB;
    ''' COM_CLOSE compares the buffer with the same concatenation to tell whether anything was
    ''' added.
    ''' </summary>
    Const _SequenzaInizializzazione As String = Chr(27) + Chr(64)
    ''' <summary>
    ''' _SelezionaFontA and _SelezionaFontB differ only in their third byte. NFIS_FREEROW puts A
    ''' before a marked line and B after it, so after each such line the buffer is back in the B
    ''' setting that COM_OPEN selected.
    ''' </summary>
    Dim _SelezionaFontA As String = Chr(27) + Chr(33) + Chr(System.Convert.ToInt32("00011000", 2))
    Dim _SelezionaFontB As String = Chr(27) + Chr(33) + Chr(System.Convert.ToInt32("00010000", 2))

    'Reverse
    Dim _SetReverseOFF As String = Chr(29) + Chr(66) + Chr(0)
    Dim _SetReverseON As String = Chr(29) + Chr(66) + Chr(1)

    Const _NCaratteriFontA As Integer = 38
    ''' <summary>
    ''' Width in characters used to centre headers and footers and to pad comanda lines; the
    ''' prospetto item, discount and total lines use 22 + 10 = 32 characters instead, matching the
    ''' 32-dash rule before TOTALE.
    ''' </summary>
    Const _NCaratteriFontB As Integer = 38
    ''' <summary>
    ''' Appended once, by COM_CLOSE, after all buffered text and only when the buffer is sent.
    ''' </summary>
    Const _FineDocumentoTaglio As String = Chr(29) + Chr(86) + Chr(66) + Chr(0)
    ''' <summary>
    ''' Shared print buffer: COM_OPEN resets it, the add methods grow it, and COM_CLOSE sends it
    ''' without clearing it.
    ''' </summary>
    Private _stringaStampa As String = ""

    'stringa stampa
    Private _VARIAZIONESUTOT As Decimal = 0
    ''' <summary>
    ''' Read by NFIS_CLOSEPROS for the TOTALE line, so SET_CLASS must run before a prospetto is
    ''' closed or the total prints as 0.
    ''' </summary>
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
    ''' <summary>
    ''' Holds a Windows printer name: COM_CTRL looks it up among the installed printers and
    ''' RawPrinterHelper opens it by that name through the spooler.
    ''' </summary>
    Private _PERCORSO As String = ""
    Private _RULLO As Integer = 0
    Private _DISPLAYSIZE As Integer = 0
    Private _DISPLAYRIGHE As Integer = 0
    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""
    Private _TABSCOPARLANTE As DataTable = Nothing
    Private _RESIDUOBP As Decimal = 0
    Private _DESCRESIDUOBP As String = ""
    ''' <summary>
    ''' Change owed, derived in SET_CLASS from the three payment fields and the receipt total, never
    ''' below zero.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0

    ''input:     variazioneSuTotale
    ''            totaleScontrino
    ''            pagatoTicket
    ''            pagatoCredito
    ''            pagatoContante
    ''            restoTicket
    ''            scontrinoFinale
    ''            misuratore
    ''            tipoNonFiscale
    ''            baud
    ''            parita
    ''            dato
    ''            flusso
    ''            porta
    ''            stop
    ''            percorso
    ''            rullo
    ''            displaySize
    ''            displayrighe
    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, ByVal TOTALESCONTRINO As Decimal,
                        ByVal PAGTICKET As Decimal, ByVal PAGCREDITO As Decimal,
                        ByVal PAGCONTANTE As Decimal, ByVal RESTOTICKET As Decimal,
                        ByVal SCONTRINOFINALE As Boolean, ByVal MISURATORE As String,
                        ByVal NONFISCALE As Boolean, ByVal BAUD As Integer, ByVal PARITA As String,
                        ByVal DATO As Integer, ByVal BITSTOP As Integer, ByVal PORTA As Integer,
                        ByVal FLUSSO As Integer, ByVal PERCORSO As String, ByVal RULLO As Integer,
                        ByVal DISPLAYSIZE As Integer, ByVal DISPLAYRIGHE As Integer,
                        ByVal PARTITAIVA As String, ByVal CODICEFISCALE As String,
                        ByVal TABSCOPARLANTE As DataTable, ByVal RESIDUOBP As Decimal,
                        ByVal DESCRESIDUOBP As String) Implements InterfacciaGenerale.SET_CLASS

        Try
            'stringa stampa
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
            ' The arguments are positional in the signature's order (DATO, BITSTOP, PORTA, FLUSSO),
            ' which differs from the order in the input list above.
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

            ' Example: total 18.50 paid with 20.00 cash and nothing else gives 1.50; paying only
            ' 10.00 gives -8.50, which the check below turns into 0.
            _RESTOCALCOLATO = _PAGCREDITO + _PAGTICKET + _PAGCONTANTE - _TOTALESCONTRINO           'resto nullo se < 0
            If _RESTOCALCOLATO < 0 Then
                _RESTOCALCOLATO = 0
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''input:     
    ''output:    0=ok
    ''           1000=stampante non accesa
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        ' 0 is the default result and means a printer with the name in _PERCORSO is installed;
        ' 1000 is returned only when no installed printer name matches it.
        COM_CTRL = 0
        Try
            If Not (StampantePresente(_PERCORSO)) Then
                COM_CTRL = 1000
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try
            ' Assigns rather than appends, so anything left in the buffer from a previous document
            ' is discarded here.
            _stringaStampa = _SequenzaInizializzazione + _SelezionaFontB
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            ' Sends only when something was appended after COM_OPEN: a document with no lines
            ' sends nothing, not even the suffix. The buffer is not cleared, so a second COM_CLOSE
            ' without COM_OPEN in between sends the same document again.
            If _stringaStampa <> _SequenzaInizializzazione + _SelezionaFontB Then
                ' On a spooler failure SendStringToPrinter throws a Win32Exception carrying the
                ' last Win32 error code, which the Catch below passes on to the caller.
                RawPrinterHelper.SendStringToPrinter(_PERCORSO, _stringaStampa & _FineDocumentoTaglio)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FIS_OPEN() Implements InterfacciaGenerale.FIS_OPEN
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''input:     reparto
    ''           descrizione
    ''           prezzo
    ''           quantita
    ''           prezzoPerQuantita
    ''           aliquotaIva
    Public Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String,
                          ByVal prezzo As Decimal, ByVal quantita As Decimal,
                          ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal,
                          Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''input:     variazione
    ''           suTotale
    ''           reparto
    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''input:     numeroOrdinazione
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.FIS_CLOSE
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''input:     denominazione
    ''           indirizzo
    ''           cap
    ''           codiceFiscale
    ''           partitaIva
    ''           numeroFattura
    ''           provenienza
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String,
                          ByVal cap As String, ByVal codiceFiscale As String,
                          ByVal partitaIva As String, ByVal numeroFattura As Integer,
                          ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String,
                          ByVal prezzo As Decimal, ByVal quantita As Decimal,
                          ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal,
                          Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''Scontrino
    ''----------------------------------------------------------------------------------------------------
    Public Sub NFIS_OPEN(Optional ByVal StampaIntestazione As Boolean = False) Implements InterfacciaGenerale.NFIS_OPEN
        Try
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''input:     reparto
    ''           descrizione
    ''           prezzo
    ''           quantita
    ''           prezzoPerQuantita
    ''           aliquotaIva
    Public Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal,
                           ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal,
                           Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''input:     variazione
    ''           suTotale
    ''           reparto
    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''input:     numeroOrdinazione
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.NFIS_CLOSE
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''documento non fiscale NF
    ''----------------------------------------------------------------------------------------------------
    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Try
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_FREEROW(ByVal stringa As String) Implements InterfacciaGenerale.NFIS_FREEROW
        Try
            ' A line containing § is printed between the A and B sequences with every § removed. A
            ' line with ç and no § gets the same treatment for ç. If both marks occur, only § is
            ' stripped and ç is printed. A Nothing argument makes Contains throw.
            If stringa.Contains("§") Then
                Dim stringaNonFiscaleCentrata As String = Replace(stringa, "§", "")
                _stringaStampa += _SelezionaFontA + stringaNonFiscaleCentrata + _SelezionaFontB + vbCrLf
            ElseIf stringa.Contains("ç") Then
                Dim stringaNonFiscaleCentrata = Replace(stringa, "ç", "")
                _stringaStampa += _SelezionaFontA + stringaNonFiscaleCentrata + _SelezionaFontB + vbCrLf
            Else
                _stringaStampa += stringa + vbCrLf
            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''Prospetto
    ''----------------------------------------------------------------------------------------------------
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Try
            COM_OPEN()
            ' Splitting on CR and then removing LF handles CRLF text: "A" CR LF "B" becomes "A"
            ' and "B". An empty heading still yields one element and so prints one blank
            ' 38-character line, and a trailing CR adds a blank line as well.
            Dim strCmd() As String = intestazioneProspetto.Split(vbCr)
            For i As Integer = 0 To UBound(strCmd)
                ' Each heading line is centred in 38 characters by CentraStringa; longer lines are
                ' cut to 38 characters.
                _stringaStampa += CentraStringa(Replace(strCmd(i), vbLf, ""), _NCaratteriFontB) + vbCrLf
            Next
            ' Blank line that separates the heading from the first item line.
            _stringaStampa += vbCrLf
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal,
                               ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal,
                               Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Try

            ' Quantities above 1 get an extra line "quantity X unit price" above the item; a
            ' quantity of 1 or a fraction such as 0.5 gets only the item line.
            If quantita > 1 Then
                _stringaStampa += quantita.ToString + " X " + GestioneMatematica.stdFRM(prezzo) + vbCrLf
            End If
            ' Description left-aligned and cut to 22 characters, then the line amount plus " €"
            ' right-aligned in 10. SendStringToPrinter later turns € into E.
            _stringaStampa += UniformaStringa(descrizione, 22) + UniformaStringa(GestioneMatematica.stdFRM(prezzoPerQuantita) + " €", 10, False) + vbCrLf
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Try
            ' Negative values print as discounts and positive ones as surcharges; a variation of
            ' exactly zero adds no line.
            If variazione < 0 Then
                Dim str As String
                If suTotale Then
                    str = "Sconto su totale"
                Else
                    str = "Sconto"
                End If
                _stringaStampa += UniformaStringa(str, 22) + UniformaStringa(GestioneMatematica.stdFRM(variazione) + " €", 10, False) + vbCr + vbLf
            ElseIf variazione > 0 Then
                Dim str As String
                If suTotale Then
                    str = "Maggiorazione su tot."
                Else
                    str = "Maggiorazione"
                End If
                _stringaStampa += UniformaStringa(str, 22) + UniformaStringa(GestioneMatematica.stdFRM(variazione) + " €", 10, False) + vbCr + vbLf
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Try
            'totale
            _stringaStampa += vbCrLf
            ' 32 dashes, the same width as the 22 + 10 item columns above.
            _stringaStampa += New String("-", 32) + vbCr + vbLf
            ' The total comes from _TOTALESCONTRINO set by SET_CLASS, not from summing the items
            ' added with NFIS_ADDARTPROS.
            _stringaStampa += UniformaStringa("TOTALE", 22) + UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO) + " €", 10, False) + vbCrLf

            Dim strCmd() As String = codaProspetto.Split(vbCr)
            For i As Integer = 0 To UBound(strCmd)
                _stringaStampa += CentraStringa(Replace(strCmd(i), vbLf, ""), _NCaratteriFontB) + vbCrLf
            Next
            ' Sends the finished prospetto; because NFIS_OPENPROS always adds at least one line,
            ' the buffer never matches the bare prefix and is always sent.
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''Comanda
    ''----------------------------------------------------------------------------------------------------
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Try
            ' Starts a new buffer, so any unsent text from an earlier document is lost.
            COM_OPEN()
            Dim strCmd() As String = intestazioneComanda.Split(vbCr)
            For i As Integer = 0 To UBound(strCmd)
                Select Case i
                    ' The first heading line is padded or cut to 38 characters and prefixed with
                    ' §, so NFIS_FREEROW prints it between the A and B sequences with the §
                    ' removed.
                    Case 0
                        NFIS_FREEROW("§" + UniformaStringa(Replace(strCmd(i), vbLf, ""), _NCaratteriFontB, True))
                    Case 1
                        ' The second line has every space removed and is not padded; e.g. "Tavolo
                        ' 5" prints as "Tavolo5", also between the A and B sequences.
                        Dim riga As String = Replace(strCmd(i), vbLf, "")
                        riga = Replace(riga, " ", "") '(slittamento riga 1)
                        NFIS_FREEROW("§" + riga)
                    ' Any further lines are padded to 38 characters without a mark; they switch
                    ' sequences only if their own text contains § or ç.
                    Case Is > 1
                        NFIS_FREEROW(UniformaStringa(Replace(strCmd(i), vbLf, ""), _NCaratteriFontB, True))
                End Select
            Next
            _stringaStampa += vbCrLf
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal,
                               ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal,
                               Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Try
            ' Quantity left-aligned in 3 characters plus description in 35 gives a 38-character
            ' line. The Decimal quantity is turned into text first, so 2 becomes "2  " and 12.5 is
            ' cut to its first three characters. Prices are not printed.
            Dim riga As String = UniformaStringa(quantita, 3) + UniformaStringa(descrizione, 35)
            NFIS_FREEROW(riga)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA
    End Sub

    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Try
            ' Blank line between the items and the footer, which needs no mark because it goes
            ' through NFIS_FREEROW only to append CRLF.
            _stringaStampa += vbCrLf
            Dim strCmd() As String = codaComanda.Split(vbCr)
            Dim cmdLine As String
            For i As Integer = 0 To UBound(strCmd)
                cmdLine = Replace(strCmd(i), vbLf, "")
                ' Each footer line is trimmed before centring, so leading or trailing spaces in
                ' the footer text do not shift it off centre.
                NFIS_FREEROW(CentraStringa(cmdLine.Trim, _NCaratteriFontB))
            Next
            _stringaStampa += vbCrLf
            ' Sends the comanda, which always holds heading lines and is therefore never skipped
            ' as empty.
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''input:     messaggio
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''input:     primaRiga
    ''           secondaRiga
    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''input:     
    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''input:     
    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''input:     
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try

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
        NEXT_NSCONTRINO = ""
        Try
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    '' ---------------------------------------------------------------------------------------------------------
    '' funzioni varie
    '' ---------------------------------------------------------------------------------------------------------

    Private Function StampantePresente(ByVal nomeStampante As String) As Boolean
        StampantePresente = False
        Try
            ' Compares the name with each installed printer name in turn and stops at the first
            ' equal one.
            Dim InstalledPrinters = PrinterSettings.InstalledPrinters
            For i As Integer = 0 To InstalledPrinters.Count - 1
                If InstalledPrinters.Item(i).ToString = nomeStampante Then
                    StampantePresente = True
                    Exit For
                End If
            Next
            InstalledPrinters = Nothing
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        UniformaStringa = ""
        Try
            ' Returns exactly lun characters: longer text is cut, shorter text is padded with
            ' spaces on the right when allSin is True or on the left otherwise; e.g. "12" with lun
            ' 5 gives "12   " or "   12".
            If Len(str) >= lun Then
                UniformaStringa = Mid(str, 1, lun)
            ElseIf allSin Then
                UniformaStringa = str + Space(lun - Len(str))
            Else
                UniformaStringa = Space(lun - Len(str)) + str
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String
        While (Not (Mid(stringaLavoro, start, 1) = vbCr) And (start < Len(stringaLavoro)))
            start = start + 1
        End While
        If Mid(stringaLavoro, start, 1) = vbCr Then
            substringLinea = Mid(stringaLavoro, 1, start - 1)
        Else
            substringLinea = Mid(stringaLavoro, 1, start)
        End If
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))
    End Function

    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        CentraStringa = ""
        Try
            ' Returns exactly lun characters: text at least that long is cut from the left, and
            ' empty text becomes lun spaces.
            If (Len(str) >= lun) Then
                CentraStringa = Mid(str, 1, lun)
            ElseIf (Len(str) = 0) Then
                CentraStringa = Space(lun)
            Else
                ' The Double result of / is stored in an Integer, which rounds halves to even. For
                ' lun 38 and 5 characters, 16.5 becomes 16 with 17 spaces after; for 7 characters,
                ' 15.5 becomes 16 with 15 after.
                Dim nSpazi As Integer = (lun - Len(str)) / 2
                CentraStringa = Space(nSpazi) + str
                CentraStringa = CentraStringa + Space(lun - Len(CentraStringa))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Wraps the winspool print calls so that a byte buffer or a file reaches a named printer
    ''' unchanged, as a single document of one page.
    ''' </summary>
    Public Class RawPrinterHelper

        ''' <summary>
        ''' Sequential layout with three wide-string pointers in the order of the native DOC_INFO_1W
        ''' structure, which StartDocPrinter reads when called with level 1.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> _
        Structure DOCINFOW
            <MarshalAs(UnmanagedType.LPWStr)> Public pDocName As String
            <MarshalAs(UnmanagedType.LPWStr)> Public pOutputFile As String
            <MarshalAs(UnmanagedType.LPWStr)> Public pDataType As String
        End Structure

        ''' <summary>
        ''' The third argument of OpenPrinter is a pointer to printer defaults; passing 0 sends a
        ''' null pointer, so the printer's own defaults apply.
        ''' </summary>
        <DllImport("winspool.Drv", EntryPoint:="OpenPrinterW", CharSet:=CharSet.Unicode, SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
        Private Shared Function OpenPrinter(ByVal pPrinterName As String, ByRef hPrinter As IntPtr, ByVal pd As Int32) As Boolean
        End Function

        <DllImport("winspool.Drv", EntryPoint:="ClosePrinter", CharSet:=CharSet.Unicode, SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
        Public Shared Function ClosePrinter(ByVal hPrinter As IntPtr) As Boolean
        End Function

        <DllImport("winspool.Drv", EntryPoint:="StartDocPrinterW", CharSet:=CharSet.Unicode, SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
        Public Shared Function StartDocPrinter(ByVal hPrinter As IntPtr, ByVal level As Int32, ByRef pDI As DOCINFOW) As Boolean
        End Function

        <DllImport("winspool.Drv", EntryPoint:="EndDocPrinter", CharSet:=CharSet.Unicode, SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
        Public Shared Function EndDocPrinter(ByVal hPrinter As IntPtr) As Boolean
        End Function

        <DllImport("winspool.Drv", EntryPoint:="StartPagePrinter", CharSet:=CharSet.Unicode, SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
        Public Shared Function StartPagePrinter(ByVal hPrinter As IntPtr) As Boolean
        End Function

        <DllImport("winspool.Drv", EntryPoint:="EndPagePrinter", CharSet:=CharSet.Unicode, SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
        Public Shared Function EndPagePrinter(ByVal hPrinter As IntPtr) As Boolean
        End Function

        <DllImport("winspool.Drv", EntryPoint:="WritePrinter", CharSet:=CharSet.Unicode, SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
        Public Shared Function WritePrinter(ByVal hPrinter As IntPtr, ByVal pBytes As IntPtr, ByVal dwCount As Int32, ByRef dwWritten As Int32) As Boolean
        End Function

        ''' <summary>
        ''' Reads the whole file into memory, copies it to unmanaged memory and sends it with
        ''' SendBytesToPrinter. The Finally closes the reader, and with it the FileStream, even when
        ''' reading or sending throws.
        ''' </summary>
        Public Shared Function SendFileToPrinter(ByVal szPrinterName As String, ByVal szFileName As String) As Boolean
            Dim br As BinaryReader
            Dim bSuccess As Boolean
            Dim pBytes As IntPtr

            Dim fs As New FileStream(szFileName, FileMode.Open)
            br = New BinaryReader(fs)
            Try
                Dim bytes(fs.Length) As Byte

                bytes = br.ReadBytes(fs.Length)

                pBytes = Marshal.AllocCoTaskMem(fs.Length)

                Marshal.Copy(bytes, 0, pBytes, fs.Length)

                bSuccess = SendBytesToPrinter(szPrinterName, pBytes, fs.Length)

                Marshal.FreeCoTaskMem(pBytes)
            Finally
                br.Close()
            End Try

            Return bSuccess

        End Function

        ' When the function is given a string it will send that string to the printer as raw bytes
        Public Shared Sub SendStringToPrinter(ByVal szPrinterName As String, ByVal szString As String)
            Dim pBytes As IntPtr
            Dim dwCount As Int32
            ' Swaps four characters for ASCII ones before conversion, e.g. "12,50 €" is sent as
            ' "12,50 E".
            szString = Replace(szString, "◁", "<")
            szString = Replace(szString, "▷", ">")
            szString = Replace(szString, "°", ".")
            szString = Replace(szString, "€", "E")
            ' How many characters are in the string?
            dwCount = szString.Length
            ' Assume that the printer is expecting ANSI text, and then convert
            ' the string to ANSI text.
            pBytes = Marshal.StringToCoTaskMemAnsi(szString)
            ' Send the converted ANSI string to the printer.
            If Not SendBytesToPrinter(szPrinterName, pBytes, dwCount) Then
                ' The error code is read before freeing the buffer and turned into a
                ' Win32Exception for the caller; the unmanaged buffer is released on both the
                ' failure and the success path.
                Dim dwError As Int32 = Marshal.GetLastWin32Error()
                Marshal.FreeCoTaskMem(pBytes)
                Throw New System.ComponentModel.Win32Exception(dwError)
            End If
            Marshal.FreeCoTaskMem(pBytes)
        End Sub
        ' When the function is given the name of a printer and an array of 
        ' bytes, the function will open that printer, and send the array of bytes
        ' to the printer, writing directly to it with the RAW datatype.
        Public Shared Function SendBytesToPrinter(ByVal szPrinterName As String, ByVal pBytes As IntPtr, ByVal dwCount As Int32) As Boolean
            Dim hPrinter As IntPtr
            Dim dwError As Int32
            Dim dwWritten As Int32
            Dim bSuccess As Boolean
            ' With the RAW data type the spooler passes the bytes to the printer without rendering
            ' them, so the buffered control sequences reach the device unchanged.
            Dim di As New DOCINFOW
            ' Describe your document -- this stuff can be whatever you want.
            di.pDocName = "RAW Document"
            di.pDataType = "RAW"
            di.pOutputFile = ""
            bSuccess = False
            ' Each step runs only if the previous one succeeded, and each successful open or start
            ' is matched by its end or close call, so a failed write still ends the page and
            ' document and releases the handle.
            If OpenPrinter(szPrinterName, hPrinter, 0) Then
                If StartDocPrinter(hPrinter, 1, di) Then
                    If StartPagePrinter(hPrinter) Then
                        ' The result is true only if OpenPrinter, StartDocPrinter,
                        ' StartPagePrinter and WritePrinter all succeeded; the return values of
                        ' the end and close calls are not checked.
                        bSuccess = WritePrinter(hPrinter, pBytes, dwCount, dwWritten)
                        EndPagePrinter(hPrinter)
                    End If
                    EndDocPrinter(hPrinter)
                End If
                ClosePrinter(hPrinter)
            End If
            If bSuccess = False Then
                dwError = Marshal.GetLastWin32Error()
            End If
            Return bSuccess
        End Function
    End Class

End Class
