' Looks up the host name for an IP address through DNS, returning error text instead of throwing,
' and optionally capitalising the result.
Imports System.Xml.Serialization
Imports FW.ExtensionMethods

Namespace Core

    <XmlType("WoLEX.Core.HostNames")>
    Friend Class HostNames

        Friend Shared Function ResolveFromIP(ByVal ip As String) As String
            Startup.App.Exceptions.AdditionalData.Clear("IP", ip)
            Dim HostEntry As System.Net.IPHostEntry
            Dim HostName As String
            Try
                HostEntry = System.Net.Dns.GetHostEntry(ip)
            Catch ex As Exception
                ' Callers get a string either way, so a failed lookup reads like a name beginning
                ' "Error: ".
                Return $"Error: {ex.Message}"
            End Try
            HostName = HostEntry.HostName
            ' The empty check keeps CapitaliseInitial from running on a blank name.
            If Common.Settings.Main.Advanced.InitialCaseHostNames AndAlso HostName.IsNotEmpty Then HostName = HostName.CapitaliseInitial
            ' Records the uncapitalised DNS name, not the returned value.
            Startup.App.Exceptions.AdditionalData.Add("Out", HostEntry.HostName)
            Return HostName
        End Function

    End Class

End Namespace
