''' <summary>
''' Sends one SMS through the Clickatell HTTP API with the account in the settings (ClickatellUser, -Password,
''' -ApiId, -From, -Concat). A reply other than "ID: ..." is thrown.
''' </summary>
Public Class OutClickatell
    Public Const SendUrl As String = "https://api.clickatell.com/http/sendmsg"

    Public Shared Sub SendSMS(ByVal JobID As Guid, ByVal Number As String, ByVal Message As String)
        Dim e = Function(v As Object) Uri.EscapeDataString(If(v Is Nothing, "", v.ToString))
        With Vars.Inst.Vals
            Dim url As String = SendUrl & "?user=" & e(.ClickatellUser) & "&password=" & e(Vars.Inst.ClickatellPassword_Clear) &
                "&api_id=" & e(.ClickatellApiId) & "&from=" & e(.ClickatellFrom) & "&concat=" & e(.ClickatellConcat) &
                "&to=" & e(Number) & "&text=" & e(Message)
            Using client As New Net.WebClient
                Dim reply As String = client.DownloadString(url)
                LogHelper.Log("Clickatell " & Number & ": " & reply, "SMS", JobID)
                If Not reply.StartsWith("ID:") Then Throw New ApplicationException(reply)
            End Using
        End With
    End Sub
End Class
