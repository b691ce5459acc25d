' Executes parsed statements against Salesforce through a ConnectionSF's SOAP binding, both for
' writes and for SOQL queries turned into DataTables. ExecuteNonQuery builds one SFObject from the
' key field, or from an Id found by a nested query, plus the parsed field list. It then calls
' create, update or upsert by statement type and records each successful Id on the connection with
' SetBaseTableId, so later statements substitute it into the field named BaseTableFieldName.
' ExecuteQuery pages through query and queryMore results: it builds columns from up to 50 records
' with SetColumns, then fills rows with PopulateRow. Both of these recurse into related records
' through ElementToSObject.
Imports System.Xml.Serialization
Imports System.Data.SqlClient
Imports dalreVex.Sync.Utilities
Imports System.IO
Imports System.Text
Imports System.Xml

Public Class CustomSqlCommandSF
    Inherits CustomSqlCommand

    ''' <summary>
    ''' Nothing with the statement-only constructor, in which case ExecuteNonQuery returns 0.
    ''' </summary>
    Private Connection As ConnectionSF

#Region "New"
    Public Sub New(ByVal Statement As String)
        MyBase.New(Statement, "@")
    End Sub

    Public Sub New(ByVal Statement As String, Connection As ConnectionSF)
        MyBase.New(Statement, "@")
        Me.Connection = Connection
    End Sub

    Public Sub New(ByVal Statement As String, Connection As ConnectionSF, ByVal Job As Model.JobDataSet.JobRow)
        MyBase.New(Statement, Job, "@")
        Me.Connection = Connection
    End Sub
#End Region

    Public Sub SetParameters(ByVal dr As DataRow, ByVal SendNulls As Boolean, ByVal Result As JobResult, ByVal IsEdit As Boolean, ByRef AttachmentBytes As Double)
        ' Same as the base call but tagged ExportType.SalesForce; AttachmentBytes is ByRef so the
        ' caller sees the value the base class leaves in it.
        MyBase.SetParameters(dr, SendNulls, Result, IsEdit, "@", Model.SharedConstants.ExportType.SalesForce, AttachmentBytes)
    End Sub

    ''' <summary>
    ''' Returns the total result count once any save or upsert succeeds, and 0 otherwise; any failed
    ''' result raises an ApplicationException holding all collected messages instead. A SELECT only
    ''' stores the first found Id as the base table id and returns 0.
    ''' </summary>
    Public Function ExecuteNonQuery() As Integer
        Dim i As Integer = 0
        Dim LogMsgTxt As String = "SF ExecuteNonQuery"

        If Me.Connection Is Nothing OrElse Not Me.Connection.LoggedIn Then Return 0

        If Me.IfResult Then
            Dim objs As New SFObject(Me.TableName)
            Dim foundwhere As Boolean = False

            ' A key field with a value is sent as is; without a key field, the WHERE clause is
            ' resolved to an Id by a nested query. foundwhere records whether either worked:
            ' UPDATE and UPSERT skip the call when it is false, while INSERT ignores it.
            If Not Me.KeyField Is Nothing Then
                If Not Me.KeyField.Value Is Nothing Then
                    If Vars.Inst.Debug Then LogHelper.Log("Use key field " & Me.KeyField.Name & "=" & Me.KeyField.Value, LogMsgTxt, Nothing)
                    foundwhere = True
                    objs.Add(Me.KeyField.Name, Me.KeyField.Value)
                Else
                    LogHelper.Log("KeyField has no value", LogMsgTxt, Nothing, TraceEventType.Information)
                End If
            Else
                If Me.GetWhereClause <> "" Then

                    Dim q As String = "SELECT Id FROM " & Me.TableName & " WHERE " & GetWhereClause()

                    If Vars.Inst.Debug Then LogHelper.Log(q, LogMsgTxt, Nothing, TraceEventType.Information)

                    ' ExecuteScalar takes only the first row's first column, so when the WHERE
                    ' clause matches several records only the first Id is targeted.
                    Using sfGetId As New CustomSqlCommandSF(q, Me.Connection)
                        Dim v As Object = sfGetId.ExecuteScalar
                        If Not v Is Nothing Then
                            foundwhere = True
                            If Vars.Inst.Debug Then LogHelper.Log("Found Id " & v, LogMsgTxt, Nothing)
                            objs.Add("Id", v)
                        Else
                            LogHelper.Log("Id not found: " & q, LogMsgTxt, Nothing, TraceEventType.Information)
                        End If
                    End Using
                Else
                    LogHelper.Log("No where clause found", LogMsgTxt, Nothing, TraceEventType.Information)
                End If
            End If

            Dim l As List(Of CustomSqlCommand.Field) = GetFieldList()
            If Not l Is Nothing Then
                For Each p As CustomSqlCommand.Field In l
                    ' When the connection holds an Id from an earlier statement, the field named
                    ' BaseTableFieldName gets that Id instead of its parsed value; for example,
                    ' after a parent is saved with Id P, a child's field of that name is sent as
                    ' P.
                    If Me.Connection.BaseTableId <> "" And Me.Connection.BaseTableFieldName = p.Name Then
                        objs.Add(p.Name, Me.Connection.BaseTableId)
                    Else
                        objs.Add(p.Name, p.Value)
                    End If
                Next
            End If

            Dim res As SFService.SaveResult()
            Dim resUp As SFService.UpsertResult()
            Dim errs As String = ""
            Dim qr As SFService.QueryResult

            Select Case Me.StatementType
                Case CustomSqlCommand.CommandType.SelectType
                    ' A SELECT runs its own Id query here, and that result only feeds
                    ' SetBaseTableId below.
                    Dim q As String = "SELECT Id FROM " & Me.TableName & " WHERE " & GetWhereClause()
                    If Vars.Inst.Debug Then LogHelper.Log(q, "select", Nothing, TraceEventType.Information)
                    qr = Connection.SFBinding.query(q)
                Case CustomSqlCommand.CommandType.InsertType
                    If Vars.Inst.Debug Then LogHelper.Log(objs.ToString(), "insert", Nothing, TraceEventType.Information)
                    res = Connection.SFBinding.create(objs.GetSObjectArray())
                Case CustomSqlCommand.CommandType.UpdateType
                    If foundwhere Then
                        If Vars.Inst.Debug Then LogHelper.Log(objs.ToString(), "update", Nothing, TraceEventType.Information)
                        res = Connection.SFBinding.update(objs.GetSObjectArray())
                    Else
                        LogHelper.Log("No records updated: " & Me.ToString, "SF UPDATE", Me.JobID, TraceEventType.Information)
                    End If
                Case CustomSqlCommand.CommandType.UpsertType
                    If foundwhere Then
                        If Vars.Inst.Debug Then LogHelper.Log(objs.ToString(), "upsert", Nothing, TraceEventType.Information)
                        resUp = Connection.SFBinding.upsert(Me.KeyField.Name, objs.GetSObjectArray())
                    Else
                        LogHelper.Log("No records updated: " & Me.ToString, "SF UPSERT", Me.JobID, TraceEventType.Information)
                    End If
            End Select

            ' Second pass over StatementType reads the result of the call made above; only the
            ' variable matching that type (qr, res or resUp) has been set.
            Select Case Me.StatementType
                Case CustomSqlCommand.CommandType.SelectType
                    If Not qr Is Nothing AndAlso Not qr.records Is Nothing AndAlso qr.records.Count > 0 Then
                        Dim r As SFService.sObject
                        r = qr.records(0)
                        Me.Connection.SetBaseTableId(_Job.TableName, Me.TableName, r.Id)
                    End If
                Case CustomSqlCommand.CommandType.InsertType, CustomSqlCommand.CommandType.UpdateType
                    If Not res Is Nothing Then
                        For Each r As SFService.SaveResult In res
                            If Not r.success Then
                                ' Failures are appended to one string across all results, each as
                                ' "<table> Id: <id> Error <code>: <message>". Successful results
                                ' in the same batch still set the base table id before the
                                ' exception is thrown.
                                errs &= Me.TableName & " Id: " & r.id & " "
                                For Each e As SFService.Error In r.errors
                                    errs &= "Error " & e.statusCode & ": " & e.message
                                Next
                                errs &= "  "
                            Else
                                Me.Connection.SetBaseTableId(_Job.TableName, Me.TableName, r.id)
                                ' i becomes the total number of results, not the number of
                                ' successes, as soon as any result succeeds.
                                i = res.Count
                            End If
                        Next
                    End If
                Case CustomSqlCommand.CommandType.UpsertType
                    If Not resUp Is Nothing Then
                        For Each r As SFService.UpsertResult In resUp
                            If Not r.success Then
                                errs &= Me.TableName & " Id: " & r.id & " "
                                For Each e As SFService.Error In r.errors
                                    errs &= "Error " & e.statusCode & ": " & e.message
                                Next
                                errs &= "  "
                            Else
                                Me.Connection.SetBaseTableId(_Job.TableName, Me.TableName, r.id)
                                i = resUp.Count
                            End If
                        Next
                    End If
            End Select

            If errs <> "" Then
                Throw New ApplicationException(errs)
            End If
        Else
            LogHelper.Log("Statement not executed: " & Me.ToString, "SF Statement", Me.JobID, TraceEventType.Information)
        End If

        Return i

    End Function

