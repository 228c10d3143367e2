Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Xml.Serialization.XmlTypeAttribute("TD.Forms.Options")> _
Partial Class Options
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Options))
		Me.tabMain = New System.Windows.Forms.TabControl()
		Me.tabMain_Startup = New System.Windows.Forms.TabPage()
		Me.chkStartup_LogIntoTwitter = New System.Windows.Forms.CheckBox()
		Me.chkStartup_ShowSystrayIcon_StartInSystray = New System.Windows.Forms.CheckBox()
		Me.chkStartup_ShowSystrayIcon = New System.Windows.Forms.CheckBox()
		Me.chkStartup_CheckForUpdate = New System.Windows.Forms.CheckBox()
		Me.tabMain_Tweets = New System.Windows.Forms.TabPage()
		Me.chkTweets_ShowTweetGroupsAsInitiallyCollapsed = New System.Windows.Forms.CheckBox()
		Me.chkTweets_CheckingImmediatelyDeletionQueue = New System.Windows.Forms.CheckBox()
		Me.chkTweets_UncheckTweetsAddedToDeletionQueue = New System.Windows.Forms.CheckBox()
		Me.chkTweets_ReduceFilterIconOpacity = New System.Windows.Forms.CheckBox()
		Me.cboTweets_MainList_DoubleClickAction = New FW.Forms.Controls.ComboBoxEx()
		Me.labTweets_MainList_DoubleClickAction = New System.Windows.Forms.Label()
		Me.lnkTweets_RememberSearchQueries_ClearQueries = New System.Windows.Forms.LinkLabel()
		Me.sepTweets_MainList = New FW.Forms.Controls.Separator()
		Me.cboTweets_DeletionQueue_DoubleClickAction = New FW.Forms.Controls.ComboBoxEx()
		Me.labTweets_DeletionQueue_DoubleClickAction = New System.Windows.Forms.Label()
		Me.numTweets_RememberSearchQueries = New System.Windows.Forms.NumericUpDown()
		Me.chkTweets_RememberSearchQueries = New System.Windows.Forms.CheckBox()
		Me.chkTweets_FollowActiveTweetInTweetDetails = New System.Windows.Forms.CheckBox()
		Me.sepTweets_DeletionQueue = New FW.Forms.Controls.Separator()
		Me.tabMain_Twitter = New System.Windows.Forms.TabPage()
		Me.chkTwitter_AutoLoginWhenRequired = New System.Windows.Forms.CheckBox()
		Me.cboTwitter_DisplayLoggedInName = New FW.Forms.Controls.ComboBoxEx()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.labTwitter_NoArchivePresent = New System.Windows.Forms.Label()
		Me.labTwitter_FeedFilesize = New System.Windows.Forms.Label()
		Me.lnkTwitter_DeleteTwitterFeedData = New System.Windows.Forms.LinkLabel()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.sepTwitter_TwitterFeedDataArchive = New FW.Forms.Controls.Separator()
		Me.tabMain_Ebooks = New System.Windows.Forms.TabPage()
		Me.chkEbooks_AddPostedTweetsToArchive = New System.Windows.Forms.CheckBox()
		Me.tabMain_Advanced = New System.Windows.Forms.TabPage()
		Me.prpAdvanced = New System.Windows.Forms.PropertyGrid()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.imlImages = New System.Windows.Forms.ImageList(Me.components)
		Me.graFooter = New FW.Forms.Controls.GradientPanel()
		Me.lnkOpenAppData = New System.Windows.Forms.LinkLabel()
		Me.ToolTipEx = New FW.Forms.Controls.ToolTipEx(Me.components)
		Me.ControlHighlighter = New FW.Forms.Components.ControlHighlighter(Me.components)
		Me.tabMain.SuspendLayout
		Me.tabMain_Startup.SuspendLayout
		Me.tabMain_Tweets.SuspendLayout
		CType(Me.numTweets_RememberSearchQueries,System.ComponentModel.ISupportInitialize).BeginInit
		Me.tabMain_Twitter.SuspendLayout
		Me.tabMain_Ebooks.SuspendLayout
		Me.tabMain_Advanced.SuspendLayout
		Me.graFooter.SuspendLayout
		Me.SuspendLayout
		'
		'tabMain
		'
		Me.tabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.tabMain.Controls.Add(Me.tabMain_Startup)
		Me.tabMain.Controls.Add(Me.tabMain_Tweets)
		Me.tabMain.Controls.Add(Me.tabMain_Twitter)
		Me.tabMain.Controls.Add(Me.tabMain_Ebooks)
		Me.tabMain.Controls.Add(Me.tabMain_Advanced)
		Me.tabMain.ImageList = Me.imlImages
		Me.tabMain.Location = New System.Drawing.Point(2, 2)
		Me.tabMain.Name = "tabMain"
		Me.tabMain.SelectedIndex = 0
		Me.tabMain.Size = New System.Drawing.Size(628, 432)
		Me.tabMain.TabIndex = 0
		'
		'tabMain_Startup
		'
		Me.tabMain_Startup.Controls.Add(Me.chkStartup_LogIntoTwitter)
		Me.tabMain_Startup.Controls.Add(Me.chkStartup_ShowSystrayIcon_StartInSystray)
		Me.tabMain_Startup.Controls.Add(Me.chkStartup_ShowSystrayIcon)
		Me.tabMain_Startup.Controls.Add(Me.chkStartup_CheckForUpdate)
		Me.tabMain_Startup.ImageKey = "window_next.png"
		Me.tabMain_Startup.Location = New System.Drawing.Point(4, 23)
		Me.tabMain_Startup.Name = "tabMain_Startup"
		Me.tabMain_Startup.Size = New System.Drawing.Size(620, 405)
		Me.tabMain_Startup.TabIndex = 2
		Me.tabMain_Startup.Text = "Startup"
		Me.tabMain_Startup.UseVisualStyleBackColor = true
		'
		'chkStartup_LogIntoTwitter
		'
		Me.chkStartup_LogIntoTwitter.AutoSize = true
		Me.chkStartup_LogIntoTwitter.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkStartup_LogIntoTwitter.Location = New System.Drawing.Point(16, 15)
		Me.chkStartup_LogIntoTwitter.Name = "chkStartup_LogIntoTwitter"
		Me.chkStartup_LogIntoTwitter.Size = New System.Drawing.Size(293, 18)
		Me.chkStartup_LogIntoTwitter.TabIndex = 3
		Me.chkStartup_LogIntoTwitter.Text = "&Log into Twitter if account information is available."
		Me.ToolTipEx.SetToolTip(Me.chkStartup_LogIntoTwitter, "&Log into Twitter|If you have previously logged into Twitter, then enabling this "& _ 
        "option will cause Twitter Delitter to automatically log into Twitter when it sta"& _ 
        "rts.")
		Me.chkStartup_LogIntoTwitter.UseVisualStyleBackColor = true
		'
		'chkStartup_ShowSystrayIcon_StartInSystray
		'
		Me.chkStartup_ShowSystrayIcon_StartInSystray.AutoSize = true
		Me.chkStartup_ShowSystrayIcon_StartInSystray.Enabled = false
		Me.chkStartup_ShowSystrayIcon_StartInSystray.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkStartup_ShowSystrayIcon_StartInSystray.Location = New System.Drawing.Point(32, 65)
		Me.chkStartup_ShowSystrayIcon_StartInSystray.Name = "chkStartup_ShowSystrayIcon_StartInSystray"
		Me.chkStartup_ShowSystrayIcon_StartInSystray.Size = New System.Drawing.Size(207, 18)
		Me.chkStartup_ShowSystrayIcon_StartInSystray.TabIndex = 2
		Me.chkStartup_ShowSystrayIcon_StartInSystray.Text = "Start &minimised to the system tray."
		Me.ToolTipEx.SetToolTip(Me.chkStartup_ShowSystrayIcon_StartInSystray, "When Twitter Delitter starts, enable this option to have it minimised to the sys"& _ 
        "tem tray."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Double-click (or right-click for menu) on its systray icon to restore to "& _ 
        "normal and show the main window.")
		Me.chkStartup_ShowSystrayIcon_StartInSystray.UseVisualStyleBackColor = true
		'
		'chkStartup_ShowSystrayIcon
		'
		Me.chkStartup_ShowSystrayIcon.AutoSize = true
		Me.chkStartup_ShowSystrayIcon.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkStartup_ShowSystrayIcon.Location = New System.Drawing.Point(16, 40)
		Me.chkStartup_ShowSystrayIcon.Name = "chkStartup_ShowSystrayIcon"
		Me.chkStartup_ShowSystrayIcon.Size = New System.Drawing.Size(235, 18)
		Me.chkStartup_ShowSystrayIcon.TabIndex = 1
		Me.chkStartup_ShowSystrayIcon.Text = "Show Twitter Delitter in the system &tray."
		Me.ToolTipEx.SetToolTip(Me.chkStartup_ShowSystrayIcon, "Show a Twitter Delitter icon within the system tray to allow TD to be minimised t"& _ 
        "o the tray.")
		Me.chkStartup_ShowSystrayIcon.UseVisualStyleBackColor = true
		'
		'chkStartup_CheckForUpdate
		'
		Me.chkStartup_CheckForUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.chkStartup_CheckForUpdate.AutoSize = true
		Me.chkStartup_CheckForUpdate.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkStartup_CheckForUpdate.Location = New System.Drawing.Point(16, 373)
		Me.chkStartup_CheckForUpdate.Name = "chkStartup_CheckForUpdate"
		Me.chkStartup_CheckForUpdate.Size = New System.Drawing.Size(384, 18)
		Me.chkStartup_CheckForUpdate.TabIndex = 0
		Me.chkStartup_CheckForUpdate.Text = "Check for &update once every 7 days; no personal information is sent."
		Me.ToolTipEx.SetToolTip(Me.chkStartup_CheckForUpdate, "Update Check Frequency|How often, in days, to check for an update to Twitter Deli"& _ 
        "tter."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"No personal information is sent; a s"& _ 
        "tandard web-request is made to perform this check.")
		Me.chkStartup_CheckForUpdate.UseVisualStyleBackColor = true
		'
		'tabMain_Tweets
		'
		Me.tabMain_Tweets.Controls.Add(Me.chkTweets_ShowTweetGroupsAsInitiallyCollapsed)
		Me.tabMain_Tweets.Controls.Add(Me.chkTweets_CheckingImmediatelyDeletionQueue)
		Me.tabMain_Tweets.Controls.Add(Me.chkTweets_UncheckTweetsAddedToDeletionQueue)
		Me.tabMain_Tweets.Controls.Add(Me.chkTweets_ReduceFilterIconOpacity)
		Me.tabMain_Tweets.Controls.Add(Me.cboTweets_MainList_DoubleClickAction)
		Me.tabMain_Tweets.Controls.Add(Me.labTweets_MainList_DoubleClickAction)
		Me.tabMain_Tweets.Controls.Add(Me.lnkTweets_RememberSearchQueries_ClearQueries)
		Me.tabMain_Tweets.Controls.Add(Me.sepTweets_MainList)
		Me.tabMain_Tweets.Controls.Add(Me.cboTweets_DeletionQueue_DoubleClickAction)
		Me.tabMain_Tweets.Controls.Add(Me.labTweets_DeletionQueue_DoubleClickAction)
		Me.tabMain_Tweets.Controls.Add(Me.numTweets_RememberSearchQueries)
		Me.tabMain_Tweets.Controls.Add(Me.chkTweets_RememberSearchQueries)
		Me.tabMain_Tweets.Controls.Add(Me.chkTweets_FollowActiveTweetInTweetDetails)
		Me.tabMain_Tweets.Controls.Add(Me.sepTweets_DeletionQueue)
		Me.tabMain_Tweets.ImageIndex = 3
		Me.tabMain_Tweets.Location = New System.Drawing.Point(4, 23)
		Me.tabMain_Tweets.Name = "tabMain_Tweets"
		Me.tabMain_Tweets.Size = New System.Drawing.Size(620, 405)
		Me.tabMain_Tweets.TabIndex = 3
		Me.tabMain_Tweets.Text = "Tweets"
		Me.tabMain_Tweets.UseVisualStyleBackColor = true
		'
		'chkTweets_ShowTweetGroupsAsInitiallyCollapsed
		'
		Me.chkTweets_ShowTweetGroupsAsInitiallyCollapsed.AutoSize = true
		Me.chkTweets_ShowTweetGroupsAsInitiallyCollapsed.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkTweets_ShowTweetGroupsAsInitiallyCollapsed.Location = New System.Drawing.Point(16, 15)
		Me.chkTweets_ShowTweetGroupsAsInitiallyCollapsed.Name = "chkTweets_ShowTweetGroupsAsInitiallyCollapsed"
		Me.chkTweets_ShowTweetGroupsAsInitiallyCollapsed.Size = New System.Drawing.Size(370, 18)
		Me.chkTweets_ShowTweetGroupsAsInitiallyCollapsed.TabIndex = 14
		Me.chkTweets_ShowTweetGroupsAsInitiallyCollapsed.Text = "Initially show loaded and imported tweet &groupings as collapsed."
		Me.ToolTipEx.SetToolTip(Me.chkTweets_ShowTweetGroupsAsInitiallyCollapsed, resources.GetString("chkTweets_ShowTweetGroupsAsInitiallyCollapsed.ToolTip"))
		Me.chkTweets_ShowTweetGroupsAsInitiallyCollapsed.UseVisualStyleBackColor = true
		'
		'chkTweets_CheckingImmediatelyDeletionQueue
		'
		Me.chkTweets_CheckingImmediatelyDeletionQueue.AutoSize = true
		Me.chkTweets_CheckingImmediatelyDeletionQueue.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkTweets_CheckingImmediatelyDeletionQueue.Location = New System.Drawing.Point(16, 115)
		Me.chkTweets_CheckingImmediatelyDeletionQueue.Name = "chkTweets_CheckingImmediatelyDeletionQueue"
		Me.chkTweets_CheckingImmediatelyDeletionQueue.Size = New System.Drawing.Size(454, 18)
		Me.chkTweets_CheckingImmediatelyDeletionQueue.TabIndex = 13
		Me.chkTweets_CheckingImmediatelyDeletionQueue.Text = "(Un)checking should immediately add or remove a &tweet from the Deletion Queue."
		Me.ToolTipEx.SetToolTip(Me.chkTweets_CheckingImmediatelyDeletionQueue, resources.GetString("chkTweets_CheckingImmediatelyDeletionQueue.ToolTip"))
		Me.chkTweets_CheckingImmediatelyDeletionQueue.UseVisualStyleBackColor = true
		'
		'chkTweets_UncheckTweetsAddedToDeletionQueue
		'
		Me.chkTweets_UncheckTweetsAddedToDeletionQueue.AutoSize = true
		Me.chkTweets_UncheckTweetsAddedToDeletionQueue.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkTweets_UncheckTweetsAddedToDeletionQueue.Location = New System.Drawing.Point(16, 90)
		Me.chkTweets_UncheckTweetsAddedToDeletionQueue.Name = "chkTweets_UncheckTweetsAddedToDeletionQueue"
		Me.chkTweets_UncheckTweetsAddedToDeletionQueue.Size = New System.Drawing.Size(313, 18)
		Me.chkTweets_UncheckTweetsAddedToDeletionQueue.TabIndex = 12
		Me.chkTweets_UncheckTweetsAddedToDeletionQueue.Text = "&Uncheck tweets that are added to the Deletion Queue."
		Me.ToolTipEx.SetToolTip(Me.chkTweets_UncheckTweetsAddedToDeletionQueue, resources.GetString("chkTweets_UncheckTweetsAddedToDeletionQueue.ToolTip"))
		Me.chkTweets_UncheckTweetsAddedToDeletionQueue.UseVisualStyleBackColor = true
		'
		'chkTweets_ReduceFilterIconOpacity
		'
		Me.chkTweets_ReduceFilterIconOpacity.AutoSize = true
		Me.chkTweets_ReduceFilterIconOpacity.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkTweets_ReduceFilterIconOpacity.Location = New System.Drawing.Point(16, 140)
		Me.chkTweets_ReduceFilterIconOpacity.Name = "chkTweets_ReduceFilterIconOpacity"
		Me.chkTweets_ReduceFilterIconOpacity.Size = New System.Drawing.Size(412, 18)
		Me.chkTweets_ReduceFilterIconOpacity.TabIndex = 11
		Me.chkTweets_ReduceFilterIconOpacity.Text = "Reduce &contrast of the Filter icons so they're more subtle; requires restart."
		Me.ToolTipEx.SetToolTip(Me.chkTweets_ReduceFilterIconOpacity, resources.GetString("chkTweets_ReduceFilterIconOpacity.ToolTip"))
		Me.chkTweets_ReduceFilterIconOpacity.UseVisualStyleBackColor = true
		'
		'cboTweets_MainList_DoubleClickAction
		'
		Me.cboTweets_MainList_DoubleClickAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.cboTweets_MainList_DoubleClickAction.BackColor = System.Drawing.Color.White
		Me.cboTweets_MainList_DoubleClickAction.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
		Me.cboTweets_MainList_DoubleClickAction.DropDownBackEndColor = System.Drawing.SystemColors.Window
		Me.cboTweets_MainList_DoubleClickAction.DropDownBackStartColor = System.Drawing.SystemColors.Window
		Me.cboTweets_MainList_DoubleClickAction.DropDownHeight = 300
		Me.cboTweets_MainList_DoubleClickAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTweets_MainList_DoubleClickAction.FormattingEnabled = true
		Me.cboTweets_MainList_DoubleClickAction.HighlightOverrideColor = System.Drawing.Color.Empty
		Me.cboTweets_MainList_DoubleClickAction.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.Hover
		Me.cboTweets_MainList_DoubleClickAction.IntegralHeight = false
		Me.cboTweets_MainList_DoubleClickAction.Location = New System.Drawing.Point(151, 293)
		Me.cboTweets_MainList_DoubleClickAction.Name = "cboTweets_MainList_DoubleClickAction"
		Me.cboTweets_MainList_DoubleClickAction.Size = New System.Drawing.Size(210, 23)
		Me.cboTweets_MainList_DoubleClickAction.TabIndex = 10
		Me.ToolTipEx.SetToolTip(Me.cboTweets_MainList_DoubleClickAction, "&Double-Click Action|The action to perform when double-clicking on a tweet withi"& _ 
        "n the tweets list in the main window.")
		'
		'labTweets_MainList_DoubleClickAction
		'
		Me.labTweets_MainList_DoubleClickAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.labTweets_MainList_DoubleClickAction.AutoSize = true
		Me.labTweets_MainList_DoubleClickAction.Location = New System.Drawing.Point(36, 298)
		Me.labTweets_MainList_DoubleClickAction.Name = "labTweets_MainList_DoubleClickAction"
		Me.labTweets_MainList_DoubleClickAction.Size = New System.Drawing.Size(109, 13)
		Me.labTweets_MainList_DoubleClickAction.TabIndex = 9
		Me.labTweets_MainList_DoubleClickAction.Text = "&Double-Click Action"
		Me.ToolTipEx.SetToolTip(Me.labTweets_MainList_DoubleClickAction, "&Double-Click Action|The action to perform when double-clicking on a tweet withi"& _ 
        "n the tweets list in the main window.")
		'
		'lnkTweets_RememberSearchQueries_ClearQueries
		'
		Me.lnkTweets_RememberSearchQueries_ClearQueries.AutoSize = true
		Me.lnkTweets_RememberSearchQueries_ClearQueries.Location = New System.Drawing.Point(369, 67)
		Me.lnkTweets_RememberSearchQueries_ClearQueries.Name = "lnkTweets_RememberSearchQueries_ClearQueries"
		Me.lnkTweets_RememberSearchQueries_ClearQueries.Size = New System.Drawing.Size(72, 13)
		Me.lnkTweets_RememberSearchQueries_ClearQueries.TabIndex = 7
		Me.lnkTweets_RememberSearchQueries_ClearQueries.TabStop = true
		Me.lnkTweets_RememberSearchQueries_ClearQueries.Text = "clear &queries"
		Me.ToolTipEx.SetToolTip(Me.lnkTweets_RememberSearchQueries_ClearQueries, "Clear Search &Queries|Clear any previously-used search queries.")
		'
		'sepTweets_MainList
		'
		Me.sepTweets_MainList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.sepTweets_MainList.BackColor = System.Drawing.Color.Transparent
		Me.sepTweets_MainList.DisabledForeColor = System.Drawing.SystemColors.GrayText
		Me.sepTweets_MainList.ForeColor = System.Drawing.SystemColors.ControlText
		Me.sepTweets_MainList.Location = New System.Drawing.Point(16, 270)
		Me.sepTweets_MainList.Name = "sepTweets_MainList"
		Me.sepTweets_MainList.Size = New System.Drawing.Size(582, 15)
		Me.sepTweets_MainList.TabIndex = 8
		Me.sepTweets_MainList.Text = "Main Tweets List"
		'
		'cboTweets_DeletionQueue_DoubleClickAction
		'
		Me.cboTweets_DeletionQueue_DoubleClickAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.cboTweets_DeletionQueue_DoubleClickAction.BackColor = System.Drawing.Color.White
		Me.cboTweets_DeletionQueue_DoubleClickAction.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
		Me.cboTweets_DeletionQueue_DoubleClickAction.DropDownBackEndColor = System.Drawing.SystemColors.Window
		Me.cboTweets_DeletionQueue_DoubleClickAction.DropDownBackStartColor = System.Drawing.SystemColors.Window
		Me.cboTweets_DeletionQueue_DoubleClickAction.DropDownHeight = 300
		Me.cboTweets_DeletionQueue_DoubleClickAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTweets_DeletionQueue_DoubleClickAction.FormattingEnabled = true
		Me.cboTweets_DeletionQueue_DoubleClickAction.HighlightOverrideColor = System.Drawing.Color.Empty
		Me.cboTweets_DeletionQueue_DoubleClickAction.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.Hover
		Me.cboTweets_DeletionQueue_DoubleClickAction.IntegralHeight = false
		Me.cboTweets_DeletionQueue_DoubleClickAction.Location = New System.Drawing.Point(151, 359)
		Me.cboTweets_DeletionQueue_DoubleClickAction.Name = "cboTweets_DeletionQueue_DoubleClickAction"
		Me.cboTweets_DeletionQueue_DoubleClickAction.Size = New System.Drawing.Size(210, 23)
		Me.cboTweets_DeletionQueue_DoubleClickAction.TabIndex = 6
		Me.ToolTipEx.SetToolTip(Me.cboTweets_DeletionQueue_DoubleClickAction, "Double-&Click Action|The action to perform when double-clicking on a tweet withi"& _ 
        "n the queued tweets list in the Deletion Queue window.")
		'
		'labTweets_DeletionQueue_DoubleClickAction
		'
		Me.labTweets_DeletionQueue_DoubleClickAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.labTweets_DeletionQueue_DoubleClickAction.AutoSize = true
		Me.labTweets_DeletionQueue_DoubleClickAction.Location = New System.Drawing.Point(36, 364)
		Me.labTweets_DeletionQueue_DoubleClickAction.Name = "labTweets_DeletionQueue_DoubleClickAction"
		Me.labTweets_DeletionQueue_DoubleClickAction.Size = New System.Drawing.Size(109, 13)
		Me.labTweets_DeletionQueue_DoubleClickAction.TabIndex = 5
		Me.labTweets_DeletionQueue_DoubleClickAction.Text = "Double-Click Actio&n"
		Me.ToolTipEx.SetToolTip(Me.labTweets_DeletionQueue_DoubleClickAction, "Double-&Click Action|The action to perform when double-clicking on a tweet withi"& _ 
        "n the queued tweets list in the Deletion Queue window.")
		'
		'numTweets_RememberSearchQueries
		'
		Me.numTweets_RememberSearchQueries.Enabled = false
		Me.numTweets_RememberSearchQueries.Location = New System.Drawing.Point(261, 64)
		Me.numTweets_RememberSearchQueries.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
		Me.numTweets_RememberSearchQueries.Name = "numTweets_RememberSearchQueries"
		Me.numTweets_RememberSearchQueries.Size = New System.Drawing.Size(63, 22)
		Me.numTweets_RememberSearchQueries.TabIndex = 3
		Me.numTweets_RememberSearchQueries.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTipEx.SetToolTip(Me.numTweets_RememberSearchQueries, "Remember Search Query Limit|The total number of search queries to remember. Olde"& _ 
        "r queries will be removed to make way for newer queries.")
		Me.numTweets_RememberSearchQueries.Value = New Decimal(New Integer() {10, 0, 0, 0})
		'
		'chkTweets_RememberSearchQueries
		'
		Me.chkTweets_RememberSearchQueries.AutoSize = true
		Me.chkTweets_RememberSearchQueries.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkTweets_RememberSearchQueries.Location = New System.Drawing.Point(16, 65)
		Me.chkTweets_RememberSearchQueries.Name = "chkTweets_RememberSearchQueries"
		Me.chkTweets_RememberSearchQueries.Size = New System.Drawing.Size(362, 18)
		Me.chkTweets_RememberSearchQueries.TabIndex = 2
		Me.chkTweets_RememberSearchQueries.Text = "&Remember search queries and limit them to                          items."
		Me.ToolTipEx.SetToolTip(Me.chkTweets_RememberSearchQueries, "Remember Search Queries|When using search queries in the top-right search bar in"& _ 
        " the main window, remember them across sessions; access those queries by clickin"& _ 
        "g on the drop-down menu arrow.")
		Me.chkTweets_RememberSearchQueries.UseVisualStyleBackColor = true
		'
		'chkTweets_FollowActiveTweetInTweetDetails
		'
		Me.chkTweets_FollowActiveTweetInTweetDetails.AutoSize = true
		Me.chkTweets_FollowActiveTweetInTweetDetails.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkTweets_FollowActiveTweetInTweetDetails.Location = New System.Drawing.Point(16, 40)
		Me.chkTweets_FollowActiveTweetInTweetDetails.Name = "chkTweets_FollowActiveTweetInTweetDetails"
		Me.chkTweets_FollowActiveTweetInTweetDetails.Size = New System.Drawing.Size(419, 18)
		Me.chkTweets_FollowActiveTweetInTweetDetails.TabIndex = 1
		Me.chkTweets_FollowActiveTweetInTweetDetails.Text = "&Automatically display the active tweet in the Tweet Details window, if open."
		Me.ToolTipEx.SetToolTip(Me.chkTweets_FollowActiveTweetInTweetDetails, "Auto-Display Tweet in Tweet Details Window|If the Tweet Details window is open, t"& _ 
        "hen automatically display any newly-selected tweets within the window.")
		Me.chkTweets_FollowActiveTweetInTweetDetails.UseVisualStyleBackColor = true
		'
		'sepTweets_DeletionQueue
		'
		Me.sepTweets_DeletionQueue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.sepTweets_DeletionQueue.BackColor = System.Drawing.Color.Transparent
		Me.sepTweets_DeletionQueue.DisabledForeColor = System.Drawing.SystemColors.GrayText
		Me.sepTweets_DeletionQueue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.sepTweets_DeletionQueue.Location = New System.Drawing.Point(16, 336)
		Me.sepTweets_DeletionQueue.Name = "sepTweets_DeletionQueue"
		Me.sepTweets_DeletionQueue.Size = New System.Drawing.Size(582, 15)
		Me.sepTweets_DeletionQueue.TabIndex = 4
		Me.sepTweets_DeletionQueue.Text = "Deletion Queue"
		'
		'tabMain_Twitter
		'
		Me.tabMain_Twitter.Controls.Add(Me.chkTwitter_AutoLoginWhenRequired)
		Me.tabMain_Twitter.Controls.Add(Me.cboTwitter_DisplayLoggedInName)
		Me.tabMain_Twitter.Controls.Add(Me.Label3)
		Me.tabMain_Twitter.Controls.Add(Me.labTwitter_NoArchivePresent)
		Me.tabMain_Twitter.Controls.Add(Me.labTwitter_FeedFilesize)
		Me.tabMain_Twitter.Controls.Add(Me.lnkTwitter_DeleteTwitterFeedData)
		Me.tabMain_Twitter.Controls.Add(Me.Label1)
		Me.tabMain_Twitter.Controls.Add(Me.sepTwitter_TwitterFeedDataArchive)
		Me.tabMain_Twitter.ImageIndex = 1
		Me.tabMain_Twitter.Location = New System.Drawing.Point(4, 23)
		Me.tabMain_Twitter.Name = "tabMain_Twitter"
		Me.tabMain_Twitter.Padding = New System.Windows.Forms.Padding(3)
		Me.tabMain_Twitter.Size = New System.Drawing.Size(620, 405)
		Me.tabMain_Twitter.TabIndex = 0
		Me.tabMain_Twitter.Text = "Twitter"
		Me.tabMain_Twitter.UseVisualStyleBackColor = true
		'
		'chkTwitter_AutoLoginWhenRequired
		'
		Me.chkTwitter_AutoLoginWhenRequired.AutoSize = true
		Me.chkTwitter_AutoLoginWhenRequired.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkTwitter_AutoLoginWhenRequired.Location = New System.Drawing.Point(16, 15)
		Me.chkTwitter_AutoLoginWhenRequired.Name = "chkTwitter_AutoLoginWhenRequired"
		Me.chkTwitter_AutoLoginWhenRequired.Size = New System.Drawing.Size(434, 18)
		Me.chkTwitter_AutoLoginWhenRequired.TabIndex = 15
		Me.chkTwitter_AutoLoginWhenRequired.Text = "&Automatically log in if performing an action that requires logging into Twitter."
		Me.ToolTipEx.SetToolTip(Me.chkTwitter_AutoLoginWhenRequired, resources.GetString("chkTwitter_AutoLoginWhenRequired.ToolTip"))
		Me.chkTwitter_AutoLoginWhenRequired.UseVisualStyleBackColor = true
		'
		'cboTwitter_DisplayLoggedInName
		'
		Me.cboTwitter_DisplayLoggedInName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.cboTwitter_DisplayLoggedInName.BackColor = System.Drawing.Color.White
		Me.cboTwitter_DisplayLoggedInName.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
		Me.cboTwitter_DisplayLoggedInName.DropDownBackEndColor = System.Drawing.SystemColors.Window
		Me.cboTwitter_DisplayLoggedInName.DropDownBackStartColor = System.Drawing.SystemColors.Window
		Me.cboTwitter_DisplayLoggedInName.DropDownHeight = 300
		Me.cboTwitter_DisplayLoggedInName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTwitter_DisplayLoggedInName.FormattingEnabled = true
		Me.cboTwitter_DisplayLoggedInName.HighlightOverrideColor = System.Drawing.Color.Empty
		Me.cboTwitter_DisplayLoggedInName.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.Hover
		Me.cboTwitter_DisplayLoggedInName.IntegralHeight = false
		Me.cboTwitter_DisplayLoggedInName.Location = New System.Drawing.Point(296, 50)
		Me.cboTwitter_DisplayLoggedInName.Name = "cboTwitter_DisplayLoggedInName"
		Me.cboTwitter_DisplayLoggedInName.Size = New System.Drawing.Size(210, 23)
		Me.cboTwitter_DisplayLoggedInName.TabIndex = 12
		Me.ToolTipEx.SetToolTip(Me.cboTwitter_DisplayLoggedInName, "&Logged-In Indicator|The text to display in the main window's toolbar when you'r"& _ 
        "e currently logged into Twitter.")
		'
		'Label3
		'
		Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
		Me.Label3.AutoSize = true
		Me.Label3.Location = New System.Drawing.Point(13, 55)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(277, 13)
		Me.Label3.TabIndex = 11
		Me.Label3.Text = "Indicator to display in main window when &logged in"
		Me.ToolTipEx.SetToolTip(Me.Label3, "&Logged-In Indicator|The text to display in the main window's toolbar when you'r"& _ 
        "e currently logged into Twitter.")
		'
		'labTwitter_NoArchivePresent
		'
		Me.labTwitter_NoArchivePresent.AutoSize = true
		Me.labTwitter_NoArchivePresent.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.labTwitter_NoArchivePresent.ForeColor = System.Drawing.SystemColors.GrayText
		Me.labTwitter_NoArchivePresent.Location = New System.Drawing.Point(97, 360)
		Me.labTwitter_NoArchivePresent.Name = "labTwitter_NoArchivePresent"
		Me.labTwitter_NoArchivePresent.Size = New System.Drawing.Size(428, 15)
		Me.labTwitter_NoArchivePresent.TabIndex = 4
		Me.labTwitter_NoArchivePresent.Text = "There is no data archive present; please import your tweets via the main window"
		Me.labTwitter_NoArchivePresent.Visible = false
		'
		'labTwitter_FeedFilesize
		'
		Me.labTwitter_FeedFilesize.ForeColor = System.Drawing.SystemColors.MenuHighlight
		Me.labTwitter_FeedFilesize.Location = New System.Drawing.Point(467, 269)
		Me.labTwitter_FeedFilesize.Name = "labTwitter_FeedFilesize"
		Me.labTwitter_FeedFilesize.Size = New System.Drawing.Size(135, 13)
		Me.labTwitter_FeedFilesize.TabIndex = 3
		Me.labTwitter_FeedFilesize.Text = "Filesize: -"
		Me.labTwitter_FeedFilesize.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lnkTwitter_DeleteTwitterFeedData
		'
		Me.lnkTwitter_DeleteTwitterFeedData.AutoSize = true
		Me.lnkTwitter_DeleteTwitterFeedData.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.lnkTwitter_DeleteTwitterFeedData.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
		Me.lnkTwitter_DeleteTwitterFeedData.LinkColor = System.Drawing.Color.Red
		Me.lnkTwitter_DeleteTwitterFeedData.Location = New System.Drawing.Point(154, 340)
		Me.lnkTwitter_DeleteTwitterFeedData.Name = "lnkTwitter_DeleteTwitterFeedData"
		Me.lnkTwitter_DeleteTwitterFeedData.Size = New System.Drawing.Size(314, 15)
		Me.lnkTwitter_DeleteTwitterFeedData.TabIndex = 2
		Me.lnkTwitter_DeleteTwitterFeedData.TabStop = true
		Me.lnkTwitter_DeleteTwitterFeedData.Text = "Delete the current Twitter archive from Twitter Delitter now"
		Me.ToolTipEx.SetToolTip(Me.lnkTwitter_DeleteTwitterFeedData, "Delete Imported Twitter Archive|Delete any imported tweets from Twitter Delitter."& _ 
        ""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"The tweet archive will need to be imported again to make the tweets ava"& _ 
        "ilable to TD.")
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(33, 289)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(554, 42)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = resources.GetString("Label1.Text")
		'
		'sepTwitter_TwitterFeedDataArchive
		'
		Me.sepTwitter_TwitterFeedDataArchive.BackColor = System.Drawing.Color.Transparent
		Me.sepTwitter_TwitterFeedDataArchive.DisabledForeColor = System.Drawing.SystemColors.GrayText
		Me.sepTwitter_TwitterFeedDataArchive.ForeColor = System.Drawing.SystemColors.ControlText
		Me.sepTwitter_TwitterFeedDataArchive.Location = New System.Drawing.Point(19, 268)
		Me.sepTwitter_TwitterFeedDataArchive.Name = "sepTwitter_TwitterFeedDataArchive"
		Me.sepTwitter_TwitterFeedDataArchive.Size = New System.Drawing.Size(526, 15)
		Me.sepTwitter_TwitterFeedDataArchive.TabIndex = 1
		Me.sepTwitter_TwitterFeedDataArchive.Text = "Twitter Feed Data Archive"
		'
		'tabMain_Ebooks
		'
		Me.tabMain_Ebooks.Controls.Add(Me.chkEbooks_AddPostedTweetsToArchive)
		Me.tabMain_Ebooks.ImageKey = "ebooks"
		Me.tabMain_Ebooks.Location = New System.Drawing.Point(4, 23)
		Me.tabMain_Ebooks.Name = "tabMain_Ebooks"
		Me.tabMain_Ebooks.Size = New System.Drawing.Size(620, 405)
		Me.tabMain_Ebooks.TabIndex = 4
		Me.tabMain_Ebooks.Text = "eBooks"
		Me.tabMain_Ebooks.UseVisualStyleBackColor = true
		'
		'chkEbooks_AddPostedTweetsToArchive
		'
		Me.chkEbooks_AddPostedTweetsToArchive.AutoSize = true
		Me.chkEbooks_AddPostedTweetsToArchive.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkEbooks_AddPostedTweetsToArchive.Location = New System.Drawing.Point(16, 15)
		Me.chkEbooks_AddPostedTweetsToArchive.Name = "chkEbooks_AddPostedTweetsToArchive"
		Me.chkEbooks_AddPostedTweetsToArchive.Size = New System.Drawing.Size(299, 18)
		Me.chkEbooks_AddPostedTweetsToArchive.TabIndex = 1
		Me.chkEbooks_AddPostedTweetsToArchive.Text = "Add any posted tweets to the current tweet &Archive."
		Me.ToolTipEx.SetToolTip(Me.chkEbooks_AddPostedTweetsToArchive, resources.GetString("chkEbooks_AddPostedTweetsToArchive.ToolTip"))
		Me.chkEbooks_AddPostedTweetsToArchive.UseVisualStyleBackColor = true
		'
		'tabMain_Advanced
		'
		Me.tabMain_Advanced.Controls.Add(Me.prpAdvanced)
		Me.tabMain_Advanced.Controls.Add(Me.Label2)
		Me.tabMain_Advanced.ImageIndex = 2
		Me.tabMain_Advanced.Location = New System.Drawing.Point(4, 23)
		Me.tabMain_Advanced.Name = "tabMain_Advanced"
		Me.tabMain_Advanced.Padding = New System.Windows.Forms.Padding(3)
		Me.tabMain_Advanced.Size = New System.Drawing.Size(620, 405)
		Me.tabMain_Advanced.TabIndex = 1
		Me.tabMain_Advanced.Text = "Advanced"
		Me.tabMain_Advanced.UseVisualStyleBackColor = true
		'
		'prpAdvanced
		'
		Me.prpAdvanced.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.prpAdvanced.Location = New System.Drawing.Point(0, 27)
		Me.prpAdvanced.Name = "prpAdvanced"
		Me.prpAdvanced.Size = New System.Drawing.Size(618, 377)
		Me.prpAdvanced.TabIndex = 1
		Me.prpAdvanced.ToolbarVisible = false
		'
		'Label2
		'
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDark
		Me.Label2.Image = My.Resources.Resources.sign_warning
		Me.Label2.ImageAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label2.Location = New System.Drawing.Point(5, 4)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(601, 19)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Please note that changes made below are effective immediately, regardless of if S"& _ 
        "ave or Cancel is pressed below."
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'imlImages
		'
		Me.imlImages.ImageStream = CType(resources.GetObject("imlImages.ImageStream"),System.Windows.Forms.ImageListStreamer)
		Me.imlImages.TransparentColor = System.Drawing.Color.Transparent
		Me.imlImages.Images.SetKeyName(0, "window_next.png")
		Me.imlImages.Images.SetKeyName(1, "16_Twitter.png")
		Me.imlImages.Images.SetKeyName(2, "control_panel.png")
		Me.imlImages.Images.SetKeyName(3, "message.png")
		Me.imlImages.Images.SetKeyName(4, "ebooks")
		'
		'graFooter
		'
		Me.graFooter.BorderHighlight = System.Drawing.SystemColors.ControlDark
		Me.graFooter.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
		Me.graFooter.Borders = FW.Forms.Common.Structures.Sides.Top
		Me.graFooter.Button1Text = "Cancel"
		Me.graFooter.Button2Text = "Save"
		Me.graFooter.Controls.Add(Me.lnkOpenAppData)
		Me.graFooter.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.graFooter.EndColor = System.Drawing.Color.White
		Me.graFooter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.graFooter.Location = New System.Drawing.Point(0, 436)
		Me.graFooter.MiddleColor = System.Drawing.SystemColors.ScrollBar
		Me.graFooter.Name = "graFooter"
		Me.graFooter.Size = New System.Drawing.Size(630, 37)
		Me.graFooter.StartColor = System.Drawing.Color.FromArgb(CType(CType(230,Byte),Integer), CType(CType(230,Byte),Integer), CType(CType(230,Byte),Integer))
		Me.graFooter.TabIndex = 1
		Me.graFooter.TitleColor = System.Drawing.SystemColors.ControlText
		Me.graFooter.TitleFont = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold)
		'
		'lnkOpenAppData
		'
		Me.lnkOpenAppData.BackColor = System.Drawing.Color.Transparent
		Me.lnkOpenAppData.Image = My.Resources.Resources.folder
		Me.lnkOpenAppData.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lnkOpenAppData.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
		Me.lnkOpenAppData.Location = New System.Drawing.Point(8, 11)
		Me.lnkOpenAppData.Name = "lnkOpenAppData"
		Me.lnkOpenAppData.Size = New System.Drawing.Size(282, 15)
		Me.lnkOpenAppData.TabIndex = 4
		Me.lnkOpenAppData.TabStop = true
		Me.lnkOpenAppData.Text = "Open Twitter Delitter AppData settings directory"
		Me.lnkOpenAppData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.ToolTipEx.SetToolTip(Me.lnkOpenAppData, "Open AppData Directory|Open the directory that Twitter Delitter uses to store its"& _ 
        " settings."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Deleting the directory -"& _ 
        " while TD isn't running - will reset TD to its default settings.")
		'
		'ToolTipEx
		'
		Me.ToolTipEx.AutoPopDelay = 32766
		Me.ToolTipEx.FieldSeparator = New Char() {"|"c}
		Me.ToolTipEx.InitialDelay = 500
		Me.ToolTipEx.OwnerDraw = true
		Me.ToolTipEx.ReshowDelay = 100
		Me.ToolTipEx.SubtitleColor = System.Drawing.SystemColors.HotTrack
		'
		'ControlHighlighter
		'
		Me.ControlHighlighter.HighlightDuration = 5000
		'
		'Options
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(630, 473)
		Me.Controls.Add(Me.tabMain)
		Me.Controls.Add(Me.graFooter)
		Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.HelpButton = true
		Me.KeyPreview = true
		Me.MaximizeBox = false
		Me.MinimizeBox = false
		Me.MinimumSize = New System.Drawing.Size(371, 198)
		Me.Name = "Options"
		Me.ShowIcon = false
		Me.ShowInTaskbar = false
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Options"
		Me.tabMain.ResumeLayout(false)
		Me.tabMain_Startup.ResumeLayout(false)
		Me.tabMain_Startup.PerformLayout
		Me.tabMain_Tweets.ResumeLayout(false)
		Me.tabMain_Tweets.PerformLayout
		CType(Me.numTweets_RememberSearchQueries,System.ComponentModel.ISupportInitialize).EndInit
		Me.tabMain_Twitter.ResumeLayout(false)
		Me.tabMain_Twitter.PerformLayout
		Me.tabMain_Ebooks.ResumeLayout(false)
		Me.tabMain_Ebooks.PerformLayout
		Me.tabMain_Advanced.ResumeLayout(false)
		Me.graFooter.ResumeLayout(false)
		Me.ResumeLayout(false)

	End Sub
	Friend WithEvents tabMain As System.Windows.Forms.TabControl
	Friend WithEvents tabMain_Twitter As System.Windows.Forms.TabPage
	Friend WithEvents tabMain_Advanced As System.Windows.Forms.TabPage
	Friend WithEvents graFooter As FW.Forms.Controls.GradientPanel
	Friend WithEvents imlImages As System.Windows.Forms.ImageList
	Friend WithEvents prpAdvanced As System.Windows.Forms.PropertyGrid
	Friend WithEvents lnkOpenAppData As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkTwitter_DeleteTwitterFeedData As System.Windows.Forms.LinkLabel
	Friend WithEvents sepTwitter_TwitterFeedDataArchive As FW.Forms.Controls.Separator
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents labTwitter_FeedFilesize As System.Windows.Forms.Label
	Friend WithEvents labTwitter_NoArchivePresent As System.Windows.Forms.Label
	Friend WithEvents tabMain_Startup As System.Windows.Forms.TabPage
	Friend WithEvents chkStartup_CheckForUpdate As System.Windows.Forms.CheckBox
	Friend WithEvents ToolTipEx As FW.Forms.Controls.ToolTipEx
	Friend WithEvents tabMain_Tweets As System.Windows.Forms.TabPage
	Friend WithEvents chkTweets_FollowActiveTweetInTweetDetails As System.Windows.Forms.CheckBox
	Friend WithEvents numTweets_RememberSearchQueries As System.Windows.Forms.NumericUpDown
	Friend WithEvents chkTweets_RememberSearchQueries As System.Windows.Forms.CheckBox
	Friend WithEvents cboTweets_DeletionQueue_DoubleClickAction As FW.Forms.Controls.ComboBoxEx
	Friend WithEvents labTweets_DeletionQueue_DoubleClickAction As System.Windows.Forms.Label
	Friend WithEvents sepTweets_DeletionQueue As FW.Forms.Controls.Separator
	Friend WithEvents lnkTweets_RememberSearchQueries_ClearQueries As System.Windows.Forms.LinkLabel
	Friend WithEvents cboTweets_MainList_DoubleClickAction As FW.Forms.Controls.ComboBoxEx
	Friend WithEvents labTweets_MainList_DoubleClickAction As System.Windows.Forms.Label
	Friend WithEvents sepTweets_MainList As FW.Forms.Controls.Separator
	Friend WithEvents tabMain_Ebooks As System.Windows.Forms.TabPage
	Friend WithEvents chkEbooks_AddPostedTweetsToArchive As System.Windows.Forms.CheckBox
	Friend WithEvents chkTweets_ReduceFilterIconOpacity As System.Windows.Forms.CheckBox
	Friend WithEvents chkTweets_UncheckTweetsAddedToDeletionQueue As System.Windows.Forms.CheckBox
	Friend WithEvents chkStartup_ShowSystrayIcon As System.Windows.Forms.CheckBox
	Friend WithEvents chkStartup_ShowSystrayIcon_StartInSystray As System.Windows.Forms.CheckBox
	Friend WithEvents chkStartup_LogIntoTwitter As System.Windows.Forms.CheckBox
	Friend WithEvents chkTweets_CheckingImmediatelyDeletionQueue As System.Windows.Forms.CheckBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents chkTweets_ShowTweetGroupsAsInitiallyCollapsed As System.Windows.Forms.CheckBox
	Friend WithEvents cboTwitter_DisplayLoggedInName As FW.Forms.Controls.ComboBoxEx
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents chkTwitter_AutoLoginWhenRequired As System.Windows.Forms.CheckBox
	Friend WithEvents ControlHighlighter As FW.Forms.Components.ControlHighlighter
End Class
End Namespace
