' Dialog that lets the user choose the stock level at which packages are discarded and how many
' packages to discard, either by typing them in or by accepting the global defaults. The
' constructor loads the incoming values and ticks the default checkbox only when both match the
' globals. The checkbox handler enables or disables the two spinners. Conferma writes either the
' globals or the spinner values into the fields that the properties expose, and closing the form
' releases the rescaling object and flushes memory.
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneMemoria
Imports ElriTor.OLD_FUNCTION

Public Class A029_ScartaConfezioniParametri
    ' Oggetto che gestisce il ridimensionamento del FORM e dei suoi componenti
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    Const NOMEFORM As String = "A029_ScartaConfezioniParametri"
    ''' <summary>
    ''' Prefix shared by the text keys that CaricaTesti looks up, such as "0056" followed by "0001".
    ''' </summary>
    Const MSGPREFX As String = "0056"

    ' Variabili GENERICHE
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Values the dialog works on: they start as the caller's arguments and are read back through
    ''' LivelloGiacenza and nConfDaScartare.
    ''' </summary>
    Private _livelloGiacenza As Double
    Private _nConf As Double
    Private _fCheckImpDefault As Boolean   'check per le impostazioni di default


#Region "Metodi Generici"

    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, livGiacenza As Double, numConf As Double)

        Try

            InitializeComponent()

            ' Inizializzo le variabili passate come parametri
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                ' Imposto le dimensioni standard
                .Width = 474
                .Height = 162
                ' Cambio la dimensione del font base, nella size voluta
                .Font = New Font(.Font.FontFamily, 8.25D, .Font.Style)
                ' Imposto la posizione del FORM
                .Location = New Point(275, 288)
                ' Assegno il contenitore MDI
                If Not IsNothing(._contenitoreMDI) Then
                    ' Without an MDI container the offsets are zeroed, so they don't shift the
                    ' title height and border width passed to the rescaler below.
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' Gestione Ridimensionamento FORM in base alla risoluzione corrente
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                                _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, _
                                                                474, 162)

            ' Gestione delle immagini
            CaricaImmagini()
            ' Gestione delle lingue
            CaricaTesti()

            If _VG_errMode = Values.ErrorMode.DEBUG Then
            End If

            Me._livelloGiacenza = livGiacenza
            Me._nConf = numConf
            ' The checkbox starts ticked only if both values equal the global defaults. For
            ' example, a level of 5 with the defaults 5 and 3 ticks it only if the package count
            ' is also 3. Setting Checked raises CheckedChanged when the state changes, which runs
            ' fChange to enable or lock the spinners.
            If Me._livelloGiacenza <> _VG_scartaConfezioni_livelloGiacenzaPerScarto Or _
                Me._nConf <> _VG_scartaConfezioni_confezioniDaScartare Then
                Me._chkImpDefault.Checked = False
            Else
                Me._chkImpDefault.Checked = True
            End If

            ' NumericUpDown.Value is Decimal and no Minimum or Maximum is set, so the limits are 0
            ' to 100. The Maximum is raised to the incoming value when that value is above it.
            If CDec(Me._livelloGiacenza) > Me._nudLivelloGiacenza.Maximum Then Me._nudLivelloGiacenza.Maximum = CDec(Me._livelloGiacenza)
            If CDec(Me._nConf) > Me._nudNumeroConfezioni.Maximum Then Me._nudNumeroConfezioni.Maximum = CDec(Me._nConf)
            ' The Double values are converted to Decimal here. A value below the spinner's Minimum
            ' raises an exception, which ends in the Catch below and leaves the rest of the setup
            ' undone.
            Me._nudLivelloGiacenza.Value = Me._livelloGiacenza
            Me._nudNumeroConfezioni.Value = Me._nConf
            ' With clean set to False the inputs just loaded are kept, and only the focus moves to
            ' the checkbox.
            Clear(Me._chkImpDefault, False)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub CaricaImmagini()
        Try

            With Me

            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ' Caricamento dei Testi
    Private Sub CaricaTesti()
        Try

            With Me
                ' The title is prefixed with three spaces. Each caption comes from _DG by key, in
                ' the order 0001 to 0008.
                .Text = "   " & _DG("00560001")
                ._chkImpDefault.Text = _DG("00560002")
                ._lblLivelloGiacenza.Text = _DG("00560003")
                ._nudLivelloGiacenza.Text = _DG("00560004")
                ._lblNumeroConf.Text = _DG("00560005")
                ._nudNumeroConfezioni.Text = _DG("00560006")
                ._bnConferma.Text = _DG("00560007")
                ._bnAnnulla.Text = _DG("00560008")
            End With


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Dispose dell'oggetto di ridimensionamento FORM
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' Eseguo il flush della memoria
            If Not _
            Clean_GC() Then Throw New Exception(ERROR_CLEAR_HM)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' Closes without touching the fields, so the properties keep the values passed to the
            ' constructor.
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        ' When clean is True, ClearInput empties the form's inputs before the focus moves to
        ' startObject.
        If clean Then ClearInput(Me)
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Exposes the stock level the dialog settled on. After Conferma it holds either the global
    ''' default or the spinner value.
    ''' </summary>
    Property LivelloGiacenza() As Double
        Get
            Return Me._livelloGiacenza
        End Get
        Set(ByVal value As Double)
            If Not IsNothing(value) Then

                Me._livelloGiacenza = value

            End If
        End Set
    End Property

    Property nConfDaScartare() As Double
        Get
            Return Me._nConf
        End Get
        Set(ByVal value As Double)
            If Not IsNothing(value) Then
                Me._nConf = value
            End If
        End Set
    End Property

    Private Sub fChange()
        Try
            ' A ticked checkbox locks both spinners, because the defaults are used instead of
            ' typed values. Unticking it enables them for manual entry.
            If Me._chkImpDefault.Checked Then
                Me._nudLivelloGiacenza.Enabled = False            'disabilito i due controlli
                Me._nudNumeroConfezioni.Enabled = False
            Else
                Me._nudLivelloGiacenza.Enabled = True            'abilito i due controlli
                Me._nudNumeroConfezioni.Enabled = True
                'richiedo l'immissione dei dati da tastiera
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub setImpostazioniDefault()
        Try
            ' Only the fields are updated here, not the spinners. This is enough because Conferma
            ' closes the form straight after.
            Me._livelloGiacenza = _VG_scartaConfezioni_livelloGiacenzaPerScarto
            Me._nConf = _VG_scartaConfezioni_confezioniDaScartare
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _chkImpDefault_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkImpDefault.CheckedChanged
        Try
            fChange()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnConferma_Click(sender As System.Object, e As System.EventArgs) Handles _bnConferma.Click
        Try
            ' Chooses the source of the result: the globals when the checkbox is ticked, otherwise
            ' the spinners converted from Decimal to Double. The form then closes in either case.
            If Me._chkImpDefault.Checked Then
                setImpostazioniDefault()
            Else
                If Not IsNothing(Me._nudLivelloGiacenza.Value) AndAlso IsNumeric(Me._nudLivelloGiacenza.Value) Then Me._livelloGiacenza = Me._nudLivelloGiacenza.Value
                If Not IsNothing(Me._nudLivelloGiacenza.Value) AndAlso IsNumeric(Me._nudLivelloGiacenza.Value) Then Me._nConf = Me._nudNumeroConfezioni.Value
            End If

            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub A029_ScartaConfezioniParametri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click
        ' Clicking the form background centres it on the screen and replaces the title with its
        ' new position, written as "X,Y".
        CenterToScreen()
        Me.Text = Me.Location.X & "," & Me.Location.Y
    End Sub

#End Region

End Class
