' Keeps the shared list of tweet-scoring rule sets, loads and saves it as JSON, imports and
' exports single sets, and fills a toolbar drop-down with one item per enabled set. Running a set
' walks every tweet in Archive.List, optionally resets its score, and passes each enabled rule to
' RunRule. RunRule dispatches by field to a comparison, which adds the matched or unmatched score
' through ApplyRuleScore. After a run, FilterScoredTweets can narrow the list view to positively
' scored tweets and re-sort it by score. Load has to run before Populate, Run or GetRuleSetByGuid,
' because they read List without a null check.
Imports System.Text.RegularExpressions
Imports System.Threading.Tasks
Imports BrightIdeasSoftware
Imports FW.ExtensionMethods


Namespace Twitter
''' <summary>Provides the ability to score tweets.</summary>
<System.Xml.Serialization.XmlType("TD.Twitter.Scoring")>
Friend Class Scoring

  ''' <summary>
  ''' Load sets this to a new empty list when nothing is read back, so it is not Nothing once Load
  ''' has run.
  ''' </summary>
  Friend Shared List As List(Of Types.RuleSet)
  ''' <summary>
  ''' Assigned only when HideUnscoredTweets is on; otherwise it keeps its previous value, which may
  ''' be Nothing.
  ''' </summary>
  Friend Shared ScoredTweets As List(Of Types.Tweet)
  ''' <summary>
  ''' Holds the list view's sort from before the score sort, as recorded by FilterScoredTweets; it
  ''' is Nothing when prior sorting is not remembered.
  ''' </summary>
  Friend Shared LastSortColumn As OLVColumn
  Friend Shared LastSortOrder As SortOrder

  ''' <summary>
  ''' While True, Save writes nothing.
  ''' </summary>
  Private Shared _DoNotSave As Boolean
  ''' <summary>Do not save the <see cref="List"/> collection.</summary>
  Friend Shared Property DoNotSave() As Boolean
    Get
      Return _DoNotSave
    End Get
    Set
      _DoNotSave = Value
    End Set
  End Property

  ''' <summary>Load <see cref="List"/> from disk.</summary>
  Friend Shared Sub Load()

    ' A Nothing result sends the code to the Else branch, which replaces it with an empty list and
    ' logs that.
    List = LoadAsJson(Of List(Of Types.RuleSet))(Startup.App.Locations.File.Custom("AppData-Score"), FW.IO.File.Serializer.SerializerOptions.Normal)

    If List IsNot Nothing Then
      ' Each rule's Parent is pointed back at its owning set after loading, so every rule read
      ' from disk refers to its set in memory.
      For i As Integer = 0 To List.Count - 1
        With List(i)
          For r As Integer = 0 To .Rules.Count - 1
            .Rules(r).Parent = List(i)
          Next
        End With
      Next i
    Else
      List = New List(Of Types.RuleSet)
      Startup.App.Logging.Add("Tweet scoring configuration not found; new one created.", FW.AppFramework.Logging.LogLevel.Normal, NameOf(Scoring) & "." & NameOf(Load) & "()")
    End If

  End Sub

  ''' <summary>Save <see cref="List"/> to disk.</summary>
  Friend Shared Sub Save()

    ' When saving is suppressed, Save returns without writing or logging; a failed write is logged
    ' rather than thrown.
    If Not DoNotSave Then
      Dim Result As (SavedOK As Boolean, ErrorMessage As String) = ObjectExtensions.SaveAsJson(List, Startup.App.Locations.File.Custom("AppData-Score"), FW.IO.File.Serializer.SerializerOptions.Normal)
      If Not Result.SavedOK Then
        Startup.App.Logging.Add($"Error saving tweet score data: {Result.ErrorMessage}", FW.AppFramework.Logging.LogLevel.Error)
      End If
    End If

  End Sub

  ''' <summary>Import a RuleSet.</summary>
  ''' <param name="fileName">The fully-qualified file name from which to import.</param>
  Public Shared Function Import(ByVal fileName As String) As (Imported As Boolean, [Imports] As Types.RuleSet, ErrorMessage As String)

    ' A blank name throws, but a missing file or a zero-byte file returns a failure tuple to the
    ' caller instead.
    If fileName.IsEmpty(True) Then Throw New ArgumentNullException(NameOf(fileName), $"{NameOf(fileName)} is null (Nothing in Visual Basic) or empty.")
    If Not fileName.SizeOnDisk().Exists Then Return (False, Nothing, "The file does not exist.")
    If fileName.SizeOnDisk.Bytes = 0 Then Return (False, Nothing, "The file was empty and has no contents.")

    ' A Nothing result is reported as "not a RuleSet"; the imported set is not added to List here.
    Dim RuleSet As Types.RuleSet = LoadAsJson(Of Types.RuleSet)(fileName, FW.IO.File.Serializer.SerializerOptions.Normal)

    If RuleSet IsNot Nothing Then
      ' Re-links each rule to its set, as Load does.
      RuleSet.Rules.ForEach(Sub(r) r.Parent = RuleSet)
      Return (True, RuleSet, Nothing)
    Else
      Return (False, Nothing, "The file doesn't appear to be a RuleSet.")
    End If

  End Function

  ''' <summary>Export a RuleSet.</summary>
  ''' <param name="ruleSet">The RuleSet.</param>
  ''' <param name="fileName">The fully-qualified file name to which to export.</param>
  Public Shared Function Export(ByVal ruleSet As Types.RuleSet, ByVal fileName As String) As (Exported As Boolean, ErrorMessage As String)

    If fileName.IsEmpty(True) Then Throw New ArgumentNullException(NameOf(fileName), $"{NameOf(fileName)} is null (Nothing in Visual Basic) or empty.")
    If ruleSet Is Nothing Then Throw New ArgumentNullException(NameOf(ruleSet), $"{NameOf(ruleSet)} is null (Nothing in Visual Basic) or empty.")

    ' The result tuple from SaveAsJson is returned unchanged, so callers get its success flag and
    ' error message directly.
    Return ObjectExtensions.SaveAsJson(ruleSet, fileName, FW.IO.File.Serializer.SerializerOptions.Normal)

  End Function

  ''' <summary>
  ''' False until the first Populate, so that first call skips removing old items.
  ''' </summary>
  Private Shared eventsHooked As Boolean
  ''' <summary>Populates the tweet scoring tool bar menu item with the list of <see cref="List"/>.</summary>
  Friend Shared Sub Populate()
    With Common.Forms.Main.tbrTweets_TweetScore

      If eventsHooked Then
        ' Walks backwards so that RemoveAt does not shift items not yet visited. Only tagged
        ' items, which are the rule-set entries, are removed with their click handler; separators
        ' and untagged items stay.
        For i As Integer = .DropDownItems.Count - 1 To 0 Step -1
          If TypeOf .DropDownItems(i) IsNot ToolStripSeparator AndAlso .DropDownItems(i).Tag IsNot Nothing Then
            RemoveHandler .DropDownItems(i).Click, AddressOf Common.Forms.Main.tbrTweets_TweetScore_RuleSet_Click
            .DropDownItems.RemoveAt(i)
          End If
        Next
      End If

      For i As Integer = 0 To List.Count - 1
        With List(i)
          If .Enabled Then
            ' The blank name is written into the RuleSet itself, not only the menu text, so a
            ' later Save stores "<untitled>".
            If .Name.IsEmpty(True) Then .Name = "<untitled>"
            ' The "&" is doubled so the menu shows a literal ampersand instead of a mnemonic. Tag
            ' carries the RuleSet for the click handler and PopulateToolTip.
            Dim MenuItem As New ToolStripMenuItem(.Name.Replace("&", "&&"), Nothing, New EventHandler(AddressOf Common.Forms.Main.tbrTweets_TweetScore_RuleSet_Click)) With {.Tag = List(i)}
            ' The shortcut-key column is used to display the set's version.
            MenuItem.ShortcutKeyDisplayString = .Version.ToString()
            If Common.Forms.Main.imlImages.Images.ContainsKey(.ImageKey) Then MenuItem.Image = Common.Forms.Main.imlImages.Images(.ImageKey)
            PopulateToolTip(MenuItem)
            Common.Forms.Main.tbrTweets_TweetScore.DropDownItems.Add(MenuItem)
          End If
        End With
      Next

      eventsHooked = True

    End With
  End Sub

  ''' <summary>Populates the tooltip on <see cref="TD.Common.Forms.Main"/>.<see cref="TD.Common.Forms.Main.tbrTweets_TweetScore"/> buttons.</summary>
  Friend Shared Sub PopulateToolTips()

    ' Does nothing while the main form is not available.
    If Common.Forms.Main.IsAvailable Then
      For i As Integer = 0 To Common.Forms.Main.tbrTweets_TweetScore.DropDownItems.Count - 1
        Dim DropDownItem As ToolStripItem = Common.Forms.Main.tbrTweets_TweetScore.DropDownItems(i)
        If TypeOf DropDownItem IsNot ToolStripSeparator AndAlso DropDownItem.Tag IsNot Nothing Then PopulateToolTip(DirectCast(DropDownItem, ToolStripMenuItem))
      Next
    End If

  End Sub

  ''' <summary>Populates the tooltip on <see cref="TD.Common.Forms.Main"/>.<see cref="TD.Common.Forms.Main.tbrTweets_TweetScore"/> buttons.</summary>
  ''' <param name="item">The <see cref="ToolStripMenuItem"/>.</param>
  ''' <returns><see cref="System.String"/>.</returns>
  ''' <remarks>This method only applies to instances where <c>Tag IsNot Nothing</c> and <c>Tag = TypeOf RuleSet</c>.</remarks>
  Friend Shared Function PopulateToolTip(ByVal item As ToolStripMenuItem) As String

    ' Returns "" and leaves the existing tooltip untouched when Tag is not a RuleSet or the
    ' template setting is blank.
    If TypeOf item.Tag IsNot Types.RuleSet Then
      Return ""
    End If

    Dim RuleSet As Types.RuleSet = DirectCast(item.Tag, Types.RuleSet)
    Dim TT As String = Startup.AppSettings.Advanced.ToolBarDropDownToolTip
    If TT.IsEmpty(True) Then
      Return ""
    End If

    ' For example, the template "{ruleset.name}|{rules.enabled} of {rules.total}" with a set named
    ' News that has 3 of 5 rules enabled becomes "News", a line break, then "3 of 5".
    If TT.Contains("{") Then
      TT = TT.Replace("{date.now}", If(RuleSet.LastRunDate.HasValue, RuleSet.LastRunDate.Value.ToString(Globalization.CultureInfo.CurrentCulture), "- never run -"))
      TT = TT.Replace("{date.relative}", If(RuleSet.LastRunDate.HasValue, RuleSet.LastRunDate.Value.ToRelativeTimeString(), "- never run -"))
      TT = TT.Replace("{rules.total}", RuleSet.Rules.Count.ToString("N0", Globalization.CultureInfo.CurrentCulture))
      TT = TT.Replace("{rules.enabled}", RuleSet.GetActiveRulesCount().ToString("N0", Globalization.CultureInfo.CurrentCulture))
      TT = TT.Replace("{ruleset.notes}", If(RuleSet.Notes.IsNotEmpty, RuleSet.Notes, "-"))
      TT = TT.Replace("{ruleset.enabled}", RuleSet.Enabled.ToYesNo)
      TT = TT.Replace("{ruleset.guid}", RuleSet.Guid)
      TT = TT.Replace("{ruleset.version}", RuleSet.Version.ToString)
      TT = TT.Replace("{ruleset.lastruleguid}", If(RuleSet.LastSelectedRule.IsNotEmpty, RuleSet.LastSelectedRule, "-"))
      TT = TT.Replace("{ruleset.lasttabtext}", If(RuleSet.LastSelectedTabText.IsNotEmpty, RuleSet.LastSelectedTabText, "-"))
      TT = TT.Replace("{ruleset.name}", If(RuleSet.Name.IsNotEmpty, RuleSet.Name, "-"))
    End If

    ' The "|" becomes a line break even when the template has no placeholders.
    TT = TT.Replace("|", vbCrLf)

    item.ToolTipText = TT
    Return item.ToolTipText

  End Function

  ''' <summary>Verify the rule-set.</summary>
  ''' <param name="ruleSet">The <see cref="Types.RuleSet"/>.</param>
  Friend Shared Function Verify(ByVal ruleSet As Types.RuleSet) As (IssueFound As Boolean, VerificationMessage As String, EnabledRules As Integer, TotalRules As Integer)

    ' Checks run in order, and the first failure returns: name, then rule count, then enabled
    ' count. The first two failures report both counts as 0.
    If ruleSet.Name.IsEmpty(True) Then
      Return (True, "The RuleSet does not have a name.", 0, 0)
    End If

    If ruleSet.Rules.Count = 0 Then
      Return (True, "The RuleSet has no Rules.", 0, 0)
    End If

    If ruleSet.GetActiveRulesCount = 0 Then
      Return (True, "While the RuleSet has Rules, none of them are enabled.", 0, ruleSet.Rules.Count)
    End If

    Dim EnabledRules As Integer = ruleSet.GetActiveRulesCount

    For i As Integer = 0 To ruleSet.Rules.Count - 1
      With ruleSet.Rules(i)

        If .Enabled Then

          Dim RuleVerification As (IssueFound As Boolean, VerificationMessage As String)

          ' Only Text rules have a per-rule check. For any other field, RuleVerification stays at
          ' its default, with IssueFound False, so the rule passes.
          Select Case .Field

            Case Types.Rules.Rule.MatchField.Text
              RuleVerification = VerifyRule_Text(ruleSet.Rules(i))

          End Select

          ' Stops at the first enabled rule that fails.
          If RuleVerification.IssueFound Then Return (RuleVerification.IssueFound, RuleVerification.VerificationMessage, EnabledRules, ruleSet.Rules.Count)

        End If

      End With

    Next i

    Return (False, Nothing, EnabledRules, ruleSet.Rules.Count)

  End Function

  ''' <summary>Verify a text rule.</summary>
  ''' <param name="rule">The <see cref="Types.Rules.Rule"/>.</param>
  Friend Shared Function VerifyRule_Text(ByVal rule As Types.Rules.Rule) As (IssueFound As Boolean, IssueMessage As String)

    If rule.TextRegexPattern.IsEmpty(True) Then
      Return (True, "The Regular Expression pattern is empty.")
    Else
      Try
        ' Compiles with the same options Run uses, so any pattern Run would fail on is caught
        ' here, with the constructor's message.
        Dim TestRegex As New Regex(rule.TextRegexPattern, Startup.AppSettings.Advanced.TweetScoreRegexOptions)
        Return (False, Nothing)
      Catch ex As Exception
        Return (True, $"Error creating regular expression: {ex.Message}")
      End Try
    End If

  End Function

  ''' <summary>Run the rule-set.</summary>
  ''' <param name="ruleSet">The <see cref="Types.RuleSet"/>.</param>
  Friend Shared Function Run(ByVal ruleSet As Types.RuleSet) As Integer

    ' Sums the final scores of all tweets whose score is non-zero, negatives included. With
    ' clearing off, those scores include earlier runs.
    Dim Total As Integer

    If Startup.AppSettings.Advanced.ParalleliseTweetScoring Then

      ' Each iteration changes only its own tweet, and the shared Total is updated through
      ' Interlocked.Add.
      Parallel.For(0, Archive.List.Count,
                               Sub(tweetIndex As Integer)

                                 With Archive.List(tweetIndex)

                                   ' Without clearing, each run adds onto the existing score and
                                   ' MatchedRules.
                                   If Startup.AppSettings.TweetScore.ClearScoresBeforeRunning Then .Score = 0 : .MatchedRules = Nothing

                                   For r As Integer = 0 To ruleSet.Rules.Count - 1
                                     With ruleSet.Rules(r)
                                       If .Enabled Then RunRule(Archive.List(tweetIndex), ruleSet.Rules(r))
                                     End With
                                   Next

                                   If Archive.List(tweetIndex).Score <> 0 Then Threading.Interlocked.Add(Total, Archive.List(tweetIndex).Score)

                                 End With

                               End Sub
              )

    Else

      For i As Integer = 0 To Archive.List.Count - 1
        With Archive.List(i)

          If Startup.AppSettings.TweetScore.ClearScoresBeforeRunning Then .Score = 0 : .MatchedRules = Nothing

          For r As Integer = 0 To ruleSet.Rules.Count - 1
            With ruleSet.Rules(r)
              If .Enabled Then RunRule(Archive.List(i), ruleSet.Rules(r))
            End With
          Next

          If Archive.List(i).Score <> 0 Then Total += Archive.List(i).Score

        End With
      Next

    End If

    ' Refreshes the list view once all tweets are scored.
    FilterScoredTweets()

    Return Total

  End Function

  ''' <summary>Run the rule.</summary>
  ''' <param name="tweet">The <see cref="Types.Tweet"/>.</param>
  ''' <param name="rule">The <see cref="Types.Rules.Rule"/>.</param>
  Friend Shared Sub RunRule(ByVal tweet As Types.Tweet, ByVal rule As Types.Rules.Rule)
    ' A field not listed here leaves the tweet's score unchanged.
    Select Case rule.Field
      Case Types.Rules.Rule.MatchField.CreatedDate
        RunRule_CreatedDate(tweet, rule)
      Case Types.Rules.Rule.MatchField.Text
        RunRule_Text(tweet, rule)
      Case Types.Rules.Rule.MatchField.LikeCount
        RunRule_Likes(tweet, rule)
      Case Types.Rules.Rule.MatchField.RetweetCount
        RunRule_Retweets(tweet, rule)
    End Select
  End Sub

  Private Shared Sub RunRule_CreatedDate(ByVal tweet As Types.Tweet, ByVal rule As Types.Rules.Rule)

    With rule

      ' A date rule with no date is skipped, and no score is applied to the tweet.
      If Not .CreatedDate.HasValue Then Exit Sub

      Select Case .CreatedDateComparison

        Case Types.Rules.Rule.Comparison.Equal
          ' The tweet's date is on the left: LessThan matches tweets stamped before the rule date.
          ApplyRuleScore(tweet, rule, If(tweet.TimeStamp = .CreatedDate, .MatchedScore, .UnmatchedScore))

        Case Types.Rules.Rule.Comparison.GreaterThan
          ApplyRuleScore(tweet, rule, If(tweet.TimeStamp > .CreatedDate, .MatchedScore, .UnmatchedScore))

        Case Types.Rules.Rule.Comparison.LessThan
          ApplyRuleScore(tweet, rule, If(tweet.TimeStamp < .CreatedDate, .MatchedScore, .UnmatchedScore))

        Case Types.Rules.Rule.Comparison.NotEqual
          ApplyRuleScore(tweet, rule, If(tweet.TimeStamp <> .CreatedDate, .MatchedScore, .UnmatchedScore))

      End Select

    End With

  End Sub

  Private Shared Sub RunRule_Text(ByVal tweet As Types.Tweet, ByVal rule As Types.Rules.Rule)

    ' The regex is built once and cached on the rule, so a cached TextRegex keeps being used until
    ' it is cleared. A pattern that fails to compile skips the rule silently; Verify is the place
    ' where that error is reported.
    If rule.TextRegex Is Nothing AndAlso rule.TextRegexPattern.IsEmpty(True) Then Exit Sub

    Try
      If rule.TextRegex Is Nothing Then rule.TextRegex = New Regex(rule.TextRegexPattern, Startup.AppSettings.Advanced.TweetScoreRegexOptions)
    Catch ex As Exception
      Exit Sub
    End Try

    Try
      Dim Matches As MatchCollection = rule.TextRegex.Matches(tweet.Text)

      ' With MatchedScore 2 and three matches, the tweet gains 6 normally but only 2 when
      ' TextMatchOnce is set. With no match, it gains UnmatchedScore.
      If rule.TextMatchOnce Then
        ApplyRuleScore(tweet, rule, If(Matches.Count > 0, rule.MatchedScore, rule.UnmatchedScore))
      Else
        ApplyRuleScore(tweet, rule, If(Matches.Count > 0, rule.MatchedScore * Matches.Count, rule.UnmatchedScore))
      End If

    Catch ex As Exception
    End Try

  End Sub

  Private Shared Sub RunRule_Likes(ByVal tweet As Types.Tweet, ByVal rule As Types.Rules.Rule)

    Select Case rule.LikesComparison

      Case Types.Rules.Rule.Comparison.Equal
        ' The tweet's count is on the left: with LikesCount 10, GreaterThan matches a tweet with 11
        ' likes.
        ApplyRuleScore(tweet, rule, If(tweet.FavouriteCount = rule.LikesCount, rule.MatchedScore, rule.UnmatchedScore))

      Case Types.Rules.Rule.Comparison.GreaterThan
        ApplyRuleScore(tweet, rule, If(tweet.FavouriteCount > rule.LikesCount, rule.MatchedScore, rule.UnmatchedScore))

      Case Types.Rules.Rule.Comparison.LessThan
        ApplyRuleScore(tweet, rule, If(tweet.FavouriteCount < rule.LikesCount, rule.MatchedScore, rule.UnmatchedScore))

      Case Types.Rules.Rule.Comparison.NotEqual
        ApplyRuleScore(tweet, rule, If(tweet.FavouriteCount <> rule.LikesCount, rule.MatchedScore, rule.UnmatchedScore))

    End Select

  End Sub

  ''' <summary>
  ''' Follows the same pattern as likes, comparing the tweet's RetweetCount with the rule's
  ''' RetweetCount.
  ''' </summary>
  Private Shared Sub RunRule_Retweets(ByVal tweet As Types.Tweet, ByVal rule As Types.Rules.Rule)

    Select Case rule.RetweetsComparison

      Case Types.Rules.Rule.Comparison.Equal
        ApplyRuleScore(tweet, rule, If(tweet.RetweetCount = rule.RetweetCount, rule.MatchedScore, rule.UnmatchedScore))

      Case Types.Rules.Rule.Comparison.GreaterThan
        ApplyRuleScore(tweet, rule, If(tweet.RetweetCount > rule.RetweetCount, rule.MatchedScore, rule.UnmatchedScore))

      Case Types.Rules.Rule.Comparison.LessThan
        ApplyRuleScore(tweet, rule, If(tweet.RetweetCount < rule.RetweetCount, rule.MatchedScore, rule.UnmatchedScore))

      Case Types.Rules.Rule.Comparison.NotEqual
        ApplyRuleScore(tweet, rule, If(tweet.RetweetCount <> rule.RetweetCount, rule.MatchedScore, rule.UnmatchedScore))

    End Select

  End Sub

  ''' <summary>
  ''' A linear search that returns the first set with an equal Guid, or Nothing when there is none.
  ''' </summary>
  Friend Shared Function GetRuleSetByGuid(ByVal guid As String) As Types.RuleSet

    For i As Integer = 0 To List.Count - 1
      If List(i).Guid = guid Then Return List(i)
    Next

    Return Nothing

  End Function

  ''' <summary>
  ''' The score is always added. The rule is recorded in MatchedRules only when the score is
  ''' non-zero, and only once per tweet, so an unmatched rule with a non-zero UnmatchedScore is
  ''' listed as well.
  ''' </summary>
  Private Shared Function ApplyRuleScore(ByVal tweet As Types.Tweet, ByVal rule As Types.Rules.BaseRule, ByVal score As Integer) As Integer

    tweet.Score += score

    If score <> 0 Then
      If tweet.MatchedRules Is Nothing Then
        tweet.MatchedRules = New List(Of Types.Rules.BaseRule)
        tweet.MatchedRules.Add(rule)
      Else
        If Not tweet.MatchedRules.Contains(rule) Then tweet.MatchedRules.Add(rule)
      End If
    End If

    Return tweet.Score

  End Function

  ''' <summary>Filters <see cref="Archive.List"/> into <see cref="ScoredTweets"/> depending on the state of actions to take.</summary>
  Friend Shared Sub FilterScoredTweets()

    ' Keeps only tweets with Score > 0, so negatively scored tweets are hidden along with unscored
    ' ones.
    If Startup.AppSettings.TweetScore.HideUnscoredTweets Then
      ScoredTweets = Archive.List.FindAll(Function(ByVal tweet As Types.Tweet) tweet.Score > 0)
    End If

    If Startup.AppSettings.Advanced.TweetScoreRememberPriorSorting Then
      ' The current sort is recorded only when it is not already the score sort applied below, so
      ' that the score sort does not overwrite the user's earlier sort.
      If Common.Forms.Main.lvwTweets.LastSortColumn IsNot Common.Forms.Main.lvwTweets_Score OrElse Common.Forms.Main.lvwTweets.LastSortOrder <> Startup.AppSettings.Advanced.TweetScoreSortDescending Then
        LastSortColumn = Common.Forms.Main.lvwTweets.LastSortColumn
        LastSortOrder = Common.Forms.Main.lvwTweets.LastSortOrder
      End If
    Else
      LastSortColumn = Nothing
      LastSortOrder = SortOrder.None
    End If

    If Startup.AppSettings.TweetScore.HideUnscoredTweets Then
      ' The view shows only ScoredTweets, and the button to return to the normal view is shown.
      Common.Forms.Main.lvwTweets.SetObjects(ScoredTweets)
      Common.Forms.Main.tbrTweets_BackToNormalView.Visible = True
    End If

    ' A setting of None leaves the current sort order in place.
    If Startup.AppSettings.Advanced.TweetScoreSortDescending <> SortOrder.None Then
      Common.Forms.Main.lvwTweets.Sort(Common.Forms.Main.lvwTweets_Score, Startup.AppSettings.Advanced.TweetScoreSortDescending)
    End If

  End Sub

End Class

End Namespace
