Imports System.IO
Imports ElriTor


''' <summary>
''' Writes one command file per document into _PERCORSO. Each document opener creates a new
''' Scontrino_NNN.txt through COM_OPEN, and the matching close writes the end commands and closes
''' it. ListaComandi holds only one writer, so a document must be closed before the next is opened.
''' A second COM_OPEN closes the earlier file before replacing the reference.
''' </summary>
Public Class NEW_RCH_GLOBE
    Implements LibreriaRegistratori.InterfacciaGenerale
#Region "DICHIARAZIONI"


    Private ListaComandi As System.IO.StreamWriter
    ''' <summary>
    ''' This is the current command file. COM_OPEN replaces it and COM_CTRL watches it.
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

    '-Definizione delle variabili per l'utilizzo della stamnpante seriale
    Private _BAUD As Integer = 0
    Private _PARITA As String = ""
    Private _DATO As Integer = 0
    Private _STOP As Integer = 0
    Private _PORTA As Integer = 0

    '-Definizione delle variabili per l'utilizzo della stamnpante parallela
    Private _FLUSSO As Integer = 0

    '-Definizione delle variabili per l'utilizzo della stamnpante file
    Private _PERCORSO As String = ""

    Private _RULLO As Integer = 0

    '-Definizione delle variabili per l'utilizzo del DISPLAY CLIENTE
    Private _DISPLAYSIZE As Integer = 0
    Private _DISPLAYRIGHE As Integer = 0

    '-Definizione delle variabili unicamente per la stampante fiscale
    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""

    Private _TABSCOPARLANTE As DataTable = Nothing
    Private _RESIDUOBP As Decimal = 0
    Private _DESCRESIDUOBP As String = ""

    Private _RESTOCALCOLATO As Decimal = 0


#End Region


    '*************** PROCEDURE PUBBLICHE COMUNI ************************
