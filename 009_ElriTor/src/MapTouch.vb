' Draws a floor map of tables and seats on a panel divided into a 44 by 22 cell grid, where each
' table is a child MapComponent whose footprint covers a block of cells set by its shape code 1 to
' 14. In operating mode a click selects tables and raises PULSANTE_CLICK, and a drag across empty
' panel area becomes a MAGIC_SCROLL direction. In programming mode a click raises
' INSERISCI_MODIFICA_PULSANTE with a fit result for every shape, and dragging a table moves it
' once the target cells are free. Fit tests read the occupancy matrix, which
' CARICA_MATRICE_CASELLE_OCCUPATE must rebuild from the child controls, leaving out the table
' being edited, before each round of CONTROLLO_SPAZIO_LIBERO calls. Each table paints a crop of
' the panel's stretched background under itself, so a new background, a resize or a move must cut
' that crop again.
Imports System.Drawing.Drawing2D
''' <summary>
''' Panel that owns the tables as child controls. The cell size WMIN by HMIN is the panel size
''' integer-divided by the column and row counts, so an 880 by 440 panel has 20 by 20 pixel cells,
''' and cell (3,2) starts at pixel (40,20).
''' </summary>
Public Class MapTouch
    Inherits Panel

    '##################################################################################################
    ' Struttura Pulsante
    '##################################################################################################
    Public Structure PULSANTE
        ''' <summary>
        ''' Values of statoTavolo read by name (the map draws 0 neutral, 2 yellow).
        ''' </summary>
        Public Enum ConstStato
            TAVOLO_LIBERO = 0
            TAVOLO_OCCUPATO_PARZIALMENTE = 2
        End Enum
        ''' <summary>
        ''' label1 to label3 are painted by MapComponent in the top-left badge, the centre and the
        ''' bottom band. label2 is also the key that AGGIORNA_PROPRIETA looks up in the data table.
        ''' </summary>
        Public label1 As String
        Public label2 As String
        Public label3 As String
        Public label4 As String
        ''' <summary>
        ''' Number of clock icons painted at the top right of the table. Values above 3 still draw
        ''' three, and none are drawn when TEXTURE_CLOCK is Nothing.
        ''' </summary>
        Public clockNumber As Integer
        ''' <summary>
        ''' Shape code 1 to 14. Each pair shares a footprint in cells, width by height: 1-2 is 4x4,
        ''' 3-4 is 6x4, 5-6 is 4x6, 7-8 is 6x6, 9-10 is 8x4, 11-12 is 4x8 and 13-14 is 8x8. The even
        ''' code of each pair is drawn round. Codes outside the range get no footprint and never
        ''' pass the free-space test.
        ''' </summary>
        Public tipoTavolo As Byte
        ''' <summary>
        ''' How many seats are drawn as taken, counted from the first seat in the shape's seat list.
        ''' For example, 2 on shape 1 fills the top and bottom seats.
        ''' </summary>
        Public postiOccupati As Integer
        Public selezionato As Boolean
        ''' <summary>
        ''' Filled only by GET_SELEZIONATO and GET_SELEZIONATI, from the time the table was last
        ''' selected. The other places that build this structure leave it at its default value.
        ''' </summary>
        Public selezionatoData As DateTime
        ''' <summary>
        ''' Colour code used by MapComponent: 0 neutral, 1 blue, 2 yellow, 3 red, 4 green, 5 purple.
        ''' Any other value draws the seats but no table body.
        ''' </summary>
        Public statoTavolo As Integer
        ''' <summary>
        ''' Carried through unchanged. A new table proposed by a click on an empty cell starts at
        ''' -1.
        ''' </summary>
        Public numeroConto As Integer
        Public codiceCliente As String
        ''' <summary>
        ''' posX is the 1-based column of the top-left cell and posY the 1-based row. The pixel
        ''' position is the cell size times (index - 1).
        ''' </summary>
        Public posX As Integer
        Public posY As Integer
    End Structure

    '##################################################################################################
    ' Prieta'
    '##################################################################################################
    Private _modalitaProgrammazione As Boolean = False 'Setta la modalita di funzionamento
    ''' <summary>
    ''' When True, RIDISEGNO outlines every cell of the grid in dark grey. Each outline is one pixel
    ''' smaller than the cell, so neighbouring outlines don't overlap.
    ''' </summary>
    Private _disegnaGriglia As Boolean = False
    ''' <summary>
    ''' The texture fields are handed to each MapComponent when PULSANTI_ADD creates it. Replacing
    ''' one later does not reach tables already on the map, because they keep the image they were
    ''' given.
    ''' </summary>
    Private _texture_TAVOLO_NEUTRO As Image = Nothing 'Texture 
    Private _texture_TAVOLO_BLU As Image = Nothing 'Texture 
    Private _texture_TAVOLO_GIALLO As Image = Nothing 'Texture 
    Private _texture_TAVOLO_ROSSO As Image = Nothing 'Texture 
    Private _texture_TAVOLO_VERDE As Image = Nothing 'Texture 
    Private _texture_TAVOLO_VIOLA As Image = Nothing 'Texture 
    Private _texture_SEDIA As Image = Nothing 'Texture 
    Private _texture_CLOCK As Image = Nothing 'Texture 
    ''' <summary>
    ''' When True, clicking a table in operating mode adds it to the selection instead of first
    ''' clearing the other tables.
    ''' </summary>
    Private _selezioneMultiplaTRG As Boolean = False
    ''' <summary>
    ''' Grid size in cells, 44 columns by 22 rows. The cell size, the drag clamps, the free-space
    ''' bounds and the occupancy matrix all derive from these two values.
    ''' </summary>
    Private XPulsanti As Integer = 44, YPulsanti As Integer = 22 'Griglia degli Tavoli 

    '««««««««««««««««««««««««««««««««««««««««««««««««««|
    Private _sfondoTouch As Image = Nothing 'Sfondo Originale
    ''' <summary>
    ''' Copy of the background stretched to the current panel size; the panel paints it, and each
    ''' table's crop is cut from it. The original in _sfondoTouch is kept so that every resize
    ''' stretches from the source image rather than from an earlier stretch.
    ''' </summary>
    Private _sfondoTouchResize As Image = Nothing 'Sfondo Ridimensionato
    '««««««««««««««««««««««««««««««««««««««««««««««««««|
    Private _SpostamentoRichiesto As Boolean = False
    ''' <summary>
    ''' _SpostamentoRichiesto is set by the first press-move over a table and cleared on mouse-up,
    ''' and marks a table drag in progress. This flag holds the result of the last free-space check
    ''' for the drag target. It decides the outline colour, lime or red, and whether mouse-up
    ''' commits the move.
    ''' </summary>
    Private _SpostamentoPossibile As Boolean = False
    ''' <summary>
    ''' The table being dragged. The paint handler reads its shape to size the highlight, so it must
    ''' be set whenever _SpostamentoRichiesto is True.
    ''' </summary>
    Private _ControlloRichiedente As MapComponent = Nothing
    ''' <summary>
    ''' Target cell of the drag. It is reset to 0 after mouse-up, so the first press-move of the
    ''' next drag always sees a change and checks free space.
    ''' </summary>
    Private _PosXRichiesta As Integer = 0
    Private _PosYRichiesta As Integer = 0
    ''' <summary>
    ''' Occupancy by cell, indexed (column, row) with bounds 0 to 44 and 0 to 22. The 1-based cell
    ''' numbers index it directly, and index 0 stays unused. Its content is only meaningful right
    ''' after CARICA_MATRICE_CASELLE_OCCUPATE.
    ''' </summary>
    Private _caselleOccupate(XPulsanti, YPulsanti) As Boolean
    '««««««««««««««««««««««««««««««««««««««««««««««««««|
    Private _PANEL_MOUSEISDOWN As Boolean = False
    ''' <summary>
    ''' Gesture state for the empty panel area. The first mouse move with the button down sets it,
    ''' marking the press as a drag. The panel click is then ignored, and mouse-up can turn the
    ''' distance into a scroll.
    ''' </summary>
    Private _PANEL_SpostamentoRichiesto As Boolean = False
    ''' <summary>
    ''' Start and end of that drag in panel pixels. Only their difference, divided by the cell size,
    ''' is used.
    ''' </summary>
    Private _PANEL_MOUSESTART_X As Integer = 0
    Private _PANEL_MOUSESTART_Y As Integer = 0
    Private _PANEL_MOUSEEND_X As Integer = 0
    Private _PANEL_MOUSEEND_Y As Integer = 0
    ''' <summary>
    ''' Whether the pointer is over the panel's own area. It is an Integer, so True is stored as -1;
    ''' the paint handler combines it with the programming flag.
    ''' </summary>
    Private _PANEL_MOUSEISIN As Integer = 0
    ''' <summary>
    ''' The 1-based cell under the pointer, updated on every panel mouse move. It is both the
    ''' position of the hover highlight and the cell where an empty-area click proposes a new table.
    ''' </summary>
    Private _PANEL_CASELLAX As Integer = 0
    Private _PANEL_CASELLAY As Integer = 0

    '##################################################################################################
    ' Proprieta'
    '##################################################################################################
    Property MODALITAFUNZIONAMENTO() As Boolean
        Get
            Return _modalitaProgrammazione
        End Get
        Set(ByVal value As Boolean)
            _modalitaProgrammazione = value
            If value Then DESELEZIONA_TUTTO()
        End Set
    End Property
    Property TEXTURE_TAVOLO_NEUTRO() As Image
        Get
            Return _texture_TAVOLO_NEUTRO
        End Get
        Set(ByVal value As Image)
            _texture_TAVOLO_NEUTRO = value
        End Set
    End Property
    Property TEXTURE_TAVOLO_BLU() As Image
        Get
            Return _texture_TAVOLO_BLU
        End Get
        Set(ByVal value As Image)
            _texture_TAVOLO_BLU = value
        End Set
    End Property
    Property TEXTURE_TAVOLO_GIALLO() As Image
        Get
            Return _texture_TAVOLO_GIALLO
        End Get
        Set(ByVal value As Image)
            _texture_TAVOLO_GIALLO = value
        End Set
    End Property
    Property TEXTURE_TAVOLO_ROSSO() As Image
        Get
            Return _texture_TAVOLO_ROSSO
        End Get
        Set(ByVal value As Image)
            _texture_TAVOLO_ROSSO = value
        End Set
    End Property
    Property TEXTURE_TAVOLO_VERDE() As Image
        Get
            Return _texture_TAVOLO_VERDE
        End Get
        Set(ByVal value As Image)
            _texture_TAVOLO_VERDE = value
        End Set
    End Property
    Property TEXTURE_TAVOLO_VIOLA() As Image
        Get
            Return _texture_TAVOLO_VIOLA
        End Get
        Set(ByVal value As Image)
            _texture_TAVOLO_VIOLA = value
        End Set
    End Property
    Property TEXTURE_SEDIA() As Image
        Get
            Return _texture_SEDIA
        End Get
        Set(ByVal value As Image)
            _texture_SEDIA = value
        End Set
    End Property
    Property TEXTURE_CLOCK() As Image
        Get
            Return _texture_CLOCK
        End Get
        Set(ByVal value As Image)
            _texture_CLOCK = value
        End Set
    End Property
    Property SELEZIONE_MULTIPLA_TRG() As Boolean
        Get
            Return _selezioneMultiplaTRG
        End Get
        Set(ByVal value As Boolean)
            _selezioneMultiplaTRG = value
        End Set
    End Property
    Private ReadOnly Property WTouch() As Integer
        Get
            Return MyBase.Width
        End Get
    End Property
    Private ReadOnly Property HTouch() As Integer
        Get
            Return MyBase.Height
        End Get
    End Property
    ''' <summary>
    ''' Cell width in pixels, truncated by integer division. An 890 pixel wide panel gives 890 \ 44
    ''' = 20, leaving 10 pixels on the right outside the grid.
    ''' </summary>
    Private ReadOnly Property WMIN() As Integer
        Get
            Return MyBase.Width \ XPulsanti
        End Get
    End Property
    ''' <summary>
    ''' Cell height, truncated the same way over 22 rows. A panel under 22 pixels tall gives 0, and
    ''' the pixel-to-cell conversions that divide by it then throw.
    ''' </summary>
    Private ReadOnly Property HMIN() As Integer
        Get
            Return MyBase.Height \ YPulsanti
        End Get
    End Property

    '##################################################################################################
    ' Eventi
    '##################################################################################################
    Public Event PULSANTE_SPOSTATO(ByVal pulsanteNew As PULSANTE, ByVal oldX As Byte, ByVal oldY As Byte)
    ''' <summary>
    ''' Raised in operating mode after a drag of at least one cell across empty panel area: 0 means
    ''' left, 1 right, 2 up and 3 down. Horizontal movement takes precedence.
    ''' </summary>
    Public Event MAGIC_SCROLL(ByVal direzione As Byte)
    ''' <summary>
    ''' Raised in programming mode. inAggiornamento is True for a click on an existing table and
    ''' False for a click on an empty cell. Each forma_NN_OK tells whether shape NN would fit at
    ''' that cell without leaving the grid or overlapping another table.
    ''' </summary>
    Public Event INSERISCI_MODIFICA_PULSANTE(ByVal inAggiornamento As Boolean, _
                                            ByVal pulsante As PULSANTE, _
                                            ByVal forma_01_OK As Boolean, _
                                            ByVal forma_02_OK As Boolean, _
                                            ByVal forma_03_OK As Boolean, _
                                            ByVal forma_04_OK As Boolean, _
                                            ByVal forma_05_OK As Boolean, _
                                            ByVal forma_06_OK As Boolean, _
                                            ByVal forma_07_OK As Boolean, _
                                            ByVal forma_08_OK As Boolean, _
                                            ByVal forma_09_OK As Boolean, _
                                            ByVal forma_10_OK As Boolean, _
                                            ByVal forma_11_OK As Boolean, _
                                            ByVal forma_12_OK As Boolean, _
                                            ByVal forma_13_OK As Boolean, _
                                            ByVal forma_14_OK As Boolean)
    ''' <summary>
    ''' Raised in operating mode with the clicked table's data as they were just before the click
    ''' selected it.
    ''' </summary>
    Public Event PULSANTE_CLICK(ByVal pulsante As PULSANTE)
    ''' <summary>
    ''' Carries no data. The click handling that runs first has already selected the table, so
    ''' listeners can read it through GET_SELEZIONATO.
    ''' </summary>
    Public Event PULSANTE_DOUBLECLICK()
    ''' <summary>
    ''' Turns on user painting with double buffering so the frequent Refresh calls during hover and
    ''' drag do not flicker. The panel starts with no background, and Resize is hooked so the
    ''' background is stretched again after each size change.
    ''' </summary>
    Public Sub New()
        MyBase.New()


        Try
            Me.SetStyle(ControlStyles.UserPaint, True)
            Me.SetStyle(ControlStyles.DoubleBuffer, True)
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
            Me.DoubleBuffered = True
            ' Runs before any table exists, so the loop over children in SETBACKGROUND has nothing
            ' to crop.
            Me.INIZIALIZZA(Nothing)
            AddHandler Me.Resize, AddressOf Me_Resize
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Public entry point that delegates to SETBACKGROUND; the resize handler also goes through it.
    ''' </summary>
    Public Sub INIZIALIZZA(ByVal sfondo As Image)
        Try
            Me.SETBACKGROUND(sfondo)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Stores the original image, stretches a copy to the current panel size, cuts each table's
    ''' crop again from that copy and repaints. Passing Nothing clears both images, and every
    ''' table's crop becomes Nothing, so tables then draw without a background image.
    ''' </summary>
    Public Sub SETBACKGROUND(ByVal immagineSfondo As Image)
        Try
            If IsNothing(immagineSfondo) Then
                Me._sfondoTouch = Nothing
                Me._sfondoTouchResize = Nothing
            Else
                Me._sfondoTouch = immagineSfondo
                ' New Bitmap with a size scales the source to exactly that size, ignoring the
                ' aspect ratio. A zero width or height would make it throw, which is why the
                ' resize handler checks the size first.
                Me._sfondoTouchResize = New Bitmap(immagineSfondo, WTouch, HTouch)
            End If

            Dim myControl As Control
            For Each myControl In Me.Controls
                If myControl.GetType.Equals(GetType(MapComponent)) Then
                    With (DirectCast(myControl, MapComponent))
                        ' The crop rectangle is the table's own bounds in panel pixels, so the
                        ' table shows exactly the part of the map it covers.
                        .SfondoContainer = Me.CopyBitmap(CType(Me._sfondoTouchResize, Bitmap), New Rectangle(.Left, .Top, .Width, .Height))
                    End With
                End If
            Next
            ' Refresh invalidates the children as well, so the tables repaint with their new crops
            ' in the same pass.
            Refresh()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Stretches from the stored original on every size change. A size with a zero dimension is
    ''' skipped, and the last stretched image is kept.
    ''' </summary>
    Private Sub Me_Resize(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If WTouch > 0 AndAlso HTouch > 0 Then Me.INIZIALIZZA(Me._sfondoTouch)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Returns a new bitmap of W by H pixels scaled from the source.
    ''' </summary>
    Private Function StretchImage(ByVal sorgente As Image, ByVal W As Integer, ByVal H As Integer) As Image
        Try
            Return New Bitmap(sorgente, W, H)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Cuts rectangle R out of the source into a new bitmap of R's size, and returns Nothing when
    ''' the source is Nothing. For a table at (40,20) that is 80 by 80 pixels, it copies source
    ''' pixels 40 to 119 across and 20 to 99 down.
    ''' </summary>
    Private Function CopyBitmap(ByVal sorgente As Bitmap, ByVal R As Rectangle) As Bitmap
        Try
            Dim newBmp As Bitmap = Nothing

            If IsNothing(sorgente) Then
                Exit Function
            Else
                newBmp = New Bitmap(R.Width, R.Height)
            End If

            With Graphics.FromImage(newBmp)
                ' DrawImage with a source rectangle in pixel units copies without scaling. Any
                ' part of R outside the source stays transparent in the new 32-bit bitmap.
                .DrawImage(sorgente, 0, 0, R, GraphicsUnit.Pixel)
                .Dispose()
            End With

            Return newBmp
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Hatches a rectangle with diagonal lines. Clipping to the rectangle lets each line run from
    ''' the left edge to the top edge and beyond. Lines come every 4 pixels, each black line
    ''' followed by a white one shifted by 1.
    ''' </summary>
    Private Sub PAINT_Strigliatura(ByRef e As System.Windows.Forms.PaintEventArgs, ByVal P As Pen, ByVal X As Integer, ByVal Y As Integer, ByVal W As Integer, ByVal H As Integer)
        Try
            Dim R As New Rectangle(X, Y, W, H)
            e.Graphics.SetClip(R)
            Dim p1 As Pen = Pens.Black
            Dim p2 As Pen = Pens.White
            ' The lines must reach offset W + H to cover the bottom-right corner, and twice the
            ' larger side is always at least that. For a 79 by 79 rectangle, maxC is 158 and n
            ' runs 0, 4, ... 156.
            Dim maxC As Integer = CInt(IIf(W >= H, W * 2, H * 2))
            Dim n As Integer
            For n = 0 To maxC Step 4
                e.Graphics.DrawLine(p1, X, Y + n, X + n, Y)
                e.Graphics.DrawLine(p2, X, Y + n + 1, X + n + 1, Y)
            Next
            ' The clip is reset so later drawing in the same paint pass is not confined to the
            ' hatched rectangle.
            e.Graphics.ResetClip()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Paints in layers: the stretched background, the optional cell grid, the drag target
    ''' highlight, then the hovered cell in programming mode. The table controls paint themselves on
    ''' top as children.
    ''' </summary>
    Private Sub RIDISEGNO(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        Try
            If Not IsNothing(Me._sfondoTouchResize) Then
                ' Drawn at its own size, which equals the panel size at the time of the last
                ' stretch.
                e.Graphics.DrawImage(Me._sfondoTouchResize, 0, 0)
            End If
            '###########################################################################################################################################
            '  Griglia di sviluppo
            If Me._disegnaGriglia Then
                Dim P As New Pen(Color.DarkGray, 1)
                Dim i As Integer
                Dim j As Integer
                For i = 1 To YPulsanti
                    For j = 1 To XPulsanti
                        ' Cell (i, j) starts at pixel WMIN*(j-1). Drawing it one pixel smaller
                        ' keeps its right and bottom edges inside the cell.
                        e.Graphics.DrawRectangle(P, WMIN * (j - 1), HMIN * (i - 1), WMIN - 1, HMIN - 1)
                    Next
                Next
            End If
            '###########################################################################################################################################
            ' Evidenziatore di spostamento
            If _SpostamentoRichiesto Then
                ' The highlight covers the whole footprint of the dragged table at the target
                ' cell. It is lime when CONTROLLO_SPAZIO_LIBERO found the cells free and red
                ' otherwise.
                Dim p As New Pen(Color.DarkGreen, 1)
                Dim seleziona As Color = CType(IIf(Me._SpostamentoPossibile, Color.Lime, Color.Red), Color)
                Dim p2 As New Pen(seleziona, 1)
                ' Target cell to pixels: with 20-pixel cells, target (5,3) starts at (80,40).
                Dim s As Integer = WMIN * (Me._PosXRichiesta - 1)
                Dim d As Integer = HMIN * (Me._PosYRichiesta - 1)
                ' Sizes follow the footprint of each shape pair, in cells times cell size, minus
                ' one pixel so the outline stays inside the footprint.
                Select Case (Me._ControlloRichiedente.TIPO_TAVOLO)
                    Case 1, 2 '8 Posti
                        Me.PAINT_Strigliatura(e, p, s, d, WMIN * 4 - 1, HMIN * 4 - 1)
                        e.Graphics.DrawRectangle(p2, s, d, WMIN * 4 - 1, HMIN * 4 - 1)
                    Case 3, 4 '12 Posti
                        Me.PAINT_Strigliatura(e, p, s, d, WMIN * 6 - 1, HMIN * 4 - 1)
                        e.Graphics.DrawRectangle(p2, s, d, WMIN * 6 - 1, HMIN * 4 - 1)
                    Case 5, 6 '12 Posti
                        Me.PAINT_Strigliatura(e, p, s, d, WMIN * 4 - 1, HMIN * 6 - 1)
                        e.Graphics.DrawRectangle(p2, s, d, WMIN * 4 - 1, HMIN * 6 - 1)
                    Case 7, 8 '16 Posti
                        Me.PAINT_Strigliatura(e, p, s, d, WMIN * 6 - 1, HMIN * 6 - 1)
                        e.Graphics.DrawRectangle(p2, s, d, WMIN * 6 - 1, HMIN * 6 - 1)
                    Case 9, 10 '16 Posti
                        Me.PAINT_Strigliatura(e, p, s, d, WMIN * 8 - 1, HMIN * 4 - 1)
                        e.Graphics.DrawRectangle(p2, s, d, WMIN * 8 - 1, HMIN * 4 - 1)
                    Case 11, 12 '16 Posti
                        Me.PAINT_Strigliatura(e, p, s, d, WMIN * 4 - 1, HMIN * 8 - 1)
                        e.Graphics.DrawRectangle(p2, s, d, WMIN * 4 - 1, HMIN * 8 - 1)
                    Case 13, 14 '20 Posti
                        Me.PAINT_Strigliatura(e, p, s, d, WMIN * 8 - 1, HMIN * 8 - 1)
                        e.Graphics.DrawRectangle(p2, s, d, WMIN * 8 - 1, HMIN * 8 - 1)
                End Select
            End If
            ' In programming mode, the cell under the pointer is hatched and outlined in orange to
            ' mark where a click would propose a new table.
            If Me._PANEL_MOUSEISIN And Me._modalitaProgrammazione Then
                Dim s As Integer = WMIN * (Me._PANEL_CASELLAX - 1)
                Dim d As Integer = HMIN * (Me._PANEL_CASELLAY - 1)
                Me.PAINT_Strigliatura(e, Pens.Pink, s, d, WMIN - 1, HMIN - 1)
                e.Graphics.DrawRectangle(Pens.Orange, s, d, WMIN - 1, HMIN - 1)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Creates the control for one table from the structure, sizes it and places it on the grid,
    ''' and wires its mouse events to this panel. It does not consult the occupancy matrix, so
    ''' overlapping or off-grid positions are placed exactly as given.
    ''' </summary>
    Public Sub PULSANTI_ADD(ByVal pulsToAdd As PULSANTE)
        Try
            Dim myPulsante As New MapComponent()
            '-------------------------------------------------
            With myPulsante
                '-------------------------------------------------	
                .IMG_TAVOLO_NEUTRO = Me._texture_TAVOLO_NEUTRO
                ' Every table receives the same Image objects; nothing here makes a copy of them.
                .IMG_TAVOLO_BLU = Me._texture_TAVOLO_BLU
                .IMG_TAVOLO_GIALLO = Me._texture_TAVOLO_GIALLO
                .IMG_TAVOLO_ROSSO = Me._texture_TAVOLO_ROSSO
                .IMG_TAVOLO_VERDE = Me._texture_TAVOLO_VERDE
                .IMG_TAVOLO_VIOLA = Me._texture_TAVOLO_VIOLA
                .IMG_SEDIA = Me._texture_SEDIA
                .IMG_CLOCK = Me._texture_CLOCK

                ' Labels, counters and state are copied as they are. XINGRID and YINGRID keep the
                ' grid position that later drags, fit tests and moves rely on.
                .LABEL1 = pulsToAdd.label1
                .LABEL2 = pulsToAdd.label2
                .LABEL3 = pulsToAdd.label3
                .LABEL4 = pulsToAdd.label4
                .CLOCKNUMBER = pulsToAdd.clockNumber
                .TIPO_TAVOLO = pulsToAdd.tipoTavolo
                .POSTI_OCCUPATI = pulsToAdd.postiOccupati
                .SELEZIONATO = pulsToAdd.selezionato
                .STATO_TAVOLO = pulsToAdd.statoTavolo
                .NUMERO_CONTO = pulsToAdd.numeroConto
                .CODICE_CLIENTE = pulsToAdd.codiceCliente
                .XINGRID = pulsToAdd.posX
                .YINGRID = pulsToAdd.posY
                '-------------------------------------------------
                .Left = WMIN * (pulsToAdd.posX - 1)
                ' Left and Top convert the 1-based cell to pixels: cell (1,1) lands at (0,0), and
                ' cell (3,2) with 20-pixel cells lands at (40,20).
                .Top = HMIN * (pulsToAdd.posY - 1)
                ' Codes outside 1 to 14 match no case, so the control keeps its default size.
                Select Case (pulsToAdd.tipoTavolo)
                    Case 1, 2 '8 Posti
                        .Width = WMIN * 4
                        .Height = HMIN * 4
                    Case 3, 4 '12 Posti
                        .Width = WMIN * 6
                        .Height = HMIN * 4
                    Case 5, 6 '12 Posti
                        .Width = WMIN * 4
                        .Height = HMIN * 6
                    Case 7, 8 '16 Posti
                        .Width = WMIN * 6
                        .Height = HMIN * 6
                    Case 9, 10 '16 Posti
                        .Width = WMIN * 8
                        .Height = HMIN * 4
                    Case 11, 12 '16 Posti
                        .Width = WMIN * 4
                        .Height = HMIN * 8
                    Case 13, 14 '20 Posti
                        .Width = WMIN * 8
                        .Height = HMIN * 8
                End Select
                ' The BackColor shows wherever no background crop is drawn, and it matches the
                ' panel.
                .BackColor = Me.BackColor
                ' The crop must be cut after the position and size are set, because its rectangle
                ' is built from them.
                .SfondoContainer = Me.CopyBitmap(CType(Me._sfondoTouchResize, Bitmap), New Rectangle(.Left, .Top, .Width, .Height))
            End With
            '-------------------------------------------------
            Me.Controls.Add(myPulsante)
            '-------------------------------------------------
            AddHandler myPulsante.Click, AddressOf GESTIONECLICK
            ' Click and DoubleClick drive selection and editing, while MousePressMove and MouseUp
            ' carry the drag. Adding the same data twice gives two independent controls at the
            ' same place.
            AddHandler myPulsante.DoubleClick, AddressOf GESTIONEDOUBLECLICK
            AddHandler myPulsante.MousePressMove, AddressOf GESTIONEMOUSEPRESSMOVE
            AddHandler myPulsante.MouseUp, AddressOf GESTIONEMOUSEUP
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Removes every child control, and on this panel the children are the tables. Later
    ''' PULSANTI_ADD calls rebuild the map.
    ''' </summary>
    Public Sub PULSANTI_CLEAR()
        Try
            Me.Controls.Clear()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Clears the selection flag of each table and repaints it so the yellow border disappears. The
    ''' selection time is left unchanged, because only setting the flag to True stamps it.
    ''' </summary>
    Public Sub DESELEZIONA_TUTTO()
        Try
            Dim myControl As Control
            With Me
                For Each myControl In .Controls
                    If myControl.GetType().Name = "MapComponent" Then
                        With DirectCast(myControl, MapComponent)
                            .SELEZIONATO = False
                            .Refresh()
                        End With
                    End If
                Next
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Counts the selected tables into selCount and returns a table's data only when exactly one is
    ''' selected. With none or several selected it returns a structure of default values, so callers
    ''' must check selCount before using the result.
    ''' </summary>
    Public Function GET_SELEZIONATO(ByRef selCount As Integer) As PULSANTE
        Dim newPulsante As New PULSANTE
        Try
            selCount = 0
            Dim myControl As Control
            With Me
                For Each myControl In .Controls
                    If myControl.GetType().Name = "MapComponent" Then
                        With DirectCast(myControl, MapComponent)
                            If .SELEZIONATO Then
                                selCount += 1
                            End If
                        End With
                    End If
                Next


                ' The second pass stops at the first selected table, which, with a count of 1, is
                ' the only one.
                If (selCount = 1) Then
                    For Each myControl In .Controls
                        If myControl.GetType().Name = "MapComponent" Then
                            With DirectCast(myControl, MapComponent)
                                If .SELEZIONATO Then
                                    newPulsante.label1 = .LABEL1
                                    newPulsante.label2 = .LABEL2
                                    newPulsante.label3 = .LABEL3
                                    newPulsante.label4 = .LABEL4
                                    newPulsante.clockNumber = .CLOCKNUMBER
                                    newPulsante.tipoTavolo = .TIPO_TAVOLO
                                    newPulsante.postiOccupati = .POSTI_OCCUPATI
                                    newPulsante.selezionato = .SELEZIONATO
                                    newPulsante.selezionatoData = .SELEZIONATO_DATA
                                    newPulsante.statoTavolo = .STATO_TAVOLO
                                    newPulsante.numeroConto = .NUMERO_CONTO
                                    newPulsante.codiceCliente = .CODICE_CLIENTE
                                    newPulsante.posX = .XINGRID
                                    newPulsante.posY = .YINGRID
                                    Exit For
                                End If
                            End With
                        End If
                    Next
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
        Return newPulsante
    End Function
    ''' <summary>
    ''' Returns the data of all selected tables, ordered by the time each was last selected, oldest
    ''' first, with the count in selCount. With no selection it returns Nothing rather than an empty
    ''' array.
    ''' </summary>
    Public Function GET_SELEZIONATI(ByRef selCount As Integer) As PULSANTE()
        Dim newPulsanti() As PULSANTE = Nothing
        Try
            selCount = 0
            Dim myControl As Control
            Dim myCont As Integer

            With Me
                For Each myControl In .Controls
                    If myControl.GetType().Name = "MapComponent" Then
                        With DirectCast(myControl, MapComponent)
                            If .SELEZIONATO Then
                                selCount += 1
                            End If
                        End With
                    End If
                Next

                If (selCount > 0) Then
                    ' The array is sized to the count from the first pass, and the fill loop stops
                    ' once it has that many entries.
                    ReDim newPulsanti(selCount - 1)
                    myCont = 0
                    For Each myControl In .Controls
                        If myControl.GetType().Name = "MapComponent" Then
                            With DirectCast(myControl, MapComponent)
                                If .SELEZIONATO Then
                                    newPulsanti(myCont).label1 = .LABEL1
                                    newPulsanti(myCont).label2 = .LABEL2
                                    newPulsanti(myCont).label3 = .LABEL3
                                    newPulsanti(myCont).label4 = .LABEL4
                                    newPulsanti(myCont).clockNumber = .CLOCKNUMBER
                                    newPulsanti(myCont).tipoTavolo = .TIPO_TAVOLO
                                    newPulsanti(myCont).postiOccupati = .POSTI_OCCUPATI
                                    newPulsanti(myCont).selezionato = .SELEZIONATO
                                    newPulsanti(myCont).selezionatoData = .SELEZIONATO_DATA
                                    newPulsanti(myCont).statoTavolo = .STATO_TAVOLO
                                    newPulsanti(myCont).numeroConto = .NUMERO_CONTO
                                    newPulsanti(myCont).codiceCliente = .CODICE_CLIENTE
                                    newPulsanti(myCont).posX = .XINGRID
                                    newPulsanti(myCont).posY = .YINGRID
                                    myCont += 1
                                    If (myCont = selCount) Then Exit For
                                End If
                            End With
                        End If
                    Next

                    ' Bubble sort by selection time: passes repeat until one makes no swap. Equal
                    ' times never swap, so ties keep the control order. For example, tables A, B,
                    ' C in control order, selected at times 5, 2 and 9, come back as B, A, C.
                    If selCount >= 2 Then
                        Dim salva As PULSANTE
                        Dim swpd As Boolean
                        Dim i As Integer
                        Do
                            swpd = False
                            For i = 0 To selCount - 2
                                If newPulsanti(i).selezionatoData > newPulsanti(i + 1).selezionatoData Then
                                    salva = newPulsanti(i)
                                    newPulsanti(i) = newPulsanti(i + 1)
                                    newPulsanti(i + 1) = salva
                                    swpd = True
                                End If
                            Next
                        Loop While swpd
                    End If

                End If

            End With
        Catch ex As Exception
            Throw ex
        End Try
        Return newPulsanti
    End Function
    ''' <summary>
    ''' Refreshes the live data of every table from a DataTable keyed by its first column, matched
    ''' against each table's LABEL2. The columns are read by position: 1 into LABEL1, 2 into LABEL3,
    ''' 3 as clock count, 4 as seats taken, 5 as state code. Tables with no matching row get empty
    ''' labels, zero counters and state 0.
    ''' </summary>
    Public Sub AGGIORNA_PROPRIETA(ByVal DT As DataTable)
        Try
            Dim DC() As DataColumn = New DataColumn(0) {}
            DC(0) = DT.Columns(0)
            ' The key is set on the caller's own table so that Rows.Find can search it. Setting it
            ' throws when the first column holds duplicate values.
            DT.PrimaryKey = DC
            Dim DR As DataRow = Nothing
            Dim myControl As Control
            With Me
                For Each myControl In .Controls
                    If myControl.GetType().Name = "MapComponent" Then
                        With DirectCast(myControl, MapComponent)
                            ' Find compares LABEL2 with the key column and returns Nothing when no
                            ' row matches.
                            DR = DT.Rows.Find(.LABEL2)
                            If IsNothing(DR) Then
                                .LABEL1 = ""
                                .LABEL3 = ""
                                .LABEL4 = ""
                                .CLOCKNUMBER = 0
                                .POSTI_OCCUPATI = 0
                                .STATO_TAVOLO = 0
                            Else
                                ' CStr and CInt throw on DBNull, so columns 1 to 5 must be filled
                                ' in every row that matches a table.
                                .LABEL1 = CStr(DR.Item(1))
                                .LABEL3 = CStr(DR.Item(2))
                                ' LABEL4 is cleared whether or not a row is found.
                                .LABEL4 = ""
                                .CLOCKNUMBER = CInt(DR.Item(3))
                                .POSTI_OCCUPATI = CInt(DR.Item(4))
                                .STATO_TAVOLO = CInt(DR.Item(5))
                            End If
                            ' Each table is repainted at once, so the map redraws one table at a
                            ' time.
                            .Refresh()
                        End With
                    End If
                Next
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    #Region " Eventi Pannello "
    ''' <summary>
    ''' Handles the double click first as a click, so the table is selected or its edit event is
    ''' raised. Then, only in operating mode, it raises PULSANTE_DOUBLECLICK.
    ''' </summary>
    Private Sub GESTIONEDOUBLECLICK(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.GESTIONECLICK(sender, e)
            If Not _modalitaProgrammazione Then RaiseEvent PULSANTE_DOUBLECLICK()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Handles a click on a table. In programming mode it rebuilds the occupancy matrix without
    ''' this table and tests all 14 shapes at its cell, so the editor knows which shapes fit there.
    ''' In operating mode it updates the selection and reports the click.
    ''' </summary>
    Private Sub GESTIONECLICK(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' A click that ends a table drag is ignored. WinForms raises Click before MouseUp, and
            ' the drag flag is only cleared in the MouseUp handler, so even a small move while
            ' pressed suppresses the click.
            If _SpostamentoRichiesto Then Exit Sub
            If _modalitaProgrammazione Then

                Dim selezionato As MapComponent = CType(sender, MapComponent)
                Dim pulNew As PULSANTE
                pulNew.label1 = selezionato.LABEL1
                pulNew.label2 = selezionato.LABEL2
                pulNew.label3 = selezionato.LABEL3
                pulNew.label4 = selezionato.LABEL4
                pulNew.clockNumber = selezionato.CLOCKNUMBER
                pulNew.tipoTavolo = selezionato.TIPO_TAVOLO
                pulNew.postiOccupati = selezionato.POSTI_OCCUPATI
                pulNew.selezionato = selezionato.SELEZIONATO
                pulNew.statoTavolo = selezionato.STATO_TAVOLO
                pulNew.numeroConto = selezionato.NUMERO_CONTO
                pulNew.codiceCliente = selezionato.CODICE_CLIENTE
                pulNew.posX = selezionato.XINGRID
                pulNew.posY = selezionato.YINGRID
                With Me
                    ' Excludes the clicked table by its own cell so that its current footprint
                    ' does not count against it. Any other table recorded at the very same cell is
                    ' excluded too.
                    .CARICA_MATRICE_CASELLE_OCCUPATE(selezionato.XINGRID, selezionato.YINGRID)
                    Dim F_01_OK, F_02_OK, F_03_OK, F_04_OK, F_05_OK, F_06_OK, F_07_OK, F_08_OK, F_09_OK, F_10_OK, F_11_OK, F_12_OK, F_13_OK, F_14_OK As Boolean
                    F_01_OK = .CONTROLLO_SPAZIO_LIBERO(selezionato.XINGRID, selezionato.YINGRID, 1)
                    F_02_OK = .CONTROLLO_SPAZIO_LIBERO(selezionato.XINGRID, selezionato.YINGRID, 2)
                    F_03_OK = .CONTROLLO_SPAZIO_LIBERO(selezionato.XINGRID, selezionato.YINGRID, 3)
                    F_04_OK = .CONTROLLO_SPAZIO_LIBERO(selezionato.XINGRID, selezionato.YINGRID, 4)
                    F_05_OK = .CONTROLLO_SPAZIO_LIBERO(selezionato.XINGRID, selezionato.YINGRID, 5)
                    F_06_OK = .CONTROLLO_SPAZIO_LIBERO(selezionato.XINGRID, selezionato.YINGRID, 6)
                    F_07_OK = .CONTROLLO_SPAZIO_LIBERO(selezionato.XINGRID, selezionato.YINGRID, 7)
                    F_08_OK = .CONTROLLO_SPAZIO_LIBERO(selezionato.XINGRID, selezionato.YINGRID, 8)
                    F_09_OK = .CONTROLLO_SPAZIO_LIBERO(selezionato.XINGRID, selezionato.YINGRID, 9)
                    F_10_OK = .CONTROLLO_SPAZIO_LIBERO(selezionato.XINGRID, selezionato.YINGRID, 10)
                    F_11_OK = .CONTROLLO_SPAZIO_LIBERO(selezionato.XINGRID, selezionato.YINGRID, 11)
                    F_12_OK = .CONTROLLO_SPAZIO_LIBERO(selezionato.XINGRID, selezionato.YINGRID, 12)
                    F_13_OK = .CONTROLLO_SPAZIO_LIBERO(selezionato.XINGRID, selezionato.YINGRID, 13)
                    F_14_OK = .CONTROLLO_SPAZIO_LIBERO(selezionato.XINGRID, selezionato.YINGRID, 14)
                    ' True marks this as an edit of an existing table rather than a new one.
                    RaiseEvent INSERISCI_MODIFICA_PULSANTE(True, pulNew, F_01_OK, F_02_OK, F_03_OK, F_04_OK, F_05_OK, F_06_OK, F_07_OK, F_08_OK, F_09_OK, F_10_OK, F_11_OK, F_12_OK, F_13_OK, F_14_OK)
                End With
            Else

                Dim selezionato As MapComponent = CType(sender, MapComponent)
                Dim pulNew As PULSANTE
                pulNew.label1 = selezionato.LABEL1
                pulNew.label2 = selezionato.LABEL2
                pulNew.label3 = selezionato.LABEL3
                pulNew.label4 = selezionato.LABEL4
                pulNew.clockNumber = selezionato.CLOCKNUMBER
                pulNew.tipoTavolo = selezionato.TIPO_TAVOLO
                pulNew.postiOccupati = selezionato.POSTI_OCCUPATI
                pulNew.selezionato = selezionato.SELEZIONATO
                pulNew.statoTavolo = selezionato.STATO_TAVOLO
                pulNew.numeroConto = selezionato.NUMERO_CONTO
                pulNew.codiceCliente = selezionato.CODICE_CLIENTE
                pulNew.posX = selezionato.XINGRID
                pulNew.posY = selezionato.YINGRID

                ' Without multi-select, every other table is deselected first, leaving exactly one
                ' table selected.
                If Not SELEZIONE_MULTIPLA_TRG Then
                    Me.DESELEZIONA_TUTTO()
                End If
                ' Setting the flag stamps the selection time even if the table was already
                ' selected, which moves it to the end of GET_SELEZIONATI's order.
                selezionato.SELEZIONATO = True
                selezionato.Refresh()
                ' pulNew was filled before the selection changed, so its selezionato field shows
                ' the state before this click.
                RaiseEvent PULSANTE_CLICK(pulNew)

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Drives a table drag in programming mode. The first press-move records the table and the grab
    ''' offset and builds the occupancy matrix without that table. Every move then converts the
    ''' pointer to a target cell and clamps it so the footprint stays on the grid. Free space is
    ''' checked again only when the cell changes. The control itself stays where it is until
    ''' mouse-up.
    ''' </summary>
    Private Sub GESTIONEMOUSEPRESSMOVE(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Static, so the grab offset survives between calls; it is written once at the start of
        ' each drag.
        Static ZoomX As Integer = 0
        Static ZoomY As Integer = 0
        Try
            If _modalitaProgrammazione Then
                Dim spostato As MapComponent = CType(sender, MapComponent)
                If Not Me._SpostamentoRichiesto Then
                    Me._ControlloRichiedente = spostato
                    ' Offset of the grabbed cell inside the table, rounded down to whole cells and
                    ' negated. Grabbing at x = 47 in a table with 20-pixel cells gives -40, so the
                    ' table's top-left cell follows the pointer instead of the grabbed point.
                    ZoomX = -(Me.WMIN * (e.X \ Me.WMIN))
                    ZoomY = -(Me.HMIN * (e.Y \ Me.HMIN))
                    Me._SpostamentoRichiesto = True
                    Me.CARICA_MATRICE_CASELLE_OCCUPATE(spostato.XINGRID, spostato.YINGRID)
                End If

                ' The table has not moved yet, so Left plus e.X is the pointer position in panel
                ' pixels. For example, with Left 40, the pointer at e.X 67 and an offset of -40:
                ' (40 + 67 - 40) / 20 = 3.35, truncated to 3, so the target is cell 4, one to the
                ' right of cell 3.
                Dim posX As Integer = 1 + Fix((spostato.Left + e.X + ZoomX) / Me.WMIN)
                Dim posY As Integer = 1 + Fix((spostato.Top + e.Y + ZoomY) / Me.HMIN)
                ' A pointer left of or above the panel is pinned to the first column or row.
                If posX < 1 Then posX = 1
                If posY < 1 Then posY = 1

                ' The upper clamps keep the last covered cell on the grid. A 4-cell-wide shape on
                ' 44 columns may start at most at column 41, covering columns 41 to 44.
                Select Case (spostato.TIPO_TAVOLO)
                    Case 1, 2 '8 Posti
                        If posX > Me.XPulsanti - 3 Then posX = Me.XPulsanti - 3
                        If posY > Me.YPulsanti - 3 Then posY = Me.YPulsanti - 3
                    Case 3, 4 '12 Posti
                        If posX > Me.XPulsanti - 5 Then posX = Me.XPulsanti - 5
                        If posY > Me.YPulsanti - 3 Then posY = Me.YPulsanti - 3
                    Case 5, 6 '12 Posti
                        If posX > Me.XPulsanti - 3 Then posX = Me.XPulsanti - 3
                        If posY > Me.YPulsanti - 5 Then posY = Me.YPulsanti - 5
                    Case 7, 8 '16 Posti
                        If posX > Me.XPulsanti - 5 Then posX = Me.XPulsanti - 5
                        If posY > Me.YPulsanti - 5 Then posY = Me.YPulsanti - 5
                    Case 9, 10 '16 Posti
                        If posX > Me.XPulsanti - 7 Then posX = Me.XPulsanti - 7
                        If posY > Me.YPulsanti - 3 Then posY = Me.YPulsanti - 3
                    Case 11, 12 '16 Posti
                        If posX > Me.XPulsanti - 3 Then posX = Me.XPulsanti - 3
                        If posY > Me.YPulsanti - 7 Then posY = Me.YPulsanti - 7
                    Case 13, 14 '20 Posti
                        If posX > Me.XPulsanti - 7 Then posX = Me.XPulsanti - 7
                        If posY > Me.YPulsanti - 7 Then posY = Me.YPulsanti - 7
                End Select

                ' Free space is checked and the panel repainted only when the target cell changes,
                ' not on every pixel of movement.
                If Me._PosXRichiesta <> posX Or Me._PosYRichiesta <> posY Then
                    ' The check uses the matrix built when this drag began.
                    Me._SpostamentoPossibile = Me.CONTROLLO_SPAZIO_LIBERO(posX, posY, CByte(spostato.TIPO_TAVOLO))
                    Me._PosXRichiesta = posX
                    Me._PosYRichiesta = posY
                    Me.Refresh()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Ends a table drag in programming mode. A move is committed only if a drag is in progress and
    ''' the last target was free. The grid position, pixel location and background crop are then
    ''' updated, and PULSANTE_SPOSTATO is raised with the old cell. Drag state is reset in either
    ''' case, and the repaint removes the highlight.
    ''' </summary>
    Private Sub GESTIONEMOUSEUP(ByVal sender As Object, ByVal e As MouseEventArgs)
        Try
            If _modalitaProgrammazione Then
                If Me._SpostamentoRichiesto And Me._SpostamentoPossibile Then
                    ' The old cell is read before XINGRID and YINGRID are overwritten.
                    Dim oldX As Byte = CByte(Me._ControlloRichiedente.XINGRID)
                    Dim oldY As Byte = CByte(Me._ControlloRichiedente.YINGRID)
                    With Me._ControlloRichiedente
                        .XINGRID = Me._PosXRichiesta
                        .YINGRID = Me._PosYRichiesta
                        ' The pixel location follows the same cell-to-pixel rule as PULSANTI_ADD.
                        .Location = New Point(Me.WMIN * (Me._PosXRichiesta - 1), Me.HMIN * (Me._PosYRichiesta - 1))
                        ' A moved table needs a new crop, or it would keep showing the map from
                        ' its previous place.
                        .SfondoContainer = Me.CopyBitmap(CType(Me._sfondoTouchResize, Bitmap), New Rectangle(.Left, .Top, .Width, .Height))
                    End With

                    Dim newPulsante As PULSANTE
                    newPulsante.label1 = Me._ControlloRichiedente.LABEL1
                    newPulsante.label2 = Me._ControlloRichiedente.LABEL2
                    newPulsante.label3 = Me._ControlloRichiedente.LABEL3
                    newPulsante.label4 = Me._ControlloRichiedente.LABEL4
                    newPulsante.clockNumber = Me._ControlloRichiedente.CLOCKNUMBER
                    newPulsante.tipoTavolo = Me._ControlloRichiedente.TIPO_TAVOLO
                    newPulsante.postiOccupati = Me._ControlloRichiedente.POSTI_OCCUPATI
                    newPulsante.selezionato = Me._ControlloRichiedente.SELEZIONATO
                    newPulsante.statoTavolo = Me._ControlloRichiedente.STATO_TAVOLO
                    newPulsante.numeroConto = Me._ControlloRichiedente.NUMERO_CONTO
                    newPulsante.codiceCliente = Me._ControlloRichiedente.CODICE_CLIENTE
                    newPulsante.posX = Me._ControlloRichiedente.XINGRID
                    newPulsante.posY = Me._ControlloRichiedente.YINGRID
                    RaiseEvent PULSANTE_SPOSTATO(newPulsante, oldX, oldY)
                End If
                ' The reset makes the next drag start clean and check its first target cell.
                Me._SpostamentoRichiesto = False
                Me._SpostamentoPossibile = False
                Me._ControlloRichiedente = Nothing
                Me._PosXRichiesta = 0
                Me._PosYRichiesta = 0
                Me.Refresh()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the occupancy matrix from the current tables. It clears every cell, then marks each
    ''' table's footprint from its top-left cell, skipping any table at (exceptX, exceptY). Passing
    ''' (0,0) skips none, because grid positions start at 1. Example: a shape 3 table at (10,5)
    ''' marks columns 10 to 15 and rows 5 to 8.
    ''' </summary>
    Private Sub CARICA_MATRICE_CASELLE_OCCUPATE(ByVal exceptX As Integer, ByVal exceptY As Integer)
        Try
            Dim W, H As Integer
            ' The loop bounds include index 0 and the upper limits, matching the array
            ' declaration.
            For W = 0 To XPulsanti
                For H = 0 To YPulsanti
                    Me._caselleOccupate(W, H) = False
                Next
            Next

            Dim myControl As Control
            With Me
                For Each myControl In .Controls
                    If myControl.GetType().Name = "MapComponent" Then
                        With DirectCast(myControl, MapComponent)
                            ' Exclusion is by position, so the table being edited or dragged never
                            ' collides with its own old footprint.
                            If (.XINGRID = exceptX And .YINGRID = exceptY) Then
                                'E' Il tavolo riceiclto
                                Continue For
                            Else
                                ' Each case marks a width-by-height block from the top-left cell,
                                ' matching the pixel sizes set in PULSANTI_ADD. Codes outside 1 to
                                ' 14 mark nothing.
                                Select Case (.TIPO_TAVOLO)
                                    ' 4 columns by 4 rows.
                                    Case 1, 2 '8 Posti
                                        Me._caselleOccupate(.XINGRID, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 3) = True
                                    ' 6 columns by 4 rows.
                                    Case 3, 4 '12 Posti
                                        Me._caselleOccupate(.XINGRID, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID + 3) = True
                                    ' 4 columns by 6 rows.
                                    Case 5, 6 '12 Posti
                                        Me._caselleOccupate(.XINGRID, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 5) = True
                                    ' 6 columns by 6 rows.
                                    Case 7, 8 '16 Posti
                                        Me._caselleOccupate(.XINGRID, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID + 5) = True
                                    ' 8 columns by 4 rows.
                                    Case 9, 10 '16 Posti
                                        Me._caselleOccupate(.XINGRID, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 6, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 6, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 6, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 6, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 7, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 7, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 7, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 7, .YINGRID + 3) = True
                                    ' 4 columns by 8 rows.
                                    Case 11, 12 '16 Posti
                                        Me._caselleOccupate(.XINGRID, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 6) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 7) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 6) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 7) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 6) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 7) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 6) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 7) = True
                                    ' 8 columns by 8 rows.
                                    Case 13, 14 '20 Posti
                                        Me._caselleOccupate(.XINGRID, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 6) = True
                                        Me._caselleOccupate(.XINGRID, .YINGRID + 7) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 6) = True
                                        Me._caselleOccupate(.XINGRID + 1, .YINGRID + 7) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 6) = True
                                        Me._caselleOccupate(.XINGRID + 2, .YINGRID + 7) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 6) = True
                                        Me._caselleOccupate(.XINGRID + 3, .YINGRID + 7) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID + 6) = True
                                        Me._caselleOccupate(.XINGRID + 4, .YINGRID + 7) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID + 6) = True
                                        Me._caselleOccupate(.XINGRID + 5, .YINGRID + 7) = True
                                        Me._caselleOccupate(.XINGRID + 6, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 6, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 6, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 6, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 6, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID + 6, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID + 6, .YINGRID + 6) = True
                                        Me._caselleOccupate(.XINGRID + 6, .YINGRID + 7) = True
                                        Me._caselleOccupate(.XINGRID + 7, .YINGRID) = True
                                        Me._caselleOccupate(.XINGRID + 7, .YINGRID + 1) = True
                                        Me._caselleOccupate(.XINGRID + 7, .YINGRID + 2) = True
                                        Me._caselleOccupate(.XINGRID + 7, .YINGRID + 3) = True
                                        Me._caselleOccupate(.XINGRID + 7, .YINGRID + 4) = True
                                        Me._caselleOccupate(.XINGRID + 7, .YINGRID + 5) = True
                                        Me._caselleOccupate(.XINGRID + 7, .YINGRID + 6) = True
                                        Me._caselleOccupate(.XINGRID + 7, .YINGRID + 7) = True
                                End Select
                            End If
                        End With
                    End If
                Next
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when a table of shape newForma, with its top-left cell at (newX, newY), stays
    ''' on the grid and covers only cells the matrix marks as free. Off-grid positions, zero or
    ''' negative coordinates and unknown shapes return False. The matrix must be rebuilt just before
    ''' the call, with the table in question excluded.
    ''' </summary>
    Private Function CONTROLLO_SPAZIO_LIBERO(ByVal newX As Integer, ByVal newY As Integer, ByVal newForma As Byte) As Boolean
        Try
            ' r means that some cell is occupied. Starting it at True makes every path that never
            ' computes it end as not free.
            Dim r As Boolean = True
            If (newX > 0) And (newY > 0) Then
                Select Case (newForma)
                    Case 1, 2 '8 Posti
                        ' Exit Function returns the function's default value, False, so an
                        ' off-grid placement is reported as not free. For example, shape 1 at
                        ' column 42 would need columns 42 to 45, one more than the 44 that exist.
                        If (newX > Me.XPulsanti - 3) Or (newY > Me.YPulsanti - 3) Then
                            Exit Function
                        Else
                            ' Or evaluates all sixteen cells of the 4 by 4 block, and any occupied
                            ' cell makes r True.
                            r = Me._caselleOccupate(newX, newY) Or Me._caselleOccupate(newX, newY + 1) Or Me._caselleOccupate(newX, newY + 2) Or Me._caselleOccupate(newX, newY + 3) Or _
                                Me._caselleOccupate(newX + 1, newY) Or Me._caselleOccupate(newX + 1, newY + 1) Or Me._caselleOccupate(newX + 1, newY + 2) Or Me._caselleOccupate(newX + 1, newY + 3) Or _
                                Me._caselleOccupate(newX + 2, newY) Or Me._caselleOccupate(newX + 2, newY + 1) Or Me._caselleOccupate(newX + 2, newY + 2) Or Me._caselleOccupate(newX + 2, newY + 3) Or _
                                Me._caselleOccupate(newX + 3, newY) Or Me._caselleOccupate(newX + 3, newY + 1) Or Me._caselleOccupate(newX + 3, newY + 2) Or Me._caselleOccupate(newX + 3, newY + 3)
                        End If
                    ' 6 by 4 block: the start column is at most 39 and the start row at most 19.
                    Case 3, 4 '12 Posti
                        If (newX > Me.XPulsanti - 5) Or (newY > Me.YPulsanti - 3) Then
                            Exit Function
                        Else
                            r = Me._caselleOccupate(newX, newY) Or Me._caselleOccupate(newX, newY + 1) Or Me._caselleOccupate(newX, newY + 2) Or Me._caselleOccupate(newX, newY + 3) Or _
                                Me._caselleOccupate(newX + 1, newY) Or Me._caselleOccupate(newX + 1, newY + 1) Or Me._caselleOccupate(newX + 1, newY + 2) Or Me._caselleOccupate(newX + 1, newY + 3) Or _
                                Me._caselleOccupate(newX + 2, newY) Or Me._caselleOccupate(newX + 2, newY + 1) Or Me._caselleOccupate(newX + 2, newY + 2) Or Me._caselleOccupate(newX + 2, newY + 3) Or _
                                Me._caselleOccupate(newX + 3, newY) Or Me._caselleOccupate(newX + 3, newY + 1) Or Me._caselleOccupate(newX + 3, newY + 2) Or Me._caselleOccupate(newX + 3, newY + 3) Or _
                                Me._caselleOccupate(newX + 4, newY) Or Me._caselleOccupate(newX + 4, newY + 1) Or Me._caselleOccupate(newX + 4, newY + 2) Or Me._caselleOccupate(newX + 4, newY + 3) Or _
                                Me._caselleOccupate(newX + 5, newY) Or Me._caselleOccupate(newX + 5, newY + 1) Or Me._caselleOccupate(newX + 5, newY + 2) Or Me._caselleOccupate(newX + 5, newY + 3)
                        End If
                    ' 4 by 6 block: the start column is at most 41 and the start row at most 17.
                    Case 5, 6 '12 Posti
                        If (newX > Me.XPulsanti - 3) Or (newY > Me.YPulsanti - 5) Then
                            Exit Function
                        Else
                            r = Me._caselleOccupate(newX, newY) Or Me._caselleOccupate(newX, newY + 1) Or Me._caselleOccupate(newX, newY + 2) Or Me._caselleOccupate(newX, newY + 3) Or Me._caselleOccupate(newX, newY + 4) Or Me._caselleOccupate(newX, newY + 5) Or _
                                Me._caselleOccupate(newX + 1, newY) Or Me._caselleOccupate(newX + 1, newY + 1) Or Me._caselleOccupate(newX + 1, newY + 2) Or Me._caselleOccupate(newX + 1, newY + 3) Or Me._caselleOccupate(newX + 1, newY + 4) Or Me._caselleOccupate(newX + 1, newY + 5) Or _
                                Me._caselleOccupate(newX + 2, newY) Or Me._caselleOccupate(newX + 2, newY + 1) Or Me._caselleOccupate(newX + 2, newY + 2) Or Me._caselleOccupate(newX + 2, newY + 3) Or Me._caselleOccupate(newX + 2, newY + 4) Or Me._caselleOccupate(newX + 2, newY + 5) Or _
                                Me._caselleOccupate(newX + 3, newY) Or Me._caselleOccupate(newX + 3, newY + 1) Or Me._caselleOccupate(newX + 3, newY + 2) Or Me._caselleOccupate(newX + 3, newY + 3) Or Me._caselleOccupate(newX + 3, newY + 4) Or Me._caselleOccupate(newX + 3, newY + 5)
                        End If
                    ' 6 by 6 block: the start column is at most 39 and the start row at most 17.
                    Case 7, 8 '16 Posti
                        If (newX > Me.XPulsanti - 5) Or (newY > Me.YPulsanti - 5) Then
                            Exit Function
                        Else
                            r = Me._caselleOccupate(newX, newY) Or Me._caselleOccupate(newX, newY + 1) Or Me._caselleOccupate(newX, newY + 2) Or Me._caselleOccupate(newX, newY + 3) Or Me._caselleOccupate(newX, newY + 4) Or Me._caselleOccupate(newX, newY + 5) Or _
                                Me._caselleOccupate(newX + 1, newY) Or Me._caselleOccupate(newX + 1, newY + 1) Or Me._caselleOccupate(newX + 1, newY + 2) Or Me._caselleOccupate(newX + 1, newY + 3) Or Me._caselleOccupate(newX + 1, newY + 4) Or Me._caselleOccupate(newX + 1, newY + 5) Or _
                                Me._caselleOccupate(newX + 2, newY) Or Me._caselleOccupate(newX + 2, newY + 1) Or Me._caselleOccupate(newX + 2, newY + 2) Or Me._caselleOccupate(newX + 2, newY + 3) Or Me._caselleOccupate(newX + 2, newY + 4) Or Me._caselleOccupate(newX + 2, newY + 5) Or _
                                Me._caselleOccupate(newX + 3, newY) Or Me._caselleOccupate(newX + 3, newY + 1) Or Me._caselleOccupate(newX + 3, newY + 2) Or Me._caselleOccupate(newX + 3, newY + 3) Or Me._caselleOccupate(newX + 3, newY + 4) Or Me._caselleOccupate(newX + 3, newY + 5) Or _
                                Me._caselleOccupate(newX + 4, newY) Or Me._caselleOccupate(newX + 4, newY + 1) Or Me._caselleOccupate(newX + 4, newY + 2) Or Me._caselleOccupate(newX + 4, newY + 3) Or Me._caselleOccupate(newX + 4, newY + 4) Or Me._caselleOccupate(newX + 4, newY + 5) Or _
                                Me._caselleOccupate(newX + 5, newY) Or Me._caselleOccupate(newX + 5, newY + 1) Or Me._caselleOccupate(newX + 5, newY + 2) Or Me._caselleOccupate(newX + 5, newY + 3) Or Me._caselleOccupate(newX + 5, newY + 4) Or Me._caselleOccupate(newX + 5, newY + 5)
                        End If
                    ' 8 by 4 block: the start column is at most 37 and the start row at most 19.
                    Case 9, 10 '16 Posti
                        If (newX > Me.XPulsanti - 7) Or (newY > Me.YPulsanti - 3) Then
                            Exit Function
                        Else
                            r = Me._caselleOccupate(newX, newY) Or Me._caselleOccupate(newX, newY + 1) Or Me._caselleOccupate(newX, newY + 2) Or Me._caselleOccupate(newX, newY + 3) Or _
                                Me._caselleOccupate(newX + 1, newY) Or Me._caselleOccupate(newX + 1, newY + 1) Or Me._caselleOccupate(newX + 1, newY + 2) Or Me._caselleOccupate(newX + 1, newY + 3) Or _
                                Me._caselleOccupate(newX + 2, newY) Or Me._caselleOccupate(newX + 2, newY + 1) Or Me._caselleOccupate(newX + 2, newY + 2) Or Me._caselleOccupate(newX + 2, newY + 3) Or _
                                Me._caselleOccupate(newX + 3, newY) Or Me._caselleOccupate(newX + 3, newY + 1) Or Me._caselleOccupate(newX + 3, newY + 2) Or Me._caselleOccupate(newX + 3, newY + 3) Or _
                                Me._caselleOccupate(newX + 4, newY) Or Me._caselleOccupate(newX + 4, newY + 1) Or Me._caselleOccupate(newX + 4, newY + 2) Or Me._caselleOccupate(newX + 4, newY + 3) Or _
                                Me._caselleOccupate(newX + 5, newY) Or Me._caselleOccupate(newX + 5, newY + 1) Or Me._caselleOccupate(newX + 5, newY + 2) Or Me._caselleOccupate(newX + 5, newY + 3) Or _
                                Me._caselleOccupate(newX + 6, newY) Or Me._caselleOccupate(newX + 6, newY + 1) Or Me._caselleOccupate(newX + 6, newY + 2) Or Me._caselleOccupate(newX + 6, newY + 3) Or _
                                Me._caselleOccupate(newX + 7, newY) Or Me._caselleOccupate(newX + 7, newY + 1) Or Me._caselleOccupate(newX + 7, newY + 2) Or Me._caselleOccupate(newX + 7, newY + 3)
                        End If
                    ' 4 by 8 block: the start column is at most 41 and the start row at most 15.
                    Case 11, 12 '16 Posti
                        If (newX > Me.XPulsanti - 3) Or (newY > Me.YPulsanti - 7) Then
                            Exit Function
                        Else
                            r = Me._caselleOccupate(newX, newY) Or Me._caselleOccupate(newX, newY + 1) Or Me._caselleOccupate(newX, newY + 2) Or Me._caselleOccupate(newX, newY + 3) Or Me._caselleOccupate(newX, newY + 4) Or Me._caselleOccupate(newX, newY + 5) Or Me._caselleOccupate(newX, newY + 6) Or Me._caselleOccupate(newX, newY + 7) Or _
                                Me._caselleOccupate(newX + 1, newY) Or Me._caselleOccupate(newX + 1, newY + 1) Or Me._caselleOccupate(newX + 1, newY + 2) Or Me._caselleOccupate(newX + 1, newY + 3) Or Me._caselleOccupate(newX + 1, newY + 4) Or Me._caselleOccupate(newX + 1, newY + 5) Or Me._caselleOccupate(newX + 1, newY + 6) Or Me._caselleOccupate(newX + 1, newY + 7) Or _
                                Me._caselleOccupate(newX + 2, newY) Or Me._caselleOccupate(newX + 2, newY + 1) Or Me._caselleOccupate(newX + 2, newY + 2) Or Me._caselleOccupate(newX + 2, newY + 3) Or Me._caselleOccupate(newX + 2, newY + 4) Or Me._caselleOccupate(newX + 2, newY + 5) Or Me._caselleOccupate(newX + 2, newY + 6) Or Me._caselleOccupate(newX + 2, newY + 7) Or _
                                Me._caselleOccupate(newX + 3, newY) Or Me._caselleOccupate(newX + 3, newY + 1) Or Me._caselleOccupate(newX + 3, newY + 2) Or Me._caselleOccupate(newX + 3, newY + 3) Or Me._caselleOccupate(newX + 3, newY + 4) Or Me._caselleOccupate(newX + 3, newY + 5) Or Me._caselleOccupate(newX + 3, newY + 6) Or Me._caselleOccupate(newX + 3, newY + 7)
                        End If
                    Case 13, 14 '20 Posti
                        ' 8 by 8 block with the bound test written the other way round: column at
                        ' most 37, row at most 15. When the test fails, r stays True and the
                        ' result is still False.
                        If ((newX <= Me.XPulsanti - 7) And (newY <= Me.YPulsanti - 7)) Then
                            r = Me._caselleOccupate(newX, newY) Or Me._caselleOccupate(newX, newY + 1) Or Me._caselleOccupate(newX, newY + 2) Or Me._caselleOccupate(newX, newY + 3) Or Me._caselleOccupate(newX, newY + 4) Or Me._caselleOccupate(newX, newY + 5) Or Me._caselleOccupate(newX, newY + 6) Or Me._caselleOccupate(newX, newY + 7) Or _
                                Me._caselleOccupate(newX + 1, newY) Or Me._caselleOccupate(newX + 1, newY + 1) Or Me._caselleOccupate(newX + 1, newY + 2) Or Me._caselleOccupate(newX + 1, newY + 3) Or Me._caselleOccupate(newX + 1, newY + 4) Or Me._caselleOccupate(newX + 1, newY + 5) Or Me._caselleOccupate(newX + 1, newY + 6) Or Me._caselleOccupate(newX + 1, newY + 7) Or _
                                Me._caselleOccupate(newX + 2, newY) Or Me._caselleOccupate(newX + 2, newY + 1) Or Me._caselleOccupate(newX + 2, newY + 2) Or Me._caselleOccupate(newX + 2, newY + 3) Or Me._caselleOccupate(newX + 2, newY + 4) Or Me._caselleOccupate(newX + 2, newY + 5) Or Me._caselleOccupate(newX + 2, newY + 6) Or Me._caselleOccupate(newX + 2, newY + 7) Or _
                                Me._caselleOccupate(newX + 3, newY) Or Me._caselleOccupate(newX + 3, newY + 1) Or Me._caselleOccupate(newX + 3, newY + 2) Or Me._caselleOccupate(newX + 3, newY + 3) Or Me._caselleOccupate(newX + 3, newY + 4) Or Me._caselleOccupate(newX + 3, newY + 5) Or Me._caselleOccupate(newX + 3, newY + 6) Or Me._caselleOccupate(newX + 3, newY + 7) Or _
                                Me._caselleOccupate(newX + 4, newY) Or Me._caselleOccupate(newX + 4, newY + 1) Or Me._caselleOccupate(newX + 4, newY + 2) Or Me._caselleOccupate(newX + 4, newY + 3) Or Me._caselleOccupate(newX + 4, newY + 4) Or Me._caselleOccupate(newX + 4, newY + 5) Or Me._caselleOccupate(newX + 4, newY + 6) Or Me._caselleOccupate(newX + 4, newY + 7) Or _
                                Me._caselleOccupate(newX + 5, newY) Or Me._caselleOccupate(newX + 5, newY + 1) Or Me._caselleOccupate(newX + 5, newY + 2) Or Me._caselleOccupate(newX + 5, newY + 3) Or Me._caselleOccupate(newX + 5, newY + 4) Or Me._caselleOccupate(newX + 5, newY + 5) Or Me._caselleOccupate(newX + 5, newY + 6) Or Me._caselleOccupate(newX + 5, newY + 7) Or _
                                Me._caselleOccupate(newX + 6, newY) Or Me._caselleOccupate(newX + 6, newY + 1) Or Me._caselleOccupate(newX + 6, newY + 2) Or Me._caselleOccupate(newX + 6, newY + 3) Or Me._caselleOccupate(newX + 6, newY + 4) Or Me._caselleOccupate(newX + 6, newY + 5) Or Me._caselleOccupate(newX + 6, newY + 6) Or Me._caselleOccupate(newX + 6, newY + 7) Or _
                                Me._caselleOccupate(newX + 7, newY) Or Me._caselleOccupate(newX + 7, newY + 1) Or Me._caselleOccupate(newX + 7, newY + 2) Or Me._caselleOccupate(newX + 7, newY + 3) Or Me._caselleOccupate(newX + 7, newY + 4) Or Me._caselleOccupate(newX + 7, newY + 5) Or Me._caselleOccupate(newX + 7, newY + 6) Or Me._caselleOccupate(newX + 7, newY + 7)
                        End If
                End Select
            End If
            ' Inverts occupied into free.
            Return Not r
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Handles a click on empty panel area. In programming mode it proposes a new shape 1 table at
    ''' the hovered cell, with empty labels and account -1, and raises INSERISCI_MODIFICA_PULSANTE
    ''' with False and the fit of all 14 shapes there, tested against every table. In operating mode
    ''' it clears the selection.
    ''' </summary>
    Private Sub PANEL_GESTIONECLICK(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Try
            ' A press that moved with the button down counts as a scroll gesture, not a click. The
            ' flag is only cleared in the MouseUp handler, which WinForms raises after Click.
            If Me._PANEL_SpostamentoRichiesto Then Exit Sub
            If Me._modalitaProgrammazione Then
                Dim newP As New PULSANTE
                newP.label1 = ""
                newP.label2 = ""
                newP.label3 = ""
                newP.label4 = ""
                newP.clockNumber = 0
                newP.tipoTavolo = 1
                newP.postiOccupati = 0
                newP.selezionato = False
                newP.statoTavolo = 0
                newP.numeroConto = -1
                newP.codiceCliente = ""
                ' The cell comes from the last mouse move over the panel, which is where the
                ' pointer was when the click happened.
                newP.posX = Me._PANEL_CASELLAX
                newP.posY = Me._PANEL_CASELLAY
                With Me
                    ' (0,0) matches no table position, so no table is excluded.
                    .CARICA_MATRICE_CASELLE_OCCUPATE(0, 0)
                    Dim F_01_OK, F_02_OK, F_03_OK, F_04_OK, F_05_OK, F_06_OK, F_07_OK, F_08_OK, F_09_OK, F_10_OK, F_11_OK, F_12_OK, F_13_OK, F_14_OK As Boolean
                    F_01_OK = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 1)
                    F_02_OK = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 2)
                    F_03_OK = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 3)
                    F_04_OK = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 4)
                    F_05_OK = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 5)
                    F_06_OK = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 6)
                    F_07_OK = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 7)
                    F_08_OK = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 8)
                    F_09_OK = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 9)
                    F_10_OK = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 10)
                    F_11_OK = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 11)
                    F_12_OK = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 12)
                    F_13_OK = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 13)
                    F_14_OK = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 14)
                    RaiseEvent INSERISCI_MODIFICA_PULSANTE(False, newP, F_01_OK, F_02_OK, F_03_OK, F_04_OK, F_05_OK, F_06_OK, F_07_OK, F_08_OK, F_09_OK, F_10_OK, F_11_OK, F_12_OK, F_13_OK, F_14_OK)
                End With
            Else
                Me.DESELEZIONA_TUTTO()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Turns on the hover-cell highlight; the next mouse move repaints it.
    ''' </summary>
    Private Sub PanelTouch_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        Me._PANEL_MOUSEISIN = True
    End Sub
    Private Sub PanelTouch_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Me._PANEL_MOUSEISIN = False
        ' Repaints at once so the highlight vanishes as soon as the pointer leaves.
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Starts a possible gesture. The following mouse moves decide whether it is a drag.
    ''' </summary>
    Private Sub PANEL_GESTIONEMOUSEDOWN(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Try
            Me._PANEL_MOUSEISDOWN = True
            Me._PANEL_SpostamentoRichiesto = False
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' With the button down, the first move records the start point and marks a drag, and later
    ''' moves update the end point. Every move, pressed or not, recomputes the hovered cell and
    ''' repaints the whole panel.
    ''' </summary>
    Private Sub PANEL_GESTIONEMOUSEMOVE(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Try
            If Me._PANEL_MOUSEISDOWN Then
                If Not Me._PANEL_SpostamentoRichiesto Then
                    Me._PANEL_SpostamentoRichiesto = True
                    Me._PANEL_MOUSESTART_X = e.X
                    Me._PANEL_MOUSESTART_Y = e.Y
                End If
                Me._PANEL_MOUSEEND_X = e.X
                Me._PANEL_MOUSEEND_Y = e.Y
            End If

            ' Pixel to 1-based cell: x = 45 with 20-pixel cells gives 1 + Fix(2.25) = 3.
            Dim posX As Integer = 1 + CInt(Fix(e.X / WMIN))
            Dim posY As Integer = 1 + CInt(Fix(e.Y / HMIN))
            Me._PANEL_CASELLAX = posX
            Me._PANEL_CASELLAY = posY
            Me.Refresh()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' In operating mode, turns a completed drag into a MAGIC_SCROLL. The gesture state is always
    ''' cleared afterwards.
    ''' </summary>
    Private Sub PANEL_GESTIONEMOUSEUP(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Try
            If Me._PANEL_SpostamentoRichiesto And Not Me._modalitaProgrammazione Then
                ' Counts whole cells moved, truncated toward zero, so a drag shorter than one cell
                ' in both directions raises nothing. For example, a drag from x 100 to x 60 with
                ' 20-pixel cells gives -2, which is direction 0.
                Dim deltaX As Integer = CInt(Fix((Me._PANEL_MOUSEEND_X - Me._PANEL_MOUSESTART_X) / WMIN))
                Dim deltaY As Integer = CInt(Fix((Me._PANEL_MOUSEEND_Y - Me._PANEL_MOUSESTART_Y) / HMIN))
                ' Horizontal wins: a drag of -1 cell across and +3 cells down reports 0.
                If (deltaX <= -1) Then
                    RaiseEvent MAGIC_SCROLL(0)
                ElseIf (deltaX >= 1) Then
                    RaiseEvent MAGIC_SCROLL(1)
                ElseIf (deltaY <= -1) Then
                    RaiseEvent MAGIC_SCROLL(2)
                ElseIf (deltaY >= 1) Then
                    RaiseEvent MAGIC_SCROLL(3)
                End If
            End If
            With Me
                ._PANEL_MOUSEISDOWN = False
                ._PANEL_SpostamentoRichiesto = False
                ._PANEL_MOUSESTART_X = 0
                ._PANEL_MOUSESTART_Y = 0
                ._PANEL_MOUSEEND_X = 0
                ._PANEL_MOUSEEND_Y = 0
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' One table on the map. This PictureBox paints a crop of the map, the seats, the table body,
    ''' clock icons, labels and a selection border from its own properties, and forwards
    ''' press-and-move to the panel as MousePressMove. It stores its grid position in XINGRID and
    ''' YINGRID, while MapTouch sets its pixel location and size.
    ''' </summary>
    Public Class MapComponent
        Inherits PictureBox

        '############################################################################################################################
        ' CLASSE RELATIVA AL TAVOLO
        '############################################################################################################################
        Private Enum StatiMouse
            ' #################################################
            ' Costanti che puo' assumere lo stato corrernte mouse
            ' #################################################
            NORMAL = 0
            MOUSEHOVER = 1
            MOUSECLICK = 2
            [DISABLE] = 3
        End Enum

        Private _statoCorrente As StatiMouse = StatiMouse.NORMAL
        ''' <summary>
        ''' _mouseISIN and _mouseISDOWN are set by the enter, leave, down and up overrides.
        ''' _mouseISDOWN also gates MousePressMove.
        ''' </summary>
        Private _mouseISIN As Boolean = False
        Private _mouseISDOWN As Boolean = False

        ''' <summary>
        ''' Raised for each mouse move while the button is held down on this table, with coordinates
        ''' relative to this control.
        ''' </summary>
        Public Event MousePressMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ''' <summary>
        ''' Crop of the panel's stretched background under this control. It is painted first so the
        ''' table appears to sit on the map.
        ''' </summary>
        Private _sfondoContainer As Image = Nothing
        Private _img_TAVOLO_NEUTRO As Image = Nothing 'Texture 
        Private _img_TAVOLO_BLU As Image = Nothing 'Texture 
        Private _img_TAVOLO_GIALLO As Image = Nothing 'Texture 
        Private _img_TAVOLO_ROSSO As Image = Nothing 'Texture 
        Private _img_TAVOLO_VERDE As Image = Nothing 'Texture 
        Private _img_TAVOLO_VIOLA As Image = Nothing 'Texture 
        Private _img_SEDIA As Image = Nothing 'Texture 
        Private _img_CLOCK As Image = Nothing 'Texture 
        Private _tipoTavolo As Integer = 1
        Private _postiOccupati As Integer = 0
        Private _selezionato As Boolean = False
        ''' <summary>
        ''' Starts at construction time and is stamped again whenever SELEZIONATO is set to True.
        ''' </summary>
        Private _selezionatoData As DateTime = Now
        Private _statoTavolo As Integer = 0
        Private _xInGrid As Integer = 0
        Private _yInGrid As Integer = 0
        Private _numeroConto As Integer = 0
        Private _label1 As String = ""
        Private _label2 As String = ""
        Private _label3 As String = ""
        Private _label4 As String = ""
        Private _clockNumber As Integer = 0
        Private _codiceCliente As String = ""

        ''' <summary>
        ''' Same double-buffered user painting as the panel, so repaints on hover and press do not
        ''' flicker.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Try
                Me.SetStyle(ControlStyles.UserPaint, True)
                Me.SetStyle(ControlStyles.DoubleBuffer, True)
                Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
                Me.DoubleBuffered = True
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Each mouse override updates a flag and calls AGGIORNA, which repaints, before passing
        ''' the event on.
        ''' </summary>
        Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
            Try
                Me._mouseISIN = True
                Me.AGGIORNA()
                MyBase.OnMouseHover(e)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
            Try
                Me._mouseISIN = False
                Me.AGGIORNA()
                MyBase.OnMouseLeave(e)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
            Try
                Me._mouseISDOWN = True
                Me.AGGIORNA()
                MyBase.OnMouseDown(e)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
            Try
                Me._mouseISDOWN = False
                Me.AGGIORNA()
                MyBase.OnMouseUp(e)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Recomputes the state so that a disabled table drops back to normal.
        ''' </summary>
        Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
            Try
                Me.AGGIORNA()
                MyBase.OnEnabledChanged(e)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Forwards moves only while the button is down, so hovering never starts a drag.
        ''' </summary>
        Private Sub RichiestaSpostamento(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
            Try
                If Me._mouseISDOWN Then
                    RaiseEvent MousePressMove(sender, e)
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Repaints whenever MapTouch resizes the table, because the whole layout is computed from
        ''' the current size.
        ''' </summary>
        Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
            MyBase.OnResize(e)
            Me.Refresh()
        End Sub
        ''' <summary>
        ''' Derives the visual state, with pressed taking priority over hover and hover over normal;
        ''' a disabled control is normal. Then it repaints immediately.
        ''' </summary>
        Private Sub AGGIORNA()
            Try
                If Me.Enabled Then
                    If Me._mouseISDOWN Then
                        Me._statoCorrente = StatiMouse.MOUSECLICK
                    ElseIf Me._mouseISIN Then
                        Me._statoCorrente = StatiMouse.MOUSEHOVER
                    Else
                        Me._statoCorrente = StatiMouse.NORMAL
                    End If
                Else
                    Me._statoCorrente = StatiMouse.NORMAL
                End If
                Me.Refresh()
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Lays the table out on a unit grid of gridX by gridY over the control. Each map cell is
        ''' two units, so a 4-cell footprint is 8 units. Seats are 2-by-2 unit circles at listed
        ''' unit positions, and the body fills the rectangle inset one unit on each side. Odd shape
        ''' codes draw a rectangular body and even codes a round one. Any exception while painting
        ''' is swallowed, leaving whatever was already drawn.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
            Try

                ' Antialiasing smooths the ellipses of seats, round tables and label backgrounds.
                pe.Graphics.SmoothingMode = SmoothingMode.AntiAlias

                If Not (IsNothing(Me._sfondoContainer)) Then
                    ' The crop is drawn stretched to the control size; normally it already has
                    ' that size, because it was cut from the table's own bounds.
                    pe.Graphics.DrawImage(Me._sfondoContainer, 0, 0, Me.Width, Me.Height)
                End If

                ' Width and height minus one keep the right and bottom edges, including the
                ' selection border, inside the control.
                Dim H As Decimal = Me.Height - 1
                Dim W As Decimal = Me.Width - 1
                Dim X1, Y1 As Decimal
                Dim gridX, gridY As Integer
                Dim rotondo As Boolean = False
                ' posX and posY hold seat positions in grid units, not pixels.
                Dim posX(), posY() As Decimal 'I ferri
                gridX = 8
                gridY = 8
                rotondo = False
                posX = Nothing
                posY = Nothing

                Select Case (Me._tipoTavolo)
                    ' 8 by 8 units with one seat at the middle of each side: top, bottom, left and
                    ' right. A seat at unit 3 spans units 3 to 5, centred on the middle unit 4.
                    Case 1 '8 Posti
                        gridX = 8
                        gridY = 8
                        rotondo = False
                        ReDim posX(3)
                        ReDim posY(3)
                        posX(0) = 3 : posY(0) = 0
                        posX(1) = 3 : posY(1) = 6
                        posX(2) = 0 : posY(2) = 3
                        posX(3) = 6 : posY(3) = 3
                    Case 2 '8 Posti
                        gridX = 8
                        gridY = 8
                        rotondo = True
                        ReDim posX(3)
                        ReDim posY(3)
                        posX(0) = 3 : posY(0) = 0
                        posX(1) = 3 : posY(1) = 6
                        posX(2) = 0 : posY(2) = 3
                        posX(3) = 6 : posY(3) = 3
                    ' 12 by 8 units: two seats on the top and two on the bottom at units 3 and 7,
                    ' plus one at each end.
                    Case 3 '12 Posti
                        gridX = 12
                        gridY = 8
                        rotondo = False
                        ReDim posX(5)
                        ReDim posY(5)
                        posX(0) = 3 : posY(0) = 0
                        posX(1) = 3 : posY(1) = 6
                        posX(2) = 7 : posY(2) = 0
                        posX(3) = 7 : posY(3) = 6
                        posX(4) = 0 : posY(4) = 3
                        posX(5) = 10 : posY(5) = 3
                    Case 4 '12 Posti
                        gridX = 12
                        gridY = 8
                        rotondo = True
                        ReDim posX(5)
                        ReDim posY(5)
                        posX(0) = 3 : posY(0) = 0
                        posX(1) = 3 : posY(1) = 6
                        posX(2) = 7 : posY(2) = 0
                        posX(3) = 7 : posY(3) = 6
                        posX(4) = 0 : posY(4) = 3
                        posX(5) = 10 : posY(5) = 3
                    ' 8 by 12 units, the previous layout turned on its side: two seats on each
                    ' long side at rows 3 and 7, plus one at the top and one at the bottom.
                    Case 5 '12 Posti
                        gridX = 8
                        gridY = 12
                        rotondo = False
                        ReDim posX(5)
                        ReDim posY(5)
                        posX(0) = 0 : posY(0) = 3
                        posX(1) = 6 : posY(1) = 3
                        posX(2) = 0 : posY(2) = 7
                        posX(3) = 6 : posY(3) = 7
                        posX(4) = 3 : posY(4) = 0
                        posX(5) = 3 : posY(5) = 10
                    Case 6 '12 Posti
                        gridX = 8
                        gridY = 12
                        rotondo = True
                        ReDim posX(5)
                        ReDim posY(5)
                        posX(0) = 0 : posY(0) = 3
                        posX(1) = 6 : posY(1) = 3
                        posX(2) = 0 : posY(2) = 7
                        posX(3) = 6 : posY(3) = 7
                        posX(4) = 3 : posY(4) = 0
                        posX(5) = 3 : posY(5) = 10
                    ' 12 by 12 units with two seats on each side, at units 3 and 7.
                    Case 7 '16 Posti
                        gridX = 12
                        gridY = 12
                        rotondo = False
                        ReDim posX(7)
                        ReDim posY(7)
                        posX(0) = 3 : posY(0) = 0
                        posX(1) = 3 : posY(1) = 10
                        posX(2) = 7 : posY(2) = 0
                        posX(3) = 7 : posY(3) = 10
                        posX(4) = 0 : posY(4) = 3
                        posX(5) = 10 : posY(5) = 3
                        posX(6) = 0 : posY(6) = 7
                        posX(7) = 10 : posY(7) = 7
                    Case 8 '16 Posti
                        gridX = 12
                        gridY = 12
                        rotondo = True
                        ReDim posX(7)
                        ReDim posY(7)
                        posX(0) = 3 : posY(0) = 0
                        posX(1) = 3 : posY(1) = 10
                        posX(2) = 7 : posY(2) = 0
                        posX(3) = 7 : posY(3) = 10
                        posX(4) = 0 : posY(4) = 3
                        posX(5) = 10 : posY(5) = 3
                        posX(6) = 0 : posY(6) = 7
                        posX(7) = 10 : posY(7) = 7
                    ' 16 by 8 units: three seats on the top and three on the bottom at units 3, 7
                    ' and 11, plus one at each end.
                    Case 9 '16 Posti
                        gridX = 16
                        gridY = 8
                        rotondo = False
                        ReDim posX(7)
                        ReDim posY(7)
                        posX(0) = 3 : posY(0) = 0
                        posX(1) = 3 : posY(1) = 6
                        posX(2) = 7 : posY(2) = 0
                        posX(3) = 7 : posY(3) = 6
                        posX(4) = 11 : posY(4) = 0
                        posX(5) = 11 : posY(5) = 6
                        posX(6) = 0 : posY(6) = 3
                        posX(7) = 14 : posY(7) = 3
                    Case 10 '16 Posti
                        gridX = 16
                        gridY = 8
                        rotondo = True
                        ReDim posX(7)
                        ReDim posY(7)
                        posX(0) = 3 : posY(0) = 0
                        posX(1) = 3 : posY(1) = 6
                        posX(2) = 7 : posY(2) = 0
                        posX(3) = 7 : posY(3) = 6
                        posX(4) = 11 : posY(4) = 0
                        posX(5) = 11 : posY(5) = 6
                        posX(6) = 0 : posY(6) = 3
                        posX(7) = 14 : posY(7) = 3
                    ' 8 by 16 units: three seats down each long side at rows 3, 7 and 11, plus one
                    ' at the top and one at the bottom.
                    Case 11 '16 Posti
                        gridX = 8
                        gridY = 16
                        rotondo = False
                        ReDim posX(7)
                        ReDim posY(7)
                        posX(0) = 0 : posY(0) = 3
                        posX(1) = 6 : posY(1) = 3
                        posX(2) = 0 : posY(2) = 7
                        posX(3) = 6 : posY(3) = 7
                        posX(4) = 0 : posY(4) = 11
                        posX(5) = 6 : posY(5) = 11
                        posX(6) = 3 : posY(6) = 0
                        posX(7) = 3 : posY(7) = 14
                    Case 12 '16 Posti
                        gridX = 8
                        gridY = 16
                        rotondo = True
                        ReDim posX(7)
                        ReDim posY(7)
                        posX(0) = 0 : posY(0) = 3
                        posX(1) = 6 : posY(1) = 3
                        posX(2) = 0 : posY(2) = 7
                        posX(3) = 6 : posY(3) = 7
                        posX(4) = 0 : posY(4) = 11
                        posX(5) = 6 : posY(5) = 11
                        posX(6) = 3 : posY(6) = 0
                        posX(7) = 3 : posY(7) = 14
                    ' 16 by 16 units with three seats on each side, at units 3, 7 and 11.
                    Case 13 '20 Posti
                        gridX = 16
                        gridY = 16
                        rotondo = False
                        ReDim posX(11)
                        ReDim posY(11)
                        posX(0) = 0 : posY(0) = 3
                        posX(1) = 14 : posY(1) = 3
                        posX(2) = 0 : posY(2) = 7
                        posX(3) = 14 : posY(3) = 7
                        posX(4) = 0 : posY(4) = 11
                        posX(5) = 14 : posY(5) = 11
                        posX(6) = 3 : posY(6) = 0
                        posX(7) = 3 : posY(7) = 14
                        posX(8) = 7 : posY(8) = 0
                        posX(9) = 7 : posY(9) = 14
                        posX(10) = 11 : posY(10) = 0
                        posX(11) = 11 : posY(11) = 14
                    ' Round variant of the same twelve seats. The outer seats on each side are
                    ' moved inward by fractions of a unit, toward the circular body, while the
                    ' middle ones stay on the edges.
                    Case 14 '20 Posti
                        gridX = 16
                        gridY = 16
                        rotondo = True
                        ReDim posX(11)
                        ReDim posY(11)
                        posX(0) = 0.7 : posY(0) = 3.5
                        posX(1) = 13.3 : posY(1) = 3.5
                        posX(2) = 0 : posY(2) = 7
                        posX(3) = 14 : posY(3) = 7
                        posX(4) = 0.7 : posY(4) = 10.5
                        posX(5) = 13.3 : posY(5) = 10.5
                        posX(6) = 3.5 : posY(6) = 0.7
                        posX(7) = 3.5 : posY(7) = 13.3
                        posX(8) = 7 : posY(8) = 0
                        posX(9) = 7 : posY(9) = 14
                        posX(10) = 10.5 : posY(10) = 0.7
                        posX(11) = 10.5 : posY(11) = 13.3
                End Select

                '##########################################################################################
                ' Disegno delle singole sedie
                '##########################################################################################
                X1 = W / gridX
                ' Unit size in pixels: a control 81 pixels wide with gridX 8 gives X1 = 80 / 8 =
                ' 10, so a seat at unit 3 is drawn from x 30 with a 20-pixel diameter.
                Y1 = H / gridY
                Dim i As Integer
                For i = 0 To UBound(posX)
                    ' Seat i is shown as taken when postiOccupati exceeds i, so seats fill in list
                    ' order. A count of 0 leaves every seat free, and any count at or above the
                    ' seat total fills them all.
                    Me.DISEGNO_SEDIA(pe, X1, Y1, X1 * posX(i), Y1 * posY(i), Color.Peru, Color.OrangeRed, Color.Maroon, Me._img_SEDIA, (Me._postiOccupati > i))
                Next i

                '##########################################################################################
                ' Disegno del tavolo
                '##########################################################################################
                Select Case (Me._statoTavolo)
                    Case 0 '0=neutro / 1=blu / 2=giallo / 3=rosso / 4=verde / 5=viola
                        ' Each state passes its colour and its matching texture. When the texture
                        ' is set, the colour is not used for the body.
                        Me.DISEGNO_TAVOLO(pe, X1, Y1, gridX, gridY, Color.Peru, Color.Maroon, Me._img_TAVOLO_NEUTRO, rotondo)
                    Case 1
                        Me.DISEGNO_TAVOLO(pe, X1, Y1, gridX, gridY, Color.Blue, Color.Maroon, Me._img_TAVOLO_BLU, rotondo)
                    Case 2
                        Me.DISEGNO_TAVOLO(pe, X1, Y1, gridX, gridY, Color.Yellow, Color.Maroon, Me._img_TAVOLO_GIALLO, rotondo)
                    Case 3
                        Me.DISEGNO_TAVOLO(pe, X1, Y1, gridX, gridY, Color.Red, Color.Maroon, Me._img_TAVOLO_ROSSO, rotondo)
                    Case 4
                        Me.DISEGNO_TAVOLO(pe, X1, Y1, gridX, gridY, Color.Lime, Color.Maroon, Me._img_TAVOLO_VERDE, rotondo)
                    Case 5
                        Me.DISEGNO_TAVOLO(pe, X1, Y1, gridX, gridY, Color.Purple, Color.Maroon, Me._img_TAVOLO_VIOLA, rotondo)
                    ' Other state values draw no table body, only seats, clocks and labels.
                    Case Else
                End Select

                '##########################################################################################
                ' Disegna le lancetta
                '##########################################################################################
                If Not IsNothing(Me._img_CLOCK) Then
                    ' Up to three clock icons, 1.3 units square, placed at the top right and
                    ' stepping 1.5 units left for each further icon. Counts above 3 still draw
                    ' three.
                    Dim rettangolo As RectangleF
                    If (Me._clockNumber > 0) Then
                        rettangolo = New RectangleF(X1 * (gridX - 1.5), Y1 * 0.5, X1 * 1.3, Y1 * 1.3)
                        pe.Graphics.DrawImage(Me._img_CLOCK, rettangolo)
                    End If
                    If (Me._clockNumber > 1) Then
                        rettangolo = New RectangleF(X1 * (gridX - 3), Y1 * 0.5, X1 * 1.3, Y1 * 1.3)
                        pe.Graphics.DrawImage(Me._img_CLOCK, rettangolo)
                    End If
                    If (Me._clockNumber > 2) Then
                        rettangolo = New RectangleF(X1 * (gridX - 4.5), Y1 * 0.5, X1 * 1.3, Y1 * 1.3)
                        pe.Graphics.DrawImage(Me._img_CLOCK, rettangolo)
                    End If
                End If

                '##########################################################################################
                ' Disegno del Testo
                '##########################################################################################
                If Me._label1.Trim() <> "" Then
                    ' label1 goes in a 3 by 2 unit box at the top left, on a nearly opaque white
                    ' ellipse, in a bold 10-point font. The shrink loop stops once the size is no
                    ' longer above 8, so at most one step to 7.5.
                    Me.DISEGNA_TESTO(pe, _
                                    New RectangleF(X1 * 0.5, Y1 * 0.5, X1 * 3, Y1 * 2), _
                                    StringAlignment.Center, StringAlignment.Center, 4, Color.FromArgb(230, 255, 255, 255), Nothing, New Font("ArialNarrow", 10, FontStyle.Bold), Color.Black, False, Color.Black, True, 8, _
                                    Me._label1)
                End If
                If Me._label2.Trim() <> "" Then
                    ' label2 goes in a 5.6 by 2 unit box centred on the table, on a translucent
                    ' dark green ellipse, as white bold text starting at 20 points. With too
                    ' little room it shrinks 20, 15, 11.25, then 8.4375, because the size is
                    ' compared with the minimum of 11 before each reduction.
                    Me.DISEGNA_TESTO(pe, _
                                    New RectangleF(X1 * (gridX / 2 - 2.8), Y1 * (gridY / 2 - 1), X1 * 5.6, Y1 * 2), _
                                    StringAlignment.Center, StringAlignment.Center, 4, Color.FromArgb(150, 0, 50, 0), Nothing, New Font("Arial", 20, FontStyle.Bold), Color.White, False, Color.Black, True, 11, _
                                    Me._label2)
                End If
                If Me._label3.Trim() <> "" Then
                    ' label3 goes in a 7 by 1.9 unit band near the bottom, on a filled, nearly
                    ' opaque white rectangle, as black bold 12-point text.
                    Me.DISEGNA_TESTO(pe, _
                                    New RectangleF(X1 * (gridX / 2 - 3.5), Y1 * (gridY - 2.8), X1 * 7, Y1 * 1.9), _
                                    StringAlignment.Center, StringAlignment.Center, 2, Color.FromArgb(230, 255, 255, 255), Nothing, New Font("Arial", 12, FontStyle.Bold), Color.Black, False, Color.White, True, 8, _
                                    Me._label3)
                End If

                If (Me.SELEZIONATO) Then
                    ' Selection border: 3 pixels of yellow around the whole control.
                    pe.Graphics.DrawRectangle(New Pen(Color.Yellow, 3), 0, 0, W, H)
                End If

            Catch
            End Try
        End Sub
        #Region " Funzioni di disegno "
        ''' <summary>
        ''' Draws one seat as a circle two units across at pixel position (posX, posY), with a
        ''' one-pixel border. Without a texture the fill is the free or taken colour. With a texture
        ''' only free seats use it, while taken seats keep the solid taken colour so occupancy stays
        ''' visible.
        ''' </summary>
        Private Sub DISEGNO_SEDIA(ByRef pe As System.Windows.Forms.PaintEventArgs, ByVal X1 As Decimal, ByVal Y1 As Decimal, ByVal posX As Decimal, ByVal posY As Decimal, ByVal coloreSedia As Color, ByVal coloreSediaOccupata As Color, ByVal coloreBordo As Color, ByVal textureSedia As Image, ByVal occupata As Boolean)
            Try
                With pe
                    If IsNothing(textureSedia) Then
                        If occupata Then
                            .Graphics.FillEllipse( _
                                                New SolidBrush(coloreSediaOccupata), _
                                                CSng(posX), _
                                                CSng(posY), _
                                                CSng(X1 * 2), _
                                                CSng(Y1 * 2))
                        Else
                            .Graphics.FillEllipse( _
                                                New SolidBrush(coloreSedia), _
                                                CSng(posX), _
                                                CSng(posY), _
                                                CSng(X1 * 2), _
                                                CSng(Y1 * 2))
                        End If
                        .Graphics.DrawEllipse( _
                                            New Pen(coloreBordo, 1), _
                                            CSng(posX), _
                                            CSng(posY), _
                                            CSng(X1 * 2), _
                                            CSng(Y1 * 2))
                    Else
                        If occupata Then
                            .Graphics.FillEllipse( _
                                                New SolidBrush(coloreSediaOccupata), _
                                                CSng(posX), _
                                                CSng(posY), _
                                                CSng(X1 * 2), _
                                                CSng(Y1 * 2))
                        Else
                            ' TextureBrush with a rectangle uses only that top-left part of the
                            ' image, two units square.
                            .Graphics.FillEllipse( _
                                                New TextureBrush(textureSedia, New RectangleF(0, 0, CSng(X1 * 2), CSng(Y1 * 2))), _
                                                CSng(posX), _
                                                CSng(posY), _
                                                CSng(X1 * 2), CSng(Y1 * 2))
                        End If
                        .Graphics.DrawEllipse( _
                                            New Pen(coloreBordo, 1), _
                                            CSng(posX), CSng(posY), _
                                            CSng(X1 * 2), CSng(Y1 * 2))
                    End If
                End With
            Catch
                Throw
            End Try
        End Sub
        ''' <summary>
        ''' Draws the body one unit in from each edge, NSX - 2 by NSY - 2 units, as an ellipse or a
        ''' rectangle. It is filled with the texture when one is given, otherwise with the colour,
        ''' then outlined in the border colour. With 10-pixel units on an 8 by 8 grid the body spans
        ''' pixels 10 to 70.
        ''' </summary>
        Private Sub DISEGNO_TAVOLO(ByRef pe As System.Windows.Forms.PaintEventArgs, ByVal X1 As Decimal, ByVal Y1 As Decimal, ByVal NSX As Integer, ByVal NSY As Integer, ByVal coloreTavolo As Color, ByVal coloreBordo As Color, ByVal textureTavolo As Image, ByVal rotondo As Boolean)
            Try
                With pe
                    If IsNothing(textureTavolo) Then
                        If rotondo Then ' True = Tavolo rotondo
                            .Graphics.FillEllipse( _
                                                New SolidBrush(coloreTavolo), _
                                                CSng(X1), CSng(Y1), _
                                                CSng(X1 * (NSX - 2)), _
                                                CSng(Y1 * (NSY - 2)))
                            .Graphics.DrawEllipse( _
                                                New Pen(coloreBordo, 1), _
                                                CSng(X1), CSng(Y1), _
                                                CSng(X1 * (NSX - 2)), _
                                                CSng(Y1 * (NSY - 2)))
                        Else ' Tavolo quadrato
                            .Graphics.FillRectangle( _
                                                New SolidBrush(coloreTavolo), _
                                                CSng(X1), CSng(Y1), _
                                                CSng(X1 * (NSX - 2)), _
                                                CSng(Y1 * (NSY - 2)))
                            .Graphics.DrawRectangle( _
                                                New Pen(coloreBordo, 1), _
                                                csng(X1), CSng(Y1), _
                                                CSng(X1 * (NSX - 2)), _
                                                CSng(Y1 * (NSY - 2)))
                        End If
                    Else 'Utilizza la texture come riempimento oggetto
                        If rotondo Then ' True = Tavolo rotondo
                            .Graphics.FillEllipse(New TextureBrush(textureTavolo, _
                                                                New RectangleF(0, 0, _
                                                                                CSng(X1 * (NSX - 2)), _
                                                                                CSng(Y1 * (NSY - 2)))), _
                                                                CSng(X1), CSng(Y1), _
                                                                CSng(X1 * (NSX - 2)), _
                                                                CSng(Y1 * (NSY - 2)))
                            .Graphics.DrawEllipse( _
                                                New Pen(coloreBordo, 1), _
                                                CSng(X1), CSng(Y1), _
                                                CSng(X1 * (NSX - 2)), _
                                                CSng(Y1 * (NSY - 2)))
                        Else ' Tavolo quadrato
                            .Graphics.FillRectangle(New TextureBrush(textureTavolo, _
                                                                New RectangleF(0, 0, _
                                                                                CSng(X1 * (NSX - 2)), _
                                                                                CSng(Y1 * (NSY - 2)))), _
                                                                CSng(X1), CSng(Y1), _
                                                                    CSng(X1 * (NSX - 2)), _
                                                                    CSng(Y1 * (NSY - 2)))
                            .Graphics.DrawRectangle(New Pen(coloreBordo, 1), _
                                                                CSng(X1), _
                                                                CSng(Y1), _
                                                                CSng(X1 * (NSX - 2)), _
                                                                CSng(Y1 * (NSY - 2)))
                        End If
                    End If
                End With
            Catch
                Throw
            End Try

        End Sub
        ''' <summary>
        ''' Draws text in a box, with optional shrink-to-fit, an optional background shape and an
        ''' optional one-pixel outline built from eight offset copies of the text.
        ''' </summary>
        Private Sub DISEGNA_TESTO(ByRef pe As System.Windows.Forms.PaintEventArgs, _
                                ByVal rectTesto As RectangleF, _
                                ByVal allOrizzontale As StringAlignment, _
                                ByVal allVerticale As StringAlignment, _
                                ByVal sfondoTestoMode As Integer, _
                                ByVal sfondoTestoColor As Color, _
                                ByVal sfondoTestoTexture As TextureBrush, _
                                ByVal fontTesto As Font, _
                                ByVal fontColor As Color, _
                                ByVal fontBorder As Boolean, _
                                ByVal fontBorderColor As Color, _
                                ByVal fontAutoResize As Boolean, _
                                ByVal fontMinSize As Decimal, _
                                ByVal testo As String)
            'sfondoTestoMode
            '0 = niente, 1 = rettangolo / 2 = rettangolo pieno / 3=ellisse / 4 = ellisse piena
            Try
                ' LineLimit keeps only whole lines that fit, so a partly visible last line is
                ' dropped.
                Dim testoFormat As New StringFormat(StringFormatFlags.LineLimit)
                testoFormat.Alignment = allOrizzontale
                testoFormat.LineAlignment = allVerticale

                ' ###############################################################################
                ' Autoresize
                ' ###############################################################################
                If fontAutoResize Then
                    Dim nuovaSize As Single
                    ' Measured with the box width and twice its height, so the result shows how
                    ' tall the wrapped text really is.
                    Dim fsizing As New SizeF(rectTesto.Width, rectTesto.Height * 2)
                    Do While pe.Graphics.MeasureString(testo, fontTesto, fsizing, testoFormat).Height > rectTesto.Height AndAlso fontTesto.Size > fontMinSize
                        ' Each step shrinks the font to 75 percent of its size: 12 becomes 9, then
                        ' 6.75.
                        nuovaSize = fontTesto.Size * 0.75
                        fontTesto = New Font(fontTesto.FontFamily, nuovaSize, fontTesto.Style)
                    Loop
                End If

                ' ###############################################################################
                ' Sfondo 
                ' ###############################################################################
                Select Case sfondoTestoMode
                    Case 0 'Non disegnare niente
                    Case 1 'Disegna Cornice
                        pe.Graphics.DrawRectangle(New Pen(sfondoTestoColor, 1), rectTesto.X, rectTesto.Y, rectTesto.Width, rectTesto.Height)
                    Case 2 'Disegna Rettangolo
                        pe.Graphics.FillRectangle(New SolidBrush(sfondoTestoColor), rectTesto)
                    Case 3 'Disegna Elissi
                        pe.Graphics.DrawEllipse(New Pen(sfondoTestoColor, 1), rectTesto.X, rectTesto.Y, rectTesto.Width, rectTesto.Height)
                    Case 4 'Disegna Ellisse piena
                        pe.Graphics.FillEllipse(New SolidBrush(sfondoTestoColor), rectTesto)
                End Select

                ' ###############################################################################
                ' Disegno del testo con bordo in Anti Aliasin
                ' ###############################################################################
                If fontBorder Then
                    Dim Rect0 As RectangleF
                    Dim Rect1 As RectangleF
                    Dim Rect2 As RectangleF
                    Dim Rect3 As RectangleF
                    Dim Rect4 As RectangleF
                    Dim Rect5 As RectangleF
                    Dim Rect6 As RectangleF
                    Dim Rect7 As RectangleF
                    ' The eight copies, each one pixel off in a different direction, form the
                    ' outline before the main text is drawn over them.
                    Rect0 = New RectangleF(rectTesto.X + 1, rectTesto.Y, rectTesto.Width, rectTesto.Height)
                    pe.Graphics.DrawString(testo, fontTesto, New SolidBrush(fontBorderColor), Rect0, testoFormat)
                    Rect1 = New RectangleF(rectTesto.X, rectTesto.Y + 1, rectTesto.Width, rectTesto.Height)
                    pe.Graphics.DrawString(testo, fontTesto, New SolidBrush(fontBorderColor), Rect1, testoFormat)
                    Rect2 = New RectangleF(rectTesto.X - 1, rectTesto.Y, rectTesto.Width, rectTesto.Height)
                    pe.Graphics.DrawString(testo, fontTesto, New SolidBrush(fontBorderColor), Rect2, testoFormat)
                    Rect3 = New RectangleF(rectTesto.X, rectTesto.Y - 1, rectTesto.Width, rectTesto.Height)
                    pe.Graphics.DrawString(testo, fontTesto, New SolidBrush(fontBorderColor), Rect3, testoFormat)
                    Rect4 = New RectangleF(rectTesto.X + 1, rectTesto.Y + 1, rectTesto.Width, rectTesto.Height)
                    pe.Graphics.DrawString(testo, fontTesto, New SolidBrush(fontBorderColor), Rect4, testoFormat)
                    Rect5 = New RectangleF(rectTesto.X + 1, rectTesto.Y - 1, rectTesto.Width, rectTesto.Height)
                    pe.Graphics.DrawString(testo, fontTesto, New SolidBrush(fontBorderColor), Rect5, testoFormat)
                    Rect6 = New RectangleF(rectTesto.X - 1, rectTesto.Y + 1, rectTesto.Width, rectTesto.Height)
                    pe.Graphics.DrawString(testo, fontTesto, New SolidBrush(fontBorderColor), Rect6, testoFormat)
                    Rect7 = New RectangleF(rectTesto.X - 1, rectTesto.Y - 1, rectTesto.Width, rectTesto.Height)
                    pe.Graphics.DrawString(testo, fontTesto, New SolidBrush(fontBorderColor), Rect7, testoFormat)
                End If

                ' The main text is drawn last so it sits on top of any outline.
                pe.Graphics.DrawString(testo, fontTesto, New SolidBrush(fontColor), rectTesto, testoFormat)
            Catch
                Throw
            End Try
        End Sub
        #End Region
    #Region " Proprieta "
        ''' <summary>
        ''' Setting the crop does not repaint by itself. MapTouch follows each assignment with a
        ''' refresh, or the control paints when it is added.
        ''' </summary>
        Public Property SfondoContainer() As Image
            Get
                Return Me._sfondoContainer
            End Get
            Set(ByVal value As Image)
                Try
                    Me._sfondoContainer = value
                Catch ex As Exception
                    Throw ex
                End Try
            End Set
        End Property
        ''' <summary>
        ''' Body texture for state 0; when it is Nothing, the solid colour is used instead.
        ''' </summary>
        Public Property IMG_TAVOLO_NEUTRO() As Image
            Get
                Return Me._img_TAVOLO_NEUTRO
            End Get
            Set(ByVal value As Image)
                Me._img_TAVOLO_NEUTRO = value
            End Set
        End Property
        Public Property IMG_TAVOLO_BLU() As Image
            Get
                Return Me._img_TAVOLO_BLU
            End Get
            Set(ByVal value As Image)
                Me._img_TAVOLO_BLU = value
            End Set
        End Property
        Public Property IMG_TAVOLO_GIALLO() As Image
            Get
                Return Me._img_TAVOLO_GIALLO
            End Get
            Set(ByVal value As Image)
                Me._img_TAVOLO_GIALLO = value
            End Set
        End Property
        Public Property IMG_TAVOLO_ROSSO() As Image
            Get
                Return Me._img_TAVOLO_ROSSO
            End Get
            Set(ByVal value As Image)
                Me._img_TAVOLO_ROSSO = value
            End Set
        End Property
        Public Property IMG_TAVOLO_VERDE() As Image
            Get
                Return Me._img_TAVOLO_VERDE
            End Get
            Set(ByVal value As Image)
                Me._img_TAVOLO_VERDE = value
            End Set
        End Property
        Public Property IMG_TAVOLO_VIOLA() As Image
            Get
                Return Me._img_TAVOLO_VIOLA
            End Get
            Set(ByVal value As Image)
                Me._img_TAVOLO_VIOLA = value
            End Set
        End Property
        ''' <summary>
        ''' Texture for free seats; taken seats ignore it.
        ''' </summary>
        Public Property IMG_SEDIA() As Image
            Get
                Return Me._img_SEDIA
            End Get
            Set(ByVal value As Image)
                Me._img_SEDIA = value
            End Set
        End Property
        ''' <summary>
        ''' Clock icon image; when it is Nothing, no clocks are drawn regardless of CLOCKNUMBER.
        ''' </summary>
        Public Property IMG_CLOCK() As Image
            Get
                Return Me._img_CLOCK
            End Get
            Set(ByVal value As Image)
                Me._img_CLOCK = value
            End Set
        End Property
        ''' <summary>
        ''' Changing the shape neither resizes nor repaints the control. MapTouch sets the pixel
        ''' size and the grid footprint separately.
        ''' </summary>
        Public Property TIPO_TAVOLO() As Integer
            Get
                Return Me._tipoTavolo
            End Get
            Set(ByVal value As Integer)
                Me._tipoTavolo = value
            End Set
        End Property
        ''' <summary>
        ''' Number of seats painted as taken; changing it does not repaint.
        ''' </summary>
        Public Property POSTI_OCCUPATI() As Integer
            Get
                Return Me._postiOccupati
            End Get
            Set(ByVal value As Integer)
                Me._postiOccupati = value
            End Set
        End Property
        ''' <summary>
        ''' Setting True stamps the current time even if the table was already selected, while
        ''' setting False keeps the old time. Nothing is repainted here, so callers refresh the
        ''' control themselves.
        ''' </summary>
        Public Property SELEZIONATO() As Boolean
            Get
                Return Me._selezionato
            End Get
            Set(ByVal value As Boolean)
                Me._selezionato = value
                If value Then
                    Me._selezionatoData = Now
                End If
            End Set
        End Property
        ''' <summary>
        ''' Read-only; only SELEZIONATO changes it.
        ''' </summary>
        Public ReadOnly Property SELEZIONATO_DATA() As DateTime
            Get
                Return Me._selezionatoData
            End Get
        End Property
        Public Property STATO_TAVOLO() As Integer
            Get
                Return Me._statoTavolo
            End Get
            Set(ByVal value As Integer)
                Me._statoTavolo = value
            End Set
        End Property
        ''' <summary>
        ''' 1-based grid column. Changing it does not move the control; MapTouch sets Location
        ''' alongside it.
        ''' </summary>
        Public Property XINGRID() As Integer
            Get
                Return Me._xInGrid
            End Get
            Set(ByVal value As Integer)
                Me._xInGrid = value
            End Set
        End Property
        Public Property YINGRID() As Integer
            Get
                Return Me._yInGrid
            End Get
            Set(ByVal value As Integer)
                Me._yInGrid = value
            End Set
        End Property
        Public Property NUMERO_CONTO() As Integer
            Get
                Return Me._numeroConto
            End Get
            Set(ByVal value As Integer)
                Me._numeroConto = value
            End Set
        End Property
        Public Property LABEL1() As String
            Get
                Return Me._label1
            End Get
            Set(ByVal value As String)
                Me._label1 = value
            End Set
        End Property
        ''' <summary>
        ''' Also the key that AGGIORNA_PROPRIETA searches for in the data table.
        ''' </summary>
        Public Property LABEL2() As String
            Get
                Return Me._label2
            End Get
            Set(ByVal value As String)
                Me._label2 = value
            End Set
        End Property
        Public Property LABEL3() As String
            Get
                Return Me._label3
            End Get
            Set(ByVal value As String)
                Me._label3 = value
            End Set
        End Property
        Public Property LABEL4() As String
            Get
                Return Me._label4
            End Get
            Set(ByVal value As String)
                Me._label4 = value
            End Set
        End Property
        Public Property CLOCKNUMBER() As Integer
            Get
                Return Me._clockNumber
            End Get
            Set(ByVal value As Integer)
                Me._clockNumber = value
            End Set
        End Property
        Public Property CODICE_CLIENTE() As String
            Get
                Return Me._codiceCliente
            End Get
            Set(ByVal value As String)
                Me._codiceCliente = value
            End Set
        End Property
    #End Region
    End Class
End Class
