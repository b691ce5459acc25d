Imports System.Web
Imports dalreVex.Sync.Model
Imports Microsoft.SharePoint.Client

Partial Public Class OutSP

    ''' <summary>
    ''' The list's visible, writable fields: Name is the display name Upsert matches columns on,
    ''' InternalName the name it writes under; lookup fields carry their lookup list and field.
    ''' With no list given, the list is found by ListName.
    ''' </summary>
    Public Shared Function GetFields(cn As ConnectionSP, ListName As String, JobID As Guid, oList As List) As List(Of CustomField)
        If oList Is Nothing Then oList = cn.Web.Lists.GetByTitle(ListName)
        Dim SPFields As FieldCollection = oList.Fields
        cn.Load(SPFields)
        cn.ExecuteQuery()
        Dim Fields As New List(Of CustomField)
        For Each fld As Field In SPFields
            If fld.Hidden OrElse fld.ReadOnlyField Then Continue For
            Dim DataType As SchemaHelper.DataTypes = SchemaHelper.DataTypes.text
            Dim ItemType As SharedConstants.TemplateItemType = SharedConstants.TemplateItemType.Text
            Dim LookupListId As String = ""
            Dim LookupFieldName As String = ""
            Select Case fld.TypeAsString
                Case "Boolean"
                    DataType = SchemaHelper.DataTypes.bit
                    ItemType = SharedConstants.TemplateItemType.YesNo
                Case "Integer", "Counter"
                    DataType = SchemaHelper.DataTypes.int
                    ItemType = SharedConstants.TemplateItemType.Numeric
                Case "Number", "Currency"
                    DataType = SchemaHelper.DataTypes.float
                    ItemType = SharedConstants.TemplateItemType.[Decimal]
                Case "DateTime"
                    DataType = SchemaHelper.DataTypes.dateandtime
                    ItemType = SharedConstants.TemplateItemType.DateTime
                Case "Note"
                    DataType = SchemaHelper.DataTypes.longtext
                Case "User", "UserMulti"
                    DataType = SchemaHelper.DataTypes.user
                Case "URL"
                    DataType = SchemaHelper.DataTypes.url
                Case "Lookup", "LookupMulti"
                    SetLookupValues(fld.SchemaXml, LookupListId, LookupFieldName, JobID)
            End Select
            Fields.Add(New CustomField(fld.Title, DataType, 0, ItemType, fld.InternalName, "", "", LookupListId, LookupFieldName, False))
        Next
        Return Fields
    End Function

    ''' <summary>
    ''' Empties the list named ListName before a job writes to it again. A list that cannot be read
    ''' is logged and left alone.
    ''' </summary>
    Public Shared Sub Delete(cn As ConnectionSP, ListName As String, JobID As Guid)
        Try
            Dim Items As ListItemCollection = cn.Web.Lists.GetByTitle(ListName).GetItems(New CamlQuery)
            cn.Load(Items)
            cn.ExecuteQuery()
            For Each Item As ListItem In Items.ToList
                Item.DeleteObject()
            Next
            cn.ExecuteQuery()
        Catch ex As ServerException
            LogHelper.Log(ex.Message & " List: " & ListName, "SharePoint Delete", JobID, TraceEventType.Information)
        End Try
    End Sub

    ''' <summary>
    ''' The item of the lookup list whose LookupFieldName holds Value, or Nothing.
    ''' </summary>
    Private Shared Function GetLookupItem(cn As ConnectionSP, LookupListId As String, LookupFieldName As String, Value As String, JobID As Guid) As FieldLookupValue
        Dim Query As New CamlQuery
        Query.ViewXml = "<View><Query><Where><Eq><FieldRef Name='" & LookupFieldName & "'/><Value Type='Text'>" & HttpUtility.HtmlEncode(Value) & "</Value></Eq></Where></Query></View>"
        Dim Items As ListItemCollection = cn.Web.Lists.GetById(New Guid(LookupListId)).GetItems(Query)
        cn.Load(Items)
        cn.ExecuteQuery()
        For Each Item As ListItem In Items
            If Convert.ToString(Item(LookupFieldName)) = Value Then
                Dim fv As New FieldLookupValue
                fv.LookupId = Item.Id
                Return fv
            End If
        Next
        If Vars.Inst.Debug Then LogHelper.Log("No item with " & LookupFieldName & "='" & Value & "'", "SharePoint Lookup", JobID, TraceEventType.Information)
        Return Nothing
    End Function

End Class
