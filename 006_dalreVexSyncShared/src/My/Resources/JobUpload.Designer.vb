Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Public Class JobUpload

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New
        End Sub

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.Shared.JobUpload", GetType(JobUpload).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property Access1() As String
            Get
                Return ResourceManager.GetString("Access1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Access2() As String
            Get
                Return ResourceManager.GetString("Access2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Access3() As String
            Get
                Return ResourceManager.GetString("Access3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Access4() As String
            Get
                Return ResourceManager.GetString("Access4", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CAMLQuery() As String
            Get
                Return ResourceManager.GetString("CAMLQuery", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CompanyCode() As String
            Get
                Return ResourceManager.GetString("CompanyCode", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ConnectionString1() As String
            Get
                Return ResourceManager.GetString("ConnectionString1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ConnectionString2() As String
            Get
                Return ResourceManager.GetString("ConnectionString2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Csv() As String
            Get
                Return ResourceManager.GetString("Csv", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Database1() As String
            Get
                Return ResourceManager.GetString("Database1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Database2() As String
            Get
                Return ResourceManager.GetString("Database2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Datasource1() As String
            Get
                Return ResourceManager.GetString("Datasource1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Datasource2() As String
            Get
                Return ResourceManager.GetString("Datasource2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExtensionTxt() As String
            Get
                Return ResourceManager.GetString("ExtensionTxt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FileTxt() As String
            Get
                Return ResourceManager.GetString("FileTxt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FleetmaticsVehicles() As String
            Get
                Return ResourceManager.GetString("FleetmaticsVehicles", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property GPCustomers() As String
            Get
                Return ResourceManager.GetString("GPCustomers", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ListName() As String
            Get
                Return ResourceManager.GetString("ListName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Method() As String
            Get
                Return ResourceManager.GetString("Method", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property MySql() As String
            Get
                Return ResourceManager.GetString("MySql", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NetworkFleetDriver() As String
            Get
                Return ResourceManager.GetString("NetworkFleetDriver", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NetworkFleetVehicle() As String
            Get
                Return ResourceManager.GetString("NetworkFleetVehicle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Odbc() As String
            Get
                Return ResourceManager.GetString("Odbc", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Oracle() As String
            Get
                Return ResourceManager.GetString("Oracle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property QBOCustomer() As String
            Get
                Return ResourceManager.GetString("QBOCustomer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property QBOItem() As String
            Get
                Return ResourceManager.GetString("QBOItem", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property QBOVendor() As String
            Get
                Return ResourceManager.GetString("QBOVendor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Sage50Customer() As String
            Get
                Return ResourceManager.GetString("Sage50Customer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Sage50Item() As String
            Get
                Return ResourceManager.GetString("Sage50Item", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SalesForce() As String
            Get
                Return ResourceManager.GetString("SalesForce", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Server() As String
            Get
                Return ResourceManager.GetString("Server", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Sharepoint() As String
            Get
                Return ResourceManager.GetString("Sharepoint", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SiteUrl() As String
            Get
                Return ResourceManager.GetString("SiteUrl", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SOQLQuery() As String
            Get
                Return ResourceManager.GetString("SOQLQuery", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Source1() As String
            Get
                Return ResourceManager.GetString("Source1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Source2() As String
            Get
                Return ResourceManager.GetString("Source2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SourceFile1() As String
            Get
                Return ResourceManager.GetString("SourceFile1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SourceFile2() As String
            Get
                Return ResourceManager.GetString("SourceFile2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Sql() As String
            Get
                Return ResourceManager.GetString("Sql", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SQLQuery() As String
            Get
                Return ResourceManager.GetString("SQLQuery", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Table1() As String
            Get
                Return ResourceManager.GetString("Table1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Table2() As String
            Get
                Return ResourceManager.GetString("Table2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Title() As String
            Get
                Return ResourceManager.GetString("Title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Worksheet() As String
            Get
                Return ResourceManager.GetString("Worksheet", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Xls() As String
            Get
                Return ResourceManager.GetString("Xls", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Xlsm() As String
            Get
                Return ResourceManager.GetString("Xlsm", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Xlsx() As String
            Get
                Return ResourceManager.GetString("Xlsx", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Xml() As String
            Get
                Return ResourceManager.GetString("Xml", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
