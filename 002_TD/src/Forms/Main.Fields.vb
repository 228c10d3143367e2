' Holds part of the main window: its title, some toolbar, menu and status controls, and a
' subscription field. It also contains the one-shot auto-login step run by a timer. That step
' awaits credential setup, then optionally opens the rate-limit view and starts live streaming
' when login succeeded.
Imports System.Drawing
Imports BrightIdeasSoftware
Imports FW.Forms.Components.Pulse
Imports FW.Extensibility
Imports Newtonsoft.Json
Imports TD.Common
Imports TD.Components
Imports TD.Components.Pluralizer
Imports TD.Enums
Imports TD.Resources
Imports TD.Types
Imports Tweetinvi.Core.Models.Properties

Namespace Forms
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region " Constants "

    Friend Const WINDOW_TITLE As String = "Twitter Delitter"

#End Region

#Region " Enumerations "




#End Region

#Region " Controls "

    Friend WithEvents tbrTweets_User As ToolStripLabel
    Friend WithEvents tbrTweets_TweetScore_HideUnscoredMatches_Separator2 As ToolStripSeparator
    Friend WithEvents tbrTweets_TweetScore_ViewMatchedResults As ToolStripMenuItem
    Friend WithEvents mnuTwitter_ImportViaTwitter As ToolStripMenuItem
    Friend WithEvents mnuTwitter_Separator3 As ToolStripSeparator
    Friend WithEvents tssLiveMonitor As ToolStripStatusLabel

#End Region

#Region " Fields "

    ''' <summary>
    ''' Declared WithEvents so this class can handle its events with Handles clauses.
    ''' </summary>
    Private WithEvents metroSubscription As FW.MetroBackend.Subscription

#End Region

    Private Async Sub tmrAutoLogin_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAutoLogin.Tick
        ' Disabled before the await so the tick runs once and cannot re-enter while the login is
        ' still pending.
        Me.tmrAutoLogin.Enabled = False
        ' ConfigureAwait(True) resumes on the UI thread, which the later form and window calls
        ' rely on.
        Await Twitter.Auth.SetCredentialsAsync(Nothing, Nothing).ConfigureAwait(True)
        If Twitter.Auth.IsLoggedIn Then
            If App.Forms.ShouldAutoOpen("RateLimit") Then Common.Forms.ShowRateLimits()
            ' The stream starts only after a successful login, and only when the setting is on.
            If AppSettings.Twitter.LiveStreamTweets Then
                Twitter.Service.StartStream()
            End If
        End If
    End Sub

    Private Delegate Sub PulseSearchTextDelegate(ByVal sender As System.Object, ByVal e As FW.Forms.Components.Pulse.TimedOutEventArgs)


End Class
End Namespace
