Imports FW.Forms.Controls.Metro
Namespace Forms
''' <summary>
''' Prompts the user for Twitter login credentials and sends them to the Twitter class.
''' </summary>
<System.Xml.Serialization.XmlType("TD.Forms.LogIntoTwitter")>
Friend Class LogIntoTwitter

#Region "Fields"

    ''' <summary>
    ''' Stays False until Load has applied the saved value, so that setting the checkbox there does
    ''' not write the same value straight back to the settings.
    ''' </summary>
    Private userFired As Boolean

#End Region

#Region "Methods"

    Private Sub LogIntoTwitter_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Load last used settings.
        chkLoginAtStartup.Checked = Startup.AppSettings.Startup.LogIntoTwitter

        ' Allow us to make changes to the settings.
        userFired = True

    End Sub

    ''' <summary>
    ''' KeyPreview is on, so these shortcuts work whichever control has focus.
    ''' </summary>
    Private Sub LogIntoTwitter_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        Select Case e.KeyCode

            Case Keys.Snapshot, Keys.F12
                Common.Gui.ScreenshotForm(Me)

            Case Keys.Escape
                ' When the form is shown as a dialog, setting DialogResult closes it.
                DialogResult = System.Windows.Forms.DialogResult.Cancel

            Case Keys.F2
                cmdLogIntoTwitter.PerformClick(False)

        End Select

    End Sub

    Private Sub picGoToSettingsTwitter_MouseEnter(sender As System.Object, e As EventArgs) Handles picGoToSettingsTwitter.MouseEnter

        ' Show the image.
        picGoToSettingsTwitter.ImageMode = FW.Forms.Controls.PictureBoxEx.ImageModeFlag.None

    End Sub

    Private Sub picGoToSettingsTwitter_MouseLeave(sender As System.Object, e As EventArgs) Handles picGoToSettingsTwitter.MouseLeave

        ' Hide the image.
        picGoToSettingsTwitter.ImageMode = FW.Forms.Controls.PictureBoxEx.ImageModeFlag.Smush

    End Sub

    Private Sub picGoToSettingsTwitter_Click(sender As Object, e As EventArgs) Handles picGoToSettingsTwitter.Click

        ' Display Twitter options.
        Common.Forms.ShowOptions(Options.PreselectOption.TwitterAutoLogin)

    End Sub

    Private Sub chkLoginAtStartup_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkLoginAtStartup.CheckedChanged

        ' Changes raised while the form loads are ignored; only changes made after Load reach the
        ' settings.
        If userFired Then

            ' Save the setting.
            Startup.AppSettings.Startup.LogIntoTwitter = chkLoginAtStartup.Checked

        End If

    End Sub

    Private Sub cmdForgetLoginDetails_Click(sender As Object, e As EventArgs) Handles cmdForgetLoginDetails.Click

        ' Confirm first.
        If Startup.App.Message("Do you want Twitter Delitter to forget your login details? You'll have to authenticate again in the future if you would like to delete or post any further tweets.", Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, "\t\", "|") = System.Windows.Forms.DialogResult.No Then Exit Sub

        ' Forget the Twitter login details from the app's memory.
        Twitter.Auth.ForgetLogin()

        ' Offer to restart to complete the log-out.
        If Startup.App.Message("While Twitter Delitter's authorisation information has been removed, you'll need to go to the Twitter website and revoke Twitter Delitter's access manually (even though TD cannot access your account any more); Twitter Delitter cannot yet do this automatically.||Restart now to complete the log-out?", Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Information, "\t\", "|") = System.Windows.Forms.DialogResult.Yes Then

            ' Restart TD.
            Startup.App.Restart()

        End If

    End Sub

    Private Async Sub cmdLogIntoTwitter_Click(sender As Object, e As EventArgs) Handles cmdLogIntoTwitter.Click

        ' Inform the user we're busy talking to Twitter.
        Busy = True
        Cursor = Cursors.WaitCursor
        ' Both buttons are disabled while the login runs, so neither a second click nor a forget
        ' request can start during it.
        cmdForgetLoginDetails.Enabled = False
        cmdLogIntoTwitter.Enabled = False

        ' Log into Twitter.
        Await Twitter.Auth.SetCredentialsAsync(Nothing, Nothing).ConfigureAwait(True)

        ' Go back to default view.
        Cursor = Cursors.Default
        ' ConfigureAwait(True) resumes here on the UI thread, so the controls can be updated
        ' directly.
        cmdForgetLoginDetails.Enabled = True
        cmdLogIntoTwitter.Enabled = True
        ' The buttons come back even when login fails, so the user can try again.
        Busy = False

        ' Close this form if logged in.
        If Twitter.Auth.IsLoggedIn Then DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

#End Region

End Class
End Namespace
