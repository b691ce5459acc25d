' Define the completion arguments for asynchronous calls to the MethodService SOAP web service
' (System.Web.Services), with each delegate paired with an arguments class of the same operation
' name. When a call finishes, its arguments object is built from the array of values the call
' handed back, plus the error, the cancellation flag and the caller's state, which go to
' AsyncCompletedEventArgs. A handler bound through the matching delegate then reads typed
' properties. Each property first lets the base rethrow any failure or cancellation, and only then
' reads a fixed slot of the array and converts it. Slot 0 is always read as a String, and a few
' operations also expose slot 1. Option Strict Off leaves implicit narrowing conversions and late
' binding allowed in this file.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MethodService
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIUpdateCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIUpdateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MethodAPIUpdateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Values handed back by the Update call, in the order the call returns them. Result reads
        ''' only the first entry.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code inside this assembly can create these arguments. Handlers receive
        ''' them ready-made through MethodAPIUpdateCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passing the error, cancelled flag and user state up lets Error, Cancelled and
            ' UserState report them. It is also what RaiseExceptionIfNecessary tests before any
            ' slot is read.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the caller's array itself, not a copy, so a later change to that array by its
            ' owner shows up in Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws a TargetInvocationException wrapping Error when the call failed, or an
                ' InvalidOperationException when it was cancelled. On success it simply returns. A
                ' handler must therefore check Error and Cancelled before touching Result, or be
                ' ready to catch.
                Me.RaiseExceptionIfNecessary
                ' CType from Object runs the VB string conversion. Nothing stays Nothing and a
                ' string passes through unchanged. A number becomes its text, so an Integer 7
                ' gives "7". Most other object types throw InvalidCastException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIUpdateV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIUpdateV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MethodAPIUpdateV2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the UpdateV2 call's returned values. If this were an empty array or Nothing after
        ''' a successful call, Result would throw IndexOutOfRangeException or
        ''' NullReferenceException.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same shape as the Update arguments. Only the type differs, so UpdateV2 handlers bind
        ''' through their own delegate even though the payload layout matches.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' AsyncCompletedEventArgs keeps these three values as get-only state for the life of
            ' the object.
            MyBase.New(exception, cancelled, userState)
            ' Plain reference assignment with no check of length or element types. A malformed
            ' array only surfaces when Result is read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' The check runs on every read, not once, so reading Result twice after a failure
                ' throws twice.
                Me.RaiseExceptionIfNecessary
                ' Reads slot 0 with the same conversion as the Update result, so a missing value
                ' yields Nothing rather than an empty string.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIUpdateFileCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIUpdateFileCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MethodAPIUpdateFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The UpdateFile call's returned values. As elsewhere in this file, Result reads only the
        ''' first slot.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Receives the finished call's results and its exception (Nothing on success). It also
        ''' receives the cancellation flag and the user state given when the call was started.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored as given. Nothing is read from the array until a property is accessed.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' The base examines Error before Cancelled. A failed call reports its wrapped
                ' error even if the cancellation flag is also set.
                Me.RaiseExceptionIfNecessary
                ' The conversion happens per read. Each access converts slot 0 again instead of
                ' caching a string.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIAppointment_CopySeriesCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIAppointment_CopySeriesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MethodAPIAppointment_CopySeriesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Returned values of Appointment_CopySeries. Index 0 is the string read by Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Only stores what it is given and inspects none of the values.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Forwards the completion state so the base can later decide between returning and
            ' throwing.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' The array is not touched until this check passes. A failed call whose array is
                ' Nothing therefore throws the base's exception, not a NullReferenceException.
                Me.RaiseExceptionIfNecessary
                ' Converts only slot 0; any further values in the array stay unread by this
                ' property.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIAppointment_InsertDateCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIAppointment_InsertDateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MethodAPIAppointment_InsertDateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Returned values of Appointment_InsertDate, with the string result at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same construction path as the other arguments classes. The delegate type is the only
        ''' thing that ties it to its operation.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' A cancelled call makes this line throw InvalidOperationException, so the slot
                ' below is never read for it.
                Me.RaiseExceptionIfNecessary
                ' If the service placed a non-string primitive here, the VB conversion turns it
                ' into text instead of failing. A Boolean True, for example, becomes "True".
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPICreateMethodTabGroupRoleV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPICreateMethodTabGroupRoleV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MethodAPICreateMethodTabGroupRoleV2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Values returned by CreateMethodTabGroupRoleV2. Result reads index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built once per completed call; handlers get it through
        ''' MethodAPICreateMethodTabGroupRoleV2CompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array reference is shared with whoever built it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Guards the read so handlers never see a slot from a failed or cancelled call
                ' without an exception.
                Me.RaiseExceptionIfNecessary
                ' Can return Nothing. VB's = operator treats Nothing and "" as equal, but calling
                ' a member such as Length on the result would throw NullReferenceException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPICreateMethodTabV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPICreateMethodTabV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MethodAPICreateMethodTabV2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Returned values of CreateMethodTabV2. Result reads only the first.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The error argument is Nothing when the call succeeded, which is what lets the property
        ''' below read the slot.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' No copy is made, so the stored array and the one passed in are the same object.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Rethrows on failure or cancellation before any array access.
                Me.RaiseExceptionIfNecessary
                ' Reads slot 0 as text using the VB runtime conversion.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPICreateMethodUserV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPICreateMethodUserV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MethodAPICreateMethodUserV2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Returned values of CreateMethodUserV2, with the string result first.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Constructor reachable only within this assembly. User code does not create these
        ''' arguments.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Reading Result is the point where a failed CreateMethodUserV2 call turns into an
                ' exception for the handler.
                Me.RaiseExceptionIfNecessary
                ' A result array with no elements would throw IndexOutOfRangeException here once
                ' the base check has passed.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIDeleteCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIDeleteCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MethodAPIDeleteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Returned values of the Delete call. Only index 0 is exposed.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same parameters as every other arguments class in this namespace.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array for later reads by Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Success is required here; a handler that only needs the user state can read
                ' UserState without triggering this check.
                Me.RaiseExceptionIfNecessary
                ' The string result of Delete, or Nothing when slot 0 is empty.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIDeleteV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIDeleteV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MethodAPIDeleteV2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Returned values of DeleteV2. Result reads slot 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built once the DeleteV2 call completes and handed to
        ''' MethodAPIDeleteV2CompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' The base check runs before the conversion, so conversion errors can only arise
                ' from successful calls.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 converted to text.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIDeleteMethodTabLinkV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIDeleteMethodTabLinkV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MethodAPIDeleteMethodTabLinkV2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Returned values of DeleteMethodTabLinkV2, with the string result at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Stores completion state without interpreting it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws for failed or cancelled calls, in the same way as every other property in
                ' this file.
                Me.RaiseExceptionIfNecessary
                ' A value that cannot be converted to a string raises InvalidCastException here,
                ' not in the constructor.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIFieldServiceTimeEntryV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIFieldServiceTimeEntryV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MethodAPIFieldServiceTimeEntryV2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Returned values of FieldServiceTimeEntryV2. Result reads the first.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Reachable only from this assembly, like every constructor here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Guards the slot read against failed or cancelled calls.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 as text.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIInsertCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIInsertCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MethodAPIInsertCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Insert hands back more than one value. Slot 0 backs Result and slot 1 backs
        ''' intResponseRecordID.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The array must hold at least two entries for both properties below to read without
        ''' error.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The same array serves both properties, so they always reflect one completed call.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Each property runs its own check, so either property may be read first.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 as the Insert call's string result.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property intResponseRecordID() As String
            Get
                ' Rechecks independently of Result. A failed call throws here even if Result was
                ' never read.
                Me.RaiseExceptionIfNecessary
                ' Reads slot 1 as text. With results = {"OK"}, Result gives "OK" but this line
                ' throws IndexOutOfRangeException.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIInsertV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIInsertV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MethodAPIInsertV2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Returned values of InsertV2. Unlike Insert, only slot 0 is exposed here.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same construction as the Insert arguments, without a second property to feed.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Must pass before slot 0 is read.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 as text.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIInsertFileCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIInsertFileCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MethodAPIInsertFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Returned values of InsertFile, with the string result at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Created once the InsertFile call completes.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws for a failed or cancelled upload, before any slot is read.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 converted to a string.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPISelect_DataSetCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPISelect_DataSetCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MethodAPISelect_DataSetCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 holds the string result and slot 1 a DataSet, read by datReturnedDataSet.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The array's second element must be a DataSet or Nothing for datReturnedDataSet to
        ''' succeed.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' The base check runs before the string slot is read.
                Me.RaiseExceptionIfNecessary
                ' Reads the string result of Select_DataSet.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property datReturnedDataSet() As System.Data.DataSet
            Get
                ' Repeats the base check so the DataSet is never handed out for a failed or
                ' cancelled call.
                Me.RaiseExceptionIfNecessary
                ' A reference cast, not a conversion. The same DataSet instance is returned on
                ' every read, so a handler's edits are seen by later readers. Nothing passes
                ' through, and any other type throws InvalidCastException.
                Return CType(Me.results(1),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPISelect_DataSetV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPISelect_DataSetV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MethodAPISelect_DataSetV2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same two-slot layout as Select_DataSet: a string result first, then a DataSet.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Stores the pair of results for the two properties below.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Guards the string slot.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 as text.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property datReturnedDataSet() As System.Data.DataSet
            Get
                ' Guards the DataSet slot independently of Result.
                Me.RaiseExceptionIfNecessary
                ' Same reference cast as Select_DataSet, so the returned DataSet is the stored
                ' instance itself.
                Return CType(Me.results(1),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPISelect_XMLCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPISelect_XMLCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MethodAPISelect_XMLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Both slots are read as strings. Slot 1 carries text rather than a DataSet object.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Stores the array for the two string properties.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Rethrows before slot 0 is read.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 as text.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property xmlReturnedDataSet() As String
            Get
                ' Each property checks for itself, so reading xmlReturnedDataSet alone still
                ' throws on failure.
                Me.RaiseExceptionIfNecessary
                ' Slot 1 converted to a string. It returns Nothing if the slot is empty, and
                ' throws IndexOutOfRangeException if the array has only one entry.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPISelect_XMLV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPISelect_XMLV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MethodAPISelect_XMLV2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Returned values of Select_XMLV2. Unlike Select_XML, only slot 0 is exposed.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same construction path as the other arguments classes.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Failure or cancellation surfaces here, before any slot is read.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 converted to text with the VB runtime conversion.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIActionChargeCreditCard_ElectraCashCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIActionChargeCreditCard_ElectraCashCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIActionChargeCreditCard_ElectraCashV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIActionChargeCreditCard_ElectraCashV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIActionChargeCreditCard_PsiGateCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIActionChargeCreditCard_PsiGateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIActionChargeCreditCard_PsiGateV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIActionChargeCreditCard_PsiGateV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIActionChargePaymentGatewayCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIActionChargePaymentGatewayCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIActionRefundCreditCard_ElectraCashV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIActionRefundCreditCard_ElectraCashV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIActionRefundCreditCard_PsiGateV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIActionRefundCreditCard_PsiGateV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIActionRefundPaymentGatewayCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIActionRefundPaymentGatewayCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIActionSendEmailCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIActionSendEmailCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIActionSendEmailV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIActionSendEmailV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIActionSendEmailV3CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIActionSendEmailV3CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIActionSendToDesktopCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIActionSendToDesktopCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIActionSendToDesktopV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIActionSendToDesktopV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIQBOPushAllCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIQBOPushAllCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIGetCSSCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIGetCSSCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIGetScreenURLV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIGetScreenURLV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIGetScreenURLV3CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIGetScreenURLV3CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIGetScreenURLV4CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIGetScreenURLV4CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPISmartVaultEnumerateDocumentsCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPISmartVaultEnumerateDocumentsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPICreateFieldCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPICreateFieldCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPICreateFieldV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPICreateFieldV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPICreateMethodAccountV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPICreateMethodAccountV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPICreateMethodAccountV3CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPICreateMethodAccountV3CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPICreateTableCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPICreateTableCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPICreateTableV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPICreateTableV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIFieldListCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIFieldListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPIFieldListV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPIFieldListV2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPITableListCompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPITableListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub MethodAPITableListV2CompletedEventHandler(ByVal sender As Object, ByVal e As MethodAPITableListV2CompletedEventArgs)
    
End Namespace
