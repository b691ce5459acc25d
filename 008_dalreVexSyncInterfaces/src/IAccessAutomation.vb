' Contract for the Access automation plug-in: Connect takes a file, password and job ID and
' reports success as a Boolean.
Imports System.Data

''' <summary>
''' The Access automation plug-in (dalreVex.Sync.AccessAutomation.dll).
''' </summary>
Public Interface IAccessAutomation

  Function Connect(ByVal FileName As String, ByVal Password As String, ByVal JobID As Guid) As Boolean
  Sub ExecuteSql(ByVal Sql As String)
  Function GetData(ByVal TableName As String) As DataTable
  Sub Disconnect()

End Interface
