' Declares a second connector contract: a credentialed Connect against a web service URL with a
' log path, one ProcessRequest taking a DataTable, log retrieval and Disconnect.
Imports System.Data

Public Interface IServiceCEO

  ''' <summary>
  ''' The nine shared System members take 0 to 8, so JobNumber is 9 and AddInvoiceNotes is 17.
  ''' </summary>
  Enum RequestColumns
    SystemSubmissionKey
    SystemFilter
    SystemSuccess
    SystemIndex
    SystemReplaceCount
    SystemGroupName
    SystemEmailTo
    SystemEmailSubject
    SystemEmailMessage
    JobNumber
    Summary
    Substatus
    WorkOrderNotes
    PrivateNotes
    InvoiceNotes
    AddWorkOrderNotes
    AddPrivateNotes
    AddInvoiceNotes
  End Enum

  Function Connect(ByVal UserName As String, ByVal Password As String, ByVal WebserviceUrl As String, ByVal DebugMode As Boolean, ByVal LogPath As String) As Boolean
  ReadOnly Property IsConnected As Boolean
  Function ProcessRequest(ByVal ResultTable As DataTable) As Boolean
  Function ReturnLogData() As ArrayList
  Sub Disconnect()

End Interface
