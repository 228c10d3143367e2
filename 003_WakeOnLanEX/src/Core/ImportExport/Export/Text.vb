' Exports devices as a plain-text table with one line per device and columns aligned by padding. A
' first pass measures the longest value in each column, and a second pass writes each field padded
' to that width plus the separation.
Imports WakeOnLanEX.Enumerations
Imports WakeOnLanEX.Types
Imports System.Text
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization
Imports FW.ExtensionMethods

Namespace Core.ImportExport.Export

  <XmlType("Core.ImportExport.Export.Text")>
  Public Class Text
    Implements IExport

    Private _information As New Information("Text", "txt")

    Public Function Information() As Information Implements IExport.Information
      Return _information
    End Function

    Public Function Perform(filename As String, devices As ReadOnlyCollection(Of Device)) As ExportResult Implements IExport.Perform
      Dim output As New StringBuilder(4096)
      Dim longestHostname As Integer
      Dim longestGroup As Integer
      Dim longestMacid As Integer
      Dim longestIp As Integer
      Dim longestPort As Integer
      Dim longestBroadcast As Integer
      Dim longestfrontend As Integer
      ' Example: names nas and desktop give a name column 7 + 4 = 11 characters wide, so nas is
      ' followed by 8 spaces.
      Dim separation As Integer = 4 ' The more spaces wanted between each column, the higher this number

      For Each device As Device In devices
        If longestHostname < device.General.Name.Length Then longestHostname = device.General.Name.Length
        If longestGroup < device.General.Group.Length Then longestGroup = device.General.Group.Length
        If longestMacid < device.Network.MacID.Length Then longestMacid = device.Network.MacID.Length
        If longestIp < device.Network.IP.Length Then longestIp = device.Network.IP.Length
        If longestPort < device.Network.Port.ToString.Length Then longestPort = device.Network.Port.ToString.Length
        If longestBroadcast < device.Network.BroadcastAddress.Length Then longestBroadcast = device.Network.BroadcastAddress.Length
        If longestfrontend < device.General.Frontend.Length Then longestfrontend = device.General.Frontend.Length
      Next

      For Each device As Device In devices
        output.Append(device.General.Name.PadRight(longestHostname + separation))
        output.Append(device.General.Group.PadRight(longestGroup + separation))
        output.Append(device.Network.MacID.PadRight(longestMacid + separation))
        output.Append(device.Network.IP.PadRight(longestIp + separation))
        output.Append(device.Network.Port.ToString.PadRight(longestPort + separation))
        ' Frontend is the last column and is never padded. The broadcast address is padded only
        ' when a frontend follows it, so a line without a frontend ends with no trailing spaces.
        output.Append(If(device.General.Frontend.IsNotEmpty, device.Network.BroadcastAddress.PadRight(longestBroadcast + separation), device.Network.BroadcastAddress))
        output.AppendLine(device.General.Frontend)
      Next

      ' A failure to write the file maps to ErrorUnknown.
      If output.ToString.ToFile(filename).Item1 Then
        Return ExportResult.OK
      Else
        Return ExportResult.ErrorUnknown
      End If
    End Function

  End Class

End Namespace
