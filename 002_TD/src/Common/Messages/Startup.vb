' On first launch, asks whether to check for updates and returns the user's choice as a Boolean.
Imports TD.Startup

Namespace Common.Messages
  Friend Class Startup

    Friend Shared Function FirstTimeLaunchedContinueUpdateChecking() As Boolean
      ' Would you like to enable automatic app updates and update checking?
      Dim dr = App.Message("This is the first time you have launched Twitter Delitter.||Would you like to check for any updates to the application? Selecting No will disable startup update checking; it can be enabling within Options.",
                           Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, "\t\", "|")
      ' No gives False, which the message text says turns off startup update checking until
      ' re-enabled in Options.
      Return dr = DialogResult.Yes
    End Function

  End Class
End Namespace
