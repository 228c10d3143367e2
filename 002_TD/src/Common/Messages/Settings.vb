' Shows an error box when the AppData folder could not be opened. It tells the user how to reach
' the folder by hand.
Imports TD.Startup

Namespace Common.Messages
  Friend Class Settings

    Friend Shared Sub CannotOpenAppDataDirectory()
      ' The box is informational only: its result is ignored.
      App.Message("There was an unknown problem opening the Windows AppData directory. You can manually go to it by typing the following into a Windows Explorer window address bar - note: not a Internet Explorer, but Windows Explorer.||" &
                  "    %AppData%\Twitter Delitter", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand, "\t\", "|")
    End Sub

  End Class
End Namespace
