Imports FW.ExtensionMethods.UriExtensionMethods
Imports TD.Startup

Namespace Common.Messages
  ''' <summary>
  ''' Free-edition upgrade prompts; both share the same flow: ask, open the licence page, and show
  ''' the URL if the browser fails.
  ''' </summary>
  Friend Class Feat

    Friend Shared Sub CannotDeleteTweetsInThisEdition()
      ' Twitter Delitter cannot delete tweets in the free edition of Twitter Delitter. Would you like information
      '   on upgrading?
      Dim dr = App.Message("Tweets cannot be deleted in the Free edition of Twitter Delitter. Would you like information on upgrading?",
                           "Oh, bums!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, "\t\", "|")

      ' NO: exit this sub
      If dr = DialogResult.No Then
        ' Only No or Yes is possible here, so only a Yes reaches the browser launch.
        Exit Sub
      End If

      ' See if launching in browser works.
      Dim success = App.Locations.Web.Custom("GetLicense").LaunchInBrowser()

      ' Success - exit this sub.
      If success.Item1 = True Then
        ' Item1 is the launch's success flag; on failure the URL is shown for manual entry.
        Exit Sub
      End If

      ' There was a error with launching the browser.
      Dim msg = $"There was a problem launching the system's default web-browser. Please enter the URL below directly into a web-browser to view the Twitter Delitter site.||  URL: {App.Locations.Web.Custom("GetLicense")}"
      App.Message(msg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, "\t\", "|")
    End Sub

    ''' <summary>
    ''' Same flow as CannotDeleteTweetsInThisEdition; only the prompt wording differs.
    ''' </summary>
    Friend Shared Sub NotAvailableInFreeEdition()
      ' This feature isn't available in the free edition of Twitter Delitter. Would you like information
      '   on upgrading?
      Dim dr = App.Message("This feature isn't available in the Free Edition. Would you like information on upgrading?",
                           "Oh, bums!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, "\t\", "|")

      ' NO: exit this sub
      If dr = DialogResult.No Then
        Exit Sub
      End If

      ' See if launching in browser works.
      Dim success = App.Locations.Web.Custom("GetLicense").LaunchInBrowser()

      ' Success - exit this sub.
      If success.Item1 = True Then
        Exit Sub
      End If

      ' There was a error with launching the browser.
      Dim msg = $"There was a problem launching the system's default web-browser. Please enter the URL below directly into a web-browser to view the Twitter Delitter site.||  URL: {App.Locations.Web.Custom("GetLicense")}"
      App.Message(msg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, "\t\", "|")
    End Sub

  End Class
End Namespace
