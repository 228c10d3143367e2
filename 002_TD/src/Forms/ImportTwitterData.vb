' Lets the user open their Twitter data page in a browser and then import a chosen archive file
' without blocking the UI. SetStatus keeps the isImporting flag, both buttons and the busy
' indicator in step, and FormClosing refuses to close while that flag is set. After a successful
' load, the archive is displayed and saved, its filtering options are collected, the queue is
' loaded and shown, ebooks are initialized and the main window's filtering GUI is rebuilt. The
' form then closes with OK when tweets exist, or Cancel otherwise.
#Region " Option Explicit "

Option Explicit On
Option Strict On
Option Infer Off

#End Region

#Region " Using What's Needed "

Imports FW.Forms.Controls
Imports FW.Themes
Imports FW.MetroBackend
Imports FW.ExtensionMethods

#End Region

Namespace Forms
Friend Class ImportTwitterData

#Region " Private Declarations "

    ''' <summary>
    ''' Changed only through SetStatus; while True, FormClosing cancels every close attempt,
    ''' including Escape.
    ''' </summary>
    Private isImporting As Boolean

#End Region

#Region " Form Handlers "

    Private Sub ImportTwitterData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        busyImporting.SegmentInactiveTheme = AccentedColor.Orange
        busyImporting.ForeColor = ActiveTheme.Colors.Accent

    End Sub
    Private Sub ImportTwitterData_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        Select Case e.KeyCode

            Case Keys.F3
                ' F3 and F4 raise the same Click handlers as the two buttons.
                cmdGoToTwitterAccount.PerformClick(False)

            Case Keys.F4
                cmdImportTwitterFeedArchive.PerformClick(False)

            Case Keys.PrintScreen, Keys.F12
                Common.Gui.ScreenshotForm(Me)

            Case Keys.Escape
                Me.Close()

        End Select

    End Sub
    Private Sub ImportTwitterData_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Keeps the form open mid-import, so the async handler can still use its controls after
        ' the Await resumes.
        If (isImporting = True) Then e.Cancel = True

    End Sub

#End Region

#Region " Private Methods "

    Private Sub cmdGoToTwitterAccount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGoToTwitterAccount.Click

        ' Item1 of the tuple from LaunchInBrowser reports whether the browser opened; when it did
        ' not, the URL is shown in a message instead.
        If Not Startup.App.Locations.Web.Custom("Twitter-Data").LaunchInBrowser.Item1 Then Startup.App.Message("There was an error launching the system's default web-browser.||Please manually open your web-browser and go to the following URL to request your Twitter feed archive:||      https://twitter.com/settings/your_twitter_data", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, "\t\", "|")

    End Sub
    Private Sub SetStatus(ByVal isBusy As Boolean)

        isImporting = isBusy

        cmdGoToTwitterAccount.Enabled = Not isBusy
        cmdImportTwitterFeedArchive.Enabled = Not isBusy

        If (isBusy = True) Then
            busyImporting.Start(True)
        Else
            busyImporting.Stop(True)
        End If

    End Sub
    Private Async Sub cmdImportTwitterFeedArchive_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImportTwitterFeedArchive.Click

        dlgOpen.Title = "Select your Twitter data archive file..."
        dlgOpen.Filter = "Archives (*.zip;*.7z)|*.zip;*.7z|All Files (*.*)|*.*"

        If (dlgOpen.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then

            SetStatus(True)

            Dim successful As Boolean = Await Twitter.Archive.LoadFromFile(dlgOpen.FileName).ConfigureAwait(True)

            If (successful = True) Then

                ' Captured right after loading; it later chooses the dialog result and whether the
                ' no-tweets warning is shown.
                Dim hasTweets As Boolean = Twitter.Archive.List.Count > 0

                Twitter.Archive.Display()

                Executive.SaveArchive() '// Post-import redundant save.

                Twitter.Archive.ObtainFilteringOptionsFromList()

                Twitter.Queue.Load()

                Twitter.Queue.Display()

                '// This will initialize the session's ebooks.
                Twitter.Ebooks.Initialize()

                Common.Forms.Main.SetupGui_Filtering()

                ' Cleared before Me.Close below, since FormClosing would otherwise cancel that
                ' close.
                SetStatus(False)

                If (hasTweets = True) Then '// Valid archive with tweets?

                    If (Startup.AppSettings.Tweets.InitiallyCollapseTweetGroups = True) Then Common.Forms.Main.ToggleTweetGroups(True)

                Else '// Valid archive, but no tweets.

                    Startup.App.Message("While the selected Twitter archive was valid, it seems that no tweets were posted to that account.||If this isn't the case, please notify the author using the Help menu within the main window.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, "\t\", "|")

                End If

                ' An archive with zero tweets yields Cancel, so the caller can tell an empty
                ' import from a populated one.
                Me.DialogResult = If(hasTweets = True, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel)

                Me.Close()

            End If

            ' Re-enables the buttons when loading failed, so another file can be picked.
            SetStatus(False)

        End If

    End Sub

#End Region

End Class
End Namespace
