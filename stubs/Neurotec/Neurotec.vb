' Stand-in for the Neurotec fingerprint SDK (scanner device, extractor, matcher, licensing), which no
' registry serves. Only the members ElriTor's GestioneImpronteBiometriche calls. The device manager
' finds one fingerprint scanner when the folder $FSCANNER_DIR exists (else none, as on a PC without a
' reader): each file put there is a finger on the scanner, a plain grayscale image (binary PGM, "P5"),
' taken in name order, raised as a Preview and then deleted. The extractor turns a grayscale image
' into a template (its size and pixels); the matcher scores two templates 100 when they are the same
' and 0 otherwise. Component licences are not handled: the caller obtains none.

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
        ''' <summary>Reads a binary PGM (P5, 8 bits); Nothing when the data is not one.</summary>
        Public Shared Function FromPgm(ByVal dati As Byte()) As NGrayscaleImage
            Dim campi As New List(Of String)
            Dim i As Integer = 0
            While campi.Count < 4 AndAlso i < dati.Length
                If dati(i) = 35 Then
                    While i < dati.Length AndAlso dati(i) <> 10
                        i += 1
                    End While
                ElseIf dati(i) > 32 Then
                    Dim inizio = i
                    While i < dati.Length AndAlso dati(i) > 32
                        i += 1
                    End While
                    campi.Add(System.Text.Encoding.ASCII.GetString(dati, inizio, i - inizio))
                    Continue While
                End If
                i += 1
            End While
            Dim w, h, massimo As Integer
            If campi.Count < 4 OrElse campi(0) <> "P5" OrElse Not Integer.TryParse(campi(1), w) OrElse Not Integer.TryParse(campi(2), h) _
               OrElse Not Integer.TryParse(campi(3), massimo) OrElse massimo > 255 OrElse dati.Length - (i + 1) < w * h Then Return Nothing
            Dim pixel(w * h - 1) As Byte
            Array.Copy(dati, i + 1, pixel, 0, pixel.Length)
            Return New NGrayscaleImage(w, h, pixel)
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
        Private ReadOnly _cartella As String
        Private _lettura As Threading.Thread
        Private _attivo As Boolean

        Friend Sub New(ByVal cartella As String)
            _cartella = cartella
            Id = "FSCANNER " & cartella
        End Sub

        ''' <summary>Reads each image put in the folder, on a thread of its own (as the device does).</summary>
        Public Sub StartCapturing()
            If _attivo Then Return
            _attivo = True
            _lettura = New Threading.Thread(AddressOf Leggi) With {.IsBackground = True}
            _lettura.Start()
        End Sub

        Public Sub StopCapturing()
            _attivo = False
        End Sub

        Private Sub Leggi()
            While _attivo
                Dim file = If(System.IO.Directory.Exists(_cartella), System.IO.Directory.GetFiles(_cartella).OrderBy(Function(f) f, StringComparer.Ordinal).FirstOrDefault(), Nothing)
                If file IsNot Nothing Then
                    Dim immagine As Neurotec.Images.NGrayscaleImage
                    Try
                        immagine = Neurotec.Images.NGrayscaleImage.FromPgm(System.IO.File.ReadAllBytes(file))
                        System.IO.File.Delete(file)
                    Catch ex As System.IO.IOException
                        immagine = Nothing
                    End Try
                    If immagine IsNot Nothing Then OnPreview(immagine)
                End If
                Threading.Thread.Sleep(100)
            End While
        End Sub

        Protected Sub OnPreview(ByVal image As Neurotec.Images.NGrayscaleImage)
            RaiseEvent Preview(Me, New NFScannerPreviewEventArgs(image))
        End Sub
    End Class

    ''' <summary>Lists the attached devices of a type: the scanner of $FSCANNER_DIR, when it exists.</summary>
    Public Class NDeviceManager
        Implements IDisposable
        Public ReadOnly Property Devices As New List(Of NDevice)
        Public Sub New(ByVal deviceTypes As NDeviceType, ByVal autoPlug As Boolean, ByVal enablePluginsEvents As Boolean)
            Dim cartella = Environment.GetEnvironmentVariable("FSCANNER_DIR")
            If deviceTypes = NDeviceType.FScanner AndAlso Not String.IsNullOrEmpty(cartella) AndAlso System.IO.Directory.Exists(cartella) Then
                Devices.Add(New NFScanner(cartella))
            End If
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            For Each scanner In Devices.OfType(Of NFScanner)()
                scanner.StopCapturing()
            Next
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
