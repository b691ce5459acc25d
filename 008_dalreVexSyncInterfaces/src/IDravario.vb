' Contract for the Dravario plug-in, with the same members as ICalvalinOneTM apart from its
' RequestColumns enum, except that Connect also takes an IWebProxy.
Imports System.Data

''' <summary>
''' The Dravario plug-in (Plugins\dalreVex.Sync.Dravario.dll).
''' </summary>
Public Interface IDravario

  Function Connect(ByVal UserName As String, ByVal Password As String, ByVal WebserviceUrl As String, ByVal DebugMode As Boolean, ByVal LogPath As String, ByVal Proxy As System.Net.IWebProxy) As Boolean
  Function ProcessRequest(ByVal ResultTable As DataTable) As Boolean
  Function ReturnLogData() As ArrayList
  Sub Disconnect()

End Interface
