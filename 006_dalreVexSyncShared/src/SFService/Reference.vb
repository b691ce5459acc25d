' Talks SOAP to the Salesforce partner API. SforceService wraps each operation (login, query,
' queryMore, create, update, upsert) in one Invoke call. Invoke writes the arguments as a wrapped,
' literal request in the partner namespace, and the first returned value is cast to one of the
' typed result classes below. Shared state lives in two header properties, both read at the moment
' each call is made: SessionHeaderValue goes with every operation except login, and
' QueryOptionsValue goes only with query and queryMore. login returns its sessionId and serverUrl
' without storing them, so the caller fills SessionHeaderValue (and may point Url at serverUrl)
' before the other operations. Records travel as sObject, whose field values are raw XML elements
' rather than typed properties.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SFService
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SoapBinding", [Namespace]:="urn:partner.soap.sforce.com")>  _
    Partial Public Class SforceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Invoke reads this through the SoapHeader attribute that names SessionHeaderValue. While
        ''' it is Nothing, no session header is written, so query and save calls go out without a
        ''' session.
        ''' </summary>
        Private sessionHeaderValueField As SessionHeader
        
        ''' <summary>
        ''' Sent only with query and queryMore. Whether it carries a batch size depends on
        ''' batchSizeSpecified, not on batchSize alone.
        ''' </summary>
        Private queryOptionsValueField As QueryOptions
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The endpoint comes from application settings, so it can be changed in configuration.
            ' Url stays writable and can be replaced after construction, for instance with the
            ' serverUrl that login returns.
            Me.Url = My.MySettings.Default.dalreVex_Sync_Shared_SFService_SforceService
        End Sub
        
        '''<remarks/>
        Public Property SessionHeaderValue() As SessionHeader
            Get
                Return Me.sessionHeaderValueField
            End Get
            Set
                Me.sessionHeaderValueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QueryOptionsValue() As QueryOptions
            Get
                Return Me.queryOptionsValueField
            End Get
            Set
                ' Assigning a QueryOptions here affects query and queryMore only, because create,
                ' update and upsert do not declare this header.
                Me.queryOptionsValueField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="urn:partner.soap.sforce.com", ResponseNamespace:="urn:partner.soap.sforce.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function login(ByVal username As String, ByVal password As String) As <System.Xml.Serialization.XmlElementAttribute("result")> LoginResult
            ' Invoke looks up the SOAP metadata of the method named login on this class. It writes
            ' the array items, in parameter order, as username and password elements inside a
            ' login element. No SoapHeader attribute is declared, so neither header goes out even
            ' when set. A SOAP fault arrives as a thrown SoapException rather than as a result.
            Dim results() As Object = Me.Invoke("login", New Object() {username, password})
            ' Index 0 holds the return value bound to the result element. A response without that
            ' element gives Nothing here rather than an error.
            Return CType(results(0),LoginResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("QueryOptionsValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="urn:partner.soap.sforce.com", ResponseNamespace:="urn:partner.soap.sforce.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function query(ByVal queryString As String) As <System.Xml.Serialization.XmlElementAttribute("result")> QueryResult
            ' Sends the query text with both headers. The first batch of rows comes back in one
            ' QueryResult, and when its done flag is False the remaining rows are fetched through
            ' queryMore.
            Dim results() As Object = Me.Invoke("query", New Object() {queryString})
            Return CType(results(0),QueryResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("QueryOptionsValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="urn:partner.soap.sforce.com", ResponseNamespace:="urn:partner.soap.sforce.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function queryMore(ByVal queryLocator As String) As <System.Xml.Serialization.XmlElementAttribute("result")> QueryResult
            ' Takes the queryLocator of the previous QueryResult. A paging loop calls query once,
            ' then calls queryMore with each new locator until a result reports done as True,
            ' collecting records from every batch along the way.
            Dim results() As Object = Me.Invoke("queryMore", New Object() {queryLocator})
            Return CType(results(0),QueryResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="urn:partner.soap.sforce.com", ResponseNamespace:="urn:partner.soap.sforce.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function create(<System.Xml.Serialization.XmlElementAttribute("sObjects")> ByVal sObjects() As sObject) As <System.Xml.Serialization.XmlElementAttribute("result")> SaveResult()
            ' The sObjects array becomes repeated sObjects elements directly inside the create
            ' element, with no wrapper, because XmlElement is applied to an array parameter. An
            ' empty array sends no record elements.
            Dim results() As Object = Me.Invoke("create", New Object() {sObjects})
            ' The response's repeated result elements are gathered into the SaveResult array. Each
            ' entry has its own success flag and errors, so a failure on one record shows up in
            ' its entry rather than as an exception.
            Return CType(results(0),SaveResult())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="urn:partner.soap.sforce.com", ResponseNamespace:="urn:partner.soap.sforce.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function update(<System.Xml.Serialization.XmlElementAttribute("sObjects")> ByVal sObjects() As sObject) As <System.Xml.Serialization.XmlElementAttribute("result")> SaveResult()
            ' Same shape as create: records go out as repeated sObjects elements with the session
            ' header, and each outcome comes back as a SaveResult.
            Dim results() As Object = Me.Invoke("update", New Object() {sObjects})
            Return CType(results(0),SaveResult())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="urn:partner.soap.sforce.com", ResponseNamespace:="urn:partner.soap.sforce.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function upsert(ByVal externalIDFieldName As String, <System.Xml.Serialization.XmlElementAttribute("sObjects")> ByVal sObjects() As sObject) As <System.Xml.Serialization.XmlElementAttribute("result")> UpsertResult()
            ' The field name comes first because Invoke matches array positions to parameter
            ' order. Swapping the two items would put each value under the wrong element.
            Dim results() As Object = Me.Invoke("upsert", New Object() {externalIDFieldName, sObjects})
            ' UpsertResult has the same errors, id and success members as SaveResult but is a
            ' separate type, so one array cannot be cast to the other.
            Return CType(results(0),UpsertResult())
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:partner.soap.sforce.com"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="urn:partner.soap.sforce.com", IsNullable:=false)>  _
    Partial Public Class SessionHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' The session token written inside the SessionHeader SOAP header. The class inherits
        ''' SoapHeader so that SforceService can attach it by property name.
        ''' </summary>
        Private sessionIdField As String
        
        '''<remarks/>
        Public Property sessionId() As String
            Get
                Return Me.sessionIdField
            End Get
            Set
                Me.sessionIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:partner.soap.sforce.com"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="urn:partner.soap.sforce.com", IsNullable:=false)>  _
    Partial Public Class QueryOptions
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Written to the XML only when batchSizeSpecified is True. For example, batchSize 500 with
        ''' batchSizeSpecified False sends a QueryOptions header with no batchSize element.
        ''' </summary>
        Private batchSizeField As Integer
        
        ''' <summary>
        ''' Follows XmlSerializer's Specified convention. This flag is itself ignored as XML,
        ''' decides whether batchSize is serialized, and is set to True when a batchSize element is
        ''' read.
        ''' </summary>
        Private batchSizeSpecifiedField As Boolean
        
        '''<remarks/>
        Public Property batchSize() As Integer
            Get
                Return Me.batchSizeField
            End Get
            Set
                Me.batchSizeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property batchSizeSpecified() As Boolean
            Get
                Return Me.batchSizeSpecifiedField
            End Get
            Set
                Me.batchSizeSpecifiedField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:partner.soap.sforce.com")>  _
    Partial Public Class LoginResult
        
        ''' <summary>
        ''' IsNullable lets an xsi:nil element deserialize to Nothing. serverUrl and sessionId are
        ''' the two values a caller carries forward after login.
        ''' </summary>
        Private serverUrlField As String
        
        Private sessionIdField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property serverUrl() As String
            Get
                Return Me.serverUrlField
            End Get
            Set
                Me.serverUrlField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property sessionId() As String
            Get
                Return Me.sessionIdField
            End Get
            Set
                Me.sessionIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:partner.soap.sforce.com")>  _
    Partial Public Class QueryResult
        
        ''' <summary>
        ''' True when no more rows remain. If the element is absent it stays at the default False,
        ''' so a missing flag reads as more rows to come.
        ''' </summary>
        Private doneField As Boolean
        
        ''' <summary>
        ''' The locator handed to queryMore. It may arrive as nil, and so as Nothing.
        ''' </summary>
        Private queryLocatorField As String
        
        ''' <summary>
        ''' Records come as repeated records elements with no wrapper, each deserialized as an
        ''' sObject. The field starts as Nothing and is not replaced here with an empty array.
        ''' </summary>
        Private recordsField As sObject()
        
        '''<remarks/>
        Public Property done() As Boolean
            Get
                Return Me.doneField
            End Get
            Set
                Me.doneField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property queryLocator() As String
            Get
                Return Me.queryLocatorField
            End Get
            Set
                Me.queryLocatorField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("records", IsNullable:=true)>  _
        Public Property records() As sObject()
            Get
                Return Me.recordsField
            End Get
            Set
                Me.recordsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:sobject.partner.soap.sforce.com")>  _
    Partial Public Class sObject
        
        ''' <summary>
        ''' The object type name. It is bound in the sobject namespace, which differs from the
        ''' partner namespace used by the result classes.
        ''' </summary>
        Private typeField As String
        
        ''' <summary>
        ''' Nullable, so a record without an Id can be written as an xsi:nil element.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' XmlAnyElement collects every child element not bound to type or Id, so each field value
        ''' of a record sits here as a raw XmlElement found by its element name. When a record is
        ''' sent, these elements are written back unchanged after type and Id.
        ''' </summary>
        Private anyField As System.Xml.XmlElement()
        
        '''<remarks/>
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set
                Me.anyField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:partner.soap.sforce.com")>  _
    Partial Public Class SaveResult
        
        ''' <summary>
        ''' Filled from repeated errors elements, each with a message and a status code. The field
        ''' has no initial value, so it is Nothing when no errors element arrives.
        ''' </summary>
        Private errorsField As [Error]()
        
        Private idField As String
        
        ''' <summary>
        ''' Defaults to False when the element is absent, so only an explicit true marks a record as
        ''' saved.
        ''' </summary>
        Private successField As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("errors")>  _
        Public Property errors() As [Error]()
            Get
                Return Me.errorsField
            End Get
            Set
                Me.errorsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property success() As Boolean
            Get
                Return Me.successField
            End Get
            Set
                Me.successField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:partner.soap.sforce.com")>  _
    Partial Public Class UpsertResult
        
        ''' <summary>
        ''' Same members and XML bindings as SaveResult, read from the upsert response instead.
        ''' </summary>
        Private errorsField As [Error]()
        
        Private idField As String
        
        Private successField As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("errors")>  _
        Public Property errors() As [Error]()
            Get
                Return Me.errorsField
            End Get
            Set
                Me.errorsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property success() As Boolean
            Get
                Return Me.successField
            End Get
            Set
                Me.successField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:partner.soap.sforce.com")>  _
    Partial Public Class [Error]
        
        Private messageField As String
        
        ''' <summary>
        ''' Kept as a String rather than an enum, so status codes this client does not know still
        ''' deserialize instead of failing the whole response.
        ''' </summary>
        Private statusCodeField As String
        
        '''<remarks/>
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property statusCode() As String
            Get
                Return Me.statusCodeField
            End Get
            Set
                Me.statusCodeField = value
            End Set
        End Property
    End Class
    
End Namespace
