' Runs a CAML view query against the SharePoint list titled by the job's ExportFile and flattens
' the returned items into a DataTable. Columns come from the first item's fields, limited to the
' ViewFields names when the statement declares them. Each item's values are copied into the
' matching columns, with lookup and user values reduced to their display text. Parsing of
' ViewFields and QueryOptions is best effort: a failure is logged under the job ID and the query
' still runs.
Imports dalreVex.Sync.Model
Imports dalreVex.Sync
Imports System.Xml
Imports Microsoft.SharePoint.Client
Imports Microsoft.IdentityModel.Claims
Imports Microsoft.SharePoint.Client.Utilities


Public Class CustomCommandSP
    Implements IDisposable

    Private Statement As String
    Private Connection As ConnectionSP
    ''' <summary>
    ''' Supplies the list title through ExportFile and the job ID used for logging.
    ''' </summary>
    Private Job As JobDataSet.JobRow

    Public Sub New(ByVal Statement As String, ByVal Connection As ConnectionSP, ByVal Job As JobDataSet.JobRow)
        Me.Statement = Statement
        Me.Connection = Connection
        Me.Job = Job
    End Sub

    Public Function ExecuteQuery() As DataTable

        ' An empty or Nothing statement returns Nothing rather than an empty table, so callers
        ' must check for it.
        If Statement = "" Then
            Return Nothing
        End If

        Dim list As List = Connection.Web.Lists.GetByTitle(Job.ExportFile)
        Dim query As New Microsoft.SharePoint.Client.CamlQuery()
        query.ViewXml = Statement
        ' Dates come back in local time unless a DateInUtc query option overrides this below.
        query.DatesInUtc = False

        Dim ViewFieldsList As List(Of String) = Nothing
        Try
            ' Contains is only a cheap text check. If the XML has no /View/ViewFields node, the
            ' list stays Nothing and all fields are kept.
            If Statement.Contains("ViewFields") Then
                Dim viewdoc As New XmlDocument()
                viewdoc.LoadXml(Statement)
                Dim viewfields As XmlNode = viewdoc.SelectSingleNode("/View/ViewFields")
                If viewfields IsNot Nothing Then
                    ViewFieldsList = New List(Of String)
                    For Each viewfield As XmlNode In viewfields.ChildNodes
                        Dim attname As XmlNode = viewfield.Attributes.GetNamedItem("Name")
                        ' A ViewField without a Name attribute throws here. The catch then keeps
                        ' the names collected so far, so later fields are filtered out.
                        ViewFieldsList.Add(attname.Value)
                    Next
                End If
            End If
        Catch ex As Exception
            LogHelper.Log(ex, "Lookup Fields", Job.JobID)
        End Try

        Try
            If Statement.Contains("QueryOptions") Then
                Dim queryoptionsdoc As New XmlDocument()
                queryoptionsdoc.LoadXml(Statement)
                Dim queryoptions As XmlNode = queryoptionsdoc.SelectSingleNode("/View/QueryOptions")
                If queryoptions IsNot Nothing Then
                    For Each queryoption As XmlNode In queryoptions.ChildNodes
                        ' Only an element named exactly DateInUtc is honored. Boolean.Parse
                        ' accepts True or False in any case, and other text throws and is logged,
                        ' leaving the earlier setting.
                        If queryoption.Name = "DateInUtc" Then
                            Dim dateInUtc As Boolean = Boolean.Parse(queryoption.InnerText)
                            query.DatesInUtc = dateInUtc
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            LogHelper.Log(ex, "Query Options", Job.JobID)
        End Try

        Dim items As ListItemCollection = list.GetItems(query)
        Connection.Load(items)
        ' Nothing is fetched until this round trip. Load only queues the item collection.
        Connection.ExecuteQuery()

        Dim resTable As New DataTable
        ' With zero items, the result is a table with no columns and no rows.
        If items.Count > 0 Then
            Dim OneItem As ListItem = items(0)
            ' Columns come from the first item only. A field missing from it is skipped for every
            ' later item by the Contains check below.
            For Each fildValue As KeyValuePair(Of String, Object) In OneItem.FieldValues
                If ViewFieldsList IsNot Nothing Then
                    If ViewFieldsList.Contains(fildValue.Key) Then
                        resTable.Columns.Add(fildValue.Key)
                    End If
                Else
                    resTable.Columns.Add(fildValue.Key)
                End If
            Next

            For Each listItem As ListItem In items
                Dim sprow As DataRow = resTable.NewRow()
                For Each sprocessFiled As KeyValuePair(Of String, Object) In listItem.FieldValues
                    If resTable.Columns.Contains(sprocessFiled.Key) Then
                        Dim sprocessFiledVal As Object
                        If Not Object.ReferenceEquals(sprocessFiled.Value, System.DBNull.Value) And sprocessFiled.Value IsNot Nothing Then
                            Dim strType As String = sprocessFiled.Value.GetType().FullName
                            ' Types are compared by full name string, so only these exact lookup
                            ' and user types are unwrapped.
                            If strType = "Microsoft.SharePoint.Client.FieldLookupValue" Then
                                sprocessFiledVal = CType(sprocessFiled.Value, Microsoft.SharePoint.Client.FieldLookupValue).LookupValue
                            ElseIf strType = "Microsoft.SharePoint.Client.FieldLookupValue[]" Then
                                Dim sprocessFiledValues As Microsoft.SharePoint.Client.FieldLookupValue() = sprocessFiled.Value
                                Dim strLookupMultiple As String = ""
                                For Each sprocessFiledSingle As Microsoft.SharePoint.Client.FieldLookupValue In sprocessFiledValues
                                    If strLookupMultiple = "" Then
                                        strLookupMultiple = sprocessFiledSingle.LookupValue
                                    Else
                                        ' Multi-value lookups are joined in order: values A and B
                                        ' become "A, B", and an empty array gives "".
                                        strLookupMultiple &= ", " & sprocessFiledSingle.LookupValue
                                    End If
                                Next
                                sprocessFiledVal = strLookupMultiple
                            ElseIf strType = "Microsoft.SharePoint.Client.FieldUserValue" Then
                                sprocessFiledVal = CType(sprocessFiled.Value, Microsoft.SharePoint.Client.FieldUserValue).LookupValue
                            Else
                                sprocessFiledVal = sprocessFiled.Value
                            End If
                        Else
                            ' Nothing and DBNull values are stored unchanged.
                            sprocessFiledVal = sprocessFiled.Value
                        End If
                        sprow(sprocessFiled.Key) = sprocessFiledVal
                    End If
                Next
                resTable.Rows.Add(sprow)
            Next
        End If

        Return resTable

    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            ' No resources are held here. The connection belongs to the caller and is not disposed
            ' by this class.
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
