' Asks an NTP server for the current time over UDP. The host-name overload resolves the server and
' uses its first address on port 123. The endpoint overload sends one 48-byte client request,
' waits up to a second, and converts the reply's transmit timestamp.
Imports System.Net
Imports System.Net.Sockets

Public Class NtpClient
    Public Shared Function GetNetworkTime(ByVal ntpServer As String) As DateTime
        Dim addresses = Dns.GetHostEntry(ntpServer).AddressList

        If addresses Is Nothing OrElse addresses.Length = 0 Then
            Throw New ArgumentException("Could not resolve ip address from '" & ntpServer & "'.", "ntpServer")
        End If

        Return GetNetworkTime(New IPEndPoint(addresses(0), 123))
    End Function
    Public Shared Function GetNetworkTime(ByVal ep As IPEndPoint) As DateTime
        Dim socket = New Socket(ep.AddressFamily, SocketType.Dgram, ProtocolType.Udp)
        socket.ReceiveTimeout = 1000
        socket.SendTimeout = 1000
        socket.Connect(ep)

        Dim ntpData = New [Byte](47) {}
        ' &H1B sets leap indicator 0, version 3 and client mode in the first NTP header byte.
        ntpData(0) = &H1B
        For i As Integer = 1 To 47
            ntpData(i) = 0
        Next

        socket.Send(ntpData)
        socket.Receive(ntpData)

        ' Byte 40 starts the transmit timestamp: 32 bits of seconds since 1900, then 32 bits of
        ' fraction, both big-endian.
        Dim serverResponseSecond As Byte = 40

        Dim intPart As ULong = 0
        Dim fractPart As ULong = 0

        ' the timestamp starts at byte serverResponseSecond
        For i As Integer = 0 To 3
            intPart = 256 * intPart + ntpData(serverResponseSecond + i)
        Next

        For i As Integer = 4 To 7
            fractPart = 256 * fractPart + ntpData(serverResponseSecond + i)
        Next

        ' The fraction is scaled to milliseconds; for example, a fractPart of &H80000000 is half a
        ' second and adds 500.
        Dim milliseconds As ULong = (intPart * 1000 + (fractPart * 1000) / &H100000000L)
        socket.Close()

        Dim elapsed As TimeSpan = TimeSpan.FromTicks(CLng(milliseconds) * 10000L)
        Dim networkDateTime = New DateTime(1900, 1, 1)
        networkDateTime += elapsed

        ' Adds the local time zone's UTC offset, so the value returned is local time.
        Dim networkTimeUtc = networkDateTime + TimeZone.CurrentTimeZone.GetUtcOffset(networkDateTime)

        Return networkTimeUtc
    End Function
End Class
