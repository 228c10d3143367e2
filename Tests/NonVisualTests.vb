Imports System.Net
Imports System.Net.Sockets
Imports System.Security
Imports Newtonsoft.Json
Imports Xunit
Imports FW.Network
Imports FW.IO

''' <summary> Tests of the framework's non-visual classes: magic packets, JSON and XML files, unique names. </summary>
Public Class NonVisualTests

    Public Class Credentials
        <JsonConverter(GetType(JsonConverters.SecureStringConverter))>
        Public Property Password As SecureString
        Public Property Name As String
    End Class

    Public Class Entry
        Public Property Name As String
        Public Property Port As Integer
    End Class

    Private Shared Function TempFolder() As String
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "fwtests-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(path)
        Return path
    End Function

    ''' <summary> Sends with the device's settings to a listener on 127.0.0.1 and returns the status and every datagram received. </summary>
    Private Shared Function SendToLoopback(device As MagicPacket.Device, options As MagicPacket.WakeOptions) As (Status As MagicPacket.Status, Packets As List(Of Byte()))
        Using listener As New UdpClient(New IPEndPoint(IPAddress.Loopback, 0))
            listener.Client.ReceiveTimeout = 500
            device.Host = "127.0.0.1"
            device.Port = DirectCast(listener.Client.LocalEndPoint, IPEndPoint).Port
            Dim status = device.WakeUp(options).Status
            Dim packets As New List(Of Byte())
            Try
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
        Dim bytes As New List(Of Byte)(Enumerable.Repeat(CByte(255), 6))
        For i = 1 To 16
            bytes.AddRange(mac)
        Next
        If password IsNot Nothing Then bytes.AddRange(password)
        Return bytes.ToArray
    End Function

    <Fact>
    Public Sub MagicPacketReachesHostWithMacSixteenTimesForEachSend()
        Dim result = SendToLoopback(New MagicPacket.Device("01-23-45-67-89-AB") With {.TotalSends = 3}, Nothing)
        Assert.Equal(MagicPacket.Status.Success, result.Status)
        Assert.Equal(3, result.Packets.Count)
        Dim want = Expected({&H1, &H23, &H45, &H67, &H89, &HAB})
        Assert.All(result.Packets, Sub(p) Assert.Equal(want, p))
    End Sub

    <Fact>
    Public Sub MagicPacketEndsWithSecureOnPassword()
        Dim device As New MagicPacket.Device("a1:b2:c3:d4:e5:f6") With {.SecureOnPassword = "11-22-33-44-55-66"}
        Dim result = SendToLoopback(device, New MagicPacket.WakeOptions With {.WakeViaBroadcast = False})
        Assert.Equal(MagicPacket.Status.Success, result.Status)
        Assert.Equal(Expected({&HA1, &HB2, &HC3, &HD4, &HE5, &HF6}, {&H11, &H22, &H33, &H44, &H55, &H66}), Assert.Single(result.Packets))
    End Sub

    <Fact>
    Public Sub MalformedMacIsRejectedAndNothingIsSent()
        Dim result = SendToLoopback(New MagicPacket.Device("01-23-45-67-89"), Nothing)
        Assert.Equal(MagicPacket.Status.InvalidMacID, result.Status)
        Assert.Empty(result.Packets)
    End Sub

    <Fact>
    Public Sub SendingToHostWithoutHostGivesHostNotSpecified()
        Dim device As New MagicPacket.Device("01-23-45-67-89-AB")
        Assert.Equal(MagicPacket.Status.HostNotSpecified, device.WakeUp(New MagicPacket.WakeOptions With {.WakeViaBroadcast = False}).Status)
    End Sub

    <Fact>
    Public Sub SecureStringRoundTripsThroughJson()
        Dim fileName = IO.Path.Combine(TempFolder(), "credentials.jso")
        Dim password As New SecureString
        For Each c In "p@ss wörd"
            password.AppendChar(c)
        Next
        Dim saved = File.Serializer.SaveAsJson(New Credentials With {.Name = "me", .Password = password}, fileName, File.Serializer.SerializerOptions.Indented)
        Assert.True(saved.Success, saved.Message)

        Dim loaded = File.Serializer.LoadJson(Of Credentials)(fileName, File.Serializer.SerializerOptions.None)
        Assert.Equal("me", loaded.Name)
        Assert.Equal("p@ss wörd", New NetworkCredential("", loaded.Password).Password)
    End Sub

    <Fact>
    Public Sub LoadJsonOfMissingFileIsNothing()
        Assert.Null(File.Serializer.LoadJson(Of Credentials)(IO.Path.Combine(TempFolder(), "none.jso")))
    End Sub

    <Fact>
    Public Sub XmlSaveAndLoadRoundTripAList()
        Dim fileName = IO.Path.Combine(TempFolder(), "entries.xml")
        Dim list As New List(Of Entry) From {New Entry With {.Name = "One", .Port = 7}, New Entry With {.Name = "Two", .Port = 9}}
        Assert.Null(File.Xml.Save(list, fileName))

        Dim loaded = File.Xml.Load(Of List(Of Entry))(fileName)
        Assert.Equal({"One", "Two"}, loaded.Select(Function(e) e.Name))
        Assert.Equal({7, 9}, loaded.Select(Function(e) e.Port))
    End Sub

    <Fact>
    Public Sub GetNextUniqueNameSkipsNamesThatExist()
        Dim folder = TempFolder()
        Assert.Equal(IO.Path.Combine(folder, "Book.jso"), File.GetNextUniqueName(folder, "Book?.jso", " %index%", True).Result)
        IO.File.WriteAllText(IO.Path.Combine(folder, "Book.jso"), "")
        IO.File.WriteAllText(IO.Path.Combine(folder, "Book 1.jso"), "")
        IO.Directory.CreateDirectory(IO.Path.Combine(folder, "Book 2.jso"))
        Assert.Equal("Book 3.jso", File.GetNextUniqueName(folder, "Book?.jso", " %index%", False).Result)
    End Sub

End Class
