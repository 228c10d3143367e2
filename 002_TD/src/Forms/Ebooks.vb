' Lets the user generate a batch of tweet texts from the imported archive, edit them or add more
' by hand in a checkable list, and post the checked rows to the logged-in Twitter account. Load
' restores the column layout, adds a caption button that toggles the feature setting, and starts
' the generator's initialization if it is not ready. Generate fills the list asynchronously.
' Selecting a row copies its text into the detail box, and edits in that box are written back to
' every selected row. Posting stores each returned tweet in its row's Tag and, when configured,
' appends successful posts to the archive and saves it. The userFired flag is cleared around
' programmatic changes so that handlers ignore them, and isPosting blocks closing while posting
' runs.
Imports System.ComponentModel
Imports System.Globalization
Imports FW.ExtensionMethods
Imports FW.Forms.Controls.Metro
Imports FW.Forms.Controls.Metro.WindowButtons
Imports TD.Common

Namespace Forms

Friend Class Ebooks
    Inherits Form

    ''' <summary>
    ''' Placeholder text for rows added by hand; the text-changed handler compares against it
    ''' exactly to auto-check a row on its first edit.
    ''' </summary>
    Private Const BLANK_TWEET_TEXT As String = "[Enter tweet text...]"
    ''' <summary>
    ''' Subitem indexes in each row: 0 holds the row number, 1 the tweet text and 2 the status
    ''' message.
    ''' </summary>
    Private Const ITEM_TEXT As Integer = 1
    Private Const ITEM_STATUS As Integer = 2

