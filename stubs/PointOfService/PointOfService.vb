' Stand-in for the POS for .NET types (Microsoft.PointOfService) that the RCH multi-service driver
' uses: the DirectIO result and the event argument classes, with the members called.

Public Structure DirectIOData
    Public Sub New(ByVal data As Integer, ByVal obj As Object)
        Me.Data = data
        Me.Object = obj
    End Sub
    Public ReadOnly Property Data As Integer
    Public ReadOnly Property [Object] As Object
End Structure

''' <summary>
''' This stub lists only some of the POS for .NET error codes; the library's enum also has others,
''' such as Busy and Extended.
''' </summary>
Public Enum ErrorCode
    Success = 0
    Closed = 101
    Claimed = 102
    NotClaimed = 103
    NoService = 104
    Disabled = 105
    Illegal = 106
    NoHardware = 107
    Offline = 108
    Failure = 111
    Timeout = 112
End Enum

Public Class DirectIOEventArgs
    Inherits EventArgs
    Public Sub New(ByVal eventNumber As Integer, ByVal data As Integer, ByVal obj As Object)
        Me.EventNumber = eventNumber
        Me.Data = data
        Me.Object = obj
    End Sub
    Public ReadOnly Property EventNumber As Integer
    Public ReadOnly Property Data As Integer
    Public ReadOnly Property [Object] As Object
End Class

Public Class StatusUpdateEventArgs
    Inherits EventArgs
    Public Sub New(ByVal status As Integer)
        Me.Status = status
    End Sub
    Public ReadOnly Property Status As Integer
End Class

Public Class DeviceErrorEventArgs
    Inherits EventArgs
    Public Sub New(ByVal errorCode As ErrorCode, ByVal errorCodeExtended As Integer)
        Me.ErrorCode = errorCode
        Me.ErrorCodeExtended = errorCodeExtended
    End Sub
    Public ReadOnly Property ErrorCode As ErrorCode
    Public ReadOnly Property ErrorCodeExtended As Integer
End Class
