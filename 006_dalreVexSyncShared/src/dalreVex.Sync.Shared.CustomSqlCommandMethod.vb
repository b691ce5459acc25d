' Runs a parsed SQL-like statement against a remote service reached through a ConnectionMethod,
' turning each statement type into calls on cn.Service instead of executing SQL. ExecuteQuery
' sends the parsed SELECT, WHERE, GROUP BY, HAVING and ORDER BY clauses to the select call and
' returns the first table of the resulting DataSet. Inserts send parallel name and value arrays
' built from the base class field list. Updates and deletes first run a nested SELECT RecordID
' query with the same WHERE clause, then call the service once per returned record id. Every
' service reply goes through cn.CheckForErrors, and every write that goes through sets
' cn.NeedsFinalize.
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports dalreVex.Sync.Utilities

Public Class CustomSqlCommandMethod
    Inherits CustomSqlCommand

    ''' <summary>
    ''' Connection used for every service call; it stays Nothing with the statement-only
    ''' constructor, and then ExecuteNonQuery returns 0 and ExecuteQuery throws its query-failed
    ''' exception.
    ''' </summary>
    Private cn As ConnectionMethod

    Public Sub New(ByVal Statement As String)
        MyBase.New(Statement, "@")
    End Sub

    Public Sub New(ByVal Statement As String, Connection As ConnectionMethod, ByVal Job As Model.JobDataSet.JobRow)
        MyBase.New(Statement, Job, "@")
        cn = Connection
    End Sub

    ''' <summary>
    ''' Passes "@" as the parameter prefix and ExportType.Method so the base class fills field
    ''' values for this target; AttachmentBytes is ByRef, so the caller sees whatever value the base
    ''' class leaves in it.
    ''' </summary>
    Public Sub SetParameters(ByVal dr As DataRow, ByVal SendNulls As Boolean, ByVal Result As JobResult, ByVal IsEdit As Boolean, ByRef AttachmentBytes As Double)
        MyBase.SetParameters(dr, SendNulls, Result, IsEdit, "@", Model.SharedConstants.ExportType.Method, AttachmentBytes)
    End Sub

    ''' <summary>
    ''' Returns the count of records touched: 1 for an insert, the number of matched records for an
    ''' update or delete, and 0 when not connected or when IfResult is false, in which case the
    ''' statement is only logged in debug mode. SELECT and UPSERT throw instead.
    ''' </summary>
    Public Function ExecuteNonQuery() As Integer
        Dim i As Integer

        If cn Is Nothing OrElse Not cn.IsConnected Then Return 0

        If Me.IfResult Then
            Select Case Me.StatementType
                Case CustomSqlCommand.CommandType.SelectType
                    Throw New Exception("ExcecuteQuery() should be used to execute SELECT statement.")
                Case CustomSqlCommand.CommandType.InsertType
                    i = ExecuteInsert()
                Case CustomSqlCommand.CommandType.UpdateType
                    i = ExecuteUpdate()
                Case CustomSqlCommand.CommandType.UpsertType
                    Throw New Exception("UPSERT not supported by Method API.")
                Case CustomSqlCommand.CommandType.DeleteType
                    i = ExecuteDelete()
            End Select
        Else
            If Vars.Inst.Debug Then LogHelper.Log("Statement not executed: " & Me.ToString, "Method Statement", Me._Job.JobID, TraceEventType.Information)
        End If

        Return i

    End Function

    Public Function ExecuteQuery() As DataTable
        Dim ds As DataSet
        Dim s As String

        ' An empty statement returns Nothing before any connection check.
        If Me._OriginalStatement = "" Then Return Nothing

        If cn IsNot Nothing AndAlso cn.IsConnected Then
            ' ds is read afterwards, so this call is relied on to fill it through its argument;
            ' the returned string is the status text checked next.
            s = cn.Service.MethodAPISelect_DataSetV2(cn.Company, cn.Username, cn.Password, "", ds, TableName, GetSelectClause, GetWhereClause, GetGroupByClause, GetHavingClause, GetOrderByClause)

            cn.CheckForErrors(s, TableName)
        End If

        ' A missing DataSet or one with no tables, including the not-connected case, raises an
        ' exception rather than returning an empty table.
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then
            Return ds.Tables(0)
        Else
            Throw New Exception("Query failed: " & ToString())
        End If
    End Function

    Private Function ExecuteInsert() As Integer

        If cn Is Nothing OrElse Not cn.IsConnected Then Throw New Exception("No record inserted: " & ToString())

        Dim s As String
        Dim names() As String = GetNames()
        Dim vals() As String = GetValues()

        ' names and vals are index-aligned because both come from the same GetFieldList order, so
        ' vals(i) belongs to names(i).
        s = cn.Service.MethodAPIInsertV2(cn.Company, cn.Username, cn.Password, "", TableName, names, vals)
        cn.CheckForErrors(s, TableName)
        cn.NeedsFinalize = True

        ' Reports one record, since the service call yields only a status string and failures are
        ' raised by CheckForErrors.
        Return 1
    End Function

    Private Function ExecuteUpdate() As Integer

        Dim s As String

        ' Finds the target rows with a nested Method query on the same connection and job; for
        ' example, a WHERE clause of X=1 on table T becomes SELECT RecordID FROM T WHERE X=1.
        s = "SELECT RecordID FROM " + Me.TableName + " WHERE " + Me.GetWhereClause()
        Dim cmd As CustomSqlCommandMethod = New CustomSqlCommandMethod(s, cn, Me._Job)
        Dim dt As DataTable = cmd.ExecuteQuery()

        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            For Each r As DataRow In dt.Rows
                ' Column 0 is the RecordID that addresses a single record in the update call.
                Dim id As String = r(0)
                Dim names() As String = GetNames()
                Dim vals() As String = GetValues()

                s = cn.Service.MethodAPIUpdateV2(cn.Company, cn.Username, cn.Password, "", TableName, names, vals, id)
                cn.CheckForErrors(s, TableName)
            Next
            cn.NeedsFinalize = True

            Return dt.Rows.Count
        End If
        ' Matching no record is an error here, not a zero count; s still holds the lookup query,
        ' so the message shows what was searched.
        Throw New Exception("Record to update not found: " & s & " -- " + Me.ToString())
    End Function

    Private Function ExecuteDelete() As Integer

        Dim s As String

        s = "SELECT RecordID FROM " + Me.TableName + " WHERE " + Me.GetWhereClause()
        Dim cmd As CustomSqlCommandMethod = New CustomSqlCommandMethod(s, cn, Me._Job)
        Dim dt As DataTable = cmd.ExecuteQuery()

        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            For Each r As DataRow In dt.Rows
                Dim id As String = r(0)
                ' One delete call is made per matched RecordID, so a WHERE clause that matches
                ' several records deletes all of them.
                s = cn.Service.MethodAPIDeleteV2(cn.Company, cn.Username, cn.Password, "", TableName, id)
                cn.CheckForErrors(s, TableName)
            Next
            cn.NeedsFinalize = True

            Return dt.Rows.Count
        End If
        Throw New Exception("Record to delete not found: " & s & " -- " + Me.ToString())
    End Function

    Private Function GetNames() As String()
        Dim l As List(Of CustomSqlCommand.Field) = GetFieldList()
        Dim s(l.Count - 1) As String

        For i As Integer = 0 To l.Count - 1
            s(i) = l(i).Name
        Next

        Return s
    End Function

    Private Function GetValues() As String()
        Dim l As List(Of CustomSqlCommand.Field) = GetFieldList()
        Dim s(l.Count - 1) As String

        For i As Integer = 0 To l.Count - 1
            ' The field MethodRecordID is sent as cn.RecordID instead of its own parsed value.
            If l(i).Name = "MethodRecordID" Then
                s(i) = cn.RecordID
            Else
                s(i) = l(i).Value.ToString
            End If
        Next

        Return s
    End Function

End Class
