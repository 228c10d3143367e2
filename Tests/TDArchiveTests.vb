Imports System.IO
Imports System.Reflection
Imports TD
Imports TD.Twitter
Imports TD.Types
Imports Xunit

''' <summary>
''' Twitter Delitter: importing a Twitter data archive (tweet.js, .csv, .zip/.7z through 7z), keeping it in Tweets.json,
''' the filter rules of the main list, and the CSV/TSV export of the rows shown.
''' </summary>
<Collection("TD")>
Public Class TDArchiveTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance of the class for each test, so each test gets its own folder;
    ''' Collection("TD") keeps tests of that collection from running at the same time over the
    ''' shared TD state.
    ''' </summary>
    Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), "tdarchive-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Field initializers run before New, so these are the values in place before the constructor
    ''' replaces them; Dispose puts them back in this order.
    ''' </summary>
    Private ReadOnly _previous As Object() = {GetShared("_app"), GetShared("_appSettings"), TD.Common.Forms._main}
    Private ReadOnly _settings As New Settings
    ''' <summary>
    ''' Set only by StartApp, so it is Nothing in tests that don't call it, hence the ?. in Dispose.
    ''' </summary>
    Private _app As FW.AppFramework.App

    Public Sub New()
        Directory.CreateDirectory(_folder)
        _settings.Advanced.TempPath = _folder
        ' Startup's shared settings become _settings, so Filtering and Export read the values each
        ' test sets.
        SetShared("_appSettings", _settings)
        TD.Common.Forms._main = New TD.Forms.Main()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' This test's Main is disposed before the previous form is put back.
        TD.Common.Forms._main.Dispose()
        SetShared("_app", _previous(0))
        SetShared("_appSettings", _previous(1))
        TD.Common.Forms._main = CType(_previous(2), TD.Forms.Main)
        _app?.Dispose()
        ' Archive.List and Queue.List are shared lists; clearing them keeps one test's tweets out
        ' of the next.
        Archive.List.Clear()
        TD.Twitter.Queue.List.Clear()
        ' The folder goes last, after the App whose data lies under it has been disposed.
        If Directory.Exists(_folder) Then Directory.Delete(_folder, True)
    End Sub

