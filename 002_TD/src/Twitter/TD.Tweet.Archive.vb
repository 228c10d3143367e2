' Imports tweets from a CSV export or a zipped, 7z or rar archive (CSV or tweet.js script), holds
' them in one shared list, and saves that list as JSON in app data and reloads it from there. Each
' loader clears the shared list and the deletion queue, fills the list, numbers each tweet's
' Index, and then rebuilds the year and source choices that the filter pane offers. The IsLoading
' flag is set while a loader runs. Display copies flagged tweets into the deletion queue and binds
' the list to the main form's list view. The filter settings in Filtering decide which rows
' ModelFilter lets through.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Xml.Serialization
Imports BrightIdeasSoftware
Imports FW.AppFramework
Imports FW.ExtensionMethods
Imports FW.IO.File
Imports Newtonsoft.Json.Linq
Imports System.Text.RegularExpressions
Imports System.Threading.Tasks
Imports System.Web
Imports TD.Types

Namespace Twitter

    ''' <summary>
    ''' Every member is Shared, so the class acts as one process-wide tweet store; the List, Years
    ''' and Filtering fields are read by other forms and modules.
    ''' </summary>
    <XmlType("TD.Twitter.Archive")>
    Friend Class Archive

#Region "Home-Made Objects"

        ''' <summary>
        ''' Holds the filter pane's current choices; ModelFilter reads it for every row it tests,
        ''' and FilteringRequired tells whether any choice is active.
        ''' </summary>
        Friend Class FilteringOptions
            ''' <summary>
            ''' Starting Text at an empty string lets FilteringRequired and ModelFilter read its
            ''' Length without a null check; TextRegex stays Nothing until Text is first set.
            ''' </summary>
            Public Sub New()
                Me._text = ""
            End Sub
            Private _text As String
            Friend Property Text() As String
                Get
                    Return _text
                End Get
                Set(ByVal value As String)
                    ' The regex is rebuilt on every set, case-insensitive; an empty Text gives no
                    ' regex.
                    _text = value

                    ' An invalid pattern, e.g. "(" with no closing bracket, makes the Regex
                    ' constructor throw, so TextRegex becomes Nothing while Text keeps the bad
                    ' pattern; ModelFilter then ignores the text test.
                    Try
                        _textRegex = If(_text.Length > 0, New Regex(_text, RegexOptions.IgnoreCase), Nothing)
                    Catch ex As Exception
                        _textRegex = Nothing
                    End Try
                End Set
            End Property
            Private _textRegex As Regex
            Friend ReadOnly Property TextRegex() As Regex
                Get
                    Return _textRegex
                End Get
            End Property

            ''' <summary>
            ''' A Nothing SentVia means no source filter; each True flag adds one more condition
            ''' that a tweet must meet.
            ''' </summary>
            Friend InDeletionQueue As Boolean, IsReply As Boolean, IsRetweet As Boolean, ContainsUrls As Boolean, SentVia As TweetSource
            ''' <summary>
            ''' Counts a non-empty Text as active even when its pattern failed to compile.
            ''' </summary>
            Friend Function FilteringRequired() As Boolean
                Return _text.Length > 0 OrElse IsReply OrElse IsRetweet OrElse ContainsUrls OrElse (SentVia IsNot Nothing) OrElse InDeletionQueue
            End Function
        End Class

        ''' <summary>
        ''' Keys for the header-to-column map built in LoadFromCsv; the numeric values are not
        ''' column positions.
        ''' </summary>
        <EditorBrowsable(EditorBrowsableState.Advanced)> Friend Enum CsvFields
            TweetId = 0
            ReplyToStatusId
            ReplyToUserId
            TimeStamp
            Source
            Text
            RetweetedStatusId
            RetweetedStatusUserId
            RetweetedStatusTimeStamp
            ExpandedUrls
        End Enum

#End Region

#Region "Properties"

        ''' <summary>
        ''' The single filter state shared by the filter pane and ModelFilter.
        ''' </summary>
        Friend Shared Filtering As New FilteringOptions

        ''' <summary>
        ''' True while a loader is filling List; every loader path sets it back to False before
        ''' returning.
        ''' </summary>
        Friend Shared IsLoading As Boolean

        ''' <summary>
        ''' The in-memory archive; loaders clear and refill it, Load assigns a new instance, and
        ''' Save serialises it.
        ''' </summary>
        Friend Shared Property List As New List(Of Tweet)
        Friend Shared HasRegexError As Boolean
        ''' <summary>
        ''' When True, Save returns without writing anything.
        ''' </summary>
        Friend Shared DoNotSaveArchive As Boolean

        ''' <summary>
        ''' Distinct tweet years, newest first, rebuilt by ObtainFilteringOptionsFromList.
        ''' </summary>
        <Category(""), Description(""), Browsable(True), DefaultValue(GetType(List(Of Integer)), Nothing)>
        Friend Shared Property Years As List(Of Integer)

