Imports System.Net
Imports System.Net.Sockets

Namespace Network

    ''' <summary> Wake-on-LAN: sends magic packets, or wakes a device by reaching one of its network shares. </summary>
    Public NotInheritable Class MagicPacket

        Private Sub New()
        End Sub

        ''' <summary> Outcome of a wake-up. </summary>
        Public Enum Status
            Success
            InvalidMacID
            InvalidSecureOnPassword
            HostNotSpecified
            HostNotFound
            ShareNotReached
            SendFailed
        End Enum

        Public Enum WakeMethod
            ''' <summary> UDP magic packet. </summary>
            MagicPacket
            ''' <summary> Accessing a network share of the host. </summary>
            NetworkAccess
        End Enum

        Public Class WakeOptions
            ''' <summary> True: broadcast; False: send to Host; not set: broadcast only when no Host is given. </summary>
            Public Property WakeViaBroadcast As Boolean?
            Public Property WakeMethod As MagicPacket.WakeMethod = MagicPacket.WakeMethod.MagicPacket
            ''' <summary> Share to reach for NetworkAccess: a full \\host\share path or a share name on Host. </summary>
            Public Property SambaSharePath As String
        End Class

        Public Class Result
            Public Sub New(status As MagicPacket.Status, Optional message As String = Nothing)
                Me.Status = status
                Me.Message = message
            End Sub
            Public ReadOnly Property Status As MagicPacket.Status
            Public ReadOnly Property Message As String
        End Class

        Public Class Device

            ''' <summary> The usual Wake-on-LAN ports by name. </summary>
            Public Shared ReadOnly Property DefaultPorts As IReadOnlyDictionary(Of String, Integer) = New Dictionary(Of String, Integer) From {{"Reserved", 0}, {"Echo", 7}, {"Discard", 9}}

            ''' <param name="macId"> Six hex bytes, e.g. AA-BB-CC-DD-EE-FF, AA:BB:CC:DD:EE:FF or AABBCCDDEEFF. </param>
            Public Sub New(macId As String)
                Me.MacID = macId
            End Sub

            Public Property MacID As String
            Public Property Host As String
            Public Property Port As Integer = 9
            Public Property TotalSends As Integer = 1
            ''' <summary> Six hex bytes written like a MAC ID; appended to the packet when set. </summary>
            Public Property SecureOnPassword As String
            Public Property SambaUserName As String
            Public Property SambaPassword As String

            ''' <summary> Wakes the device as the options say (Nothing: magic packet with the defaults). </summary>
            Public Function WakeUp(options As WakeOptions) As Result
                If options Is Nothing Then options = New WakeOptions
                If options.WakeMethod = WakeMethod.NetworkAccess Then Return WakeViaShare(options.SambaSharePath)

                Dim mac = ParseHexBytes(MacID)
                If mac Is Nothing Then Return New Result(Status.InvalidMacID)
                Dim packet As New List(Of Byte)(Enumerable.Repeat(CByte(&HFF), 6))
                For i = 1 To 16
                    packet.AddRange(mac)
                Next
                If Not String.IsNullOrEmpty(SecureOnPassword) Then
                    Dim password = ParseHexBytes(SecureOnPassword)
                    If password Is Nothing Then Return New Result(Status.InvalidSecureOnPassword)
                    packet.AddRange(password)
                End If

                Dim target As IPAddress = IPAddress.Broadcast
                If Not options.WakeViaBroadcast.GetValueOrDefault(String.IsNullOrEmpty(Host)) Then
                    Dim resolved = ResolveHost()
                    If resolved.Status <> Status.Success Then Return New Result(resolved.Status)
                    target = resolved.Address
                End If

                Try
                    Using client As New UdpClient(target.AddressFamily)
                        If target.Equals(IPAddress.Broadcast) Then client.EnableBroadcast = True
                        Dim bytes = packet.ToArray
                        For i = 1 To Math.Max(1, TotalSends)
                            client.Send(bytes, bytes.Length, New IPEndPoint(target, Port))
                        Next
                    End Using
                Catch ex As Exception
                    Return New Result(Status.SendFailed, ex.Message)
                End Try
                Return New Result(Status.Success)
            End Function

            ''' <summary> Forgets the SecureOn and share passwords. </summary>
            Public Sub ClearSecureOnPasswords()
                SecureOnPassword = Nothing
                SambaPassword = Nothing
            End Sub

            ''' <summary> Reaching a share of a sleeping host that wakes on network traffic wakes it. </summary>
            Private Function WakeViaShare(sharePath As String) As Result
                Dim resolved = ResolveHost()
                If resolved.Status <> Status.Success Then Return New Result(resolved.Status)
                If String.IsNullOrEmpty(sharePath) OrElse Not sharePath.StartsWith("\\") Then sharePath = $"\\{Host}\{sharePath}"
                Try
                    If System.IO.Directory.Exists(sharePath) Then Return New Result(Status.Success)
                Catch ex As Exception
                    Return New Result(Status.ShareNotReached, ex.Message)
                End Try
                Return New Result(Status.ShareNotReached)
            End Function

            Private Function ResolveHost() As (Status As MagicPacket.Status, Address As IPAddress)
                If String.IsNullOrWhiteSpace(Host) Then Return (Status.HostNotSpecified, Nothing)
                Dim address As IPAddress = Nothing
                If IPAddress.TryParse(Host.Trim, address) Then Return (Status.Success, address)
                Try
                    Dim found = Dns.GetHostAddresses(Host.Trim)
                    address = If(found.FirstOrDefault(Function(a) a.AddressFamily = AddressFamily.InterNetwork), found.FirstOrDefault)
                Catch ex As Exception
                    Return (Status.HostNotFound, Nothing)
                End Try
                Return (If(address Is Nothing, Status.HostNotFound, Status.Success), address)
            End Function

            ''' <summary> Six bytes from twelve hex digits, separators "-", ":", "." and spaces allowed; Nothing if malformed. </summary>
            Private Shared Function ParseHexBytes(text As String) As Byte()
                Dim digits = If(text, "").Replace("-", "").Replace(":", "").Replace(".", "").Replace(" ", "")
                If digits.Length <> 12 OrElse Not digits.All(AddressOf Uri.IsHexDigit) Then Return Nothing
                Return Enumerable.Range(0, 6).Select(Function(i) Convert.ToByte(digits.Substring(i * 2, 2), 16)).ToArray
            End Function

        End Class

    End Class

End Namespace
