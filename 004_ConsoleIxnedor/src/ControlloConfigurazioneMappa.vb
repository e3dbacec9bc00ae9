' Draws and edits a grid of 37 columns by 22 rows made of labels. Each cell holds an integer code:
' 0 is empty, -1 is a passage, and 1001–1999, 2001–2999 and 3001–3999 are three kinds of placed
' object; each cell also has a sector index from 0 to 4. RidisegnaForm loads the cell size and the
' images from an XML settings handler, and it must run before costruzioneDinamicaLabels, because
' the label positions use the loaded width and height; the label, code, status and sector arrays
' must already be sized 37 by 22. The load methods fill the matrices from stored procedures and
' then repaint, and the save methods write the matrices back cell by cell or row by row.
' modalitaInserimento decides whether a click or drag edits cells, assigns sectors or only raises
' events carrying the clicked code and its occupancy, while _listaOggettiPresenti mirrors the
' placed codes so that free codes can be found without scanning the grid.
Imports ElriTor
Imports ElriTor.GestioneErrori
Public Class ControlloConfigurazioneMappa

#Region " STATI E VARIABILI - Controllo - "
    Private Const MSGPREFX As String = "9003"
    Private Const NESSUN_ERRORE As Integer = 0
    Private BOTTONEDISABILITATO As String
    ''' <summary>
    ''' XML settings handler that RidisegnaForm reads for the cell size and the image paths.
    ''' </summary>
    Private _handFileXml As ElriTor.SostitutoHandlerXml

    ''' <summary>
    ''' One connection object is reused by every database method; each method sets a fresh
    ''' connection string, opens it, and passes it to CheckConnection in its Finally block.
    ''' </summary>
    Private _conn As SqlClient.SqlConnection
#End Region

#Region " CPM "
#Region " stato del form - Dimensioni - "
    ''' <summary>
    ''' Grid width in cells. Several loops hard-code 36, and the full-grid repaints use 36 and 21,
    ''' so those literals move together with colNumber and rowNumber.
    ''' </summary>
    Private Const colNumber As Integer = 37
    Private Const rowNumber As Integer = 22


    ''' <summary>
    ''' Pixel size of one cell. costruzioneDinamicaLabels multiplies by it to place labels, and
    ''' getXDownMouse/getYDownMouse divide by it to turn pointer offsets into cells.
    ''' </summary>
    Private widthLabel As Integer
    Private heightLabel As Integer

    ''' <summary>
    ''' Plain background used by reimpostaSfondo when sectors are hidden; the text colour is applied
    ''' to every label at creation.
    ''' </summary>
    Private colTesto As System.Drawing.Color
    Private colSfondo As System.Drawing.Color
    ''' <summary>
    ''' Background that aggiornaSelezione paints over the cells of the current drag rectangle.
    ''' </summary>
    Private colSfondoSelezionato As System.Drawing.Color

    ''' <summary>
    ''' Backgrounds for sector indexes 0 to 4, in this order, used by reimpostaSfondo when sectors
    ''' are shown.
    ''' </summary>
    Private _colSettore01 As System.Drawing.Color
    Private _colSettore02 As System.Drawing.Color
    Private _colSettore03 As System.Drawing.Color
    Private _colSettore04 As System.Drawing.Color
    Private _colSettore05 As System.Drawing.Color

    ''' <summary>
    ''' Image shown for cells whose code is -1.
    ''' </summary>
    Private _immaginePassaggio As System.Drawing.Image

    ''' <summary>
    ''' Plain images used outside modes -250 and -255, where occupancy is not shown.
    ''' </summary>
    Private _immagineOmbrellone As System.Drawing.Image
    Private _immagineCabina As System.Drawing.Image
    Private _immagineSito As System.Drawing.Image

    ''' <summary>
    ''' Occupancy images for modes -250 and -255; LabelClick compares a label's image against the
    ''' Selezionato images to tell whether a cell is selected.
    ''' </summary>
    Private _immagineOmbrelloneLibero As System.Drawing.Image
    Private _immagineOmbrellonePrenotato As System.Drawing.Image
    Private _immagineOmbrelloneOccupato As System.Drawing.Image
    Private _immagineOmbrelloneSelezionato As System.Drawing.Image

    Private _immagineCabinaLibero As System.Drawing.Image
    Private _immagineCabinaPrenotato As System.Drawing.Image
    Private _immagineCabinaOccupato As System.Drawing.Image
    Private _immagineCabinaSelezionato As System.Drawing.Image

    Private _immagineSitoLibero As System.Drawing.Image
    Private _immagineSitoPrenotato As System.Drawing.Image
    Private _immagineSitoOccupato As System.Drawing.Image
    Private _immagineSitoSelezionato As System.Drawing.Image

