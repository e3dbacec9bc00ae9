''' <summary>
''' Draws a caption over the picture of a checkable picture box and adds a long-press click to it.
''' Each paint picks the normal or checked text and colours by Checked, may shrink the font until
''' the text fits the control's height, and draws the text centred. The text can have a one-pixel
''' outline. A press starts the timer _temporizzatore, and _triggerLongClick then decides whether
''' the next click raises ClickPlus as a short click, as a long click, or not at all. Every display
''' setter calls Refresh, so each change repaints at once.
''' </summary>
Public Class PictureBoxPlusCheckedTextTimer
    Inherits PictureBoxPlusChecked

#Region "PROPRIETA'"


    'DATI VISUALIZZATI
    '------------------
    'Testo
    Private _testo As String = ""
    ''' <summary>
    ''' Caption drawn while Checked is False.
    ''' </summary>
    Public Property A8_TESTO() As String
        Get
            Return _testo
        End Get
        Set(ByVal value As String)
            _testo = value
            '----
            Me.Refresh()
        End Set
    End Property
    'TestoCheck
    Private _testoCHECKED As String = ""
    ''' <summary>
    ''' Caption drawn instead of A8_TESTO while Checked is True.
    ''' </summary>
    Public Property A9_TESTOCHECKED() As String
        Get
            Return _testoCHECKED
        End Get
        Set(ByVal value As String)
            _testoCHECKED = value
            '----
            Me.Refresh()
        End Set
    End Property
    'Font
    Private _font As New Font("Arial", 14, FontStyle.Regular)
    ''' <summary>
    ''' Starting font for every paint; the auto-size step shrinks a local copy, so the value stored
    ''' here never changes.
    ''' </summary>
    Public Property T1_FONT() As Font
        Get
            Return _font
        End Get
        Set(ByVal value As Font)
            _font = value
            '----
            Me.Refresh()
        End Set
    End Property
    Private _autoSizeFont As Boolean = True
    ''' <summary>
    ''' When True, each paint shrinks the font in steps of 0.75 until the wrapped text is no taller
    ''' than the control.
    ''' </summary>
    Public Property T2_FONTAUTOSIZE() As Boolean
        Get
            Return _autoSizeFont
        End Get
        Set(ByVal value As Boolean)
            _autoSizeFont = value
            '----
            Me.Refresh()
        End Set
    End Property
    'Colore Font
    Private _fontColor As SolidBrush = Brushes.White
    ''' <summary>
    ''' The getter reads the colour back through a Pen built on the stored brush; the setter swaps
    ''' in a new brush for that colour.
    ''' </summary>
    Public Property T3_FONTCOLOR() As Color
        Get
            Dim colorePenna As Pen = New Pen(_fontColor)
            Return colorePenna.Color
        End Get
        Set(ByVal value As Color)
            Try
                _fontColor = New SolidBrush(value)
                '----
                Me.Refresh()
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property
    'Colore FontCheck
    Private _fontColorCHECKED As SolidBrush = Brushes.Lime
    ''' <summary>
    ''' Text colour used while Checked is True.
    ''' </summary>
    Public Property T4_FONTCOLORCHECKED() As Color
        Get
            Dim colorePenna As Pen = New Pen(_fontColorCHECKED)
            Return colorePenna.Color
        End Get
        Set(ByVal value As Color)
            Try
                _fontColorCHECKED = New SolidBrush(value)
                '----
                Me.Refresh()
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property
    'Usa bordo intorno al testo???
    Private _bordoTesto As Boolean = True
    ''' <summary>
    ''' When True, the caption gets a one-pixel outline in the border colour, drawn under the text.
    ''' </summary>
    Public Property T5_BORDOTESTO() As Boolean
        Get
            Return _bordoTesto
        End Get
        Set(ByVal value As Boolean)
            _bordoTesto = value
            '----
            Me.Refresh()
        End Set
    End Property
    'Colore bordo
    Private _bordoColor As SolidBrush = Brushes.White
    ''' <summary>
    ''' Outline colour while Checked is False.
    ''' </summary>
    Public Property T6_BORDOCOLOR() As Color
        Get
            Dim colorePenna As Pen = New Pen(_bordoColor)
            Return colorePenna.Color
        End Get
        Set(ByVal value As Color)
            Try
                _bordoColor = New SolidBrush(value)
                '----
                Me.Refresh()
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property
    'Colore bordoCheck
    Private _bordoColorCHECKED As SolidBrush = Brushes.Black
    ''' <summary>
    ''' Outline colour while Checked is True.
    ''' </summary>
    Public Property T7_BORDOCOLORCHECKED() As Color
        Get
            Dim colorePenna As Pen = New Pen(_bordoColorCHECKED)
            Return colorePenna.Color
        End Get
        Set(ByVal value As Color)
            Try
                _bordoColorCHECKED = New SolidBrush(value)
                '----
                Me.Refresh()
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property

