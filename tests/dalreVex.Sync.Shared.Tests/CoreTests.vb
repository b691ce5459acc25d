' Checks TimerTask's next-slot and day-of-week scheduling, a job saved and reloaded by ID through
' FileHelper, and that the licence check reports no features when it fails.
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports Xunit

Public Class CoreTests

    ''' <summary>
    ''' Only the times of the 8:00 to 17:00 window matter here, since the results fall in 2024;
    ''' interval type 0 spaces slots Interval minutes apart, as the 30-minute test shows.
    ''' </summary>
    Private Shared Function ScheduledJob(Days As String, Interval As Integer) As JobDataSet.JobRow
        Dim Row = New JobDataSet().Job.NewJobRow
        Row.JobID = Guid.NewGuid
        Row.Schedule = True
        Row.ScheduleDays = Days
        Row.ScheduleStart = New Date(2000, 1, 1, 8, 0, 0)
        Row.ScheduleStop = New Date(2000, 1, 1, 17, 0, 0)
        Row.ScheduleIntervalType = 0
        Row.ScheduleInterval = Interval
        Return Row
    End Function

    <Fact>
    Public Sub IntervalScheduleRunsAtTheNextSlot()
        ' Monday 8 January 2024, 9:10, every day from 8:00 to 17:00 every 30 minutes: the next slot is 9:30.
        Dim Task As New TimerTask(ScheduledJob("0,1,2,3,4,5,6", 30))
        Assert.Equal(New Date(2024, 1, 8, 9, 30, 0), Task.GetNextRunDate(New Date(2024, 1, 8, 9, 10, 0)))
        ' ShouldRunNow is false a minute before the slot and true exactly on it.
        Assert.False(Task.ShouldRunNow(New Date(2024, 1, 8, 9, 29, 0)))
        Assert.True(Task.ShouldRunNow(New Date(2024, 1, 8, 9, 30, 0)))
    End Sub

    <Fact>
    Public Sub DayOfWeekScheduleWaitsForTheNextListedDay()
        ' Monday and Wednesday only; on Tuesday the next run is Wednesday at the start time.
        Dim Task As New TimerTask(ScheduledJob("1,3", 60))
        ' Day numbers follow DayOfWeek, with 0 as Sunday: 9 January 2024 is a Tuesday, so the next
        ' listed day, Wednesday, starts at 8:00.
        Assert.Equal(New Date(2024, 1, 10, 8, 0, 0), Task.GetNextRunDate(New Date(2024, 1, 9, 10, 0, 0)))
        Assert.False(Task.ShouldRunNow(New Date(2024, 1, 9, 23, 0, 0)))
        Assert.True(Task.ShouldRunNow(New Date(2024, 1, 10, 8, 0, 0)))
    End Sub

    <Fact>
    Public Sub FileHelperSavesAndLoadsAJob()
        Dim ds As New JobDataSet
        Dim Row = ds.Job.NewJobRow
        Row.JobID = Guid.NewGuid
        Row.JobName = "Saved job"
        ds.Job.AddJobRow(Row)
        ' The job is saved under the row's own JobID, then loaded back by the same ID.
        FileHelper.SaveJobDataSet(Row.JobID, ds)

        Dim Loaded = FileHelper.GetJobDataSet(Row.JobID).Job.FindByJobID(Row.JobID)
        Assert.NotNull(Loaded)
        Assert.Equal("Saved job", Loaded.JobName)
    End Sub

    <Fact>
    Public Sub CheckWithoutLicenceFileIsInvalid()
        Dim Result = ApplicationHelper.Check(True)
        Assert.False(Result.Valid)
        Assert.Equal(SharedConstants.Features.None, Result.Features)
    End Sub
End Class
