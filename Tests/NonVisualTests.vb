Imports System.Net
Imports System.Net.Sockets
Imports Xunit
Imports FW.Network

''' <summary> Tests of the framework's magic packets. </summary>
Public Class NonVisualTests

    ''' <summary> Sends with the device's settings to a listener on 127.0.0.1 and returns the status and every datagram received. </summary>
    Private Shared Function SendToLoopback(device As MagicPacket.Device, options As MagicPacket.WakeOptions) As (Status As MagicPacket.Status, Packets As List(Of Byte()))
        ' Port 0 lets the system pick a free port, read back from LocalEndPoint below.
        Using listener As New UdpClient(New IPEndPoint(IPAddress.Loopback, 0))
            ' Receive throws a SocketException after 500 ms with no datagram, which ends the loop
            ' below.
            listener.Client.ReceiveTimeout = 500
            device.Host = "127.0.0.1"
            device.Port = DirectCast(listener.Client.LocalEndPoint, IPEndPoint).Port
            ' WakeUp runs before any Receive, so the datagrams wait in the listener's buffer until
            ' read.
            Dim status = device.WakeUp(options).Status
            Dim packets As New List(Of Byte())
            Try
                ' Runs until a SocketException, which the timeout raises once the buffer is empty;
                ' any other socket error ends it the same way.
                Do
                    Dim from As IPEndPoint = Nothing
                    packets.Add(listener.Receive(from))
                Loop
            Catch ex As SocketException
            End Try
            Return (status, packets)
        End Using
    End Function

    Private Shared Function Expected(mac As Byte(), Optional password As Byte() = Nothing) As Byte()
        ' Six 0xFF bytes and the MAC sixteen times: 6 + 96 = 102 bytes, and 108 with a six-byte
        ' password.
        Dim bytes As New List(Of Byte)(Enumerable.Repeat(CByte(255), 6))
        For i = 1 To 16
            bytes.AddRange(mac)
        Next
        If password IsNot Nothing Then bytes.AddRange(password)
        Return bytes.ToArray
    End Function

    <Fact>
    Public Sub MagicPacketReachesHostWithMacSixteenTimesForEachSend()
        ' TotalSends = 3 must give three datagrams, each the full packet; options are Nothing.
        Dim result = SendToLoopback(New MagicPacket.Device("01-23-45-67-89-AB") With {.TotalSends = 3}, Nothing)
        Assert.Equal(MagicPacket.Status.Success, result.Status)
        Assert.Equal(3, result.Packets.Count)
        ' "01-23-45-67-89-AB" read as hex byte groups.
        Dim want = Expected({&H1, &H23, &H45, &H67, &H89, &HAB})
        Assert.All(result.Packets, Sub(p) Assert.Equal(want, p))
    End Sub

    <Fact>
    Public Sub MagicPacketEndsWithSecureOnPassword()
        ' The MAC is written with colons and the password with hyphens; both are read as six hex
        ' bytes.
        Dim device As New MagicPacket.Device("a1:b2:c3:d4:e5:f6") With {.SecureOnPassword = "11-22-33-44-55-66"}
        ' With WakeViaBroadcast off, Assert.Single below needs exactly one datagram.
        Dim result = SendToLoopback(device, New MagicPacket.WakeOptions With {.WakeViaBroadcast = False})
        Assert.Equal(MagicPacket.Status.Success, result.Status)
        Assert.Equal(Expected({&HA1, &HB2, &HC3, &HD4, &HE5, &HF6}, {&H11, &H22, &H33, &H44, &H55, &H66}), Assert.Single(result.Packets))
    End Sub

    <Fact>
    Public Sub MalformedMacIsRejectedAndNothingIsSent()
        ' Only five byte groups, so WakeUp gives InvalidMacID and the listener receives nothing.
        Dim result = SendToLoopback(New MagicPacket.Device("01-23-45-67-89"), Nothing)
        Assert.Equal(MagicPacket.Status.InvalidMacID, result.Status)
        Assert.Empty(result.Packets)
    End Sub

    <Fact>
    Public Sub SendingToHostWithoutHostGivesHostNotSpecified()
        Dim device As New MagicPacket.Device("01-23-45-67-89-AB")
        ' No Host is set and broadcast is off, so WakeUp reports HostNotSpecified; no listener is
        ' used here.
        Assert.Equal(MagicPacket.Status.HostNotSpecified, device.WakeUp(New MagicPacket.WakeOptions With {.WakeViaBroadcast = False}).Status)
    End Sub

End Class
