' Builds a machine identification string from one of three sources chosen by GetHDDInfoString. The
' sources are the serial of the first physical disk, read by sending an ATA IDENTIFY command
' through DeviceIoControl, the processor ID from WMI, or a network adapter's MAC address from WMI.
' The disk path opens a device handle with CreateFile, fills SENDCMDINPARAMS, receives the drive
' data into SENDCMDOUTPARAMS and closes the handle. The private layout classes must keep their
' field order and sizes, because the marshaller copies them byte for byte to and from the driver
' buffers. CPU and MAC results get short prefixes so the three kinds can be told apart.
Imports System.Runtime.InteropServices
Imports System.Management

Public Class GestioneInformazioniSistema

#Region "Classi private"

  Private Const FILE_SHARE_READ As Short = 1
  Private Const FILE_SHARE_WRITE As Short = 2
  ''' <summary>
  ''' Integer.MinValue is the signed form of the top bit, so combining it with GENERIC_WRITE using
  ''' Or requests both read and write access in one Integer.
  ''' </summary>
  Private Const GENERIC_READ As Integer = -2147483648
  Private Const GENERIC_WRITE As Integer = &H40000000
  Private Const OPEN_EXISTING As Short = 3
  Private Const CREATE_NEW As Short = 1
  Private Const VER_PLATFORM_WIN32_NT As Integer = 2
  Private Const DFP_RECEIVE_DRIVE_DATA As Integer = &H7C088
  ''' <summary>
  ''' CreateFile returns this on failure; only a handle different from it is used and closed.
  ''' </summary>
  Private Const INVALID_HANDLE_VALUE As Integer = -1

#End Region

#Region "STRUTTURE PRIVATE E FUNZIONI DI CHIAMATA A DLL MANAGEMENT"

  ''' <summary>
  ''' Eight one-byte fields mirroring the drive register set. Size:=8 pins the marshalled size so
  ''' the fields after it in SENDCMDINPARAMS land at the expected offsets.
  ''' </summary>
  <StructLayout(LayoutKind.Sequential, Size:=8)>
  Private Class IDEREGS
    Public Features As Byte
    Public SectorCount As Byte
    Public SectorNumber As Byte
    Public CylinderLow As Byte
    Public CylinderHigh As Byte
    Public DriveHead As Byte
    Public Command As Byte
    Public Reserved As Byte
  End Class 'IDEREGS

  ''' <summary>
  ''' Size:=32 fixes the marshalled block that is passed as the input buffer, along with its length
  ''' taken from Marshal.SizeOf.
  ''' </summary>
  <StructLayout(LayoutKind.Sequential, Size:=32)> Private Class SENDCMDINPARAMS
    Public BufferSize As Integer
    Public DriveRegs As New IDEREGS()
    Public DriveNumber As Byte
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Public Reserved As Byte() = New Byte(2) {}
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public Reserved2 As Integer() = New Integer(3) {}
  End Class

  <StructLayout(LayoutKind.Sequential, Size:=12)> Private Class DRIVERSTATUS
    Public DriveError As Byte
    Public IDEStatus As Byte
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Public Reserved As Byte() = New Byte(1) {}
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Public Reserved2 As Integer() = New Integer(1) {}
  End Class

  ''' <summary>
  ''' With the default Ansi character set, each Char in these ByValArray fields marshals as one
  ''' byte. SerialNumber therefore covers 20 bytes of the returned data, FirmwareRevision 8 and
  ''' ModelNumber 40.
  ''' </summary>
  <StructLayout(LayoutKind.Sequential)> Private Class IDSECTOR
    Public GenConfig As Short
    Public NumberCylinders As Short
    Public Reserved As Short
    Public NumberHeads As Short
    Public BytesPerTrack As Short
    Public BytesPerSector As Short
    Public SectorsPerTrack As Short
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Public VendorUnique As Short()
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=20)> Public SerialNumber As Char()
    Public BufferClass As Short
    Public BufferSize As Short
    Public ECCSize As Short
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> Public FirmwareRevision As Char()
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=40)> Public ModelNumber As Char()
    Public MoreVendorUnique As Short
    Public DoubleWordIO As Short
    Public Capabilities As Short
    Public Reserved1 As Short
    Public PIOTiming As Short
    Public DMATiming As Short
    Public BS As Short
    Public NumberCurrentCyls As Short
    Public NumberCurrentHeads As Short
    Public NumberCurrentSectorsPerTrack As Short
    Public CurrentSectorCapacity As Integer
    Public MultipleSectorCapacity As Short
    Public MultipleSectorStuff As Short
    Public TotalAddressableSectors As Integer
    Public SingleWordDMA As Short
    Public MultiWordDMA As Short
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=382)> Public Reserved2 As Byte()
  End Class

  ''' <summary>
  ''' Declared as classes so they can be passed by value with In/Out attributes and still have the
  ''' driver's output copied back into buf.
  ''' </summary>
  <StructLayout(LayoutKind.Sequential)> Private Class SENDCMDOUTPARAMS
    Public BufferSize As Integer
    Public Status As New DRIVERSTATUS()
    Public IDS As New IDSECTOR()
  End Class

  ''' <summary>
  ''' Uses the ANSI entry point, so the device path is marshalled as single-byte text; the handle
  ''' comes back as a plain Integer.
  ''' </summary>
  Private Declare Function CreateFile Lib "kernel32" Alias "CreateFileA" (
      ByVal lpFileName As String, ByVal dwDesiredAccess As Integer,
      ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As Integer,
      ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer,
      ByVal hTemplateFile As Integer) As Integer

  <DllImport("kernel32.dll", EntryPoint:="CloseHandle")>
  Private Shared Function CloseHandle(ByVal hObject As Integer) As Integer
  End Function

  ''' <summary>
  ''' The In/Out attributes make the marshaller copy the class fields to native memory before the
  ''' call and back afterwards.
  ''' </summary>
  <DllImport("kernel32.dll", EntryPoint:="DeviceIoControl")>
  Private Shared Function DeviceIoControl(ByVal hDevice As Integer, ByVal dwIoControlCode As Integer,
  <[In], Out> ByVal lpInBuffer As SENDCMDINPARAMS, ByVal lpInBufferSize As Integer, _
  <[In], Out> ByVal lpOutBuffer As SENDCMDOUTPARAMS, _
  ByVal lpOutBufferSize As Integer, ByRef lpBytesReturned As Integer, ByVal lpOverlapped As Integer) As Integer
  End Function

