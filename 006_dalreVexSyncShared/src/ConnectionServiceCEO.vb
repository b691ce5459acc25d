Imports dalreVex.Sync.Interfaces

''' <summary>The ServiceCEO connection under the name OutConnectionLocal calls; ConnectionLocal opens it.</summary>
Public Class ConnectionServiceCEO
    Public Shared Function GetServiceCEOConnection(ByRef Job As JobDataSet.JobRow) As IServiceCEO
        Return ConnectionLocal.GetServiceCEOConnection(Job)
    End Function
End Class