#Region " Private Variables "

    ''' <summary>
    ''' Set only while PostTweets runs. FormClosing then cancels the close.
    ''' </summary>
    Private isPosting As Boolean

#End Region

#Region " Private Windows Objects "

    Private WithEvents enableWindowButton As TextButton
    ''' <summary>
    ''' True only while changes come from the user; it stays False until the end of Load and is
    ''' cleared around programmatic updates so that the text and count handlers skip them.
    ''' </summary>
    Private userFired As Boolean

#End Region

#Region " Form Event Handlers "

    ' WARNING! lvwTweets.SelectedIndex not reliable in the ItemChecked event, which can fire before, during and after
    ' the system updates the selected item! Use only SelectedIndexChanged event for that property...
    Private Sub Ebooks_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        [Startup].App.Forms.Register(Me, FW.AppFramework.AppForms.RegisterFormOptions.Default)

        lvwTweets_Index.Name = "Index"
        lvwTweets_Status.Name = "Status"
        lvwTweets_Text.Name = "Text"

        ' Applies the stored column layout; FormClosing writes it back with Columns.Update.
        Startup.App.Settings.System.Columns.Apply(lvwTweets)

        ' The button's Checked state mirrors the stored setting, and its caption names the current
        ' state while its tooltip offers the opposite action.
        If Startup.AppSettings.Ebooks.Enabled Then
            enableWindowButton = New TextButton("EBOOKS IS ENABLED", "Disable the eBooks feature...") With {.Checked = True}
        Else
            enableWindowButton = New TextButton("EBOOKS IS DISABLED", "Enable the eBooks feature...")
        End If
        ' The form holds its caption buttons at the top right, as the framework's Metro forms do, in a
        ' caption row above the toolbar; the list moves down to make room for it.
        Dim captionButtons As New WindowButtons With {.Dock = DockStyle.Right}
        Dim captionRow As New Panel With {.Dock = DockStyle.Top, .Height = captionButtons.Height}
        captionRow.Controls.Add(captionButtons)
        Controls.Add(captionRow)
        captionButtons.Buttons.Add(enableWindowButton)
        ' The list moves down and shrinks by the same amount, so its bottom edge stays where it
        ' was.
        lvwTweets.Top += captionRow.Height : lvwTweets.Height -= captionRow.Height

        ' The value is set before the handler is attached, so loading it does not write the
        ' setting back.
        tbrMain_TweetsToGenerate.Value = Startup.AppSettings.Ebooks.TweetGenerationCount
        AddHandler tbrMain_TweetsToGenerate.NumericUpDown.ValueChanged, AddressOf numTweetsToGenerate_ValueChanged
        ' Generate refuses to run while the state is still NotReady.
        If Twitter.Ebooks.State = Twitter.Ebooks.States.NotReady Then Twitter.Ebooks.Initialize()

        userFired = True
    End Sub

    Private Sub Ebooks_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        ' Shortcuts use PerformClick, so they pass through the same handlers and checks as the
        ' toolbar buttons.
        Select Case e.KeyCode
            Case Keys.N
                If e.Control Then tbrMain_AddBlankTweet.PerformClick()
            Case Keys.F1, Keys.Help
                Common.Help.Show(Common.Help.OnlineDocumentation.FORMS.HELP_EBOOKS)
            Case Keys.F5, Keys.BrowserRefresh
                tbrMain_Generate.PerformClick()
            Case Keys.F12, Keys.Snapshot
                Gui.ScreenshotForm(Me)
            Case Keys.Escape
                Close()
        End Select
    End Sub

    Private Sub Ebooks_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles MyBase.HelpButtonClicked
        Common.Help.Show(Common.Help.OnlineDocumentation.FORMS.HELP_EBOOKS)
    End Sub
    Private Sub Ebooks_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Posting runs on the UI thread with DoEvents, so a close request can arrive mid-post; it
        ' is refused until posting ends.
        If isPosting Then
            e.Cancel = True
        Else
            Startup.App.Settings.System.Columns.Update(lvwTweets)

            Common.Forms._ebooks = Nothing
        End If
    End Sub

#End Region

#Region " Form Control Event Handlers "

    Private Sub enableWindowButton_Clicked(sender As Object, e As WindowButtons.Button.ClickedEventArgs) Handles enableWindowButton.Clicked
        ' Toggles the button and persists the new state. Disabling leaves the generator as it is;
        ' only enabling can start its initialization.
        e.Button.Checked = Not e.Button.Checked
        Startup.AppSettings.Ebooks.Enabled = e.Button.Checked
        enableWindowButton.Text = If(e.Button.Checked, "EBOOKS IS ENABLED", "EBOOKS IS DISABLED")
        enableWindowButton.ToolTip = If(e.Button.Checked, "Disable the eBooks feature...", "Enable the eBooks feature...")

        If e.Button.Checked AndAlso Twitter.Ebooks.State = Twitter.Ebooks.States.NotReady Then Twitter.Ebooks.Initialize()
    End Sub

    Private Sub tbrMain_AddBlankTweet_Click(sender As Object, e As EventArgs) Handles tbrMain_AddBlankTweet.Click
        ' Manual rows are numbered count+1 without padding; for example, after 9 generated rows
        ' ("1".."9") the new row is "10".
        Dim s As New ListViewItem((lvwTweets.Items.Count + 1).ToString(CultureInfo.CurrentCulture))
        s.SubItems.Add(BLANK_TWEET_TEXT)
        s.SubItems.Add("Manually added.")

        lvwTweets.Items.Add(s)
        ' Selecting the new row fires SelectedIndexChanged, which loads the placeholder into the
        ' detail box; select-all then lets typing replace it.
        s.Select(False, True)

        txtTweetDetails_Text.Focus()
        txtTweetDetails_Text.SelectAll()
    End Sub
    Private Sub tbrMain_PostToTwitterFeed_Click(sender As Object, e As EventArgs) Handles tbrMain_PostToTwitterFeed.Click
        If Features.Edition = Features.Editions.Free Then Messages.Feat.NotAvailableInFreeEdition() : Exit Sub

        ' After the login window closes, the login state is checked again, and posting stops if
        ' the user is still logged out.
        If Not Twitter.Auth.IsLoggedIn Then
            If Not [Startup].App.Message(
                "You need to be logged into your Twitter account to have Twitter Delitter post tweets to it.||Show the login window?",
                Nothing,
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, "\t\", "|") = DialogResult.Yes Then Exit Sub

            Common.Forms.ShowLoginToTwitter(True)
            If Not Twitter.Auth.IsLoggedIn Then Exit Sub
        End If

        ' An empty list and a list with nothing checked get separate messages.
        If lvwTweets.Items.Count = 0 Then
            [Startup].App.Message(
                "Please either generate a set of tweets or manually add at least one tweet to the list - ensuring " &
                "it's checkmarked - before attempting to post to your Twitter feed.",
                Nothing,
                MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
            Exit Sub
        End If

        If lvwTweets.CheckedItems.Count = 0 Then
            [Startup].App.Message(
                "Please checkmark at least one tweet that should be posted to your live Twitter feed.",
                Nothing,
                MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
            Exit Sub
        End If

        ' Disabling the toolbar and pumping messages lets the disabled state paint before the long
        ' PostTweets call.
        isPosting = True

        tbrMain.Enabled = False
        Application.DoEvents()

        PostTweets()

        tbrMain.Enabled = True
        Application.DoEvents()

        isPosting = False
    End Sub

    Private Sub lvwTweets_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwTweets.SelectedIndexChanged
        ' Text of the first selected row, or Nothing when no row is selected.
        Dim s As String = If(lvwTweets.SelectedItems.Count > 0, lvwTweets.SelectedItems(0).SubItems(1).Text, Nothing)
        Dim enableViewOnTwitter As Boolean

        ' userFired is cleared so that loading the box does not write the text back into the rows.
        userFired = False
        txtTweetDetails_Text.Text = If(s.IsNotEmpty(), s, "")
        userFired = True

        ' The link is enabled only for a row whose Tag holds a tweet with a URL, that is, one that
        ' was posted successfully.
        enableViewOnTwitter = (
            lvwTweets.SelectedItems.Count > 0 AndAlso
            lvwTweets.SelectedItems(0).Tag IsNot Nothing AndAlso
            DirectCast(lvwTweets.SelectedItems(0).Tag, Tweetinvi.Models.ITweet).Url.IsNotEmpty()
        )
        If lnkTweetDetails_ViewOnTwitter.Enabled <> enableViewOnTwitter Then lnkTweetDetails_ViewOnTwitter.Enabled = enableViewOnTwitter

        ' The placeholder text counts as non-empty, so a new blank row still enables the panel.
        If panelTweetDetails.Enabled <> s.IsNotEmpty() Then panelTweetDetails.Enabled = s.IsNotEmpty()
    End Sub

    Private Sub lvwTweets_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles lvwTweets.ItemChecked
        tbrMain_CheckedTweets.Text = lvwTweets.CheckedItems.Count.ToString(CultureInfo.CurrentCulture)
        tbrMain_PostToTwitterFeed.Enabled = (lvwTweets.CheckedItems.Count > 0)
    End Sub

    Private Sub txtTweetDetails_Text_TextChanged(sender As Object, e As EventArgs) Handles txtTweetDetails_Text.TextChanged
        Dim s As ListViewItem

        ' Edits apply to every selected row, not just the first.
        If Not userFired OrElse lvwTweets.SelectedItems.Count = 0 Then Exit Sub

        For i As Integer = 0 To lvwTweets.SelectedItems.Count - 1
            s = lvwTweets.SelectedItems(i)
            ' The check happens before the overwrite, because afterwards the text no longer
            ' matches the placeholder; typing into a fresh "[Enter tweet text...]" row checks it.
            If Not s.Checked AndAlso s.SubItems(1).Text = BLANK_TWEET_TEXT Then s.Checked = True

            lvwTweets.SelectedItems(i).SubItems(1).Text = txtTweetDetails_Text.Text
        Next
    End Sub

    Private Sub lnkTweetDetails_ViewOnTwitter_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkTweetDetails_ViewOnTwitter.LinkClicked
        Dim s As Tweetinvi.Models.ITweet

        ' Guards against no selection and against rows that were never posted.
        If lvwTweets.SelectedItems.Count = 0 OrElse lvwTweets.SelectedItems(0).Tag Is Nothing Then Exit Sub

        s = DirectCast(lvwTweets.SelectedItems(0).Tag, Tweetinvi.Models.ITweet)
        If s Is Nothing Then Exit Sub

        If s.Url.IsEmpty(True) Then
            lnkTweetDetails_ViewOnTwitter.Enabled = False
            Exit Sub
        End If

        s.Url.LaunchInBrowser()
    End Sub

    Private Sub numTweetsToGenerate_ValueChanged(sender As Object, e As EventArgs)
        ' Only user changes are persisted.
        If userFired Then Startup.AppSettings.Ebooks.TweetGenerationCount = CInt(tbrMain_TweetsToGenerate.Value)
    End Sub

#End Region

#Region " Private Methods "

    Private Sub PostTweets()
        Dim isPosted As Boolean
        Dim item As ListViewItem
        Dim tweet As Tweetinvi.Models.ITweet
        Dim text As String
        Dim postedTweets As Integer

        ' ======================================================================================
        For i As Integer = 0 To lvwTweets.Items.Count - 1
            If Not lvwTweets.Items(i).Checked Then Continue For

            item = lvwTweets.Items(i)

            ' Get tweet text to post to Twitter...
            text = item.SubItems(1).Text

            ' Blank text is reported in the status column, and the row stays checked.
            If text.IsEmpty(True) Then
                lvwTweets.Items(i).SubItems(2).Text = "No text to post; skipping."
            Else

                ' If last status is a succesful post, skip to the next one...
                If item.Tag IsNot Nothing Then
                    tweet = DirectCast(item.Tag, Tweetinvi.Models.ITweet)
                    If tweet IsNot Nothing AndAlso tweet.Url.IsNotEmpty() Then Continue For
                End If

                ' UseItemStyleForSubItems makes ForeColor colour the whole row: orange while
                ' posting, red on an exception, green on success, maroon when no URL came back.
                item.UseItemStyleForSubItems = True
                item.EnsureVisible()

                item.SubItems(ITEM_STATUS).Text = "Posting..."
                item.ForeColor = Color.DarkOrange

                ' -----------------------------------------------------------------------------------
                Try
                    ' On an exception the Tag is cleared and the row stays checked, so the next
                    ' post retries it.
                    tweet = Twitter.Service.PostTweet(text)
                Catch ex As Exception
                    item.SubItems(ITEM_STATUS).Text = String.Format("Error: {0}", ex.Message)
                    item.ForeColor = Color.Red
                    item.Tag = Nothing
                    Continue For
                End Try
                ' -----------------------------------------------------------------------------------

                isPosted = (tweet IsNot Nothing AndAlso tweet.Url.IsNotEmpty())

                item.Tag = tweet
                item.SubItems(ITEM_STATUS).Text = If(isPosted, "Posted OK.", "Post failed.")
                item.ForeColor = If(isPosted, Color.ForestGreen, Color.Maroon)

                ' postedTweets grows only when archiving is on, so the reselect, display and save
                ' steps after the loop run only then. The row is unchecked so that later posts
                ' skip it.
                If isPosted AndAlso Startup.AppSettings.Ebooks.AddPostedTweetsToArchive Then
                    userFired = False
                    item.Checked = False
                    userFired = True

                    Dim t As TD.Types.Tweet

                    t = New Types.Tweet(tweet)
                    ' The index follows the current archive size; for example, with 500 archived
                    ' tweets the new one gets 501.
                    t.Index = Twitter.Archive.List.Count + 1

                    Twitter.Archive.ReconstructTweet(t)
                    Twitter.Archive.List.Add(t)
                    postedTweets += 1
                End If
            End If
        Next

        ' Selects the last row that is still checked, typically one that failed or was skipped.
        If postedTweets > 0 AndAlso lvwTweets.CheckedItems.Count > 0 Then lvwTweets.CheckedItems(lvwTweets.CheckedItems.Count - 1).Select(False, True)

        ' Called directly to refresh the detail box and link, because row Tags may have changed.
        lvwTweets_SelectedIndexChanged(lvwTweets, EventArgs.Empty)
        If postedTweets > 0 Then
            ' The archive is redisplayed and saved once after the loop rather than after each
            ' post.
            Twitter.Archive.Display()

            Executive.SaveArchive()
        End If
    End Sub

#End Region

    ' ===================================================================================================================

    Private Async Sub tbrMain_Generate_Click(sender As Object, e As EventArgs) Handles tbrMain_Generate.Click
        Dim text As List(Of String)
        Dim spacer As String

        If Twitter.Archive.List.IsEmpty() Then
            Messages.Ebooks.NoImportedTweets()
            Exit Sub
        End If

        ' Generation refuses to start while the generator is still NotReady.
        If Twitter.Ebooks.State = Twitter.Ebooks.States.NotReady Then
            [Startup].App.Message("Currently generating tweet information; try again in a few seconds...", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
            Exit Sub
        End If

        txtTweetDetails_Text.Clear()
        panelTweetDetails.Enabled = False
        tbrMain.Enabled = False
        Cursor = Cursors.WaitCursor

        ' ConfigureAwait(True) resumes on the UI thread, so the list can be updated after the
        ' await.
        text = Await Twitter.Ebooks.Generate(CInt(tbrMain_TweetsToGenerate.Value)).ConfigureAwait(True)

        ' userFired is cleared and redraw is suspended while the list is rebuilt.
        userFired = False
        lvwTweets.BeginUpdate()
        lvwTweets.Items.Clear()

        ' One zero per digit of the count; for example, 120 results give "000", so rows read
        ' "001".."120" and sort as text.
        spacer = "0".Repeat(text.Count.ToString(CultureInfo.CurrentCulture).Count)
        For i As Integer = 1 To text.Count
            Dim item As New ListViewItem(i.ToString(spacer, CultureInfo.CurrentCulture))
            ' Only the "&amp;" entity is turned back into "&".
            item.SubItems.Add(text(i - 1).Replace("&amp;", "&"))
            ' "-" marks a row that has not been posted; its Tag stays empty, so the view link
            ' stays disabled.
            item.SubItems.Add("-")

            lvwTweets.Items.Add(item)
        Next

        lvwTweets.EndUpdate()
        userFired = True

        ' Restores the cursor and toolbar. The detail panel re-enables on the next selection.
        Cursor = Cursors.Default
        tbrMain.Enabled = True
    End Sub

End Class

End Namespace
