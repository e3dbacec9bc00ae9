' Implements a keyboard key drawn on a picture box that swaps its background image with the mouse
' and enabled state, and paints up to five text labels: one in each corner and one in the center.
' Mouse and enable overrides update two flags and then call AGGIORNA_SFONDO. That method picks the
' image to show from those flags and the four stored images. OnPaint draws a bevel border, then
' each label through PaintScriviStringa, which can outline the text. The enclosing control also
' declares the click delegates and the SPECIAL_KEYS enum.
Imports System.Runtime.InteropServices
Partial Public Class TastieraAlfanumerica
    Inherits UserControl


    Public Class PictureBoxKey
        Inherits PictureBox


        ''' <summary>
        ''' Holds the idle image set through BackgroundImage, while the base BackgroundImage holds
        ''' whatever is currently shown. This buffer is the fallback each time a state image is
        ''' Nothing.
        ''' </summary>
        Private _backgroundImageBuffer As Image = Nothing
        Private _mouseHoverImage As Image = Nothing
        Private _mouseClickImage As Image = Nothing
        Private _disableImage As Image = Nothing

        ''' <summary>
        ''' The getter returns the displayed image, which may be the hover, click or disabled image
        ''' rather than the last value set. The setter stores into the buffer and re-evaluates, so
        ''' setting a new idle image while the pointer is over the key keeps the hover image on
        ''' screen.
        ''' </summary>
        Public Overrides Property BackgroundImage() As Image
            Get
                Return MyBase.BackgroundImage
            End Get
            Set(ByVal value As Image)
                Try
                    _backgroundImageBuffer = value
                    AGGIORNA_SFONDO()
                Catch ex As Exception
                    Throw ex
                End Try
            End Set
        End Property
        ''' <summary>
        ''' Optional: when Nothing, hovering shows the idle image. Setting it refreshes at once, so
        ''' the change appears immediately if the pointer is already over the key.
        ''' </summary>
        Public Property MouseHoverImage() As Image
            Get
                Return _mouseHoverImage
            End Get
            Set(ByVal value As Image)
                Try
                    _mouseHoverImage = value
                    AGGIORNA_SFONDO()
                Catch ex As Exception
                    Throw ex
                End Try
            End Set
        End Property
        ''' <summary>
        ''' Optional image for the pressed state; it has priority over the hover image while the
        ''' button is held down.
        ''' </summary>
        Public Property MouseClickImage() As Image
            Get
                Return _mouseClickImage
            End Get
            Set(ByVal value As Image)
                Try
                    _mouseClickImage = value
                    AGGIORNA_SFONDO()
                Catch ex As Exception
                    Throw ex
                End Try
            End Set
        End Property
        ''' <summary>
        ''' Shown whenever Enabled is False, regardless of the mouse flags; when Nothing, a disabled
        ''' key looks the same as an idle one.
        ''' </summary>
        Public Property DisableImage() As Image
            Get
                Return _disableImage
            End Get
            Set(ByVal value As Image)
                Try
                    _disableImage = value
                    AGGIORNA_SFONDO()
                Catch ex As Exception
                    Throw ex
                End Try
            End Set
        End Property


        ''' <summary>
        ''' Both flags are read only by AGGIORNA_SFONDO; _mouseISDOWN is checked before _mouseISIN,
        ''' so pressing outranks hovering.
        ''' </summary>
        Private _mouseISIN As Boolean = False
        Private _mouseISDOWN As Boolean = False
        ''' <summary>
        ''' The flag is set before the refresh so the new image is already in place when the base
        ''' method raises MouseEnter to handlers.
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
        ''' <summary>
        ''' Only the hover flag is cleared here; _mouseISDOWN stays True until OnMouseUp, so a key
        ''' left while held keeps showing the click image.
        ''' </summary>
        Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
            Try
                _mouseISIN = False
                AGGIORNA_SFONDO()
                MyBase.OnMouseLeave(e)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
            Try
                _mouseISDOWN = True
                AGGIORNA_SFONDO()
                MyBase.OnMouseDown(e)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Clearing the pressed flag falls back to the hover or idle image depending on whether the
        ''' pointer is still inside.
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
        ''' <summary>
        ''' Enabled already holds its new value when this runs, so the refresh picks the disabled
        ''' image or drops it.
        ''' </summary>
        Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
            Try
                AGGIORNA_SFONDO()
                MyBase.OnEnabledChanged(e)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Priority is disabled, then pressed, then hovering, then idle, with the idle buffer as
        ''' fallback at each level. Example: enabled, pressed, pointer inside, MouseClickImage
        ''' Nothing and MouseHoverImage set: the pressed branch is taken, so the idle image is shown
        ''' and not the hover image.
        ''' </summary>
        Private Sub AGGIORNA_SFONDO()
            Try
                If Me.Enabled = True Then
                    If _mouseISDOWN = True Then
                        If Not IsNothing(_mouseClickImage) Then
                            MyBase.BackgroundImage = _mouseClickImage
                        Else
                            MyBase.BackgroundImage = _backgroundImageBuffer
                        End If
                    Else
                        If _mouseISIN Then
                            If Not IsNothing(_mouseHoverImage) Then
                                MyBase.BackgroundImage = Me.MouseHoverImage
                            Else
                                MyBase.BackgroundImage = _backgroundImageBuffer
                            End If
                        Else
                            MyBase.BackgroundImage = _backgroundImageBuffer
                        End If
                    End If
                Else
                    ' The mouse flags are ignored but kept, so re-enabling restores the image
                    ' matching the current pointer state.
                    If Not IsNothing(_disableImage) Then
                        MyBase.BackgroundImage = _disableImage
                    Else
                        MyBase.BackgroundImage = _backgroundImageBuffer
                    End If
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Returned by CODE; painting does not read it.
        ''' </summary>
        Private _codice As String = ""
        ''' <summary>
        ''' Outline switch and color passed to PaintScriviStringa for all five labels; by default
        ''' every label gets a black outline.
        ''' </summary>
        Private _bordoTesto As Boolean = True
        Private _bordoColor As SolidBrush = Brushes.Black

        ''' <summary>
        ''' Each label has a size in points, a text and a brush. Q1 is drawn top-left, Q2 top-right,
        ''' Q3 bottom-right, Q4 bottom-left and QC centered. The setters below do not call
        ''' Invalidate, so a new value shows only at the next paint.
        ''' </summary>
        Private _Q1_fontSize As Single = 14
        Private _Q1_testo As String = ""
        Private _Q1_fontColor As SolidBrush = Brushes.White

        Private _Q2_fontSize As Single = 14
        Private _Q2_testo As String = ""
        Private _Q2_fontColor As SolidBrush = Brushes.Lime


        Private _Q3_fontSize As Single = 14
        Private _Q3_testo As String = ""
        Private _Q3_fontColor As SolidBrush = Brushes.Gray


        Private _Q4_fontSize As Single = 14
        Private _Q4_testo As String = ""
        Private _Q4_fontColor As SolidBrush = Brushes.Yellow

        Private _QC_fontSize As Single = 14
        Private _QC_testo As String = ""
        Private _QC_fontColor As SolidBrush = Brushes.White

        ''' <summary>
        ''' Plain storage: no redraw or image refresh happens when it changes.
        ''' </summary>
        Public Property CODE() As String
            Get
                Return _codice
            End Get
            Set(ByVal value As String)
                Try
                    _codice = value
                Catch ex As Exception
                    Throw ex
                End Try
            End Set
        End Property
        ''' <summary>
        ''' Only runs the base PictureBox constructor; all state comes from the field initializers.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Try
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Carattere alfanumerico Q1
        ''' </summary>
        Public Property Q1_fontSize() As Single
            Get
                Return _Q1_fontSize
            End Get
            Set(ByVal value As Single)
                ' A value of 0 or less makes the Font constructor in OnPaint throw
                ' ArgumentException, which propagates out of painting.
                _Q1_fontSize = value
            End Set
        End Property
        Public Property Q1() As String
            Get
                Return _Q1_testo
            End Get
            Set(ByVal value As String)
                _Q1_testo = value
            End Set
        End Property
        ''' <summary>
        ''' The default is a shared system brush from Brushes, so a brush assigned here must not be
        ''' disposed by this control.
        ''' </summary>
        Public Property Q1_Color() As SolidBrush
            Get
                Return _Q1_fontColor
            End Get
            Set(ByVal value As SolidBrush)
                _Q1_fontColor = value
            End Set
        End Property
        ''' <summary>
        ''' Carattere alfanumerico Q2
        ''' </summary>
        Public Property Q2_fontSize() As Single
            Get
                Return _Q2_fontSize
            End Get
            Set(ByVal value As Single)
                _Q2_fontSize = value
            End Set
        End Property
        Public Property Q2() As String
            Get
                Return _Q2_testo
            End Get
            Set(ByVal value As String)
                _Q2_testo = value
            End Set
        End Property
        Public Property Q2_Color() As SolidBrush
            Get
                Return _Q2_fontColor
            End Get
            Set(ByVal value As SolidBrush)
                _Q2_fontColor = value
            End Set
        End Property
        ''' <summary>
        ''' Carattere alfanumerico Q3
        ''' </summary>
        Public Property Q3_fontSize() As Single
            Get
                Return _Q3_fontSize
            End Get
            Set(ByVal value As Single)
                _Q3_fontSize = value
            End Set
        End Property
        Public Property Q3() As String
            Get
                Return _Q3_testo
            End Get
            Set(ByVal value As String)
                _Q3_testo = value
            End Set
        End Property
        Public Property Q3_Color() As SolidBrush
            Get
                Return _Q3_fontColor
            End Get
            Set(ByVal value As SolidBrush)
                _Q3_fontColor = value
            End Set
        End Property
        ''' <summary>
        ''' Carattere alfanumerico Q4
        ''' </summary>
        Public Property Q4_fontSize() As Single
            Get
                Return _Q4_fontSize
            End Get
            Set(ByVal value As Single)
                _Q4_fontSize = value
            End Set
        End Property
        Public Property Q4() As String
            Get
                Return _Q4_testo
            End Get
            Set(ByVal value As String)
                _Q4_testo = value
            End Set
        End Property
        Public Property Q4_Color() As SolidBrush
            Get
                Return _Q4_fontColor
            End Get
            Set(ByVal value As SolidBrush)
                _Q4_fontColor = value
            End Set
        End Property

        ''' <summary>
        ''' Carattere alfanumerico centrale
        ''' </summary>
        Public Property QC_fontSize() As Single
            Get
                Return _QC_fontSize
            End Get
            Set(ByVal value As Single)
                _QC_fontSize = value
            End Set
        End Property
        Public Property QC() As String
            Get
                Return _QC_testo
            End Get
            Set(ByVal value As String)
                _QC_testo = value
            End Set
        End Property
        Public Property QC_Color() As SolidBrush
            Get
                Return _QC_fontColor
            End Get
            Set(ByVal value As SolidBrush)
                _QC_fontColor = value
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
            Try
                ' The text area is inset by 2 pixels on every side. For example, an 80×40 key
                ' gives the rectangle (2, 2, 76, 36).
                Dim border As Integer = 2
                Dim _rettangoloBordato As New RectangleF(0 + border, 0 + border, Me.Width - border * 2, Me.Height - border * 2)


                ' A rectangle of full Width×Height puts its right and bottom edges just outside
                ' the client area, so only the top and left white lines are visible.
                pe.Graphics.DrawRectangle(Pens.White, 0, 0, Me.Width, Me.Height)

                ' Only the control named "_Key_029" gets two extra lines, with coordinates on an
                ' 86-unit grid scaled to the real size. Example: at 172×172 both factors are 2, so
                ' the black line runs from (0,78) to (44,78) and the white line from (44,78) down
                ' to the bottom edge.
                If Me.Name = "_Key_029" Then
                    Dim fattoreLarghezza As Decimal = CDec(Me.Width / 86)
                    Dim fattoreAltezza As Decimal = CDec(Me.Height / 86)
                    pe.Graphics.DrawLine(Pens.Black, 0, 39 * fattoreAltezza, 22 * fattoreLarghezza, 39 * fattoreAltezza)
                    pe.Graphics.DrawLine(Pens.White, 22 * fattoreLarghezza, 39 * fattoreAltezza, 22 * fattoreLarghezza, Me.Height)
                End If

                ' Shifted by -1, this rectangle hides its top and left edges and draws its right
                ' and bottom edges at Width-1 and Height-1. Together with the white edges this
                ' makes a bevel. It is drawn after the special-key lines so it overlays their
                ' ends.
                pe.Graphics.DrawRectangle(Pens.Black, -1, -1, Me.Width, Me.Height)

                ' LineLimit keeps only whole lines inside the layout rectangle, so a label too
                ' tall for the inset area loses its partial last line. Alignment sets the
                ' horizontal side and LineAlignment the vertical side for each of the five
                ' positions.
                Dim formatoTestoTopLeft As New StringFormat(StringFormatFlags.LineLimit)
                formatoTestoTopLeft.Alignment = StringAlignment.Near
                formatoTestoTopLeft.LineAlignment = StringAlignment.Near

                Dim formatoTestoTopRight As New StringFormat(StringFormatFlags.LineLimit)
                formatoTestoTopRight.Alignment = StringAlignment.Far
                formatoTestoTopRight.LineAlignment = StringAlignment.Near

                Dim formatoTestoBottonRight As New StringFormat(StringFormatFlags.LineLimit)
                formatoTestoBottonRight.Alignment = StringAlignment.Far
                formatoTestoBottonRight.LineAlignment = StringAlignment.Far

                Dim formatoTestoBottonLeft As New StringFormat(StringFormatFlags.LineLimit)
                formatoTestoBottonLeft.Alignment = StringAlignment.Near
                formatoTestoBottonLeft.LineAlignment = StringAlignment.Far

                Dim formatoTestoCenter As New StringFormat(StringFormatFlags.LineLimit)
                formatoTestoCenter.Alignment = StringAlignment.Center
                formatoTestoCenter.LineAlignment = StringAlignment.Center

                ' A new Arial font is created and disposed on each paint for each label; an empty
                ' text draws nothing, but its outline passes still run.
                Using fontQ1 As New Font("Arial", _Q1_fontSize, FontStyle.Regular)
                    Me.PaintScriviStringa(pe, _Q1_testo, fontQ1, _Q1_fontColor, _rettangoloBordato, formatoTestoTopLeft, _bordoTesto, _bordoColor)
                End Using
                Using fontQ2 As New Font("Arial", _Q2_fontSize, FontStyle.Regular)
                    Me.PaintScriviStringa(pe, _Q2_testo, fontQ2, _Q2_fontColor, _rettangoloBordato, formatoTestoTopRight, _bordoTesto, _bordoColor)
                End Using
                Using fontQ3 As New Font("Arial", _Q3_fontSize, FontStyle.Regular)
                    Me.PaintScriviStringa(pe, _Q3_testo, fontQ3, _Q3_fontColor, _rettangoloBordato, formatoTestoBottonRight, _bordoTesto, _bordoColor)
                End Using
                Using fontQ4 As New Font("Arial", _Q4_fontSize, FontStyle.Regular)
                    Me.PaintScriviStringa(pe, _Q4_testo, fontQ4, _Q4_fontColor, _rettangoloBordato, formatoTestoBottonLeft, _bordoTesto, _bordoColor)
                End Using
                Using fontQC As New Font("Arial", _QC_fontSize, FontStyle.Regular)
                    Me.PaintScriviStringa(pe, _QC_testo, fontQC, _QC_fontColor, _rettangoloBordato, formatoTestoCenter, _bordoTesto, _bordoColor)
                End Using

                formatoTestoTopLeft.Dispose()
                formatoTestoTopRight.Dispose()
                formatoTestoBottonRight.Dispose()
                formatoTestoBottonLeft.Dispose()
                formatoTestoCenter.Dispose()

            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Outlines text by drawing it eight times in the outline brush, offset by one pixel in
        ''' each direction, and then once in the text brush on top. Because only the layout
        ''' rectangle moves, each copy keeps the same alignment. With the outline on, a full paint
        ''' makes 45 DrawString calls for the five labels.
        ''' </summary>
        Private Sub PaintScriviStringa(ByVal e As System.Windows.Forms.PaintEventArgs, _
                          ByVal stringa As String, ByVal fontStringa As Font, ByVal coloreTesto As SolidBrush, _
                          ByVal layoutRettangoloF As RectangleF, ByVal formatoTesto As StringFormat, _
                          ByVal withBordo As Boolean, ByVal coloreBordo As SolidBrush)
            Try
                If withBordo = True Then
                    ' The eight offsets are (+1,0), (0,+1), (-1,0), (0,-1), then the diagonals
                    ' (+1,+1), (+1,-1), (-1,+1) and (-1,-1).
                    Dim _rettangoloBordo_nordEst = New RectangleF(layoutRettangoloF.X + 1, layoutRettangoloF.Y, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, _rettangoloBordo_nordEst, formatoTesto)

                    Dim _rettangoloBordo_sudEst = New RectangleF(layoutRettangoloF.X, layoutRettangoloF.Y + 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, _rettangoloBordo_sudEst, formatoTesto)

                    Dim _rettangoloBordo_nordOvest = New RectangleF(layoutRettangoloF.X - 1, layoutRettangoloF.Y, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, _rettangoloBordo_nordOvest, formatoTesto)

                    Dim _rettangoloBordo_sudOvest = New RectangleF(layoutRettangoloF.X, layoutRettangoloF.Y - 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, _rettangoloBordo_sudOvest, formatoTesto)

                    Dim _rettangoloBordo_diagonale1 = New RectangleF(layoutRettangoloF.X + 1, layoutRettangoloF.Y + 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, _rettangoloBordo_diagonale1, formatoTesto)

                    Dim _rettangoloBordo_diagonale2 = New RectangleF(layoutRettangoloF.X + 1, layoutRettangoloF.Y - 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, _rettangoloBordo_diagonale2, formatoTesto)

                    Dim _rettangoloBordo_diagonale3 = New RectangleF(layoutRettangoloF.X - 1, layoutRettangoloF.Y + 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, _rettangoloBordo_diagonale3, formatoTesto)

                    Dim _rettangoloBordo_diagonale4 = New RectangleF(layoutRettangoloF.X - 1, layoutRettangoloF.Y - 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, _rettangoloBordo_diagonale4, formatoTesto)
                End If

                ' The fill is drawn last; drawing it earlier would let the offset copies cover it.
                e.Graphics.DrawString(stringa, fontStringa, coloreTesto, layoutRettangoloF, formatoTesto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
    End Class
#Region "Varie"
    ''' <summary>
    ''' Click callback carrying the string produced by an ordinary key; SpecialKeyClickEventHandler
    ''' carries a SPECIAL_KEYS value instead.
    ''' </summary>
    Public Delegate Sub KeyClickEventHandler(ByVal stringa As String)

    ''' <summary>
    ''' Its parameters and IntPtr result have the shape of a Win32 low-level keyboard hook callback,
    ''' for use with platform invoke.
    ''' </summary>
    Private Delegate Function LowLevelKeyboardProcDelegate(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    ''' <summary>
    ''' Values 0 to 39 run without gaps, so they can index arrays sized 40 or more. INVIO shares
    ''' value 4 with ENTER, so ToString on that value may yield either name; compare values, not
    ''' names.
    ''' </summary>
    Public Enum SPECIAL_KEYS As Integer
        ESC = 0
        BACKSPACE = 1
        TAB = 2
        TABBACK = 3
        ENTER = 4
        CAPSLOCK = 5
        SHIFTSX = 6
        SHIFTDX = 7
        CTRLSX = 8
        CTRLDX = 9
        WINDOWSSX = 10
        WINDOWSDX = 11
        ALT = 12
        ALTGR = 13
        SPACEBAR = 14
        UP = 15
        LEFT = 16
        DOWN = 17
        RIGHT = 18
        STAMP = 19
        BLOCSCORR = 20
        PAUSE = 21
        INS = 22
        HOME = 23
        PAGEUP = 24
        PAGEDOWN = 25
        CANC = 26
        FINE = 27
        F1 = 28
        F2 = 29
        F3 = 30
        F4 = 31
        F5 = 32
        F6 = 33
        F7 = 34
        F8 = 35
        F9 = 36
        F10 = 37
        F11 = 38
        F12 = 39
        'nomi letti da V014_CommonKeyboard
        INVIO = ENTER
        ''' <summary>
        ''' The explicit value is needed because an unvalued member after INVIO would get ENTER+1,
        ''' which is 5 and collides with CAPSLOCK.
        ''' </summary>
        CLEAR_ALL = 40
    End Enum
    Public Delegate Sub SpecialKeyClickEventHandler(ByVal tasto As SPECIAL_KEYS)

#End Region
End Class
