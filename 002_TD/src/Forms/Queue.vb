Namespace Forms
Public Class Queue

#Region "Declarations"

    Private userFired As Boolean

#End Region

#Region "Form-Level Methods"

    Private Sub Queue_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        ' Register this form
        Startup.App.Forms.Register(Me, FW.AppFramework.AppForms.RegisterFormOptions.ApplyTheme Or FW.AppFramework.AppForms.RegisterFormOptions.RememberPosition)

        ' Set properties
        tbrTweets.RenderMode = ToolStripRenderMode.Professional

        ' Style panel
        graNoItems.Borders.Add(FW.Forms.Controls.FlexiPanel.BorderStyleFlag.All, FW.Forms.Common.Structures.Sides.All, FW.MetroBackend.ActiveTheme.Colors.AccentDark)
        ' The brush is sized from the panel once, at load. The panel has no anchors, so it stays
        ' 325x81 and the gradient still fits it.
        graNoItems.BackgroundBrush = New System.Drawing.Drawing2D.LinearGradientBrush(graNoItems.DisplayRectangle, FW.MetroBackend.ActiveTheme.Colors.AccentLightest, Color.White, Drawing2D.LinearGradientMode.Vertical)
        graNoItems.BackgroundMode = FW.Forms.Controls.FlexiPanel.BackgroundModeFlag.AlternateBrush
        labNoItemsHeader.ForeColor = FW.MetroBackend.ActiveTheme.Colors.AccentDark
        labNoItemsBody.ForeColor = FW.MetroBackend.ActiveTheme.Colors.Accent

        ' Fire up list to sort by #
        With lvwTweets
            ' The list is sorted by index, highest first.
            .PrimarySortColumn = lvwTweets_Index
            .PrimarySortOrder = SortOrder.Descending
        End With

        ' Make the Queue reachable from plugins
        Plugin.Handler._host.Forms._queue = Me

        ' Add any items we may have previously queued
        Twitter.Queue.Display()

        ' Flag to allow events to be captured or otherwise
        userFired = True

    End Sub

    Private Sub Queue_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp

        ' KeyPreview is set, so these keys reach the form even while the list has focus.
        Select Case e.KeyCode

            Case Keys.Help, Keys.F1
                Common.Help.Show(Common.Help.OnlineDocumentation.FORMS.HELP_QUEUE)

            Case Keys.PrintScreen, Keys.F12
                Common.Gui.ScreenshotForm(Me)

            Case Keys.Escape
                e.Handled = True
                e.SuppressKeyPress = True
                ' Closing still passes through FormClosing, which may cancel it while a deletion
                ' runs.
                Me.Close()

        End Select

    End Sub

    Private Sub Queue_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

        Common.Help.Show(Common.Help.OnlineDocumentation.FORMS.HELP_QUEUE)

    End Sub

    Private Sub Queue_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        ' Check whether we're allowed to close down without stopping the deletion process when it's running
        If Startup.AppSettings.Advanced.AllowClosureOfQueueDuringDeletion = False Then

            ' If the service is busy, force the user to cancel the closure
            If Twitter.Service.IsProcessingQueue = True Then
                ' While a deletion runs, closing is refused unless the advanced setting allows it.
                ' Exiting here keeps both form references set, because the form stays open.
                e.Cancel = True
                Exit Sub
            End If

        End If

        ' Release the form
        Common.Forms._queue = Nothing

        ' Remove references to the form
        Plugin.Handler._host.Forms._queue = Nothing

    End Sub

#End Region