#End Region

#Region "Methods"

        ''' <summary>
        ''' Picks a loader by file extension and runs it on a thread-pool thread;
        ''' ConfigureAwait(True) resumes on the caller's context, so a UI caller may touch controls
        ''' afterwards. Any other extension shows a message and returns False without changing List.
        ''' </summary>
        Friend Shared Async Function LoadFromFile(ByVal fileName As String) As Task(Of Boolean)
            If fileName.EndsWith(".csv", StringComparison.InvariantCultureIgnoreCase) Then
                Return Await Task.Run(Function() LoadFromCsv(fileName)).ConfigureAwait(True)
            ElseIf StringExtensions.EndsWith(fileName, {".zip", ".7z", ".rar"}) Then
                Return Await Task.Run(Function() LoadFromArchive(fileName)).ConfigureAwait(True)
            End If

            Startup.App.Message("The selected file isn't of a supported type.||Only .zip, .7z, .rar, and .csv files can be imported.", , , Windows.Forms.MessageBoxIcon.Information)
            Return False
        End Function
        ''' <summary>
        ''' Extracts only the known tweet files into a fixed temp subfolder and tries them in order:
        ''' tweets.csv, then root tweet.js, then data\tweet.js. Each later file is tried only if the
        ''' earlier ones failed, and ReconstructTweets runs once the load succeeds.
        ''' </summary>
        Private Shared Function LoadFromArchive(ByVal fileName As String) As Boolean
            ' A configured temp path may contain the %TEMP% token, which is replaced by the system
            ' temp path; an empty setting falls back to the system temp path.
            Dim tempDirectory As String = If(StringExtensions.IsNotEmpty(Startup.AppSettings.Advanced.TempPath), Startup.AppSettings.Advanced.TempPath.Replace("%TEMP%", System.IO.Path.GetTempPath()), System.IO.Path.GetTempPath())
            If StringExtensions.IsEmpty(tempDirectory, True) Then
                Startup.App.Message(String.Format("There was an error getting your temporary directory.{0}{1}  Path: {2}", vbNewLine, vbNewLine, tempDirectory), , , Windows.Forms.MessageBoxIcon.Error)
                Return False
            End If

            Dim tempDirExists = StringExtensions.DirectoryExistsOnDisk(tempDirectory)
            If tempDirExists.Item1 = False Then
                Startup.App.Message(String.Format("The temp path location does not appear to exist. This is where your tweet archive will be temporarily extracted to so it can be read.{0}{1}  Path: {2}", vbNewLine, vbNewLine, tempDirectory), "Uh-oh Poopy-O's!", , Windows.Forms.MessageBoxIcon.Error)
                Return False
            End If

            ' The extraction folder has the same fixed name on every import and is deleted after a
            ' successful load.
            Dim extractToDirectory As String = System.IO.Path.Combine(tempDirectory, "TwitterDelitter-Archive")

            Dim fileArchive As New FW.IO.File.Archive(Startup.App.Locations.File.Archiver)
            fileArchive.DecompressionDestination = extractToDirectory
            fileArchive.Filename = fileName
            ' These entries match the three paths checked below; nothing else in the archive is
            ' extracted.
            fileArchive.Filenames.AddRange({"data\tweet.js", "tweet.js", "tweets.csv"})
            If fileArchive.Decompress() = False Then
                Startup.App.Message("There was an error decompressing the selected archive.", , , Windows.Forms.MessageBoxIcon.Error)
                Return False
            End If

            Dim tweetsCsv As String = System.IO.Path.Combine(extractToDirectory, "tweets.csv")
            Dim tweetsJs As String = System.IO.Path.Combine(extractToDirectory, "tweet.js")
            Dim tweetsJszip As String = System.IO.Path.Combine(extractToDirectory, "data", "tweet.js")

            ' result starts False, so the first check that finds its file decides whether the
            ' later ones still run.
            Dim result As Boolean
            If StringExtensions.ExistsOnDisk(tweetsCsv).Item1 Then
                result = LoadFromCsv(tweetsCsv)
            End If

            If result = False AndAlso StringExtensions.ExistsOnDisk(tweetsJs).Item1 Then
                result = LoadFromJs(tweetsJs)
            End If

            If result = False AndAlso StringExtensions.ExistsOnDisk(tweetsJszip).Item1 Then
                result = LoadFromJs(tweetsJszip)
            End If

            If result = False Then
                Startup.App.Message("The archive does not seem to contain the Tweet.js file; ensure this is a valid Twitter tweets archive.||If it is a valid file, Twitter may have changed the format of the archive and so Twitter Delitter will need to be updated; please inform the author if there does not appear to be a new version out.", , , Windows.Forms.MessageBoxIcon.Error)
                Return False
            End If

            ' Reply counts are added here because LoadFromCsv and LoadFromJs don't call
            ' ReconstructTweets themselves.
            ReconstructTweets()

            StringExtensions.DeleteDirectoryFromDisk(extractToDirectory)

            Return result
        End Function
        ''' <summary>
        ''' Reads a CSV with a header row. Columns are found by header name, not by position, so
        ''' their order may vary. Any conversion or index error is caught and returns False.
        ''' </summary>
        Private Shared Function LoadFromCsv(ByVal fileName As String) As Boolean
            IsLoading = True

            Try
                Dim tweetCount As Integer

                Using file As New Microsoft.VisualBasic.FileIO.TextFieldParser(fileName)
                    file.SetDelimiters(",")
                    file.HasFieldsEnclosedInQuotes = True
                    ' The first ReadFields call reads the header row; the loop below records each
                    ' known header's column position.
                    Dim fields As String() = file.ReadFields

                    Dim x As Integer = 0
                    ' Every key starts at column 0, so a header that is missing from the file
                    ' makes that field read the first column.
                    Dim fieldIndexes As New Dictionary(Of CsvFields, Object)
                    fieldIndexes.Add(CsvFields.TweetId, 0)
                    fieldIndexes.Add(CsvFields.ReplyToStatusId, 0)
                    fieldIndexes.Add(CsvFields.ReplyToUserId, 0)
                    fieldIndexes.Add(CsvFields.TimeStamp, 0)
                    fieldIndexes.Add(CsvFields.Source, 0)
                    fieldIndexes.Add(CsvFields.Text, 0)
                    fieldIndexes.Add(CsvFields.RetweetedStatusId, 0)
                    fieldIndexes.Add(CsvFields.RetweetedStatusUserId, 0)
                    fieldIndexes.Add(CsvFields.RetweetedStatusTimeStamp, 0)
                    fieldIndexes.Add(CsvFields.ExpandedUrls, 0)

                    ' Header matching ignores case through ToUpperInvariant; unknown headers are
                    ' skipped but still advance x.
                    For Each field As String In fields
                        Select Case field.ToUpperInvariant()
                            Case "TWEET_ID"
                                fieldIndexes(CsvFields.TweetId) = x
                            Case "IN_REPLY_TO_STATUS_ID"
                                fieldIndexes(CsvFields.ReplyToStatusId) = x
                            Case "IN_REPLY_TO_USER_ID"
                                fieldIndexes(CsvFields.ReplyToUserId) = x
                            Case "TIMESTAMP"
                                fieldIndexes(CsvFields.TimeStamp) = x
                            Case "SOURCE"
                                fieldIndexes(CsvFields.Source) = x
                            Case "TEXT"
                                fieldIndexes(CsvFields.Text) = x
                            Case "RETWEETED_STATUS_ID"
                                fieldIndexes(CsvFields.RetweetedStatusId) = x
                            Case "RETWEETED_STATUS_USER_ID"
                                fieldIndexes(CsvFields.RetweetedStatusUserId) = x
                            Case "RETWEETED_STATUS_TIMESTAMP"
                                fieldIndexes(CsvFields.RetweetedStatusTimeStamp) = x
                            Case "EXPANDED_URLS"
                                fieldIndexes(CsvFields.ExpandedUrls) = x
                        End Select
                        x += 1
                    Next

                    ' Both lists are cleared before any data row is parsed, so a failure part way
                    ' through leaves List holding only the rows read so far.
                    List.Clear()
                    Queue.List.Clear()
                    While file.EndOfData = False
                        fields = file.ReadFields()
                        ' An empty reply or retweet id becomes 0 and an empty retweet timestamp
                        ' becomes Nothing; TweetId and TimeStamp are converted without that check,
                        ' so an empty value throws and the load returns False. The text is
                        ' HTML-decoded, e.g. "&amp;" becomes "&".
                        Dim newTweet As New Tweet With {
                            .TweetId = CLng(fields(fieldIndexes(CsvFields.TweetId))),
                            .ReplyToStatusId = If(fields(fieldIndexes(CsvFields.ReplyToStatusId)).IsNotEmpty(), CLng(fields(fieldIndexes(CsvFields.ReplyToStatusId))), 0),
                            .ReplyToUserId = If(fields(fieldIndexes(CsvFields.ReplyToUserId)).IsNotEmpty(), CLng(fields(fieldIndexes(CsvFields.ReplyToUserId))), 0),
                            .TimeStamp = CDate(fields(fieldIndexes(CsvFields.TimeStamp))),
                            .Source = fields(fieldIndexes(CsvFields.Source)),
                            .Text = HttpUtility.HtmlDecode(fields(fieldIndexes(CsvFields.Text))),
                            .RetweetedStatusId = If(fields(fieldIndexes(CsvFields.RetweetedStatusId)).IsNotEmpty(), CLng(fields(fieldIndexes(CsvFields.RetweetedStatusId))), 0),
                            .RetweetedStatusUserId = If(fields(fieldIndexes(CsvFields.RetweetedStatusUserId)).IsNotEmpty(), CLng(fields(fieldIndexes(CsvFields.RetweetedStatusUserId))), 0),
                            .RetweetedStatusTimeStamp = If(fields(fieldIndexes(CsvFields.RetweetedStatusTimeStamp)).IsNotEmpty(), CDate(fields(fieldIndexes(CsvFields.RetweetedStatusTimeStamp))), Nothing)
                        }
                        ' The expanded URL column holds a comma-separated list; an empty cell
                        ' leaves ExpandedUrls as Nothing, which ModelFilter treats as having no
                        ' URLs.
                        Dim urls As String = fields(fieldIndexes(CsvFields.ExpandedUrls))
                        If urls.Length > 0 Then
                            newTweet.ExpandedUrls = urls.Split({","c})
                        End If

                        List.Add(newTweet)
                    End While
                End Using

                ' Indexes count down in file order: with 3 rows the first gets 2, the second 1 and
                ' the last 0.
                tweetCount = List.Count - 1
                For Each tweet As Tweet In List
                    tweet.Index = tweetCount
                    tweetCount -= 1
                Next

                ' Rebuilds the year and source choices from the new list.
                ObtainFilteringOptionsFromList()

                IsLoading = False
                Return True
            Catch ex As Exception
                IsLoading = False
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Parses a tweet.js script whose content is an assignment of a JSON array. Each element's
        ''' "tweet" object becomes a Tweet with its counts, reply ids and entities. Fields missing
        ''' from the JSON are left at their defaults where the code checks for Nothing.
        ''' </summary>
        Friend Shared Function LoadFromJs(ByVal fileName As String) As Boolean
            IsLoading = True

            Dim jsonString As String = StringExtensions.LoadAsString(fileName).Item1
            If StringExtensions.IsEmpty(jsonString, True) Then
                IsLoading = False
                Return False
            End If

            ' The first "=" marks the end of the assignment; a file without one is rejected before
            ' anything is cleared.
            Dim equals As Integer = jsonString.IndexOf("=", StringComparison.InvariantCultureIgnoreCase)
            If equals < 0 Then
                IsLoading = False
                Return False
            End If

            Dim json As JArray
            Try
                ' Parsing starts two characters past the "=", skipping it and one following space;
                ' e.g. for "x = [1]" the "=" is at 2 and parsing starts at 4, giving "[1]". A
                ' parse error shows the message and returns False with List unchanged.
                json = JArray.Parse(jsonString.Substring(equals + 2))
            Catch ex As Exception
                Startup.App.Message(String.Format("The {0} file didn't seem to be in the format that was expected. Please report this on http://tracker.ixvemex.co.uk so I can fix this issue.{1}{2}    Error: {3}", System.IO.Path.GetFileName(fileName), vbNewLine, vbNewLine, ex.Message), "Tweets.js Import Whoopsy!", , Windows.Forms.MessageBoxIcon.Error)
                IsLoading = False
                Return False
            End Try

            ' Clearing happens only after the JSON parsed, so a malformed file leaves the previous
            ' archive in place.
            List.Clear()
            Queue.List.Clear()

            For Each element As JToken In json
                If element IsNot Nothing Then
                    Dim tweet As JToken = element("tweet")

                    'Base...
                    Dim newTweet As New Tweet With {.TimeStampRaw = CStr(tweet("created_at"))}
                    If newTweet.TimeStampRaw.IsNotEmpty() Then
                        ' The format expects day name, month name, day, 24-hour time, a numeric
                        ' offset and a four-digit year, using invariant culture. A failed parse is
                        ' ignored, and TimeStamp is set to DateTime.MinValue through the ByRef
                        ' copy-back.
                        DateTime.TryParseExact(newTweet.TimeStampRaw, "ddd MMM dd HH:mm:ss zzzz yyyy", CultureInfo.InvariantCulture, 0, newTweet.TimeStamp)
                    End If

                    ' The id is converted only when present; a missing id leaves TweetId at 0.
                    If tweet("id") IsNot Nothing Then
                        newTweet.TweetId = CLng(tweet("id"))
                    End If
                    newTweet.Source = CStr(tweet("source"))
                    newTweet.Text = HttpUtility.HtmlDecode(CStr(tweet("full_text")))
                    newTweet.Language = CStr(tweet("lang"))
                    ' These explicit Newtonsoft conversions accept numbers or numeric strings in
                    ' the JSON.
                    newTweet.FavouriteCount = CInt(tweet("favorite_count"))
                    newTweet.RetweetCount = CInt(tweet("retweet_count"))
                    newTweet.IsTruncated = CBool(tweet("truncated"))

                    ' A missing reply id leaves ReplyToStatusId at 0, so ModelFilter's reply check
                    ' treats the tweet as not a reply unless ReplyToUserId is set.
                    Dim replyId As JToken = tweet("in_reply_to_status_id")
                    If replyId IsNot Nothing Then
                        newTweet.ReplyToStatusId = CLng(replyId)
                    End If
                    ' ReconstructTweet and ReconstructTweets use the raw string id, not the
                    ' numeric one, to decide whether a tweet is a reply and to look up its parent.
                    newTweet.ReplyToStatusIdRaw = CStr(tweet("in_reply_to_status_id_str"))

                    'Our entities...
                    Dim entities As JToken = tweet("entities")
                    If entities IsNot Nothing Then
                        Dim hashtags As JToken = entities("hashtags")
                        If hashtags IsNot Nothing AndAlso hashtags.Any() Then
                            For Each hashtag As JToken In hashtags
                                If hashtag IsNot Nothing Then
                                    Dim newHashtag As New Types.TweetEntities.HashtagEntity With {.Text = CStr(hashtag("text"))}
                                    ' Hashtags and symbols whose text is empty or whitespace are
                                    ' dropped; URLs, mentions and media are added as they come.
                                    If newHashtag.Text.IsEmpty(True) = False Then
                                        newTweet.Entities.Hashtags.Add(newHashtag)
                                    End If
                                End If
                            Next
                        End If

                        Dim symbols As JToken = entities("symbols")
                        If symbols IsNot Nothing AndAlso symbols.Any() Then
                            For Each symbol As JToken In symbols
                                If symbol IsNot Nothing Then
                                    Dim newSymbol As New Types.TweetEntities.SymbolEntity With {.Text = CStr(symbol("text"))}
                                    If newSymbol.Text.IsEmpty(True) = False Then
                                        newTweet.Entities.Symbols.Add(newSymbol)
                                    End If
                                End If
                            Next
                        End If

                        Dim urls As JToken = entities("urls")
                        If urls IsNot Nothing AndAlso urls.Any() Then
                            For Each url As JToken In urls
                                If url IsNot Nothing Then
                                    Dim newUrl As New Types.TweetEntities.UrlEntity With {.Url = CStr(url("url")), .ExpandedUrl = CStr(url("expanded_url")), .DisplayUrl = CStr(url("display_url"))}
                                    newTweet.Entities.Urls.Add(newUrl)
                                End If
                            Next
                        End If

                        Dim userMentions As JToken = entities("user_mentions")
                        If userMentions IsNot Nothing AndAlso userMentions.Any() Then
                            For Each userMention As JToken In userMentions
                                If userMention IsNot Nothing Then
                                    Dim newUserMention = New Types.TweetEntities.UserMentionEntity With {.Name = CStr(userMention("name")), .ScreenName = CStr(userMention("screen_name")), .Id = CLng(userMention("id")), .IdRaw = CStr(userMention("id_str"))}
                                    newTweet.Entities.UserMentions.Add(newUserMention)
                                End If
                            Next
                        End If

                        Dim media As JToken = entities("media")
                        If media IsNot Nothing AndAlso media.Any() Then
                            For Each piece As JToken In media
                                If piece IsNot Nothing Then
                                    ' The numeric ids are converted only when present and default
                                    ' to 0 otherwise; the raw string copies are kept alongside
                                    ' them.
                                    Dim newPiece As New Types.TweetEntities.MediaEntity With {.ExpandedUrl = CStr(piece("expanded_url")), .SourceStatusId = If(piece("source_status_id") IsNot Nothing, CLng(piece("source_status_id")), 0), .SourceStatusIdRaw = CStr(piece("source_status_id_str")), .Url = CStr(piece("url")), .MediaUrl = CStr(piece("media_url")), .MediaUrlHttps = CStr(piece("media_url_https")), .Id = If(piece("id") IsNot Nothing, CLng(piece("id")), 0), .IdRaw = CStr(piece("id_str")), .SourceUserId = If(piece("source_user_id") IsNot Nothing, CLng(piece("source_user_id")), 0), .SourceUserIdRaw = CStr(piece("source_user_id_str")), .MediaType = CStr(piece("type")), .DisplayUrl = CStr(piece("display_url"))}
                                    newTweet.Entities.Media.Add(newPiece)
                                End If
                            Next
                        End If
                    End If

                    List.Add(newTweet)
                End If
            Next

            Dim x As Integer
            ' Walks backwards, so indexes count up from the end: with 3 elements the last gets 1
            ' and the first gets 3.
            For x2 As Integer = List.Count - 1 To 0 Step -1
                Dim tweet As Tweet = List(x2)
                x += 1
                tweet.Index = x
            Next

            ObtainFilteringOptionsFromList()
            IsLoading = False
            Return True
        End Function
        ''' <summary>
        ''' Replaces List with the JSON saved by Save. A missing or unreadable file gives an empty
        ''' list and False, and filter options are then left as they were. The Ebooks model is
        ''' trained only on success, and only when the caller asks and the setting is enabled.
        ''' </summary>
        Friend Shared Function Load(Optional ByVal trainModel As Boolean = False) As Boolean
            Dim result As Boolean = True
            IsLoading = True

            ' Assigns a new list instance, so code still holding the previous List reference no
            ' longer sees the archive.
            List = Startup.App.Locations.File.Custom("AppData-TweetArchive").LoadAsJSON(Of List(Of Tweet))()
            If List Is Nothing Then
                List = New List(Of Tweet)
                result = False
            End If

            If result Then
                ReconstructTweets()
                ObtainFilteringOptionsFromList()
            End If

            IsLoading = False

            ' Runs after IsLoading is cleared, so training sees the archive as fully loaded.
            If result AndAlso trainModel AndAlso Startup.AppSettings.Ebooks.Enabled Then
                Ebooks.Initialize()
            End If
            Return result
        End Function
        ''' <summary>
        ''' Writes List to the same app-data file that Load reads. A failed save is logged and not
        ''' reported to the caller.
        ''' </summary>
        Friend Shared Sub Save()
            If DoNotSaveArchive Then Exit Sub

            ' The lock keeps two concurrent saves of the same list instance from serialising it at
            ' once.
            SyncLock List
                Dim saveResult As (Boolean, String) = List.SaveAsJson(Startup.App.Locations.File.Custom("AppData-TweetArchive"))
                If saveResult.Item1 = False Then Startup.App.Logging.Add($"Error saving tweet archive: {saveResult.Item2}")
            End SyncLock
        End Sub

        ''' <summary>
        ''' Removes a tweet from the deletion queue, the queue view, the archive and the main view,
        ''' then saves the archive. Passing doNotRemoveTweet as True leaves the main list-view row
        ''' for the caller to handle.
        ''' </summary>
        Friend Shared Function RemoveTweet(ByVal tweet As Tweet, Optional ByVal doNotRemoveTweet As Boolean = False) As Boolean
            ' Queue removal runs before the archive check, so it happens even when the tweet is
            ' not in List and the method returns False.
            Dim queuedTweet As QueuedTweet = Queue.GetQueuedTweetByTweet(tweet)
            If queuedTweet IsNot Nothing Then
                If TD.Common.Forms.Queue.IsAvailable Then TD.Common.Forms.Queue.lvwTweets.RemoveObject(tweet)
                Queue.List.Remove(queuedTweet)
            End If

            ' The main view is not changed and nothing is saved when the tweet was not in List.
            If List.Remove(tweet) = False Then Return False
            If doNotRemoveTweet = False Then TD.Common.Forms.Main.lvwTweets.RemoveObject(tweet)
            Executive.SaveArchive()
            Return True
        End Function

#Region "UI Support"

        Private Delegate Sub DisplayDelegate()
        ''' <summary>
        ''' Rebinds the main list view to List. When called from a worker thread, it queues itself
        ''' on the UI thread with BeginInvoke and returns at once, so the caller does not wait for
        ''' the view to refresh.
        ''' </summary>
        Friend Shared Sub Display()
            If TD.Common.Forms.Main.InvokeRequired Then
                Dim share As New DisplayDelegate(AddressOf Display)
                TD.Common.Forms.Main.BeginInvoke(share)
                Exit Sub
            End If
            Application.DoEvents()

            'Make sure we capture those tweets flagged for deletion into the deletion queue...
            For x = 0 To List.Count - 1
                ' A tweet loaded with InDeletionQueue set is added back to the deletion queue
                ' here, so the queue matches the saved flags after each load.
                If List(x).InDeletionQueue Then Queue.Add(List(x), False)
            Next

            With TD.Common.Forms.Main
                ' The filter delegate is only set when filtering is in use; it is the one the filter pane
                ' and search box drive, so their choice stays applied.
                If .lvwTweets.UseFiltering() Then .lvwTweets.ModelFilter = New BrightIdeasSoftware.ModelFilter(AddressOf TD.Twitter.Filtering.ModelFilter)
                ' SetObjects binds the shared List itself, so later changes to it show only when
                ' Display runs again or rows are removed from the view.
                .lvwTweets.SetObjects(List)
            End With

            ' The empty-archive state starts the form's Sequence and shows the no-tweets panel;
            ' any tweets stop it and hide the panel.
            If List.Count = 0 Then
                TD.Common.Forms.Main.Sequence.Start()
            Else
                TD.Common.Forms.Main.Sequence.Stop()
            End If

            TD.Common.Forms.Main.panelFilteringNoTweets.Visible = (List.Count = 0)
        End Sub

