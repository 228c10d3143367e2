' Exports devices to an indented JSON file as a list of new Device records that carry only
' identity and network fields.
Imports WakeOnLanEX.Enumerations
Imports WakeOnLanEX.Types
Imports FW.ExtensionMethods
Imports FW.IO
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization

Namespace Core.ImportExport.Export

  <XmlType("Core.ImportExport.Export.Json")>
  Public Class Json
    Implements IExport

    Private _information As New Information("JSON", "json")

    Public Function Information() As Information Implements IExport.Information
      Return _information
    End Function

    Public Function Perform(filename As String, devices As ReadOnlyCollection(Of Device)) As ExportResult Implements IExport.Perform
      Dim list = New List(Of Device)

      For Each device As Device In devices
        Dim rec = New Device()
        ' The runtime sections are set to Nothing, and notes and AutoPing are not copied, so only
        ' name, group, MAC, IP, port, broadcast address and frontend are written; every record
        ' gets the fixed action WAKEUP.
        rec.Instrumentation = Nothing
        rec.InternalState = Nothing
        rec.Events = Nothing
        rec.History = Nothing
        rec.General.Name = device.General.Name
        rec.General.Group = device.General.Group
        rec.Network.MacID = device.Network.MacID
        rec.Network.IP = device.Network.IP
        rec.Network.Port = device.Network.Port
        rec.Network.BroadcastAddress = device.Network.BroadcastAddress
        rec.General.Frontend = device.General.Frontend
        rec.Network.Action = "WAKEUP"

        list.Add(rec)
      Next

      ' The first tuple item reports whether the save succeeded; any failure maps to ErrorUnknown.
      If list.SaveAsJson(filename, File.Serializer.SerializerOptions.Indented).Item1 Then
        Return ExportResult.OK
      Else
        Return ExportResult.ErrorUnknown
      End If
    End Function

  End Class

End Namespace
