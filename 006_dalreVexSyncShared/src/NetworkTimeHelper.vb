''' <summary>
''' Keeps the offset between this machine's clock and the time server's (Vals.TimeServer) in Vals.OffsetSeconds.
''' </summary>
Public Class NetworkTimeHelper
    Public Shared Sub CheckNetworkTime()
        Try
            Vars.Inst.Vals.OffsetSeconds = CInt((Utilities.NtpClient.GetNetworkTime(Vars.Inst.Vals.TimeServer) - Now).TotalSeconds)
        Catch ex As Exception
            LogHelper.Log(ex.Message, "Network Time", Nothing, TraceEventType.Warning)
        End Try
    End Sub
End Class
