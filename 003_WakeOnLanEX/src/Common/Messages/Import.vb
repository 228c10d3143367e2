' Import notices for an unsupported file format and for the total device limit. The two limit
' notices cover different moments. One appears when no device can be imported because the limit
' was already met beforehand. The other appears when the import itself filled the limit.
Imports FW.ExtensionMethods
Imports WakeOnLanEX.Startup
Imports WakeOnLanEX.Enumerations

Namespace Common.Messages
  <System.Xml.Serialization.XmlType( "WoLEX.Common.Messages.Import" )>
  Friend Class Import

#Region "Methods"
    Friend Shared Sub NoImporterFoundForExtension()
      App.Message( _
        "No importer was found that can handle the selected file format.", _
        Nothing, _
        System.Windows.Forms.MessageBoxButtons.OK, _
        System.Windows.Forms.MessageBoxIcon.Information, _
        "\t\", _
        "|" )
    End Sub

    ''' <summary>
    ''' Exclamation icon because nothing was imported; it tells the user to remove devices or
    ''' upgrade.
    ''' </summary>
    Friend Shared Sub TotalDevicesLimitAlreadyReached()
      App.Message( _
        "More devices cannot be imported as the total device limit has already been reached within this WoLEX edition. To import devices, you will either need to remove some existing devices or upgrade to a higher edition.", _
        Nothing, _
        System.Windows.Forms.MessageBoxButtons.OK, _
        System.Windows.Forms.MessageBoxIcon.Exclamation, _
        "\t\", _
        "|" )
    End Sub

    ''' <summary>
    ''' Information icon because some devices were imported before the limit stopped the rest.
    ''' </summary>
    Friend Shared Sub TotalDevicesLimitReached()
      App.Message( _
        "The imported number of devices has reached the limit for this WoLEX edition.", _
        Nothing, _
        System.Windows.Forms.MessageBoxButtons.OK, _
        System.Windows.Forms.MessageBoxIcon.Information, _
        "\t\", _
        "|" )
    End Sub
#End Region

  End Class
End Namespace
