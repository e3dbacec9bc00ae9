''' <summary>
''' Image button with a checked state: eight images (normal, hover, pressed, disabled, each plain
''' and CHECKED), picked as TastieraAlfanumerica.PictureBoxKey picks its four. SHIFTMODE 1 makes
''' each click flip Checked before the Click event (A010's _pbp_T07_Check reads the new state in
''' its Click handler); with 0 only the caller sets Checked. CODE is free text for the caller.
''' </summary>
Public Class PictureBoxPlusChecked
    Inherits PictureBox

    ''' <summary>
    ''' Last-resort image, set through BackgroundImage, used only when the normal image of the
    ''' current checked state is Nothing.
    ''' </summary>
    Private _backgroundImageBuffer As Image = Nothing
    ''' <summary>
    ''' Plain and CHECKED images for each state; only the member matching Checked is ever
    ''' considered, so a missing CHECKED image never falls back to its plain twin.
    ''' </summary>
    Private _backImage As Image = Nothing
    Private _backImageCHECKED As Image = Nothing
    Private _mouseHoverImage As Image = Nothing
    Private _mouseHoverImageCHECKED As Image = Nothing
    Private _mouseClickImage As Image = Nothing
    Private _mouseClickImageCHECKED As Image = Nothing
    Private _disableImage As Image = Nothing
    Private _disableImageCHECKED As Image = Nothing
    Private _checked As Boolean = False
    Private _codice As String = ""
    ''' <summary>
    ''' Only the value 1 turns on toggling by click; 0 and every other Byte value leave Checked to
    ''' the caller.
    ''' </summary>
    Private _shiftMode As Byte = 0

    ''' <summary>
    ''' The getter returns the image shown now; the setter keeps the image shown when the normal
    ''' image of the current checked state is missing.
    ''' </summary>
    Public Overrides Property BackgroundImage() As Image
        Get
            Return MyBase.BackgroundImage
        End Get
        Set(ByVal value As Image)
            _backgroundImageBuffer = value
            AGGIORNA_SFONDO()
        End Set
    End Property
    Public Property A0_BackImage() As Image
        Get
            Return _backImage
        End Get
        Set(ByVal value As Image)
            _backImage = value
            ' Every image setter recomputes at once, so images can be assigned in any order,
            ' before or after Checked, with the same final result.
            AGGIORNA_SFONDO()
        End Set
    End Property
    Public Property A1_BackImageCHECKED() As Image
        Get
            Return _backImageCHECKED
        End Get
        Set(ByVal value As Image)
            _backImageCHECKED = value
            AGGIORNA_SFONDO()
        End Set
    End Property
    Public Property A2_MouseHoverImage() As Image
        Get
            Return _mouseHoverImage
        End Get
        Set(ByVal value As Image)
            _mouseHoverImage = value
            AGGIORNA_SFONDO()
        End Set
    End Property
    Public Property A3_MouseHoverImageCHECKED() As Image
        Get
            Return _mouseHoverImageCHECKED
        End Get
        Set(ByVal value As Image)
            _mouseHoverImageCHECKED = value
            AGGIORNA_SFONDO()
        End Set
    End Property
    Public Property A4_MouseClickImage() As Image
        Get
            Return _mouseClickImage
        End Get
        Set(ByVal value As Image)
            _mouseClickImage = value
            AGGIORNA_SFONDO()
        End Set
    End Property
    Public Property A5_MouseClickImageCHECKED() As Image
        Get
            Return _mouseClickImageCHECKED
        End Get
        Set(ByVal value As Image)
            _mouseClickImageCHECKED = value
            AGGIORNA_SFONDO()
        End Set
    End Property
    Public Property A6_DisableImage() As Image
        Get
            Return _disableImage
        End Get
        Set(ByVal value As Image)
            _disableImage = value
            AGGIORNA_SFONDO()
        End Set
    End Property
    Public Property A7_DisableImageCHECKED() As Image
        Get
            Return _disableImageCHECKED
        End Get
        Set(ByVal value As Image)
            _disableImageCHECKED = value
            AGGIORNA_SFONDO()
        End Set
    End Property
    Public Property Checked() As Boolean
        Get
            Return _checked
        End Get
        Set(ByVal value As Boolean)
            ' Setting Checked from code repaints at once and raises no event; setting the same
            ' value again only recomputes the same image.
            _checked = value
            AGGIORNA_SFONDO()
        End Set
    End Property
    Public Property CODE() As String
        Get
            Return _codice
        End Get
        Set(ByVal value As String)
            ' Stored and returned only; nothing in this class reads it.
            _codice = value
        End Set
    End Property
    Public Property SHIFTMODE() As Byte
        Get
            Return _shiftMode
        End Get
        Set(ByVal value As Byte)
            _shiftMode = value
        End Set
    End Property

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
            ' Leaving while pressed keeps the pressed image of the current checked state until
            ' MouseUp clears _mouseISDOWN; the normal image then shows since _mouseISIN is already
            ' False.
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
            ' Enabled already holds its new value here, so the disabled image of the current
            ' checked state is set before EnabledChanged subscribers run.
            AGGIORNA_SFONDO()
            MyBase.OnEnabledChanged(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        Try
            ' Going through the Checked property rather than the field repaints before
            ' MyBase.OnClick raises Click, so handlers read the new state with its image already
            ' set. Example: SHIFTMODE 1 and Checked False; a click makes Checked True, then Click
            ' fires.
            If _shiftMode = 1 Then Checked = Not _checked
            MyBase.OnClick(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Priority: disabled, pressed, hovered, normal, each in its CHECKED form when Checked. A state
    ''' without its image shows the normal image of the same checked state, else BackgroundImage.
    ''' </summary>
    Private Sub AGGIORNA_SFONDO()
        Try
            ' Example: Checked True, hovered, _mouseHoverImageCHECKED Nothing, _backImageCHECKED
            ' Nothing, BackgroundImage set: normale becomes the BackgroundImage value and hover
            ' picks Nothing, so that value is shown; _mouseHoverImage is never used, even if set.
            Dim normale As Image = IIf(_checked, _backImageCHECKED, _backImage)
            If IsNothing(normale) Then normale = _backgroundImageBuffer
            Dim immagine As Image = Nothing
            If Not Me.Enabled Then
                immagine = IIf(_checked, _disableImageCHECKED, _disableImage)
            ElseIf _mouseISDOWN Then
                immagine = IIf(_checked, _mouseClickImageCHECKED, _mouseClickImage)
            ElseIf _mouseISIN Then
                immagine = IIf(_checked, _mouseHoverImageCHECKED, _mouseHoverImage)
            End If
            ' If normale is also Nothing, the control shows no image.
            If IsNothing(immagine) Then immagine = normale
            ' Writes the base property directly so the last-resort image kept in
            ' _backgroundImageBuffer is not overwritten by the state image.
            MyBase.BackgroundImage = immagine
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
