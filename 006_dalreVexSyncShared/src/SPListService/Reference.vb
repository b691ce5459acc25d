' Calls the SharePoint Lists SOAP service, limited to AddAttachment. That operation uploads a
' file's bytes to one list item and returns the server's string reply. The endpoint comes from
' application settings, and the constructor sets no credentials or cookies, so the caller supplies
' them through the inherited protocol properties before calling.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SPListService
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ListsSoap", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Partial Public Class Lists
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.dalreVex_Sync_Shared_SPListService_Lists
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/AddAttachment", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddAttachment(ByVal listName As String, ByVal listItemID As String, ByVal fileName As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal attachment() As Byte) As String
            ' The byte array is written as base64 text. Unlike the Salesforce client, this method
            ' sends a full SOAPAction URI.
            Dim results() As Object = Me.Invoke("AddAttachment", New Object() {listName, listItemID, fileName, attachment})
            Return CType(results(0),String)
        End Function
    End Class
End Namespace
