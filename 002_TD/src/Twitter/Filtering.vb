' Keeps the tweet list's filter in step with the filtering checklist. FilteringChanged copies the
' checked items into the Active key list and the app settings, then calls ApplyFiltering, which
' builds the optional regex, reinstalls ModelFilter on the tweets list and picks a result banner.
' Active holds one "GroupName:ItemText" key per checked item; ApplyCheckedStates loads it from
' system properties, Save writes it back, and Reset returns everything to "<All>".
' lastUsedRegExFilter is written by ApplyFiltering and read by ModelFilter, so ApplyFiltering must
' run after the pattern changes. A second part keeps search queries most recent first, in both the
' settings list and the search dropdown.
Imports System.Text
Imports FW.ExtensionMethods

Namespace Twitter
<System.Xml.Serialization.XmlType("TD.Twitter.Filtering")> Friend Class Filtering

#Region "Constants"

  ''' <summary>
  ''' Reset looks the catch-all item up by this caption, so the item's text must begin with it.
  ''' </summary>
  Friend Const FILTER_ALL As String = "<All>"

#End Region

#Region "Properties"

  Private Shared _Active As List(Of String)
  ''' <summary>
  ''' ApplyCheckedStates must assign this before FilteringChanged, Reset or Save touch it.
  ''' FilteringChanged checks Contains before Add, so keys are never duplicated.
  ''' </summary>
  Friend Shared Property Active As List(Of String)
    Get
      Return _Active
    End Get
    Set(value As List(Of String))
      _Active = value
    End Set
  End Property

#End Region

#Region "Members"

  'Which RegEx to use for filtering
  Private Shared lastUsedRegExFilter As RegularExpressions.Regex

  'Used for remembering search queries
  Friend Shared IgnoreNextSearchQuery As Boolean

#End Region

#Region "Methods"

  Friend Shared Sub FilteringChanged(item As ListViewItem)

    ' Checking any other item while "<All>" is checked unchecks "<All>". UserFired is held False
    ' around that change so it is marked as not coming from the user.
    If item.Checked AndAlso item IsNot Common.Forms.Main.ItemFilter_All AndAlso Common.Forms.Main.ItemFilter_All.Checked Then
      Common.Forms.Main.UserFired = False
      Common.Forms.Main.ItemFilter_All.Checked = False
      Common.Forms.Main.UserFired = True
      Dim ItemNameAll As String = String.Format("{0}:{1}", Common.Forms.Main.ItemFilter_All.Group.Name, Common.Forms.Main.ItemFilter_All.Text)
      ' The "<All>" key is dropped as well so Active matches the unchecked box.
      If Active.Contains(ItemNameAll) Then Active.Remove(ItemNameAll)
    End If

    ' The key uses the group's Name, not its header. For example, item "Web" in a group named
    ' "Source" gives "Source:Web".
    Dim ItemName As String = String.Format("{0}:{1}", item.Group.Name, item.Text)
    If item.Checked Then
      If Not Active.Contains(ItemName) Then Active.Add(ItemName)
    Else
      If Active.Contains(ItemName) Then Active.Remove(ItemName)
    End If

    ' Settings are rebuilt from every item's current state, not only the toggled one, so they
    ' always mirror the whole list after any change.
    For i As Integer = 0 To Common.Forms.Main.lvwFiltering.Items.Count - 1
      Dim Current As ListViewItem = Common.Forms.Main.lvwFiltering.Items(i)
      'Category
      If Current.Group Is Common.Forms.Main.GroupFilter_Category Then
        ' Each known Category item drives exactly one boolean flag. An unrecognised item only
        ' raises a warning, and the loop carries on.
        If Current Is Common.Forms.Main.ItemFilter_All Then : Startup.AppSettings.Filtering.All = Current.Checked
        ElseIf Current Is Common.Forms.Main.ItemFilter_HasReplies Then : Startup.AppSettings.Filtering.IsReply = Current.Checked
        ElseIf Current Is Common.Forms.Main.ItemFilter_IsRetweet Then : Startup.AppSettings.Filtering.IsRetweet = Current.Checked
        ElseIf Current Is Common.Forms.Main.ItemFilter_HasMedia Then : Startup.AppSettings.Filtering.ContainsMedia = Current.Checked
        ElseIf Current Is Common.Forms.Main.ItemFilter_HasHashtags Then : Startup.AppSettings.Filtering.ContainsHashtags = Current.Checked
        ElseIf Current Is Common.Forms.Main.ItemFilter_HasMentions Then : Startup.AppSettings.Filtering.ContainsMentions = Current.Checked
        ElseIf Current Is Common.Forms.Main.ItemFilter_HasSymbols Then : Startup.AppSettings.Filtering.ContainsSymbols = Current.Checked
        ElseIf Current Is Common.Forms.Main.ItemFilter_HasUrls Then : Startup.AppSettings.Filtering.ContainsUrls = Current.Checked
        ElseIf Current Is Common.Forms.Main.ItemFilter_InDeletionQueue Then : Startup.AppSettings.Filtering.InDeletionQueue = Current.Checked
        Else : Startup.App.Message($"Unknown Category item encountered: {Current.Text}", "Filtering", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, "\t\", "|") : End If
        'Source
      ElseIf Current.Group Is Common.Forms.Main.GroupFilter_Source Then
        If Current.Checked Then
          ' Source captions are kept as a set of strings, with Contains guarding both add and
          ' remove.
          If Not Startup.AppSettings.Filtering.Source.Contains(Current.Text) Then Startup.AppSettings.Filtering.Source.Add(Current.Text)
        Else
          If Startup.AppSettings.Filtering.Source.Contains(Current.Text) Then Startup.AppSettings.Filtering.Source.Remove(Current.Text)
        End If
        'Date
      ElseIf Current.Group Is Common.Forms.Main.GroupFilter_Date Then
        If Current.Checked Then
          ' Date captions are converted with CInt and stored as years, so "2020" becomes 2020.
          ' Date items therefore need whole-number captions.
          If Not Startup.AppSettings.Filtering.Dates.Contains(CInt(Current.Text)) Then Startup.AppSettings.Filtering.Dates.Add(CInt(Current.Text))
        Else
          If Startup.AppSettings.Filtering.Dates.Contains(CInt(Current.Text)) Then Startup.AppSettings.Filtering.Dates.Remove(CInt(Current.Text))
        End If
      Else
        ' An item in an unknown group is reported, and the loop moves on to the next item.
        Startup.App.Message($"Unknown Group lvwFiltering group encountered: {Current.Group.Name}", "Filtering", MessageBoxButtons.OK, MessageBoxIcon.Hand, "\t\", "|")
      End If
    Next i

    ' Runs once, after all settings are in step, so the filter sees a consistent state.
    ApplyFiltering()

  End Sub

  Private Delegate Sub ApplyFilteringDelegate()
  Friend Shared Sub ApplyFiltering()

    'Make thread-safe if necessary
    If Common.Forms.Main.InvokeRequired Then
      Dim d As New ApplyFilteringDelegate(AddressOf ApplyFiltering)
      ' Off the UI thread, the call re-queues itself with BeginInvoke and returns at once without
      ' waiting. All the work below then runs later on the UI thread.
      Common.Forms.Main.BeginInvoke(d)
    Else

      'Workout which RegEx to use
      If Startup.AppSettings.Filtering.UseRegEx Then
        Try
          ' The pattern is compiled once per apply and reused by ModelFilter for every tweet. The
          ' match ignores case, and Singleline lets "." match newlines.
          lastUsedRegExFilter = New RegularExpressions.Regex(Startup.AppSettings.Filtering.Text, RegularExpressions.RegexOptions.IgnoreCase Or _
                                                                                                                                 RegularExpressions.RegexOptions.Singleline)
        Catch ex As Exception
          Common.Gui.Status($"RegEx Error: {ex.Message}", Common.Gui.StatusSeverity.Information)
          ' A bad pattern leaves the previous regex and model filter in place, and the banners are
          ' not updated.
          Exit Sub
        End Try
      Else
        ' ModelFilter reads the regex only when UseRegEx is on, so clearing it here is harmless.
        lastUsedRegExFilter = Nothing
      End If

      'Re-apply the model filter
      If Common.Forms.Main.lvwTweets.UseFiltering Then Common.Forms.Main.lvwTweets.ModelFilter = New BrightIdeasSoftware.ModelFilter(AddressOf Filtering.ModelFilter)

      'Display the appropriate banners
      If Common.Forms.Main.lvwFiltering.CheckedItems.Count = 0 Then
        'No Filters Applied
        Common.Gui.ShowResultBanner(Common.Gui.ResultDisplay.NoFiltersApplied, False)
      ElseIf Common.Forms.Main.lvwTweets.Items.Count = 0 AndAlso Startup.AppSettings.Filtering.Text.Length > 0 Then
        'No Search Results
        Common.Gui.ShowResultBanner(Common.Gui.ResultDisplay.SearchQueryNotFound, False)
      ElseIf Common.Forms.Main.lvwTweets.Items.Count = 0 Then
        'No Tweets Found
        Common.Gui.ShowResultBanner(Common.Gui.ResultDisplay.NoTweets, False)
      Else
        'No banner necessary - Hide any if exists already
        Common.Gui.ShowResultBanner(Common.Gui.ResultDisplay.Hide, False)
      End If

      'Un-select the previously selected tweets
      If Startup.AppSettings.Advanced.ClearSelectionUponSearch Then Common.Forms.Main.lvwTweets.SelectedObjects = Nothing

    End If

  End Sub

  Friend Shared Sub Reset()
    Common.Forms.Main.UserFired = False
    ' Items are unchecked with UserFired off and inside BeginUpdate/EndUpdate.
    Common.Forms.Main.lvwFiltering.BeginUpdate()
    For i As Integer = 0 To Common.Forms.Main.lvwFiltering.Items.Count - 1
      Common.Forms.Main.lvwFiltering.Items(i).Checked = False
    Next i
    Common.Forms.Main.lvwFiltering.EndUpdate()
    Common.Forms.Main.mnuSearch.Text = ""
    Common.Forms.Main.UserFired = True
    ' Settings and Active are cleared before "<All>" is re-checked. FilteringChanged then rebuilds
    ' everything from that single checked item.
    Startup.AppSettings.Filtering.Reset()
    Active.Clear()
    ' ListView.FindItemWithText returns the first item whose text begins with the given string. If
    ' none is found, the filters stay fully reset and nothing is re-applied.
    Dim AllItem As ListViewItem = Common.Forms.Main.lvwFiltering.FindItemWithText(FILTER_ALL)
    If AllItem Is Nothing Then
      'Do Nothing
    Else
      AllItem.Checked = True
      FilteringChanged(AllItem)
    End If
  End Sub

  Friend Shared Sub ApplyCheckedStates()

    Active = Startup.App.Settings.System.Properties.Item(Of List(Of String))("Filtering")
    If Active Is Nothing Then Active = New List(Of String)

    Dim FilterAll As Boolean
    ' Every saved key is compared with every item's "Group:Text". For example, a saved "Date:2020"
    ' checks item "2020" in the group named "Date". FilterAll only records whether at least one
    ' key matched.
    For i As Integer = 0 To Active.Count - 1
      For j As Integer = 0 To Common.Forms.Main.lvwFiltering.Items.Count - 1
        Dim Current As ListViewItem = Common.Forms.Main.lvwFiltering.Items(j)
        If Active(i) = String.Format("{0}:{1}", Current.Group.Name, Current.Text) Then
          Current.Checked = True
          FilterAll = True
        End If
      Next j
    Next i

    ' When no saved key matched, "<All>" becomes the default.
    If Not FilterAll Then Common.Forms.Main.ItemFilter_All.Checked = True
    ' Always called on "<All>", whatever its state, because FilteringChanged rebuilds settings
    ' from every item and then applies the filter.
    FilteringChanged(Common.Forms.Main.ItemFilter_All)

  End Sub

  Friend Shared Sub Save()
    ' Stored under the same "Filtering" key that ApplyCheckedStates reads.
    Startup.App.Settings.System.Properties.Add("Filtering", Active)
  End Sub

#Region "Remembered Search Queries"

  Friend Shared Sub PopulateRememberedSearchQueries()
    ' Nothing happens when remembering is off or the main form is unavailable. Otherwise the
    ' dropdown is replaced with the saved list in the same order.
    If Not Startup.AppSettings.Filtering.RememberSearchQueries Then Exit Sub
    If Not Common.Forms.Main.IsAvailable Then Exit Sub
    With Common.Forms.Main.mnuSearch
      .BeginUpdate()
      .Items.Clear()
      .Items.AddRange(Startup.AppSettings.Filtering.RememberedSearchQueries.ToArray)
      .EndUpdate()
    End With
  End Sub
  Friend Shared Sub RememberSearchQuery(query As String)
    ' Queries for which IsEmpty(True) holds are ignored.
    If Not Startup.AppSettings.Filtering.RememberSearchQueries OrElse query.IsEmpty(True) Then Exit Sub
    'If already exists, remove
    Dim Index As Integer = GetRememberedSearchQueryIndex(query)
    ' Index lookup ignores case. The same index is removed from both the settings list and the
    ' dropdown, which relies on the two being kept in the same order.
    If Index > -1 Then
      Startup.AppSettings.Filtering.RememberedSearchQueries.RemoveAt(Index)
      'Remove the command if the UI is available
      If Common.Forms.Main.IsAvailable Then
        ' Raised before the dropdown entry is removed, and later used to reselect the query.
        Filtering.IgnoreNextSearchQuery = True
        Common.Forms.Main.mnuSearch.Items.RemoveAt(Index)
      End If
    End If
    Startup.AppSettings.Filtering.RememberedSearchQueries.Insert(0, query)
    ' This moves the query to the front and trims the list. For example, with ["b","a","c"], query
    ' "A" and a count of 2, "a" is removed, "A" is inserted first, and the result is ["A","b"].
    Startup.AppSettings.Filtering.RememberedSearchQueries.KeepFirst(Startup.AppSettings.Filtering.RememberSearchQueriesCount)
    'Ignore if the application window is not available
    If Common.Forms.Main.IsAvailable Then
      Common.Forms.Main.mnuSearch.Items.Insert(0, query)
      Common.Forms.Main.mnuSearch.Items.KeepFirst(Startup.AppSettings.Filtering.RememberSearchQueriesCount)
      'If we're ignoring the next search, select the query
      If Filtering.IgnoreNextSearchQuery Then
        ' FindString matches by prefix, ignoring case. Since the query was just inserted first, it
        ' normally returns 0.
        Dim IndexOfQuery As Integer = Common.Forms.Main.mnuSearch.FindString(query)
        If IndexOfQuery > -1 Then
          Common.Forms.Main.mnuSearch.SelectedIndex = IndexOfQuery
          Common.Forms.Main.mnuSearch.SelectAll()
        End If
        ' Cleared so the next query is handled normally.
        Filtering.IgnoreNextSearchQuery = False
      End If
    End If
  End Sub

  ''' <summary>
  ''' A linear search comparing current-culture lowercase forms. It returns the first matching
  ''' index, or -1, including when the list is empty.
  ''' </summary>
  Friend Shared Function GetRememberedSearchQueryIndex(query As String) As Integer

    'Ignore if no items
    If Startup.AppSettings.Filtering.RememberedSearchQueries.Count = 0 Then Return -1
    query = query.ToLower(Globalization.CultureInfo.CurrentCulture)

    Dim Reply As Integer = -1
    For i As Integer = 0 To Startup.AppSettings.Filtering.RememberedSearchQueries.Count - 1
      If Startup.AppSettings.Filtering.RememberedSearchQueries(i).ToLower(Globalization.CultureInfo.CurrentCulture) = query Then
        Reply = i
        Exit For
      End If
    Next i

    'Return
    Return Reply

  End Function

#End Region

#Region "Model Filter"

  'We use this method for filtering - the Predicate(Of Object) does not match the standard ModelFilter.ModelDelegate sig that takes a ModelFilter!
  Friend Shared Function ModelFilter(obj As Object) As Boolean

    'Get the tweet object
    Dim Tweet As Types.Tweet = CType(obj, Types.Tweet)

    '#1 Text
    If Startup.AppSettings.Filtering.Text.Length > 0 Then
      ' The text test is a gate: a tweet that fails it is hidden whatever else is checked. Any
      ' exception during matching also hides the tweet. Without regex, String.Contains is used,
      ' which is case-sensitive.
      Try
        If Startup.AppSettings.Filtering.UseRegEx Then
          'RegEx
          If Not lastUsedRegExFilter.IsMatch(Tweet.Text) Then Return False
        Else
          'Standard
          If Tweet.Text.Contains(Startup.AppSettings.Filtering.Text) = False Then Return False
        End If
      Catch ex As Exception
        'The way ObjectListView works means that any unhandled exceptions at this point
        'will cause problems in trying to send data to the Win32 controls and mess up the
        'display.  As a result, if invalid text is found just reject the value.
        Return False
      End Try
    End If

    '#2 Flag-Based
    If Startup.AppSettings.Filtering.All Then Return True 'Showing all tweets - return true!
    ' After the text test, the flags are combined with OR, so the first checked flag the tweet
    ' satisfies shows it. A reply is either a positive reply user id or a non-empty raw status id.
    If Startup.AppSettings.Filtering.IsReply AndAlso (Tweet.ReplyToUserId > 0 OrElse Tweet.ReplyToStatusIdRaw.IsNotEmpty) Then Return True
    ' Any one of the three retweet signals is enough.
    If Startup.AppSettings.Filtering.IsRetweet AndAlso (Tweet.RetweetCount > 0 OrElse Tweet.IsRetweeted OrElse Tweet.RetweetedStatusId > 0L) Then Return True
    If Startup.AppSettings.Filtering.ContainsHashtags AndAlso Tweet.Entities.Hashtags.Count > 0 Then Return True
    If Startup.AppSettings.Filtering.ContainsMentions AndAlso Tweet.Entities.UserMentions.Count > 0 Then Return True
    If Startup.AppSettings.Filtering.ContainsSymbols AndAlso Tweet.Entities.Symbols.Count > 0 Then Return True
    If Startup.AppSettings.Filtering.ContainsMedia AndAlso Tweet.Entities.Media.Count > 0 Then Return True
    ' Either a non-empty expanded URL array or non-empty entity URLs counts.
    If Startup.AppSettings.Filtering.ContainsUrls AndAlso ((Tweet.ExpandedUrls IsNot Nothing AndAlso Tweet.ExpandedUrls.Length > 0) OrElse Tweet.Entities.Urls.IsNotEmpty) Then Return True
    If Startup.AppSettings.Filtering.InDeletionQueue AndAlso Tweet.InDeletionQueue Then Return True

    '#3 Source
    If Startup.AppSettings.Filtering.Source.Count > 0 Then
      For i As Integer = 0 To Startup.AppSettings.Filtering.Source.Count - 1
        ' Each checked source is a case-sensitive substring test against the tweet's Source.
        If Tweet.Source.Contains(Startup.AppSettings.Filtering.Source(i)) Then Return True
      Next i
    End If

    '#4 Dates
    If Startup.AppSettings.Filtering.Dates.Count > 0 Then
      ' Years are checked last. A tweet that matched no flag or source is shown only if its
      ' TimeStamp year is checked. For example, with only 2021 checked, an unflagged 2021 tweet
      ' shows and a 2020 tweet does not.
      If Startup.AppSettings.Filtering.Dates.Contains(Tweet.TimeStamp.Year) Then
        Return True
      Else
        Return False
      End If
    Else
      'No dates specified
      Return False
    End If

  End Function

#End Region

#End Region

End Class
End Namespace