#End Region

#Region "FUNZIONI DI CHIAMATA A DLL MANAGEMENT"

  ''' <summary>
  ''' Swaps each adjacent pair in place, so {'B','A','D','C'} becomes "ABCD", because ATA identify
  ''' strings store the two characters of each 16-bit word reversed. An odd final character stays
  ''' where it is, and the caller's array is modified.
  ''' </summary>
  Private Shared Function SwapChars(ByVal chars As Char()) As String
    For i As Integer = 0 To chars.Length - 2 Step 2
      Dim c As Char = chars(i)
      chars(i) = chars(i + 1)
      chars(i + 1) = c
    Next i

    Return New String(chars)
  End Function

  ''' <summary>
  ''' serialMode 0 queries the disk, 1 the CPU, and any other value the MAC address. If the disk
  ''' query fails, the initial single space is returned.
  ''' </summary>
  Public Shared Function GetHDDInfoString(ByVal serialMode As Integer) As String
    Dim strToRet As String = " "
    If serialMode = 0 Then '0 per HDD...
      Dim strHDDModel As String = " "
      Dim strFirmwareRev As [String] = " "

      Dim hDevice As Integer = 0
      Dim i As Integer = 0
      Dim cmd As New SENDCMDINPARAMS()
      Dim buf As New SENDCMDOUTPARAMS()
      Dim fileSRC As String

      ' NT-family systems open the first physical drive with read/write sharing; other platforms
      ' open \\.\Smartvsd instead, with no access rights and CREATE_NEW.
      If Environment.OSVersion.Platform = PlatformID.Win32NT Then
        fileSRC = "\\.\PhysicalDrive0"
        hDevice = CreateFile(fileSRC, GENERIC_READ Or GENERIC_WRITE,
          FILE_SHARE_READ Or FILE_SHARE_WRITE, 0, OPEN_EXISTING, 0, 0)
      Else
        fileSRC = "\\.\Smartvsd"
        hDevice = CreateFile(fileSRC, 0, 0, 0, CREATE_NEW, 0, 0)
      End If

      ' if the handle is valid, try to get the info
      If hDevice <> INVALID_HANDLE_VALUE Then
        Dim bytesReturned As Integer = 0

        ' Set up data structures for IDENTIFY command.
        cmd.DriveNumber = CByte(i)

        ' Tells the driver how large the output block is, including the identify data area.
        cmd.BufferSize = Marshal.SizeOf(buf)
        ' The constant &HA0 sets the fixed bits of the head register, and i << 4 selects the drive
        ' on the channel. With i = 0 the result is &HA0; with i = 1 it would be &HB0.
        cmd.DriveRegs.DriveHead = CByte(&HA0 Or CInt(i << 4))
        cmd.DriveRegs.Command = &HEC ' IDE_IDENTIFY_DEVICE
        cmd.DriveRegs.SectorCount = 1
        cmd.DriveRegs.SectorNumber = 1

        ' A nonzero return means success, and buf now holds the drive data; on failure strToRet
        ' keeps its single space.
        If DeviceIoControl(hDevice, DFP_RECEIVE_DRIVE_DATA, cmd, Marshal.SizeOf(cmd), buf, Marshal.SizeOf(buf), bytesReturned, 0) <> 0 Then
          strToRet = SwapChars(buf.IDS.SerialNumber)
          strHDDModel = SwapChars(buf.IDS.ModelNumber)
          strFirmwareRev = SwapChars(buf.IDS.FirmwareRevision)
        End If

        ' Closed on both outcomes, once the handle was valid.
        CloseHandle(hDevice)
      End If
    ElseIf serialMode = 1 Then '1 per CPU...
      strToRet = "CI##" & CpuId()
    Else 'per MACAddress...
      strToRet = "MA#" & MACAddress()
    End If
    Return strToRet
  End Function

  ''' <summary>
  ''' Runs a late-bound WMI query through the winmgmts moniker on the local machine. The loop
  ''' overwrites strCPUID, so with several processors the last one's ProcessorId is returned, and an
  ''' empty string comes back if none are listed.
  ''' </summary>
  Private Shared Function CpuId() As String
    'Specifica il nome del PC da interrogare o "." per il PC corrente): 
    Dim strComputer As String = "."
    Dim wmi As Object, objItems As Object, item As Object, strCPUID As String
    'Crea l'oggetto WMI: 
    wmi = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & strComputer & "\root\cimv2")
    'Recupera le informazioni: 
    objItems = wmi.ExecQuery("Select * from Win32_Processor")
    'Imposta la variabile che conterrà il risultato: 
    strCPUID = ""
    'Visualizza le informazioni: 
    For Each item In objItems
      strCPUID = item.ProcessorId
    Next item
    'Imposta il risultato: 
    Return strCPUID
  End Function

  ''' <summary>
  ''' Scans every network adapter configuration and keeps the MacAddress of the last one whose
  ''' IPEnabled is true. It returns an empty string when none qualifies.
  ''' </summary>
  Private Shared Function MACAddress() As String
    Dim strMAC As String = String.Empty
    Dim mc As ManagementClass = New ManagementClass("Win32_NetworkAdapterConfiguration")
    Dim moc As ManagementObjectCollection = mc.GetInstances()
    For Each mo As ManagementObject In moc
      If mo("IPEnabled") = True Then
        strMAC = mo("MacAddress").ToString()
      End If
    Next

    Return strMAC
  End Function


#End Region

End Class
