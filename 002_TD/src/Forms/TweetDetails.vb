' Shows the logged-in user's name and screen name next to one tweet's timestamp and text in a
' small form. Assigning the Tweet property is what fills the labels. Load registers the form with
' the application framework and lets the picture and labels drag the window. FormClosing undoes
' that drag wiring and clears the shared Common.Forms._tweetDetails reference.
Imports System.ComponentModel
Imports System.Globalization

Imports FW
Imports FW.ExtensionMethods

Imports TD.Common
Imports TD.Types

Namespace Forms
Friend Class TweetDetails

#Region "Fields"

    Private _tweet As Tweet

#End Region

#Region "Properties"

    ''' <summary>
    ''' The setter stores the tweet, then rewrites every label. The user labels depend only on the
    ''' login state. The tweet labels show placeholders when the value is Nothing.
    ''' </summary>
    Friend Property Tweet As Tweet
                    Get
                        Return _tweet
                    End Get
                    Set(value As Tweet)
                        _tweet = value

                        Me.lnkScreenName.Text = If(Twitter.Auth.LoggedInUser IsNot Nothing, Twitter.Auth.LoggedInUser.Name, "- not logged in -")
                        Me.labUsername.Text = If(Twitter.Auth.LoggedInUser IsNot Nothing, Twitter.Auth.LoggedInUser.ScreenName, "- not logged in -")
                        '
                        Me.labDate.Text = If(_tweet IsNot Nothing, _tweet.TimeStamp.ToString("hh:mm tt - d MMM yyyy", CultureInfo.CurrentCulture), "-")
                        Me.labText.Text = If(_tweet IsNot Nothing, _tweet.Text, "- please select a tweet -")
                    End Set
                End Property

#End Region

#Region "Constructors"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region "Event Handlers"

    Private Sub TweetDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Startup.App.Forms.Register(Me, FW.AppFramework.AppForms.RegisterFormOptions.DragEveryControlOnTheForm)
        ' These five controls must match the list removed in FormClosing.
        MyBase.AddFormDragger(New Object() {picProfilePicture, lnkScreenName, labUsername, labText, labDate})
    End Sub

    ''' <summary>
    ''' Escape closes the form, while PrintScreen and F12 take a screenshot of it.
    ''' </summary>
    Private Sub TweetDetails_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.PrintScreen, Keys.F12
                Gui.ScreenshotForm(Me)
        End Select
    End Sub

    Private Sub TweetDetails_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        MyBase.RemoveFormDragger(New Object() {picProfilePicture, lnkScreenName, labUsername, labText, labDate})
        ' Clears the shared reference to this form.
        Common.Forms._tweetDetails = Nothing
    End Sub

    Private Sub lnkScreenName_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkScreenName.LinkClicked
        ' Login is offered first, and the check repeats because the user may still be logged out
        ' afterwards.
        If Twitter.Auth.LoggedInUser Is Nothing Then Common.Forms.ShowLoginToTwitter(True)
        If Twitter.Auth.LoggedInUser Is Nothing Then Return
        '
        Call $"https://twitter.com/{Twitter.Auth.LoggedInUser.ScreenName}".LaunchInBrowser()
    End Sub

    Private Sub lnkMenu_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkMenu.LinkClicked
        ' Opens the tweet menu left-aligned one pixel below the link.
        Me.ctxTweet.Show(Me.lnkMenu, 0, Me.lnkMenu.Height + 1)
    End Sub

    Private Sub lnkMenu_Click(sender As Object, e As EventArgs) Handles lnkMenu.Click
        Me.ctxTweet.Show(Me.lnkMenu, 0, Me.lnkMenu.Height + 1)
    End Sub

#End Region

End Class
End Namespace