#Region " Helpers "

    ''' <summary> Startup keeps App and the settings in private fields (App as a WithEvents property). </summary>
    Private Shared Function GetShared(name As String) As Object
        ' A property is looked for first and a field second, since _app is a WithEvents property
        ' and the settings a field.
        Dim p = GetType(Startup).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Static)
        If p IsNot Nothing Then Return p.GetValue(Nothing)
        Return GetType(Startup).GetField(name, BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
    End Function

    Private Shared Sub SetShared(name As String, value As Object)
        Dim p = GetType(Startup).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Static)
        ' Same lookup order as GetShared.
        If p IsNot Nothing Then p.SetValue(Nothing, value) Else GetType(Startup).GetField(name, BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, value)
    End Sub

    ''' <summary> A started FW App (no mutex, no display calls) with its data under the test folder. </summary>
    Private Sub StartApp()
        Dim previous = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        ' XDG_CONFIG_HOME points at _folder only while the App is built, and the Finally restores
        ' it even if the constructor throws.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", _folder)
        Try
            _app = New FW.AppFramework.App("TDArchiveTest", "TDARCHIVE_TEST", {"-nomutex", "-basicui", "-nosetcompatiblefont"})
        Finally
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", previous)
        End Try
        ' Startup's _app is set too, so code reading the App through Startup sees this one.
        SetShared("_app", _app)
    End Sub

    Private Const WEB As String = "<a href='https://mobile.twitter.com' rel='nofollow'>Twitter Web App</a>"
    Private Const ANDROID As String = "<a href='http://twitter.com/download/android' rel='nofollow'>Twitter for Android</a>"

    ''' <summary> One element of Twitter's tweet.js (single quotes stand for double quotes). </summary>
    Private Shared Function JsTweet(id As Integer, created As String, text As String, source As String, Optional more As String = "") As String
        ' Builds the element with single quotes, then turns them into JSON: the source's quotes
        ' become \' and then \", so they stay escaped inside the string. E.g. href='x' ends up as
        ' href=\"x\". more is added inside the tweet object after lang.
        Return ("{ 'tweet' : { 'id' : '" & id & "', 'id_str' : '" & id & "', 'created_at' : '" & created & "', 'full_text' : '" & text &
                "', 'source' : '" & source.Replace("'", "\'") & "', 'favorite_count' : '2', 'retweet_count' : '1', 'truncated' : false, 'lang' : 'en'" &
                more & " } }").Replace("\'", "\""").Replace("'", """")
    End Function

    ''' <summary> tweet.js with three tweets: a reply, a retweet, and one with a hashtag and a link. </summary>
    Private Shared ReadOnly ThreeTweetsJs As String = "window.YTD.tweet.part0 = [ " & String.Join(", ",
        JsTweet(3, "Fri Mar 15 09:30:00 +0000 2019", "@bob thanks", WEB, ", 'in_reply_to_status_id' : '100', 'in_reply_to_status_id_str' : '100', 'entities' : { 'user_mentions' : [ { 'name' : 'Bob', 'screen_name' : 'bob', 'id' : '200', 'id_str' : '200' } ] }"),
        JsTweet(2, "Mon Jun 01 18:00:00 +0000 2020", "RT @carol: news &amp; more", ANDROID),
        JsTweet(1, "Tue Jul 07 12:15:00 +0000 2020", "Loving #dotnet https://t.co/abc", WEB, ", 'entities' : { 'hashtags' : [ { 'text' : 'dotnet' } ], 'urls' : [ { 'url' : 'https://t.co/abc', 'expanded_url' : 'https://example.org/post', 'display_url' : 'example.org/post' } ] }")) & " ]"

    Private Shared Sub AssertThreeTweets()
        Assert.Equal(3, Archive.List.Count)
        Dim reply = Archive.GetTweetById(3), retweet = Archive.GetTweetById(2), linked = Archive.GetTweetById(1)
        Assert.Equal("@bob thanks", reply.Text)
        Assert.Equal(100L, reply.ReplyToStatusId)
        Assert.Equal("bob", reply.Entities.UserMentions(0).ScreenName)
        ' "+0000" is UTC; comparing after ToUniversalTime keeps the check the same in any local
        ' time zone.
        Assert.Equal(New DateTime(2019, 3, 15, 9, 30, 0, DateTimeKind.Utc), reply.TimeStamp.ToUniversalTime())
        ' The &amp; of tweet.js must be decoded to &.
        Assert.Equal("RT @carol: news & more", retweet.Text)
        Assert.Equal(1, retweet.RetweetCount)
        Assert.Equal("dotnet", linked.Entities.Hashtags(0).Text)
        Assert.Equal("https://example.org/post", linked.Entities.Urls(0).ExpandedUrl)
        Assert.Equal({3, 2, 1}, Archive.List.Select(Function(t) t.Index).ToArray())
        ' Years newest first: 2020 from tweets 2 and 1, 2019 from tweet 3, each once.
        Assert.Equal({2020, 2019}, Archive.Years.ToArray())
        Assert.Equal({"Twitter for Android", "Twitter Web App"}, Sources.List.Select(Function(s) s.Name).ToArray())
    End Sub

    ''' <summary> Packs entry (a path inside the archive) holding tweet.js into an archive with 7z. </summary>
    Private Function MakeArchive(fileName As String, entry As String) As String
        ' Files are staged under _folder and the staging folder is removed once packed, so only
        ' the archive remains.
        Dim staging = Path.Combine(_folder, "staging")
        Dim target = Path.Combine(staging, entry)
        Directory.CreateDirectory(Path.GetDirectoryName(target))
        File.WriteAllText(target, ThreeTweetsJs)
        Dim result = Path.Combine(_folder, fileName)
        ' 7z must be on the path. With staging as working directory and entry relative, the
        ' archive stores entry's own path (data/tweet.js or tweet.js). Redirecting output needs
        ' UseShellExecute False.
        Using p = Process.Start(New ProcessStartInfo("7z", $"a ""{result}"" ""{entry}""") With {.WorkingDirectory = staging, .UseShellExecute = False, .RedirectStandardOutput = True})
            ' Output is read to the end before WaitForExit so a full pipe can't stall 7z.
            p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        End Using
        Directory.Delete(staging, True)
        Return result
    End Function

    ''' <summary> The import dialog's call; run off this thread, whose WinForms context has no message loop here. </summary>
    Private Shared Function Import(fileName As String) As Boolean
        ' Task.Run runs the load on a pool thread; Result blocks until it ends and rethrows a
        ' failure wrapped in an AggregateException.
        Return Task.Run(Function() Archive.LoadFromFile(fileName)).Result
    End Function

    Private Function WriteFile(name As String, content As String) As String
        Dim fileName = Path.Combine(_folder, name)
        File.WriteAllText(fileName, content)
        Return fileName
    End Function

#End Region

