' Writes the lines of fiscal receipts, invoices, non-fiscal slips, estimates, order slips and
' display messages into numbered text files, through the InterfacciaGenerale operations. SET_CLASS
' has to run first: it copies totals, payments, the output folder, the tax codes and the
' talking-lines table into fields, and it works out the change that the closing and display
' methods later read. Each document runs open, add, close: an open method calls COM_OPEN, which
' picks the first unused Scontrino_NNN.txt in _PERCORSO and creates the shared writer
' ListaComandi. Add methods then append lines, and the receipt, invoice, slip, estimate and order
' close methods write totals and footers before COM_CLOSE releases the writer. Fiscal and display
' lines are numeric record codes joined by cS, while the other documents use fixed-width columns
' built by UniformaStringa and CentraStringa.
Imports ElriTor
Imports System.IO

''' <summary>
''' Only one document can be in progress at a time, because every method writes through the single
''' ListaComandi field, so documents must not be interleaved.
''' </summary>
Public Class NEW_DATAPROCESS

    Implements InterfacciaGenerale

    ''' <summary>
    ''' Created by COM_OPEN and closed by COM_CLOSE; any write method called without an open
    ''' document before it fails on this field.
    ''' </summary>
    Private ListaComandi As System.IO.StreamWriter
    ''' <summary>
    ''' COM_OPEN replaces this initial value with the first file name not yet present in _PERCORSO.
    ''' </summary>
    Private NOME_FILE As String = "Scontrino_001.txt"

    ''' <summary>
    ''' Joins the fields of the coded record lines, e.g. code, description, the 1000 field, price
    ''' and department in FIS_ADDART.
    ''' </summary>
    Const cS As Char = Chr(127)
    'Separatore di campo per funzioni txt
    Const cS2 As String = Chr(127) & Chr(127)
    ''' <summary>
    ''' Line terminators appended after records and column lines; which one a line gets depends on
    ''' the kind of record.
    ''' </summary>
    Const cS3 As String = ""
    Const cS4 As String = ""
    Const cS5 As String = ""
    Const cS6 As String = ""
    Const cS7 As String = ""
    Const cS8 As String = ""
    Const cS9 As String = ""

    ''' <summary>
    ''' Filled only by SET_CLASS; amounts are kept in currency units and are turned into hundredths
    ''' only when written as fiscal records.
    ''' </summary>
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
    ''' <summary>
    ''' Prefix joined directly to the file name with no separator added, so a folder such as C:\Out\
    ''' gives C:\Out\Scontrino_001.txt.
    ''' </summary>
    Private _PERCORSO As String = ""
    Private _RULLO As Integer = 0
    Private _DISPLAYSIZE As Integer = 0
    Private _DISPLAYRIGHE As Integer = 0
    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""
    ''' <summary>
    ''' Rows whose RIGA column gives the talking lines; FIS_CLOSE, when a VAT number or tax code is
    ''' set, and DOC_CLOSE read every row, so it must not be Nothing there.
    ''' </summary>
    Private _TABSCOPARLANTE As DataTable = Nothing
    Private _RESIDUOBP As Decimal = 0
    Private _DESCRESIDUOBP As String = ""

    ''' <summary>
    ''' Change owed to the customer, set in SET_CLASS and read by NFIS_CLOSE and DISP_LOADTOTRES.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0

    ''' <summary>
    ''' Must be called before a document is built, since the close and display methods read the
    ''' totals, payments, folder and footer data stored here; BITSTOP is stored in _STOP.
    ''' </summary>
    Public Sub SET_CLASS(VARIAZIONESUTOT As Decimal, _
                         TOTALESCONTRINO As Decimal, _
                         PAGTICKET As Decimal, _
                         PAGCREDITO As Decimal, _
                         PAGCONTANTE As Decimal, _
                         RESTOTICKET As Decimal, _
                         SCONTRINOFINALE As Boolean, _
                         MISURATORE As String, _
                         NONFISCALE As Boolean, _
                         BAUD As Integer, _
                         PARITA As String, _
                         DATO As Integer, _
                         BITSTOP As Integer, _
                         PORTA As Integer, _
                         FLUSSO As Integer, _
                         PERCORSO As String, _
                         RULLO As Integer, _
                         DISPLAYSIZE As Integer, _
                         DISPLAYRIGHE As Integer, _
                         PARTITAIVA As String, _
                         CODICEFISCALE As String, _
                         TABSCOPARLANTE As DataTable, _
                         RESIDUOBP As Decimal, _
                         DESCRESIDUOBP As String) Implements InterfacciaGenerale.SET_CLASS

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

            'Calcolo il resto
            _RESTOCALCOLATO = _PAGCREDITO + _PAGTICKET + _PAGCONTANTE - _TOTALESCONTRINO
            ' Change is never negative: payments 0 + 5 + 20 against a total of 30 give -5, which
            ' becomes 0, while 0 + 10 + 25 against 30 gives 5.
            If _RESTOCALCOLATO < 0 Then _RESTOCALCOLATO = 0

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Returns 0 in every case.
    ''' </summary>
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL

        Dim Ritorno As Integer = 0

        Try

        Catch ex As Exception
            Throw ex
        End Try

        Return Ritorno

    End Function

    ''' <summary>
    ''' Each call starts a new file rather than reusing the previous one.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN

        Try
            ' Probes Scontrino_001.txt, Scontrino_002.txt and so on until a name is free; with 001
            ' and 002 already present the loop stops at cont 3, and past 999 the names grow to
            ' four digits, as Scontrino_1000.txt.
            Dim cont As Integer = 1
            NOME_FILE = "Scontrino_" & Format(cont, "000") & ".txt"
            While (File.Exists(_PERCORSO & NOME_FILE))
                cont += 1
                NOME_FILE = "Scontrino_" & Format(cont, "000") & ".txt"
            End While

            ' A writer still open from an earlier document is closed before being replaced, so its
            ' buffered lines reach the disk.
            If ListaComandi IsNot Nothing Then ListaComandi.Close()
            ' The name was chosen as not existing, so this creates a new file even though the
            ' append flag is set.
            ListaComandi = New System.IO.StreamWriter(_PERCORSO & NOME_FILE, True)
        Catch ex As Exception
            Throw (ex)
        End Try

    End Sub

    ''' <summary>
    ''' Flushes and releases the writer; writes after this need a new open call.
    ''' </summary>
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            ListaComandi.Close()
            ListaComandi.Dispose()
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' No header is written for a fiscal receipt; this only opens a fresh file.
    ''' </summary>
    Public Sub FIS_OPEN() Implements InterfacciaGenerale.FIS_OPEN
        Try
            COM_OPEN()
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub FIS_ADDART(reparto As Integer, _
                          descrizione As String, _
                          prezzo As Decimal, _
                          quantita As Decimal, _
                          prezzoPerQuantita As Decimal, _
                          aliquotaIva As Decimal, _
                          Optional rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        Try
            ' The stdRND result is multiplied by 100 and formatted with no decimals, so a line
            ' total of 12.5 is sent as 1250.
            Dim prezzoArticolo As String = Format(stdRND(prezzoPerQuantita) * 100, "0")

            ' Record code 1 holds the description cut or padded to 16 characters, the fixed 1000
            ' field, the price in hundredths and the department; when quantity is not 1 a code 24
            ' line follows with unit price and quantity, e.g. 2.50 X 3.00.
            ListaComandi.WriteLine("1" & cS & UniformaStringa(descrizione, 16, True) & cS & "1000" & cS & prezzoArticolo & cS & reparto.ToString & cS3)
            'Gestione della multiriga

            If quantita <> 1 Then ListaComandi.WriteLine("24" & cS & Format(stdRND(prezzo), "0.00") & " X " & Format(stdRND(quantita), "0.00") & cS8)
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub FIS_ADDSCOMAG(variazione As Decimal, suTotale As Boolean, Optional Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        Try
            ' Negative values are discounts and positive ones surcharges; a zero variation writes
            ' nothing.
            If variazione < 0 Then
                'sconti
                If suTotale Then
                    ' The sign is flipped before scaling, so a -1.50 discount is written as 150.
                    ListaComandi.WriteLine("" & Format(-stdRND(variazione) * 100, "0") & cS6)
                Else
                    ListaComandi.WriteLine("" & Format(-stdRND(variazione) * 100, "0") & cS3)
                End If
            ElseIf variazione > 0 Then
                'Maggiorazioni
                If suTotale Then
                    ' A surcharge on the total is written as a code 1 sale line with a fixed
                    ' description and no department field.
                    ListaComandi.WriteLine("1" & cS & "Magg. su tot." & cS & "1000" & cS & Format(stdRND(variazione) * 100, "0") & cS3)
                Else
                    ' A surcharge on a single item carries Reparto as its last field, which is -1
                    ' when the caller leaves it out.
                    ListaComandi.WriteLine("1" & cS & "Magg. su singolo" & cS & "1000" & cS & Format(stdRND(variazione) * 100, "0") & cS & Reparto.ToString & cS3)
                End If

            End If
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub FIS_CLOSE(numeroOrdinazione As Integer) Implements InterfacciaGenerale.FIS_CLOSE
        Try
            ' Numbers the footer lines from 1 upward in the third field of each code 17 record.
            Dim contaLineePiePagina As Integer = 1

            'Controllo se stampare o meno la parte in piè di pagina
            'aggiuntiva nel caso inserita la partita Iva
            If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Then

                ' The first footer line has no text; with both codes set and order 5, the blank,
                ' order, blank, VAT and tax code lines take numbers 1 to 5 and talking lines
                ' continue from 6.
                ListaComandi.WriteLine("17" & cS & cS & contaLineePiePagina.ToString & cS7)
                contaLineePiePagina += 1
                ' An order number of 0 or less drops both the order line and the blank line after
                ' it.
                If numeroOrdinazione > 0 Then
                    ListaComandi.WriteLine("17" & cS & cS & contaLineePiePagina.ToString & cS & "ORDINAZIONE : " & numeroOrdinazione & cS6)
                    contaLineePiePagina += 1
                    ListaComandi.WriteLine("17" & cS & cS & contaLineePiePagina.ToString & cS7)
                    contaLineePiePagina += 1
                End If

                ' Each code prints only when it is not empty, so the numbering closes up when one
                ' is missing.
                If _PARTITAIVA <> "" Then
                    ListaComandi.WriteLine("17" & cS & cS & contaLineePiePagina.ToString & cS & "PARTITA IVA: " & _PARTITAIVA & cS6)
                    contaLineePiePagina += 1
                End If
                If _CODICEFISCALE <> "" Then
                    ListaComandi.WriteLine("17" & cS & cS & contaLineePiePagina.ToString & cS & "CODICE FISC: " & _CODICEFISCALE & cS6)
                    contaLineePiePagina += 1
                End If

                'Stampo le linee parlante se presenti
                Dim aRigheParlante As DataRow() = _TABSCOPARLANTE.Select()

                ' Select with no filter returns every row, and each RIGA value becomes one more
                ' numbered footer line.
                If aRigheParlante.Length > 0 Then
                    For Each DRiga As DataRow In aRigheParlante
                        ListaComandi.WriteLine("17" & cS & cS & contaLineePiePagina.ToString & cS & DRiga("RIGA") & cS6)
                        contaLineePiePagina += 1
                    Next
                End If


            End If




            contaLineePiePagina = 1


            'Gestione dei pagamenti
            If _PAGTICKET > 0 Then
                ' Ticket payment goes as code 14 with the amount in hundredths, e.g. 7.00 becomes
                ' 700.
                ListaComandi.WriteLine("14" & cS & Format(100 * _PAGTICKET, "0") & cS3)
            End If
            If _PAGCREDITO > 0 Then
                ListaComandi.WriteLine("")
            End If
            ' Cash goes as code 2 with the fixed field 1 and the amount in hundredths; with no
            ' stdRND here, Format alone rounds the scaled value.
            If _PAGCONTANTE > 0 Then
                ListaComandi.WriteLine("2" & cS & "1" & cS & Format(100 * _PAGCONTANTE, "0") & cS7)
            End If



            ' Closing the writer ends the receipt; the next document gets a new file from
            ' COM_OPEN.
            COM_CLOSE()
        Catch ex As Exception
            Throw (ex)
        End Try

    End Sub

    Public Sub DOC_OPEN(denominazione As String, indirizzo As String, cap As String, codiceFiscale As String, partitaIva As String, numeroFattura As Integer, provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        ' A date with no time part converts to text as the date alone, in the current culture's
        ' short date format.
        Dim dataOdierna As String = Now.Date
        Try
            COM_OPEN()

            ListaComandi.WriteLine("")
            ' One line holds the VAT number when given, otherwise the tax code.
            Dim IvaCodFiscale As String = partitaIva
            If IvaCodFiscale = "" Then IvaCodFiscale = codiceFiscale


            ' Every heading line is cut or padded to 32 columns.
            With ListaComandi
                'generalità della società
                .WriteLine("" & UniformaStringa("FATTURA", 32, True) & cS6)
                .WriteLine("")
                .WriteLine("" & UniformaStringa("NUMERO : " & numeroFattura, 32, True) & cS6)
                .WriteLine("" & UniformaStringa("DEL :    " & dataOdierna, 32, True) & cS6)

                .WriteLine("")

                .WriteLine("" & UniformaStringa("DESTINATARIO :", 32, True) & cS6)
                .WriteLine("" & UniformaStringa(Trim(denominazione), 32, True) & cS6)
                .WriteLine("" & UniformaStringa(Trim(indirizzo), 32, True) & cS6)
                .WriteLine("" & UniformaStringa(Trim(cap), 32, True) & cS6)
                .WriteLine("" & UniformaStringa(Trim(IvaCodFiscale), 32, True) & cS6)

                .WriteLine("")
                .WriteLine("")

                'elenco prodotti
                .WriteLine("" & UniformaStringa("DESCRIZIONE DEI BENI E SERVIZI", 32, True) & cS6)
                .WriteLine("" & UniformaStringa("------------------------------", 32, True) & cS6)

                .WriteLine("")
                ' EURO is pushed to the right end of the 32 columns to head the amount column
                ' filled by DOC_ADDART.
                .WriteLine("" & UniformaStringa("                            EURO", 32, True) & cS6)
            End With
        Catch ex As Exception
            Throw (ex)
        End Try

    End Sub

    Public Sub DOC_ADDART(reparto As Integer, _
                          descrizione As String, _
                          prezzo As Decimal, _
                          quantita As Decimal, _
                          prezzoPerQuantita As Decimal, _
                          aliquotaIVA As Decimal, _
                          Optional rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Dim prezzoArticolo As String
        Dim sStringaDaStampare As String
        Try
            With Me

                ' First line shows quantity and unit price, e.g. 2 X 3.5; both go through
                ' ToString, so the number of decimals is not fixed.
                prezzoArticolo = .UniformaStringa(quantita.ToString() & " X " & stdRND(prezzo).ToString(), 32, True)
                ListaComandi.WriteLine("" & prezzoArticolo & cS6)
                ' Second line puts the description in 26 columns and the line total right-aligned
                ' in 10, e.g. 7.00 becomes six spaces then 7.00, for 36 columns in all.
                sStringaDaStampare = UniformaStringa(descrizione, 26, True) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
                ListaComandi.WriteLine("" & sStringaDaStampare & cS6)
            End With
        Catch ex As Exception
            Throw (ex)
        End Try

    End Sub

    Public Sub DOC_ADDSCOMAG(variazione As Decimal, suTotale As Boolean, Optional Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Dim sStringaDaStampare As String

        Try
            ' Same sign rule as the fiscal version, but written as text columns; the amount is
            ' printed with its sign as stdRND returns it.
            If variazione < 0 Then
                'sconti
                Dim sDescrizione As String
                If suTotale Then
                    sDescrizione = "Sconto su totale"
                Else
                    sDescrizione = "Sconto"
                End If
                sStringaDaStampare = UniformaStringa(sDescrizione, 26, True) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("" & sStringaDaStampare & cS6)
            ElseIf variazione > 0 Then
                'Maggiorazioni
                Dim sDescrizione As String
                If suTotale Then
                    sDescrizione = "Maggiorazione su totale"
                Else
                    sDescrizione = "Maggiorazione"
                End If
                sStringaDaStampare = UniformaStringa(sDescrizione, 26, True) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("" & sStringaDaStampare & cS6)
            End If
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Dim sData As String
        Dim sOra As String
        Dim sStringaDaStampare As String

        Try

            ' Time shows the hour without padding and minutes with two digits, e.g. 9:05.
            sData = Now.Date
            sOra = Now.Hour & ":" & Now.Minute.ToString("00")

            With ListaComandi
                ' The 40-dash rule is cut to 32 characters by UniformaStringa.
                .WriteLine("" & UniformaStringa("----------------------------------------", 32, True) & cS6)

                'Stampo le linee parlante se presenti
                Dim aRigheParlante As DataRow() = _TABSCOPARLANTE.Select()

                ' Here talking lines print whenever the table has rows, with no VAT or tax code
                ' check, and they come before the total.
                If aRigheParlante.Length > 0 Then
                    For Each DRiga As DataRow In aRigheParlante
                        .WriteLine("" & UniformaStringa(DRiga("RIGA"), 32, True) & cS6)
                    Next
                End If

                ' Label in 22 columns plus the stdFRM amount in 10 gives a 32-column line,
                ' narrower than the 36-column article lines.
                sStringaDaStampare = UniformaStringa("TOTALE EURO", 22, True) & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
                .WriteLine("" & sStringaDaStampare & cS6)

                .WriteLine("")
                .WriteLine("" & UniformaStringa(sData & "  " & sOra, 32, True) & cS6)
                .WriteLine("")
                .WriteLine("")

            End With

            ListaComandi.WriteLine("")


            ' Called before COM_CLOSE so that its line still lands in this document's file.
            FUNZ_OPENCASS()


            COM_CLOSE()
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub NFIS_OPEN(Optional ByVal StampaIntestazione As Boolean = False) Implements InterfacciaGenerale.NFIS_OPEN
        Try
            ' Opens a new file and writes the EURO heading over the amount column used by
            ' NFIS_ADDART.
            COM_OPEN()
            ListaComandi.WriteLine("")

            ListaComandi.WriteLine("")
            ListaComandi.WriteLine("" & UniformaStringa("                            EURO", 32, True) & cS6)
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub NFIS_ADDART(reparto As Integer, _
                           descrizione As String, _
                           prezzo As Decimal, _
                           quantita As Decimal, _
                           prezzoPerQuantita As Decimal, _
                           aliquotaIva As Decimal, _
                           Optional rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
        Dim sStringaDaStampare As String

        Try
            With Me
                ' Same two-line layout as DOC_ADDART: quantity X price, then description and line
                ' total.
                sStringaDaStampare = .UniformaStringa(quantita.ToString() & " X " & stdRND(prezzo).ToString(), 32, True)
                ListaComandi.WriteLine("" & sStringaDaStampare & cS6)

                sStringaDaStampare = UniformaStringa(descrizione, 26, True) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
                ListaComandi.WriteLine("" & sStringaDaStampare & cS6)

            End With
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAG(variazione As Decimal, suTotale As Boolean, Optional Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Dim sStringaDaStampare As String

        Try
            ' Same labels and 26 plus 10 column layout as DOC_ADDSCOMAG; zero writes nothing.
            If variazione < 0 Then
                'sconti
                Dim sDescrizione As String
                If suTotale Then
                    sDescrizione = "Sconto su totale"
                Else
                    sDescrizione = "Sconto"
                End If
                sStringaDaStampare = UniformaStringa(sDescrizione, 26, True) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("" & sStringaDaStampare & cS6)
            ElseIf variazione > 0 Then
                'Maggiorazioni
                Dim sDescrizione As String
                If suTotale Then
                    sDescrizione = "Maggiorazione su totale"
                Else
                    sDescrizione = "Maggiorazione"
                End If
                sStringaDaStampare = UniformaStringa(sDescrizione, 26, True) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("" & sStringaDaStampare & cS6)
            End If
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub NFIS_CLOSE(numeroOrdinazione As Integer) Implements InterfacciaGenerale.NFIS_CLOSE
        Dim sStringaDaStampare As String

        Try
            sStringaDaStampare = ""

            With ListaComandi

                ' Total label in 22 columns and amount in 10, read from the value stored by
                ' SET_CLASS.
                sStringaDaStampare = UniformaStringa("TOTALE EURO", 22, True) & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
                .WriteLine("" & sStringaDaStampare & cS6)

                sStringaDaStampare = ""
                ' Cash and change lines appear only when change is owed; with only cash paid,
                ' 20.00 against a total of 18.00 prints CONTANTE 20.00 and RESTO 2.00, while exact
                ' payment prints neither.
                If _RESTOCALCOLATO > 0 Then

                    sStringaDaStampare = UniformaStringa("CONTANTE", 22, True) & UniformaStringa(stdFRM(_PAGCONTANTE), 10, False)
                    .WriteLine("" & sStringaDaStampare & cS6)

                    sStringaDaStampare = UniformaStringa("RESTO", 22, True) & UniformaStringa(stdFRM(_RESTOCALCOLATO), 10, False)
                    .WriteLine("" & sStringaDaStampare & cS6)


                End If

                .WriteLine("")
                .WriteLine("")
                ' The greeting is exactly 32 characters, so it passes through unchanged.
                .WriteLine("" & UniformaStringa(" ***  ARRIVEDERCI E GRAZIE! *** ", 32, True) & cS6)
                .WriteLine("")
                .WriteLine("")

            End With

            ListaComandi.WriteLine("")


            ' As in DOC_CLOSE, this runs before the file is closed.
            FUNZ_OPENCASS()

            COM_CLOSE()
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try

            ' Prints the stored residual amount and its description on a slip of its own, with its
            ' own file opened and closed here.
            COM_OPEN()
            ListaComandi.WriteLine("")

            With ListaComandi
                .WriteLine("")
                ' Code 30 records made of > characters frame the message above and below.
                .WriteLine("30" & cS & "1" & cS & "1" & cS & ">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>" & cS & cS & cS & cS & cS & cS)
                .WriteLine("")
                .WriteLine("" & UniformaStringa(_DESCRESIDUOBP, 36, True) & cS6)
                .WriteLine("")
                ' The stdFRM amount and the trailing EURO text are padded together to 36 columns.
                .WriteLine("" & UniformaStringa(stdFRM(_RESIDUOBP) & " EURO       ", 36, True) & cS6)
                .WriteLine("")
                .WriteLine("30" & cS & "1" & cS & "1" & cS & ">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>" & cS & cS & cS & cS & cS & cS)
            End With

            ListaComandi.WriteLine("")

            COM_CLOSE()
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Try
            ' Does not open a file; it writes into the document already opened by another open
            ' method.
            ListaComandi.WriteLine("")
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub NFIS_FREEROW(stringa As String) Implements InterfacciaGenerale.NFIS_FREEROW
        Try
            ' Common writer for free rows: any text is cut or padded to 36 columns, so a 40-dash
            ' rule keeps 36 dashes.
            Dim stdFreeRow As String = UniformaStringa(stringa, 36, True)
            ListaComandi.WriteLine("" & stdFreeRow & cS6)
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try
            ListaComandi.WriteLine("")
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub NFIS_OPENPROS(intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Dim aStringa() As String
        Dim i As Integer
        Try

            COM_OPEN()
            ListaComandi.WriteLine("")

            ' Header text is split on carriage returns and line feeds are stripped, so CR LF text
            ' gives one row per line, while text with line feeds only stays a single row; an empty
            ' header still yields one blank row.
            aStringa = intestazioneProspetto.Split(Chr(13))
            For i = 0 To UBound(aStringa)
                ' Each row is centred within 32 columns and then padded to 36 by NFIS_FREEROW.
                NFIS_FREEROW(CentraStringa(Replace(aStringa(i), Chr(10), "", 1, -1, CompareMethod.Binary), 32))
            Next


            ListaComandi.WriteLine("")

            ListaComandi.WriteLine("" & UniformaStringa("                            EURO", 32, True) & cS6)

        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub NFIS_ADDARTPROS(reparto As Integer, _
                               descrizione As String, _
                               prezzo As Decimal, _
                               quantita As Decimal, _
                               prezzoPerQuantita As Decimal, _
                               aliquotaIva As Decimal, _
                               Optional rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Dim stdInterventoPagInfo As String

        Try
            With Me
                ' Estimate lines format both amounts with stdFRM.
                stdInterventoPagInfo = UniformaStringa(quantita.ToString() & " X " & stdFRM(prezzo), 32, True)
                NFIS_FREEROW(stdInterventoPagInfo)
                ' The 22 plus 10 layout lines up with the TOTALE line written by NFIS_CLOSEPROS.
                stdInterventoPagInfo = UniformaStringa(descrizione, 22, True) & UniformaStringa(stdFRM(prezzoPerQuantita), 10, False)
                NFIS_FREEROW(stdInterventoPagInfo)

            End With
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGPROS(variazione As Decimal, suTotale As Boolean, Optional Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Dim stdInterventoPagInfo As String

        Try
            ' Same sign split as the other variation methods, in the 22 plus 10 layout of the
            ' estimate lines.
            If variazione < 0 Then
                'sconti
                Dim sDescrizione As String
                If suTotale Then
                    sDescrizione = "Sconto su totale"
                Else
                    sDescrizione = "Sconto"
                End If

                stdInterventoPagInfo = UniformaStringa(sDescrizione, 22, True) & UniformaStringa(stdFRM(variazione), 10, False)
                NFIS_FREEROW(stdInterventoPagInfo)
            ElseIf variazione > 0 Then
                'Maggiorazioni
                Dim sDescrizione As String
                If suTotale Then
                    ' This 21-character label fits the 22-column field, whereas the longer label
                    ' used elsewhere would be cut.
                    sDescrizione = "Maggiorazione su tot."
                Else
                    sDescrizione = "Maggiorazione"
                End If
                stdInterventoPagInfo = UniformaStringa(sDescrizione, 22, True) & UniformaStringa(stdFRM(variazione), 10, False)
                NFIS_FREEROW(stdInterventoPagInfo)
            End If
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub NFIS_CLOSEPROS(codaProspetto As String) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Dim aStringa() As String
        Dim sStringaDaStampare As String
        Dim i As Integer
        Try
            sStringaDaStampare = ""
            ListaComandi.WriteLine("")
            ' The 40-dash rule is cut to 36 by NFIS_FREEROW.
            NFIS_FREEROW("----------------------------------------")
            sStringaDaStampare = UniformaStringa("TOTALE", 22, True) & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
            NFIS_FREEROW(sStringaDaStampare)

            ListaComandi.WriteLine("")
            ListaComandi.WriteLine("")

            ' Tail text is handled like the header in NFIS_OPENPROS, one centred row per
            ' CR-separated line.
            aStringa = codaProspetto.Split(Chr(13))
            For i = 0 To UBound(aStringa)
                NFIS_FREEROW(CentraStringa(Replace(aStringa(i), Chr(10), "", 1, -1, CompareMethod.Binary), 32))
            Next
            ListaComandi.WriteLine("")

            COM_CLOSE()
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub NFIS_OPENCMDA(intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Dim aStringa() As String
        Dim i As Integer
        Try

            ' Works like the estimate header but writes no EURO heading, since order lines show no
            ' prices.
            COM_OPEN()
            ListaComandi.WriteLine("")

            aStringa = intestazioneComanda.Split(Chr(13))
            For i = 0 To UBound(aStringa)
                NFIS_FREEROW(CentraStringa(Replace(aStringa(i), Chr(10), "", 1, -1, CompareMethod.Binary), 32))
            Next

            ListaComandi.WriteLine("")

        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub NFIS_ADDARTCMDA(reparto As Integer, _
                                descrizione As String, _
                                prezzo As Decimal, _
                                quantita As Decimal, _
                                prezzoPerQuantita As Decimal, _
                                aliquotaIva As Decimal, _
                                Optional rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA

        Dim stdInterventoPagInfo As String

        Try
            ' Only description and quantity are printed: description in 22 columns, then X and the
            ' stdFRM quantity right-aligned in 10; prices are not used.
            stdInterventoPagInfo = UniformaStringa(descrizione, 22, True) & UniformaStringa(" X " & stdFRM(quantita), 10, False)
            NFIS_FREEROW(stdInterventoPagInfo)

        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes nothing, so variations do not appear on order slips.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAGCMDA(variazione As Decimal, suTotale As Boolean, Optional Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA
    End Sub

    Public Sub NFIS_CLOSECMDA(codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Dim aStringa() As String
        Dim sStringaDaStampare As String
        Dim i As Integer
        Try
            sStringaDaStampare = ""
            ListaComandi.WriteLine("")
            ListaComandi.WriteLine("")

            ' Tail text is split, stripped and centred as in NFIS_OPENCMDA before the file is
            ' closed.
            aStringa = codaComanda.Split(Chr(13))
            For i = 0 To UBound(aStringa)
                NFIS_FREEROW(CentraStringa(Replace(aStringa(i), Chr(10), "", 1, -1, CompareMethod.Binary), 32))
            Next


            ListaComandi.WriteLine("")

            COM_CLOSE()
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub DISP_LOAD(messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Try
            ' The message is fixed at 32 characters.
            Dim msg As String = UniformaStringa(messaggio, 32, True)
            ' Display text goes as a code 23 record into the same open file, so a document must be
            ' open when this is called.
            ListaComandi.WriteLine("23" & cS & msg & cS8)
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub DISP_LOAD2R(primaRiga As String, secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Dim p1, p2 As String
        Try
            p1 = ""
            p2 = ""
            Dim lun As Integer = Len(primaRiga)
            ' Each half is cut or padded to 16 characters, e.g. TOTALE and 12.00 become TOTALE
            ' plus 10 spaces followed by 12.00 plus 11 spaces.
            If lun >= 16 Then
                p1 = Mid(primaRiga, 1, 16)
            Else
                'La stringa è inferiore a 16 caratteri. La giustifico a sinistra con Spazio
                p1 = primaRiga & Space(16 - Len(primaRiga))
            End If

            lun = Len(secondaRiga)
            If lun >= 16 Then
                p2 = Mid(secondaRiga, 1, 16)
            Else
                'La stringa è inferiore a 16 caratteri. La giustifico a sinistra con Spazio
                p2 = secondaRiga & Space(16 - Len(secondaRiga))
            End If

            ' Two 16-character halves make exactly 32, the width DISP_LOAD keeps.
            Dim msg As String = p1 & p2
            DISP_LOAD(msg)
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Try
            Dim msg As String = ""
            ' Both labels are 6 characters and both amounts 10, so the message is exactly 32 and
            ' DISP_LOAD does not cut it; the values come from SET_CLASS.
            msg = "TOT. :" & UniformaStringa(Format(stdRND(_TOTALESCONTRINO), "0.00"), 10, False) & _
                  "RESTO:" & UniformaStringa(Format(stdRND(_RESTOCALCOLATO), "0.00"), 10, False)
            DISP_LOAD(msg)
        Catch ex As Exception
            Throw (ex)
        End Try


    End Sub

    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        Try
            ' Writes one line into the document already open.
            ListaComandi.WriteLine("")
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        Try
            ' Writes one line into the document already open.
            ListaComandi.WriteLine("")
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try
            ' Writes one line into the open file; DOC_CLOSE and NFIS_CLOSE call it before closing.
            ListaComandi.WriteLine("")
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' Performs no action for either cut mode.
    ''' </summary>
    Public Sub FUNZ_CUT(Optional taglioCompleto As Boolean = False) Implements InterfacciaGenerale.FUNZ_CUT
        Try

        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns Ritorno as initialised.
    ''' </summary>
    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        Dim Ritorno As String = ""

        Try

        Catch ex As Exception
            Throw (ex)
        End Try

        Return Ritorno
    End Function

    ''' <summary>
    ''' Fixes a string to exactly lun characters; a Nothing string counts as length 0 and becomes
    ''' all spaces.
    ''' </summary>
    Private Function UniformaStringa(str As String, lun As Integer, Optional allSin As Boolean = True) As String
        Dim p1 As String = ""
        Dim intLen As Integer
        Try
            intLen = Len(str)
            ' Longer text keeps its first lun characters.
            If intLen >= lun Then
                p1 = Mid(str, 1, lun)
            ElseIf allSin Then
                p1 = str & Space(lun - intLen)
            Else
                p1 = Space(lun - intLen) & str
            End If
            UniformaStringa = p1
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the text before the first carriage return found from start, and through ByRef leaves
    ''' only what follows that return in stringaLavoro.
    ''' </summary>
    Private Function substringLinea(ByRef stringaLavoro As String, start As Integer) As String
        Dim pos As Integer = start
        Dim riga As String


        ' Stops at a carriage return or at the last character, whichever comes first.
        While Mid(stringaLavoro, pos, 1) <> Chr(13) And pos < Len(stringaLavoro)
            pos += 1
        End While

        ' With abc CR def and start 1, pos stops at 4, so abc is returned; with no return the
        ' whole string is returned.
        If Mid(stringaLavoro, pos, 1) = Chr(13) Then
            riga = Mid(stringaLavoro, 1, pos - 1)
        Else
            riga = Mid(stringaLavoro, 1, pos)
        End If

        ' Reading past the end gives an empty string, so a string with no return is left empty.
        stringaLavoro = Mid(stringaLavoro, pos + 1, Len(stringaLavoro))
        Return riga
    End Function

    ''' <summary>
    ''' Centres text within lun characters using space padding.
    ''' </summary>
    Private Function CentraStringa(str As String, lun As Integer) As String
        Dim p1 As String = ""
        Dim intLen As Integer
        Try
            intLen = Len(str)
            ' Text at least lun long is cut to lun, and empty text becomes lun spaces.
            If intLen >= lun Then
                p1 = Mid(str, 1, lun)
            ElseIf intLen = 0 Then
                p1 = Space(lun)
            Else
                ' Half the spare width is converted to Integer with banker's rounding, e.g. lun 32
                ' and a 5-character text give 13.5, which becomes 14 spaces on the left.
                Dim spaziSin As Integer = (lun - intLen) / 2
                p1 = Space(spaziSin) & str
                p1 += Space(lun - intLen)
            End If

            CentraStringa = p1
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function


End Class
