Imports dalreVex.Sync.Model

''' <summary>
''' New GPS track job wizard: WelcomeUploadForm for GPS jobs.
''' </summary>
Public Class WelcomeGpsForm
    Inherits WelcomeUploadForm

    Public Sub New(ByVal _ServiceType As Integer)
        MyBase.New(_ServiceType)
        JobType = SharedConstants.JobType.Gps
        JobSource = SharedConstants.JobSourceType.WelcomeGpsForm
    End Sub

End Class
