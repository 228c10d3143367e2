' Asks the user to exit and refresh an outdated license. On Yes, it opens the account page in the
' default browser and returns False. Any other answer returns True.
Imports FW.ExtensionMethods
Imports TD.Startup

Namespace Common.Messages
  Friend Class Plugins

    Friend Shared Function Registered_PluginVersionNotMet() As Boolean

      ' The plugin version is too new for the current version of Twitter Delitter
      Dim dr = App.Message("Your license needs to be updated as Twitter Delitter has new features that the license may not be providing.||" &
                           "You'll need to exit Twitter Delitter by selecting Yes below, download and install the license installer from your account, and start Twitter Delitter again.||" &
                           "Exit Twitter Delitter and go to your account now?", "License Outdated", MessageBoxButtons.YesNo, MessageBoxIcon.Question, "\t\", "|")
      ' The browser is not launched unless the answer is Yes.
      If dr <> DialogResult.Yes Then
        Return True
      End If

      ' Go to account homepage.
      Call "https://account.example/".LaunchInBrowser()

      ' The launch result is discarded, so False comes back even if the browser failed to open.
      Return False

    End Function

  End Class
End Namespace
