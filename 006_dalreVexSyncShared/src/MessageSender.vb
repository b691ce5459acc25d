Public MustInherit Class MessageSender
End Class