#Region "Query"
    ''' <summary>
    ''' Adds one column per plain field element of o. An element whose first child is sf:type is a
    ''' nested related record: it recurses with Level+1 and names columns type.field, so an Owner of
    ''' type User adds User.Name. An element whose first child is done is a relationship result: its
    ''' third child is recursed into, and its name goes into tables so ExecuteQuery can drop a
    ''' column of that name. A failing element is logged and skipped.
    ''' </summary>
    Private Shared Sub SetColumns(o As SFService.sObject, xs As XmlSerializer, JobID As System.Guid, ByRef dt As DataTable, ByRef tables As List(Of String), Optional Level As Integer = 0)
        For Each d As XmlElement In o.Any
            Try
                Dim b As Boolean = True
                Dim e As XmlElement
                If Not d.FirstChild Is Nothing Then
                    If d.FirstChild.Name = "sf:type" Then
                        b = False
                        e = d
                    ElseIf d.FirstChild.Name = "done" Then
                        b = False
                        e = d.ChildNodes(2)
                        If Not tables.Contains(d.LocalName) Then tables.Add(d.LocalName)
                    End If
                End If
                If b Then
                    Dim col As String
                    If Level = 0 Then
                        col = d.LocalName
                    Else
                        col = o.type & "." & d.LocalName
                    End If

                    ' Columns are added once by name, so later sampled records can only add new
                    ' fields.
                    If Not dt.Columns.Contains(col) Then
                        dt.Columns.Add(col)
                    End If
                Else
                    SetColumns(ElementToSObject(e, xs, JobID), xs, JobID, dt, tables, Level + 1)
                End If
            Catch ex As Exception
                LogHelper.Log(ex.Message & " Xml:" & d.OuterXml, "SetColumns", JobID, TraceEventType.Information)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Mirrors SetColumns' traversal and column naming so values land in the columns built there.
    ''' Fields with no matching column, such as fields seen only after the first 50 sampled records,
    ''' are dropped silently.
    ''' </summary>
    Private Shared Sub PopulateRow(o As SFService.sObject, xs As XmlSerializer, JobID As System.Guid, ByRef dr As DataRow, Optional Level As Integer = 0)
        For Each d As XmlElement In o.Any
            Try
                Dim b As Boolean = True
                Dim e As XmlElement
                If Not d.FirstChild Is Nothing Then
                    If d.FirstChild.Name = "sf:type" Then
                        b = False
                        e = d
                    ElseIf d.FirstChild.Name = "done" Then
                        b = False
                        ' Only the third child of a relationship result is read, so just that one
                        ' nested record contributes values.
                        e = d.ChildNodes(2)
                    End If
                End If
                If b Then
                    Dim col As String
                    If Level = 0 Then
                        col = d.LocalName
                    Else
                        col = o.type & "." & d.LocalName
                    End If

                    If dr.Table.Columns.Contains(col) Then
                        dr(col) = d.InnerText
                    End If
                Else
                    PopulateRow(ElementToSObject(e, xs, JobID), xs, JobID, dr, Level + 1)
                End If
            Catch ex As Exception
                LogHelper.Log(ex.Message & " Xml:" & d.OuterXml, "PopulateRow", JobID, TraceEventType.Information)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds a nested element as a standalone sObject XML document and deserializes it with xs.
    ''' The first child's text becomes the type, except for the element named SVMXC__Account__r,
    ''' which uses its own name. The second child becomes the Id, or a nil Id when its text is
    ''' empty. Children from the third on are copied as fields. On failure it logs the built XML and
    ''' returns Nothing, and the recursive caller's per-element handler then logs the resulting
    ''' exception.
    ''' </summary>
    Private Shared Function ElementToSObject(elem As XmlElement, xs As XmlSerializer, JobID As Guid) As SFService.sObject
        Dim obj As New SFService.sObject
        Dim xml As String = "<?xml version=""1.0"" encoding=""utf-8""?><sObject xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">"

        Try

            ' Elements with one child or fewer get no type or Id element, only copied fields.
            If elem.ChildNodes.Count > 1 Then
                If elem.LocalName = "SVMXC__Account__r" Then
                    xml &= "<type xmlns=""urn:sobject.partner.soap.sforce.com"">" & elem.LocalName & "</type>"
                Else
                    xml &= "<type xmlns=""urn:sobject.partner.soap.sforce.com"">" & elem.FirstChild.InnerText & "</type>"
                End If
                If elem.ChildNodes(1).InnerText = "" Then
                    xml &= "<Id xmlns=""urn:sobject.partner.soap.sforce.com"" xsi:nil=""true""/>"
                Else
                    xml &= "<Id xmlns=""urn:sobject.partner.soap.sforce.com"">" & elem.ChildNodes(1).InnerText & "</Id>"
                End If
            End If

            If elem.ChildNodes.Count > 2 Then
                For i As Integer = 2 To elem.ChildNodes.Count - 1
                    xml &= elem.ChildNodes(i).OuterXml
                Next
            End If
            xml &= "</sObject>"

            Using xstream As New MemoryStream(Encoding.UTF8.GetBytes(xml))
                obj = xs.Deserialize(xstream)
            End Using
        Catch ex As Exception
            LogHelper.Log(ex.Message & " Xml: " & xml, "XmlToSObject", JobID, TraceEventType.Information)
            Return Nothing
        End Try
        Return obj
    End Function

    ''' <summary>
    ''' Deserializes a QueryResult from XML text; on failure it logs the text and returns Nothing.
    ''' </summary>
    Private Shared Function XmlToQueryResult(xml As String) As SFService.QueryResult
        Dim q As New SFService.QueryResult
        Try
            Dim xs As New XmlSerializer(GetType(SFService.QueryResult))

            Using xstream As New MemoryStream(Encoding.UTF8.GetBytes(xml))
                q = xs.Deserialize(xstream)
            End Using
        Catch ex As Exception
            LogHelper.Log(ex.Message & " Xml: " & xml, "XmlToQueryResult", Nothing, TraceEventType.Information)
            Return Nothing
        End Try
        Return q
    End Function

    Public Function ExecuteQuery() As DataTable

        ' An empty statement returns Nothing, while a logged-out connection or an empty first page
        ' returns an empty DataTable with no columns.
        If Me._OriginalStatement = "" Then Return Nothing

        If Me.Connection.LoggedIn Then
            ' Requests pages of 250 records; these options stay set on the shared binding for
            ' later calls.
            Connection.SFBinding.QueryOptionsValue = New SFService.QueryOptions()
            Connection.SFBinding.QueryOptionsValue.batchSize = 250
            Connection.SFBinding.QueryOptionsValue.batchSizeSpecified = True
            Dim qr As SFService.QueryResult = Connection.SFBinding.query(Me._OriginalStatement)
            Dim len As Integer
            Dim dt As DataTable
            Dim xs As XmlSerializer
            Dim c As List(Of String)

            If Not qr.records Is Nothing AndAlso qr.records.Count > 0 Then
                dt = New DataTable
                ' Columns are sampled from at most the first 50 records of the first page: 250
                ' records gives samples 0 to 49, and 12 records gives 0 to 11.
                len = 50
                If qr.records.Count < 50 Then len = qr.records.Count

                '' First, setup empty table and columns.
                '' Parse qr.xmlnodes into sObjects then get their XmlElements
                '' so that each table has their own columns in the table.

                xs = New XmlSerializer(GetType(SFService.sObject))
                c = New List(Of String)

                For i As Integer = 0 To len - 1
                    SetColumns(qr.records(i), xs, Me.JobID, dt, c)
                Next
                '' Remove extraenous tables
                For Each t As String In c
                    ' Drops any column whose name matches a relationship element recorded by
                    ' SetColumns.
                    If dt.Columns.Contains(t) Then dt.Columns.Remove(t)
                Next

                Dim l As Boolean = False

                ' Each pass adds every record of the current page, then fetches the next page with
                ' queryMore until done is true. Once EndJobs is set, no more rows are added, but
                ' pages are still fetched until done.
                While Not l
                    '' Now, populate the table with data
                    For i As Integer = 0 To qr.records.Count - 1
                        If Vars.Inst.EndJobs Then Exit For
                        Dim dr As DataRow = dt.NewRow
                        PopulateRow(qr.records(i), xs, Me.JobID, dr)
                        dt.Rows.Add(dr)
                    Next
                    If qr.done Then
                        l = True
                    Else
                        qr = Connection.SFBinding.queryMore(qr.queryLocator)
                    End If
                End While

                Return dt
            End If

        End If
        Return New DataTable

    End Function
#End Region

    ''' <summary>
    ''' Returns the first column of the first row, in the order SetColumns first met each field, or
    ''' Nothing when there are no rows or no statement.
    ''' </summary>
    Public Function ExecuteScalar() As Object
        Dim dt As DataTable = ExecuteQuery()
        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            Return dt.Rows(0)(0)
        Else
            Return Nothing
        End If

    End Function
End Class