#End Region
#Region "COMPORTAMENTO"

    ''' <summary>
    ''' The caption is painted on every repaint, after the base paint, using the current Checked
    ''' state to pick the text and colours.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        Try
            ' The picture and the Paint event come first, so the caption is drawn over them.
            MyBase.OnPaint(pe)

            ' The whole control is the layout box; LineLimit shows only whole lines, and both
            ' alignments centre the text in it.
            Dim rettangoloControlloF As New RectangleF(0, 0, Me.Width, Me.Height)
            Dim formatoTesto As New StringFormat(StringFormatFlags.LineLimit)
            formatoTesto.Alignment = StringAlignment.Center
            formatoTesto.LineAlignment = StringAlignment.Center
            'Font___________________
            Dim fontStringa As Font = _font
            ' IIf evaluates both texts and returns Object, so the result is converted back to
            ' String here.
            Dim stringa As String = IIf(Checked, _testoCHECKED, _testo)

            If _autoSizeFont Then

                Dim ris As Integer = 0
                ' fontStringa is passed ByRef, so after this call it holds the shrunk font used
                ' below.
                ris = PaintAutoAdattamentoFont(pe, stringa, fontStringa, rettangoloControlloF, formatoTesto)

            End If

            ' Checked chooses both the text colour and the outline colour as a pair.
            If Checked Then
                PaintScriviStringa(pe, stringa, fontStringa, _fontColorCHECKED, rettangoloControlloF, formatoTesto, _bordoTesto, _bordoColorCHECKED)
            Else
                PaintScriviStringa(pe, stringa, fontStringa, _fontColor, rettangoloControlloF, formatoTesto, _bordoTesto, _bordoColor)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns how many times the font was shrunk. Each pass multiplies the size by 0.75 while the
    ''' text is too tall and the size is still above 6. For a 14 pt font that never fits, the sizes
    ''' go 14, 10.5, 7.875, then 5.90625, and the loop stops with 3; the last step can therefore end
    ''' below 6.
    ''' </summary>
    Private Function PaintAutoAdattamentoFont(ByRef e As PaintEventArgs, ByVal stringa As String, ByRef fontStringa As Font, ByVal layoutRettangoloF As RectangleF, _
                                 ByVal formatoTesto As StringFormat) As Integer

        Dim ris As Integer = 0

        Try
            ' Width is fixed to the control so the text wraps as it will be drawn; twice the
            ' control's height leaves room for the overflow to be measured.
            Dim stringSizeF As SizeF = New SizeF(layoutRettangoloF.Width, Me.Height * 2)
            'devofareilfit x verticale uguale al bottone
            While e.Graphics.MeasureString(stringa, fontStringa, stringSizeF, formatoTesto).Height > layoutRettangoloF.Height AndAlso fontStringa.Size > 6
                ' Shrinks by a quarter; the new Font keeps the family and style.
                Dim sizeNuovo As Single = CSng(fontStringa.Size * 0.75)
                fontStringa = New Font(fontStringa.FontFamily, sizeNuovo, fontStringa.Style)
                ris += 1
            End While

        Catch ex As Exception
            Throw ex
        End Try

        Return ris

    End Function


    ''' <summary>
    ''' Draws the text, optionally outlined, with the given brushes in the given layout box and
    ''' format.
    ''' </summary>
    Private Sub PaintScriviStringa(ByVal e As PaintEventArgs, ByVal stringa As String, ByVal fontStringa As Font, ByVal coloreTesto As SolidBrush, ByVal layoutRettangoloF As RectangleF, _
                                         ByVal formatoTesto As StringFormat, ByVal withBordo As Boolean, ByVal coloreBordo As SolidBrush)
        Try

            ' The outline is the same text drawn eight times in the border colour, shifted one
            ' pixel in each straight and diagonal direction.
            If withBordo Then

                'SX
                Dim rettangoloTestoF As New RectangleF(layoutRettangoloF.X + 1, layoutRettangoloF.Y, layoutRettangoloF.Width, layoutRettangoloF.Height)
                e.Graphics.DrawString(stringa, fontStringa, coloreBordo, rettangoloTestoF, formatoTesto)

                'SOTTO
                Dim rettangoloTestoF0 As New RectangleF(layoutRettangoloF.X, layoutRettangoloF.Y + 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                e.Graphics.DrawString(stringa, fontStringa, coloreBordo, rettangoloTestoF0, formatoTesto)

                'DX
                Dim rettangoloTestoF1 As New RectangleF(layoutRettangoloF.X - 1, layoutRettangoloF.Y, layoutRettangoloF.Width, layoutRettangoloF.Height)
                e.Graphics.DrawString(stringa, fontStringa, coloreBordo, rettangoloTestoF1, formatoTesto)

                'SOPRA
                Dim rettangoloTestoF2 As New RectangleF(layoutRettangoloF.X, layoutRettangoloF.Y - 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                e.Graphics.DrawString(stringa, fontStringa, coloreBordo, rettangoloTestoF2, formatoTesto)

                ''''''''''''''''''''''''''''''''''''''''''''''

                'SOTTOSX
                Dim rettangoloTestoF3 As New RectangleF(layoutRettangoloF.X + 1, layoutRettangoloF.Y + 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                e.Graphics.DrawString(stringa, fontStringa, coloreBordo, rettangoloTestoF3, formatoTesto)

                'SOTTODX
                Dim rettangoloTestoF4 As New RectangleF(layoutRettangoloF.X + 1, layoutRettangoloF.Y - 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                e.Graphics.DrawString(stringa, fontStringa, coloreBordo, rettangoloTestoF4, formatoTesto)

                'SOPRASX
                Dim rettangoloTestoF5 As New RectangleF(layoutRettangoloF.X - 1, layoutRettangoloF.Y + 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                e.Graphics.DrawString(stringa, fontStringa, coloreBordo, rettangoloTestoF5, formatoTesto)

                'SOPRADX
                Dim rettangoloTestoF6 As New RectangleF(layoutRettangoloF.X - 1, layoutRettangoloF.Y - 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                e.Graphics.DrawString(stringa, fontStringa, coloreBordo, rettangoloTestoF6, formatoTesto)

            End If

            ' The main text goes last so it covers the centre of the eight shifted copies.
            e.Graphics.DrawString(stringa, fontStringa, coloreTesto, layoutRettangoloF, formatoTesto)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region
#Region "LONGCLICK"

    ''' <summary>
    ''' A press starts the long-press countdown and resets the click state, so a new press never
    ''' inherits a previous long click.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            'TEMPORIZZA
            If _tempoTemporizzatore > 0 Then
                ' LONGCLICK is taken as milliseconds; a value of 0 or less never starts the timer,
                ' so every click stays a short one.
                _temporizzatore.Interval = CInt(_tempoTemporizzatore)
                _temporizzatore.Enabled = True
            End If
            ' State 0 means the next click is treated as a short click.
            _triggerLongClick = 0

            MyBase.OnMouseDown(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' A release off the control gives no click, so the timer stops on the release too.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            _temporizzatore.Enabled = False
            MyBase.OnMouseUp(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Disabling the control stops a running countdown, so a press held while the control is
    ''' disabled raises no long click later.
    ''' </summary>
    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        Try
            MyBase.OnEnabledChanged(e)

            'TERMINO IL PROCESSO
            If Not Enabled And _tempoTemporizzatore > 0 Then
                _temporizzatore.Enabled = False
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Long-press time in milliseconds, 1000 by default.
    ''' </summary>
    Private _tempoTemporizzatore As Long = 1000
    Public Property LONGCLICK() As Long
        Get
            Return _tempoTemporizzatore
        End Get
        Set(ByVal value As Long)
            Try
                _tempoTemporizzatore = value
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property

    ''' <summary>
    ''' When the press lasts the full interval, the long click is raised from here while the button
    ''' is still down.
    ''' </summary>
    Private Sub Temporizzatore_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _temporizzatore.Tick
        Try
            ' State 2 makes the OnClick call below raise ClickPlus with longClick True.
            _triggerLongClick = 2
            ' Stops the timer and runs the base mouse-up handling; the event argument passed is
            ' Nothing.
            OnMouseUp(Nothing)
            ' Goes through OnClick, which moves the state from 2 to 1. When the user then releases
            ' the button, the real click finds state 1 and is swallowed, so a long press gives one
            ' event, not two.
            OnClick(Nothing)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Raised for each accepted click; longClick is True only when the timer ended the press.
    ''' </summary>
    Public Event ClickPlus(ByVal sender As Object, ByVal e As EventArgs, ByVal longClick As Boolean)
    'gestione guarda ini:
    '2 è pronto all'uso
    '1 è appena premuto,ma sono sotto la soglia 
    '0 è spento, ossia sono uscito senza terminare l'azione(anche perchè non si può uscire)

    Private _triggerLongClick As Byte = 0
    ''' <summary>
    ''' Routes each click by _triggerLongClick; the timer is stopped first so a click never lets it
    ''' fire afterwards.
    ''' </summary>
    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        Try
            _temporizzatore.Enabled = False

            Select Case _triggerLongClick
                Case 0
                    ' Short click: raises ClickPlus with longClick False, then the normal Click.
                    RaiseEvent ClickPlus(Me, e, False)
                    MyBase.OnClick(e)
                ' The click after a long press: the state drops to 0 and no event is raised.
                Case 1
                    _triggerLongClick -= 1 'spengo
                Case 2
                    ' Long click: the state drops to 1 so that the release click after it is
                    ' ignored.
                    _triggerLongClick -= 1 'spengo
                    RaiseEvent ClickPlus(Me, e, True)
                    MyBase.OnClick(e)
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' A double click stops the countdown, so it never turns into a long click.
    ''' </summary>
    Protected Overrides Sub OnDoubleClick(ByVal e As System.EventArgs)
        Try
            'TERMINO IL PROCESSO
            _temporizzatore.Enabled = False
            MyBase.OnDoubleClick(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

End Class
