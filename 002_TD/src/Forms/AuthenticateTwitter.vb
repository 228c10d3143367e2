' Walks the user through Twitter's PIN-based authorisation and stores the resulting access tokens.
' The Go to Twitter button builds app credentials, starts a Tweetinvi auth flow and opens the
' authorisation URL in a browser. The PIN is then typed in, or auto-pasted from the clipboard when
' the window is reactivated, and exchanged for user tokens. The shared authContext links the two
' steps, so Go to Twitter must run before any PIN can be accepted. On success the tokens go to
' TD.Twitter.Auth and the saved settings, and the form closes with DialogResult OK.
Imports FW.ExtensionMethods

Namespace Forms
<System.Xml.Serialization.XmlType("TD.Forms.AuthenticateTwitter")>
Friend Class AuthenticateTwitter

#Region " Form Variables "
    Private appCredentials As Tweetinvi.Models.TwitterCredentials
    Private userCredentials As Tweetinvi.Models.ITwitterCredentials
    ''' <summary>
    ''' Set only by cmdGoToTwitter_Click; while it is Nothing, the PIN button stays disabled,
    ''' auto-paste is skipped and a PIN click only shows a reminder message.
    ''' </summary>
    Private authContext As Tweetinvi.Models.IAuthenticationContext
#End Region

