' Gets a job's customer and item lists by opening the job's Sage 50 connection through
' ConnectionLocal and returning the DataTable that connection's list call produces.
Imports dalreVex.Sync.Model

Public Class InSage50


    Public Shared Function GetCustomerTable(ByRef Job As JobDataSet.JobRow) As DataTable
        Dim Import As New DataTable
        Import.TableName = "Upload"

        Dim cn As Interfaces.ISage50 = ConnectionLocal.GetSage50Connection(Job)

        Return cn.GetCustomerList()

    End Function

    Public Shared Function GetItemTable(ByRef Job As JobDataSet.JobRow) As DataTable

        Dim Import As New DataTable
        Import.TableName = "Upload"

        Dim cn As Interfaces.ISage50 = ConnectionLocal.GetSage50Connection(Job)

        Return cn.GetItemList()

    End Function


End Class
