' Stand-in for the RCH service object Microsoft.PointOfService.RCHGROUP.UPOS.MULTIFiscalPrinter
' (RCH fiscal printers driven by "=..." protocol commands through DirectIO). Serial and USB opens
' keep the commands in a journal file, <temp>/upos/<port>.txt, in place of the printer; a LAN open
' connects to the printer's TCP address, raises LANSocketEvent when connected and sends each
' command there followed by CR. Nothing answers for a printer that is not there: a LAN open that
' fails raises ErrorEvent and TimeOutEvent, and DirectIO on a closed device throws.
Imports System.Net.Sockets

Namespace RCHGROUP.UPOS

    Public Class MULTIFiscalPrinter

        Public Enum CurrentECRModels
            RCH_M_GLOBE
            RCH_M_FLEA
            RCH_M_ONDAPLUS
            MICROPOS_PRINTF
            EPSON_TM_U220FI2
            EPSON_TM_H6000FIV
            EPSON_TMU950
            EPSON_NON_FISCALE_POS
            EPSON_TM_T88III
            LIBRARY
        End Enum

        Public Delegate Sub DirectIOEventHandler(ByVal sender As Object, ByVal e As DirectIOEventArgs)
        Public Delegate Sub StatusUpdateEventHandler(ByVal sender As Object, ByVal e As StatusUpdateEventArgs)
        Public Delegate Sub DeviceErrorEventHandler(ByVal sender As Object, ByVal e As DeviceErrorEventArgs)
        Public Delegate Sub MessageEventHandler(ByVal Messaggio As String)

        Public Event DirectIOEvent As DirectIOEventHandler
        Public Event StatusUpdateEvent As StatusUpdateEventHandler
        Public Event ErrorEvent As DeviceErrorEventHandler
        Public Event TimeOutEvent As MessageEventHandler
        Public Event LANSocketEvent As MessageEventHandler

        Public Property FormMode As Boolean
        Public Property ECRModels As CurrentECRModels
        Public Property BypassCTS As Boolean
        Public Property IsLAN As Boolean
        Public Property IsServer As Boolean
        Public Property USBComMode As Boolean
        Public Property ECRPortCOM As String = "COM1"

        Private _aperto As Boolean
        Private _journal As String = ""
        Private _socket As TcpClient

        Public Sub Open()
            _journal = IO.Path.Combine(IO.Path.GetTempPath(), "upos", If(USBComMode, "USB", ECRPortCOM) & ".txt")
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(_journal))
            _aperto = True
            RaiseEvent StatusUpdateEvent(Me, New StatusUpdateEventArgs(0))
        End Sub

        Public Sub OpenIP(ByVal indirizzo As String, ByVal porta As String)
            Try
                _socket = New TcpClient()
                If Not _socket.ConnectAsync(indirizzo, Integer.Parse(porta)).Wait(2000) Then Throw New TimeoutException()
                _aperto = True
                RaiseEvent LANSocketEvent("CONNECTED " & indirizzo & ":" & porta)
            Catch ex As Exception
                _socket.Close()
                _socket = Nothing
                RaiseEvent ErrorEvent(Me, New DeviceErrorEventArgs(ErrorCode.Offline, 0))
                RaiseEvent TimeOutEvent("LAN " & indirizzo & ":" & porta & " " & ex.Message)
            End Try
        End Sub

        Public Sub Close()
            If _socket IsNot Nothing Then _socket.Close()
            _socket = Nothing
            _aperto = False
        End Sub

        Public Function DirectIO(ByVal command As Integer, ByVal data As Integer, ByVal obj As Object) As DirectIOData
            If Not _aperto Then Throw New InvalidOperationException("Device closed")
            Dim testo As String = CStr(obj)
            If _socket IsNot Nothing Then
                Dim bytes() As Byte = Text.Encoding.GetEncoding(1252).GetBytes(testo & ControlChars.Cr)
                _socket.GetStream().Write(bytes, 0, bytes.Length)
            Else
                IO.File.AppendAllText(_journal, testo & ControlChars.Lf)
            End If
            RaiseEvent DirectIOEvent(Me, New DirectIOEventArgs(command, data, testo))
            Return New DirectIOData(data, testo)
        End Function

    End Class

End Namespace
