Public Class TreeViewCustom
  Inherits TreeView

  Protected Overrides Sub Dispose(disposing As Boolean)
    ' Any exception from clearing Font is ignored, so base disposal always runs.
    Try
      Me.Font = Nothing
    Catch ex As Exception

    End Try

    MyBase.Dispose(disposing)
  End Sub

End Class

''' <summary>
''' A tree node as the forms' resources hold it: it also restores Name, which Mono's TreeNode
''' leaves empty when it is read back, and the options tree selects its pages by node Name.
''' </summary>
<Serializable()>
Public Class TreeNodeCustom
  Inherits TreeNode

  Public Sub New()
    MyBase.New()
  End Sub

  Protected Sub New(serializationInfo As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
    MyBase.New(serializationInfo, context)
    Me.Name = serializationInfo.GetString("Name")
  End Sub
End Class
