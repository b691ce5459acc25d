''' <summary>
''' Texts looked up by resource name, for messages that store only a key: Lan.Shared.GetString
''' of "FeatureAccess" gives the General resource of that name.
''' </summary>
Public Class Lan
    Public Shared ReadOnly Property [Shared] As Global.System.Resources.ResourceManager
        Get
            Return My.Resources.General.ResourceManager
        End Get
    End Property
End Class
