Imports FW, TD.Common, TD.Compression, TD.SandDock, TD.ThemeManager, TD.Info, TD.Types, TD.Types.SettingsClasses.UserInformation, TD.Twitter
Imports FW.ExtensionMethods.StringExtensions, FW.MetroBackend
Imports Tweetinvi
Imports Tweetinvi.Models

Namespace Forms
''' <summary>
''' Application form for displaying user information.
''' </summary>
Friend Class UserInformation
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

#Region "Variables; Private"
    ''' <summary>
    ''' Nothing until a logged-in user's colour is read; SetAccents then falls back to the theme
    ''' accent.
    ''' </summary>
    Private profileBackgroundColor As Color?
    ''' <summary>
    ''' Nothing until ActivePanel is first set; until then no link counts as selected.
    ''' </summary>
    Private activeLinkLabel As LinkLabel
#End Region

#Region "Properties; Private"
    ''' <summary>
    ''' The setter does not run for this default, so Load assigns ActivePanel explicitly to paint
    ''' the links and raise the panel.
    ''' </summary>
    Private _activePanel As UserInformationPanels = UserInformationPanels.General

    Private Property ActivePanel As UserInformationPanels
        Get
            Return _activePanel
        End Get
        Set(ByVal value As UserInformationPanels)
            'Get the currently active panel.
            Dim targetPanel As FW.Forms.Controls.Metro.MetroPanel = Nothing
            ' All three panels share location (1, 40) and size 598x359, so z-order alone decides
            ' which one shows. Value must be General, Following or Followers, the only members
            ' mapped to a panel and link here.
            Select Case value
                Case UserInformationPanels.General
                    Me.activeLinkLabel = lnkMenu_General
                    targetPanel = panelGeneral
                Case UserInformationPanels.Following
                    Me.activeLinkLabel = lnkMenu_Following
                    targetPanel = panelFollowing
                Case UserInformationPanels.Followers
                    Me.activeLinkLabel = lnkMenu_Followers
                    targetPanel = panelFollowers
            End Select

            'Set the link color for all labels.
            For Each ctrl As Control In graMenu.Controls
                ' labDocumentation also sits in graMenu, so it is repainted as an inactive link,
                ' overriding the BackColor that SetAccents gives it.
                If (TypeOf ctrl Is LinkLabel) Then
                    Dim linkLabel As LinkLabel = DirectCast(ctrl, LinkLabel)
                    With linkLabel
                        ' The selected link takes the theme accent here even when a profile colour
                        ' is set; SetAccents(False) later repaints it with the profile colour.
                        .ActiveLinkColor = If(ReferenceEquals(ctrl, activeLinkLabel), ActiveTheme.Colors.Accent, Color.White)
                        .LinkColor = If(ReferenceEquals(ctrl, activeLinkLabel), ActiveTheme.Colors.Accent, Color.White)
                        .BackColor = If(ReferenceEquals(ctrl, activeLinkLabel), Color.White, Color.Transparent)
                    End With
                End If
            Next

            'Bring the page to front.
            targetPanel.BringToFront()
            ' Raised after the panel so both bars stay above it in z-order.
            graMenu.BringToFront()
            graBottom.BringToFront()

            'Save the last selected page.
            AppSettings.UserInformation.LastSelectedPanel = value

            'Update the last selected tab.
            _activePanel = value
        End Set
    End Property
#End Region

