''' <summary>
''' A WinForms panel that lays out touch buttons on a fixed grid of 6 columns by 8 rows, draws a
''' stretched background behind them, and lets the host either use the buttons or rearrange them.
''' Each button is a nested PictureBox subclass created by PULSANTI_ADD from a PULSANTE record. The
''' button's size in cells comes from its FORMA code, and it paints the crop of the panel background
''' that lies under it, so it blends with the panel. MODALITAFUNZIONAMENTO switches between two
''' behaviours. In programming mode, clicks raise INSERISCI_MODIFICA_PULSANTE with a fit flag for
''' each of the nine shapes, and dragging a button previews the target cells, then moves it on
''' release and raises PULSANTE_SPOSTATO. In normal mode, button clicks raise PULSANTE_CLICK and a
''' swipe across the panel raises MAGIC_SCROLL. All fit checks read the shared _caselleOccupate
''' matrix, which CARICA_MATRICE_CASELLE_OCCUPATE must refill before CONTROLLO_SPAZIO_LIBERO reads
''' it.
''' </summary>
Public Class PanelTouch
    Inherits System.Windows.Forms.Panel

#Region "VARIABILI PANEL"

    'Modalità di Funzionamento
    'True-->Programmazione
    'False-->Utilizzo normale
    Private _modalitaProgrammazione As Boolean = False
    ''' <summary>
    ''' True selects programming mode, with editing requests, dragging and the hover-cell highlight;
    ''' False selects normal use, with button clicks and swipe scrolling. The setter does not
    ''' repaint, so the hover highlight appears or disappears only at the next refresh.
    ''' </summary>
    Public Property MODALITAFUNZIONAMENTO() As Boolean
        Get
            Return _modalitaProgrammazione
        End Get
        Set(ByVal value As Boolean)
            _modalitaProgrammazione = value
        End Set
    End Property

    'Visualizzazione Griglia
    Private _disegnaGriglia As Boolean = False

    'Immagini touch
    Private _TouchNormalImage As Object = Nothing
    Private _TouchMouseHoverImage As Object = Nothing
    Private _TouchMouseClickImage As Object = Nothing
    Private _TouchDisableImage As Object = Nothing

    ''' <summary>
    ''' These four images are copied into each button by PULSANTI_ADD when the button is created,
    ''' and only then. Setting them later leaves existing buttons with the images they already had.
    ''' Each button picks one of the four by its state in OnPaint.
    ''' </summary>
    Public Property TOUCHNormalImage() As Image
        Get
            Return _TouchNormalImage
        End Get
        Set(ByVal value As Image)
            _TouchNormalImage = value
        End Set
    End Property
    Public Property TOUCHMouseHoverImage() As Image
        Get
            Return _TouchMouseHoverImage
        End Get
        Set(ByVal value As Image)
            _TouchMouseHoverImage = value
        End Set
    End Property
    Public Property TOUCHMouseClickImage() As Image
        Get
            Return _TouchMouseClickImage
        End Get
        Set(ByVal value As Image)
            _TouchMouseClickImage = value
        End Set
    End Property
    Public Property TOUCHDisableImage() As Image
        Get
            Return _TouchDisableImage
        End Get
        Set(ByVal value As Image)
            _TouchDisableImage = value
        End Set
    End Property
    'Matrice di Occupazione
    Private XPulsanti As Integer = 6 '6 colonne
    ''' <summary>
    ''' Grid size in cells, together with XPulsanti = 6 above. Every shape table in this class
    ''' clamps or checks against these two values, and the cell size in pixels is the panel size
    ''' divided by them.
    ''' </summary>
    Private YPulsanti As Integer = 8 '8 righe

    ''' <summary>
    ''' _sfondoTouch keeps the background as it was given, so each resize can stretch it again from
    ''' the source. _sfondoTouchResize is the copy stretched to the current panel size. The panel
    ''' owns and disposes it, and it is the source of every button's background crop.
    ''' </summary>
    Private _sfondoTouch As Image = Nothing
    Private _sfondoTouchResize As Image = Nothing
    ''' <summary>
    ''' Drag state for a button in programming mode. GESTIONEMOUSEPRESSMOVE sets it on the first
    ''' drag move, painting and click handling read it, and GESTIONEMOUSEUP clears it.
    ''' _SpostamentoPossibile holds whether the currently previewed target cells are free.
    ''' </summary>
    Private _SpostamentoRichiesto As Boolean = False
    Private _SpostamentoPossibile As Boolean = False

    ''' <summary>
    ''' The button being dragged and the 1-based top-left cell it would drop into. A value of 0
    ''' means no target yet, so the first drag move always counts as a new position.
    ''' </summary>
    Private _ControlloRichiedente As PictureTouch = Nothing
    Private _PosXRichiesta As Integer = 0
    Private _PosYRichiesta As Integer = 0

    ''' <summary>
    ''' Occupancy grid indexed (column, row) with bounds 0..6 and 0..8. Grid positions are 1-based,
    ''' so index 0 in each dimension is never set to True. It is a scratch table, valid only after
    ''' CARICA_MATRICE_CASELLE_OCCUPATE has refilled it for the current layout.
    ''' </summary>
    Private _caselleOccupate(XPulsanti, YPulsanti) As Boolean

#End Region

#Region "PROPRIETA PANEL"

    Private ReadOnly Property WTouch() As Integer
        Get
            Return Me.Width
        End Get
    End Property
    Private ReadOnly Property HTouch() As Integer
        Get
            Return Me.Height
        End Get
    End Property

    ''' <summary>
    ''' Cell width in pixels by integer division, so leftover pixels are dropped: a panel 605 wide
    ''' gives 605 \ 6 = 100, and the last 5 pixels on the right lie outside the grid. It is
    ''' recomputed on every read, so it follows resizes, and it is 0 while the panel is narrower
    ''' than 6 pixels.
    ''' </summary>
    Private ReadOnly Property WMIN() As Integer
        Get
            Return (Me.Width \ XPulsanti)
        End Get
    End Property
    ''' <summary>
    ''' Cell height is computed the same way: a height of 803 gives 803 \ 8 = 100.
    ''' </summary>
    Private ReadOnly Property HMIN() As Integer
        Get
            Return (Me.Height \ YPulsanti)
        End Get
    End Property

#End Region

