' Turns sales and documents into plain-text command files, one file per document, written into the
' folder held in _PERCORSO. SET_CLASS must run first: it stores the receipt total, the payments,
' the tax IDs, the display size and the extra lines, and works out the change. Each *_OPEN method
' calls COM_OPEN, which creates the next free Scontrino_NNN.txt. The ADD methods then append "="
' command lines, and the matching CLOSE writes totals and payments and closes the file through
' COM_CLOSE. COM_CTRL waits for the last file written to disappear from the folder. Printed rows
' are padded or cut to 32 characters and wrapped as ="/(text).
Option Explicit On
Imports ElriTor.GestioneMatematica

Public Class NEW_RCH_SWING
    Implements InterfacciaGenerale
    ''' <summary>
    ''' The one writer shared by every method, so only one document file is open at a time; methods
    ''' that do not call COM_OPEN write into whichever file is currently open.
    ''' </summary>
    Private ListaComandi As System.IO.StreamWriter
    ''' <summary>
    ''' Name of the last file COM_OPEN created, shared with COM_CTRL; the initial value is what
    ''' COM_CTRL checks before any file is opened.
    ''' </summary>
    Private NOME_FILE As String = "Scontrino_001.txt"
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
    Private _TABSCOPARLANTE As DataTable = Nothing
    Private _RESIDUOBP As Decimal = 0
    Private _DESCRESIDUOBP As String = ""
    ''' <summary>
    ''' Change owed to the customer, set only by SET_CLASS and never negative; NFIS_CLOSE and
    ''' DISP_LOADTOTRES print it.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copies every argument into its field, so later calls on this instance use these values until
    ''' SET_CLASS is called again.
    ''' </summary>
    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, ByVal TOTALESCONTRINO As Decimal, ByVal PAGTICKET As Decimal, ByVal PAGCREDITO As Decimal, ByVal PAGCONTANTE As Decimal, ByVal RESTOTICKET As Decimal, ByVal SCONTRINOFINALE As Boolean, ByVal MISURATORE As String, ByVal NONFISCALE As Boolean, ByVal BAUD As Integer, ByVal PARITA As String, ByVal DATO As Integer, ByVal BITSTOP As Integer, ByVal PORTA As Integer, ByVal FLUSSO As Integer, ByVal PERCORSO As String, ByVal RULLO As Integer, ByVal DISPLAYSIZE As Integer, ByVal DISPLAYRIGHE As Integer, ByVal PARTITAIVA As String, ByVal CODICEFISCALE As String, ByVal TABSCOPARLANTE As System.Data.DataTable, ByVal RESIDUOBP As Decimal, ByVal DESCRESIDUOBP As String) Implements InterfacciaGenerale.SET_CLASS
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
            ' Change is the sum of all payments minus the total. For example, 5.00 credit plus
            ' 20.00 cash on 22.50 gives 2.50; paying only 15.00 gives -7.50, which the next line
            ' turns into 0.
            _RESTOCALCOLATO = (_PAGCREDITO + _PAGTICKET + _PAGCONTANTE) - _TOTALESCONTRINO
            If _RESTOCALCOLATO < 0 Then _RESTOCALCOLATO = 0

        Catch ex As Exception : Throw ex
        End Try
    End Sub
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        Dim codiceErrore As Integer = 0
        Try
            Dim t1 As Date = Now
            Dim found As Boolean = False
            ' This waits up to 20 seconds for the last file written by COM_OPEN to disappear,
            ' checking repeatedly with no pause. It returns 0 when the file is gone and 200
            ' when it is still there. Before any COM_OPEN it checks Scontrino_001.txt.
            While DateDiff(DateInterval.Second, t1, Now) < 20
                If Not System.IO.File.Exists(_PERCORSO & NOME_FILE) Then
                    found = True
                    Exit While
                End If
            End While
            If Not found Then
                codiceErrore = 200
            End If
        Catch ex As Exception : Throw ex
        End Try
        Return codiceErrore
    End Function
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try
            ' Numbering always restarts at 001 and takes the first number with no existing file,
            ' so a file that has been removed from the folder frees its number. Past 999 the "000"
            ' format simply grows to four digits.
            Dim x As Int32 = 1
            NOME_FILE = "Scontrino_" & Format(x, "000") & ".txt"
            While System.IO.File.Exists(_PERCORSO & NOME_FILE)
                x += 1
                NOME_FILE = "Scontrino_" & Format(x, "000") & ".txt"
            End While
            ' Closes any writer still open from an earlier document before its reference is
            ' replaced by the new file.
            If ListaComandi IsNot Nothing Then ListaComandi.Close()
            ' The append flag has no effect on content here, because the loop above guarantees the
            ' file does not exist yet, so a new empty file is created.
            ListaComandi = New System.IO.StreamWriter(_PERCORSO & NOME_FILE, True)
        Catch ex As Exception : Throw ex
        End Try
    End Sub
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            ' Throws a NullReferenceException, which is rethrown, if COM_OPEN never ran. The field
            ' still refers to the disposed writer afterwards, so any write before the next
            ' COM_OPEN fails.
            ListaComandi.Close()
            ListaComandi.Dispose()
        Catch ex As Exception : Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Starts a fiscal receipt in a new file and writes at most one customer ID row.
    ''' </summary>
    Public Sub FIS_OPEN() Implements InterfacciaGenerale.FIS_OPEN
        Try
            COM_OPEN()
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ' Only one ID is printed. The tax code (CFIS) appears only when there is no partita
            ' IVA, and when both are set only the PIVA row is written.
            If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Then
                If _PARTITAIVA = "" Then
                    ListaComandi.WriteLine("=""/(CFIS: " & _CODICEFISCALE & ")")
                Else
                    If _CODICEFISCALE = "" Then
                        ListaComandi.WriteLine("=""/(PIVA: " & _PARTITAIVA & ")")
                    Else
                        ListaComandi.WriteLine("=""/(PIVA: " & _PARTITAIVA & ")")
                    End If
                End If
            End If
        Catch ex As Exception : Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Writes one fiscal item line: department, price as digits without a separator, quantity and
    ''' description. The other arguments do not affect the output.
    ''' </summary>
    Public Sub FIS_ADDART(ByVal reparto As Int32, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        Try
            If quantita = 1 Then
                ListaComandi.WriteLine("=R" & reparto.ToString & "/$" & uniformaValoreGlobe(prezzo) & "/*1/(" & descrizione & ")")
            Else
                ' Decimal.ToString follows the current culture, so a decimal comma is turned into
                ' a dot; 1.5 written as "1,5" becomes "*1.5".
                ListaComandi.WriteLine("=R" & reparto.ToString & "/$" & uniformaValoreGlobe(prezzo) & "/*" & Replace(quantita.ToString, ",", ".") & "/(" & descrizione & ")")
            End If
        Catch ex As Exception : Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' A negative variation becomes a "=V" line with the sign dropped, a positive one becomes
    ''' "=V+", and zero writes nothing. When the variation applies to the total, "=S" is written
    ''' first.
    ''' </summary>
    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Int32 = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        Try
            If variazione < 0 Then
                If suTotale Then ListaComandi.WriteLine("=S")
                ListaComandi.WriteLine("=V/*" & uniformaValoreGlobe(-variazione))
            Else
                If variazione > 0 Then
                    If suTotale Then ListaComandi.WriteLine("=S")
                    ListaComandi.WriteLine("=V+/*" & uniformaValoreGlobe(variazione))
                End If
            End If
        Catch ex As Exception : Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Writes one payment line for each non-zero amount stored by SET_CLASS, in the order ticket,
    ''' credit, cash, and then closes the file. With every payment at zero only the file is closed.
    ''' </summary>
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Int32) Implements InterfacciaGenerale.FIS_CLOSE
        Try
            If _PAGTICKET > 0 Then ListaComandi.WriteLine("=T4/$" & uniformaValoreGlobe(_PAGTICKET))
            If _PAGCREDITO > 0 Then ListaComandi.WriteLine("=T2/$" & uniformaValoreGlobe(_PAGCREDITO))
            ' In a single-line If the statement after the colon is also conditional, so the empty
            ' line is written only when a cash payment exists.
            If _PAGCONTANTE > 0 Then ListaComandi.WriteLine("=T1/$" & uniformaValoreGlobe(_PAGCONTANTE)) : ListaComandi.WriteLine("")
            COM_CLOSE()
        Catch ex As Exception : Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Starts an invoice in a new file: a fixed header, the recipient block and the column titles,
    ''' each as a 32-column row.
    ''' </summary>
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        Dim dataCorrente As String
        ' Assigning the midnight Date to a String uses the current culture's date format; because
        ' the time part is midnight, only the date is shown.
        dataCorrente = Now.Date
        Try
            COM_OPEN()
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=o")
            ' The partita IVA is preferred, and the codice fiscale is used only when the partita
            ' IVA is empty.
            Dim idFiscale As String = partitaIva
            If idFiscale = "" Then idFiscale = codiceFiscale
            ListaComandi.WriteLine("=""/(" & UniformaStringa("FATTURA", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("NUMERO : " & numeroFattura, 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("DEL :    " & dataCorrente, 32, True) & ")")

            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("DESTINATARIO :", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa(Trim(denominazione), 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa(Trim(indirizzo), 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa(Trim(cap), 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa(Trim(idFiscale), 32, True) & ")")

            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("DESCRIZIONE DEI BENI E SERVIZI", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("------------------------------", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ' Written without UniformaStringa: 28 spaces plus EURO already fill the 32 columns,
            ' which puts the heading over the right-aligned amounts.
            ListaComandi.WriteLine("=""/(                            EURO" & ")")

        Catch ex As Exception : Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Each item takes two rows: "quantity X unit price", then the description in 22 columns
    ''' followed by the line amount right-aligned in 10. For example, 2 at 3.50 with an amount of 7
    ''' gives a second row ending in "      7.00", with the current culture's decimal separator.
    ''' </summary>
    Public Sub DOC_ADDART(ByVal reparto As Int32, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Dim riga As String
        Try
            riga = UniformaStringa(quantita.ToString & " X " & stdRND(prezzo).ToString, 32, True)
            ListaComandi.WriteLine("=""/(" & riga & ")")
            riga = UniformaStringa(descrizione, 22, True) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
            ListaComandi.WriteLine("=""/(" & riga & ")")
        Catch ex As Exception : Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the sign in the printed amount, so a discount shows as negative, and zero prints
    ''' nothing.
    ''' </summary>
    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Int32 = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Dim riga As String
        Try
            If variazione < 0 Then
                Dim descr As String
                If suTotale Then descr = "Sconto su totale" Else descr = "Sconto"
                riga = UniformaStringa(descr, 22, True) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("=""/(" & riga & ")")
            Else
                If variazione > 0 Then
                    Dim descr As String
                    ' "Maggiorazione su totale" is 23 characters, so cutting it to 22 leaves
                    ' "Maggiorazione su total". In contrast, "Sconto su totale" (16) is padded,
                    ' and UniformaStringa rewrites it as "Sconto su TOT.  ".
                    If suTotale Then descr = "Maggiorazione su totale" Else descr = "Maggiorazione"
                    riga = UniformaStringa(descr, 22, True) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                    ListaComandi.WriteLine("=""/(" & riga & ")")
                End If
            End If
        Catch ex As Exception : Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Finishes the invoice with the extra rows, the total, and the date and time, then closes the
    ''' file.
    ''' </summary>
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Dim riga As String
        Dim dataCorrente As String
        Dim oraCorrente As String
        dataCorrente = Now.Date
        ' The time is built by hand as HH:mm with two digits each, for example 09:05.
        oraCorrente = Now.Hour.ToString("00") & ":" & Now.Minute.ToString("00")
        Try
            ' The 40 dashes are cut to 32 by UniformaStringa.
            ListaComandi.WriteLine("=""/(" & UniformaStringa("----------------------------------------", 32, True) & ")")

            ' Select() with no filter returns every row of the table given to SET_CLASS, and each
            ' row must have a RIGA column. A table passed as Nothing makes this line throw.
            Dim indxRows2() As DataRow = _TABSCOPARLANTE.Select()
            If indxRows2.Length > 0 Then
                For Each g1 As DataRow In indxRows2
                    ListaComandi.WriteLine("=""/(" & UniformaStringa(CType(g1("RIGA"), String), 32, True) & ")")
                Next
            End If

            riga = UniformaStringa("TOTALE EURO", 22, True) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
            ListaComandi.WriteLine("=""/(" & riga & ")" & "/*2")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa(dataCorrente & "  " & oraCorrente, 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=o")
            COM_CLOSE()
        Catch ex As Exception : Throw ex

        End Try
    End Sub
    ''' <summary>
    ''' Starts a non-fiscal receipt in a new file with an empty row and a EURO heading row.
    ''' </summary>
    Public Sub NFIS_OPEN(Optional ByVal StampaIntestazione As Boolean = False) Implements InterfacciaGenerale.NFIS_OPEN
        Try
            COM_OPEN()
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=o")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("                              EURO", 32, True) & ")")
        Catch ex As Exception : Throw ex


        End Try
    End Sub
    ''' <summary>
    ''' Same two-row layout as DOC_ADDART: quantity and unit price, then the description and the
    ''' amount.
    ''' </summary>
    Public Sub NFIS_ADDART(ByVal reparto As Int32, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
        Dim riga As String
        Try
            riga = UniformaStringa(quantita.ToString & " X " & stdRND(prezzo).ToString, 32, True)
            ListaComandi.WriteLine("=""/(" & riga & ")")
            riga = UniformaStringa(descrizione, 22, True) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
            ListaComandi.WriteLine("=""/(" & riga & ")")
        Catch ex As Exception : Throw ex
        End Try


    End Sub
    ''' <summary>
    ''' Same wording and sign rules as DOC_ADDSCOMAG, including the cut "Maggiorazione su total"
    ''' label.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Int32 = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Dim riga As String
        Try
            If variazione < 0 Then
                Dim descr As String
                If suTotale Then descr = "Sconto su totale" Else descr = "Sconto"
                riga = UniformaStringa(descr, 22, True) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("=""/(" & riga & ")")
            Else
                If variazione > 0 Then
                    Dim descr As String
                    If suTotale Then descr = "Maggiorazione su totale" Else descr = "Maggiorazione"
                    riga = UniformaStringa(descr, 22, True) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                    ListaComandi.WriteLine("=""/(" & riga & ")")
                End If
            End If
        Catch ex As Exception : Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Closes a non-fiscal receipt with the total, the cash and change rows when change is owed,
    ''' and a farewell block, then closes the file.
    ''' </summary>
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Int32) Implements InterfacciaGenerale.NFIS_CLOSE
        Try
            Dim riga As String = ""
            riga = UniformaStringa("TOTALE EURO", 22, True) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
            ListaComandi.WriteLine("=""/(" & riga & ")" & "/*2")
            ' The change comes from SET_CLASS, so exact or short payment prints neither the
            ' CONTANTE row nor the RESTO row.
            If _RESTOCALCOLATO > 0 Then
                ' This line shows the cash received. For example, 10.00 ticket plus 10.00
                ' cash on a 17.30 total prints CONTANTE 10.00 and RESTO 2.70.
                riga = UniformaStringa("CONTANTE", 22, True) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_PAGCONTANTE), 10, False)
                ListaComandi.WriteLine("=""/(" & riga & ")")
                riga = UniformaStringa("RESTO", 22, True) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
                ListaComandi.WriteLine("=""/(" & riga & ")")
            End If
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa(" ***  ARRIVEDERCI E GRAZIE! *** ", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=o")
            COM_CLOSE()
        Catch ex As Exception : Throw ex


        End Try
    End Sub
    ''' <summary>
    ''' Prints a separate, self-contained slip in its own new file for the residual amount and its
    ''' description, both stored by SET_CLASS, and then closes it.
    ''' </summary>
    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try
            COM_OPEN()
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=o")
            With ListaComandi
                ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
                ListaComandi.WriteLine("=""/(" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32, True) & ")")
                ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
                ListaComandi.WriteLine("=""/(" & UniformaStringa(_DESCRESIDUOBP, 32, True) & ")")
                ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
                ' The trailing spaces are padded further to 32 columns, so only the left-aligned
                ' amount and EURO are visible.
                ListaComandi.WriteLine("=""/(" & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESIDUOBP) & " EURO       ", 32, True) & ")")
                ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
                ListaComandi.WriteLine("=""/(" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32, True) & ")")
            End With
            ListaComandi.WriteLine("=o")
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Opens no file. It writes only the start commands into the current writer, so COM_OPEN or
    ''' another *_OPEN must have run and the file must not be closed yet.
    ''' </summary>
    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Try
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=o")
        Catch ex As Exception : Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Writes one free text row, cut or padded to 32 columns. The header, tail and prospetto
    ''' methods send their rows through here.
    ''' </summary>
    Public Sub NFIS_FREEROW(ByVal stringa As String) Implements InterfacciaGenerale.NFIS_FREEROW
        Try
            Dim row As String = UniformaStringa(stringa, 32, True)
            ListaComandi.WriteLine("=""/(" & row & ")")
        Catch ex As Exception : Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Writes only the "=o" marker that pairs with NFIS_OPENDOC; the file stays open.
    ''' </summary>
    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try
            ListaComandi.WriteLine("=o")
        Catch ex As Exception : Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Starts a prospetto in a new file. Each line of the header text is centred and written as a
    ''' free row, followed by the EURO heading.
    ''' </summary>
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Try
            COM_OPEN()
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=o")
            ' Splitting on CR and then removing LF handles both CR and CRLF line ends: "A" CR LF
            ' "B" gives "A" and LF+"B", which becomes "B". An empty header still yields one blank
            ' row, and Nothing makes Split throw.
            Dim kk1() As String = intestazioneProspetto.Split(ControlChars.Cr)
            For kk As Integer = 0 To UBound(kk1)
                NFIS_FREEROW(CentraStringa(Replace(kk1(kk), ControlChars.Lf, ""), 32))
            Next
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("                              EURO", 32, True) & ")")
        Catch ex As Exception : Throw ex


        End Try
    End Sub
    ''' <summary>
    ''' Same two rows as NFIS_ADDART, but both amounts are formatted with stdFRM instead of Format.
    ''' </summary>
    Public Sub NFIS_ADDARTPROS(ByVal reparto As Int32, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Try
            Dim riga As String = UniformaStringa(quantita.ToString & " X " & stdFRM(prezzo), 32, True)
            NFIS_FREEROW(riga)
            riga = UniformaStringa(descrizione, 22, True) & UniformaStringa(stdFRM(prezzoPerQuantita), 10, False)
            NFIS_FREEROW(riga)
        Catch ex As Exception : Throw ex
        End Try
    End Sub
    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Int32 = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Try
            If variazione < 0 Then
                Dim descr As String
                If suTotale Then descr = "Sconto su totale" Else descr = "Sconto"
                Dim riga As String = UniformaStringa(descr, 22, True) & UniformaStringa(stdFRM(variazione), 10, False)
                NFIS_FREEROW(riga)
            Else
                If variazione > 0 Then
                    Dim descr As String
                    ' A shorter label than in the other variation methods, 21 characters, so it
                    ' fits the 22-column field without being cut.
                    If suTotale Then descr = "Maggiorazione su tot." Else descr = "Maggiorazione"
                    Dim riga As String = UniformaStringa(descr, 22, True) & UniformaStringa(stdFRM(variazione), 10, False)
                    NFIS_FREEROW(riga)
                End If
            End If
        Catch ex As Exception : Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Writes the total block and the centred tail lines of the prospetto, using the same CR/LF
    ''' splitting as NFIS_OPENPROS, and then closes the file.
    ''' </summary>
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Try
            Dim riga As String = ""
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ' The 40-dash separator is cut to 32 columns by NFIS_FREEROW.
            NFIS_FREEROW("----------------------------------------")
            riga = UniformaStringa("TOTALE", 22, True) & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
            NFIS_FREEROW(riga)
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            Dim kk1() As String = codaProspetto.Split(ControlChars.Cr)
            For kk As Integer = 0 To UBound(kk1)
                NFIS_FREEROW(CentraStringa(Replace(kk1(kk), ControlChars.Lf, ""), 32))
            Next
            ListaComandi.WriteLine("=o")
            COM_CLOSE()
        Catch ex As Exception : Throw ex


        End Try
    End Sub
    ''' <summary>
    ''' Starts a comanda in a new file with centred header lines, split on CR with LF removed,
    ''' followed by one empty row.
    ''' </summary>
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Try
            COM_OPEN()
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=o")

            Dim kk1() As String = intestazioneComanda.Split(ControlChars.Cr)
            For kk As Integer = 0 To UBound(kk1)
                NFIS_FREEROW(CentraStringa(Replace(kk1(kk), ControlChars.Lf, ""), 32))
            Next
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")

        Catch ex As Exception : Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' A comanda row shows only the description and " X quantity", right-aligned in 10 columns; no
    ''' prices are printed.
    ''' </summary>
    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Int32, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Try
            Dim riga As String = UniformaStringa(descrizione, 22, True) & UniformaStringa(" X " & stdFRM(quantita), 10, False)
            NFIS_FREEROW(riga)
        Catch ex As Exception : Throw ex
        End Try
    End Sub
    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Int32 = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA
    End Sub
    ''' <summary>
    ''' Adds two empty rows and the centred tail lines, then ends the comanda and closes the file.
    ''' </summary>
    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Try
            Dim riga As String = ""
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            Dim kk1() As String = codaComanda.Split(ControlChars.Cr)
            For kk As Integer = 0 To UBound(kk1)
                NFIS_FREEROW(CentraStringa(Replace(kk1(kk), ControlChars.Lf, ""), 32))
            Next
            ListaComandi.WriteLine("=o")
            COM_CLOSE()
        Catch ex As Exception : Throw ex


        End Try
    End Sub
    ''' <summary>
    ''' Pads or cuts the message to 40 characters and sends the two 20-character halves as the two
    ''' display lines. A 25-character message fills D1 with its first 20 characters and D2 with the
    ''' last 5 plus 15 spaces.
    ''' </summary>
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Try
            ' Because this goes through UniformaStringa, any "TOTALE" or "totale" in the message
            ' shows as "TOT.  ".
            Dim msg As String = UniformaStringa(messaggio, 40, True)
            ListaComandi.WriteLine("=D1/(" & Mid(msg, 1, 20) & ")")
            ListaComandi.WriteLine("=D2/(" & Mid(msg, 21, 20) & ")")
        Catch ex As Exception : Throw ex


        End Try
    End Sub
    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Try
            Dim r1 As String = ""
            Dim r2 As String = ""
            'costruisco la prima riga
            Dim lenRiga1 As Integer = Len(primaRiga)
            If lenRiga1 >= 20 Then
                r1 = Mid(primaRiga, 1, 20)
            Else
                r1 = primaRiga & Space(20 - Len(primaRiga))
            End If
            'costruisco la seconda riga
            Dim lenRiga2 As Integer = Len(secondaRiga)
            If lenRiga2 >= 20 Then
                r2 = Mid(secondaRiga, 1, 20)
            Else
                r2 = secondaRiga & Space(20 - Len(secondaRiga))
            End If
            DISP_LOAD(r1 & r2)
        Catch ex As Exception : Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Builds the 40-character total and change message only for a display width of 20. For any
    ''' other width the string stays empty, and DISP_LOAD writes two blank lines.
    ''' </summary>
    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Dim riga As String
        Try
            riga = ""
            Select Case _DISPLAYSIZE
                Case 20
                    ' Each half is a 10-character label plus a 10-column amount, which is 20
                    ' characters. After DISP_LOAD's replacement the first label reads "TOT.  :
                    ' ".
                    riga = "TOTALE:   " & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False) & _
                            "RESTO:    " & UniformaStringa(stdFRM(_RESTOCALCOLATO), 10, False)
            End Select
            DISP_LOAD(riga)
        Catch ex As Exception : Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Writes into the current writer without opening or closing a file. It differs from FUNZ_RPTZ
    ''' only in its second command.
    ''' </summary>
    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        Try
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C2")
            ListaComandi.WriteLine("=C10")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=K")
        Catch ex As Exception : Throw ex


        End Try
    End Sub
    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        Try
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C3")
            ListaComandi.WriteLine("=C10")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=K")
        Catch ex As Exception : Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Like the report functions, this appends to the file already open and leaves it open.
    ''' </summary>
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=C86")
        Catch ex As Exception : Throw ex
        End Try
    End Sub
    Public Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False) Implements InterfacciaGenerale.FUNZ_CUT
        Try

        Catch ex As Exception : Throw ex
        End Try
    End Sub
    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        Dim prox As String = ""

        Try

        Catch ex As Exception : Throw ex
        End Try

        Return prox
    End Function

#Region " Utilita "
    ''' <summary>
    ''' Left-aligns by default, or right-aligns when allSin is False, in exactly lun columns; longer
    ''' text is cut at lun. The TOTALE replacement is done after padding and swaps 6 characters for
    ''' 6, so the width is kept; it changes every row passed through here, descriptions included.
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim StrRit As String = ""
        Try
            If Len(str) >= lun Then
                StrRit = Mid(str, 1, lun)
            Else
                If allSin = True Then
                    StrRit = str & Space(lun - Len(str))
                Else
                    StrRit = Space(lun - Len(str)) & str
                End If
            End If
            StrRit = Replace(StrRit, "TOTALE", "TOT.  ")
            StrRit = Replace(StrRit, "totale", "TOT.  ")
        Catch ex As Exception : Throw ex
        End Try
        Return StrRit
    End Function
    ''' <summary>
    ''' Scans from start to the next CR or to the end of the text, and returns everything from
    ''' position 1, not from start, up to the character before that CR. It shortens stringaLavoro to
    ''' what follows. For "AB" CR "CD" from 1 it returns "AB" and leaves "CD"; called again it
    ''' returns "CD" and leaves "".
    ''' </summary>
    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String
        Do While Not (Mid(stringaLavoro, start, 1) = ControlChars.Cr) And start < Len(stringaLavoro)
            'spostiamoci al prossimo ritorno carrello o cmq alla fine della stringa
            start = start + 1
        Loop
        'teniamo presente che la substring va dall'inizio della riga da tagliare alla posizione antecedente il ritorno carrello trovato sopra
        If Mid(stringaLavoro, start, 1) = ControlChars.Cr Then
            substringLinea = Mid(stringaLavoro, 1, start - 1)
        Else
            substringLinea = Mid(stringaLavoro, 1, start)
        End If
        'la nuova stringaLavoro è quella costituita dalla parte successiva a dove ci siamo fermati fino alla sua (identica) lunghezza
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))
    End Function
    ''' <summary>
    ''' Text at or above lun is cut to lun, and empty text becomes lun spaces.
    ''' </summary>
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim StrRit As String = ""
        Try
            If Len(str) >= lun Then
                StrRit = Mid(str, 1, lun)
            Else
                If Len(str) = 0 Then
                    StrRit = Space(lun)
                Else
                    ' CInt rounds halves to even: 5 characters in 32 gives 27/2 = 13.5, which
                    ' becomes 14 leading spaces.
                    Dim strInCentro As Integer = CInt((lun - Len(str)) / 2)
                    StrRit = Space(strInCentro) & str
                    StrRit = StrRit & Space(lun - Len(str))
                End If
            End If
        Catch ex As Exception : Throw ex
        End Try
        Return StrRit
    End Function
    ''' <summary>
    ''' Removes up to blankToRemove spaces, moving left from position start, which is first clamped
    ''' to the text length. It works right to left because deleting at x does not shift the
    ''' characters before x. For example, "A  B C" from 6 removing 2 gives "A BC".
    ''' </summary>
    Private Function RemoveBlankFromRightToLeft(ByVal stringa As String, ByVal start As Integer, ByVal blankToRemove As Integer) As String
        If start > Len(stringa) Then start = Len(stringa)
        Dim x As Integer = start
        Dim workingstring As String = stringa
        While blankToRemove > 0 And x > 0
            If Mid(workingstring, x, 1) = " " Then
                workingstring = rimuoviCarattere(workingstring, x)
                blankToRemove = blankToRemove - 1
            End If
            x = x - 1
        End While
        Return workingstring
    End Function
    ''' <summary>
    ''' A position outside 1 to the length returns the text unchanged; otherwise the text before and
    ''' after the character is joined, so "ABCDE" at 3 gives "ABDE".
    ''' </summary>
    Private Function rimuoviCarattere(ByVal stringa As String, ByVal posizione As Integer) As String
        Dim strTmp As String = stringa
        Select Case posizione
            Case 1 To Len(stringa)
                If posizione = 1 Then
                    strTmp = Mid(stringa, 2, Len(stringa) - 1)
                Else
                    If posizione = Len(stringa) Then
                        strTmp = Mid(stringa, 1, Len(stringa) - 1)
                    Else
                        strTmp = Mid(stringa, 1, posizione - 1) & Mid(stringa, posizione + 1, Len(stringa) - posizione)
                    End If
                End If
        End Select
        Return strTmp
    End Function
    ''' <summary>
    ''' Formats to two decimals and then removes both comma and dot, so the result is the same digit
    ''' string whatever the culture's separator; 12.50 becomes "1250".
    ''' </summary>
    Private Function uniformaValoreGlobe(ByVal numero As Decimal) As String
        Return Replace(Replace(Format(stdRND(numero), "0.00"), ",", ""), ".", "")
    End Function
#End Region

End Class
