' Wraps a ServiceStatus value, fixed at construction, in a bus message tagged with type "12" for
' subscribers.
Imports dalreVex.Sync.Model.SharedConstants
Public Class ServiceStatusMessage
    Inherits MessageBus.cMessage
    Private _ServiceStatus As ServiceStatus
    Public Sub New(ByVal ServiceStatus As ServiceStatus)
        _ServiceStatus = ServiceStatus
        _Type = CStr(12)
    End Sub
    Public ReadOnly Property ServiceStatus As ServiceStatus
        Get
            Return _ServiceStatus
        End Get
    End Property
End Class
