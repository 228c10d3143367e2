' Exports devices to an XML file through Helpers.File.Save, as a list of new Device records that
' hold only identity and network fields.
Imports WakeOnLanEX.Enumerations
Imports WakeOnLanEX.Types
Imports FW.ExtensionMethods
Imports FW.IO
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization

Namespace Core.ImportExport.Export

  <XmlType("Core.ImportExport.Export.Xml")>
  Public Class Xml
    Implements IExport

    Private _information As New Information("XML", "xml")

    Public Function Information() As Information Implements IExport.Information
      Return _information
    End Function

    Public Function Perform(filename As String, devices As ReadOnlyCollection(Of Device)) As ExportResult Implements IExport.Perform
      Dim list = New List(Of Device)

      For Each device As Device In devices
        ' Instrumentation, internal state, events and history are set to Nothing, and notes and
        ' AutoPing are not copied; each record carries the fixed action WAKEUP.
        Dim rec = New Device() With {
          .Instrumentation = Nothing,
          .InternalState = Nothing,
          .Events = Nothing,
          .History = Nothing
        }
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

      ' Save returns a string; an empty string counts as success, and anything else maps to
      ' ErrorUnknown.
      If Helpers.File.Save(list, filename).IsEmpty(True) Then
        Return ExportResult.OK
      Else
        Return ExportResult.ErrorUnknown
      End If
    End Function

  End Class

End Namespace
