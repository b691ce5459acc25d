' Declares the COM interfaces used to build a sales order query and read back its results: the
' order list and the order line list. Each interface is matched to its type library interface by
' its Guid, not by its name. A caller configures an ISalesOrderQuery through its property
' sub-objects, then walks each result list with Count and GetAt. All three inherit IQBBase.
Imports dalreVex.Sync.Shared
Namespace Global.QBFC13Lib
''' <summary>
''' ComImport together with TypeIdentifier makes this local interface equivalent to the COM
''' interface with the same Guid, so only the members declared here are callable through it.
''' </summary>
<System.Runtime.InteropServices.ComImport()> _
<System.Runtime.InteropServices.TypeIdentifierAttribute()> _
<System.Runtime.InteropServices.Guid("DF331015-953C-4813-BAEC-F65DDBBFEB5B")> _
Public Interface ISalesOrderRetList
    Inherits IQBBase

    ''' <summary>
    ''' The item comes back as a COM interface pointer, and its DispId of 4 must match the type
    ''' library.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.DispId(4)> _
    Function GetAt(ByVal index As Integer) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ISalesOrderRet
    <System.Runtime.InteropServices.DispId(5)> _
    ReadOnly Property Count() As Integer
End Interface
<System.Runtime.InteropServices.ComImport()> _
<System.Runtime.InteropServices.TypeIdentifierAttribute()> _
<System.Runtime.InteropServices.Guid("DF331192-953C-4813-BAEC-F65DDBBFEB5B")> _
Public Interface ISalesOrderLineRetList
    Inherits IQBBase

    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.DispId(4)> _
    Function GetAt(ByVal index As Integer) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ISalesOrderLineRet
    <System.Runtime.InteropServices.DispId(5)> _
    ReadOnly Property Count() As Integer
End Interface
<System.Runtime.InteropServices.ComImport()> _
<System.Runtime.InteropServices.TypeIdentifierAttribute()> _
<System.Runtime.InteropServices.Guid("DF330235-953C-4813-BAEC-F65DDBBFEB5B")> _
Public Interface ISalesOrderQuery
    Inherits IQBBase

    ''' <summary>
    ''' Every property is read-only and returns a sub-object, so filters and options are set through
    ''' the returned object, never by assigning the property.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(7)> _
    ReadOnly Property ORTxnNoAccountQuery() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> IORTxnNoAccountQuery
    <System.Runtime.InteropServices.DispId(8)> _
    ReadOnly Property IncludeLineItems() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> IQBBoolType
    <System.Runtime.InteropServices.DispId(10)> _
    ReadOnly Property IncludeRetElementList() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> IBSTRList
    <System.Runtime.InteropServices.DispId(11)> _
    ReadOnly Property OwnerIDList() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> IGUIDList
End Interface
End Namespace