#Region " Form Events "
    Private Sub AuthenticateTwitter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        labInstruction1.ForeColor = FW.MetroBackend.ActiveTheme.Colors.AccentDarkDark
        labInstruction2.ForeColor = FW.MetroBackend.ActiveTheme.Colors.AccentDarkDark
        panelNotRegistered.BringToFront()
        ' The not-registered panel is brought to the front, but it is shown only when the
        ' DeleteTweets feature is off.
        panelNotRegistered.Visible = Not TD.Common.Features.DeleteTweets
        lnkUpgradeInformation.VisitedLinkColor = FW.MetroBackend.ActiveTheme.Colors.Accent
        busyAuthenticating.SegmentInactiveTheme = FW.Themes.AccentedColor.AccentDark_Dark2
        busyAuthenticating.ForeColor = FW.MetroBackend.ActiveTheme.Colors.Accent
        ' This note is added only when the same setting that the Activated handler checks is on,
        ' so the instructions match what the form will actually do.
        If (Startup.AppSettings.Advanced.AutoPasteAuthCode) Then labInstruction2.Text &= String.Format("{0}Auto-Import is enabled; copying the code from Twitter and coming back to this window will auto-import it.", vbCrLf)
    End Sub

    Private Sub AuthenticateTwitter_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode
            ' F2 and F3 do nothing in the Free edition, while F4 works in every edition.
            Case Keys.F2 : If TD.Common.Features.Edition = TD.Common.Features.Editions.Free Then Exit Sub
                Me.cmdGoToTwitter.PerformClick(False)
            Case Keys.F3 : If TD.Common.Features.Edition = TD.Common.Features.Editions.Free Then Exit Sub
                Me.cmdAuthenticatePin.PerformClick(False)
            ' Calls the link handler directly; its arguments are passed as Nothing because the
            ' handler does not read them.
            Case Keys.F4 : Me.lnkUpgradeInformation_LinkClicked(Me.lnkUpgradeInformation, Nothing)
            Case Keys.Snapshot, Keys.F12 : TD.Common.Gui.ScreenshotForm(Me)
            Case Keys.Escape : Me.Close()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Activated fires when the user switches back from the browser. Clipboard text that passes the
    ''' IsEmpty and ContainsOnlyDigits checks is put in the PIN box and submitted immediately; any
    ''' other clipboard text is ignored.
    ''' </summary>
    Private Sub AuthenticateTwitter_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If (Startup.AppSettings.Advanced.AutoPasteAuthCode AndAlso Me.authContext IsNot Nothing) Then
            Dim ClipboardText As String = FW.Clipboard.GetText(TextDataFormat.Text)
            If (Not ClipboardText.IsEmpty(True) AndAlso ClipboardText.ContainsOnlyDigits) Then
                Me.txtTwitterPin.Text = ClipboardText
                Me.txtTwitterPin.Focus()
                Me.cmdAuthenticatePin.PerformClick(False)
            End If
        End If
    End Sub

    Private Sub AuthenticateTwitter_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    Private Sub lnkUpgradeInformation_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkUpgradeInformation.LinkClicked
        ' Item1 of the launch result is the success flag; when it is false, the website URL is
        ' shown so the user can open it by hand.
        If (Not TD.Common.Help.OnlineDocumentation.DOMAIN_PRODUCT_PURCHASE.LaunchInBrowser.Item1) Then Startup.App.Message(String.Format("There was an unknown error launching the system's web-browser. Please manually enter the following URL into your web-browser.||    {0}", Startup.App.Locations.Web.Custom.Item("AppWebsite")), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
    End Sub

#End Region

#Region " Authentication Events "
    Private Sub cmdGoToTwitter_Click(sender As Object, e As EventArgs) Handles cmdGoToTwitter.Click
        ' Fresh app credentials are built from Startup.CK and Startup.CS on every click. A
        ' repeated click therefore replaces authContext, and any PIN issued for the earlier
        ' request is matched against the new context.
        Me.appCredentials = New Tweetinvi.Models.TwitterCredentials(Startup.CK, Startup.CS)

        Dim authRequestURL As String
        ' If this throws, authContext keeps its previous value and the exception message, plus the
        ' inner one when it has text, is shown before exiting.
        Try : Me.authContext = Tweetinvi.AuthFlow.InitAuthentication(Me.appCredentials, Nothing)
        Catch ex As Exception
            Dim Message As String = String.Format("There was an error attempting to begin the authentication process. The error is below.{0}{1}  Error: {2}", vbCrLf, vbCrLf, ex.Message)
            If (ex.InnerException IsNot Nothing AndAlso ex.InnerException.Message.IsNotEmpty) Then Message &= String.Format("{0}{1}  Inner Error: {2}", vbCrLf, vbCrLf, ex.InnerException.Message)
            Startup.App.Message(Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|") : Exit Sub
        End Try

        ' A Nothing context without an exception is reported as a connectivity problem, and the
        ' handler stops before the URL is read.
        If (Me.authContext Is Nothing) Then Startup.App.Message("Unable to contact the Twitter.com website.||Either no network connection is available, Twitter.com is down, or Twitter Delitter may be blocked from accessing the internet.||Twitter Delitter needs to contact Twitter to ask it for an access token.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|") : Exit Sub
        authRequestURL = Me.authContext.AuthorizationURL

        If (Not authRequestURL.LaunchInBrowser.Item1) Then
            ' authContext is already set at this point, so after pasting the copied URL into a
            ' browser the user can still enter the PIN as usual.
            authRequestURL.ToClipboard(4) : Startup.App.Message("There was a problem attempting to launch the system's default web browser.||Please open a browser and paste in the Twitter address that has been copied to the clipboard.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Warning, "\t\", "|") : Exit Sub
        End If
        Me.txtTwitterPin.Focus()
    End Sub

    Private Sub txtTwitterPin_TextChanged(sender As Object, e As EventArgs) Handles txtTwitterPin.TextChanged
        ' Both conditions are required, for example a typed PIN before Go to Twitter leaves the
        ' button disabled.
        Me.cmdAuthenticatePin.Enabled = (Me.authContext IsNot Nothing AndAlso Me.txtTwitterPin.TextLength > 0)
    End Sub

    Private Sub cmdAuthenticatePin_Click(sender As Object, e As EventArgs) Handles cmdAuthenticatePin.Click
        ' This guard covers routes that reach the click without the enabled check, such as the F3
        ' shortcut.
        If (Me.authContext Is Nothing) Then
            Startup.App.Message("Please click on the Go to Twitter button before entering a PIN.||Going to Twitter lets Twitter know that an application (Twitter Delitter, in this case) is requesting authorisation.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|") : Exit Sub
        End If

        Me.busyAuthenticating.Visible = True
        Me.busyAuthenticating.Start(True)

        'Retrieve and correct the PIN (remove spaces etc.)
        Dim pin As String = Me.txtTwitterPin.Text
        ' For example " 123 4567\r\n" becomes "1234567". Writing it back matters because
        ' AuthenticatePin reads the text box, not this local.
        pin = pin.Replace(" ", "").Replace(vbCr, "").Replace(vbLf, "").Trim()
        Me.txtTwitterPin.Text = pin

        'Check if the PIN is empty
        If (pin.IsEmpty(True)) Then Me.busyAuthenticating.Visible = False : Me.busyAuthenticating.Stop(True) : Startup.App.Message("The PIN appears to be empty. It should consist of just numbers; no letters or spaces. Typically, it will look like the following:||    1234567||Copy it directly from the Twitter page and paste it into the PIN entry box.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|") : Exit Sub

        'Send it off to Twitter to attempt authentication
        Dim AuthenticationSuccess As Boolean
        ' An exception leaves AuthenticationSuccess False, so the form stays open; the busy
        ' indicator below is stopped on both outcomes.
        Try : AuthenticationSuccess = AuthenticatePin()
        Catch ex As Exception : Startup.App.Message(String.Format("There was an error attempting to authenticate: {0}", ex.Message), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
        End Try

        Me.busyAuthenticating.Visible = False
        Me.busyAuthenticating.Stop(True)
        ' This is the only place the dialog closes with OK; every failure path leaves the form
        ' open for another attempt.
        If AuthenticationSuccess Then Me.DialogResult = DialogResult.OK : Me.Close() : Exit Sub
    End Sub
#End Region

#Region " Methods "
    Private Function AuthenticatePin() As Boolean
        ' Relies on the caller having written the cleaned PIN back to the text box. A Nothing
        ' result is treated as a wrong or expired PIN.
        Me.userCredentials = Tweetinvi.AuthFlow.CreateCredentialsFromVerifierCode(Me.txtTwitterPin.Text, Me.authContext)
        If (Me.userCredentials Is Nothing) Then Startup.App.Message("The entered PIN appears to be incorrect. The PIN should consist of just numbers; there shouldn't be any spaces or letters. It should look similar to the following: 1234567||Copy and paste it directly from the Twitter page to ensure that it is correct; there is also probably a duration that you'll need to copy it within - don't leave it too long!", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|") : Return False
        ' Item1 is the success flag. If it is false, the method returns before anything is written
        ' to settings, so earlier stored tokens are left untouched.
        If (Not TD.Twitter.Auth.SetCredentials(Me.userCredentials.AccessToken, Me.userCredentials.AccessTokenSecret).Item1) Then Startup.App.Message("Cannot seem to access your Twitter account.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|") : Return False

        ' The tokens are kept as secure strings, left writable so that Forget can clear them; the Save below
        ' writes them out.
        Startup.AppSettings.Credentials.AT = Me.userCredentials.AccessToken.ToSecureString(False)
        Startup.AppSettings.Credentials.ATS = Me.userCredentials.AccessTokenSecret.ToSecureString(False)
        ' The save comes after both tokens are assigned, so the persisted settings never hold just
        ' one of the pair from this run.
        Startup.App.Settings.Save()

        Startup.App.Message("You have successfully granted access to Twitter Delitter!||You can now queue tweets for deletion by right-clicking on a tweet and adding it to the queue; press Ctrl+Q to display the Queue window.||Generated tweets can also be posted via the eBooks feature; press Ctrl+E to display it.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
        Return True
    End Function
#End Region

End Class
End Namespace