#End Region
#Region " mappa - gestione grafica - "
    '' Lista elementi presenti sulla mappa
    Private _listaOggettiPresenti As List(Of Integer)

    '' Matrice delle label - allieneta ai controlli grafici del form.
    Private _matriceLabels(,) As System.Windows.Forms.Label

    ''' <summary>
    ''' Object code per cell, indexed (column, row): 0 empty, -1 passage, 1001–1999, 2001–2999 or
    ''' 3001–3999 for the three object kinds.
    ''' </summary>
    Private _matriceStato(,) As Integer
    ''' <summary>
    ''' Sector index 0–4 per cell; rows are always set whole, so column 0 stands for the row when
    ''' saving.
    ''' </summary>
    Private _matriceSettori(,) As Integer
    ''' <summary>
    ''' Interaction mode set by the host; the setter and LabelClick give the meaning of each range.
    ''' </summary>
    Private _modalitaInserimento As Integer

    ''' <summary>
    ''' When True, reimpostaSfondo paints sector colours instead of the plain background;
    ''' modalitaInserimento drives it.
    ''' </summary>
    Private _visualizzaSettori As Boolean
    ''' <summary>
    ''' When True, object cells show their code minus the kind base, e.g. code 2015 shows 15.
    ''' </summary>
    Private _visualizzaNumeri As Boolean

    Private _dataVisualizzata As DateTime
    Private _inizioPeriodo As DateTime
    Private _finePeriodo As DateTime

    Private _codiceImpegno As String

    ''' <summary>
    ''' Per-cell status read from the database: the day matrix chooses images in mode -255, and the
    ''' period matrix chooses images in mode -250 and drives the checks in
    ''' aggiornaSelezioneInModalitaSpeciale.
    ''' </summary>
    Private _matriceStatoOccupazioneGiorno(,) As Integer
    Private _matriceStatoOccupazionePeriodo(,) As Integer

    Private _listaOggettiSelezionati As List(Of Integer)
    ''' <summary>
    ''' Codes supplied by the host for aggiornaSelezioneInModalitaSpeciale; Nothing skips that kind.
    ''' </summary>
    Private _matriceOmbrelloniSelezionati() As String
    Private _matriceCabineSelezionati() As String
    Private _matriceSitiSelezionati() As String

    Private _leftButtonState As Boolean

    ''' <summary>
    ''' True while a drag rectangle is shown. It is set on the first mouse move that leaves the
    ''' pressed cell and cleared on mouse up.
    ''' </summary>
    Private _selectionState As Boolean
    ''' <summary>
    ''' Current drag rectangle in cell coordinates: start is the pressed cell and end is the cell
    ''' under the pointer, and either corner may be the larger.
    ''' </summary>
    Private _selectionStartX As Integer
    Private _selectionStartY As Integer
    Private _selectionEndX As Integer
    Private _selectionEndY As Integer

    ''Eventi Da Gestire al di fuori del controllo
    Public Event oggettoClick(ByVal codiceOggetto As Integer)
    ''' <summary>
    ''' Raised in mode -250 with the cell code, its period status and whether the label currently
    ''' shows a Selezionato image.
    ''' </summary>
    Public Event oggettoClickSpecialMode(ByVal codiceOggetto As Integer, ByVal statoOggetto As Integer, ByVal selezionato As Boolean)
    ''' <summary>
    ''' Raised in mode -255 with the cell code and its day status.
    ''' </summary>
    Public Event oggettoClickMapMode(ByVal codiceOggetto As Integer, ByVal statoOggetto As Integer)

    ''' <summary>
    ''' Raised by aggiornaSelezioneInModalitaSpeciale for each requested code whose cell has period
    ''' status 1.
    ''' </summary>
    Public Event selectionImpossibleOmbrellone(ByVal codiceoggetto As String)
    Public Event selectionImpossibleCabina(ByVal codiceoggetto As String)
    Public Event selectionImpossibleSito(ByVal codiceoggetto As String)
    ''Variabili

    Private _visualizzaUscenti As Boolean


    '' Costante di sistema - indica la fila sulla quale possono essere inseriti gli oggetti -
    Private _FILA_INSERIMENTO_OGGETTO As Byte
#End Region
#End Region

#Region " Proprieta' "
    ''' <summary>
    ''' Read only by sincronizzaMappaConMatrice in mode -255: day status 2 shows the Selezionato
    ''' image when True and the Occupato image otherwise.
    ''' </summary>
    Public WriteOnly Property VisualizzaUscenti() As Boolean
        Set(ByVal value As Boolean)
            _visualizzaUscenti = value
        End Set
    End Property

    Public Property modalitaInserimento() As Integer
        Get
            Return _modalitaInserimento
        End Get
        Set(ByVal value As Integer)
            _modalitaInserimento = value
            ' Values above 50 switch sector colours on, and anything else switches them off. Both
            ' branches repaint the whole 37 by 22 grid so the background matches the new mode, and
            ' the check on cell (0,0) skips painting until costruzioneDinamicaLabels has created
            ' the labels.
            If value > 50 Then
                _visualizzaSettori = True
                If Not IsNothing(_matriceLabels(0, 0)) Then
                    reimpostaSfondo(0, 0, 36, 21)
                End If
            Else
                _visualizzaSettori = False
                If Not IsNothing(_matriceLabels(0, 0)) Then
                    reimpostaSfondo(0, 0, 36, 21)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Takes effect on the next placement or repaint; setting it does not redraw text that is
    ''' already shown.
    ''' </summary>
    Public Property modalitaVisualizzazioneNumeri() As Boolean
        Get
            Return _visualizzaNumeri
        End Get
        Set(ByVal value As Boolean)
            _visualizzaNumeri = value
        End Set
    End Property

    ''' <summary>
    ''' Used only as a query parameter by caricaMatriceMappa, so the map changes only after that
    ''' method is called again.
    ''' </summary>
    Public Property dataVisualizzata() As DateTime
        Get
            Return _dataVisualizzata
        End Get
        Set(ByVal value As DateTime)
            _dataVisualizzata = value
        End Set
    End Property

    Public Property inizioPeriodo() As DateTime
        Get
            Return _inizioPeriodo
        End Get
        Set(ByVal value As DateTime)
            _inizioPeriodo = value
        End Set
    End Property

    Public Property finePeriodo() As DateTime
        Get
            Return _finePeriodo
        End Get
        Set(ByVal value As DateTime)
            _finePeriodo = value
        End Set
    End Property

    ''' <summary>
    ''' Sent as a fixed-length NChar 16 parameter to the map load procedure.
    ''' </summary>
    Public Property codiceImpegno() As String
        Get
            Return _codiceImpegno
        End Get
        Set(ByVal value As String)
            _codiceImpegno = value
        End Set
    End Property

    ''' <summary>
    ''' The array reference is stored as given; aggiornaSelezioneInModalitaSpeciale reads it.
    ''' </summary>
    Public Property matriceOmbrelloniSelezionati() As String()
        Get
            Return _matriceOmbrelloniSelezionati
        End Get
        Set(ByVal value As String())
            _matriceOmbrelloniSelezionati = value
        End Set
    End Property

    Public Property matriceCabineSelezionati() As String()
        Get
            Return _matriceCabineSelezionati
        End Get
        Set(ByVal value As String())
            _matriceCabineSelezionati = value
        End Set
    End Property

    Public Property matriceSitiSelezionati() As String()
        Get
            Return _matriceSitiSelezionati
        End Get
        Set(ByVal value As String())
            _matriceSitiSelezionati = value
        End Set
    End Property

    ''' <summary>
    ''' Row used to number new objects: 0 picks the lowest free code of the kind, 1 to 9 pick from
    ''' that row's hundred (e.g. 4 gives 1401–1499 for ombrelloni), and 10 or more makes placement
    ''' impossible.
    ''' </summary>
    Public Property FILA_INSERIMENTO_OGGETTO() As Byte
        Get
            Return _FILA_INSERIMENTO_OGGETTO
        End Get
        Set(ByVal value As Byte)
            _FILA_INSERIMENTO_OGGETTO = value
        End Set
    End Property
#End Region

