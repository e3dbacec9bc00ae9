' Implements a receipt-printer driver interface on a Windows system printer. Instead of sending
' device commands, it queues text rows in a nested GestioneGrafica object and prints them through
' a PrintDocument when a document is closed. SET_CLASS must run first, because it supplies the
' printer name (_PERCORSO) and the receipt total; COM_CTRL then checks that name against the
' installed printers. Two kinds of document are built: a prospetto of Arial rows with
' right-aligned amounts, and a comanda of fixed 32-character monospace rows routed through
' NFIS_FREEROW. Each open call creates a fresh GRP_GEST through COM_OPEN, and each close call
' prints and drops it through COM_CLOSE, so add calls only work between the two.
Imports System.Drawing
Imports System.Drawing.Printing
Imports ElriTor

Public Class NEW_STAMPANTE_SISTEMA
    Implements InterfacciaGenerale

    ''' <summary>
    ''' Holds the page being built. It is Nothing before COM_OPEN and after COM_CLOSE, and any add
    ''' or free-row call made then throws a NullReferenceException.
    ''' </summary>
    Private GRP_GEST As GestioneGrafica = Nothing
    ''' <summary>
    ''' Default font handed to GestioneGrafica by COM_OPEN, and the font of comanda rows from the
    ''' third header line onward and of the comanda trailer.
    ''' </summary>
    Private _FNT1 As New Font("DejaVu Sans Mono", 10, FontStyle.Regular)
    ''' <summary>
    ''' Comanda rows are padded, truncated or centred to exactly this many characters before they
    ''' are queued, so they line up in the monospace font.
    ''' </summary>
    Private Const _NCF1 As Integer = 32

    ''' <summary>
    ''' Bold font used for rows marked with a section sign or a c-cedilla in NFIS_FREEROW, for the
    ''' first comanda header line, and as the default font while comanda articles are added.
    ''' </summary>
    Private _FNT2 As New Font("DejaVu Sans Mono DH", 10, FontStyle.Bold)
    Private Const _NCF2 As Integer = 32

    ''' <summary>
    ''' The Arial fonts serve the prospetto: _FNT4 for header lines, _FNT3 for article and discount
    ''' rows, _FNT5 for the total row, and _FNT6 for the dashed rule and trailer lines.
    ''' </summary>
    Private _FNT3 As New Font("Arial", 10, FontStyle.Regular)
    Private _FNT4 As New Font("Arial", 10, FontStyle.Bold)
    Private _FNT5 As New Font("Arial", 9, FontStyle.Bold)
    Private _FNT6 As New Font("Arial", 9, FontStyle.Regular)


    ''' <summary>
    ''' These fields are set together by SET_CLASS. _TOTALESCONTRINO is printed by NFIS_CLOSEPROS,
    ''' and the three payment amounts feed _RESTOCALCOLATO.
    ''' </summary>
    Private _VARIAZIONESUTOT As Decimal = 0D
    Private _TOTALESCONTRINO As Decimal = 0D
    Private _PAGTICKET As Decimal = 0D
    Private _PAGCREDITO As Decimal = 0D
    Private _PAGCONTANTE As Decimal = 0D
    Private _RESTOTICKET As Decimal = 0D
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
    ''' System printer name. COM_CTRL looks it up among the installed printers, and COM_OPEN passes
    ''' it to GestioneGrafica, which prints nothing when it is empty.
    ''' </summary>
    Private _PERCORSO As String = ""

    Private _RULLO As Integer = 0
    Private _DISPLAYSIZE As Integer = 0
    Private _DISPLAYRIGHE As Integer = 0
    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""

    Private _TABSCOPARLANTE As DataTable = Nothing
    Private _RESIDUOBP As Decimal = 0D
    Private _DESCRESIDUOBP As String = ""

    ''' <summary>
    ''' Change computed by SET_CLASS from the payments and the total, clamped so it is never below
    ''' zero.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0D

    ''' <summary>
    ''' Passed to GestioneGrafica as the sheet width of every queued entry; NFIS_CLOSEPROS overrides
    ''' it with 300 for its dashed rule only.
    ''' </summary>
    Const _LC As Decimal = 255.0

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Overwrites every stored setting on each call without validating anything, then derives the
    ''' change, so it must run before COM_CTRL, COM_OPEN and NFIS_CLOSEPROS read these fields.
    ''' </summary>
    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, ByVal TOTALESCONTRINO As Decimal, ByVal PAGTICKET As Decimal, ByVal PAGCREDITO As Decimal, ByVal PAGCONTANTE As Decimal, ByVal RESTOTICKET As Decimal, ByVal SCONTRINOFINALE As Boolean, ByVal MISURATORE As String, ByVal NONFISCALE As Boolean, ByVal BAUD As Integer, ByVal PARITA As String, ByVal DATO As Integer, ByVal BITSTOP As Integer, ByVal PORTA As Integer, ByVal FLUSSO As Integer, ByVal PERCORSO As String, ByVal RULLO As Integer, ByVal DISPLAYSIZE As Integer, ByVal DISPLAYRIGHE As Integer, ByVal PARTITAIVA As String, ByVal CODICEFISCALE As String, ByVal TABSCOPARLANTE As DataTable, ByVal RESIDUOBP As Decimal, ByVal DESCRESIDUOBP As String) Implements InterfacciaGenerale.SET_CLASS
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
            ' The BITSTOP argument is stored in _STOP.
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

            ' Example: a total of 12.50 paid with 20.00 cash and nothing else gives 7.50; paying
            ' 10.00 gives -2.50, which the next line turns into 0.
            _RESTOCALCOLATO = (_PAGCREDITO + _PAGTICKET + _PAGCONTANTE) - _TOTALESCONTRINO
            If _RESTOCALCOLATO < 0D Then _RESTOCALCOLATO = 0D
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns 0 when _PERCORSO exactly matches an installed printer name and 1000 otherwise,
    ''' including when _PERCORSO is empty; errors from the printer enumeration propagate to the
    ''' caller.
    ''' </summary>
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        COM_CTRL = 0

        Try
            If Not GestioneGrafica.StampantePresente(_PERCORSO) Then COM_CTRL = 1000
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Replaces any existing GRP_GEST with an empty one, so rows queued by an earlier open that was
    ''' never closed are discarded unprinted. The defaults set here are white background, _LC width,
    ''' _FNT1, near alignment and black brush and pen.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try
            GRP_GEST = New GestioneGrafica(Color.White, _LC, _FNT1, StringAlignment.Near, Brushes.Black, Pens.Black, _PERCORSO)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints the queued rows and then releases the page. Later add calls fail until another open
    ''' call runs COM_OPEN again, and calling this twice in a row throws because GRP_GEST is already
    ''' Nothing.
    ''' </summary>
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            GRP_GEST.STAMPA()
            GRP_GEST = Nothing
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

    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN

        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Public Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART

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
            ' The section-sign test comes first, so a row containing both markers loses only its
            ' section signs and keeps its c-cedilla. Example: a section sign followed by "TAVOLO
            ' 5" is queued as "TAVOLO 5" in _FNT2. A Nothing argument throws on Contains.
            If stringa.Contains("§") Then
                GRP_GEST.ADD_TESTO(Replace(stringa, "§", ""), _FNT2)
            ElseIf stringa.Contains("ç") Then
                ' The c-cedilla marker removes every such character and draws the row in _FNT2
                ' with a white brush, while the page background set by COM_OPEN is white too.
                GRP_GEST.ADD_TESTO(Replace(stringa, "ç", ""), _FNT2, StringAlignment.Near, Brushes.White)
            Else
                ' Unmarked rows take GRP_GEST's current DEFAULT_FONT, so their font depends on
                ' whatever NFIS_OPENCMDA or NFIS_CLOSECMDA last assigned.
                GRP_GEST.ADD_TESTO(stringa)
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

    ''' <summary>
    ''' Starts a prospetto. It opens a fresh page, so it must precede NFIS_ADDARTPROS,
    ''' NFIS_ADDSCOMAGPROS and NFIS_CLOSEPROS.
    ''' </summary>
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Dim intestazioneProspettoArray() As String
        Try
            COM_OPEN()
            ' Splits only on carriage returns and then strips line feeds, so CR-LF and CR-only
            ' text both give one row per line. LF-only text stays one row with its breaks removed:
            ' "A", LF, "B" prints as "AB". An empty header prints one empty row.
            intestazioneProspettoArray = intestazioneProspetto.Split(vbCr)
            For c As Integer = 0 To UBound(intestazioneProspettoArray) Step 1
                GRP_GEST.ADD_TESTO(Replace(intestazioneProspettoArray(c), vbLf, ""), _FNT4, StringAlignment.Center)
            Next
            ' A blank centred row separates the header from the first article.
            GRP_GEST.ADD_TESTO("", _FNT4, StringAlignment.Center)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Try
            ' Only quantities strictly above 1 get a "quantity X price" row; 1 and fractions such
            ' as 0.5 print just the description and amount. The quantity text comes from
            ' Decimal.ToString in the current culture.
            If quantita > 1D Then
                GRP_GEST.ADD_TESTO(quantita.ToString & " X " & stdFRM(prezzo), _FNT3, StringAlignment.Near)
            End If
            ' The description is cut or padded to 24 characters and queued with ADD_TESTO_DA.
            ' Unlike plain ADD_TESTO, that call sets the entry's disattivaAvanzamento flag, and
            ' the entry is followed by the far-aligned amount.
            GRP_GEST.ADD_TESTO_DA(UniformaStringa(descrizione, 24), _FNT3, StringAlignment.Near)
            GRP_GEST.ADD_TESTO(stdFRM(prezzoPerQuantita) & " €", _FNT3, StringAlignment.Far)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS

        Dim DescrizionePro As String
        Try
            ' Negative values are labelled as discounts and positive ones as surcharges, with
            ' separate wording when applied to the total. A variation of exactly zero queues
            ' nothing.
            If variazione < 0D Then
                    If suTotale Then
                        DescrizionePro = "Sconto su totale"
                    Else
                        DescrizionePro = "Sconto"
                    End If
                    GRP_GEST.ADD_TESTO_DA(DescrizionePro, _FNT3, StringAlignment.Near)
                    GRP_GEST.ADD_TESTO(stdFRM(variazione) & " €", _FNT3, StringAlignment.Far)

                ElseIf variazione > 0D Then
                    If suTotale Then
                        DescrizionePro = "Maggiorazione su tot."
                    Else
                        DescrizionePro = "Maggiorazione"
                    End If
                    GRP_GEST.ADD_TESTO_DA(DescrizionePro, _FNT3, StringAlignment.Near)
                    GRP_GEST.ADD_TESTO(stdFRM(variazione) & " €", _FNT3, StringAlignment.Far)

                End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Dim codaProspettoArray() As String
        Dim linea_chiusura_prospetto As String
        Try
            GRP_GEST.ADD_TESTO("", _FNT5, StringAlignment.Center)
            ' The 61-dash rule is queued with an explicit width of 300 in place of the page's _LC
            ' width.
            linea_chiusura_prospetto = New String("-"c, 61)
            GRP_GEST.ADD_TESTO_LA(linea_chiusura_prospetto, _FNT6, StringAlignment.Near, 300D)
            GRP_GEST.ADD_TESTO_DA("TOTALE", _FNT5, StringAlignment.Near)
            ' The total printed is the one last passed to SET_CLASS, not a sum of the rows queued
            ' by NFIS_ADDARTPROS.
            GRP_GEST.ADD_TESTO(stdFRM(_TOTALESCONTRINO) & " €", _FNT5, StringAlignment.Far)

            ' Trailer lines are split and stripped of line feeds in the same way as the header in
            ' NFIS_OPENPROS, then centred in _FNT6.
            codaProspettoArray = codaProspetto.Split(vbCr)
            For c As Integer = 0 To UBound(codaProspettoArray) Step 1
                GRP_GEST.ADD_TESTO(Replace(codaProspettoArray(c), vbLf, ""), _FNT6, StringAlignment.Center)
            Next
            ' Closing prints the prospetto and releases GRP_GEST, so a new prospetto needs another
            ' NFIS_OPENPROS.
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Starts a comanda on a fresh page and leaves DEFAULT_FONT at _FNT2, which NFIS_ADDARTCMDA
    ''' rows then inherit.
    ''' </summary>
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Dim intestazioneComandaArray() As String
        Try
            COM_OPEN()
            GRP_GEST.DEFAULT_FONT = _FNT2
            intestazioneComandaArray = intestazioneComanda.Split(vbCr)
            For c As Integer = 0 To UBound(intestazioneComandaArray) Step 1
                Select Case c
                    Case 0
                        GRP_GEST.ADD_TESTO(UniformaStringa(Replace(intestazioneComandaArray(c), vbLf, ""), _NCF2), _FNT2, StringAlignment.Near, Brushes.White)
                    Case 1
                        ' This line is not padded, so unlike the other header lines its width is
                        ' whatever the caller sent.
                        NFIS_FREEROW(Replace(intestazioneComandaArray(c), vbLf, ""))
                    Case Is > 1
                        GRP_GEST.DEFAULT_FONT = _FNT1
                        NFIS_FREEROW(UniformaStringa(Replace(intestazioneComandaArray(c), vbLf, ""), _NCF1))
                End Select

            Next
            ' This blank 32-space row uses the current default font: _FNT1 when the header had
            ' three or more lines, _FNT2 otherwise.
            NFIS_FREEROW(UniformaStringa("", _NCF1))
            GRP_GEST.DEFAULT_FONT = _FNT1

            ' The last assignment wins, so the default font is _FNT2 when this method returns.
            GRP_GEST.DEFAULT_FONT = _FNT2
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Try
            ' Builds a 32-character row of 3 quantity characters plus 29 description characters.
            ' Example: quantity 2 and "PIZZA" give "2", two spaces, "PIZZA" and 24 spaces. The
            ' Decimal quantity is converted to text implicitly, so 12.5 is cut to its first three
            ' characters.
            Dim rigaComanda As String = UniformaStringa(quantita, 3) & UniformaStringa(descrizione, _NCF1 - 3)

            ' Routing through NFIS_FREEROW means a section sign or c-cedilla inside the
            ' description still changes the row's font and brush.
            NFIS_FREEROW(rigaComanda)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA

    End Sub

    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Dim codaComandaArray() As String
        Try
            ' Trailer rows are forced to _FNT1 regardless of the _FNT2 default left by
            ' NFIS_OPENCMDA.
            GRP_GEST.DEFAULT_FONT = _FNT1
            NFIS_FREEROW(UniformaStringa("", _NCF1))
            codaComandaArray = codaComanda.Split(vbCr)
            For c As Integer = 0 To UBound(codaComandaArray) Step 1
                ' Each trailer line, split on carriage returns and stripped of line feeds, is
                ' centred within _NCF1 characters by CentraStringa.
                NFIS_FREEROW(CentraStringa(Replace(codaComandaArray(c), vbLf, ""), _NCF1))
            Next
            NFIS_FREEROW(UniformaStringa("", _NCF1))
            ' Prints the comanda and releases GRP_GEST; NFIS_OPENCMDA must run again before the
            ' next comanda.
            COM_CLOSE()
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
        NEXT_NSCONTRINO = ""

        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns exactly lun characters: longer text is cut, and shorter text is padded with spaces
    ''' on the right when allSin is True or on the left when it is False. Example: "ABC" with 5
    ''' gives "ABC  ", or "  ABC" with allSin False. Len treats Nothing as length 0, so Nothing
    ''' yields lun spaces.
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        UniformaStringa = ""

        Try
            ' When lun is 0 this branch returns an empty string; a negative lun reaches Mid with a
            ' negative length, which throws.
            If Len(str) >= lun Then
                UniformaStringa = Mid(str, 1, lun)
            Else
                If allSin Then
                    UniformaStringa = str & Space(lun - Len(str))
                Else
                    UniformaStringa = Space(lun - Len(str)) & str
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Takes text up to the first carriage return found at or after start, always counting from the
    ''' first character. It returns that text and cuts it and the carriage return out of the ByRef
    ''' argument. Example: "AB", CR, "CD" returns "AB" and leaves "CD"; a second call returns "CD"
    ''' and leaves an empty string. start must be at least 1, or Mid throws.
    ''' </summary>
    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String

        ' The scan stops on a carriage return or when start reaches the last character, so text
        ' without a carriage return is returned whole.
        While (Mid(stringaLavoro, start, 1) <> vbCr) And start < Len(stringaLavoro)
            start = start + 1
        End While

        If Mid(stringaLavoro, start, 1) = vbCr Then
            substringLinea = Mid(stringaLavoro, 1, start - 1)
        Else
            substringLinea = Mid(stringaLavoro, 1, start)
        End If

        ' Everything after position start is kept, which also drops the carriage return found by
        ' the scan.
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))

        Return substringLinea

    End Function

    ''' <summary>
    ''' Centres text within lun characters by padding both sides with spaces; text at least lun long
    ''' is truncated instead, and empty text gives lun spaces.
    ''' </summary>
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        CentraStringa = ""

        Try
            If Len(str) >= lun Then
                CentraStringa = Mid(str, 1, lun)
            ElseIf Len(str) = 0 Then
                CentraStringa = Space(lun)
            Else
                ' The division yields a Double that is rounded to even when assigned to Integer.
                ' With lun 32, "ABC" gives 14.5 and 14 spaces on the left, while "ABCDE" gives
                ' 13.5 and 14. "TOTALE" gives exactly 13.
                Dim num As Integer = (lun - Len(str)) / 2
                CentraStringa = Space(num) & str
                ' The right padding is whatever completes lun characters, so the result always has
                ' exactly lun characters: "ABC" gets 14 spaces on the left and 15 on the right.
                CentraStringa = CentraStringa & Space(lun - Len(CentraStringa))
            End If

            Return CentraStringa
        Catch ex As Exception
            Throw ex
        End Try

    End Function


#Region "classe gestione stampante di sistamza"
    Partial Public Class GestioneGrafica

#Region "dichiarazione struttua oggetto grafico e elenco dei disegni di gestione"

        ''' <summary>
        ''' One queued drawing entry. The ADD_ methods fill it through GetOggettoGraficoFormattato,
        ''' and the PrintPage handler hands the page to ANTEPRIMA_STAMPA. Every entry added by the
        ''' shown methods has attivo set to True.
        ''' </summary>
        Private Structure oggettoGrafico
            Public tipoOggetto As TipiOggetto
            Public attivo As Boolean
            ' proprieta' relative ai testi
            Public impostaCursore As Boolean
            ''' <summary>
            ''' Set True only by the ADD_TESTO_DA overloads; impostaCursore is set True only by the
            ''' overloads that take a posizioneCursore.
            ''' </summary>
            Public disattivaAvanzamento As Boolean
            Public posizioneCursore As Point
            Public larghezzaFoglio As Decimal
            Public stringaTesto As String
            Public fontTesto As Font
            Public rettangoloTesto As Rectangle
            Public allineamentoTesto As StringAlignment
            Public pennelloTesto As Brush
            ' proprieta' relative agli oggetti grafici
            Public pennaGrafica As Pen
        End Structure

        ''' <summary>
        ''' Kinds of entry. The shown ADD_ methods create TESTO and LINEA_SEPARATRICE entries.
        ''' </summary>
        Public Enum TipiOggetto
            TESTO = 0
            LINEA_SEPARATRICE = 1
            PUNTO = 2
            LINEA = 3
            RETTANGOLO = 4
            RETTANGOLO_PIENO = 5
            IMMAGINE = 6
        End Enum

#End Region


#Region "dichiarazione di struttura dati oggetti gestione"

        ''' <summary>
        ''' Entries in the order they were added. Nothing stands for an empty page, which STAMPA
        ''' treats as nothing to print.
        ''' </summary>
        Private _matGraphicsObj() As oggettoGrafico = Nothing
        ''' <summary>
        ''' Width copied into each entry by every ADD_ method except the ADD_TESTO_LA overloads,
        ''' which carry their own width.
        ''' </summary>
        Private _larghezzaFoglio As Decimal = 0D

        Public Property SFONDO() As Color
            Get
                Return _sfondoFoglio
            End Get

            Set(ByVal value As Color)
                _sfondoFoglio = value
            End Set
        End Property

        Private _sfondoFoglio As Color = Color.White

        ''' <summary>
        ''' Read at the moment each ADD_ call runs, so changing it affects only entries added
        ''' afterwards, never ones already queued.
        ''' </summary>
        Public Property DEFAULT_FONT() As Font
            Get
                Return _defaultFont
            End Get

            Set(ByVal value As Font)
                _defaultFont = value
            End Set
        End Property

        Dim _defaultFont As Font = Nothing

        Public Property DEFAULT_ALLINEAMENTO() As StringAlignment
            Get
                Return _defaultAllineamento
            End Get

            Set(ByVal value As StringAlignment)
                _defaultAllineamento = value
            End Set
        End Property

        Dim _defaultAllineamento As StringAlignment

        Public Property DEFAULT_COLORE() As Brush
            Get
                Return _defaultColore
            End Get

            Set(ByVal value As Brush)
                _defaultColore = value
            End Set
        End Property

        Dim _defaultColore As Brush

        Public Property DEFAULT_COLORE_GRAFICA() As Pen
            Get
                Return _defaultColoreGrafica
            End Get

            Set(ByVal value As Pen)
                _defaultColoreGrafica = value
            End Set
        End Property

        Dim _defaultColoreGrafica As Pen

        Private _disattivaAvanzamento As Boolean = False

        ''' <summary>
        ''' Empty name means no PrintDocument. Because _docToPrint is declared WithEvents, each new
        ''' PrintDocument assigned here is automatically wired to _docToPrint_PrintPage and the
        ''' previous one is unwired.
        ''' </summary>
        Public Property NOME_STAMPANTE() As String
            Get
                Return If(IsNothing(_docToPrint), "", _docToPrint.PrinterSettings.PrinterName)
            End Get

            Set(ByVal value As String)
                Try
                    If value <> "" Then
                        _docToPrint = New PrintDocument()
                        _docToPrint.PrinterSettings.PrinterName = value
                    Else
                        _docToPrint = Nothing
                    End If

                Catch ex As Exception
                    Throw ex
                End Try
            End Set
        End Property

        Private WithEvents _docToPrint As PrintDocument


