' Wraps a LogDataSet, fixed at construction, in a bus message tagged with type "6" for
' subscribers.
Imports dalreVex.Sync.Model
Public Class LogListMessage
    Inherits MessageBus.cMessage
    Private _LogDataSet As LogDataSet
    Public Sub New(ByVal LogDataSet As LogDataSet)
        _LogDataSet = LogDataSet
        _Type = CStr(6)
    End Sub
    Public ReadOnly Property LogDataSet As LogDataSet
        Get
            Return _LogDataSet
        End Get
    End Property
End Class
