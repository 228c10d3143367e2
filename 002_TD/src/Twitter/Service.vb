' Deletes queued tweets from the live Twitter feed on a background task and keeps a filtered
' Twitter stream that mirrors the logged-in user's new and deleted tweets into the local archive.
' PreDeleteTweetsFromServer checks the queue and login state and creates two ManualResetEvents. It
' then runs DeleteTweetsFromServer off the UI thread, and that loop waits on pauseEvent and checks
' stopEvent before each tweet; IsPaused and StopDeletion drive those events from the UI.
' StartStream and doStartStream create or restart the shared filteredStream, whose handlers pass
' each received or deleted tweet to the UI thread before changing the archive and lists.
Imports FW.ExtensionMethods
Imports TD.Common

Namespace Twitter

    <System.Xml.Serialization.XmlType(TypeName:="TD.Twitter.Service")> _
    Friend Class Service
#Region "Fields"

        ''' <summary>
        ''' Set for the whole run of DeleteTweetsFromServer; PreDeleteTweetsFromServer returns at
        ''' once while it is True, so two deletion runs never overlap.
        ''' </summary>
        Friend Shared Property IsProcessingQueue As Boolean
        ''' <summary>
        ''' Declared WithEvents so the Handles clauses below attach to whatever instance is assigned
        ''' here; doStartStream creates it once and later starts reuse it.
        ''' </summary>
        Private Shared WithEvents filteredStream As Tweetinvi.Streaming.IFilteredStream
        Private Shared userStreamThread As Threading.Thread
        ''' <summary>
        ''' Set means deletion may proceed and reset means paused, because the loop blocks on
        ''' WaitOne until it is set. It is created in PreDeleteTweetsFromServer, so code that runs
        ''' earlier must allow for Nothing.
        ''' </summary>
        Private Shared pauseEvent As Threading.ManualResetEvent
        ''' <summary>
        ''' Inverted sense: set means keep going and reset means a stop was asked for; the loop
        ''' tests it with WaitOne(0) and ends when that returns False.
        ''' </summary>
        Private Shared stopEvent As Threading.ManualResetEvent
        Private Shared _isPaused As Boolean
#End Region

#Region "Properties"

        ''' <summary>
        ''' Keeps the flag, pauseEvent and the Queue window's Pause/Resume button in step; setting
        ''' True resets the event so the deletion loop blocks before its next tweet.
        ''' </summary>
        Friend Shared Property IsPaused As Boolean
            Get
                Return _isPaused
            End Get
            Set(value As Boolean)
                _isPaused = value
                If (value = True) Then
                    If pauseEvent IsNot Nothing Then pauseEvent.Reset()
                Else
                    If pauseEvent IsNot Nothing Then pauseEvent.Set()
                End If
                If Common.Forms.Main.IsAvailable Then
                    Common.Forms.Queue.tbrTweets_Pause.Text = If(_isPaused, "Resume", "Pause")
                    Common.Forms.Queue.tbrTweets_Pause.Image = If(_isPaused, My.Resources.media_play_green, My.Resources.media_pause)
                End If
            End Set
        End Property
        ''' <summary>
        ''' False until doStartStream has created a stream, and also while the stream is paused or
        ''' stopped.
        ''' </summary>
        Public Shared ReadOnly Property IsStreamingTweets As Boolean
            Get
                If filteredStream Is Nothing Then Return False
                Return (filteredStream.StreamState = Tweetinvi.Models.StreamState.Running)
            End Get
        End Property
#End Region

#Region "Methods"

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
        <System.Xml.Serialization.XmlType(TypeName:="TD.Twitter.Service.StreamState")>
        Public Enum StreamState
            Active
            Inactive
        End Enum

        ''' <summary>
        ''' An existing stream is reused rather than replaced. A monitor thread is created while no
        ''' stream exists or the stream has stopped. As a background thread it does not keep the process alive.
        ''' </summary>
        Friend Shared Sub StartStream()
            If filteredStream IsNot Nothing Then
                Try
                    If filteredStream.StreamState = Tweetinvi.Models.StreamState.Stop Then
                        userStreamThread = New Threading.Thread(AddressOf doStartStream) With {.Name = "Twitter Monitor", .IsBackground = True, .Priority = Threading.ThreadPriority.Lowest}
                        userStreamThread.Start()
                    ElseIf filteredStream.StreamState <> Tweetinvi.Models.StreamState.Running Then
                        filteredStream.ResumeStream()
                    End If
                Catch ex As Exception
                    Gui.Status($"Error starting Twitter monitor: {ex.Message}", Gui.StatusSeverity.Error)
                End Try
            Else
                userStreamThread = New Threading.Thread(AddressOf doStartStream) With {.Name = "Twitter Monitor", .IsBackground = True, .Priority = Threading.ThreadPriority.Lowest}
                userStreamThread.Start()
            End If
        End Sub

        ''' <summary>
        ''' Acts only on a stream that exists and is not already stopped; any exception from
        ''' StopStream is swallowed so callers never see it.
        ''' </summary>
        Friend Shared Sub StopStream()
            If filteredStream IsNot Nothing AndAlso filteredStream.StreamState <> Tweetinvi.Models.StreamState.Stop Then
                Try
                    filteredStream.StopStream()
                Catch ex As ObjectDisposedException

                Catch ex As Exception

                End Try
            End If
        End Sub

        ''' <summary>
        ''' Started and Resumed both map to Monitoring; Paused maps to Paused.
        ''' </summary>
        Private Shared Sub userStream_StreamStarted(sender As Object, e As EventArgs) Handles filteredStream.StreamStarted
            Gui.UpdateLiveMonitorState(Gui.LiveMonitoring.Monitoring)
        End Sub
        Private Shared Sub userStream_StreamPaused(sender As Object, e As EventArgs) Handles filteredStream.StreamPaused
            Gui.UpdateLiveMonitorState(Gui.LiveMonitoring.Paused)
        End Sub
        Private Shared Sub userStream_StreamResumed(sender As Object, e As EventArgs) Handles filteredStream.StreamResumed
            Gui.UpdateLiveMonitorState(Gui.LiveMonitoring.Monitoring)
        End Sub
        ''' <summary>
        ''' A stop that carries an exception shows it as an error and sets the Error state; a stop
        ''' without one is reported as normal and sets NotMonitoring.
        ''' </summary>
        Private Shared Sub userStream_StreamStopped(sender As Object, e As Tweetinvi.Events.StreamExceptionEventArgs) Handles filteredStream.StreamStopped
            If TypeOf e.Exception Is Net.WebException Then
                Gui.Status($"Error during tweet streaming: {e.Exception.Message}", Gui.StatusSeverity.Error)
                Gui.UpdateLiveMonitorState(Gui.LiveMonitoring.Error)
            ElseIf e.Exception IsNot Nothing Then
                Gui.Status($"Error during tweet streaming: {e.Exception.Message}", Gui.StatusSeverity.Error)
                Gui.UpdateLiveMonitorState(Gui.LiveMonitoring.Error)
            Else
                Gui.Status($"Tweet streaming has stopped.", Gui.StatusSeverity.Information)
                Gui.UpdateLiveMonitorState(Gui.LiveMonitoring.NotMonitoring)
            End If
        End Sub
        Private Shared Sub filteredStream_MatchingTweetReceived(sender As Object, e As Tweetinvi.Events.MatchedTweetReceivedEventArgs) Handles filteredStream.MatchingTweetReceived
            ' The stream raises its events on its own thread; the archive and its list are changed on the UI thread.
            If Common.Forms.Main.InvokeRequired Then Common.Forms.Main.Invoke(Sub() filteredStream_MatchingTweetReceived(sender, e)) : Exit Sub
            ' Null tweets and tweets whose IdStr is already archived are dropped, so the same
            ' tweet delivered twice is stored once.
            If e.Tweet Is Nothing OrElse Archive.GetTweetBySafeId(e.Tweet.IdStr) IsNot Nothing Then Exit Sub
            Dim tweet = New Types.Tweet(e.Tweet)
            If tweet Is Nothing Then Exit Sub
            ' Count is read before the Add, so the new tweet gets the next free position: with 250
            ' tweets archived it gets Index 250.
            tweet.Index = Archive.List.Count
            Archive.ReconstructTweet(tweet)

            ' Order matters: add, redraw the list, reapply the current filter to it, then save so
            ' the new tweet persists.
            Archive.List.Add(tweet)
            Archive.Display()
            Filtering.ApplyFiltering()
            Executive.SaveArchive()
        End Sub
        Private Shared Sub filteredStream_TweetDeleted(sender As Object, e As Tweetinvi.Events.TweetDeletedEventArgs) Handles filteredStream.TweetDeleted
            If Common.Forms.Main.InvokeRequired Then Common.Forms.Main.Invoke(Sub() filteredStream_TweetDeleted(sender, e)) : Exit Sub
            ' Ids of zero or below cannot match an archived tweet, so they are only logged.
            If e.TweetId <= 0 Then
                App.Logging.Add($"A tweet was deleted from Twitter.com but it had the id of #{e.TweetId.ToString(Globalization.CultureInfo.CurrentCulture)}; ignoring.", FW.AppFramework.Logging.LogLevel.Information, Nothing)
                Exit Sub
            End If
            Dim tweet As Types.Tweet = Archive.GetTweetById(e.TweetId)
            If tweet Is Nothing Then
                Gui.Status($"A tweet (#{e.TweetId.ToString(Globalization.CultureInfo.CurrentCulture)}) was deleted from the live Twitter feed but it wasn't present within the above tweets list.", Gui.StatusSeverity.Information)
                Exit Sub
            End If
            Dim queuedTweet As Types.QueuedTweet = Queue.GetQueuedTweetByTweet(tweet)

            ' The status message reports whether RemoveTweet succeeded, and the queue size is
            ' refreshed only after a successful removal.
            If Archive.List.Contains(tweet) Then
                If Archive.RemoveTweet(tweet, False) Then
                    Gui.Status($"Tweet #{e.TweetId.ToString(Globalization.CultureInfo.CurrentCulture)} was deleted from Twitter.com and has consequently been removed from Twitter Delitter.", Gui.StatusSeverity.Information)
                    Gui.UpdateQueueSize()
                Else
                    Gui.Status($"Tweet #{e.TweetId.ToString(Globalization.CultureInfo.CurrentCulture)} was deleted from Twitter.com but wasn't found within Twitter Delitter.", Gui.StatusSeverity.Information)
                End If
            Else
                Gui.Status($"Tweet #{e.TweetId.ToString(Globalization.CultureInfo.CurrentCulture)} was deleted from Twitter.com but wasn't found within Twitter Delitter.", Gui.StatusSeverity.Information)
            End If
        End Sub
        ''' <summary>
        ''' Runs on a background task started by PreDeleteTweetsFromServer and returns the number of
        ''' tweets deleted from the server. The first loop only sends requests and collects results.
        ''' Successful and purged entries are taken out of the lists afterwards, because removing
        ''' them inside the index-based loop would shift later items.
        ''' </summary>
        Private Shared Function DeleteTweetsFromServer() As Integer
            IsProcessingQueue = True
            Dim toBeDeleted As New List(Of Types.QueuedTweet)
            Dim deleted As Integer
            ' Captured before any removal, so the closing message reports against the queue size
            ' at the start of the run.
            Dim remaining As Integer = Queue.List.Count
            Dim toBePurged As New List(Of Types.QueuedTweet)
            Dim unauthorisedTDCredentials As Boolean

            For i = 0 To Queue.List.Count - 1
                If unauthorisedTDCredentials Then
                    'if we are not authorised to delete tweets from the service, making a request would logout the user (if we tried another Twitter operation, because it clears the current user creds) so we just exit now
                    App.Message("It doesn't seem that Twitter Delitter is authorised to delete tweets from the currently logged-in Twitter account; has its access been revoked?||Try restarting Twitter Delitter to see if that fixes the issue; sorry about this!", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Warning, "\t\", "|")
                    Exit For
                Else
                    ' Pause the thread here if the event is in a reset state. 
                    pauseEvent.WaitOne(Threading.Timeout.Infinite)
                    ' Ends the loop when StopDeletion has reset stopEvent or when the queue has
                    ' shrunk below the current index.
                    If Not stopEvent.WaitOne(0) OrElse i >= Queue.List.Count Then Exit For

                    Dim queuedTweet As Types.QueuedTweet = Queue.List(i)
                    ' Only entries marked for deletion are sent; the rest just have their status
                    ' cleared.
                    If Not queuedTweet.MarkedForDeletion Then
                        queuedTweet.Tweet.Status = ""
                    Else
                        queuedTweet.Tweet.Status = "Deleting tweet..."
                        ' The Queue window shows each status as it changes, on its own thread.
                        If Common.Forms.Queue.IsAvailable Then Common.Forms.Queue.Invoke(Sub() Common.Forms.Queue.RefreshObject(queuedTweet))
                        ' Progress counts successes, not positions: after 3 deletions in a queue
                        ' of 10 it shows [4/10].
                        Gui.Status($"[{(deleted + 1).ToString(Globalization.CultureInfo.CurrentCulture)}/{Queue.List.Count.ToString(Globalization.CultureInfo.CurrentCulture)}] Deleting tweet...", Gui.StatusSeverity.Information)
                        Try
                            ' DestroyTweet reports failure by returning False, so the library's
                            ' last recorded exception is read to tell the cases apart.
                            If Tweetinvi.Tweet.DestroyTweet(queuedTweet.TweetId) Then
                                queuedTweet.Tweet.Status = "Deleted"
                                toBeDeleted.Add(queuedTweet)
                                deleted += 1
                            Else
                                Dim err = Tweetinvi.ExceptionHandler.GetLastException
                                ' A 401 stops the whole run, because every further request would
                                ' fail with the same credentials.
                                If err IsNot Nothing AndAlso err.StatusCode = 401 Then
                                    App.Logging.Add($"Twitter error while attempting to delete tweet: [401] {err.TwitterDescription}", FW.AppFramework.Logging.LogLevel.Warning, Nothing)
                                    queuedTweet.Tweet.Status = "TD not authorised?"
                                    unauthorisedTDCredentials = True
                                    If Common.Forms.Queue.IsAvailable Then Common.Forms.Queue.Invoke(Sub() Common.Forms.Queue.RefreshObject(queuedTweet))
                                    ' The warning is shown once here and the loop ends, so no
                                    ' further delete requests are sent with these credentials.
                                    App.Message("It doesn't seem that Twitter Delitter is authorised to delete tweets from the currently logged-in Twitter account; has its access been revoked?||Try restarting Twitter Delitter to see if that fixes the issue; sorry about this!", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Warning, "\t\", "|")
                                    Exit For
                                ElseIf err IsNot Nothing AndAlso err.StatusCode = 404 Then
                                    'tweet does not exist (deleted via another client before here?)
                                    If AppSettings.Queue.RemoveNonExistentTweetsFromArchive Then
                                        ' Purged entries are handled after the loop, and only when
                                        ' the setting allows removing tweets that no longer exist
                                        ' on the server.
                                        toBePurged.Add(queuedTweet)
                                        queuedTweet.Tweet.Status = "Already deleted; now purged."
                                    Else
                                        queuedTweet.Tweet.Status = "Already deleted."
                                    End If
                                Else
                                    ' Any other failure shows the service's description, or a
                                    ' fixed text when no exception was recorded; the loop goes on
                                    ' with the next tweet.
                                    queuedTweet.Tweet.Status = $"Error: {If(err?.TwitterDescription, "Tweet could not be deleted.")}"
                                End If
                            End If
                        Catch ex As Tweetinvi.Exceptions.TwitterException
                            ' Thrown errors only mark this tweet's status, so one failure does not
                            ' end the run.
                            queuedTweet.Tweet.Status = $"Error: {ex.Message}"
                        Catch ex As Exception
                            queuedTweet.Tweet.Status = $"Error: {ex.Message}"
                        End Try
                    End If
                    ' Refreshes the row after every entry so the Queue window shows its final
                    ' status, including cleared ones.
                    If Common.Forms.Queue.IsAvailable Then Common.Forms.Queue.Invoke(Sub() Common.Forms.Queue.RefreshObject(queuedTweet))
                End If
            Next

            ' Redraw of both list views is suspended while many rows are removed; the matching
            ' EndUpdate calls below run in reverse order.
            If Common.Forms.Queue.IsAvailable Then Common.Forms.Queue.Invoke(Sub() Common.Forms.Queue.lvwTweets.BeginUpdate())
            If Common.Forms.Queue.IsAvailable AndAlso Common.Forms.Main.IsAvailable Then Common.Forms.Queue.Invoke(Sub() Common.Forms.Main.lvwTweets.BeginUpdate())

            For i = 0 To toBeDeleted.Count - 1
                Dim queuedTweet As Types.QueuedTweet = toBeDeleted(i)
                ' Each successful entry is dropped from both the queue and the archive before its
                ' rows are removed from the views.
                Queue.List.Remove(queuedTweet)
                Archive.List.Remove(queuedTweet.Tweet)

                Try
                    ' The list views are changed on the UI thread, which may be drawing them.
                    If Common.Forms.Queue IsNot Nothing AndAlso Not Common.Forms.Queue.IsDisposed Then Common.Forms.Queue.Invoke(Sub() Common.Forms.Queue.RemoveObject(queuedTweet))
                Catch ex As Exception
                    ' A failure to remove a row is logged, and the loop continues with the next
                    ' tweet.
                    App.Logging.Add($"Error removing tweet from Queue ListView: {ex.Message}", FW.AppFramework.Logging.LogLevel.Error, "Twitter.Service")
                End Try
                Try
                    If Common.Forms.Main IsNot Nothing AndAlso Not Common.Forms.Main.IsDisposed Then Common.Forms.Main.Invoke(Sub() Common.Forms.Main.RemoveObject(queuedTweet.Tweet))
                Catch ex As Exception
                    App.Logging.Add($"Error removing tweet from Tweets ListView: {ex.Message}", FW.AppFramework.Logging.LogLevel.Error, "Twitter.Service")
                End Try
            Next
            For i = 0 To toBePurged.Count - 1
                Dim purged As Types.QueuedTweet = toBePurged(i)
                ' Purge is run on the main form's UI thread, one entry at a time.
                Common.Forms.Main.Invoke(Sub() Queue.Purge(purged, True, False))
            Next
            Gui.UpdateQueueSize()

            If Common.Forms.Queue.IsAvailable AndAlso Common.Forms.Main.IsAvailable Then Common.Forms.Queue.Invoke(Sub() Common.Forms.Main.lvwTweets.EndUpdate())
            If Common.Forms.Queue.IsAvailable Then Common.Forms.Queue.Invoke(Sub() Common.Forms.Queue.lvwTweets.EndUpdate())

            ' Picks the wording of the summary: 1 deleted from 10 gives "Deleted one of 10
            ' tweet(s)…".
            Select Case deleted
                Case 0
                    Gui.Status($"Deleted none of the {remaining.ToString("N0", Globalization.CultureInfo.CurrentCulture)} tweet(s) from your live Twitter feed.", Gui.StatusSeverity.Information)
                Case 1
                    Gui.Status($"Deleted one of {remaining.ToString("N0", Globalization.CultureInfo.CurrentCulture)} tweet(s) from your live Twitter feed.", Gui.StatusSeverity.Information)
                Case Else
                    Gui.Status($"Deleted {deleted.ToString("N0", Globalization.CultureInfo.CurrentCulture)} of {remaining.ToString("N0", Globalization.CultureInfo.CurrentCulture)} tweet(s) from your live Twitter feed.", Gui.StatusSeverity.Information)
            End Select
            ' Cleared only after all removals and status updates, so a new run cannot begin while
            ' this one is still changing the lists.
            IsProcessingQueue = False
            Return deleted
        End Function

        ''' <summary>
        ''' Returns the published tweet, or Nothing when publishing throws; the error is logged with
        ''' a snippet of the text.
        ''' </summary>
        Friend Shared Function PostTweet(text As String) As Tweetinvi.Models.ITweet
            Try
                Return Tweetinvi.Tweet.PublishTweet(text, Nothing)
            Catch ex As Exception
                App.Logging.Add($"Error publishing tweet. Tweet text snippet: {text.Left(10, False)}; Error: {ex.Message}", FW.AppFramework.Logging.LogLevel.Error, "Twitter.Service")
                Return Nothing
            End Try
        End Function
        ''' <summary>
        ''' Resets stopEvent so the loop's next check ends it, and sets pauseEvent so a paused loop
        ''' wakes up to see that check.
        ''' </summary>
        Friend Shared Sub StopDeletion()
            If stopEvent IsNot Nothing Then stopEvent.Reset()
            If pauseEvent IsNot Nothing Then pauseEvent.Set() 'ensure the thread doesn't remain paused when we want to stop it
        End Sub
        ''' <summary>
        ''' Success is False when no exception was recorded or it carries no Twitter error info;
        ''' otherwise the first info's code and message are returned. On failure Code is 0, because
        ''' Nothing converts to the Integer default.
        ''' </summary>
        Friend Shared Function GetLastErrorInfo() As (Success As Boolean, Code As Integer, Message As String)
            Dim lastEx = Tweetinvi.ExceptionHandler.GetLastException
            If lastEx Is Nothing Then Return (False, Nothing, Nothing)
            If Not lastEx.TwitterExceptionInfos.Any Then Return (False, Nothing, Nothing)
            Dim lastExInfo = lastEx.TwitterExceptionInfos(0)
            If lastExInfo Is Nothing Then Return (False, Nothing, Nothing)
            Return (True, lastExInfo.Code, lastExInfo.Message)
        End Function
#End Region

#Region "Background Threads"

        ''' <summary>
        ''' Runs on the monitor thread. The stream is created once, following only the logged-in
        ''' user's id and matching on Follower. Later starts reuse it with those same settings, and
        ''' exceptions from starting it are swallowed.
        ''' </summary>
        Private Shared Async Sub doStartStream()
            If filteredStream Is Nothing Then
                filteredStream = Tweetinvi.Stream.CreateFilteredStream(Nothing, Nothing)
                filteredStream.AddFollow(Auth.LoggedInUser.UserIdentifier, Nothing)
                filteredStream.MatchOn = Tweetinvi.Streaming.MatchOn.Follower
            End If

            Try
                Await filteredStream.StartStreamMatchingAnyConditionAsync().ConfigureAwait(True)
            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Entry point from the Queue window. It refuses to start while a run is active, when the
        ''' queue is empty or while not logged in, switches the toolbar into stop mode, then awaits
        ''' the deletion off the UI thread. ConfigureAwait(True) brings the toolbar restore below
        ''' back onto the UI thread.
        ''' </summary>
        Friend Shared Async Sub PreDeleteTweetsFromServer()
            Dim count As Integer
            If IsProcessingQueue Then Exit Sub
            If Queue.List.Count = 0 Then
                App.Message("Add at least one tweet by right-clicking on a tweet in the main list and selecting Add Tweet(s) to Deletion Queue.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
                Exit Sub
            End If
            If Gui.LoggedInState = Gui.LoggedInStates.LoggingIn Then
                App.Message("Please wait until the logging-in process has completed (the currently logged-in state is displayed at the bottom-right of the main window).", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
                Exit Sub
            ElseIf Gui.LoggedInState <> Gui.LoggedInStates.LoggedIn Then
                Gui.ShowNotLoggedInMessage()
                ' ShowNotLoggedInMessage may change the login state, so it is checked again, and
                ' the run continues only if the user is now logged in.
                If Gui.LoggedInState <> Gui.LoggedInStates.LoggedIn Then Exit Sub
            End If
            Common.Forms.Queue.tbrTweets_DeleteFromServer.Text = "STOP DELETING"
            Common.Forms.Queue.tbrTweets_DeleteFromServer.ToolTipText = "Stop deleting the list of checkmarked tweets"
            Common.Forms.Queue.tbrTweets_Pause.Enabled = True
            ' Both events start set, meaning not paused and not stopped; they are created once and
            ' reused by later runs.
            If pauseEvent Is Nothing Then pauseEvent = New Threading.ManualResetEvent(True)
            If stopEvent Is Nothing Then stopEvent = New Threading.ManualResetEvent(True)
            Await Task.Run(Sub() count = DeleteTweetsFromServer()).ConfigureAwait(True)
            ' Writes the backing field instead of IsPaused so the button is reset here directly;
            ' the events are set just below anyway.
            If IsPaused AndAlso Common.Forms.Main.IsAvailable Then
                _isPaused = False
                Common.Forms.Queue.tbrTweets_Pause.Text = "Pause"
                Common.Forms.Queue.tbrTweets_Pause.Image = My.Resources.media_pause
            End If
            ' Both events are set again so the next run starts neither paused nor stopped;
            ' StopDeletion leaves stopEvent reset otherwise.
            pauseEvent.Set()
            stopEvent.Set()
            ' The queue size is refreshed and the archive and queue are saved only when at least
            ' one tweet was deleted.
            If count > 0 Then
                Gui.UpdateQueueSize()
                Executive.SaveArchiveAndQueue()
            End If
            If Common.Forms.Queue.IsAvailable Then
                Common.Forms.Queue.tbrTweets_DeleteFromServer.Text = "Delete Above Checkmarked Tweets from Live Twitter Feed"
                Common.Forms.Queue.tbrTweets_DeleteFromServer.ToolTipText = "Delete ALL checkmarked (ticked) Tweets in the list from your live Twitter feed - THIS CANNOT BE UNDONE!"
                Common.Forms.Queue.tbrTweets_Pause.Enabled = False
                ' The Queue window closes after the run only when that setting is on and the queue
                ' is now empty.
                If AppSettings.Advanced.CloseAfterDeletion AndAlso Queue.List.Count = 0 Then Common.Forms.Queue.Close()
            End If
        End Sub
#End Region

    End Class
End Namespace