#Region " Gestione grafica "
    ''' <summary>
    ''' Loads the cell size and sixteen images from the XML settings, and an empty path leaves that
    ''' image Nothing, so cells using it show no picture. Any exception is traced and reported by
    ''' setting errCode to -1; on success errCode keeps the caller's value.
    ''' </summary>
    Private Sub RidisegnaForm(ByRef errCode As Integer, ByVal resolution As ElriTor.Values.Risoluzione)
        Try

            Dim percorso As String



            widthLabel = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_labelGenerica']/width/text()")
            heightLabel = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_labelGenerica']/height/text()")

            percorso = ""

            With Me

                percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_labelGenerica']/imagePassaggio/text()")
                If percorso <> "" Then
                    ' Each path goes through MakePathForImage with the current screen before
                    ' loading, and Image.FromFile keeps the file open for as long as the image
                    ' lives.
                    ._immaginePassaggio = System.Drawing.Image.FromFile(ElriTor.OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
                Else
                    ._immaginePassaggio = Nothing
                End If

                percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_labelGenerica']/imageOmbrellone/text()")
                If percorso <> "" Then
                    ._immagineOmbrellone = System.Drawing.Image.FromFile(ElriTor.OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
                Else
                    ._immagineOmbrellone = Nothing
                End If


                percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_labelGenerica']/imageCabina/text()")
                If percorso <> "" Then
                    ._immagineCabina = System.Drawing.Image.FromFile(ElriTor.OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
                Else
                    ._immagineCabina = Nothing
                End If
                percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_labelGenerica']/imageSito/text()")
                If percorso <> "" Then
                    ._immagineSito = System.Drawing.Image.FromFile(ElriTor.OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
                Else
                    ._immagineSito = Nothing
                End If

                percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_labelGenerica']/imageOmbrelloneLibero/text()")
                If percorso <> "" Then
                    ._immagineOmbrelloneLibero = System.Drawing.Image.FromFile(ElriTor.OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
                Else
                    ._immagineOmbrelloneLibero = Nothing
                End If
                percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_labelGenerica']/imageOmbrelloneOccupato/text()")
                If percorso <> "" Then
                    ._immagineOmbrelloneOccupato = System.Drawing.Image.FromFile(ElriTor.OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
                Else
                    ._immagineOmbrelloneOccupato = Nothing
                End If
                percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_labelGenerica']/imageOmbrellonePrenotato/text()")
                If percorso <> "" Then
                    ._immagineOmbrellonePrenotato = System.Drawing.Image.FromFile(ElriTor.OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
                Else
                    ._immagineOmbrellonePrenotato = Nothing
                End If
                percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_labelGenerica']/imageOmbrelloneSelezionato/text()")
                If percorso <> "" Then
                    ._immagineOmbrelloneSelezionato = System.Drawing.Image.FromFile(ElriTor.OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
                Else
                    ._immagineOmbrelloneSelezionato = Nothing
                End If

                percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_labelGenerica']/imageCabinaLibero/text()")
                If percorso <> "" Then
                    ._immagineCabinaLibero = System.Drawing.Image.FromFile(ElriTor.OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
                Else
                    ._immagineCabinaLibero = Nothing
                End If
                percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_labelGenerica']/imageCabinaOccupato/text()")
                If percorso <> "" Then
                    ._immagineCabinaOccupato = System.Drawing.Image.FromFile(ElriTor.OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
                Else
                    ._immagineCabinaOccupato = Nothing
                End If
                percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_labelGenerica']/imageCabinaPrenotato/text()")
                If percorso <> "" Then
                    ._immagineCabinaPrenotato = System.Drawing.Image.FromFile(ElriTor.OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
                Else
                    ._immagineCabinaPrenotato = Nothing
                End If

                percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_labelGenerica']/imageCabinaSelezionato/text()")
                If percorso <> "" Then
                    ._immagineCabinaSelezionato = System.Drawing.Image.FromFile(ElriTor.OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
                Else
                    ._immagineCabinaSelezionato = Nothing
                End If

                percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_labelGenerica']/imageSitoLibero/text()")
                If percorso <> "" Then
                    ._immagineSitoLibero = System.Drawing.Image.FromFile(ElriTor.OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
                Else
                    ._immagineSitoLibero = Nothing
                End If
                percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_labelGenerica']/imageSitoOccupato/text()")
                If percorso <> "" Then
                    ._immagineSitoOccupato = System.Drawing.Image.FromFile(ElriTor.OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
                Else
                    ._immagineSitoOccupato = Nothing
                End If
                percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_labelGenerica']/imageSitoPrenotato/text()")
                If percorso <> "" Then
                    ._immagineSitoPrenotato = System.Drawing.Image.FromFile(ElriTor.OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
                Else
                    ._immagineSitoPrenotato = Nothing
                End If
                percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_labelGenerica']/imageSitoSelezionato/text()")
                If percorso <> "" Then
                    ._immagineSitoSelezionato = System.Drawing.Image.FromFile(ElriTor.OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
                Else
                    ._immagineSitoSelezionato = Nothing
                End If
            End With

        Catch ex As Exception
            ' Loading stops at the first failure, so the images after it keep whatever values they
            ' had before.
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor._VG_errRoot, "", "", ElriTor._VG_errMode)
            errCode = -1
        End Try
    End Sub

#End Region

#Region " Gestione Controlli / Funzioni - Costruzione, Aggiornamento della Mappa -  "

    ''' <summary>
    ''' Creates the 37 × 22 labels and places cell (c, r) at pixel (c·width, r·height). TabIndex
    ''' encodes the cell as c + r·37 + 1, e.g. column 5 and row 2 give 80; getXfromTab and
    ''' getYfromTab decode it, so the formula and those two functions must change together.
    ''' </summary>
    Public Sub costruzioneDinamicaLabels()
        ' Layout is suspended so that the 814 additions are laid out once, at ResumeLayout.
        Me.SuspendLayout()

        For r As Integer = 0 To rowNumber - 1

            For c As Integer = 0 To colNumber - 1

                ' _matriceLabels must already hold at least 37 columns and 22 rows.
                _matriceLabels(c, r) = New Label

                With _matriceLabels(c, r)

                    .Location = New Drawing.Point(c * widthLabel, r * heightLabel)
                    .Size = New Drawing.Size(widthLabel, heightLabel)
                    .TabIndex = c + r * colNumber + 1
                    .Font = New System.Drawing.Font("arial", 9.0!, System.Drawing.FontStyle.Bold)
                    .ForeColor = colTesto
                    .BackColor = colSfondo
                    Me.Controls.Add(_matriceLabels(c, r))

                    ' Every cell shares the same four handlers, and the sender label's TabIndex
                    ' tells them which cell fired.
                    AddHandler _matriceLabels(c, r).Click, AddressOf LabelClick
                    AddHandler _matriceLabels(c, r).MouseDown, AddressOf LabelMouseDown
                    AddHandler _matriceLabels(c, r).MouseUp, AddressOf LabelMouseUp
                    AddHandler _matriceLabels(c, r).MouseMove, AddressOf LabelMouseMove

                End With

            Next
        Next
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Dispatches on the mode: 51–100 set the sector of the clicked row, -249 to -1 and 1 to 50
    ''' edit the cell, 0 reports the code, and -250 and -255 report the code plus its occupancy. Any
    ''' other value does nothing.
    ''' </summary>
    Private Sub LabelClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A click that arrives while a drag rectangle is active is ignored, which leaves the drag
        ' to LabelMouseUp.
        If _selectionState Then Exit Sub
        Dim selezionato As Boolean
        With Me
            Select Case ._modalitaInserimento
                Case 51 To 100
                    impostaSettore(getYfromTab(CType(sender, Label).TabIndex))

                ' aggiornaStatoLabel acts only on -100, -1, 10, 12 and 14; any other value in
                ' these ranges leaves the cell unchanged.
                Case -249 To -1, 1 To 50
                    aggiornaStatoLabel(CType(sender, Label), getXfromTab(CType(sender, Label).TabIndex), getYfromTab(CType(sender, Label).TabIndex), ._modalitaInserimento)

                ' Raises the raw cell code, which is 0 for an empty cell.
                Case 0
                    RaiseEvent oggettoClick(._matriceStato(getXfromTab(CType(sender, Label).TabIndex), getYfromTab(CType(sender, Label).TabIndex)))

                Case -250
                    selezionato = False
                    ' Selection is read from the label image by comparing it with the Image
                    ' instances loaded in RidisegnaForm, so only cells painted with a Selezionato
                    ' image report True.
                    If Not IsNothing(CType(sender, Label).Image) Then
                        If CType(sender, Label).Image.Equals(._immagineOmbrelloneSelezionato) Or CType(sender, Label).Image.Equals(._immagineCabinaSelezionato) Or CType(sender, Label).Image.Equals(._immagineSitoSelezionato) Then
                            selezionato = True
                        End If
                    End If
                    RaiseEvent oggettoClickSpecialMode( _
                     ._matriceStato(getXfromTab(CType(sender, Label).TabIndex), getYfromTab(CType(sender, Label).TabIndex)), _
                     ._matriceStatoOccupazionePeriodo(getXfromTab(CType(sender, Label).TabIndex), getYfromTab(CType(sender, Label).TabIndex)), selezionato _
                    )

                Case -255
                    RaiseEvent oggettoClickMapMode( _
                    ._matriceStato(getXfromTab(CType(sender, Label).TabIndex), getYfromTab(CType(sender, Label).TabIndex)), _
                    ._matriceStatoOccupazioneGiorno(getXfromTab(CType(sender, Label).TabIndex), getYfromTab(CType(sender, Label).TabIndex)) _
                    )

            End Select

        End With
    End Sub

    Private Sub LabelMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Records the button press; LabelMouseUp clears it.
        Me._leftButtonState = True
    End Sub

    Private Sub LabelMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me._leftButtonState = False
        ' Ending a drag passes the rectangle to impostaSelezione, then restores the cell
        ' backgrounds and zeroes the stored corners.
        If Me._selectionState Then
            impostaSelezione(Me._selectionStartX, Me._selectionStartY, Me._selectionEndX, Me._selectionEndY)
            rimuoviSelezione()
            Me._selectionState = False
        End If
    End Sub

    Private Sub LabelMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Pointer coordinates are relative to the label where the button went down, so the end
        ' cell is that label's cell plus whole-cell offsets. The read-only modes 0, -250 and -255
        ' never start a drag.
        If Not (Me._modalitaInserimento = 0 Or Me._modalitaInserimento = -250 Or Me._modalitaInserimento = -255) Then
            Dim startX As Integer
            Dim startY As Integer
            Dim endX As Integer
            Dim endY As Integer


            startX = getXfromTab(CType(sender, Label).TabIndex)
            startY = getYfromTab(CType(sender, Label).TabIndex)

            endX = getXDownMouse(startX, e.Location.X)
            endY = getYDownMouse(startY, e.Location.Y)

            ' A drag starts only once the pointer leaves the starting cell. After that every move
            ' repaints, even when the pointer comes back over the start cell.
            If (((startX <> endX) Or (startY <> endY)) Or Me._selectionState) Then
                Me._selectionState = True

                aggiornaSelezione(startX, startY, endX, endY)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Column from TabIndex is (tab − 1) mod 37, e.g. tab 80 gives 79 mod 37 = 5. The value arrives
    ''' as a String and is converted back to Integer.
    ''' </summary>
    Private Function getXfromTab(ByVal stringa As String) As Integer
        Dim colonna As Integer
        Dim trn As Integer

        Dim tabindex As Integer

        colonna = 0
        trn = 0
        tabindex = CType(stringa, Integer) - 1

        trn = tabindex Mod Me.colNumber

        colonna = trn

        Return colonna

    End Function

    ''' <summary>
    ''' Row from TabIndex is truncate((tab − 1) / 37), e.g. tab 80 gives 79 / 37 ≈ 2.14, so row 2.
    ''' </summary>
    Private Function getYfromTab(ByVal stringa As String) As Integer
        Dim riga As Integer
        Dim trn As Double

        Dim tabindex As Integer

        riga = 0
        trn = 0

        tabindex = CType(stringa, Integer)

        trn = (tabindex - 1) / colNumber

        riga = Math.Truncate(trn)

        Return riga

    End Function

    ''' <summary>
    ''' Turns a pixel offset from the start cell into a column, rounding toward minus infinity and
    ''' clamping to 0–36. With a width of 25, offset 60 gives 2.4, so start + 2; offset -10
    ''' truncates to 0, and the nonzero remainder moves it to start − 1.
    ''' </summary>
    Private Function getXDownMouse(ByVal startX As Integer, ByVal spRelX As Integer) As Integer
        Dim endX As Integer
        endX = 0

        endX = startX + Math.Truncate(spRelX / Me.widthLabel)

        ' Truncation rounds negative values toward zero, so a partial cell to the left needs one
        ' more step back. An exact multiple such as -25 already lands on start − 1.
        If spRelX < 0 AndAlso spRelX Mod Me.widthLabel <> 0 Then
            endX -= 1
        End If

        ' Dragging outside the control pins the result to the grid edge instead of indexing past
        ' the arrays.
        If endX < 0 Then
            endX = 0
        ElseIf endX > Me.colNumber - 1 Then
            endX = colNumber - 1
        End If


        Return endX
    End Function

    ''' <summary>
    ''' Same rounding as getXDownMouse but for rows, clamped to 0–21; with a height of 20, offset -5
    ''' gives start − 1.
    ''' </summary>
    Private Function getYDownMouse(ByVal startY As Integer, ByVal spRelY As Integer) As Integer
        Dim endY As Integer
        endY = 0

        endY = startY + Math.Truncate(spRelY / Me.heightLabel)

        If spRelY < 0 AndAlso spRelY Mod Me.heightLabel <> 0 Then
            endY -= 1
        End If

        If endY < 0 Then
            endY = 0
        ElseIf endY > Me.rowNumber - 1 Then
            endY = Me.rowNumber - 1
        End If


        Return endY
    End Function

    ''' <summary>
    ''' Repaints every cell from _matriceStato, choosing images by mode: -250 uses the period
    ''' status, -255 the day status, and other modes the plain image of the kind. Each object code
    ''' is also appended to _listaOggettiPresenti, so the caller must clear the list first, as
    ''' caricaMatriceMappa does; codes outside the listed cases leave the label as it was.
    ''' </summary>
    Private Sub sincronizzaMappaConMatrice()


        Me.SuspendLayout()

        For k As Integer = 0 To Me.rowNumber - 1

            For z As Integer = 0 To Me.colNumber - 1

                Select Case Me._matriceStato(z, k)
                    Case 0
                        Me._matriceLabels(z, k).Image = Nothing
                        Me._matriceLabels(z, k).Text = ""
                    Case -1
                        Me._matriceLabels(z, k).Image = Me._immaginePassaggio
                        Me._matriceLabels(z, k).Text = ""
                    ' Kinds are told apart by thousands; a code ending in 000, such as 1000,
                    ' matches no kind and is not drawn.
                    Case 1001 To 1999
                        If Me._modalitaInserimento = -250 Then
                            ' Period status 1 shows Occupato; any other value, 0 included, shows
                            ' Libero.
                            Select Case Me._matriceStatoOccupazionePeriodo(z, k)
                                Case 1
                                    Me._matriceLabels(z, k).Image = Me._immagineOmbrelloneOccupato
                                Case Else
                                    Me._matriceLabels(z, k).Image = Me._immagineOmbrelloneLibero


                            End Select

                        ElseIf Me._modalitaInserimento = -255 Then
                            ' Day status 0 shows Prenotato and 1 shows Occupato; 2 shows
                            ' Selezionato or Occupato depending on _visualizzaUscenti, and any
                            ' other value shows Libero.
                            Select Case Me._matriceStatoOccupazioneGiorno(z, k)
                                Case 0
                                    Me._matriceLabels(z, k).Image = Me._immagineOmbrellonePrenotato
                                Case 1
                                    Me._matriceLabels(z, k).Image = Me._immagineOmbrelloneOccupato

                                Case 2

                                    If _visualizzaUscenti Then
                                        Me._matriceLabels(z, k).Image = Me._immagineOmbrelloneSelezionato

                                    Else
                                        Me._matriceLabels(z, k).Image = Me._immagineOmbrelloneOccupato
                                    End If
                                Case Else
                                    Me._matriceLabels(z, k).Image = Me._immagineOmbrelloneLibero

                            End Select

                        Else

                            ' In editing and sector modes the plain image is used whatever the
                            ' occupancy.
                            Me._matriceLabels(z, k).Image = Me._immagineOmbrellone

                        End If

                        If Me._visualizzaNumeri Then
                            ' Shows the number within the kind, e.g. code 1203 shows 203.
                            Me._matriceLabels(z, k).Text = (Me._matriceStato(z, k) - 1000).ToString()
                        Else
                            Me._matriceLabels(z, k).Text = ""
                        End If

                        Me._listaOggettiPresenti.Add(Me._matriceStato(z, k))

                    Case 2001 To 2999

                        If Me._modalitaInserimento = -250 Then

                            Select Case Me._matriceStatoOccupazionePeriodo(z, k)
                                Case 1
                                    Me._matriceLabels(z, k).Image = Me._immagineCabinaOccupato

                                Case Else
                                    Me._matriceLabels(z, k).Image = Me._immagineCabinaLibero

                            End Select
                        ElseIf Me._modalitaInserimento = -255 Then

                            Select Case Me._matriceStatoOccupazioneGiorno(z, k)
                                Case 0
                                    Me._matriceLabels(z, k).Image = Me._immagineCabinaPrenotato
                                Case 1
                                    Me._matriceLabels(z, k).Image = Me._immagineCabinaOccupato
                                Case 2
                                    If _visualizzaUscenti Then
                                        Me._matriceLabels(z, k).Image = Me._immagineCabinaSelezionato
                                    Else
                                        Me._matriceLabels(z, k).Image = Me._immagineCabinaOccupato
                                    End If
                                Case Else
                                    Me._matriceLabels(z, k).Image = Me._immagineCabinaLibero
                            End Select

                        Else


                            Me._matriceLabels(z, k).Image = Me._immagineCabina
                        End If

                        If Me._visualizzaNumeri Then
                            Me._matriceLabels(z, k).Text = (Me._matriceStato(z, k) - 2000).ToString()
                        Else
                            Me._matriceLabels(z, k).Text = ""
                        End If
                        Me._listaOggettiPresenti.Add(Me._matriceStato(z, k))

                    Case 3001 To 3999

                        If Me._modalitaInserimento = -250 Then

                            Select Case Me._matriceStatoOccupazionePeriodo(z, k)
                                Case 1
                                    Me._matriceLabels(z, k).Image = Me._immagineSitoOccupato

                                Case Else
                                    Me._matriceLabels(z, k).Image = Me._immagineSitoLibero

                            End Select

                        ElseIf Me._modalitaInserimento = -255 Then

                            Select Case Me._matriceStatoOccupazioneGiorno(z, k)
                                Case 0
                                    Me._matriceLabels(z, k).Image = Me._immagineSitoPrenotato
                                Case 1
                                    Me._matriceLabels(z, k).Image = Me._immagineSitoOccupato
                                Case 2
                                    If _visualizzaUscenti Then
                                        Me._matriceLabels(z, k).Image = Me._immagineSitoSelezionato
                                    Else
                                        Me._matriceLabels(z, k).Image = Me._immagineSitoOccupato
                                    End If
                                Case Else
                                    Me._matriceLabels(z, k).Image = Me._immagineSitoLibero
                            End Select

                        Else
                            Me._matriceLabels(z, k).Image = Me._immagineSito
                        End If

                        If Me._visualizzaNumeri Then
                            Me._matriceLabels(z, k).Text = (Me._matriceStato(z, k) - 3000).ToString()
                        Else
                            Me._matriceLabels(z, k).Text = ""
                        End If
                        Me._listaOggettiPresenti.Add(Me._matriceStato(z, k))

                End Select

            Next z
        Next k

        Me.ResumeLayout()
    End Sub


    ''' <summary>
    ''' Applies one editing mode to one cell: -100 empties it, -1 makes it a passage, and 10, 12 and
    ''' 14 place the next free ombrellone, cabina or sito code. _matriceStato and
    ''' _listaOggettiPresenti are updated together so that the list keeps mirroring the grid, and
    ''' any previous object code is removed before the new one is added.
    ''' </summary>
    Private Sub aggiornaStatoLabel(ByRef labelDaAggiornare As System.Windows.Forms.Label, ByVal X As Integer, ByVal Y As Integer, ByVal mode As Integer)
        Dim codiceOggetto As Integer
        Dim codiceOggettoSito As Object
        Dim codiceOggettoCabina As Object
        Select Case mode
            Case -100
                labelDaAggiornare.Image = Nothing
                labelDaAggiornare.Text = ""
                ' Only positive codes are in the list, so 0 and -1 cells have nothing to remove.
                If (Me._matriceStato(X, Y) > 0) Then
                    Me._listaOggettiPresenti.Remove(Me._matriceStato(X, Y))
                End If

                Me._matriceStato(X, Y) = 0


            Case -1
                labelDaAggiornare.Image = Me._immaginePassaggio
                labelDaAggiornare.Text = ""
                If (Me._matriceStato(X, Y) > 0) Then
                    Me._listaOggettiPresenti.Remove(Me._matriceStato(X, Y))
                End If

                Me._matriceStato(X, Y) = -1


            Case 10

                ' The free code is found before the old code leaves the list, so replacing 1001
                ' when the list is {1001, 1002} and the row is 0 yields 1003, not 1001.
                codiceOggetto = getFirstOmbrelloneNonAssegnato()
                ' -1 means no code is free for the insertion row, and the cell is then left
                ' untouched.
                If codiceOggetto > -1 Then
                    labelDaAggiornare.Image = Me._immagineOmbrellone
                    If Me._visualizzaNumeri Then
                        labelDaAggiornare.Text = (codiceOggetto - 1000).ToString
                    Else
                        labelDaAggiornare.Text = ""
                    End If
                    If (Me._matriceStato(X, Y) > 0) Then
                        Me._listaOggettiPresenti.Remove(Me._matriceStato(X, Y))
                    End If
                    Me._listaOggettiPresenti.Add(codiceOggetto)
                    Me._matriceStato(X, Y) = codiceOggetto
                End If


            Case 12
                ' Same rules as the ombrellone branch, with base 2000.
                codiceOggettoCabina = getFirstCabinaNonAssegnata()
                If codiceOggettoCabina > -1 Then
                    labelDaAggiornare.Image = Me._immagineCabina
                    If Me._visualizzaNumeri Then
                        labelDaAggiornare.Text = (codiceOggettoCabina - 2000).ToString
                    Else
                        labelDaAggiornare.Text = ""
                    End If
                    If (Me._matriceStato(X, Y) > 0) Then
                        Me._listaOggettiPresenti.Remove(Me._matriceStato(X, Y))
                    End If
                    Me._listaOggettiPresenti.Add(codiceOggettoCabina)
                    Me._matriceStato(X, Y) = codiceOggettoCabina
                End If

            Case 14

                ' Same rules as the ombrellone branch, with base 3000.
                codiceOggettoSito = getFirstSitoNonAssegnato()
                If codiceOggettoSito > -1 Then
                    labelDaAggiornare.Image = Me._immagineSito
                    If Me._visualizzaNumeri Then
                        labelDaAggiornare.Text = (codiceOggettoSito - 3000).ToString
                    Else
                        labelDaAggiornare.Text = ""
                    End If
                    If (Me._matriceStato(X, Y) > 0) Then
                        Me._listaOggettiPresenti.Remove(Me._matriceStato(X, Y))
                    End If
                    Me._listaOggettiPresenti.Add(codiceOggettoSito)
                    Me._matriceStato(X, Y) = codiceOggettoSito
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Row 0 returns the first code from 1001 upward that is not in the list, with no upper limit,
    ''' e.g. {1001, 1002, 1004} gives 1003. Rows 1–9 return the first code from 1000 + row·100 + 1
    ''' to + 99 that is not in the list, e.g. row 2 with 1201 taken gives 1202, and -1 if all 99 are
    ''' taken; any other row returns -1.
    ''' </summary>
    Private Function getFirstOmbrelloneNonAssegnato() As Integer
        Dim primoOmbrelloneLibero As Integer

        primoOmbrelloneLibero = -1
        ''Fila di Inserimento = 0 
        If Me._FILA_INSERIMENTO_OGGETTO = 0 Then
            primoOmbrelloneLibero = 1001
            While (Me._listaOggettiPresenti.Contains(primoOmbrelloneLibero))
                primoOmbrelloneLibero = primoOmbrelloneLibero + 1

            End While
            ''Fila di Inserimento Fra 1 e 9
        ElseIf Me._FILA_INSERIMENTO_OGGETTO > 0 And Me._FILA_INSERIMENTO_OGGETTO < 10 Then
            Dim temporaneo As Integer
            Dim candidato As Integer
            temporaneo = 1

            candidato = 1000 + (Me._FILA_INSERIMENTO_OGGETTO * 100) + temporaneo

            ' The loop ends once t reaches 100; the candidate built for t = 100 is never returned.
            While temporaneo < 100
                If (Me._listaOggettiPresenti.Contains(candidato)) Then
                    temporaneo = temporaneo + 1
                    candidato = 1000 + (Me._FILA_INSERIMENTO_OGGETTO * 100) + temporaneo
                Else
                    primoOmbrelloneLibero = candidato
                    Exit While
                End If
            End While
        End If

        Return primoOmbrelloneLibero
    End Function

    ''' <summary>
    ''' Same search as getFirstOmbrelloneNonAssegnato with base 2000: row 0 starts at 2001, row n at
    ''' 2000 + n·100 + 1, and -1 is returned when nothing is free.
    ''' </summary>
    Private Function getFirstCabinaNonAssegnata() As Integer
        Dim primaCabinaLibera As Integer
        primaCabinaLibera = -1
        ''Fila di Inserimento = 0 
        If Me._FILA_INSERIMENTO_OGGETTO = 0 Then
            primaCabinaLibera = 2001
            While (Me._listaOggettiPresenti.Contains(primaCabinaLibera))
                primaCabinaLibera = primaCabinaLibera + 1
            End While
            ''Fila di Inserimento fra 1 e 9
        ElseIf Me._FILA_INSERIMENTO_OGGETTO > 0 And Me._FILA_INSERIMENTO_OGGETTO < 10 Then
            Dim temporaneo As Integer
            Dim candidata As Integer
            temporaneo = 1

            candidata = 2000 + (Me._FILA_INSERIMENTO_OGGETTO * 100) + temporaneo

            While temporaneo < 100
                If (Me._listaOggettiPresenti.Contains(candidata)) Then
                    temporaneo = temporaneo + 1
                    candidata = 2000 + (Me._FILA_INSERIMENTO_OGGETTO * 100) + temporaneo
                Else
                    primaCabinaLibera = candidata
                    Exit While
                End If
            End While

        End If

        Return primaCabinaLibera
    End Function

    ''' <summary>
    ''' Same search as getFirstOmbrelloneNonAssegnato with base 3000: row 0 starts at 3001, row n at
    ''' 3000 + n·100 + 1, and -1 is returned when nothing is free.
    ''' </summary>
    Private Function getFirstSitoNonAssegnato() As Integer
        Dim primoSitoLibero As Integer
        primoSitoLibero = -1
        ''Fila di Inserimento = 0 
        If Me._FILA_INSERIMENTO_OGGETTO = 0 Then
            primoSitoLibero = 3001
            While (Me._listaOggettiPresenti.Contains(primoSitoLibero))
                primoSitoLibero = primoSitoLibero + 1
            End While

            ''Fila di Inserimento Fra 1 e 9
        ElseIf Me._FILA_INSERIMENTO_OGGETTO > 0 And Me._FILA_INSERIMENTO_OGGETTO < 10 Then

            Dim temporaneo As Integer
            Dim candidato As Integer
            temporaneo = 1

            candidato = 3000 + (Me._FILA_INSERIMENTO_OGGETTO * 100) + temporaneo

            While temporaneo < 100
                If (Me._listaOggettiPresenti.Contains(candidato)) Then
                    temporaneo = temporaneo + 1
                    candidato = 3000 + (Me._FILA_INSERIMENTO_OGGETTO * 100) + temporaneo
                Else
                    primoSitoLibero = candidato
                    Exit While
                End If
            End While

        End If

        Return primoSitoLibero
    End Function

    ''' <summary>
    ''' Restores the backgrounds of the previous rectangle before painting the new one, so shrinking
    ''' a drag leaves no highlighted cells behind. On the first call the old corners are zero, so
    ''' only cell (0,0) is restored.
    ''' </summary>
    Private Sub aggiornaSelezione(ByVal X As Integer, ByVal Y As Integer, ByVal NX As Integer, ByVal NY As Integer)
        Me.SuspendLayout()

        reimpostaSfondo(Me._selectionStartX, Me._selectionStartY, Me._selectionEndX, Me._selectionEndY)
        Me._selectionStartX = X
        Me._selectionStartY = Y
        Me._selectionEndX = NX
        Me._selectionEndY = NY
        impostaZona(Me._selectionStartX, Me._selectionStartY, Me._selectionEndX, Me._selectionEndY, Me.colSfondoSelezionato)
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Restores the rectangle's backgrounds and zeroes the corners; the next aggiornaSelezione then
    ''' restores cell (0,0) without visible effect.
    ''' </summary>
    Private Sub rimuoviSelezione()
        Me.SuspendLayout()
        reimpostaSfondo(Me._selectionStartX, Me._selectionStartY, Me._selectionEndX, Me._selectionEndY)
        Me._selectionStartX = 0
        Me._selectionStartY = 0
        Me._selectionEndX = 0
        Me._selectionEndY = 0
        Me.ResumeLayout()
    End Sub


    ''' <summary>
    ''' Paints a rectangle given any two opposite corners, with both ends included. The sign of the
    ''' step follows the order of the corners, e.g. X from 5 to 2 walks 5, 4, 3, 2.
    ''' </summary>
    Private Sub impostaZona(ByVal X As Integer, ByVal Y As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal colore As System.Drawing.Color)
        Dim hStep As Integer
        Dim vStep As Integer

        hStep = 1
        vStep = 1

        If X > X2 Then
            hStep = -1
        End If
        If Y > Y2 Then
            vStep = -1
        End If

        For hIndex As Integer = X To X2 Step hStep
            For vIndex As Integer = Y To Y2 Step vStep
                Me._matriceLabels(hIndex, vIndex).BackColor = colore
            Next vIndex
        Next hIndex


    End Sub

    ''' <summary>
    ''' Restores a rectangle's background: plain colSfondo when sectors are hidden, otherwise the
    ''' colour of each cell's sector. The corners may come in any order, as in impostaZona.
    ''' </summary>
    Private Sub reimpostaSfondo(ByVal X As Integer, ByVal Y As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)

        Me.SuspendLayout()
        Dim hStep As Integer
        Dim vStep As Integer

        hStep = 1
        vStep = 1

        If X > X2 Then
            hStep = -1
        End If
        If Y > Y2 Then
            vStep = -1
        End If

        If Not Me._visualizzaSettori Then

            For hIndex As Integer = X To X2 Step hStep
                For vIndex As Integer = Y To Y2 Step vStep
                    Me._matriceLabels(hIndex, vIndex).BackColor = Me.colSfondo
                Next vIndex
            Next hIndex

        Else
            Dim col As System.Drawing.Color
            For hIndex As Integer = X To X2 Step hStep
                For vIndex As Integer = Y To Y2 Step vStep
                    ' A sector value outside 0–4 keeps the colour chosen for the previous cell of
                    ' the loop.
                    Select Case Me._matriceSettori(hIndex, vIndex)
                        Case 0
                            col = Me._colSettore01
                        Case 1
                            col = Me._colSettore02
                        Case 2
                            col = Me._colSettore03
                        Case 3
                            col = Me._colSettore04
                        Case 4
                            col = Me._colSettore05
                    End Select
                    Me._matriceLabels(hIndex, vIndex).BackColor = col
                Next vIndex
            Next hIndex
        End If
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Modes 51 to 55 assign sectors 0 to 4 to every cell of the clicked row and then repaint that
    ''' row; modes 56 to 100 only repaint it.
    ''' </summary>
    Private Sub impostaSettore(ByVal riga As Integer)

        Select Case Me._modalitaInserimento
            Case 51
                For k As Integer = 0 To 36
                    Me._matriceSettori(k, riga) = 0
                Next
            Case 52
                For k As Integer = 0 To 36
                    Me._matriceSettori(k, riga) = 1
                Next
            Case 53
                For k As Integer = 0 To 36
                    Me._matriceSettori(k, riga) = 2
                Next
            Case 54
                For k As Integer = 0 To 36
                    Me._matriceSettori(k, riga) = 3
                Next
            Case 55
                For k As Integer = 0 To 36
                    Me._matriceSettori(k, riga) = 4
                Next
        End Select
        Me.reimpostaSfondo(0, riga, 36, riga)
    End Sub

