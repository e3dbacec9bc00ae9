Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices

Public Class DISPOSITIVO_HIDCardsReader

    'attributi
    private _temporizzatore As System.Windows.Forms.Timer
    Private MAT_STATO_LETTORI() As situazioneLettore
    '****************************************************************************
    '*
    '*  Definizione dei metodi
    '*
    '****************************************************************************
    'METODI DI API PER LA GESTIONE "PER INTERFACCIA" DELLA LIBRERIA WINSCARD.DLL
    'Inizializzazione del contesto
    Public Declare Function SCardEstablishContext Lib "winscard.dll" (ByVal dwScope As Integer, _
                                                            ByVal pvReserved1 As Integer, _
                                                            ByVal pvReserved2 As Integer, _
                                                            ByRef phContext As Integer) As Integer
    'fine del contesto
    Public Declare Function SCardReleaseContext Lib "winscard.dll" (ByVal phContext As Integer) As Integer

    'Lista dei lettori
    Public Declare Function SCardListReaders Lib "Winscard.dll" Alias "SCardListReadersA" (ByVal hContext As Integer, _
                                            <MarshalAs(UnmanagedType.VBByRefStr)> ByRef mzGroup As String, _
                                            <MarshalAs(UnmanagedType.VBByRefStr)> ByRef ReaderList As String, _
                                            ByRef pcchReaders As Integer) As Integer

    'connessione ad un lettore
    Public Declare Function SCardConnect Lib "Winscard.dll" Alias "SCardConnectA" (ByVal hContext As Integer, _
                                                                              <MarshalAs(UnmanagedType.VBByRefStr)> ByRef szreaderName As String, _
                                                                              ByVal dwShareMode As Integer, _
                                                                              ByVal dwPrefProtocol As Integer, _
                                                                              ByRef hCard As Integer, _
                                                                              ByRef ActiveProtocol As Integer) As Integer

    'disconnessione da un lettore
    Public Declare Function SCardDisconnect Lib "Winscard.dll" (ByVal hCard As Integer, _
                                                            ByVal Disposition As Integer) As Integer

    'invio comandi
    Public Declare Function SCardTransmit Lib "Winscard.dll" (ByVal hCard As Integer, _
                                                           ByRef pioSendRequest As HiDWinscard.SCARD_IO_REQUEST, _
                                                           ByRef SendBuff As Byte, _
                                                           ByVal SendBuffLen As Integer, _
                                                           ByRef pioRecvRequest As HiDWinscard.SCARD_IO_REQUEST, _
                                                           ByRef RecvBuff As Byte, _
                                                           ByRef RecvBuffLen As Integer) As Integer


    'PROCEDURE CHE FORNISCONO INFORMAZIONI SUL DISPOSITIVO

    Public Declare Function SCardState Lib "Winscard.dll" (ByVal hCard As Integer, _
                                                       ByRef State As Integer, _
                                                       ByRef Protocol As Integer, _
                                                       ByRef ATR As Byte, _
                                                       ByRef ATRLen As Integer) As Integer

    Public Declare Function SCardStatus Lib "Winscard.dll" Alias "SCardStatusA" (ByVal hCard As Integer, _
                                            <MarshalAs(UnmanagedType.VBByRefStr)> ByRef readerName As String, _
                                            ByRef pcchReaderLen As Integer, _
                                            ByRef state As Integer, _
                                            ByRef protocol As Integer, _
                                            ByRef ATR As Byte, _
                                            ByRef ATRLen As Integer) As Integer

    'PROCEDURE PER LA GESTIONE DELLO STATO DEI LETTORI

    'Scanning dei lettori
    Public Declare Function SCardGetStatusChange Lib "Winscard.dll" Alias "SCardGetStatusChangeA" (ByVal hContext As Integer, _
                                           ByVal value_TimeOut As Integer, _
                                           ByRef ReaderState As HiDWinscard.SCARD_READERSTATE, _
                                           ByVal ReaderCount As Integer) As Integer


    'classe con le dichiarazioni specifiche (e da convertire) di Winscard.DLL
    Public Class HiDWinscard
        Public Const SCARD_STATE_UNAWARE As Integer = 0
        Public Const SCARD_SHARE_SHARED As Integer = 2
        Public Const SCARD_UNPOWER_CARD As Integer = 2
        Public Const SCARD_PROTOCOL_T0 As Integer = 1
        Public Const SCARD_PROTOCOL_T1 As Integer = 2
        Public Const card_Type_Mifare_1K As Integer = 1
        Public Const card_Type_Mifare_4K As Integer = 2

        Public Structure SCARD_IO_REQUEST
            Dim dwProtocol As Integer
            Dim cbPciLength As Integer
        End Structure

        Public Structure SCARD_READERSTATE
            Dim RdrName As String
            Dim UserData As String
            Dim RdrCurrState As Integer
            Dim RdrEventState As Integer
            Dim ATRLength As Integer
            ''' <summary>
            ''' The field order and the inline 37-byte ATR must match the native layout that
            ''' SCardGetStatusChangeA fills.
            ''' </summary>
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=37)> Dim ATRValue() As Byte
        End Structure

    End Class

    'eventi
    Public Event cartaAggiunta(ByVal lettore As String, ByVal stato As Integer, ByVal UID As String, ByVal ATR As String)
    ''' <summary>
    ''' The values are those stored for the card being removed: its ATR length, UID and ATR.
    ''' </summary>
    Public Event cartaRimossa(ByVal lettore As String, ByVal stato As Integer, ByVal UID As String, ByVal ATR As String)
    'metodi
    Public Sub New(ByVal tempoScansione As Integer, ByVal attiva As Boolean)
        'inizializzo il temporizzatore
        _temporizzatore = New System.Windows.Forms.Timer
        ' A Windows Forms timer ticks on the thread running the message loop. So SCANNING never
        ' overlaps itself, and the events are raised on that thread.
        AddHandler _temporizzatore.Tick, AddressOf SCANNING
        ' The interval is in milliseconds. Timer.Interval rejects values below 1.
        _temporizzatore.Interval = tempoScansione
        _temporizzatore.Enabled = attiva
    End Sub

    Public Sub ATTIVA()
        Try
            _temporizzatore.Enabled = True
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DISATTIVA()
        Try
            _temporizzatore.Enabled = False
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub SCANNING(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            'PROCEDURA PER LA GESTIONE DELLO SCANNING

            Dim phContext As Integer
            Dim retval As Integer
            ' This is the handle both SCardEstablishContext and SCardListReaders use. phContext is
            ' not passed to either.
            Dim hContext As Integer
            Dim rdrGroup As String
            Dim buffer As String
            Dim pcchReaders As Integer

            Dim MAT_NOMI_LETTORI() As String
            Dim indice As Integer

            Dim nomeLettore As String

            'inizializzazioni
            retval = 0
            hContext = 0

            'inizializzo il gruppo
            rdrGroup = New String(ControlChars.NullChar, 1)

            'inizializzo il buffer
            buffer = New String(ControlChars.NullChar, 1024)

            'inizializzo la lunghezza della matrice
            pcchReaders = 0

            'inizializzo il contesto di ricerca
            retval = SCardEstablishContext(0, 0, 0, hContext)

            'elenco tutti i lettori connessi al PC
            retval = SCardListReaders(hContext, rdrGroup, buffer, pcchReaders)

            ' The first call, made with pcchReaders at 0, leaves the needed length in pcchReaders;
            ' this second call fills buffer using it. Only this second result decides whether the
            ' list is used.
            retval = SCardListReaders(hContext, rdrGroup, buffer, pcchReaders)

            ' The listing context is released here. Each reader gets its own context below, which
            ' is released after its check.
            SCardReleaseContext(hContext)

            If retval = &H8010002E Then
                'nessun lettore collegato: verifico i lettori memorizzati non piu' presenti
                ControlloLettoriNonPiuPresenti(Nothing)
            End If

            If retval = 0 Then
                'ho acceduto con successo al sottosistema SmartCard
                'estraggo i nomi dei lettori dalla stringa "buffer"
                MAT_NOMI_LETTORI = Split(buffer, Chr(0), -1)
                'eseguo il controllo dei lettori
                ControlloLettoriNonPiuPresenti(MAT_NOMI_LETTORI)
                'elaboro se ci sono lettori attivi
                If Not IsNothing(MAT_NOMI_LETTORI) Then
                    'ci sono uno o piu' lettori
                    For indice = 0 To UBound(MAT_NOMI_LETTORI)

                        ' The list is separated by nulls and padded with nulls. The first empty
                        ' entry marks the end of the real names.
                        If MAT_NOMI_LETTORI(indice) = "" Then
                            'sono finiti i nomi dei lettori
                            Exit For
                        Else
                            'il nome e' valorizzato

                            'inizializzo il contesto
                            retval = SCardEstablishContext(0, 0, 0, hContext)

                            If retval = 0 Then
                              Try
                                'eseguo il controllo del lettore
                                Dim status As HiDWinscard.SCARD_READERSTATE
                                Dim tempoTimeOut As Integer
                                Dim cntLetturariuscite As Integer

                                'inizializzo la struttura
                                status.RdrName = MAT_NOMI_LETTORI(indice)
                                status.UserData = "Mifare Card"
                                ' 0 is SCARD_STATE_UNAWARE, so the present state is always
                                ' reported, even if it has not changed.
                                status.RdrCurrState = 0
                                status.RdrEventState = 0
                                status.ATRLength = 0
                                status.ATRValue = Nothing
                                tempoTimeOut = 0
                                cntLetturariuscite = 1

                                ' With a timeout of 0 and a current state of 0 (unaware), the call
                                ' returns at once with the present state. The last argument is the
                                ' reader count: one structure.
                                retval = SCardGetStatusChange(hContext, tempoTimeOut, status, cntLetturariuscite)

                                'controllo se lo stato e' variato

                                Select Case StatoLettoreCambiato(MAT_NOMI_LETTORI(indice), status.ATRLength)

                                    Case 0
                                        'niente, non ci sono cambiamenti
                                    Case 1
                                        'devo segnalare la nuova card o la card rimossa e aggiorno la matrice
                                        'leggo l'UID della card
                                        Dim UID As String
                                        Dim ATR As String
                                        UID = ""
                                        ATR = ""

                                        ' A length of 0 means no card is in the reader. UID and
                                        ' ATR then stay empty and no connection to the card is
                                        ' attempted.
                                        If (status.ATRLength > 0) Then

                                            'determino l'ATR
                                            ATR = mpToHex(status.ATRValue)
                                            ' ATRValue is a fixed 37 bytes, so only the valid part
                                            ' is kept. Example: ATRLength 20 keeps 40 of the 74
                                            ' hex characters.
                                            ATR = Strings.Mid(ATR, 1, status.ATRLength * 2)
                                            'determino l'UID
                                            UID = LetturaUID(hContext, MAT_NOMI_LETTORI(indice))
                                        End If
                                        ' A removal event for the previous card and an add event
                                        ' for the new one are raised here, each only when that
                                        ' length is above 0.
                                        AggiornaStatoLettore(MAT_NOMI_LETTORI(indice), status.ATRLength, UID, ATR)
                                    Case 2
                                        'lettore non presente, lo devo aggiungere
                                        Dim UID As String
                                        Dim ATR As String
                                        UID = ""
                                        ATR = ""

                                        If (status.ATRLength > 0) Then

                                            'determino l'ATR
                                            ATR = mpToHex(status.ATRValue)
                                            ' As in Case 1: keep only ATRLength*2 hex characters
                                            ' of the fixed 37-byte array.
                                            ATR = Strings.Mid(ATR, 1, status.ATRLength * 2)
                                            'determino l'UID
                                            UID = LetturaUID(hContext, MAT_NOMI_LETTORI(indice))
                                        End If
                                        ' This is the first sighting of the reader. cartaAggiunta
                                        ' is raised only if a card is already inside.
                                        AggiuntaStatoLettore(MAT_NOMI_LETTORI(indice), status.ATRLength, UID, ATR)
                                End Select

                              Finally
                                'chiudo il contesto
                                retval = SCardReleaseContext(hContext)
                              End Try

                            End If

                        End If

                    Next

                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Function LetturaUID(ByVal hContextLettore As Integer, ByVal nomeLettore As String) As String
        Dim UID As String
        UID = ""
        Try

            'procedura finalizzata a leggere l'uid

            Dim retval As Integer
            Dim phCard As Integer
            Dim pdwActiveProtocol As Integer

            'inizializzazioni
            retval = 0
            phCard = 0
            pdwActiveProtocol = 0

            'accedo al lettore
            retval = SCardConnect(hContextLettore, nomeLettore, HiDWinscard.SCARD_SHARE_SHARED, HiDWinscard.SCARD_PROTOCOL_T0 Or HiDWinscard.SCARD_PROTOCOL_T1, phCard, pdwActiveProtocol)
            If retval = 0 Then
                'OK eseguo l'estrazione del numero seriale della card ad alta frequenza

                'definizione delle variabili
                Dim SendBuff() As Byte
                Dim SendBuffLen As Integer
                Dim pioSendPci As HiDWinscard.SCARD_IO_REQUEST
                Dim RecvBuff() As Byte
                Dim RecvBuffLen As Integer
                Dim pioRecvPci As HiDWinscard.SCARD_IO_REQUEST

                'inizializzazioni
                ReDim SendBuff(255)
                SendBuffLen = 0
                ReDim RecvBuff(255)
                RecvBuffLen = 0

                'definizione comandi per la lettura del seriale della ISO 14443-A
                'SendBuff = 0xFF, 0xCA, 0x00, 0x00, 0x00
                'l'uid viene restituito in formato binario
                pioSendPci.dwProtocol = HiDWinscard.SCARD_PROTOCOL_T1
                ' Two 4-byte Integers: 8 bytes, the size of the SCARD_IO_REQUEST header.
                pioSendPci.cbPciLength = 8
                pioRecvPci.dwProtocol = HiDWinscard.SCARD_PROTOCOL_T1
                pioRecvPci.cbPciLength = 8

                ' The PC/SC Get Data command. An Le of 00 lets the reader return the whole UID,
                ' whatever its length.
                SendBuff(0) = &HFF
                SendBuff(1) = &HCA
                SendBuff(2) = &H0
                SendBuff(3) = &H0
                SendBuff(4) = &H0

                SendBuffLen = 5
                ' On input this is the capacity in bytes. On return it is the number of bytes
                ' received, including the two status bytes.
                RecvBuffLen = 255

                'accesso alla carta a bassa frequenza
                retval = SCardTransmit(phCard, pioSendPci, SendBuff(0), SendBuffLen, pioRecvPci, RecvBuff(0), RecvBuffLen)

                'controllo la risposta dei dati dalla carta a bassa frequenza
                'deve finire per 90 00

                If retval = 0 AndAlso RecvBuffLen >= 2 AndAlso ((RecvBuff(RecvBuffLen - 2) = &H90) And (RecvBuff(RecvBuffLen - 1) = &H0)) Then
                    'trasferimento dei bytes dell'UID della card a bassa frequenza
                    UID = mpToHex(RecvBuff)
                    ' The whole 256-byte buffer is converted, so only the UID hex is kept.
                    ' Example: RecvBuffLen 6 keeps (6-2)*2 = 8 characters.
                    UID = Strings.Mid(UID, 1, (RecvBuffLen - 2) * 2)
                End If

                'disconnessione dal lettore
                retval = SCardDisconnect(phCard, HiDWinscard.SCARD_UNPOWER_CARD)
            End If
        Catch ex As Exception
            Throw ex
        End Try
        ' Returns "" if the connection fails or the status word is not 90 00.
        Return UID
    End Function

    Private Sub ControlloLettoriNonPiuPresenti(ByVal matriceLettoriPresenti() As String)
        Try
            'procedura che controlla se ci sono lettori non piu presenti

            Dim indiceLettori As Integer
            Dim indiceMatricePresenze As Integer
            Dim lettoreTrovato As Boolean
            If Not IsNothing(MAT_STATO_LETTORI) Then
                'esaminiamo i lettori attualmente nella "matrice stato lettori" e
                'verifichiamo la loro presenza o meno nella matrice dei lettori presenti

                For indiceLettori = 0 To UBound(MAT_STATO_LETTORI)

                    'inizializzo la flag
                    lettoreTrovato = False

                    'cerco se il lettore corrente e' presente nella matrice dei lettori attualmente agganciati
                    If Not IsNothing(matriceLettoriPresenti) Then

                        'ci sono lettori collegati
                        For indiceMatricePresenze = 0 To UBound(matriceLettoriPresenti)

                            If matriceLettoriPresenti(indiceMatricePresenze) = "" Then
                                'ho elaborato tutti i lettori
                                Exit For
                            Else
                                'ho trovato un lettore agganciato

                                'verifico se il nome del lettore e' uguale a quello del lettore trovato
                                If MAT_STATO_LETTORI(indiceLettori).nomeLettore = matriceLettoriPresenti(indiceMatricePresenze) Then
                                    'lettore trovato
                                    lettoreTrovato = True
                                    Exit For
                                End If

                            End If

                        Next

                    End If

                    'a questo punto controllo se il lettore corrente ha lo stato "attaccato"

                    If lettoreTrovato = False Then
                        'il lettore non e' piu' presente
                        If MAT_STATO_LETTORI(indiceLettori).statoLettore <> 0 Then
                            'attivo l'evento di "staccataPresa" solo se la smartcard ha realmente lo stato
                            'attaccata
                            RaiseEvent cartaRimossa(MAT_STATO_LETTORI(indiceLettori).nomeLettore, MAT_STATO_LETTORI(indiceLettori).statoLettore, MAT_STATO_LETTORI(indiceLettori).UID, MAT_STATO_LETTORI(indiceLettori).ATR)
                        End If

                        'marco il lettore indicato per la rimozione logica
                        MAT_STATO_LETTORI(indiceLettori).eliminatoLogico = True

                    End If

                Next

                'eseguo l'effettiva cancellazione fisica dei lettori marcati per gli elementi eliminati logicamente
                'se ci sono differenze nel numero dei lettori
                rimuoviEliminatiLogici(MAT_STATO_LETTORI)

            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Function StatoLettoreCambiato(ByVal nomeLettore As String, ByVal statoCorrente As Integer) As Integer
        'la funzione compara i bytes dell'ATR corrente con quelli memorizzati per il lettore
        '0=nessuna variazione di stato
        '1=cambiamento di stato (lettore gia' presente nella matrice)
        '2=primo passaggio (lettore non presente nella matrice dello stato dei lettori)
        StatoLettoreCambiato = 2
        Try
            Dim indice As Integer

            If Not IsNothing(MAT_STATO_LETTORI) Then
                'almeno 1 lettore in matrice
                For indice = 0 To UBound(MAT_STATO_LETTORI)
                    ' The loop does not stop at a match. Names are unique, though, because a
                    ' reader is only appended when no match exists (Case 2).
                    If MAT_STATO_LETTORI(indice).nomeLettore = nomeLettore Then
                        'il lettore e' stato trovato (confrontiamo il suo stato corrente e precedente)
                        If MAT_STATO_LETTORI(indice).statoLettore = statoCorrente Then
                            StatoLettoreCambiato = 0
                        Else
                            StatoLettoreCambiato = 1
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Sub AggiuntaStatoLettore(ByVal nomeLettore As String, ByVal statoCorrente As Integer, ByVal UID As String, ByVal ATR As String)
        Try
            'aggiunge il lettore in coda alla matrice
            aggiungiElementoMatrice(MAT_STATO_LETTORI)
            Dim indice As Integer

            indice = UBound(MAT_STATO_LETTORI)

            MAT_STATO_LETTORI(indice).nomeLettore = nomeLettore
            MAT_STATO_LETTORI(indice).statoLettore = statoCorrente
            MAT_STATO_LETTORI(indice).UID = UID
            MAT_STATO_LETTORI(indice).ATR = ATR

            If MAT_STATO_LETTORI(indice).statoLettore <> 0 Then
                'aggiunto un lettore con dentro carta non vuota
                RaiseEvent cartaAggiunta(MAT_STATO_LETTORI(indice).nomeLettore, MAT_STATO_LETTORI(indice).statoLettore, MAT_STATO_LETTORI(indice).UID, MAT_STATO_LETTORI(indice).ATR)

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub AggiornaStatoLettore(ByVal nomeLettore As String, ByVal statoCorrente As Integer, ByVal UID As String, ByVal ATR As String)
        Try
            'aggiorna lo stato del lettore
            Dim indice As Integer
            ' This is reached only from Case 1, which needs a match in MAT_STATO_LETTORI. So the
            ' array is never Nothing here.
            For indice = 0 To UBound(MAT_STATO_LETTORI)
                If MAT_STATO_LETTORI(indice).nomeLettore = nomeLettore Then
                    'lettore trovato

                    If MAT_STATO_LETTORI(indice).statoLettore > 0 Then
                        'genero una rimozione carta in quanto il lettore e' resettato
                        RaiseEvent cartaRimossa(MAT_STATO_LETTORI(indice).nomeLettore, MAT_STATO_LETTORI(indice).statoLettore, MAT_STATO_LETTORI(indice).UID, MAT_STATO_LETTORI(indice).ATR)
                    End If

                    MAT_STATO_LETTORI(indice).statoLettore = statoCorrente
                    MAT_STATO_LETTORI(indice).UID = UID
                    MAT_STATO_LETTORI(indice).ATR = ATR

                    If MAT_STATO_LETTORI(indice).statoLettore > 0 Then
                        'inserita una carta nel lettore
                        RaiseEvent cartaAggiunta(MAT_STATO_LETTORI(indice).nomeLettore, MAT_STATO_LETTORI(indice).statoLettore, MAT_STATO_LETTORI(indice).UID, MAT_STATO_LETTORI(indice).ATR)
                    End If

                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub aggiungiElementoMatrice(ByRef matriceOggetti() As situazioneLettore)
        Try
            Dim quantiCampiAttuale As Integer

            quantiCampiAttuale = 0

            If Not IsNothing(matriceOggetti) Then
                ' Example: UBound 2 gives 3, so ReDim Preserve (3) leaves 4 elements.
                quantiCampiAttuale = UBound(matriceOggetti) + 1
            End If

            'procedura che aggiunge un elemento nella matrice
            ReDim Preserve matriceOggetti(quantiCampiAttuale)


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub rimuoviElementoMatrice(ByRef matriceOggetti() As situazioneLettore, ByVal indiceElemento As Integer)
        Try
            'la procedura permette di eliminare un elemento presente nella matrice
            'puntata da "matriceOggetti()" eliminando l'elemento riferito dall'indice
            'di stringa "indiceElemento"
            Dim indiceLettori As Integer
            ' An index outside 0..UBound, or a Nothing array, leaves the array unchanged.
            If Not IsNothing(matriceOggetti) AndAlso (indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti)) Then
                'leggiamo quanti elementi ci sono in matrice
                If UBound(matriceOggetti) > 0 Then
                    'ci sono almeno 2 elementi (quindi sicuramente piu' di 1)

                    For indiceLettori = indiceElemento To UBound(matriceOggetti) - 1
                        'shiftiamo indietro di 1 volta l'elemento successivo
                        matriceOggetti(indiceLettori) = matriceOggetti(indiceLettori + 1)
                    Next

                    'elimino la coda (non piu' necessaria)
                    ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)

                Else
                    'c'e' un solo elemento ed e' quello marcato per la cancellazione
                    matriceOggetti = Nothing
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub rimuoviEliminatiLogici(ByRef matriceOggetti() As situazioneLettore)
        'procedura che rimuove fisicamente gli oggetti eliminati logicamente

        Dim conta_EliminatiLogici As Integer
        Dim quantiCampiOld As Integer
        Dim indice As Integer
        Dim quantiCampiNew As Integer

        Try
            If Not IsNothing(matriceOggetti) Then

                conta_EliminatiLogici = 0
                'leggo quanti campi ci sono all'attualita'
                quantiCampiOld = UBound(matriceOggetti)

                'occorre almeno fare n. "quantiCampiOld" operazioni in quanto elimina un record
                'alla volta

                For indice = 0 To quantiCampiOld
                    If Not matriceOggetti(indice).eliminatoLogico Then
                        'record non marcato per la cancellazione
                        'lo scivolo in posizione indietro di "conta_EliminatiLogici"
                        matriceOggetti(indice - conta_EliminatiLogici) = matriceOggetti(indice)
                    Else
                        conta_EliminatiLogici = conta_EliminatiLogici + 1
                    End If
                Next

                ' Example: 4 records (UBound 3) with 2 marked give UBound 1, so 2 records remain.
                quantiCampiNew = quantiCampiOld - conta_EliminatiLogici

                Select Case quantiCampiNew
                    Case -1
                        'svuoto totalmente la matrice
                        matriceOggetti = Nothing
                    Case Else
                        'rimodulo la matrice al numero corretto di elementi
                        ReDim Preserve matriceOggetti(quantiCampiNew)
                End Select

            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Function mpToHex(ByVal abNum() As Byte) As String
        Dim pcIndex As Integer
        'converte il contenuto della matrice nel valore Esadecimale corrispondente
        'utilizzato per convertire il contenuto della variabile di tipo "ATR" di
        'Winscard.DLL nel relativo codice ATR in esadecimale

        'ES:
        '50->32
        '208->d0
        mpToHex = ""
        ' The whole array is converted. Callers trim the result to the valid length with Mid.
        For pcIndex = 0 To UBound(abNum)
            ' Each byte always gives exactly two uppercase hex digits, so n bytes give 2n
            ' characters (208 gives D0).
            If abNum(pcIndex) < &H10 Then
                'la cifra esadecimale e' composta da un solo carattere
                mpToHex = mpToHex & "0" & Hex(abNum(pcIndex))
            Else
                'la cifra esadecimale e' composta da due caratteri
                mpToHex = mpToHex & Hex(abNum(pcIndex))
            End If
        Next

    End Function

    'strutture
    Private Structure situazioneLettore
        'memorizza lo stato del lettore per individuare la rimozione
        Dim nomeLettore As String
        ''' <summary>
        ''' This holds the ATR length from the last check. 0 means no card.
        ''' </summary>
        Dim statoLettore As Integer
        Dim UID As String
        Dim ATR As String
        'definizione della proprietŕ per la cancellazione logica
        Dim eliminatoLogico As Boolean
    End Structure

End Class