#End Region


#Region "metodi di implementazione oggetto grafico"


        ''' <summary>
        ''' Stores the defaults used by the ADD_ overloads and creates the PrintDocument only for a
        ''' non-empty printer name. With an empty name, STAMPA does nothing and
        ''' LarghezzaFoglioStampante returns 0.
        ''' </summary>
        Public Sub New(ByVal sfondoFoglio As Color, ByVal larghezzaFoglio As Decimal, ByVal defaultFont As Font, ByVal defaultAllineamento As StringAlignment, ByVal defaultColore As Brush, ByVal defaultColoreGrafica As Pen, ByVal nomeStampanteSistema As String)
            Try
                _matGraphicsObj = Nothing
                _sfondoFoglio = sfondoFoglio
                _larghezzaFoglio = larghezzaFoglio

                _defaultFont = defaultFont
                _defaultAllineamento = defaultAllineamento
                _defaultColore = defaultColore
                _defaultColoreGrafica = defaultColoreGrafica

                If nomeStampanteSistema <> "" Then
                    _docToPrint = New PrintDocument()
                    _docToPrint.PrinterSettings.PrinterName = nomeStampanteSistema
                Else
                    _docToPrint = Nothing
                End If

            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Every ADD_TESTO overload builds a TESTO entry and appends it; they differ only in which
        ''' of font, alignment, brush, cursor position and rectangle come from the arguments instead
        ''' of the defaults.
        ''' </summary>
        Public Sub ADD_TESTO(ByVal testo As String)
            Dim nuovoElemento As oggettoGrafico
            Try
                nuovoElemento = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0), _larghezzaFoglio, testo, _defaultFont, New Rectangle(0, 0, 0, 0), _defaultAllineamento, _defaultColore, _defaultColoreGrafica)
                AggiungiElementoMatriceOggetti(_matGraphicsObj, nuovoElemento)
            Catch ex As Exception
                Throw ex
            End Try

        End Sub

        ''' <summary>
        ''' Creates a new Font from the default font's name and size with the given style, so
        ''' DEFAULT_FONT must not be Nothing here.
        ''' </summary>
        Public Sub ADD_TESTO(ByVal testo As String, ByVal stile As FontStyle)
            Dim nuovoElemento As oggettoGrafico
            Try
                nuovoElemento = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0), _larghezzaFoglio, testo, New Font(_defaultFont.Name, _defaultFont.Size, stile), New Rectangle(0, 0, 0, 0), _defaultAllineamento, _defaultColore, _defaultColoreGrafica)
                AggiungiElementoMatriceOggetti(_matGraphicsObj, nuovoElemento)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO(ByVal testo As String, ByVal stile As FontStyle, ByVal allineamento As StringAlignment)
            Dim nuovoElemento As oggettoGrafico
            Try
                nuovoElemento = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0), _larghezzaFoglio, testo, New Font(_defaultFont.Name, _defaultFont.Size, stile), New Rectangle(0, 0, 0, 0), allineamento, _defaultColore, _defaultColoreGrafica)
                AggiungiElementoMatriceOggetti(_matGraphicsObj, nuovoElemento)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO(ByVal testo As String, ByVal font As Font)
            Dim nuovoElemento As oggettoGrafico
            Try
                nuovoElemento = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0), _larghezzaFoglio, testo, font, New Rectangle(0, 0, 0, 0), _defaultAllineamento, _defaultColore, _defaultColoreGrafica)
                AggiungiElementoMatriceOggetti(_matGraphicsObj, nuovoElemento)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO(ByVal testo As String, ByVal allineamento As StringAlignment)
            Dim nuovoElemento As oggettoGrafico
            Try
                nuovoElemento = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0), _larghezzaFoglio, testo, _defaultFont, New Rectangle(0, 0, 0, 0), allineamento, _defaultColore, _defaultColoreGrafica)
                AggiungiElementoMatriceOggetti(_matGraphicsObj, nuovoElemento)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO(ByVal testo As String, ByVal font As Font, ByVal allineamento As StringAlignment)
            Dim nuovoElemento As oggettoGrafico
            Try
                nuovoElemento = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0), _larghezzaFoglio, testo, font, New Rectangle(0, 0, 0, 0), allineamento, _defaultColore, _defaultColoreGrafica)
                AggiungiElementoMatriceOggetti(_matGraphicsObj, nuovoElemento)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO(ByVal testo As String, ByVal font As Font, ByVal allineamento As StringAlignment, ByVal colore As Brush)
            Dim nuovoElemento As oggettoGrafico
            Try
                nuovoElemento = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0), _larghezzaFoglio, testo, font, New Rectangle(0, 0, 0, 0), allineamento, colore, _defaultColoreGrafica)
                AggiungiElementoMatriceOggetti(_matGraphicsObj, nuovoElemento)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' The overloads taking posizioneCursore set impostaCursore to True and store the given
        ''' point; the others store (0,0) with the flag False.
        ''' </summary>
        Public Sub ADD_TESTO(ByVal testo As String, ByVal font As Font, ByVal allineamento As StringAlignment, ByVal colore As Brush, ByVal posizioneCursore As Point)
            Dim nuovoElemento As oggettoGrafico
            Try
                nuovoElemento = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, True, False, posizioneCursore, _larghezzaFoglio, testo, font, New Rectangle(0, 0, 0, 0), allineamento, colore, _defaultColoreGrafica)
                AggiungiElementoMatriceOggetti(_matGraphicsObj, nuovoElemento)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO(ByVal testo As String, ByVal font As Font, ByVal allineamento As StringAlignment, ByVal colore As Brush, ByVal rettangoloTesto As Rectangle)
            Dim nuovoElemento As oggettoGrafico
            Try
                nuovoElemento = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0), _larghezzaFoglio, testo, font, rettangoloTesto, allineamento, colore, _defaultColoreGrafica)
                AggiungiElementoMatriceOggetti(_matGraphicsObj, nuovoElemento)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO(ByVal testo As String, ByVal font As Font, ByVal allineamento As StringAlignment, ByVal colore As Brush, ByVal posizioneCursore As Point, ByVal rettangoloTesto As Rectangle)
            Dim nuovoElemento As oggettoGrafico
            Try
                nuovoElemento = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, True, False, posizioneCursore, _larghezzaFoglio, testo, font, rettangoloTesto, allineamento, colore, _defaultColoreGrafica)
                AggiungiElementoMatriceOggetti(_matGraphicsObj, nuovoElemento)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' The ADD_TESTO_DA overloads differ from ADD_TESTO only by setting disattivaAvanzamento to
        ''' True.
        ''' </summary>
        Public Sub ADD_TESTO_DA(ByVal testo As String)
            Dim nuovoElemento As oggettoGrafico
            Try
                nuovoElemento = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, True, New Point(0, 0), _larghezzaFoglio, testo, _defaultFont, New Rectangle(0, 0, 0, 0), _defaultAllineamento, _defaultColore, _defaultColoreGrafica)
                AggiungiElementoMatriceOggetti(_matGraphicsObj, nuovoElemento)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO_DA(ByVal testo As String, ByVal font As Font)
            Dim nuovoElemento As oggettoGrafico
            Try
                nuovoElemento = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, True, New Point(0, 0), _larghezzaFoglio, testo, font, New Rectangle(0, 0, 0, 0), _defaultAllineamento, _defaultColore, _defaultColoreGrafica)
                AggiungiElementoMatriceOggetti(_matGraphicsObj, nuovoElemento)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub


        Public Sub ADD_TESTO_DA(ByVal testo As String, ByVal font As Font, ByVal allineamento As StringAlignment, ByVal colore As Brush, ByVal posizioneCursore As Point, ByVal rettangoloTesto As Rectangle)
            Dim nuovoElemento As oggettoGrafico
            Try
                nuovoElemento = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, True, True, posizioneCursore, _larghezzaFoglio, testo, font, rettangoloTesto, allineamento, colore, _defaultColoreGrafica)
                AggiungiElementoMatriceOggetti(_matGraphicsObj, nuovoElemento)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO_DA(ByVal testo As String, ByVal font As Font, ByVal allineamento As StringAlignment)
            Dim nuovoElemento As oggettoGrafico
            Try
                nuovoElemento = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, True, New Point(0, 0), _larghezzaFoglio, testo, font, New Rectangle(0, 0, 0, 0), allineamento, _defaultColore, _defaultColoreGrafica)
                AggiungiElementoMatriceOggetti(_matGraphicsObj, nuovoElemento)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Stores the given width in the entry, not the page width, leaving _larghezzaFoglio
        ''' unchanged for later entries.
        ''' </summary>
        Public Sub ADD_TESTO_LA(ByVal testo As String, ByVal larghezzaFoglio As Decimal)
            Dim nuovoElemento As oggettoGrafico
            Try
                nuovoElemento = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0), larghezzaFoglio, testo, _defaultFont, New Rectangle(0, 0, 0, 0), _defaultAllineamento, _defaultColore, _defaultColoreGrafica)
                AggiungiElementoMatriceOggetti(_matGraphicsObj, nuovoElemento)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO_LA(ByVal testo As String, ByVal font As Font, ByVal allineamento As StringAlignment, ByVal larghezzaFoglio As Decimal)
            Dim nuovoElemento As oggettoGrafico
            Try
                nuovoElemento = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0), larghezzaFoglio, testo, font, New Rectangle(0, 0, 0, 0), allineamento, _defaultColore, _defaultColoreGrafica)
                AggiungiElementoMatriceOggetti(_matGraphicsObj, nuovoElemento)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Queues a LINEA_SEPARATRICE entry with empty text and the current defaults.
        ''' </summary>
        Public Sub ADD_LINEA_SEPARATRICE()
            Dim nuovoElemento As oggettoGrafico
            Try
                nuovoElemento = GetOggettoGraficoFormattato(TipiOggetto.LINEA_SEPARATRICE, True, False, False, New Point(0, 0), _larghezzaFoglio, "", _defaultFont, New Rectangle(0, 0, 0, 0), _defaultAllineamento, _defaultColore, _defaultColoreGrafica)
                AggiungiElementoMatriceOggetti(_matGraphicsObj, nuovoElemento)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Empties the page; a following STAMPA prints nothing until a new entry is added.
        ''' </summary>
        Public Sub CLEAR()
            Try
                _matGraphicsObj = Nothing
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

