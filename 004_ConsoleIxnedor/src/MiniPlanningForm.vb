' Shows and edits the time periods of a beach accessory booking, one calendar day at a time, in a
' form whose size, control positions, images, captions, tooltips and enabled flags come from an
' XML layout file scaled to the current screen resolution. Picking a day on _mplanning loads that
' day's stored period into _plnMezzore. The insert, delete and delete-all buttons change the
' booking's PeriodiImpegno array through the array helpers at the end. The close button hands the
' edited booking to subscribers of beforeClose. Setup and redraw helpers report failure by setting
' a ByRef Short to -1, and the caller then shows a message.
Option Explicit On

Imports ElriTor

Public Class MiniPlanningForm

    Private Const MSGPREFX As String = "9005"
    ''' <summary>
    ''' Success value for the ByRef Short error codes; the helpers set -1 when they fail.
    ''' </summary>
    Private Const NESSUN_ERRORE As Integer = 0

    ''' <summary>
    ''' Source of all layout and caption values, each read by an XPath query built from the control
    ''' or form name.
    ''' </summary>
    Private _handFileXml As SostitutoHandlerXml

    ''' <summary>
    ''' One ToolTip is shared by every control, so calling SetToolTip again on a redraw replaces a
    ''' control's tip rather than adding a new provider.
    ''' </summary>
    Private _tool As New ToolTip

    ''' <summary>
    ''' Declared WithEvents so its ChangedScreenResolution event reaches the handler below.
    ''' </summary>
    Friend WithEvents _schermo As Schermo

    Private _codiceImpegno As String = ""
    ''' <summary>
    ''' The booking being edited; its PeriodiImpegno array is what the buttons change, and it is
    ''' passed back through beforeClose.
    ''' </summary>
    Private _prenotazioneAccessorio As CostantiSpiaggia.PrenotazioneAccessorio_Spiaggia

    Public Event beforeClose(ByVal sender As Object, ByVal preAcc As CostantiSpiaggia.PrenotazioneAccessorio_Spiaggia)

#Region "gestione form "

    'Pulizia della memoria
    Private Sub CleanGC(ByRef perrCode As Short)
        ' Forces a collection and waits for finalizers; any exception is reported through perrCode
        ' as -1 instead of being thrown.
        Try
            GC.Collect()
            GC.WaitForPendingFinalizers()
        Catch exQue As Exception
            perrCode = -1
        End Try
    End Sub

#End Region

