Imports FW.ExtensionMethods

Namespace Forms
<System.Xml.Serialization.XmlType("TD.Forms.TweetScoreMatches")> _
Friend Class TweetScoreMatches

    Private _tweet As TD.Types.Tweet
    Public Property Tweet() As TD.Types.Tweet
        Get
            Return _tweet
        End Get
        Set(ByVal value As TD.Types.Tweet)
            _tweet = value

            ' Every assignment rebuilds the list and label, even when the same tweet is assigned
            ' again.
            PopulateTweet()
        End Set
    End Property


    Private Sub TweetScoreMatches_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Startup.App.Forms.Register(Me, FW.AppFramework.AppForms.RegisterFormOptions.Default)
    End Sub
    Private Sub TweetScoreMatches_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode
            ' Reassigning the current tweet is what forces the rebuild.
            Case Keys.F5, Keys.BrowserRefresh
                ' Refresh
                Me.Tweet = _tweet

            Case Keys.Escape
                ' Close Window
                Me.Close()

        End Select
    End Sub
    Private Sub TweetScoreMatches_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Remove the Window Instance
        TD.Common.Forms._tweetScoreMatches = Nothing
    End Sub

    ''' <summary>
    ''' This runs the main window's toolbar action, so it works on that window's selection, not on
    ''' this list's.
    ''' </summary>
    Private Sub lvwMatches_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwMatches.DoubleClick
        ' Run the Tweet Score Analysis on the selected Tweets
        TD.Common.Forms.Main.tbrTweets_TweetScore.PerformButtonClick()
    End Sub


    Private Sub PopulateTweet()
        ' Populate Matches

        With Me.lvwMatches
            ' Keep paired with EndUpdate, or the list stops redrawing.
            .BeginUpdate()
            .Items.Clear()

            ' With no tweet the list stays empty and the label falls back to the prompt text.
            If Me.Tweet IsNot Nothing AndAlso Me.Tweet.MatchedRules.IsNotEmpty Then
                For intCursor As Integer = 0 To Me.Tweet.MatchedRules.Count - 1
                    ' Only Rule entries are listed; any other matched entry type is skipped.
                    If TypeOf (Me.Tweet.MatchedRules(intCursor)) Is TD.Types.Rules.Rule Then
                        With CType(Me.Tweet.MatchedRules(intCursor), TD.Types.Rules.Rule)
                            Dim item As New ListViewItem(.Parent.Name)
                            item.Tag = Me.Tweet.MatchedRules(intCursor)
                            ' A rule of another field has no pattern; its field names it instead.
                            item.SubItems.Add(If(.Field = TD.Types.Rules.Rule.MatchField.Text, .TextRegexPattern, .Field.ToString()))

                            ' - For the score value, we have to blend in the score and unmatched-score (to show a complete value)
                            Dim strScoreValue As String = .MatchedScore.ToString(System.Globalization.CultureInfo.CurrentCulture)

                            ' - We will need to add the Unmatched score also when set to non-zero
                            If .UnmatchedScore <> 0 Then
                                ' Both scores share one column, e.g. MatchedScore 5 and
                                ' UnmatchedScore -2 show as "5,-2"; a zero unmatched score shows
                                ' just "5".
                                strScoreValue = String.Concat(strScoreValue, ",", .UnmatchedScore.ToString(System.Globalization.CultureInfo.CurrentCulture))
                            End If
                            item.SubItems.Add(strScoreValue)

                            Me.lvwMatches.Items.Add(item)
                        End With
                    End If
                Next intCursor
            End If

            .EndUpdate()
        End With

        ' Update One-Liner Info
        Me.labTweet.Text = If(Me.Tweet IsNot Nothing, Me.Tweet.Text, "Please select a tweet to display its Tweet Score matched RuleSets below...")
    End Sub
End Class
End Namespace
