Imports System.IO
Imports System.Reflection
Imports TD
Imports TD.Twitter
Imports TD.Types
Imports TD.Types.Rules
Imports Xunit

''' <summary>
''' Twitter Delitter: Tweet Score rules (text, created date, likes, retweets), Verify, a run over the archive and the
''' .trs files of the rule-set editor.
''' </summary>
<Collection("TD")>
Public Class TDScoreTests
    Implements IDisposable

    ''' <summary>
    ''' Every test instance gets its own temporary folder, named with a fresh GUID, so the .trs
    ''' files of separate runs cannot collide. Dispose deletes the folder and all its contents.
    ''' </summary>
    Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), "tdscore-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Field initializers run before the constructor body, so this reads the settings object
    ''' Startup held before the constructor replaces it. Dispose puts that object back.
    ''' </summary>
    Private ReadOnly _previousSettings As Object = SettingsField.GetValue(Nothing)
    ''' <summary>
    ''' A Settings object with its defaults, installed as the program's settings for one test. Flags
    ''' a test changes, such as HideUnscoredTweets, are therefore dropped with the instance.
    ''' </summary>
    Private ReadOnly _settings As New Settings

    Private Shared ReadOnly Property SettingsField As FieldInfo
        Get
            ' The field is private and shared, so it is reached by reflection and read and written
            ' with Nothing as the target.
            Return GetType(Startup).GetField("_appSettings", BindingFlags.NonPublic Or BindingFlags.Static)
        End Get
    End Property

    Public Sub New()
        Directory.CreateDirectory(_folder)
        SettingsField.SetValue(Nothing, _settings)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SettingsField.SetValue(Nothing, _previousSettings)
        ' Archive.List is shared program state, so the tweets the Run test adds must be removed
        ' before another test runs.
        Archive.List.Clear()
        If Directory.Exists(_folder) Then Directory.Delete(_folder, True)
    End Sub

    ''' <summary>
    ''' Every tweet is dated 1 June at noon of the given year, so the date rules below compare by
    ''' year alone. Likes and retweets default to 0.
    ''' </summary>
    Private Shared Function NewTweet(text As String, Optional likes As Integer = 0, Optional retweets As Integer = 0, Optional year As Integer = 2020) As Tweet
        Return New Tweet With {.Text = text, .FavouriteCount = likes, .RetweetCount = retweets, .TimeStamp = New Date(year, 6, 1, 12, 0, 0)}
    End Function

    ''' <summary>
    ''' The result is read from the tweet's own Score, which RunRule adds to. Each call therefore
    ''' needs a new tweet, or the scores of earlier rules carry over.
    ''' </summary>
    Private Shared Function Score(tweet As Tweet, rule As Rule) As Integer
        Scoring.RunRule(tweet, rule)
        Return tweet.Score
    End Function

    <Fact>
    Public Sub TextRule_AddsTheScoreForEachMatch_IgnoringCase()
        ' The pattern sets no case option, yet all three spellings count: 3 matches × 5 = 15.
        Dim rule As New Rule With {.TextRegexPattern = "coffee", .MatchedScore = 5}
        Dim tweet = NewTweet("Coffee coffee COFFEE all day")
        Assert.Equal(15, Score(tweet, rule))
        Assert.Contains(rule, tweet.MatchedRules)
        ' With no UnmatchedScore set, a tweet that does not match stays at 0.
        Assert.Equal(0, Score(NewTweet("tea"), rule))
    End Sub

    <Fact>
    Public Sub TextRule_MatchOnce_AddsTheScoreOnce()
        ' The same three matches give 5 here, not 15.
        Dim rule As New Rule With {.TextRegexPattern = "coffee", .MatchedScore = 5, .TextMatchOnce = True}
        Assert.Equal(5, Score(NewTweet("Coffee coffee COFFEE all day"), rule))
    End Sub

    <Fact>
    Public Sub Rule_WithoutAMatch_AddsTheUnmatchedScore()
        Dim rule As New Rule With {.TextRegexPattern = "coffee", .MatchedScore = 5, .UnmatchedScore = -2}
        Dim tweet = NewTweet("tea")
        Assert.Equal(-2, Score(tweet, rule))
        ' The rule is listed in MatchedRules although the text did not match, because it still
        ' added -2 to the tweet.
        Assert.Contains(rule, tweet.MatchedRules)
    End Sub

    <Fact>
    Public Sub LikeCountRule_ComparesTheTweetsLikesWithTheRule()
        ' The comparison is strict: 11 likes scores 2, while exactly 10 scores nothing.
        Dim moreThan As New Rule With {.Field = Rule.MatchField.LikeCount, .LikesComparison = Rule.Comparison.GreaterThan, .LikesCount = 10, .MatchedScore = 2}
        Assert.Equal(2, Score(NewTweet("a", likes:=11), moreThan))
        Assert.Equal(0, Score(NewTweet("a", likes:=10), moreThan))
        ' LessThan: 4 likes is below 10 and scores 3, while 25 likes scores 0.
        Dim fewerThan As New Rule With {.Field = Rule.MatchField.LikeCount, .LikesComparison = Rule.Comparison.LessThan, .LikesCount = 10, .MatchedScore = 3}
        Assert.Equal(3, Score(NewTweet("a", likes:=4), fewerThan))
        Assert.Equal(0, Score(NewTweet("a", likes:=25), fewerThan))
    End Sub

    <Fact>
    Public Sub RetweetCountRule_ComparesTheTweetsRetweetsWithTheRule()
        Dim moreThan As New Rule With {.Field = Rule.MatchField.RetweetCount, .RetweetsComparison = Rule.Comparison.GreaterThan, .RetweetCount = 4, .MatchedScore = 3}
        Assert.Equal(3, Score(NewTweet("a", retweets:=5), moreThan))
        Assert.Equal(0, Score(NewTweet("a", retweets:=1), moreThan))
        ' Equal needs the exact count: 1 retweet against RetweetCount 1 scores 7.
        Dim equalTo As New Rule With {.Field = Rule.MatchField.RetweetCount, .RetweetsComparison = Rule.Comparison.Equal, .RetweetCount = 1, .MatchedScore = 7}
        Assert.Equal(7, Score(NewTweet("a", retweets:=1), equalTo))
    End Sub

    <Fact>
    Public Sub CreatedDateRule_OlderThanMatchesTweetsBeforeTheDate()
        ' A tweet from 1 June 2019 falls before 1 January 2020 and matches LessThan; one from 2021
        ' does not.
        Dim olderThan As New Rule With {.Field = Rule.MatchField.CreatedDate, .CreatedDateComparison = Rule.Comparison.LessThan, .CreatedDate = New Date(2020, 1, 1), .MatchedScore = 4}
        Assert.Equal(4, Score(NewTweet("a", year:=2019), olderThan))
        Assert.Equal(0, Score(NewTweet("a", year:=2021), olderThan))
        Dim newerThan As New Rule With {.Field = Rule.MatchField.CreatedDate, .CreatedDateComparison = Rule.Comparison.GreaterThan, .CreatedDate = New Date(2020, 1, 1), .MatchedScore = 4}
        Assert.Equal(4, Score(NewTweet("a", year:=2021), newerThan))
        ' A date rule without a date scores nothing.
        Assert.Equal(0, Score(NewTweet("a", year:=2019), New Rule With {.Field = Rule.MatchField.CreatedDate, .MatchedScore = 4}))
    End Sub

    <Fact>
    Public Sub Verify_CatchesAnInvalidRegularExpression()
        Dim ruleSet As New RuleSet("Coffee")
        ruleSet.Rules.Add(New Rule With {.TextRegexPattern = "coff(ee", .MatchedScore = 5})
        ' The group is never closed, so the pattern is not a valid regular expression. Verify
        ' reports this as an issue, and its message says so.
        Dim result = Scoring.Verify(ruleSet)
        Assert.True(result.IssueFound)
        Assert.Contains("regular expression", result.VerificationMessage)
        ' Closing the group clears the issue, so the pattern alone caused it.
        ruleSet.Rules(0).TextRegexPattern = "coff(ee)"
        Assert.False(Scoring.Verify(ruleSet).IssueFound)
    End Sub

    <Fact>
    Public Sub Run_ClearsScoresBeforeRunning_AndHidesUnscoredTweets()
        ' Run's effect on the view is checked through TD.Common.Forms.Main. A fresh main window is
        ' installed for the test, then disposed, and the previous window is restored in Finally.
        Dim previousMain = TD.Common.Forms._main
        TD.Common.Forms._main = New TD.Forms.Main()
        Try
            Archive.List.AddRange({NewTweet("coffee", likes:=25), NewTweet("tea")})
            Dim ruleSet As New RuleSet("Coffee")
            ruleSet.Rules.Add(New Rule With {.TextRegexPattern = "coffee", .MatchedScore = 5})
            ' No LikesComparison is set. With the default comparison, 25 likes against 10 still
            ' scores 2, which the total of 7 below bears out.
            ruleSet.Rules.Add(New Rule With {.Field = Rule.MatchField.LikeCount, .LikesCount = 10, .MatchedScore = 2})
            ' The rule is disabled, so it is skipped. Otherwise "tea" would score 100 and change
            ' the total.
            ruleSet.Rules.Add(New Rule With {.TextRegexPattern = "tea", .MatchedScore = 100, .Enabled = False})
            _settings.TweetScore.HideUnscoredTweets = True

            ' 7 = 5 for "coffee" + 2 for the likes, all on the first tweet. The second run also
            ' returns 7 because scores are cleared before each run by default, and MatchedRules
            ' stays at 2 rather than growing to 4.
            Assert.Equal(7, Scoring.Run(ruleSet))
            Assert.Equal(7, Scoring.Run(ruleSet))
            Assert.Equal(2, Archive.List(0).MatchedRules.Count)
            ' With HideUnscoredTweets set, only the scored tweet is left, and the button back to
            ' the normal view becomes available.
            Assert.Equal({Archive.List(0)}, Scoring.ScoredTweets)
            Assert.True(TD.Common.Forms.Main.tbrTweets_BackToNormalView.Available)

            _settings.TweetScore.ClearScoresBeforeRunning = False
            ' Without clearing, this run adds to the previous 7, giving 14.
            Assert.Equal(14, Scoring.Run(ruleSet))
        Finally
            TD.Common.Forms._main.Dispose()
            TD.Common.Forms._main = previousMain
        End Try
    End Sub

    <Fact>
    Public Sub TrsFile_RoundTripsTheRuleSet()
        ' The version has four parts and the rule set has notes and an image key, so the round
        ' trip checks more than the rules.
        Dim ruleSet As New RuleSet("Coffee") With {.Notes = "morning", .ImageKey = "icon:gun", .Version = New Version(2, 3, 0, 1)}
        ruleSet.Rules.Add(New Rule With {.TextRegexPattern = "coffee", .MatchedScore = 5, .TextMatchOnce = True})
        ruleSet.Rules.Add(New Rule With {.Field = Rule.MatchField.LikeCount, .LikesComparison = Rule.Comparison.LessThan, .LikesCount = 10, .MatchedScore = 2, .UnmatchedScore = -1, .Enabled = False})
        Dim file = Path.Combine(_folder, "Coffee.trs")

        ' Export and Import report success through flags on their results. A failure shows up as
        ' False rather than as an exception.
        Assert.True(Scoring.Export(ruleSet, file).Exported)
        Dim imported = Scoring.Import(file)

        Assert.True(imported.Imported)
        With imported.Imports
            ' The Guid is never set by the test, yet it must come back equal, so the file carries
            ' the rule set's own Guid.
            Assert.Equal({ruleSet.Name, ruleSet.Notes, ruleSet.ImageKey, ruleSet.Guid}, {.Name, .Notes, .ImageKey, .Guid})
            Assert.Equal(ruleSet.Version, .Version)
            Assert.Equal(2, .Rules.Count)
            Assert.Equal(("coffee", 5, True, True), (.Rules(0).TextRegexPattern, .Rules(0).MatchedScore, .Rules(0).TextMatchOnce, .Rules(0).Enabled))
            Assert.Equal((Rule.MatchField.LikeCount, Rule.Comparison.LessThan, 10, 2, -1, False), (.Rules(1).Field, .Rules(1).LikesComparison, .Rules(1).LikesCount, .Rules(1).MatchedScore, .Rules(1).UnmatchedScore, .Rules(1).Enabled))
            ' Each imported rule's Parent is the imported rule set object itself.
            Assert.Same(imported.Imports, .Rules(1).Parent)
        End With
        ' A file that does not exist gives Imported False.
        Assert.False(Scoring.Import(Path.Combine(_folder, "missing.trs")).Imported)
    End Sub

End Class