#Region "Methods; Private"
    ''' <summary>
    ''' Handles the Load event of the UserInformation control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub UserInformation_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' RemoveFormDragger in FormClosing must name the same controls.
        Me.AddFormDragger(graBottom, graMenu, panelGeneral)

        ' Set the background color.
        If (LoggedInUser IsNot Nothing) Then
            ' ToColor is applied to the profile link colour whenever a logged-in user exists.
            profileBackgroundColor = DirectCast(LoggedInUser, IUser).ProfileLinkColor.ToColor()
        End If

        ' Set the accent colors
        SetAccents(True)

        ' Popuate the information.
        PopulateInformation()

        ' Select the General tab.
        Me.ActivePanel = UserInformationPanels.General
    End Sub

    ''' <summary>
    ''' Activated and Deactivate switch the bars and figures between the accent colour and
    ''' ControlLightLight.
    ''' </summary>
    Private Sub UserInformation_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        SetAccents(True)
    End Sub

    Private Sub UserInformation_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Deactivate
        SetAccents(False)
    End Sub

    Private Sub labDocumentation_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles labDocumentation.LinkClicked
    End Sub

    ''' <summary>
    ''' Handles the KeyUp event of the UserInformation control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="KeyEventArgs"/> instance containing the event data.</param>
    Private Sub UserInformation_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        ' KeyPreview is set in the designer, so these keys reach the form even while a child
        ' control has focus.
        Select Case e.KeyCode
            Case Keys.F2
                Me.ActivePanel = UserInformationPanels.General
            Case Keys.F12, Keys.PrintScreen
                Gui.ScreenshotForm(Me)
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Handles the FormClosing event of the UserInformation control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="FormClosingEventArgs"/> instance containing the event data.</param>
    Private Sub UserInformation_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.RemoveFormDragger(graBottom, graMenu, panelGeneral)
    End Sub

    ''' <summary>
    ''' Handles the Click event of the lnkMenu_* links.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="LinkLabelLinkClickedEventArgs"/> instance containing the event data.</param>
    Private Sub lnkMenu_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkMenu_General.LinkClicked, _
                                                                                                              lnkMenu_Followers.LinkClicked, _
                                                                                                              lnkMenu_Advanced.LinkClicked, _
                                                                                                              lnkMenu_Following.LinkClicked, _
                                                                                                              lnkMenu_HomeEdition.LinkClicked

        ' Advanced and Home Edition also route here but are hidden in the designer and change no
        ' panel.
        If (sender Is lnkMenu_General) Then
            Me.ActivePanel = UserInformationPanels.General
        ElseIf (sender Is lnkMenu_Followers) Then
            Me.ActivePanel = UserInformationPanels.Followers
        ElseIf (sender Is lnkMenu_Following) Then
            Me.ActivePanel = UserInformationPanels.Following
        End If
    End Sub

    ''' <summary>
    ''' Handles the Click event of the cmdClose control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles the Click event of the labGeneral_Name control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub labGeneral_Name_Click(ByVal sender As Object, ByVal e As EventArgs) Handles labGeneral_Name.Click
        If (Not IsLoggedIn) Then
            ' Ask the user to login.
            Common.Forms.ShowLoginToTwitter(True)

            ' Checked again because the login prompt may return without signing in; the colours
            ' and figures refresh only on success.
            If (IsLoggedIn) Then
                ' Set the background color.
                profileBackgroundColor = DirectCast(LoggedInUser, IUser).ProfileLinkColor.ToColor()

                ' Set the accent colors
                SetAccents(True)

                ' Popuate the information.
                PopulateInformation()
            End If
        Else
            ' Open the user's profile in their browser.
            String.Format("https://twitter.com/{0}", DirectCast(LoggedInUser, IUserIdentifier).ScreenName).LaunchInBrowser()
        End If
    End Sub

    ''' <summary>
    ''' Populates the information.
    ''' </summary>
    Private Sub PopulateInformation()
        ' Display the user's information.
        labGeneral_Name.Text = If(LoggedInUser IsNot Nothing, LoggedInUser.Name, "- click here to login -")
        ' "N0" groups digits with no decimals in the current culture, e.g. 12345 shows as "12,345"
        ' under en-US.
        labGeneral_TotalTweets.Text = If(LoggedInUser IsNot Nothing, LoggedInUser.StatusesCount.ToString("N0", System.Globalization.CultureInfo.CurrentCulture), "-")
        labGeneral_Followers.Text = If(LoggedInUser IsNot Nothing, LoggedInUser.FollowersCount.ToString("N0", System.Globalization.CultureInfo.CurrentCulture), "-")
        labGeneral_Following.Text = If(LoggedInUser IsNot Nothing, LoggedInUser.FriendsCount.ToString("N0", System.Globalization.CultureInfo.CurrentCulture), "-")
        labGeneral_Listed.Text = If(LoggedInUser IsNot Nothing, LoggedInUser.ListedCount.ToString("N0", System.Globalization.CultureInfo.CurrentCulture), "-")
    End Sub

    ''' <summary>
    ''' Sets the accent colors.
    ''' </summary>
    ''' <param name="active">if set to <c>true</c> [active].</param>
    Private Sub SetAccents(ByVal active As Boolean)
        ' Uses the profile colour when one is set, otherwise the theme accent.
        Dim accentColor As Color = If(Me.profileBackgroundColor, ActiveTheme.Colors.Accent)

        ' Set the link color for the home, and menu panels.
        labDocumentation.BackColor = If(active, accentColor, ActiveTheme.Colors.ControlLightLight)
        ' When inactive, the bars and figures share ControlLightLight.
        graMenu.BackColor = If(active, accentColor, ActiveTheme.Colors.ControlLightLight)
        graBottom.BackColor = If(active, accentColor, ActiveTheme.Colors.ControlLightLight)

        ' Set the color for the general panel's fields.
        labGeneral_Name.ForeColor = If(active, accentColor, ActiveTheme.Colors.ControlLightLight)
        labGeneral_TotalTweets.ForeColor = If(active, accentColor, ActiveTheme.Colors.ControlLightLight)
        labGeneral_Followers.ForeColor = If(active, accentColor, ActiveTheme.Colors.ControlLightLight)
        labGeneral_Following.ForeColor = If(active, accentColor, ActiveTheme.Colors.ControlLightLight)
        labGeneral_Listed.ForeColor = If(active, accentColor, ActiveTheme.Colors.ControlLightLight)

        ' Set the link color for all labels.
        If (Not active) Then
            For Each ctrl As Control In graMenu.Controls
                If (TypeOf ctrl Is LinkLabel) Then
                    Dim linkLabel As LinkLabel = DirectCast(ctrl, LinkLabel)
                    With linkLabel
                        .ActiveLinkColor = If(ReferenceEquals(ctrl, activeLinkLabel), accentColor, Color.White)
                        .LinkColor = If(ReferenceEquals(ctrl, activeLinkLabel), accentColor, Color.White)
                        .BackColor = If(ReferenceEquals(ctrl, activeLinkLabel), Color.White, Color.Transparent)
                    End With
                End If
            Next
        End If
    End Sub
#End Region
End Class
End Namespace
