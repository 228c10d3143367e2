' Shows the rate-limit status of the logged-in Twitter account as a grouped list view, one row per
' endpoint, with remaining calls, the limit and the reset time. Loading, the toolbar Refresh
' button, F5 and a double-click on the login prompt row all lead to RefreshRateLimitDisplay. That
' method fetches the limits on a background task, resumes on the UI thread and feeds each endpoint
' to AddOrUpdateLimit, which creates or updates the row and colours it. Column widths and order
' are restored on load and saved on closing through the shared column settings.
Option Strict On
Option Explicit On
Option Infer Off

Imports FW.ExtensionMethods
Imports Tweetinvi
Imports Tweetinvi.Core.Exceptions
Imports Tweetinvi.Models

Namespace Forms
Friend Class RateLimit

    ''' <summary>
    ''' Shown as the only row when not logged in; the double-click handler compares the selected
    ''' row's text with this same constant to decide whether to start a login.
    ''' </summary>
    Private Const LOGIN_FIRST As String = "Log in via Twitter menu -> Login first."

    ''' <summary>
    ''' The form is shown without taking focus only when the app's auto-open setting for the
    ''' "RateLimit" key says so.
    ''' </summary>
    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            Return Startup.App.Forms.ShouldAutoOpen("RateLimit")
        End Get
    End Property

