Imports System.Runtime.InteropServices

''' <summary>
''' Changes the resolution of the primary screen (main form, keys F6-F8). The current settings
''' are read, only width and height are changed, and the change is made for this session only.
''' Returns False when the display refuses the mode or the call is not available.
''' </summary>
Public Class CambioRisoluzione

    ''' <summary>
    ''' Passed as the mode index, this value makes EnumDisplaySettings report the mode in use now
    ''' instead of an entry from the driver's list of modes.
    ''' </summary>
    Private Const ENUM_CURRENT_SETTINGS As Integer = -1
    ''' <summary>
    ''' These two bits go into dmFields. OR-ed together, they tell ChangeDisplaySettings that only
    ''' dmPelsWidth and dmPelsHeight carry a requested change.
    ''' </summary>
    Private Const DM_PELSWIDTH As Integer = &H80000
    Private Const DM_PELSHEIGHT As Integer = &H100000
    Private Const DISP_CHANGE_SUCCESSFUL As Integer = 0

    ''' <summary>
    ''' The sequential Ansi layout with 32-character fixed name fields matches the structure the
    ''' ...A entry points declared below expect when it is passed by reference.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> _
    Private Structure DEVMODE
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Public dmDeviceName As String
        Public dmSpecVersion As Short
        Public dmDriverVersion As Short
        Public dmSize As Short
        Public dmDriverExtra As Short
        Public dmFields As Integer
        Public dmPositionX As Integer
        Public dmPositionY As Integer
        Public dmDisplayOrientation As Integer
        Public dmDisplayFixedOutput As Integer
        Public dmColor As Short
        Public dmDuplex As Short
        Public dmYResolution As Short
        Public dmTTOption As Short
        Public dmCollate As Short
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Public dmFormName As String
        Public dmLogPixels As Short
        Public dmBitsPerPel As Integer
        Public dmPelsWidth As Integer
        Public dmPelsHeight As Integer
        Public dmDisplayFlags As Integer
        Public dmDisplayFrequency As Integer
        Public dmICMMethod As Integer
        Public dmICMIntent As Integer
        Public dmMediaType As Integer
        Public dmDitherType As Integer
        Public dmReserved1 As Integer
        Public dmReserved2 As Integer
        Public dmPanningWidth As Integer
        Public dmPanningHeight As Integer
    End Structure

    Private Declare Ansi Function EnumDisplaySettings Lib "user32.dll" Alias "EnumDisplaySettingsA" (ByVal deviceName As String, ByVal modeNum As Integer, ByRef devMode As DEVMODE) As Boolean
    Private Declare Ansi Function ChangeDisplaySettings Lib "user32.dll" Alias "ChangeDisplaySettingsA" (ByRef devMode As DEVMODE, ByVal flags As Integer) As Integer

    Public Shared Function CambiaRisoluzione(ByVal larghezza As Integer, ByVal altezza As Integer) As Boolean
        Dim dm As New DEVMODE
        ' dmSize has to be filled before the first call, because the API reads it to learn which
        ' structure size it was given.
        dm.dmSize = CShort(Marshal.SizeOf(GetType(DEVMODE)))
        ' Reading the current mode first hands ChangeDisplaySettings a complete structure. If the
        ' read fails, no change is attempted.
        If Not EnumDisplaySettings(Nothing, ENUM_CURRENT_SETTINGS, dm) Then Return False
        dm.dmPelsWidth = larghezza
        dm.dmPelsHeight = altezza
        ' dmFields is overwritten, not OR-ed, so colour depth, frequency and the other values read
        ' back are not requested.
        dm.dmFields = DM_PELSWIDTH Or DM_PELSHEIGHT
        ' Flags 0 applies the mode at once. Any other result, including a restart-required code,
        ' gives False.
        Return ChangeDisplaySettings(dm, 0) = DISP_CHANGE_SUCCESSFUL
    End Function

End Class
