''' <summary>
''' Holds a read-only description of one custom field: its name, data type, template item type,
''' repeat count, and optional internal name, default value, currency, lookup list and field, and
''' grid flag. The constructor sets every value once, and read-only properties return them. Equality
''' uses only the name, type, internal name and repeat count, and the text form is the name.
''' </summary>
Public Class CustomField
    Private _Name As String
    Private _Type As SchemaHelper.DataTypes
    Private _TemplateType As Model.SharedConstants.TemplateItemType
    Private _InternalName As String
    Private _RepeatCount As Integer
    Private _DefaultValue As String
    Private _Currency As String
    Private _LookupListId As String
    Private _LookupFieldName As String
    Private _InGrid As Boolean
    ''' <summary>
    ''' Optional text arguments default to an empty string rather than Nothing. A field built
    ''' without an internal name therefore still has its internal name checked in Equals.
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal Type As SchemaHelper.DataTypes, RepeatCount As Integer, TemplateType As Model.SharedConstants.TemplateItemType, Optional ByVal InternalName As String = "", Optional DefaultValue As String = "", Optional Currency As String = "", Optional LookupListId As String = "", Optional LookupFieldName As String = "", Optional InGrid As Boolean = False)
        _Name = Name
        _Type = Type
        _TemplateType = TemplateType
        _RepeatCount = RepeatCount
        _InternalName = InternalName
        _DefaultValue = DefaultValue
        _Currency = Currency
        _LookupListId = LookupListId
        _LookupFieldName = LookupFieldName
        _InGrid = InGrid
    End Sub

    ''' <summary>
    ''' Because of the exact-type check, an instance of a derived class never equals a base
    ''' CustomField. Template type, default value, currency, lookup settings and grid flag are not
    ''' compared.
    ''' </summary>
    Public Overrides Function Equals(obj As Object) As Boolean
        ' If parameter is null return false.
        If obj Is Nothing OrElse Me.GetType <> obj.GetType Then
            Return False
        End If

        ' Return true if the fields match:
        Dim p As CustomField = CType(obj, CustomField)
        ' VB string inequality treats Nothing and "" as equal, so a field named Nothing matches
        ' one named "".
        If _Name <> p.Name Then
            Return False
        ElseIf _Type <> p.Type Then
            Return False
        ElseIf _InternalName IsNot Nothing AndAlso (p.InternalName Is Nothing OrElse _InternalName <> p.InternalName) Then
            Return False
        ElseIf _RepeatCount <> p.RepeatCount Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Overrides Function ToString() As String
        Return _Name
    End Function

    Public ReadOnly Property Name As String
        Get
            Return _Name
        End Get
    End Property
    Public ReadOnly Property Type As SchemaHelper.DataTypes
        Get
            Return _Type
        End Get
    End Property
    Public ReadOnly Property TemplateType As Model.SharedConstants.TemplateItemType
        Get
            Return _TemplateType
        End Get
    End Property
    Public ReadOnly Property InternalName As String
        Get
            Return _InternalName
        End Get
    End Property
    Public ReadOnly Property RepeatCount As Integer
        Get
            Return _RepeatCount
        End Get
    End Property
    Public ReadOnly Property DefaultValue As String
        Get
            Return _DefaultValue
        End Get
    End Property
    Public ReadOnly Property Currency As String
        Get
            Return _Currency
        End Get
    End Property
    Public ReadOnly Property LookupListId As String
        Get
            Return _LookupListId
        End Get
    End Property
    Public ReadOnly Property LookupFieldName As String
        Get
            Return _LookupFieldName
        End Get
    End Property
    Public ReadOnly Property InGrid As Boolean
        Get
            Return _InGrid
        End Get
    End Property
End Class
