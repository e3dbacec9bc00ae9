' Turns the receipt, invoice, slip and display calls of InterfacciaGenerale into text commands for
' a Ditron register, appending them to a command file instead of driving a port directly.
' SET_CLASS first loads the amounts, tax IDs and paths. An opening method then opens the shared
' StreamWriter on _PERCORSO & NOME_FILE and writes a CLEAR / CHIAVE REG preamble. Add methods
' append sale, discount or free-text rows, and a closing method writes payment or footer rows and
' closes the writer. Several methods write through ListaComandi without opening it, so they depend
' on an earlier open. COM_CTRL reports readiness by waiting for that file to disappear.
Option Strict Off
Option Explicit On

Imports ElriTor.GestioneMatematica
Imports System.IO


''' <summary>
''' Each public method is bound through Implements to the InterfacciaGenerale member of the same
''' name, so callers can drive this class through that interface.
''' </summary>
Public Class NEW_DITRON
    Implements InterfacciaGenerale


    'Classe di gestione dei registratori Ditron

#Region "Variabili Private"

    'file comandi
    Dim ListaComandi As StreamWriter
    ''' <summary>
    ''' Joined to _PERCORSO by plain concatenation with no separator added. For example, "C:\Cassa\"
    ''' gives "C:\Cassa\Scontrino_DITRON.txt", so the folder path needs its trailing backslash.
    ''' </summary>
    Dim NOME_FILE As String = "Scontrino_DITRON.txt"

    'dichiarazione varibili
    Private _VARIAZIONESUTOT As Decimal = 0
    ''' <summary>
    ''' Receipt total. It is printed in the TOTALE rows and shown on the display, and it is
    ''' subtracted from the payments to get _RESTOCALCOLATO.
    ''' </summary>
    Private _TOTALESCONTRINO As Decimal = 0
    ''' <summary>
    ''' The three payment fields (ticket, credit, cash) each produce a CHIUS closing line in
    ''' FIS_CLOSE and DOC_CLOSE only when they are greater than zero.
    ''' </summary>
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
    ''' Folder of the command file. COM_OPEN and COM_CTRL both build the full path from it.
    ''' </summary>
    Private _PERCORSO As String = ""
    Private _RULLO As Integer = 0
    Private _DISPLAYSIZE As Integer = 0
    Private _DISPLAYRIGHE As Integer = 0

    ''' <summary>
    ''' Tax IDs that decide which courtesy rows FIS_CLOSE prints. An empty string counts as "not
    ''' given".
    ''' </summary>
    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""
    'Uso interno
    Private _TABSCOPARLANTE As DataTable = Nothing
    ''' <summary>
    ''' Residual meal-voucher amount and its label, printed only by NFIS_RESBP.
    ''' </summary>
    Private _RESIDUOBP As Decimal = 0
    Private _DESCRESIDUOBP As String = ""
    ''' <summary>
    ''' Change owed to the customer. SET_CLASS derives it and never lets it fall below zero.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0


#End Region

    ''' <summary>
    ''' Replaces all stored state in one call and opens no file. Call it before any closing or
    ''' display method, because those methods read the amounts it stores rather than taking them as
    ''' parameters.
    ''' </summary>
    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, _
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

            ' Change is everything paid minus the total. For example, credit 0 + ticket 5.00 +
            ' cash 20.00 − total 22.50 gives 2.50.
            _RESTOCALCOLATO = (_PAGCREDITO + _PAGTICKET + _PAGCONTANTE) - _TOTALESCONTRINO
            ' Underpayment clamps to 0, e.g. 15.00 paid against 22.50. NFIS_CLOSE then skips the
            ' CONTANTE/RESTO rows and DISP_LOADTOTRES shows a change of 0.
            If _RESTOCALCOLATO < 0 Then
                _RESTOCALCOLATO = 0
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#Region "Funzioni utility"

#Region "Gestione Comandi"

    ''' <summary>
    ''' Spins for up to 5 seconds, checking on every pass whether the command file still exists. It
    ''' returns 0 as soon as the file is gone and 60 if the file is still there when time runs out.
    ''' If the file does not exist at entry, it returns 0 at once.
    ''' </summary>
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        'ritorna  
        'VALORE=0  => PORTA CONNESSA E PRONTA
        'VALORE<>0 => PORTA NON PRONTA
        Dim VALORE As Integer = 0
        Dim DATAOPERAZIONE As DateTime
        Dim fileRimosso As Boolean


        DATAOPERAZIONE = Now
        fileRimosso = False
        Try
            While DateDiff(DateInterval.Second, DATAOPERAZIONE, Now) < 5

                If Not File.Exists(_PERCORSO & NOME_FILE) Then
                    fileRimosso = True
                    Exit While
                End If

            End While
            ' With Option Strict Off, the Object that IIf returns is converted implicitly to
            ' Integer.
            VALORE = IIf(fileRimosso, 0, 60)


        Catch ex As Exception
            Throw ex
        End Try

        Return VALORE
    End Function

    ''' <summary>
    ''' Any earlier writer is closed first so that its handle is released before the file is
    ''' reopened. The True argument opens in append mode, so commands still in the file from an
    ''' earlier run stay ahead of the new ones.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try
            If ListaComandi IsNot Nothing Then ListaComandi.Close()
            ListaComandi = New StreamWriter(_PERCORSO & NOME_FILE, True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Closing flushes the buffered lines to disk, so nothing reaches the file until this runs. It
    ''' requires an earlier COM_OPEN, otherwise ListaComandi is Nothing and the exception is
    ''' rethrown.
    ''' </summary>
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            ListaComandi.Close()
            ListaComandi.Dispose()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


