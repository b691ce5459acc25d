Imports System.Windows.Forms
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.UI
Imports dalreVex.Sync.Utilities
Imports Xunit

Public Class JobFormsTests

    ''' <summary>
    ''' Each job form reads its texts, sizes and places from its .resx while it is built.
    ''' </summary>
    <Fact>
    Public Sub JobFormsBuildFromTheirResources()
        Dim ds As New JobDataSet
        Dim row As JobDataSet.JobRow = ds.Job.NewJobRow()
        row.JobID = Guid.NewGuid()
        ds.Job.AddJobRow(row)
        Dim msg As New JobMessage(SharedConstants.JobCommandType.Edit, SharedConstants.JobSourceType.UI, row, Nothing)

        Dim forms As Form() = {New JobForm(msg), New JobUploadForm(msg), New JobDispatchForm(msg), New JobGpsForm(msg), New SubmissionViewForm(row, "1", False)}
        For Each f As Form In forms
            Assert.False(String.IsNullOrEmpty(f.Text), f.Name)
            Assert.True(f.Controls.Count > 0, f.Name)
            f.Dispose()
        Next
    End Sub

End Class