#End Region
#Region " Mappa su DB "

    ''' <summary>
    ''' Clears the code matrix and the object list, reads every placed object with its day and
    ''' period status, and repaints. Cells the query does not return keep code 0, while the two
    ''' status matrices are not cleared and keep their earlier values.
    ''' </summary>
    Public Sub caricaMatriceMappa()
        Dim sqlComm As SqlClient.SqlCommand = Nothing

        Try

            Dim reader As SqlClient.SqlDataReader

            Me._listaOggettiPresenti.Clear()

            For k As Integer = 0 To Me.rowNumber - 1
                For z As Integer = 0 To Me.colNumber - 1
                    Me._matriceStato(z, k) = 0
                Next
            Next

            ' The connection is created on first use and reused by every later database call in
            ' this class.
            If IsNothing(Me._conn) Then Me._conn = New SqlClient.SqlConnection
            Me._conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Ixnedor)
            Me._conn.Open()

            sqlComm = Me._conn.CreateCommand()

            With sqlComm
                .CommandText = "SP_SELECT_OGGETTI_MAPPA"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(sqlComm, "@data", ParameterDirection.Input, Me._dataVisualizzata, SqlDbType.DateTime, 0)
                OLD_FUNCTION.AddParameter(sqlComm, "@datainizio", ParameterDirection.Input, Me._inizioPeriodo, SqlDbType.DateTime, 0)
                OLD_FUNCTION.AddParameter(sqlComm, "@datafine", ParameterDirection.Input, Me._finePeriodo, SqlDbType.DateTime, 0)
                OLD_FUNCTION.AddParameter(sqlComm, "@codiceimpegno", ParameterDirection.Input, Me._codiceImpegno, SqlDbType.NChar, 16)


                reader = .ExecuteReader()
                While reader.Read


                    ' Database coordinates are 1-based; subtracting 1 maps X 1–37 and Y 1–22 onto
                    ' the array indexes.
                    Me._matriceStato(CType(reader("X"), Integer) - 1, CType(reader("Y"), Integer) - 1) = CType(reader("CODICE"), Integer)
                    Me._matriceStatoOccupazioneGiorno(CType(reader("X"), Integer) - 1, CType(reader("Y"), Integer) - 1) = CType(reader("STATOINDATA"), Integer)
                    Me._matriceStatoOccupazionePeriodo(CType(reader("X"), Integer) - 1, CType(reader("Y"), Integer) - 1) = CType(reader("STATOINPERIODO"), Integer)

                End While

                reader.Close()

            End With

            ' Runs only when the read succeeds; on an error the code matrix stays cleared while
            ' the labels still show the previous drawing.
            sincronizzaMappaConMatrice()
        Catch ex As Exception
            ''Gestione errore
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor._VG_errRoot, "", "", ElriTor._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(Me._conn)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the stored map: it deletes all rows, then inserts every nonzero cell, passages (-1)
    ''' included, with 1-based column and row. Each insert opens the connection again, up to 814
    ''' times, and a failing insert is reported without stopping the others.
    ''' </summary>
    Public Sub salvaMatriceMappa()
        Try
            Me.cancellaMappa()
            For z As Integer = 0 To Me.rowNumber - 1
                For k As Integer = 0 To Me.colNumber - 1
                    If (Not (Me._matriceStato(k, z) = 0)) Then
                        Me.insertOggettoMappa(k + 1, z + 1, Me._matriceStato(k, z))
                    End If
                Next
            Next
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor._VG_errRoot, "", "", ElriTor._VG_errMode), True)
        End Try


    End Sub

    Private Sub cancellaMappa()
        Dim sqlComm As SqlClient.SqlCommand = Nothing
        Try

            If IsNothing(Me._conn) Then Me._conn = New SqlClient.SqlConnection
            Me._conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Ixnedor)
            Me._conn.Open()

            sqlComm = Me._conn.CreateCommand()

            With sqlComm
                .CommandText = "SP_DELETE_OGGETTI_MAPPA"
                .CommandType = CommandType.StoredProcedure

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            ' salvaMatriceMappa shows the error and skips the inserts.
            Throw

        Finally
            OLD_FUNCTION.CheckConnection(Me._conn)
        End Try
    End Sub

    Private Sub insertOggettoMappa(ByVal colonna As Integer, ByVal riga As Integer, ByVal codiceoggetto As Integer)
        Dim sqlComm As SqlClient.SqlCommand = Nothing

        Try

            If IsNothing(Me._conn) Then Me._conn = New SqlClient.SqlConnection
            Me._conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Ixnedor)
            Me._conn.Open()

            sqlComm = Me._conn.CreateCommand()

            With sqlComm
                .CommandText = "SP_INSERT_OGGETTI_MAPPA"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(sqlComm, "@codiceoggetto", ParameterDirection.Input, codiceoggetto, SqlDbType.Int, 0)
                OLD_FUNCTION.AddParameter(sqlComm, "@colonna", ParameterDirection.Input, colonna, SqlDbType.Int, 0)
                OLD_FUNCTION.AddParameter(sqlComm, "@riga", ParameterDirection.Input, riga, SqlDbType.Int, 0)

                ' A zero row count is reported using a library message with the table name
                ' appended.
                If .ExecuteNonQuery = 0 Then
                    VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERRORINSERTONTABLE & " MAPPE", True)

                End If

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor._VG_errRoot, "", "", ElriTor._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(Me._conn)
        End Try
    End Sub
