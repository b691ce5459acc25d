Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Reflection
Imports System.Security.Authentication

Public Class Internet
    ''' <summary>
    ''' True when a network connection is up.
    ''' </summary>
    Public Shared Function IsConnected() As Boolean
        Return NetworkInterface.GetIsNetworkAvailable()
    End Function

    ''' <summary>
    ''' The TLS protocol of a response stream, read from the framework's internal connection
    ''' objects; None for a stream that is not over TLS. Throws where those internals differ.
    ''' </summary>
    Public Shared Function ExtractSslProtocol(ByVal Stream As Stream) As SslProtocols
        Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim Connection = Stream.GetType.GetField("m_Connection", Flags).GetValue(Stream)
        Dim TlsStream = Connection.GetType.GetProperty("NetworkStream", Flags).GetValue(Connection)
        Dim Worker = TlsStream.GetType.GetField("m_Worker", Flags)
        If Worker Is Nothing Then Return SslProtocols.None
        Dim TlsState = Worker.GetValue(TlsStream)
        Return CType(TlsState.GetType.GetProperty("SslProtocol", Flags).GetValue(TlsState), SslProtocols)
    End Function
End Class