#Region " Import "

    <Fact>
    Public Sub TweetJs_IsReadByTheLoader()
        Assert.True(Archive.LoadFromJs(WriteFile("tweet.js", ThreeTweetsJs)))
        AssertThreeTweets()
    End Sub

    <Fact>
    Public Sub Csv_IsReadByTheLoader()
        ' A header and two rows: the first a reply with &amp;, a quoted source whose quotes are
        ' doubled, and two comma-joined URLs in one quoted field; the second a retweet whose
        ' timestamp has no zone.
        Dim csv = WriteFile("tweets.csv",
            """tweet_id"",""in_reply_to_status_id"",""in_reply_to_user_id"",""timestamp"",""source"",""text"",""retweeted_status_id"",""retweeted_status_user_id"",""retweeted_status_timestamp"",""expanded_urls""" & vbLf &
            "20,10,5,2014-05-01 10:00:00 +0000,""<a href=""""http://twitter.com"""" rel=""""nofollow"""">Twitter Web Client</a>"",""Yes, &amp; thanks"",,,,""http://a.example,http://b.example""" & vbLf &
            "10,,,2013-01-02 03:04:05,web,RT plain,7,8,2013-01-01 00:00:00," & vbLf)
        ' Import goes through LoadFromFile, which chooses the reader; here the .csv one.
        Assert.True(Import(csv))
        Assert.Equal(2, Archive.List.Count)
        Dim reply = Archive.GetTweetById(20), retweet = Archive.GetTweetById(10)
        Assert.Equal("Yes, & thanks", reply.Text)
        Assert.Equal(10L, reply.ReplyToStatusId)
        Assert.Equal({"http://a.example", "http://b.example"}, reply.ExpandedUrls)
        Assert.Equal(New DateTime(2014, 5, 1, 10, 0, 0, DateTimeKind.Utc), reply.TimeStamp.ToUniversalTime())
        Assert.Equal(7L, retweet.RetweetedStatusId)
        ' Newest year first: 2014 from tweet 20, 2013 from tweet 10.
        Assert.Equal({2014, 2013}, Archive.Years.ToArray())
    End Sub

    ''' <summary> Twitter's archive keeps tweet.js in data\; a hand-made one may hold it at the root. </summary>
    <Theory>
    <InlineData("twitter.zip", "data/tweet.js")>
    <InlineData("root.zip", "tweet.js")>
    Public Sub Archive_IsUnpackedBy7zAndRead(fileName As String, entry As String)
        ' The packed archive is imported with a started App in place, its data under the test
        ' folder.
        StartApp()
        Assert.True(Import(MakeArchive(fileName, entry)))
        AssertThreeTweets()
    End Sub

    <Fact>
    Public Sub NonArchive_IsRefusedByTheArchiver()
        ' FW's archiver, not the tweet Archive: a file that is not a zip must make Decompress
        ' return False.
        Dim unpack As New FW.IO.File.Archive(Nothing) With {.Filename = WriteFile("bad.zip", "not a zip"), .DecompressionDestination = Path.Combine(_folder, "out")}
        Assert.False(unpack.Decompress())
    End Sub

    <Fact>
    Public Sub MalformedTweetJs_IsRefused_AndTheArchiveStays()
        Archive.LoadFromJs(WriteFile("tweet.js", ThreeTweetsJs))
        ' A tweet with no fields and an empty file are both refused; the three tweets loaded
        ' before stay, and IsLoading is False again after the failures.
        Assert.False(Archive.LoadFromJs(WriteFile("bad.js", "[ { ""tweet"" : { } } ]")))
        Assert.False(Archive.LoadFromJs(WriteFile("empty.js", "")))
        Assert.Equal(3, Archive.List.Count)
        Assert.False(Archive.IsLoading)
    End Sub

    <Fact>
    Public Sub SavedArchive_IsReadBackOnTheNextStart()
        StartApp()
        ' The "AppData-TweetArchive" location is pointed into the test folder, so Save writes
        ' there and Load reads the same file back after the list is cleared.
        _app.Locations.File.Custom("AppData-TweetArchive") = Path.Combine(_folder, "Tweets.json")
        Archive.LoadFromJs(WriteFile("tweet.js", ThreeTweetsJs))
        Archive.Save()
        Archive.List.Clear()
        Assert.True(Archive.Load())
        AssertThreeTweets()
    End Sub

#End Region

#Region " Filtering "

    ''' <summary> Ids: 1 plain 2019 web, 2 reply, 3 retweet, 4 media, 5 hashtag, 6 mention, 7 symbol, 8 url, 9 queued (Android, 2021). </summary>
    Private Shared Function SampleTweets() As List(Of Tweet)
        Dim list As New List(Of Tweet)
        For id = 1 To 9
            ' list(i) holds id i + 1. Tweet 1 is from 2019, tweet 9 from 2021 and from Android,
            ' the rest from 2020 and the web, all on 1 June.
            list.Add(New Tweet With {.TweetId = id, .Text = "tweet " & id, .Source = If(id = 9, ANDROID, WEB), .TimeStamp = New DateTime(If(id = 1, 2019, If(id = 9, 2021, 2020)), 6, 1)})
        Next
        list(1).ReplyToStatusIdRaw = "100"
        list(2).RetweetedStatusId = 55
        list(3).Entities.Media.Add(New TweetEntities.MediaEntity With {.MediaType = "photo"})
        list(4).Entities.Hashtags.Add(New TweetEntities.HashtagEntity With {.Text = "tag"})
        list(5).Entities.UserMentions.Add(New TweetEntities.UserMentionEntity With {.ScreenName = "bob"})
        list(6).Entities.Symbols.Add(New TweetEntities.SymbolEntity With {.Text = "MSFT"})
        list(7).ExpandedUrls = {"https://example.org"}
        list(8).InDeletionQueue = True
        ' Texts set after the flags: tweet 1 holds a comma and quotes for the export, tweets 3 and
        ' 6 start with "RT" and "@" for the regex.
        list(0).Text = "My cat, ""Tom"""
        list(2).Text = "RT @carol: news"
        list(5).Text = "@bob hi"
        Return list
    End Function

    Private Shared Function Passing() As Long()
        ' Ids, in sample order, of the tweets ModelFilter lets through under the current
        ' _settings.Filtering.
        Return SampleTweets().Where(Function(t) Filtering.ModelFilter(t)).Select(Function(t) t.TweetId).ToArray()
    End Function

    Private Function Shown() As Long()
        ' FilteredObjects are the main list's objects that pass its current filter.
        Return TD.Common.Forms.Main.lvwTweets.FilteredObjects.Cast(Of Tweet).Select(Function(t) t.TweetId).ToArray()
    End Function

    <Theory>
    <InlineData("All", "1,2,3,4,5,6,7,8,9")>
    <InlineData("IsReply", "2")>
    <InlineData("IsRetweet", "3")>
    <InlineData("ContainsMedia", "4")>
    <InlineData("ContainsHashtags", "5")>
    <InlineData("ContainsMentions", "6")>
    <InlineData("ContainsSymbols", "7")>
    <InlineData("ContainsUrls", "8")>
    <InlineData("InDeletionQueue", "9")>
    Public Sub EachFlag_ShowsOnlyItsTweets(flag As String, expected As String)
        _settings.Filtering.Reset()
        ' After Reset the one flag named by the row is switched on by reflection; alone it passes
        ' just its own tweet, and All passes all nine.
        GetType(SettingsClasses.Filtering).GetProperty(flag).SetValue(_settings.Filtering, True)
        Assert.Equal(expected.Split(","c).Select(Function(s) CLng(s)).ToArray(), Passing())
    End Sub

    <Fact>
    Public Sub NoFilter_ShowsNothing_SourceAndYear_ShowTheirTweets()
        _settings.Filtering.Reset()
        ' After Reset no flag, source or year is chosen, so nothing passes; sources and years add
        ' up: Android adds tweet 9, 2019 adds tweet 1.
        Assert.Empty(Passing())
        _settings.Filtering.Source.Add("Twitter for Android")
        Assert.Equal({9L}, Passing())
        _settings.Filtering.Dates.Add(2019)
        Assert.Equal({1L, 9L}, Passing())
        _settings.Filtering.Source.Clear()
        Assert.Equal({1L}, Passing())
    End Sub

    <Fact>
    Public Sub Text_NarrowsTheFlags_CaseSensitively()
        ' With a new Settings' filter, "cat" passes only tweet 1, "My cat, "Tom""; "Cat" passes
        ' none, as the match keeps case.
        _settings.Filtering.Text = "cat"
        Assert.Equal({1L}, Passing())
        _settings.Filtering.Text = "Cat"
        Assert.Empty(Passing())
        _settings.Filtering.All = False
        _settings.Filtering.IsRetweet = True
        _settings.Filtering.Text = "tweet"
        ' Text and flags must both hold: the only retweet, "RT @carol: news", doesn't contain
        ' "tweet".
        Assert.Empty(Passing())
    End Sub

    <Fact>
    Public Sub Regex_IsApplied_AndABadOneKeepsTheLastFilter()
        TD.Common.Forms.Main.lvwTweets.SetObjects(SampleTweets())
        _settings.Filtering.UseRegEx = True
        ' "rt" matches "RT @carol: news", so the regex ignores case, unlike plain text; with "@bob
        ' hi" that leaves tweets 3 and 6.
        _settings.Filtering.Text = "^(rt|@)"
        Filtering.ApplyFiltering()
        Assert.Equal({3L, 6L}, Shown())
        ' The unclosed parenthesis makes the pattern invalid: the status bar shows the error and
        ' the list keeps showing 3 and 6.
        _settings.Filtering.Text = "dot(net"
        Filtering.ApplyFiltering()
        Assert.StartsWith("RegEx Error", TD.Common.Forms.Main.tssGeneral.Text)
        Assert.Equal({3L, 6L}, Shown())
    End Sub

    ''' <summary> Ticking items of the filter pane, then Reset; its icons faded out to nothing. </summary>
    <Fact>
    Public Sub FilterPane_TicksFilter_AndResetShowsAll_WithItsIconsHidden()
        StartApp()
        ' Reading Handle creates the window the filter pane needs.
        Dim main = TD.Common.Forms.Main, handle = main.Handle
        Archive.List = SampleTweets()
        ' The pane's choices, the 2019 year among them, come from Archive.List.
        Archive.ObtainFilteringOptionsFromList()
        _settings.Tweets.ReduceContrastOfFilterIcons = True
        _settings.Advanced.FilterIconOpacity = 0
        main.SetupGui_Filtering()
        ' With opacity 0 and reduced contrast on, the first image's pixel at (8, 8) has alpha 0.
        Assert.Equal(0, CType(main.imlImages.Images(0), Drawing.Bitmap).GetPixel(8, 8).A)
        Archive.Display()
        Assert.Equal(9, Shown().Length)
        ' Ticking one flag unticks All; ticking 2019 then adds tweet 1, and Reset ticks All again.
        main.ItemFilter_HasReplies.Checked = True
        Assert.False(main.ItemFilter_All.Checked)
        Assert.Equal({2L}, Shown())
        main.lvwFiltering.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "2019").Checked = True
        Assert.Equal({1L, 2L}, Shown())
        Filtering.Reset()
        Assert.True(main.ItemFilter_All.Checked)
        Assert.Equal(9, Shown().Length)
    End Sub

    <Fact>
    Public Sub SearchQueries_AreRemembered_NewestFirst_UpToTheCount()
        ' Only two queries are kept: each new one goes first and the oldest drops out, so after a,
        ' b, A, c the list is c, A.
        _settings.Filtering.RememberSearchQueriesCount = 2
        For Each query In {"a", "b", "A", "c"}
            Filtering.RememberSearchQuery(query)
        Next
        Assert.Equal({"c", "A"}, _settings.Filtering.RememberedSearchQueries.ToArray())
        ' The search menu holds the same queries in the same order as the setting.
        Assert.Equal({"c", "A"}, TD.Common.Forms.Main.mnuSearch.Items.Cast(Of String).ToArray())
    End Sub

    ''' <summary> F5, an import or a new tweet redisplay the list; the user's filter stays applied. </summary>
    <Fact>
    Public Sub Display_KeepsTheUsersFilter()
        ' The filter is applied before the list is filled; Display must still show only reply 2.
        _settings.Filtering.Reset()
        _settings.Filtering.IsReply = True
        Filtering.ApplyFiltering()
        Archive.List = SampleTweets()
        Archive.Display()
        Assert.Equal({2L}, Shown())
    End Sub