#End Region
#Region " Settori su DB "
    ''' <summary>
    ''' Resets every cell to sector 0, then reads one sector per row. FILA is 1-based and rows above
    ''' 22 are skipped; SETTORE 1–5 becomes index 0–4 across the whole row, and other values leave
    ''' the row at 0.
    ''' </summary>
    Public Sub caricaMatriceSettori()
        Dim sqlComm As SqlClient.SqlCommand = Nothing
        Try

            Dim reader As SqlClient.SqlDataReader
            For k As Integer = 0 To Me.rowNumber - 1
                For z As Integer = 0 To Me.colNumber - 1
                    Me._matriceSettori(z, k) = 0
                Next
            Next

            If IsNothing(Me._conn) Then Me._conn = New SqlClient.SqlConnection
            Me._conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Ixnedor)
            Me._conn.Open()

            sqlComm = Me._conn.CreateCommand()

            With sqlComm
                .CommandText = "SP_SELECT_SETTORI_FILA"
                .CommandType = CommandType.StoredProcedure

                reader = .ExecuteReader()
                While reader.Read
                    If CType(reader("FILA"), Integer) <= Me.rowNumber Then
                        Select Case CType(reader("SETTORE"), Integer)
                            Case 1
                                For u As Integer = 0 To 36
                                    Me._matriceSettori(u, CType(reader("FILA"), Integer) - 1) = 0
                                Next

                            Case 2
                                For u As Integer = 0 To 36
                                    Me._matriceSettori(u, CType(reader("FILA"), Integer) - 1) = 1
                                Next
                            Case 3
                                For u As Integer = 0 To 36
                                    Me._matriceSettori(u, CType(reader("FILA"), Integer) - 1) = 2
                                Next
                            Case 4
                                For u As Integer = 0 To 36
                                    Me._matriceSettori(u, CType(reader("FILA"), Integer) - 1) = 3
                                Next
                            Case 5
                                For u As Integer = 0 To 36
                                    Me._matriceSettori(u, reader("FILA") - 1) = 4
                                Next
                        End Select

                    End If
                End While
                reader.Close()
            End With

            ' Full-grid repaint; the new sector colours appear only if sector display is on,
            ' otherwise the plain background is drawn.
            Me.reimpostaSfondo(0, 0, 36, 21)
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor._VG_errRoot, "", "", ElriTor._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(Me._conn)
        End Try

    End Sub

    ''' <summary>
    ''' Writes one sector per row, taking column 0 as the row's value. Adding 1 turns index 0–4 into
    ''' 1–5 and row index 0–21 into 1–22; each row is sent separately, and after a failing row the
    ''' next one is still tried.
    ''' </summary>
    Public Sub salvaMatriceSettori()
        For k As Integer = 0 To Me.rowNumber - 1
            aggiornaSettoreFila(Me._matriceSettori(0, k) + 1, k + 1)
        Next
    End Sub

    Private Sub aggiornaSettoreFila(ByVal settore As Integer, ByVal fila As Integer)
        Dim sqlComm As SqlClient.SqlCommand = Nothing
        Try

            If IsNothing(Me._conn) Then Me._conn = New SqlClient.SqlConnection
            Me._conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Ixnedor)
            Me._conn.Open()

            sqlComm = Me._conn.CreateCommand()

            With sqlComm
                .CommandText = "SP_UPDATE_SETTORE_FILA"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(sqlComm, "@settore", ParameterDirection.Input, settore, SqlDbType.Int, 0)
                OLD_FUNCTION.AddParameter(sqlComm, "@fila", ParameterDirection.Input, fila, SqlDbType.Int, 0)

                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor._VG_errRoot, "", "", ElriTor._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(Me._conn)
        End Try
    End Sub
