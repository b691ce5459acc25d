' Checks the typed job and settings datasets: NewJobRow gives every new row its own non-empty
' JobID, and values survive an XML file round trip with their column types intact. RoundTrip
' serves both round-trip tests and reads back into a fresh instance of the same dataset type.
Imports System.IO
Imports dalreVex.Sync.Model
Imports Xunit

Public Class DataSetTests

    <Fact>
    Public Sub NewJobRowGetsJobID()
        Dim ds As New JobDataSet
        Dim r1 As JobDataSet.JobRow = ds.Job.NewJobRow
        Dim r2 As JobDataSet.JobRow = ds.Job.NewJobRow
        Assert.NotEqual(Guid.Empty, r1.JobID)
        Assert.NotEqual(r1.JobID, r2.JobID)
        r1.JobName = "One"
        ds.Job.AddJobRow(r1)
        ' After AddJobRow the row is found by its key JobID, as the same object.
        Assert.Same(r1, ds.Job.FindByJobID(r1.JobID))
    End Sub

    ''' <summary>
    ''' Writes without a schema, so on reading the column types come from T's own schema; the temp
    ''' file that GetTempFileName created is deleted in Finally even if reading fails.
    ''' </summary>
    Private Shared Function RoundTrip(Of T As {DataSet, New})(ds As T) As T
        Dim FileName As String = Path.GetTempFileName
        Try
            ds.WriteXml(FileName, XmlWriteMode.IgnoreSchema)
            Dim Back As New T
            Back.ReadXml(FileName, XmlReadMode.IgnoreSchema)
            Back.AcceptChanges()
            Return Back
        Finally
            File.Delete(FileName)
        End Try
    End Function

    <Fact>
    Public Sub JobDataSetKeepsValuesThroughXml()
        Dim ds As New JobDataSet
        Dim r As JobDataSet.JobRow = ds.Job.NewJobRow
        r.JobName = "Nightly"
        r.ExportType = 7
        r.LastRunDate = New Date(2024, 5, 6, 7, 8, 9, DateTimeKind.Utc)
        r.TextBytes = 12.5
        r.LineEnding = 2
        r.ChainToJobID = Guid.NewGuid
        r.ConvertGridToTable = True
        ds.Job.AddJobRow(r)

        Dim Back As JobDataSet = RoundTrip(ds)
        Dim b As JobDataSet.JobRow = Back.Job.FindByJobID(r.JobID)
        Assert.Equal(1, Back.Job.Count)
        Assert.Equal("Nightly", b.JobName)
        Assert.Equal(7, b.ExportType)
        Assert.Equal(r.LastRunDate, b.LastRunDate)
        Assert.Equal(12.5, b.TextBytes)
        ' LineEnding comes back as Short, so the expected value needs CShort; an unset
        ' MaxReadFiles stays null.
        Assert.Equal(CShort(2), b.LineEnding)
        Assert.Equal(r.ChainToJobID, b.ChainToJobID)
        Assert.True(b.ConvertGridToTable)
        Assert.True(b.IsMaxReadFilesNull)
    End Sub

    <Fact>
    Public Sub SettingsDataSetKeepsValuesThroughXml()
        Dim ds As New SettingsDataSet
        Dim r As SettingsDataSet.SettingsRow = ds.Settings.NewSettingsRow
        r.SerialNumber = "ABC"
        r.SqlCmdTimeoutSeconds = 45
        r.OLEDBVersion = 16
        r.BackgroundDownload = True
        r.LanraZoSiteUrl = "http://127.0.0.1:1/"
        ds.Settings.AddSettingsRow(r)

        Dim b As SettingsDataSet.SettingsRow = RoundTrip(ds).Settings(0)
        Assert.Equal("ABC", b.SerialNumber)
        Assert.Equal(45, b.SqlCmdTimeoutSeconds)
        Assert.Equal(CShort(16), b.OLEDBVersion)
        Assert.True(b.BackgroundDownload)
        Assert.Equal("http://127.0.0.1:1/", b.LanraZoSiteUrl)
        ' An unset NetworkfleetToken stays null, and its property reads as Nothing rather than
        ' throwing.
        Assert.True(b.IsNetworkfleetTokenNull)
        Assert.Null(b.NetworkfleetToken)
    End Sub

End Class
