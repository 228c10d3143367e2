' Builds a first-order Markov word model from the archived tweet texts and generates random lines
' from it. Initialize arms a timer, and its Elapsed handler strips retweet markers, mentions and
' URLs from each tweet, splits the text into words and fills a new model. While that runs, State
' moves from NotReady to GettingReady to Ready. Generate returns Nothing until a model has been
' published.
Imports System.Text.RegularExpressions
Imports FW.ExtensionMethods
Imports FW.Utility
Imports Markov

Namespace Twitter
    <System.Xml.Serialization.XmlType("TD.Twitter.Ebooks")> Friend Class Ebooks

        ''' <summary>
        ''' Patterns come from settings and are compiled once, when the class is first used, so
        ''' later changes to those settings are not seen by these fields.
        ''' </summary>
        Private Shared removeRTRegex As Regex = New Regex(Startup.AppSettings.Filtering.RegexMatchRT, RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Private Shared removeAtRegex As Regex = New Regex(Startup.AppSettings.Filtering.RegexMatchAt, RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Private Shared removeUrlRegex As Regex = New Regex(Startup.AppSettings.Filtering.RegexMatchUrl, RegexOptions.IgnoreCase Or RegexOptions.Singleline)

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend Enum States
            NotReady
            GettingReady
            Ready
        End Enum
        Private Shared _state As States
        Friend Overloads Shared ReadOnly Property State As States
            Get
                Return _state
            End Get
        End Property

        Private Shared _model As MarkovChain(Of String)
        Private Overloads Shared ReadOnly Property Model As MarkovChain(Of String)
            Get
                Return _model
            End Get
        End Property

        Private Shared WithEvents tmrInitialize As Timers.Timer

        Friend Overloads Shared Sub Initialize()
            ' The timer is created once, and its interval in milliseconds is passed through
            ' EnsureBetween(5, Integer.MaxValue - 1). Each later call re-enables the same timer,
            ' which schedules another rebuild.
            If tmrInitialize Is Nothing Then tmrInitialize = New Timers.Timer(Startup.AppSettings.Ebooks.InitializeDelay.EnsureBetween(5, Integer.MaxValue - 1))
            tmrInitialize.Enabled = True
        End Sub

        ''' <summary>
        ''' Removal runs in the order retweet, mention, URL, and the result is trimmed so leftover
        ''' edge spaces don't produce empty words.
        ''' </summary>
        Private Overloads Shared Function RemoveUnnecessaryData(ByVal line As String) As String
            line = removeRTRegex.Replace(line, "")
            line = removeAtRegex.Replace(line, "")
            line = removeUrlRegex.Replace(line, "")
            Return line.Trim()
        End Function

        ''' <summary>
        ''' Each of the lines iterations walks the chain with the shared random source and joins the
        ''' words with spaces. Empty joins are dropped, and exceptions during the join are
        ''' swallowed, so the list can be shorter than lines. With lines = 0 it is empty.
        ''' </summary>
        Friend Overloads Shared Async Function Generate(Optional ByVal lines As Integer = 1) As Task(Of List(Of String))
            If _model Is Nothing Then
                Common.Messages.Ebooks.NoImportedTweets()
                Return Nothing
            End If
            Dim result As New List(Of String)(lines)
            For i As Integer = 1 To lines
                Dim textToTweet As IEnumerable(Of String) = Model.Chain(Randomisation.Random)

                Try
                    Dim tweet = String.Join(" ", textToTweet)
                    If tweet.IsNotEmpty Then
                        result.Add(tweet)
                    End If
                Catch
                    'nop
                End Try
            Next
            Return result
        End Function

        ''' <summary>
        ''' The handler disables the timer first because Timers.Timer repeats by default, so each
        ''' Initialize causes one rebuild.
        ''' </summary>
        Private Overloads Shared Async Sub tmrInitialize_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles tmrInitialize.Elapsed
            tmrInitialize.Enabled = False
            If Archive.List.Count = 0 Then
                ' An empty archive leaves any earlier _model in place, so Generate keeps working
                ' from it even while the state reads NotReady.
                _state = States.NotReady
            Else
                ' Order 1: each word depends only on the word before it. The model is filled
                ' first and published afterwards, so Generate keeps using any earlier model while
                ' in the GettingReady state.
                Dim newModel As New Markov.MarkovChain(Of String)(1)
                _state = States.GettingReady
                Dim allTweets As New List(Of String)(Archive.List.Count - 1)
                Dim separators As Char() = {" "c}
                For i As Integer = 0 To Archive.List.Count - 1
                    Dim line As String = RemoveUnnecessaryData(Archive.List(i).Text)
                    ' The text is split on spaces only, with empty entries removed. For example,
                    ' "hello  world" gives the words "hello" and "world".
                    Dim lineItems As String() = line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                    newModel.Add(lineItems)
                Next
                _model = newModel
                _state = States.Ready
            End If
        End Sub

    End Class
End Namespace
