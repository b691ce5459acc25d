Imports System.Data

''' <summary>
''' The CalvalinOneTM plug-in (Plugins\CalvalinOneTM.dll).
''' </summary>
Public Interface ICalvalinOneTM

  ''' <summary>
  ''' The attachment bytes sit in column 47 of the request table.
  ''' </summary>
  Enum RequestColumns
    Attachment = 47
  End Enum

  Function Connect(ByVal UserName As String, ByVal Password As String, ByVal WebserviceUrl As String, ByVal DebugMode As Boolean, ByVal LogPath As String) As Boolean
  Function ProcessRequest(ByVal ResultTable As DataTable) As Boolean
  Function ReturnLogData() As ArrayList
  Sub Disconnect()

End Interface
