Option Explicit On
Public Class LabelScroll

    ''' <summary>
    ''' Struttura informazioni contiene in se i dati legati al messaggio da visualizzare
    ''' </summary>    
    Private Structure Messaggio

        ''' <summary>
        ''' True marks the slot as in use: PrimoIndiceLibero skips it, and navigation and
        ''' MessaggiAttivi count it. Resetting sets it back to False.
        ''' </summary>
        Dim Enable As Boolean               'Stato messaggio
        Dim Text As String                  'Testo Etichetta
        Dim TextAlign As ContentAlignment   'Allineamento Testo
        Dim ForeColor As Color              'Colore Testo
        Dim BackColor As Color              'Colore Sfondo
        Dim Image As Image                  'Immagine
        Dim ImageAlign As ContentAlignment  'Allineamento immagine
        Dim Font As Font                    'Tipo Carattere
        Dim TimeMs As Integer               'Tempo esposizione

    End Structure

    ''' <summary>
    ''' Modalità Scroll Messaggi
    ''' </summary>
    Public Enum ScrollModalities
        Nessuno = 0
        InAlto = 1
        InBasso = 2
        ASinistra = 3
        ADestra = 4
        Immediato = 5
    End Enum


    ''' <summary>
    ''' Stack che contiene gli scorrimenti da eseguire
    ''' </summary>
    Private Structure movimentoStack
        Dim direzione As ScrollModalities  'Direzione movimento
        ''' <summary>
        ''' The index as passed to GO_TO, including -1 for next and -2 for previous. It is resolved
        ''' only when the move is replayed.
        ''' </summary>
        Dim indice As Integer               'Indice messaggio associato ( scambiato a spostamento effettuato )
    End Structure

    'Label che servono per eseguire l'effetto di scroll 
    Private _lblView As Label = Nothing
    Private _lblHide As Label = Nothing

    'Stack di movimenti da eseguire - se lungo riduco logaritmicamente la velocità
    Private _listaStackMovimenti As New List(Of movimentoStack)

    'Variabili private 
    Private _scrollMinSpeed As Integer = 25 'Velocità dell'ultimo scroll da effettuare( )
    ''' <summary>
    ''' Fixed capacity of slots 0 to 999. A slot is in use when Enable is True, and every search in
    ''' the class scans all of them.
    ''' </summary>
    Private _matriceMessaggi(999) As Messaggio  'Max 1000 messaggi - eventualmente aumentabili
    ''' <summary>
    ''' -1 means no message is shown. FindNEXTActiveIndex then starts from slot 0 and
    ''' FindPREVActiveIndex from the top slot.
    ''' </summary>
    Private _indiceMessaggioCorrente As Integer = -1   'Inizio -1 - sara' utilizzato per l'impostazione del messaggio che scorrerà a stack vuoto
    Private _textAlign As ContentAlignment = ContentAlignment.MiddleCenter
    Private _prevMsgScroll As ScrollModalities = ScrollModalities.InAlto
    Private _nextMsgScroll As ScrollModalities = ScrollModalities.InBasso
    Private _autoScroll As ScrollModalities = ScrollModalities.Nessuno
    ''' <summary>
    ''' Read when the field is initialised, before InitializeComponent runs.
    ''' </summary>
    Private _backColor As Color = Me.BackColor

    ''' <summary>
    ''' Costruttore con messaggio iniziale
    ''' </summary>
    ''' <param name="primoMessaggio">Messaggio da visualizzare</param>
    Sub New(ByVal primoMessaggio As String)
        Me.New()
        Try
            ' Slot 0 is filled and shown at once with NEXTMSGSCROLLMODE, so with the default mode
            ' the first message slides in from below.
            ADDINFO(0, primoMessaggio, True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Metodo Costruttore
    ''' </summary>
    Sub New()
        Try
            InitializeComponent()
            ' The labels take the full control size, replacing the designer sizes.
            _lblA.Width = Me.Width
            _lblA.Height = Me.Height
            _lblB.Width = Me.Width
            _lblB.Height = Me.Height
            _lblA.BackColor = COLORESFONDO
            _lblB.BackColor = COLORESFONDO
            _lblA.ForeColor = Me.ForeColor
            _lblB.ForeColor = Me.ForeColor

            'Posizione primo label
            _lblA.Location = New Point(0, 0)
            'Posizione secondo label
            _lblB.Location = New Point(0, _lblA.Height)
            ' _lblA starts as the shown label at the origin and _lblB one height below it, out of
            ' view.
            _lblView = _lblA
            _lblHide = _lblB

            ' The movement timer runs for the whole life of the control. It does nothing while no
            ' slide or queued move is pending.
            _tmrMovimento.Enabled = True

            ' Every slot gets disabled defaults before the auto advance timer is enabled.
            ResetMatrice()

            _tmrAutoScroll.Enabled = True

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Gestione corretto resize - aggiorna correttamente la posizione delle label in corrispondenza modifica delle dimensioni
    ''' </summary>
    Private Sub LabelScroll_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try

            ' Resize can be raised before the constructor has set _lblView and _lblHide. Nothing
            ' is moved until both exist.
            If IsNothing(_lblView) Or IsNothing(_lblHide) Then Exit Sub

            'Impostazione della dimensione del display
            _lblView.Width = Me.Width
            _lblView.Height = Me.Height

            _lblHide.Width = Me.Width
            _lblHide.Height = Me.Height

            ' The labels are told apart by the axis on which their positions differ. The shown
            ' label is pulled to within one new size of the origin so a slide in progress
            ' continues from the edge, and the other is put back edge to edge with it. For
            ' example, mid-slide at Y = 30 with the height cut to 20, the shown label moves to Y =
            ' 20 and the other to Y = 0.
            If _lblHide.Location.Y < _lblView.Location.Y Then
                If _lblView.Location.Y > _lblView.Height Then
                    _lblView.Location = New Point(0, _lblView.Height)
                End If
                _lblHide.Location = New Point(0, _lblView.Location.Y - _lblView.Height)
            ElseIf _lblHide.Location.Y > _lblView.Location.Y Then
                If _lblView.Location.Y < -_lblView.Height Then
                    _lblView.Location = New Point(0, -_lblView.Height)
                End If
                _lblHide.Location = New Point(0, _lblView.Location.Y + _lblView.Height)
            ElseIf _lblHide.Location.X < _lblView.Location.X Then
                If _lblView.Location.X > _lblView.Width Then
                    _lblView.Location = New Point(_lblView.Width, 0)
                End If
                _lblHide.Location = New Point(_lblView.Location.X - _lblView.Width, 0)
            ElseIf _lblHide.Location.X > _lblView.Location.X Then
                If _lblView.Location.X < -_lblView.Width Then
                    _lblView.Location = New Point(-_lblView.Width, 0)
                End If
                _lblHide.Location = New Point(_lblView.Location.X + _lblView.Width, 0)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Scroll messaggio precedente
    ''' </summary>
    Public Sub PREVMSG()
        Try
            GO_TO(PREVMSGSCROLLMODE, -2)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Scroll messaggio successivo
    ''' </summary>
    Public Sub NEXTMSG()
        Try
            GO_TO(NEXTMSGSCROLLMODE, -1)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Lo scroll avverra' solo se il label visualizzato e' in posizione ( 0 , 0 ) - se non e' in questa posizione
    ''' verra' effettuata un'aggiunta al processo in corso ( verra' lanciato con la sincronizzazione del timer temporizzato )
    ''' Lo stack viene utilizzato perche sono consentito scroll multipli per ripristinare la condizione di stack con 
    ''' massimo un elemento - la riduzione esponenziale della velocità in questo modo non sarà causata da scroll multipli
    ''' </summary>
    ''' <param name="direction">Direzione in cui deve avvenire lo scroll - se lo stack e' maggiore di 1 verra' aggiunta a processo in corso</param>
    ''' <param name="index">Indice messaggio da aggiungere - dopo lo scambio sarà il messaggio corrente</param>
    Public Sub GO_TO(ByVal direction As ScrollModalities, ByVal index As Integer)

        ' Disabling and re-enabling _tmrAutoScroll restarts its interval. Any navigation, queued
        ' or not, pushes the next auto advance a full AUTOSCROLLTIME away.
        Try

            'Impostazione tempo di autoscroll
            _tmrAutoScroll.Enabled = False
            _tmrAutoScroll.Enabled = True

            'Verifico se la label visualizzata e' in posizione 0,0 - in questo caso ok
            If LabelInPosizione() Then

                ' Only reached when no slide is running. The index decides the content: 0 to
                ' UBound shows that slot whether it is enabled or not, -2 the previous active
                ' message, and -1 or any other out-of-range value the next one.
                Select Case direction
                    ' Nessuno does nothing and is not queued. With AUTOSCROLLMODE left at Nessuno
                    ' the auto advance never moves anything.
                    Case ScrollModalities.Nessuno
                        'Nessuna definizione di scroll = nessuna direzione
                        Exit Sub
                    ' InAlto puts the incoming label one height above the shown one, so both
                    ' travel downward.
                    Case ScrollModalities.InAlto
                        'Impostazione movimento ( mi baso sulla label che verra' visualizzata, direzione alto )
                        _lblHide.Location = New Point(_lblView.Location.X, _lblView.Location.Y - _lblView.Height)
                        If (index > -1) And (index <= UBound(_matriceMessaggi)) Then
                            SetInfoAT(index)
                        ElseIf index = -2 Then
                            'previous message
                            SetInfoPREV()
                        Else
                            'next messsage
                            SetInfoNEXT()
                        End If
                        ' The swap is what starts the slide. _lblView now names the incoming
                        ' label, which sits off its origin, so LabelInPosizione turns false and
                        ' each _tmrMovimento tick moves it until it reaches (0, 0). Without the
                        ' swap the shown label would stay at the origin and the new text would
                        ' never come into view.
                        ScambiaLabel()
                        Exit Sub
                    ' InBasso puts the incoming label one height below, so both travel upward.
                    Case ScrollModalities.InBasso
                        'Impostazione movimento ( mi baso sulla label che verra' visualizzata )
                        _lblHide.Location = New Point(_lblView.Location.X, _lblView.Location.Y + _lblView.Height)
                        If (index > -1) And (index <= UBound(_matriceMessaggi)) Then
                            SetInfoAT(index)
                        ElseIf index = -2 Then
                            'previous message
                            SetInfoPREV()
                        Else
                            'next messsage
                            SetInfoNEXT()
                        End If
                        ScambiaLabel()
                        Exit Sub
                    ' ASinistra puts the incoming label one width to the left, so both travel
                    ' right.
                    Case ScrollModalities.ASinistra
                        'Impostazione movimento ( mi baso sulla label che verra' visualizzata )
                        _lblHide.Location = New Point(_lblView.Location.X - _lblView.Width, _lblView.Location.Y)
                        If (index > -1) And (index <= UBound(_matriceMessaggi)) Then
                            SetInfoAT(index)
                        ElseIf index = -2 Then
                            'previous message
                            SetInfoPREV()
                        Else
                            'next messsage
                            SetInfoNEXT()
                        End If
                        ScambiaLabel()
                        Exit Sub
                    ' ADestra puts the incoming label one width to the right, so both travel left.
                    Case ScrollModalities.ADestra
                        'Impostazione movimento ( mi baso sulla label che verra' visualizzata )
                        _lblHide.Location = New Point(_lblView.Location.X + _lblView.Width, _lblView.Location.Y)
                        If (index > -1) And (index <= UBound(_matriceMessaggi)) Then
                            SetInfoAT(index)
                        ElseIf index = -2 Then
                            'previous message
                            SetInfoPREV()
                        Else
                            'next messsage
                            SetInfoNEXT()
                        End If
                        ScambiaLabel()
                        Exit Sub
                    ' Immediato swaps with no travel. The incoming label is placed at (0, 0) and
                    ' the outgoing one a width to the right, so after the swap LabelInPosizione is
                    ' already true and the next queued move can start on the next tick. Keeping
                    ' the outgoing label beside it lets the Resize handler still pair the two on
                    ' the X axis.
                    Case ScrollModalities.Immediato
                        'no movimento - sul display della label corrente ( _lblA ) - setto il messaggio spostato allo zero
                        _lblHide.Location = New Point(0, 0)
                        _lblView.Location = New Point(0 + _lblView.Width, 0)

                        If (index > -1) And (index <= UBound(_matriceMessaggi)) Then
                            SetInfoAT(index)
                        ElseIf index = -2 Then
                            'previous message
                            SetInfoPREV()
                        Else
                            'next messsage
                            SetInfoNEXT()
                        End If
                        ScambiaLabel()
                        Exit Sub
                    Case Else
                        Exit Sub
                End Select
            End If

            'NOTA: Se si sta spostando qualcosa entro qui allora devo solo aggiungere in stack - stack > 1

            'L'utente imposta la velocita' minima di scroll, a questo punto per fare scroll elastico lascio diminuire aumentando 
            'il timer: mantengo la stessa velocita' minima ma aumento gli scroll per stack in modo da avere maggiore velocita 
            'Facendo gli elementi in stack maggiori di 1 dopo n aggiunte elementi raggiungo la velocitò minima ad ogni ciclo di timer
            'Metto un limitatore di scroll multipli di 99, oltre non effettuo push in pila

            If _listaStackMovimenti.Count < 100 Then
                'Aggiungo elemento in stack - avviene tutto dalle variabili private - registro i movimenti e li eseguo uno dopo la fine
                'dell'ultimo al timer
                Dim _movimento As movimentoStack
                ' Requests made while a slide is running are appended here and replayed by
                ' _tmrMovimento_Tick in arrival order. At most 100 are held; later ones are
                ' dropped without notice. The index is kept as given, so -1 and -2 are resolved
                ' against whatever message is current when the move is replayed.
                _movimento.direzione = direction
                _movimento.indice = index
                _listaStackMovimenti.Add(_movimento)
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Aggiunta Informazioni Messaggio a stack - LABEL SLOAVE - Possono essere inseriti solo messaggi per volta ... 
    ''' </summary>
    ''' <param name="testoMessaggio">Testo Informazioni Sistema</param>
    ''' <param name="go">Se = true lancia lo scroll non ci fossero in stack elementi da leggere</param>
    Public Sub ADDINFO(ByVal testoMessaggio As String, Optional ByVal go As Boolean = True)
        Try

            'Ricerco il primo indice della matrice disponibile
            Dim indiceMatrice As Integer = PrimoIndiceLibero()
            'Se non sono disponibili indici esco
            If (indiceMatrice = -1) Then Exit Sub

            ' Takes the lowest free slot and the control's TEXTALIGN, ForeColor and BackColor, not
            ' COLORESFONDO. When all 1000 slots are taken the text is dropped without an error.
            ADDINFO(indiceMatrice, testoMessaggio, TEXTALIGN, Me.ForeColor, Me.BackColor, go)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Aggiunta Informazioni Messaggio a stack - LABEL SLOAVE
    ''' </summary>
    ''' <param name="indiceMessaggio">Indice Matrice Messaggi</param>
    ''' <param name="testoMessaggio">Testo Informazioni Sistema</param>
    Public Sub ADDINFO(ByVal indiceMessaggio As Integer, ByVal testoMessaggio As String, Optional ByVal go As Boolean = True)
        Try
            ADDINFO(indiceMessaggio, testoMessaggio, TEXTALIGN, Me.ForeColor, Me.BackColor, go)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Aggiunta Informazioni Messaggio a stack - LABEL SLAVE
    ''' </summary>
    ''' <param name="indiceMessaggio">Indice matrice messaggio</param>
    ''' <param name="testoMessaggio">Testo etichetta</param>
    ''' <param name="allineamentoMessaggio">Allineamento testo</param>
    ''' <param name="coloreMessaggio">Testo colore testo</param>
    ''' <param name="sfondoMessaggio">Testo colore sfondo</param>
    Public Sub ADDINFO(ByVal indiceMessaggio As Integer, ByVal testoMessaggio As String, ByVal allineamentoMessaggio As ContentAlignment, _
                            ByVal coloreMessaggio As Color, ByVal sfondoMessaggio As Color, Optional ByVal go As Boolean = True)
        Try
            ' The remaining values are no image, the control font, 5000 ms and the
            ' NEXTMSGSCROLLMODE direction.
            ADDINFO(indiceMessaggio, testoMessaggio, allineamentoMessaggio, coloreMessaggio, sfondoMessaggio, Nothing, ContentAlignment.MiddleCenter, Me.Font, 5000, NEXTMSGSCROLLMODE, go)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Aggiunta Informazioni Messaggio a stack - LABEL SLAVE
    ''' </summary>
    ''' <param name="indiceMessaggio">Indice matrice messaggio</param>
    ''' <param name="testoMessaggio">Testo etichetta</param>
    ''' <param name="allineamentoMessaggio">Allineamento testo</param>
    ''' <param name="coloreMessaggio">Testo colore testo</param>
    ''' <param name="sfondoMessaggio">Testo colore sfondo</param>
    ''' <param name="immagineMessaggio">Immagine</param>
    ''' <param name="allineamentoImmagine">Allineamento immagine</param>
    ''' <param name="fontMessaggio">Tipo carattere</param>
    ''' <param name="tempoMessaggio">Tempo espozione</param>
    ''' <param name="direzioneIngresso">Direzione movimento messaggio</param>
    Public Sub ADDINFO(ByVal indiceMessaggio As Integer, ByVal testoMessaggio As String, ByVal allineamentoMessaggio As ContentAlignment, _
                            ByVal coloreMessaggio As Color, ByVal sfondoMessaggio As Color, ByVal immagineMessaggio As Image, _
                            ByVal allineamentoImmagine As ContentAlignment, ByVal fontMessaggio As Font, ByVal tempoMessaggio As Integer, ByVal direzioneIngresso As ScrollModalities, Optional ByVal go As Boolean = True)


        ' Indexes outside 0 to UBound are ignored without an error.
        Try

            'Controlli valori immessi
            If (Not (indiceMessaggio >= 0 And indiceMessaggio <= UBound(_matriceMessaggi))) Then Exit Sub

            ' An existing slot is overwritten, so passing an index already in use replaces that
            ' message.
            With _matriceMessaggi(indiceMessaggio)
                .Enable = True
                .Text = testoMessaggio
                .TextAlign = allineamentoMessaggio
                .ForeColor = coloreMessaggio
                .BackColor = sfondoMessaggio
                .Image = immagineMessaggio
                .ImageAlign = allineamentoImmagine
                .Font = fontMessaggio
                .TimeMs = tempoMessaggio
            End With

            'Effettuo lo scroll verso l'elemento aggiunto a stack solo se go = true
            If go Then
                ' With go, the new message is shown at once, or queued behind a running slide.
                ' Without it, the slot is only filled and appears through later navigation.
                GO_TO(direzioneIngresso, indiceMessaggio)
            End If


        Catch ex As Exception
            Throw ex
        End Try


    End Sub

    ''' <summary>
    ''' Rimuove un messaggio dalla pila
    ''' </summary>    
    Public Sub REMOVEINFO()
        ' Removes the highest enabled slot, which is the latest addition only when messages went
        ' in by rising index. If it was on screen, the previous active message slides in, wrapping
        ' to the highest one. With none left, a blank label is shown and the current index becomes
        ' -1.
        Try
            'Recupero il priomo messaggio da cancellare ( che quindi ha l'indice maggiore con status registrato )
            Dim indice As Integer = UltimoIndiceInserito()

            'Nothing presente in pila
            If (indice = -1) Then Exit Sub

            'Reset elemento matrice
            ResetElementoMatrice(indice)

            'Se si tratta del messaggio che era visualizzato ( inteso come label per behaviour prev / next) 
            'esegue uno scroll up / down dopo la cancellazione
            If (_indiceMessaggioCorrente = indice) Then
                'impostazione del messaggio precedente - simulo la gestione dello scroll up dell'utente per visualizzare il 
                'messaggio precedente
                PREVMSG()
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Rimuove un messaggio dalla pila
    ''' </summary>
    ''' <param name="indiceMessaggio">Indice matrice messaggio</param>    
    Public Sub REMOVEINFO(ByVal indiceMessaggio As Integer)
        ' Removing a slot that is not shown changes nothing on screen.
        Try

            'Controlli valori immessi
            If (Not (indiceMessaggio >= 0 And indiceMessaggio <= UBound(_matriceMessaggi))) Then Exit Sub

            'Reset elemento matrice
            ResetElementoMatrice(indiceMessaggio)

            'Se si tratta del messaggio che era visualizzato ( inteso come label per behaviour prev / next) 
            'esegue uno scroll up / down dopo la cancellazione
            If (_indiceMessaggioCorrente = indiceMessaggio) Then
                'impostazione del messaggio precedente - simulo la gestione dello scroll up dell'utente per visualizzare il 
                'messaggio precedente
                PREVMSG()
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Effettua il clear dei messaggi e setta allo zero lo stack dei movimenti al timer
    ''' </summary>
    Public Sub CLEAR()
        Try
            ResetMatrice()
            ' After the reset no slot is active, so NEXTMSG brings in a blank label and sets the
            ' current index to -1, or queues that move if a slide is running.
            NEXTMSG()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Restituisce testo messaggio corrente
    ''' </summary>
    ''' <param name="indice">Indice elemento matrice messaggio</param>
    Public Function GETMSG(ByVal indice As Integer) As String
        'Inizializzo la risposta vuota
        GETMSG = ""
        Try
            'Controlli valori immessi
            If (Not (indice >= 0 And indice <= UBound(_matriceMessaggi))) Then Exit Function
            ' Unused slots and out-of-range indexes both give an empty string.
            GETMSG = _matriceMessaggi(indice).Text
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#Region "PROPRITA' PUBBLICHE"

    ''' <summary>
    ''' Proprieta' Pubbliche
    ''' </summary>
    Public Property TEXTALIGN() As ContentAlignment
        Get
            Return _textAlign
        End Get
        Set(ByVal value As ContentAlignment)
            _textAlign = value
        End Set
    End Property
    Public Property PREVMSGSCROLLMODE() As ScrollModalities
        Get
            Return _prevMsgScroll
        End Get
        Set(ByVal value As ScrollModalities)
            ' Nessuno is stored as Immediato so that PREVMSG, NEXTMSG and the ADDINFO overloads
            ' that use these modes always change the shown message.
            _prevMsgScroll = IIf(value = ScrollModalities.Nessuno, ScrollModalities.Immediato, value)
        End Set
    End Property
    Public Property NEXTMSGSCROLLMODE() As ScrollModalities
        Get
            Return _nextMsgScroll
        End Get
        Set(ByVal value As ScrollModalities)
            ' Nessuno is stored as Immediato for the same reason as PREVMSGSCROLLMODE.
            _nextMsgScroll = IIf(value = ScrollModalities.Nessuno, ScrollModalities.Immediato, value)
        End Set
    End Property
    Public Property AUTOSCROLLMODE() As ScrollModalities
        Get
            Return _autoScroll
        End Get
        Set(ByVal value As ScrollModalities)
            ' Nessuno is accepted here and turns the auto advance into a no-op.
            _autoScroll = value
        End Set
    End Property
    Public Property AUTOSCROLLTIME() As Integer
        Get
            Return _tmrAutoScroll.Interval
        End Get
        Set(ByVal value As Integer)
            ' Writes the Windows Forms timer interval directly, so the value must be greater than
            ' zero.
            _tmrAutoScroll.Interval = value
        End Set
    End Property
    Public ReadOnly Property INDICECORRENTE() As Integer
        Get
            Return _indiceMessaggioCorrente
        End Get
    End Property

    ''' <summary>
    ''' Colore sfondo scroll - imposta il colore sfondo della label che scorre
    ''' </summary>
    Public Property COLORESFONDO() As Color
        Get
            Return _backColor
        End Get
        Set(ByVal value As Color)
            _backColor = value
            ' Both labels are set because either one may be the shown label.
            _lblA.BackColor = _backColor
            _lblB.BackColor = _backColor
        End Set
    End Property

    ''' <summary>
    ''' Velocita' minima di scroll
    ''' </summary>
    Public Property SPEED() As Integer
        Get
            Return _scrollMinSpeed
        End Get
        Set(ByVal value As Integer)
            ' Used as the divisor in SpostaLabel: larger values give smaller steps and slower
            ' slides.
            _scrollMinSpeed = value
        End Set
    End Property