#End Region

#Region "Utility"

        ''' <summary>
        ''' Linear search returning the first tweet with the given numeric id, or Nothing.
        ''' </summary>
        Friend Shared Function GetTweetById(ByVal id As Long) As Tweet
            For x = 0 To List.Count - 1
                If List(x).TweetId = id Then Return List(x)
            Next
            Return Nothing
        End Function
        ''' <summary>
        ''' Same search on the string id returned by TweetIdSafe; ReconstructTweet uses it to find
        ''' parents by their raw reply id.
        ''' </summary>
        Friend Shared Function GetTweetBySafeId(ByVal id As String) As Tweet
            For x = 0 To List.Count - 1
                If List(x).TweetIdSafe() = id Then Return List(x)
            Next
            Return Nothing
        End Function
        ''' <summary>
        ''' Returns Nothing for an empty list. For ids 5, 3, 9 it starts at 5 and ends holding 3; on
        ''' ties the earlier tweet is kept.
        ''' </summary>
        Friend Shared Function GetTweetWithLowestId() As Tweet
            Dim lowestTweetId As Tweet = If(List.Count > 0, List(0), Nothing)
            For x = 0 To List.Count - 1
                Dim thisTweet As Tweet = List(x)
                ' lowestTweetId is never Nothing inside the loop, because the loop runs only when
                ' List(0) was taken as the seed.
                If thisTweet.TweetId < lowestTweetId?.TweetId Then lowestTweetId = thisTweet
            Next
            Return lowestTweetId
        End Function
        ''' <summary>
        ''' The mirror of GetTweetWithLowestId: for ids 5, 3, 9 it returns the tweet with 9, and
        ''' Nothing for an empty list.
        ''' </summary>
        Friend Shared Function GetTweetWithHighestId() As Tweet
            Dim highestTweetId As Tweet = If(List.Count > 0, List(0), Nothing)
            For x = 0 To List.Count - 1
                Dim thisTweet As Tweet = List(x)
                If thisTweet.TweetId > highestTweetId?.TweetId Then highestTweetId = thisTweet
            Next
            Return highestTweetId
        End Function
        ''' <summary>
        ''' Returns the size element of the tuple that SizeOnDisk gives for the saved archive file.
        ''' </summary>
        Friend Shared Function GetDiskFileSize() As Long
            Dim exists = Startup.App.Locations.File.Custom("AppData-TweetArchive").SizeOnDisk()
            Return exists.Item2
        End Function
        ''' <summary>
        ''' Returns only the success flag of the delete; the in-memory List is left alone.
        ''' </summary>
        Friend Shared Function DeleteArchiveFromDisk() As Boolean
            Return Startup.App.Locations.File.Custom("AppData-TweetArchive").DeleteFromDisk().Item1
        End Function
        ''' <summary>
        ''' Adds one to ReplyCount on every tweet that has a raw reply id, so each call raises the
        ''' count again. Load and LoadFromArchive each call it once after filling List.
        ''' </summary>
        Friend Shared Sub ReconstructTweets()
            For x = 0 To List.Count - 1
                Dim tweet As Tweet = List(x)
                If tweet.ReplyToStatusIdRaw.IsNotEmpty Then tweet.ReplyCount += 1
            Next
        End Sub
        ''' <summary>
        ''' The single-tweet form of ReconstructTweets, for a tweet added after loading.
        ''' </summary>
        Friend Shared Sub ReconstructTweet(ByVal tweet As Tweet)
            If tweet.ReplyToStatusIdRaw.IsNotEmpty Then tweet.ReplyCount += 1
        End Sub
        ''' <summary>
        ''' Climbs a reply chain, adding one to topMostParent on each step and one to each
        ''' intermediate parent. E.g. with C replying to B, and B replying to A, A being a reply
        ''' too, calling with (C, C) gives C +1, then with (C, B) C +1 and B +1, then with (C, A) C
        ''' +1 and A +1. The climb stops when a parent is not found, or when it is found but is not
        ''' itself a reply.
        ''' </summary>
        Friend Shared Sub ReconstructTweet(ByVal topMostParent As Tweet, ByVal parentTweet As Tweet)
            topMostParent.ReplyCount += 1
            If parentTweet IsNot topMostParent Then parentTweet.ReplyCount += 1

            If parentTweet.ReplyToStatusIdRaw.IsEmpty(True) Then Exit Sub
            Dim parentLevel2 As Tweet = GetTweetBySafeId(parentTweet.ReplyToStatusIdRaw)
            If parentLevel2?.ReplyToStatusIdRaw.IsNotEmpty() Then ReconstructTweet(topMostParent, parentLevel2)
        End Sub
        ''' <summary>
        ''' Opens the tweet's status page in the default browser; ids of 0 or less are rejected with
        ''' a message before any launch.
        ''' </summary>
        Public Shared Sub ViewOnTwitter(ByVal queuedTweet As QueuedTweet)
            If queuedTweet.TweetId <= 0 Then
                Startup.App.Message($"The selected tweet doesn't appear to have a valid ID: {queuedTweet.TweetId.ToString(CultureInfo.InvariantCulture)}", , , Windows.Forms.MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If StringExtensions.LaunchInBrowser($"https://twitter.com/username/status/{queuedTweet.TweetId.ToString(CultureInfo.InvariantCulture)}").Item1 = False Then
                Startup.App.Message("There was an error launching the system's default browser to view the selected tweet.", , , Windows.Forms.MessageBoxIcon.Error)
            End If
        End Sub

#End Region

#Region "Filtering"

        ''' <summary>
        ''' Row filter with all-must-pass rules: each active flag removes tweets that fail it, and
        ''' the text regex is checked last.
        ''' </summary>
        Private Shared Function ModelFilter(ByVal obj As Object) As Boolean
            Dim tweet As Tweet = CType(obj, Tweet)

            'Check if we're either only displaying tweets that have been queued for deletion, retweets, replies, or tweets that have urls...
            If Filtering.IsReply AndAlso tweet.ReplyToUserId = 0 AndAlso tweet.ReplyToStatusId = 0 Then Return False
            If Filtering.IsRetweet AndAlso tweet.RetweetedStatusId = 0 Then Return False
            If Filtering.ContainsUrls AndAlso (tweet.ExpandedUrls Is Nothing OrElse tweet.ExpandedUrls.Count = 0) Then Return False
            If Filtering.InDeletionQueue AndAlso tweet.InDeletionQueue = False Then Return False

            ' The source match is an exact, case-sensitive string comparison against the raw
            ' source text.
            If Filtering.SentVia IsNot Nothing AndAlso Filtering.SentVia.Raw <> tweet.Source Then Return False

            'Now we check against any text that needs to exist in the tweet...
            If Filtering.Text.Length = 0 OrElse Filtering.TextRegex Is Nothing Then Return True

            'Finally, return True or False depending on whether the tweet text matches the filtering text or not...
            Return Filtering.TextRegex.Match(tweet.Text).Success
        End Function
        ''' <summary>
        ''' Rebuilds the year list and the shared source list from List, keeping one entry per
        ''' distinct value. Every loader calls it, so the filter pane's choices always match the
        ''' last load.
        ''' </summary>
        Friend Shared Sub ObtainFilteringOptionsFromList()
            If Sources.List Is Nothing Then
                Sources.List = New List(Of TweetSource)
            Else
                Sources.List.Clear()
            End If

            If Years Is Nothing Then
                Years = New List(Of Integer)
            Else
                Years.Clear()
            End If

            For x = 0 To List.Count - 1
                Dim t As Tweet = List(x)

                ' Contains keeps Years distinct; a tweet whose timestamp failed to parse adds year
                ' 1, the year of DateTime.MinValue.
                If Years.Contains(t.TimeStamp.Year) = False Then Years.Add(t.TimeStamp.Year)
                If Sources.IsSourceInList(t.Source) = False Then Sources.List.Add(New TweetSource(t.Source))
            Next

            ' Sorting ascending and then reversing gives newest first: years collected as 2, 5, 3
            ' sort to 2, 3, 5 and end as 5, 3, 2.
            Years.Sort(Function(val1, val2) val1.CompareTo(val2))
            Years.Reverse()
            Sources.List.Sort()
        End Sub

#End Region

#End Region

    End Class
End Namespace
