Imports ElriTor
Imports ElriTor.GestioneErrori

Partial Public Class ControlloConfigurazioneMappa

    ''' <summary>
    ''' Reads the layout file, sizes the cells for the screen resolution, allocates the 37 x 22
    ''' matrices and builds the labels, so the mode and load calls of the host work from the start;
    ''' the day and the period shown start as today.
    ''' </summary>
    Public Sub New()
        Try
            InitializeComponent()

            _schermo = New Schermo
            _handFileXml = New SostitutoHandlerXml("..\..\Configs\ControlloConfigurazioneMappa.xml")

            ReDim _matriceLabels(colNumber - 1, rowNumber - 1)
            ReDim _matriceStato(colNumber - 1, rowNumber - 1)
            ReDim _matriceSettori(colNumber - 1, rowNumber - 1)
            ReDim _matriceStatoOccupazioneGiorno(colNumber - 1, rowNumber - 1)
            ReDim _matriceStatoOccupazionePeriodo(colNumber - 1, rowNumber - 1)
            _listaOggettiPresenti = New List(Of Integer)
            _listaOggettiSelezionati = New List(Of Integer)
            _dataVisualizzata = Date.Today
            _inizioPeriodo = Date.Today
            _finePeriodo = Date.Today
            _codiceImpegno = ""

            colTesto = Color.Black
            colSfondo = Color.White
            colSfondoSelezionato = Color.LightSkyBlue
            _colSettore01 = Color.LightYellow
            _colSettore02 = Color.PaleGreen
            _colSettore03 = Color.LightPink
            _colSettore04 = Color.PowderBlue
            _colSettore05 = Color.Wheat
            BOTTONEDISABILITATO = ""

            Dim errore As Integer = NESSUN_ERRORE
            _schermo.getRisoluzioneSchermo()
            RidisegnaForm(errore, _schermo.Schermo)
            If errore <> NESSUN_ERRORE Then
                VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_ON_RIDISEGNA_FORM, True)
            End If

            costruzioneDinamicaLabels()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the current mode to every cell of the dragged rectangle (both corners included), as
    ''' a click does to one cell: a sector to each row in modes 51 to 100, the cell edit in modes
    ''' -249 to -1 and 1 to 50.
    ''' </summary>
    Private Sub impostaSelezione(ByVal X As Integer, ByVal Y As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        Dim hStep As Integer = If(X > X2, -1, 1)
        Dim vStep As Integer = If(Y > Y2, -1, 1)

        Me.SuspendLayout()
        Select Case Me._modalitaInserimento
            Case 51 To 100
                For vIndex As Integer = Y To Y2 Step vStep
                    impostaSettore(vIndex)
                Next vIndex
            Case -249 To -1, 1 To 50
                For vIndex As Integer = Y To Y2 Step vStep
                    For hIndex As Integer = X To X2 Step hStep
                        aggiornaStatoLabel(Me._matriceLabels(hIndex, vIndex), hIndex, vIndex, Me._modalitaInserimento)
                    Next hIndex
                Next vIndex
        End Select
        Me.ResumeLayout()
    End Sub

End Class