#End Region

#Region " Export "

    ''' <summary> Every field is followed by the delimiter; the text is quoted only where it holds the delimiter, a quote or a line break, with its quotes doubled. </summary>
    <Fact>
    Public Sub Export_WritesTheShownRows_EachFieldFollowedByTheDelimiter()
        Dim tweets = SampleTweets()
        TD.Common.Forms.Main.lvwTweets.SetObjects(tweets)
        ' Only tweets 1 and 2 pass this filter, so only they are exported.
        TD.Common.Forms.Main.lvwTweets.ModelFilter = New BrightIdeasSoftware.ModelFilter(Function(t) CType(t, Tweet).TweetId <= 2)
        Dim fileName = Path.Combine(_folder, "shown.csv")
        Assert.True(Export.AsCsv(fileName, True))
        ' "My cat, "Tom"" holds the delimiter and quotes, so it is quoted with doubled quotes;
        ' "tweet 2" isn't. Each row is id, text and timestamp in the interpolation's default
        ' format, each followed by a comma, and there is no header line.
        Assert.Equal({$"1,""My cat, """"Tom"""""",{tweets(0).TimeStamp},", $"2,tweet 2,{tweets(1).TimeStamp},"}, File.ReadAllLines(fileName))
    End Sub

#End Region

End Class
