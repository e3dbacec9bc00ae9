' Formats invoices and receipts as fixed-width text and prints them as raw jobs on a Windows
' printer queue, for the InterfacciaGenerale contract. Of the public members, only SET_CLASS,
' COM_CTRL and the DOC_ methods do work; the other interface members have empty bodies, and
' NEXT_NSCONTRINO returns an empty string. A caller first passes totals, payments and printer
' settings to SET_CLASS. DOC_OPEN then builds the header lines and clears the body, DOC_ADDART and
' DOC_ADDSCOMAG append lines to the shared _FSF_corpo array, and DOC_CLOSE hands everything to
' StampaFattura. StampaFattura splits the body into pages and builds the footer, and
' StampaFatturaSub renders each page twice into one string that RawPrinterHelper sends through the
' spooler. The sign of the document number and any credit payment choose between invoice, receipt
' and CNR wording.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Runtime.InteropServices
Imports System.IO


Imports System.Drawing.Text 
Imports System.Drawing.Printing
Imports System.Math



Imports ElriTor


''' <summary>
''' The _FSF_ fields hold one document from DOC_OPEN through DOC_ADDART and DOC_ADDSCOMAG to
''' DOC_CLOSE, so calls for two documents must not interleave on one instance.
''' </summary>
Public Class NEW_EPSON_T86F
    Implements InterfacciaGenerale

    'variabili per la gestione delle fatture
    'R1Prop --> Ragione Sociale
    'R2Prop --> Indirizzo
    'R3Prop --> CAP + Citta + Provincia
    'R4Prop --> P.IVA + C.FIS   (40 char)
    Private _maxRigheCorpoFatture As Integer = 16
    ''' <summary>
    ''' DOC_OPEN stores each owner and customer line already padded or cut to exactly 40 characters,
    ''' so the header block prints at a fixed width.
    ''' </summary>
    Private _FSF_R1Prop As String = ""
    Private _FSF_R2Prop As String = ""
    Private _FSF_R3Prop As String = ""
    Private _FSF_R4Prop As String = ""
    Private _FSF_R1Cliente As String = ""
    Private _FSF_R2Cliente As String = ""
    Private _FSF_R3Cliente As String = ""
    Private _FSF_R4Cliente As String = ""
    ''' <summary>
    ''' Body lines in print order, with Nothing meaning no lines yet. Each line is written to the
    ''' last index right after aggiungiElementoMatriceStringhe is called on the array.
    ''' </summary>
    Private _FSF_corpo() As String = Nothing
    ''' <summary>
    ''' Footer total, copied from _TOTALESCONTRINO at DOC_OPEN, so SET_CLASS must run before
    ''' DOC_OPEN for the right amount to print.
    ''' </summary>
    Private _FSF_totale As Decimal = 0
    ''' <summary>
    ''' A positive value means an invoice and a negative value a receipt, whose absolute value is
    ''' printed. Only a positive value lets DOC_CLOSE add the _TABSCOPARLANTE rows.
    ''' </summary>
    Private _FSF_numeroFattura As Integer = 0
    ''' <summary>
    ''' Printed after the receipt number in the closing line; invoice and CNR closing lines leave it
    ''' out.
    ''' </summary>
    Private _FSF_provenienza As String = ""

    ' PARAMETRI DI STAMPA
    Private _VARIAZIONESUTOT As Decimal = 0
    ''' <summary>
    ''' Sale total and the amounts paid by ticket, credit and cash. Any _PAGCREDITO above zero
    ''' switches the footer to the not-collected and CNR wording.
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
    ''' Windows printer queue name. COM_CTRL looks for it among the installed printers, and every
    ''' raw print job is sent to it.
    ''' </summary>
    Private _PERCORSO As String = ""
    ''' <summary>
    ''' Form width. A value of 80 selects the single-X headings and keeps 16 body rows per page; any
    ''' other value prints titled headings with 22 rows.
    ''' </summary>
    Private _RULLO As Integer = 0
    Private _DISPLAYSIZE As Integer = 0
    Private _DISPLAYRIGHE As Integer = 0
    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""
    ''' <summary>
    ''' Table whose RIGA column DOC_CLOSE appends to invoice bodies. It must be set whenever the
    ''' document number is positive, because Select is called on it.
    ''' </summary>
    Private _TABSCOPARLANTE As DataTable = Nothing
    Private _RESIDUOBP As Decimal = 0
    Private _DESCRESIDUOBP As String = ""
    ''' <summary>
    ''' Change due, derived in SET_CLASS from the payments and the total.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0
    '_______________________________________________________________

    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, ByVal TOTALESCONTRINO As Decimal, ByVal PAGTICKET As Decimal, ByVal PAGCREDITO As Decimal, ByVal PAGCONTANTE As Decimal, ByVal RESTOTICKET As Decimal, ByVal SCONTRINOFINALE As Boolean, ByVal MISURATORE As String, ByVal NONFISCALE As Boolean, ByVal BAUD As Integer, ByVal PARITA As String, ByVal DATO As Integer, ByVal BITSTOP As Integer, ByVal PORTA As Integer, ByVal FLUSSO As Integer, ByVal PERCORSO As String, ByVal RULLO As Integer, ByVal DISPLAYSIZE As Integer, ByVal DISPLAYRIGHE As Integer, ByVal PARTITAIVA As String, ByVal CODICEFISCALE As String, ByVal TABSCOPARLANTE As DataTable, ByVal RESIDUOBP As Decimal, ByVal DESCRESIDUOBP As String) Implements InterfacciaGenerale.SET_CLASS
        Try

            ' Every parameter is copied into its field, and later calls read only these fields.
            ' SET_CLASS therefore has to precede COM_CTRL and DOC_OPEN.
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

            ' Change due is all payments minus the total, floored at zero. A total of 23.50 paid
            ' with 30.00 cash gives 6.50, while 20.00 cash gives -3.50 and is stored as 0.
            Me._RESTOCALCOLATO = Me._PAGCREDITO + Me._PAGTICKET + Me._PAGCONTANTE - Me._TOTALESCONTRINO

            If Me._RESTOCALCOLATO < 0 Then
                Me._RESTOCALCOLATO = 0
            End If

        Catch ex As Exception
            Throw ex

        End Try
    End Sub

    ''' <summary>
    ''' Returns 0 when the queue named in _PERCORSO is installed and 1000 when it is not. No port is
    ''' opened, since printing goes through the spooler.
    ''' </summary>
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        Dim result As Integer = 0
        Try

            If StampantePresente(_PERCORSO) = False Then
                result = 1000
            End If


        Catch ex As Exception
            Throw ex
        End Try
        Return result
    End Function


    ''' <summary>
    ''' Has an empty body; each print job opens and closes its own printer handle inside
    ''' SendBytesToPrinter.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    ''' <summary>
    ''' The FIS_ members have empty bodies, so sales reach paper only as invoices or receipts
    ''' through the DOC_ methods.
    ''' </summary>
    Public Sub FIS_OPEN() Implements InterfacciaGenerale.FIS_OPEN
        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    Public Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.FIS_CLOSE
        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    ''' <summary>
    ''' Customer tax line shows the VAT number, or the fiscal code only when partitaIva is empty, so
    ''' it never shows both. The owner line can show both.
    ''' </summary>
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        Try


            Dim partitaIvaCodiceFiscale As String
            partitaIvaCodiceFiscale = "P.IVA " + partitaIva
            ' Comparing against the bare prefix detects an empty VAT number. For example,
            ' partitaIva "" yields "P.IVA ", so the line becomes "C.FIS." followed by the fiscal
            ' code.
            If partitaIvaCodiceFiscale = "P.IVA " Then
                partitaIvaCodiceFiscale = "C.FIS." + codiceFiscale
            End If

            Dim campoFatture As String = ""
            With Me
                ._FSF_R1Prop = UniformaStringa(AppParameters.Proprietario, 40, True)
                ._FSF_R2Prop = UniformaStringa(AppParameters.ProprietarioIndirizzo, 40, True)
                ' Third owner line is the postal code, a space, the city and the province in
                ' parentheses, cut at 40 characters.
                ._FSF_R3Prop = UniformaStringa(AppParameters.ProprietarioCAP + " " + AppParameters.ProprietarioCitta + "(" + AppParameters.ProprietarioProvincia + ")", 40, True)
                ' An 11-character VAT number gives 18 characters with its prefix and trailing
                ' space. Adding "C.FIS." and a 16-character fiscal code brings the line to exactly
                ' the 40 that UniformaStringa keeps; anything longer is cut.
                If AppParameters.ProprietarioPIVA <> "" Then
                    campoFatture = "P.IVA " + AppParameters.ProprietarioPIVA + " "
                End If
                If AppParameters.ProprietarioCFIS <> "" Then
                    campoFatture = campoFatture + "C.FIS." + AppParameters.ProprietarioCFIS
                End If
                ._FSF_R4Prop = UniformaStringa(campoFatture, 40, True)
                ._FSF_R1Cliente = UniformaStringa(Trim(denominazione), 40, True)
                ._FSF_R2Cliente = UniformaStringa(Trim(indirizzo), 40, True)
                ._FSF_R3Cliente = UniformaStringa(Trim(cap), 40, True)
                ._FSF_R4Cliente = UniformaStringa(Trim(partitaIvaCodiceFiscale), 40, True)
                ' Discarding the previous body here is what keeps consecutive documents on the
                ' same instance separate.
                ._FSF_corpo = Nothing
                ' The total is captured now, so a later SET_CLASS call does not change the total
                ' of a document already opened.
                ._FSF_totale = Me._TOTALESCONTRINO
                ._FSF_numeroFattura = numeroFattura
                ._FSF_provenienza = provenienza

            End With


        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    Public Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Try
            Dim campoScontrino As String


            ' Any quantity other than 1, including 0 or a fraction, first adds a "quantity X
            ' price" line. An article with quantity 3 therefore takes two body lines, and both
            ' count toward the page size.
            If quantita <> 1 Then
                campoScontrino = UniformaStringa(quantita.ToString + " X " + stdFRM(prezzo), 40, True)
                Call aggiungiElementoMatriceStringhe(Me._FSF_corpo)
                Me._FSF_corpo(UBound(Me._FSF_corpo)) = campoScontrino
            End If

            ' Description is 30 left-aligned characters, then the amount right-aligned in 10, then
            ' " €", 43 characters in all. Descriptions longer than 30 characters are cut.
            campoScontrino = UniformaStringa(descrizione, 30, True) + UniformaStringa(stdFRM(prezzoPerQuantita), 10, False) + " €"
            Call aggiungiElementoMatriceStringhe(Me._FSF_corpo)
            Me._FSF_corpo(UBound(Me._FSF_corpo)) = campoScontrino

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Try
            Dim campoScontrino As String
            Dim descrizioneVariazione As String

            ' Negative values add a discount line and positive values a surcharge line, worded
            ' differently when suTotale is True. A value of zero adds no line, and the amount
            ' keeps the sign it was given.
            If variazione < 0 Then
                ' sconto

                If suTotale = True Then
                    descrizioneVariazione = "Sconto su totale"
                Else
                    descrizioneVariazione = "Sconto"
                End If

                ' Uses the same 30 + 10 + " €" layout as article lines, so discount amounts line
                ' up with prices.
                campoScontrino = UniformaStringa(descrizioneVariazione, 30, True) + UniformaStringa(stdFRM(variazione), 10, False) + " €"
                Call aggiungiElementoMatriceStringhe(Me._FSF_corpo)
                Me._FSF_corpo(UBound(Me._FSF_corpo)) = campoScontrino


            ElseIf variazione > 0 Then
                ' maggiorazione

                If suTotale = True Then
                    descrizioneVariazione = "Maggiorazione su totale"
                Else
                    descrizioneVariazione = "Maggiorazione"
                End If

                campoScontrino = UniformaStringa(descrizioneVariazione, 30, True) + UniformaStringa(stdFRM(variazione), 10, False) + " €"
                Call aggiungiElementoMatriceStringhe(Me._FSF_corpo)
                Me._FSF_corpo(UBound(Me._FSF_corpo)) = campoScontrino
            End If
        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Try
            ' stampa parlante
            ' descrizione distribuita in 32 char 
            Dim rigo As DataRow

            ' Only positive numbers, meaning invoices, get the descriptive rows; receipts
            ' (negative) and zero skip them. Select with no filter returns every row, and each row
            ' is cut or padded to 32 characters.
            If Me._FSF_numeroFattura > 0 Then
                Dim selectionRowList() As DataRow
                selectionRowList = Me._TABSCOPARLANTE.Select
                If selectionRowList.Length > 0 Then
                    ' stampo comosto 
                    For Each rigo In selectionRowList

                        Call aggiungiElementoMatriceStringhe(Me._FSF_corpo)
                        Me._FSF_corpo(UBound(Me._FSF_corpo)) = UniformaStringa(CType(rigo.Item("RIGA"), String), 32, True)

                    Next
                End If
            End If


            ' Widths other than 80 get 22 body rows per page. The value stays in the field for
            ' later documents on this instance.
            If (Me._RULLO <> 80) Then
                Me._maxRigheCorpoFatture = 22
            End If
            StampaFattura(Me._FSF_R1Prop, Me._FSF_R2Prop, Me._FSF_R3Prop, Me._FSF_R4Prop, Me._FSF_R1Cliente, Me._FSF_R2Cliente, Me._FSF_R3Cliente, Me._FSF_R4Cliente, Me._FSF_corpo, Me._FSF_totale, Me._FSF_numeroFattura, Me._FSF_provenienza)

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    Public Sub NFIS_OPEN(Optional ByVal StampaIntestazione As Boolean = False) Implements InterfacciaGenerale.NFIS_OPEN
        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    Public Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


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


    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    Public Sub NFIS_FREEROW(ByVal stringa As String) Implements InterfacciaGenerale.NFIS_FREEROW
        Try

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


    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub

    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub

    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA

    End Sub


    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA

        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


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


    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        Try

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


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
        Dim result As String = ""
        Try

        Catch ex As Exception
            Throw ex

        End Try
        Return result
    End Function


    Private Function StampaFattura(ByVal R1Prop As String, ByVal R2Prop As String, ByVal R3Prop As String, ByVal R4Prop As String, ByVal R1Cliente As String, ByVal R2Cliente As String, ByVal R3Cliente As String, ByVal R4Cliente As String, ByVal corpo() As String, ByVal totale As Decimal, ByVal numeroFattura As Integer, ByVal provenienza As String) As Boolean

        Dim sconti, totaleDec As Decimal
        totaleDec = 0
        sconti = 0
        Dim result As Boolean
        Try
            Dim i As Integer
            Dim campoSconti As String
            Dim campoTotale As String
            Dim paginaCorpo() As String
            Dim campoCoda As String
            Dim righeCorpo As Integer
            righeCorpo = 0
            ' Counts logical rows. A line starting with the three-character marker shares its
            ' printed row with the next line, so each pair counts once; for example, 18 lines
            ' including two markers count as 16 rows.
            If Not IsNothing(corpo) Then
                righeCorpo = UBound(corpo) + 1
                For i = 0 To UBound(corpo)
                    If Mid(corpo(i), 1, 3) = "ç£@" Then
                        ' due righe una
                        righeCorpo = righeCorpo - 1
                    End If
                Next
            End If
            Dim totalePagine As Integer
            ' Pages are the ceiling of rows over rows per page: 40 rows give 3 pages at 16 rows
            ' and 2 pages at 22. An empty body gives 0, which is raised to 1 below.
            totalePagine = Math.Ceiling(righeCorpo / Me._maxRigheCorpoFatture)
            Dim contatoreRigheCorpo As Integer

            contatoreRigheCorpo = 0
            Dim numeroPagina As Integer
            numeroPagina = 1
            paginaCorpo = Nothing
            Dim contatoreRighePagina As Integer
            If IsNothing(corpo) Then
                corpo = New String() {}
            End If
            If totalePagine < 1 Then
                totalePagine = 1
            End If
            ' The loop runs while body lines remain or the page count has not been reached. An
            ' empty body therefore still prints one page with header and footer.
            Do While contatoreRigheCorpo <= UBound(corpo) Or numeroPagina <= totalePagine
                paginaCorpo = Nothing
                contatoreRighePagina = 0
                ' Fills at most _maxRigheCorpoFatture logical rows per page. A marker line pulls
                ' the following line into the same slot, so a pair is never split across pages.
                Do While contatoreRighePagina < Me._maxRigheCorpoFatture
                    If contatoreRigheCorpo > UBound(corpo) Then
                        Exit Do
                    End If
                    Call aggiungiElementoMatriceStringhe(paginaCorpo)
                    paginaCorpo(UBound(paginaCorpo)) = corpo(contatoreRigheCorpo)
                    If Mid(paginaCorpo(UBound(paginaCorpo)), 1, 3) = "ç£@" Then
                        contatoreRigheCorpo += 1
                        Call aggiungiElementoMatriceStringhe(paginaCorpo)
                        paginaCorpo(UBound(paginaCorpo)) = corpo(contatoreRigheCorpo)
                    End If
                    contatoreRigheCorpo += 1
                    contatoreRighePagina += 1
                    If contatoreRigheCorpo > UBound(corpo) Then
                        Exit Do
                    End If
                Loop

                ' The sum of sconti and totaleDec is zero here, so campoSconti is the empty string
                ' and the discount row on the last page prints only its indent.
                campoSconti = IIf(sconti + totaleDec <> 0, "SCONTI: " + Format(sconti + totaleDec, "0.00") + " €", "")
                campoCoda = New String(" ", 15) + "TOTALE: "
                ' Any credit payment replaces the TOTALE label with the not-collected wording and
                ' turns the closing line into a CNR number, whatever the sign of the number.
                If Me._PAGCREDITO > 0 Then
                    campoCoda = " CORRISPETTIVO NON RISCOSSO: "
                End If

                ' Label followed by the total with two decimals, for example 15 spaces, "TOTALE: "
                ' and 23.50. Format uses the current culture's decimal separator.
                campoTotale = campoCoda + Format(totale, "0.00") + " €"
                campoCoda = ""
                If Me._PAGCREDITO <= 0 Then
                    ' Negative numbers are receipts: -15 prints as receipt 15 with today's date
                    ' and the origin. Positive numbers print as invoices, and dates use d/MM/yyyy.
                    If numeroFattura < 0 Then
                        campoCoda = "Ricevuta n° " + CType(-numeroFattura, String) + " del " + Format(Now.Date, "d/MM/yyyy") + "    " + provenienza
                    Else
                        campoCoda = "Fattura n° " + CType(numeroFattura, String) + " del " + Format(Now.Date, "d/MM/yyyy")
                    End If
                Else
                    campoCoda = "CNR n° " + CType(Math.Abs(numeroFattura), String) + " del " + Format(Now.Date, "d/MM/yyyy")
                End If
                ' isRicevuta depends only on the sign of the number, so a CNR with a negative
                ' number still gets the receipt heading.
                StampaFatturaSub(R1Prop, R2Prop, R3Prop, R4Prop, R1Cliente, R2Cliente, R3Cliente, R4Cliente, paginaCorpo, numeroPagina, totalePagine, campoSconti, campoTotale, campoCoda, numeroFattura < 0, provenienza)
                numeroPagina += 1
            Loop
        Catch ex As Exception
            Throw ex

        End Try
        Return result
    End Function


    ''' <summary>
    ''' Builds one page as text with printer control sequences, writes it twice into the same string
    ''' and sends both copies as one raw job. Each copy has a heading, owner and customer blocks,
    ''' exactly _maxRigheCorpoFatture body rows and a footer.
    ''' </summary>
    Private Sub StampaFatturaSub(ByVal R1Prop As String, ByVal R2Prop As String, ByVal R3Prop As String, ByVal R4Prop As String, ByVal R1Cliente As String, ByVal R2Cliente As String, ByVal R3Cliente As String, ByVal R4Cliente As String, ByVal corpoPagina() As String, ByVal numeroPagina As Integer, ByVal pagineTotali As Integer, ByVal campoSconti As String, ByVal campoTotale As String, ByVal campoCoda As String, ByVal isRicevuta As Boolean, ByVal provenienza As String)
        Dim righeScontrino As Integer
        Dim stringaStampata As String
        Dim i As Integer

        Try
            ' Each job starts with ESC @ and ESC ! 0. The print mode is switched to ESC ! 1 before
            ' the body rows and back to ESC ! 0 after them.
            stringaStampata = ChrW(27) + "@" + ChrW(27) + "!" + ChrW(0)


            ' On an 80-column form the heading is a single X, indented 41 spaces for receipts or
            ' 15 for invoices. Other widths print the document title instead.
            If Me._RULLO = 80 Then
                If isRicevuta = True Then
                    stringaStampata += New String(" ", 41) + "X" + Chr(13) + Chr(10)
                Else
                    stringaStampata += New String(" ", 15) + "X" + Chr(13) + Chr(10)
                End If
            Else
                If isRicevuta = True Then
                    stringaStampata += "            RICEVUTA FISCALE" + Chr(13) + Chr(10)
                Else
                    stringaStampata += "            FATTURA" + Chr(13) + Chr(10)
                End If
            End If

            stringaStampata += "  " + R1Prop + Chr(13) + Chr(10)
            stringaStampata += "  " + R2Prop + Chr(13) + Chr(10)
            stringaStampata += "  " + R3Prop + Chr(13) + Chr(10)
            stringaStampata += "  " + R4Prop + Chr(13) + Chr(10) + Chr(13) + Chr(10)
            stringaStampata += "  " + R1Cliente + Chr(13) + Chr(10)
            stringaStampata += "  " + R2Cliente + Chr(13) + Chr(10)
            stringaStampata += "  " + R3Cliente + Chr(13) + Chr(10)
            stringaStampata += "  " + R4Cliente + Chr(13) + Chr(10)
            ' Only page 1 draws the dashed rule under the customer block. Later pages get a blank
            ' line, so every page has the same number of header lines.
            If numeroPagina = 1 Then
                stringaStampata += ChrW(27) + "!" + ChrW(1) + "  " + New String("-", 50) + Chr(13) + Chr(10)
            Else
                stringaStampata += ChrW(27) + "!" + ChrW(1) + Chr(13) + Chr(10)
            End If
            ' righeScontrino starts at 1 and rises once per printed row, then blank lines are
            ' added while it is at most _maxRigheCorpoFatture. With 16 rows per page and 5 rows
            ' printed, it reaches 6 and 11 blank lines follow, 16 rows in all.
            righeScontrino = 1
            If Not IsNothing(corpoPagina) Then
                For i = 0 To UBound(corpoPagina)
                    ' A first-marker line prints with no line break as "  - " plus its text,
                    ' padded to 40. The next line, if it carries the second marker, adds its text
                    ' plus " €" right-aligned in 12 and ends the row, so only that row is counted.
                    ' Other lines get a two-space indent.
                    If Mid(corpoPagina(i), 1, 3) = "ç£@" Then
                        stringaStampata += UniformaStringa("  - " + Mid(corpoPagina(i), 4), 40, True)
                    ElseIf Mid(corpoPagina(i), 1, 3) = "ç£#" Then
                        stringaStampata += UniformaStringa(Mid(corpoPagina(i), 4) + " €", 12, False) + Chr(13) + Chr(10)
                        righeScontrino = righeScontrino + 1
                    Else
                        stringaStampata += "  " + corpoPagina(i) + Chr(13) + Chr(10)
                        righeScontrino = righeScontrino + 1
                    End If
                Next
            End If
            Do While righeScontrino <= Me._maxRigheCorpoFatture
                stringaStampata += Chr(13) + Chr(10)
                righeScontrino = righeScontrino + 1
            Loop


            ' The last page closes the body with a dashed rule and prints the discount, the total
            ' and the closing line. Earlier pages print a continuation notice in place of the
            ' totals but still repeat the closing line.
            If numeroPagina = pagineTotali Then
                stringaStampata += "  " + New String("-", 50) + Chr(13) + Chr(10) + ChrW(27) + "!" + ChrW(0)
            Else
                stringaStampata += Chr(13) + Chr(10) + ChrW(27) + "!" + ChrW(0)
            End If

            If numeroPagina = pagineTotali Then
                stringaStampata += New String(" ", 15) + campoSconti + Chr(13) + Chr(10)
                stringaStampata += campoTotale + Chr(13) + Chr(10) + ChrW(27) + "!" + ChrW(1)
                stringaStampata += Chr(13) + Chr(10)
                stringaStampata += "  " + campoCoda + Chr(13) + Chr(10) + ChrW(27) + "!" + ChrW(0)

            Else
                stringaStampata += Chr(13) + Chr(10)
                stringaStampata += New String(" ", 15) + "-- SEGUE --" + Chr(13) + Chr(10) + ChrW(27) + "!" + ChrW(1)
                stringaStampata += Chr(13) + Chr(10)
                stringaStampata += "  " + campoCoda + Chr(13) + Chr(10) + ChrW(27) + "!" + ChrW(0)
            End If

            ' Four blank lines separate the first copy from the second, which repeats the same
            ' heading, header, body and footer.
            stringaStampata += Chr(13) + Chr(10) + Chr(13) + Chr(10) + Chr(13) + Chr(10) + Chr(13) + Chr(10)
            If Me._RULLO = 80 Then
                If isRicevuta = True Then
                    stringaStampata += New String(" ", 41) + "X" + Chr(13) + Chr(10)
                Else
                    stringaStampata += New String(" ", 15) + "X" + Chr(13) + Chr(10)
                End If
            Else

                If isRicevuta = True Then
                    stringaStampata += "            RICEVUTA FISCALE" + Chr(13) + Chr(10)
                Else
                    stringaStampata += "            FATTURA" + Chr(13) + Chr(10)
                End If
            End If

            stringaStampata += "  " + R1Prop + Chr(13) + Chr(10)
            stringaStampata += "  " + R2Prop + Chr(13) + Chr(10)
            stringaStampata += "  " + R3Prop + Chr(13) + Chr(10)
            stringaStampata += "  " + R4Prop + Chr(13) + Chr(10) + Chr(13) + Chr(10)
            stringaStampata += "  " + R1Cliente + Chr(13) + Chr(10)
            stringaStampata += "  " + R2Cliente + Chr(13) + Chr(10)
            stringaStampata += "  " + R3Cliente + Chr(13) + Chr(10)
            stringaStampata += "  " + R4Cliente + Chr(13) + Chr(10)
            If numeroPagina = 1 Then
                stringaStampata += ChrW(27) + "!" + ChrW(1) + "  " + New String("-", 50) + Chr(13) + Chr(10)
            Else
                stringaStampata += ChrW(27) + "!" + ChrW(1) + Chr(13) + Chr(10)
            End If
            righeScontrino = 1
            If Not IsNothing(corpoPagina) Then
                For i = 0 To UBound(corpoPagina)
                    If Mid(corpoPagina(i), 1, 3) = "ç£@" Then
                        stringaStampata += UniformaStringa("  - " + Mid(corpoPagina(i), 4), 40, True)
                    ElseIf Mid(corpoPagina(i), 1, 3) = "ç£#" Then
                        stringaStampata += UniformaStringa(Mid(corpoPagina(i), 4) + " €", 12, False) + Chr(13) + Chr(10)
                        righeScontrino = righeScontrino + 1
                    Else
                        stringaStampata += "  " + corpoPagina(i) + Chr(13) + Chr(10)
                        righeScontrino = righeScontrino + 1
                    End If
                Next
            End If
            Do While righeScontrino <= Me._maxRigheCorpoFatture
                stringaStampata += Chr(13) + Chr(10)
                righeScontrino = righeScontrino + 1
            Loop

            If numeroPagina = pagineTotali Then
                stringaStampata += "  " + New String("-", 50) + Chr(13) + Chr(10) + ChrW(27) + "!" + ChrW(0)
            Else
                stringaStampata += Chr(13) + Chr(10) + ChrW(27) + "!" + ChrW(0)
            End If

            If numeroPagina = pagineTotali Then
                stringaStampata += New String(" ", 15) + campoSconti + Chr(13) + Chr(10)
                stringaStampata += campoTotale + Chr(13) + Chr(10) + ChrW(27) + "!" + ChrW(1)
                stringaStampata += Chr(13) + Chr(10)
                stringaStampata += "  " + campoCoda + Chr(13) + Chr(10)
            Else
                stringaStampata += Chr(13) + Chr(10)
                stringaStampata += New String(" ", 15) + "-- SEGUE --" + Chr(13) + Chr(10) + ChrW(27) + "!" + ChrW(1)
                stringaStampata += Chr(13) + Chr(10)
                stringaStampata += "  " + campoCoda + Chr(13) + Chr(10)
            End If

            ' Both copies and the trailing control sequence go out as one spooler job, so they
            ' print together or the call throws.
            RawPrinterHelper.SendStringToPrinter(Me._PERCORSO, stringaStampata + Chr(29) + "VB" + Chr(0))
        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    ''' <summary>
    ''' Scans the installed printer names in order for a match with nomeStampante. Returns False
    ''' when none matches or no printer is installed.
    ''' </summary>
    Private Function StampantePresente(ByVal nomeStampante As String) As Boolean
        Dim result As Boolean
        result = False
        Dim Printer As Integer
        Try
            Dim Pstring As System.Drawing.Printing.PrinterSettings.StringCollection
            Pstring = System.Drawing.Printing.PrinterSettings.InstalledPrinters
            For Printer = 0 To Pstring.Count - 1
                If Pstring(Printer).ToString = nomeStampante Then
                    result = True
                    Exit For
                End If
            Next Printer
            Pstring = Nothing
        Catch ex As Exception
            Throw ex

        End Try
        Return result
    End Function


    ''' <summary>
    ''' Forces str to exactly lun characters. Longer text is cut from the right; shorter text is
    ''' padded with spaces on the right when allSin is True and on the left otherwise. For example,
    ''' "Sconto" at 10 right-aligned gives four spaces then "Sconto", and Nothing gives lun spaces.
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim nuovaStringa As String = ""
        Try
            If Len(str) >= lun Then
                nuovaStringa = Mid(str, 1, lun)
            Else
                If allSin Then
                    nuovaStringa = str + Space(lun - Len(str))
                Else
                    nuovaStringa = Space(lun - Len(str)) + str
                End If
            End If
            UniformaStringa = nuovaStringa
        Catch ex As Exception
            Throw ex

        End Try
        Return nuovaStringa
    End Function


    ''' <summary>
    ''' Cuts the first line off stringaLavoro. It scans from start for a CR, returns the text from
    ''' position 1 up to just before it, and leaves only what follows the CR. For "AB" CR LF "CD"
    ''' with start 1, it returns "AB" and leaves LF "CD"; with no CR, it returns the whole text and
    ''' leaves it empty.
    ''' </summary>
    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String

        Do While Not Mid(stringaLavoro, start, 1) = vbCr And start < Len(stringaLavoro)
            start = start + 1
        Loop
        If Mid(stringaLavoro, start, 1) = vbCr Then
            substringLinea = Mid(stringaLavoro, 1, start - 1)
        Else
            substringLinea = Mid(stringaLavoro, 1, start)
        End If
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))

    End Function



    ''' <summary>
    ''' Centers str in lun characters; longer text is cut and empty text gives lun spaces. The left
    ''' margin is CInt of half the free space, which rounds halves to even: "abc" in 10 gets 4
    ''' spaces on the left and 3 on the right, while "abcde" in 10 gets 2 on the left and 3 on the
    ''' right.
    ''' </summary>
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim nuovaStringa As String = ""
        Try

            If Len(str) >= lun Then
                nuovaStringa = Mid(str, 1, lun)
            Else
                If Len(str) = 0 Then
                    nuovaStringa = Space(lun)
                Else
                    Dim da As Integer
                    da = CInt((lun - Len(str)) / 2)
                    nuovaStringa = Space(da) + str
                    nuovaStringa = nuovaStringa + Space(lun - Len(nuovaStringa))
                End If
            End If
            CentraStringa = nuovaStringa
        Catch ex As Exception
            Throw ex
        End Try
        Return nuovaStringa
    End Function

    ''' <summary>
    ''' Wraps the winspool spooler API to send a byte buffer, a string or a whole file to a printer
    ''' queue as a RAW job, which skips the driver's rendering.
    ''' </summary>
    Public Class RawPrinterHelper
        ''' <summary>
        ''' The Unicode declares bind to the wide-character spooler entry points, so printer names
        ''' and DOCINFOW strings are passed as UTF-16.
        ''' </summary>
        Private Declare Unicode Function OpenPrinter Lib "winspool.Drv" Alias "OpenPrinterW" (ByVal pPrinterName As String, ByRef hPrinter As IntPtr, ByVal pd As Int32) As Boolean
        Declare Unicode Function ClosePrinter Lib "winspool.Drv" (ByVal hPrinter As IntPtr) As Boolean
        Declare Unicode Function StartDocPrinter Lib "winspool.Drv" Alias "StartDocPrinterW" (ByVal hPrinter As IntPtr, ByVal level As Int32, ByRef pDI As DOCINFOW) As Boolean
        Declare Unicode Function EndDocPrinter Lib "winspool.Drv" (ByVal hPrinter As IntPtr) As Boolean
        Declare Unicode Function StartPagePrinter Lib "winspool.Drv" (ByVal hPrinter As IntPtr) As Boolean
        Declare Unicode Function EndPagePrinter Lib "winspool.Drv" (ByVal hPrinter As IntPtr) As Boolean
        Declare Unicode Function WritePrinter Lib "winspool.Drv" (ByVal hPrinter As IntPtr, ByVal pBytes As IntPtr, ByVal dwCount As Int32, ByRef dwWritten As Int32) As Boolean


        ''' <summary>
        ''' Sequential layout matching the spooler's DOC_INFO_1 structure, which StartDocPrinter
        ''' reads at level 1: document name, output file and data type.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> Public Structure DOCINFOW
            <MarshalAsAttribute(UnmanagedType.LPWStr)> Public pDocName As String
            <MarshalAsAttribute(UnmanagedType.LPWStr)> Public pOutputFile As String
            <MarshalAsAttribute(UnmanagedType.LPWStr)> Public pDataType As String
        End Structure


        ''' <summary>
        ''' Reads the whole file into memory, copies it to unmanaged memory and returns the result
        ''' of SendBytesToPrinter. The length is passed as an Int32 count, so the file must fit in
        ''' memory and in that count.
        ''' </summary>
        Public Shared Function SendFileToPrinter(ByVal szPrinterName As String, ByVal szFileName As String) As Boolean


            ' Open the file.
            Dim fs As New FileStream(szFileName, FileMode.Open)

            ' Create a BinaryReader on the file.
            Dim br As New BinaryReader(fs)

            ' Dim an array of bytes large enough to hold the file's contents.
            Dim bytes(fs.Length) As Byte


            ' Your unmanaged pointer.
            Dim pUnmanagedBytes As IntPtr


            ' Read the contents of the file into the array.
            bytes = br.ReadBytes(fs.Length)


            ' Allocate some unmanaged memory for those bytes.
            pUnmanagedBytes = Marshal.AllocCoTaskMem(fs.Length)

            ' Copy the managed byte array into the unmanaged array.
            Marshal.Copy(bytes, 0, pUnmanagedBytes, fs.Length)


            ' Send the unmanaged bytes to the printer.
            SendFileToPrinter = SendBytesToPrinter(szPrinterName, pUnmanagedBytes, fs.Length)

            ' Free the unmanaged memory that you allocated earlier.
            Marshal.FreeCoTaskMem(pUnmanagedBytes)

            ' Reader and stream are closed only after the job has been sent and the unmanaged copy
            ' freed.
            br.Close()
            fs.Close()


        End Function

        ' When the function is given a string and a printer name,
        ' the function sends the string to the printer as raw bytes.
        Public Shared Sub SendStringToPrinter(ByVal szPrinterName As String, ByVal szString As String)
            ' The degree and euro signs are replaced before ANSI conversion, so "n°" prints as
            ' "n." and amounts end in "E".
            szString = Replace(szString, "°", ".")
            szString = Replace(szString, "€", "E")

            Dim pBytes As IntPtr
            Dim dwCount As Int32
            ' How many characters are in the string?
            dwCount = szString.Length()
            ' Assume that the printer is expecting ANSI text, and then convert
            ' the string to ANSI text.
            pBytes = Marshal.StringToCoTaskMemAnsi(szString)
            ' Send the converted ANSI string to the printer.
            If Not RawPrinterHelper.SendBytesToPrinter(szPrinterName, pBytes, dwCount) Then
                ' The last Win32 error is captured before the buffer is freed, and the failure is
                ' then raised as a Win32Exception. The buffer is freed on the success path as
                ' well.
                Dim dwError As Int32 = Marshal.GetLastWin32Error()
                Marshal.FreeCoTaskMem(pBytes)
                Throw New System.ComponentModel.Win32Exception(dwError)
            End If
            Marshal.FreeCoTaskMem(pBytes)
        End Sub

        ' SendBytesToPrinter()
        ' When the function is given a printer name,
        ' a pointer to unmanaged bytes and their count,
        ' it calls OpenPrinter() to get a handle 
        ' for the specified printer, 
        ' then calls StartDocPrinter(), StartPagePrinter(), WritePrinter(), 
        ' EndPagePrinter(), and EndDocPrinter() to 
        ' send raw data to the printer.
        Public Shared Function SendBytesToPrinter(ByVal szPrinterName As String, ByVal pBytes As IntPtr, ByVal dwCount As Int32) As Boolean
            Dim hPrinter As IntPtr ' The Printer Handle.
            Dim dwError As Int32 ' Last error - in case there was trouble.
            Dim di As New DOCINFOW ' Describes your document (name, port, data type).

            Dim dwWitten As Int32
            ' Assume failure unless you specifically succeed.
            SendBytesToPrinter = False


            ' Set up the DOCINFO structure.
            With di
                ' The RAW data type makes the spooler pass the bytes to the printer unchanged,
                ' including the control sequences built by StampaFatturaSub.
                .pDocName = "RAW Document"
                .pDataType = "RAW"
                .pOutputFile = ""
            End With
            ' Open the printer.
            If OpenPrinter(szPrinterName, hPrinter, 0) Then
                ' Start a document.
                If StartDocPrinter(hPrinter, 1, di) Then

                    ' Start a page.
                    If StartPagePrinter(hPrinter) Then

                        ' Write your printer-specific bytes to the printer.
                        SendBytesToPrinter = WritePrinter(hPrinter, pBytes, dwCount, dwWitten)

                        ' Each Start call that succeeds is matched by its End call, and an open
                        ' handle is always closed, even when WritePrinter fails. The result is
                        ' WritePrinter's return value alone.
                        EndPagePrinter(hPrinter)
                    End If
                    EndDocPrinter(hPrinter)
                End If
                ClosePrinter(hPrinter)
            End If
            ' If you did not succeed, GetLastError may give more information
            ' about why not.
            If SendBytesToPrinter = False Then
                ' The error code stays local to this function; SendStringToPrinter reads it again
                ' with GetLastWin32Error when the call fails.
                dwError = Marshal.GetLastWin32Error()
            End If
        End Function 'SendBytesToPrinter()

    End Class

End Class
