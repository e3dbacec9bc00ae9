Imports System.Data.SqlClient

Imports ElriTor

Partial Public Class A017_VenditaLibera
    Inherits System.Windows.Forms.UserControl

    'definizione eventi
    Public Delegate Sub richiestaVenditaEventHandler(ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal codiceArticolo As String, ByVal chiudi As Boolean)
    Public Delegate Sub restituisciFocusEventHandler()

    'dichiarazione variabili interne

    Private _stringaPrezzo As String = ""
    Private _stringaQuantita As String = ""
    Private _prezzo As Decimal = 0
    Private _quantita As Decimal = 1

    Private _modalitaCentesimi As Boolean = False

    Private _modificaQuantita As Boolean = False

    Private _mouseDownCancella As Boolean = False

    Private _modalitaBlocca As Boolean = False

    Private _modalitaProgrammazione As Boolean = False
    Private _pulsanteInProgrammazione As Integer = 0

    ''' <summary>
    ''' A bound of 28 gives indexes 0 to 28. Index 0 is never filled, and button N uses index N.
    ''' </summary>
    Private _matriceDenominazioniArticoli(28) As String
    Private _matriceCodiciArticoli(28) As String
    Private _matriceAliquoteIva(28) As String

    Public WriteOnly Property modalitaProgrammazione() As Boolean
        Set(ByVal value As Boolean)
            _modalitaProgrammazione = value
        End Set
    End Property

    Public WriteOnly Property articoloRicercato() As String
        Set(ByVal value As String)
            ' Only a button number from 1 to 28 together with a non-empty code writes to the
            ' database. Assigning "" writes nothing.
            If _pulsanteInProgrammazione > 0 And _pulsanteInProgrammazione < 29 And Not value = "" Then
                ProgrammaPulsante(_pulsanteInProgrammazione, value)
            End If
        End Set
    End Property

#Region " Codice per l' inizializzazione"

    Public Sub New()
        MyBase.New()

        'chiamata richiesta da Progettazione Windows Form
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' statoTastoTouch starts the panel in programming mode, where article buttons open the search
    ''' instead of selling.
    ''' </summary>
    Public Sub New(ByVal statoTastoTouch As Boolean)
        Me.New()

        Try
            _modalitaProgrammazione = statoTastoTouch

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub
    Private Sub VenditaLiberaReparti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'operazioni da eseguire qui

    End Sub
    Private Sub A017_VenditaLibera_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        ' Nothing is loaded before the global initialization flag is set, so showing the panel
        ' during startup does not touch the database.
        If Not _VG_inizializzazioneAvvenuta Then Exit Sub

        'operazioni da eseguire qui
        If Me.Visible Then
            'aggiorno displahy
            AggiornaDisplay()
            'aggiorno griglia criglia pulsanti
            AggiornaGriglia()
            'gesitione blocca/sblocca
            GETImpostazioniUtentePostazione(Imp)
            ' The lock state is read from the station settings each time the panel is shown.
            ' BloccaSblocca then writes the same value back.
            BloccaSblocca(Imp.VENDITALIBERAREPARTI_BLOCCATA)
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Called from MouseUp, not from a Click event, so the sale or the programming starts when the
    ''' finger is lifted. The number is expected in 1 to 28, matching the array indexes.
    ''' </summary>
    Private Sub GestionePulsantiArticoli_Click(ByVal numeroPulsantePremuto As Integer)

        Try
            If _modalitaProgrammazione Then
                'gestione procedura programmazione pulsante

                'memorizzo il pulsante che sto cercand di impostare
                _pulsanteInProgrammazione = numeroPulsantePremuto

                'resetto il parametro che conterrà il codice articolo ricercato
                articoloRicercato = ""

                'apro la maschera di ricerca articolo
                Dim ric As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ARTICOLI", Values.ValueCallerToReturned.Articoli, Values.ModalityQuery.VenditaLibera, "", Values.Applicativo.Retail)
                ric.ShowDialog(Me)
            Else
                'gestione procedura velocizzata
                If _prezzo <> 0 And _quantita <> 0 And _matriceCodiciArticoli(numeroPulsantePremuto) <> "" Then
                    'esco e richiedo la vendita solo se ho almeno prezzo e quantita validi
                    'e se il pulsante a cui corrisponde il numero premuto è stato impostato

                    'lancio l' evento che attiverà la vendita
                    RaiseEvent richiestaVendita(_prezzo, _quantita, _matriceCodiciArticoli(numeroPulsantePremuto), Not _modalitaBlocca)

                    'resetto tutto in modo da poter inserire una nuova vendita
                    resetGenerale()

                End If

            End If

        Catch ex As Exception
            MSG_INFO(ex.Message, True)
        End Try

    End Sub
    Private Sub GestionePulsantiArticoli_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _pan01.MouseDown, _pan02.MouseDown, _pan03.MouseDown, _pan04.MouseDown, _pan05.MouseDown, _pan06.MouseDown, _pan07.MouseDown, _pan08.MouseDown, _pan09.MouseDown, _pan10.MouseDown, _pan11.MouseDown, _pan12.MouseDown, _pan13.MouseDown, _pan14.MouseDown, _pan15.MouseDown, _pan16.MouseDown, _pan17.MouseDown, _pan18.MouseDown, _pan19.MouseDown, _pan20.MouseDown, _pan21.MouseDown, _pan22.MouseDown, _pan23.MouseDown, _pan24.MouseDown, _pan25.MouseDown, _pan26.MouseDown, _pan27.MouseDown, _pan28.MouseDown, _lblIva01.MouseDown, _lblIva02.MouseDown, _lblIva03.MouseDown, _lblIva04.MouseDown, _lblIva05.MouseDown, _lblIva06.MouseDown, _lblIva07.MouseDown, _lblIva08.MouseDown, _lblIva09.MouseDown, _lblIva10.MouseDown, _lblIva11.MouseDown, _lblIva12.MouseDown, _lblIva13.MouseDown, _lblIva14.MouseDown, _lblIva15.MouseDown, _lblIva16.MouseDown, _lblIva17.MouseDown, _lblIva18.MouseDown, _lblIva19.MouseDown, _lblIva20.MouseDown, _lblIva21.MouseDown, _lblIva22.MouseDown, _lblIva23.MouseDown, _lblIva24.MouseDown, _lblIva25.MouseDown, _lblIva26.MouseDown, _lblIva27.MouseDown, _lblIva28.MouseDown, _lblArt01.MouseDown, _lblArt02.MouseDown, _lblArt03.MouseDown, _lblArt04.MouseDown, _lblArt05.MouseDown, _lblArt06.MouseDown, _lblArt07.MouseDown, _lblArt08.MouseDown, _lblArt09.MouseDown, _lblArt10.MouseDown, _lblArt11.MouseDown, _lblArt12.MouseDown, _lblArt13.MouseDown, _lblArt14.MouseDown, _lblArt15.MouseDown, _lblArt16.MouseDown, _lblArt17.MouseDown, _lblArt18.MouseDown, _lblArt19.MouseDown, _lblArt20.MouseDown, _lblArt21.MouseDown, _lblArt22.MouseDown, _lblArt23.MouseDown, _lblArt24.MouseDown, _lblArt25.MouseDown, _lblArt26.MouseDown, _lblArt27.MouseDown, _lblArt28.MouseDown
        Dim pannelloCorrente As Panel

        ' GetType.Equals matches only the exact Panel type. Any other sender is taken to be a
        ' Label placed directly on its button panel.
        If sender.GetType.Equals(GetType(Panel)) Then
            pannelloCorrente = sender
        Else
            pannelloCorrente = CType(sender, Label).Parent
        End If

        'dimostro il pulsante premuto
        pannelloCorrente.BorderStyle = BorderStyle.Fixed3D

    End Sub
    Private Sub GestionePulsantiArticoli_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _pan01.MouseUp, _pan02.MouseUp, _pan03.MouseUp, _pan04.MouseUp, _pan05.MouseUp, _pan06.MouseUp, _pan07.MouseUp, _pan08.MouseUp, _pan09.MouseUp, _pan10.MouseUp, _pan11.MouseUp, _pan12.MouseUp, _pan13.MouseUp, _pan14.MouseUp, _pan15.MouseUp, _pan16.MouseUp, _pan17.MouseUp, _pan18.MouseUp, _pan19.MouseUp, _pan20.MouseUp, _pan21.MouseUp, _pan22.MouseUp, _pan23.MouseUp, _pan24.MouseUp, _pan25.MouseUp, _pan26.MouseUp, _pan27.MouseUp, _pan28.MouseUp, _lblIva01.MouseUp, _lblIva02.MouseUp, _lblIva03.MouseUp, _lblIva04.MouseUp, _lblIva05.MouseUp, _lblIva06.MouseUp, _lblIva07.MouseUp, _lblIva08.MouseUp, _lblIva09.MouseUp, _lblIva10.MouseUp, _lblIva11.MouseUp, _lblIva12.MouseUp, _lblIva13.MouseUp, _lblIva14.MouseUp, _lblIva15.MouseUp, _lblIva16.MouseUp, _lblIva17.MouseUp, _lblIva18.MouseUp, _lblIva19.MouseUp, _lblIva20.MouseUp, _lblIva21.MouseUp, _lblIva22.MouseUp, _lblIva23.MouseUp, _lblIva24.MouseUp, _lblIva25.MouseUp, _lblIva26.MouseUp, _lblIva27.MouseUp, _lblIva28.MouseUp, _lblArt01.MouseUp, _lblArt02.MouseUp, _lblArt03.MouseUp, _lblArt04.MouseUp, _lblArt05.MouseUp, _lblArt06.MouseUp, _lblArt07.MouseUp, _lblArt08.MouseUp, _lblArt09.MouseUp, _lblArt10.MouseUp, _lblArt11.MouseUp, _lblArt12.MouseUp, _lblArt13.MouseUp, _lblArt14.MouseUp, _lblArt15.MouseUp, _lblArt16.MouseUp, _lblArt17.MouseUp, _lblArt18.MouseUp, _lblArt19.MouseUp, _lblArt20.MouseUp, _lblArt21.MouseUp, _lblArt22.MouseUp, _lblArt23.MouseUp, _lblArt24.MouseUp, _lblArt25.MouseUp, _lblArt26.MouseUp, _lblArt27.MouseUp, _lblArt28.MouseUp

        Dim pulsante As Integer
        Dim pannelloCorrente As Panel

        If sender.GetType.Equals(GetType(Panel)) Then
            pannelloCorrente = sender
        Else
            pannelloCorrente = CType(sender, Label).Parent
        End If

        'disimosto il pulsante non più premuto
        pannelloCorrente.BorderStyle = BorderStyle.None

        'recupero il numero del pulsante premuto
        pulsante = Integer.Parse(Strings.Right(CType(sender, Control).Name, 2))

        'richiamo la subroutine di gestione del click passando il numero del pulsante
        GestionePulsantiArticoli_Click(pulsante)

    End Sub
    Private Sub _bnC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _bnC.MouseDown
        'agisco solo se non è già stato attivato il reset
        If Not _mouseDownCancella Then
            'attivo il temporizzatore
            _temporizzatoreCancella.Enabled = True
        End If
        'setto la variabile che interagisce con il clock per attivare il codice che reseta
        _mouseDownCancella = True

    End Sub
    Private Sub _bnC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _bnC.MouseUp
        '_quando viene lasciato il puslante in modalità double click non si attiva nessun evento ma basta settare la variabile
        'asolutamente necessario per reimpostare il focus sulla txt di ricerca
        'azzero la variabile utilizzata x la gestione della cancellazione
        _mouseDownCancella = False

        'blocco e fermo il clock
        _temporizzatoreCancella.Enabled = False

        'restituisco il focus
        RaiseEvent restituisciFocus()

    End Sub
    Private Sub _temporizzatoreCancella_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _temporizzatoreCancella.Tick
        'click componente temporizzatore
        If _mouseDownCancella Then
            resetGenerale()
        End If

    End Sub

    Private Sub resetGenerale()
        'funzione che resetta tutti i parametri di eventuali vendite in programma

        'azzero tutto
        _stringaQuantita = ""
        _stringaPrezzo = ""
        _prezzo = 0
        ' Quantity goes back to 1, not 0, so the next sale defaults to one piece.
        _quantita = 1

        'resetto anche eventuali modalità speciali come modifica quantita che è attiva
        If _modificaQuantita Then
            ' Leaving quantity mode restores the comma key, which stays disabled in cents mode.
            _modificaQuantita = False

            'inoltre ripristino possibilità di effettauracentesimi se questa era disattivata in quanto la modalita quantità la disattiva
            _bnVirgola.Enabled = Not _modalitaCentesimi
        End If

        'aggiorno il display per ripristianre la situazineo originale
        AggiornaDisplay()

    End Sub
    Private Sub GestioneTastierina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn1.Click, _bn2.Click, _bn3.Click, _bn4.Click, _bn5.Click, _bn6.Click, _bn7.Click, _bn8.Click, _bn9.Click, _bn0.Click, _bn00.Click, _bnVirgola.Click, _bnC.Click
        'gestisce l' evento click delle tastiere


        If CType(sender, Control).Name = "_bn00" Then
            'caso particolare doppia sollecitazione
            AggiornaPrezzoQuantita("0"c)
            AggiornaPrezzoQuantita("0"c)
        ElseIf CType(sender, Control).Name = "_bnVirgola" Then
            AggiornaPrezzoQuantita(","c)
        ElseIf CType(sender, Control).Name = "_bnC" Then
            AggiornaPrezzoQuantita("C"c)
        Else
            ' Digit keys are named "_bn0" to "_bn9", so the last character of the name is the
            ' digit itself.
            AggiornaPrezzoQuantita(CChar(Strings.Right(CType(sender, Control).Name, 1)))
        End If

        'restituisco il focus
        RaiseEvent restituisciFocus()

    End Sub
    Private Sub AggiornaPrezzoQuantita(ByVal carattere As Char)
        'gestisce l' aggiornamento variabili in base al carattere cliccato

        Dim stringaCorrente As String = ""

        'recupero la stringa corente
        If _modificaQuantita Then
            stringaCorrente = _stringaQuantita
        Else
            stringaCorrente = _stringaPrezzo
        End If

        'aggiorno la stringa
        If IsNumeric(carattere) Then
            'valore numerico

            If CheckCaratteriDopoVirgola(stringaCorrente) Then
                stringaCorrente += carattere
            End If

        ElseIf carattere = "C" Then
            'tasto cancella

            If _modificaQuantita And _stringaQuantita = "" Then
                'caso in cui sono in modifica quantità e la stringa è vuota

                'disattivo la modalità modifica quantità
                _modificaQuantita = False

                'riabilito i centesimi se la modalità ceesimi è disattivata, in quanto la modifica quantità sovrascrive
                _bnVirgola.Enabled = Not _modalitaCentesimi

                'aggiorno il display
                AggiornaDisplay()

                'esco
                Exit Sub
            Else
                'valore di default
                If Len(stringaCorrente) > 1 Then
                    stringaCorrente = Mid(stringaCorrente, 1, Len(stringaCorrente) - 1)
                Else
                    stringaCorrente = ""
                End If
            End If

        ElseIf carattere = "," Then
            'separatore decimale

            'inserisco la virgola solo se non è già presetne e se la stringa non è vuota
            If Not stringaCorrente.Contains(",") And Len(stringaCorrente) > 0 Then
                stringaCorrente += ","
            End If

        End If

        'riordino la stringa , togliendo gli zeri inutili in testa alla stringa corrente
        stringaCorrente = RimuoviZeriInutili(stringaCorrente)

        'riporto i valori in uscita dalla creazione della stringa, nelle variabili corrette
        If _modificaQuantita Then
            'siamo in modifica quantità
            _stringaQuantita = stringaCorrente

            ' An empty quantity counts as 1, so pressing X and then an article sells one piece. A
            ' typed 0 gives 0, and the sale is then refused.
            If IsNumeric(_stringaQuantita) Then
                _quantita = Decimal.Parse(_stringaQuantita)
            Else
                _quantita = 1
            End If


        Else
            _stringaPrezzo = stringaCorrente

            If IsNumeric(_stringaPrezzo) Then
                If _modalitaCentesimi Then
                    ' In cents mode the digits are whole cents, so "250" gives 2.50. The comma key
                    ' is disabled in this mode, so the price string has no decimals.
                    _prezzo = Decimal.Parse(_stringaPrezzo) / 100
                Else
                    _prezzo = Decimal.Parse(_stringaPrezzo)
                End If
            Else
                _prezzo = 0
            End If

        End If

        'aggiorno il display
        AggiornaDisplay()

    End Sub
    Private Function CheckCaratteriDopoVirgola(ByVal stringa As String) As Boolean
        'controlla una stringa x verificare che non abbia piu di 2 caraterri dopo la virgola
        Dim valoreCorretto As Boolean = True

        If stringa.Contains(",") Then
            ' Length minus the comma position counts the comma plus the decimals. "12,3" gives 4 -
            ' 2 = 2 and accepts one more digit, while "12,34" gives 3 and rejects it, so at most
            ' two decimals are kept.
            If Len(stringa) - stringa.IndexOf(",") > 2 Then valoreCorretto = False
        End If

        Return valoreCorretto

    End Function
    Private Function RimuoviZeriInutili(ByVal stringa As String) As String
        'ripulisce una stringa , togliendo gli zeri inutili in testa alla stringa corrente

        Dim valoreFinale As String = stringa

        If Len(stringa) > 1 Then
            ' Only one leading zero is removed per call, which is enough because this runs after
            ' every key. "0" then "5" gives "05" and then "5", while "0,5" is kept.
            If Mid(stringa, 1, 1) = "0" And Not Mid(stringa, 2, 1) = "," Then
                'procedo solo se il primo carattere è uno zero
                'è seguito da qualsiasi cosa tranne una virgola

                'rimuovo il primo zero
                valoreFinale = Strings.Right(stringa, Len(stringa) - 1)

            End If
        End If

        Return valoreFinale

    End Function
    Private Sub AggiornaDisplay()
        'aggiorno il di splay di visualizzazione della vendita corrente
        If _modificaQuantita Then
            'caso di modifica quantita
            If _modalitaCentesimi Then
                'caso di modalita centesimi attiva
                _lblDisplay2.Text = _stringaPrezzo & " c X " & _stringaQuantita

                'mostro l' importo se il campo quantita è valido
                If IsNumeric(_stringaQuantita) Then
                    ' The price string is parsed without a check because quantity mode is only
                    ' entered from _bnX when _stringaPrezzo is numeric, and while it lasts the
                    ' keys edit only the quantity string. Example: 250 cents X 3 shows 7,50.
                    _lblDisplay.Text = Format((Decimal.Parse(_stringaPrezzo) / 100) * Decimal.Parse(_stringaQuantita), "0.00")
                Else
                    _lblDisplay.Text = Format(Decimal.Parse(_stringaPrezzo) / 100, "0.00")
                End If
            Else
                'modalita normale
                _lblDisplay2.Text = _stringaPrezzo & " € X " & _stringaQuantita

                'mostro l' importo se il campo quantita è valido
                If IsNumeric(_stringaQuantita) Then
                    _lblDisplay.Text = Format(Decimal.Parse(_stringaPrezzo) * Decimal.Parse(_stringaQuantita), "0.00")
                Else
                    _lblDisplay.Text = Format(Decimal.Parse(_stringaPrezzo), "0.00")
                End If
            End If

        Else
            'caso di modalità normale
            If _modalitaCentesimi Then
                'caso di modalita centesimi attiva
                _lblDisplay2.Text = _stringaPrezzo & " c"

                'mostro l' importo se il campo quantita è valido
                If IsNumeric(_stringaPrezzo) Then
                    _lblDisplay.Text = Format(Decimal.Parse(_stringaPrezzo) / 100, "0.00")
                Else
                    _lblDisplay.Text = "0,00"
                End If
            Else
                'modalità standard
                _lblDisplay2.Text = _stringaPrezzo & " €"

                'mostro l' importo se il campo quantita è valido
                If IsNumeric(_stringaPrezzo) Then
                    _lblDisplay.Text = Format(Decimal.Parse(_stringaPrezzo), "0.00")
                Else
                    _lblDisplay.Text = "0,00"
                End If

            End If

        End If


    End Sub
    Private Sub _bnX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnX.Click
        If IsNumeric(_stringaPrezzo) Then
            If Not _modalitaCentesimi Then
                'caso in modalita non centesimi, imposto 2 caratteri 
                'dopo la virgola in qunato la stringaPrezzo 
                'manca di questa formattazione (in caso di modalita centesimi questo non è previsto
                _stringaPrezzo = Format(Decimal.Parse(_stringaPrezzo), "0.00")
            End If

            'attivo la modalita modifica quantita
            _modificaQuantita = True
            'riabilito la virgola per la quantita
            _bnVirgola.Enabled = True

            'aggiorno il display
            AggiornaDisplay()
        End If

        'restituisco il focus
        RaiseEvent restituisciFocus()

    End Sub
    Private Sub _bnCentesimi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnCentesimi.Click
        ' The unit can change only with an empty price outside quantity mode, so digits already
        ' typed are never reinterpreted by a factor of 100.
        If Not _modificaQuantita And Len(_stringaPrezzo) = 0 Then
            'accentesimo se non sono in modalita modifica quantita e solo se ho prezzo vuoto così nn corro rischio di sporcare i dati
            _bnCentesimi.Visible = False
            _bnEuro.Visible = True

            _modalitaCentesimi = True

            'disattivo anche la possibilita di cliccare su "." (virgola), per evitare casini
            _bnVirgola.Enabled = False

            'aggiorno il display
            AggiornaDisplay()
        End If

        'restituisco il focus
        RaiseEvent restituisciFocus()

    End Sub
    Private Sub _bnEuro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEuro.Click
        If Not _modificaQuantita And Len(_stringaPrezzo) = 0 Then
            'accentesimo se non sono in modalita modifica quantita e solo se ho prezzo vuoto così nn corro rischio di sporcare i dati
            _bnCentesimi.Visible = True
            _bnEuro.Visible = False

            _modalitaCentesimi = False

            'riattivo la possibilità di cliccare su "." (virgola)
            _bnVirgola.Enabled = True

        End If

        'aggiorno il display
        AggiornaDisplay()

        'restituisco il focus
        RaiseEvent restituisciFocus()

    End Sub
    Private Sub _bnBlocca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnBlocca.Click
        BloccaSblocca(True)

        'restituisco il focus
        RaiseEvent restituisciFocus()

    End Sub
    Private Sub _bnSblocca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnSblocca.Click
        BloccaSblocca(False)

        'restituisco il focus
        RaiseEvent restituisciFocus()

    End Sub
    Private Sub BloccaSblocca(ByVal blocca As Boolean)
        'gestisce lo stato blocca/sblocca

        If blocca Then
            _modalitaBlocca = True
            _bnBlocca.Visible = False
            _bnSblocca.Visible = True
        Else
            _modalitaBlocca = False
            _bnBlocca.Visible = True
            _bnSblocca.Visible = False
        End If

        'salvo lo stato corrente nella tabella postazione
        Imp.VENDITALIBERAREPARTI_BLOCCATA = _modalitaBlocca
        ' Every lock or unlock, and every showing of the panel, saves the flag to the station
        ' settings.
        ElriTor.SETImpostazioniUtentePostazione(Imp, 2)

    End Sub

    Private Sub AggiornaGriglia()
        'aggiorna gli articoli associati ai pulsanti liberi

        Dim comm As SqlClient.SqlCommand = Nothing
        Dim reader As SqlClient.SqlDataReader
        Dim cont As Integer
        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            ' _conn is shared with ProgrammaPulsante. ConnectionString can be set, and Open
            ' called, only while the connection is closed.
            _conn.ConnectionString = getStringConnection()
            _conn.Open()

            comm = _conn.CreateCommand()

            With comm
                .CommandText = "SP_SELECT_PULSANTI_VENDITALIBERAREPARTI"
                .CommandType = CommandType.StoredProcedure

                ElriTor.AddParameter(comm, "@codicePostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                ElriTor.AddParameter(comm, "@codiceAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)

            End With

            'resetto le matrici
            For cont = 0 To 28
                _matriceDenominazioniArticoli(cont) = ""
                _matriceCodiciArticoli(cont) = ""
                _matriceAliquoteIva(cont) = ""
            Next

            reader = comm.ExecuteReader()
            While reader.Read()
                ' Rows with NUMERO outside 1 to 28 are skipped, so they never index past the
                ' arrays.
                If reader("NUMERO") > 0 And reader("NUMERO") < 29 Then
                    'recupero descrizione e codice articolo cui è associato
                    _matriceDenominazioniArticoli(reader("NUMERO")) = reader("DESCRIZIONEARTICOLO")
                    _matriceCodiciArticoli(reader("NUMERO")) = reader("CODARTICOLO")
                    _matriceAliquoteIva(reader("NUMERO")) = reader("DESCRIZIONEIVA")
                End If
            End While
            reader.Close()

            'visualizzo articoli
            _lblIva01.Text = _matriceAliquoteIva(1)
            _lblArt01.Text = _matriceDenominazioniArticoli(1)
            _lblIva02.Text = _matriceAliquoteIva(2)
            _lblArt02.Text = _matriceDenominazioniArticoli(2)
            _lblIva03.Text = _matriceAliquoteIva(3)
            _lblArt03.Text = _matriceDenominazioniArticoli(3)
            _lblIva04.Text = _matriceAliquoteIva(4)
            _lblArt04.Text = _matriceDenominazioniArticoli(4)
            _lblIva05.Text = _matriceAliquoteIva(5)
            _lblArt05.Text = _matriceDenominazioniArticoli(5)
            _lblIva06.Text = _matriceAliquoteIva(6)
            _lblArt06.Text = _matriceDenominazioniArticoli(6)
            _lblIva07.Text = _matriceAliquoteIva(7)
            _lblArt07.Text = _matriceDenominazioniArticoli(7)
            _lblIva08.Text = _matriceAliquoteIva(8)
            _lblArt08.Text = _matriceDenominazioniArticoli(8)
            _lblIva09.Text = _matriceAliquoteIva(9)
            _lblArt09.Text = _matriceDenominazioniArticoli(9)
            _lblIva10.Text = _matriceAliquoteIva(10)
            _lblArt10.Text = _matriceDenominazioniArticoli(10)
            _lblIva11.Text = _matriceAliquoteIva(11)
            _lblArt11.Text = _matriceDenominazioniArticoli(11)
            _lblIva12.Text = _matriceAliquoteIva(12)
            _lblArt12.Text = _matriceDenominazioniArticoli(12)
            _lblIva13.Text = _matriceAliquoteIva(13)
            _lblArt13.Text = _matriceDenominazioniArticoli(13)
            _lblIva14.Text = _matriceAliquoteIva(14)
            _lblArt14.Text = _matriceDenominazioniArticoli(14)
            _lblIva15.Text = _matriceAliquoteIva(15)
            _lblArt15.Text = _matriceDenominazioniArticoli(15)
            _lblIva16.Text = _matriceAliquoteIva(16)
            _lblArt16.Text = _matriceDenominazioniArticoli(16)
            _lblIva17.Text = _matriceAliquoteIva(17)
            _lblArt17.Text = _matriceDenominazioniArticoli(17)
            _lblIva18.Text = _matriceAliquoteIva(18)
            _lblArt18.Text = _matriceDenominazioniArticoli(18)
            _lblIva19.Text = _matriceAliquoteIva(19)
            _lblArt19.Text = _matriceDenominazioniArticoli(19)
            _lblIva20.Text = _matriceAliquoteIva(20)
            _lblArt20.Text = _matriceDenominazioniArticoli(20)
            _lblIva21.Text = _matriceAliquoteIva(21)
            _lblArt21.Text = _matriceDenominazioniArticoli(21)
            _lblIva22.Text = _matriceAliquoteIva(22)
            _lblArt22.Text = _matriceDenominazioniArticoli(22)
            _lblIva23.Text = _matriceAliquoteIva(23)
            _lblArt23.Text = _matriceDenominazioniArticoli(23)
            _lblIva24.Text = _matriceAliquoteIva(24)
            _lblArt24.Text = _matriceDenominazioniArticoli(24)
            _lblIva25.Text = _matriceAliquoteIva(25)
            _lblArt25.Text = _matriceDenominazioniArticoli(25)
            _lblIva26.Text = _matriceAliquoteIva(26)
            _lblArt26.Text = _matriceDenominazioniArticoli(26)
            _lblIva27.Text = _matriceAliquoteIva(27)
            _lblArt27.Text = _matriceDenominazioniArticoli(27)
            _lblIva28.Text = _matriceAliquoteIva(28)
            _lblArt28.Text = _matriceDenominazioniArticoli(28)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot), True)
        Finally
            CheckConnection(_conn)
        End Try

    End Sub
    Private Sub ProgrammaPulsante(ByVal numero As Integer, ByVal codiceArticolo As String)
        'salva nella tabella dei pulsanti liberi il codice di un articolo per la programmazione del pulsante richiesto

        Dim cmd As SqlClient.SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = getStringConnection()
            _conn.Open()

            cmd = _conn.CreateCommand()

            With cmd
                .CommandText = "SP_SET_PULSANTE_VENDITALIBERAREPARTI"
                .CommandType = CommandType.StoredProcedure

                ElriTor.AddParameter(cmd, "@codiceArticolo", ParameterDirection.Input, codiceArticolo, SqlDbType.NChar, 16)

                ElriTor.AddParameter(cmd, "@codicePostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                ElriTor.AddParameter(cmd, "@codiceAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                ElriTor.AddParameter(cmd, "@numero", ParameterDirection.Input, numero, SqlDbType.Int)

                .ExecuteNonQuery()

            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot), True)
        Finally
            CheckConnection(_conn)

            'aggiorno la griglia
            AggiornaGriglia()
        End Try
    End Sub

End Class
