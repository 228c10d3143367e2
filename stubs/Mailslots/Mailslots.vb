' Stand-in for the kernel32 mailslot calls that WoLEX's Helpers/Mailslots.vb makes (CreateFile, WriteFile,
' CloseHandle), with the callers' names and signatures, done with
' .NET UDP sockets: mailslot "\\host\mailslot\name" is a UDP port on host derived from the name ("." is this
' machine, "*" the local broadcast); a handle indexes a table of open sockets. Compiled into WoLEX when the
' build does not define WINDOWS (Helpers/Mailslots.vb keeps its Declares for a Windows build).
#If Not WINDOWS Then
Imports System.Net
Imports System.Net.Sockets

Namespace Helpers

    Partial Public Class Mailslots

        Private Shared ReadOnly _sockets As New Dictionary(Of Integer, UdpClient)
        Private Shared _lastHandle As Integer

        ''' <summary> Splits "\\host\mailslot\name" into the host's end point and the slot's port. </summary>
        Private Shared Function EndPointOf(slotName As String) As IPEndPoint
            Dim parts = slotName.TrimStart("\"c).Split({"\"c}, 3)
            If parts.Length < 3 OrElse Not parts(1).Equals("mailslot", StringComparison.OrdinalIgnoreCase) Then Return Nothing
            Dim port As Integer = 0
            For Each c In parts(2).ToLowerInvariant()
                port = (port * 31 + AscW(c)) And &H3FFF
            Next
            Dim host As IPAddress = Nothing
            Select Case parts(0)
                Case "." : host = IPAddress.Loopback
                Case "*" : host = IPAddress.Broadcast
                Case Else
                    If Not IPAddress.TryParse(parts(0), host) Then
                        Try
                            host = Dns.GetHostAddresses(parts(0)).First(Function(a) a.AddressFamily = AddressFamily.InterNetwork)
                        Catch
                            Return Nothing
                        End Try
                    End If
            End Select
            Return New IPEndPoint(host, 49152 + port)
        End Function

        Private Shared Function AddHandle(client As UdpClient) As IntPtr
            SyncLock _sockets
                _lastHandle += 1
                _sockets(_lastHandle) = client
                Return New IntPtr(_lastHandle)
            End SyncLock
        End Function

        Private Shared Function SocketOf(handle As IntPtr) As UdpClient
            Dim client As UdpClient = Nothing
            SyncLock _sockets
                _sockets.TryGetValue(handle.ToInt32(), client)
            End SyncLock
            Return client
        End Function

        ''' <summary> Opens a mailslot on a host for writing. </summary>
        Friend Shared Function CreateFile(ByVal lpFileName As String, ByVal dwDesiredAccess As Int32,
                ByVal dwShareMode As Int32, ByRef lpSecurityAttributes As SECURITY_ATTRIBUTES,
                ByVal dwCreationDistribution As Int32, ByVal dwFlagsAndAttributes As Int32,
                ByVal hTemplateFile As IntPtr) As IntPtr
            Dim target = EndPointOf(lpFileName)
            If target Is Nothing Then Return New IntPtr(INVALID_HANDLE_VALUE)
            Dim client As New UdpClient() With {.EnableBroadcast = target.Address.Equals(IPAddress.Broadcast)}
            client.Connect(target)
            Return AddHandle(client)
        End Function

        ''' <summary> Sends the bytes as one message; returns 0 on failure. </summary>
        Private Shared Function WriteFile(ByVal hFile As IntPtr, ByVal lpBuffer As Byte(),
                ByVal nNumberOfBytesToWrite As Int32, ByRef lpNumberOfBytesWritten As Int32, ByVal lpOverlapped As IntPtr) As Int32
            Dim client = SocketOf(hFile)
            If client Is Nothing Then Return 0
            Try
                lpNumberOfBytesWritten = client.Send(lpBuffer, nNumberOfBytesToWrite)
                Return 1
            Catch ex As SocketException
                Return 0
            End Try
        End Function

        Private Shared Function CloseHandle(ByVal hHandle As IntPtr) As Int32
            Dim client = SocketOf(hHandle)
            If client Is Nothing Then Return 0
            SyncLock _sockets
                _sockets.Remove(hHandle.ToInt32())
            End SyncLock
            client.Close()
            Return 1
        End Function

    End Class

End Namespace
#End If
