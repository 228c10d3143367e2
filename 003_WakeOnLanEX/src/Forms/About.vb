' Drives the About window: on load it fills the version label and the link icons, applies the
' About theme and calls the portable-mode notice. Each link label opens a web page or the data
' folder through Process.Start, and shows a message box with the target and the error text if the
' launch fails. The update link hands off to Startup.App.Updates.Check. Closing the form clears
' the shared Common.Forms.About reference.
Imports WakeOnLanEX.Common
Imports WakeOnLanEX.Common.Theme
Imports WakeOnLanEX.Common.Locations
Imports WakeOnLanEX.Enumerations


Namespace Forms
Friend Class About

    Private Sub About_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Start with the version...
        labVersion.Text = "v" & Application.ProductVersion.Substring(0, 4)

        ' ...then get the images
        picDonate.Image = GetImage(ImageSize.Size16, "16_donate")
        picWebsite.Image = GetImage(ImageSize.Size16, "16_website")
        picOpenDataDirectory.Image = GetImage(ImageSize.Size16, "16_folder")
        picCheckForUpdate.Image = GetImage(ImageSize.Size16, "16_refresh")

        Apply(Enumerations.Form.About)

        ' Warn the user if we are running in portable mode
        Gui.DisplayPortableMode()

    End Sub

    Private Sub About_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' Clears the shared reference to this form, so Common.Forms.About no longer points at a
        ' closed instance.
        Common.Forms.About = Nothing

    End Sub

    Private Sub lnkDonate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkDonate.LinkClicked

        ' Process.Start on a URL opens it with the default handler; any exception is caught and
        ' the URL is shown so the user can enter it by hand.
        Try
            Process.Start("http://www.softwaresite.example/home/software/donation/")
        Catch ex As Exception
            MessageBox.Show("Error launching browser. Please manually type the URL into your browser." & ControlChars.NewLine & ControlChars.NewLine & _
                            "    URL: http://www.softwaresite.example/home/software/donation/" & ControlChars.NewLine & _
                            "    Error: " & ex.Message,
                            "About",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub lnkWebsite_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked

        Try
            Process.Start("http://www.softwaresite.example")
        Catch ex As Exception
            MessageBox.Show("Error launching browser. Please manually type the URL into your browser." & ControlChars.NewLine & ControlChars.NewLine & _
                            "    URL: http://www.softwaresite.example" & ControlChars.NewLine & _
                            "    Error: " & ex.Message,
                            "About",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub lnkCheckForUpdate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkCheckForUpdate.LinkClicked

        ' Runs the update check through the shared application object instead of from this form.
        Startup.App.Updates.Check()

    End Sub

    Private Sub lnkOpenDataDirectory_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkOpenDataDirectory.LinkClicked

        ' Starting a folder path opens it in Explorer; on failure the message lists that path and
        ' the error.
        Try
            Process.Start(Path.ApplicationData)
        Catch ex As Exception
            MessageBox.Show("There was an error trying to open the WoLEX data directory using Explorer." & ControlChars.NewLine & ControlChars.NewLine & _
                            "    Location: " & Path.ApplicationData & ControlChars.NewLine & _
                            "    Error: " & ex.Message,
                            "Data Directory",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
        End Try

    End Sub

End Class
End Namespace
