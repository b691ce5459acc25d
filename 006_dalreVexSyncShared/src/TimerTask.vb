' Works out when a scheduled job should next run, using the weekday list, daily start and stop
' window and repeat interval held in a JobRow. The constructor and Update copy the row's schedule
' fields through Populate, which also records whether the schedule has everything needed.
' GetNextRunDate recomputes and stores NextRunDate for a given time. ShouldRunNow only compares a
' time against that stored value, so call GetNextRunDate first to get a fresh answer. A task is
' identified by its JobID alone, both for equality and for accepting updates.
Imports dalreVex.Sync.Model.JobDataSet

Public Class TimerTask

	Private JobID As Guid
	Private Counter As Integer
       ''' <summary>
       ''' Weekday numbers parsed from ScheduleDays. They are compared with DayOfWeek cast to
       ''' Integer, so 0 is Sunday.
       ''' </summary>
       Private Days() As Integer
	Private StartTime As DateTime
	Private StopTime As DateTime
       ''' <summary>
       ''' Repeat interval in minutes, after Populate's conversion.
       ''' </summary>
       Private Interval As Integer
       Private NextRunDate As DateTime
       ''' <summary>
       ''' False when the job is not scheduled or lacks a start, stop or interval. The public
       ''' schedule queries then return Nothing or False.
       ''' </summary>
       Private IsComplete As Boolean
       Private Job As JobRow

       Public Sub New(ByVal _Job As JobRow)
           JobID = _Job.JobID
           Populate(_Job)
       End Sub

       ''' <summary>
       ''' Refreshes the schedule only for a row with the same JobID. Any other row returns False
       ''' and leaves the state unchanged.
       ''' </summary>
       Public Function Update(ByVal _Job As JobRow) As Boolean
           If _Job.JobID.Equals(JobID) Then
               Populate(_Job)
               Update = True
           Else
               Update = False
           End If
       End Function

       ''' <summary>
       ''' Equality rests on JobID alone, so tasks built from different snapshots of one job compare
       ''' equal.
       ''' </summary>
       Public Overloads Overrides Function Equals(ByVal o As [Object]) As Boolean
           If o Is Nothing Then
               Return False
           ElseIf TypeOf o IsNot TimerTask Then
               Return False
           ElseIf Not Me.JobID.Equals(DirectCast(o, TimerTask).GetJobID()) Then
               Return False
           Else
               Return True
           End If
       End Function

       Private Sub Populate(ByVal _Job As JobRow)
           ' Assumed complete until a required field is found missing.
           IsComplete = True

           If _Job.Schedule Then
               If Not _Job.IsScheduleDaysNull AndAlso _Job.ScheduleDays <> "" Then
                   Dim d = _Job.ScheduleDays.Split(","c)
                   Days = New Integer(d.Count() - 1) {}
                   For i As Integer = 0 To d.Count() - 1
                       Try
                           ' A non-numeric entry stops population with an ApplicationException
                           ' that wraps the conversion error.
                           Days(i) = CInt(d(i))
                       Catch ex As Exception
                           Throw New ApplicationException("Populate Timer Task Error", ex)
                       End Try
                   Next
               End If

               If Not _Job.IsScheduleStartNull Then
                   StartTime = _Job.ScheduleStart
               Else
                   IsComplete = False
               End If

               If Not _Job.IsScheduleStopNull Then
                   StopTime = _Job.ScheduleStop
               Else
                   IsComplete = False
               End If

               If Not _Job.IsScheduleIntervalTypeNull() And Not _Job.IsScheduleIntervalNull Then
                   ' Type 0 keeps the value as minutes. Any other type multiplies it by 60, so 2
                   ' becomes 120.
                   If _Job.ScheduleIntervalType = 0 Then
                       Interval = _Job.ScheduleInterval
                   Else
                       Interval = _Job.ScheduleInterval * 60
                   End If
               Else
                   IsComplete = False
               End If

               If Not _Job.IsNextRunDateNull Then
                   NextRunDate = _Job.NextRunDate
               End If
           Else
               IsComplete = False
           End If

           Job = _Job

       End Sub

       Private Function TimeAsMinutes(ByVal d As DateTime) As Integer
           Return d.Hour * 60 + d.Minute
       End Function

       Private Function MinutesAsHour(ByVal m As Integer) As Integer
           Return CInt(Math.Floor(m / 60))
       End Function

       Private Function MinutesAsMinute(ByVal m As Integer) As Integer
           ' Remainder after whole hours: 570 gives 30, and MinutesAsHour gives 9.
           Return CInt(m - Math.Floor(m / 60) * 60)
       End Function

       Private Sub SetNextRunDate(ByVal CurrentTime As DateTime)
           ' Each stage below runs only while RunDateSet is False, so the first rule that applies
           ' decides the result.
           Dim RunDateSet As Boolean = False

           'If there are no days of the week set, the next run date is Nothing
           If Me.Days Is Nothing Then
               ' Nothing is DateTime.MinValue here, which ShouldRunNow treats as no run scheduled.
               NextRunDate = Nothing
               RunDateSet = True
           End If

           'If today is not a day that the job should run, the next run date is the next available day
           Dim CurrentWeekDay As Integer
           If Not RunDateSet Then
               CurrentWeekDay = CurrentTime.DayOfWeek
               If Array.IndexOf(Me.Days, CurrentWeekDay) = -1 Then
                   NextRunDate = GetNextRunDateNotToday(CurrentTime)
                   RunDateSet = True
               End If
           End If

           Dim CurrentTimeMinutes As Integer
           Dim StartTimeMinutes As Integer
           If Not RunDateSet Then
               CurrentTimeMinutes = TimeAsMinutes(CurrentTime)
               StartTimeMinutes = TimeAsMinutes(StartTime)

               If CurrentTimeMinutes < StartTimeMinutes Then
                   NextRunDate = New DateTime(CurrentTime.Year, CurrentTime.Month, CurrentTime.Day, StartTime.Hour, StartTime.Minute, 0)
                   RunDateSet = True
               End If
           End If

           Dim StopTimeMinutes As Integer
           If Not RunDateSet Then
               StopTimeMinutes = TimeAsMinutes(StopTime)

               ' CurrentTimeMinutes was set by the previous stage, since that stage ran without
               ' setting a date. At or after the stop time, today's window is over.
               If CurrentTimeMinutes >= StopTimeMinutes Then
                   NextRunDate = GetNextRunDateNotToday(CurrentTime)
                   RunDateSet = True
               End If
           End If

           Dim NextRunTimeMinutes As Integer
           Dim NextRunTimeMinutesHour As Integer
           Dim NextRunTimeMinutesMinute As Integer
           If Not RunDateSet Then
               ' Rounds up to the next interval boundary counted from the start time. With start
               ' 480 (8:00), interval 30 and current 550 (9:10): ceil(70/30)=3, so 3*30+480=570,
               ' which is 9:30.
               NextRunTimeMinutes = CInt(Math.Ceiling(CDbl(CurrentTimeMinutes - StartTimeMinutes) / CDbl(Interval))) * Interval + StartTimeMinutes
               ' A time exactly on a boundary, such as 540 (9:00), skips that slot and gives 570.
               If NextRunTimeMinutes = CurrentTimeMinutes Then
                   NextRunTimeMinutes += Interval
               End If

               ' A slot at or past the stop time moves the run to the next scheduled day.
               If NextRunTimeMinutes >= StopTimeMinutes Then
                   NextRunDate = GetNextRunDateNotToday(CurrentTime)
                   RunDateSet = True
               End If
           End If

           If Not RunDateSet Then
               NextRunTimeMinutesHour = MinutesAsHour(NextRunTimeMinutes)
               NextRunTimeMinutesMinute = MinutesAsMinute(NextRunTimeMinutes)
               NextRunDate = New DateTime(CurrentTime.Year, CurrentTime.Month, CurrentTime.Day, NextRunTimeMinutesHour, NextRunTimeMinutesMinute, 0)
           End If
       End Sub

       Private Function GetNextRunDateNotToday(ByVal CurrentTime As DateTime) As DateTime
           Dim i As Integer
           ' Checks the next seven days, so a job scheduled on one weekday moves to the same
           ' weekday next week. If no entry of Days is a valid weekday, the result is MinValue.
           For i = 1 To 7
               If Array.IndexOf(Me.Days, CInt(CurrentTime.AddDays(i).DayOfWeek)) > -1 Then
                   CurrentTime = CurrentTime.AddDays(i)
                   Return New DateTime(CurrentTime.Year, CurrentTime.Month, CurrentTime.Day, StartTime.Hour, StartTime.Minute, 0)
               End If
           Next
           Return Nothing
       End Function

       Public Function GetJobID() As Guid
           Return JobID
       End Function

       Public Function GetJob() As JobRow
           Return Job
       End Function

       ''' <summary>
       ''' Recomputes and stores NextRunDate before returning it.
       ''' </summary>
       Public Function GetNextRunDate(ByVal CurrentTime As DateTime) As DateTime
           If IsComplete Then
               SetNextRunDate(CurrentTime)
               Return NextRunDate
           Else
               Return Nothing
           End If
       End Function

       Public Function ShouldRunNow(ByVal CurrentTime As DateTime) As Boolean
           If IsComplete Then
               ' Uses the stored value without recomputing it. A MinValue date falls through and
               ' returns False.
               If NextRunDate > DateTime.MinValue Then
                   Return CurrentTime >= NextRunDate
               End If
           Else
               Return False
           End If
       End Function
   End Class