#End Region

#End Region

#Region "Funzioni FISCALI"

    ''' <summary>
    ''' Starts a fiscal receipt: opens the writer and writes the reset preamble. FIS_ADDART,
    ''' FIS_ADDSCOMAG and FIS_CLOSE then write through the same writer.
    ''' </summary>
    Public Sub FIS_OPEN() Implements InterfacciaGenerale.FIS_OPEN
        Try
            COM_OPEN()

            ListaComandi.WriteLine("; Simula la pressione del tasto C (Clear) e conferma l'assetto REGistrazione")
            ListaComandi.WriteLine("CLEAR")
            ListaComandi.WriteLine("CHIAVE REG")
            ListaComandi.WriteLine("")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes one VEND sale line on the given department. The price goes through stdFRM, and any
    ''' comma in the text is turned into a dot for the register syntax.
    ''' </summary>
    Public Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        Try
            ' The description sits inside single quotes in the command, so apostrophes become
            ' spaces to keep the quoted field from ending early.
            descrizione = Replace(descrizione, "'", " ")
            ' A quantity of exactly 1 leaves out the QTY parameter. Any other value, fractional
            ' ones included, takes the second branch.
            If quantita = 1 Then
                ListaComandi.WriteLine("; Vendita su reparto articolo avente quantità 1")
                ListaComandi.WriteLine("VEND REP=" & reparto.ToString & ",PREZZO=" & Replace(stdFRM(prezzo), ",", ".") & ",DES='" & descrizione & "'")
                ListaComandi.WriteLine("")
            Else
                ListaComandi.WriteLine("; Vendita su reparto articolo avente quantità diversa da 1")
                ' Quantity uses the Decimal's own ToString, so under a comma-decimal culture 2,5
                ' becomes "QTY=2.5".
                ListaComandi.WriteLine("VEND REP=" & reparto.ToString & ",QTY=" & Replace(quantita.ToString, ",", ".") & ",PREZZO=" & Replace(stdFRM(prezzo), ",", ".") & ",DES='" & descrizione & "'")
                ListaComandi.WriteLine("")
            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The sign of variazione picks the command. Negative values write a SCONTO discount using the
    ''' absolute value, positive values write an INP NUM surcharge, and zero writes nothing.
    ''' </summary>
    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, _
                            ByVal suTotale As Boolean, _
                            Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG

        Try
            If variazione < 0 Then
                If suTotale Then
                    ListaComandi.WriteLine("; Sconto assoluto su totale")
                    ' The total discount is formatted with two decimals and flagged SUBTOT. For
                    ' example, −1.5 gives "SCONTO VAL=1.50,DESCR='SCONTO TOT',SUBTOT".
                    ListaComandi.WriteLine("SCONTO VAL=" & Replace(Format(-variazione, "0.00"), ",", ".") & ",DESCR='SCONTO TOT',SUBTOT")
                    ListaComandi.WriteLine("")
                Else
                    ListaComandi.WriteLine("; Sconto assoluto su singolo")
                    ' The single-item discount uses plain ToString instead of Format, so the
                    ' digits follow the Decimal's stored scale. For example, −1.5 gives "VAL=1.5"
                    ' and −1.50 gives "VAL=1.50".
                    ListaComandi.WriteLine("SCONTO VAL=" & Replace((-variazione).ToString, ",", ".") & ",DESCR='SCONTO SIN'")
                    ListaComandi.WriteLine("")
                End If
            ElseIf variazione > 0 Then
                If suTotale Then
                    ListaComandi.WriteLine("; Maggiorazione assoluta su totale")
                    ' A total surcharge is preceded by SUBT, while the single-item surcharge
                    ' writes only the INP NUM line with terminator 34.
                    ListaComandi.WriteLine("SUBT")
                    ListaComandi.WriteLine("INP NUM=" & Replace(Format(variazione, "0.00"), ",", ".") & ",TERM=34")
                    ListaComandi.WriteLine("")
                Else
                    ListaComandi.WriteLine("; Maggiorazione assoluta su singolo")
                    ListaComandi.WriteLine("INP NUM=" & Replace(variazione.ToString, ",", ".") & ",TERM=34")
                    ListaComandi.WriteLine("")
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends the fiscal receipt. It writes at most one CORT courtesy command, then the payment
    ''' closings, then closes the writer, which flushes the whole receipt to the file.
    ''' </summary>
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.FIS_CLOSE


        Try

            ' Courtesy rows: with only the fiscal code set, R1 holds CFIS; with only the VAT
            ' number set, R1 holds PIVA; with both set, R1 holds PIVA and R2 holds CFIS.
            If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Then
                If _PARTITAIVA = "" Then
                    ListaComandi.WriteLine("; Inserisce il codice fiscale nella prima riga di cortesia")
                    ListaComandi.WriteLine("CORT R1='CFIS: " & _CODICEFISCALE & "'")
                    ListaComandi.WriteLine("")
                ElseIf _CODICEFISCALE = "" Then
                    ListaComandi.WriteLine("; Inserisce la partita iva nella prima riga di cortesia")
                    ListaComandi.WriteLine("CORT R1='PIVA: " & _PARTITAIVA & "'")
                    ListaComandi.WriteLine("")
                Else
                    ListaComandi.WriteLine("; Inserisce la partita iva nella prima riga di cortesia e il codice fiscale nella seconda")
                    ListaComandi.WriteLine("CORT R1='PIVA: " & _PARTITAIVA & "',R2='CFIS: " & _CODICEFISCALE & "'")
                    ListaComandi.WriteLine("")
                End If
            ElseIf numeroOrdinazione > 0 Then
                ListaComandi.WriteLine("; Inserisce il numero ordinazione nella prima riga di cortesia")
                ListaComandi.WriteLine("CORT R1='ORDINAZIONE : " & numeroOrdinazione & "'")
                ListaComandi.WriteLine("")
            End If

            ' Payments are written in a fixed order: ticket (T=4), then cash (T=1), then credit
            ' (T=2). Each one uses two decimals with a dot. When all three are zero, no CHIUS line
            ' is written.
            If _PAGTICKET > 0 Then
                ListaComandi.WriteLine("; Aggiunge il pagamento con un buono pasto")
                ListaComandi.WriteLine("CHIUS T=4,IMP=" & Replace(Format(_PAGTICKET, "0.00"), ",", "."))
                ListaComandi.WriteLine("")

            End If

            If _PAGCONTANTE > 0 Then
                ListaComandi.WriteLine("; Aggiunge il pagamento in contanti")
                Dim riga = "CHIUS T=1,IMP=" & Replace(Format(_PAGCONTANTE, "0.00"), ",", ".")
                ListaComandi.WriteLine(riga)
                ListaComandi.WriteLine("")
            End If

            If _PAGCREDITO > 0 Then
                ListaComandi.WriteLine("; Aggiunge il pagamento con credito")
                ListaComandi.WriteLine("CHIUS T=2,IMP=" & Replace(Format(_PAGCREDITO, "0.00"), ",", "."))
                ListaComandi.WriteLine("")
            End If


            ' Closing here ends the session that FIS_OPEN opened. Any further write needs a new
            ' COM_OPEN.
            COM_CLOSE()


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "Funzioni DOCUMENTO FINANZIARIO"
    ''' <summary>
    ''' Starts an invoice. A non-printing PROG block first sets the starting invoice number, then
    ''' the reset preamble runs, then a Fattura line carries four customer fields.
    ''' </summary>
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        Dim DATA As String = "" & Now.Date
        Try
            COM_OPEN()

            ListaComandi.WriteLine("PROG NOPRINT")
            ' The fatini value is set to numeroFattura before CLEAR and CHIAVE REG are sent,
            ' inside the PROG NOPRINT ... FINEPROG block.
            ListaComandi.WriteLine("ppfatt fatini=" & numeroFattura)
            ListaComandi.WriteLine("FINEPROG")

            ListaComandi.WriteLine("; Simula la pressione del tasto C (Clear) e conferma l'assetto REGistrazione")
            ListaComandi.WriteLine("CLEAR")
            ListaComandi.WriteLine("CHIAVE REG")
            ListaComandi.WriteLine("")


            ' When the VAT number is empty, the fiscal code is printed in its place as the fourth
            ' customer field.
            Select Case partitaIva
                Case ""
                    partitaIva = codiceFiscale
            End Select

            ' All four printed fields are quoted, so each one has its apostrophes replaced. The
            ' fallback above runs first, so a fiscal code copied into partitaIva is cleaned as
            ' well.
            denominazione = Replace(denominazione, "'", " ")
            indirizzo = Replace(indirizzo, "'", " ")
            cap = Replace(cap, "'", " ")
            partitaIva = Replace(partitaIva, "'", " ")

            ListaComandi.WriteLine("Fattura tipo=2, nome1='" & denominazione & "', nome2='" & indirizzo & "', nome3='" & cap & "', nome4='" & partitaIva & "'")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Writes the same VEND lines as FIS_ADDART, with the same apostrophe handling, QTY rule and
    ''' dot decimals, into the invoice opened by DOC_OPEN.
    ''' </summary>
    Public Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Try
            descrizione = Replace(descrizione, "'", " ")
            If quantita = 1 Then
                ListaComandi.WriteLine("; Vendita su reparto articolo avente quantità 1")
                ListaComandi.WriteLine("VEND REP=" & reparto.ToString & ",PREZZO=" & Replace(stdFRM(prezzo), ",", ".") & ",DES='" & descrizione & "'")
                ListaComandi.WriteLine("")
            Else
                ListaComandi.WriteLine("; Vendita su reparto articolo avente quantità diversa da 1")
                ListaComandi.WriteLine("VEND REP=" & reparto.ToString & ",QTY=" & Replace(quantita.ToString, ",", ".") & ",PREZZO=" & Replace(stdFRM(prezzo), ",", ".") & ",DES='" & descrizione & "'")
                ListaComandi.WriteLine("")
            End If


        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same sign-driven SCONTO / INP NUM rules as FIS_ADDSCOMAG, applied inside the
    ''' invoice.
    ''' </summary>
    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Try

            If variazione < 0 Then
                If suTotale Then
                    ListaComandi.WriteLine("; Sconto assoluto su totale")
                    ListaComandi.WriteLine("SCONTO VAL=" & Replace(Format(-variazione, "0.00"), ",", ".") & ",DESCR='SCONTO TOT',SUBTOT")
                    ListaComandi.WriteLine("")
                Else
                    ListaComandi.WriteLine("; Sconto assoluto su singolo")
                    ListaComandi.WriteLine("SCONTO VAL=" & Replace((-variazione).ToString, ",", ".") & ",DESCR='SCONTO SIN'")
                    ListaComandi.WriteLine("")
                End If
            ElseIf variazione > 0 Then
                If suTotale Then
                    ListaComandi.WriteLine("; Maggiorazione assoluta su totale")
                    ListaComandi.WriteLine("SUBT")
                    ListaComandi.WriteLine("INP NUM=" & Replace(Format(variazione, "0.00"), ",", ".") & ",TERM=34")
                    ListaComandi.WriteLine("")
                Else
                    ListaComandi.WriteLine("; Maggiorazione assoluta su singolo")
                    ListaComandi.WriteLine("INP NUM=" & Replace(variazione.ToString, ",", ".") & ",TERM=34")
                    ListaComandi.WriteLine("")
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Writes the same ticket, cash and credit closings as FIS_CLOSE, in the same order and under
    ''' the same greater-than-zero rule, but with no courtesy rows. It then closes the writer.
    ''' </summary>
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Try
            If _PAGTICKET > 0 Then
                ListaComandi.WriteLine("; Aggiunge il pagamento con un buono pasto")
                ListaComandi.WriteLine("CHIUS T=4,IMP=" & Replace(Format(_PAGTICKET, "0.00"), ",", "."))
                ListaComandi.WriteLine("")
            End If

            If _PAGCONTANTE > 0 Then
                ListaComandi.WriteLine("; Aggiunge il pagamento in contanti")
                Dim riga = "CHIUS T=1,IMP=" & Replace(Format(_PAGCONTANTE, "0.00"), ",", ".")
                ListaComandi.WriteLine(riga)
                ListaComandi.WriteLine("")
            End If

            If _PAGCREDITO > 0 Then
                ListaComandi.WriteLine("; Aggiunge il pagamento con credito")
                ListaComandi.WriteLine("CHIUS T=2,IMP=" & Replace(Format(_PAGCREDITO, "0.00"), ",", "."))
                ListaComandi.WriteLine("")
            End If

            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "Funzioni NON FISCALI"

    ''' <summary>
    ''' Opens a non-fiscal slip after the reset preamble. It prints a blank row and a header with
    ''' EURO at the right edge, above the amount column that the 20 + 10 row layout right-aligns.
    ''' </summary>
    Public Sub NFIS_OPEN(Optional ByVal StampaIntestazione As Boolean = False) Implements InterfacciaGenerale.NFIS_OPEN
        Try
            COM_OPEN()

            ListaComandi.WriteLine("; Simula la pressione del tasto C (Clear) e conferma l'assetto REGistrazione")
            ListaComandi.WriteLine("CLEAR")
            ListaComandi.WriteLine("CHIAVE REG")
            ListaComandi.WriteLine("")
            ListaComandi.WriteLine("; Stampa non fiscale")
            ListaComandi.WriteLine("NOFIS APRI")
            ListaComandi.WriteLine("NOFIS RIGA=''")
            ListaComandi.WriteLine("NOFIS RIGA='                          EURO'")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints two rows per item: "quantity X unit price" padded to 30, then the description in 20
    ''' columns followed by the line total right-aligned in 10.
    ''' </summary>
    Public Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART

        Dim RIGA As String
        Try
            descrizione = Replace(descrizione, "'", " ")

            ' Only the description has its apostrophes replaced. This first row is built from
            ' numbers alone.
            RIGA = UniformaStringa(quantita.ToString & " X " & stdRND(prezzo).ToString, 30)
            ListaComandi.WriteLine("NOFIS RIGA='" & RIGA & "'")

            ' The line total is recomputed from the price after stdRND times the quantity, then
            ' passed through stdRND again, so the prezzoPerQuantita value passed in is
            ' overwritten.
            prezzoPerQuantita = stdRND(stdRND(prezzo) * quantita)
            ' For example, "Acqua naturale grande formato" is cut to "Acqua naturale grand", and
            ' 7.50 is padded to six spaces plus "7.50", giving a 30-column row.
            RIGA = UniformaStringa(descrizione, 20) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
            ListaComandi.WriteLine("NOFIS RIGA='" & RIGA & "'")



        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints a labelled adjustment row with the signed value, so a discount of −2 shows as
    ''' "-2.00". Labels longer than 20 characters are cut, so "Maggiorazione su totale" prints as
    ''' "Maggiorazione su tot".
    ''' </summary>
    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, _
                          ByVal suTotale As Boolean, _
                          Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG

        Try
            Dim RIGA As String
            Dim DESC As String


            If variazione < 0 Then

                If suTotale Then
                    DESC = "Sconto su totale"
                Else
                    DESC = "Sconto"
                End If
                RIGA = UniformaStringa(DESC, 20) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("NOFIS RIGA='" & RIGA & "'")
            ElseIf variazione > 0 Then

                If suTotale Then
                    DESC = "Maggiorazione su totale"
                Else
                    DESC = "Maggiorazione"
                End If
                RIGA = UniformaStringa(DESC, 20) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("NOFIS RIGA='" & RIGA & "'")
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints the total, then the cash and change rows when change is owed, then a fixed footer.
    ''' After that it closes the slip, queues the drawer opening and closes the writer.
    ''' </summary>
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.NFIS_CLOSE
        Dim RIGA As String
        Try

            RIGA = ""

            RIGA = UniformaStringa("TOTALE EURO", 20) & UniformaStringa(Format(_TOTALESCONTRINO, "0.00"), 10, False)
            ' OPZ=8 is added only to the total row, so it is the only row printed with that
            ' option.
            ListaComandi.WriteLine("NOFIS RIGA='" & RIGA & "',OPZ=8")

            ' CONTANTE is the cash received, RESTO the change.
            If _RESTOCALCOLATO > 0 Then

                ' These rows appear only when the change is positive. For example, total 18.00 and
                ' cash 20.00 give CONTANTE 20.00 and RESTO 2.00, while an exact payment prints
                ' neither row.
                RIGA = UniformaStringa("CONTANTE", 20) & UniformaStringa(Format(_PAGCONTANTE, "0.00"), 10, False)
                ListaComandi.WriteLine("NOFIS RIGA='" & RIGA & "'")

                RIGA = UniformaStringa("RESTO", 20) & UniformaStringa(Format(_RESTOCALCOLATO, "0.00"), 10, False)
                ListaComandi.WriteLine("NOFIS RIGA='" & RIGA & "'")
            End If

            ListaComandi.WriteLine("NOFIS RIGA=''")
            ListaComandi.WriteLine("NOFIS RIGA=''")
            ListaComandi.WriteLine("NOFIS RIGA='***  ARRIVEDERCI E GRAZIE! ***'")
            ListaComandi.WriteLine("NOFIS RIGA=''")
            ListaComandi.WriteLine("NOFIS CHIUDI")
            ListaComandi.WriteLine("")

            ' The drawer commands are written after NOFIS CHIUDI and before COM_CLOSE, because
            ' FUNZ_OPENCASS writes through the writer that is still open.
            FUNZ_OPENCASS()
            COM_CLOSE()


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints a stand-alone slip showing the remaining meal-voucher balance. It opens and closes
    ''' the writer itself and, unlike the other slip openers, sends no CLEAR or CHIAVE REG first.
    ''' </summary>
    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Dim RIGA As String
        Try

            COM_OPEN()
            ListaComandi.WriteLine("; Stampa non fiscale buono pasto residuo")
            ListaComandi.WriteLine("NOFIS APRI")

            With ListaComandi
                .WriteLine("NOFIS RIGA=''")
                ' UniformaStringa forces the arrow string to exactly 30 characters so it matches
                ' the slip width.
                RIGA = UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 30)
                .WriteLine("NOFIS RIGA='" & RIGA & "'")

                .WriteLine("NOFIS RIGA=''")
                RIGA = UniformaStringa(_DESCRESIDUOBP, 30)
                .WriteLine("NOFIS RIGA='" & RIGA & "'")
                .WriteLine("NOFIS RIGA=''")
                ' The residual amount goes through stdFRM and is followed by " EURO". The whole
                ' row is then cut or padded to 30.
                RIGA = UniformaStringa(stdFRM(_RESIDUOBP) & " EURO       ", 30)
                .WriteLine("NOFIS RIGA='" & RIGA & "'")
                .WriteLine("NOFIS RIGA=''")
                RIGA = UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 30)
                .WriteLine("NOFIS RIGA='" & RIGA & "'")
            End With
            ListaComandi.WriteLine("NOFIS CHIUDI")
            ListaComandi.WriteLine("")

            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes the preamble and NOFIS APRI but never calls COM_OPEN. The writer must already be
    ''' open, otherwise the write fails on Nothing or on a closed writer.
    ''' </summary>
    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Try

            ListaComandi.WriteLine("; Simula la pressione del tasto C (Clear) e conferma l'assetto REGistrazione")
            ListaComandi.WriteLine("CLEAR")
            ListaComandi.WriteLine("CHIAVE REG")
            ListaComandi.WriteLine("")
            ListaComandi.WriteLine("; Stampa non fiscale")
            ListaComandi.WriteLine("NOFIS APRI")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes one free-text row of exactly 30 characters. Every PROS and CMDA method routes its
    ''' rows through here.
    ''' </summary>
    Public Sub NFIS_FREEROW(ByVal stringa As String) Implements InterfacciaGenerale.NFIS_FREEROW
        Dim RIGA As String
        Try

            ' Text over 30 characters first loses up to two spaces, searched leftwards from column
            ' 30, so words pushed past the edge can come back into view. For example, a
            ' 32-character line with spaces at columns 10 and 25 shrinks to 30 characters and
            ' loses nothing.
            If (Len(stringa) > 30) Then
                stringa = RemoveBlankFromRightToLeft(stringa, 30, 2)
            End If
            ' Apostrophes are replaced after the shortening, and the quoting depends on that.
            ' Padding or cutting to 30 then runs last.
            stringa = Replace(stringa, "'", " ")

            RIGA = UniformaStringa(stringa, 30)

            ListaComandi.WriteLine("NOFIS RIGA='" & RIGA & "'")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends the slip opened by NFIS_OPENDOC and calls FUNZ_CUT, but does not call COM_CLOSE, so the
    ''' writer stays open after this.
    ''' </summary>
    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try
            ListaComandi.WriteLine("; Chiusura documento non fiscale")
            ListaComandi.WriteLine("NOFIS CHIUDI")

            FUNZ_CUT()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region "Funzioni NON FISCALI PROSPETTI E COMANDE AGGIUNTIVE"

    ''' <summary>
    ''' Opens a summary slip: it opens the writer, runs the reset preamble and NOFIS APRI, then
    ''' prints each header line centred in 30 columns, followed by the EURO header row.
    ''' </summary>
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Dim bb As String()
        Dim b As Integer
        Try

            COM_OPEN()

            ListaComandi.WriteLine("; Simula la pressione del tasto C (Clear) e conferma l'assetto REGistrazione")
            ListaComandi.WriteLine("CLEAR")
            ListaComandi.WriteLine("CHIAVE REG")
            ListaComandi.WriteLine("")
            ListaComandi.WriteLine("; Stampa non fiscale")
            ListaComandi.WriteLine("NOFIS APRI")

            ' The header is split at line breaks, and any line feed left in a piece is removed
            ' before centring. An empty piece becomes a row of 30 spaces.
            bb = intestazioneProspetto.Split(vbCrLf)
            For b = 0 To UBound(bb)
                Call NFIS_FREEROW(CentraStringa(Replace(bb(b), vbLf, ""), 30))
            Next

            ListaComandi.WriteLine("NOFIS RIGA=''")
            ListaComandi.WriteLine("NOFIS RIGA='                          EURO'")


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Unlike NFIS_ADDART, this prints the prezzoPerQuantita value as passed, formatted by stdFRM
    ''' rather than recomputed. Both rows go through NFIS_FREEROW, which also replaces apostrophes.
    ''' </summary>
    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS

        Try

            Dim RIGA As String
            RIGA = UniformaStringa(quantita.ToString & " X " & stdFRM(prezzo), 30)
            Call NFIS_FREEROW(RIGA)

            RIGA = UniformaStringa(descrizione, 20) & UniformaStringa(stdFRM(prezzoPerQuantita), 10, False)
            Call NFIS_FREEROW(RIGA)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub


    ''' <summary>
    ''' Uses the same signed adjustment rows as NFIS_ADDSCOMAG, formatted with stdFRM and written
    ''' through NFIS_FREEROW. The long total-surcharge label is cut to 20 characters the same way.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Dim RIGA As String
        Dim DESC As String

        Try
            If variazione < 0 Then

                If suTotale Then
                    DESC = "Sconto su totale"
                Else
                    DESC = "Sconto"
                End If
                RIGA = UniformaStringa(DESC, 20) & UniformaStringa(stdFRM(variazione), 10, False)
                Call NFIS_FREEROW(RIGA)

            ElseIf variazione > 0 Then
                If suTotale Then
                    DESC = "Maggiorazione su totale"
                Else
                    DESC = "Maggiorazione"
                End If
                RIGA = UniformaStringa(DESC, 20) & UniformaStringa(stdFRM(variazione), 10, False)
                Call NFIS_FREEROW(RIGA)

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Closes the summary. It prints a separator, the TOTALE row with OPZ=8, two blank rows and the
    ''' centred footer lines, then ends the slip and closes the writer.
    ''' </summary>
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String) Implements InterfacciaGenerale.NFIS_CLOSEPROS

        Dim RIGA As String
        Dim bb As String()
        Dim b As Integer
        Try
            RIGA = ""

            ListaComandi.WriteLine("NOFIS RIGA=''")

            ' The dash string is longer than 30 and has no spaces, so NFIS_FREEROW simply cuts it
            ' to 30.
            Call NFIS_FREEROW("----------------------------------------")

            RIGA = UniformaStringa("TOTALE", 20) & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
            ' The total row is written directly instead of through NFIS_FREEROW, so that OPZ=8 can
            ' be added to it.
            ListaComandi.WriteLine("NOFIS RIGA='" & RIGA & "',OPZ=8")

            ListaComandi.WriteLine("NOFIS RIGA=''")
            ListaComandi.WriteLine("NOFIS RIGA=''")
            bb = codaProspetto.Split(vbCrLf)
            For b = 0 To UBound(bb)
                Call NFIS_FREEROW(CentraStringa(Replace(bb(b), vbLf, ""), 30))
            Next

            ListaComandi.WriteLine("NOFIS CHIUDI")
            ListaComandi.WriteLine("")

            FUNZ_CUT()
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Opens an order slip with a centred multi-line header. Unlike NFIS_OPENPROS, it prints no
    ''' EURO header row, because order rows show quantities rather than prices.
    ''' </summary>
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Dim bb As String()
        Dim b As Integer

        Try

            COM_OPEN()

            ListaComandi.WriteLine("; Simula la pressione del tasto C (Clear) e conferma l'assetto REGistrazione")
            ListaComandi.WriteLine("CLEAR")
            ListaComandi.WriteLine("CHIAVE REG")
            ListaComandi.WriteLine("")
            ListaComandi.WriteLine("; Stampa non fiscale")
            ListaComandi.WriteLine("NOFIS APRI")

            bb = intestazioneComanda.Split(vbCrLf)
            For b = 0 To UBound(bb)
                Call NFIS_FREEROW(CentraStringa(Replace(bb(b), vbLf, ""), 30))
            Next

            ListaComandi.WriteLine("NOFIS RIGA=''")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Prints a single row: the description in 20 columns and " X quantity" right-aligned in 10. No
    ''' price appears.
    ''' </summary>
    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA

        Try

            Dim RIGA As String


            ' For example, "Pizza" with quantity 2 gives "Pizza" padded to 20, then " X " plus the
            ' stdFRM quantity padded on the left to 10.
            RIGA = UniformaStringa(descrizione, 20) & UniformaStringa(" X " & stdFRM(quantita), 10, False)
            Call NFIS_FREEROW(RIGA)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same signed adjustment rows as the PROS variant, but the total-surcharge label
    ''' "Magg. su totale" is only 15 characters, so it prints in full.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA
        Dim RIGA As String
        Dim DESC As String

        Try
            If variazione < 0 Then

                If suTotale Then
                    DESC = "Sconto su totale"
                Else
                    DESC = "Sconto"
                End If
                RIGA = UniformaStringa(DESC, 20) & UniformaStringa(stdFRM(variazione), 10, False)
                Call NFIS_FREEROW(RIGA)

            ElseIf variazione > 0 Then
                If suTotale Then
                    DESC = "Magg. su totale"
                Else
                    DESC = "Maggiorazione"
                End If
                RIGA = UniformaStringa(DESC, 20) & UniformaStringa(stdFRM(variazione), 10, False)
                Call NFIS_FREEROW(RIGA)

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Closes the order slip. It prints two blank rows and the centred footer lines, then NOFIS
    ''' CHIUDI, FUNZ_CUT and COM_CLOSE, with no total row.
    ''' </summary>
    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA

        Dim RIGA As String
        Dim bb As String()
        Dim b As Integer
        Try
            RIGA = ""

            ListaComandi.WriteLine("NOFIS RIGA=''")
            ListaComandi.WriteLine("NOFIS RIGA=''")
            bb = codaComanda.Split(vbCrLf)
            For b = 0 To UBound(bb)
                Call NFIS_FREEROW(CentraStringa(Replace(bb(b), vbLf, ""), 30))
            Next

            ListaComandi.WriteLine("NOFIS CHIUDI")
            ListaComandi.WriteLine("")

            FUNZ_CUT()
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#End Region

#Region "Funzioni Display"

    ''' <summary>
    ''' Shows a message on the two-row customer display. The message is padded or cut to 32
    ''' characters and split into two 16-character halves, CLI1 and CLI2. For example, "TOTALE DA
    ''' PAGARE 12.50" puts "TOTALE DA PAGARE" on row 1 and " 12.50" plus padding on row 2. It needs
    ''' an open writer.
    ''' </summary>
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Dim stringaFormattata As String
        Try

            messaggio = Replace(messaggio, "'", " ")
            stringaFormattata = UniformaStringa(messaggio, 32)

            ListaComandi.WriteLine("; Carica la stringa nel display")
            ListaComandi.WriteLine("VIS CLI1='" & Mid(stringaFormattata, 1, 16) & "',CLI2='" & Mid(stringaFormattata, 17, 16) & "'")
            ListaComandi.WriteLine("")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Each row is padded or cut to 16 separately before the two are joined. This way the second
    ''' text always starts on row 2, however short the first one is.
    ''' </summary>
    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Dim rigaUno As String
        Dim rigaDue As String

        Try

            rigaUno = ""
            rigaDue = ""

            Select Case Len(primaRiga)
                Case Is >= 16
                    rigaUno = Mid(primaRiga, 1, 16)
                Case Else
                    rigaUno = primaRiga & Space(16 - Len(primaRiga))
            End Select

            Select Case Len(secondaRiga)
                Case Is >= 16
                    rigaDue = Mid(secondaRiga, 1, 16)
                Case Else
                    rigaDue = secondaRiga & Space(16 - Len(secondaRiga))
            End Select

            Call DISP_LOAD(rigaUno & rigaDue)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' "TOT. :" plus a 10-column total makes exactly 16 characters, and "RESTO:" plus 10 columns
    ''' makes the other 16. The total and the change therefore land on separate display rows.
    ''' </summary>
    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Dim stringa As String

        Try
            stringa = ""


            stringa = "TOT. :" & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False) & "RESTO:" & UniformaStringa(stdFRM(_RESTOCALCOLATO), 10, False)
            Call DISP_LOAD(stringa)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "Funzione del registratore"

    ''' <summary>
    ''' Writes the X report command. It needs a writer already opened with COM_OPEN, and someone
    ''' must still call COM_CLOSE for the line to reach the file.
    ''' </summary>
    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX

        Try

            ListaComandi.WriteLine("; Rapporto X")
            ListaComandi.WriteLine("REPORT")
            ListaComandi.WriteLine("")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes the AZZGIO command for the Z report. Like FUNZ_RPTX, it depends on an open writer and
    ''' a later COM_CLOSE.
    ''' </summary>
    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ

        Try

            ListaComandi.WriteLine("; Rapporto Z")
            ListaComandi.WriteLine("AZZGIO")
            ListaComandi.WriteLine("")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes its own reset preamble, then INP TERM=37 to open the cash drawer, so it can follow a
    ''' closed slip. It requires an open writer.
    ''' </summary>
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try

            ListaComandi.WriteLine("; Simula la pressione del tasto C (Clear) e conferma l'assetto REGistrazione")
            ListaComandi.WriteLine("CLEAR")
            ListaComandi.WriteLine("CHIAVE REG")
            ListaComandi.WriteLine("")
            ListaComandi.WriteLine("; Apertura cassetto")
            ListaComandi.WriteLine("INP TERM=37")
            ListaComandi.WriteLine("")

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


#End Region

    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        Dim NRSCONTRINO As String = ""

        Try

        Catch ex As Exception
            Throw ex
        End Try

        Return NRSCONTRINO
    End Function


#Region "Funzioni private"

    ''' <summary>
    ''' Returns exactly lun characters. Longer text is cut from the right. Shorter text is padded
    ''' with spaces on the right when allSin is True (left-aligned) or on the left when it is False
    ''' (right-aligned). For example, ("7.50", 10, False) gives six spaces plus "7.50".
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim tmp As String = ""
        Try

            If Len(str) >= lun Then
                tmp = Mid(str, 1, lun)
            Else
                If allSin = True Then
                    tmp = str & Space(lun - Len(str))
                Else
                    tmp = Space(lun - Len(str)) & str
                End If
            End If

            UniformaStringa = tmp

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the text before the first carriage return and removes it, together with that CR,
    ''' from the ByRef argument. A following line feed stays at the start of the remainder. With no
    ''' CR, the whole string is returned and the argument becomes empty.
    ''' </summary>
    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String

        While Mid(stringaLavoro, start, 1) <> vbCr And start < Len(stringaLavoro)
            start = start + 1
        End While

        If Mid(stringaLavoro, start, 1) = vbCr Then
            substringLinea = Mid(stringaLavoro, 1, start - 1)
        Else
            substringLinea = Mid(stringaLavoro, 1, start)
        End If

        'Elimino la parte di stringa elaborata
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))
        Return substringLinea

    End Function

    ''' <summary>
    ''' Centres str in lun columns, cutting anything longer. The left padding comes from Double
    ''' division assigned to an Integer, which rounds half to even.
    ''' </summary>
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim tmp As String = ""


        Dim blanks As Integer
        Try

            If Len(str) >= lun Then
                tmp = Mid(str, 1, lun)
            ElseIf Len(str) = 0 Then
                tmp = Space(lun)
            Else
                ' For example, lun 30 and a 5-character string give 12.5, which rounds to 12 left
                ' and 13 right. A 7-character string gives 11.5, which rounds to 12 left and 11
                ' right.
                blanks = (lun - Len(str)) / 2
                tmp = Space(blanks)
                tmp = tmp & str
                tmp = tmp & Space(lun - Len(str) - blanks)
            End If

            CentraStringa = tmp
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Walks leftwards from position start, clamped to the string length, and deletes up to
    ''' blankToRemove spaces. Working right to left means each deletion shifts only characters
    ''' already passed, so the positions still to check stay valid.
    ''' </summary>
    Private Function RemoveBlankFromRightToLeft(ByVal stringa As String, ByVal start As Integer, ByVal blankToRemove As Integer) As String

        If start > Len(stringa) Then
            start = Len(stringa)
        End If
        Dim k As Integer = start
        Dim str As String = stringa
        While (blankToRemove > 0 And k > 0)
            If Mid(str, k, 1) = " " Then
                str = rimuoviCarattere(str, k)
                blankToRemove = blankToRemove - 1
            End If
            k = k - 1

        End While

        Return str

    End Function

    ''' <summary>
    ''' Removes the character at 1-based posizione. A position outside 1 to length returns the
    ''' string unchanged. For a one-character string at position 1, the Case 1 branch returns an
    ''' empty string.
    ''' </summary>
    Private Function rimuoviCarattere(ByVal stringa As String, ByVal posizione As Integer) As String

        Dim str As String = stringa

        If posizione >= 1 AndAlso posizione <= Len(stringa) Then
            Select Case posizione

                Case 1
                    str = Mid(stringa, 2, Len(stringa) - 1)
                Case Len(stringa)
                    str = Mid(stringa, 1, Len(stringa) - 1)
                Case Else
                    str = Mid(stringa, 1, posizione - 1) + Mid(stringa, posizione + 1, Len(stringa) - (posizione))

            End Select
        End If


        Return str
    End Function

#End Region


End Class
