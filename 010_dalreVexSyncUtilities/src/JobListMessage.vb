' Bus message with type code 3 that hands a JobListDataSet to receivers; it keeps the caller's
' instance rather than copying it.
Imports dalreVex.Sync.Model
''' <summary>
''' Passes the job list to listeners.
''' </summary>
Public Class JobListMessage
    Inherits MessageBus.cMessage
    Private _JobListDataSet As JobListDataSet
    Public Sub New(ByVal JobListDataSet As JobListDataSet)
        _JobListDataSet = JobListDataSet
        _Type = CStr(3)
    End Sub
    Public ReadOnly Property JobListDataSet As JobListDataSet
        Get
            Return _JobListDataSet
        End Get
    End Property
End Class
