' Contract for the QuickBooks Online plug-in. Connect takes a stored OAuth token set together with
' client settings and endpoints. Read-only properties hand connection and token values back to the
' host. Each Process function takes a result table for one record kind and returns a Boolean, and
' the Get functions return DataTables.
Imports System.Data

''' <summary>
''' The QuickBooks Online plug-in (dalreVex.Sync.QBO.dll, loaded with Assembly.LoadFrom).
''' </summary>
Public Interface IQBO

  Function Connect(ByVal AccessTokenInput As String, ByVal RefreshTokenInput As String, ByVal ExpiresInput As DateTime, ByVal RealmId As String, ByVal DebugMode As Boolean, ByVal LogPath As String, ByVal ClientId As String, ByVal ClientSecret As String, ByVal RedirectUri As String, ByVal Environment As String, ByVal BaseUri As String) As Boolean
  ''' <summary>
  ''' These are read-only, so the host can only observe connection and token state; Connect is the
  ''' only member that takes token values.
  ''' </summary>
  ReadOnly Property IsConnected As Boolean
  ReadOnly Property AccessToken As String
  ReadOnly Property RefreshToken As String
  ReadOnly Property Expires As DateTime
  Function GetData(ByVal queryName As String) As DataTable
  Function ProcessInvoice(ByVal resultTable As DataTable) As Boolean
  Function ProcessEstimate(ByVal resultTable As DataTable) As Boolean
  Function ProcessSalesReceipt(ByVal resultTable As DataTable) As Boolean
  Function ProcessCustomer(ByVal resultTable As DataTable) As Boolean
  Function ProcessVendor(ByVal resultTable As DataTable) As Boolean
  Function ProcessPurchaseOrder(ByVal resultTable As DataTable) As Boolean
  Function ProcessBill(ByVal resultTable As DataTable) As Boolean
  Function ProcessTimeActivity(ByVal resultTable As DataTable) As Boolean
  ''' <summary>
  ''' The customer, item and vendor lists share one signature: a Fields string and an
  ''' IncludeInactive flag.
  ''' </summary>
  Function GetCustomerList(ByVal Fields As String, ByVal IncludeInactive As Boolean) As DataTable
  Function GetItemList(ByVal Fields As String, ByVal IncludeInactive As Boolean) As DataTable
  Function GetVendorList(ByVal Fields As String, ByVal IncludeInactive As Boolean) As DataTable
  Sub Disconnect()
  Function ReturnLogData() As ArrayList

End Interface