#Region "Metodi Pubblici comuni"


    ''' <summary>
    ''' Stores every setting used by later calls, so it must run before a document is written for
    ''' the totals, payments and path to be in place. The BITSTOP argument is stored into _STOP.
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
                    ByVal DESCRESIDUOBP As String) Implements LibreriaRegistratori.InterfacciaGenerale.SET_CLASS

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

            '-Definizione delle variabili per l'utilizzo della stamnpante seriale
            _BAUD = BAUD
            _PARITA = PARITA
            _DATO = DATO
            _STOP = BITSTOP
            _PORTA = PORTA

            '-Definizione delle variabili per l'utilizzo della stamnpante parallela
            _FLUSSO = FLUSSO

            '-Definizione delle variabili per l'utilizzo della stamnpante file
            _PERCORSO = PERCORSO

            _RULLO = RULLO

            '-Definizione delle variabili per l'utilizzo del DISPLAY CLIENTE
            _DISPLAYSIZE = DISPLAYSIZE
            _DISPLAYRIGHE = DISPLAYRIGHE

            '-Definizione delle variabili unicamente per la stampante fiscale
            _PARTITAIVA = PARTITAIVA
            _CODICEFISCALE = CODICEFISCALE

            _TABSCOPARLANTE = TABSCOPARLANTE
            _RESIDUOBP = RESIDUOBP
            _DESCRESIDUOBP = DESCRESIDUOBP

            ' Change is computed over all payment types. For example, a total of 12.50 paid with
            ' 20.00 cash gives 7.50. An under-payment is clamped to 0 and never kept negative.
            _RESTOCALCOLATO = _PAGCREDITO + _PAGTICKET + _PAGCONTANTE - _TOTALESCONTRINO
            If _RESTOCALCOLATO < 0 Then _RESTOCALCOLATO = 0


        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    'Function che permette il controllo della connessione
    Public Function COM_CTRL() As Integer Implements LibreriaRegistratori.InterfacciaGenerale.COM_CTRL

        ' Returns 0 when the current command file disappears within about 20 seconds, and 250 when
        ' it is still there. Before any COM_OPEN, the default Scontrino_001.txt is the one
        ' checked.
        Dim codiceErrore As Integer = 0



        Try


            'Dichiarazione di tutte le variabili utilizzate dalla procedura
            Dim fileRimosso As Boolean

            'Inizializzazzione iniziale delle variabili
            Dim Inizio As DateTime = Now

            fileRimosso = False

            ' The loop polls the file system continuously, with no delay between checks.
            While DateDiff(DateInterval.Second, Inizio, Now) < 20

                If Not System.IO.File.Exists(_PERCORSO & NOME_FILE) Then
                    fileRimosso = True
                    'ATTENZIONE DARE IL TEMPO SUFFICIENTE PER FARE IN MODO DI GENERARE IL FILE DI SCONTRINO
                    'AL TERMINE DELL'INSERIMENTO DELLO SCONTIRNO RIMUOVERE IL FILE DI SCONTIRNO (Non È Detto)
                    Exit While
                End If

            End While

            If Not fileRimosso Then
                'Esito della verifica false -> CONNESSIONE PERSA
                codiceErrore = 250

            End If

        Catch ex As Exception
            Throw ex
        End Try

        Return codiceErrore
    End Function

    'Function che permette l'apertura della connessione
    Public Sub COM_OPEN() Implements LibreriaRegistratori.InterfacciaGenerale.COM_OPEN


        Try

            'CARICO IL PRIMO FILE LIBERO
            Dim CONT As Integer = 1
            ' This picks the lowest number whose file does not exist: with 001 and 003 present,
            ' 002 is used. Numbers above 999 widen to four digits. The chosen name stays in
            ' NOME_FILE for COM_CTRL.
            NOME_FILE = "Scontrino_" & Format(CONT, "000") & ".txt"

            ' _PERCORSO is joined to the name with no separator added, so it must end with a path
            ' separator.
            While System.IO.File.Exists(_PERCORSO & NOME_FILE)
                CONT = CONT + 1
                NOME_FILE = "Scontrino_" & Format(CONT, "000") & ".txt"
            End While

            'Apertura del file su cui scrivere i comandi
            If ListaComandi IsNot Nothing Then ListaComandi.Close()
            ListaComandi = New System.IO.StreamWriter(_PERCORSO & NOME_FILE, True)


        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    'Procedura che permette la chiusura della connessione
    Public Sub COM_CLOSE() Implements LibreriaRegistratori.InterfacciaGenerale.COM_CLOSE


        ' Close flushes the buffered lines, and until then the file created by COM_OPEN can exist
        ' yet be empty or incomplete. ListaComandi must have been opened first; otherwise this
        ' throws a NullReferenceException.
        Try

            'Dispongo la chiusura e rimozione della risorsa
            ListaComandi.Close()
            ListaComandi.Dispose()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub


#End Region

    '*************** STAMPANTE FISCALE ************************
#Region "Metodi Pubblici stampante fiscale"


    'Procedura che permette l'apertura del documento
    'Il documento di tipo Fiscale.
    'Sono presenti una lista di parametri che permettono un triplice utilizzo della procedura.
    Public Sub FIS_OPEN() Implements LibreriaRegistratori.InterfacciaGenerale.FIS_OPEN

        Try

            'Lancio la procedura per l'apertura della connessione
            COM_OPEN()

            'Inizio scontrino
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")


            'Dispongo la stampa dell'eventuale codice fiscale o partita iva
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

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Procedura che permette l'inserimento di un articolo
    'Il parametro percorre il RNumeroReparto sulla quale viene effettuato il caricamento
    Public Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, _
                             ByVal prezzo As Decimal, ByVal quantita As Decimal, _
                             ByVal prezzoPerQuantita As Decimal, _
                             ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements LibreriaRegistratori.InterfacciaGenerale.FIS_ADDART
        Try

            ' A Decimal keeps its scale, so 1.000 would print as "1.000"; this branch always
            ' writes "*1". In the other branch the quantity gets a dot as decimal mark whatever
            ' the culture, so 1,5 in an Italian culture is sent as "1.5". The price is the unit
            ' price in Globe format, so 3.20 is sent as "320".
            If quantita = 1 Then

                ListaComandi.WriteLine("=R" & reparto.ToString & "/$" & _
                                       uniformaValoreGlobe(prezzo) & _
                                       "/*1/(" & descrizione & ")")
            Else

                ListaComandi.WriteLine("=R" & reparto.ToString & "/$" & _
                                       uniformaValoreGlobe(prezzo) & _
                                       "/*" & Replace(quantita.ToString, ",", ".") & "/(" & descrizione & ")")
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Procedura che permette l'inserimento di un aggiornamento di valore sulla singola posizione o sul valore totale
    'Il parametro percorre il RNumeroReparto sulla quale viene effettuato il caricamento
    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements LibreriaRegistratori.InterfacciaGenerale.FIS_ADDSCOMAG
        Try


            If variazione < 0 Then
                'Sconto su totale
                If suTotale Then
                    ListaComandi.WriteLine("=S")
                    ListaComandi.WriteLine("=V/*" & uniformaValoreGlobe(-variazione))
                Else
                    ListaComandi.WriteLine("=V/*" & uniformaValoreGlobe(-variazione))
                End If
            ElseIf variazione > 0 Then
                'Maggiorazione su totale
                If suTotale Then
                    ListaComandi.WriteLine("=S")
                    ListaComandi.WriteLine("=V+/*" & uniformaValoreGlobe(variazione))
                Else
                    ListaComandi.WriteLine("=V+/*" & uniformaValoreGlobe(variazione))
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Procedura che permette la chiusura del documento
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements LibreriaRegistratori.InterfacciaGenerale.FIS_CLOSE

        Try

            ' Payments are written in a fixed order: _PAGTICKET, then _PAGCREDITO, then
            ' _PAGCONTANTE, each only when above zero. With no payment at all, nothing is written
            ' before COM_CLOSE. For example, 20 in cash gives "=T1/$2000".
            If _PAGTICKET > 0 Then
                ListaComandi.WriteLine("=T4/$" & uniformaValoreGlobe(_PAGTICKET))
            End If

            If _PAGCREDITO > 0 Then
                ListaComandi.WriteLine("=T2/$" & uniformaValoreGlobe(_PAGCREDITO))
            End If

            If _PAGCONTANTE > 0 Then
                ListaComandi.WriteLine("=T1/$" & uniformaValoreGlobe(_PAGCONTANTE))
                ListaComandi.WriteLine("")
            End If

            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

    '*************** STAMPANTE DOCUMENTALE ************************
#Region "Metodi Pubblici stampante documentale"


    'Procedura che permette l'apertura del documento
    'Il documento di tipo Documentale.
    'Sono presenti una lista di parametri che permettono un triplice utilizzo della procedura.
    '1) Fattura
    '2) ProFattura
    '3) ProFatturaConListino
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements LibreriaRegistratori.InterfacciaGenerale.DOC_OPEN
        ' The date becomes text through the current culture's format, so the printed date follows
        ' the machine's regional settings.
        Dim DataStampaFattura As String = Now.Date
        Try

            'Lancio la procedura per l'apertura della connessione
            COM_OPEN()

            'Dispongo dei codici di protezione necessari all'apertura della connessione
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")

            ' The number written is numeroFattura minus one, in four digits: invoice 15 gives
            ' "0014". The "=F" command that follows is written on its own text line.
            ListaComandi.WriteLine(">>/?F/*2/$" & Format(numeroFattura - 1, "0000"))

            'Ad ogni stampa del documento viene inizializzata la causale pagamento.
            ListaComandi.WriteLine("=F/*5/$" & uniformaValoreGlobe(_TOTALESCONTRINO) & "/&0/]1")


            'Verifico se necessario inserire la partita iva ed il codice fiscale
            Dim strParIva As String = partitaIva
            ' With no partita IVA, the codice fiscale is printed in its place. With both empty,
            ' the row is blank.
            If strParIva = "" Then strParIva = codiceFiscale

            'DO COMANDI PER PICCOLA INTESTAZIONE
            ListaComandi.WriteLine("=""/(" & UniformaStringa("FATTURA", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("NUMERO : " & numeroFattura, 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("DEL :    " & DataStampaFattura, 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("DESTINATARIO :", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa(Trim(denominazione), 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa(Trim(indirizzo), 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa(Trim(cap), 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa(Trim(strParIva), 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("DESCRIZIONE DEI BENI E SERVIZI", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("------------------------------", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")

            ListaComandi.WriteLine("=""/(                            EURO)")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Procedura che permette l'inserimento di un articolo
    'Il parametro percorre il RNumeroReparto sulla quale viene effettuato il caricamento
    Public Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements LibreriaRegistratori.InterfacciaGenerale.DOC_ADDART
        Dim stringa As String
        ' Each article takes two rows. The first is quantity by unit price. The second is the
        ' description in 22 columns with the line amount right-aligned in 10, 32 in all. Quantity
        ' and Format "0.00" follow the current culture here, unlike the fiscal path, so a comma
        ' may appear.
        Try

            'Su prima riga stampo la quantità e successivamente il prezzo
            stringa = Me.UniformaStringa(quantita.ToString & " X " & GestioneMatematica.stdRND(prezzo).ToString, 32)
            ListaComandi.WriteLine("=""/(" & stringa & ")")

            'Stampo la descrizione ed il prezzo moltiplicato per la quantità sulla stessa riga
            stringa = UniformaStringa(descrizione, 22) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
            ListaComandi.WriteLine("=""/(" & stringa & ")")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Procedura che permette l'inserimento di un aggiornamento di valore sulla singola posizione o sul valore totale
    'Il parametro percorre il RNumeroReparto sulla quale viene effettuato il caricamento
    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements LibreriaRegistratori.InterfacciaGenerale.DOC_ADDSCOMAG
        Try

            Dim stampato As String
            Dim stringa As String

            If variazione < 0 Then
                'Sconto su totale
                If suTotale Then
                    stampato = "Sconto su totale"
                Else
                    stampato = "Sconto"
                End If

                ' The value is not negated here, unlike FIS_ADDSCOMAG, so a discount keeps its
                ' minus sign on paper.
                stringa = UniformaStringa(stampato, 22) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("=""/(" & stringa & ")")

            ElseIf variazione > 0 Then
                'Maggiorazione su totale
                If suTotale Then
                    ' This label is 23 characters, so in 22 columns it is cut to "Maggiorazione su
                    ' total", and the "TOTALE" substitution no longer matches. "Sconto su totale"
                    ' fits and prints as "Sconto su TOT.  ".
                    stampato = "Maggiorazione su totale"
                Else
                    stampato = "Maggiorazione"
                End If

                stringa = UniformaStringa(stampato, 22) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("=""/(" & stringa & ")")

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Procedura che permette la chiusura del documento
    Public Sub DOC_CLOSE() Implements LibreriaRegistratori.InterfacciaGenerale.DOC_CLOSE
        Dim stringa As String
        Dim data As String
        Dim ora As String

        Try

            'Recupero data e ora correnti
            data = Now.Date
            ' The minute has two digits, so 9:05 prints as "9:05".
            ora = Now.Hour & ":" & Now.Minute.ToString("00")

            'Stampo un stringa di separazione
            ListaComandi.WriteLine("=""/(" & UniformaStringa("----------------------------------------", 32) & ")")

            ' Every row of the table is printed from its RIGA column, cut or padded to 32.
            ' SET_CLASS must have supplied a table, since Nothing throws here. A DBNull in RIGA
            ' fails the cast to String. An empty table prints nothing.
            Dim ritorno() As DataRow = _TABSCOPARLANTE.Select
            If ritorno.Length > 0 Then
                For Each riga As DataRow In ritorno
                    ListaComandi.WriteLine("=""/(" & UniformaStringa(CType(riga.Item("RIGA"), String), 32) & ")")
                Next
            End If

            'Stampo TOTALE IN EURO
            stringa = UniformaStringa("TOTALE EURO", 22) & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
            ListaComandi.WriteLine("=""/(" & stringa & ")" & "/*2")

            'Stampo due righe di bianco per permettere taglio su strappo
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa(data & "  " & ora, 32) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32) & ")")

            ListaComandi.WriteLine("=c")

            'Chiudo la connessione
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region


    '*************** STAMPANTE NON FISCALE ************************
#Region "Metodi Pubblici stampante non fiscale"

    'Procedura che permette l'apertura del documento non fiscale
    Public Sub NFIS_OPEN(Optional ByVal StampaIntestazione As Boolean = False) Implements LibreriaRegistratori.InterfacciaGenerale.NFIS_OPEN
        Try

            'Lancio la procedura per l'apertura della connessione
            COM_OPEN()

            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=o")

            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("                              EURO", 32, True) & ")")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Procedura che permette l'inserimento di un articolo
    'Il parametro percorre il RNumeroReparto sulla quale viene effettuato il caricamento
    Public Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, _
                             ByVal prezzo As Decimal, ByVal quantita As Decimal, _
                             ByVal prezzoPerQuantita As Decimal, _
                             ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements LibreriaRegistratori.InterfacciaGenerale.NFIS_ADDART
        Dim stringa As String

        Try



            'Su prima riga stampo la quantità e successivamente il prezzo
            stringa = Me.UniformaStringa(quantita.ToString & " X " & GestioneMatematica.stdRND(prezzo).ToString, 32)
            ListaComandi.WriteLine("=""/(" & stringa & ")")

            'Stampo la descrizione ed il prezzo moltiplicato per la quantità sulla stessa riga
            stringa = UniformaStringa(descrizione, 22) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
            ListaComandi.WriteLine("=""/(" & stringa & ")")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Procedura che permette l'inserimento di un aggiornamento di valore sulla singola posizione o sul valore totale
    'Il parametro percorre il RNumeroReparto sulla quale viene effettuato il caricamento
    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements LibreriaRegistratori.InterfacciaGenerale.NFIS_ADDSCOMAG
        Try


            Dim stampato As String
            Dim stringa As String

            If variazione < 0 Then
                'Sconto su totale
                If suTotale Then
                    stampato = "Sconto su totale"
                Else
                    stampato = "Sconto"
                End If

                stringa = UniformaStringa(stampato, 22) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("=""/(" & stringa & ")")

            ElseIf variazione > 0 Then
                'Maggiorazione su totale
                If suTotale Then
                    ' Same as in DOC_ADDSCOMAG: this 23-character label is cut to "Maggiorazione
                    ' su total" in 22 columns.
                    stampato = "Maggiorazione su totale"
                Else
                    stampato = "Maggiorazione"
                End If

                stringa = UniformaStringa(stampato, 22) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("=""/(" & stringa & ")")

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Procedura che permette la chiusura del documento
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements LibreriaRegistratori.InterfacciaGenerale.NFIS_CLOSE
        Try
            Dim stringa As String = ""

            stringa = UniformaStringa("TOTALE EURO", 22) & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
            ListaComandi.WriteLine("=""/(" & stringa & ")" & "/*2")

            'Se ricevuto del contnte visualizzo la stringa del valore cambiale
            If _RESTOCALCOLATO > 0 Then
                ' CONTANTE is the cash received. For example, with a total of 12.50, 10.00
                ' credit and 5.00 cash give CONTANTE 5.00 and RESTO 2.50. Both rows are skipped
                ' when the payments do not exceed the total.
                stringa = UniformaStringa("CONTANTE", 22) & UniformaStringa(GestioneMatematica.stdFRM(_PAGCONTANTE), 10, False)
                ListaComandi.WriteLine("=""/(" & stringa & ")")

                stringa = UniformaStringa("RESTO", 22) & UniformaStringa(GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
                ListaComandi.WriteLine("=""/(" & stringa & ")")
            End If

            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa(" ***  ARRIVEDERCI E GRAZIE! *** ", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")

            ListaComandi.WriteLine("=c")

            'Chiudo la connessione
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    'Procedura che permette lo stampaggio del residuo buoni pasto al cliente
    Public Sub NFIS_RESBP() Implements LibreriaRegistratori.InterfacciaGenerale.NFIS_RESBP
        Try

            'Lancio la procedura per l'apertura della connessione
            COM_OPEN()

            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")


            ListaComandi.WriteLine("=o")
            With ListaComandi
                ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
                ListaComandi.WriteLine("=""/(" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32, True) & ")")
                ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
                ' The description and amount come from SET_CLASS. Text beyond 32 characters is
                ' cut.
                ListaComandi.WriteLine("=""/(" & UniformaStringa(_DESCRESIDUOBP, 32, True) & ")")
                ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
                ListaComandi.WriteLine("=""/(" & UniformaStringa(GestioneMatematica.stdFRM(_RESIDUOBP) & " EURO       ", 32, True) & ")")
                ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
                ListaComandi.WriteLine("=""/(" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32, True) & ")")
            End With

            ListaComandi.WriteLine("=c")
            'Chiudo la connessione
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


#End Region


    '*************** STAMPANTE NON-FISCALE ************************
#Region "Metodi Aggiuntivi per la Stampante Non Fiscale"

    'Procedura che permette l'apertura del documento non fiscale
    Public Sub NFIS_OPENDOC() Implements LibreriaRegistratori.InterfacciaGenerale.NFIS_OPENDOC
        ' Unlike the other openers, this does not call COM_OPEN, so the writer must already be
        ' open. NFIS_CLOSEDOC likewise leaves it open for the caller to close with COM_CLOSE.
        Try

            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=o")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Procedura che permette l'inserimento di una stringa libera
    Public Sub NFIS_FREEROW(ByVal stringa As String) Implements LibreriaRegistratori.InterfacciaGenerale.NFIS_FREEROW
        Try

            ' Text longer than 32 characters is cut, never wrapped onto a second row.
            Dim stampato As String = UniformaStringa(stringa, 32)
            ListaComandi.WriteLine("=""/(" & stampato & ")")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Procedura che permette la chiusura del documento non fiscale
    Public Sub NFIS_CLOSEDOC() Implements LibreriaRegistratori.InterfacciaGenerale.NFIS_CLOSEDOC
        Try

            ListaComandi.WriteLine("=c")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region


#Region "Metodi pubblici inerenti la stampa dei prospetti"

    'Procedura che permette l'apertura del documento non fiscale
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements LibreriaRegistratori.InterfacciaGenerale.NFIS_OPENPROS
        Dim txt() As String
        Dim i As Integer

        Try

            'Max 32 caratteri per riga
            'Lancio la procedura per l'apertura della connessione
            COM_OPEN()

            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=o")

            'Effettuo la cesura per la stampa della testata
            txt = intestazioneProspetto.Split(vbCrLf)
            ' Each header line is centered on 32 columns. Any line feed left in a piece after the
            ' split is removed first, so it does not reach the printer. An empty header still
            ' yields one piece and prints one blank row. A Nothing header throws at the split.
            For i = 0 To UBound(txt)
                NFIS_FREEROW(CentraStringa(Replace(txt(i), vbLf, ""), 32))
            Next

            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("                              EURO", 32, True) & ")")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Procedura che permette l'inserimento di un articolo
    'Il parametro percorre il RNumeroReparto sulla quale viene effettuato il caricamento
    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, _
                             ByVal prezzo As Decimal, ByVal quantita As Decimal, _
                             ByVal prezzoPerQuantita As Decimal, _
                             ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements LibreriaRegistratori.InterfacciaGenerale.NFIS_ADDARTPROS
        Dim stringa As String

        Try

            'Su prima riga stampo la quantità e successivamente il prezzo
            stringa = Me.UniformaStringa(quantita.ToString & " X " & GestioneMatematica.stdFRM(prezzo), 32)
            NFIS_FREEROW(stringa)

            'Stampo la descrizione ed il prezzo moltiplicato per la quantità sulla stessa riga
            stringa = UniformaStringa(descrizione, 22) & UniformaStringa(GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
            NFIS_FREEROW(stringa)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Procedura che permette l'inserimento di un aggiornamento di valore sulla singola posizione o sul valore totale
    'Il parametro percorre il RNumeroReparto sulla quale viene effettuato il caricamento
    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements LibreriaRegistratori.InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Dim stampato As String
        Dim stringa As String

        Try


            If variazione < 0 Then
                'Sconto su totale
                If suTotale Then
                    stampato = "Sconto su totale"
                Else
                    stampato = "Sconto"
                End If

                stringa = UniformaStringa(stampato, 22) & UniformaStringa(GestioneMatematica.stdFRM(variazione), 10, False)
                NFIS_FREEROW(stringa)

            ElseIf variazione > 0 Then
                'Maggiorazione su totale
                If suTotale Then
                    ' This label is 21 characters, so it fits the 22 columns whole.
                    stampato = "Maggiorazione su tot."
                Else
                    stampato = "Maggiorazione"
                End If

                stringa = UniformaStringa(stampato, 22) & UniformaStringa(GestioneMatematica.stdFRM(variazione), 10, False)
                NFIS_FREEROW(stringa)

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Procedura che permette la chiusura del documento
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String) Implements LibreriaRegistratori.InterfacciaGenerale.NFIS_CLOSEPROS
        Dim txt() As String
        Dim i As Integer

        Dim stringa As String = ""

        Try

            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")

            NFIS_FREEROW("----------------------------------------")

            stringa = UniformaStringa("TOTALE", 22) & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
            NFIS_FREEROW(stringa)

            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")

            'Stampo la coda del prospetto
            txt = codaProspetto.Split(vbCrLf)
            ' The tail is split and centered the same way as the header in NFIS_OPENPROS.
            For i = 0 To UBound(txt)
                NFIS_FREEROW(CentraStringa(Replace(txt(i), vbLf, ""), 32))
            Next

            ListaComandi.WriteLine("=c")

            'Chiudo la connessione
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try


    End Sub


#End Region

#Region "Metodi pubblici inerenti la stampa delle Commande"

    'Procedura che permette l'apertura del documento non fiscale
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements LibreriaRegistratori.InterfacciaGenerale.NFIS_OPENCMDA
        Dim txt() As String
        Dim i As Integer

        Try

            'Max 32 caratteri per riga
            'Lancio la procedura per l'apertura della connessione
            COM_OPEN()

            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=o")

            'Effettuo la cesura per la stampa della testata
            txt = intestazioneComanda.Split(vbCrLf)
            ' The header is split and centered the same way as in NFIS_OPENPROS.
            For i = 0 To UBound(txt)
                NFIS_FREEROW(CentraStringa(Replace(txt(i), vbLf, ""), 32))
            Next

            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Procedura che permette l'inserimento di un articolo
    'Il parametro percorre il RNumeroReparto sulla quale viene effettuato il caricamento
    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, _
                             ByVal prezzo As Decimal, ByVal quantita As Decimal, _
                             ByVal prezzoPerQuantita As Decimal, _
                             ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements LibreriaRegistratori.InterfacciaGenerale.NFIS_ADDARTCMDA
        Dim stringa As String

        Try


            'Stampo la descrizione e la quantità sulla stessa riga
            stringa = UniformaStringa(descrizione, 22) & UniformaStringa(" X " & GestioneMatematica.stdFRM(quantita), 10, False)
            ' " X " takes 3 of the 10 right-hand columns. A formatted quantity longer than 7
            ' characters is cut from the right.
            NFIS_FREEROW(stringa)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Procedura che permette l'inserimento di un aggiornamento di valore sulla singola posizione o sul valore totale
    'Il parametro percorre il RNumeroReparto sulla quale viene effettuato il caricamento
    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements LibreriaRegistratori.InterfacciaGenerale.NFIS_ADDSCOMAGCMDA
        'NOTA : NON PREVISTE VARIAZIONI UNA VOLTA STAMPATA LA COMANDA.
    End Sub

    'Procedura che permette la chiusura del documento
    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements LibreriaRegistratori.InterfacciaGenerale.NFIS_CLOSECMDA
        Dim txt() As String
        Dim i As Integer

        Dim stringa As String = ""

        Try


            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=""/(" & UniformaStringa("", 32, True) & ")")

            'Stampo la coda della comanda
            txt = codaComanda.Split(vbCrLf)
            ' The tail is split and centered the same way as the header in NFIS_OPENPROS.
            For i = 0 To UBound(txt)
                NFIS_FREEROW(CentraStringa(Replace(txt(i), vbLf, ""), 32))
            Next

            ListaComandi.WriteLine("=c")

            'Chiudo la connessione
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub


#End Region


#Region "Display Cliente"

    Public Sub DISP_LOAD(ByVal messaggio As String) Implements LibreriaRegistratori.InterfacciaGenerale.DISP_LOAD


        ' The message is padded or cut to 40 characters. Characters 1 to 20 go to the first
        ' display row and 21 to 40 to the second. It also passes through the "TOTALE" to "TOT.  "
        ' substitution.
        Try

            'REGOLA UNA STRINGA PER L'INVIO ALLA STAMANTE IN MANIERA CA ASSICURARE LA STAMPA CORRETTA
            Dim stampato As String = UniformaStringa(messaggio, 40)

            'Stampa Primo Rigo
            ListaComandi.WriteLine("=D1/(" & Mid(stampato, 1, 20) & ")")

            'Stampa Secondo Rigo
            ListaComandi.WriteLine("=D2/(" & Mid(stampato, 21, 20) & ")")


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements LibreriaRegistratori.InterfacciaGenerale.DISP_LOAD2R

        Dim stampatoPrimaRiga As String = ""
        Dim stampatoSecondaRiga As String = ""

        Try

            ' Each text is fixed at 20 characters first so the second one starts exactly on the
            ' second row. Without this, a short first text would pull the second text into row
            ' one. A Nothing text counts as empty.
            Dim lunghezzaPrimaRiga As Integer = Len(primaRiga)
            If lunghezzaPrimaRiga >= 20 Then
                stampatoPrimaRiga = Mid(primaRiga, 1, 20)
            Else
                stampatoPrimaRiga = primaRiga & Space(20 - Len(primaRiga))
            End If

            Dim lunghezzaSecondaRiga As Integer = Len(secondaRiga)
            If lunghezzaSecondaRiga >= 20 Then
                stampatoSecondaRiga = Mid(secondaRiga, 1, 20)
            Else
                stampatoSecondaRiga = secondaRiga & Space(20 - Len(secondaRiga))
            End If

            DISP_LOAD(stampatoPrimaRiga & stampatoSecondaRiga)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DISP_LOADTOTRES() Implements LibreriaRegistratori.InterfacciaGenerale.DISP_LOADTOTRES

        Dim messaggio As String = ""

        Try


            ' Only a 20-column display gets text; for any other _DISPLAYSIZE the message stays
            ' empty and both rows are blanked. For 20, each row is a 10-character label plus a
            ' right-aligned 10-character amount. The first label reaches the display as "TOT.  :
            ' " after the TOTALE substitution.
            Select Case _DISPLAYSIZE

                Case 20
                    messaggio = "TOTALE:   " & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False) & _
                                    "RESTO:    " & UniformaStringa(GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)

            End Select

            DISP_LOAD(messaggio)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#End Region

#Region "Stampante Fiscale - Funzionalita di Gestione"

    ''' <summary>
    ''' TM88 PER STAMPARE LE LETTURE INTERMEDIE ALL INTERNO DEL REGISTRATORE
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub FUNZ_RPTX() Implements LibreriaRegistratori.InterfacciaGenerale.FUNZ_RPTX


        ' This uses the writer opened by an earlier COM_OPEN and does not close it. The lines
        ' reach the file only when COM_CLOSE flushes them.
        Try


            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C2")

            ListaComandi.WriteLine("=C501")
            ListaComandi.WriteLine("=C1")


            ListaComandi.WriteLine("=K")


        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub FUNZ_RPTZ() Implements LibreriaRegistratori.InterfacciaGenerale.FUNZ_RPTZ


        ' Same precondition as FUNZ_RPTX: the writer must already be open, and it is left open.
        Try

            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C3")

            ListaComandi.WriteLine("=C10")
            ListaComandi.WriteLine("=C1")


            ListaComandi.WriteLine("=K")


        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub FUNZ_OPENCASS() Implements LibreriaRegistratori.InterfacciaGenerale.FUNZ_OPENCASS


        ' Same precondition as FUNZ_RPTX: the writer must already be open, and it is left open.
        Try

            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")


            'Avvio la chiusura forzata
            ListaComandi.WriteLine("=C86")


        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False) Implements LibreriaRegistratori.InterfacciaGenerale.FUNZ_CUT


        Try

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Function NEXT_NSCONTRINO() As String Implements LibreriaRegistratori.InterfacciaGenerale.NEXT_NSCONTRINO

        Dim nScontrino As String = ""


        Try

        Catch ex As Exception
            Throw ex
        End Try

        Return nScontrino

    End Function

#End Region


#Region "***************  PROCEDURE E FUNCTION PRIVATE  *********************"


    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String

        Dim dispStr As String = ""

        Try


            ' Text longer than lun is cut to lun from the left. Shorter text is padded to lun:
            ' left-aligned when allSin is True, right-aligned otherwise. A Nothing str has length
            ' 0 and becomes lun spaces.
            If Len(str) >= lun Then
                dispStr = Mid(str, 1, lun)
            Else
                If allSin Then
                    dispStr = str & Space(lun - Len(str))
                Else
                    dispStr = Space(lun - Len(str)) & str
                End If
            End If

            '-LE DISC DI OLIVETTI NON HANNO LA GESTIONE DEL SIMBOLO € E QUINDI RIMANE LA SCRITTA EURO
            dispStr = Replace(dispStr, "TOTALE", "TOT.  ")
            dispStr = Replace(dispStr, "totale", "TOT.  ")


        Catch ex As Exception
            Throw ex
        End Try

        Return dispStr

    End Function

    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String

        While Mid(stringaLavoro, start, 1) <> vbCr And start < Len(stringaLavoro)
            start = start + 1
        End While

        Dim strTmp As String
        If Mid(stringaLavoro, start, 1) = vbCr Then
            strTmp = Mid(stringaLavoro, 1, start - 1)
        Else
            strTmp = Mid(stringaLavoro, 1, start)
        End If

        'Scalo del vbcrlf finale
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))
        Return strTmp

    End Function

    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String

        Dim dispStr As String = ""
        Dim numSpa As Integer

        Try

            If Len(str) >= lun Then
                dispStr = Mid(str, 1, lun)
            Else
                If Len(str) = 0 Then
                    dispStr = Space(lun)
                Else
                    ' Converting half of the free width to Integer rounds half to even. So 27 free
                    ' columns give 14 leading spaces, while 25 give 12.
                    numSpa = CType((lun - Len(str)) / 2, Integer)
                    dispStr = Space(numSpa) & str
                    ' The trailing pad is the whole free width rather than what is left after the
                    ' leading pad, so the result is longer than lun. For example, "CIAO" at 32
                    ' becomes 14 + 4 + 28 = 46 characters. Every caller here passes the result
                    ' through NFIS_FREEROW, which cuts it back to 32.
                    dispStr = dispStr & Space(lun - Len(str))
                End If
            End If


        Catch ex As Exception
            Throw ex
        End Try

        Return dispStr

    End Function

    Private Function RemoveBlankFromRightToLeft(ByVal stringa As String, ByVal start As Integer, ByVal blankToRemove As Integer) As String

        Dim j As Integer
        Dim stringaLavoro As String

        'Scorro dalla fine alla prima posizione rimuovendo il numero di blank previsti
        If start > Len(stringa) Then start = Len(stringa)

        j = start
        stringaLavoro = stringa

        While blankToRemove > 0 And j > 0

            If Mid(stringaLavoro, j, 1) = " " Then
                'Procedura che rimuove un set di caratteri da posizione ad un altro
                stringaLavoro = rimuoviCarattere(stringaLavoro, j)
                blankToRemove = blankToRemove - 1
            End If
            j = j - 1
        End While

        Return stringaLavoro
    End Function

    Private Function rimuoviCarattere(ByVal stringa As String, ByVal posizione As Integer) As String

        'rimuove un carattere da posizione ad un altra
        rimuoviCarattere = stringa

        Select Case posizione
            Case 1 To Len(stringa)
                If posizione = 1 Then
                    rimuoviCarattere = Mid(stringa, 2, Len(stringa) - 1)
                ElseIf posizione = Len(stringa) Then
                    rimuoviCarattere = Mid(stringa, 1, Len(stringa) - 1)
                Else
                    rimuoviCarattere = Mid(stringa, 1, posizione - 1) & Mid(stringa, posizione + 1, Len(stringa) - posizione)
                End If
        End Select
    End Function

    ''' <summary>
    ''' Both separators are stripped, so the result does not depend on the current culture. For
    ''' example, 12.5 gives "12.50" or "12,50" and then "1250". Format "0.00" adds no thousands
    ''' grouping, so 1234.5 gives "123450".
    ''' </summary>
    Private Function uniformaValoreGlobe(ByVal numero As Decimal) As String
        ' ATTENZIONE : UNIFORMA UN VALORE DECIMALE ECLUDENDO IL SIMBOLO DECIMALE
        'GLOBE NECESSITA DI VALORE SENZA SEPARATORE DECIMALE
        Return Replace(Replace(Format(GestioneMatematica.stdRND(numero), "0.00"), ",", ""), ".", "")
    End Function

#End Region



 End Class
