' Turns cash register and fiscal printer jobs into plain text command files, one file per job
' under _PERCORSO, each line a pipe-separated command. SET_CLASS stores the totals, payments, roll
' width, display size, folder and extra-row table that every other method reads, so it runs before
' a job. A job goes through an *_OPEN method, which calls COM_OPEN and writes a mode line plus a
' Printer line with _BAUD. The matching ADDART and ADDSCOMAG methods then append rows fitted to
' the roll width, and the *_CLOSE method ends the job through COM_CLOSE. Two queries, the receipt
' number and the invoice header lines, write their own request file and poll an Output folder
' beside the input folder for a .Out reply.
Imports System.IO

Public Class NEW_EPSONFPMATE
    Implements InterfacciaGenerale

    ''' <summary>
    ''' ListaComandi is the writer for the current job file and every job write goes through it.
    ''' COM_OPEN replaces it and COM_CLOSE closes it, so the ADD, DISP and FUNZ methods need a
    ''' COM_OPEN since the last COM_CLOSE.
    ''' </summary>
    Private ListaComandi As StreamWriter
    ''' <summary>
    ''' Holds the name of the latest job file built by COM_OPEN; the initial value is replaced on
    ''' the first open.
    ''' </summary>
    Private NOME_FILE As String = "Scontrino_XXX.txt"
    ''' <summary>
    ''' Records the mode line last written to the current file. COM_OPEN resets it to empty, and
    ''' DISP_LOAD and FUNZ_OPENCASS add their own printerCommand header only while it is empty, so a
    ''' drawer or display command inside an open receipt stays under that receipt's mode.
    ''' </summary>
    Private ModalitaComandiImpostata As String = ""
    ''' <summary>
    ''' Shared by COM_OPEN, NEXT_NSCONTRINO and RecuperoIntestazioneFattura. Each call puts the
    ''' current value into a file name and then increments it; reaching 1000000 resets it to 1, so
    ''' the values used run from 1 to 999999 within one instance.
    ''' </summary>
    Private contatoreScontrini As Integer = 1
    '*** PROPIETA' DELLA CLASSE ACCESSIBILI PER FUTURE ESTENSIONI ****
    Private _Header_1 As String = ""
    ''' <summary>
    ''' _Header_1 to _Header_6 start empty and are filled only by RecuperoIntestazioneFattura from
    ''' the reply file. DOC_OPEN prints them as the issuer block; when no reply is read they keep
    ''' their earlier values.
    ''' </summary>
    Private _Header_2 As String = ""
    Private _Header_3 As String = ""
    Private _Header_4 As String = ""
    Private _Header_5 As String = ""
    Private _Header_6 As String = ""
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
    ''' Joined directly in front of file names, so it needs a trailing separator. NEXT_NSCONTRINO
    ''' and RecuperoIntestazioneFattura also derive the Output folder from it.
    ''' </summary>
    Private _PERCORSO As String = ""
    ''' <summary>
    ''' Chooses the layout in every printing method: 80 or more gives 40-column lines (30 for text
    ''' plus 10 for an amount). Anything lower, zero included, gives 24 columns (14 plus 10).
    ''' </summary>
    Private _RULLO As Integer = 0
    ''' <summary>
    ''' DISP_LOAD writes display text only when this is 20.
    ''' </summary>
    Private _DISPLAYSIZE As Integer = 0
    Private _DISPLAYRIGHE As Integer = 0
    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""
    ''' <summary>
    ''' FIS_CLOSE (when a VAT number or fiscal code is set) and DOC_CLOSE print each row's RIGA
    ''' column as a free line. Both call Select() on it, so it must hold a DataTable when they reach
    ''' that step.
    ''' </summary>
    Private _TABSCOPARLANTE As DataTable = Nothing
    Private _RESIDUOBP As Decimal = 0
    Private _DESCRESIDUOBP As String = ""
    'PROPIETA' AGGIUNTIVE
    Private _RESTOCALCOLATO As Decimal = 0

#Region "Metodi Principali"

    '*** METODO PER SETTARE LA CLASSE CON DATI GENERICI ****
    Public Sub SET_CLASS( _
    ByVal VARIAZIONESUTOT As Decimal, _
    ByVal TOTALESCONTRINO As Decimal, _
    ByVal PAGTICKET As Decimal, _
    ByVal PAGCREDITO As Decimal, _
    ByVal PAGCONTANTE As Decimal, _
    ByVal RESTOTICKET As Decimal, _
    ByVal SCONTRINOFINALE As Boolean, _
    ByVal MISURATORE As String, _
    ByVal NONFISCALE As Boolean, _
    ByVal BAUD As Integer, _
    ByVal PARITA As String, _
    ByVal DATO As Integer, _
    ByVal BITSTOP As Integer, _
    ByVal PORTA As Integer, _
    ByVal FLUSSO As Integer, _
    ByVal PERCORSO As String, _
    ByVal RULLO As Integer, _
    ByVal DISPLAYSIZE As Integer, _
    ByVal DISPLAYRIGHE As Integer, _
    ByVal PARTITAIVA As String, _
    ByVal CODICEFISCALE As String, _
    ByVal TABSCOPARLANTE As DataTable, _
    ByVal RESIDUOBP As Decimal, _
    ByVal DESCRESIDUOBP As String) Implements InterfacciaGenerale.SET_CLASS
        ' Copies each argument into its field (BITSTOP goes to _STOP), then derives the change as
        ' credit plus ticket plus cash minus the total, floored at zero. A total of 12.50 paid
        ' with 20.00 cash gives 7.50, while 5.00 cash plus 5.00 ticket against 12.50 gives -2.50,
        ' stored as 0. A later call overwrites every value, so each new job reads the figures of
        ' the most recent call.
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
            'CALCOLO RESTO
            _RESTOCALCOLATO = _PAGCREDITO + _PAGTICKET + _PAGCONTANTE - _TOTALESCONTRINO
            If _RESTOCALCOLATO < 0 Then _RESTOCALCOLATO = 0
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

#Region "GESTIONE SCONTRINI FISCALI"

    ' ***** BLOCCO GESTIONE SCONTRINI FISCALI ****

    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        COM_CTRL = 0
        Try
        Catch Err As Exception
            Throw Err
        End Try
    End Function

    ''' <summary>
    ''' Builds an ID from day, month, year, minute, second, millisecond and the shared counter,
    ''' closes any writer still held, and opens the new file for appending under _PERCORSO. The hour
    ''' is not in the name, so distinct names within the instance come from the counter.
    ''' ModalitaComandiImpostata is cleared so the next mode line written decides the file's mode;
    ''' COM_OPEN itself writes no command lines.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Dim ID As String
        Try
            ID = "[" & Now.Day & "-" & Now.Month & "-" & Now.Year & "-" & Now.Minute & "-" & Now.Second & "-" & Now.Millisecond & "-" & contatoreScontrini & "]"
            contatoreScontrini += 1
            If contatoreScontrini = 1000000 Then contatoreScontrini = 1
            NOME_FILE = "Scontrino_" & ID & ".txt"

            ' Closing the previous writer flushes a job left open by an earlier call. Close on a
            ' StreamWriter that COM_CLOSE already closed has no further effect.
            If ListaComandi IsNot Nothing Then ListaComandi.Close()
            ' The True argument opens in append mode, so a file that already has this name is
            ' extended rather than replaced.
            ListaComandi = New StreamWriter(_PERCORSO & NOME_FILE, True)
            'ASSEGNO LA MODALITA PRINTER
            ModalitaComandiImpostata = String.Empty
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' Closes and disposes the current writer, which flushes the buffered lines to disk. The field
    ''' keeps the disposed object, so writes made after this and before the next COM_OPEN fail and
    ''' are rethrown.
    ''' </summary>
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            ListaComandi.Close()
            ListaComandi.Dispose()
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' Starts a fiscal receipt with a fresh file, the printerFiscalReceipt mode line and the
    ''' Printer line with _BAUD. FIS_ADDART and FIS_ADDSCOMAG then append to it until FIS_CLOSE
    ''' writes the footer and payments and closes it.
    ''' </summary>
    Public Sub FIS_OPEN() Implements InterfacciaGenerale.FIS_OPEN
        Try
            COM_OPEN()
            ListaComandi.WriteLine("printerFiscalReceipt")
            ModalitaComandiImpostata = "printerFiscalReceipt"
            ListaComandi.WriteLine("Printer|" & _BAUD.ToString())
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' Writes one printRecItem line from description, quantity, unit price and department. Quantity
    ''' and price go through Decimal.ToString, which uses the current culture's decimal separator,
    ''' so 1.5 can appear as 1,5.
    ''' </summary>
    Public Sub FIS_ADDART( _
    ByVal reparto As Integer, _
    ByVal descrizione As String, _
    ByVal prezzo As Decimal, _
    ByVal quantita As Decimal, _
    ByVal prezzoPerQuantita As Decimal, _
    ByVal aliquotaIva As Decimal, _
    Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART

        Try
            ListaComandi.WriteLine("printRecItem|1|" & descrizione & "|" & quantita.ToString() & "|" & prezzo.ToString() & "|" & reparto.ToString() & "|1")
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' The sign of variazione picks the command: below zero writes a subtotal or item adjustment
    ''' with the amount made positive, above zero writes a directIO line, and zero writes nothing.
    ''' suTotale picks the whole-receipt or single-item form, and Reparto (-1 when omitted) is
    ''' written only in the single-item forms.
    ''' </summary>
    Public Sub FIS_ADDSCOMAG( _
    ByVal variazione As Decimal, _
    ByVal suTotale As Boolean, _
    Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG

        Try
            If variazione < 0 Then
                If suTotale Then
                    ' The negative Decimal is turned to text, parsed back as a Double and negated,
                    ' so -2.50 is written as 2.5 in the culture's format. The Double drops the
                    ' trailing zero that the positive branch keeps, because that branch writes the
                    ' Decimal unchanged.
                    ListaComandi.WriteLine("printRecSubtotalAdjustment|1|Sconto su totale|1|" & -CDbl(variazione.ToString) & "|1|1")
                Else
                    ListaComandi.WriteLine("printRecItemAdjustment|1|Sconto su prodotto|1|" & -CDbl(variazione.ToString) & "|" & Reparto.ToString() & "|1")
                End If
            ElseIf variazione > 0 Then
                If suTotale Then
                    ListaComandi.WriteLine("directIO|opValMinusLight|1|Magg. su totale|" & variazione.ToString() & "|6|1|1")
                Else
                    ListaComandi.WriteLine("directIO|opValMinusLight|1|Magg. su singolo|" & variazione.ToString() & "|5|" & Reparto.ToString() & "|1")
                End If
            End If
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' Appends the footer messages and payment totals, then closes the file. Messages are numbered
    ''' by numeroRiga from 1, so each optional block shifts the numbers after it. With an order
    ''' number and a VAT number but no fiscal code, messages 1 and 2 are the blank line and the
    ''' order, and 3 and 4 are the blank line and the VAT number.
    ''' </summary>
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.FIS_CLOSE
        'CHIUSURA DELLO SCONTRINO FISCALE APERTO
        Dim numeroRiga As Integer
        Dim righeScontoBonusParlante As DataRow()
        Dim rigaScontoBonusParlante As DataRow
        Try
            numeroRiga = 1
            ' An order number of zero or less prints no order block and leaves the numbering at 1.
            If numeroOrdinazione > 0 Then
                ListaComandi.WriteLine("printRecMessage|1|2|" & numeroRiga.ToString & "|1| ")
                numeroRiga += 1
                ListaComandi.WriteLine("printRecMessage|1|2|" & numeroRiga.ToString & "|1| ORDINAZIONE : " & numeroOrdinazione)
                numeroRiga += 1
            End If
            'INIETTO PARTITA IVA O CODICE FISCALE PER EVENTUALI FATTURE
            If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Then
                ListaComandi.WriteLine("printRecMessage|1|2|" & numeroRiga.ToString & "|1| ")
                numeroRiga += 1
                If _PARTITAIVA <> "" Then
                    ListaComandi.WriteLine("printRecMessage|1|2|" & numeroRiga.ToString & "|1| PARTITA IVA: " & _PARTITAIVA)
                    numeroRiga += 1
                End If
                If _CODICEFISCALE <> "" Then
                    ListaComandi.WriteLine("printRecMessage|1|2|" & numeroRiga.ToString & "|1| CODICE FISC: " & _CODICEFISCALE)
                    numeroRiga += 1
                End If
                'INTEGRO LE RIGHE DI SCONTO / ESERCIZIO PARLANTE
                righeScontoBonusParlante = _TABSCOPARLANTE.Select()
                ' An empty table skips the loop. Otherwise each row's RIGA value follows a leading
                ' space as one numbered message, in the order Select() returns the rows.
                If righeScontoBonusParlante.Length > 0 Then
                    For Each rigaScontoBonusParlante In righeScontoBonusParlante
                        ListaComandi.WriteLine("printRecMessage|1|2|" & numeroRiga.ToString & "|1| " & rigaScontoBonusParlante("RIGA"))
                        numeroRiga += 1
                    Next
                End If
            End If
            'SPENDERE PAGAMENTI DI TIPO BUONO PASTO
            If _PAGTICKET > 0 Then
                ' Each payment kind with an amount above zero writes one printRecTotal line, in
                ' the fixed order ticket, cash, credit. Amounts of zero or less are skipped, so a
                ' receipt with no positive payment gets no total line.
                ListaComandi.WriteLine("printRecTotal|1|Buono Pasto|" & _PAGTICKET.ToString & "|3|1|1")
            End If
            If _PAGCONTANTE > 0 Then
                ListaComandi.WriteLine("printRecTotal|1|Pagamento contanti|" & _PAGCONTANTE.ToString & "|0|0|1")
            End If
            If _PAGCREDITO > 0 Then
                ListaComandi.WriteLine("printRecTotal|1|Corr. non riscosso|" & _PAGCREDITO.ToString & "|3|1|1")
            End If
            ' COM_CLOSE is reached only if every write above succeeded. An exception skips it and
            ' leaves the file open until the next COM_OPEN closes it.
            COM_CLOSE()
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    '*** FUNZIONI PER IL DOCUMENT FISCAL ***

    Public Sub DOC_OPEN( _
    ByVal denominazione As String, _
    ByVal indirizzo As String, _
    ByVal cap As String, _
    ByVal codiceFiscale As String, _
    ByVal partitaIva As String, _
    ByVal numeroFattura As Integer, _
    ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN

        ' Opens a fiscal invoice. The issuer lines are fetched first through
        ' RecuperoIntestazioneFattura, which can wait up to 30 seconds for the reply. Only then is
        ' the job's own file opened, so the headers are already in place when the issuer block is
        ' written. The VAT number takes precedence over the fiscal code for the recipient
        ' identifier.
        Dim idFiscale As String
        Dim dataFattura As String
        Try
            'LETTURA DEL TESTO INSERITO NELL'INTESTAZIONE SCONTRINO
            'STAMPATORE FISCALE
            RecuperoIntestazioneFattura()
            'STAMPATORE FATTURA
            dataFattura = Now.Date
            ' dataFattura holds Now.Date stored in a String, so it is today's date converted with
            ' the current culture. That text is reused unchanged in the DEL line below.
            COM_OPEN()
            'SCELGO LA PARTITA IVA PRIORITARIA RISPETTO AL CODICE FISC.
            idFiscale = partitaIva
            ' An empty VAT number falls back to the fiscal code; when both are empty the
            ' identifier line is printed blank.
            If idFiscale = "" Then
                idFiscale = codiceFiscale
            End If
            'FORZO IL COMANDO PER ENTRARE IN UN GRUPPO COESO (AGGIRAZIONE ERRORE CHIUSURA)
            ListaComandi.WriteLine("printerFiscalDocument")
            ModalitaComandiImpostata = "printerFiscalDocument"

            ListaComandi.WriteLine("Printer|" & _BAUD.ToString())
            ' The amount announced at the start of the document is _TOTALESCONTRINO, so SET_CLASS
            ' must already carry the final total when DOC_OPEN runs.
            ListaComandi.WriteLine("beginFiscalDocument|1|" & _TOTALESCONTRINO.ToString)
            ListaComandi.WriteLine("printFiscalDocumentLine|1|4|NUMERO : " & numeroFattura)
            ListaComandi.WriteLine("printFiscalDocumentLine|1|4|DEL :    " & dataFattura)
            'STAMPA INTESTAZIONE FATTURA
            ListaComandi.WriteLine("printFiscalDocumentLine|1|1|")
            ' " 123456789 123456789 123456789 1234 " STAMPA MINIMA DELL'INTESTAZIONE PER CIASCUN RIGO
            With ListaComandi
                .WriteLine("printFiscalDocumentLine|1|2|  EMITTENTE :")
                If _Header_1 <> "" Or _Header_2 <> "" Or _Header_3 <> "" Or _Header_4 <> "" Or _Header_5 <> "" Or _Header_6 <> "" Then
                    .WriteLine("printFiscalDocumentLine|1|1|" & _Header_1)
                End If
                If _Header_2 <> "" Or _Header_3 <> "" Or _Header_4 <> "" Or _Header_5 <> "" Or _Header_6 <> "" Then
                    .WriteLine("printFiscalDocumentLine|1|1|" & _Header_2)
                End If
                If _Header_3 <> "" Or _Header_4 <> "" Or _Header_5 <> "" Or _Header_6 <> "" Then
                    .WriteLine("printFiscalDocumentLine|1|1|" & _Header_3)
                End If
                If _Header_4 <> "" Or _Header_5 <> "" Or _Header_6 <> "" Then
                    .WriteLine("printFiscalDocumentLine|1|1|" & _Header_4)
                End If
                If _Header_5 <> "" Or _Header_6 <> "" Then
                    .WriteLine("printFiscalDocumentLine|1|1|" & _Header_5)
                End If
                If _Header_6 <> "" Then
                    .WriteLine("printFiscalDocumentLine|1|1|" & _Header_6)
                End If
                .WriteLine("printFiscalDocumentLine|1|1|")
            End With
            ListaComandi.WriteLine("printFiscalDocumentLine|1|2|  DESTINATARIO :")
            ' Recipient fields are trimmed of surrounding spaces but not cut to the roll width.
            ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & Trim(denominazione))
            ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & Trim(indirizzo))
            ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & Trim(cap))
            ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & Trim(idFiscale))
            ' The EURO caption and the dashed rule are sized to the roll: 40 columns for rolls of
            ' 80 or more, 24 otherwise. This matches the amount column that DOC_ADDART and
            ' DOC_ADDSCOMAG right-align in the last 10 positions.
            Select Case _RULLO
                Case Is >= 80
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|                              EURO")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|----------------------------------------")
                Case Else
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|                  EURO")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|------------------------")
            End Select
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' Writes three document lines per item: quantity times unit price fitted to the roll width,
    ''' then the description beside the line total right-aligned in 10 columns, then the VAT rate.
    ''' On a 24-column roll the description gets 14 columns, so the 18-character ACQUA NATURALE 0.5
    ''' prints as ACQUA NATURALE. On 40 columns it gets 30.
    ''' </summary>
    Public Sub DOC_ADDART( _
        ByVal reparto As Integer, _
        ByVal descrizione As String, _
        ByVal prezzo As Decimal, _
        ByVal quantita As Decimal, _
        ByVal prezzoPerQuantita As Decimal, _
        ByVal aliquotaIVA As Decimal, _
        Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART

        Dim rigaScrivere As String
        Try
            Select Case _RULLO
                    Case Is >= 80
                        '   " 123456789 123456789 123456789 1234 )
                        rigaScrivere = UniformaStringa(quantita.ToString() & " X " & ElriTor.GestioneMatematica.stdFRM(prezzo), 40)
                        ' Every document line is sent as a printFiscalDocumentLine command
                        ' carrying text already cut or padded by UniformaStringa, so the printer
                        ' receives lines of fixed width.
                        ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & rigaScrivere)
                        rigaScrivere = UniformaStringa(descrizione, 30) & _
                                       UniformaStringa(ElriTor.GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
                        ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & rigaScrivere)
                        ListaComandi.WriteLine("printFiscalDocumentLine|1|1|IVA% : " & ElriTor.GestioneMatematica.stdFRM(aliquotaIVA))
                    Case Else
                        '   " 123456789 123456789 123456789 1234 )
                        rigaScrivere = UniformaStringa(quantita.ToString() & " X " & ElriTor.GestioneMatematica.stdFRM(prezzo), 24)
                        ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & rigaScrivere)
                        rigaScrivere = UniformaStringa(descrizione, 14) & _
                                       UniformaStringa(ElriTor.GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
                        ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & rigaScrivere)
                        ListaComandi.WriteLine("printFiscalDocumentLine|1|1|IVA% : " & ElriTor.GestioneMatematica.stdFRM(aliquotaIVA))
                End Select

        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' The sign of variazione picks a discount or surcharge caption, and suTotale picks the
    ''' whole-document or item wording. The amount is printed as given, so a discount keeps its
    ''' minus sign, right-aligned in 10 columns. A zero variation writes nothing.
    ''' </summary>
    Public Sub DOC_ADDSCOMAG( _
    ByVal variazione As Decimal, _
    ByVal suTotale As Boolean, _
    Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG

        Dim rigaScrivere As String
        Dim valueCausale As String
        Try
            Select Case _RULLO
                Case Is >= 80
                    'P 2.0
                    If variazione < 0 Then
                        If suTotale Then
                            valueCausale = "Sconto su totale"
                        Else
                            valueCausale = "Sconto"
                        End If
                        rigaScrivere = UniformaStringa(valueCausale, 30) & _
                                       UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & rigaScrivere)
                    ElseIf variazione > 0 Then
                        If suTotale Then
                            valueCausale = "Maggiorazione su totale"
                        Else
                            valueCausale = "Maggiorazione"
                        End If
                        rigaScrivere = UniformaStringa(valueCausale, 30) & _
                                       UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & rigaScrivere)
                    End If
                ' The 24-column captions are shortened because only 14 columns are left before the
                ' amount. Maggiorazione su totale, 23 characters long, would otherwise be cut to
                ' its first 14.
                Case Else
                    'P 2.5
                    If variazione < 0 Then
                        If suTotale Then
                            valueCausale = "Sco. su tot."
                        Else
                            valueCausale = "Sconto"
                        End If
                        rigaScrivere = UniformaStringa(valueCausale, 14) & _
                                       UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & rigaScrivere)
                    ElseIf variazione > 0 Then
                        If suTotale Then
                            valueCausale = "Magg. su tot."
                        Else
                            valueCausale = "Maggiorazione"
                        End If
                        rigaScrivere = UniformaStringa(valueCausale, 14) & _
                                       UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & rigaScrivere)
                    End If
            End Select
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' Ends the invoice with a dashed rule, the printFiscalDocAmount line, every RIGA row of
    ''' _TABSCOPARLANTE, a blank line and the date and time, then endFiscalDocument and COM_CLOSE.
    ''' Both roll branches write the same sequence and differ only in the width of the rule. Unlike
    ''' FIS_CLOSE, this method reads the table in every case.
    ''' </summary>
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Dim dataFattura As String
        Dim oraFattura As String
        Dim righeScontoBonusParlante As DataRow()
        Dim rigaScontoBonusParlante As DataRow
        Try
            dataFattura = Now.Date
            ' Hours are not padded but minutes always have two digits, so 9 hours and 5 minutes
            ' reads 9:05.
            oraFattura = Now.Hour & ":" & Now.Minute.ToString("00")
            Select Case _RULLO
                    Case Is >= 80
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|----------------------------------------")
                    'INSERISCO IL PRONUNCIABILE
                    ListaComandi.WriteLine("printFiscalDocAmount|1")
                    'INTEGRO LE RIGHE DI SCONTO / ESERCIZIO PARLANTE
                    righeScontoBonusParlante = _TABSCOPARLANTE.Select()
                    If righeScontoBonusParlante.Length > 0 Then
                        For Each rigaScontoBonusParlante In righeScontoBonusParlante
                            ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & rigaScontoBonusParlante("RIGA"))
                        Next
                    End If
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & dataFattura & "  " & oraFattura)
                Case Else
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|------------------------")
                    'INSERISCO IL PRONUNCIABILE
                    ListaComandi.WriteLine("printFiscalDocAmount|1")
                    'INTEGRO LE RIGHE DI SCONTO / ESERCIZIO PARLANTE
                    righeScontoBonusParlante = _TABSCOPARLANTE.Select()
                    If righeScontoBonusParlante.Length > 0 Then
                        For Each rigaScontoBonusParlante In righeScontoBonusParlante
                            ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & rigaScontoBonusParlante("RIGA"))
                        Next
                    End If
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & dataFattura & "  " & oraFattura)
            End Select
            ' Written after both branches, so endFiscalDocument follows the date line whichever
            ' roll width is in use.
            ListaComandi.WriteLine("endFiscalDocument|1")
            COM_CLOSE()
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

#End Region

#Region "GESTIONE SCONTRINI NON FISCALI"

    ' ***** BLOCCO GESTIONE SCONTRINI NON FISCALI ****

    Public Sub NFIS_OPEN(Optional ByVal StampaIntestazione As Boolean = False) Implements InterfacciaGenerale.NFIS_OPEN
        ' Starts a non-fiscal receipt: a new file, the printerNonFiscal mode, and a blank line. An
        ' EURO caption follows, indented so it sits over the right-hand amount column of the roll
        ' width in use.
        Try

            COM_OPEN()
            ListaComandi.WriteLine("printerNonFiscal")
            ModalitaComandiImpostata = "printerNonFiscal"
            ListaComandi.WriteLine("Printer|" & _BAUD.ToString())
            Select Case _RULLO
                Case Is >= 80
                    ListaComandi.WriteLine("printNormal|1|1|")
                    ListaComandi.WriteLine("printNormal|1|1|                              EURO")
                Case Else
                    ListaComandi.WriteLine("printNormal|1|1|")
                    ListaComandi.WriteLine("printNormal|1|1|                  EURO")
            End Select
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same two-line layout as DOC_ADDART, sent as printNormal lines and without the VAT
    ''' line. On a 40-column roll the description takes columns 1 to 30 and the total is left-padded
    ''' to 10 characters, so its last character lands in column 40.
    ''' </summary>
    Public Sub NFIS_ADDART( _
    ByVal reparto As Integer, _
    ByVal descrizione As String, _
    ByVal prezzo As Decimal, _
    ByVal quantita As Decimal, _
    ByVal prezzoPerQuantita As Decimal, _
    ByVal aliquotaIva As Decimal, _
    Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART

        Dim rigaScrivere As String
        Try
            Select Case _RULLO
                Case Is >= 80
                    '   " 123456789 123456789 123456789 1234 )
                    rigaScrivere = UniformaStringa(quantita.ToString() & " X " & ElriTor.GestioneMatematica.stdFRM(prezzo), 40)
                    ListaComandi.WriteLine("printNormal|1|1|" & rigaScrivere)
                    rigaScrivere = UniformaStringa(descrizione, 30) & _
                                   UniformaStringa(ElriTor.GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("printNormal|1|1|" & rigaScrivere)
                Case Else
                    '   " 123456789 123456789 123456789 1234 )
                    rigaScrivere = UniformaStringa(quantita.ToString() & " X " & ElriTor.GestioneMatematica.stdFRM(prezzo), 24)
                    ListaComandi.WriteLine("printNormal|1|1|" & rigaScrivere)
                    rigaScrivere = UniformaStringa(descrizione, 14) & _
                                   UniformaStringa(ElriTor.GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("printNormal|1|1|" & rigaScrivere)
            End Select
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors DOC_ADDSCOMAG but as printNormal output. Negative values print a discount caption
    ''' and positive ones a surcharge caption, each with the signed amount in the last 10 columns;
    ''' zero prints nothing.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAG( _
    ByVal variazione As Decimal, _
    ByVal suTotale As Boolean, _
    Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG

        Dim rigaScrivere As String
        Dim valueCausale As String
        Try
            Select Case _RULLO
                Case Is >= 80
                    'P 2.0
                    If variazione < 0 Then
                        If suTotale Then
                            valueCausale = "Sconto su totale"
                        Else
                            valueCausale = "Sconto"
                        End If
                        rigaScrivere = UniformaStringa(valueCausale, 30) & _
                                       UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("printNormal|1|1|" & rigaScrivere)
                    ElseIf variazione > 0 Then
                        If suTotale Then
                            valueCausale = "Maggiorazione su totale"
                        Else
                            valueCausale = "Maggiorazione"
                        End If
                        rigaScrivere = UniformaStringa(valueCausale, 30) & _
                                       UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("printNormal|1|1|" & rigaScrivere)
                    End If
                Case Else
                    'P 2,5
                    If variazione < 0 Then
                        If suTotale Then
                            valueCausale = "Sco. su tot."
                        Else
                            valueCausale = "Sconto"
                        End If
                        rigaScrivere = UniformaStringa(valueCausale, 14) & _
                                       UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("printNormal|1|1|" & rigaScrivere)
                    ElseIf variazione > 0 Then
                        If suTotale Then
                            valueCausale = "Magg. su tot."
                        Else
                            valueCausale = "Maggiorazione"
                        End If
                        rigaScrivere = UniformaStringa(valueCausale, 14) & _
                                       UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("printNormal|1|1|" & rigaScrivere)
                    End If
            End Select
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' Prints the total, then the cash and change lines when the computed change is above zero,
    ''' then blank lines, a farewell and endNonFiscal. FUNZ_OPENCASS runs before COM_CLOSE. The mode
    ''' is already printerNonFiscal from the open call, so FUNZ_OPENCASS adds only the drawer line
    ''' to this same file, with no second header.
    ''' </summary>
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.NFIS_CLOSE
        'CHIUSURA DELLO SCONTRINO NON FISCALE APERTO
        Dim rigaFinaleTotale As String
        Try
            rigaFinaleTotale = ""
            'Stampa totale dello scontrino
            Select Case _RULLO
                Case Is >= 80
                    rigaFinaleTotale = "TOTALE EURO                   " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                    ListaComandi.WriteLine("printNormal|1|4|" & rigaFinaleTotale)

                    ' Change is above zero only when the payments exceed the total: 20.00 cash
                    ' against 12.50 prints cash 20.00 and change 7.50. A receipt paid exactly
                    ' prints neither line.
                    If _RESTOCALCOLATO > 0 Then
                        'SE NON ERA INTERESSANTE NON PASSAVA IL CONTANTE
                        rigaFinaleTotale = "CONTANTE                      " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_PAGCONTANTE), 10, False)
                        ListaComandi.WriteLine("printNormal|1|1|" & rigaFinaleTotale)

                        rigaFinaleTotale = "RESTO                         " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
                        ListaComandi.WriteLine("printNormal|1|1|" & rigaFinaleTotale)
                    End If
                    ListaComandi.WriteLine("printNormal|1|1|")
                    ListaComandi.WriteLine("printNormal|1|1|")
                    ListaComandi.WriteLine("printNormal|1|1|  *****  ARRIVEDERCI E GRAZIE!   *****  ")
                    ListaComandi.WriteLine("printNormal|1|1|")
                Case Else
                    'CARATTERE 20
                    rigaFinaleTotale = "TOTALE EURO   " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                    ListaComandi.WriteLine("printNormal|1|4|" & rigaFinaleTotale)

                    If _RESTOCALCOLATO > 0 Then
                        'SE NON ERA INTERESSANTE NON PASSAVA IL CONTANTE
                        rigaFinaleTotale = "CONTANTE      " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_PAGCONTANTE), 10, False)
                        ListaComandi.WriteLine("printNormal|1|1|" & rigaFinaleTotale)

                        rigaFinaleTotale = "RESTO         " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
                        ListaComandi.WriteLine("printNormal|1|1|" & rigaFinaleTotale)
                    End If
                    ListaComandi.WriteLine("printNormal|1|1|")
                    ListaComandi.WriteLine("printNormal|1|1|")
                    ListaComandi.WriteLine("printNormal|1|1|  ARRIVEDERCI E GRAZIE!")
                    ListaComandi.WriteLine("printNormal|1|1|")
            End Select

            '*** PER GESTIRE IL PRONUNCIABLE E TERMINARE IL DOCUMENTO NON FISCALE

            ListaComandi.WriteLine("endNonFiscal|1|")
            FUNZ_OPENCASS()
            COM_CLOSE()
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' Prints a self-contained non-fiscal slip for _RESIDUOBP and _DESCRESIDUOBP: its own file, the
    ''' mode header, a framed block, endNonFiscal and COM_CLOSE. Each text line is left-aligned and
    ''' cut or padded to the roll width, so on a 24-column roll the row of &gt; characters is
    ''' shortened to 24.
    ''' </summary>
    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try
            COM_OPEN()
            ListaComandi.WriteLine("printerNonFiscal")
            ModalitaComandiImpostata = "printerNonFiscal"
            ListaComandi.WriteLine("Printer|" & _BAUD.ToString())

            Select Case _RULLO
                Case Is >= 80
                    With ListaComandi
                        .WriteLine("printNormal|1|1|")
                        .WriteLine("printNormal|1|1|" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 40, True))
                        .WriteLine("printNormal|1|1|")
                        .WriteLine("printNormal|1|1|" & UniformaStringa(_DESCRESIDUOBP, 40, True))
                        .WriteLine("printNormal|1|1|")
                        ' The amount text with EURO and its trailing spaces is fitted to the roll
                        ' like any other line, so on a narrow roll trailing spaces are the first
                        ' characters lost.
                        .WriteLine("printNormal|1|1|" & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESIDUOBP) & " EURO       ", 40, True))
                        .WriteLine("printNormal|1|1|")
                        .WriteLine("printNormal|1|1|" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 40, True))
                    End With
                Case Else
                    With ListaComandi
                        .WriteLine("printNormal|1|1|")
                        .WriteLine("printNormal|1|1|" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 24, True))
                        .WriteLine("printNormal|1|1|")
                        .WriteLine("printNormal|1|1|" & UniformaStringa(_DESCRESIDUOBP, 24, True))
                        .WriteLine("printNormal|1|1|")
                        .WriteLine("printNormal|1|1|" & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESIDUOBP) & " EURO       ", 24, True))
                        .WriteLine("printNormal|1|1|")
                        .WriteLine("printNormal|1|1|" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 24, True))
                    End With
            End Select


            '*** PER GESTIRE IL PRONUNCIABLE E TERMINARE IL DOCUMENTO NON FISCALE

            ListaComandi.WriteLine("endNonFiscal|1|")
            COM_CLOSE()
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    '*** FUNZIONI PER IL DOCUMENT NON FISCAL ***

    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        ' Unlike the other open methods, it does not call COM_OPEN. It writes the mode and Printer
        ' line into whatever file is already open, so a COM_OPEN has to come first.
        Try
            ListaComandi.WriteLine("printerNonFiscal")
            ModalitaComandiImpostata = "printerNonFiscal"
            ListaComandi.WriteLine("Printer|" & _BAUD.ToString())
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' Every free text line of the prospectus and comanda methods passes through here. The text is
    ''' left-aligned and padded or cut to 40 or 24 columns, so a 50-character line on a 40-column
    ''' roll loses its last 10 characters.
    ''' </summary>
    Public Sub NFIS_FREEROW(ByVal stringa As String) Implements InterfacciaGenerale.NFIS_FREEROW
        Dim rigaScrivere As String

        Try
            Select Case _RULLO
                Case Is >= 80
                    '   " 123456789 123456789 123456789 1234 )
                    rigaScrivere = UniformaStringa(stringa, 40, True)
                    ListaComandi.WriteLine("printNormal|1|1|" & rigaScrivere)
                Case Else
                    '   " 123456789 1234 )
                    rigaScrivere = UniformaStringa(stringa, 24, True)
                    ListaComandi.WriteLine("printNormal|1|1|" & rigaScrivere)
            End Select
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' Writes endNonFiscal and calls FUNZ_CUT but does not close the file, which stays open until
    ''' COM_CLOSE or the next COM_OPEN.
    ''' </summary>
    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        'CHIUSURA DELLO SCONTRINO NON FISCALE APERTO
        Try
            '*** PER GESTIRE IL PRONUNCIABLE E TERMINARE IL DOCUMENTO NON FISCALE
            ListaComandi.WriteLine("endNonFiscal|1|")
            FUNZ_CUT()
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    '*** NON FISCAL PROSPETTO SETTORIALE ****

    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        ' Opens a prospectus job and prints its heading centred line by line. The heading is split
        ' at carriage returns and each piece has its line feeds removed, so CR LF and bare CR
        ' separators both give one printed line per piece. Text separated only by line feeds stays
        ' on one line. An empty heading prints one blank line.
        Dim righeIntestazione() As String
        Dim counter As Integer
        Dim righeIntestazione24() As String
        Dim counter24 As Integer
        Try
            COM_OPEN()
            ListaComandi.WriteLine("printerNonFiscal")
            ModalitaComandiImpostata = "printerNonFiscal"
            ListaComandi.WriteLine("Printer|" & _BAUD.ToString())
            Select Case _RULLO
                Case Is >= 80
                    righeIntestazione = intestazioneProspetto.Split(ControlChars.Cr)
                    ' Example: CAFFE, CR LF, MENU splits into CAFFE and a piece starting with a
                    ' line feed. Removing the line feed leaves MENU, and each piece is centred by
                    ' CentraStringa and then fitted by NFIS_FREEROW.
                    For counter = 0 To UBound(righeIntestazione)
                        'TAGLIO EVENTUALI SIGLE CHE VENGONO SOVRAPPOSTE
                        NFIS_FREEROW(CentraStringa(Replace(righeIntestazione(counter), ControlChars.Lf, ""), 40))
                    Next
                    ListaComandi.WriteLine("printNormal|1|1|")
                    ListaComandi.WriteLine("printNormal|1|1|                              EURO")
                Case Else
                    righeIntestazione24 = intestazioneProspetto.Split(ControlChars.Cr)
                    For counter24 = 0 To UBound(righeIntestazione24)
                        'TAGLIO EVENTUALI SIGLE CHE VENGONO SOVRAPPOSTE
                        NFIS_FREEROW(CentraStringa(Replace(righeIntestazione24(counter24), ControlChars.Lf, ""), 24))
                    Next
                    ListaComandi.WriteLine("printNormal|1|1|")
                    ListaComandi.WriteLine("printNormal|1|1|                  EURO")
            End Select
        Catch Err As Exception
            Throw Err
        End Try
    End Sub


    ''' <summary>
    ''' Builds the same two lines as NFIS_ADDART but sends them through NFIS_FREEROW. Both lines
    ''' already have exactly the roll width (40, or 30 plus 10; 24, or 14 plus 10), so the second
    ''' fitting leaves them unchanged.
    ''' </summary>
    Public Sub NFIS_ADDARTPROS( _
    ByVal reparto As Integer, _
    ByVal descrizione As String, _
    ByVal prezzo As Decimal, _
    ByVal quantita As Decimal, _
    ByVal prezzoPerQuantita As Decimal, _
    ByVal aliquotaIva As Decimal, _
    Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS

        Dim rigaScrivere As String
        Try
            'Stampa delle righe dello scontrino
            Select Case _RULLO
                Case Is >= 80
                    '   " 123456789 123456789 123456789 1234 )
                    rigaScrivere = UniformaStringa(quantita.ToString() & " X " & ElriTor.GestioneMatematica.stdFRM(prezzo), 40)
                    NFIS_FREEROW(rigaScrivere)
                    rigaScrivere = UniformaStringa(descrizione, 30) & _
                                   UniformaStringa(ElriTor.GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
                    NFIS_FREEROW(rigaScrivere)
                Case Else
                    '   " 123456789 123456789 123456789 1234 )
                    rigaScrivere = UniformaStringa(quantita.ToString() & " X " & ElriTor.GestioneMatematica.stdFRM(prezzo), 24)
                    NFIS_FREEROW(rigaScrivere)
                    rigaScrivere = UniformaStringa(descrizione, 14) & _
                                   UniformaStringa(ElriTor.GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
                    NFIS_FREEROW(rigaScrivere)
            End Select
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same captions, widths and sign rules as NFIS_ADDSCOMAG, written through
    ''' NFIS_FREEROW; zero writes nothing.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAGPROS( _
    ByVal variazione As Decimal, _
    ByVal suTotale As Boolean, _
    Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS

        Dim rigaScrivere As String
        Dim valueCausale As String
        Try
            Select Case _RULLO
                Case Is >= 80
                    'P 2.0
                    If variazione < 0 Then
                        If suTotale Then
                            valueCausale = "Sconto su totale"
                        Else
                            valueCausale = "Sconto"
                        End If
                        rigaScrivere = UniformaStringa(valueCausale, 30) & _
                                       UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        NFIS_FREEROW(rigaScrivere)
                    ElseIf variazione > 0 Then
                        If suTotale Then
                            valueCausale = "Maggiorazione su totale"
                        Else
                            valueCausale = "Maggiorazione"
                        End If
                        rigaScrivere = UniformaStringa(valueCausale, 30) & _
                                       UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        NFIS_FREEROW(rigaScrivere)
                    End If
                Case Else
                    'P 2,5
                    If variazione < 0 Then
                        If suTotale Then
                            valueCausale = "Sco. su tot."
                        Else
                            valueCausale = "Sconto"
                        End If
                        rigaScrivere = UniformaStringa(valueCausale, 14) & _
                                       UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        NFIS_FREEROW(rigaScrivere)
                    ElseIf variazione > 0 Then
                        If suTotale Then
                            valueCausale = "Magg. su tot."
                        Else
                            valueCausale = "Maggiorazione"
                        End If
                        rigaScrivere = UniformaStringa(valueCausale, 14) & _
                                       UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        NFIS_FREEROW(rigaScrivere)
                    End If
            End Select
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' Closes a prospectus with a blank line, a dashed rule and the TOTALE line with
    ''' _TOTALESCONTRINO right-aligned in the last 10 columns. Two blank lines follow, then the tail
    ''' text, split and centred as in NFIS_OPENPROS. endNonFiscal, FUNZ_CUT and COM_CLOSE then end
    ''' the job.
    ''' </summary>
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        'CHIUSURA DELLO SCONTRINO NON FISCALE APERTO
        Dim rigaFinaleTotale As String
        Dim righeCodaProspetto() As String
        Dim counterCoda As Integer
        Dim righeCodaProspetto24() As String
        Dim counter24 As Integer
        Try
            rigaFinaleTotale = ""
            Select Case _RULLO
                Case Is >= 80
                    ListaComandi.WriteLine("printNormal|1|1|")
                    NFIS_FREEROW("----------------------------------------")
                    'Stampa totale dello scontrino
                    rigaFinaleTotale = UniformaStringa("TOTALE", 30) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                    ListaComandi.WriteLine("printNormal|1|4|" & rigaFinaleTotale)
                    ListaComandi.WriteLine("printNormal|1|1|")
                    ListaComandi.WriteLine("printNormal|1|1|")
                    ' The tail follows the same rule as the heading: a piece per carriage return,
                    ' line feeds removed, and an empty tail still prints one blank line.
                    righeCodaProspetto = codaProspetto.Split(ControlChars.Cr)
                    For counterCoda = 0 To UBound(righeCodaProspetto)
                        'TAGLIO EVENTUALI SIGLE CHE VENGONO SOVRAPPOSTE
                        NFIS_FREEROW(CentraStringa(Replace(righeCodaProspetto(counterCoda), ControlChars.Lf, ""), 40))
                    Next
                Case Else
                    ListaComandi.WriteLine("printNormal|1|1|")
                    NFIS_FREEROW("------------------------")
                    'Stampa totale dello scontrino
                    rigaFinaleTotale = UniformaStringa("TOTALE", 14) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                    ListaComandi.WriteLine("printNormal|1|4|" & rigaFinaleTotale)
                    ListaComandi.WriteLine("printNormal|1|1|")
                    ListaComandi.WriteLine("printNormal|1|1|")
                    righeCodaProspetto24 = codaProspetto.Split(ControlChars.Cr)
                    For counter24 = 0 To UBound(righeCodaProspetto24)
                        'TAGLIO EVENTUALI SIGLE CHE VENGONO SOVRAPPOSTE
                        NFIS_FREEROW(CentraStringa(Replace(righeCodaProspetto24(counter24), ControlChars.Lf, ""), 24))
                    Next
            End Select

            ListaComandi.WriteLine("endNonFiscal|1|")
            FUNZ_CUT()
            COM_CLOSE()
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    '*** NON FISCAL COMANDA ****

    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        ' Opens a comanda job with the same new file, mode header and centred heading as
        ' NFIS_OPENPROS, but without the EURO caption.
        Dim righeIntestazione() As String
        Dim counter As Integer
        Dim righeIntestazione24() As String
        Dim counter24 As Integer
        Try
            COM_OPEN()
            ListaComandi.WriteLine("printerNonFiscal")
            ModalitaComandiImpostata = "printerNonFiscal"
            ListaComandi.WriteLine("Printer|" & _BAUD.ToString())
            Select Case _RULLO
                Case Is >= 80
                    righeIntestazione = intestazioneComanda.Split(ControlChars.Cr)
                    For counter = 0 To UBound(righeIntestazione)
                        'TAGLIO EVENTUALI SIGLE CHE VENGONO SOVRAPPOSTE
                        NFIS_FREEROW(CentraStringa(Replace(righeIntestazione(counter), ControlChars.Lf, ""), 40))
                    Next
                    ListaComandi.WriteLine("printNormal|1|1|")
                Case Else
                    righeIntestazione24 = intestazioneComanda.Split(ControlChars.Cr)
                    For counter24 = 0 To UBound(righeIntestazione24)
                        'TAGLIO EVENTUALI SIGLE CHE VENGONO SOVRAPPOSTE
                        NFIS_FREEROW(CentraStringa(Replace(righeIntestazione24(counter24), ControlChars.Lf, ""), 24))
                    Next
                    ListaComandi.WriteLine("printNormal|1|1|")
            End Select
        Catch Err As Exception
            Throw Err
        End Try
    End Sub


    ''' <summary>
    ''' Each item is one line: the description in 30 or 14 columns, then X followed by the quantity
    ''' formatted by stdFRM, right-aligned in the last 10 columns. Only description and quantity
    ''' reach the printed line.
    ''' </summary>
    Public Sub NFIS_ADDARTCMDA( _
    ByVal reparto As Integer, _
    ByVal descrizione As String, _
    ByVal prezzo As Decimal, _
    ByVal quantita As Decimal, _
    ByVal prezzoPerQuantita As Decimal, _
    ByVal aliquotaIva As Decimal, _
    Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA

        Dim rigaScrivere As String
        Try
            Select Case _RULLO
                Case Is >= 80
                    '   " 123456789 123456789 123456789 1234 )
                    rigaScrivere = UniformaStringa(descrizione, 30) & _
                                   UniformaStringa(" X " & ElriTor.GestioneMatematica.stdFRM(quantita), 10, False)
                    NFIS_FREEROW(rigaScrivere)
                Case Else
                    '   " 123456789 123456789 123456789 1234 )
                    rigaScrivere = UniformaStringa(descrizione, 14) & _
                                   UniformaStringa(" X " & ElriTor.GestioneMatematica.stdFRM(quantita), 10, False)
                    NFIS_FREEROW(rigaScrivere)
            End Select
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGCMDA( _
    ByVal variazione As Decimal, _
    ByVal suTotale As Boolean, _
    Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA

    End Sub

    ''' <summary>
    ''' Ends a comanda with two blank lines and the tail text, split on carriage returns and centred
    ''' line by line. endNonFiscal, FUNZ_CUT and COM_CLOSE follow, and no total is printed.
    ''' </summary>
    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        'CHIUSURA DELLO SCONTRINO NON FISCALE APERTO
        Dim rigaFinaleTotale As String
        Dim righeCodaComanda() As String
        Dim counterCoda As Integer
        Dim righeCodaComanda24() As String
        Dim counter24 As Integer
        Try
            rigaFinaleTotale = ""
            Select Case _RULLO
                Case Is >= 80
                    ListaComandi.WriteLine("printNormal|1|1|")
                    ListaComandi.WriteLine("printNormal|1|1|")
                    righeCodaComanda = codaComanda.Split(ControlChars.Cr)
                    For counterCoda = 0 To UBound(righeCodaComanda)
                        'TAGLIO EVENTUALI SIGLE CHE VENGONO SOVRAPPOSTE
                        NFIS_FREEROW(CentraStringa(Replace(righeCodaComanda(counterCoda), ControlChars.Lf, ""), 40))
                    Next
                Case Else
                    ListaComandi.WriteLine("printNormal|1|1|")
                    ListaComandi.WriteLine("printNormal|1|1|")
                    righeCodaComanda24 = codaComanda.Split(ControlChars.Cr)
                    For counter24 = 0 To UBound(righeCodaComanda24)
                        'TAGLIO EVENTUALI SIGLE CHE VENGONO SOVRAPPOSTE
                        NFIS_FREEROW(CentraStringa(Replace(righeCodaComanda24(counter24), ControlChars.Lf, ""), 24))
                    Next
            End Select

            ListaComandi.WriteLine("endNonFiscal|1|")
            FUNZ_CUT()
            COM_CLOSE()
        Catch Err As Exception
            Throw Err
        End Try
    End Sub
#End Region

#Region "GESTIONE DISPLAY PUNTO VENDITA"

    ' ****  BLOCCO GESTIONE DISPLAY CASSIERE

    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        ' Writes customer display text into the file already open; nothing is written unless
        ' _DISPLAYSIZE is 20. The message is fitted to 40 characters and sent as one displayText
        ' line.
        Dim rigaScrivere As String
        Try
            Select Case _DISPLAYSIZE
                Case 20
                    ' After COM_OPEN alone the mode is empty, so display text sent before any
                    ' receipt mode gets its own printerCommand header. Once an open method has set
                    ' a mode, the header is skipped and the text joins that mode.
                    If ModalitaComandiImpostata = String.Empty Then
                        ListaComandi.WriteLine("printerCommand")
                        ModalitaComandiImpostata = "printerCommand"
                        ListaComandi.WriteLine("Printer|" & _BAUD.ToString())
                    End If
                    'GESTIONE MESSAGGIO 2x20 (CARICATO DIRETTAMENTE COME 1X40)
                    rigaScrivere = UniformaStringa(messaggio, 40)
                    ListaComandi.WriteLine("displayText|1|" & rigaScrivere)
                Case Else
            End Select
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' Builds the 40-character message that DISP_LOAD expects by fitting each row to exactly 20
    ''' characters, so the second row always starts at position 21. For sizes other than the two
    ''' handled, both rows stay empty.
    ''' </summary>
    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Dim rigaUno As String
        Dim rigaDue As String
        Try
            rigaUno = ""
            rigaDue = ""
            Select Case _DISPLAYSIZE
                Case 20
                    ' Example: a 6-character first row TOTALE gains 14 spaces, and a 25-character
                    ' row is cut to its first 20.
                    If Len(primaRiga) >= 20 Then
                        rigaUno = Mid(primaRiga, 1, 20)
                    Else
                        rigaUno = primaRiga & Space(20 - Len(primaRiga))
                    End If
                    If Len(secondaRiga) >= 20 Then
                        rigaDue = Mid(secondaRiga, 1, 20)
                    Else
                        rigaDue = secondaRiga & Space(20 - Len(secondaRiga))
                    End If
                Case 16
                    If Len(primaRiga) >= 16 Then
                        rigaUno = Mid(primaRiga, 1, 16)
                    Else
                        rigaUno = primaRiga & Space(16 - Len(primaRiga))
                    End If
            End Select
            '*** CHIAMO LA PROCEDURA GENERALE******
            DISP_LOAD(rigaUno & rigaDue)
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' Shows total and change from the last SET_CLASS on a 20-column display. Other display sizes
    ''' send an empty message, which DISP_LOAD ignores.
    ''' </summary>
    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Dim messaggio As String
        Try
            messaggio = ""
            Select Case _DISPLAYSIZE
                Case 20
                    ' TOTALE: and RESTO: are each padded to 10 characters and followed by an
                    ' amount right-aligned in 10. The total fills characters 1 to 20 and the
                    ' change 21 to 40, so each lands on its own row.
                    messaggio = "TOTALE:   " & _
                                UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False) & _
                                "RESTO:    " & _
                                UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
                Case Else
            End Select
            DISP_LOAD(messaggio)
        Catch Err As Exception
            Throw Err
        End Try
    End Sub
#End Region

#Region "GESTIONE FUNZIONI"

    ' ***** GESTIONE FUNZIONI *****

    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        '*** IMPLEMENTO IL COMANDO DI RAPPORTO X DA ESEGUIRE PRIMA DELLO ZETA
        Try
            ' Writes the X report mode header and command into the file already open, without
            ' COM_OPEN or COM_CLOSE, so the caller opens and closes the file around it. It also
            ' sets ModalitaComandiImpostata, so a later FUNZ_OPENCASS or DISP_LOAD in the same
            ' file adds no header of its own.
            ListaComandi.WriteLine("printerFiscalReport")
            ModalitaComandiImpostata = "printerFiscalReport"
            ListaComandi.WriteLine("Printer|" & _BAUD.ToString())
            ListaComandi.WriteLine("printXReport|1")
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' Has the same shape as FUNZ_RPTX with printZReport. Both can go into one file, each under its
    ''' own printerFiscalReport header.
    ''' </summary>
    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        Try
            ListaComandi.WriteLine("printerFiscalReport")
            ModalitaComandiImpostata = "printerFiscalReport"
            ListaComandi.WriteLine("Printer|" & _BAUD.ToString())
            ListaComandi.WriteLine("printZReport|1")
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    ''' <summary>
    ''' Appends the drawer directIO line. A printerCommand header is added only when the file has no
    ''' mode yet, as right after COM_OPEN, so inside NFIS_CLOSE the line stays under the receipt's
    ''' printerNonFiscal header.
    ''' </summary>
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try
            If ModalitaComandiImpostata = String.Empty Then
                ListaComandi.WriteLine("printerCommand")
                ModalitaComandiImpostata = "printerCommand"
                ListaComandi.WriteLine("Printer|" & _BAUD.ToString())
            End If
            ListaComandi.WriteLine("directIO|opApriCassetto|1")
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    Public Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False) Implements InterfacciaGenerale.FUNZ_CUT
        '*** IMPLEMENTO IL COMANDO DI TAGLIO DELLO SCONTRINO ****
        Try
        Catch Err As Exception
            Throw Err
        End Try
    End Sub

#End Region

#Region "GESTIONE NUMERO SCONTRINO"

    ' ***** BLOCCO GESTIONE NUMERO SCONTRINO *****

    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        '*** RESTITUISCO IL NUMERO SCONTRINO FISCALE IN MANIERA PARLANTE *****
        Dim valoreRitorno As String = ""
        ' Asks for the last fiscal receipt number through a separate request file, then polls for
        ' the reply. It returns the number as text, or an empty string when no usable reply
        ' arrives. The request is named like COM_OPEN's files but tagged NSC and uses the shared
        ' counter. ListaComandi is not touched, so this can run while a job file is open.
        Dim fileComandi As StreamWriter
        Dim nomeFileNumeroScontrino As String
        Dim percorsoCompletoOutput As String
        Dim idFiscale As String
        Dim contaAttesa As Integer
        Dim dataConfronto As DateTime
        Dim contenutoFileNumeroScontrino() As String
        Dim contenuto As String
        Dim strReader As StreamReader
        Const numSecondiAttesaMassima As Integer = 5
        Try
            nomeFileNumeroScontrino = "Scontrino_XXX.txt"
            percorsoCompletoOutput = ""
            ' GESTIONE ID FISCALE
            idFiscale = "NSC[" & Now.Day & "-" & Now.Month & "-" & Now.Year & "-" & Now.Minute & "-" & Now.Second & "-" & Now.Millisecond & "-" & contatoreScontrini & "]"
            contatoreScontrini += 1
            If contatoreScontrini = 1000000 Then contatoreScontrini = 1
            ' UTILIZZO IL NUMERO DELL'ULTIMO SCONTRINO PER EVITARE RIPETIZIONI
            nomeFileNumeroScontrino = "Scontrino_" & idFiscale & ".txt"
            ' Example: with _PERCORSO C:\Fp\In\ the parent of the path is C:\Fp\In itself because
            ' of the trailing separator, and its parent is C:\Fp. The name loses its last three
            ' letters txt through Mid, so the reply expected is
            ' C:\Fp\Output\Scontrino_NSC[...].Out.
            percorsoCompletoOutput = Directory.GetParent(_PERCORSO).Parent.FullName() & "\Output\" & Mid(nomeFileNumeroScontrino, 1, Len(nomeFileNumeroScontrino) - 3) & "Out"
            fileComandi = New StreamWriter(_PERCORSO & nomeFileNumeroScontrino, True)
            With fileComandi
                ' leggo il numero ultimo scontrino
                .WriteLine("printerCommand")
                .WriteLine("Printer|" & _BAUD.ToString())
                .WriteLine("directIO|GetFiscalReceiptNumber|1")
                .WriteLine("printReadProperty|LastNumSF")
                .WriteLine("printReadProperty|LastTotAC")
            End With
            ' Closing before the wait flushes the request to disk, so the polling below starts
            ' only once the whole request is written.
            fileComandi.Close()
            fileComandi.Dispose()
            '*** ATTESA PER APERTURA SCRITTURA FILE FUNZIONI **
            dataConfronto = Now
            contaAttesa = numSecondiAttesaMassima
            ' Polls until five whole seconds counted by DateDiff have passed. If the reply file
            ' never appears, the loop ends and the empty string is returned.
            While DateDiff(DateInterval.Second, dataConfronto, Now) < contaAttesa
                If File.Exists(percorsoCompletoOutput) Then
                    'RIPRISTINATO IL CONTROLLO AL FILE SCRITTO
                    strReader = Nothing
                    ' AttendiFileLibero retries every 50 ms while the file exists but cannot be
                    ' opened. It returns Nothing only if the file disappears, and the wait then
                    ' resumes.
                    AttendiFileLibero(strReader, percorsoCompletoOutput)
                    If strReader Is Nothing Then Continue While
                    contenuto = strReader.ReadToEnd()
                    strReader.Close()
                    strReader.Dispose()
                    ' Each Last becomes a § separator, so after the split element 1 holds the text
                    ' after the first Last and element 2 the text after the second. A reply with
                    ' fewer than two occurrences makes the indexing throw, and that exception is
                    ' rethrown to the caller.
                    contenuto = Replace(contenuto, "Last", "§")
                    contenutoFileNumeroScontrino = contenuto.Split("§"c)
                    ' Element 2 loses its first six and last six characters, and only when exactly
                    ' T remains is the number taken: element 1 without its first six characters
                    ' and its last one. Any other content leaves the loop at once through Exit
                    ' While, returning the empty string.
                    If Mid(contenutoFileNumeroScontrino(2), 7, Len(contenutoFileNumeroScontrino(2)) - 12) = "T" Then
                        valoreRitorno = Mid(contenutoFileNumeroScontrino(1), 7, Len(contenutoFileNumeroScontrino(1)) - 7)
                        ' Exit Try jumps past End Try straight to the Return with the number
                        ' found.
                        Exit Try
                    End If
                    Exit While
                End If
            End While

        Catch Err As Exception
            Throw Err
        End Try
        Return valoreRitorno
    End Function

#End Region

#Region "GESTIONE INTESTAZIONE FATTURA"

    ' ***** BLOCCO GESTIONE INTESTAZIONE FATTURA *****

    Private Sub RecuperoIntestazioneFattura()
        '*** LEGGO LE RIGHE DI INTESTAZIONE DAL MISURATORE FISCALE *****
        Dim fileComandi As StreamWriter
        ' Fetches the device's six header lines into _Header_1 to _Header_6 for DOC_OPEN. It
        ' writes an INT-tagged request with six read-and-report pairs, then tries for up to 30
        ' seconds to read the reply in the Output folder, derived as in NEXT_NSCONTRINO. Any
        ' failure inside an attempt is swallowed and the next attempt starts at once: a missing or
        ' locked file, or too few markers. On timeout the headers keep their earlier values and no
        ' error is raised.
        Dim nomeFileNumeroScontrino As String
        Dim percorsoCompletoOutput As String
        Dim idFiscale As String
        Dim contaAttesa As Integer
        Dim dataConfronto As DateTime
        Dim contenuto As String
        Dim strReader As StreamReader
        Dim listaCompleteRighe() As String
        Const numSecondiAttesaMassima As Integer = 30
        Try
            ' GESTIONE ID FISCALE
            nomeFileNumeroScontrino = "Scontrino_XXX.txt"
            percorsoCompletoOutput = ""
            idFiscale = "INT[" & Now.Day & "-" & Now.Month & "-" & Now.Year & "-" & Now.Minute & "-" & Now.Second & "-" & Now.Millisecond & "-" & contatoreScontrini & "]"
            contatoreScontrini += 1
            If contatoreScontrini = 1000000 Then contatoreScontrini = 1
            ' UTILIZZO IL NUMERO DELL'ULTIMO SCONTRINO PER EVITARE RIPETIZIONI
            nomeFileNumeroScontrino = "Scontrino_" & idFiscale & ".txt"
            ' Derives the reply path as in NEXT_NSCONTRINO: the Output folder beside the one
            ' holding _PERCORSO, with the request's name ending in Out instead of txt.
            percorsoCompletoOutput = Directory.GetParent(_PERCORSO).Parent.FullName() & "\Output\" & Mid(nomeFileNumeroScontrino, 1, Len(nomeFileNumeroScontrino) - 3) & "Out"
            fileComandi = New StreamWriter(_PERCORSO & nomeFileNumeroScontrino, True)
            With fileComandi
                .WriteLine("printerCommand")
                .WriteLine("Printer|" & _BAUD.ToString())
                .WriteLine("directIO|opReadRigaInt|1")
                .WriteLine("printReadProperty|LastDescrRigaIntestazione")
                .WriteLine("directIO|opReadRigaInt|2")
                .WriteLine("printReadProperty|LastDescrRigaIntestazione")
                .WriteLine("directIO|opReadRigaInt|3")
                .WriteLine("printReadProperty|LastDescrRigaIntestazione")
                .WriteLine("directIO|opReadRigaInt|4")
                .WriteLine("printReadProperty|LastDescrRigaIntestazione")
                .WriteLine("directIO|opReadRigaInt|5")
                .WriteLine("printReadProperty|LastDescrRigaIntestazione")
                .WriteLine("directIO|opReadRigaInt|6")
                .WriteLine("printReadProperty|LastDescrRigaIntestazione")
            End With
            ' Closing before the wait flushes the six requests, so the reply is awaited only after
            ' the whole request is on disk.
            fileComandi.Close()
            fileComandi.Dispose()
            '*** ATTESA PER APERTURA SCRITTURA FILE FUNZIONI **
            dataConfronto = Now
            contaAttesa = numSecondiAttesaMassima
            While DateDiff(DateInterval.Second, dataConfronto, Now) < contaAttesa
                'RIPRISTINATO IL CONTROLLO AL FILE SCRITTO
                strReader = Nothing
                Try
                    ' The True argument lets StreamReader detect the encoding from a byte order
                    ' mark. A missing or locked file throws here and the inner Catch starts
                    ' another attempt.
                    strReader = New StreamReader(percorsoCompletoOutput, True)
                    contenuto = strReader.ReadToEnd()
                    strReader.Close()
                    strReader.Dispose()
                    ' Replacing each LastDescrRigaIntestazione= with § and splitting makes
                    ' elements 1 to 6 the six reply values, each running up to the next marker.
                    ' Element 0 is whatever precedes the first marker.
                    contenuto = Replace(contenuto, "LastDescrRigaIntestazione=", "§")
                    listaCompleteRighe = contenuto.Split("§"c)
                    'SALVATAGGIO DELLE DESCRIZIONI HEADER - RIGA - 1 ST  (SCONTANDO IL SIMBOLO DELL'IVA)
                    listaCompleteRighe(1) = Mid(listaCompleteRighe(1), 1, Len(listaCompleteRighe(1)) - 1)
                    ' Mid with a length of Len minus 1 drops the final character. An empty element
                    ' gives a length of -1, Mid throws, and the inner Catch makes the loop repeat
                    ' the whole read.
                    listaCompleteRighe(2) = Mid(listaCompleteRighe(2), 1, Len(listaCompleteRighe(2)) - 1)
                    listaCompleteRighe(3) = Mid(listaCompleteRighe(3), 1, Len(listaCompleteRighe(3)) - 1)
                    listaCompleteRighe(4) = Mid(listaCompleteRighe(4), 1, Len(listaCompleteRighe(4)) - 1)
                    listaCompleteRighe(5) = Mid(listaCompleteRighe(5), 1, Len(listaCompleteRighe(5)) - 1)
                    'SCONTANDO I TRE SPAZI DI DEFAUL
                    listaCompleteRighe(6) = Mid(listaCompleteRighe(6), 1, Len(listaCompleteRighe(6)) - 3)
                    ' A value made only of spaces is stored as an empty string, so DOC_OPEN's
                    ' chained checks treat it as missing. Other values keep their inner and
                    ' leading spaces.
                    _Header_1 = IIf(listaCompleteRighe(1).Trim() = "", "", listaCompleteRighe(1))
                    _Header_2 = IIf(listaCompleteRighe(2).Trim() = "", "", listaCompleteRighe(2))
                    _Header_3 = IIf(listaCompleteRighe(3).Trim() = "", "", listaCompleteRighe(3))
                    _Header_4 = IIf(listaCompleteRighe(4).Trim() = "", "", listaCompleteRighe(4))
                    _Header_5 = IIf(listaCompleteRighe(5).Trim() = "", "", listaCompleteRighe(5))
                    _Header_6 = IIf(listaCompleteRighe(6).Trim() = "", "", listaCompleteRighe(6))
                    ' Exit Sub leaves on the first complete read, skipping the rest of the wait.
                    Exit Sub
                Catch Err As Exception

                End Try
            End While

        Catch Err As Exception
            Throw Err
        End Try
    End Sub

    'TENTATIVO DI RISCRITTURA
    Public Sub AttendiFileLibero(ByRef strReader As StreamReader, ByVal fullPath As String)
        '*** THIS FUNCT, AWAIT AN FREE ACCESS ON FILE IN ORDER TO REEAD DATA
        '*** WITHOUT ERROR
        Do
            ' Tries to open fullPath until it succeeds or the file is gone, sleeping 50 ms after
            ' each failed open. The loop test looks at strReader, so callers pass Nothing in; a
            ' reader already set ends the loop after one attempt. On success the open reader comes
            ' back through the ByRef argument and the caller closes it.
            Try
                strReader = New StreamReader(fullPath, True)
                ' errore file impegnato
            Catch Err As Exception

                System.Threading.Thread.Sleep(50)

            End Try
        Loop While strReader Is Nothing AndAlso File.Exists(fullPath)
    End Sub
#End Region

    '*** BLOCCO FUNZIONI ACCESSORIE DI IMPAGINAZIONE SCONTRINO ***********
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, _
                                     Optional ByVal allSin As Boolean = True) As String
        'GESTISCO L'ALLINEAMENTO (PER DEFAULT ALLINEATO A SINISTRA -TRUE-, SE FALSE AD DESTRA)
        Dim risultato As String
        ' Fits str to exactly lun characters. Longer text is cut to its first lun characters
        ' whatever the alignment; shorter text is padded on the right when allSin is True (the
        ' default) or on the left when False. With lun 5, ABC gives ABC plus two spaces, or two
        ' spaces plus ABC, and ABCDEFG gives ABCDE. A Nothing string counts as length 0 and
        ' becomes lun spaces.
        risultato = ""
        Try
            If Len(str) >= lun Then
                risultato = Mid(str, 1, lun)
            Else
                If allSin Then
                    risultato = str & Space(lun - Len(str))
                Else
                    risultato = Space(lun - Len(str)) & str
                End If
            End If
            UniformaStringa = risultato
        Catch Err As Exception
            Throw Err
        End Try
    End Function

    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String
        While Mid(stringaLavoro, start, 1) <> Chr(13) And start < Len(stringaLavoro)
            start = start + 1
        End While
        If Mid(stringaLavoro, start, 1) = Chr(13) Then
            substringLinea = Mid(stringaLavoro, 1, start - 1)
        Else
            substringLinea = Mid(stringaLavoro, 1, start)
        End If
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))
    End Function

    ''' <summary>
    ''' Centres headings and tails for the prospectus and comanda methods. Text of lun characters or
    ''' more is cut to lun, and empty text becomes lun spaces. The callers pass the result to
    ''' NFIS_FREEROW, which fits it to the roll width.
    ''' </summary>
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim risultato As String
        Dim numBianchi As Integer
        risultato = ""
        Try
            If Len(str) >= lun Then
                risultato = Mid(str, 1, lun)
            Else
                'SULLA ROUND NON CAMBIARE ATTENZIONE LO FA ANCHE QUI
                If Len(str) = 0 Then
                    risultato = Space(lun)
                Else
                    ' The Double from the division becomes an Integer with rounding of halves to
                    ' the even neighbour. With lun 40, a 5-character text leaves 35 free, and 17.5
                    ' becomes 18; a 7-character text leaves 33, and 16.5 becomes 16.
                    numBianchi = (lun - Len(str)) / 2
                    risultato = Space(numBianchi) & str
                    risultato = risultato & Space(lun - Len(str))
                End If
            End If
            CentraStringa = risultato
        Catch Err As Exception
            Throw Err
        End Try
    End Function

#End Region

End Class