#Region "COSTRUTTORE DI CLASSE"
    ''' <summary>
    ''' Turns on owner drawing with double buffering, so the frequent Refresh calls during mouse
    ''' moves don't flicker. It starts with no background, then hooks Resize so the background is
    ''' stretched again whenever the size changes.
    ''' </summary>
    Public Sub New()
        Try
            'Creazione Dinamica Controlli
            Me.SetStyle(ControlStyles.UserPaint, True)
            Me.SetStyle(ControlStyles.DoubleBuffer, True)
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
            Me.DoubleBuffered = True
            'Caricamento Sfondo Container
            INIZIALIZZA(Nothing)
            'Modifica Dimensione Touch
            AddHandler Me.Resize, AddressOf Me_Resize
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "METODI PANEL"

    ''' <summary>
    ''' Entry point for loading or reloading the background. Me_Resize calls it with the stored
    ''' original, so a resize rebuilds the stretched copy.
    ''' </summary>
    Public Sub INIZIALIZZA(ByVal sfondo As Image)
        Try
            'Sfondo
            SETBACKGROUND(sfondo)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the background. It disposes the previous stretched bitmap, stretches the new image
    ''' to the current panel size, gives every button a fresh crop of the area under it, and
    ''' repaints. Passing Nothing clears the background, and each button's crop becomes Nothing,
    ''' because CopyBitmap returns Nothing for a missing source.
    ''' </summary>
    Public Sub SETBACKGROUND(ByVal immagineSfondo As Image)
        Try
            ' The old stretched copy can be disposed first because buttons don't hold it: each has
            ' its own crop made by CopyBitmap.
            If Not IsNothing(_sfondoTouchResize) Then
                _sfondoTouchResize.Dispose()
                _sfondoTouchResize = Nothing
            End If
            If IsNothing(immagineSfondo) Then
                _sfondoTouch = Nothing
                _sfondoTouchResize = Nothing
            Else
                _sfondoTouch = immagineSfondo
                ' New Bitmap(image, w, h) scales the image to exactly the panel size, ignoring its
                ' aspect ratio. It needs a positive width and height, which Me_Resize checks
                ' before calling in.
                _sfondoTouchResize = New Bitmap(immagineSfondo, WTouch, HTouch)
            End If


            For Each ctl As Control In Me.Controls
                ' Exact type match, so only PictureTouch buttons get a crop.
                If (ctl.GetType.Equals(GetType(PictureTouch))) Then
                    Dim pic As PictureTouch = CType(ctl, PictureTouch)
                    ' The old crop stays assigned until the new one replaces it, so the button
                    ' always has an image to paint. It is disposed only afterwards.
                    Dim vecchiaCrop As Image = pic.SfondoContainer
                    pic.SfondoContainer = CopyBitmap(_sfondoTouchResize, New Rectangle(pic.Left, pic.Top, pic.Width, pic.Height))
                    If Not IsNothing(vecchiaCrop) Then vecchiaCrop.Dispose()
                    pic = Nothing
                End If
            Next

            Me.Refresh()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Skips a zero width or height, where building the stretched bitmap would throw. It stretches
    ''' again from _sfondoTouch, not from the already-stretched copy, so repeated resizes don't
    ''' degrade the image.
    ''' </summary>
    Private Sub Me_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            If WTouch > 0 AndAlso HTouch > 0 Then INIZIALIZZA(_sfondoTouch)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns a new bitmap scaled to W by H, without keeping the aspect ratio. The caller owns it
    ''' and disposes it.
    ''' </summary>
    Private Function StretchImage(ByVal sorgente As Image, ByVal W As Integer, ByVal H As Integer) As Image
        Try
            Return New Bitmap(sorgente, W, H)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Copies the pixel area R of sorgente into a new bitmap of R's size, with R's top-left corner
    ''' landing at (0, 0), and returns Nothing when sorgente is Nothing. For example, a button at
    ''' Left 200, Top 100, measuring 100 by 100 pixels, gets the 100 by 100 block of the stretched
    ''' background starting at (200, 100), which is exactly what sits behind it. The caller owns the
    ''' result.
    ''' </summary>
    Private Function CopyBitmap(ByVal sorgente As Bitmap, ByVal R As Rectangle) As Bitmap

        Dim Pic As Bitmap = Nothing
        Try
            If IsNothing(sorgente) = False Then
                Pic = New Bitmap(R.Width, R.Height)
                Dim g As Graphics = Graphics.FromImage(Pic)
                g.DrawImage(sorgente, 0, 0, R, Drawing.GraphicsUnit.Pixel)
                g.Dispose()
            End If

        Catch ex As Exception
            Throw ex
        End Try
        Return Pic
    End Function

    ''' <summary>
    ''' Paints in layers, each over the previous one: the stretched background, the optional grid,
    ''' the drag preview with its hatch and a lime or red border, and, in programming mode, the
    ''' hatched hover cell under the pointer. Buttons are child controls and paint themselves on top
    ''' of all this.
    ''' </summary>
    Private Sub RIDISEGNO(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            'Sfondo
            If (Not IsNothing(_sfondoTouchResize)) Then
                e.Graphics.DrawImage(_sfondoTouchResize, 0, 0)
            End If

            'Griglia
            If _disegnaGriglia Then
                ' Draws one rectangle per cell. The -1 on width and height keeps each outline
                ' inside its own cell, so neighbouring outlines don't overlap.
                Dim penSfondo As New Pen(Color.DarkGray, 1)

                For R As Integer = 1 To YPulsanti
                    For C As Integer = 1 To XPulsanti
                        e.Graphics.DrawRectangle(penSfondo, WMIN * (C - 1), HMIN * (R - 1), WMIN - 1, HMIN - 1)
                    Next
                Next
                penSfondo.Dispose()
            End If

            'Spostamento pulsante richiesto
            If _SpostamentoRichiesto Then
                Dim PenStrigliatura As New Pen(Color.DarkGreen, 1)
                ' Lime means the target cells are free and GESTIONEMOUSEUP will accept the drop;
                ' red means the drop will be refused.
                Dim coloreBordo As Color = IIf(_SpostamentoPossibile, Color.Lime, Color.Red)
                Dim Pen As New Pen(coloreBordo, 1)

                'Controllo stato
                Dim X As Integer = WMIN * (_PosXRichiesta - 1)
                ' Top-left pixel of the target cell: column 3 with WMIN 100 starts at X = 100 * (3
                ' - 1) = 200.
                Dim Y As Integer = HMIN * (_PosYRichiesta - 1)

                ' Shape codes as width by height in cells: 0 is 1x1, 1 is 2x1, 2 is 1x2, 3 is 2x2,
                ' 4 is 3x1, 5 is 3x2, 6 is 1x3, 7 is 2x3, 8 is 3x3. The same table is repeated in
                ' PULSANTI_ADD, GESTIONEMOUSEPRESSMOVE, CARICA_MATRICE_CASELLE_OCCUPATE and
                ' CONTROLLO_SPAZIO_LIBERO, so a new shape must be added to all of them. An unknown
                ' code draws no preview.
                Select Case _ControlloRichiedente.FORMA
                    Case 0
                        PAINT_Strigliatura(e, PenStrigliatura, X, Y, WMIN - 1, HMIN - 1)
                        e.Graphics.DrawRectangle(Pen, X, Y, WMIN - 1, HMIN - 1)
                    Case 1
                        PAINT_Strigliatura(e, PenStrigliatura, X, Y, WMIN * 2 - 1, HMIN - 1)
                        e.Graphics.DrawRectangle(Pen, X, Y, WMIN * 2 - 1, HMIN - 1)
                    Case 2
                        PAINT_Strigliatura(e, PenStrigliatura, X, Y, WMIN - 1, HMIN * 2 - 1)
                        e.Graphics.DrawRectangle(Pen, X, Y, WMIN - 1, HMIN * 2 - 1)
                    Case 3
                        PAINT_Strigliatura(e, PenStrigliatura, X, Y, WMIN * 2 - 1, HMIN * 2 - 1)
                        e.Graphics.DrawRectangle(Pen, X, Y, WMIN * 2 - 1, HMIN * 2 - 1)
                    Case 4
                        PAINT_Strigliatura(e, PenStrigliatura, X, Y, WMIN * 3 - 1, HMIN - 1)
                        e.Graphics.DrawRectangle(Pen, X, Y, WMIN * 3 - 1, HMIN - 1)
                    Case 5
                        PAINT_Strigliatura(e, PenStrigliatura, X, Y, WMIN * 3 - 1, HMIN * 2 - 1)
                        e.Graphics.DrawRectangle(Pen, X, Y, WMIN * 3 - 1, HMIN * 2 - 1)
                    Case 6
                        PAINT_Strigliatura(e, PenStrigliatura, X, Y, WMIN - 1, HMIN * 3 - 1)
                        e.Graphics.DrawRectangle(Pen, X, Y, WMIN - 1, HMIN * 3 - 1)
                    Case 7
                        PAINT_Strigliatura(e, PenStrigliatura, X, Y, WMIN * 2 - 1, HMIN * 3 - 1)
                        e.Graphics.DrawRectangle(Pen, X, Y, WMIN * 2 - 1, HMIN * 3 - 1)
                    Case 8
                        PAINT_Strigliatura(e, PenStrigliatura, X, Y, WMIN * 3 - 1, HMIN * 3 - 1)
                        e.Graphics.DrawRectangle(Pen, X, Y, WMIN * 3 - 1, HMIN * 3 - 1)
                End Select
                PenStrigliatura.Dispose()
                Pen.Dispose()

            End If

            'Casella sotto il mouse
            If _PANEL_MOUSEISIN And _modalitaProgrammazione Then
                ' The hover cell comes from the last panel MouseMove. It is drawn only while the
                ' pointer is over the panel itself and in programming mode, and shows where a
                ' click would insert a 1x1 button.
                Dim X As Integer = WMIN * (_PANEL_CASELLAX - 1)
                Dim Y As Integer = HMIN * (_PANEL_CASELLAY - 1)
                PAINT_Strigliatura(e, Pens.Pink, X, Y, WMIN - 1, HMIN - 1)
                e.Graphics.DrawRectangle(Pens.Orange, X, Y, WMIN - 1, HMIN - 1)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub PAINT_Strigliatura(ByRef e As PaintEventArgs, ByVal P As Pen, ByVal X As Integer, ByVal Y As Integer, ByVal W As Integer, ByVal H As Integer)
        Try
            Dim R As New Rectangle(X, Y, W, H)
            e.Graphics.SetClip(R)
            Dim pw, pb As Pen
            pb = Pens.Black
            pw = Pens.White
            ' A stripe reaches the far corner when I = W + H, and 2 * max(W, H) is at least that,
            ' so the stripes cover the whole rectangle. For W = 199 and H = 99, Delta is 398 and
            ' the last line is drawn at I = 396, against the 298 needed.
            Dim Delta As Integer = CInt(IIf(W >= H, W * 2, H * 2))
            For I As Integer = 0 To Delta Step 4
                e.Graphics.DrawLine(pb, X, Y + I, X + I, Y)
                e.Graphics.DrawLine(pw, X, Y + I + 1, X + I + 1, Y)
            Next I
            e.Graphics.ResetClip()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Value record for one button, used both to create buttons and to report them in events. posX
    ''' and posY are the 1-based top-left cell, and forma is the shape code from the table in
    ''' RIDISEGNO.
    ''' </summary>
    Public Structure PULSANTE
        Public posX As Integer
        Public posY As Integer
        Public forma As Byte
        Public testo As String
        Public pathImmagine As String
        Public immagine As Image
        Public codice As String
        Public identita As Object
    End Structure

    ''' <summary>
    ''' Creates a button from the record. It copies the panel's four state images, the data fields
    ''' and the grid position, places the button at the pixel position of its top-left cell, and
    ''' sizes it by its shape. It then gives the button its crop of the background and subscribes
    ''' the panel to the button's mouse events. No fit check is made here; the position passed must
    ''' already leave room for the shape.
    ''' </summary>
    Public Sub PULSANTI_ADD(ByVal pulsToAdd As PULSANTE)
        Try

            Dim N As New PictureTouch
            With N
                'Immagini touch
                .NormalImage = _TouchNormalImage
                .MouseHoverImage = _TouchMouseHoverImage
                .MouseClickImage = _TouchMouseClickImage
                .DisableImage = _TouchDisableImage

                .CODICE = pulsToAdd.codice
                .IDENTITA = pulsToAdd.identita
                .ICONPATH = pulsToAdd.pathImmagine
                .ICON = pulsToAdd.immagine

                .FORMA = pulsToAdd.forma
                .XINGRID = pulsToAdd.posX
                .YINGRID = pulsToAdd.posY

                ' Cell (posX, posY) starts at pixel (WMIN * (posX - 1), HMIN * (posY - 1)), so
                ' posX 3 with WMIN 100 gives Left 200.
                .Left = WMIN * (pulsToAdd.posX - 1)
                .Top = HMIN * (pulsToAdd.posY - 1)
                ' The size is fixed from the cell size at creation time. A code outside 0..8
                ' leaves the PictureBox's default size.
                Select Case pulsToAdd.forma
                    Case 0
                        .Width = WMIN
                        .Height = HMIN
                    Case 1
                        .Width = WMIN * 2
                        .Height = HMIN
                    Case 2
                        .Width = WMIN
                        .Height = HMIN * 2
                    Case 3
                        .Width = WMIN * 2
                        .Height = HMIN * 2
                    Case 4
                        .Width = WMIN * 3
                        .Height = HMIN
                    Case 5
                        .Width = WMIN * 3
                        .Height = HMIN * 2
                    Case 6
                        .Width = WMIN
                        .Height = HMIN * 3
                    Case 7
                        .Width = WMIN * 2
                        .Height = HMIN * 3
                    Case 8
                        .Width = WMIN * 3
                        .Height = HMIN * 3
                End Select

                .BackColor = Me.BackColor
                ' Position and size must already be set here, because the crop rectangle is taken
                ' from them.
                .SfondoContainer = CopyBitmap(_sfondoTouchResize, New Rectangle(.Left, .Top, .Width, .Height))
                ' The text is set last. Its setter repaints, and by now the size used for fitting
                ' the font is final.
                .TESTO = pulsToAdd.testo
            End With
            Me.Controls.Add(N)
            ' Click and DoubleClick go to the same handler, so a double click is handled like a
            ' further click.
            AddHandler N.Click, AddressOf GESTIONECLICK
            AddHandler N.DoubleClick, AddressOf GESTIONECLICK
            ' MousePressMove fires only after the press has moved beyond the button's tolerance,
            ' and MouseUp ends any drag.
            AddHandler N.MousePressMove, AddressOf GESTIONEMOUSEPRESSMOVE
            AddHandler N.MouseUp, AddressOf GESTIONEMOUSEUP

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Removes and disposes every child control. The controls are first copied into an array and
    ''' the collection is cleared, so disposing them doesn't change the collection being looped
    ''' over. Each button's background crop is disposed too, since the panel created it. With no
    ''' children the array is empty and nothing happens.
    ''' </summary>
    Public Sub PULSANTI_CLEAR()
        Try
            Dim vecchi(Me.Controls.Count - 1) As Control
            Me.Controls.CopyTo(vecchi, 0)
            Me.Controls.Clear()
            For Each ctl As Control In vecchi
                If TypeOf ctl Is PictureTouch AndAlso Not IsNothing(CType(ctl, PictureTouch).SfondoContainer) Then
                    CType(ctl, PictureTouch).SfondoContainer.Dispose()
                End If
                ctl.Dispose()
            Next

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Shared Click and DoubleClick handler for buttons. In programming mode it reports the clicked
    ''' button for editing, with a fit flag for every shape at the same top-left cell; in normal
    ''' mode it raises PULSANTE_CLICK. In both cases identita is reported as Nothing.
    ''' </summary>
    Private Sub GESTIONECLICK(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' In WinForms, Click arrives before MouseUp. So when a drag ends over the button, this
            ' flag is still set and the drop is not also treated as a click.
            If (_SpostamentoRichiesto) Then
                Exit Sub
            End If

            If _modalitaProgrammazione Then
                Dim sender2 As PictureTouch = CType(sender, PictureTouch)
                'RICHIEDO AGGIUNTA!!!
                Dim P As PULSANTE
                With P
                    .posX = sender2.XINGRID
                    .posY = sender2.YINGRID
                    .forma = sender2.FORMA
                    .testo = sender2.TESTO
                    .pathImmagine = sender2.ICONPATH
                    .immagine = sender2.ICON
                    .codice = sender2.CODICE
                    .identita = Nothing

                    ' The clicked button's own cells are left out of the matrix, since it is
                    ' matched by its top-left cell. Each shape is therefore tested as if the
                    ' button were removed: a 1x1 button is always told it can stay 1x1, and it can
                    ' grow to 2x1 only if the cell to its right is free and inside the grid.
                    CARICA_MATRICE_CASELLE_OCCUPATE(sender2.XINGRID, sender2.YINGRID)
                    Dim CONTROLLO_00_OK As Boolean = CONTROLLO_SPAZIO_LIBERO(sender2.XINGRID, sender2.YINGRID, 0)
                    Dim CONTROLLO_01_OK As Boolean = CONTROLLO_SPAZIO_LIBERO(sender2.XINGRID, sender2.YINGRID, 1)
                    Dim CONTROLLO_02_OK As Boolean = CONTROLLO_SPAZIO_LIBERO(sender2.XINGRID, sender2.YINGRID, 2)
                    Dim CONTROLLO_03_OK As Boolean = CONTROLLO_SPAZIO_LIBERO(sender2.XINGRID, sender2.YINGRID, 3)

                    Dim CONTROLLO_04_OK As Boolean = CONTROLLO_SPAZIO_LIBERO(sender2.XINGRID, sender2.YINGRID, 4)
                    Dim CONTROLLO_05_OK As Boolean = CONTROLLO_SPAZIO_LIBERO(sender2.XINGRID, sender2.YINGRID, 5)
                    Dim CONTROLLO_06_OK As Boolean = CONTROLLO_SPAZIO_LIBERO(sender2.XINGRID, sender2.YINGRID, 6)
                    Dim CONTROLLO_07_OK As Boolean = CONTROLLO_SPAZIO_LIBERO(sender2.XINGRID, sender2.YINGRID, 7)
                    Dim CONTROLLO_08_OK As Boolean = CONTROLLO_SPAZIO_LIBERO(sender2.XINGRID, sender2.YINGRID, 8)
                    ' True marks an edit of an existing button, as opposed to the request for a
                    ' new button made by PANEL_GESTIONECLICK.
                    RaiseEvent INSERISCI_MODIFICA_PULSANTE(True, P, CONTROLLO_00_OK, CONTROLLO_01_OK, CONTROLLO_02_OK, CONTROLLO_03_OK,
                                                                     CONTROLLO_04_OK, CONTROLLO_05_OK, CONTROLLO_06_OK, CONTROLLO_07_OK, CONTROLLO_08_OK)
                End With

            Else
                Dim sender2 As PictureTouch = CType(sender, PictureTouch)
                Dim P As PULSANTE
                With P
                    .posX = sender2.XINGRID
                    .posY = sender2.YINGRID
                    .forma = sender2.FORMA
                    .testo = sender2.TESTO
                    .pathImmagine = sender2.ICONPATH
                    .immagine = sender2.ICON
                    .codice = sender2.CODICE
                    .identita = Nothing
                    RaiseEvent PULSANTE_CLICK(P)
                End With
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Drag handler, raised repeatedly by a button once its press has passed the tolerance. On the
    ''' first call it starts the drag and fills the occupancy matrix without the dragged button. On
    ''' every call it converts the pointer to a target cell and clamps it so the shape stays inside
    ''' the grid. When that cell changes, it checks whether the cell is free and repaints the
    ''' preview. In normal mode it does nothing.
    ''' </summary>
    Private Sub GESTIONEMOUSEPRESSMOVE(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal startX As Integer, ByVal startY As Integer)
        Try
            If _modalitaProgrammazione Then
                Dim sender2 As PictureTouch = CType(sender, PictureTouch)
                ' Static locals keep their values between calls. They are set only when a drag
                ' starts and are reused for every later move of the same drag.
                Static GAPX As Integer = 0
                Static GAPY As Integer = 0

                If _SpostamentoRichiesto = False Then
                    _ControlloRichiedente = sender2
                    'GAPX e GAPY è la distanza fra il punto Origine del puntatore mouse e l'angolo in alto a sinistra del pulsante
                    GAPX = -(WMIN * (startX \ WMIN))
                    GAPY = -(HMIN * (startY \ HMIN))
                    _SpostamentoRichiesto = True
                    ' Filled once per drag, leaving out the dragged button so that its current
                    ' cells count as free for the drop.
                    CARICA_MATRICE_CASELLE_OCCUPATE(sender2.XINGRID, sender2.YINGRID)
                End If


                ' e is in button coordinates, so adding Left gives the panel x. Example with WMIN
                ' 100, a button at Left 200 (column 3) and a press at x 150: before any real
                ' motion, (200 + 150 - 100) / 100 = 2.5, Fix gives 2, and the column is 3. After
                ' moving 100 pixels right, it becomes 4. Fix truncates toward zero, and anything
                ' below column 1 is raised to 1 just below.
                Dim PosX As Integer = Fix((sender2.Left + e.X + GAPX) / WMIN) + 1
                Dim PosY As Integer = Fix((sender2.Top + e.Y + GAPY) / HMIN) + 1
                If PosX < 1 Then PosX = 1
                If PosY < 1 Then PosY = 1
                ' Clamps the right and bottom so the shape's last cell stays on the grid. For
                ' example, a 3-wide shape on 6 columns can start at column 4 at most.
                Select Case sender2.FORMA
                    Case 0
                        If PosX > XPulsanti Then PosX = XPulsanti
                        If PosY > YPulsanti Then PosY = YPulsanti
                    Case 1
                        If PosX > XPulsanti - 1 Then PosX = XPulsanti - 1
                        If PosY > YPulsanti Then PosY = YPulsanti
                    Case 2
                        If PosX > XPulsanti Then PosX = XPulsanti
                        If PosY > YPulsanti - 1 Then PosY = YPulsanti - 1
                    Case 3
                        If PosX > XPulsanti - 1 Then PosX = XPulsanti - 1
                        If PosY > YPulsanti - 1 Then PosY = YPulsanti - 1
                    Case 4
                        If PosX > XPulsanti - 2 Then PosX = XPulsanti - 2
                        If PosY > YPulsanti Then PosY = YPulsanti
                    Case 5
                        If PosX > XPulsanti - 2 Then PosX = XPulsanti - 2
                        If PosY > YPulsanti - 1 Then PosY = YPulsanti - 1
                    Case 6
                        If PosX > XPulsanti Then PosX = XPulsanti
                        If PosY > YPulsanti - 2 Then PosY = YPulsanti - 2
                    Case 7
                        If PosX > XPulsanti - 1 Then PosX = XPulsanti - 1
                        If PosY > YPulsanti - 2 Then PosY = YPulsanti - 2
                    Case 8
                        If PosX > XPulsanti - 2 Then PosX = XPulsanti - 2
                        If PosY > YPulsanti - 2 Then PosY = YPulsanti - 2
                End Select

                ' Only a change of target cell triggers the check and the repaint, so moves within
                ' one cell do no work. The first move always counts, because the target starts at
                ' 0.
                If (_PosXRichiesta <> PosX) Or (_PosYRichiesta <> PosY) Then
                    'Nuovo Evento!
                    _SpostamentoPossibile = CONTROLLO_SPAZIO_LIBERO(PosX, PosY, sender2.FORMA)
                    _PosXRichiesta = PosX
                    _PosYRichiesta = PosY
                    Me.Refresh()
                End If

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends a drag in programming mode. If a drag was in progress and the target is free, the
    ''' button takes its new cell and pixel position, gets a new background crop, and
    ''' PULSANTE_SPOSTATO reports it together with its previous cell. Whether or not the button
    ''' moved, the drag state is reset and the panel repainted, so the preview disappears. A release
    ''' over occupied cells leaves the button where it was.
    ''' </summary>
    Private Sub GESTIONEMOUSEUP(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If _modalitaProgrammazione Then
                If (_SpostamentoRichiesto And _SpostamentoPossibile) Then
                    ' The previous cell is read before it is overwritten. Grid positions are at
                    ' most 8, well inside the Byte range.
                    Dim oldX As Byte = CByte(_ControlloRichiedente.XINGRID)
                    Dim oldY As Byte = CByte(_ControlloRichiedente.YINGRID)
                    'Aggiornamento Pulsante
                    With _ControlloRichiedente
                        'Posizione Live sul Pannello
                        .XINGRID = _PosXRichiesta
                        .YINGRID = _PosYRichiesta
                        ' Only the location changes; the size stays as the shape set it at
                        ' creation.
                        .Location = New Point(WMIN * (_PosXRichiesta - 1), HMIN * (_PosYRichiesta - 1))
                        Dim vecchiaCrop As Image = .SfondoContainer
                        ' The crop must be recomputed, because the part of the background behind
                        ' the button changed with its position.
                        .SfondoContainer = CopyBitmap(_sfondoTouchResize, New Rectangle(.Left, .Top, .Width, .Height))
                        If Not IsNothing(vecchiaCrop) Then vecchiaCrop.Dispose()
                    End With

                    Dim P As PULSANTE
                    With P
                        .posX = _ControlloRichiedente.XINGRID
                        .posY = _ControlloRichiedente.YINGRID
                        .forma = _ControlloRichiedente.FORMA
                        .testo = _ControlloRichiedente.TESTO
                        .pathImmagine = _ControlloRichiedente.ICONPATH
                        .immagine = _ControlloRichiedente.ICON
                        .codice = _ControlloRichiedente.CODICE
                        .identita = Nothing
                    End With
                    RaiseEvent PULSANTE_SPOSTATO(P, oldX, oldY)

                End If

                ' This reset is also reached after a plain press and release with no drag, where
                ' it only clears state that is already clear and repaints.
                _SpostamentoRichiesto = False
                _SpostamentoPossibile = False
                _ControlloRichiedente = Nothing
                _PosXRichiesta = 0
                _PosYRichiesta = 0
                Me.Refresh()

            End If
            'SE SONO IN MODALITà PROGRAMMAZIONE PRENDO L'EVENTO
            'SE SONO IN MODALITà NORMALE OBLIO.
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the occupancy matrix from the buttons currently on the panel. It clears the matrix,
    ''' then marks every cell covered by each button according to its shape. The button whose
    ''' top-left cell is (exceptX, exceptY) is skipped, so its space counts as free. Passing (0, 0)
    ''' skips none, because grid positions start at 1.
    ''' </summary>
    Private Sub CARICA_MATRICE_CASELLE_OCCUPATE(ByVal exceptX As Integer, ByVal exceptY As Integer)
        Try
            Dim I As Integer, J As Integer

            For I = 0 To XPulsanti
                For J = 0 To YPulsanti
                    _caselleOccupate(I, J) = False
                Next J
            Next I

            For Each ctl As Control In Me.Controls
                ' Compared by type name, so only PictureTouch buttons mark cells.
                If ctl.GetType.Name = "PictureTouch" Then
                    Dim tmp As PictureTouch = CType(ctl, PictureTouch)
                    If Not ((tmp.XINGRID = exceptX) And (tmp.YINGRID = exceptY)) Then
                        ' Cells are marked from the top-left across and down: a 2x3 button at (5,
                        ' 6) marks columns 5 and 6 on rows 6, 7 and 8. An unknown shape marks
                        ' nothing.
                        Select Case tmp.FORMA
                            Case 0
                                _caselleOccupate(tmp.XINGRID, tmp.YINGRID) = True
                            Case 1
                                _caselleOccupate(tmp.XINGRID, tmp.YINGRID) = True
                                _caselleOccupate(tmp.XINGRID + 1, tmp.YINGRID) = True
                            Case 2
                                _caselleOccupate(tmp.XINGRID, tmp.YINGRID) = True
                                _caselleOccupate(tmp.XINGRID, tmp.YINGRID + 1) = True
                            Case 3
                                _caselleOccupate(tmp.XINGRID, tmp.YINGRID) = True
                                _caselleOccupate(tmp.XINGRID + 1, tmp.YINGRID) = True
                                _caselleOccupate(tmp.XINGRID, tmp.YINGRID + 1) = True
                                _caselleOccupate(tmp.XINGRID + 1, tmp.YINGRID + 1) = True
                            Case 4
                                _caselleOccupate(tmp.XINGRID, tmp.YINGRID) = True
                                _caselleOccupate(tmp.XINGRID + 1, tmp.YINGRID) = True
                                _caselleOccupate(tmp.XINGRID + 2, tmp.YINGRID) = True
                            Case 5
                                _caselleOccupate(tmp.XINGRID, tmp.YINGRID) = True
                                _caselleOccupate(tmp.XINGRID + 1, tmp.YINGRID) = True
                                _caselleOccupate(tmp.XINGRID + 2, tmp.YINGRID) = True
                                _caselleOccupate(tmp.XINGRID, tmp.YINGRID + 1) = True
                                _caselleOccupate(tmp.XINGRID + 1, tmp.YINGRID + 1) = True
                                _caselleOccupate(tmp.XINGRID + 2, tmp.YINGRID + 1) = True
                            Case 6
                                _caselleOccupate(tmp.XINGRID, tmp.YINGRID) = True
                                _caselleOccupate(tmp.XINGRID, tmp.YINGRID + 1) = True
                                _caselleOccupate(tmp.XINGRID, tmp.YINGRID + 2) = True
                            Case 7
                                _caselleOccupate(tmp.XINGRID, tmp.YINGRID) = True
                                _caselleOccupate(tmp.XINGRID, tmp.YINGRID + 1) = True
                                _caselleOccupate(tmp.XINGRID, tmp.YINGRID + 2) = True
                                _caselleOccupate(tmp.XINGRID + 1, tmp.YINGRID) = True
                                _caselleOccupate(tmp.XINGRID + 1, tmp.YINGRID + 1) = True
                                _caselleOccupate(tmp.XINGRID + 1, tmp.YINGRID + 2) = True
                            Case 8
                                _caselleOccupate(tmp.XINGRID, tmp.YINGRID) = True
                                _caselleOccupate(tmp.XINGRID, tmp.YINGRID + 1) = True
                                _caselleOccupate(tmp.XINGRID, tmp.YINGRID + 2) = True
                                _caselleOccupate(tmp.XINGRID + 1, tmp.YINGRID) = True
                                _caselleOccupate(tmp.XINGRID + 1, tmp.YINGRID + 1) = True
                                _caselleOccupate(tmp.XINGRID + 1, tmp.YINGRID + 2) = True
                                _caselleOccupate(tmp.XINGRID + 2, tmp.YINGRID) = True
                                _caselleOccupate(tmp.XINGRID + 2, tmp.YINGRID + 1) = True
                                _caselleOccupate(tmp.XINGRID + 2, tmp.YINGRID + 2) = True
                        End Select
                    End If
                    tmp = Nothing
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when a shape with top-left cell (newX, newY) lies fully inside the grid and
    ''' none of its cells is marked in the occupancy matrix. It reads the matrix as last filled, so
    ''' CARICA_MATRICE_CASELLE_OCCUPATE must run first for the current layout.
    ''' </summary>
    Private Function CONTROLLO_SPAZIO_LIBERO(ByVal newX As Integer, ByVal newY As Integer, ByVal newForma As Byte) As Boolean
        Try
            ' Starts as blocked, so a position of 0 or less, a shape that would run off the grid,
            ' or an unknown shape code all give False. For example, shape 4 (3x1) at column 5 is
            ' refused because 5 > 6 - 2.
            Dim Blocco As Boolean = True
            If (newX > 0) And (newY > 0) Then
                Select Case newForma
                    Case 0
                        If (newX <= XPulsanti) And (newY <= YPulsanti) Then
                            Blocco = _caselleOccupate(newX, newY)
                        End If
                    Case 1
                        If (newX <= XPulsanti - 1) And (newY <= YPulsanti) Then
                            Blocco = _caselleOccupate(newX, newY) Or
                                      _caselleOccupate(newX + 1, newY)
                        End If
                    Case 2
                        If (newX <= XPulsanti) And (newY <= YPulsanti - 1) Then
                            Blocco = _caselleOccupate(newX, newY) Or
                                      _caselleOccupate(newX, newY + 1)
                        End If
                    Case 3
                        If (newX <= XPulsanti - 1) And (newY <= YPulsanti - 1) Then
                            Blocco = _caselleOccupate(newX, newY) Or
                                     _caselleOccupate(newX + 1, newY) Or
                                     _caselleOccupate(newX, newY + 1) Or
                                     _caselleOccupate(newX + 1, newY + 1)
                        End If
                    Case 4
                        If (newX <= XPulsanti - 2) And (newY <= YPulsanti) Then
                            Blocco = _caselleOccupate(newX, newY) Or
                                     _caselleOccupate(newX + 1, newY) Or
                                     _caselleOccupate(newX + 2, newY)
                        End If
                    Case 5
                        If (newX <= XPulsanti - 2) And (newY <= YPulsanti - 1) Then
                            Blocco = _caselleOccupate(newX, newY) Or
                                     _caselleOccupate(newX + 1, newY) Or
                                     _caselleOccupate(newX + 2, newY) Or
                                     _caselleOccupate(newX, newY + 1) Or
                                     _caselleOccupate(newX + 1, newY + 1) Or
                                     _caselleOccupate(newX + 2, newY + 1)
                        End If
                    Case 6
                        If (newX <= XPulsanti) And (newY <= YPulsanti - 2) Then
                            Blocco = _caselleOccupate(newX, newY) Or
                                     _caselleOccupate(newX, newY + 1) Or
                                     _caselleOccupate(newX, newY + 2)
                        End If
                    Case 7
                        If (newX <= XPulsanti - 1) And (newY <= YPulsanti - 2) Then
                            Blocco = _caselleOccupate(newX, newY) Or
                                     _caselleOccupate(newX, newY + 1) Or
                                     _caselleOccupate(newX, newY + 2) Or
                                     _caselleOccupate(newX + 1, newY + 0) Or
                                     _caselleOccupate(newX + 1, newY + 1) Or
                                     _caselleOccupate(newX + 1, newY + 2)
                        End If
                    Case 8
                        If (newX <= XPulsanti - 2) And (newY <= YPulsanti - 2) Then
                            Blocco = _caselleOccupate(newX, newY) Or
                                     _caselleOccupate(newX, newY + 1) Or
                                     _caselleOccupate(newX, newY + 2) Or
                                     _caselleOccupate(newX + 1, newY + 0) Or
                                     _caselleOccupate(newX + 1, newY + 1) Or
                                     _caselleOccupate(newX + 1, newY + 2) Or
                                     _caselleOccupate(newX + 2, newY + 0) Or
                                     _caselleOccupate(newX + 2, newY + 1) Or
                                     _caselleOccupate(newX + 2, newY + 2)
                        End If
                End Select
            End If
            ' Blocked means at least one cell is taken, so free is its negation.
            Return Not Blocco
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Handles a click on the empty panel, not on a button. In programming mode it asks the host to
    ''' insert a new button at the last hover cell, with empty data, shape 0, and a fit flag for
    ''' each shape at that cell. In normal mode the click is ignored.
    ''' </summary>
    Private Sub PANEL_GESTIONECLICK(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click

        Try
            ' This flag is set when the pointer moved while pressed. Since Click comes before
            ' MouseUp, a swipe leaves it set and is not taken as a click.
            If (_PANEL_SpostamentoRichiesto) Then
                Exit Sub
            End If

            If _modalitaProgrammazione Then
                'RICHIEDO INSERIMENTO PULSANTE
                Dim P As PULSANTE
                With P
                    .posX = _PANEL_CASELLAX
                    .posY = _PANEL_CASELLAY
                    .forma = 0
                    .testo = ""
                    .pathImmagine = ""
                    .immagine = Nothing
                    .codice = ""
                    .identita = Nothing

                    With Me
                        ' (0, 0) matches no button, so every existing button is marked.
                        .CARICA_MATRICE_CASELLE_OCCUPATE(0, 0)
                        Dim CONTROLLO_00_OK As Boolean = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 0)
                        Dim CONTROLLO_01_OK As Boolean = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 1)
                        Dim CONTROLLO_02_OK As Boolean = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 2)
                        Dim CONTROLLO_03_OK As Boolean = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 3)
                        Dim CONTROLLO_04_OK As Boolean = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 4)
                        Dim CONTROLLO_05_OK As Boolean = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 5)
                        Dim CONTROLLO_06_OK As Boolean = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 6)
                        Dim CONTROLLO_07_OK As Boolean = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 7)
                        Dim CONTROLLO_08_OK As Boolean = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 8)
                        RaiseEvent INSERISCI_MODIFICA_PULSANTE(False, P, CONTROLLO_00_OK, CONTROLLO_01_OK, CONTROLLO_02_OK, CONTROLLO_03_OK,
                                                                      CONTROLLO_04_OK, CONTROLLO_05_OK, CONTROLLO_06_OK, CONTROLLO_07_OK, CONTROLLO_08_OK)

                    End With
                End With
            Else
                'SE SONO IN MODALITà UTILIZZO NORMALE OBLIO L'EVENTO
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "GESTIONE MOUSE PER PANNELLO"

    ''' <summary>
    ''' Panel-level mouse state: the press flag, whether movement happened during the press, the
    ''' first and last positions of that movement in pixels, whether the pointer is over the panel,
    ''' and the 1-based hover cell.
    ''' </summary>
    Private _PANEL_MOUSEISDOWN As Boolean = False
    Private _PANEL_SpostamentoRichiesto As Boolean = False
    Private _PANEL_MOUSESTART_X As Integer = 0
    Private _PANEL_MOUSESTART_Y As Integer = 0
    Private _PANEL_MOUSEEND_X As Integer = 0
    Private _PANEL_MOUSEEND_Y As Integer = 0
    Private _PANEL_MOUSEISIN As Integer = 0
    Private _PANEL_CASELLAX As Integer = 0
    Private _PANEL_CASELLAY As Integer = 0

    Private Sub PanelTouch_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        _PANEL_MOUSEISIN = True
    End Sub
    ''' <summary>
    ''' Repaints so the hover-cell highlight disappears when the pointer leaves.
    ''' </summary>
    Private Sub PanelTouch_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        _PANEL_MOUSEISIN = False
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' A new press starts with no movement recorded. The start point is taken from the first
    ''' MouseMove, not from here.
    ''' </summary>
    Private Sub PANEL_GESTIONEMOUSEDOWN(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Try
            'SUL DOWN INIZIALIZZO IL MOVIMENTO
            _PANEL_MOUSEISDOWN = True
            _PANEL_SpostamentoRichiesto = False
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' While the button is pressed, records the first and latest pointer positions for swipe
    ''' detection. On every move it also works out the hover cell and repaints, which makes the
    ''' hover highlight follow the pointer.
    ''' </summary>
    Private Sub PANEL_GESTIONEMOUSEMOVE(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Try
            'SE NON VIENE FATTO IL DOWN NON EFFETTUO IL TRACCIAMENTO DEL MOVIMENTO

            If _PANEL_MOUSEISDOWN Then
                If _PANEL_SpostamentoRichiesto = False Then
                    _PANEL_SpostamentoRichiesto = True
                    _PANEL_MOUSESTART_X = e.X
                    _PANEL_MOUSESTART_Y = e.Y
                End If
                _PANEL_MOUSEEND_X = e.X
                _PANEL_MOUSEEND_Y = e.Y
            End If
            ' With WMIN 100, x = 250 lies in column Fix(2.5) + 1 = 3.
            Dim PosX As Integer = Fix(e.X / WMIN) + 1
            Dim PosY As Integer = Fix(e.Y / HMIN) + 1
            _PANEL_CASELLAX = PosX
            _PANEL_CASELLAY = PosY
            Me.Refresh()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub PANEL_GESTIONEMOUSEUP(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        '1. CONTROLLO SE IL TASTO MOUSE è STATO PREMUTO
        '2. CONTROLLO SE è STATO FATTO UN MOVIMENTO RILEVANTE
        '3. LO INTERPRETO (DESTRA, SINISTRA, ALTO, BASSO)
        '4. GENERO L'EVENTO PER LA PAGINA ZONA DA TRATTARE
        Try

            'SE SONO IN MODALITà PROGRAMMAZIONE NON VIENE INTERPRETATO LO SPOSTAMENTO
            'Se c'era spostamento allora
            If _PANEL_SpostamentoRichiesto And _modalitaProgrammazione = False Then
                'Primo test se mi sono spostato
                Dim DistanzaXInPixel As Integer = _PANEL_MOUSEEND_X - _PANEL_MOUSESTART_X
                Dim DistanzaYInPixel As Integer = _PANEL_MOUSEEND_Y - _PANEL_MOUSESTART_Y

                ' Movement is measured in whole cells, truncated toward zero. Example with WMIN
                ' and HMIN 100, moving from (300, 100) to (180, 350): DeltaX = Fix(-1.2) = -1 and
                ' DeltaY = Fix(2.5) = 2. The X tests come first, so direction 0 is raised and the
                ' vertical motion is ignored. A move shorter than one cell on both axes raises
                ' nothing.
                Dim DeltaX As Integer = Fix(DistanzaXInPixel / WMIN)
                Dim DeltaY As Integer = Fix(DistanzaYInPixel / HMIN)
                If DeltaX <= -1 Then
                    'DIREZIONE X LEFT
                    RaiseEvent MAGIC_SCROLL(0)
                ElseIf DeltaX >= 1 Then
                    'DIREZIONE X RIGHT
                    RaiseEvent MAGIC_SCROLL(1)
                ElseIf DeltaY <= -1 Then
                    'DIREZIONE Y UP
                    RaiseEvent MAGIC_SCROLL(2)
                ElseIf DeltaY >= 1 Then
                    'DIREZIONE Y DOWN
                    RaiseEvent MAGIC_SCROLL(3)
                End If

            End If
            'AZZERO!! PER IL PROSSIMO MOVIMENTO
            _PANEL_MOUSEISDOWN = False
            ' Reset in every mode, so the next press starts clean even after a programming-mode
            ' press.
            _PANEL_SpostamentoRichiesto = False
            _PANEL_MOUSESTART_X = 0
            _PANEL_MOUSESTART_Y = 0
            _PANEL_MOUSEEND_X = 0
            _PANEL_MOUSEEND_Y = 0
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "EVENTI"
    ''' <summary>
    ''' Reports a button moved by dragging, with its new state and its previous top-left cell.
    ''' </summary>
    Public Event PULSANTE_SPOSTATO(ByVal pulsanteNew As PULSANTE, ByVal oldX As Byte, ByVal oldY As Byte)
    ''' <summary>
    ''' Swipe direction codes: 0 left, 1 right, 2 up, 3 down.
    ''' </summary>
    Public Event MAGIC_SCROLL(ByVal direzione As Byte)
    ''' <summary>
    ''' inAggiornamento is True for a click on an existing button and False for a click on an empty
    ''' cell. Each forma_NN_OK says whether shape NN fits at the pulsante cell, not counting the
    ''' clicked button itself.
    ''' </summary>
    Public Event INSERISCI_MODIFICA_PULSANTE(ByVal inAggiornamento As Boolean, ByVal pulsante As PULSANTE,
                                             ByVal forma_00_OK As Boolean, ByVal forma_01_OK As Boolean, ByVal forma_02_OK As Boolean, ByVal forma_03_OK As Boolean,
                                             ByVal forma_04_OK As Boolean, ByVal forma_05_OK As Boolean, ByVal forma_06_OK As Boolean, ByVal forma_07_OK As Boolean, ByVal forma_08_OK As Boolean)
    ''' <summary>
    ''' Raised for a normal-mode click on a button.
    ''' </summary>
    Public Event PULSANTE_CLICK(ByVal pulsante As PULSANTE)

#End Region

#Region "PULSANTE TOUCH"

    ''' <summary>
    ''' A button drawn over a crop of the panel background. It tracks hover, press and enabled state
    ''' to choose one of four images, and draws an optional icon and outlined text sized to fit. A
    ''' press that moves more than 50 pixels becomes a stream of MousePressMove events, which the
    ''' panel handles as a drag.
    ''' </summary>
    Private Class PictureTouch
        Inherits System.Windows.Forms.PictureBox

#Region "VARIABILI PRIVATE"

        'Immagini touch
        ''' <summary>
        ''' Immagine da utilizzare quando il controllo è in stato 'Normale' (ovvero non Disabilitato)
        ''' </summary>
        ''' <remarks></remarks>
        Private _normalImage As Image = Nothing
        ''' <summary>
        ''' Immagine da utilizzare quando il controllo è in stato 'MouseHover'
        ''' </summary>
        ''' <remarks></remarks>
        Private _mouseHoverImage As Image = Nothing
        ''' <summary>
        ''' Immagine da utilizzare quando il controllo mentre sta avvenendo il click
        ''' </summary>
        ''' <remarks></remarks>
        Private _mouseClickImage As Image = Nothing
        ''' <summary>
        ''' Immagine da utilizzare quando il controllo è in stato 'Disable'
        ''' </summary>
        ''' <remarks></remarks>
        Private _disableImage As Image = Nothing

        ''' <summary>
        ''' Crop of the panel's stretched background for this button's area. The panel creates and
        ''' disposes it, and it is painted first, so the button appears to sit on the panel's
        ''' background.
        ''' </summary>
        Private _sfondoContainer As Image = Nothing
        'Gestione Eventi
        Private _mouseISIN As Boolean = False
        Private _mouseISDOWN As Boolean = False
        ''' <summary>
        ''' True from each press until the pointer moves past _DELTA_TOLLERANZA; while it is True,
        ''' moves are not reported as drag moves. _POS_INIZIALE_X and _POS_INIZIALE_Y hold the press
        ''' point in button coordinates.
        ''' </summary>
        Private _INIBITORE_SPOSTAMENTO As Boolean = True
        Private _POS_INIZIALE_X As Integer = 0
        Private _POS_INIZIALE_Y As Integer = 0
        ''' <summary>
        ''' Pixels the pointer must move from the press point, on either axis, before a drag starts.
        ''' </summary>
        Private Const _DELTA_TOLLERANZA As Integer = 50


        'Slot stato
        Private Enum Stati
            NORMAL = 0
            MOUSEHOVER = 1
            MOUSECLICK = 2
            DISABLE = 3
        End Enum

        ''' <summary>
        ''' Set by AGGIORNA_SFONDO and read by OnPaint to pick the image.
        ''' </summary>
        Private _statoCorrente As Stati = Stati.NORMAL

        'Proprietà Slot Pulsante
        Private _icon As Image = Nothing
        Private _testo As String = ""
        Private _forma As Byte = 0
        Private _xInGrid As Integer = 0
        Private _yInGrid As Integer = 0
        Private _codice As String = ""
        Private _identita As Object = Nothing
        Private _imagePath As String = ""

#End Region

#Region "PROPRIETA PICTURE TOUCH"

        Public Property NormalImage() As Image
            Get
                Return _normalImage
            End Get
            Set(ByVal value As Image)
                Try
                    _normalImage = value
                Catch ex As Exception
                    Throw ex
                End Try
            End Set
        End Property
        Public Property MouseHoverImage() As Image
            Get
                Return _mouseHoverImage
            End Get
            Set(ByVal value As Image)
                Try
                    _mouseHoverImage = value
                Catch ex As Exception
                    Throw ex
                End Try
            End Set
        End Property
        Public Property MouseClickImage() As Image
            Get
                Return _mouseClickImage
            End Get
            Set(ByVal value As Image)
                Try
                    _mouseClickImage = value
                Catch ex As Exception
                    Throw ex
                End Try
            End Set
        End Property
        Public Property DisableImage() As Image
            Get
                Return _disableImage
            End Get
            Set(ByVal value As Image)
                Try
                    _disableImage = value
                Catch ex As Exception
                    Throw ex
                End Try
            End Set
        End Property

        ''' <summary>
        ''' Assigning a crop repaints the button through AGGIORNA_SFONDO. The setter doesn't dispose
        ''' the previous image; the panel disposes it after assigning the new one.
        ''' </summary>
        Public Property SfondoContainer() As Image
            Get
                Return _sfondoContainer
            End Get
            Set(ByVal value As Image)
                Try
                    _sfondoContainer = value
                    AGGIORNA_SFONDO()
                Catch ex As Exception
                    Throw ex
                End Try
            End Set
        End Property

#End Region

#Region "GESTIONE STATI PICTURE TOUCH"

        ''' <summary>
        ''' Each mouse and enabled-state override updates its flag, recomputes the state and
        ''' repaints. It then calls the base method, so the standard events still fire and the
        ''' panel's handlers run.
        ''' </summary>
        Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
            Try
                _mouseISIN = True
                AGGIORNA_SFONDO()
                MyBase.OnMouseEnter(e)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
            Try
                _mouseISIN = False
                AGGIORNA_SFONDO()
                MyBase.OnMouseLeave(e)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' A new press locks dragging again and remembers where it started, so every press needs
        ''' its own 50-pixel move before it counts as a drag.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
            Try
                _mouseISDOWN = True
                _INIBITORE_SPOSTAMENTO = True
                _POS_INIZIALE_X = e.X
                _POS_INIZIALE_Y = e.Y
                AGGIORNA_SFONDO()
                MyBase.OnMouseDown(e)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Releasing clears only the press flag; the tolerance lock is reset at the next press.
        ''' </summary>
        Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
            Try
                _mouseISDOWN = False
                AGGIORNA_SFONDO()
                MyBase.OnMouseUp(e)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
            Try
                AGGIORNA_SFONDO()
                MyBase.OnEnabledChanged(e)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Pressed wins over hover. A disabled button is given the DISABLE state when a disable
        ''' image is set, otherwise the NORMAL state.
        ''' </summary>
        Private Sub AGGIORNA_SFONDO()
            Try
                If Me.Enabled Then
                    If _mouseISDOWN Then
                        _statoCorrente = Stati.MOUSECLICK
                    ElseIf _mouseISIN Then
                        _statoCorrente = Stati.MOUSEHOVER
                    Else
                        _statoCorrente = Stati.NORMAL
                    End If
                ElseIf IsNothing(_disableImage) Then
                    _statoCorrente = Stati.NORMAL
                Else
                    _statoCorrente = Stati.DISABLE
                End If
                ' Refresh repaints immediately, so each state change is visible at once.
                Me.Refresh()
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

#End Region

#Region "COSTRUTTORE"
        ''' <summary>
        ''' Owner drawing with double buffering, as on the panel, so the repaints on every hover or
        ''' press don't flicker.
        ''' </summary>
        Public Sub New()
            Try
                'Creazione Dinamica Controlli
                Me.SetStyle(ControlStyles.UserPaint, True)
                Me.SetStyle(ControlStyles.DoubleBuffer, True)
                Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
                Me.DoubleBuffered = True
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

#End Region

#Region "PROPRIETA PULSANTE"

        Public Property ICON() As Image
            Get
                Return _icon
            End Get
            Set(ByVal value As Image)
                Try
                    _icon = value
                Catch ex As Exception
                    Throw
                End Try
            End Set
        End Property

        ''' <summary>
        ''' Setting the text repaints, since font fitting and drawing depend on it. The other data
        ''' setters don't repaint.
        ''' </summary>
        Public Property TESTO() As String
            Get
                Return _testo
            End Get
            Set(ByVal value As String)
                _testo = value
                Me.Refresh()
            End Set
        End Property

        ''' <summary>
        ''' Shape code. It only describes the size; the panel sets the actual pixel size separately
        ''' at creation.
        ''' </summary>
        Public Property FORMA() As Byte
            Get
                Return _forma
            End Get
            Set(ByVal value As Byte)
                _forma = value
            End Set
        End Property

        ''' <summary>
        ''' The 1-based top-left cell on the panel grid. The panel uses it for layout, occupancy and
        ''' events, and updates it when a drag is dropped.
        ''' </summary>
        Public Property XINGRID() As Integer
            Get
                Return _xInGrid
            End Get
            Set(ByVal value As Integer)
                _xInGrid = value
            End Set
        End Property

        Public Property YINGRID() As Integer
            Get
                Return _yInGrid
            End Get
            Set(ByVal value As Integer)
                _yInGrid = value
            End Set
        End Property

        Public Property CODICE() As String
            Get
                Return _codice
            End Get
            Set(ByVal value As String)
                _codice = value
            End Set
        End Property

        Public Property IDENTITA() As Object
            Get
                Return _identita
            End Get
            Set(ByVal value As Object)
                Try
                    _identita = value
                Catch ex As Exception
                    Throw
                End Try
            End Set
        End Property

        Public Property ICONPATH() As String
            Get
                Return _imagePath
            End Get
            Set(ByVal value As String)
                _imagePath = value
            End Set
        End Property

#End Region

#Region "METODI PULSANTE"
        ''' <summary>
        ''' Draws in layers: the background crop, then the image for the current state stretched
        ''' over the whole button. With an icon, it draws the icon with a 5-pixel margin and the
        ''' text in the bottom 40 percent. Without one, it draws a silver panel inset 5 pixels and
        ''' centres the text over the whole button. Missing images are skipped.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)
            Try
                'Sfondo
                If (Not IsNothing(_sfondoContainer)) Then
                    pe.Graphics.DrawImage(_sfondoContainer, 0, 0, Me.Width, Me.Height)
                End If

                'Immagine di fondo
                Select Case _statoCorrente
                    Case Stati.NORMAL
                        If (Not IsNothing(_normalImage)) Then
                            pe.Graphics.DrawImage(_normalImage, 0, 0, Me.Width, Me.Height)
                        End If
                    Case Stati.MOUSEHOVER
                        If (Not IsNothing(_mouseHoverImage)) Then
                            pe.Graphics.DrawImage(_mouseHoverImage, 0, 0, Me.Width, Me.Height)
                        End If
                    Case Stati.MOUSECLICK
                        If (Not IsNothing(_mouseClickImage)) Then
                            pe.Graphics.DrawImage(_mouseClickImage, 0, 0, Me.Width, Me.Height)
                        End If
                    Case Stati.DISABLE
                        If (Not IsNothing(_disableImage)) Then
                            pe.Graphics.DrawImage(_disableImage, 0, 0, Me.Width, Me.Height)
                        End If
                End Select

                'Icona
                ' Scrivo la stringa in basso o su tutto il pulsante in base all'icona:
                Dim _layoutRectangleF As RectangleF
                If (Not IsNothing(_icon)) Then
                    Dim BMarginX As Single = 5F
                    Dim BMarginY As Single = 5F
                    pe.Graphics.DrawImage(_icon, (0F + BMarginX), (0F + BMarginY), (Me.Width - (2 * BMarginX)), (Me.Height - (2 * BMarginY)))
                    ' With a button 100 pixels high, the text band runs from y 60 to y 100.
                    _layoutRectangleF = New RectangleF(0F, (Me.Height * 0.6), Me.Width, (Me.Height * 0.4))
                Else
                    _layoutRectangleF = New RectangleF(0F, 0F, Me.Width, Me.Height)
                    Dim margineX As Single = 5F
                    Dim margineY As Single = 5F
                    Dim RFillScritta As New RectangleF(0F + margineX, 0F + margineY, Me.Width - (2 * margineX), Me.Height - (2 * margineY))
                    pe.Graphics.FillRectangle(Brushes.Silver, RFillScritta)
                End If

                ' Usato per scrivere la stringa:
                Dim _stringFormat As New StringFormat(StringFormatFlags.LineLimit)
                _stringFormat.Alignment = StringAlignment.Center
                _stringFormat.LineAlignment = StringAlignment.Center
                ' Starts at 14 points and is shrunk to fit. The font actually used is the one
                ' handed back through ByRef, and that is the one disposed below.
                Dim _fontTesto As New Font("Arial", 14, FontStyle.Regular)
                ' Autoadattamento del font al rettangolo:
                Dim nAutoAdattamentiFont As Integer = 0
                nAutoAdattamentiFont = PaintAutoAdattamentoFont(pe, _testo, _fontTesto, _layoutRectangleF, _stringFormat)
                ' Un piccola scrittura:
                PaintScriviStringa(pe, Me.TESTO, _fontTesto, Brushes.Black, _layoutRectangleF, _stringFormat, True, Brushes.White)
                _fontTesto.Dispose()
                _stringFormat.Dispose()

            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Shrinks fontStringa by 25 percent at a time while the text, wrapped to the rectangle's
        ''' width, is taller than the rectangle and the size is above 10. Each replaced font is
        ''' disposed, and the new one is handed back through ByRef. From 14 the sizes go to 10.5,
        ''' then 7.875, where the loop stops even if the text still overflows. Returns the number of
        ''' shrinks.
        ''' </summary>
        Private Function PaintAutoAdattamentoFont(ByRef e As PaintEventArgs, ByVal stringa As String, ByRef fontStringa As Font, ByVal layoutRettangoloF As RectangleF, ByVal formatoTesto As StringFormat) As Integer
            Dim nAutoAdattamentiFont As Integer = 0
            Try

                ' The measuring height is twice the button height, larger than the layout
                ' rectangle, so MeasureString can report overflow instead of being capped at the
                ' rectangle.
                Dim maxLayoutSizeF As New SizeF(layoutRettangoloF.Width, (Me.Height * 2))
                ' Riduco il carattere finché il testo non entra nel rettangolo:
                While e.Graphics.MeasureString(stringa, fontStringa, maxLayoutSizeF, formatoTesto).Height > layoutRettangoloF.Height AndAlso fontStringa.Size > 10
                    Dim DimensioneFont As Single = fontStringa.Size * 0.75
                    Dim vecchioFont As Font = fontStringa
                    fontStringa = New Font(fontStringa.FontFamily, DimensioneFont, fontStringa.Style)
                    vecchioFont.Dispose()
                    nAutoAdattamentiFont += 1
                End While
            Catch ex As Exception
                Throw ex
            End Try

            Return nAutoAdattamentiFont
        End Function

        ''' <summary>
        ''' Draws the text centred in the rectangle. With withBordo, it first draws the text eight
        ''' times in coloreBordo, each one pixel off in a different direction, which gives the final
        ''' text a one-pixel outline. Without it, it fills the rectangle inset 5 pixels with
        ''' coloreBordo as a plain backing.
        ''' </summary>
        Private Sub PaintScriviStringa(ByVal e As PaintEventArgs, ByVal stringa As String, ByVal fontStringa As Font, ByVal coloreTesto As Brush, ByVal layoutRettangoloF As RectangleF, ByVal formatoTesto As StringFormat, ByVal withBordo As Boolean, ByVal coloreBordo As Brush)
            Try

                If withBordo Then
                    ' Qui disegna il testo 9 volte: 8 spostate di un pixel intorno a quella finale e centrale
                    Dim NewLayoutBordo1 As New RectangleF(layoutRettangoloF.X + 1, layoutRettangoloF.Y, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, NewLayoutBordo1, formatoTesto)
                    Dim NewLayoutBordo2 As New RectangleF(layoutRettangoloF.X, layoutRettangoloF.Y + 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, NewLayoutBordo2, formatoTesto)
                    Dim NewLayoutBordo3 As New RectangleF(layoutRettangoloF.X - 1, layoutRettangoloF.Y, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, NewLayoutBordo3, formatoTesto)
                    Dim NewLayoutBordo4 As New RectangleF(layoutRettangoloF.X, layoutRettangoloF.Y - 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, NewLayoutBordo4, formatoTesto)
                    Dim NewLayoutBordo5 As New RectangleF(layoutRettangoloF.X + 1, layoutRettangoloF.Y + 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, NewLayoutBordo5, formatoTesto)
                    Dim NewLayoutBordo6 As New RectangleF(layoutRettangoloF.X + 1, layoutRettangoloF.Y - 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, NewLayoutBordo6, formatoTesto)
                    Dim NewLayoutBordo7 As New RectangleF(layoutRettangoloF.X - 1, layoutRettangoloF.Y + 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, NewLayoutBordo7, formatoTesto)
                    Dim NewLayoutBordo8 As New RectangleF(layoutRettangoloF.X - 1, layoutRettangoloF.Y - 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, NewLayoutBordo8, formatoTesto)
                Else
                    Dim margineX As Single = 5F
                    Dim margineY As Single = 5F
                    Dim RFillScritta As New RectangleF(layoutRettangoloF.X + margineX, layoutRettangoloF.Y + margineY, layoutRettangoloF.Width - (2 * margineX), layoutRettangoloF.Height - (2 * margineY))
                    e.Graphics.FillRectangle(coloreBordo, RFillScritta)
                End If
                e.Graphics.DrawString(stringa, fontStringa, coloreTesto, layoutRettangoloF, formatoTesto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
#End Region

#Region "GESTIONE MOUSE PER PULSANTI"

        ''' <summary>
        ''' Raised for each move after the press has passed the tolerance. It carries the original
        ''' press point, so the panel can keep the grip offset.
        ''' </summary>
        Public Event MousePressMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal startX As Integer, ByVal startY As Integer)

        ''' <summary>
        ''' While pressed and still locked, it only watches for a move larger than _DELTA_TOLLERANZA
        ''' on either axis. That move unlocks dragging without being reported itself; each later
        ''' move is reported through MousePressMove until the next press locks it again. Example: a
        ''' press at (20, 20) unlocks when x or y reaches 71, or drops below -30.
        ''' </summary>
        Private Sub RichiestaSpostamento(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
            Try

                'Gestione SpostamentoRichiesto
                If _mouseISDOWN Then
                    'Se il flag di inibizione dello spostamento è abilitato
                    If _INIBITORE_SPOSTAMENTO Then
                        'Se mi sono spostato oltre la tolleranza consentita,
                        'sblocco il comportamento di spostamento
                        If (Math.Abs(e.X - _POS_INIZIALE_X) > _DELTA_TOLLERANZA) Or (Math.Abs(e.Y - _POS_INIZIALE_Y) > _DELTA_TOLLERANZA) Then
                            _INIBITORE_SPOSTAMENTO = False
                        End If

                    Else    'Altrimenti, se posso effettuare lo spostamento
                        RaiseEvent MousePressMove(sender, e, _POS_INIZIALE_X, _POS_INIZIALE_Y)
                    End If

                End If

            Catch ex As Exception
                Throw ex
            End Try
        End Sub

#End Region

    End Class

#End Region

End Class
