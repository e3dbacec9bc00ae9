' Stand-in for the Neurotec fingerprint SDK (scanner device, extractor, matcher, licensing), which no
' registry serves. Only the members ElriTor's GestioneImpronteBiometriche calls. The device manager
' finds the scanners a PC without a fingerprint reader would: none. The extractor turns a grayscale
' image into a template (its size and pixels); the matcher scores two templates 100 when they are
' the same and 0 otherwise. Component licences are not handled: the caller obtains none.

Namespace Neurotec.IO
    ''' <summary>A block of bytes.</summary>
    Public Class NBuffer
        Private ReadOnly _dati As Byte()
        Public Sub New(ByVal dati As Byte())
            _dati = dati
        End Sub
        Public Function ToArray() As Byte()
            Return CType(_dati.Clone(), Byte())
        End Function
    End Class
End Namespace

Namespace Neurotec.Images
    ''' <summary>An 8-bit grayscale image.</summary>
    Public Class NGrayscaleImage
        Implements ICloneable
        Public ReadOnly Property Width As Integer
        Public ReadOnly Property Height As Integer
        Public ReadOnly Property Pixels As Byte()
        Public Sub New(ByVal width As Integer, ByVal height As Integer, ByVal pixels As Byte())
            Me.Width = width : Me.Height = height : Me.Pixels = pixels
        End Sub
        Public Function Clone() As Object Implements ICloneable.Clone
            Return New NGrayscaleImage(Width, Height, CType(Pixels.Clone(), Byte()))
        End Function
        ''' <summary>Writes the image as a binary PGM.</summary>
        Public Sub Save(ByVal stream As System.IO.Stream)
            Dim testa As Byte() = System.Text.Encoding.ASCII.GetBytes("P5" & vbLf & Width & " " & Height & vbLf & "255" & vbLf)
            stream.Write(testa, 0, testa.Length)
            stream.Write(Pixels, 0, Pixels.Length)
        End Sub
    End Class
End Namespace

Namespace Neurotec.Licensing
    Public NotInheritable Class NLicense
        Public Shared Sub ReleaseComponents(ByVal components As String)
        End Sub
    End Class
End Namespace

Namespace Neurotec.Devices
    Public Enum NDeviceType
        None = 0
        FScanner = 1
    End Enum

    Public Class NDevice
        Public Property Id As String
    End Class

    Public Class NFScannerPreviewEventArgs
        Inherits EventArgs
        Public ReadOnly Property Image As Neurotec.Images.NGrayscaleImage
        Public Sub New(ByVal image As Neurotec.Images.NGrayscaleImage)
            Me.Image = image
        End Sub
    End Class

    ''' <summary>A fingerprint scanner: raises Preview with each image it reads.</summary>
    Public Class NFScanner
        Inherits NDevice
        Public Event Preview As EventHandler(Of NFScannerPreviewEventArgs)
        Public Sub StartCapturing()
        End Sub
        Public Sub StopCapturing()
        End Sub
        Protected Sub OnPreview(ByVal image As Neurotec.Images.NGrayscaleImage)
            RaiseEvent Preview(Me, New NFScannerPreviewEventArgs(image))
        End Sub
    End Class

    ''' <summary>Lists the attached devices of a type; this machine has no fingerprint scanner.</summary>
    Public Class NDeviceManager
        Implements IDisposable
        Public ReadOnly Property Devices As New List(Of NDevice)
        Public Sub New(ByVal deviceTypes As NDeviceType, ByVal autoPlug As Boolean, ByVal enablePluginsEvents As Boolean)
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            Devices.Clear()
        End Sub
    End Class
End Namespace

Namespace Neurotec.Biometrics
    Public Enum NFPosition
        Unknown = 0
    End Enum
    Public Enum NFImpressionType
        LiveScanPlain = 0
    End Enum
    Public Enum NfeExtractionStatus
        None = 0
        TemplateCreated = 1
        QualityCheckFailed = 100
    End Enum

    ''' <summary>A fingerprint template.</summary>
    Public Class NFRecord
        Private ReadOnly _dati As Byte()
        Public Sub New(ByVal dati As Byte())
            _dati = dati
        End Sub
        Public Function Save() As Neurotec.IO.NBuffer
            Return New Neurotec.IO.NBuffer(_dati)
        End Function
    End Class

    Public Class NFExtractor
        Implements IDisposable
        ''' <summary>Template = width, height and pixels; an empty or uniform image gives none.</summary>
        Public Function Extract(ByVal image As Neurotec.Images.NGrayscaleImage, ByVal position As NFPosition, ByVal impressionType As NFImpressionType, ByRef status As NfeExtractionStatus) As NFRecord
            If image Is Nothing OrElse image.Pixels.Length = 0 OrElse image.Pixels.All(Function(p) p = image.Pixels(0)) Then
                status = NfeExtractionStatus.QualityCheckFailed
                Return Nothing
            End If
            Dim dati As New List(Of Byte)(BitConverter.GetBytes(image.Width))
            dati.AddRange(BitConverter.GetBytes(image.Height))
            dati.AddRange(image.Pixels)
            status = NfeExtractionStatus.TemplateCreated
            Return New NFRecord(dati.ToArray())
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class NMatcher
        Implements IDisposable
        Public Function Verify(ByVal template1 As Byte(), ByVal template2 As Byte()) As Integer
            Return If(template1.SequenceEqual(template2), 100, 0)
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
