' Turns receipt, invoice, order-slip, display and report requests into slash-separated command
' lines and writes them to a text file named Scontrino.txt inside the configured folder. SET_CLASS
' stores totals, payments and layout settings in fields that every later call reads. An open
' method then creates the file through COM_OPEN, the add and free-row methods append lines, and
' most close methods append the closing lines and close the file through COM_CLOSE. All writes go
' through one shared StreamWriter, so a document must be opened before anything is added to it.
' The roll setting picks 36-character print lines at 80 or more and 32 below that, and some
' commands are written only on the wider roll.
Imports System.IO

Public Class NEW_MICRELEC
    Implements InterfacciaGenerale


    ''' <summary>
    ''' The one writer that every method appends to. COM_OPEN sets it and COM_CLOSE closes it, so a
    ''' write made before COM_OPEN, or after a close, finds the writer missing or closed.
    ''' </summary>
    Dim ListaComandi As StreamWriter
    ''' <summary>
    ''' Joined to _PERCORSO by plain concatenation, so _PERCORSO must end with a path separator, or
    ''' be empty so the current directory is used.
    ''' </summary>
    Dim NOME_FILE As String = "Scontrino.txt"

    'Variabili che conterranno le informazioni riguardanti lo scontrino da stampare
    Dim _VARIAZIONESUTOT As Decimal = 0
    ''' <summary>
    ''' The total printed on non-fiscal receipts, prospects and the customer display. It is also the
    ''' amount that SET_CLASS subtracts from the payments to get the change.
    ''' </summary>
    Dim _TOTALESCONTRINO As Decimal = 0
    ''' <summary>
    ''' Each payment amount is written as its own payment line only when it is above zero, and all
    ''' three are added up to work out the change.
    ''' </summary>
    Dim _PAGTICKET As Decimal = 0
    Dim _PAGCREDITO As Decimal = 0
    Dim _PAGCONTANTE As Decimal = 0
    Dim _RESTOTICKET As Decimal = 0
    Dim _SCONTRINOFINALE As Boolean = False
    Dim _MISURATORE As String = ""
    Dim _NONFISCALE As Boolean = False
    Dim _BAUD As Integer = 0
    Dim _PARITA As String = ""
    Dim _DATO As Integer = 0
    Dim _STOP As Integer = 0
    Dim _PORTA As Integer = 0
    Dim _FLUSSO As Integer = 0
    Dim _PERCORSO As String = ""
    ''' <summary>
    ''' The only threshold tested is 80. At 80 or more, lines are 36 characters and the drawer, cut,
    ''' invoice-header and report commands are written. Below 80, lines are 32 characters and those
    ''' commands are skipped.
    ''' </summary>
    Dim _RULLO As Integer = 0
    Dim _DISPLAYSIZE As Integer = 0
    Dim _DISPLAYRIGHE As Integer = 0
    Dim _PARTITAIVA As String = ""
    Dim _CODICEFISCALE As String = ""
    Dim _TABSCOPARLANTE As DataTable = Nothing
    ''' <summary>
    ''' Amount and text printed by NFIS_RESBP on its separate slip.
    ''' </summary>
    Dim _RESIDUOBP As Decimal = 0
    Dim _DESCRESIDUOBP As String = ""
    ''' <summary>
    ''' Change shown on the non-fiscal receipt and on the display. SET_CLASS derives it and never
    ''' leaves it negative.
    ''' </summary>
    Dim _RESTOCALCOLATO As Decimal = 0


