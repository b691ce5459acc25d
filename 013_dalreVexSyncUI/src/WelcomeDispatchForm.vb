Imports dalreVex.Sync.Model

''' <summary>
''' New dispatch job wizard: WelcomeUploadForm for dispatch jobs.
''' </summary>
Public Class WelcomeDispatchForm
    Inherits WelcomeUploadForm

    Public Sub New(ByVal _ServiceType As Integer)
        MyBase.New(_ServiceType)
        JobType = SharedConstants.JobType.Dispatch
        JobSource = SharedConstants.JobSourceType.WelcomeDispatchForm
    End Sub

End Class
