' Drives a serial cash register by turning the InterfacciaGenerale calls for fiscal receipts,
' invoices, non-fiscal slips, summaries, order tickets, customer display and reports into
' quoted-text command strings. SET_CLASS must run first: it stores the port settings, the model
' name in _PERCORSO, the totals and the payments that every later call reads. A sale then follows
' an open, add, close order: each open method reaches COM_OPEN, the add methods send one or more
' rows, and most close methods send totals or payments and then close the port. Every byte goes
' out through InvioComandoSeriale, which drops some commands by model and hands the rest to
' GestioneComunicazioneSeriale. The model name picks line widths, display layouts and whole
' command sequences, and unknown names fall to the default branches.
Imports ElriTor

''' <summary>
''' Keeps one sale's state between calls, so a new sale needs a new SET_CLASS before its open call,
''' or the payments and totals of the previous sale are printed again.
''' </summary>
Public Class NEW_XONXOFF
    Implements InterfacciaGenerale

    Private _VARIAZIONESUTOT As Decimal = 0
    Private _TOTALESCONTRINO As Decimal = 0

    ''' <summary>
    ''' Payment amounts by kind. FIS_CLOSE sends each one that is above zero, and SET_CLASS adds
    ''' them together to derive _RESTOCALCOLATO.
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
    ''' <summary>
    ''' Only the value 3 changes the flag that InvioComandoSeriale passes to the serial layer; every
    ''' other value gives the same behaviour.
    ''' </summary>
    Private _FLUSSO As Integer = 0

    ''' <summary>
    ''' Model name, compared against the literals "3i", "Fasy", "E.D.it", "RCH ONDA SPOT" and
    ''' "Cassetto" throughout the class; a name that matches none of them gets the Case Else
    ''' sequences and the 32-column width.
    ''' </summary>
    Private _PERCORSO As String = ""
    Private _RULLO As Integer = 0
    ''' <summary>
    ''' Characters per display row. Only 20 and 16 produce display output; any other size makes
    ''' DISP_LOAD, DISP_LOAD2R and DISP_LOADTOTRES send nothing.
    ''' </summary>
    Private _DISPLAYSIZE As Integer = 0
    ''' <summary>
    ''' Read only in the 3i branch of DISP_LOAD, where 1 sends both halves of the message in a
    ''' single command.
    ''' </summary>
    Private _DISPLAYRIGHE As Integer = 0
    ''' <summary>
    ''' FIS_CLOSE prints at most one of _PARTITAIVA and _CODICEFISCALE, and the VAT number wins when
    ''' both are set.
    ''' </summary>
    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""
    Private _TABSCOPARLANTE As DataTable = Nothing
    ''' <summary>
    ''' Printed only by NFIS_RESBP, as a description line followed by the amount.
    ''' </summary>
    Private _RESIDUOBP As Decimal = 0
    Private _DESCRESIDUOBP As String = ""
    ''' <summary>
    ''' Change owed to the customer, derived in SET_CLASS and clamped so it is never negative.
    ''' NFIS_CLOSE and DISP_LOADTOTRES print it.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0
    ''' <summary>
    ''' Modalita di settaggio delle variabili da utilizzare per istanziare un registratore telematico
    ''' </summary>
    ''' <param name="VARIAZIONESUTOT">
    ''' Variazione che serve per il totale solo se variazione suto e true
    ''' </param>
    ''' <param name="TOTALESCONTRINO">
    ''' Se scontrino e' finale il totale dello scontrino
    ''' </param>
    ''' <param name="SCONTRINOFINALE">
    ''' Serve per definire se chiudere lo scontrino col resto o meno
    ''' </param> 
    ''' <param name="MISURATORE">
    ''' Variabile che definisce l'unita di misura in Hg, Kg, Lt, N_ altrimenti vuoto
    ''' </param>
    ''' <param name="NONFISCALE">
    ''' Variabile che serve per definire se il documento che stamperemo e' fiscale o non fiscale, true e' non fiscale
    ''' </param>
    ''' <param name="BAUD">
    ''' Baud rate con cui settare la porta COM del registratore
    ''' </param>
    ''' <param name="DATO">
    ''' Variabile che serve per definire in quanti bit composto il dato, solitamente dato: 8 bit
    ''' </param>
    ''' <param name="BITSTOP">
    ''' Variabile che serve per definire se usare 1.5 o 2 bit di stop
    ''' </param>
    ''' <param name="PORTA">
    ''' Porta seriale su cui o connesso il registratore
    ''' </param>
    ''' <param name="FLUSSO">
    ''' Variabile che serve per definire se il flusso e xon-xoff = 3 (non utilizza cts, dtr, rts)
    ''' </param>
    ''' <param name="PERCORSO">
    ''' Nome modello del registratore telematico che si sta utilizzando
    ''' </param>
    ''' <param name="RULLO">
    ''' Serve per definire se il registratore stampa su giornale (rullo)
    ''' </param>
    ''' <param name="DISPLAYSIZE">
    ''' Settaggi del Display delle determinate righe di testo
    ''' </param>
    ''' <param name="DISPLAYRIGHE">
    ''' Indica il numero delle righe di testo del display
    ''' </param>
    ''' <param name="PARTITAIVA">
    ''' Se stringa diversa da vuoto stamperemo su scontrino la partita iva dell'utente
    ''' </param> 
    ''' <param name="CODICEFISCALE">
    ''' Se stringa diversa da vuoto stamperemo su scontrino il codice fiscale dell'utente
    ''' </param>
    ''' <param name="TABSCOPARLANTE">
    ''' Layout che definisce le sequenze ascii da utilizzare per gestire vari tipi di registratori
    ''' </param> 
    ''' <param name="RESIDUOBP">
    ''' Indica l'eventuale residuo di un buono pasto parziale
    ''' </param>
    ''' <param name="DESCRESIDUOBP">
    ''' Indica la descrizione del residuo del buono pasto parziale
    ''' </param>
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

            ' Change is all payments minus the total. For example, a total of 12.50 paid with 20
            ' in cash gives 7.50, while 10 paid against 12.50 gives -2.50, which the next line
            ' clamps to 0.
            _RESTOCALCOLATO = _PAGCREDITO + _PAGTICKET + _PAGCONTANTE - _TOTALESCONTRINO
            If _RESTOCALCOLATO < 0 Then _RESTOCALCOLATO = 0
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Checks that the port can be used by opening it and closing it again straight away. It
    ''' returns 0 on success, and any exception from setup, open or close gives 410.
    ''' </summary>
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        Dim codiceErrore As Integer = 0
        Try
            ' The port name is "COM" followed by the number, so _PORTA 3 becomes "COM3".
            GestioneComunicazioneSeriale.settaComunicazione("COM" & _PORTA.ToString, _BAUD, _PARITA, _DATO, _STOP)
            GestioneComunicazioneSeriale.apriComunicazione()
            COM_CLOSE()
        Catch ex As Exception
            codiceErrore = 410
        End Try


        Return codiceErrore
    End Function
    ''' <summary>
    ''' Every open path (FIS_OPEN, DOC_OPEN, NFIS_OPEN, NFIS_RESBP, NFIS_OPENPROS, NFIS_OPENCMDA)
    ''' goes through here, so the port settings from SET_CLASS are applied again on each sale.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try
            GestioneComunicazioneSeriale.settaComunicazione("COM" & _PORTA.ToString, _BAUD, _PARITA, _DATO, _STOP)
            GestioneComunicazioneSeriale.apriComunicazione()
            ' "Kc" is sent right after opening. InvioComandoSeriale discards it for "Fasy" and
            ' "Cassetto", so those models start with the next command.
            InvioComandoSeriale("Kc")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            ' FIS_CLOSE, DOC_CLOSE and the non-fiscal closes all end here, so any output after a
            ' close needs a new COM_OPEN.
            GestioneComunicazioneSeriale.chiudiComunicazione()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Opens the port and, when the settings ask for it, prints the operator name as the first line
    ''' of the fiscal receipt.
    ''' </summary>
    Public Sub FIS_OPEN() Implements InterfacciaGenerale.FIS_OPEN
        Try
            COM_OPEN()

            If Libreria_Impostazioni._VG_SCONTRINO_OperatoreSuScontrinoFiscale = True Then
                ' The logged user's name is wrapped in quotes with "Oper: " before it, and the
                ' line is sent with the "@39F" suffix.
                InvioComandoSeriale("""" & "Oper: " + Libreria_Impostazioni._VG_UTENTE_nome & """" & "@39F")
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        Try
            ' Description width per model: 30 for "3i" and "Fasy", 12 for "RCH ONDA SPOT", and 32
            ' for every other model.
            Dim lun As Integer = 32
            Select Case _PERCORSO
                Case "3i"
                    lun = 30
                Case "RCH ONDA SPOT"
                    lun = 12
                Case "Fasy"
                    lun = 30
            End Select

            Dim stringa As String

            ' The test is an exact decimal comparison, so 1 and 1.0 take the single-row path and
            ' anything else, including 0.5, takes the two-row path.
            If quantita = 1 Then
                ' The description is padded or cut to lun and then trimmed, so it ends with no
                ' trailing spaces. The amount is the stdRND result times 100 with no decimals,
                ' followed by "H", the department number and "R". If stdRND returns 2.5 for
                ' department 1, the tail is "250H1R".
                stringa = """" & UniformaStringa(descrizione, lun).Trim & """" & Format(stdRND(prezzo) * 100, "0") & "H" & reparto.ToString & "R"
                InvioComandoSeriale(stringa)
            Else

                ' With a quantity other than 1, the sale row carries the line total
                ' prezzoPerQuantita, sent without stdRND, and a second row follows it.
                stringa = """" & UniformaStringa(descrizione, lun).Trim & """" & Format(prezzoPerQuantita * 100, "0") & "H" & reparto.ToString & "R"
                InvioComandoSeriale(stringa)

                ' The "price X quantity" text comes from Decimal.ToString, so its decimal
                ' separator follows the current culture.
                stringa = """" & UniformaStringa(prezzo.ToString + " X " + quantita.ToString, lun).Trim & """" & "@"
                InvioComandoSeriale(stringa)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Sends one price variation. A negative value and a positive value get different suffixes,
    ''' zero sends nothing, and suTotale chooses the variant for the whole receipt.
    ''' </summary>
    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        Try
            Dim stringa As String = ""
            If variazione < 0 Then

                If suTotale = True Then

                    ' The amount is negated before sending, so the printer always gets a positive
                    ' figure in hundredths. The "=" prefix appears only on variations applied to
                    ' the total.
                    stringa = "=" & Format(stdRND(-variazione) * 100, "0") & "H4M"
                    InvioComandoSeriale(stringa)
                Else
                    stringa = Format(stdRND(-variazione) * 100, "0") & "H3M"
                    InvioComandoSeriale(stringa)
                End If

            ElseIf variazione > 0 Then

                If suTotale = True Then
                    stringa = "=" & Format(stdRND(variazione) * 100, "0") & "H8M"
                    InvioComandoSeriale(stringa)
                Else
                    stringa = Format(stdRND(variazione) * 100, "0") & "H7M"
                    InvioComandoSeriale(stringa)
                End If

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Ends the fiscal receipt: one optional identification or order line, then the payment
    ''' commands, then the port is closed.
    ''' </summary>
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.FIS_CLOSE
        Try

            ' Only one identification line is printed. A VAT number wins over a tax code, and
            ' either one replaces the order-number line.
            If _PARTITAIVA <> "" Then
                InvioComandoSeriale("""" & _PARTITAIVA & """" & "@39F")
            ElseIf _CODICEFISCALE <> "" Then
                InvioComandoSeriale("""" & _CODICEFISCALE & """" & "@39F")
            Else
                Select Case _PERCORSO
                    Case "RCH ONDA SPOT"

                        If numeroOrdinazione > 0 Then
                            InvioComandoSeriale("""" & "ORDINAZIONE : " & numeroOrdinazione & """" & "@39F")
                        End If
                    ' "3i" and "Fasy" never print the order number. Every other model prints it
                    ' only when it is above zero.
                    Case "3i", "Fasy"
                    Case Else
                        If numeroOrdinazione > 0 Then
                            InvioComandoSeriale("""" & "ORDINAZIONE : " & numeroOrdinazione & """" & "@39F")
                        End If
                End Select
            End If

            ' Payments go out in a fixed order: meal ticket, then cash, then credit. Each is sent
            ' in hundredths and only when it is above zero.
            If _PAGTICKET > 0 Then
                InvioComandoSeriale(Format(_PAGTICKET * 100, "0") & "H4T")
            End If
            If _PAGCONTANTE > 0 Then
                ' When the three payments add up exactly to the total, cash is sent as a bare "1T"
                ' with no amount. Otherwise the cash amount is included. For example, a total of
                ' 10 paid with 4 in tickets and 6 in cash sends "1T", but 20 in cash against 10
                ' sends "2000H1T".
                If _TOTALESCONTRINO = _PAGTICKET + _PAGCREDITO + _PAGCONTANTE Then
                    InvioComandoSeriale("1T")
                Else
                    InvioComandoSeriale(Format(_PAGCONTANTE * 100, "0") & "H1T")
                End If
            End If
            If _PAGCREDITO > 0 Then
                InvioComandoSeriale(Format(_PAGCREDITO * 100, "0") & "H5T")
            End If

            ' For "Cassetto", the drawer command is the only one that InvioComandoSeriale lets
            ' through, so the receipt reduces to opening the drawer.
            If _PERCORSO = "Cassetto" Then
                InvioComandoSeriale("a" & Chr(7))
            End If

            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Opens the port and sends the invoice header. Only "3i", "E.D.it" and "Fasy" get a header;
    ''' for any other model only the "Kc" from COM_OPEN is sent.
    ''' </summary>
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        Try
            COM_OPEN()
            Dim numeroDoc As String
            Select Case _PERCORSO
                Case "3i"
                    ' The invoice number is padded to at least four digits, so 7 becomes "0007"
                    ' while 12345 stays "12345".
                    numeroDoc = Format(numeroFattura, "0000")
                    InvioComandoSeriale("""" & numeroDoc & """" & "19F")
                    InvioComandoSeriale("""" & UniformaStringa(denominazione, 32) & """" & "192F")
                    InvioComandoSeriale("""" & UniformaStringa(indirizzo, 32) & """" & "193F")
                    InvioComandoSeriale("""" & UniformaStringa(cap, 32) & """" & "194F")
                    ' Name, address and postcode are padded or cut to 32 characters and the VAT
                    ' number to 11. Unlike item rows, these fields are not trimmed, so trailing
                    ' spaces are sent.
                    InvioComandoSeriale("""" & UniformaStringa(partitaIva, 11) & """" & "195F")
                Case "E.D.it"
                    numeroDoc = Format(numeroFattura, "0000")
                    InvioComandoSeriale("""" & numeroDoc & """" & "@99F")
                    InvioComandoSeriale("""" & UniformaStringa(denominazione, 32) & """" & "@")
                    InvioComandoSeriale("""" & UniformaStringa(indirizzo, 32) & """" & "@")
                    InvioComandoSeriale("""" & UniformaStringa(cap, 32) & """" & "@")
                    InvioComandoSeriale("""" & UniformaStringa(partitaIva, 11) & """" & "@")
                    InvioComandoSeriale("937F")

                ' "Fasy" sends the four customer lines first and the invoice number last, without
                ' the four-digit padding the other two models use.
                Case "Fasy"
                    InvioComandoSeriale("""" & UniformaStringa(denominazione, 32) & """" & "@38F")
                    InvioComandoSeriale("""" & UniformaStringa(indirizzo, 32) & """" & "@38F")
                    InvioComandoSeriale("""" & UniformaStringa(cap, 32) & """" & "@38F")
                    InvioComandoSeriale("""" & UniformaStringa(partitaIva, 11) & """" & "@38F")

                    InvioComandoSeriale("""" & numeroFattura & """" & "101M")

            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Builds invoice rows exactly the way FIS_ADDART builds receipt rows, with the same widths per
    ''' model and the same one-row or two-row choice.
    ''' </summary>
    Public Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Try
            Dim lun As Integer = 32
            Select Case _PERCORSO
                Case "3i"
                    lun = 30
                Case "Fasy"
                    lun = 30
                Case "RCH ONDA SPOT"
                    lun = 12
            End Select

            Dim stringa As String

            If quantita = 1 Then
                stringa = """" & UniformaStringa(descrizione, lun).Trim & """" & Format(stdRND(prezzo) * 100, "0") & "H" & reparto.ToString & "R"
                InvioComandoSeriale(stringa)
            Else

                stringa = """" & UniformaStringa(descrizione, lun).Trim & """" & Format(prezzoPerQuantita * 100, "0") & "H" & reparto.ToString & "R"
                InvioComandoSeriale(stringa)

                stringa = """" & UniformaStringa(prezzo.ToString + " X " + quantita.ToString, lun).Trim & """" & "@"
                InvioComandoSeriale(stringa)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Same commands as FIS_ADDSCOMAG, sent inside an open invoice.
    ''' </summary>
    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Try
            Dim stringa As String = ""
            If variazione < 0 Then

                If suTotale = True Then

                    stringa = "=" & Format(stdRND(-variazione) * 100, "0") & "H4M"
                    InvioComandoSeriale(stringa)
                Else
                    stringa = Format(stdRND(-variazione) * 100, "0") & "H3M"
                    InvioComandoSeriale(stringa)
                End If

            ElseIf variazione > 0 Then

                If suTotale = True Then
                    stringa = "=" & Format(stdRND(variazione) * 100, "0") & "H8M"
                    InvioComandoSeriale(stringa)
                Else
                    stringa = Format(stdRND(variazione) * 100, "0") & "H7M"
                    InvioComandoSeriale(stringa)
                End If

            End If


        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub
    ''' <summary>
    ''' Closes the invoice with "1T" for every model; "3i" then also sends "191F". After that it
    ''' handles the drawer for "Cassetto" and closes the port.
    ''' </summary>
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Try
            Select Case _PERCORSO
                Case "3i"
                    InvioComandoSeriale("1T")
                    InvioComandoSeriale("191F")
                Case "E.D.it"
                    InvioComandoSeriale("1T")
                Case Else
                    InvioComandoSeriale("1T")
            End Select

            If _PERCORSO = "Cassetto" Then
                InvioComandoSeriale("a" & Chr(7))
            End If
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' COM_OPEN runs before the model switch, so "RCH ONDA SPOT" also opens the port even though it
    ''' prints no slip.
    ''' </summary>
    Public Sub NFIS_OPEN(Optional ByVal StampaIntestazione As Boolean = False) Implements InterfacciaGenerale.NFIS_OPEN
        Try
            Dim lun As Integer = 32
            COM_OPEN()
            Select Case _PERCORSO
                Case "RCH ONDA SPOT"
                    ''''''niente
                Case Else
                    InvioComandoSeriale("j")
                    ' The header "EURO" is right-aligned in 32 columns (28 spaces, then the word),
                    ' above the amount column that the rows fill.
                    InvioComandoSeriale("""" & UniformaStringa("EURO", lun, False) & """" & "@")
            End Select
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub
    ''' <summary>
    ''' Prints a non-fiscal item as plain text lines ending in "@". Every line is 32 columns wide:
    ''' 22 for the text and 10 for the right-aligned amount.
    ''' </summary>
    Public Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
        Try
            Select Case _PERCORSO
                Case "RCH ONDA SPOT"
                    ''''''niente
                Case Else
                    Dim lun As Integer = 32
                    Dim stringa As String

                    If quantita = 1 Then
                        ' The description is padded or cut to 22 characters. The rounded price
                        ' uses the "0.00" format, so its decimal separator follows the current
                        ' culture, and it is right-aligned in the last 10 columns.
                        stringa = UniformaStringa(descrizione, lun - 10) & UniformaStringa(Format(stdRND(prezzo), "0.00"), 10, False)
                        InvioComandoSeriale("""" & UniformaStringa(stringa, lun) & """" & "@")

                    Else
                        ' With a quantity other than 1, the "price X quantity" line comes first
                        ' and the description with the line total follows. This is the reverse of
                        ' the fiscal order.
                        stringa = UniformaStringa(stdRND(prezzo).ToString + " X " + quantita.ToString, lun)
                        InvioComandoSeriale("""" & UniformaStringa(stringa, lun) & """" & "@")

                        stringa = UniformaStringa(descrizione, lun - 10) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
                        InvioComandoSeriale("""" & UniformaStringa(stringa, lun) & """" & "@")
                    End If
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Prints a variation line on the non-fiscal slip. Unlike the fiscal methods, the amount keeps
    ''' its sign, so a discount shows as a negative figure.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Try
            Select Case _PERCORSO
                Case "RCH ONDA SPOT"
                    ''''''niente
                Case Else
                    Dim lun As Integer = 32
                    Dim stringa As String = ""
                    Dim descrizione As String

                    If variazione < 0 Then

                        If suTotale Then
                            descrizione = "Sconto su totale"
                        Else
                            descrizione = "Sconto"
                        End If

                        stringa = UniformaStringa(descrizione, lun - 10) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                        InvioComandoSeriale("""" & UniformaStringa(stringa, lun) & """" & "@")

                    ElseIf variazione > 0 Then
                        If suTotale Then
                            ' The label is cut to 22 columns, so "Maggiorazione su totale" (23
                            ' characters) prints as "Maggiorazione su total".
                            descrizione = "Maggiorazione su totale"
                        Else
                            descrizione = "Maggiorazione"
                        End If
                        stringa = UniformaStringa(descrizione, lun - 10) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                        InvioComandoSeriale("""" & UniformaStringa(stringa, lun) & """" & "@")
                    End If
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' For "RCH ONDA SPOT" it only closes the port. Every other model gets the total block, the
    ''' closing "J", the drawer command and then the port close.
    ''' </summary>
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.NFIS_CLOSE
        Try
            Select Case _PERCORSO
                Case "RCH ONDA SPOT"
                    COM_CLOSE()
                Case Else
                    Dim lun As Integer = 32

                    ' A negative total skips the total, cash and change lines along with one of
                    ' the two blank lines.
                    If _TOTALESCONTRINO >= 0 Then
                        ' The label contains "TOTALE", which InvioComandoSeriale replaces with
                        ' "TOT.  ". Both are six characters, so the line stays 32 wide.
                        Dim linea As String = UniformaStringa("TOTALE EURO           ", lun - 10) & UniformaStringa(Format(_TOTALESCONTRINO, "0.00"), 10, False)
                        InvioComandoSeriale("""" & UniformaStringa(linea, lun) & """" & "@")

                        ' Cash and change lines appear only when change is owed. An exact payment
                        ' prints the total alone.
                        If _RESTOCALCOLATO > 0 Then

                            ' The "CONTANTE" figure is the cash received.
                            linea = UniformaStringa("CONTANTE              ", lun - 10) & UniformaStringa(Format(_PAGCONTANTE, "0.00"), 10, False)
                            InvioComandoSeriale("""" & UniformaStringa(linea, lun) & """" & "@")

                            linea = UniformaStringa("RESTO                 ", lun - 10) & UniformaStringa(Format(_RESTOCALCOLATO, "0.00"), 10, False)
                            InvioComandoSeriale("""" & UniformaStringa(linea, lun) & """" & "@")

                        End If
                        InvioComandoSeriale("""" & " " & """" & "@")
                    End If
                    InvioComandoSeriale("""" & " " & """" & "@")
                    InvioComandoSeriale("J")

                    ' Only "E.D.it" also shows total and change on the customer display. Because
                    ' this happens before COM_CLOSE, it reuses the open port.
                    If _PERCORSO = "E.D.it" Then
                        DISP_LOADTOTRES()
                    End If
                    ' The drawer command is sent here for every model that reaches this branch,
                    ' not only for "Cassetto".
                    FUNZ_OPENCASS()
                    COM_CLOSE()
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Prints a slip for the remaining meal-voucher balance on its own, opening and closing the
    ''' port itself. It must not be called while another slip is open, since it ends by closing the
    ''' port.
    ''' </summary>
    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try
            Select Case _PERCORSO
                Case "RCH ONDA SPOT"
                    ''''''niente
                Case Else
                    COM_OPEN()
                    InvioComandoSeriale("j")
                    InvioComandoSeriale("""" & " " & """" & "@")
                    InvioComandoSeriale("""" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32) & """" & "@")
                    InvioComandoSeriale("""" & " " & """" & "@")
                    InvioComandoSeriale("""" & UniformaStringa(_DESCRESIDUOBP, 32) & """" & "@")
                    InvioComandoSeriale("""" & " " & """" & "@")
                    ' The amount from stdFRM, followed by " EURO  ", is right-aligned in 32
                    ' columns.
                    InvioComandoSeriale("""" & UniformaStringa(stdFRM(_RESIDUOBP) & " EURO  ", 32, False) & """" & "@")
                    InvioComandoSeriale("""" & " " & """" & "@")
                    InvioComandoSeriale("""" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32) & """" & "@")
                    InvioComandoSeriale("""" & " " & """" & "@")
                    InvioComandoSeriale("J")
                    COM_CLOSE()
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Starts a free-text slip without opening the port, so COM_OPEN must already have run.
    ''' NFIS_CLOSEDOC also leaves the port open.
    ''' </summary>
    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Try
            Select Case _PERCORSO
                Case "RCH ONDA SPOT"
                    ''''''niente
                Case Else
                    InvioComandoSeriale("j")
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Each free row is padded or cut to 32 characters. The summary and order-ticket methods also
    ''' route their rows through here.
    ''' </summary>
    Public Sub NFIS_FREEROW(ByVal stringa As String) Implements InterfacciaGenerale.NFIS_FREEROW
        Try
            Select Case _PERCORSO
                Case "RCH ONDA SPOT"
                    ''''''niente
                Case Else
                    InvioComandoSeriale("""" & UniformaStringa(stringa, 32) & """" & "@")
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Sends the closing "J" and the drawer command for "Cassetto", but does not close the port;
    ''' the caller must call COM_CLOSE.
    ''' </summary>
    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try
            Select Case _PERCORSO
                Case "RCH ONDA SPOT"
                    ''''''niente
                Case Else
                    InvioComandoSeriale("J")
                    If _PERCORSO = "Cassetto" Then
                        InvioComandoSeriale("a" & Chr(7))
                    End If
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Opens the port and prints a summary header. Each line of the header is centred in 32
    ''' columns, then a blank line and a right-aligned "EURO" follow.
    ''' </summary>
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Try
            Select Case _PERCORSO
                Case "RCH ONDA SPOT"
                    ''''''niente
                Case Else
                    COM_OPEN()
                    InvioComandoSeriale("j")
                    ' Any line feed left in a piece after the split is removed before centring, so
                    ' CR-LF separated text gives one centred row per line.
                    Dim righeIntestazione() As String = intestazioneProspetto.Split(vbCrLf)
                    For i = 0 To UBound(righeIntestazione)
                        NFIS_FREEROW(CentraStringa(Replace(righeIntestazione(i), vbLf, ""), 32))
                    Next
                    InvioComandoSeriale("""" & " " & """" & "@")
                    InvioComandoSeriale("""" & UniformaStringa("EURO", 32, False) & """" & "@")
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Unlike NFIS_ADDART, it always prints the quantity line, even for a quantity of 1, and it
    ''' writes quantity before price ("2 X ..." rather than "... X 2").
    ''' </summary>
    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Try
            Select Case _PERCORSO
                Case "RCH ONDA SPOT"
                    ''''''niente
                Case Else
                    Dim riga As String = UniformaStringa(quantita.ToString + " X " + stdFRM(prezzo), 32)
                    NFIS_FREEROW(riga)
                    ' The description takes 22 columns and the stdFRM line total is right-aligned
                    ' in the last 10.
                    riga = UniformaStringa(descrizione, 22) & UniformaStringa(stdFRM(prezzoPerQuantita), 10, False)
                    NFIS_FREEROW(riga)
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Same layout as NFIS_ADDSCOMAG, with amounts formatted by stdFRM and sent through
    ''' NFIS_FREEROW. Zero prints nothing, and negative amounts keep their sign.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Try
            Select Case _PERCORSO
                Case "RCH ONDA SPOT"
                    ''''''niente
                Case Else
                    Dim descrizione As String
                    If variazione < 0 Then
                        If suTotale Then
                            descrizione = "Sconto su totale"
                        Else
                            descrizione = "Sconto"
                        End If
                        Dim riga As String = UniformaStringa(descrizione, 22) & UniformaStringa(stdFRM(variazione), 10, False)
                        NFIS_FREEROW(riga)
                    ElseIf variazione > 0 Then
                        If suTotale Then
                            descrizione = "Maggiorazione su totale"
                        Else
                            descrizione = "Maggiorazione"
                        End If
                        Dim riga As String = UniformaStringa(descrizione, 22) & UniformaStringa(stdFRM(variazione), 10, False)
                        NFIS_FREEROW(riga)
                    End If
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Ends a summary: a 32-dash rule, the total line, two blank lines, the centred footer lines
    ''' and "J". The drawer opens only for "Cassetto", and then the port is closed.
    ''' </summary>
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Try
            Select Case _PERCORSO
                Case "RCH ONDA SPOT"
                    ''''''niente
                Case Else
                    Dim riga As String = ""

                    InvioComandoSeriale("""" & " " & """" & "@")
                    NFIS_FREEROW("--------------------------------")
                    ' The total is read from _TOTALESCONTRINO, so SET_CLASS must have been given
                    ' the summary total before this call.
                    riga = UniformaStringa("TOTALE", 22) & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
                    NFIS_FREEROW(riga)
                    InvioComandoSeriale("""" & " " & """" & "@")
                    InvioComandoSeriale("""" & " " & """" & "@")
                    Dim righeProspetto() As String = codaProspetto.Split(vbCrLf)
                    For i = 0 To UBound(righeProspetto)
                        NFIS_FREEROW(CentraStringa(Replace(righeProspetto(i), vbLf, ""), 32))
                    Next
                    InvioComandoSeriale("""" & " " & """" & "@")
                    InvioComandoSeriale("J")

                    If _PERCORSO = "Cassetto" Then
                        InvioComandoSeriale("a" & Chr(7))
                    End If
                    COM_CLOSE()
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Opens the port and prints the centred header of an order ticket. No amount column is set up,
    ''' because the rows carry only quantities.
    ''' </summary>
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Try
            Select Case _PERCORSO
                Case "RCH ONDA SPOT"
                    ''''''niente
                Case Else
                    COM_OPEN()
                    InvioComandoSeriale("j")
                    Dim righeIntestazione() As String = intestazioneComanda.Split(vbCrLf)
                    For i = 0 To UBound(righeIntestazione)
                        NFIS_FREEROW(CentraStringa(Replace(righeIntestazione(i), vbLf, ""), 32))
                    Next
                    InvioComandoSeriale("""" & " " & """" & "@")

            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Try
            Select Case _PERCORSO
                Case "RCH ONDA SPOT"
                    ''''''niente
                Case Else
                    ' Each row is the description in 22 columns followed by " X " and the stdFRM
                    ' quantity, right-aligned in 10 columns. No prices are printed.
                    Dim riga As String = UniformaStringa(descrizione, 22) & UniformaStringa(" X " & stdFRM(quantita), 10, False)
                    NFIS_FREEROW(riga)
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA

    End Sub
    ''' <summary>
    ''' Ends an order ticket with two blank lines, the centred footer lines, a blank line and "J",
    ''' then opens the drawer only for "Cassetto" and closes the port. No total is printed.
    ''' </summary>
    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Try
            Select Case _PERCORSO
                Case "RCH ONDA SPOT"
                    ''''''niente
                Case Else
                    Dim riga As String = ""

                    InvioComandoSeriale("""" & " " & """" & "@")
                    InvioComandoSeriale("""" & " " & """" & "@")
                    Dim righeProspetto() As String = codaComanda.Split(vbCrLf)
                    For i = 0 To UBound(righeProspetto)
                        NFIS_FREEROW(CentraStringa(Replace(righeProspetto(i), vbLf, ""), 32))
                    Next
                    InvioComandoSeriale("""" & " " & """" & "@")
                    InvioComandoSeriale("J")

                    If _PERCORSO = "Cassetto" Then
                        InvioComandoSeriale("a" & Chr(7))
                    End If
                    COM_CLOSE()
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Writes one message to the customer display. The message is padded or cut to two rows of the
    ''' display width, and the model decides the command layout.
    ''' </summary>
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Try
            Select Case _DISPLAYSIZE
                Case 20
                    Select Case _PERCORSO
                        Case "RCH ONDA SPOT"
                            ''''''niente
                        Case "E.D.it"
                            ' At width 20 the message becomes 40 characters, split into characters
                            ' 1 to 20 and 21 to 40. "Hello" fills the first row and leaves the
                            ' second row as spaces.
                            Dim msg As String = UniformaStringa(messaggio, 40)
                            Dim primaRiga As String = Mid(msg, 1, 20)
                            Dim secondaRiga As String = Mid(msg, 21, 20)
                            InvioComandoSeriale("1%" & """" & primaRiga & """")
                            InvioComandoSeriale("2%" & """" & secondaRiga & """")
                        Case "Fasy"
                            Dim msg As String = UniformaStringa(messaggio, 40)
                            Dim primaRiga As String = Mid(msg, 1, 20)
                            Dim secondaRiga As String = Mid(msg, 21, 20)
                            InvioComandoSeriale("1%" & """" & primaRiga & """")
                            InvioComandoSeriale("2%" & """" & secondaRiga & """")
                        Case Else
                            Dim msg As String = UniformaStringa(messaggio, 40)
                            Dim primaRiga As String = Mid(msg, 1, 20)
                            Dim secondaRiga As String = Mid(msg, 21, 20)
                            ' Here "Kc" is a suffix of a longer command, so the Fasy filter in
                            ' InvioComandoSeriale does not remove it.
                            InvioComandoSeriale("1%" & """" & primaRiga & """" & "Kc")
                            InvioComandoSeriale("2%" & """" & secondaRiga & """" & "Kc")
                    End Select
                Case 16
                    Select Case _PERCORSO
                        Case "RCH ONDA SPOT"
                            ' The two rows are sent twice, second row tag first, using the "%" tag
                            ' as a prefix. Other 16-wide models put the tag after the quoted text.
                            Dim msg As String = UniformaStringa(messaggio, 32)
                            Dim primaRiga As String = Mid(msg, 1, 16)
                            Dim secondaRiga As String = Mid(msg, 17, 16)

                            InvioComandoSeriale("2%" & """" & primaRiga & """")
                            InvioComandoSeriale("1%" & """" & secondaRiga & """")
                            InvioComandoSeriale("2%" & """" & primaRiga & """")
                            InvioComandoSeriale("1%" & """" & secondaRiga & """")
                        Case "3i"
                            Dim msg As String = UniformaStringa(messaggio, 32)
                            Dim primaRiga As String = Mid(msg, 1, 16)
                            Dim secondaRiga As String = Mid(msg, 17, 16)
                            ' With a one-row display, both 16-character halves go in one
                            ' 32-character command tagged "1%".
                            If _DISPLAYRIGHE = 1 Then
                                InvioComandoSeriale("""" & primaRiga & secondaRiga & """" & "1%")
                            Else
                                InvioComandoSeriale("""" & primaRiga & """" & "1%")
                                InvioComandoSeriale("""" & secondaRiga & """" & "2%")
                            End If
                        Case "E.D.it"
                            Dim msg As String = UniformaStringa(messaggio, 32)
                            Dim primaRiga As String = Mid(msg, 1, 16)
                            Dim secondaRiga As String = Mid(msg, 17, 16)
                            ' Both halves are joined with a space into one 33-character text under
                            ' the "1%" tag.
                            InvioComandoSeriale("""" & primaRiga & " " & secondaRiga & """" & "1%")
                        Case "Fasy"
                            Dim msg As String = UniformaStringa(messaggio, 32)
                            Dim primaRiga As String = Mid(msg, 1, 16)
                            Dim secondaRiga As String = Mid(msg, 17, 16)
                            InvioComandoSeriale("""" & primaRiga & " " & secondaRiga & """" & "1%")
                        Case Else
                            ' Only the first 16 characters are used, and the same command is sent
                            ' twice; anything after column 16 is never shown.
                            InvioComandoSeriale("1%" & """" & UniformaStringa(messaggio, 16) & """" & "Kc")
                            InvioComandoSeriale("1%" & """" & UniformaStringa(messaggio, 16) & """" & "Kc")
                    End Select
                ' Sizes 17 to 19, like any size other than 16 and 20, send nothing to the display.
                Case 17, 18, 19
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Pads or cuts each row to the display width and joins them, so that DISP_LOAD's split puts
    ''' each argument on its own row. For example, "TOT" and "5.00" at width 16 become "TOT" plus 13
    ''' spaces followed by "5.00" plus 12 spaces.
    ''' </summary>
    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Try
            Dim linea As String = ""
            Dim linea2 As String = ""
            Select Case _DISPLAYSIZE
                Case 20
                    If Len(primaRiga) >= 20 Then
                        linea = Mid(primaRiga, 1, 20)
                    Else
                        linea = primaRiga & Space(20 - Len(primaRiga))
                    End If
                    If Len(secondaRiga) >= 20 Then
                        linea2 = Mid(secondaRiga, 1, 20)
                    Else
                        linea2 = secondaRiga & Space(20 - Len(secondaRiga))
                    End If

                Case 16
                    If Len(primaRiga) >= 16 Then
                        linea = Mid(primaRiga, 1, 16)
                    Else
                        linea = primaRiga & Space(16 - Len(primaRiga))
                    End If
                    If Len(secondaRiga) >= 16 Then
                        linea2 = Mid(secondaRiga, 1, 16)
                    Else
                        linea2 = secondaRiga & Space(16 - Len(secondaRiga))
                    End If
            End Select
            DISP_LOAD(linea & linea2)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Shows the receipt total and the change on the display through DISP_LOAD, using the values
    ''' stored by SET_CLASS.
    ''' </summary>
    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Try
            Dim linea As String = ""
            Select Case _DISPLAYSIZE
                Case 20
                    ' Each label is 10 characters followed by a 10-column right-aligned amount, so
                    ' each half is exactly one 20-character row. "TOTALE" is later sent as "TOT.
                    ' ", which keeps the width.
                    linea = "TOTALE:   " & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False) & "RESTO:    " & UniformaStringa(stdFRM(_RESTOCALCOLATO), 10, False)
                Case 16
                    Select Case _PERCORSO
                        Case "E.D.it"
                            ' "TOTAL:" (6 characters) plus 10 columns fills one 16-character row.
                            ' Only "E.D.it" adds the change row; other models show the total
                            ' alone.
                            linea = "TOTAL:" & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False) & "RESTO:" & UniformaStringa(stdFRM(_RESTOCALCOLATO), 10, False)
                        Case Else
                            linea = "TOTAL:" & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
                    End Select

            End Select
            DISP_LOAD(linea)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' "Fasy" gets "1f" and every other model gets "Kx1F". Nothing here opens the port, so it must
    ''' already be open.
    ''' </summary>
    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        Try
            Select Case _PERCORSO
                Case "Fasy"
                    InvioComandoSeriale("1f")
                Case Else
                    InvioComandoSeriale("Kx1F")
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' "Fasy" gets the upper-case "1F", the counterpart of FUNZ_RPTX's "1f"; other models get
    ''' "Kz1F". The port must already be open.
    ''' </summary>
    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        Try
            Select Case _PERCORSO
                Case "Fasy"
                    InvioComandoSeriale("1F")
                Case Else
                    InvioComandoSeriale("Kz1F")
            End Select

        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub
    ''' <summary>
    ''' Sends the drawer command to every model; the "Cassetto" filter in InvioComandoSeriale lets
    ''' this exact string through. It does not open or close the port.
    ''' </summary>
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try
            InvioComandoSeriale("a" & Chr(7))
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
        Dim numero As String = ""
        Try

        Catch ex As Exception
            Throw ex
        End Try
        Return numero
    End Function
#Region "Modalita private"
    ''' <summary>
    ''' Fixes a string to exactly lun characters. Longer text is cut, shorter text is padded with
    ''' spaces on the right by default, or on the left when allSin is False. For example, "EURO" at
    ''' 10 with allSin False gives six spaces then "EURO".
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim stringa As String = ""
        Try
            If Len(str) >= lun Then
                stringa = Mid(str, 1, lun)
            Else
                If allSin Then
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
    ''' Returns the text before the first carriage return found from position start, and removes
    ''' that text and the return from the ByRef argument. For "AB" &amp; Chr(13) &amp; "CD" from 1
    ''' it returns "AB" and leaves "CD". Without a carriage return it returns everything and leaves
    ''' an empty string.
    ''' </summary>
    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String

        Do Until Mid(stringaLavoro, start, 1) = Chr(13) Or start >= Len(stringaLavoro)
            start = start + 1
        Loop
        Dim linea As String

        If Mid(stringaLavoro, start, 1) = Chr(13) Then
            linea = Mid(stringaLavoro, 1, start - 1)
        Else
            linea = Mid(stringaLavoro, 1, start)
        End If

        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))

        Return linea

    End Function
    ''' <summary>
    ''' Centres text by putting half of the missing width in front of it as spaces. Text of lun
    ''' characters or more is cut to lun, and empty text becomes lun spaces.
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
                    ' The division gives a Double that is rounded to the Integer. For a
                    ' 5-character text at 32, (32 - 5) / 2 = 13.5 rounds to 14 leading spaces,
                    ' because the conversion rounds halves to the even number.
                    Dim lunDaAggiungere As Integer = ((lun - Len(str)) / 2)
                    stringa = Space(lunDaAggiungere) & str
                    stringa = stringa & Space(lun - Len(str))
                End If
            End If
            Return stringa
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Single exit point for every command. It applies the per-model filters and the text
    ''' replacement, then hands the string to the serial layer, whose exceptions pass straight up to
    ''' the caller.
    ''' </summary>
    Private Sub InvioComandoSeriale(ByVal comando As String)
        Try
            ' For "Fasy" only the bare command "Kc" is discarded. Commands that merely contain
            ' "Kc", such as the DISP_LOAD rows, still go out.
            If _PERCORSO = "Fasy" Then
                If comando = "Kc" Then
                    Exit Sub
                End If
            End If

            ' With "Cassetto" every command except the drawer-open string is dropped, so a receipt
            ' only opens the drawer.
            If _PERCORSO = "Cassetto" And comando <> "a" & Chr(7) Then
                Exit Sub
            End If

            ' Every occurrence of "TOTALE" in any command, item descriptions included, becomes
            ' "TOT.  ". The replacement has the same length, so padded 32-column lines keep their
            ' width.
            comando = Replace(comando, "TOTALE", "TOT.  ")

            ' Flow setting 3 sends with the flag True and every other value with False.
            If _FLUSSO = 3 Then
                GestioneComunicazioneSeriale.invioDati(comando, True)
            Else
                GestioneComunicazioneSeriale.invioDati(comando, False)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region


End Class
