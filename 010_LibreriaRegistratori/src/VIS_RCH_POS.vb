REM.....Libreria 5
Imports LibreriaRegistratori

''' <summary>
''' Implements InterfacciaGenerale for a device reached over a serial line through the
''' ElriTor.GestioneComunicazioneSeriale helpers. Every setting and amount the methods read lives in
''' the private fields below, which only SET_CLASS fills, so SET_CLASS has to run before any other
''' member is called.
''' </summary>
Public Class VIS_RCH_POS : Implements InterfacciaGenerale

    ''' <summary>
    ''' Receipt amounts copied in by SET_CLASS. _TOTALESCONTRINO is shown on the display by
    ''' DISP_LOADTOTRES, and the three payment fields feed the change computed into _RESTOCALCOLATO.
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

    ''' <summary>
    ''' Serial settings passed unchanged to settaComunicazione by both COM_CTRL and COM_OPEN, so a
    ''' change here affects the connection test and real sessions alike.
    ''' </summary>
    Private _BAUD As Integer = 0
    Private _PARITA As String = ""
    Private _DATO As Integer = 0
    Private _STOP As Integer = 0
    ''' <summary>
    ''' Port number turned into the port name by prefixing "COM", so a value of 3 opens "COM3".
    ''' </summary>
    Private _PORTA As Integer = 0
    ''' <summary>
    ''' Read only by InvioComandoSeriale, which passes True as the second argument of invioDati when
    ''' this value is 3 and False for any other value.
    ''' </summary>
    Private _FLUSSO As Integer = 0
    Private _PERCORSO As String = ""
    Private _RULLO As Integer = 0
    ''' <summary>
    ''' Only the value 20 is handled by the display methods; for any other width, DISP_LOAD,
    ''' DISP_LOAD2R and DISP_LOADTOTRES send nothing to the display.
    ''' </summary>
    Private _DISPLAYSIZE As Integer = 0
    Private _DISPLAYRIGHE As Integer = 0
    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""

    ''' <summary>
    ''' Holds the reference to the DataTable passed to SET_CLASS, so later changes the caller makes
    ''' to that table are visible through this field.
    ''' </summary>
    Private _TABSCOPARLANTE As DataTable = Nothing
    Private _RESIDUOBP As Decimal = 0
    Private _DESCRESIDUOBP As String = ""
    ''' <summary>
    ''' Change owed to the customer, derived in SET_CLASS and never negative. It is recomputed only
    ''' when SET_CLASS runs again, so DISP_LOADTOTRES shows whatever the last SET_CLASS call
    ''' produced.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0

    REM.....Libreria 4
    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, ByVal TOTALESCONTRINO As Decimal, ByVal PAGTICKET As Decimal, ByVal PAGCREDITO As Decimal, ByVal PAGCONTANTE As Decimal, ByVal RESTOTICKET As Decimal, ByVal SCONTRINOFINALE As Boolean, ByVal MISURATORE As String, ByVal NONFISCALE As Boolean, ByVal BAUD As Integer, ByVal PARITA As String, ByVal DATO As Integer, ByVal BITSTOP As Integer, ByVal PORTA As Integer, ByVal FLUSSO As Integer, ByVal PERCORSO As String, ByVal RULLO As Integer, ByVal DISPLAYSIZE As Integer, ByVal DISPLAYRIGHE As Integer, ByVal PARTITAIVA As String, ByVal CODICEFISCALE As String, ByVal TABSCOPARLANTE As DataTable, ByVal RESIDUOBP As Decimal, ByVal DESCRESIDUOBP As String) Implements InterfacciaGenerale.SET_CLASS
        ' Each call overwrites every field, so a caller that wants to change one setting must pass
        ' all the others again with their current values.
        Try
            REM.....Salvataggio delle informazioni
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
            ' The value passed as BITSTOP is kept as _STOP, the last serial setting handed to
            ' settaComunicazione.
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

            REM.....Reinizializzazione di alcune variabili
            _RESTOCALCOLATO = Me._PAGCREDITO + Me._PAGTICKET + Me._PAGCONTANTE - Me._TOTALESCONTRINO
            ' Change is credit plus ticket plus cash minus the total, floored at zero. With a
            ' total of 12.50 and 20.00 paid in cash, the result is 7.50. With only 10.00 paid, the
            ' raw result of -2.50 becomes 0, so the display never shows a negative change.
            If (_RESTOCALCOLATO < 0) Then _RESTOCALCOLATO = 0

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    REM.....Libreria 4
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL

        ' Zero means the port could be configured, opened and closed again. It is returned
        ' unchanged when no step throws.
        Dim exitCode As Integer = 0
        Try
            REM.....Proviamo ad aprire una comunicazione seriale con il registratore
            ElriTor.GestioneComunicazioneSeriale.settaComunicazione("COM" & _PORTA.ToString, _BAUD, _PARITA, _DATO, _STOP)
            ' The port is opened only to prove that it can be opened, and COM_CLOSE releases it
            ' right away, so a successful test leaves nothing open for the next COM_OPEN.
            ElriTor.GestioneComunicazioneSeriale.apriComunicazione()
            ' This call sits inside the Try, so a failure while closing also gives 710, the same
            ' as a failure while configuring or opening.
            COM_CLOSE()

        Catch ex As Exception
            REM.....Se si verifica un errore si presuppone che la componente di comunicazione non è stata correttamente installata
            exitCode = 710

        End Try
        ' Returns either 0 or 710, because every exception is turned into 710 and never reaches
        ' the caller.
        Return exitCode
    End Function

    REM.....Libreria 3
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        ' Every document type and NFIS_RESBP start here. The port is configured and opened before
        ' any byte is sent, and the initialisation commands go out in the order shown. If any step
        ' throws, the remaining commands are skipped and the exception reaches the caller after
        ' the port may already have been opened.
        Try

            REM.....Configurazione della porta di comunicazione
            ElriTor.GestioneComunicazioneSeriale.settaComunicazione("COM" & _PORTA.ToString, _BAUD, _PARITA, _DATO, _STOP)
            ' The hexadecimal commands that follow go through InvioComandoSerialeEsadecimale,
            ' which needs the connection that is opened here.
            ElriTor.GestioneComunicazioneSeriale.apriComunicazione()

            REM.....Inizializzazione della stampante
            InvioComandoSerialeEsadecimale("1B40")

            REM.....Selezione del set di caratteri
            InvioComandoSerialeEsadecimale("1B5200")

            REM.....Pulizia del display
            InvioComandoSerialeEsadecimale("0C")

            REM.....Reset dei parametri del display
            InvioComandoSerialeEsadecimale("1F7200")
            REM.....Reset del modo di visualizzazione
            InvioComandoSerialeEsadecimale("1F4500")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    REM.....Libreria 3
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            ' Used as the closing step of every document, of COM_CTRL and of NFIS_RESBP.
            ElriTor.GestioneComunicazioneSeriale.chiudiComunicazione()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Opens the session that FIS_CLOSE ends. The port stays open between the two calls, and the
    ''' article and discount methods of the fiscal group add no traffic of their own.
    ''' </summary>
    Public Sub FIS_OPEN() Implements InterfacciaGenerale.FIS_OPEN
        Try
            REM.....Inizializzazione della stampante e apertura comunicazione
            COM_OPEN()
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

    ''' <summary>
    ''' Ends the session started by FIS_OPEN. The numeroOrdinazione value is not sent to the device.
    ''' </summary>
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.FIS_CLOSE
        Try

            REM.....Chiusura della comunicazione seriale con il registratore telematico
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region " Gestione Documenti Non Fiscali Customizzabile "

    ''' <summary>
    ''' Only opens the port and runs the COM_OPEN initialisation. The customer and invoice arguments
    ''' are not sent to the device.
    ''' </summary>
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        Try

            REM.....Inizializzazione della stampante
            COM_OPEN()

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

    ''' <summary>
    ''' Closes the connection opened by DOC_OPEN, so DOC_OPEN and DOC_CLOSE have to be called as a
    ''' pair.
    ''' </summary>
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Try


            REM.....Chiusura della comunicazione seriale con il registratore telematico
            COM_CLOSE()


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region " GESTIONE SCONTRINI NON FISCALI SU RICEVUTE COMANDE E PROSPETTI "

    REM.....Progettazione interfaccia 3 +
    Public Sub NFIS_OPEN(Optional ByVal StampaIntestazione As Boolean = False) Implements InterfacciaGenerale.NFIS_OPEN
        Try
            ' Runs the full COM_OPEN sequence whatever value StampaIntestazione has.
            COM_OPEN()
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

            ' Counterpart of NFIS_OPEN: it closes the port that NFIS_OPEN opened.
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    REM.....Specifiche della libreria 3
    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        ' Opening and closing the port runs the whole COM_OPEN sequence, so the printer and
        ' display are reset as well. Any text on the display is cleared by the commands in
        ' COM_OPEN.
        Try
            REM.....Per la riga di abilitazione al riscatto buoni viene effettuata una pulizia del buffer in quanto non previsto alcun comando specifico.
            REM.....Apertura della comunicazione seriale con la stampante
            COM_OPEN()
            REM.....Chiusura della comunicazione seriale con il registratore telematico
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


#End Region


#Region " GESTIONE DOCUMENTI NON FISCALI STAMPA CUSTOMIZZATA "

    REM.....Progettazione delle specifiche di prestampata 3 ++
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

#End Region

#Region " GESTIONE DOCUMENTI NON FISCALI PROSPETTO "

    REM.....Progettazione delle specifiche di prestampata 3 +
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Try
            ' Opens the session that NFIS_CLOSEPROS closes. The heading text is not sent.
            COM_OPEN()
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
            ' Closes the port opened by NFIS_OPENPROS. The closing text is not sent.
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region " GESTIONE DOCUMENTI NON FISCALI COMANDA "

    REM.....Progettazione delle specifiche di prestampata 3 +
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Try
            ' Opens the session that NFIS_CLOSECMDA closes. The heading text is not sent.
            COM_OPEN()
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
            ' Closes the port opened by NFIS_OPENCMDA. The closing text is not sent.
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region " GESTIONE DISPLAY "

    ''' <summary>
    ''' Writes a message across the two 20-column rows of the display. It neither opens nor closes
    ''' the port, so it depends on a connection already opened by COM_OPEN or one of the OPEN
    ''' methods. A null message counts as length 0 and comes out as 40 spaces, which blanks both
    ''' rows.
    ''' </summary>
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Try
            ' No Case Else: with any width other than 20 the message is dropped without an error.
            Select Case _DISPLAYSIZE
                Case 20
                    REM....Stringa intera composta da 40 caratteri
                    Dim tempStringa As String = Me.UniformaStringa(messaggio, 40, True)
                    ' UniformaStringa has made the text exactly 40 characters, padded with spaces
                    ' on the right or cut. The first 20 characters go to row 1 and the rest to row
                    ' 2. For "CIAO", row 1 is "CIAO" followed by 16 spaces and row 2 is 20 spaces.
                    ' For a 45-character message, characters 41 to 45 are lost.
                    Dim prima_riga As String = Mid(tempStringa, 1, 20)
                    Dim seconda_riga As String = Mid(tempStringa, 21, 20)

                    REM....Ogni carattere viene scritto posizionando il cursore sulla colonna e sulla riga corrispondenti

                    REM....Pulizia del display
                    InvioComandoSerialeEsadecimale("0C")

                    REM....Riga 1 - Car. 01
                    InvioComandoSerialeEsadecimale("1F240101")
                    ' Each character is preceded by its own positioning command. The positioning
                    ' strings differ only in their last two bytes, which follow the column and row
                    ' named in each REM label. Every character is sent even when it is a space, so
                    ' stale text from an earlier message is overwritten.
                    InvioComandoSeriale(Mid(prima_riga, 1, 1))

                    REM....Riga 1 - Car. 02
                    InvioComandoSerialeEsadecimale("1F240201")
                    InvioComandoSeriale(Mid(prima_riga, 2, 1))

                    REM....Riga 1 - Car. 03
                    InvioComandoSerialeEsadecimale("1F240301")
                    InvioComandoSeriale(Mid(prima_riga, 3, 1))

                    REM....Riga 1 - Car. 04
                    InvioComandoSerialeEsadecimale("1F240401")
                    InvioComandoSeriale(Mid(prima_riga, 4, 1))

                    REM....Riga 1 - Car. 05
                    InvioComandoSerialeEsadecimale("1F240501")
                    InvioComandoSeriale(Mid(prima_riga, 5, 1))

                    REM....Riga 1 - Car. 06
                    InvioComandoSerialeEsadecimale("1F240601")
                    InvioComandoSeriale(Mid(prima_riga, 6, 1))

                    REM....Riga 1 - Car. 07
                    InvioComandoSerialeEsadecimale("1F240701")
                    InvioComandoSeriale(Mid(prima_riga, 7, 1))

                    REM....Riga 1 - Car. 08
                    InvioComandoSerialeEsadecimale("1F240801")
                    InvioComandoSeriale(Mid(prima_riga, 8, 1))

                    REM....Riga 1 - Car. 09
                    InvioComandoSerialeEsadecimale("1F240901")
                    ' The pattern repeats unchanged for every column. To support another width,
                    ' both the padding length above and this list of positioning commands would
                    ' have to change together.
                    InvioComandoSeriale(Mid(prima_riga, 9, 1))

                    REM....Riga 1 - Car. 10
                    InvioComandoSerialeEsadecimale("1F240A01")
                    InvioComandoSeriale(Mid(prima_riga, 10, 1))

                    REM....Riga 1 - Car. 11
                    InvioComandoSerialeEsadecimale("1F240B01")
                    InvioComandoSeriale(Mid(prima_riga, 11, 1))

                    REM....Riga 1 - Car. 12
                    InvioComandoSerialeEsadecimale("1F240C01")
                    InvioComandoSeriale(Mid(prima_riga, 12, 1))

                    REM....Riga 1 - Car. 13
                    InvioComandoSerialeEsadecimale("1F240D01")
                    InvioComandoSeriale(Mid(prima_riga, 13, 1))

                    REM....Riga 1 - Car. 14
                    InvioComandoSerialeEsadecimale("1F240E01")
                    InvioComandoSeriale(Mid(prima_riga, 14, 1))

                    REM....Riga 1 - Car. 15
                    InvioComandoSerialeEsadecimale("1F240F01")
                    InvioComandoSeriale(Mid(prima_riga, 15, 1))

                    REM....Riga 1 - Car. 16
                    InvioComandoSerialeEsadecimale("1F241001")
                    InvioComandoSeriale(Mid(prima_riga, 16, 1))

                    REM....Riga 1 - Car. 17
                    InvioComandoSerialeEsadecimale("1F241101")
                    InvioComandoSeriale(Mid(prima_riga, 17, 1))

                    REM....Riga 1 - Car. 18
                    InvioComandoSerialeEsadecimale("1F241201")
                    InvioComandoSeriale(Mid(prima_riga, 18, 1))

                    REM....Riga 1 - Car. 19
                    InvioComandoSerialeEsadecimale("1F241301")
                    InvioComandoSeriale(Mid(prima_riga, 19, 1))

                    REM....Riga 1 - Car. 20
                    InvioComandoSerialeEsadecimale("1F241401")
                    ' This is the last column of row 1. The next command moves to row 2 and starts
                    ' again from column 1.
                    InvioComandoSeriale(Mid(prima_riga, 20, 1))

                    REM....Riga 2 - Car. 01
                    InvioComandoSerialeEsadecimale("1F240102")
                    ' Row 2 uses the same column sequence as row 1, with the row byte changed, and
                    ' reads its characters from the second half of the padded message.
                    InvioComandoSeriale(Mid(seconda_riga, 1, 1))

                    REM....Riga 2 - Car. 02
                    InvioComandoSerialeEsadecimale("1F240202")
                    InvioComandoSeriale(Mid(seconda_riga, 2, 1))

                    REM....Riga 2 - Car. 03
                    InvioComandoSerialeEsadecimale("1F240302")
                    InvioComandoSeriale(Mid(seconda_riga, 3, 1))

                    REM....Riga 2 - Car. 04
                    InvioComandoSerialeEsadecimale("1F240402")
                    InvioComandoSeriale(Mid(seconda_riga, 4, 1))

                    REM....Riga 2 - Car. 05
                    InvioComandoSerialeEsadecimale("1F240502")
                    InvioComandoSeriale(Mid(seconda_riga, 5, 1))

                    REM....Riga 2 - Car. 06
                    InvioComandoSerialeEsadecimale("1F240602")
                    InvioComandoSeriale(Mid(seconda_riga, 6, 1))

                    REM....Riga 2 - Car. 07
                    InvioComandoSerialeEsadecimale("1F240702")
                    InvioComandoSeriale(Mid(seconda_riga, 7, 1))

                    REM....Riga 2 - Car. 08
                    InvioComandoSerialeEsadecimale("1F240802")
                    InvioComandoSeriale(Mid(seconda_riga, 8, 1))

                    REM....Riga 2 - Car. 09
                    InvioComandoSerialeEsadecimale("1F240902")
                    InvioComandoSeriale(Mid(seconda_riga, 9, 1))

                    REM....Riga 2 - Car. 10
                    InvioComandoSerialeEsadecimale("1F240A02")
                    InvioComandoSeriale(Mid(seconda_riga, 10, 1))

                    REM....Riga 2 - Car. 11
                    InvioComandoSerialeEsadecimale("1F240B02")
                    InvioComandoSeriale(Mid(seconda_riga, 11, 1))

                    REM....Riga 2 - Car. 12
                    InvioComandoSerialeEsadecimale("1F240C02")
                    InvioComandoSeriale(Mid(seconda_riga, 12, 1))

                    REM....Riga 2 - Car. 13
                    InvioComandoSerialeEsadecimale("1F240D02")
                    InvioComandoSeriale(Mid(seconda_riga, 13, 1))

                    REM....Riga 2 - Car. 14
                    InvioComandoSerialeEsadecimale("1F240E02")
                    InvioComandoSeriale(Mid(seconda_riga, 14, 1))

                    REM....Riga 2 - Car. 15
                    InvioComandoSerialeEsadecimale("1F240F02")
                    InvioComandoSeriale(Mid(seconda_riga, 15, 1))

                    REM....Riga 2 - Car. 16
                    InvioComandoSerialeEsadecimale("1F241002")
                    InvioComandoSeriale(Mid(seconda_riga, 16, 1))

                    REM....Riga 2 - Car. 17
                    InvioComandoSerialeEsadecimale("1F241102")
                    InvioComandoSeriale(Mid(seconda_riga, 17, 1))

                    REM....Riga 2 - Car. 18
                    InvioComandoSerialeEsadecimale("1F241202")
                    InvioComandoSeriale(Mid(seconda_riga, 18, 1))

                    REM....Riga 2 - Car. 19
                    InvioComandoSerialeEsadecimale("1F241302")
                    InvioComandoSeriale(Mid(seconda_riga, 19, 1))

                    REM....Riga 2 - Car. 20
                    InvioComandoSerialeEsadecimale("1F241402")
                    InvioComandoSeriale(Mid(seconda_riga, 20, 1))
            End Select
        Catch ex As Exception
            REM.....In caso di errore, sollevo un'eccezione che interromperà l'invio di ulteriori comandi all'interfaccia
            Throw ex
        End Try
    End Sub

    REM.....Progettazione interfaccia 2 +
    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        ' Fixes each row at exactly 20 characters before joining them, so the second row starts at
        ' character 21 when DISP_LOAD splits the joined text back into two rows.
        Try
            Dim riga1 As String = ""
            Dim riga2 As String = ""

            REM.....Visualizzazione della prime due righe contenenti l'intestazione del reparto selezionato
            Select Case _DISPLAYSIZE
                Case 20
                    REM....Riga 1
                    Dim lun1 As Integer = Len(primaRiga)
                    ' A row longer than 20 characters keeps only its first 20, so text that
                    ' overflows is cut off and does not wrap onto the other row.
                    If (lun1 >= 20) Then
                        riga1 = Mid(primaRiga, 1, 20)
                    Else
                        ' A shorter row is padded with spaces on the right. "PIZZERIA" (8
                        ' characters) gets 12 spaces. A null row has length 0 and becomes 20
                        ' spaces.
                        riga1 = primaRiga & Space(20 - Len(primaRiga))
                    End If
                    REM....Riga 2
                    Dim lun2 As Integer = Len(secondaRiga)
                    If (lun2 >= 20) Then
                        riga2 = Mid(secondaRiga, 1, 20)
                    Else
                        riga2 = secondaRiga & Space(20 - Len(secondaRiga))
                    End If
            End Select
            ' For widths other than 20, both rows are still empty here, and DISP_LOAD drops the
            ' text for those widths anyway.
            Me.DISP_LOAD(riga1 & riga2)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    REM.....Progettazione interfaccia 2 +
    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Try
            Dim stringaVisualizzazione As String = ""
            ' Builds two rows of 20 characters: a 10-character label followed by an amount in 10
            ' columns, aligned to the right.
            Select Case _DISPLAYSIZE
                Case 20
                    ' Both labels are exactly 10 characters long. UniformaStringa is called with
                    ' False, so a formatted amount of 4 characters gets 6 leading spaces, and a
                    ' longer one keeps only its leftmost 10 characters.
                    stringaVisualizzazione = "TOTALE:   " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False) & _
                                             "RESTO:    " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
            End Select
            ' Sends over the port already opened by the caller. The change shown is
            ' _RESTOCALCOLATO, so SET_CLASS must have been called with the current payments first.
            DISP_LOAD(stringaVisualizzazione)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region " FUNZIONI DI GESTIONE REGISTRATORI DI CASSA "

    REM.....Progetativa delle interfacce 3 +
    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    REM.....Progetativa delle interfacce 3 +
    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    REM.....Specifiche dell'interfaccia 2 +
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    REM.....Funzione di taglio carta per i registratori di cassa predisposti
    Public Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False) Implements InterfacciaGenerale.FUNZ_CUT
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    REM.....Al momento non presente nel registratore
    REM.....Specifiche dell'interfaccia 2
    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        Dim numeroScontrino As String = ""

        Try

            REM.....Restituzione del numero
            Return numeroScontrino

        Catch ex As Exception
            Throw ex
        End Try
    End Function


#End Region

#Region " PROCEDURE E FUNZIONI PRIVATE "

    REM.....Funzione che effettua il troncamento delle stringhe
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        ' Returns text of exactly lun characters. Longer input is cut to its first lun characters.
        ' Shorter input is padded on the right when allSin is True, which aligns it left, or on
        ' the left when allSin is False, which aligns it right. For example, "ABC" with 5 and
        ' False gives "  ABC". A null str has length 0 and becomes lun spaces.
        Dim newStr As String = ""
        Try
            REM....Troncamento della stringa
            If (Len(str) >= lun) Then
                newStr = Mid(str, 1, lun)
            Else
                ' The default of True pads on the right, which is the mode DISP_LOAD relies on.
                ' DISP_LOADTOTRES passes False to align amounts to the right.
                If (allSin) Then
                    REM.....Lo spazio è inserito alla fine della stringa
                    newStr = str & Space(lun - Len(str))
                Else
                    REM.....Lo spazio è inserito all'inizio della stringa
                    newStr = Space(lun - Len(str)) & str
                End If
            End If
            Return newStr
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    REM.....Funzione che effettua il troncamento delle stringhe
    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String
        ' Takes the first line off stringaLavoro, which is passed ByRef and shrinks in place. The
        ' returned text always starts at position 1, so start only sets where the search for a
        ' carriage return begins.
        Dim newStr As String = ""

        ' Stops at the first vbCr or at the last character. With "AB" & vbCr & "CD" and start 1,
        ' the scan stops at position 3.
        Do Until Mid(stringaLavoro, start, 1) = vbCr Or start >= Len(stringaLavoro)
            start = start + 1
        Loop

        ' When a carriage return was found, it is left out of the result, so the example above
        ' returns "AB". Only vbCr ends a line: with vbCrLf the vbLf stays at the front of the
        ' remaining text.
        If (Mid(stringaLavoro, start, 1) = vbCr) Then
            newStr = Mid(stringaLavoro, 1, start - 1)
        Else
            ' No carriage return was found: the text up to start, which is the whole string, is
            ' returned. Called again with "CD", the function returns "CD".
            newStr = Mid(stringaLavoro, 1, start)
        End If

        ' Drops the returned part plus one separator character. The example above leaves "CD", and
        ' the last line leaves an empty string. An empty input returns and leaves an empty string.
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))
        Return newStr
    End Function

    REM.....Funzione che effettua il troncamento delle stringhe
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        ' Returns text of exactly lun characters with str roughly centred. Text of lun characters
        ' or more is cut to its first lun characters.
        Dim newStr As String = ""
        Try
            REM....Troncamento della stringa
            If (Len(str) >= lun) Then
                newStr = Mid(str, 1, lun)
            Else
                ' An empty or null str becomes lun spaces. This avoids centring a string of length
                ' zero.
                If (Len(str) = 0) Then
                    newStr = Space(lun)
                Else
                    REM.....Lo spazio è inserito all'inizio della stringa per centrare la stringa stessa
                    Dim lunSpa As Integer = (lun - Len(str)) / 2
                    ' The halving is done with "/", which gives a Double, and storing it in an
                    ' Integer rounds it to the nearest even number. With lun 10 and "ABC", 3.5
                    ' becomes 4, giving 4 spaces before the text and 3 after. With lun 20, 8.5
                    ' becomes 8, giving 8 spaces before and 9 after.
                    newStr = Space(lunSpa) & str
                    newStr = newStr & Space(lun - Len(newStr))
                End If
            End If
            Return newStr
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Sub InvioComandoSeriale(ByVal comando As String)
        Try
            ' The value of the second argument depends only on the flow setting, so every
            ' character DISP_LOAD writes uses the same mode.
            If (_FLUSSO = 3) Then
                ElriTor.GestioneComunicazioneSeriale.invioDati(comando, True)
            Else
                ElriTor.GestioneComunicazioneSeriale.invioDati(comando, False)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    REM.....Specifiche dell'interfaccia 1 +
    Private Sub InvioComandoSerialeEsadecimale(ByVal comandoEsadecimale As String)
        Try
            ' The argument is a text of hexadecimal digit pairs such as "1B40", which
            ' invioDatiEsadecimali turns into bytes. Any error there reaches the caller and stops
            ' the rest of its command sequence.
            ElriTor.GestioneComunicazioneSeriale.invioDatiEsadecimali(comandoEsadecimale)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

End Class
