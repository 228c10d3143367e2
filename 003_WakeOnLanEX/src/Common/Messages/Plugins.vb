' Prompts the user when the license does not cover the plugin version the program now needs.
Imports FW.ExtensionMethods
Imports WakeOnLanEX.Startup

Namespace Common.Messages
  <System.Xml.Serialization.XmlType( "WoLEX.Common.Messages.Plugins" )>
  Friend Class Plugins

#Region "Methods"
    ''' <summary>
    ''' Returns False exactly when the user answers Yes and the account page has been passed to the
    ''' browser launcher; any other answer returns True.
    ''' </summary>
    Friend Shared Function Registered_PluginVersionNotMet() As Boolean
      Dim result As Boolean
      If App.Message( _
          "Your license needs to be updated as WoLEX has new features that the license may not be providing." & _
          "||" & _
          "You'll need to exit WoLEX by selecting Yes below, download and install the license installer from your account, and start WoLEX again." & _
          "||" & _
          "Exit WoLEX and go to your account now?", _
          "License Outdated", _
          MessageBoxButtons.YesNo, _
          MessageBoxIcon.Question, _
          "\t\", _
          "|" ) <> System.Windows.Forms.DialogResult.Yes Then
        result = True
      Else
        ' The browser is launched before returning, so the caller only has to exit the program
        ' when it gets False.
        StringExtensions.LaunchInBrowser( "https://account.ixvemex.example/" )
        result = False
      End If
      Return result
    End Function
#End Region

  End Class
End Namespace
