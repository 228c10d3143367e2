' Opens a device's frontend address in the browser after expanding its tokens.
Imports System.Xml.Serialization

Imports FW.ExtensionMethods

Namespace Core

  <XmlType("WoLEX.Core.Frontend")>
  Class Frontend

#Region "Public Shared Methods"

    Friend Shared Function Launch(device As Types.Device) As Boolean
      ' Returns False without launching when the feature is off, no device is given or the
      ' frontend is empty.
      If WakeOnLanEX.Common.Features.GotoFrontend = False OrElse device Is Nothing OrElse device.General.Frontend.IsEmpty(True) = True Then Return False

      Dim url As String = Devices.InjectCodes(device, device.General.Frontend)

      If Not url.Contains("://") Then url = "http://" & url

      ' The first item of the tuple that the launch returns is passed back as the success flag.
      Return url.LaunchInBrowser.Item1

    End Function

#End Region

  End Class

End Namespace
