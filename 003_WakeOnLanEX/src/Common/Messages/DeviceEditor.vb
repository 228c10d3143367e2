' Tells the user that the device's Frontend web address is empty and asks for one.
Imports WakeOnLanEX.Startup

Namespace Common.Messages
  <System.Xml.Serialization.XmlType( "WoLEX.Common.Messages.DeviceEditor" )>
  Friend Class DeviceEditor

#Region "Methods"
    Friend Shared Sub FrontendIsEmpty()
      App.Message( _
        "The Frontend setting is empty.|" & _
        "Enter the web-address that WoLEX should go to when Frontend is selected.", _
        Nothing, _
        System.Windows.Forms.MessageBoxButtons.OK, _
        System.Windows.Forms.MessageBoxIcon.Information, _
        "\t\", _
        "|" )
    End Sub
#End Region

  End Class
End Namespace
