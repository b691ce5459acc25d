' Builds JSON bodies for two endpoints from loosely typed row values and passes each serialized
' body to SendRequest with the endpoint name, a log label and the job id, returning its Boolean.
' The two Shared helpers normalise dates and times first.
Imports Newtonsoft.Json
Imports dalreVex.Sync.ModelCs.LanraZoObjects

Partial Public Class ConnectionLanraZo

    ''' <summary>Posts one trip status to "performance". Times go as Unix milliseconds (0 when empty), the travel date as yyyy-MM-dd.</summary>
    Public Function SendPerformance(DriverID As String, BrokerTripId As String, TravelDate As Object, StopType As String, TripStatus As String, ActualArrTime As Object, ActualDepTime As Object, FundingSource As String, JobID As Guid) As Boolean
        Dim req As New performanceRequest() With {.DriverID = DriverID, .BrokerTripId = BrokerTripId, .TravelDate = ToDateText(TravelDate), .StopType = StopType, .TripStatus = TripStatus, .ActualArrTime = ToUnixTime(ActualArrTime), .ActualDepTime = ToUnixTime(ActualDepTime), .FundingSource = FundingSource}
        Return SendRequest(JsonConvert.SerializeObject(req), "performance", "LanraZo Performance", JobID)
    End Function

    ''' <summary>Posts one location to "tracking"; heading and speed are cut to whole numbers.</summary>
    Public Function SendTracking(DriverID As String, TravelDate As Object, Latitude As Object, Longitude As Object, RecordTime As Object, Heading As Object, Speed As Object, FundingSource As String, JobID As Guid) As Boolean
        ' Val reads leading digits, so "45 km" gives 45, and Fix truncates toward zero, so 359.9
        ' gives 359 and -3.7 gives -3.
        Dim req As New trackingRequest() With {.DriverID = DriverID, .TravelDate = ToDateText(TravelDate), .Latitude = Val(Latitude), .Longitude = Val(Longitude), .RecordTime = ToUnixTime(RecordTime), .Heading = Fix(Val(Heading)), .Speed = Fix(Val(Speed)), .FundingSource = FundingSource}
        Return SendRequest(JsonConvert.SerializeObject(req), "tracking", "LanraZo Tracking", JobID)
    End Function

    Private Shared Function ToDateText(Value As Object) As String
        If IsDate(Value) Then Return CDate(Value).ToString("yyyy-MM-dd")
        ' A string that is not a date passes through unchanged; DBNull becomes "".
        Return If(IsDBNull(Value), "", CStr(Value))
    End Function

    Private Shared Function ToUnixTime(Value As Object) As Long
        If Not IsDate(Value) Then Return 0
        ' DateTimeOffset reads an Unspecified or Local value as machine local time, so the
        ' milliseconds depend on the host's time zone.
        Return New DateTimeOffset(CDate(Value)).ToUnixTimeMilliseconds()
    End Function
End Class