#Region "Methods"
    Private Sub RateLimit_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        ' Registers the form with the application's form registry, using the option flags passed
        ' as a number cast to the registry's options enum.
        Startup.App.Forms.Register(Me, CType(65552, FW.AppFramework.AppForms.RegisterFormOptions))

        'Add our accessible names
        lvwRateLimits_Current.Name = "Current"
        lvwRateLimits_Limit.Name = "Limit"
        lvwRateLimits_Name.Name = "Name"
        lvwRateLimits_Reset.Name = "Reset"

        'Set the column width and ordering of the list
        Startup.App.Settings.System.Columns.Apply(Me.lvwRateLimits)

        ' Passing False fetches limits on open without prompting for login; when logged out the
        ' list stays empty until a refresh.
        If Twitter.Auth.IsLoggedIn = True Then
            RefreshRateLimitDisplay(False)
        End If
    End Sub

    Private Sub RateLimit_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        Common.Help.Show(Common.Help.OnlineDocumentation.FORMS.HELP_RATELIMIT)
    End Sub

    ''' <summary>
    ''' F1 and Help open the help page, F5 and BrowserRefresh go through the Refresh button so they
    ''' share its handler, Snapshot and F12 take a screenshot of the form, and Escape closes it.
    ''' </summary>
    Private Sub RateLimit_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode
            Case Keys.F1, Keys.Help
                Common.Help.Show(Common.Help.OnlineDocumentation.FORMS.HELP_RATELIMIT)
            Case Keys.F5, Keys.BrowserRefresh
                tbrMain_Refresh.PerformClick()
            Case Keys.Snapshot, Keys.F12
                Call Common.Gui.ScreenshotForm(Me)
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Pairs with the Apply call on load, so column layout changes survive between sessions.
    ''' </summary>
    Private Sub RateLimit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Remember the column widths and ordering
        Startup.App.Settings.System.Columns.Update(Me.lvwRateLimits)
    End Sub

#End Region 'complete

#Region "Events"
    ''' <summary>
    ''' Only the LOGIN_FIRST placeholder row reacts; after the main form's login menu runs, the list
    ''' is refreshed only if the login actually succeeded.
    ''' </summary>
    Private Sub lvwRateLimits_DoubleClick(sender As Object, e As EventArgs) Handles lvwRateLimits.DoubleClick
        If lvwRateLimits.SelectedItems.Count = 0 Then Exit Sub
        If lvwRateLimits.SelectedItems(0).Text = LOGIN_FIRST Then
            Common.Forms.Main.mnuTwitter_Login.PerformClick()
            If Twitter.Auth.IsLoggedIn() = True Then
                tbrMain_Refresh.PerformClick()
            End If
        End If
    End Sub

    Private Sub tbrMain_Refresh_Click(sender As Object, e As EventArgs) Handles tbrMain_Refresh.Click
        Call RefreshRateLimitDisplay()
    End Sub

#End Region

#Region "Proc"
    ''' <summary>
    ''' Can be called from any thread: off the UI thread it queues itself with BeginInvoke and
    ''' returns at once. Rows are matched by group header plus row text, so calling again with the
    ''' same group and name updates that row instead of adding a second one.
    ''' </summary>
    Public Sub AddOrUpdateLimit(group As String, name As String, ep As IEndpointRateLimit)
        If InvokeRequired Then
            BeginInvoke(Sub() AddOrUpdateLimit(group, name, ep))
        Else
            'little citation
            'http://dev.twitter.com/pages/rate-limiting
            Dim itm As ListViewItem
            'load current value or create new; names repeat across groups, so the row is looked up within its group
            itm = lvwRateLimits.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(i As ListViewItem) i.Group IsNot Nothing AndAlso i.Group.Header = group AndAlso i.Text = name)
            If itm Is Nothing Then
                ' Sub-items are added in the order Remaining, Limit, Reset, which is why the
                ' update branch writes indexes 1, 2 and 3; index 0 is the row text.
                itm = New ListViewItem(name) With {.Group = lvwRateLimits.GetOrCreateGroup(group), .UseItemStyleForSubItems = True}
                itm.SubItems.Add(ep.Remaining.ToString(Globalization.CultureInfo.CurrentCulture))
                itm.SubItems.Add(ep.Limit.ToString(Globalization.CultureInfo.CurrentCulture))
                itm.SubItems.Add(ep.ResetDateTime.ToLongTimeString())
                lvwRateLimits.Items.Add(itm)
            Else
                itm.SubItems(1).Text = ep.Remaining.ToString(Globalization.CultureInfo.CurrentCulture)
                itm.SubItems(2).Text = ep.Limit.ToString(Globalization.CultureInfo.CurrentCulture)
                itm.SubItems(3).Text = ep.ResetDateTime.ToLongTimeString()
            End If

            ' Integer division sets the thresholds. With Limit 180: 0 is Red, below 18 is Maroon,
            ' 46 to 178 is DarkGoldenrod, and 18 to 45 or 179 to 180 stay ForestGreen. With Limit
            ' 15: 4 to 13 is DarkGoldenrod, while 1 to 3 stay green because 15\10 is 1.
            Dim fc As Color = Color.ForestGreen
            If ep.Remaining = 0 Then
                fc = Color.Red 'over used
            ElseIf ep.Remaining < (ep.Limit \ 10) Then
                fc = Color.Maroon 'almost used up
            ElseIf ep.Remaining > (ep.Limit \ 4) AndAlso ep.Remaining < (ep.Limit - 1) Then
                fc = Color.DarkGoldenrod 'in use
            End If
            itm.ForeColor = fc
        End If
    End Sub

    'This was re-written to provide the new TI system for getting rate limits (see below)
    Public Async Sub RefreshRateLimitDisplay(Optional showLoginPrompt As Boolean = True)
        ' The login dialog is shown only when the caller asks for it; the refreshing indicator is
        ' made visible first so it is already up if the user logs in.
        If Twitter.Auth.IsLoggedIn = False AndAlso showLoginPrompt Then
            graRefreshing.Visible = True 'this is not shown to the user unless we show them the login screen
            Common.Forms.ShowLoginToTwitter(True)
        End If

        ' Every exit path below calls EndUpdate, including the branch that runs after the await,
        ' so the list stays suspended while the request is running.
        lvwRateLimits.BeginUpdate()
        ' Login state is checked again because the prompt above may have been skipped or
        ' cancelled.
        If Twitter.Auth.IsLoggedIn = False Then
            lvwRateLimits.Items.Clear()
            lvwRateLimits.Items.Add(LOGIN_FIRST)
            lvwRateLimits.EndUpdate()
            graRefreshing.Visible = False
            Exit Sub
        End If

        If graRefreshing.Visible = False Then graRefreshing.Visible = True

        ' A single row is what the logged-out and error branches leave behind, so it is removed
        ' before grouped rows are added. Longer lists are kept so AddOrUpdateLimit updates their
        ' rows in place.
        If lvwRateLimits.Items.Count = 1 Then
            lvwRateLimits.Items.Clear()
        End If

        'This data is taken from the TweetInvi project.
        'and is loaded asyncronously (it opens new threads)
        Dim resp As ICredentialsRateLimits = Nothing
        Dim msg As String = Nothing

        ' The request runs on a pool thread and any exception is swallowed, leaving resp as
        ' Nothing. ConfigureAwait(True) brings execution back to the UI thread, so the list can be
        ' touched directly afterwards. Because the method is Async Sub, callers such as the Load
        ' handler carry on as soon as this await starts.
        Await Task.Run(Sub()
                           Try
                               resp = Tweetinvi.RateLimit.GetCurrentCredentialsRateLimits(False) 'not cached
                               Twitter.Service.GetLastErrorInfo() 'we do this to capture the error code
                           Catch ex As Exception
                           End Try
                       End Sub).ConfigureAwait(True)

        ' On failure the list is cleared, and the row shows the message of the first Twitter
        ' exception info from the last recorded exception if it has text, otherwise a generic
        ' error.
        If resp Is Nothing Then
            lvwRateLimits.Items.Clear()
            If ExceptionHandler.GetLastException IsNot Nothing Then
                If ExceptionHandler.GetLastException.TwitterExceptionInfos.Any() Then
                    Dim tei As ITwitterExceptionInfo = ExceptionHandler.GetLastException.TwitterExceptionInfos(0)
                    If tei IsNot Nothing Then
                        If tei.Message.IsNotEmpty() Then
                            msg = tei.Message
                        End If
                    End If
                End If
            End If
            lvwRateLimits.Items.Add(If(msg.IsNotEmpty, msg, "Error getting limits."))
            lvwRateLimits.EndUpdate()
            graRefreshing.Visible = False
        Else
            ' New rows appear in call order within their groups. Because these calls come from the
            ' UI thread, AddOrUpdateLimit updates the list directly instead of queuing. Repeated
            ' group and name pairs only rewrite the row created by the earlier call.
            AddOrUpdateLimit("Account", "Login Verification Enrolment", resp.AccountLoginVerificationEnrollmentLimit)
            AddOrUpdateLimit("Account", "Update Profile", resp.AccountUpdateProfileLimit)
            AddOrUpdateLimit("Account", "Account Settings", resp.AccountSettingsLimit)
            AddOrUpdateLimit("Account", "Account Verify Credentials", resp.AccountVerifyCredentialsLimit)
            AddOrUpdateLimit("Application", "Twitter Delitter Rate Limit Status", resp.ApplicationRateLimitStatusLimit)
            AddOrUpdateLimit("Application", "Device Token", resp.DeviceTokenLimit)
            AddOrUpdateLimit("Blocks", "IDs", resp.BlocksIdsLimit)
            AddOrUpdateLimit("Blocks", "List", resp.BlocksListLimit)
            AddOrUpdateLimit("Business Experience", "Keyword", resp.BusinessExperienceKeywordLimit)
            AddOrUpdateLimit("Collections", "Entries", resp.CollectionsEntriesLimit)
            AddOrUpdateLimit("Collections", "List", resp.CollectionsListLimit)
            AddOrUpdateLimit("Collections", "Show", resp.CollectionsShowLimit)
            AddOrUpdateLimit("Contacts", "Address Book", resp.ContactsAddressBookLimit)
            AddOrUpdateLimit("Contacts", "Delete Status", resp.ContactsDeleteStatusLimit)
            AddOrUpdateLimit("Contacts", "Updated By", resp.ContactsUpdatedByLimit)
            AddOrUpdateLimit("Contacts", "Users & Uploaded By", resp.ContactsUsersAndUploadedByLimit)
            AddOrUpdateLimit("Contacts", "Users", resp.ContactsUsersLimit)
            AddOrUpdateLimit("Direct Message", "List", resp.DirectMessagesListLimit)
            AddOrUpdateLimit("Direct Message", "Show", resp.DirectMessagesShowLimit)
            AddOrUpdateLimit("Favourites", "List", resp.FavoritesListLimit)
            AddOrUpdateLimit("Feedback", "Events", resp.FeedbackEventsLimit)
            AddOrUpdateLimit("Feedback", "Show", resp.FeedbackShowLimit)
            AddOrUpdateLimit("Followers", "IDs", resp.FollowersIdsLimit)
            AddOrUpdateLimit("Followers", "List", resp.FollowersListLimit)
            AddOrUpdateLimit("Friend", "Following IDs", resp.FriendsFollowingIdsLimit)
            AddOrUpdateLimit("Friend", "Following List", resp.FriendsFollowingListLimit)
            AddOrUpdateLimit("Friend", "IDs", resp.FriendsIdsLimit)
            AddOrUpdateLimit("Friend", "List", resp.FriendsListLimit)
            AddOrUpdateLimit("Friendships", "Incoming", resp.FriendshipsIncomingLimit)
            AddOrUpdateLimit("Friendships", "List", resp.FriendshipsListLimit)
            AddOrUpdateLimit("Friendships", "Lookup", resp.FriendshipsLookupLimit)
            AddOrUpdateLimit("Friendships", "Retweet IDs", resp.FriendshipsNoRetweetsIdsLimit)
            AddOrUpdateLimit("Friendships", "Outgoing", resp.FriendshipsOutgoingLimit)
            AddOrUpdateLimit("Friendships", "Show", resp.FriendshipsShowLimit)
            AddOrUpdateLimit("Followers", "IDs", resp.FollowersIdsLimit)
            AddOrUpdateLimit("Followers", "List", resp.FollowersListLimit)
            AddOrUpdateLimit("Friends", "Following IDs", resp.FriendsFollowingIdsLimit)
            AddOrUpdateLimit("Friends", "Following List", resp.FriendsFollowingListLimit)
            AddOrUpdateLimit("Friends", "IDs", resp.FriendsIdsLimit)
            AddOrUpdateLimit("Friends", "List", resp.FriendsListLimit)
            AddOrUpdateLimit("Geo", "Get Place From ID", resp.GeoGetPlaceFromIdLimit)
            AddOrUpdateLimit("Geo", "Reverse Geo Code", resp.GeoReverseGeoCodeLimit)
            AddOrUpdateLimit("Geo", "Search", resp.GeoSearchLimit)
            AddOrUpdateLimit("Geo", "Similar Places", resp.GeoSimilarPlacesLimit)
            AddOrUpdateLimit("Help", "Configuration", resp.HelpConfigurationLimit)
            AddOrUpdateLimit("Help", "Languages", resp.HelpLanguagesLimit)
            AddOrUpdateLimit("Help", "Privacy", resp.HelpPrivacyLimit)
            AddOrUpdateLimit("Help", "Settings", resp.HelpSettingsLimit)
            AddOrUpdateLimit("Help", "ToS", resp.HelpTosLimit)
            AddOrUpdateLimit("List", "List", resp.ListsListLimit)
            AddOrUpdateLimit("List", "Memberships", resp.ListsMembershipsLimit)
            AddOrUpdateLimit("List", "Members", resp.ListsMembersLimit)
            AddOrUpdateLimit("List", "Members Show", resp.ListsMembersShowLimit)
            AddOrUpdateLimit("List", "Ownerships", resp.ListsOwnershipsLimit)
            AddOrUpdateLimit("List", "Show", resp.ListsShowLimit)
            AddOrUpdateLimit("List", "Statuses", resp.ListsStatusesLimit)
            AddOrUpdateLimit("List", "Subscribers", resp.ListsSubscribersLimit)
            AddOrUpdateLimit("List", "Subscribers Show", resp.ListsSubscribersShowLimit)
            AddOrUpdateLimit("List", "Subscriptions", resp.ListsSubscriptionsLimit)
            AddOrUpdateLimit("Media", "Upload", resp.MediaUploadLimit)
            AddOrUpdateLimit("Moments", "Permissions", resp.MomentsPermissions)
            AddOrUpdateLimit("Mutes", "User IDs", resp.MutesUserIds)
            AddOrUpdateLimit("Mutes", "User List", resp.MutesUserList)
            AddOrUpdateLimit("Saved Searches", "Destroy", resp.SavedSearchDestroyLimit)
            AddOrUpdateLimit("Saved Searches", "List", resp.SavedSearchesListLimit)
            AddOrUpdateLimit("Saved Searches", "Show ID", resp.SavedSearchesShowIdLimit)
            AddOrUpdateLimit("Search", "Tweets", resp.SearchTweetsLimit)
            AddOrUpdateLimit("Statues", "Friends", resp.StatusesFriendsLimit)
            AddOrUpdateLimit("Statues", "Home Timeline", resp.StatusesHomeTimelineLimit)
            AddOrUpdateLimit("Statues", "Lookup", resp.StatusesLookupLimit)
            AddOrUpdateLimit("Statues", "Mentions Timeline", resp.StatusesMentionsTimelineLimit)
            AddOrUpdateLimit("Statues", "Oembed", resp.StatusesOembedLimit)
            AddOrUpdateLimit("Statues", "Retweeters IDs", resp.StatusesRetweetersIdsLimit)
            AddOrUpdateLimit("Statues", "Retweets ID", resp.StatusesRetweetsIdLimit)
            AddOrUpdateLimit("Statues", "Retweets of Me", resp.StatusesRetweetsOfMeLimit)
            AddOrUpdateLimit("Statues", "Show ID", resp.StatusesShowIdLimit)
            AddOrUpdateLimit("Statues", "User Timeline", resp.StatusesUserTimelineLimit)
            AddOrUpdateLimit("Trends", "Available", resp.TrendsAvailableLimit)
            AddOrUpdateLimit("Trends", "Closest", resp.TrendsClosestLimit)
            AddOrUpdateLimit("Trends", "Place", resp.TrendsPlaceLimit)
            AddOrUpdateLimit("Tweet Prompts", "Report Interaction", resp.TweetPromptsReportInteractionLimit)
            AddOrUpdateLimit("Tweet Prompts", "Prompts Show", resp.TweetPromptsShowLimit)
            AddOrUpdateLimit("Users", "Derived Info", resp.UsersDerivedInfoLimit)
            AddOrUpdateLimit("Users", "Lookup", resp.UsersLookupLimit)
            AddOrUpdateLimit("Users", "Profile Banner", resp.UsersProfileBannerLimit)
            AddOrUpdateLimit("Users", "Report Spam", resp.UsersReportSpamLimit)
            AddOrUpdateLimit("Users", "Search", resp.UsersSearchLimit)
            AddOrUpdateLimit("Users", "Show ID", resp.UsersShowIdLimit)
            AddOrUpdateLimit("Users", "Suggestions", resp.UsersSuggestionsLimit)
            AddOrUpdateLimit("Users", "Suggestions Slug", resp.UsersSuggestionsSlugLimit)
            AddOrUpdateLimit("Users", "Suggestions Slug Members", resp.UsersSuggestionsSlugMembersLimit)
            lvwRateLimits.EndUpdate()
            ' Group state is set after EndUpdate, once every group that will be shown exists.
            lvwRateLimits.SetGroupState(FW.Win32.Constants.ListViewGroupState.LVGS_COLLAPSIBLE)
            graRefreshing.Visible = False
        End If
    End Sub
#End Region

End Class
End Namespace