#End Region


#Region "Methods Private"

        ''' <summary>
        ''' Copies each argument into a new structure, which as a value type is returned by copy, so
        ''' later changes to the caller's variables do not reach the queued entry.
        ''' </summary>
        Private Shared Function GetOggettoGraficoFormattato(ByVal tipoOggetto As TipiOggetto, ByVal attivo As Boolean, ByVal impostaCursore As Boolean, ByVal disattivaAvanzamento As Boolean, ByVal posizioneCursore As Point, ByVal larghezzaFoglio As Decimal, ByVal stringaTesto As String, ByVal fontTesto As Font, ByVal rettangoloTesto As Rectangle, ByVal allineamentoTesto As StringAlignment, ByVal pennelloTesto As Brush, ByVal pennaGrafica As Pen) As oggettoGrafico
            Dim oggettoGrafico As New oggettoGrafico()
            Try
                oggettoGrafico.tipoOggetto = tipoOggetto
                oggettoGrafico.attivo = attivo
                oggettoGrafico.impostaCursore = impostaCursore
                oggettoGrafico.disattivaAvanzamento = disattivaAvanzamento
                oggettoGrafico.posizioneCursore = posizioneCursore
                oggettoGrafico.larghezzaFoglio = larghezzaFoglio
                oggettoGrafico.stringaTesto = stringaTesto
                oggettoGrafico.fontTesto = fontTesto
                oggettoGrafico.rettangoloTesto = rettangoloTesto
                oggettoGrafico.allineamentoTesto = allineamentoTesto
                oggettoGrafico.pennelloTesto = pennelloTesto
                oggettoGrafico.pennaGrafica = pennaGrafica
            Catch ex As Exception
                Throw ex
            End Try
            Return oggettoGrafico
        End Function

        ''' <summary>
        ''' The array is ByRef because ReDim Preserve allocates a new array, and the caller's field
        ''' must receive it.
        ''' </summary>
        Private Shared Sub AggiungiElementoMatriceOggetti(ByRef matriceOggetti() As oggettoGrafico, ByRef elemento As oggettoGrafico)
            Try
                Dim dim1 As Integer = 0
                If Not IsNothing(matriceOggetti) Then dim1 = UBound(matriceOggetti) + 1

                ' Grows the array by exactly one slot per call, copying all earlier entries each
                ' time. Example: Nothing becomes one slot at index 0, and an array with UBound 2
                ' becomes four slots with the new entry at index 3.
                ReDim Preserve matriceOggetti(dim1)
                matriceOggetti(UBound(matriceOggetti)) = elemento
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Walks PrinterSettings.InstalledPrinters and returns True at the first name equal to
        ''' nomeStampante by ordinal, case-sensitive string comparison; an empty name matches no
        ''' installed printer.
        ''' </summary>
        Public Shared Function StampantePresente(ByVal nomeStampante As String) As Boolean
            StampantePresente = False
            Dim coll As PrinterSettings.StringCollection
            Try
                coll = PrinterSettings.InstalledPrinters
                For c As Integer = 0 To coll.Count - 1
                    If coll.Item(c).ToString = nomeStampante Then
                        StampantePresente = True
                        Exit For
                    End If
                Next
                coll = Nothing
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Returns the default paper width from the printer's page settings, which PaperSize
        ''' reports in hundredths of an inch, or 0 when no printer name was given.
        ''' </summary>
        Public Function LarghezzaFoglioStampante() As Decimal
            LarghezzaFoglioStampante = 0D
            Try
                If Not IsNothing(_docToPrint) Then
                    LarghezzaFoglioStampante = New Decimal(_docToPrint.DefaultPageSettings.PaperSize.Width)
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Prints only when a printer is set and at least one entry is queued. The entries stay
        ''' queued afterwards, and COM_CLOSE discards the whole object instead.
        ''' </summary>
        Public Sub STAMPA()
            Try
                If Not IsNothing(_docToPrint) Then
                    If Not IsNothing(_matGraphicsObj) Then
                        _docToPrint.Print()
                    End If
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

#End Region


#Region "Events Private"

        ''' <summary>
        ''' Raised by PrintDocument.Print for each page. HasMorePages keeps its default of False, so
        ''' each Print call produces a single page.
        ''' </summary>
        Private Sub _docToPrint_PrintPage(ByVal sender As Object, ByVal e As Drawing.Printing.PrintPageEventArgs) Handles _docToPrint.PrintPage
            Try
                ' Hands the page's Graphics to ANTEPRIMA_STAMPA with the arguments 1 and False,
                ' and rethrows any error it raises.
                ANTEPRIMA_STAMPA(1, sender, e.Graphics, False)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

#End Region

    End Class

#End Region

End Class
