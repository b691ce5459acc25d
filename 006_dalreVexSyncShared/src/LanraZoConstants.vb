''' <summary>
''' Two enums give column positions by implicit numbering from 0. Both hold the same nine shared
''' columns at 0 through 8, so each one's record-specific members run 9 through 16.
''' </summary>
Public Class LanraZoConstants
    Public Enum PerformanceColumns
        SystemSubmissionKey

        SystemFilter
        SystemSuccess
        SystemIndex
        SystemReplaceCount
        SystemGroupName

        SystemEmailTo
        SystemEmailSubject
        SystemEmailMessage

        ''' <summary>
        ''' PDriverId gets 9, the ordinal the first LanraZoPerformance schema row passes. Inserting
        ''' or reordering any member shifts every value after it.
        ''' </summary>
        PDriverId

        PBrokerTripId
        PTravelDate
        PStopType
        PTripStatus
        PActualArrTime
        PActualDepTime
        PFundingSource
    End Enum

    Public Enum TrackingColumns
        SystemSubmissionKey

        SystemFilter
        SystemSuccess
        SystemIndex
        SystemReplaceCount
        SystemGroupName

        SystemEmailTo
        SystemEmailSubject
        SystemEmailMessage

        ''' <summary>
        ''' TDriverId is also 9, matching the first schema row in LanraZoTracking.
        ''' </summary>
        TDriverId

        TTravelDate
        TLatitude
        TLongitude
        TRecordTime
        THeading
        TSpeed
        TFundingSource
    End Enum
End Class
