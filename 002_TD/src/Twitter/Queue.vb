Imports FW.ExtensionMethods

Namespace Twitter
''' <summary>
''' Posts queued for deletion, saved as JSON to the "AppData-Queue" file. Each entry's
''' Tweet.InDeletionQueue is kept equal to membership.
''' </summary>
<System.Xml.Serialization.XmlType("TD.Twitter.Queue")> Friend Class Queue

#Region "Properties"

  Private Shared _List As New List(Of Types.QueuedTweet)
  Friend Shared Property List As List(Of Types.QueuedTweet)
    Get
      Return _List
    End Get
    Set(ByVal value As List(Of Types.QueuedTweet))
      _List = value
    End Set
  End Property

#End Region

#Region "Members"

  'Gets or sets whether we are processing queue/archive operations in a batch
  Private Shared _IsBatched As Boolean
  ''' <summary>
  ''' While True, Restore skips refreshing each post in the main list.
  ''' </summary>
  Friend Shared Property IsBatched As Boolean
    Get
      Return _IsBatched
    End Get
    Set(value As Boolean)
      _IsBatched = value
    End Set
  End Property

#End Region

#Region "Methods"

#Region "Load / Save"

  ''' <summary>
  ''' A missing or unreadable file gives an empty list and no display. Otherwise the saved entries
  ''' are linked to archive posts first.
  ''' </summary>
  Friend Shared Sub Load()
    List = ObjectExtensions.LoadAsJson(Of List(Of Types.QueuedTweet))(Startup.App.Locations.File.Custom.Item("AppData-Queue"), FW.IO.File.Serializer.SerializerOptions.None)
    If List Is Nothing Then
      List = New List(Of Types.QueuedTweet)
    Else
      ProcessSavedProperties()
      Display()
    End If
    Common.Gui.UpdateQueueSize()
  End Sub

  Friend Shared Sub Save()
    ' An empty queue deletes the file instead of writing "[]". Load then sees Nothing and starts
    ' an empty list.
    If List.Count > 0 Then
      SyncLock List
        Dim SaveOperation As (Success As Boolean, Message As String) = ObjectExtensions.SaveAsJson(List, Startup.App.Locations.File.Custom.Item("AppData-Queue"), FW.IO.File.Serializer.SerializerOptions.None)
        If Not SaveOperation.Success Then Startup.App.Logging.Add($"Error saving deletion queue: {SaveOperation.Message}", FW.AppFramework.Logging.LogLevel.Error, Nothing)
      End SyncLock
    Else
      Startup.App.Locations.File.Custom.Item("AppData-Queue").DeleteFromDisk(False)
    End If
  End Sub

#End Region

#Region "Add / Remove"

  ''' <summary>
  ''' A post already queued, matched by TweetId, is ignored. The flag is set before the entry
  ''' exists.
  ''' </summary>
  Friend Shared Sub Add(tweet As Types.Tweet, Optional saveQueueToDisk As Boolean = False)

    'Already added to the queue
    If GetQueuedTweetByTweet(tweet) IsNot Nothing Then Exit Sub

    'Update the tweet
    tweet.InDeletionQueue = True

    'Create the queued tweet obj
    Dim qt As New Types.QueuedTweet(tweet)

    'Add to collection
    SyncLock List
      ' Added to the form inside the lock so the list and its view are updated together.
      List.Add(qt)
      Display(qt)
    End SyncLock

    'Update queue size
    Common.Gui.UpdateQueueSize()

    If saveQueueToDisk Then Executive.SaveArchiveAndQueue()

  End Sub

  ''' <summary>
  ''' Hands off to the QueuedTweet overload when the post is queued.
  ''' </summary>
  Friend Shared Sub Restore(tweet As Types.Tweet, Optional saveToDisk As Boolean = False)

    Dim qt As Types.QueuedTweet = Queue.GetQueuedTweetByTweet(tweet)
    If qt Is Nothing Then
      'Remove the queued tweet item from the ListView
      If Common.Forms.Queue IsNot Nothing Then : Common.Forms.Queue.lvwTweets.RemoveObject(qt) : End If
      'Update the main ListView if we're not dealing with a batch
      If Not Queue.IsBatched Then Common.Forms.Main.lvwTweets.RefreshObject(qt)
    Else : Queue.Restore(qt, saveToDisk) : End If

  End Sub
  Friend Shared Sub Restore(queuedTweet As Types.QueuedTweet, Optional saveToDisk As Boolean = False)

    ' An entry already restored is a no-op, so a repeat call does nothing.
    If queuedTweet.Tweet.InDeletionQueue = False Then Exit Sub
    'Update the status
    queuedTweet.Tweet.InDeletionQueue = False
    'Remove the queued tweet from the collection
    SyncLock List
      List.Remove(queuedTweet)
    End SyncLock
    'Remove the queued tweet item from the ListView
    If Common.Forms.Queue IsNot Nothing Then : Common.Forms.Queue.lvwTweets.RemoveObject(queuedTweet) : End If
    'Update the main ListView if we're not dealing with a batch
    If Not Queue.IsBatched Then Common.Forms.Main.RefreshObject(queuedTweet)
    'Update queue size
    Common.Gui.UpdateQueueSize()
    'Save the data, if desired
    If saveToDisk Then Executive.SaveArchiveAndQueue()

  End Sub

  'Restore All Methods
  Friend Shared Sub RestoreAll(Optional saveToDisk As Boolean = True)

    If List.Count = 0 Then Exit Sub
    Dim AllTweets As New List(Of Types.Tweet)

    ' Flags are cleared, the list is emptied and both views are updated inside one Begin/EndUpdate
    ' pair. Saves to disk by default.
    Common.Forms.Main.lvwTweets.BeginUpdate()
    If Common.Forms.Queue IsNot Nothing Then : Common.Forms.Queue.lvwTweets.BeginUpdate() : End If
    'Using a For loop as is considerably faster than For Each
    For i As Integer = 0 To List.Count - 1
      Dim Current As Types.QueuedTweet = List(i)
      Current.Tweet.InDeletionQueue = False
      AllTweets.Add(Current.Tweet)
    Next i
    SyncLock List
      List.Clear()
    End SyncLock
    Common.Forms.Main.lvwTweets.RefreshObjects(AllTweets)
    Common.Forms.Main.lvwTweets.EndUpdate()
    If Common.Forms.Queue IsNot Nothing Then : Common.Forms.Queue.lvwTweets.ClearObjects() : Common.Forms.Queue.lvwTweets.EndUpdate() : End If

    'Update queue size
    Common.Gui.UpdateQueueSize()
    If saveToDisk Then Executive.SaveArchiveAndQueue()

  End Sub

