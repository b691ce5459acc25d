Imports PELTANIX.DalreVex
Imports dalreVex.Sync.Model

''' <summary>
''' Reads customer fields and records from Great Plains for a job.
''' </summary>
Public Class InGreatPlains
#Region "Customer Sync"
    ''' <summary>
    ''' Return the list of valid fields from the profile and sdk as a comma separated string.
    ''' </summary>
    Public Shared Function GetDefaultCustomerFields(ByRef Job As JobDataSet.JobRow) As String
        ' Starts as Nothing so the handler can tell whether an interface was obtained.
        Dim GP As IGreatPlains = Nothing
        Try
            GP = ConnectionLocal.GetGreatPlainsInterface()
            Dim l As IList(Of String) = GP.CustomerDefaultFields
            Dim Fields As String = String.Join(",", l)
            GP.Disconnect()
            Return Fields
        Catch ex As Exception
            If GP IsNot Nothing Then
                ' Log messages are collected before Disconnect.
                LogHelper.Log(GP.GetLogMessages(), "GP Get Customer Fields", Job.JobID, TraceEventType.Information)
                GP.Disconnect()
            End If
            LogHelper.Log(ex, "GP Get Customer Fields", Job.JobID)
            ' Rethrows the same exception after cleanup.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Get a datatable with all the customers for a job
    ''' </summary>
    ''' <param name="Job"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetCustomerTable(ByRef Job As JobDataSet.JobRow) As DataTable
        Dim t As New DataTable
        t.TableName = "Upload"
        Dim GP As IGreatPlains = Nothing
        Try
            GP = ConnectionLocal.GetGreatPlainsConnection(Job)

            Dim l As IList(Of String) = GP.CustomerFields
            Dim Fields As New List(Of String)
            ' Empty entries are kept, so a trailing comma yields an empty name that fails
            ' validation.
            Fields.AddRange(Job.SQLStatement.Split(","c))
            ' Validation runs before any customers are queried.
            ValidateFields(l, Fields)

            t = GP.GetCustomers(Fields)
            GP.Disconnect()
        Catch ex As Exception
            If GP IsNot Nothing Then
                LogHelper.Log(GP.GetLogMessages(), "GP Get Customers", Job.JobID, TraceEventType.Information)
                GP.Disconnect()
            End If
            Throw
        End Try
        Return t
    End Function

    ''' <summary>
    ''' Make sure all the fields the user has chosen are valid, otherwise throw an exception.
    ''' </summary>
    Private Shared Sub ValidateFields(ByVal Valid As IList(Of String), ByVal Fields As List(Of String))
        ' Collects every invalid name so they are all reported in a single exception.
        Dim Invalid As New List(Of String)
        For Each f As String In Fields
            If Not Valid.Contains(f.Trim) Then
                Invalid.Add(f)
            End If
        Next

        If Invalid.Count > 0 Then
            Throw New ApplicationException("Invalid field(s): " & String.Join(",", Invalid))
        End If
    End Sub
#End Region
End Class
