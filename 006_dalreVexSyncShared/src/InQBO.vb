Imports Intuit.Ipp.Exception
Imports dalreVex.Sync.Interfaces

''' <summary>
''' Reads customer, item and vendor lists from QuickBooks Online through the shared IQBO connection.
''' </summary>
Public Class InQBO

    Public Const DefaultCustomerFields As String = "Id,DisplayName,TaxCode,Taxable,TaxRate,BillAddress1,BillAddress2,BillAddress3,BillAddress4,BillCity,BillState,BillPostalCode,BillCountry"
    Public Const DefaultVendorFields As String = "Id,DisplayName,BillAddress1,BillAddress2,BillAddress3,BillAddress4,BillCity,BillState,BillPostalCode,BillCountry"
    Public Const DefaultItemFields As String = "Id,Name,Type,Taxable,Price"

    Public Shared Function GetCustomerTable(ByRef Job As Model.JobDataSet.JobRow) As DataTable
        Dim Import As New DataTable
        Import.TableName = "Upload"

        '###############################################################################################################
        ' All QuickBooks Calls go through the general connection object.  This insures that all thread 
        ' calls to QuickBooks are properly throttled.  A shared reference is used to accomplish this.
        '###############################################################################################################
        Dim qbo As IQBO = ConnectionLocal.GetQBOConnection()

        Try
            ' The "Upload" table built above is replaced by whatever the call returns, so its
            ' TableName is not carried over.
            Import = qbo.GetCustomerList(Job.SQLStatement, Job.IncludeInactive)
        Catch ex As InvalidTokenException
            ' A rejected token is cleared from the shared settings before rethrowing, so the
            ' stored value no longer holds it. The exception still reaches the caller.
            Vars.Inst.Vals.QBOToken = ""
            Throw

        End Try
        Return Import

    End Function

    Public Shared Function GetItemTable(ByRef Job As Model.JobDataSet.JobRow) As DataTable
        Dim Import As New DataTable
        Import.TableName = "Upload"

        '###############################################################################################################
        ' All QuickBooks Calls go through the general connection object.  This insures that all thread 
        ' calls to QuickBooks are properly throttled.  A shared reference is used to accomplish this.
        '###############################################################################################################
        Dim qbo As IQBO = ConnectionLocal.GetQBOConnection()

        Try
            Import = qbo.GetItemList(Job.SQLStatement, Job.IncludeInactive)
        Catch ex As InvalidTokenException
            Vars.Inst.Vals.QBOToken = ""
            Throw

        End Try
        Return Import

    End Function
    Public Shared Function GetVendorTable(ByRef Job As Model.JobDataSet.JobRow) As DataTable
        Dim Import As New DataTable
        Import.TableName = "Upload"

        '###############################################################################################################
        ' All QuickBooks Calls go through the general connection object.  This insures that all thread 
        ' calls to QuickBooks are properly throttled.  A shared reference is used to accomplish this.
        '###############################################################################################################
        Dim qbo As IQBO = ConnectionLocal.GetQBOConnection()

        Try
            Import = qbo.GetVendorList(Job.SQLStatement, Job.IncludeInactive)
        Catch ex As InvalidTokenException
            Vars.Inst.Vals.QBOToken = ""
            Throw

        End Try
        Return Import

    End Function


End Class