#End Region

  ''' <summary>
  ''' Removes the post from the queue, the archive and the views. Returns True only when the archive
  ''' held it.
  ''' </summary>
  Friend Shared Function Purge(queuedTweet As Types.QueuedTweet, Optional keepInQueueListView As Boolean = False, Optional saveToDisk As Boolean = False) As Boolean

    'Remove references in the queue
    If List.Contains(queuedTweet) Then List.Remove(queuedTweet)
    'Remove references in the archive
    Dim Purged As Boolean
    SyncLock Archive.List
      If Archive.List.Contains(queuedTweet.Tweet) Then
        Purged = True
        Archive.List.Remove(queuedTweet.Tweet)
      End If
    End SyncLock

    'Remove from the ListViews
    If Not keepInQueueListView AndAlso Common.Forms.Queue IsNot Nothing Then : Common.Forms.Queue.lvwTweets.RemoveObject(queuedTweet) : End If
    Common.Forms.Main.lvwTweets.RemoveObject(queuedTweet.Tweet)

    If saveToDisk Then Executive.SaveArchiveAndQueue()
    Return Purged

  End Function

  ''' <summary>
  ''' Matches by TweetId rather than by reference, as a linear scan.
  ''' </summary>
  Friend Shared Function GetQueuedTweetByTweet(tweet As Types.Tweet) As Types.QueuedTweet

    'Queue
    For i As Integer = 0 To List.Count - 1
      If List(i).TweetId = tweet.TweetId Then Return List(i)
    Next i
    Return Nothing

  End Function

  Friend Shared Function DeleteArchiveFromDisk() As Boolean
    ' Returns only the success part of the delete result.
    Return Startup.App.Locations.File.Custom.Item("AppData-Queue").DeleteFromDisk(False).Item1
  End Function

  ''' <summary>
  ''' Relinks stored ids to archive posts. Entries whose post is gone are collected and removed
  ''' after the loop, so removal never shifts the indexes being walked. Entries with id 0 stay
  ''' unlinked.
  ''' </summary>
  Private Shared Sub ProcessSavedProperties()
    Dim NullTweetIds As New List(Of Types.QueuedTweet)
    For i As Integer = 0 To _List.Count - 1
      Dim qt As Types.QueuedTweet = _List(i)
      'Process Queue
      If qt.TweetId <> 0 Then
        Dim t As Types.Tweet = Archive.GetTweetById(qt.TweetId)
        If t Is Nothing Then
          'Could not locate a tweet from the tweetID stored
          NullTweetIds.Add(qt)
        Else
          qt.Tweet = t
          qt.Tweet.InDeletionQueue = True
        End If
      End If
    Next i
    If NullTweetIds.Count > 0 Then
      For i As Integer = 0 To NullTweetIds.Count - 1
        _List.Remove(NullTweetIds(i))
      Next i
    End If
  End Sub

  ''' <summary>
  ''' Rebinds the whole list. Shows the empty-queue graphic, allows multi-select only when there are
  ''' items, and enables delete only when something is checked.
  ''' </summary>
  Friend Shared Sub Display()

    'Queue
    If Common.Forms.Queue.IsNotAvailable Then Exit Sub

    With Common.Forms.Queue
      .lvwTweets.SetObjects(List)
      .graNoItems.Visible = (List.Count = 0)
      .lvwTweets.MultiSelect = (List.Count > 0)
      .tbrTweets_DeleteFromServer.Enabled = (.lvwTweets.CheckedItems.Count > 0)
    End With

  End Sub

  ''' <summary>
  ''' Appends a single entry without rebinding the rest.
  ''' </summary>
  Friend Shared Sub Display(queuedTweet As Types.QueuedTweet)

    'Queue
    If Common.Forms.Queue.IsNotAvailable Then Exit Sub
    Common.Forms.Queue.lvwTweets.AddObject(queuedTweet)

  End Sub

#End Region

End Class
End Namespace