#Region "ObjectListView Methods"

    Private Sub lvwTweets_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvwTweets.SelectedIndexChanged

        UpdateControlStates()

    End Sub

    Private Sub lvwTweets_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvwTweets.DoubleClick

        ' Ensure there is a selection
        If lvwTweets.SelectedItems.Count = 0 Then Exit Sub

        ' Get the queued Tweet
        Dim qt As Types.QueuedTweet = CType(lvwTweets.SelectedObjects(0), Types.QueuedTweet)
        ' This guards against the first selected object not being a QueuedTweet instance.
        If qt Is Nothing Then Exit Sub

        ' View current action
        Select Case Startup.AppSettings.Queue.DoubleClickAction

            ' These actions are accepted as settings but do nothing in this list.
            Case Types.SettingsClasses.Tweets.TweetAction.ToggleCheckbox, Types.SettingsClasses.Tweets.TweetAction.ViewTweetDetails
                ' Do nothing

            Case Types.SettingsClasses.Tweets.TweetAction.RestoreTweet
                ' Restore and purge go through the toolbar buttons, so the batch handling lives in
                ' one place. Those buttons are enabled whenever there is a selection.
                tbrTweets_RestoreSelected.PerformClick()

            Case Types.SettingsClasses.Tweets.TweetAction.PurgeTweet
                tbrTweets_PurgeSelected.PerformClick()

            Case Types.SettingsClasses.Tweets.TweetAction.ViewOnTwitter
                Twitter.Archive.ViewOnTwitter(qt)

        End Select

    End Sub

    ''' <summary>
    ''' The checkbox is bound to MarkedForDeletion. Every tick or untick saves the archive and queue
    ''' straight away.
    ''' </summary>
    Private Sub lvwTweets_ItemChecked(ByVal sender As Object, ByVal e As ItemCheckedEventArgs) Handles lvwTweets.ItemChecked

        ' Enable/disable server-level deletion
        tbrTweets_DeleteFromServer.Enabled = (lvwTweets.CheckedItems.Count > 0)

        ' Update settings file to reflect changes
        Call Executive.SaveArchiveAndQueue()

    End Sub

    ''' <summary>
    ''' The empty-queue panel follows the item count. The control states are recomputed on every
    ''' change, including when the list becomes empty.
    ''' </summary>
    Private Sub lvwTweets_ItemsChanged(ByVal sender As Object, ByVal e As BrightIdeasSoftware.ItemsChangedEventArgs) Handles lvwTweets.ItemsChanged

        ' Show the empty queue artwork?
        If lvwTweets.Items.Count = 0 Then
            ' Show empty list artwork and disable UI controls
            If graNoItems.Visible = False Then
                graNoItems.Visible = True
            End If
        Else
            If graNoItems.Visible = True Then
                graNoItems.Visible = False
            End If
        End If

        ' Update UI states
        UpdateControlStates()

    End Sub

#End Region

#Region "Toolbar Methods"

    Private Sub tbrTweets_RestoreSelected_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrTweets_RestoreSelected.Click

        ' Restore the Tweet from the queue, resetting its status in the process
        ' -------------------------------------------------------------------------

        ' Suspend ObjectListView UI updates
        lvwTweets.BeginUpdate()

        ' Create a copied list of Tweets marked for restoration
        Dim tweetsMarkedForRestore As List(Of Types.QueuedTweet) = New List(Of Types.QueuedTweet)
        ' The selection is copied first. Restoring removes items from this list, so enumerating
        ' the live selection would change under the loop.
        For Each qt As Types.QueuedTweet In lvwTweets.SelectedObjects
            tweetsMarkedForRestore.Add(qt)
        Next

        ' Flag that we iterating and updating in batches
        Twitter.Queue.IsBatched = True

        ' Restore all marked Tweets
        Dim batch As New List(Of Types.QueuedTweet)(tweetsMarkedForRestore.Count)
        For Each qt As Types.QueuedTweet In tweetsMarkedForRestore
            batch.Add(qt)
            Twitter.Queue.Restore(qt, False)
        Next

        ' Flag that batch updating has finished
        Twitter.Queue.IsBatched = False

        ' Update controls
        Common.Forms.Main.lvwTweets.RefreshObjects(batch.Select(Function(qt) qt.Tweet).ToList())
        ' EndUpdate comes after every restore, so the list redraws once for the whole batch.
        lvwTweets.EndUpdate()
        Common.Gui.UpdateQueueSize()
        Call Executive.SaveArchiveAndQueue()

    End Sub

    ''' <summary>
    ''' This passes True, whereas the per-item restore passes False and refreshes and saves by
    ''' itself.
    ''' </summary>
    Private Sub tbrTweets_RestoreAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrTweets_RestoreAll.Click

        ' Restore all Tweets from the queue, resetting their statuses in the process
        ' -------------------------------------------------------------------------

        ' Restore all queued Tweets
        Twitter.Queue.RestoreAll(True)

        ' Update controls
        Common.Gui.UpdateQueueSize()

    End Sub

    Private Sub tbrTweets_PurgeSelected_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrTweets_PurgeSelected.Click

        ' Purge the Tweet from the queue and archive, but not from the server
        ' -------------------------------------------------------------------------

        ' Suspend ObjectListView UI updates
        lvwTweets.BeginUpdate()

        ' Create a copied list of Tweets marked for purging
        ' Excute the deletion of each item
        Dim tweetsMarkedForPurge As List(Of Types.QueuedTweet) = New List(Of Types.QueuedTweet)
        ' The selection is copied for the same reason as in restore: purging removes items from
        ' this list while the loop runs.
        For Each qt As Types.QueuedTweet In lvwTweets.SelectedObjects
            tweetsMarkedForPurge.Add(qt)
        Next
        For Each qt As Types.QueuedTweet In tweetsMarkedForPurge
            ' Purge the queued Tweet. This removes it from both the list and archive
            Twitter.Queue.Purge(qt, False, False)
        Next

        ' Update controls
        lvwTweets.EndUpdate()
        Common.Gui.UpdateQueueSize()
        Call Executive.SaveArchiveAndQueue()

    End Sub

    Private Sub tbrTweets_Pause_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrTweets_Pause.Click

        If Twitter.Service.IsProcessingQueue = True Then
            ' The toggle applies only while the queue is being processed. At other times the click
            ' has no effect.
            Twitter.Service.IsPaused = Not Twitter.Service.IsPaused
        End If

    End Sub

    Private Sub tbrTweets_DeleteFromServer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrTweets_DeleteFromServer.Click

        ' Permit editions?
        If Common.Features.DeleteTweets = False Then
            ' Show upgrade message
            Common.Messages.Feat.CannotDeleteTweetsInThisEdition()
            Exit Sub
        End If

        ' Stop execution?
        If Twitter.Service.IsProcessingQueue = True Then
            ' The edition check runs first, so without the feature even a running deletion is not
            ' stopped from here.
            Twitter.Service.StopDeletion()
            Exit Sub
        End If

        ' Start deleting the checkmarked tweets
        Twitter.Service.PreDeleteTweetsFromServer()

    End Sub