#End Region

#Region "VERIFICA STATO SCROLL"

    ''' <summary>
    ''' Restituisce lo stato della label : verifica se la label è alla posizione ( 0 , 0 ) - questo 
    ''' significa che non sta scorrendo niente e possiamo effettuare un scroll senza aggiungere ai messaggi in stack a timer
    ''' </summary>
    Private Function LabelInPosizione() As Boolean
        Dim ris As Boolean = False

        Try

            ' After ScambiaLabel, _lblView is the incoming label, so (0, 0) here means the last
            ' slide has finished, not only that something is on screen.
            ris = (_lblView.Location.X = 0) And (_lblView.Location.Y = 0)

        Catch ex As Exception
            Throw ex
        End Try

        Return ris
    End Function

    ''' <summary>
    ''' Restituisce lo stato dello stack in scroll , messaggio giusto che disponibile 
    ''' </summary>
    Private Function ScrollCompleto() As Boolean
        Dim ris As Boolean = False
        Try
            ' True only when nothing is queued as well, so the auto advance never adds to a
            ' backlog.
            ris = (_listaStackMovimenti.Count = 0 And (_lblView.Location.X = 0) And (_lblView.Location.Y = 0))
        Catch ex As Exception
            Throw ex
        End Try
        Return ris
    End Function

#End Region

    ''' <summary>
    ''' Una volta completato il movimento imposto la label che deve essere visualizzata come la prossima
    ''' </summary>
    Private Sub ScambiaLabel()
        Try
            Dim _labelPrec As Label = _lblHide
            _lblHide = _lblView
            _lblView = _labelPrec
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region "EVENTI COMPONENTE"

    ''' <summary>
    ''' Timer Movimento - se lo stack e' vuolto dopo un elemento sulla label visualizzata passo al prossimo elemento
    ''' in stack trovandoci entrambe nella posizione finale
    ''' </summary>
    Private Sub _tmrMovimento_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _tmrMovimento.Tick

        Dim cont As Integer
        Dim elemento As movimentoStack

        Try

            'Posso effettuare lo spostamento label
            If (Not LabelInPosizione()) Then
                'Se la label visualizzata e' in movimento me ne occupo io : scorrimento dell'elemento
                'in movimento visualizzato verso la sua destinazione
                SpostaLabel(_lblView, _lblHide)
                ' One tick does either one step of the running slide or the start of one queued
                ' move, never both. A queued move waits until the shown label has fully arrived.
                Exit Sub
            End If


            'Nota: ho spostato la gestione degli elementi in stack a timer - se il puntatore corrente e' spostato
            'elaborando l'elemento attualmente in stack messo in coda in precedenza
            With _listaStackMovimenti
                If .Count > 0 Then
                    'Prendo SEMPRE il primo elemento in stack
                    cont = 0
                    ' The list is read first in, first out. The oldest request is removed before
                    ' GO_TO runs, so the divisor in SpostaLabel counts only the moves still
                    ' waiting. Because the label is now in position, GO_TO starts the move instead
                    ' of queueing it again.
                    elemento = _listaStackMovimenti(cont)
                    'Elimino elemento dal primo stack
                    .RemoveAt(cont)
                    'Effettuo elaborazione
                    GO_TO(elemento.direzione, elemento.indice)
                End If
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Imposta spostamento label in base alla dimensione rispetto al timer.
    ''' Ex. : se la label e' alta 28 devo spostarla a 28 px , 1 px / tick e' troppo veloce, uso un timer di 1 ms
    ''' e se la label consente lo spostamento su multipli di 20 sposto su incrementi maggiori
    ''' </summary>
    ''' <param name="lblToView">Label che deve essere visualizzata</param>
    ''' <param name="lblToHide">Label che non deve essere visualizzata</param>
    Private Sub SpostaLabel(ByRef lblToView As Label, ByRef lblToHide As Label)

        'Calcolo velocità di scroll
        Dim moveXcount As Integer
        Dim moveYcount As Integer
        Dim speedmovimenti As Decimal
        Dim moveX As Integer
        Dim moveY As Integer

        ' The step size grows with the queue. With SPEED 25, a 28 pixel high label and an empty
        ' queue, the divisor is 25 and the step is 28 / 25 = 1.12, rounded to 1 pixel, so the
        ' slide takes about 28 ticks. With four moves queued the divisor is 25 / 5 = 5 and the
        ' step is 28 / 5 = 5.6, rounded to 6 pixels. SPEED is a divisor here and has to be above
        ' zero.
        Try

            'Funzionamento dello scroll elastico
            'Non consente elementi in stack inferiori al passo minimo
            'La velocita' con cui verra' semrpe effettuato lo scroll e' lo scroll minimo espresso
            'in quantita' di pixel
            'Ex. : Scroll minimo 20 pixel - il timer si mantiene 1 - se in stack sono presenti più di 
            'un elemento velocizzo lo scroll mantendo l'incremento minimo espresso - gradatamente
            'se in stack rimane un elemento scrollo del nuovo elemento di 20 pixel e torno alla velocita' 
            'minima - se in stack sono presenti più elementi velocizzo lo scroll mantenendomi su multipli di
            '20 pixel

            speedmovimenti = _scrollMinSpeed / (_listaStackMovimenti.Count + 1) 'Conto anche il valore corrente

            'Non posso spostare meno di 1 pixel 
            moveX = Math.Max(1, Convert.ToInt32(lblToView.Width / speedmovimenti))
            ' moveX comes from the width and moveY from the height, so horizontal and vertical
            ' slides take about the same number of ticks.
            moveY = Math.Max(1, Convert.ToInt32(lblToView.Height / speedmovimenti))


            'Dove mi trovo sulla X diversa da zero devo spostarmi verso la posizione 0,0 in entambe le label
            moveXcount = 0
            moveYcount = 0

            'In questo modo faccio i conti e li traduco in spostamento senza considerare se il display sia visibile o meno
            Select Case lblToView.Location.X

                ' X is handled before Y. GO_TO offsets the incoming label on one axis only, so in
                ' practice one of the two blocks does nothing.
                Case Is < 0
                    ' The step is clipped so the label lands exactly on 0 instead of passing it.
                    ' Both labels move by the same amount so they stay edge to edge.
                    If lblToView.Location.X + moveX > 0 Then
                        moveX = -(lblToView.Location.X)
                    End If
                    lblToView.Location = New Point(lblToView.Location.X + moveX, lblToView.Location.Y)
                    lblToHide.Location = New Point(lblToHide.Location.X + moveX, lblToHide.Location.Y)

                Case Is > 0
                    If lblToView.Location.X - moveX < 0 Then
                        moveX = lblToView.Location.X - 0
                    End If
                    lblToView.Location = New Point(lblToView.Location.X - moveX, lblToView.Location.Y)
                    lblToHide.Location = New Point(lblToHide.Location.X - moveX, lblToHide.Location.Y)

            End Select

            Select Case lblToView.Location.Y

                Case Is < 0
                    If lblToView.Location.Y + moveY > 0 Then
                        moveY = -(lblToView.Location.Y)
                    End If
                    lblToView.Location = New Point(lblToView.Location.X, lblToView.Location.Y + moveY)
                    lblToHide.Location = New Point(lblToHide.Location.X, lblToHide.Location.Y + moveY)

                Case Is > 0
                    If lblToView.Location.Y - moveY < 0 Then
                        moveY = lblToView.Location.Y - 0
                    End If

                    lblToView.Location = New Point(lblToView.Location.X, lblToView.Location.Y - moveY)
                    lblToHide.Location = New Point(lblToHide.Location.X, lblToHide.Location.Y - moveY)


            End Select


        Catch ex As Exception
            Throw

        End Try
    End Sub


    ''' <summary>
    ''' Autoscroll - forza al chiamata al timer eseguente lo scroll a pila vuota solo se ho piu messaggi attivi
    ''' </summary>
    Private Sub _tmrAutoScroll_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _tmrAutoScroll.Tick
        Try
            ' The auto advance needs at least two active messages; with one, FindNEXTActiveIndex
            ' would return the same slot and slide the same text back in. Otherwise the interval
            ' is restarted and the check repeats on the next tick.
            If MessaggiAttivi() > 1 And ScrollCompleto() Then
                'Lancio lo scroll
                GO_TO(AUTOSCROLLMODE, -1)
            Else
                _tmrAutoScroll.Enabled = False
                _tmrAutoScroll.Enabled = True
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "GESTIONE ATTRIBUTI LABEL DA MATRICE"

    ''' <summary>
    ''' Reset matrice messaggi
    ''' </summary>
    Private Sub ResetMatrice()
        Dim cont As Integer

        Try

            'resetto tutte le informazioni memorizzate salvo lo status - Disable
            For cont = 0 To UBound(_matriceMessaggi)
                ResetElementoMatrice(cont)
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Reset elemento matrice
    ''' </summary>
    ''' <param name="indice">Indice matrice informazioni</param>
    Private Sub ResetElementoMatrice(ByVal indice As Integer)
        ' There is no bounds check here; every caller passes an index already limited to 0 to
        ' UBound. The image is reset to the control's BackgroundImage.
        With _matriceMessaggi(indice)
            .Enable = False
            .Text = ""
            .TextAlign = ContentAlignment.MiddleCenter
            .ForeColor = Me.ForeColor
            .BackColor = Me.BackColor
            .Image = Me.BackgroundImage
            .ImageAlign = ContentAlignment.MiddleCenter
            .Font = Me.Font
            .TimeMs = 5000
        End With
    End Sub

    ''' <summary>
    ''' Messaggi Attivi in Matrice
    ''' </summary>
    ''' <returns>Numero messaggi validi</returns>
    Private Function MessaggiAttivi() As Integer
        Dim cont As Integer
        MessaggiAttivi = 0
        Try

            For cont = 0 To UBound(_matriceMessaggi)
                If _matriceMessaggi(cont).Enable Then MessaggiAttivi += 1
            Next

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Setta gli attributi della label da processare
    ''' </summary>
    ''' <param name="labelToSet">Label da impostare</param>
    Private Sub SetDefaultAttributes(ByRef labelToSet As Label)
        Try

            'Non trovata informazione valida da processare metto una label neutra vuota
            With labelToSet
                ' Used when no active message exists. Colours come from the control's ForeColor
                ' and BackColor, not COLORESFONDO.
                .Text = ""
                .TextAlign = ContentAlignment.MiddleCenter
                .ForeColor = Me.ForeColor
                .BackColor = Me.BackColor
                .Image = Me.BackgroundImage
                .ImageAlign = ContentAlignment.MiddleCenter
                .Font = Me.Font
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Setta gli attributi della label da processare
    ''' </summary>
    ''' <param name="labelToSet">Label da impostare</param>
    ''' <param name="indice">Indice informazioni messaggio da processare</param>
    Private Sub SetAttributes(ByRef labelToSet As Label, ByVal indice As Integer)
        Try

            'Controlli valori immessi
            If (Not (indice >= 0 And indice <= UBound(_matriceMessaggi))) Then Exit Sub

            ' Enable is not checked, so a disabled slot shows its reset defaults.
            With labelToSet
                .Text = _matriceMessaggi(indice).Text
                .TextAlign = _matriceMessaggi(indice).TextAlign
                .ForeColor = _matriceMessaggi(indice).ForeColor
                .BackColor = _matriceMessaggi(indice).BackColor
                .Image = _matriceMessaggi(indice).Image
                .ImageAlign = _matriceMessaggi(indice).ImageAlign
                .Font = _matriceMessaggi(indice).Font
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Setta le informazioni sulla label da andare a vedere dall'indice corrente verso il messaggio precedente 
    ''' </summary>
    Private Sub SetInfoPREV()
        Try
            'Recupero l'indice precedente
            _indiceMessaggioCorrente = FindPREVActiveIndex()
            If (_indiceMessaggioCorrente > -1) Then
                SetAttributes(_lblHide, _indiceMessaggioCorrente)
            Else
                SetDefaultAttributes(_lblHide)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Setta le informazioni sulla label da andare a vedere dall'indice corrente verso il messaggio successivo 
    ''' </summary>
    Private Sub SetInfoNEXT()
        Try
            'Recupero l'indice successivo
            _indiceMessaggioCorrente = FindNEXTActiveIndex()
            If (_indiceMessaggioCorrente > -1) Then
                SetAttributes(_lblHide, _indiceMessaggioCorrente)
            Else
                SetDefaultAttributes(_lblHide)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Prepara la label che deve essere mandata a vedere per aggiungere l'informazione valida successiva
    ''' </summary>
    Private Sub SetInfoAT(ByVal indice As Integer)
        Try
            'Recupero l'indice passato
            _indiceMessaggioCorrente = indice
            If (_indiceMessaggioCorrente > -1) And _indiceMessaggioCorrente <= UBound(_matriceMessaggi) Then
                SetAttributes(_lblHide, _indiceMessaggioCorrente)
            Else
                SetDefaultAttributes(_lblHide)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region "RICERCA ELEMENTI IN MATRICE"

    ''' <summary>
    ''' Recupera il messaggio valido attivo secondo i criteri specificati sullo scroll insieme all'associazione corrente al numero nella matrice
    ''' Cerca il successivo elemento attivo dalla posizione corrente verso il valore minimo della matrice, se non trova
    ''' il successivo elemento valido allora ricerca nell'intervallo [indiceMessaggioCorrente] partendo dal livello massimo
    ''' della matrice fino a trovare il primo valido e lo restituisce
    ''' </summary>    
    ''' <returns>Indice messaggio corrente ( -1 = Nessun valore )</returns>
    Private Function FindPREVActiveIndex() As Integer
        FindPREVActiveIndex = -1
        Dim cont As Integer
        Try

            'Cerco il primo elemento precedente attivo
            For cont = _indiceMessaggioCorrente - 1 To 0 Step -1
                'vado a cercare il precedente procedendo verso il valore minimo della matrice
                If _matriceMessaggi(cont).Enable Then
                    'trovato valore
                    FindPREVActiveIndex = cont
                    Exit Function
                End If
            Next

            ' The wrap-around pass scans the whole array from the top. With active slots 2 and 5
            ' and current 2, the first pass finds nothing and this one returns 5. A lone active
            ' current slot is returned again.
            For cont = UBound(_matriceMessaggi) To 0 Step -1
                'vado a cercare il primo elemento disponibile partendo dall'ultimo elemento della matrice
                If _matriceMessaggi(cont).Enable Then
                    'trovato valore
                    FindPREVActiveIndex = cont
                    Exit Function
                End If
            Next

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Recupera il messaggio valido attivo secondo i criteri specificati sullo scroll insieme all'associazione corrente al numero nella matrice
    ''' Cerca il successivo elemento attivo dalla posizione corrente verso il valore massimo della matrice, se non trova
    ''' il successivo elemento valido allora ricerca nell'intervallo [0 (indiceMessaggioCorrente_ - 1)] il primo valore valido dopo
    ''' l'indice corrente
    ''' </summary>    
    ''' <returns>Indice messaggio corrente ( -1 = Nessun valore )</returns>
    Private Function FindNEXTActiveIndex() As Integer
        FindNEXTActiveIndex = -1
        Dim cont As Integer

        Try

            'Cerco il primo elemento successivo attivo
            For cont = _indiceMessaggioCorrente + 1 To UBound(_matriceMessaggi)
                'vado a cercare il successivo dopo l'elemento corrente verso il max value dell'intervallo
                If _matriceMessaggi(cont).Enable Then
                    'trovato valore
                    FindNEXTActiveIndex = cont
                    Exit Function
                End If
            Next

            ' The wrap-around pass runs from slot 0 up to and including the current index. With
            ' active slots 2 and 5 and current 5 it returns 2, and a lone active current slot is
            ' returned again.
            For cont = 0 To _indiceMessaggioCorrente
                'vado a cercare il primo elemento disponibile dopo il minimo della matrice procedendo verso l'indice corrente
                If _matriceMessaggi(cont).Enable Then
                    'trovato valore
                    FindNEXTActiveIndex = cont
                    Exit Function
                End If
            Next

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Recupera il primo indice disponibile in matrice
    ''' </summary>
    ''' <returns>Indice primo elemento disponibile in matrice ( -1 = Matrice Piena )</returns>
    Private Function PrimoIndiceLibero() As Integer
        PrimoIndiceLibero = -1
        Dim cont As Integer
        Try
            ' The lowest disabled slot wins, so freed slots are reused before higher ones.
            For cont = 0 To UBound(_matriceMessaggi)
                If Not _matriceMessaggi(cont).Enable Then
                    'Indice libero trovato
                    PrimoIndiceLibero = cont
                    Exit Function
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Recupera l'ultimo elemento inserito in pila non ancora rimosso
    ''' </summary>
    ''' <returns>Indice ultimo elemento in stack, -1 = Nessun elemento in stack</returns>
    Private Function UltimoIndiceInserito() As Integer
        UltimoIndiceInserito = -1
        Try
            ' The highest enabled slot wins; it is the last one inserted only when slots are
            ' filled in rising order.
            For i As Integer = UBound(_matriceMessaggi) To 0 Step -1
                If _matriceMessaggi(i).Enable Then
                    UltimoIndiceInserito = i
                    Exit Function
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

End Class