#Region "SET_CLASS"
    'Setta le variabili di classe da utlizzare. Almeno una volta deve essere chiamata questa funzione prima di emettere lo scontrino.
    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, ByVal TOTALESCONTRINO As Decimal, ByVal PAGTICKET As Decimal, ByVal PAGCREDITO As Decimal, ByVal PAGCONTANTE As Decimal, ByVal RESTOTICKET As Decimal, ByVal SCONTRINOFINALE As Boolean, ByVal MISURATORE As String, ByVal NONFISCALE As Boolean, ByVal BAUD As Integer, ByVal PARITA As String, ByVal DATO As Integer, ByVal BITSTOP As Integer, ByVal PORTA As Integer, ByVal FLUSSO As Integer, ByVal PERCORSO As String, ByVal RULLO As Integer, ByVal DISPLAYSIZE As Integer, ByVal DISPLAYRIGHE As Integer, ByVal PARTITAIVA As String, ByVal CODICEFISCALE As String, ByVal TABSCOPARLANTE As DataTable, ByVal RESIDUOBP As Decimal, ByVal DESCRESIDUOBP As String) Implements InterfacciaGenerale.SET_CLASS
        ' Must run before any document, since widths, payments and change all come from these
        ' fields. The BITSTOP parameter is stored as _STOP.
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
            ' Example: total 12.50 with only 20.00 in cash gives 7.50. If the cash is 10.00, the
            ' result is -2.50 and is clamped to 0, so NFIS_CLOSE prints no CONTANTE and RESTO rows
            ' and the display shows 0 as the change.
            _RESTOCALCOLATO = _PAGCREDITO + _PAGTICKET + _PAGCONTANTE - _TOTALESCONTRINO
            If _RESTOCALCOLATO < 0 Then _RESTOCALCOLATO = 0
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Makes no check on any device and always returns 0.
    ''' </summary>
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        Dim ritorno As Integer = 0
        Try

        Catch ex As Exception
            Throw ex
        End Try
        Return ritorno
    End Function
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try
            ' Start of the 15-second window during which COM_OPEN keeps trying to create the file.
            Dim VerificaTimeout As DateTime = Now
            Dim OK As Boolean = False

            ' Closes any writer left from an earlier document before a new one is created. Close
            ' on a StreamWriter that is already closed does nothing.
            If ListaComandi IsNot Nothing Then ListaComandi.Close()
            ' Polls with no pause until no Scontrino.txt is present at the path, and gives up once
            ' DateDiff, counted in whole seconds, reaches 15.
            Do While DateDiff(DateInterval.Second, VerificaTimeout, Now) < 15

                If Not File.Exists(_PERCORSO & NOME_FILE) Then
                    ' The file was just found absent, so the writer starts on an empty file even
                    ' though append mode is requested.
                    ListaComandi = New StreamWriter(_PERCORSO & NOME_FILE, True)
                    OK = True
                    Exit Do
                End If

            Loop

            ' Reached only when the 15 seconds run out while the file still exists. The exception
            ' text is the Italian message shown.
            If Not OK Then
                Throw New Exception("Apertura del file non riuscita.")
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            ' Close flushes the buffered lines to disk, so the file is complete only after this
            ' runs. Dispose after Close has no further effect. FIS_CLOSE, DOC_CLOSE, NFIS_CLOSE,
            ' NFIS_RESBP, NFIS_CLOSEPROS and NFIS_CLOSECMDA all end here.
            ListaComandi.Close()
            ListaComandi.Dispose()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region "Metodi della PARTE_FISCALE"

    ' 1. Apre la connessione con la stampante
    Public Sub FIS_OPEN() Implements InterfacciaGenerale.FIS_OPEN
        Try
            ' No opening command is written, so the file begins directly with the first item line.
            COM_OPEN()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' --- AGGIUNGE UN NUOVO RIGO ARTICOLO ALLO SCONTRINO FISCALE
    Public Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        Try
            ' The description is cut to 30 characters before slashes are replaced. The replacement
            ' keeps the length, so the 30-character limit still holds.
            If (Len(descrizione) > 30) Then
                descrizione = Mid(descrizione, 1, 30)
            End If
            ' Fields are separated by "/", so any slash in the description becomes a dash.
            ' Quantity gets three decimals, and the decimal comma is turned into a dot in both
            ' numbers. Example: department 2, "ACQUA", quantity 1.5, VAT 22 gives
            ' 3/S/ACQUA//1.500/price/2/22/. VAT is formatted with no decimals. prezzoPerQuantita
            ' and rigaMultipla are not written.
            ListaComandi.WriteLine("3/S/" & Replace(descrizione, "/", "-") & "//" & Replace(Format(quantita, "0.000"), ",", ".") & "/" & Replace(ElriTor.GestioneMatematica.stdFRM(prezzo), ",", ".") & "/" & reparto.ToString & "/" & Format(aliquotaIva, "0") & "/")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Aggiunge uno sconto o una maggiorazione allo scontrino fiscale
    'Variazione al totale dello scontrino
    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        Try
            'se il valore della variazione è minore di 0 allora è uno sconto
            If variazione < 0 Then
                ' The amount is always written positive, since a discount is negated first. The
                ' fifth field is 0 for a discount and 1 for a surcharge, and the sixth is 1 on the
                ' total and 0 on a single item. On-total variations are preceded by "U/". A zero
                ' variation writes nothing, and Reparto never appears in the output.
                If suTotale Then
                    ListaComandi.WriteLine("U/")
                    ListaComandi.WriteLine("4/" & Replace(ElriTor.GestioneMatematica.stdFRM(-variazione), ",", ".") & "/Sconto/Sconto su totale/0/1/1/")
                Else
                    ListaComandi.WriteLine("4/" & Replace(ElriTor.GestioneMatematica.stdFRM(-variazione), ",", ".") & "/Sconto/Sconto su singolo/0/0/1/")
                End If

            ElseIf variazione > 0 Then
                If suTotale Then
                    ListaComandi.WriteLine("U/")
                    ListaComandi.WriteLine("4/" & Replace(ElriTor.GestioneMatematica.stdFRM(variazione), ",", ".") & "/Maggiorazione/Maggiorazione su totale/1/1/1/")
                Else
                    ListaComandi.WriteLine("4/" & Replace(ElriTor.GestioneMatematica.stdFRM(variazione), ",", ".") & "/Maggiorazione/Maggiorazione su singolo/1/0/1/")
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' Esegue la chiusura dello scontrino. Verranno inoltre forniti i dettagli delle forme di pagamento e delle quantita per la chiusura fiscale.
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.FIS_CLOSE
        Try
            Dim strCliRic As String
            Dim descrizioneRiga As String = ""

            ' The partita IVA takes precedence over the codice fiscale when both are set. The
            ' order-number line is printed only when neither ID is set and the number is above
            ' zero.
            If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Then

                strCliRic = ""

                Select Case _RULLO
                    Case Is >= 80
                        If _PARTITAIVA <> "" Then
                            ' The label "PARTITA IVA: " is 13 characters, which leaves 23
                            ' characters for the number on the wide roll and 19 on the narrow one.
                            ' Anything longer is cut off.
                            strCliRic = UniformaStringa("PARTITA IVA: " & _PARTITAIVA, 36)
                            ListaComandi.WriteLine("2/" & strCliRic & "/")
                        Else
                            strCliRic = UniformaStringa("CODICE FISC: " & _CODICEFISCALE, 36)
                            ListaComandi.WriteLine("2/" & strCliRic & "/")
                        End If
                    Case Else
                        If _PARTITAIVA <> "" Then
                            strCliRic = UniformaStringa("PARTITA IVA: " & _PARTITAIVA, 32)
                            ListaComandi.WriteLine("2/" & strCliRic & "/")
                        Else
                            strCliRic = UniformaStringa("CODICE FISC: " & _CODICEFISCALE, 32)
                            ListaComandi.WriteLine("2/" & strCliRic & "/")
                        End If
                End Select
            ElseIf numeroOrdinazione > 0 Then
                descrizioneRiga = ""
                Select Case _RULLO
                    Case Is >= 80
                        descrizioneRiga = UniformaStringa("ORDINAZIONE : " & numeroOrdinazione, 36)
                        ListaComandi.WriteLine("2/" & descrizioneRiga & "/")
                    Case Else
                        descrizioneRiga = UniformaStringa("ORDINAZIONE : " & numeroOrdinazione, 32)
                        ListaComandi.WriteLine("2/" & descrizioneRiga & "/")
                End Select
            End If


            ' Payment lines are written in a fixed order: ticket (code 3), cash (code 1), credit
            ' (code 2). Each is written only when its amount is above zero. The amounts come from
            ' SET_CLASS as given, and the change is not written.
            If _PAGTICKET > 0 Then
                ListaComandi.WriteLine("5/3/" & Replace(ElriTor.GestioneMatematica.stdFRM(_PAGTICKET), ",", ".") & "//1.000000/Ticket/")
            End If

            If _PAGCONTANTE > 0 Then
                ListaComandi.WriteLine("5/1/" & Replace(ElriTor.GestioneMatematica.stdFRM(_PAGCONTANTE), ",", ".") & "//1.000000/Contanti/")
            End If

            If _PAGCREDITO > 0 Then
                ListaComandi.WriteLine("5/2/" & Replace(ElriTor.GestioneMatematica.stdFRM(_PAGCREDITO), ",", ".") & "//1.000000/C.N.R./")
            End If

            ' ora esegue il comando di chiusura
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '#################################### APERTURA CASSETTI I-BAR ##################################
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try
            ' The drawer command is written only on the wide roll; on the narrow roll nothing is
            ' written. The writer must already be open, which is why NFIS_CLOSE calls this before
            ' COM_CLOSE.
            If _RULLO >= 80 Then
                ListaComandi.WriteLine("q/1/")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '#################################### TAGLIO CARTA I-BAR ##################################
    Public Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False) Implements InterfacciaGenerale.FUNZ_CUT
        Try
            ' taglioCompleto does not change the command. Like the drawer, the cut is written only
            ' on the wide roll.
            If _RULLO >= 80 Then
                ListaComandi.WriteLine("q/3/")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "Metodi della PARTE_DOCUMENTI_NON_FISCALI"
    ' --- Apre un nuovo documento non fiscale
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        Try
            ' The file is always created, even on the narrow roll or when no header follows. The
            ' document therefore still has to be finished with DOC_CLOSE.
            COM_OPEN()

            ' On the narrow roll, and on the wide roll when both IDs are empty, no header lines
            ' are written. The item lines from DOC_ADDART still go into the open file.
            If _RULLO >= 80 Then

                'Stampe dei dati intestazione solo se codice fiscale o partita iva presenti
                If codiceFiscale = "" And partitaIva = "" Then Exit Sub
                ListaComandi.WriteLine("W/")
                ListaComandi.WriteLine("3/F/OPENFAT//0/0/0/0")
                If partitaIva <> "" Then
                    ' The partita IVA takes precedence. The ID field that is not used is filled
                    ' with a fixed run of "1" digits, so the line keeps its field layout.
                    ListaComandi.WriteLine("'/1/" & partitaIva & "/1111111111111111")
                Else
                    ListaComandi.WriteLine("'/2/11111111111/" & codiceFiscale)
                End If

                ' Name, address and postal code are trimmed and put into the first three fields,
                ' and the remaining fields are left empty. numeroFattura and provenienza are not
                ' written.
                ListaComandi.WriteLine("j/" & denominazione.Trim & "/" & indirizzo.Trim & "/" & cap.Trim & "/////0")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' --- AGGIUNGE UN NUOVO RIGO ARTICOLO ALLO SCONTRINO NON FISCALE
    Public Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Try
            If (Len(descrizione) > 30) Then
                descrizione = Mid(descrizione, 1, 30)
            End If
            ' Same line format and 30-character description limit as FIS_ADDART, including the
            ' conversion of the decimal comma to a dot.
            ListaComandi.WriteLine("3/S/" & Replace(descrizione, "/", "-") & "//" & Replace(Format(quantita, "0.000"), ",", ".") & "/" & Replace(ElriTor.GestioneMatematica.stdFRM(prezzo), ",", ".") & "/" & reparto.ToString & "/" & Format(aliquotaIVA, "0") & "/")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Aggiunge uno sconto o una maggiorazione allo scontrino fiscale
    'Variazione al totale dello scontrino
    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        ' Same output as FIS_ADDSCOMAG: the amount is written positive, the flags separate
        ' discount from surcharge and total from item, and zero writes nothing.
        Try
            'se il valore della variazione è minore di 0 allora è uno sconto
            If variazione < 0 Then
                If suTotale Then
                    ListaComandi.WriteLine("U/")
                    ListaComandi.WriteLine("4/" & Replace(ElriTor.GestioneMatematica.stdFRM(-variazione), ",", ".") & "/Sconto/Sconto su totale/0/1/1/")
                Else
                    ListaComandi.WriteLine("4/" & Replace(ElriTor.GestioneMatematica.stdFRM(-variazione), ",", ".") & "/Sconto/Sconto su singolo/0/0/1/")
                End If

            ElseIf variazione > 0 Then
                If suTotale Then
                    ListaComandi.WriteLine("U/")
                    ListaComandi.WriteLine("4/" & Replace(ElriTor.GestioneMatematica.stdFRM(variazione), ",", ".") & "/Maggiorazione/Maggiorazione su totale/1/1/1/")
                Else
                    ListaComandi.WriteLine("4/" & Replace(ElriTor.GestioneMatematica.stdFRM(variazione), ",", ".") & "/Maggiorazione/Maggiorazione su singolo/1/0/1/")
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' --- Esegue la chiusura dellla spedizione. Verranno inoltre forniti i dettagli delle forme di pagamento e delle quantita per la chiusura fiscale.
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Try
            ' Same payment lines and order as FIS_CLOSE, but no customer or order line comes
            ' first.
            If _PAGTICKET > 0 Then
                ListaComandi.WriteLine("5/3/" & Replace(ElriTor.GestioneMatematica.stdFRM(_PAGTICKET), ",", ".") & "//1.000000/Ticket/")
            End If

            If _PAGCONTANTE > 0 Then
                ListaComandi.WriteLine("5/1/" & Replace(ElriTor.GestioneMatematica.stdFRM(_PAGCONTANTE), ",", ".") & "//1.000000/Contanti/")
            End If

            If _PAGCREDITO > 0 Then
                ListaComandi.WriteLine("5/2/" & Replace(ElriTor.GestioneMatematica.stdFRM(_PAGCREDITO), ",", ".") & "//1.000000/C.N.R./")
            End If

            ' ora esegue il comando di chiusura
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "Metodi della PARTE_NON FISCALE"

    ' --- Apre uno scontrino non fiscale
    Public Sub NFIS_OPEN(Optional ByVal StampaIntestazione As Boolean = False) Implements InterfacciaGenerale.NFIS_OPEN
        Try
            COM_OPEN()
            ' Writes a blank row and then a heading that puts EURO over the right-hand amount
            ' column. StampaIntestazione does not change the output.
            ListaComandi.WriteLine("7/1/1//")
            Select Case _RULLO
                Case Is >= 80
                    ListaComandi.WriteLine("7/1/1/                              EURO/")
                Case Else
                    ListaComandi.WriteLine("7/1/1/                          EURO  /")
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' 4. AGGIUNGE UN NUOVO RIGO ARTICOLO ALLO SCONTRINO NON FISCALE
    Public Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
        Try

            Dim descrizioneRiga As String

            Select Case _RULLO
                Case Is >= 80
                    ' Two rows per item. The first is "quantity X unit price", where the quantity
                    ' uses Decimal.ToString, so it keeps its own scale and the culture's separator
                    ' (2 prints as 2, 1.50 as 1.50 or 1,50). The second has the description
                    ' left-aligned in 26 characters and the line total right-aligned in 10, giving
                    ' 36.
                    descrizioneRiga = UniformaStringa(quantita.ToString & " X " & ElriTor.GestioneMatematica.stdFRM(prezzo), 36)
                    ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")
                    descrizioneRiga = UniformaStringa(Replace(descrizione, "/", "-"), 26) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")
                Case Else
                    ' Narrow-roll version of the same two rows, with a 22-character description
                    ' column plus 10 for the amount, giving 32.
                    descrizioneRiga = UniformaStringa(quantita.ToString & " X " & ElriTor.GestioneMatematica.stdFRM(prezzo), 32)
                    ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")
                    descrizioneRiga = UniformaStringa(Replace(descrizione, "/", "-"), 22) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    'Aggiunge uno sconto o una maggiorazione allo scontrino fiscale
    'Variazione al totale dello scontrino
    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Try

            Dim descrizioneRiga As String = ""
            Dim descrRiga As String

            ' The label depends on the sign and on suTotale. The amount is printed with the sign
            ' it was passed with, so a discount shows as negative, unlike FIS_ADDSCOMAG, which
            ' writes the absolute value. A zero variation prints nothing.
            Select Case _RULLO
                Case Is >= 80
                    If variazione < 0 Then
                        If suTotale Then
                            descrizioneRiga = "Sconto su totale"
                        Else
                            descrizioneRiga = "Sconto"
                        End If

                        descrizioneRiga = UniformaStringa(descrizioneRiga, 26) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")

                    ElseIf variazione > 0 Then
                        If suTotale Then
                            descrizioneRiga = "Maggiorazione su totale"
                        Else
                            descrizioneRiga = "Maggiorazione"
                        End If

                        descrizioneRiga = UniformaStringa(descrizioneRiga, 26) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")
                    End If
                Case Else
                    If variazione < 0 Then
                        If suTotale Then
                            descrizioneRiga = "Sconto su totale"
                        Else
                            descrizioneRiga = "Sconto"
                        End If

                        descrizioneRiga = UniformaStringa(descrizioneRiga, 22) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")

                    ElseIf variazione > 0 Then
                        If suTotale Then
                            descrizioneRiga = "Maggiorazione su totale"
                        Else
                            descrizioneRiga = "Maggiorazione"
                        End If
                        ' "Maggiorazione su totale" is 23 characters, so here it is cut to the
                        ' 22-character column as "Maggiorazione su total". The lowercase "totale"
                        ' is not touched by the uppercase TOTALE replacement in UniformaStringa.
                        descrRiga = UniformaStringa(descrizioneRiga, 22) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & descrRiga & "/")
                    End If
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub



    ' 5. CHIUDE LO SCONTRINO NON FISCALE
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.NFIS_CLOSE
        Try

            Dim descrizioneRiga As String = ""

            Select Case _RULLO
                Case Is >= 80
                    ' "TOTALE EURO" comes out as "TOTAL  EURO" through the replacement in
                    ' UniformaStringa, padded to 26, with the total right-aligned in 10. Total
                    ' lines use 2 in the third field where ordinary rows use 1.
                    descrizioneRiga = UniformaStringa("TOTALE EURO", 26) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                    ListaComandi.WriteLine("7/1/2/" & descrizioneRiga & "/")

                    If _RESTOCALCOLATO > 0 Then
                        ' The CONTANTE row shows the cash received. This
                        ' row and RESTO appear only when change is positive. Each label literal is
                        ' exactly 26 characters (22 on the narrow roll), matching the description
                        ' column.
                        descrizioneRiga = "CONTANTE                  " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_PAGCONTANTE), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")
                        descrizioneRiga = "RESTO                     " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")

                    End If

                    ' Two blank rows, the greeting and one more blank row close the body. On the
                    ' narrow roll the greeting uses fewer asterisks so it fits 32 characters.
                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1/*****  ARRIVEDERCI E GRAZIE!   *****/")
                    ListaComandi.WriteLine("7/1/1//")
                Case Else
                    ' Narrow-roll layout: 22 characters for the label and 10 for the amount. The
                    ' CONTANTE and RESTO labels below are exactly 22 characters.
                    descrizioneRiga = UniformaStringa("TOTALE EURO", 22) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                    ListaComandi.WriteLine("7/1/2/" & descrizioneRiga & "/")
                    If _RESTOCALCOLATO > 0 Then
                        descrizioneRiga = "CONTANTE              " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_PAGCONTANTE), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")
                        descrizioneRiga = "RESTO                 " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")
                    End If

                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1/***  ARRIVEDERCI E GRAZIE!   ***/")
                    ListaComandi.WriteLine("7/1/1//")
            End Select

            ' "m/" ends the document before the drawer command, so the drawer opens only after the
            ' printed content.
            ListaComandi.WriteLine("m/")

            'Apertura cassa automatica
            FUNZ_OPENCASS()

            ' ora esegue il comando di chiusura
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' --- Stampa uno scontrino NON FISCALE contenente il messaggio associato al bisogno di pagare da resto
    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try
            ' Prints a separate slip, so it opens its own file. If another document is still open,
            ' its writer is closed, the file still exists, and COM_OPEN waits its 15 seconds and
            ' throws.
            COM_OPEN()

            Select Case _RULLO
                Case Is >= 80
                    With ListaComandi
                        .WriteLine("7/1/1//")
                        ' The marker row is 36 characters long, so it fills the wide roll exactly
                        ' and is cut to 32 characters on the narrow one.
                        .WriteLine("7/1/1/" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 36) & "/")
                        .WriteLine("7/1/1//")
                        .WriteLine("7/1/1/" & UniformaStringa(_DESCRESIDUOBP, 36) & "/")
                        .WriteLine("7/1/1//")
                        ' The amount followed by " EURO" is right-aligned, and the description row
                        ' above is left-aligned and cut to the roll width.
                        .WriteLine("7/1/1/" & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESIDUOBP) & " EURO", 36, False) & "/")
                        .WriteLine("7/1/1//")
                        .WriteLine("7/1/1/" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 36) & "/")
                    End With
                Case Else
                    With ListaComandi
                        .WriteLine("7/1/1//")
                        .WriteLine("7/1/1/" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32) & "/")
                        .WriteLine("7/1/1//")
                        .WriteLine("7/1/1/" & UniformaStringa(_DESCRESIDUOBP, 32) & "/")
                        .WriteLine("7/1/1//")
                        .WriteLine("7/1/1/" & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESIDUOBP) & " EURO", 32, False) & "/")
                        .WriteLine("7/1/1//")
                        .WriteLine("7/1/1/" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32) & "/")
                    End With
            End Select

            ListaComandi.WriteLine("m/")
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' --- Apre un nuovo documento non fiscale
    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Stampa una nuova riga non fiscale free
    Public Sub NFIS_FREEROW(ByVal stringa As String) Implements InterfacciaGenerale.NFIS_FREEROW
        Try
            Dim descrizioneRiga As String
            Select Case _RULLO
                Case Is >= 80
                    ' Pads or cuts the text to the roll width, turns slashes into dashes and turns
                    ' "TOTALE" into "TOTAL ". It opens nothing, so the writer must already be
                    ' open. The header and tail loops of prospects and order slips print through
                    ' it.
                    descrizioneRiga = UniformaStringa(stringa, 36)
                Case Else
                    descrizioneRiga = UniformaStringa(stringa, 32)
            End Select

            ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Chiude il documento non fiscale
    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try
            ' Writes only the end marker and leaves the file open, unlike NFIS_CLOSE. The caller
            ' has to close it with COM_CLOSE.
            ListaComandi.WriteLine("m/")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' --- Apre uno scontrino prospetto fiscale
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Try
            COM_OPEN()
            Dim arrInt() As String
            Select Case _RULLO
                Case Is >= 80
                    ' Splits on CR and removes LF, so CRLF text and bare-CR text both give one row
                    ' per line. Example: "BAR" CR LF "VIA ROMA" gives "BAR" and "VIA ROMA". A
                    ' trailing CR adds an empty element, which prints as a blank row.
                    arrInt = intestazioneProspetto.Split(Chr(13))
                    For i As Integer = 0 To UBound(arrInt)
                        ' CentraStringa centres each line, and NFIS_FREEROW then cuts the result
                        ' back to 36 characters.
                        NFIS_FREEROW(CentraStringa(Replace(arrInt(i), Chr(10), ""), 36))
                    Next
                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1/                              EURO/")
                Case Else
                    arrInt = intestazioneProspetto.Split(Chr(13))
                    For i As Integer = 0 To UBound(arrInt)
                        ' Narrow-roll version of the same header: each line is centred for 32
                        ' characters, then a blank row and the EURO heading.
                        NFIS_FREEROW(CentraStringa(Replace(arrInt(i), Chr(10), ""), 32))
                    Next
                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1/                          EURO  /")
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' --- METODO PER AGGIUNGERE UN ARTICOLO AL PROSPETTO
    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Try
            Dim descrizioneRiga As String
            Select Case _RULLO
                Case Is >= 80
                    ' Same two-row layout as NFIS_ADDART: "quantity X unit price", then the
                    ' description with the line total right-aligned.
                    descrizioneRiga = UniformaStringa(quantita.ToString & " X " & ElriTor.GestioneMatematica.stdFRM(prezzo), 36)
                    ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")

                    descrizioneRiga = UniformaStringa(Replace(descrizione, "/", "-"), 26) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")
                Case Else
                    descrizioneRiga = UniformaStringa(quantita.ToString & " X " & ElriTor.GestioneMatematica.stdFRM(prezzo), 32)
                    ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")

                    descrizioneRiga = UniformaStringa(Replace(descrizione, "/", "-"), 22) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Aggiunge uno sconto o una maggiorazione allo scontrino fiscale
    'Variazione al totale dello scontrino
    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Try

            Dim descrizioneRiga As String = ""
            Dim descrRiga As String

            ' Same layout as NFIS_ADDSCOMAG. The amount keeps its sign, the 23-character
            ' surcharge-on-total label is cut on the narrow roll, and zero prints nothing.
            Select Case _RULLO
                Case Is >= 80
                    If variazione < 0 Then
                        If suTotale Then
                            descrizioneRiga = "Sconto su totale"
                        Else
                            descrizioneRiga = "Sconto"
                        End If

                        descrizioneRiga = UniformaStringa(descrizioneRiga, 26) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")

                    ElseIf variazione > 0 Then
                        If suTotale Then
                            descrizioneRiga = "Maggiorazione su totale"
                        Else
                            descrizioneRiga = "Maggiorazione"
                        End If

                        descrizioneRiga = UniformaStringa(descrizioneRiga, 26) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")
                    End If
                Case Else
                    If variazione < 0 Then
                        If suTotale Then
                            descrizioneRiga = "Sconto su totale"
                        Else
                            descrizioneRiga = "Sconto"
                        End If

                        descrizioneRiga = UniformaStringa(descrizioneRiga, 22) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")

                    ElseIf variazione > 0 Then
                        If suTotale Then
                            descrizioneRiga = "Maggiorazione su totale"
                        Else
                            descrizioneRiga = "Maggiorazione"
                        End If
                        descrRiga = UniformaStringa(descrizioneRiga, 22) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & descrRiga & "/")
                    End If
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' --- METODO PER CHIUDERE UN PROSPETTO

    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Try
            Dim descrizioneRiga As String = ""
            Dim arrCoda() As String
            Select Case _RULLO
                Case Is >= 80
                    ListaComandi.WriteLine("7/1/1//")

                    ' The dashed separator is 36 characters, matching the wide roll; the narrow
                    ' branch uses 32. The TOTALE label below prints as "TOTAL ".
                    ListaComandi.WriteLine("7/1/1/------------------------------------/")
                    descrizioneRiga = UniformaStringa("TOTALE", 26) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                    ListaComandi.WriteLine("7/1/2/" & descrizioneRiga & "/")
                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1//")
                    ' The tail text is split, cleaned of LF and centred the same way as the header
                    ' in NFIS_OPENPROS.
                    arrCoda = codaProspetto.Split(Chr(13))
                    For i As Integer = 0 To UBound(arrCoda)
                        NFIS_FREEROW(CentraStringa(Replace(arrCoda(i), Chr(10), ""), 36))
                    Next
                    ListaComandi.WriteLine("7/1/1//")
                Case Else
                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1/--------------------------------/")
                    descrizioneRiga = UniformaStringa("TOTALE", 22) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                    ListaComandi.WriteLine("7/1/2/" & descrizioneRiga & "/")
                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1//")
                    arrCoda = codaProspetto.Split(Chr(13))
                    For i As Integer = 0 To UBound(arrCoda)
                        NFIS_FREEROW(CentraStringa(Replace(arrCoda(i), Chr(10), ""), 32))
                    Next
                    ListaComandi.WriteLine("7/1/1//")
            End Select
            ' Ends and closes the prospect. Unlike NFIS_CLOSE, no drawer command and no change
            ' rows are written.
            ListaComandi.WriteLine("m/")
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' --- metodo per aprire comanda
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Try
            ' The order-slip header is centred like the prospect header, but with no EURO column,
            ' because slip rows carry no prices.
            COM_OPEN()
            Dim arrInt() As String
            Select Case _RULLO
                Case Is >= 80
                    arrInt = intestazioneComanda.Split(Chr(13))
                    For i As Integer = 0 To UBound(arrInt)
                        NFIS_FREEROW(CentraStringa(Replace(arrInt(i), Chr(10), ""), 36))
                    Next
                    ListaComandi.WriteLine("7/1/1//")
                Case Else
                    arrInt = intestazioneComanda.Split(Chr(13))
                    For i As Integer = 0 To UBound(arrInt)
                        NFIS_FREEROW(CentraStringa(Replace(arrInt(i), Chr(10), ""), 32))
                    Next
                    ListaComandi.WriteLine("7/1/1//")
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ' --- METODO PER AGGIUNGERE UN ARTICOLO ALLA COMANDA
    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Try
            Dim descrizioneRiga As String
            Select Case _RULLO
                Case Is >= 80
                    ' One row per item: the description in 26 characters (22 on the narrow roll)
                    ' and " X quantity" right-aligned in 10. If " X " plus the formatted quantity
                    ' is longer than 10 characters, only its first 10 are kept. No price is
                    ' printed.
                    descrizioneRiga = UniformaStringa(Replace(descrizione, "/", "-"), 26) & UniformaStringa(" X " & ElriTor.GestioneMatematica.stdFRM(quantita), 10, False)
                    ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")
                Case Else
                    descrizioneRiga = UniformaStringa(Replace(descrizione, "/", "-"), 22) & UniformaStringa(" X " & ElriTor.GestioneMatematica.stdFRM(quantita), 10, False)
                    ListaComandi.WriteLine("7/1/1/" & descrizioneRiga & "/")
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Aggiunge uno sconto o una maggiorazione allo scontrino fiscale
    'Variazione al totale dello scontrino
    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA
        'PER MICRELEC - NON DEVE ESSERE CONSIDERATO
    End Sub

    ' --- METODO PER CHIUDERE UNA COMANDA

    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Try
            Dim descrizioneRiga As String = ""
            Dim arrCoda() As String
            Select Case _RULLO
                Case Is >= 80
                    ' Two blank rows, then the centred tail lines, then the end marker and the
                    ' close. No total is printed on an order slip.
                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1//")
                    arrCoda = codaComanda.Split(Chr(13))
                    For i As Integer = 0 To UBound(arrCoda)
                        NFIS_FREEROW(CentraStringa(Replace(arrCoda(i), Chr(10), ""), 36))
                    Next
                    ListaComandi.WriteLine("7/1/1//")
                Case Else
                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1//")
                    arrCoda = codaComanda.Split(Chr(13))
                    For i As Integer = 0 To UBound(arrCoda)
                        NFIS_FREEROW(CentraStringa(Replace(arrCoda(i), Chr(10), ""), 32))
                    Next
                    ListaComandi.WriteLine("7/1/1//")
            End Select
            ListaComandi.WriteLine("m/")
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "Metodi della PARTE_DISPLAY"

    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Try
            ' The message is padded or cut to 32 characters and split into two 16-character
            ' display rows, which use 0 in the second field where print rows use 1. Example:
            ' "BENVENUTI" gives "BENVENUTI" plus 7 spaces on row one and 16 spaces on row two. The
            ' writer must already be open.
            Dim strLave As String = UniformaStringa(messaggio, 32, True)
            Dim primaRiga As String = Mid(strLave, 1, 16)
            Dim secondaRiga As String = Mid(strLave, 17, 16)
            ListaComandi.WriteLine("7/0/1/" & primaRiga & "/")
            ListaComandi.WriteLine("7/0/2/" & secondaRiga & "/")

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Try
            Dim prima As String = ""
            Dim seconda As String = ""

            ' Each row is forced to exactly 16 characters, so after joining the second row starts
            ' at position 17. Example: "CAFFE" (5 characters) gets 11 trailing spaces.
            If Len(primaRiga) >= 16 Then
                prima = Mid(primaRiga, 1, 16)
            Else
                prima = primaRiga & Space(16 - Len(primaRiga))
            End If

            If Len(secondaRiga) >= 16 Then
                seconda = Mid(secondaRiga, 1, 16)
            Else
                seconda = secondaRiga & Space(16 - Len(secondaRiga))
            End If

            DISP_LOAD(prima & seconda)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES

        Try

            Dim StringToDisplay As String = ""

            ' "TOTAL:" (6 characters) plus a 10-character amount fills the first row exactly, and
            ' "RESTO:" plus the clamped change fills the second.
            StringToDisplay = "TOTAL:" & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False) & "RESTO:" & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)

            DISP_LOAD(StringToDisplay)

        Catch ex As Exception
            Throw ex
        End Try


    End Sub

#End Region

#Region "Funzioni dispositivo Fiscale"

    'AZZERRAMENTI GIORNALIERI--------------------------------------------------
    'eseguito durante il comando di chiusura della cassa
    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        Try
            ' The X report command is written only on the wide roll. Nothing is opened here, so
            ' the writer must already be open.
            If _RULLO >= 80 Then ListaComandi.WriteLine("x/1///")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    'chiude definitivamente il giorno contabile
    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        Try
            ' The Z report command follows the same rule: only on the wide roll, and only into a
            ' writer that is already open.
            If _RULLO >= 80 Then ListaComandi.WriteLine("x/7///")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        ' Always returns an empty string.
        NEXT_NSCONTRINO = ""
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ' Carica una stringa specificata nel lun specificato. allSin= True allinea il testo a sinistra con spazi a destra
    ' se il lun specificato è minore della lunghezza della stringa in ingresso troncherà la stringa e fornirà in uscita le
    ' prime lun lettere della stringa
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        ' Example: "TOTALE EURO" with lun 26 gives "TOTAL  EURO" followed by 15 spaces. Both
        ' replacements run after padding and swap strings of equal length, so the result always
        ' has exactly lun characters. A Nothing input has length 0 and becomes lun spaces.
        Dim ritorno As String = ""
        Try
            If Len(str) >= lun Then
                ritorno = Mid(str, 1, lun)
            Else
                If allSin Then
                    ritorno = str & Space(lun - Len(str))
                Else
                    ritorno = Space(lun - Len(str)) & str
                End If
            End If

            ' The match is case-sensitive, so only uppercase TOTALE is replaced; "totale" is left
            ' alone.
            ritorno = Replace(ritorno, "TOTALE", "TOTAL ")
            ritorno = Replace(ritorno, "/", "-")
        Catch ex As Exception
            Throw ex
        End Try
        Return ritorno
    End Function

    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String
        ' Moves forward from start until it reaches a CR or the last character. Example: "AB", CR,
        ' "CD" with start 1 stops at position 3, returns "AB" and leaves "CD" in stringaLavoro.
        ' Without a CR, everything up to the last character is returned and the working string
        ' becomes empty.
        While Mid(stringaLavoro, start, 1) <> Chr(13) And start < Len(stringaLavoro)
            start += 1
        End While

        Dim ritorno As String
        If Mid(stringaLavoro, start, 1) = Chr(13) Then
            ritorno = Mid(stringaLavoro, 1, start - 1)
        Else
            ritorno = Mid(stringaLavoro, 1, start)
        End If
        ' stringaLavoro is ByRef, so the consumed text, including the CR, is removed for the
        ' caller's next call.
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))
        Return ritorno
    End Function

    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim ritorno As String = ""
        Try
            ' Text longer than lun is cut to lun characters, and empty text becomes lun spaces.
            If Len(str) >= lun Then
                ritorno = Mid(str, 1, lun)
            Else
                If Len(str) = 0 Then
                    ritorno = Space(lun)
                Else
                    ' CInt rounds halves to even. With lun 36, "ABC" gives 33/2 = 16.5, so 16
                    ' leading spaces, and "AB" gives exactly 17. Trailing spaces are then added,
                    ' and the callers' NFIS_FREEROW cuts the row back to the roll width.
                    Dim spaziSinistra As Integer = CInt((lun - Len(str)) / 2)
                    ritorno = Space(spaziSinistra) & str
                    ritorno = ritorno & Space(lun - Len(str))
                End If

            End If

        Catch ex As Exception
            Throw ex
        End Try
        Return ritorno
    End Function
End Class