#Region " gestione del form "

    'Subrutine per configurare i controlli del form
    Private Sub ConfiguraControllo(ByVal controllo As Control, ByVal nome As String, ByVal immagine As String)
        ' Reads x, y, width and height from the controllo element whose nome attribute equals nome
        ' and scales each through adattaPerRisoluzione for the current resolution. A parse failure
        ' is not caught here, so it reaches RidisegnaForm's handler and the whole redraw is marked
        ' failed.
        Dim tool As ToolTip = _tool

        'location
        controllo.Location = New System.Drawing.Point( _
                              adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/x/text()")), _schermo.Schermo), _
                              adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/y/text()")), _schermo.Schermo))
        'size
        controllo.Size = New System.Drawing.Size( _
                        adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/width/text()")), _schermo.Schermo), _
                        adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/height/text()")), _schermo.Schermo))
        'image
        If Not immagine.Equals("") Then
            ' Images are only supported on PictureBox controls; a non-empty image path for any
            ' other control type makes this cast throw. The previous image is disposed only after
            ' the new one is assigned, so repeated redraws do not keep old bitmaps alive.
            Dim vecchiaImmagine As Image = CType(controllo, PictureBox).Image
            CType(controllo, PictureBox).Image = Image.FromFile(MakePathForImage(immagine, _schermo.Schermo))
            If vecchiaImmagine IsNot Nothing Then vecchiaImmagine.Dispose()
        End If
        'text
        controllo.Text = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/text/text()")
        'tooltip
        tool.SetToolTip(controllo, _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/tooltip/text()"))
        ' This query searches for controllo anywhere in the document, not only under
        ' parametri/controlli, and converts the valid attribute text to Boolean.
        controllo.Enabled = CType(_handFileXml.GetValue("//controllo[@nome='" & nome & "']/@valid"), Boolean)
    End Sub

    Private Sub RidisegnaForm(ByRef errCode As Short, ByVal resolution As Values.Risoluzione)
        Try
            ' The form is resized from the visuali entry for this form before it is centered, so
            ' centering uses the new size.
            Me.Size = New System.Drawing.Size( _
                           adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='MiniPlanningForm']/width/text()")), _schermo.Schermo), _
                           adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='MiniPlanningForm']/height/text()")), _schermo.Schermo))
            Me.CenterToScreen()

            ' Layout is suspended while all six controls are repositioned, so it is recalculated
            ' once at ResumeLayout rather than after each change.
            Me.SuspendLayout()
            ConfiguraControllo(_mplanning, "_mplanning", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_mplanning']/image/text()"))
            ConfiguraControllo(_plnMezzore, "_plnMezzore", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_plnMezzore']/image/text()"))
            ConfiguraControllo(_bnInserisci, "_bnInserisci", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnInserisci']/image/text()"))
            ConfiguraControllo(_bnElimina, "_bnElimina", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnElimina']/image/text()"))
            ConfiguraControllo(_bnEliminaTutti, "_bnEliminaTutti", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnEliminaTutti']/image/text()"))
            ConfiguraControllo(_bnChiudi, "_bnChiudi", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnChiudi']/image/text()"))
            Me.ResumeLayout()

        Catch exQue As Exception
            TraceErr(exQue, _VG_errRoot, "", "", _VG_errMode)

            errCode = -1
        End Try
    End Sub
#End Region

#Region "Costruzione e inizializzazione"
    ''' <summary>
    ''' The screen helper and the XML reader must exist before Init and RidisegnaForm run, because
    ''' both read from them. The XML path is relative.
    ''' </summary>
    Public Sub New()
        Dim errCode As Short
        Try
            errCode = NESSUN_ERRORE
            _schermo = New Schermo()

            _handFileXml = New SostitutoHandlerXml("..\..\Configs\MiniPlanningForm.xml")

            InitializeComponent()
            ' Runs after InitializeComponent so the title and border style are applied to controls
            ' that already exist.
            Init(errCode)

            Select Case errCode
                Case NESSUN_ERRORE
                    'tutto ok
                Case Else
                    MSG_ERR(ERROR_ON_INIT, True)
            End Select

            'Get screen resolution
            _schermo.getRisoluzioneSchermo()

            ' Reset so a failure in Init does not also trigger the redraw error message.
            errCode = NESSUN_ERRORE
            RidisegnaForm(errCode, _schermo.Schermo)
            Select Case errCode
                Case NESSUN_ERRORE
                    'tutto ok
                Case Else
                    MSG_ERR(ERROR_ON_RIDISEGNA_FORM, True)
            End Select

        Catch exQue As Exception
            MSG_ERR(TraceErr(exQue, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Chains to the parameterless constructor so the form is built and laid out before the booking
    ''' is attached. aggiornaPlanningOre then shows any period already stored for the day selected
    ''' at startup.
    ''' </summary>
    Public Sub New(ByRef prenotazioneAccessorio As CostantiSpiaggia.PrenotazioneAccessorio_Spiaggia, ByVal codiceImpegno As String)
        Me.New()
        Try
            _codiceImpegno = codiceImpegno
            _prenotazioneAccessorio = prenotazioneAccessorio
            _plnMezzore.quantitaRichiesta = _prenotazioneAccessorio.Quantita
            aggiornaPlanningOre()

        Catch exQue As Exception
            MSG_ERR(TraceErr(exQue, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the title and fixes the border when the resizable attribute parses to False.
    ''' Boolean.Parse accepts only True or False in any letter case; any other text throws and sets
    ''' errCode to -1.
    ''' </summary>
    Private Sub Init(ByRef errCode As Short)
        Try
            Me.Text = _handFileXml.GetValue("//parametri/visuali[@nome='MiniPlanningForm']/title/text()")

            If Not (Boolean.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='MiniPlanningForm']/@resizable"))) Then
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
            End If

        Catch exQue As Exception
            TraceErr(exQue, _VG_errRoot, "", "", _VG_errMode)

            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Stores the new resolution first, because RidisegnaForm scales from _schermo.Schermo rather
    ''' than from the event arguments. On success, Exit Try leaves at once.
    ''' </summary>
    Private Sub _schermo_ChangedScreenResolution(ByVal sender As Object, ByVal args As ElriTor.ChangedScreenResolutionEventArgs) Handles _schermo.ChangedScreenResolution
        Try
            Dim errCode As Short = NESSUN_ERRORE
            'change screen resolution
            _schermo.Schermo = args.NewResolution
            'redraw the form according to the new resolution
            RidisegnaForm(errCode, _schermo.Schermo)

            Select Case errCode
                Case NESSUN_ERRORE
                    'tutto ok
                    Exit Try
                Case Else
                    MSG_ERR(ERROR_ON_RIDISEGNA_FORM, True)
            End Select

        Catch exQue As Exception
            MSG_ERR(TraceErr(exQue, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Polls the resolution on every tick; the ChangedScreenResolution handler above receives the
    ''' changes that Schermo reports.
    ''' </summary>
    Private Sub orologio_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles orologio.Tick
        _schermo.getRisoluzioneSchermo()
    End Sub

    Private Sub MiniPlanningForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            Dim errCode As Short = NESSUN_ERRORE

            CleanGC(errCode)

            ' A failed cleanup is turned into an exception so it is reported through the same
            ' TraceErr and MSG_ERR path as other errors.
            If errCode <> NESSUN_ERRORE Then Throw New System.Exception(ERROR_CLEAR_HM)

        Catch exQue As Exception
            MSG_ERR(TraceErr(exQue, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region

    Private Sub _mplanning_dateChanged(ByVal sender As Object) Handles _mplanning.dateChanged
        Call aggiornaPlanningOre()
    End Sub

    ''' <summary>
    ''' Pushes the accessory code, commitment code, quantity and selected date into _plnMezzore,
    ''' records the date on the booking, and loads the first stored period for that day, if there is
    ''' one. The year is always the current one. An impossible date, such as day 31 of a 30-day
    ''' month, makes the Date constructor throw, and the error is reported by the handler at the
    ''' end.
    ''' </summary>
    Private Sub aggiornaPlanningOre()
        Try
            _plnMezzore.codiceAccessorio = _prenotazioneAccessorio.CodiceAccessorio
            _plnMezzore.codiceImpegno = _codiceImpegno
            _plnMezzore.quantitaRichiesta = _prenotazioneAccessorio.Quantita
            _plnMezzore.anno = Now.Year
            _plnMezzore.mese = _mplanning.Mese
            _plnMezzore.giorno = _mplanning.Giorno

            Dim giornoPrenotazione As New Date(Now.Year, _mplanning.Mese, _mplanning.Giorno)

            _prenotazioneAccessorio.GiornoPrenotazione = giornoPrenotazione

            ' A result of -1 means no period is stored for this day, so only the caption changes
            ' and the hour fields stay as they are.
            Dim ntr As Integer = ricercaPeriodo(_prenotazioneAccessorio, Now.Year, _mplanning.Mese, _mplanning.Giorno)
            If ntr > -1 Then
                _bnInserisci.Text = _DG("90050501")
                _plnMezzore.dalleOra = _prenotazioneAccessorio.PeriodiImpegno(ntr).DalleOre
                _plnMezzore.dalleMinuti = _prenotazioneAccessorio.PeriodiImpegno(ntr).DalleMinuti
                _plnMezzore.alleOra = _prenotazioneAccessorio.PeriodiImpegno(ntr).AlleOre
                _plnMezzore.alleMinuti = _prenotazioneAccessorio.PeriodiImpegno(ntr).AlleMinuti
            Else
                _bnInserisci.Text = _DG("90050502")
            End If

        Catch exQue As Exception
            MSG_ERR(TraceErr(exQue, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The button's current caption selects the mode. In the first branch a period built from
    ''' _plnMezzore is appended. In the other branch every period for the day is removed and a new
    ''' one is added, unless the hours hold the -1 marker that the delete buttons set.
    ''' </summary>
    Private Sub _bnInserisci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnInserisci.Click
        Try
            If _bnInserisci.Text = _DG("90050503") Then
                Dim nuovoPeriodo As CostantiSpiaggia.PeriodoImpegno
                nuovoPeriodo.QuantitaPerIlPeriodo = _prenotazioneAccessorio.Quantita
                nuovoPeriodo.Anno = Now.Year
                nuovoPeriodo.Mese = _mplanning.Mese
                nuovoPeriodo.Giorno = _mplanning.Giorno
                nuovoPeriodo.DalleOre = _plnMezzore.dalleOra
                nuovoPeriodo.DalleMinuti = _plnMezzore.dalleMinuti
                nuovoPeriodo.AlleOre = _plnMezzore.alleOra
                nuovoPeriodo.AlleMinuti = _plnMezzore.alleMinuti
                aggiungiPeriodo(_prenotazioneAccessorio, nuovoPeriodo)
                _bnInserisci.Text = _DG("90050504")

            Else
                ' The search is repeated after each removal because removal shifts later items
                ' left. Example: matches at indexes 1 and 3; after removing 1, the second match
                ' sits at 2 and is found on the next pass, until the search returns -1.
                Dim ntr As Integer = ricercaPeriodo(_prenotazioneAccessorio, Now.Year, _mplanning.Mese, _mplanning.Giorno)
                While ntr > -1
                    rimuoviElementoMatrice(_prenotazioneAccessorio.PeriodiImpegno, ntr)
                    ntr = ricercaPeriodo(_prenotazioneAccessorio, Now.Year, _mplanning.Mese, _mplanning.Giorno)
                End While
                If _plnMezzore.dalleOra > -1 Then
                    Dim nuovoPeriodo As CostantiSpiaggia.PeriodoImpegno
                    nuovoPeriodo.QuantitaPerIlPeriodo = _prenotazioneAccessorio.Quantita
                    nuovoPeriodo.Anno = Now.Year
                    nuovoPeriodo.Mese = _mplanning.Mese
                    nuovoPeriodo.Giorno = _mplanning.Giorno
                    nuovoPeriodo.DalleOre = _plnMezzore.dalleOra
                    nuovoPeriodo.DalleMinuti = _plnMezzore.dalleMinuti
                    nuovoPeriodo.AlleOre = _plnMezzore.alleOra
                    nuovoPeriodo.AlleMinuti = _plnMezzore.alleMinuti
                    aggiungiPeriodo(_prenotazioneAccessorio, nuovoPeriodo)
                Else
                    _bnInserisci.Text = _DG("90050505")
                End If
            End If

        Catch exQue As Exception
            MSG_ERR(TraceErr(exQue, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Grows the array by one slot and writes the period into the last index. strAcc is passed
    ''' ByRef, so the grown array is stored back into the caller's booking.
    ''' </summary>
    Private Sub aggiungiPeriodo(ByRef strAcc As CostantiSpiaggia.PrenotazioneAccessorio_Spiaggia, ByVal perImpegno As CostantiSpiaggia.PeriodoImpegno)
        Try
            aggiungiElementoMatrice(strAcc.PeriodiImpegno)
            strAcc.PeriodiImpegno(UBound(strAcc.PeriodiImpegno)) = perImpegno

        Catch exQue As Exception
            MSG_ERR(TraceErr(exQue, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the index of the first period whose year, month and day all match, ignoring the
    ''' hours. It returns -1 when the array is Nothing, when nothing matches, or when an exception
    ''' occurs, because the result is set before the search.
    ''' </summary>
    Private Function ricercaPeriodo(ByVal strAcc As CostantiSpiaggia.PrenotazioneAccessorio_Spiaggia, ByVal anno As Integer, ByVal mese As Integer, ByVal giorno As Integer) As Integer
        Try
            ricercaPeriodo = -1
            If Not IsNothing(strAcc.PeriodiImpegno) Then
                For ntr As Integer = 0 To UBound(strAcc.PeriodiImpegno)
                    If strAcc.PeriodiImpegno(ntr).Anno = anno And _
                        strAcc.PeriodiImpegno(ntr).Mese = mese And _
                        strAcc.PeriodiImpegno(ntr).Giorno = giorno Then
                        Return ntr
                    End If
                Next
            End If

        Catch exQue As Exception
            MSG_ERR(TraceErr(exQue, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Try
            ' All four hour fields are set to the -1 marker, which the insert button treats as no
            ' period selected.
            _plnMezzore.dalleOra = -1
            _plnMezzore.dalleMinuti = -1
            _plnMezzore.alleOra = -1
            _plnMezzore.alleMinuti = -1

            Dim ntr As Integer = ricercaPeriodo(_prenotazioneAccessorio, Now.Year, _mplanning.Mese, _mplanning.Giorno)
            While ntr > -1
                rimuoviElementoMatrice(_prenotazioneAccessorio.PeriodiImpegno, ntr)
                ntr = ricercaPeriodo(_prenotazioneAccessorio, Now.Year, _mplanning.Mese, _mplanning.Giorno)
            End While

            _bnInserisci.Text = _DG("90050506")

        Catch exQue As Exception
            MSG_ERR(TraceErr(exQue, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnEliminaTutti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEliminaTutti.Click
        Try
            _plnMezzore.dalleOra = -1
            _plnMezzore.dalleMinuti = -1
            _plnMezzore.alleOra = -1
            _plnMezzore.alleMinuti = -1

            ' Nothing is the empty state that ricercaPeriodo and aggiungiElementoMatrice both
            ' check for.
            _prenotazioneAccessorio.PeriodiImpegno = Nothing
            _bnInserisci.Text = _DG("90050507")

        Catch exQue As Exception
            MSG_ERR(TraceErr(exQue, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnChiudi.Click
        Try
            ' The event is raised before Close so subscribers receive the edited booking while the
            ' form is still open.
            RaiseEvent beforeClose(Me, _prenotazioneAccessorio)
            Me.Close()
        Catch exQue As Exception
            MSG_ERR(TraceErr(exQue, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#Region " utilities "

    ''' <summary>
    ''' A Nothing array becomes a one-element array at index 0; otherwise the upper bound grows by
    ''' one and existing items are kept. Example: UBound 2, which is three items, becomes UBound 3,
    ''' and the new slot holds the default structure.
    ''' </summary>
    Private Sub aggiungiElementoMatrice(ByRef matriceOggetti() As CostantiSpiaggia.PeriodoImpegno)
        Try
            Dim ultimoIndice As Integer = 0
            If Not IsNothing(matriceOggetti) Then
                ultimoIndice = UBound(matriceOggetti) + 1
            End If
            ReDim Preserve matriceOggetti(ultimoIndice)
        Catch exQue As Exception
            MSG_ERR(TraceErr(exQue, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Ignores a Nothing array or an index outside 0 to UBound. Otherwise it shifts later items
    ''' left and drops the last slot. Example: with four items, removing index 1 copies 2 into 1 and
    ''' 3 into 2, then shrinks the array to UBound 2. A one-item array becomes Nothing rather than
    ''' empty, so IsNothing checks still mean there are no periods.
    ''' </summary>
    Private Sub rimuoviElementoMatrice(ByRef matriceOggetti() As CostantiSpiaggia.PeriodoImpegno, ByVal indiceElemento As Integer)
        Try
            If Not IsNothing(matriceOggetti) Then
                If indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti) Then

                    If UBound(matriceOggetti) > 0 Then
                        For ntr As Integer = indiceElemento To UBound(matriceOggetti) - 1
                            matriceOggetti(ntr) = matriceOggetti(ntr + 1)
                        Next

                        ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                    Else
                        matriceOggetti = Nothing
                    End If

                End If

            End If

        Catch exQue As Exception
            MSG_ERR(TraceErr(exQue, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

End Class
