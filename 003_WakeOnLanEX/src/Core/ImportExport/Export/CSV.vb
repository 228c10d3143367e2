Imports WakeOnLanEX.Enumerations
Imports WakeOnLanEX.Types
Imports System.Text
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization
Imports FW.ExtensionMethods

Namespace Core.ImportExport.Export

  ''' <summary>
  ''' The XmlType attribute fixes the name that XmlSerializer writes for this class, so the
  ''' serialized name does not depend on the namespace the class sits in.
  ''' </summary>
  <XmlType("Core.ImportExport.Export.CSV")>
  Public Class CSV
    Implements IExport


    ''' <summary>
    ''' Holds the display name and the file extension (without a dot) for this exporter. Information
    ''' returns this same instance on every call.
    ''' </summary>
    Private _information As New Information("Comma-Separated Values", "csv")

    Public Function Information() As Information Implements IExport.Information
      Return _information
    End Function

    ''' <summary>
    ''' Builds the whole file in memory, then writes it in one call. If the devices collection is
    ''' empty, the file still gets the comment block and the header line, but no rows.
    ''' </summary>
    Public Function Perform(filename As String, devices As ReadOnlyCollection(Of Device)) As ExportResult Implements IExport.Perform
      ' 8192 is only the starting capacity; the builder grows as rows are added.
      Dim output As New StringBuilder(8192)
      Dim delim As String = ","

      output.AppendLine("#")
      output.Append("# Generated with Wake On LAN Ex v")
      output.Append(Application.ProductVersion.Substring(0, 4))
      output.AppendLine(" by http://www.vendor.example/wake-on-lan-ex")


      output.AppendLine("#")
      output.AppendLine("# A line starting with a hash character denotes a comment and is ignored.")
      output.AppendLine("#")
      output.AppendLine("# The very first non-blank and non-comment line needs to specify the field-layout of the")
      output.AppendLine("# rest of the MAC file.  The actual fields can be in any order, but they MUST correspond")
      output.AppendLine("# to the fields that specify each entry below it.")
      output.AppendLine("#")
      output.AppendLine("# Please note that the only action supported in this version is WAKEUP.")
      output.AppendLine("#")
      output.AppendLine()
      ' The header must list fields in the same order as the values appended for each device
      ' below. The action is always WAKEUP.
      output.AppendLine("name,group,mac,ip,port,broadcastaddress,frontend,action")

      ' Rows are written in the order the collection enumerates them, with one line per device.
      For Each device As Device In devices
        ' Each value is passed through EscapeAsCsv before its delimiter is added.
        output.Append(device.General.Name.EscapeAsCsv)
        output.Append(delim)
        output.Append(device.General.Group.EscapeAsCsv)
        output.Append(delim)
        output.Append(device.Network.MacID.EscapeAsCsv)
        output.Append(delim)
        output.Append(device.Network.IP.EscapeAsCsv)
        output.Append(delim)
        ' Port is converted to its string form before escaping, because EscapeAsCsv is called here
        ' on strings.
        output.Append(device.Network.Port.ToString.EscapeAsCsv)
        output.Append(delim)
        output.Append(device.Network.BroadcastAddress.EscapeAsCsv)
        output.Append(delim)
        output.Append(device.General.Frontend.EscapeAsCsv)
        output.Append(delim)
        ' The action is a fixed literal, so it is not escaped. AppendLine ends each row with
        ' Environment.NewLine.
        output.AppendLine("WAKEUP")
      Next

      ' Any failure to write the file is reported as ErrorUnknown.
      If output.ToString.ToFile(filename).Item1 Then
        ' OK is returned only when the first item of the tuple returned by ToFile is True.
        Return ExportResult.OK
      Else
        Return ExportResult.ErrorUnknown
      End If
    End Function

  End Class

End Namespace