#End Region

#Region "Context-Busy Method"

    ''' <summary>
    ''' The panel and its labels share this menu, so it can open over an empty list. With no
    ''' selection, every item stays disabled.
    ''' </summary>
    Private Sub ctxTweets_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxTweets.Opening

        ' Update Twitter-related commands
        Dim hasSelection As Boolean = lvwTweets.SelectedIndices.Count > 0
        ctxTweets_PurgeSelected.Enabled = hasSelection
        ctxTweets_RestoreSelected.Enabled = hasSelection
        ctxTweets_ViewOnTwitterSite.Enabled = hasSelection

    End Sub

    Private Sub ctxTweets_RestoreSelected_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctxTweets_RestoreSelected.Click

        tbrTweets_RestoreSelected.PerformClick()

    End Sub

    Private Sub ctxTweets_PurgeSelected_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctxTweets_PurgeSelected.Click

        tbrTweets_PurgeSelected.PerformClick()

    End Sub

    Private Sub ctxTweets_ViewOnTwitterSite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctxTweets_ViewOnTwitterSite.Click

        ' Ensure there is a selection
        If lvwTweets.SelectedObjects.Count = 0 Then Exit Sub

        ' Get the queued Tweet
        Dim qt As Types.QueuedTweet = CType(lvwTweets.SelectedObjects(0), Types.QueuedTweet)

        ' Open the source page
        If qt Is Nothing = False Then Twitter.Archive.ViewOnTwitter(qt)

    End Sub

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' This keeps the row in step when a queued Tweet changes outside this form.
    ''' </summary>
    Friend Sub RefreshObject(ByVal queuedTweet As Types.QueuedTweet)

        ' Update the ObjectListView with the passed object
        lvwTweets.RefreshObject(queuedTweet)

    End Sub

    ''' <summary>
    ''' This drops the row without touching the queue itself. ItemsChanged then updates the empty
    ''' panel and the buttons.
    ''' </summary>
    Friend Sub RemoveObject(ByVal queuedTweet As Types.QueuedTweet)

        ' Remove the object from the ObjectListView
        lvwTweets.RemoveObject(queuedTweet)

    End Sub

#End Region

#Region "Private Methods"

    Private Sub UpdateControlStates()

        ' Update UI state
        Dim hasSelection As Boolean = lvwTweets.SelectedObjects.Count > 0
        Dim hasItems As Boolean = lvwTweets.Items.Count > 0

        ' Update toolbar
        tbrTweets_RestoreSelected.Enabled = hasSelection
        tbrTweets_RestoreAll.Enabled = hasItems
        tbrTweets_PurgeSelected.Enabled = hasSelection
        ' Server deletion follows the checked items, not the selection, so it can be enabled with
        ' nothing selected.
        tbrTweets_DeleteFromServer.Enabled = (lvwTweets.CheckedItems.Count > 0)

    End Sub

#End Region

End Class
End Namespace