#End Region

#Region " Update "
    ''' <summary>
    ''' Marks the codes supplied by the host as selected on the current map. Each code is looked up
    ''' for its 1-based position: a cell with period status 1 raises the matching
    ''' selectionImpossible event, and any other cell gets the Selezionato image. Failed lookups
    ''' return (-1, -1) and are skipped; only label images change, not _matriceStato, so the next
    ''' sincronizzaMappaConMatrice replaces them.
    ''' </summary>
    Public Sub aggiornaSelezioneInModalitaSpeciale()
        Dim pos As System.Drawing.Point

        If Not IsNothing(Me._matriceOmbrelloniSelezionati) Then
            ' UBound of an empty array is -1, so the loop does not run.
            For k As Integer = 0 To UBound(Me._matriceOmbrelloniSelezionati)
                pos = getPosizioneOmbrelloneByCodice(Me._matriceOmbrelloniSelezionati(k))
                If pos.X > -1 And pos.Y > -1 Then

                    If Me._matriceStatoOccupazionePeriodo(pos.X - 1, pos.Y - 1) = 1 Then
                        RaiseEvent selectionImpossibleOmbrellone(Me._matriceOmbrelloniSelezionati(k))
                    Else

                        Me._matriceLabels(pos.X - 1, pos.Y - 1).Image = Me._immagineOmbrelloneSelezionato
                    End If


                End If
            Next
        End If

        If Not IsNothing(Me._matriceCabineSelezionati) Then
            For k As Integer = 0 To UBound(Me._matriceCabineSelezionati)
                pos = getPosizioneCabinaByCodice(Me._matriceCabineSelezionati(k))
                If pos.X > -1 And pos.Y > -1 Then

                    If Me._matriceStatoOccupazionePeriodo(pos.X - 1, pos.Y - 1) = 1 Then
                        RaiseEvent selectionImpossibleCabina(Me._matriceCabineSelezionati(k))
                    Else

                        Me._matriceLabels(pos.X - 1, pos.Y - 1).Image = Me._immagineCabinaSelezionato
                    End If

                End If
            Next
        End If

        If Not IsNothing(Me._matriceSitiSelezionati) Then
            For k As Integer = 0 To UBound(Me._matriceSitiSelezionati)
                pos = getPosizioneSitoByCodice(Me._matriceSitiSelezionati(k))
                If pos.X > -1 And pos.Y > -1 Then
                    If Me._matriceStatoOccupazionePeriodo(pos.X - 1, pos.Y - 1) = 1 Then
                        RaiseEvent selectionImpossibleSito(Me._matriceSitiSelezionati(k))
                    Else

                        Me._matriceLabels(pos.X - 1, pos.Y - 1).Image = Me._immagineSitoSelezionato
                    End If
                End If
            Next
        End If
    End Sub
#End Region

#Region " Funzioni che definiscono la modalita -Speciale- di visualizzazione della mappa "
    ''' <summary>
    ''' Ottiene la posizione sulla mappa Ixnedor di un'ombrellone attraverso il suo codice interno.
    ''' </summary>
    ''' <param name="codice"></param>
    ''' <returns>Restituisce un punto. PUNTO -1 , -1 in caso di errore.</returns>
    Private Function getPosizioneOmbrelloneByCodice(ByVal codice As String) As Drawing.Point
        ' The output parameters start at -1, and the point stays (-1, -1) when the call throws, in
        ' which case the error is shown to the user.
        Dim sqlComm As SqlClient.SqlCommand = Nothing
        Dim paramX As New SqlClient.SqlParameter
        Dim paramY As New SqlClient.SqlParameter
        Dim punto As New System.Drawing.Point(-1, -1)
        Try

            If IsNothing(Me._conn) Then Me._conn = New SqlClient.SqlConnection
            Me._conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Ixnedor)
            Me._conn.Open()
            sqlComm = Me._conn.CreateCommand()

            With sqlComm
                .CommandText = "SP_GET_POS_OMBRELLONE_BYCODICE"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(sqlComm, "@codice", ParameterDirection.Input, codice, SqlDbType.NChar, 16)

                paramX = OLD_FUNCTION.AddParameter(sqlComm, "@X", ParameterDirection.Output, -1, SqlDbType.Int, 0)
                paramY = OLD_FUNCTION.AddParameter(sqlComm, "@Y", ParameterDirection.Output, -1, SqlDbType.Int, 0)


                .ExecuteNonQuery()
                ' X and Y come back 1-based; aggiornaSelezioneInModalitaSpeciale subtracts 1
                ' before indexing.
                punto.X = CType(paramX.Value, Integer)
                punto.Y = CType(paramY.Value, Integer)

            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor._VG_errRoot, "", "", ElriTor._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(Me._conn)
        End Try

        Return punto
    End Function

    ''' <summary>
    ''' Same lookup as getPosizioneOmbrelloneByCodice, through the cabina procedure, with the same
    ''' (-1, -1) result on failure.
    ''' </summary>
    Private Function getPosizioneCabinaByCodice(ByVal codice As String) As Drawing.Point
        Dim sqlComm As SqlClient.SqlCommand = Nothing

        Dim paramX As New SqlClient.SqlParameter
        Dim paramY As New SqlClient.SqlParameter

        Dim punto As New System.Drawing.Point(-1, -1)
        Try

            If IsNothing(Me._conn) Then Me._conn = New SqlClient.SqlConnection
            Me._conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Ixnedor)
            Me._conn.Open()
            sqlComm = Me._conn.CreateCommand()

            With sqlComm
                .CommandText = "SP_GET_POS_CABINA_BYCODICE"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(sqlComm, "@codice", ParameterDirection.Input, codice, SqlDbType.NChar, 16)

                paramX = OLD_FUNCTION.AddParameter(sqlComm, "@X", ParameterDirection.Output, -1, SqlDbType.Int, 0)
                paramY = OLD_FUNCTION.AddParameter(sqlComm, "@Y", ParameterDirection.Output, -1, SqlDbType.Int, 0)

                .ExecuteNonQuery()
                punto.X = CType(paramX.Value, Integer)
                punto.Y = CType(paramY.Value, Integer)

            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor._VG_errRoot, "", "", ElriTor._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(Me._conn)
        End Try

        Return punto
    End Function

    ''' <summary>
    ''' Same lookup as getPosizioneOmbrelloneByCodice, through the sito procedure, with the same
    ''' (-1, -1) result on failure.
    ''' </summary>
    Private Function getPosizioneSitoByCodice(ByVal codice As String) As Drawing.Point
        Dim sqlComm As SqlClient.SqlCommand = Nothing
        Dim paramX As New SqlClient.SqlParameter
        Dim paramY As New SqlClient.SqlParameter

        Dim punto As New System.Drawing.Point(-1, -1)

        Try

            If IsNothing(Me._conn) Then Me._conn = New SqlClient.SqlConnection
            Me._conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Ixnedor)
            Me._conn.Open()
            sqlComm = Me._conn.CreateCommand()

            With sqlComm
                .CommandText = "SP_GET_POS_SITO_BYCODICE"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(sqlComm, "@codice", ParameterDirection.Input, codice, SqlDbType.NChar, 16)

                paramX = OLD_FUNCTION.AddParameter(sqlComm, "@X", ParameterDirection.Output, -1, SqlDbType.Int, 0)
                paramY = OLD_FUNCTION.AddParameter(sqlComm, "@Y", ParameterDirection.Output, -1, SqlDbType.Int, 0)

                .ExecuteNonQuery()
                punto.X = CType(paramX.Value, Integer)
                punto.Y = CType(paramY.Value, Integer)

            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor._VG_errRoot, "", "", ElriTor._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(Me._conn)
        End Try

        Return punto
    End Function
#End Region

End Class
