''' <summary>
''' Job kinds as InService.PopulateTrees compares them with Job.JobType (SharedConstants.JobType
''' values: Download 0, Upload 1, Gps 3).
''' </summary>
Public Enum JobTypes
    Service = 0
    ImportExport = 1
    Tracker = 3
End Enum
