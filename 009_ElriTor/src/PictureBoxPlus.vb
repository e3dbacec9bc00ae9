''' <summary>
''' Image button: a PictureBox that swaps its background among the normal, hover, pressed and
''' disabled images, as TastieraAlfanumerica.PictureBoxKey does. CODE is free text for the caller.
''' </summary>
Public Class PictureBoxPlus
    Inherits PictureBox

    ''' <summary>
    ''' Holds the normal image as the caller set it, while MyBase.BackgroundImage holds whatever
    ''' AGGIORNA_SFONDO last picked, so the two differ whenever a state image is on screen.
    ''' </summary>
    Private _backgroundImageBuffer As Image = Nothing
    ''' <summary>
    ''' Optional state images; Nothing for any of them makes that state fall back to the normal
    ''' image.
    ''' </summary>
    Private _mouseHoverImage As Image = Nothing
    Private _mouseClickImage As Image = Nothing
    Private _disableImage As Image = Nothing
    Private _codice As String = ""

    ''' <summary>
    ''' The getter returns the image shown now; the setter changes the normal image only.
    ''' </summary>
    Public Overrides Property BackgroundImage() As Image
        Get
            Return MyBase.BackgroundImage
        End Get
        Set(ByVal value As Image)
            Try
                _backgroundImageBuffer = value
                ' Recomputing here shows the change at once instead of at the next mouse or
                ' Enabled event; a winning hover, pressed or disabled image stays on screen.
                AGGIORNA_SFONDO()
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
                AGGIORNA_SFONDO()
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
                AGGIORNA_SFONDO()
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
                AGGIORNA_SFONDO()
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Stored and returned only; nothing in this class reads it.
    ''' </summary>
    Public Property CODE() As String
        Get
            Return _codice
        End Get
        Set(ByVal value As String)
            _codice = value
        End Set
    End Property

    ''' <summary>
    ''' Pointer flags set by the overrides below, each before AGGIORNA_SFONDO runs and before the
    ''' base handler, so event subscribers already find the new image.
    ''' </summary>
    Private _mouseISIN As Boolean = False
    Private _mouseISDOWN As Boolean = False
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
            ' Leaving clears hover only: while still pressed the pressed image stays, and once
            ' MouseUp clears _mouseISDOWN the normal image shows because the pointer is outside.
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
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            _mouseISDOWN = False
            AGGIORNA_SFONDO()
            MyBase.OnMouseUp(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        Try
            ' Enabled already holds its new value here, so the disabled image is in place before
            ' EnabledChanged subscribers run.
            AGGIORNA_SFONDO()
            MyBase.OnEnabledChanged(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Priority: disabled, pressed, hovered, normal. A state without its image shows the normal
    ''' image.
    ''' </summary>
    Private Sub AGGIORNA_SFONDO()
        Try
            Dim immagine As Image = Nothing
            ' Example: enabled, pressed and hovered, with _mouseClickImage Nothing and
            ' _mouseHoverImage set: the pressed branch picks Nothing, hover is never tried, and
            ' the normal image is shown.
            If Not Me.Enabled Then
                immagine = _disableImage
            ElseIf _mouseISDOWN Then
                immagine = _mouseClickImage
            ElseIf _mouseISIN Then
                immagine = _mouseHoverImage
            End If
            If IsNothing(immagine) Then immagine = _backgroundImageBuffer
            ' Writes the base property directly; the overridden setter would overwrite the stored
            ' normal image with the state image.
            MyBase.BackgroundImage = immagine
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
